Option Strict Off
Option Explicit On

Friend Class frmAcerca
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As frmAcerca

	Public Shared ReadOnly Property DefInstance() As frmAcerca
		Get
			' A disposed form cannot be shown again, so a new instance replaces it once the
			' previous one has been closed.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_vb6FormDefInstance = New frmAcerca()
			End If
			Return m_vb6FormDefInstance
		End Get
	End Property

	Private Sub frmAcerca_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CambiarIdioma(Me)
		' The label gets three lines: the product name, "V" followed by version_software, then
		' fecha_software.
		lblVersion.Text = "ShockAnalyzer" & vbNewLine & "V" & version_software & vbNewLine & fecha_software
	End Sub

End Class
