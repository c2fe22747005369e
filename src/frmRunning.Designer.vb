<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRunning
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblMuestras = New System.Windows.Forms.Label
        Me.lblRPM = New System.Windows.Forms.Label
        Me.prgMuestras = New System.Windows.Forms.ProgressBar
        Me.cmdStop = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMuestras
        '
        Me.lblMuestras.Location = New System.Drawing.Point(12, 12)
        Me.lblMuestras.Name = "lblMuestras"
        Me.lblMuestras.Size = New System.Drawing.Size(150, 20)
        '
        'lblRPM
        '
        Me.lblRPM.Location = New System.Drawing.Point(170, 12)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(110, 20)
        Me.lblRPM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'prgMuestras
        '
        Me.prgMuestras.Location = New System.Drawing.Point(12, 40)
        Me.prgMuestras.Name = "prgMuestras"
        Me.prgMuestras.Size = New System.Drawing.Size(268, 23)
        '
        'cmdStop
        '
        Me.cmdStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStop.Location = New System.Drawing.Point(105, 75)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(80, 28)
        Me.cmdStop.Tag = "147"
        Me.cmdStop.Text = "Stop"
        '
        'frmRunning
        '
        Me.CancelButton = Me.cmdStop
        Me.ClientSize = New System.Drawing.Size(292, 115)
        Me.Controls.Add(Me.lblMuestras)
        Me.Controls.Add(Me.lblRPM)
        Me.Controls.Add(Me.prgMuestras)
        Me.Controls.Add(Me.cmdStop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRunning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "96"
        Me.Text = "Running"
        Me.ResumeLayout(False)

	End Sub
    Public WithEvents lblMuestras As System.Windows.Forms.Label
    Public WithEvents lblRPM As System.Windows.Forms.Label
    Public WithEvents prgMuestras As System.Windows.Forms.ProgressBar
    Public WithEvents cmdStop As System.Windows.Forms.Button
#End Region
End Class
