' Declares the controls and per-instance state of a Windows Forms dialog: text boxes for latitude,
' elevation, name, ID and numbered weight and adjustment values, five check boxes, common dialogs
' and a form printer. The constructor runs InitializeComponent to build these controls, and
' Dispose releases the shared components container before handing off to the base form. The
' trailing fields hold index, string and flag state for the form's own code.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent must run before any control field is used, because until then every
	''' declared control field is Nothing.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Owned components are released only on an explicit Dispose (Disposing True), not during
		' finalization; the Nothing check covers a form that never created its container.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases so the form's handle and child controls are still
		' released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents fields can be hooked with Handles clauses; ToolTip1 and the dialog fields lack
	''' it, so they cannot.
	''' </summary>
	Public WithEvents txtLat As System.Windows.Forms.TextBox
	Public WithEvents txtElev As System.Windows.Forms.TextBox
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents txtOroPptAdj1 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj2 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj3 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj4 As System.Windows.Forms.TextBox
	Public WithEvents txtOroPptAdj5 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj1 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj2 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj3 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj4 As System.Windows.Forms.TextBox
	Public WithEvents txtOroTmpAdj5 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents txtID As System.Windows.Forms.TextBox
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	Public CommonDialog1Print As System.Windows.Forms.PrintDialog
	''' <summary>
	''' Precipitation weights run 1 to 5, while the temperature weights declared here run 2 to 5.
	''' </summary>
	Public WithEvents txtPptWt1 As System.Windows.Forms.TextBox
	Public WithEvents txtPptWt2 As System.Windows.Forms.TextBox
	Public WithEvents txtPptWt3 As System.Windows.Forms.TextBox
	Public WithEvents txtPptWt4 As System.Windows.Forms.TextBox
	Public WithEvents txtPptWt5 As System.Windows.Forms.TextBox
	Public WithEvents txtTmpWt2 As System.Windows.Forms.TextBox
	Public WithEvents txtTmpWt3 As System.Windows.Forms.TextBox
	Public WithEvents txtTmpWt4 As System.Windows.Forms.TextBox
	Public WithEvents txtTmpWt5 As System.Windows.Forms.TextBox
	Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
	Friend WithEvents GroupBox1 As GroupBox
#End Region

	''' <summary>
	''' These Short fields start at 0 and the strings below start as Nothing until assigned.
	''' </summary>
	Dim CurrentStrIndex As Short
	Dim Combo4ListIndex As Short
	Dim Combo2ListIndex As Short
	Dim Combo1ListIndex As Short
	Dim Combo3ListIndex As Short
	Dim Combo5ListIndex As Short

	Dim TempStrLoc1 As String
	Dim TempStrLoc2 As String

	''' <summary>
	''' Field initializers run after MyBase.New but before InitializeComponent, so any event raised
	''' while controls are built sees this as False.
	''' </summary>
	Dim ok_to_validate As Boolean = False

End Class
