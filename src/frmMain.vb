' Declares the main form's state (flags, Single arrays, scaling and view values, pens, child-form
' references) and its event-bound controls, and supplies the form's construction and disposal
' path. The constructor first decides whether the new instance becomes the shared default
' instance, and only then builds the controls through InitializeComponent. Disposal frees the
' components container only when Disposing is True, and always passes control on to the base form.
' With Option Strict Off, implicit narrowing conversions and late binding are allowed throughout
' this partial class.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Shared by every frmMain instance, this holds the default instance; the constructor only sets
	''' it while it is still Nothing, so the first qualifying instance keeps the slot.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmMain
	''' <summary>
	''' When True during construction, the new instance becomes the default instance at once,
	''' without the entry-point check.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	
	Dim cambios As Boolean 'Indica si se han producido cambios
	Dim conectado As Boolean
	
	Dim ruta As String
	Dim nombre_antiguo As String
	
	Dim ultimo_ensayo As Single
	
	Dim primero As Boolean
	Dim segundo As Boolean
	
	Dim eco As Boolean
	
	Dim mPos() As Single
	Dim mSpeed() As Single
	Dim mForce() As Single
	Dim vueltas_pos() As Integer
	Dim tmp_pos() As Single
	
	Dim cadena_maxspeed As String
	Dim cadena_maxforce As String
	Dim cadena_minforce As String
	
	Public Ften As Single
	Public Fcom As Single
	Public maxSec As Single
	Public maxPos As Single
	Public minSpeed As Single
	Public maxSpeed As Single
	Public maxtemp As Single
	''' <summary>
	''' In this one statement, every listed name takes the trailing As Single, so all six fields are
	''' Single.
	''' </summary>
	Public MAX_POS,MIN_SPEED, MAX_SPEED, MAX_SEC, MAX_FORCE, MAX_TEMP As Single
	Dim ml As Integer = 30
	Dim ox, ax As Integer
	Dim salto_pos As Single
	Dim salto_celula As Single
	Dim salto_temp As Single
	Dim escalaX, escala_pos, escala_celula, escala_temp As Single

    Dim ay, oy As Single 'origen de y
	Dim pos As Long
	''' <summary>
	''' Both names get the Double type from the single As clause.
	''' </summary>
	Dim ang_leido,angulo_compensado As Double
	Dim incremento_ant, posicion_ant As Double

	Dim zoom As Single = 1
	Dim offsety As Single = 0
	Dim offsetx As Single = 0
	Dim originY As Integer
	Dim originX As Integer

	Dim moviendo As Boolean = False
	''' <summary>
	''' These pens are field initializers, so in VB they are created right after MyBase.New()
	''' returns and before the rest of the constructor body, once per form instance.
	''' </summary>
	Dim pv As Pen = New Pen(Color.Green)
    Dim pa As Pen = New Pen(Color.Blue)
    Dim pr As Pen = New Pen(Color.Red)
	Dim py As Pen = New Pen(Color.Yellow)
    
	Dim frmRunning_ As frmRunning
	Dim fauto As frmAuto
	Dim frmConfiguracion_ As frmConfiguracion
	
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a different control
    ''' to one of these fields moves the handlers to that control.
    ''' </summary>
    Public WithEvents tmrRun As System.Windows.Forms.Timer
    Public WithEvents fraX As System.Windows.Forms.Panel
    Public WithEvents cmdMenu_4 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_3 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_7 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_6 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_5 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_2 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_1 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_0 As System.Windows.Forms.Button
    Public WithEvents _Line1_2 As System.Windows.Forms.Label
    Public WithEvents _Line1_1 As System.Windows.Forms.Label
    Public WithEvents _Line1_0 As System.Windows.Forms.Label
    Public WithEvents fraBotones As System.Windows.Forms.Panel
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents optX_FP As System.Windows.Forms.RadioButton
    Friend WithEvents optX_FVP As System.Windows.Forms.RadioButton
    Friend WithEvents optX_FV As System.Windows.Forms.RadioButton
    Friend WithEvents optX_FPT As System.Windows.Forms.RadioButton
    Friend WithEvents optX_FVT As System.Windows.Forms.RadioButton
    Friend WithEvents optExt As System.Windows.Forms.CheckBox
    Friend WithEvents estado As System.Windows.Forms.StatusBar
    Public WithEvents mnArchivo As System.Windows.Forms.MenuItem
    Public WithEvents mnNuevo As System.Windows.Forms.MenuItem
    Public WithEvents mnAbrir As System.Windows.Forms.MenuItem
    Public WithEvents mnDir As System.Windows.Forms.MenuItem
    Public WithEvents mnGuardarComo As System.Windows.Forms.MenuItem
    Public WithEvents mnu0 As System.Windows.Forms.MenuItem
    Public WithEvents mnPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnImprimir As System.Windows.Forms.MenuItem
    Public WithEvents mnu1 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnAuto As System.Windows.Forms.MenuItem
    Friend WithEvents popup As System.Windows.Forms.ContextMenu
    Friend WithEvents pmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents pmRemove As System.Windows.Forms.MenuItem

    Friend WithEvents pmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents tmrReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents panel As System.Windows.Forms.Panel
    Friend WithEvents lblCursor As System.Windows.Forms.Label
    Friend WithEvents mnLoadCell As System.Windows.Forms.MenuItem

    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkAverage As System.Windows.Forms.CheckBox
    Friend WithEvents optComp As System.Windows.Forms.CheckBox
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents popup2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chkWidth As System.Windows.Forms.CheckBox
    Friend WithEvents chkThermocouple As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpring As System.Windows.Forms.CheckBox
    Friend WithEvents mnExport As System.Windows.Forms.MenuItem
#Region "Código generado por el Diseñador de Windows Forms "
	
	Public Sub New()
		
		MyBase.New()
		
		' Once a default instance exists, later instances skip this block entirely and leave it
		' unchanged.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint is Nothing when the executing assembly has no entry point, and
				' reading DeclaringType then throws. The empty Catch swallows this, so the default
				' instance simply stays unset.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		
		'El Diseñador de Windows Forms requiere esta llamada.
		InitializeComponent()
		
	End Sub
	
	'Form reemplaza al método Dispose() para limpiar la lista de componentes.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False on the finalizer path, where other managed objects must not be
		' touched, so the container is released only on an explicit Dispose.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases and releases the form's window handle and its child
		' controls.
		MyBase.Dispose(Disposing)
	End Sub
	
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public, so code outside the form can set tooltip text on its controls.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
	'Se puede modificar utilizando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	
#End Region 
End Class
