' Declares the controls of a settings form that the designer manages, and shares its class with
' code that handles their events. The constructor builds the controls through InitializeComponent,
' so these fields hold Nothing until it returns. Dispose releases the designer's component
' container before the base form tears down its window and child controls. Option Strict Off
' permits late-bound calls, which an ActiveX tab strip may rely on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The tooltip is declared without WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This is an ActiveX control hosted through an interop wrapper, unlike the other fields, which
    ''' are native Windows Forms controls; WithEvents lets handlers bind to its events with Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents TabStrip1 As AxComctlLib.AxTabStrip
    Public WithEvents FourWBCheck As System.Windows.Forms.CheckBox
    Public WithEvents FourWBCombo As System.Windows.Forms.ComboBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents optionDetailInpSum As System.Windows.Forms.RadioButton
    Public WithEvents optionBasicInpSum As System.Windows.Forms.RadioButton
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents _fraTab_2 As System.Windows.Forms.Panel
    Public WithEvents CUCalcOption1 As System.Windows.Forms.RadioButton
    Public WithEvents CUCalcOption5 As System.Windows.Forms.RadioButton
    Public WithEvents CUCalcMethods As System.Windows.Forms.GroupBox
    Public WithEvents EffPrecParam3TextBox As System.Windows.Forms.TextBox
    Public WithEvents EffPrecParam2TextBox As System.Windows.Forms.TextBox
    Public WithEvents EffPrecParam1TextBox As System.Windows.Forms.TextBox
    Public WithEvents EffPrecOption5 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption2 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption3 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption4 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption1 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecOption0 As System.Windows.Forms.RadioButton
    Public WithEvents EffPrecParamLabel As System.Windows.Forms.Label
    Public WithEvents EffPrecipMethods As System.Windows.Forms.GroupBox
    Public WithEvents chkSM As System.Windows.Forms.CheckBox
    Public WithEvents optionGWNo As System.Windows.Forms.RadioButton
    Public WithEvents optionGWYes As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdEditSM As System.Windows.Forms.Button
    ''' <summary>
    ''' The save dialog raises no handled events here, so it is a plain field.
    ''' </summary>
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The Friend fields are visible only inside this assembly, while the Public ones can be
    ''' reached from any caller.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SubIrrCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Private Initializing As Boolean

    ''' <summary>
    ''' The debugger steps over this designer code and does not stop inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The container is released only on an explicit Dispose, and only when components is not
        ' Nothing.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must always run, even when components is Nothing, so that the window
        ' handle and child controls are freed.
        MyBase.Dispose(Disposing)
    End Sub

End Class
