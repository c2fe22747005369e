<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLoadCell
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblPaso1 = New System.Windows.Forms.Label
        Me.cmdZero = New System.Windows.Forms.Button
        Me.lblPaso2 = New System.Windows.Forms.Label
        Me.lblCarga = New System.Windows.Forms.Label
        Me.txtCarga = New System.Windows.Forms.TextBox
        Me.lblUnidad = New System.Windows.Forms.Label
        Me.cmdCalibrar = New System.Windows.Forms.Button
        Me.lblFuerza = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.tmrLectura = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblPaso1
        '
        Me.lblPaso1.Location = New System.Drawing.Point(12, 12)
        Me.lblPaso1.Name = "lblPaso1"
        Me.lblPaso1.Size = New System.Drawing.Size(268, 32)
        Me.lblPaso1.Tag = "156"
        Me.lblPaso1.Text = "1. Quite toda la carga y pulse Cero."
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(290, 12)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(90, 28)
        Me.cmdZero.Tag = "127"
        Me.cmdZero.Text = "Cero"
        '
        'lblPaso2
        '
        Me.lblPaso2.Location = New System.Drawing.Point(12, 56)
        Me.lblPaso2.Name = "lblPaso2"
        Me.lblPaso2.Size = New System.Drawing.Size(268, 32)
        Me.lblPaso2.Tag = "157"
        Me.lblPaso2.Text = "2. Ponga una carga conocida, escribala y pulse Calibrar."
        '
        'lblCarga
        '
        Me.lblCarga.Location = New System.Drawing.Point(12, 96)
        Me.lblCarga.Name = "lblCarga"
        Me.lblCarga.Size = New System.Drawing.Size(110, 20)
        Me.lblCarga.Tag = "159"
        Me.lblCarga.Text = "Carga conocida"
        '
        'txtCarga
        '
        Me.txtCarga.Location = New System.Drawing.Point(130, 94)
        Me.txtCarga.Name = "txtCarga"
        Me.txtCarga.Size = New System.Drawing.Size(90, 20)
        Me.txtCarga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnidad
        '
        Me.lblUnidad.Location = New System.Drawing.Point(226, 96)
        Me.lblUnidad.Name = "lblUnidad"
        Me.lblUnidad.Size = New System.Drawing.Size(54, 20)
        '
        'cmdCalibrar
        '
        Me.cmdCalibrar.Location = New System.Drawing.Point(290, 90)
        Me.cmdCalibrar.Name = "cmdCalibrar"
        Me.cmdCalibrar.Size = New System.Drawing.Size(90, 28)
        Me.cmdCalibrar.Tag = "158"
        Me.cmdCalibrar.Text = "Calibrar"
        '
        'lblFuerza
        '
        Me.lblFuerza.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblFuerza.Location = New System.Drawing.Point(12, 130)
        Me.lblFuerza.Name = "lblFuerza"
        Me.lblFuerza.Size = New System.Drawing.Size(268, 28)
        Me.lblFuerza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(290, 130)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 28)
        Me.cmdAceptar.Tag = "79"
        Me.cmdAceptar.Text = "Aceptar"
        '
        'tmrLectura
        '
        Me.tmrLectura.Enabled = True
        Me.tmrLectura.Interval = 1000
        '
        'frmLoadCell
        '
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(392, 170)
        Me.Controls.Add(Me.lblPaso1)
        Me.Controls.Add(Me.cmdZero)
        Me.Controls.Add(Me.lblPaso2)
        Me.Controls.Add(Me.lblCarga)
        Me.Controls.Add(Me.txtCarga)
        Me.Controls.Add(Me.lblUnidad)
        Me.Controls.Add(Me.cmdCalibrar)
        Me.Controls.Add(Me.lblFuerza)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadCell"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "155"
        Me.Text = "Asistente celula de carga"
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Public WithEvents lblPaso1 As System.Windows.Forms.Label
    Public WithEvents cmdZero As System.Windows.Forms.Button
    Public WithEvents lblPaso2 As System.Windows.Forms.Label
    Public WithEvents lblCarga As System.Windows.Forms.Label
    Public WithEvents txtCarga As System.Windows.Forms.TextBox
    Public WithEvents lblUnidad As System.Windows.Forms.Label
    Public WithEvents cmdCalibrar As System.Windows.Forms.Button
    Public WithEvents lblFuerza As System.Windows.Forms.Label
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents tmrLectura As System.Windows.Forms.Timer
#End Region
End Class
