<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAcerca
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 12)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(248, 60)
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(96, 80)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(80, 28)
        Me.cmdAceptar.Tag = "79"
        Me.cmdAceptar.Text = "OK"
        '
        'frmAcerca
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(272, 120)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcerca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "55"
        Me.Text = "Acerca de..."
        Me.ResumeLayout(False)

	End Sub
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
#End Region
End Class
