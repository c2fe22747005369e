''' <summary>
''' Sets up a test and shows live readings from shared channel values. Load fills the sequence grid
''' from the saved "test_seq" setting and sends "R" over the serial link. A timer then refreshes
''' speed, force, temperature and peak fields, and resends "R" every eleventh tick. Activated and
''' refrescar copy the on-screen setup into shared test variables and rebuild test_seq and
''' multi_test from the grid. The start button clears abortar, refreshes, saves the sequence and
''' closes; any other close sends "S" and clears running.
''' </summary>
Friend Class frmData
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Default instance. The constructor claims this slot only while DefInstance is building a
	''' form, or when this form's type declares the entry point; any exception from that check is
	''' ignored.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmData
	''' <summary>
	''' True only while the DefInstance getter runs the constructor, so the new form registers
	''' itself.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Set True on load and cleared only by the start button. Closing reads it to tell a started
	''' test from an abort.
	''' </summary>
	Public abortar As Boolean
	''' <summary>
	''' Set by cmdRun and cleared by cmdStop. ActualizaVelocidad uses it to choose between the
	''' computed frequency and zero.
	''' </summary>
	Dim prueba As Boolean

	' Esta variable la utilizamos para limpiar el
	' marcador de los valores pico del testeo cada 3 segundos.
	Dim contador_clear As Integer
	''' <summary>
	''' Counts timer ticks. When it passes 10, "R" is resent and the count restarts at 0, so "R"
	''' goes out once every 11 ticks.
	''' </summary>
	Dim contador_run As Integer

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

    Public Shared Property DefInstance() As frmData
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmData()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmData)
            m_vb6FormDefInstance = value
        End Set
    End Property
	
	Private Sub frmData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim f As String
		
		' Starts out as an abort, so closing without the start button stops the run.
		abortar = True
        CambiarIdioma(Me)
        relRPM.Text = "Speed"
        relRPM.Texto0 = "RPM"
        relRPM.Texto1 = msg(57) + " " + str_force
        relRPM.Max = ch_max(0)


        lblUnidad.Text = str_temp

        ' Si la versión del firmware no es compatible con la
        ' regulación en bucle cerrado, no lo ofrecemos en pantalla
        optSpeed0.Enabled = version > 1.5
        optSpeed1.Enabled = version > 1.5
        If version <= 1.5 Then closed_loop = False

        If closed_loop Then
            optSpeed1.Checked = True
        Else
            optSpeed0.Checked = True
        End If

        ' Al pasar la página de setup, borramos los marcadores de los esfuerzos
        ' maximos y minimos
        peak_detected = False

        Run_mode()

        test = True
		' Nos sirve para saber si la ventana está abierta o cerrada
		Me.Left = 0
        tmrRPM.Enabled = True
		cmbPosition.Enabled = True
        test_seq = GetSetting("ShockAnalyzer", "main", "test_seq")
		
		' Each row is stored as "a,b,c;", the same format refrescar writes. The loop ends only
		' once parse has used up f, so "2,1,3;4,1,3;" gives two rows, with i starting at 0.
		f = test_seq
        With grd
            .Columns(0).HeaderText = msg(16)
            .Columns(1).HeaderText = msg(115)
            .Columns(2).HeaderText = msg(116)

            .Rows.Clear()
        While f <> ""
            .Rows.Add()
            .Item(0, i).Value = parse(f, ",")
            .Item(1, i).Value = parse(f, ",")
            .Item(2, i).Value = parse(f, ";")
            i = i + 1
        End While
        End With

        ' Centres the form horizontally: on a 1920-pixel screen, a 600-pixel form gets Left = 660.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
	End Sub
	
	''' <summary>
	''' Sends "R" only when serie is set. Write errors are ignored.
	''' </summary>
	Friend Sub Run_mode()
        If serie Then
            Try
                com.Write("R")
            Catch ex As Exception
            End Try
        End If
	End Sub
	
	Private Sub tmrRPM_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRPM.Tick
        ' Skips all updates, including the counters, while the form is hidden.
        If Not Me.Visible Then Exit Sub


        relRPM.Value = Int(ch_value(0))
        relRPM.Value1 = redondeo(ch_value(1) / coef_force, ch_decs(1))
        ' Readings of 1000 or more on channel 2 show "---" instead of a scaled temperature.
        If ch_value(2) < 1000 Then
            txtTemp.Text = redondeo(ch_value(2) * coef_temp + offset_temp, 1)
        Else
            txtTemp.Text = "---"
        End If

        ' Counts down from 30, which is set when peaks are shown. On reaching 0, it zeroes the
        ' peaks and raises peak_detected, so the next branch displays the zeros.
        If contador_clear > 0 Then
            contador_clear = contador_clear - 1
            If contador_clear = 0 Then
                max_peak_rpm = 0
                max_peak_speed = 0
                max_peak_force = 0
                min_peak_force = 0
                peak_detected = True
            End If
        End If


        If peak_detected Then

            txtPeakRPM.Text = redondeo(max_peak_rpm, 0)
            txtPeakSpeed.Text = redondeo(max_peak_speed, dec_speed)
            ' Compression comes from the minimum force and extension from the maximum, both
            ' divided by coef_force.
            txtPeakCompresion.Text = redondeo(min_peak_force / coef_force, 0)

            txtPeakExtension.Text = redondeo(max_peak_force / coef_force, 0)
            peak_detected = False
            contador_clear = 30

        End If
        contador_run = contador_run + 1
        If contador_run > 10 Then
            Run_mode()
            contador_run = 0
        End If
	End Sub

    ''' <summary>
    ''' Reloads the fields from the shared variables each time the form is activated. refrescar then
    ''' writes them back and rebuilds the sequence from the grid.
    ''' </summary>
    Private Sub frmData_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        _lblPosicion.Visible = True
        lblFreq.Visible = True
        txtSpeed.Visible = True
        lbRPM.Visible = True
        cmbPosition.Visible = True

        txtTestName.Text = test_Name
        txtComment.Text = test_comment
        cmdEmpezar.Text = msg(64)
        chkBorrar.CheckState = single_test
        lblSpeedUnit.Text = str_speed
        lblForceUnit1.Text = str_force
        lblForceUnit2.Text = str_force
        refrescar()

    End Sub

    Private Sub chkBorrar_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkBorrar.CheckStateChanged
        single_test = chkBorrar.CheckState
    End Sub

    Private Sub txtTestName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTestName.Validating
    End Sub

    Private Sub txtComment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComment.Validating
    End Sub

    ''' <summary>
    ''' Stroke and angle come from tables indexed by the selected position.
    ''' </summary>
    Private Sub cmbPosition_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPosition.SelectedIndexChanged
        txtStroke.Text = Str(pos_distance(cmbPosition.SelectedIndex))
        txtAngle.Text = Str(pos_angle(cmbPosition.SelectedIndex))
    End Sub

    Private Sub frmData_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        ' F5 starts the test, the same as cmdEmpezar. KeyPreview lets the form see the key before
        ' the focused control.
        If eventArgs.KeyCode = Keys.F5 Then
            cmdEmpezar_Click(cmdEmpezar, New System.EventArgs())
        End If

        If eventArgs.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab would.
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' If the start button was not used, marks the test as not running and sends "S". Write errors
    ''' are ignored.
    ''' </summary>
    Private Sub frmData_Closing(ByVal sender As Object, _
                                ByVal e As System.ComponentModel.CancelEventArgs) _
                                Handles MyBase.Closing

        test = False
        If abortar Then
            running = False
            Try
                com.Write("S")
            Catch ex As Exception
            End Try

        End If

        ' The form is only shown as a dialog, whose close hides it without disposing it, so
        ' DefInstance keeps the same instance and its grid. Cancelling the close would leave the
        ' main window disabled under Mono.
    End Sub

    ''' <summary>
    ''' Pushes the form's values into the shared test settings. inc_ang is one tooth's angle in
    ''' radians: 60 teeth gives 2π/60 ≈ 0.105.
    ''' </summary>
    Private Sub refrescar()

        test_Name = txtTestName.Text
        test_comment = txtComment.Text
        test_stroke = Val(txtStroke.Text)
        test_angle = Val(txtAngle.Text)
        test_offset = gear_offset
        test_teeth = gear_teeth
        inc_ang = 2 * pi / test_teeth
        test_conrod = gear_conrod

        test_direction = direction
        test_gear_type = gear_type


        ActualizaVelocidad()

        test_seq = ""
        multi_test = ""
        ' Stops before the last row, which is the grid's new-entry row when users can add rows.
        For i As Integer = 0 To (grd.RowCount - 2)
            ' Stops at the first row whose first or third cell is zero or non-numeric. For rows
            ' (2,1,3) and (0,1,3), this gives test_seq "2,1,3;" and multi_test "3;".
            If Val(grd(0, i).Value) = 0 Or Val(grd(2, i).Value) = 0 Then
                Exit For
            End If

            test_seq = test_seq & grd(0, i).Value & ","
            test_seq = test_seq & grd(1, i).Value & ","
            test_seq = test_seq & grd(2, i).Value & ";"
            multi_test = multi_test & grd(2, i).Value & ";"
        Next

    End Sub

    Private Sub cmdEmpezar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmpezar.Click
        ' Must be cleared before Close, so that Closing does not send "S".
        abortar = False
        refrescar()
        SaveSetting("ShockAnalyzer", "main", "test_seq", test_seq)

        Me.Close()
    End Sub

    Private Sub btnZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZero.Click
        ' Takes the current raw load-cell reading as zero, sends it with "Z" and stores it as the
        ' channel 1 zero.
        loadcell_zero = ch_raw(1)
        enviar("Z", loadcell_zero)
        SaveSetting("shockanalyzer", "channels", "ch01_zero", Str(loadcell_zero))

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Applies the same refresh as Activated.
        refrescar()
    End Sub

    Private Sub grd_UserAddedRow(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grd.UserAddedRow
        ' New rows start with wait 1 and record 3. The grid must have columns named "wait" and
        ' "record".
        e.Row.Cells("wait").Value = 1
        e.Row.Cells("record").Value = 3

    End Sub


    ''' <summary>
    ''' Reads the closed-loop choice and the stroke. While prueba is set, shows the frequency from
    ''' ActualizarFrecuencia for the entered speed and stroke, rounded to one decimal. Otherwise it
    ''' shows 0 and calls ActualizarFrecuencia(0, 1).
    ''' </summary>
    Private Sub ActualizaVelocidad()

        closed_loop = optSpeed1.Checked

        test_stroke = Val(txtStroke.Text)

        If (prueba) Then
            txtRPM.Text = redondeo(ActualizarFrecuencia(Val(txtSpeed.Text), test_stroke), 1)
        Else

            txtRPM.Text = 0
            ActualizarFrecuencia(0, 1)
        End If

    End Sub

    Private Sub txtSpeed_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpeed.Validated
    End Sub


    Private Sub txtStroke_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStroke.Validated
        ActualizaVelocidad()
    End Sub

    Private Sub optSpeed0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSpeed0.Click
        ActualizaVelocidad()
    End Sub

    Private Sub optSpeed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSpeed1.Click
        ActualizaVelocidad()
    End Sub

    Private Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        ' The test run stays active until cmdStop clears the flag.
        prueba = True
        ActualizaVelocidad()
    End Sub


    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        prueba = False
        ActualizaVelocidad()
    End Sub
End Class
