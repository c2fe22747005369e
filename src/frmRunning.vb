Option Strict Off
Option Explicit On

''' <summary>
''' Shown while a test records. Stop and Escape close it, which ends the test in BotonPulsado.
''' </summary>
Friend Class frmRunning
	Inherits System.Windows.Forms.Form

	Private Sub frmRunning_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CambiarIdioma(Me)
		' canal holds UBound + 1 rows, the most samples the test can record.
		prgMuestras.Maximum = UBound(canal, 1) + 1
	End Sub

	''' <summary>
	''' Takes each pickup sample: dato is the time of one tooth in counts of the pic_clk clock.
	''' </summary>
	Public Sub dibujar(ByVal dato As Integer)
		prgMuestras.Value = Math.Min(contador, prgMuestras.Maximum)
		lblMuestras.Text = contador & " / " & prgMuestras.Maximum
		If dato > 0 Then lblRPM.Text = redondeo(60 / (dato / pic_clk) / gear_teeth, 0) & " rpm"
	End Sub

End Class
