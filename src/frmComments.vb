Option Strict Off
Option Explicit On

''' <summary>
''' Edits the comment of a test; OK and Cancel set the DialogResult that grd_CellClick reads.
''' </summary>
Friend Class frmComments
	Inherits System.Windows.Forms.Form

	Private Sub frmComments_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CambiarIdioma(Me)
	End Sub

End Class
