' Connects the main window's menus, keyboard shortcuts and test grid to shared state held outside
' this class, such as ensayos, total_ensayos, num_ensayo, running and the serial port com. Load
' follows a fixed order: settings and language are read, the port is opened, grid columns are
' built, values are loaded and any command-line file is opened, and only then is the plot reset
' and drawn. A test starts in BotonPulsado, which shows the data dialog, appends a row and blocks
' on the running dialog. FinalEnsayo then stops the port, fills the new row's results, may
' autosave and redraws. CalcularEscalas turns the current maxima, zoom and plot mode into the
' scale factors and tick steps used for drawing.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador Windows Forms "

    ''' <summary>
    ''' Builds a new form when none exists or the previous one was disposed.
    ''' m_InitializingDefInstance is True only while that constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As frmMain
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMain()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMain)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#End Region

    ' miembros de la clase

    Private saltoX As Single

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ChDir(CurDir())
        appdir = CurDir()
        ' Set one second ahead because BotonPulsado ignores presses until 0.4 s past
        ' ultimo_ensayo. Run buttons therefore do nothing for the first 1.4 s after load.
        ultimo_ensayo = DateAndTime.Timer + 1
        '------------------------------------
        cargando = True
        '------------------------------------
        RegistraExtension()
        CargarINIposicion()

        '------------------------------------
        CargarINIspeed_data()

        '------------------------------------
        CargarINI()
        ' The language table is read before CambiarIdioma applies it and before CargarGrid and
        ' IdiomaBotones read msg for menu, column and tooltip texts.
        CargarIdioma()
        CambiarIdioma(Me)
        ConstantesEscalas()
        Cambiar_dir(ruta)

        IdiomaBotones()

        'OPCIONES VENTANA*************
        LoadWindow(Me)

        AbrirPuerto(puerto, False)
        CargarGrid()
        CargarValores()
        ' A non-empty command line is passed whole to CargarEnsayo as the test to open at start.
        If Command() <> "" Then
            CargarEnsayo(Command())
        End If
        Reset_Zoom()
        redibujar()
    End Sub
    Private Sub redibujar()
        ' Each check box is enabled only in the plot modes listed for it. Spring needs FP, width
        ' needs FV or FVP, and averaging needs FP, FV or FVP, so FPT and FVT enable none of them.
        chkSpring.Enabled = modo = mode.FP
        chkWidth.Enabled = modo = mode.FV Or modo = mode.FVP
        chkAverage.Enabled = modo = mode.FP Or modo = mode.FV Or modo = mode.FVP
        DibujaCuadricula(Nothing, False, -1)
        DibujaCuadricula(Nothing, True, -1)
    End Sub
    Private Sub IdiomaBotones()
        ToolTip1.SetToolTip(cmdMenu_0, msg(23))
        ToolTip1.SetToolTip(cmdMenu_1, msg(24))
        ToolTip1.SetToolTip(cmdMenu_2, msg(26))
        ' Buttons 2 and 3 take msg(26) and msg(25), the same texts as the Save As and Folder menu
        ' items.
        ToolTip1.SetToolTip(cmdMenu_3, msg(25))
        ToolTip1.SetToolTip(cmdMenu_4, msg(34))
        ToolTip1.SetToolTip(cmdMenu_5, msg(44))
        ToolTip1.SetToolTip(cmdMenu_6, msg(45))
        ToolTip1.SetToolTip(cmdMenu_7, msg(47))
        ToolTip1.SetToolTip(cmdMenu_8, msg(114))
        ToolTip1.SetToolTip(cmdMenu_9, msg(55))
    End Sub
    ''' <summary>
    ''' Calling this again for an existing column only refreshes its header text. Reloading
    ''' CargarGrid after a language or unit change therefore keeps the widths and visibility the
    ''' user already has.
    ''' </summary>
    Private Sub añade_columna(ByVal nombre As String, ByVal texto As String, ByVal ancho As Integer, Optional ByVal left As Boolean = False, Optional ByVal noeditable As Boolean = False)
        If grd.Columns.Contains(nombre) Then
            grd.Columns.Item(nombre).HeaderText = texto
        Else
            grd.Columns.Add(nombre, texto)

            Dim ancho_guardado As Integer
            With grd.Columns.Item(nombre)
                ' The rows stay in the order of the tests, which the form keeps by row number.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                If noeditable Then
                    .ReadOnly = True
                    .CellTemplate.Style.BackColor = Color.LightGray
                End If
                If left Then
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Else
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                ' The width comes from the registry section "columns", keyed by column name, with
                ' ancho as the default. A width of 10 or less hides the column, so direction,
                ' changed and maximos, passed 0, stay hidden unless a wider width was saved.
                ancho_guardado = CInt(GetSetting("ShockAnalyzer", "columns", .Name, CStr(ancho)))
                If ancho_guardado > 10 Then
                    .Width = ancho_guardado
                Else
                    .Visible = False
                End If
            End With
        End If

    End Sub
    Private Sub CargarGrid()
        'esta parte se carga aquí porque esta accesible en todos los momentos

        mnArchivo.Text = msg(22)
        mnNuevo.Text = msg(23)
        mnAbrir.Text = msg(24)
        mnDir.Text = msg(25)
        mnGuardarComo.Text = msg(26)
        mnPreview.Text = msg(28)
        mnImprimir.Text = msg(29)
        mnSalir.Text = msg(30)
        mnEnsayo.Text = msg(31)
        mnRun.Text = msg(34)
        mnQuitar.Text = msg(2)
        mnBorrar.Text = msg(41)
        mnOpciones.Text = msg(42)
        mnConfiguracion.Text = msg(47)
        mnAyuda.Text = msg(54)
        mnAcerca.Text = msg(55)

        If grd.Columns.Contains("see") Then
            grd.Columns("see").HeaderText = msg(46)
        Else
            ' The With block below reaches this column through index 0, so it must be the first
            ' column the grid gets.
            grd.Columns.Add(New DataGridViewColumn(New DataGridViewCheckBoxCell))
            With grd.Columns.Item(0)
                .Name = "see"
                .HeaderText = msg(46)
                .Width = 20
            End With
        End If

        añade_columna("name", msg(14), 140, True)
        añade_columna("coment", msg(10), 200, True)
        ' Headers carry the current unit strings. For example, Vmax shows msg(19) followed by
        ' str_pos and "/s" in brackets, so a later CargarGrid updates the units in place.
        añade_columna("Vmax", msg(19) & " (" & str_pos & "/s)", 70, , True)
        añade_columna("Ften", msg(20) & " (" & str_force & ")", 70, , True)
        añade_columna("Fcom", msg(114) & " (" & str_force & ")", 70, , True)
        añade_columna("Tmax", msg(76) & " (" & str_temp & ")", 70, , True)
        añade_columna("date", msg(4), 150, , True)
        añade_columna("Time", msg(18) & " (s)", 50, , True)
        añade_columna("stroke", msg(12), 50)
        añade_columna("angle", msg(74), 50)
        añade_columna("teeth", msg(8), 50, , True)
        añade_columna("conrod", msg(13), 50)
        añade_columna("offset", "offset", 50)
        añade_columna("k", "K", 50)
        añade_columna("type", msg(11), 50, , True)
        añade_columna("length", msg(32), 50, , True)
        añade_columna("channels", msg(48), 50, , True)
        añade_columna("multi", "Multi-test", 50, True, True)
        añade_columna("direction", "Direction", 0, True, True)
        añade_columna("changed", "Changed", 0, True, True)
        añade_columna("maximos", "Maximum", 0, , True)

        ToolTip1.SetToolTip(optX_FP, msg(101))
        ToolTip1.SetToolTip(optX_FVP, msg(103))
        ToolTip1.SetToolTip(optX_FV, msg(104))
        ToolTip1.SetToolTip(optX_FVT, msg(106))
        ToolTip1.SetToolTip(optX_FPT, msg(105))
        ToolTip1.SetToolTip(chkAverage, msg(150))
        ToolTip1.SetToolTip(chkWidth, msg(151))
        ToolTip1.SetToolTip(chkThermocouple, msg(152))
        ToolTip1.SetToolTip(chkSpring, msg(153))
        ToolTip1.SetToolTip(optComp, msg(107))
        ToolTip1.SetToolTip(optExt, msg(108))
    End Sub
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Window position and settings are saved while the form still exists, before Closed runs.
        SaveWindow(Me)
        GuardarINI()
    End Sub
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        Try
            ' Sends the same stop character as FinalEnsayo. Any write error, such as a closed
            ' port, is ignored so closing can go on.
            com.Write("S")
        Catch ex As Exception

        End Try
        ActualizarFrecuencia(0, 1)
    End Sub
    Public Sub mnAcerca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnAcerca.Click
        frmAcerca.DefInstance.ShowDialog()
    End Sub
    Public Sub mnBorrar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBorrar.Click
        ' The confirmation defaults to No. The file is looked up as the row's name plus ".shk"
        ' relative to the current directory.
        If total_ensayos = 0 Then Exit Sub
        num_ensayo = grd.CurrentRow.Index
        If MsgBox(msg(49), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        ' A failed delete, such as a missing file, is ignored, so the row is still removed through
        ' mnQuitar.
        On Error Resume Next
        Kill(grd("name", num_ensayo).Value & ".shk")
        On Error GoTo 0
        mnQuitar_Click(mnQuitar, New System.EventArgs())
    End Sub

    Public Sub mnGuardarComo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnGuardarComo.Click
        Dim p As Short
        Dim dialogo As SaveFileDialog
        Dim name As String

        ' Does nothing when no tests are loaded. Otherwise the dialog starts with the current
        ' row's name.
        If ensayos.Count = 0 Then Exit Sub
        dialogo = New SaveFileDialog
        With dialogo
            num_ensayo = grd.CurrentRow.Index

            .FileName = grd.CurrentRow.Cells("name").Value
            .DefaultExt = "*.shk"

            .Title = msg(26)
            .Filter = msg(40)

            On Error Resume Next
            ' Cancelling or a dialog error leaves without changing the grid.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            If Err.Number Then Exit Sub
            If .FileName = "" Then Exit Sub
            On Error GoTo 0

            name = Replace(.FileName, "/", "\")
            ' Drops the folder part of the path and keeps only the file name. For example,
            ' C:\data\test1.SHK or /data/test1.SHK becomes test1.SHK, and then test1, because the
            ' extension check ignores case.
            Do While InStr(name, "\")
                p = InStr(name, "\")
                name = Mid(name, p + 1)
            Loop
            If LCase(Mid(name, Len(name) - 3, 4)) = ".shk" Then
                name = Mid(name, 1, Len(name) - 4)
            End If
            ' The bare name replaces the row's name cell before GuardarEnsayo runs.
            grd("name", num_ensayo).Value = name

            'indica si los datos se deben guardar como un ensayo nuevo (true)
            'o como uno ya existente(false)
            nombre_antiguo = ""

            GuardarEnsayo()
        End With

    End Sub
    Public Sub mnQuitar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnQuitar.Click
        ' When only one test is left, removal goes through mnNuevo, which first checks for unsaved
        ' changes and then clears everything.
        If total_ensayos = 0 Then Exit Sub
        If total_ensayos = 1 Then
            mnNuevo_Click(mnNuevo, New System.EventArgs())
            Exit Sub
        End If

        num_ensayo = grd.CurrentRow.Index
        ' ensayos is indexed from 1 while grid rows start at 0, so row i is item i+1. Removing row
        ' 2 removes ensayos(3).
        ensayos.Remove(num_ensayo + 1)
        grd.Rows.RemoveAt(num_ensayo)
        total_ensayos = total_ensayos - 1
        ' Keeps num_ensayo inside the list. With three tests, removing row 2 leaves total_ensayos
        ' 2, so num_ensayo becomes 1.
        If num_ensayo >= total_ensayos Then
            num_ensayo = total_ensayos - 1
        End If
        redibujar()
    End Sub
    Public Sub mnConfiguracion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnConfiguracion.Click
        frmConfiguracion_ = New frmConfiguracion
        frmConfiguracion_.ShowDialog()
        frmConfiguracion_ = Nothing

        ' The settings are saved first, then language, scales and grid headers are reloaded in
        ' the same order as at load; the redraw computes each test's values again.
        GuardarINI()

        CargarIdioma()

        CambiarIdioma(Me)
        IdiomaBotones()
        ConstantesEscalas()
        CargarGrid()
        redibujar()
    End Sub

    Public Sub mnDir_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnDir.Popup
        ' Opening the folder menu shows the folder dialog straight away.
        mnDir_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnDir.Click
        Dim s As DialogResult
        Dim dialogo As FolderBrowserDialog

        dialogo = New FolderBrowserDialog
        dialogo.SelectedPath = ruta

        s = dialogo.ShowDialog()
        ' Only Cancel and Abort leave. Any other result switches to the chosen folder.
        If s = DialogResult.Cancel Or s = DialogResult.Abort Then Exit Sub
        Cambiar_dir(dialogo.SelectedPath)
    End Sub

    Private Sub frmMain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Keys are ignored while cargando is set.
        If cargando Then Exit Sub
        Select Case eventArgs.KeyCode
            Case Keys.F11
                mnPreview_Click(eventSender, eventArgs)
            Case Keys.F12
                mnImprimir_Click(eventSender, eventArgs)
            Case Keys.F9
                redibujar()
            ' Ctrl+Z switches point display on or off and redraws.
            Case Keys.Z
                If eventArgs.Control Then
                    ver_puntos = Not ver_puntos
                    redibujar()
                End If
            Case Keys.M
                ' Ctrl+M switches test_delay between 0 and 0.006.
                If eventArgs.Control Then
                    If test_delay > 0 Then
                        test_delay = 0
                    Else
                        test_delay = 0.006
                    End If
                    redibujar()
                End If
            Case Keys.Escape
                ' Escape ends a running test. When no test runs, it asks before closing the form.
                If running Then
                    FinalEnsayo()
                Else
                    If MsgBox(msg(50), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "ShockAnalyzer") = MsgBoxResult.Yes Then
                        Me.Close()
                    End If
                End If
            ' Plus keys and Page Down zoom in. Minus keys and Page Up zoom out.
            Case Keys.Add, Keys.Oemplus, Keys.Next
                zoom_mas()
            Case Keys.Subtract, Keys.OemMinus, Keys.Prior
                zoom_menos()
            Case Keys.F5
                mnRun_Click(mnRun, New System.EventArgs())
            Case Keys.Return
                ' Enter moves focus like Tab.
                SendKeys.Send(Chr(Keys.Tab))
        End Select

    End Sub

    Public Sub mnRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnRun.Click
        BotonPulsado()
    End Sub


    ''' <summary>
    ''' One button starts a test when none is running and ends the current test otherwise. Presses
    ''' within 0.4 s of ultimo_ensayo are dropped: after a press at Timer 100.0, a press at 100.3 is
    ''' ignored and one at 100.5 is taken.
    ''' </summary>
    Public Sub BotonPulsado()
        ' Static flag that limits the not-connected warning to one showing for the life of the
        ' program. It is set before the question, so after a No the next press starts without
        ' asking.
        Static af As Boolean
        Dim ret As MsgBoxResult
        Dim ex As Exception

        'autorepeticion con el raton
        If DateAndTime.Timer < ultimo_ensayo + 0.4 Then Exit Sub
        ultimo_ensayo = DateAndTime.Timer
        'si no esta conectado el dispositivo avisar
        If Not conectado And Not af Then
            'saca un mensaje para que elijas si iniciar o no
            af = True
            ret = MsgBox(msg(43), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1)
            If ret = MsgBoxResult.No Then Exit Sub
            'sin puerto de entrada comportamiento automático
        End If

        If running = False Then
            'pasamos datos a controles para cuando vuelvan del formulario de extras
            With frmData.DefInstance
                .ShowDialog()
                ' Stops here when the data dialog reports abortar, before running is set.
                If .abortar Then Exit Sub
            End With
            running = True
            'si se ha establecido que se guarde cada ensayo único por separado
            If single_test Then
                total_ensayos = 0
                ' Always removes the first item and the first row, keeping the 1-based collection
                ' and the 0-based rows in step.
                Do While ensayos.Count > 0
                    ensayos.Remove(1)

                    grd.Rows.RemoveAt(0)

                Loop
                redibujar()
            End If
            añadirEnsayo(test_Name)
            test_teeth = gear_teeth

            InicioProceso(False)
            vueltas = 0
            SiguienteNombre()
            ' Restarts the debounce time after setup, so a second press within 0.4 s of the start
            ' does not end the test at once.
            ultimo_ensayo = DateAndTime.Timer

            'mensaje indicando que esta corriendo
            estado.Panels(2).Text = msg(96)

            ' The start character R is sent only when serie is set. Write errors are ignored.
            If serie Then
                'enviar cadena de inicio para iniciar ensayo en el arduino
                Try
                    com.Write("R")
                Catch ex
                End Try
            End If

            frmRunning_ = New frmRunning()
            ' ShowDialog blocks until the running dialog closes. FinalEnsayo then finishes the
            ' test.
            frmRunning_.ShowDialog()
            FinalEnsayo()
        Else
            FinalEnsayo()
        End If
    End Sub

    Private Sub FinalEnsayo()
        Dim ex As Exception

        If Not frmRunning_ Is Nothing Then
            frmRunning_.Close()
        End If


        ' Frequency output is stopped before the S character is written and running is cleared.
        ActualizarFrecuencia(0, 1)

        If serie Then
            'enviar cadena de final para detener el ensayo en el arduino
            Try
                com.Write("S")
            Catch ex
            End Try
        End If
        running = False

        ' A negative num_ensayo means there is no row to update, so the grid and results are left
        ' alone.
        If num_ensayo < 0 Then Exit Sub
        estado.Panels(2).Text = msg(51)

        FinProceso()
        nombre_antiguo = ""
        ' The finished test was appended last, so its results go into row total_ensayos - 1. The
        ' time is rounded to 2 decimals, and "*" marks the row as changed.
        num_ensayo = total_ensayos - 1
        grd("Time", num_ensayo).Value = redondeo(tiempo, 2)
        grd("length", num_ensayo).Value = contador
        grd("changed", num_ensayo).Value = "*"

        test_length = contador
        ActualizaEnsayo()
        'si hay que guardar el ensayo automaticamente cuando
        'termina
        If autosave Then GuardarEnsayo()

        CargarValores()

        Reset_Zoom()
        redibujar()
        ActualizarFrecuencia(0, 1)
    End Sub
    Private Sub mnGuardar_Click()
        GuardarEnsayo()
    End Sub

    Public Sub mnImprimir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnImprimir.Click
        ' Prints directly without the preview.
        Dim ff As New frmImpresora
        ff.imprimir()
    End Sub
    Public Sub mnAbrir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnAbrir.Click
        Dim dialogo As OpenFileDialog

        dialogo = New OpenFileDialog
        With dialogo
            .FileName = ""
            .DefaultExt = "*.shk"
            .Title = msg(56)
            .Filter = msg(40)

            .Multiselect = True
            ' A dialog error jumps to the end and leaves the tests untouched.
            On Error GoTo cancel_abrir
            .ShowDialog()
            On Error GoTo 0
            ' An empty FileName means nothing was chosen. Otherwise every selected file goes to
            ' CargarGrupo together.
            If dialogo.FileName = "" Then Exit Sub
            CargarGrupo(dialogo.FileNames)
        End With
        Exit Sub
cancel_abrir:
    End Sub
    Public Sub mnNuevo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnNuevo.Click
        ' Leaves everything as it is when ComprobarCambios(-1) returns False.
        If Not ComprobarCambios(-1) Then Exit Sub

        Do While ensayos.Count > 0
            ensayos.Remove(1)
        Loop


        ' ReDim without Preserve drops all channel data and resizes canal to maxLength by
        ' maxCanales.
        ReDim canal(maxLength, maxCanales)
        total_ensayos = 0

        ' cargando is True while the rows are cleared, so code that checks it, such as the key
        ' handler, treats the clearing as loading.
        cargando = True
        grd.Rows.Clear()
        cargando = False
        Reset_Zoom()
        redibujar()
    End Sub
    Public Sub mnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnPreview.Click
        Dim ff As New frmImpresora
        ff.ShowDialog()
        ' Redraws the screen plot after the preview dialog closes.
        redibujar()
    End Sub
    Public Sub mnSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Copies the icon from panel 4 (active) or panel 5 (inactive) into panel 3, with the matching
    ''' text.
    ''' </summary>
    Private Sub ActualizaImgConexion(ByRef activado As Boolean)
        If activado Then
            'activa el rele de inicio y final
            'si no esta funcionando tambien funciona por borrar frecuencia anterior
            estado.Panels(3).Icon = estado.Panels(4).Icon
            estado.Panels(3).Text = msg(61)
            'activa el timer que detecta si se han borrado los datos
            tmrRun.Enabled = False
            tmrRun.Enabled = True
        Else
            estado.Panels(3).Icon = estado.Panels(5).Icon
            estado.Panels(3).Text = msg(62)
        End If

    End Sub
    Public Sub CalcularEscalas()
        Dim t As String

        ' MAX_SEC only grows here: it rises to the latest test time and is never lowered.
        If tiempo > MAX_SEC Then MAX_SEC = tiempo

        'CALCULO DE ESCALAS***********************************

        'osciloscopio
        If modo = mode.FP Then
            ' Lower bounds on each maximum keep the divisions away from zero. MAX_POS is held at
            ' 0.001 or more, MAX_SEC at 0.5, MAX_SPEED at 0.1, MAX_TEMP at 50, and MAX_FORCE
            ' between 5 and 1000000.
            If MAX_POS < 0.001 Then MAX_POS = 0.001
            escalaX = ax / MAX_POS
            ' salto/divisiones
            saltoX = calcularSalto(MAX_POS)
        End If

        'salto/divisiones
        If MAX_SEC < 0.5 Then MAX_SEC = 0.5

        'force(SEC)
        If modo = mode.FPT Or modo = mode.FVT Then
            ' In the modes scaled by time, zoom stretches the axis and the tick step follows the
            ' visible range. With ax 600, MAX_SEC 2 and zoom 2, escalaX is 600, becoming 540 after
            ' the 0.9 factor, and the step is taken for 1 second.
            escalaX = ax / MAX_SEC * zoom
            saltoX = calcularSalto(MAX_SEC / zoom)
        End If

        If MAX_SPEED < 0.1 Then MAX_SPEED = 0.1
        If modo = mode.FV Or modo = mode.FVP Then
            escalaX = ax / MAX_SPEED
            saltoX = calcularSalto(MAX_SPEED)
            ' With ajustar on and rows present, a positive value that parse takes from
            ' cadena_maxspeed, split on ";", replaces MAX_SPEED as the X range.
            If grd.Rows.Count > 0 And ajustar Then
                t = cadena_maxspeed
                Dim vel_max As Single = Val(parse(t, ";"))
                If vel_max > 0 Then escalaX = ax / vel_max
            End If
        End If
        'escala más pequeñita para que se vea
        escalaX = escalaX * 0.9

        ' Tick spacing on X is doubled while printing.
        If imprimiendo Then saltoX = saltoX * 2

        If MAX_FORCE < 5 Then MAX_FORCE = 5
        If MAX_FORCE > 1000000 Then MAX_FORCE = 1000000
        ' Force scale example: with ay 400 and MAX_FORCE 1000 it is 0.36, later multiplied by
        ' zoom. salto_celula uses MAX_FORCE / zoom, so the force ticks match the zoomed range.
        escala_celula = ay / MAX_FORCE * 0.9
        salto_celula = calcularSalto(MAX_FORCE / zoom)

        If MAX_TEMP < 50 Then MAX_TEMP = 50
        escala_temp = ay / MAX_TEMP * 0.9
        salto_temp = calcularSalto(MAX_TEMP)

        ' In FPT the second vertical axis shows position. In FVT it shows speed in the same
        ' escala_pos and salto_pos fields.
        If modo = mode.FPT Then
            If MAX_POS < 0.001 Then MAX_POS = 0.001
            escala_pos = ay / MAX_POS * 0.9
            salto_pos = calcularSalto(MAX_POS)
        End If

        If modo = mode.FVT Then
            If MAX_SPEED < 0.001 Then MAX_SPEED = 0.001
            escala_pos = ay / MAX_SPEED * 0.9
            salto_pos = calcularSalto(MAX_SPEED)
        End If

        escala_celula = escala_celula * zoom
    End Sub

    Private Function hacer_media() As Boolean
        ' Averaging is used only when average is set and the mode is neither FPT nor FVT, the two
        ' modes whose X axis is scaled by MAX_SEC.
        hacer_media = average And modo <> mode.FPT And modo <> mode.FVT
    End Function

End Class
