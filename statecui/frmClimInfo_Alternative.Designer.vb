<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmClimInfo_Alternative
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
	Public WithEvents EditCropTypesButton As System.Windows.Forms.Button
	Public WithEvents AddWeightedStationButton As System.Windows.Forms.Button
	Public WithEvents EditWeightedStationButton As System.Windows.Forms.Button
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents ViewMonthlyTempButton As System.Windows.Forms.Button
	Public WithEvents ViewMonthlyPrecipButton As System.Windows.Forms.Button
	Public WithEvents ViewAnnualFrostDateButton As System.Windows.Forms.Button
	Public WithEvents ViewDailyMaxTempButton As System.Windows.Forms.Button
	Public WithEvents ViewDailyMinTempButton As System.Windows.Forms.Button
	Public WithEvents ViewDailyPrecipButton As System.Windows.Forms.Button
	Public WithEvents ViewDailyVaporPressButton As System.Windows.Forms.Button
	Public WithEvents ViewDailySolarRadButton As System.Windows.Forms.Button
	Public WithEvents ViewDailyWindSpeedButton As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtCounty As System.Windows.Forms.TextBox
	Public WithEvents txtHuc As System.Windows.Forms.TextBox
	Public WithEvents txtLatitude As System.Windows.Forms.TextBox
	Public WithEvents txtElevation As System.Windows.Forms.TextBox
	Public WithEvents txtInstrHt1 As System.Windows.Forms.TextBox
	Public WithEvents txtInstrHt2 As System.Windows.Forms.TextBox
	Public WithEvents lblID As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label11 As System.Windows.Forms.Label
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
'DO NOT modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClimInfo_Alternative))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.EditCropTypesButton = New System.Windows.Forms.Button
        Me.AddWeightedStationButton = New System.Windows.Forms.Button
        Me.EditWeightedStationButton = New System.Windows.Forms.Button
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ViewMonthlyTempButton = New System.Windows.Forms.Button
        Me.ViewMonthlyPrecipButton = New System.Windows.Forms.Button
        Me.ViewAnnualFrostDateButton = New System.Windows.Forms.Button
        Me.ViewDailyMaxTempButton = New System.Windows.Forms.Button
        Me.ViewDailyMinTempButton = New System.Windows.Forms.Button
        Me.ViewDailyPrecipButton = New System.Windows.Forms.Button
        Me.ViewDailyVaporPressButton = New System.Windows.Forms.Button
        Me.ViewDailySolarRadButton = New System.Windows.Forms.Button
        Me.ViewDailyWindSpeedButton = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.txtCounty = New System.Windows.Forms.TextBox
        Me.txtHuc = New System.Windows.Forms.TextBox
        Me.txtLatitude = New System.Windows.Forms.TextBox
        Me.txtElevation = New System.Windows.Forms.TextBox
        Me.txtInstrHt1 = New System.Windows.Forms.TextBox
        Me.txtInstrHt2 = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.EditCropTypesButton)
        Me.Frame3.Controls.Add(Me.AddWeightedStationButton)
        Me.Frame3.Controls.Add(Me.EditWeightedStationButton)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(7, 264)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(577, 49)
        Me.Frame3.TabIndex = 29
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Additional Field Options"
        '
        'EditCropTypesButton
        '
        Me.EditCropTypesButton.BackColor = System.Drawing.SystemColors.Control
        Me.EditCropTypesButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditCropTypesButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditCropTypesButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditCropTypesButton.Location = New System.Drawing.Point(440, 16)
        Me.EditCropTypesButton.Name = "EditCropTypesButton"
        Me.EditCropTypesButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditCropTypesButton.Size = New System.Drawing.Size(128, 24)
        Me.EditCropTypesButton.TabIndex = 10
        Me.EditCropTypesButton.Text = " View/Edit Crop Types"
        Me.EditCropTypesButton.UseVisualStyleBackColor = False
        '
        'AddWeightedStationButton
        '
        Me.AddWeightedStationButton.BackColor = System.Drawing.SystemColors.Control
        Me.AddWeightedStationButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddWeightedStationButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddWeightedStationButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddWeightedStationButton.Location = New System.Drawing.Point(8, 16)
        Me.AddWeightedStationButton.Name = "AddWeightedStationButton"
        Me.AddWeightedStationButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddWeightedStationButton.Size = New System.Drawing.Size(128, 24)
        Me.AddWeightedStationButton.TabIndex = 8
        Me.AddWeightedStationButton.Text = "Add a Field Location"
        Me.AddWeightedStationButton.UseVisualStyleBackColor = False
        '
        'EditWeightedStationButton
        '
        Me.EditWeightedStationButton.BackColor = System.Drawing.SystemColors.Control
        Me.EditWeightedStationButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditWeightedStationButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditWeightedStationButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditWeightedStationButton.Location = New System.Drawing.Point(144, 16)
        Me.EditWeightedStationButton.Name = "EditWeightedStationButton"
        Me.EditWeightedStationButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditWeightedStationButton.Size = New System.Drawing.Size(288, 24)
        Me.EditWeightedStationButton.TabIndex = 9
        Me.EditWeightedStationButton.Text = "View/Edit Field Weighting and Orographic Adjustments"
        Me.EditWeightedStationButton.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ViewMonthlyTempButton)
        Me.Frame1.Controls.Add(Me.ViewMonthlyPrecipButton)
        Me.Frame1.Controls.Add(Me.ViewAnnualFrostDateButton)
        Me.Frame1.Controls.Add(Me.ViewDailyMaxTempButton)
        Me.Frame1.Controls.Add(Me.ViewDailyMinTempButton)
        Me.Frame1.Controls.Add(Me.ViewDailyPrecipButton)
        Me.Frame1.Controls.Add(Me.ViewDailyVaporPressButton)
        Me.Frame1.Controls.Add(Me.ViewDailySolarRadButton)
        Me.Frame1.Controls.Add(Me.ViewDailyWindSpeedButton)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(39, 328)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(521, 97)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Available Climate Station Time Series Data"
        '
        'ViewMonthlyTempButton
        '
        Me.ViewMonthlyTempButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewMonthlyTempButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewMonthlyTempButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewMonthlyTempButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewMonthlyTempButton.Location = New System.Drawing.Point(8, 16)
        Me.ViewMonthlyTempButton.Name = "ViewMonthlyTempButton"
        Me.ViewMonthlyTempButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewMonthlyTempButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewMonthlyTempButton.TabIndex = 11
        Me.ViewMonthlyTempButton.Text = "Monthly Temperature"
        Me.ViewMonthlyTempButton.UseVisualStyleBackColor = False
        '
        'ViewMonthlyPrecipButton
        '
        Me.ViewMonthlyPrecipButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewMonthlyPrecipButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewMonthlyPrecipButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewMonthlyPrecipButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewMonthlyPrecipButton.Location = New System.Drawing.Point(8, 40)
        Me.ViewMonthlyPrecipButton.Name = "ViewMonthlyPrecipButton"
        Me.ViewMonthlyPrecipButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewMonthlyPrecipButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewMonthlyPrecipButton.TabIndex = 12
        Me.ViewMonthlyPrecipButton.Text = "Monthly Precipitation"
        Me.ViewMonthlyPrecipButton.UseVisualStyleBackColor = False
        '
        'ViewAnnualFrostDateButton
        '
        Me.ViewAnnualFrostDateButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewAnnualFrostDateButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewAnnualFrostDateButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewAnnualFrostDateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewAnnualFrostDateButton.Location = New System.Drawing.Point(8, 64)
        Me.ViewAnnualFrostDateButton.Name = "ViewAnnualFrostDateButton"
        Me.ViewAnnualFrostDateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewAnnualFrostDateButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewAnnualFrostDateButton.TabIndex = 13
        Me.ViewAnnualFrostDateButton.Text = "Annual Frost Date"
        Me.ViewAnnualFrostDateButton.UseVisualStyleBackColor = False
        '
        'ViewDailyMaxTempButton
        '
        Me.ViewDailyMaxTempButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailyMaxTempButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailyMaxTempButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailyMaxTempButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailyMaxTempButton.Location = New System.Drawing.Point(176, 16)
        Me.ViewDailyMaxTempButton.Name = "ViewDailyMaxTempButton"
        Me.ViewDailyMaxTempButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailyMaxTempButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailyMaxTempButton.TabIndex = 14
        Me.ViewDailyMaxTempButton.Text = "Daily Max Temperature"
        Me.ViewDailyMaxTempButton.UseVisualStyleBackColor = False
        '
        'ViewDailyMinTempButton
        '
        Me.ViewDailyMinTempButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailyMinTempButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailyMinTempButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailyMinTempButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailyMinTempButton.Location = New System.Drawing.Point(176, 40)
        Me.ViewDailyMinTempButton.Name = "ViewDailyMinTempButton"
        Me.ViewDailyMinTempButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailyMinTempButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailyMinTempButton.TabIndex = 15
        Me.ViewDailyMinTempButton.Text = "Daily Min Temperature"
        Me.ViewDailyMinTempButton.UseVisualStyleBackColor = False
        '
        'ViewDailyPrecipButton
        '
        Me.ViewDailyPrecipButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailyPrecipButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailyPrecipButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailyPrecipButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailyPrecipButton.Location = New System.Drawing.Point(176, 64)
        Me.ViewDailyPrecipButton.Name = "ViewDailyPrecipButton"
        Me.ViewDailyPrecipButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailyPrecipButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailyPrecipButton.TabIndex = 16
        Me.ViewDailyPrecipButton.Text = "Daily Precipitation"
        Me.ViewDailyPrecipButton.UseVisualStyleBackColor = False
        '
        'ViewDailyVaporPressButton
        '
        Me.ViewDailyVaporPressButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailyVaporPressButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailyVaporPressButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailyVaporPressButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailyVaporPressButton.Location = New System.Drawing.Point(344, 64)
        Me.ViewDailyVaporPressButton.Name = "ViewDailyVaporPressButton"
        Me.ViewDailyVaporPressButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailyVaporPressButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailyVaporPressButton.TabIndex = 19
        Me.ViewDailyVaporPressButton.Text = "Daily Vapor Pressure"
        Me.ViewDailyVaporPressButton.UseVisualStyleBackColor = False
        '
        'ViewDailySolarRadButton
        '
        Me.ViewDailySolarRadButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailySolarRadButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailySolarRadButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailySolarRadButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailySolarRadButton.Location = New System.Drawing.Point(344, 40)
        Me.ViewDailySolarRadButton.Name = "ViewDailySolarRadButton"
        Me.ViewDailySolarRadButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailySolarRadButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailySolarRadButton.TabIndex = 18
        Me.ViewDailySolarRadButton.Text = "Daily Solar Radiation"
        Me.ViewDailySolarRadButton.UseVisualStyleBackColor = False
        '
        'ViewDailyWindSpeedButton
        '
        Me.ViewDailyWindSpeedButton.BackColor = System.Drawing.SystemColors.Control
        Me.ViewDailyWindSpeedButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewDailyWindSpeedButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDailyWindSpeedButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViewDailyWindSpeedButton.Location = New System.Drawing.Point(344, 16)
        Me.ViewDailyWindSpeedButton.Name = "ViewDailyWindSpeedButton"
        Me.ViewDailyWindSpeedButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewDailyWindSpeedButton.Size = New System.Drawing.Size(167, 24)
        Me.ViewDailyWindSpeedButton.TabIndex = 17
        Me.ViewDailyWindSpeedButton.Text = "Daily Wind Speed"
        Me.ViewDailyWindSpeedButton.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtCounty)
        Me.Frame2.Controls.Add(Me.txtHuc)
        Me.Frame2.Controls.Add(Me.txtLatitude)
        Me.Frame2.Controls.Add(Me.txtElevation)
        Me.Frame2.Controls.Add(Me.txtInstrHt1)
        Me.Frame2.Controls.Add(Me.txtInstrHt2)
        Me.Frame2.Controls.Add(Me.lblID)
        Me.Frame2.Controls.Add(Me.lblName)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(327, 45)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(252, 209)
        Me.Frame2.TabIndex = 21
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Selected Climate Station Data"
        '
        'txtCounty
        '
        Me.txtCounty.AcceptsReturn = True
        Me.txtCounty.BackColor = System.Drawing.SystemColors.Window
        Me.txtCounty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCounty.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCounty.Location = New System.Drawing.Point(122, 57)
        Me.txtCounty.MaxLength = 20
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCounty.Size = New System.Drawing.Size(121, 20)
        Me.txtCounty.TabIndex = 2
        '
        'txtHuc
        '
        Me.txtHuc.AcceptsReturn = True
        Me.txtHuc.BackColor = System.Drawing.SystemColors.Window
        Me.txtHuc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHuc.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHuc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHuc.Location = New System.Drawing.Point(122, 83)
        Me.txtHuc.MaxLength = 8
        Me.txtHuc.Name = "txtHuc"
        Me.txtHuc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHuc.Size = New System.Drawing.Size(121, 20)
        Me.txtHuc.TabIndex = 3
        '
        'txtLatitude
        '
        Me.txtLatitude.AcceptsReturn = True
        Me.txtLatitude.BackColor = System.Drawing.SystemColors.Window
        Me.txtLatitude.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLatitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLatitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLatitude.Location = New System.Drawing.Point(122, 104)
        Me.txtLatitude.MaxLength = 6
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLatitude.Size = New System.Drawing.Size(121, 20)
        Me.txtLatitude.TabIndex = 4
        '
        'txtElevation
        '
        Me.txtElevation.AcceptsReturn = True
        Me.txtElevation.BackColor = System.Drawing.SystemColors.Window
        Me.txtElevation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtElevation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtElevation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtElevation.Location = New System.Drawing.Point(122, 129)
        Me.txtElevation.MaxLength = 9
        Me.txtElevation.Name = "txtElevation"
        Me.txtElevation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtElevation.Size = New System.Drawing.Size(121, 20)
        Me.txtElevation.TabIndex = 5
        '
        'txtInstrHt1
        '
        Me.txtInstrHt1.AcceptsReturn = True
        Me.txtInstrHt1.BackColor = System.Drawing.SystemColors.Window
        Me.txtInstrHt1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstrHt1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstrHt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInstrHt1.Location = New System.Drawing.Point(122, 153)
        Me.txtInstrHt1.MaxLength = 9
        Me.txtInstrHt1.Name = "txtInstrHt1"
        Me.txtInstrHt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstrHt1.Size = New System.Drawing.Size(121, 20)
        Me.txtInstrHt1.TabIndex = 6
        '
        'txtInstrHt2
        '
        Me.txtInstrHt2.AcceptsReturn = True
        Me.txtInstrHt2.BackColor = System.Drawing.SystemColors.Window
        Me.txtInstrHt2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstrHt2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstrHt2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInstrHt2.Location = New System.Drawing.Point(122, 177)
        Me.txtInstrHt2.MaxLength = 9
        Me.txtInstrHt2.Name = "txtInstrHt2"
        Me.txtInstrHt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstrHt2.Size = New System.Drawing.Size(121, 20)
        Me.txtInstrHt2.TabIndex = 7
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.SystemColors.Control
        Me.lblID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblID.Location = New System.Drawing.Point(6, 16)
        Me.lblID.Name = "lblID"
        Me.lblID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblID.Size = New System.Drawing.Size(87, 34)
        Me.lblID.TabIndex = 30
        Me.lblID.Text = "ID"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(100, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(145, 34)
        Me.lblName.TabIndex = 28
        Me.lblName.Text = "Name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(34, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 20)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Location1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(38, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Location2"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(37, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(82, 20)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Latitude"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(37, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(82, 20)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Elevation (ft)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 20)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Temp. Gage Ht (ft)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Wind Gage Ht (ft)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(319, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Select a Climate Station :"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(592, 24)
        Me.MainMenu1.TabIndex = 30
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
        Me.mnuSave.Size = New System.Drawing.Size(147, 22)
        Me.mnuSave.Text = "&Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(147, 22)
        Me.mnuSaveAs.Text = "Save &As..."
        '
        'mnuViewBar1
        '
        Me.mnuViewBar1.Name = "mnuViewBar1"
        Me.mnuViewBar1.Size = New System.Drawing.Size(144, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(147, 22)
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
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Location = New System.Drawing.Point(12, 61)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(309, 197)
        Me.ListView1.TabIndex = 31
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'frmClimInfo_Alternative
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(592, 436)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 56)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 470)
        Me.Name = "frmClimInfo_Alternative"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "StateCU - Climate Station Information"
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
#End Region
End Class
