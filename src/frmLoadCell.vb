Option Strict Off
Option Explicit On

''' <summary>
''' Load-cell wizard: a zero with no load, then the scale from a known load.
''' </summary>
Friend Class frmLoadCell
	Inherits System.Windows.Forms.Form

	Private Sub frmLoadCell_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CambiarIdioma(Me)
		lblUnidad.Text = str_force
	End Sub

	Private Sub frmLoadCell_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		tmrLectura.Enabled = False
	End Sub

	' The mean of the last raw readings that ProcesarDato keeps.
	Private Function Lectura() As Double
		Dim suma As Double
		For Each valor As Single In load_cell_raw_filtered
			suma += valor
		Next
		Return suma / load_cell_raw_filtered.Length
	End Function

	Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
		loadcell_zero = CLng(Lectura())
		enviar("Z", loadcell_zero)
		SaveSetting("ShockAnalyzer", "channels", "ch01_zero", Str(loadcell_zero))
	End Sub

	' The counts are taken from the reading as ProcesarDato takes them; the known load, in the
	' units shown, over those counts is the scale that ProcesarDato multiplies them by.
	Private Sub cmdCalibrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalibrar.Click
		Dim cuentas As Double = (Lectura() - loadcell_zero) * IIf(invert_cell <> 0, -1, 1)
		If cuentas > 32767 Then cuentas -= 65536
		If cuentas = 0 Then Exit Sub
		ch_scale(1) = Val(txtCarga.Text) * coef_force / cuentas
		SaveSetting("ShockAnalyzer", "channels", "ch01_scale", Str(ch_scale(1)))
	End Sub

	' Keeps the bench sending readings, as the setup window does, and shows the force.
	Private Sub tmrLectura_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLectura.Tick
		frmData.DefInstance.Run_mode()
		lblFuerza.Text = redondeo(ch_value(1) / coef_force, ch_decs(1)) & " " & str_force
	End Sub

End Class
