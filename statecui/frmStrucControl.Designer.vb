Partial Class frmStrucControl
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents optionWatRtNo As System.Windows.Forms.RadioButton
    Public WithEvents optionWatRtYes As System.Windows.Forms.RadioButton
    Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
    Public WithEvents optionWatSupYes As System.Windows.Forms.RadioButton
    Public WithEvents optionWatSupNo As System.Windows.Forms.RadioButton
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDailyProcessingSwitch As System.Windows.Forms.Button
    Public WithEvents lblGW As System.Windows.Forms.Label
    Public WithEvents lblWatRt As System.Windows.Forms.Label
    Public WithEvents lblWaterSupply As System.Windows.Forms.Label
    Public WithEvents _fraTab_1 As System.Windows.Forms.Panel
    Public WithEvents txtInpBegYr As System.Windows.Forms.TextBox
    Public WithEvents txtInpEndYr As System.Windows.Forms.TextBox
    Public WithEvents txtComment1 As System.Windows.Forms.TextBox
    Public WithEvents txtComment2 As System.Windows.Forms.TextBox
    Public WithEvents txtComment3 As System.Windows.Forms.TextBox
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents Labe6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents _fraTab_0 As System.Windows.Forms.Panel
    Public WithEvents Frame1 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame3 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame6 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents fraTab As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region 
End Class
