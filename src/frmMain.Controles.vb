' Declares the form's menu items, main menu, two buttons and a picture box as public WithEvents
' fields, so handlers in frmMain can bind to them with Handles clauses.
Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Threading

Partial Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Widgets"

	''' <summary>
	''' Each field stays Nothing until assigned; reassigning one moves its Handles-bound handlers to
	''' the new control.
	''' </summary>
	Public WithEvents mnSalir As System.Windows.Forms.MenuItem
	Public WithEvents mnEnsayo As System.Windows.Forms.MenuItem
	Public WithEvents mnRun As System.Windows.Forms.MenuItem
	Public WithEvents mnQuitar As System.Windows.Forms.MenuItem
	Public WithEvents mnBorrar As System.Windows.Forms.MenuItem
	Public WithEvents mnOpciones As System.Windows.Forms.MenuItem
	Public WithEvents mnConfiguracion As System.Windows.Forms.MenuItem
	Public WithEvents mnAyuda As System.Windows.Forms.MenuItem
	Public WithEvents mnAcerca As System.Windows.Forms.MenuItem
    Public WithEvents MainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' The numeric suffixes are only part of the names: these are two separate fields, not a
    ''' control array.
    ''' </summary>
    Public WithEvents cmdMenu_9 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_8 As System.Windows.Forms.Button
    Public WithEvents curva As System.Windows.Forms.PictureBox

#End Region

End Class
