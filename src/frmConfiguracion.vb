' A settings dialog that copies values from the shared modulo into its controls on Load and writes
' them back only when Accept is pressed, while the port, gain, offset and tooth-count controls
' talk to the serial device at once. The cargando flag is raised whenever code fills controls,
' during Load and inside Actualizar, so the change handlers skip sending or reopening the port for
' those programmatic changes. Channel colours live in a grid that is built on the first visible
' tab change. They are written to the registry by GrabarColor, which Accept also calls while
' changes are pending.
Option Strict Off
Option Explicit On

Friend Class frmConfiguracion
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' True while controls are being filled by code. The port, Kp, Ki and offset handlers check it
	''' and do nothing while it is set.
	''' </summary>
	Private cargando As Boolean
    
    Private Sub frmConfiguracion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        modulo.CambiarIdioma(Me)
        ' Raised before the combos get their values, because selecting cmbCOM's saved port below
        ' would otherwise reopen the port.
        cargando = True
		txtDyno.Text = modulo.dyno_name
		pestaña.SelectedIndex = 0
		pestaña.TabPages(0).Text = msg(5)
		pestaña.TabPages(1).Text = msg(42)
		pestaña.TabPages(2).Text = msg(39)
		
		Dim Ports() As String = IO.Ports.SerialPort.GetPortNames()
		Dim puerto_net As Integer
		Dim i As Integer
		For i = 0 To UBound(Ports)
			cmbCOM.Items.Add(Ports(i))
			' Port names such as "COM12" give "12" from position 4, and Val turns that into 12 for
			' comparison with the saved port. A name with no digits there yields 0.
			puerto_net = Val(Mid(Ports(i), 4))
			If puerto_net = modulo.puerto Then
				cmbCOM.SelectedIndex = i
			End If
		Next 
		
		Dim strd As String
		' Dir with a pattern returns the first match, and Dir with no argument returns the next
		' one, until it gives an empty string. Each ".lan" file name, minus its four-character
		' extension, becomes a language choice.
		strd = Dir(modulo.appdir & "\*.lan")
		Do Until strd = ""
			strd = Strings.Left(strd, Len(strd) - 4)
			cmbIdioma.Items.Add(strd)
			strd = Dir
		Loop 
		
		Frame1.Text = "ShockAnalyzer-1 V1.5"

		txtDientes.Text = Str(modulo.gear_teeth)
		txtConRod.Text = Str(modulo.gear_conrod)
        txtMaxRPM.Text = Str(modulo.vsd_maxrpm)
		txtThermo.Text = Str(modulo.ch_scale(2))
		txtOffset.Text = Str(modulo.gear_offset)

        _optType_0.Checked = modulo.gear_type = 0
        _optType_1.Checked = modulo.gear_type = 1

		
		txtMaxLength.Text = Str(modulo.maxLength)
        _optUnidades_0.Checked = (modulo.units = 0)
        _optUnidades_1.Checked = (modulo.units = 1)
        _optUnidades_2.Checked = (modulo.units = 2)

        ' Any nonzero stored flag shows as checked (1), and zero shows as unchecked.
        chkApaisado.CheckState = IIf(modulo.apaisado <> 0, 1, 0)
        chkprint_colors.CheckState = IIf(modulo.color_print <> 0, 1, 0)
        chkInvert.CheckState = IIf(modulo.invert_cell <> 0, 1, 0)
        chkAutoSave.CheckState = IIf(modulo.autosave <> 0, 1, 0)

        optScreenshot.Checked = (modulo.report_type = 0)
        optDetailed.Checked = (modulo.report_type = 1)
        ' A peak_max value other than 0 or 1 leaves both options unchecked.
        optMaximum.Checked = (modulo.peak_max = 1)
        optEvery.Checked = (modulo.peak_max = 0)
		
		txtThickness.Text = Str(modulo.thickness)

        ' IndexOf gives -1 when the saved language has no matching file, which leaves nothing
        ' selected.
        cmbIdioma.SelectedIndex = cmbIdioma.Items.IndexOf(modulo.idioma)
        ' A positive direction selects index 1, and zero or negative selects index 0. Accept maps
        ' index 0 back to -1, so a stored 0 returns as -1.
        cmbDirection.SelectedIndex = IIf(modulo.direction > 0, 1, 0)

        ' Offset steps -5 to 5 are added as integers. Selecting the integer 0 picks the middle
        ' item.
        For i = -5 To 5
            cmbOffset.Items.Add(i)
        Next
        cmbOffset.SelectedItem = 0
        cargando = False

        Try
            ' Sent after filling. Any failure, such as a closed port, is ignored.
            com.Write("&")
        Catch ex As Exception
        End Try
        
        
    End Sub
	
	
    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        ' The button is enabled only while grid colours are unsaved, so pending edits are kept on
        ' Accept.
        If cmdGrabarColor.Enabled Then GrabarColor()

        If txtDyno.Text = "" Then txtDyno.Text = "ShockAnalyzer-1"

        modulo.dyno_name = txtDyno.Text

        ' These two fields take the text through implicit conversion rather than Val.
        modulo.gear_teeth = txtDientes.Text
		modulo.gear_conrod = txtConRod.Text
        modulo.gear_type = IIf(_optType_0.Checked, 0, 1)
		modulo.idioma = cmbIdioma.Text
		If _optUnidades_0.Checked Then modulo.units = 0
		If _optUnidades_1.Checked Then modulo.units = 1
        If _optUnidades_2.Checked Then modulo.units = 2
        If optMaximum.Checked Then modulo.peak_max = 1
        If optEvery.Checked Then modulo.peak_max = 0
        modulo.apaisado = chkApaisado.CheckState
        modulo.tabla = 0
        modulo.color_print = chkprint_colors.CheckState

        modulo.maxLength = Val(txtMaxLength.Text)
        ' Clamped so that "0", negative or empty text is stored as 1.
        If modulo.maxLength < 1 Then modulo.maxLength = 1

        modulo.ch_scale(2) = Val(txtThermo.Text)

        modulo.gear_offset = Val(txtOffset.Text)
        modulo.invert_cell = chkInvert.CheckState
        modulo.autosave = chkAutoSave.CheckState
        modulo.vsd_maxrpm = Val(txtMaxRPM.Text)

        ' Stored as 1 or -1, never 0.
        modulo.direction = IIf(cmbDirection.SelectedIndex > 0, 1, -1)
        modulo.thickness = Val(txtThickness.Text)
        modulo.report_type = IIf(optDetailed.Checked, 1, 0)

        Me.Close()
    End Sub
	
    Private Sub frmConfiguracion_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = Keys.Escape Then Me.Close()
        If eventArgs.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub pestaña_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pestaña.SelectedIndexChanged
        ' Setting SelectedIndex during Load raises this before the form is shown. The grid is
        ' therefore built on the first tab change once the form is visible.
        If Not Visible Then Exit Sub
        If grd.Columns.Count = 0 Then
            grd.Columns.Add("n", "Test")
            grd.Columns.Add("1", msg(57))
            grd.Columns.Add("2", msg(16))
            grd.EditMode = DataGridViewEditMode.EditProgrammatically
            grd.AllowUserToDeleteRows = False
            grd.AllowUserToAddRows = False
            grd.SelectionMode = DataGridViewSelectionMode.CellSelect
            ' One row per channel: row i-1 gets label i and two colours from ColorCanal. The mask
            ' keeps the low 24 bits before the OLE conversion.
            grd.Rows.Add(8)
            For i As Short = 1 To 8
                With grd.Rows(i - 1)
                    .Cells(0).Value = CStr(i)
                    .Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle( _
                        ColorCanal(i - 1, 0) And &HFFFFFF)
                    .Cells(2).Style.BackColor = System.Drawing.ColorTranslator.FromOle( _
                        ColorCanal(i - 1, 1) And &HFFFFFF)
                End With
            Next i

        End If
    End Sub
	Private Sub txtMaxLength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxLength.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Only a null character is swallowed, and every other key reaches the box.
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	Private Sub cmdGrabarColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGrabarColor.Click
        GrabarColor()
	End Sub
	
	Private Sub GrabarColor()
		Dim clave As String
		Dim i As Short
        ' Reads grid row i for each index up to UBound(colores)-1. For i = 3 the keys are
        ' "color03" and "1color03".
        For i = 0 To UBound(colores) - 1
            colores(i, 0) = System.Drawing.ColorTranslator.ToOle _
                (grd.Rows(i).Cells(1).Style.BackColor)
            colores(i, 1) = System.Drawing.ColorTranslator.ToOle _
                (grd.Rows(i).Cells(2).Style.BackColor)
            clave = "color" & Format(i, "00")
            SaveSetting("ShockAnalyzer", "color", clave, colores(i, 0))
            SaveSetting("ShockAnalyzer", "color", "1" & clave, colores(i, 1))
        Next

        ' Disabling marks that nothing is pending, which cmdAceptar checks.
        cmdGrabarColor.Enabled = False
	End Sub
	
	
	''' <summary>
	''' Clicking either picture selects its gear type option.
	''' </summary>
	Private Sub _pic_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pic_0.Click
		_optType_0.Checked = True
	End Sub
	
	Private Sub _pic_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pic_1.Click
		_optType_1.Checked = True
	End Sub
	
	Private Sub grd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	
	End Sub
	
	Private Sub cmbCOM_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCOM.SelectedValueChanged
		If cargando Then
        Else
            ' "COM3" gives 3. The port is reopened immediately, not on Accept.
            modulo.puerto = Val(Mid(cmbCOM.SelectedItem, 4))
            frmMain.DefInstance.AbrirPuerto(modulo.puerto, False)

        End If
	End Sub
	
	Private Sub grd_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.ColumnIndex = 0 Then
            Exit Sub
        End If
        ' Only the two colour columns respond. The dialog opens with the cell's current colour,
        ' and cancelling leaves it unchanged.
        Dim c As System.Windows.Forms.DataGridViewCell = grd.Rows(e.RowIndex). _
                                                    Cells(e.ColumnIndex)
        Dim dlg As New System.Windows.Forms.ColorDialog
        dlg.Color = c.Style.BackColor
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        c.Style.BackColor = dlg.Color
        c.Selected = False
        cmdGrabarColor.Enabled = True

    End Sub
	
    Private Sub cmbKp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKp.SelectedIndexChanged
        If cargando Then
        Else
            ' The selected index goes to the device straight away, prefixed by its letter.
            enviar("P", cmbKp.SelectedIndex)
        End If

    End Sub

    Private Sub cmbKi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKi.SelectedIndexChanged
        If cargando Then
        Else
            enviar("I", cmbKi.SelectedIndex)
        End If

    End Sub

    Private Sub txtDientes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDientes.Validated
        Try
            ' Sends "X" and then one character whose code is the tooth count, so 60 is sent as
            ' Chr(60).
            com.Write("X")
            com.Write(Chr(Val(txtDientes.Text)))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets a control from a key letter and value. cargando stays raised so the change does not go
    ''' back out through enviar. A combo is enabled once it has received a value.
    ''' </summary>
    Public Sub Actualizar(ByVal key As String, ByVal dato As Long)
        cargando = True
        Select Case key
            Case "P"
                cmbKp.SelectedIndex = dato
                cmbKp.Enabled = True
            Case "I"
                cmbKi.SelectedIndex = dato
                cmbKi.Enabled = True
            ' For example, 253 becomes 253 - 256 = -3 and selects item -3, while values 0 to 127
            ' pass unchanged.
            Case "T"
                ' The bench reports the offset step as one unsigned byte, as cmbOffset sends it.
                cmbOffset.SelectedItem = CInt(IIf(dato > 127, dato - 256, dato))
                cmbOffset.Enabled = True
            Case "X"
                txtDientes.Text = CStr(dato)
        End Select
        cargando = False
    End Sub

    Private Sub txtThickness_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThickness.Validated
        ' Empty, non-numeric or sub-1 text is reset to "1".
        If Val(txtThickness.Text) < 1 Then
            txtThickness.Text = "1"
        End If
    End Sub

    Private Sub cmbOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOffset.SelectedIndexChanged
        If cargando Then
        Else
            Dim valor As Long
            valor = Val(cmbOffset.SelectedItem)
            ' Inverse of Actualizar's "T" case: -3 is sent as 256 - 3 = 253.
            If valor < 0 Then valor = 256 + valor
            enviar("T", valor)
        End If
    End Sub
End Class
