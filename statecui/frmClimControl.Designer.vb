<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmClimControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtComent3 As System.Windows.Forms.TextBox
	Public WithEvents txtComent2 As System.Windows.Forms.TextBox
	Public WithEvents txtComent1 As System.Windows.Forms.TextBox
	Public WithEvents txtInpEndYr As System.Windows.Forms.TextBox
	Public WithEvents txtInpBegYr As System.Windows.Forms.TextBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents lblRecEndYr As System.Windows.Forms.Label
	Public WithEvents lblRecBegYr As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Labe6 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents _fraTabclim_0 As System.Windows.Forms.Panel
	Public WithEvents CUCalcOption5 As System.Windows.Forms.RadioButton
	Public WithEvents CUCalcOption1 As System.Windows.Forms.RadioButton
	Public WithEvents CUCalcOption2 As System.Windows.Forms.RadioButton
	Public WithEvents CUCalcMethods As System.Windows.Forms.GroupBox
	Public WithEvents EffPrecParam1TextBox As System.Windows.Forms.TextBox
	Public WithEvents EffPrecParam2TextBox As System.Windows.Forms.TextBox
	Public WithEvents EffPrecParam3TextBox As System.Windows.Forms.TextBox
	Public WithEvents EffPrecOption0 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecOption1 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecOption4 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecOption3 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecOption2 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecOption5 As System.Windows.Forms.RadioButton
	Public WithEvents EffPrecParamLabel As System.Windows.Forms.Label
	Public WithEvents EffPrecipMethods As System.Windows.Forms.GroupBox
	Public WithEvents _fraTabclim_1 As System.Windows.Forms.Panel
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents TabStripclim As AxComctlLib.AxTabStrip
    Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents fraTabclim As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClimControl))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._fraTabclim_0 = New System.Windows.Forms.Panel
        Me.txtComent3 = New System.Windows.Forms.TextBox
        Me.txtComent2 = New System.Windows.Forms.TextBox
        Me.txtComent1 = New System.Windows.Forms.TextBox
        Me.txtInpEndYr = New System.Windows.Forms.TextBox
        Me.txtInpBegYr = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblRecEndYr = New System.Windows.Forms.Label
        Me.lblRecBegYr = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Labe6 = New System.Windows.Forms.Label
        Me._Label4_0 = New System.Windows.Forms.Label
        Me._fraTabclim_1 = New System.Windows.Forms.Panel
        Me.CUCalcMethods = New System.Windows.Forms.GroupBox
        Me.CUCalcOption5 = New System.Windows.Forms.RadioButton
        Me.CUCalcOption1 = New System.Windows.Forms.RadioButton
        Me.CUCalcOption2 = New System.Windows.Forms.RadioButton
        Me.EffPrecipMethods = New System.Windows.Forms.GroupBox
        Me.EffPrecParam1TextBox = New System.Windows.Forms.TextBox
        Me.EffPrecParam2TextBox = New System.Windows.Forms.TextBox
        Me.EffPrecParam3TextBox = New System.Windows.Forms.TextBox
        Me.EffPrecOption0 = New System.Windows.Forms.RadioButton
        Me.EffPrecOption1 = New System.Windows.Forms.RadioButton
        Me.EffPrecOption4 = New System.Windows.Forms.RadioButton
        Me.EffPrecOption3 = New System.Windows.Forms.RadioButton
        Me.EffPrecOption2 = New System.Windows.Forms.RadioButton
        Me.EffPrecOption5 = New System.Windows.Forms.RadioButton
        Me.EffPrecParamLabel = New System.Windows.Forms.Label
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.TabStripclim = New AxComctlLib.AxTabStrip
        Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraTabclim = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me._fraTabclim_0.SuspendLayout()
        Me._fraTabclim_1.SuspendLayout()
        Me.CUCalcMethods.SuspendLayout()
        Me.EffPrecipMethods.SuspendLayout()
        CType(Me.TabStripclim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraTabclim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_fraTabclim_0
        '
        Me._fraTabclim_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraTabclim_0.Controls.Add(Me.txtComent3)
        Me._fraTabclim_0.Controls.Add(Me.txtComent2)
        Me._fraTabclim_0.Controls.Add(Me.txtComent1)
        Me._fraTabclim_0.Controls.Add(Me.txtInpEndYr)
        Me._fraTabclim_0.Controls.Add(Me.txtInpBegYr)
        Me._fraTabclim_0.Controls.Add(Me.Label19)
        Me._fraTabclim_0.Controls.Add(Me.lblRecEndYr)
        Me._fraTabclim_0.Controls.Add(Me.lblRecBegYr)
        Me._fraTabclim_0.Controls.Add(Me.Label9)
        Me._fraTabclim_0.Controls.Add(Me.Label8)
        Me._fraTabclim_0.Controls.Add(Me.Label5)
        Me._fraTabclim_0.Controls.Add(Me.Label2)
        Me._fraTabclim_0.Controls.Add(Me.Label1)
        Me._fraTabclim_0.Controls.Add(Me.Labe6)
        Me._fraTabclim_0.Controls.Add(Me._Label4_0)
        Me._fraTabclim_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraTabclim_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraTabclim_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTabclim.SetIndex(Me._fraTabclim_0, CType(0, Short))
        Me._fraTabclim_0.Location = New System.Drawing.Point(20, 89)
        Me._fraTabclim_0.Name = "_fraTabclim_0"
        Me._fraTabclim_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTabclim_0.Size = New System.Drawing.Size(528, 212)
        Me._fraTabclim_0.TabIndex = 0
        Me._fraTabclim_0.Text = "General"
        '
        'txtComent3
        '
        Me.txtComent3.AcceptsReturn = True
        Me.txtComent3.BackColor = System.Drawing.SystemColors.Window
        Me.txtComent3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComent3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComent3.Location = New System.Drawing.Point(63, 97)
        Me.txtComent3.MaxLength = 0
        Me.txtComent3.Name = "txtComent3"
        Me.txtComent3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComent3.Size = New System.Drawing.Size(432, 20)
        Me.txtComent3.TabIndex = 14
        '
        'txtComent2
        '
        Me.txtComent2.AcceptsReturn = True
        Me.txtComent2.BackColor = System.Drawing.SystemColors.Window
        Me.txtComent2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComent2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComent2.Location = New System.Drawing.Point(63, 65)
        Me.txtComent2.MaxLength = 0
        Me.txtComent2.Name = "txtComent2"
        Me.txtComent2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComent2.Size = New System.Drawing.Size(432, 20)
        Me.txtComent2.TabIndex = 13
        '
        'txtComent1
        '
        Me.txtComent1.AcceptsReturn = True
        Me.txtComent1.BackColor = System.Drawing.SystemColors.Window
        Me.txtComent1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComent1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComent1.Location = New System.Drawing.Point(63, 34)
        Me.txtComent1.MaxLength = 0
        Me.txtComent1.Name = "txtComent1"
        Me.txtComent1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComent1.Size = New System.Drawing.Size(432, 20)
        Me.txtComent1.TabIndex = 12
        '
        'txtInpEndYr
        '
        Me.txtInpEndYr.AcceptsReturn = True
        Me.txtInpEndYr.BackColor = System.Drawing.SystemColors.Window
        Me.txtInpEndYr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInpEndYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpEndYr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInpEndYr.Location = New System.Drawing.Point(296, 171)
        Me.txtInpEndYr.MaxLength = 0
        Me.txtInpEndYr.Name = "txtInpEndYr"
        Me.txtInpEndYr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInpEndYr.Size = New System.Drawing.Size(53, 20)
        Me.txtInpEndYr.TabIndex = 11
        Me.txtInpEndYr.Text = "txtInpEndYr"
        Me.txtInpEndYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInpBegYr
        '
        Me.txtInpBegYr.AcceptsReturn = True
        Me.txtInpBegYr.BackColor = System.Drawing.SystemColors.Window
        Me.txtInpBegYr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInpBegYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpBegYr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInpBegYr.Location = New System.Drawing.Point(180, 170)
        Me.txtInpBegYr.MaxLength = 0
        Me.txtInpBegYr.Name = "txtInpBegYr"
        Me.txtInpBegYr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInpBegYr.Size = New System.Drawing.Size(53, 20)
        Me.txtInpBegYr.TabIndex = 10
        Me.txtInpBegYr.Text = "txtInpBegYr"
        Me.txtInpBegYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(256, 174)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(27, 16)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "to"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRecEndYr
        '
        Me.lblRecEndYr.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecEndYr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRecEndYr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecEndYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecEndYr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecEndYr.Location = New System.Drawing.Point(296, 134)
        Me.lblRecEndYr.Name = "lblRecEndYr"
        Me.lblRecEndYr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecEndYr.Size = New System.Drawing.Size(53, 21)
        Me.lblRecEndYr.TabIndex = 23
        Me.lblRecEndYr.Text = "RecEndYr"
        Me.lblRecEndYr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRecBegYr
        '
        Me.lblRecBegYr.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecBegYr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRecBegYr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecBegYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecBegYr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecBegYr.Location = New System.Drawing.Point(180, 134)
        Me.lblRecBegYr.Name = "lblRecBegYr"
        Me.lblRecBegYr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecBegYr.Size = New System.Drawing.Size(53, 21)
        Me.lblRecBegYr.TabIndex = 22
        Me.lblRecBegYr.Text = "RecBegYr"
        Me.lblRecBegYr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(256, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(27, 17)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "to"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(109, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Available Record:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Line 3:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(47, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Line 2:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(193, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Simulation Description (3 lines):"
        '
        'Labe6
        '
        Me.Labe6.BackColor = System.Drawing.SystemColors.Control
        Me.Labe6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labe6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labe6.Location = New System.Drawing.Point(16, 44)
        Me.Labe6.Name = "Labe6"
        Me.Labe6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labe6.Size = New System.Drawing.Size(48, 16)
        Me.Labe6.TabIndex = 16
        Me.Labe6.Text = "Line 1:"
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.SetIndex(Me._Label4_0, CType(0, Short))
        Me._Label4_0.Location = New System.Drawing.Point(8, 174)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(153, 17)
        Me._Label4_0.TabIndex = 15
        Me._Label4_0.Text = " Selected Analysis Period:"
        '
        '_fraTabclim_1
        '
        Me._fraTabclim_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraTabclim_1.Controls.Add(Me.CUCalcMethods)
        Me._fraTabclim_1.Controls.Add(Me.EffPrecipMethods)
        Me._fraTabclim_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraTabclim_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraTabclim_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTabclim.SetIndex(Me._fraTabclim_1, CType(1, Short))
        Me._fraTabclim_1.Location = New System.Drawing.Point(20, 307)
        Me._fraTabclim_1.Name = "_fraTabclim_1"
        Me._fraTabclim_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTabclim_1.Size = New System.Drawing.Size(528, 211)
        Me._fraTabclim_1.TabIndex = 1
        Me._fraTabclim_1.Text = "Analysis Options"
        '
        'CUCalcMethods
        '
        Me.CUCalcMethods.BackColor = System.Drawing.SystemColors.Control
        Me.CUCalcMethods.Controls.Add(Me.CUCalcOption5)
        Me.CUCalcMethods.Controls.Add(Me.CUCalcOption1)
        Me.CUCalcMethods.Controls.Add(Me.CUCalcOption2)
        Me.CUCalcMethods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CUCalcMethods.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CUCalcMethods.Location = New System.Drawing.Point(8, 32)
        Me.CUCalcMethods.Name = "CUCalcMethods"
        Me.CUCalcMethods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CUCalcMethods.Size = New System.Drawing.Size(275, 84)
        Me.CUCalcMethods.TabIndex = 25
        Me.CUCalcMethods.TabStop = False
        Me.CUCalcMethods.Text = "CU Method Time Step"
        '
        'CUCalcOption5
        '
        Me.CUCalcOption5.BackColor = System.Drawing.SystemColors.Control
        Me.CUCalcOption5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CUCalcOption5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CUCalcOption5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CUCalcOption5.Location = New System.Drawing.Point(16, 51)
        Me.CUCalcOption5.Name = "CUCalcOption5"
        Me.CUCalcOption5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CUCalcOption5.Size = New System.Drawing.Size(240, 17)
        Me.CUCalcOption5.TabIndex = 28
        Me.CUCalcOption5.TabStop = True
        Me.CUCalcOption5.Text = "Daily (ASCE Penman-Monteith)"
        Me.CUCalcOption5.UseVisualStyleBackColor = False
        '
        'CUCalcOption1
        '
        Me.CUCalcOption1.BackColor = System.Drawing.SystemColors.Control
        Me.CUCalcOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CUCalcOption1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CUCalcOption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CUCalcOption1.Location = New System.Drawing.Point(16, 35)
        Me.CUCalcOption1.Name = "CUCalcOption1"
        Me.CUCalcOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CUCalcOption1.Size = New System.Drawing.Size(240, 17)
        Me.CUCalcOption1.TabIndex = 27
        Me.CUCalcOption1.TabStop = True
        Me.CUCalcOption1.Text = "Monthly (BC, mod BC, Pochop)"
        Me.CUCalcOption1.UseVisualStyleBackColor = False
        '
        'CUCalcOption2
        '
        Me.CUCalcOption2.BackColor = System.Drawing.SystemColors.Control
        Me.CUCalcOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CUCalcOption2.Enabled = False
        Me.CUCalcOption2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CUCalcOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CUCalcOption2.Location = New System.Drawing.Point(16, 19)
        Me.CUCalcOption2.Name = "CUCalcOption2"
        Me.CUCalcOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CUCalcOption2.Size = New System.Drawing.Size(240, 17)
        Me.CUCalcOption2.TabIndex = 26
        Me.CUCalcOption2.TabStop = True
        Me.CUCalcOption2.Text = "Other (no ET)"
        Me.CUCalcOption2.UseVisualStyleBackColor = False
        Me.CUCalcOption2.Visible = False
        '
        'EffPrecipMethods
        '
        Me.EffPrecipMethods.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam1TextBox)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam2TextBox)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecParam3TextBox)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption0)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption1)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption4)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption3)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption2)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecOption5)
        Me.EffPrecipMethods.Controls.Add(Me.EffPrecParamLabel)
        Me.EffPrecipMethods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecipMethods.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecipMethods.Location = New System.Drawing.Point(286, 32)
        Me.EffPrecipMethods.Name = "EffPrecipMethods"
        Me.EffPrecipMethods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecipMethods.Size = New System.Drawing.Size(234, 151)
        Me.EffPrecipMethods.TabIndex = 3
        Me.EffPrecipMethods.TabStop = False
        Me.EffPrecipMethods.Text = "Effective Precip Methods"
        '
        'EffPrecParam1TextBox
        '
        Me.EffPrecParam1TextBox.AcceptsReturn = True
        Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.EffPrecParam1TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EffPrecParam1TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecParam1TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EffPrecParam1TextBox.Location = New System.Drawing.Point(124, 124)
        Me.EffPrecParam1TextBox.MaxLength = 0
        Me.EffPrecParam1TextBox.Name = "EffPrecParam1TextBox"
        Me.EffPrecParam1TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecParam1TextBox.Size = New System.Drawing.Size(34, 20)
        Me.EffPrecParam1TextBox.TabIndex = 31
        Me.EffPrecParam1TextBox.Text = "txtInpBegYr"
        Me.EffPrecParam1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EffPrecParam2TextBox
        '
        Me.EffPrecParam2TextBox.AcceptsReturn = True
        Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.EffPrecParam2TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EffPrecParam2TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecParam2TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EffPrecParam2TextBox.Location = New System.Drawing.Point(159, 124)
        Me.EffPrecParam2TextBox.MaxLength = 0
        Me.EffPrecParam2TextBox.Name = "EffPrecParam2TextBox"
        Me.EffPrecParam2TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecParam2TextBox.Size = New System.Drawing.Size(34, 20)
        Me.EffPrecParam2TextBox.TabIndex = 30
        Me.EffPrecParam2TextBox.Text = "txtInpBegYr"
        Me.EffPrecParam2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EffPrecParam3TextBox
        '
        Me.EffPrecParam3TextBox.AcceptsReturn = True
        Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.EffPrecParam3TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EffPrecParam3TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecParam3TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EffPrecParam3TextBox.Location = New System.Drawing.Point(193, 124)
        Me.EffPrecParam3TextBox.MaxLength = 0
        Me.EffPrecParam3TextBox.Name = "EffPrecParam3TextBox"
        Me.EffPrecParam3TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecParam3TextBox.Size = New System.Drawing.Size(34, 20)
        Me.EffPrecParam3TextBox.TabIndex = 29
        Me.EffPrecParam3TextBox.Text = "txtInpBegYr"
        Me.EffPrecParam3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EffPrecOption0
        '
        Me.EffPrecOption0.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption0.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption0.Location = New System.Drawing.Point(12, 19)
        Me.EffPrecOption0.Name = "EffPrecOption0"
        Me.EffPrecOption0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption0.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption0.TabIndex = 9
        Me.EffPrecOption0.TabStop = True
        Me.EffPrecOption0.Text = "None"
        Me.EffPrecOption0.UseVisualStyleBackColor = False
        '
        'EffPrecOption1
        '
        Me.EffPrecOption1.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption1.Location = New System.Drawing.Point(12, 35)
        Me.EffPrecOption1.Name = "EffPrecOption1"
        Me.EffPrecOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption1.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption1.TabIndex = 8
        Me.EffPrecOption1.TabStop = True
        Me.EffPrecOption1.Text = "SCS TR-21 method (monthly)"
        Me.EffPrecOption1.UseVisualStyleBackColor = False
        '
        'EffPrecOption4
        '
        Me.EffPrecOption4.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption4.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption4.Location = New System.Drawing.Point(12, 83)
        Me.EffPrecOption4.Name = "EffPrecOption4"
        Me.EffPrecOption4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption4.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption4.TabIndex = 7
        Me.EffPrecOption4.TabStop = True
        Me.EffPrecOption4.Text = "Fraction of total precip (daily)"
        Me.EffPrecOption4.UseVisualStyleBackColor = False
        '
        'EffPrecOption3
        '
        Me.EffPrecOption3.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption3.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption3.Location = New System.Drawing.Point(12, 67)
        Me.EffPrecOption3.Name = "EffPrecOption3"
        Me.EffPrecOption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption3.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption3.TabIndex = 6
        Me.EffPrecOption3.TabStop = True
        Me.EffPrecOption3.Text = "Max total inches per day (daily)"
        Me.EffPrecOption3.UseVisualStyleBackColor = False
        '
        'EffPrecOption2
        '
        Me.EffPrecOption2.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption2.Location = New System.Drawing.Point(12, 51)
        Me.EffPrecOption2.Name = "EffPrecOption2"
        Me.EffPrecOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption2.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption2.TabIndex = 5
        Me.EffPrecOption2.TabStop = True
        Me.EffPrecOption2.Text = "RENLEVAN method (monthly)"
        Me.EffPrecOption2.UseVisualStyleBackColor = False
        '
        'EffPrecOption5
        '
        Me.EffPrecOption5.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecOption5.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecOption5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecOption5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecOption5.Location = New System.Drawing.Point(12, 99)
        Me.EffPrecOption5.Name = "EffPrecOption5"
        Me.EffPrecOption5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecOption5.Size = New System.Drawing.Size(214, 17)
        Me.EffPrecOption5.TabIndex = 4
        Me.EffPrecOption5.TabStop = True
        Me.EffPrecOption5.Text = "SCS NEH4 method (daily)"
        Me.EffPrecOption5.UseVisualStyleBackColor = False
        '
        'EffPrecParamLabel
        '
        Me.EffPrecParamLabel.BackColor = System.Drawing.SystemColors.Control
        Me.EffPrecParamLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.EffPrecParamLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EffPrecParamLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EffPrecParamLabel.Location = New System.Drawing.Point(3, 128)
        Me.EffPrecParamLabel.Name = "EffPrecParamLabel"
        Me.EffPrecParamLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EffPrecParamLabel.Size = New System.Drawing.Size(117, 17)
        Me.EffPrecParamLabel.TabIndex = 32
        Me.EffPrecParamLabel.Text = "Eff Prec Param:"
        Me.EffPrecParamLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabStripclim
        '
        Me.TabStripclim.Location = New System.Drawing.Point(12, 41)
        Me.TabStripclim.Name = "TabStripclim"
        Me.TabStripclim.OcxState = CType(resources.GetObject("TabStripclim.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TabStripclim.Size = New System.Drawing.Size(549, 45)
        Me.TabStripclim.TabIndex = 2
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(576, 24)
        Me.MainMenu1.TabIndex = 3
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveAs, Me.mnuViewBar1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(152, 22)
        Me.mnuSave.Text = "&Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(152, 22)
        Me.mnuSaveAs.Text = "Save &As..."
        '
        'mnuViewBar1
        '
        Me.mnuViewBar1.Name = "mnuViewBar1"
        Me.mnuViewBar1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInputFileInfo})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuInputFileInfo
        '
        Me.mnuInputFileInfo.Name = "mnuInputFileInfo"
        Me.mnuInputFileInfo.Size = New System.Drawing.Size(170, 22)
        Me.mnuInputFileInfo.Text = "&Current Input File"
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'frmClimControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(576, 538)
        Me.Controls.Add(Me._fraTabclim_0)
        Me.Controls.Add(Me._fraTabclim_1)
        Me.Controls.Add(Me.TabStripclim)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(202, 194)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClimControl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "StateCU - Model Control Options"
        Me._fraTabclim_0.ResumeLayout(False)
        Me._fraTabclim_0.PerformLayout()
        Me._fraTabclim_1.ResumeLayout(False)
        Me.CUCalcMethods.ResumeLayout(False)
        Me.EffPrecipMethods.ResumeLayout(False)
        Me.EffPrecipMethods.PerformLayout()
        CType(Me.TabStripclim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraTabclim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
#End Region 
End Class
