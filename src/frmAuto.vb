Option Strict Off
Option Explicit On

''' <summary>
''' COM Auto: opens the serial ports in turn and keeps the first one where the bench answers.
''' </summary>
Friend Class frmAuto
	Inherits System.Windows.Forms.Form

	Private Sub frmAuto_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		CambiarIdioma(Me)
		Dim anterior As Short = puerto
		For p As Short = 1 To 16
			lblEstado.Text = Replace(msg(160), "%", p)
			If frmMain.DefInstance.AbrirPuerto(p, True) AndAlso Responde() Then
				lblEstado.Text = Replace(msg(161), "%", p)
				Exit Sub
			End If
		Next
		' With no answer anywhere, the port that was open before the search is opened again.
		frmMain.DefInstance.AbrirPuerto(anterior, True)
		lblEstado.Text = msg(162)
	End Sub

	' The bench identifies itself with "#SHK", which sets version. It does so about once a
	' second, so two seconds are waited for it.
	Private Function Responde() As Boolean
		version = 0
		Dim fin As Double = DateAndTime.Timer + 2
		Do While version = 0 And DateAndTime.Timer < fin
			Application.DoEvents()
			Threading.Thread.Sleep(20)
		Loop
		Return version > 0
	End Function

End Class
