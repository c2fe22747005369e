<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents txtDientes As System.Windows.Forms.TextBox
    Public WithEvents _frame_2 As System.Windows.Forms.GroupBox
    Public WithEvents txtMaxLength As System.Windows.Forms.TextBox
    Public WithEvents txtConRod As System.Windows.Forms.TextBox
    Public WithEvents txtDyno As System.Windows.Forms.TextBox
    Public WithEvents _lblEtiqueta_10 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_0 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_9 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_1 As System.Windows.Forms.Label
    Public WithEvents _frame_0 As System.Windows.Forms.GroupBox
    Public WithEvents _pic_1 As System.Windows.Forms.PictureBox
    Public WithEvents _pic_0 As System.Windows.Forms.PictureBox
    Public WithEvents _optType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _frame_1 As System.Windows.Forms.GroupBox
    Public WithEvents _pestaña_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmbIdioma As System.Windows.Forms.ComboBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkApaisado As System.Windows.Forms.CheckBox
    Public WithEvents chkprint_colors As System.Windows.Forms.CheckBox
    Public WithEvents _frame_6 As System.Windows.Forms.GroupBox
    Public WithEvents _optUnidades_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optUnidades_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optUnidades_2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _pestaña_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdGrabarColor As System.Windows.Forms.Button
    Public WithEvents _pestaña_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents pestaña As System.Windows.Forms.TabControl
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtThermo As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtOffset As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_8 As System.Windows.Forms.Label
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents txtMaxRPM As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents chkInvert As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents cmbCOM As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmbKi As System.Windows.Forms.ComboBox
    Public WithEvents cmbKp As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents chkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents txtThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents cmbDirection As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cmbOffset As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents optDetailed As System.Windows.Forms.RadioButton
    Public WithEvents optScreenshot As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents optEvery As System.Windows.Forms.RadioButton
    Public WithEvents optMaximum As System.Windows.Forms.RadioButton
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.txtMaxLength = New System.Windows.Forms.TextBox()
Me.cmdAceptar = New System.Windows.Forms.Button()
Me.Frame1 = New System.Windows.Forms.GroupBox()
Me.Image1 = New System.Windows.Forms.PictureBox()
Me.pestaña = New System.Windows.Forms.TabControl()
Me._pestaña_TabPage0 = New System.Windows.Forms.TabPage()
Me.GroupBox4 = New System.Windows.Forms.GroupBox()
Me.cmbKi = New System.Windows.Forms.ComboBox()
Me.cmbKp = New System.Windows.Forms.ComboBox()
Me.Label5 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.GroupBox2 = New System.Windows.Forms.GroupBox()
Me.txtMaxRPM = New System.Windows.Forms.TextBox()
Me.Label7 = New System.Windows.Forms.Label()
Me._frame_0 = New System.Windows.Forms.GroupBox()
Me.cmbDirection = New System.Windows.Forms.ComboBox()
Me.Label11 = New System.Windows.Forms.Label()
Me.chkAutoSave = New System.Windows.Forms.CheckBox()
Me.chkInvert = New System.Windows.Forms.CheckBox()
Me.txtOffset = New System.Windows.Forms.TextBox()
Me.Label1 = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.txtConRod = New System.Windows.Forms.TextBox()
Me.txtDyno = New System.Windows.Forms.TextBox()
Me._lblEtiqueta_10 = New System.Windows.Forms.Label()
Me._lblEtiqueta_0 = New System.Windows.Forms.Label()
Me._lblEtiqueta_9 = New System.Windows.Forms.Label()
Me._lblEtiqueta_8 = New System.Windows.Forms.Label()
Me._lblEtiqueta_1 = New System.Windows.Forms.Label()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.Label10 = New System.Windows.Forms.Label()
Me.cmbOffset = New System.Windows.Forms.ComboBox()
Me.txtThermo = New System.Windows.Forms.TextBox()
Me.Label3 = New System.Windows.Forms.Label()
Me._frame_2 = New System.Windows.Forms.GroupBox()
Me.Label6 = New System.Windows.Forms.Label()
Me.txtDientes = New System.Windows.Forms.TextBox()
Me._frame_1 = New System.Windows.Forms.GroupBox()
Me._pic_1 = New System.Windows.Forms.PictureBox()
Me._pic_0 = New System.Windows.Forms.PictureBox()
Me._optType_0 = New System.Windows.Forms.RadioButton()
Me._optType_1 = New System.Windows.Forms.RadioButton()
Me._pestaña_TabPage1 = New System.Windows.Forms.TabPage()
Me.GroupBox6 = New System.Windows.Forms.GroupBox()
Me.optEvery = New System.Windows.Forms.RadioButton()
Me.optMaximum = New System.Windows.Forms.RadioButton()
Me.GroupBox5 = New System.Windows.Forms.GroupBox()
Me.optDetailed = New System.Windows.Forms.RadioButton()
Me.optScreenshot = New System.Windows.Forms.RadioButton()
Me.GroupBox3 = New System.Windows.Forms.GroupBox()
Me.cmbCOM = New System.Windows.Forms.ComboBox()
Me.Frame2 = New System.Windows.Forms.GroupBox()
Me.cmbIdioma = New System.Windows.Forms.ComboBox()
Me._frame_6 = New System.Windows.Forms.GroupBox()
Me.chkApaisado = New System.Windows.Forms.CheckBox()
Me.chkprint_colors = New System.Windows.Forms.CheckBox()
Me.Frame3 = New System.Windows.Forms.GroupBox()
Me._optUnidades_0 = New System.Windows.Forms.RadioButton()
Me._optUnidades_1 = New System.Windows.Forms.RadioButton()
Me._optUnidades_2 = New System.Windows.Forms.RadioButton()
Me._pestaña_TabPage2 = New System.Windows.Forms.TabPage()
Me.txtThickness = New System.Windows.Forms.TextBox()
Me.Label9 = New System.Windows.Forms.Label()
Me.grd = New System.Windows.Forms.DataGridView()
Me.cmdGrabarColor = New System.Windows.Forms.Button()
Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
Me.Frame1.SuspendLayout()
CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.pestaña.SuspendLayout()
Me._pestaña_TabPage0.SuspendLayout()
Me.GroupBox4.SuspendLayout()
Me.GroupBox2.SuspendLayout()
Me._frame_0.SuspendLayout()
Me.GroupBox1.SuspendLayout()
Me._frame_2.SuspendLayout()
Me._frame_1.SuspendLayout()
CType(Me._pic_1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me._pic_0, System.ComponentModel.ISupportInitialize).BeginInit()
Me._pestaña_TabPage1.SuspendLayout()
Me.GroupBox6.SuspendLayout()
Me.GroupBox5.SuspendLayout()
Me.GroupBox3.SuspendLayout()
Me.Frame2.SuspendLayout()
Me._frame_6.SuspendLayout()
Me.Frame3.SuspendLayout()
Me._pestaña_TabPage2.SuspendLayout()
CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'txtMaxLength
'
Me.txtMaxLength.AcceptsReturn = True
Me.txtMaxLength.BackColor = System.Drawing.SystemColors.Window
Me.txtMaxLength.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtMaxLength.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtMaxLength.Location = New System.Drawing.Point(250, 46)
Me.txtMaxLength.MaxLength = 0
Me.txtMaxLength.Name = "txtMaxLength"
Me.txtMaxLength.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtMaxLength.Size = New System.Drawing.Size(43, 20)
Me.txtMaxLength.TabIndex = 3
Me.txtMaxLength.Text = "0"
Me.txtMaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.txtMaxLength, "Maximo tiempo en segundos")
'
'cmdAceptar
'
Me.cmdAceptar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
Me.cmdAceptar.Location = New System.Drawing.Point(198, 531)
Me.cmdAceptar.Name = "cmdAceptar"
Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdAceptar.Size = New System.Drawing.Size(73, 50)
Me.cmdAceptar.TabIndex = 2
Me.cmdAceptar.Tag = "79"
Me.cmdAceptar.Text = "&Aceptar"
Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.cmdAceptar.UseVisualStyleBackColor = False
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.Image1)
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(14, 3)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(454, 92)
Me.Frame1.TabIndex = 0
Me.Frame1.TabStop = False
Me.Frame1.Text = "SHOCK ANALYZER V1.5"
'
'Image1
'
Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
Me.Image1.Location = New System.Drawing.Point(10, 20)
Me.Image1.Name = "Image1"
Me.Image1.Size = New System.Drawing.Size(432, 66)
Me.Image1.TabIndex = 0
Me.Image1.TabStop = False
'
'pestaña
'
Me.pestaña.Controls.Add(Me._pestaña_TabPage0)
Me.pestaña.Controls.Add(Me._pestaña_TabPage1)
Me.pestaña.Controls.Add(Me._pestaña_TabPage2)
Me.pestaña.ItemSize = New System.Drawing.Size(42, 18)
Me.pestaña.Location = New System.Drawing.Point(8, 102)
Me.pestaña.Name = "pestaña"
Me.pestaña.SelectedIndex = 1
Me.pestaña.Size = New System.Drawing.Size(460, 418)
Me.pestaña.TabIndex = 1
'
'_pestaña_TabPage0
'
Me._pestaña_TabPage0.Controls.Add(Me.GroupBox4)
Me._pestaña_TabPage0.Controls.Add(Me.GroupBox2)
Me._pestaña_TabPage0.Controls.Add(Me._frame_0)
Me._pestaña_TabPage0.Controls.Add(Me.GroupBox1)
Me._pestaña_TabPage0.Controls.Add(Me._frame_2)
Me._pestaña_TabPage0.Controls.Add(Me._frame_1)
Me._pestaña_TabPage0.Location = New System.Drawing.Point(4, 22)
Me._pestaña_TabPage0.Name = "_pestaña_TabPage0"
Me._pestaña_TabPage0.Size = New System.Drawing.Size(452, 392)
Me._pestaña_TabPage0.TabIndex = 0
Me._pestaña_TabPage0.Text = "Machine"
Me._pestaña_TabPage0.UseVisualStyleBackColor = True
'
'GroupBox4
'
Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox4.Controls.Add(Me.cmbKi)
Me.GroupBox4.Controls.Add(Me.cmbKp)
Me.GroupBox4.Controls.Add(Me.Label5)
Me.GroupBox4.Controls.Add(Me.Label2)
Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
Me.GroupBox4.Location = New System.Drawing.Point(233, 143)
Me.GroupBox4.Name = "GroupBox4"
Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.GroupBox4.Size = New System.Drawing.Size(211, 76)
Me.GroupBox4.TabIndex = 26
Me.GroupBox4.TabStop = False
Me.GroupBox4.Tag = "142"
Me.GroupBox4.Text = "PID (Closed Loop)"
'
'cmbKi
'
Me.cmbKi.BackColor = System.Drawing.SystemColors.Window
Me.cmbKi.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbKi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbKi.Enabled = False
Me.cmbKi.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbKi.Items.AddRange(New Object() {"1.0", "0.5", "0.25", "0.125", "0.0625", "0.03125"})
Me.cmbKi.Location = New System.Drawing.Point(119, 28)
Me.cmbKi.Name = "cmbKi"
Me.cmbKi.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbKi.Size = New System.Drawing.Size(56, 21)
Me.cmbKi.TabIndex = 30
'
'cmbKp
'
Me.cmbKp.BackColor = System.Drawing.SystemColors.Window
Me.cmbKp.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbKp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbKp.Enabled = False
Me.cmbKp.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbKp.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32"})
Me.cmbKp.Location = New System.Drawing.Point(32, 28)
Me.cmbKp.Name = "cmbKp"
Me.cmbKp.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbKp.Size = New System.Drawing.Size(56, 21)
Me.cmbKp.TabIndex = 29
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.SystemColors.Control
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(101, 31)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(16, 13)
Me.Label5.TabIndex = 28
Me.Label5.Tag = ""
Me.Label5.Text = "Ki"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(6, 32)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(20, 13)
Me.Label2.TabIndex = 26
Me.Label2.Tag = ""
Me.Label2.Text = "Kp"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'GroupBox2
'
Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox2.Controls.Add(Me.txtMaxRPM)
Me.GroupBox2.Controls.Add(Me.Label7)
Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
Me.GroupBox2.Location = New System.Drawing.Point(10, 143)
Me.GroupBox2.Name = "GroupBox2"
Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.GroupBox2.Size = New System.Drawing.Size(211, 76)
Me.GroupBox2.TabIndex = 25
Me.GroupBox2.TabStop = False
Me.GroupBox2.Tag = "141"
Me.GroupBox2.Text = "Variable Speed Drive (Open Loop)"
'
'txtMaxRPM
'
Me.txtMaxRPM.AcceptsReturn = True
Me.txtMaxRPM.BackColor = System.Drawing.SystemColors.Window
Me.txtMaxRPM.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtMaxRPM.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtMaxRPM.Location = New System.Drawing.Point(108, 28)
Me.txtMaxRPM.MaxLength = 0
Me.txtMaxRPM.Name = "txtMaxRPM"
Me.txtMaxRPM.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtMaxRPM.Size = New System.Drawing.Size(56, 20)
Me.txtMaxRPM.TabIndex = 6
Me.txtMaxRPM.Text = "0"
Me.txtMaxRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(13, 32)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(89, 13)
Me.Label7.TabIndex = 26
Me.Label7.Tag = "140"
Me.Label7.Text = "Max Output RPM"
Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'_frame_0
'
Me._frame_0.BackColor = System.Drawing.SystemColors.Control
Me._frame_0.Controls.Add(Me.cmbDirection)
Me._frame_0.Controls.Add(Me.Label11)
Me._frame_0.Controls.Add(Me.chkAutoSave)
Me._frame_0.Controls.Add(Me.chkInvert)
Me._frame_0.Controls.Add(Me.txtOffset)
Me._frame_0.Controls.Add(Me.Label1)
Me._frame_0.Controls.Add(Me.Label4)
Me._frame_0.Controls.Add(Me.txtMaxLength)
Me._frame_0.Controls.Add(Me.txtConRod)
Me._frame_0.Controls.Add(Me.txtDyno)
Me._frame_0.Controls.Add(Me._lblEtiqueta_10)
Me._frame_0.Controls.Add(Me._lblEtiqueta_0)
Me._frame_0.Controls.Add(Me._lblEtiqueta_9)
Me._frame_0.Controls.Add(Me._lblEtiqueta_8)
Me._frame_0.Controls.Add(Me._lblEtiqueta_1)
Me._frame_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._frame_0.Location = New System.Drawing.Point(10, 7)
Me._frame_0.Name = "_frame_0"
Me._frame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._frame_0.Size = New System.Drawing.Size(434, 130)
Me._frame_0.TabIndex = 6
Me._frame_0.TabStop = False
Me._frame_0.Tag = "71"
Me._frame_0.Text = "Machine"
'
'cmbDirection
'
Me.cmbDirection.BackColor = System.Drawing.SystemColors.Window
Me.cmbDirection.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbDirection.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbDirection.Items.AddRange(New Object() {"CounterWise", "ClockWise"})
Me.cmbDirection.Location = New System.Drawing.Point(95, 98)
Me.cmbDirection.Name = "cmbDirection"
Me.cmbDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbDirection.Size = New System.Drawing.Size(110, 21)
Me.cmbDirection.TabIndex = 30
Me.cmbDirection.Visible = False
'
'Label11
'
Me.Label11.AutoSize = True
Me.Label11.BackColor = System.Drawing.SystemColors.Control
Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label11.Location = New System.Drawing.Point(12, 101)
Me.Label11.Name = "Label11"
Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label11.Size = New System.Drawing.Size(49, 13)
Me.Label11.TabIndex = 21
Me.Label11.Tag = "116"
Me.Label11.Text = "Direction"
Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Label11.Visible = False
'
'chkAutoSave
'
Me.chkAutoSave.BackColor = System.Drawing.SystemColors.Control
Me.chkAutoSave.Cursor = System.Windows.Forms.Cursors.Default
Me.chkAutoSave.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkAutoSave.Location = New System.Drawing.Point(250, 98)
Me.chkAutoSave.Name = "chkAutoSave"
Me.chkAutoSave.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkAutoSave.Size = New System.Drawing.Size(149, 16)
Me.chkAutoSave.TabIndex = 19
Me.chkAutoSave.Tag = "138"
Me.chkAutoSave.Text = "Auto Save"
Me.chkAutoSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
Me.chkAutoSave.UseVisualStyleBackColor = False
'
'chkInvert
'
Me.chkInvert.BackColor = System.Drawing.SystemColors.Control
Me.chkInvert.Cursor = System.Windows.Forms.Cursors.Default
Me.chkInvert.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkInvert.Location = New System.Drawing.Point(250, 75)
Me.chkInvert.Name = "chkInvert"
Me.chkInvert.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkInvert.Size = New System.Drawing.Size(116, 15)
Me.chkInvert.TabIndex = 5
Me.chkInvert.Tag = "109"
Me.chkInvert.Text = "Invert Load Cell"
Me.chkInvert.UseVisualStyleBackColor = False
'
'txtOffset
'
Me.txtOffset.AcceptsReturn = True
Me.txtOffset.BackColor = System.Drawing.SystemColors.Window
Me.txtOffset.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtOffset.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtOffset.Location = New System.Drawing.Point(95, 72)
Me.txtOffset.MaxLength = 0
Me.txtOffset.Name = "txtOffset"
Me.txtOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtOffset.Size = New System.Drawing.Size(43, 20)
Me.txtOffset.TabIndex = 4
Me.txtOffset.Text = "0"
Me.txtOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(140, 76)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(25, 13)
Me.Label1.TabIndex = 18
Me.Label1.Text = "deg"
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(12, 76)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(71, 13)
Me.Label4.TabIndex = 17
Me.Label4.Tag = "86"
Me.Label4.Text = "Pickup Offset"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txtConRod
'
Me.txtConRod.AcceptsReturn = True
Me.txtConRod.BackColor = System.Drawing.SystemColors.Window
Me.txtConRod.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtConRod.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtConRod.Location = New System.Drawing.Point(95, 46)
Me.txtConRod.MaxLength = 0
Me.txtConRod.Name = "txtConRod"
Me.txtConRod.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtConRod.Size = New System.Drawing.Size(43, 20)
Me.txtConRod.TabIndex = 2
Me.txtConRod.Text = "0"
Me.txtConRod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'txtDyno
'
Me.txtDyno.AcceptsReturn = True
Me.txtDyno.BackColor = System.Drawing.SystemColors.Window
Me.txtDyno.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtDyno.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtDyno.Location = New System.Drawing.Point(95, 20)
Me.txtDyno.MaxLength = 0
Me.txtDyno.Name = "txtDyno"
Me.txtDyno.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtDyno.Size = New System.Drawing.Size(303, 20)
Me.txtDyno.TabIndex = 1
'
'_lblEtiqueta_10
'
Me._lblEtiqueta_10.AutoSize = True
Me._lblEtiqueta_10.BackColor = System.Drawing.SystemColors.Control
Me._lblEtiqueta_10.Cursor = System.Windows.Forms.Cursors.Default
Me._lblEtiqueta_10.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblEtiqueta_10.Location = New System.Drawing.Point(297, 49)
Me._lblEtiqueta_10.Name = "_lblEtiqueta_10"
Me._lblEtiqueta_10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblEtiqueta_10.Size = New System.Drawing.Size(30, 13)
Me._lblEtiqueta_10.TabIndex = 15
Me._lblEtiqueta_10.Text = "turns"
'
'_lblEtiqueta_0
'
Me._lblEtiqueta_0.AutoSize = True
Me._lblEtiqueta_0.BackColor = System.Drawing.SystemColors.Control
Me._lblEtiqueta_0.Cursor = System.Windows.Forms.Cursors.Default
Me._lblEtiqueta_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblEtiqueta_0.Location = New System.Drawing.Point(180, 49)
Me._lblEtiqueta_0.Name = "_lblEtiqueta_0"
Me._lblEtiqueta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblEtiqueta_0.Size = New System.Drawing.Size(64, 13)
Me._lblEtiqueta_0.TabIndex = 14
Me._lblEtiqueta_0.Tag = "27"
Me._lblEtiqueta_0.Text = "Test Length"
Me._lblEtiqueta_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'_lblEtiqueta_9
'
Me._lblEtiqueta_9.AutoSize = True
Me._lblEtiqueta_9.BackColor = System.Drawing.SystemColors.Control
Me._lblEtiqueta_9.Cursor = System.Windows.Forms.Cursors.Default
Me._lblEtiqueta_9.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblEtiqueta_9.Location = New System.Drawing.Point(143, 49)
Me._lblEtiqueta_9.Name = "_lblEtiqueta_9"
Me._lblEtiqueta_9.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblEtiqueta_9.Size = New System.Drawing.Size(23, 13)
Me._lblEtiqueta_9.TabIndex = 12
Me._lblEtiqueta_9.Text = "mm"
'
'_lblEtiqueta_8
'
Me._lblEtiqueta_8.AutoSize = True
Me._lblEtiqueta_8.BackColor = System.Drawing.SystemColors.Control
Me._lblEtiqueta_8.Cursor = System.Windows.Forms.Cursors.Default
Me._lblEtiqueta_8.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblEtiqueta_8.Location = New System.Drawing.Point(12, 49)
Me._lblEtiqueta_8.Name = "_lblEtiqueta_8"
Me._lblEtiqueta_8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblEtiqueta_8.Size = New System.Drawing.Size(84, 13)
Me._lblEtiqueta_8.TabIndex = 11
Me._lblEtiqueta_8.Tag = "13"
Me._lblEtiqueta_8.Text = "Connecting Rod"
Me._lblEtiqueta_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'_lblEtiqueta_1
'
Me._lblEtiqueta_1.AutoSize = True
Me._lblEtiqueta_1.BackColor = System.Drawing.SystemColors.Control
Me._lblEtiqueta_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblEtiqueta_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblEtiqueta_1.Location = New System.Drawing.Point(11, 22)
Me._lblEtiqueta_1.Name = "_lblEtiqueta_1"
Me._lblEtiqueta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblEtiqueta_1.Size = New System.Drawing.Size(61, 13)
Me._lblEtiqueta_1.TabIndex = 7
Me._lblEtiqueta_1.Tag = "37"
Me._lblEtiqueta_1.Text = "Dyno name"
Me._lblEtiqueta_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'GroupBox1
'
Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox1.Controls.Add(Me.Label10)
Me.GroupBox1.Controls.Add(Me.cmbOffset)
Me.GroupBox1.Controls.Add(Me.txtThermo)
Me.GroupBox1.Controls.Add(Me.Label3)
Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
Me.GroupBox1.Location = New System.Drawing.Point(233, 225)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.GroupBox1.Size = New System.Drawing.Size(211, 83)
Me.GroupBox1.TabIndex = 24
Me.GroupBox1.TabStop = False
Me.GroupBox1.Tag = "87"
Me.GroupBox1.Text = "Scales"
'
'Label10
'
Me.Label10.AutoSize = True
Me.Label10.BackColor = System.Drawing.SystemColors.Control
Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label10.Location = New System.Drawing.Point(14, 54)
Me.Label10.Name = "Label10"
Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label10.Size = New System.Drawing.Size(67, 13)
Me.Label10.TabIndex = 31
Me.Label10.Tag = ""
Me.Label10.Text = "Offset Adjust"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'cmbOffset
'
Me.cmbOffset.BackColor = System.Drawing.SystemColors.Window
Me.cmbOffset.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbOffset.Enabled = False
Me.cmbOffset.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbOffset.Location = New System.Drawing.Point(87, 51)
Me.cmbOffset.Name = "cmbOffset"
Me.cmbOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbOffset.Size = New System.Drawing.Size(56, 21)
Me.cmbOffset.TabIndex = 12
'
'txtThermo
'
Me.txtThermo.AcceptsReturn = True
Me.txtThermo.BackColor = System.Drawing.SystemColors.Window
Me.txtThermo.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtThermo.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtThermo.Location = New System.Drawing.Point(87, 25)
Me.txtThermo.MaxLength = 0
Me.txtThermo.Name = "txtThermo"
Me.txtThermo.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtThermo.Size = New System.Drawing.Size(89, 20)
Me.txtThermo.TabIndex = 11
Me.txtThermo.Text = "1"
Me.txtThermo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(6, 28)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(75, 13)
Me.Label3.TabIndex = 27
Me.Label3.Tag = "89"
Me.Label3.Text = "Thermocouple"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'_frame_2
'
Me._frame_2.BackColor = System.Drawing.SystemColors.Control
Me._frame_2.Controls.Add(Me.Label6)
Me._frame_2.Controls.Add(Me.txtDientes)
Me._frame_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._frame_2.Location = New System.Drawing.Point(233, 316)
Me._frame_2.Name = "_frame_2"
Me._frame_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._frame_2.Size = New System.Drawing.Size(211, 66)
Me._frame_2.TabIndex = 3
Me._frame_2.TabStop = False
Me._frame_2.Tag = "8"
Me._frame_2.Text = "Number of teeth (+1)"
'
'Label6
'
Me.Label6.AutoSize = True
Me.Label6.BackColor = System.Drawing.SystemColors.Control
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(46, 31)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(35, 13)
Me.Label6.TabIndex = 27
Me.Label6.Tag = "8"
Me.Label6.Text = "Teeth"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txtDientes
'
Me.txtDientes.AcceptsReturn = True
Me.txtDientes.BackColor = System.Drawing.SystemColors.Window
Me.txtDientes.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtDientes.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtDientes.Location = New System.Drawing.Point(87, 28)
Me.txtDientes.MaxLength = 0
Me.txtDientes.Name = "txtDientes"
Me.txtDientes.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtDientes.Size = New System.Drawing.Size(43, 20)
Me.txtDientes.TabIndex = 12
Me.txtDientes.Text = "120"
Me.txtDientes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'_frame_1
'
Me._frame_1.BackColor = System.Drawing.SystemColors.Control
Me._frame_1.Controls.Add(Me._pic_1)
Me._frame_1.Controls.Add(Me._pic_0)
Me._frame_1.Controls.Add(Me._optType_0)
Me._frame_1.Controls.Add(Me._optType_1)
Me._frame_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._frame_1.Location = New System.Drawing.Point(10, 225)
Me._frame_1.Name = "_frame_1"
Me._frame_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._frame_1.Size = New System.Drawing.Size(211, 157)
Me._frame_1.TabIndex = 16
Me._frame_1.TabStop = False
Me._frame_1.Tag = "5"
Me._frame_1.Text = "Mechanism"
'
'_pic_1
'
Me._pic_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(96, Byte), Integer))
Me._pic_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._pic_1.Cursor = System.Windows.Forms.Cursors.Default
Me._pic_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._pic_1.Image = CType(resources.GetObject("_pic_1.Image"), System.Drawing.Image)
Me._pic_1.Location = New System.Drawing.Point(136, 84)
Me._pic_1.Name = "_pic_1"
Me._pic_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._pic_1.Size = New System.Drawing.Size(69, 65)
Me._pic_1.TabIndex = 20
Me._pic_1.TabStop = False
'
'_pic_0
'
Me._pic_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(96, Byte), Integer))
Me._pic_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._pic_0.Cursor = System.Windows.Forms.Cursors.Default
Me._pic_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._pic_0.Image = CType(resources.GetObject("_pic_0.Image"), System.Drawing.Image)
Me._pic_0.Location = New System.Drawing.Point(136, 12)
Me._pic_0.Name = "_pic_0"
Me._pic_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._pic_0.Size = New System.Drawing.Size(69, 65)
Me._pic_0.TabIndex = 19
Me._pic_0.TabStop = False
'
'_optType_0
'
Me._optType_0.BackColor = System.Drawing.SystemColors.Control
Me._optType_0.Cursor = System.Windows.Forms.Cursors.Default
Me._optType_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._optType_0.Location = New System.Drawing.Point(16, 18)
Me._optType_0.Name = "_optType_0"
Me._optType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optType_0.Size = New System.Drawing.Size(117, 45)
Me._optType_0.TabIndex = 8
Me._optType_0.TabStop = True
Me._optType_0.Tag = "6"
Me._optType_0.Text = "Piston Crank"
Me._optType_0.UseVisualStyleBackColor = False
'
'_optType_1
'
Me._optType_1.BackColor = System.Drawing.SystemColors.Control
Me._optType_1.Cursor = System.Windows.Forms.Cursors.Default
Me._optType_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._optType_1.Location = New System.Drawing.Point(16, 86)
Me._optType_1.Name = "_optType_1"
Me._optType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optType_1.Size = New System.Drawing.Size(117, 41)
Me._optType_1.TabIndex = 9
Me._optType_1.TabStop = True
Me._optType_1.Tag = "7"
Me._optType_1.Text = "Scotch Yoke Slider"
Me._optType_1.UseVisualStyleBackColor = False
'
'_pestaña_TabPage1
'
Me._pestaña_TabPage1.Controls.Add(Me.GroupBox6)
Me._pestaña_TabPage1.Controls.Add(Me.GroupBox5)
Me._pestaña_TabPage1.Controls.Add(Me.GroupBox3)
Me._pestaña_TabPage1.Controls.Add(Me.Frame2)
Me._pestaña_TabPage1.Controls.Add(Me._frame_6)
Me._pestaña_TabPage1.Controls.Add(Me.Frame3)
Me._pestaña_TabPage1.Location = New System.Drawing.Point(4, 22)
Me._pestaña_TabPage1.Name = "_pestaña_TabPage1"
Me._pestaña_TabPage1.Size = New System.Drawing.Size(452, 392)
Me._pestaña_TabPage1.TabIndex = 1
Me._pestaña_TabPage1.Text = "Options"
Me._pestaña_TabPage1.UseVisualStyleBackColor = True
'
'GroupBox6
'
Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox6.Controls.Add(Me.optEvery)
Me.GroupBox6.Controls.Add(Me.optMaximum)
Me.GroupBox6.Location = New System.Drawing.Point(12, 186)
Me.GroupBox6.Name = "GroupBox6"
Me.GroupBox6.Size = New System.Drawing.Size(215, 82)
Me.GroupBox6.TabIndex = 34
Me.GroupBox6.TabStop = False
Me.GroupBox6.Text = "Peak Values"
'
'optEvery
'
Me.optEvery.AutoSize = True
Me.optEvery.BackColor = System.Drawing.SystemColors.Control
Me.optEvery.Cursor = System.Windows.Forms.Cursors.Default
Me.optEvery.ForeColor = System.Drawing.SystemColors.ControlText
Me.optEvery.Location = New System.Drawing.Point(57, 42)
Me.optEvery.Name = "optEvery"
Me.optEvery.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optEvery.Size = New System.Drawing.Size(77, 17)
Me.optEvery.TabIndex = 25
Me.optEvery.Tag = ""
Me.optEvery.Text = "Every Turn"
Me.optEvery.UseVisualStyleBackColor = False
'
'optMaximum
'
Me.optMaximum.AutoSize = True
Me.optMaximum.BackColor = System.Drawing.SystemColors.Control
Me.optMaximum.Cursor = System.Windows.Forms.Cursors.Default
Me.optMaximum.ForeColor = System.Drawing.SystemColors.ControlText
Me.optMaximum.Location = New System.Drawing.Point(57, 19)
Me.optMaximum.Name = "optMaximum"
Me.optMaximum.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optMaximum.Size = New System.Drawing.Size(69, 17)
Me.optMaximum.TabIndex = 24
Me.optMaximum.Tag = ""
Me.optMaximum.Text = "Maximum"
Me.optMaximum.UseVisualStyleBackColor = False
'
'GroupBox5
'
Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox5.Controls.Add(Me.optDetailed)
Me.GroupBox5.Controls.Add(Me.optScreenshot)
Me.GroupBox5.Location = New System.Drawing.Point(12, 98)
Me.GroupBox5.Name = "GroupBox5"
Me.GroupBox5.Size = New System.Drawing.Size(217, 82)
Me.GroupBox5.TabIndex = 33
Me.GroupBox5.TabStop = False
Me.GroupBox5.Tag = "120"
Me.GroupBox5.Text = "Report Type:"
'
'optDetailed
'
Me.optDetailed.AutoSize = True
Me.optDetailed.BackColor = System.Drawing.SystemColors.Control
Me.optDetailed.Cursor = System.Windows.Forms.Cursors.Default
Me.optDetailed.ForeColor = System.Drawing.SystemColors.ControlText
Me.optDetailed.Location = New System.Drawing.Point(57, 48)
Me.optDetailed.Name = "optDetailed"
Me.optDetailed.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optDetailed.Size = New System.Drawing.Size(64, 17)
Me.optDetailed.TabIndex = 23
Me.optDetailed.Tag = "122"
Me.optDetailed.Text = "Detailed"
Me.optDetailed.UseVisualStyleBackColor = False
'
'optScreenshot
'
Me.optScreenshot.AutoSize = True
Me.optScreenshot.BackColor = System.Drawing.SystemColors.Control
Me.optScreenshot.Cursor = System.Windows.Forms.Cursors.Default
Me.optScreenshot.ForeColor = System.Drawing.SystemColors.ControlText
Me.optScreenshot.Location = New System.Drawing.Point(57, 25)
Me.optScreenshot.Name = "optScreenshot"
Me.optScreenshot.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optScreenshot.Size = New System.Drawing.Size(79, 17)
Me.optScreenshot.TabIndex = 21
Me.optScreenshot.Tag = "121"
Me.optScreenshot.Text = "Screenshot"
Me.optScreenshot.UseVisualStyleBackColor = False
'
'GroupBox3
'
Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox3.Controls.Add(Me.cmbCOM)
Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
Me.GroupBox3.Location = New System.Drawing.Point(233, 98)
Me.GroupBox3.Name = "GroupBox3"
Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.GroupBox3.Size = New System.Drawing.Size(211, 82)
Me.GroupBox3.TabIndex = 32
Me.GroupBox3.TabStop = False
Me.GroupBox3.Tag = "123"
Me.GroupBox3.Text = "COM Port"
'
'cmbCOM
'
Me.cmbCOM.BackColor = System.Drawing.SystemColors.Window
Me.cmbCOM.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbCOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbCOM.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbCOM.Location = New System.Drawing.Point(37, 31)
Me.cmbCOM.Name = "cmbCOM"
Me.cmbCOM.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbCOM.Size = New System.Drawing.Size(121, 21)
Me.cmbCOM.TabIndex = 25
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.cmbIdioma)
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(233, 11)
Me.Frame2.Name = "Frame2"
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(211, 82)
Me.Frame2.TabIndex = 23
Me.Frame2.TabStop = False
Me.Frame2.Tag = "73"
Me.Frame2.Text = "Language"
'
'cmbIdioma
'
Me.cmbIdioma.BackColor = System.Drawing.SystemColors.Window
Me.cmbIdioma.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbIdioma.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbIdioma.Location = New System.Drawing.Point(37, 38)
Me.cmbIdioma.Name = "cmbIdioma"
Me.cmbIdioma.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbIdioma.Size = New System.Drawing.Size(121, 21)
Me.cmbIdioma.TabIndex = 16
'
'_frame_6
'
Me._frame_6.BackColor = System.Drawing.SystemColors.Control
Me._frame_6.Controls.Add(Me.chkApaisado)
Me._frame_6.Controls.Add(Me.chkprint_colors)
Me._frame_6.ForeColor = System.Drawing.SystemColors.ControlText
Me._frame_6.Location = New System.Drawing.Point(10, 11)
Me._frame_6.Name = "_frame_6"
Me._frame_6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._frame_6.Size = New System.Drawing.Size(217, 82)
Me._frame_6.TabIndex = 28
Me._frame_6.TabStop = False
Me._frame_6.Tag = "29"
Me._frame_6.Text = "Print"
'
'chkApaisado
'
Me.chkApaisado.BackColor = System.Drawing.SystemColors.Control
Me.chkApaisado.Cursor = System.Windows.Forms.Cursors.Default
Me.chkApaisado.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkApaisado.Location = New System.Drawing.Point(36, 43)
Me.chkApaisado.Name = "chkApaisado"
Me.chkApaisado.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkApaisado.Size = New System.Drawing.Size(149, 16)
Me.chkApaisado.TabIndex = 14
Me.chkApaisado.Tag = "36"
Me.chkApaisado.Text = "Landscape"
Me.chkApaisado.UseVisualStyleBackColor = False
'
'chkprint_colors
'
Me.chkprint_colors.BackColor = System.Drawing.SystemColors.Control
Me.chkprint_colors.Cursor = System.Windows.Forms.Cursors.Default
Me.chkprint_colors.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkprint_colors.Location = New System.Drawing.Point(36, 23)
Me.chkprint_colors.Name = "chkprint_colors"
Me.chkprint_colors.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkprint_colors.Size = New System.Drawing.Size(149, 16)
Me.chkprint_colors.TabIndex = 13
Me.chkprint_colors.Tag = "35"
Me.chkprint_colors.Text = "Colour printer"
Me.chkprint_colors.UseVisualStyleBackColor = False
'
'Frame3
'
Me.Frame3.BackColor = System.Drawing.SystemColors.Control
Me.Frame3.Controls.Add(Me._optUnidades_0)
Me.Frame3.Controls.Add(Me._optUnidades_1)
Me.Frame3.Controls.Add(Me._optUnidades_2)
Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame3.Location = New System.Drawing.Point(12, 274)
Me.Frame3.Name = "Frame3"
Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame3.Size = New System.Drawing.Size(432, 106)
Me.Frame3.TabIndex = 31
Me.Frame3.TabStop = False
Me.Frame3.Tag = "3"
Me.Frame3.Text = "Units"
'
'_optUnidades_0
'
Me._optUnidades_0.BackColor = System.Drawing.SystemColors.Control
Me._optUnidades_0.Cursor = System.Windows.Forms.Cursors.Default
Me._optUnidades_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._optUnidades_0.Location = New System.Drawing.Point(21, 24)
Me._optUnidades_0.Name = "_optUnidades_0"
Me._optUnidades_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optUnidades_0.Size = New System.Drawing.Size(373, 17)
Me._optUnidades_0.TabIndex = 17
Me._optUnidades_0.Tag = "77"
Me._optUnidades_0.Text = "INTERNACIONAL (N,m/s): Fuerza: Newtons, Velocidad: m/s"
Me._optUnidades_0.UseVisualStyleBackColor = False
'
'_optUnidades_1
'
Me._optUnidades_1.BackColor = System.Drawing.SystemColors.Control
Me._optUnidades_1.Checked = True
Me._optUnidades_1.Cursor = System.Windows.Forms.Cursors.Default
Me._optUnidades_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._optUnidades_1.Location = New System.Drawing.Point(21, 46)
Me._optUnidades_1.Name = "_optUnidades_1"
Me._optUnidades_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optUnidades_1.Size = New System.Drawing.Size(373, 17)
Me._optUnidades_1.TabIndex = 18
Me._optUnidades_1.TabStop = True
Me._optUnidades_1.Tag = "85"
Me._optUnidades_1.Text = "INTERNATIONAL (kg,mm/s): Fuerza: Kg, velocidad: mm/s"
Me._optUnidades_1.UseVisualStyleBackColor = False
'
'_optUnidades_2
'
Me._optUnidades_2.BackColor = System.Drawing.SystemColors.Control
Me._optUnidades_2.Cursor = System.Windows.Forms.Cursors.Default
Me._optUnidades_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._optUnidades_2.Location = New System.Drawing.Point(21, 71)
Me._optUnidades_2.Name = "_optUnidades_2"
Me._optUnidades_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optUnidades_2.Size = New System.Drawing.Size(373, 17)
Me._optUnidades_2.TabIndex = 19
Me._optUnidades_2.Tag = "78"
Me._optUnidades_2.Text = "IMPERIAL (lb,in/s): Fuerza: Libras, Velocidad: pulgadas/s"
Me._optUnidades_2.UseVisualStyleBackColor = False
'
'_pestaña_TabPage2
'
Me._pestaña_TabPage2.Controls.Add(Me.txtThickness)
Me._pestaña_TabPage2.Controls.Add(Me.Label9)
Me._pestaña_TabPage2.Controls.Add(Me.grd)
Me._pestaña_TabPage2.Controls.Add(Me.cmdGrabarColor)
Me._pestaña_TabPage2.Location = New System.Drawing.Point(4, 22)
Me._pestaña_TabPage2.Name = "_pestaña_TabPage2"
Me._pestaña_TabPage2.Size = New System.Drawing.Size(452, 392)
Me._pestaña_TabPage2.TabIndex = 2
Me._pestaña_TabPage2.Text = "Colours"
Me._pestaña_TabPage2.UseVisualStyleBackColor = True
'
'txtThickness
'
Me.txtThickness.Location = New System.Drawing.Point(171, 233)
Me.txtThickness.Name = "txtThickness"
Me.txtThickness.Size = New System.Drawing.Size(33, 20)
Me.txtThickness.TabIndex = 25
Me.txtThickness.Text = "1"
Me.txtThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.Location = New System.Drawing.Point(9, 236)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(156, 13)
Me.Label9.TabIndex = 24
Me.Label9.Tag = "124"
Me.Label9.Text = "Line thickness (Average mode):"
'
'grd
'
Me.grd.AllowUserToAddRows = False
Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.grd.Location = New System.Drawing.Point(3, 3)
Me.grd.Name = "grd"
Me.grd.Size = New System.Drawing.Size(437, 207)
Me.grd.TabIndex = 22
'
'cmdGrabarColor
'
Me.cmdGrabarColor.BackColor = System.Drawing.SystemColors.Control
Me.cmdGrabarColor.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdGrabarColor.Enabled = False
Me.cmdGrabarColor.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdGrabarColor.Image = CType(resources.GetObject("cmdGrabarColor.Image"), System.Drawing.Image)
Me.cmdGrabarColor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
Me.cmdGrabarColor.Location = New System.Drawing.Point(385, 216)
Me.cmdGrabarColor.Name = "cmdGrabarColor"
Me.cmdGrabarColor.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdGrabarColor.Size = New System.Drawing.Size(55, 39)
Me.cmdGrabarColor.TabIndex = 21
Me.cmdGrabarColor.TabStop = False
Me.cmdGrabarColor.Tag = "97"
Me.cmdGrabarColor.Text = "&Grabar"
Me.cmdGrabarColor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.cmdGrabarColor.UseVisualStyleBackColor = False
'
'Timer1
'
Me.Timer1.Interval = 50
'
'frmConfiguracion
'
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(475, 593)
Me.Controls.Add(Me.cmdAceptar)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.pestaña)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmConfiguracion"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Tag = "47"
Me.Text = "Configuration"
Me.Frame1.ResumeLayout(False)
CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
Me.pestaña.ResumeLayout(False)
Me._pestaña_TabPage0.ResumeLayout(False)
Me.GroupBox4.ResumeLayout(False)
Me.GroupBox4.PerformLayout()
Me.GroupBox2.ResumeLayout(False)
Me.GroupBox2.PerformLayout()
Me._frame_0.ResumeLayout(False)
Me._frame_0.PerformLayout()
Me.GroupBox1.ResumeLayout(False)
Me.GroupBox1.PerformLayout()
Me._frame_2.ResumeLayout(False)
Me._frame_2.PerformLayout()
Me._frame_1.ResumeLayout(False)
CType(Me._pic_1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me._pic_0, System.ComponentModel.ISupportInitialize).EndInit()
Me._pestaña_TabPage1.ResumeLayout(False)
Me.GroupBox6.ResumeLayout(False)
Me.GroupBox6.PerformLayout()
Me.GroupBox5.ResumeLayout(False)
Me.GroupBox5.PerformLayout()
Me.GroupBox3.ResumeLayout(False)
Me.Frame2.ResumeLayout(False)
Me._frame_6.ResumeLayout(False)
Me.Frame3.ResumeLayout(False)
Me._pestaña_TabPage2.ResumeLayout(False)
Me._pestaña_TabPage2.PerformLayout()
CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
End Class
