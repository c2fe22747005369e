' Holds the program's shared state as public module fields, along with helpers for registry file
' association, per-test colors, number formatting, axis steps, loading language text into forms,
' window placement, INI loading, serial commands and piston kinematics. Many routines read or
' write these fields directly instead of taking parameters, so callers set units, test_stroke,
' test_conrod, test_gear_type, test_direction and closed_loop first. ConstantesEscalas must run
' after units changes so the scale factors and unit strings match it. A speed request goes from
' ActualizarFrecuencia to enviar, which frames it as a four-byte packet on com. CalculaVelocidad
' calls CalcularPosicion, which also writes the shared position field.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing

Module modulo
    Public Const version_software As String = "1.5"
    Public Const fecha_software As String = "DEC-22-2010"

    Public version As Single
    Public dyno_name As String

    ''' <summary>
    ''' Serial port that enviar writes every outgoing packet to.
    ''' </summary>
    Public WithEvents com As New Rs232
    Public tiempo As Double
    Public valorX As Double
    Public speed As Double
    Public force As Double
    Public position As Double
    Public temp As Double
    Public vueltas As Integer


    'Idioma
    Public idioma As String
    ''' <summary>
    ''' Text table indexed by the numbers stored in form and control Tags; CargarIdioma fills it
    ''' starting at index 1, so index 0 stays unused.
    ''' </summary>
    Public msg(200) As String

    Public apaisado As Short
    Public tabla As Short
    Public ver_puntos As Short
    Public logo As Short
    Public color_print As Short
    Public invert_cell As Short
    Public loadcell_zero As Long
    Public autosave As Short
    Public vsd_maxrpm As Single

    Public ensayos As New Collection

    Public canal As Single(,)
    Public test_length As Long
    Public contador As Long, contador_ant As Long
    Public test_direction As Single 'Sentido del ensayo
    Public test_gear_type As Short 'SoloPistón=0, PistónYBarraCorta=1

    'Numero de identificacion del ensayo actual
    'En este momento limitado a 8 ensayos por archivo para colorear las graficas
    Public num_ensayo As Short, total_ensayos As Short

    Public Const pi As Double = 3.14159265358979
    Public inc_ang As Double

    Public grosor As Integer
    Public Const maxCanales As Short = 2

    'Estas variables serán activadas y desactivadas en función de los canales
    'activados para guardar y mostrar
    Public coef_force As Single 'Para conversión de unidades
    Public coef_speed As Single
    Public dec_speed As Single
    Public coef_temp As Single
    Public offset_temp As Integer
    Public units As Short
    Public str_pos As String
    Public str_speed As String
    Public str_force As String
    Public str_temp As String

    'Variables para el control de la posición y velocidad del piston
    Public pos_distance(20) As Single,
        pos_angle(20) As Single,
    speed_data(20) As Single,
    rpm_value As Single, speed_value As Single

    'Número de canales de entrada A/D utilizados
    'Ahora mismo se mantiene también como maxima constante
    'para reducir comprobaciones (ch<ch_Count)
    Public Const ch_count As Short = 3
    Public ch_value(3) As Single, ch_max(3) As Single

    'Datos de la calibración de los canales
    Public ch_raw(3) As Long,
        ch_scale(3) As Single, ch_decs(3) As Integer

    Public load_cell_raw_filtered(10) As Single


    'Si estamos imprimiendo o no
    Public imprimiendo As Boolean

    'Modo de visualización FMC FMP
    Public Enum mode
        FP
        FVP
        FV
        FPT
        FVT
    End Enum

    Public modo As Integer

    'Estas variables indicajn si se promedian los puntos capturados
    'y si ajustan la funcion a los puntos capturados
    Public average As Boolean, ajustar As Boolean

    'Parametros de los ensayos actual
    Public maxLength As Integer ' Limite de los ejes X

    Public test_Name As String
    Public test_comment As String

    Public test_stroke As Single
    Public test_angle As Single
    Public test_conrod As Single
    Public test_delay As Single
    Public test_teeth As Short
    Public test_spring_slope As Single
    Public test_spring_offset As Single


    'Propiedades del ultimo engranaje usado en el ensayo (global)
    Public gear_conrod As Single
    Public gear_teeth As Short
    Public gear_type As Short

    'Variables para calcular la posición del pistón en cada momento

    Public direction As Single ' Ask at begining TDC=1, BDC=-1

    Public peak_max As Integer


    'Si el control se hace o no con bucle cerrado
    Public closed_loop As Boolean
    'Report Type
    Public report_type As Integer

    Public max_peak_rpm As Single
    Public max_peak_speed As Single
    Public max_peak_force As Single
    Public min_peak_force As Single
    Public peak_detected As Boolean


    Public Const pic_clk As Integer = 115200
    Public pic_cte As Integer
    Public single_test As Short
    'Otros
    Public puerto As Short
    ''' <summary>
    ''' Eight test rows (0 to 7) with a main color in column 0 and a secondary color in column 1;
    ''' ColorCanal masks the test number with And 7 to stay inside these rows.
    ''' </summary>
    Public colores(8, 2) As Integer
    Public cargando As Boolean
    Public serie As Boolean
    Public running As Boolean
    Public test As Boolean
    Public semaforo As Boolean

    Public appdir As String

    Public gear_offset As Single
    Public test_offset As Single

    Public multi_test As String
    Public test_seq As String
    Public status As Integer

    Public thickness As Integer

    ''' <summary>
    ''' Row counter shared by CargarINIposicion and CargarINIspeed_data; CargarIdioma declares its
    ''' own local i, which hides this one.
    ''' </summary>
    Private i As Short

    ''' <summary>
    ''' ANSI registry entry points; RegSetValue writes the default (unnamed) string value of the
    ''' given subkey.
    ''' </summary>
    Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Declare Function RegSetValue Lib "advapi32.dll" Alias "RegSetValueA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal dwType As Integer, ByVal lpData As String, ByVal cbData As Integer) As Integer
    Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ' RegSetValue takes only string values.
    Public Const REG_SZ As Integer = 1

    ''' <summary>
    ''' Associates the .shk extension with the "shk" class, its icon and its open command, creating
    ''' the keys if needed; the icon and exe paths come from CurDir, so they depend on the working
    ''' directory at the time of the call.
    ''' </summary>
    Public Sub RegistraExtension()
        RegSetValue(HKEY_CLASSES_ROOT, ".shk", REG_SZ, "shk", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk", REG_SZ, "Ensayo de amortiguadores", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk\DefaultIcon", REG_SZ, CurDir() & "\prilavik.ico", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk\shell\open\command", REG_SZ, CurDir() & "\ShockAnalyzer.exe %1", 0)
    End Sub

    Public Sub DesRegistraExtension()
        ' The extension key has no subkeys of its own, so it can go first.
        RegDeleteKey(HKEY_CLASSES_ROOT, ".shk")
        ' A key with subkeys is not deleted, so the deepest go first.
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell\open\command")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell\open")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\DefaultIcon")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk")
    End Sub


    ''' <summary>
    ''' Loads the built-in defaults first and then replaces each one with any saved setting, so a
    ''' missing setting falls back to the default just assigned.
    ''' </summary>
    Public Sub CargarColor()
        colores(0, 0) = VB.RGB(255, 50, 0)
        colores(1, 0) = VB.RGB(255, 0, 255)
        colores(2, 0) = VB.RGB(140, 140, 0)
        colores(3, 0) = VB.RGB(0, 255, 0)
        colores(4, 0) = VB.RGB(0, 140, 0)
        colores(5, 0) = VB.RGB(255, 140, 0)
        colores(6, 0) = VB.RGB(140, 0, 0)
        colores(7, 0) = VB.RGB(140, 80, 0)

        colores(0, 1) = VB.RGB(0, 0, 255)
        colores(1, 1) = VB.RGB(0, 255, 255)
        colores(2, 1) = VB.RGB(140, 255, 255)
        colores(3, 1) = VB.RGB(140, 255, 140)
        colores(4, 1) = VB.RGB(190, 190, 190)
        colores(5, 1) = VB.RGB(0, 0, 255)
        colores(6, 1) = VB.RGB(0, 0, 255)
        colores(7, 1) = VB.RGB(0, 0, 255)

        Dim n As Short
        ' UBound(colores, 1) is 8, so n runs 0 to 7 and every row with a default is read; the
        ' column-1 setting name is the column-0 name with "1" in front, e.g. "color03" and
        ' "1color03".
        For n = 0 To UBound(colores, 1) - 1
            Dim s As String
            s = "color" & VB.Format(n, "00")
            ' A stored value that CInt cannot convert raises an error here.
            colores(n, 0) = CInt(GetSetting("ShockAnalyzer", "color", s, CStr(colores(n, 0))))
            colores(n, 1) = CInt(GetSetting("ShockAnalyzer", "color", "1" & s, CStr(colores(n, 1))))
        Next
    End Sub

    ''' <summary>
    ''' Picks the color for a test number and column, wrapping test numbers modulo 8; when printing,
    ''' each channel is halved.
    ''' </summary>
    Public Function ColorCanal(ByRef ensayo As Short, ByVal i As Integer) As Long
        If imprimiendo Then
            ' Halving the packed value shifts every byte right by one bit, and the mask clears the
            ' bit each byte takes from its neighbour. For example, RGB(255,50,0) = &H32FF halves
            ' to &H197F, giving red 127 and green 25.
            ColorCanal = Int(colores(ensayo And 7, i) / 2) And &H7F7F7F&
        Else
            ColorCanal = colores(ensayo And 7, i)
        End If
    End Function

    ''' <summary>
    ''' Formats a number with a fixed count of decimals, always using a dot as the separator. For
    ''' example, decimales 3 builds the mask "0.000"; zero or negative builds "0", which gives a
    ''' whole number.
    ''' </summary>
    Public Function redondeo(ByVal numero As Object, ByVal decimales As Integer) As String
        Dim mascara As String
        mascara = "0"
        If decimales > 0 Then
            mascara = "0."
        End If

        Do While decimales > 0
            mascara = mascara & "0"
            decimales = decimales - 1
        Loop
        ' Format uses the locale decimal separator, so a comma is changed to a dot.
        redondeo = Replace(VB.Format(numero, mascara), ",", ".")
    End Function


    ''' <summary>
    ''' Chooses a rounded axis step for a range. The thresholds are tested from largest to smallest
    ''' and each match overwrites the last, so the smallest matching threshold wins. For example,
    ''' 1500 matches 2000 but not 1200, giving 250; anything above 40000 keeps 5000.
    ''' </summary>
    Public Function calcularSalto(ByRef numero) As Single
        calcularSalto = 5000
        If numero <= 40000 Then calcularSalto = 3000
        If numero <= 15000 Then calcularSalto = 2000
        If numero <= 10000 Then calcularSalto = 1000
        If numero <= 5000 Then calcularSalto = 500
        If numero <= 2000 Then calcularSalto = 250
        If numero <= 1200 Then calcularSalto = 100
        If numero <= 500 Then calcularSalto = 50
        If numero <= 220 Then calcularSalto = 20
        If numero <= 150 Then calcularSalto = 15
        If numero <= 100 Then calcularSalto = 10
        If numero <= 50 Then calcularSalto = 5
        If numero <= 20 Then calcularSalto = 2
        If numero <= 10 Then calcularSalto = 1
        If numero <= 5 Then calcularSalto = 0.5
        If numero <= 2 Then calcularSalto = 0.2
        If numero <= 1 Then calcularSalto = 0.1
        If numero <= 0.5 Then calcularSalto = 0.05
        If numero <= 0.2 Then calcularSalto = 0.02
        If numero <= 0.1 Then calcularSalto = 0.01
        If numero <= 0.05 Then calcularSalto = 0.005
        If numero <= 0.02 Then calcularSalto = 0.002
        If numero <= 0.01 Then calcularSalto = 0.001
    End Function

    ''' <summary>
    ''' Splits s0 at the first c: s0 keeps the text before it and s1 gets the text after it. If c is
    ''' not found, s0 is left unchanged and s1 is empty.
    ''' </summary>
    Public Sub parse(ByRef s0 As String, ByRef s1 As String, ByRef c As String)
        Dim p As Short
        s1 = ""
        p = InStr(s0, c)
        If p > 0 Then
            s1 = Mid(s0, p + 1)
            s0 = Left(s0, p - 1)
        End If
    End Sub

    ''' <summary>
    ''' Sets the force, speed and temperature factors and the unit strings for the current units. A
    ''' units value outside 0 to 2 resets only coef_temp and leaves the rest as it was.
    ''' </summary>
    Public Sub ConstantesEscalas()
        coef_temp = 1
        Select Case units
            Case 0 'Unidades en N, m/s y ºC
                coef_force = 1 / 9.8
                str_force = "N"
                str_temp = "ºC"
                coef_temp = 1
                offset_temp = 0
                coef_speed = 1000
                str_pos = "m"
                str_speed = "m/s"
                dec_speed = 3
            Case 1 'Unidades en Kg, mm/s y ºC
                coef_force = 1
                str_force = "Kg"
                str_temp = "ºC"
                coef_temp = 1
                offset_temp = 0
                coef_speed = 1
                str_pos = "mm"
                str_speed = "mm/s"
                dec_speed = 1
            Case 2 'Unidades en Lbs, in/s y ºF
                coef_force = 0.448979
                str_force = "Lbs"
                str_temp = "ºF"
                ' Celsius to Fahrenheit: multiply by 9/5, then add offset_temp.
                coef_temp = 9 / 5
                offset_temp = 32
                coef_speed = 25.4
                str_pos = "in"
                str_speed = "in/s"
                dec_speed = 2
        End Select

    End Sub


    ''' <summary>
    ''' Walks the form's control tree breadth-first, using col as a queue: the front control is
    ''' read, its children that have children of their own are queued, and then it is removed. Each
    ''' Tag is a msg index; the text before "~" replaces Text and the text after it becomes the
    ''' tooltip.
    ''' </summary>
    Public Sub CambiarIdioma(ByRef f As Form)
        'Cambiar el idioma del formulario recibido con los datos cargados
        'en el momento de la seleccion del idioma

        Dim ctl As Control, col As New Collection
        Dim s As String, tt As String

        If f.Tag <> "" Then
            f.Text = msg(f.Tag)
        End If

        col.Add(f)
        While col.Count > 0
            With CType(col.Item(1), Control)
                For Each ctl In .Controls
                    s = ctl.Tag
                    If s <> "" Then
                        s = msg(s)
                        parse(s, tt, "~")
                        ' An entry that starts with "~" only sets a tooltip and leaves the
                        ' control's Text unchanged.
                        If s <> "" Then
                            ctl.Text = s
                        End If
                        If tt <> "" Then
                            ' Late-bound: the form must expose a ToolTip1 member whenever a tooltip
                            ' part exists.
                            CObj(f).ToolTip1.SetToolTip(ctl, tt)
                        End If
                        On Error GoTo 0
                    End If
                    If Not ctl.Controls Is Nothing Then
                        If ctl.Controls.Count > 0 Then
                            col.Add(ctl)
                        End If
                    End If
                Next
            End With
            col.Remove(1)
        End While
    End Sub

    ''' <summary>
    ''' Meant for KeyPress handlers: a typed comma becomes a period, and Enter moves focus to the
    ''' next control.
    ''' </summary>
    Public Sub enter(ByRef KeyAscii As Short)

        If KeyAscii = 44 Then 'la , por el punto
            KeyAscii = 46
        End If

        If KeyAscii = 13 Then
            SendKeys.Send(vbTab)
            ' Setting the key to 0 cancels the Enter keystroke after the Tab has been sent.
            KeyAscii = 0
        End If
    End Sub

    Private Sub DirIdiomas(ByRef path As String)
        Dim s As String
        s = Dir(path, FileAttribute.Normal)
        While s <> ""
            s = Dir()
        End While

    End Sub

    ''' <summary>
    ''' Reads appdir\&lt;idioma&gt;.lan, defaulting to English, and stores each CRLF-ended line,
    ''' minus everything up to its first ";", into msg(1), msg(2) and so on. Any error, such as a
    ''' missing file, ends the routine quietly and leaves msg as it was.
    ''' </summary>
    Public Sub CargarIdioma()
        Dim s, tt As String, p As Short, i As Short
        On Error GoTo ErrorIdioma
        If idioma = "" Then idioma = "English"


        FileOpen(1, appdir & "\" & idioma & ".lan", OpenMode.Input)
        s = InputString(1, LOF(1))
        FileClose(1)

        p = InStr(s, vbCrLf)
        While p > 0
            tt = Left(s, p - 1)
            s = Mid(s, p + 2)
            ' If a line has no ";", p is 0 and the whole line is kept.
            p = InStr(tt, ";")
            i = i + 1
            msg(i) = Mid(tt, p + 1)
            ' Text after the last CRLF is not stored, so the file must end with a line break for
            ' its last entry to load.
            p = InStr(s, vbCrLf)
        End While
        Exit Sub
ErrorIdioma:
    End Sub

    ''' <summary>
    ''' Selects all the text when the control is a TextBox. For any other control TryCast returns
    ''' Nothing, the type test fails, and nothing happens.
    ''' </summary>
    Public Sub foco(ByRef ctl As Control)
        Dim t As TextBox = TryCast(ctl, TextBox)
        If TypeOf (t) Is TextBox Then
            t.SelectionStart = 0
            t.SelectionLength = Len(t.Text)
        End If
    End Sub

    ''' <summary>
    ''' The first line is skipped. The following lines are "name|distance|angle". Input also stops
    ''' at commas, and only the first 21 rows are read, as many as the arrays hold.
    ''' </summary>
    Public Sub CargarINIposicion()
        Dim s, c As String

        FileOpen(1, CurDir() & "\position.ini", OpenMode.Input)
        ' Rows are stored from index 0 in file order, so a combo item's index matches its
        ' pos_distance and pos_angle entries.
        i = 0
        Input(1, s)
        Do While Not (EOF(1)) And i <= UBound(pos_distance)
            Input(1, s)
            parse(s, c, "|")
            frmData.DefInstance.cmbPosition.Items.Add(s)
            s = c
            parse(s, c, "|")
            pos_distance(i) = Val(s)
            s = c
            parse(s, c, "|")
            pos_angle(i) = Val(s)
            i = i + 1
        Loop
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Skips the first line, then stores each following value into speed_data from index 0 in file
    ''' order.
    ''' </summary>
    Public Sub CargarINIspeed_data()
        Dim s As String

        FileOpen(1, CurDir() & "\speed_data.ini", OpenMode.Input)
        i = 0
        Input(1, s)
        Do While Not (EOF(1))
            Input(1, s)
            speed_data(i) = Val(s)
            i = i + 1
        Loop
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Moves test_Name on to the next numbered name by padding it to at least three characters with
    ''' zeros and incrementing its last three digits. For example, "test009" becomes "test010" and
    ''' "test999" becomes "test1000"; "ab" becomes "ab0", whose tail is not numeric, so it becomes
    ''' "ab0001".
    ''' </summary>
    Public Sub SiguienteNombre()
        Dim extension As String
        Do While Len(test_Name) < 3
            test_Name = test_Name & "0"
        Loop
        extension = Right(test_Name, 3)
        If IsNumeric(extension) Then
            'Obtener el siguiente numero con formato 001
            extension = VB.Format(Val(extension) + 1, "000")
            test_Name = Left(test_Name, Len(test_Name) - 3)
        Else
            extension = "001"
        End If
        test_Name = test_Name & extension
    End Sub

    ''' <summary>
    ''' Returns the text before the first c and leaves the rest in cadena. If c is not found it
    ''' returns the whole string and empties cadena, so repeated calls use up a comma-separated list
    ''' field by field.
    ''' </summary>
    Public Function parse(ByRef cadena As String, ByVal c As String) As String
        Dim p As Integer
        p = InStr(cadena, c)
        If p > 0 Then
            parse = Left(cadena, p - 1)
            cadena = Mid(cadena, p + 1)
        Else
            parse = cadena
            cadena = ""
        End If
    End Function

    ''' <summary>
    ''' Restores the form's bounds from the saved setting and reports whether one existed. Only the
    ''' first four fields are read; the window state that SaveWindow adds as a fifth field is
    ''' ignored here.
    ''' </summary>
    Public Function LoadWindow(ByVal f As Form) As Boolean
        Dim h As String
        h = GetSetting("ShockAnalyzer", f.Name, "window", "")
        If h <> "" Then
            f.Left = Val(parse(h, ","))
            f.Top = Val(parse(h, ","))
            f.Width = Val(parse(h, ","))
            f.Height = Val(parse(h, ","))
            Return True
        End If
        Return False
    End Function

    Public Sub SaveWindow(ByVal f As Form)
        SaveSetting("ShockAnalyzer", f.Name, "window", f.Left & "," & f.Top & "," & f.Width & "," & f.Height & "," & f.WindowState)
    End Sub

    ''' <summary>
    ''' Sends a four-byte packet: the key's code plus 128, the low byte, the high byte, then the XOR
    ''' of those three bytes. Nothing is sent while cargando is set or when serie is off, and the
    ''' key's code plus 128 must fit in a byte. For example, "R" with 300 gives 210, 44, 1, 255.
    ''' </summary>
    Public Sub enviar(ByVal key As String, ByVal valor As Long)
        Dim paquete(3) As Byte
        Dim chk As Integer
        If cargando Then Exit Sub
        If serie Then
            ' Clamped to 0 to 65535 so the value fits in the two data bytes.
            If valor < 0 Then valor = 0
            If valor > 65535 Then valor = 65535
            chk = Asc(key) + 128
            chk = chk Xor (valor And &HFF)
            chk = chk Xor Int(valor / 256)

            paquete(0) = Asc(key) + 128
            paquete(1) = valor And &HFF
            paquete(2) = Int(valor / 256)
            paquete(3) = chk
            com.Write(paquete)
        End If
    End Sub


    ''' <summary>
    ''' Converts a linear speed into rotations per minute, treating the stroke as the diameter of
    ''' the circle travelled, and sends it. For example, 1000 with stroke 100 gives 1000/314.16*60,
    ''' about 191.
    ''' </summary>
    Public Function ActualizarFrecuencia(ByVal velocidad As Single, ByVal stroke As Single) As Single

        Dim f As Single
        Dim valor As Long
        f = (velocidad) / (stroke * pi) * 60
        ' With a zero stroke the division gives infinity or NaN rather than an error, and this
        ' line replaces the result with 10.
        If stroke = 0 Then f = 10
        If f > 500 Then f = 500
        If closed_loop Then
            ' In closed loop the rpm itself is sent, rounded by CLng.
            enviar("R", CLng(f))
        Else
            ' In open loop the rpm is scaled to 0 to 1023 of vsd_maxrpm. For example, 191 rpm
            ' against a maximum of 1500 gives about 130.
            valor = (f) / vsd_maxrpm * 1023
            If valor > 1023 Then valor = 1023
            enviar("O", valor)
        End If
        Return f
    End Function

    ''' <summary>
    ''' Weighted brightness of a packed RGB value, where the low byte is red, the middle byte is
    ''' green and the high byte is blue; the weights add up to 1, so the result stays between 0 and
    ''' 255.
    ''' </summary>
    Public Function Intensidad(ByVal color As Integer) As Integer
        Return CInt((color And &HFF) * 0.15 + ((color And &HFF00) / &H100) * 0.5 + ((color And &HFF0000) / &H10000) * 0.35)
    End Function

    Public Function AnguloInicial() As Double
        ' Start angle in radians; for example, 90 degrees plus a zero offset gives pi/2.
        Return (test_angle + test_offset) / 180 * pi
    End Function

    ''' <summary>
    ''' For gear type 0, the speed is the change in position since the previous call, divided by the
    ''' time for one tooth at this rpm (60/rpm/test_teeth seconds). For other types it is the
    ''' constant peripheral speed rpm/60*pi*stroke, e.g. 60 rpm with stroke 100 and coef_speed 1
    ''' gives 314.16.
    ''' </summary>
    Public Function CalculaVelocidad(ByVal rpm As Single, ByVal angulo As Single) As Single

        ' Nota: si velocidad nula da error
        If test_stroke < 1 Then test_stroke = 1

        ' Solo si test_gear_type es =0 la velocidad del piston no es lineal
        If test_gear_type = 0 Then
            ' Static, so it keeps the previous position from one call to the next; results depend
            ' on the calls being made in angle order.
            Static anterior As Double
            Dim nuevo As Double
            ' Passing the module's position field ByRef also updates that shared value.
            nuevo = CalcularPosicion(angulo, position)
            CalculaVelocidad = Math.Abs((anterior - nuevo) / (60 / rpm / test_teeth)) / coef_speed
            anterior = nuevo
        Else
            CalculaVelocidad = rpm / 60 * (test_stroke * pi) / coef_speed
        End If

    End Function

    ''' <summary>
    ''' Piston position for a crank angle. position gets the crank term stroke/2*sin(dir*ang). For
    ''' gear type 0 the connecting rod adds conrod*cos(rod angle), where the rod angle is the
    ''' arcsine of stroke/2*cos(dir*ang)/conrod, written as Atan(A/Sqrt(1-A*A)). For example, stroke
    ''' 100, conrod 200 and ang 0 give A 0.25 and a result of about 193.65.
    ''' </summary>
    Public Function CalcularPosicion(ByVal ang As Double, ByRef position As Double) As Double
        Dim offset As Single = 0
        Dim A, Xb As Double
        Dim angBiela As Single

        position = (test_stroke - offset) / 2 * Math.Sin(test_direction * ang)

        If test_gear_type = 0 Then
            ' Inclui Piston + Biela
            A = test_stroke / 2 * Math.Cos(test_direction * ang) / (test_conrod - offset)
            ' When |A| is 1 or more the square root would be invalid, so angBiela stays 0 and the
            ' rod adds its full length.
            If (-A * A + 1) > 0 Then angBiela = Math.Atan(A / Math.Sqrt(-A * A + 1))
            Xb = position + (test_conrod - offset) * Math.Cos(angBiela)
        Else
            Xb = position
        End If
        Return Xb
    End Function

End Module
