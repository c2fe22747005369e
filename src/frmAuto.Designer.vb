<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAuto
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblEstado = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblEstado
        '
        Me.lblEstado.Location = New System.Drawing.Point(12, 12)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(268, 40)
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(106, 60)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(80, 28)
        Me.cmdAceptar.Tag = "79"
        Me.cmdAceptar.Text = "OK"
        '
        'frmAuto
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(292, 100)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "COM Auto"
        Me.ResumeLayout(False)

	End Sub
    Public WithEvents lblEstado As System.Windows.Forms.Label
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
#End Region
End Class
