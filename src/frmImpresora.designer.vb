<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmImpresora
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Friend WithEvents ppv As System.Windows.Forms.PrintPreviewControl
	Friend WithEvents doc As System.Drawing.Printing.PrintDocument
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents cmdImprimir As System.Windows.Forms.Button
	Friend WithEvents dialog As System.Windows.Forms.PrintDialog
	Friend WithEvents lblZoom As System.Windows.Forms.Label
	Friend WithEvents cmdZoomMas As System.Windows.Forms.Button
	Friend WithEvents cmdZoomMenos As System.Windows.Forms.Button
	Friend WithEvents cmdNext As System.Windows.Forms.Button
	Friend WithEvents cmdPrev As System.Windows.Forms.Button
	Friend WithEvents cmdLandscape As System.Windows.Forms.Button
	'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
	'Puede modificarse utilizando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpresora))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ppv = New System.Windows.Forms.PrintPreviewControl
        Me.doc = New System.Drawing.Printing.PrintDocument
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdPrev = New System.Windows.Forms.Button
        Me.lblZoom = New System.Windows.Forms.Label
        Me.cmdZoomMas = New System.Windows.Forms.Button
        Me.cmdImprimir = New System.Windows.Forms.Button
        Me.cmdZoomMenos = New System.Windows.Forms.Button
        Me.cmdLandscape = New System.Windows.Forms.Button
        Me.dialog = New System.Windows.Forms.PrintDialog
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ppv
        '
        Me.ppv.AutoZoom = False
        Me.ppv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ppv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppv.Location = New System.Drawing.Point(0, 36)
        Me.ppv.Name = "ppv"
        Me.ppv.Size = New System.Drawing.Size(498, 348)
        Me.ppv.TabIndex = 1
        Me.ppv.Zoom = 0.9
        '
        'doc
        '
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Controls.Add(Me.cmdPrev)
        Me.Panel1.Controls.Add(Me.lblZoom)
        Me.Panel1.Controls.Add(Me.cmdZoomMas)
        Me.Panel1.Controls.Add(Me.cmdImprimir)
        Me.Panel1.Controls.Add(Me.cmdZoomMenos)
        Me.Panel1.Controls.Add(Me.cmdLandscape)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(498, 36)
        Me.Panel1.TabIndex = 2
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.Location = New System.Drawing.Point(163, 0)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(38, 34)
        Me.cmdNext.TabIndex = 7
        Me.cmdNext.Tag = ""
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.Location = New System.Drawing.Point(119, 0)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(38, 34)
        Me.cmdPrev.TabIndex = 6
        Me.cmdPrev.Tag = ""
        '
        'lblZoom
        '
        Me.lblZoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoom.Location = New System.Drawing.Point(334, 8)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(46, 16)
        Me.lblZoom.TabIndex = 5
        Me.lblZoom.Text = "0"
        Me.lblZoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdZoomMas
        '
        Me.cmdZoomMas.Location = New System.Drawing.Point(384, 6)
        Me.cmdZoomMas.Name = "cmdZoomMas"
        Me.cmdZoomMas.Size = New System.Drawing.Size(22, 22)
        Me.cmdZoomMas.TabIndex = 4
        Me.cmdZoomMas.Text = "+"
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.cmdImprimir.Location = New System.Drawing.Point(16, 0)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(34, 34)
        Me.cmdImprimir.TabIndex = 0
        Me.cmdImprimir.Tag = ""
        '
        'cmdZoomMenos
        '
        Me.cmdZoomMenos.Location = New System.Drawing.Point(308, 6)
        Me.cmdZoomMenos.Name = "cmdZoomMenos"
        Me.cmdZoomMenos.Size = New System.Drawing.Size(22, 22)
        Me.cmdZoomMenos.TabIndex = 3
        Me.cmdZoomMenos.Text = "-"
        '
        'cmdLandscape
        '
        Me.cmdLandscape.Image = CType(resources.GetObject("cmdLandscape.Image"), System.Drawing.Image)
        Me.cmdLandscape.Location = New System.Drawing.Point(64, 0)
        Me.cmdLandscape.Name = "cmdLandscape"
        Me.cmdLandscape.Size = New System.Drawing.Size(34, 34)
        Me.cmdLandscape.TabIndex = 3
        Me.cmdLandscape.Tag = ""
        '
        'dialog
        '
        Me.dialog.Document = Me.doc
        '
        'frmImpresora
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(498, 384)
        Me.Controls.Add(Me.ppv)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmImpresora"
        Me.Tag = "28"
        Me.Text = "Vista previa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
