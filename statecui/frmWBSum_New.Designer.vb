Partial Class frmWBSum_New
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWBSum_New))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.AWASButton = New System.Windows.Forms.Button
		Me.STMReportButton = New System.Windows.Forms.Button
		Me.TabularDataButton = New System.Windows.Forms.Button
		Me.GraphButton = New System.Windows.Forms.Button
		Me.SummaryButton = New System.Windows.Forms.Button
		Me.AddRecordCommandButton = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.BrowseCommandButton = New System.Windows.Forms.Button
		Me.CCRReportButton = New System.Windows.Forms.Button
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.EndYearList = New System.Windows.Forms.ComboBox
		Me.BeginYearList = New System.Windows.Forms.ComboBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.StructureListComboBox = New System.Windows.Forms.ComboBox
		Me.FieldListComboBox = New System.Windows.Forms.ComboBox
		Me.DeleteRecordCommandButton = New System.Windows.Forms.Button
		Me.DeleteAllRecordsCommandButton = New System.Windows.Forms.Button
		Me.DataViewOptionsFlexGrid = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.CloseFormButton = New System.Windows.Forms.Button
		Me.RecordNumberBox = New System.Windows.Forms.TextBox
		Me.ReadDataFileHeaderRecordProgressBar = New System.Windows.Forms.ProgressBar
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog2Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog2Save = New System.Windows.Forms.SaveFileDialog
		Me.StatusBarLabel = New System.Windows.Forms.Label
		Me.RecordNumberLabel = New System.Windows.Forms.Label
		Me._File_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.Open = New System.Windows.Forms.ToolStripMenuItem
		Me.Save = New System.Windows.Forms.ToolStripMenuItem
		Me.Exit_Renamed = New System.Windows.Forms.ToolStripMenuItem
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.View = New System.Windows.Forms.ToolStripMenuItem
		Me.Graph = New System.Windows.Forms.ToolStripMenuItem
		Me.Summary = New System.Windows.Forms.ToolStripMenuItem
		Me.Tabular = New System.Windows.Forms.ToolStripMenuItem
		Me.AWASImport = New System.Windows.Forms.ToolStripMenuItem
		Me.Help = New System.Windows.Forms.ToolStripMenuItem
		Me.menuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.DataViewOptionsFlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'AWASButton
		'
		Me.AWASButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.AWASButton.BackColor = System.Drawing.SystemColors.Control
		Me.AWASButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.AWASButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AWASButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AWASButton.Location = New System.Drawing.Point(773, 318)
		Me.AWASButton.Name = "AWASButton"
		Me.AWASButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AWASButton.Size = New System.Drawing.Size(108, 73)
		Me.AWASButton.TabIndex = 25
		Me.AWASButton.Text = "Create IDS AWAS ""Import"" file using ALL structures in BD1 file"
		Me.ToolTip1.SetToolTip(Me.AWASButton, "Creates a text file in the IDS AWAS ""import"" file format (not a DSI file) contain" & _
				"ing the pumping and return flow time series for all structures in the binary fil" & _
				"e selected above. ")
		Me.AWASButton.UseVisualStyleBackColor = False
		'
		'STMReportButton
		'
		Me.STMReportButton.BackColor = System.Drawing.SystemColors.Control
		Me.STMReportButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.STMReportButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.STMReportButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.STMReportButton.Location = New System.Drawing.Point(262, 18)
		Me.STMReportButton.Name = "STMReportButton"
		Me.STMReportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.STMReportButton.Size = New System.Drawing.Size(250, 25)
		Me.STMReportButton.TabIndex = 24
		Me.STMReportButton.Text = "StateMod STM File"
		Me.ToolTip1.SetToolTip(Me.STMReportButton, "Starts Notepad and builds a text file containing the selected time series data us" & _
				"ing the StateMod *.stm file format, one output for multiple structures.")
		Me.STMReportButton.UseVisualStyleBackColor = False
		'
		'TabularDataButton
		'
		Me.TabularDataButton.BackColor = System.Drawing.SystemColors.Control
		Me.TabularDataButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.TabularDataButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabularDataButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TabularDataButton.Location = New System.Drawing.Point(6, 19)
		Me.TabularDataButton.Name = "TabularDataButton"
		Me.TabularDataButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TabularDataButton.Size = New System.Drawing.Size(250, 25)
		Me.TabularDataButton.TabIndex = 16
		Me.TabularDataButton.Text = "Tabular Data Preview (columnar grid)"
		Me.ToolTip1.SetToolTip(Me.TabularDataButton, "Opens a new data grid window containing the selected time series in columns.")
		Me.TabularDataButton.UseVisualStyleBackColor = False
		'
		'GraphButton
		'
		Me.GraphButton.BackColor = System.Drawing.SystemColors.Control
		Me.GraphButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GraphButton.Location = New System.Drawing.Point(6, 47)
		Me.GraphButton.Name = "GraphButton"
		Me.GraphButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphButton.Size = New System.Drawing.Size(250, 25)
		Me.GraphButton.TabIndex = 15
		Me.GraphButton.Text = "Excel Graph and Worksheet"
		Me.ToolTip1.SetToolTip(Me.GraphButton, "Starts Excel, builds a worksheet and then a chart containing the selected time se" & _
				"ries data.")
		Me.GraphButton.UseVisualStyleBackColor = False
		'
		'SummaryButton
		'
		Me.SummaryButton.BackColor = System.Drawing.SystemColors.Control
		Me.SummaryButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.SummaryButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SummaryButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SummaryButton.Location = New System.Drawing.Point(6, 75)
		Me.SummaryButton.Name = "SummaryButton"
		Me.SummaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SummaryButton.Size = New System.Drawing.Size(250, 25)
		Me.SummaryButton.TabIndex = 14
		Me.SummaryButton.Text = "Time Series Summary File (text)"
		Me.ToolTip1.SetToolTip(Me.SummaryButton, "Starts Notepad and builds a text file containing the selected time series data us" & _
				"ing the ""time series summary"" file format, a table (years x months) for each time" & _
				" series.")
		Me.SummaryButton.UseVisualStyleBackColor = False
		'
		'AddRecordCommandButton
		'
		Me.AddRecordCommandButton.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.AddRecordCommandButton.BackColor = System.Drawing.SystemColors.Control
		Me.AddRecordCommandButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.AddRecordCommandButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AddRecordCommandButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AddRecordCommandButton.Location = New System.Drawing.Point(96, 24)
		Me.AddRecordCommandButton.Name = "AddRecordCommandButton"
		Me.AddRecordCommandButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AddRecordCommandButton.Size = New System.Drawing.Size(177, 25)
		Me.AddRecordCommandButton.TabIndex = 11
		Me.AddRecordCommandButton.Text = "Add Row from Data Source"
		Me.ToolTip1.SetToolTip(Me.AddRecordCommandButton, "Add data to the report from the StateCU binary data file shown above.")
		Me.AddRecordCommandButton.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(8, 16)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.ReadOnly = True
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
		Me.Text1.Size = New System.Drawing.Size(737, 20)
		Me.Text1.TabIndex = 7
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.Text1, "This file is used as the source for data when adding records to the report in the" & _
				" table below.")
		Me.Text1.WordWrap = False
		'
		'BrowseCommandButton
		'
		Me.BrowseCommandButton.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.BrowseCommandButton.BackColor = System.Drawing.SystemColors.Control
		Me.BrowseCommandButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.BrowseCommandButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BrowseCommandButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BrowseCommandButton.Location = New System.Drawing.Point(752, 16)
		Me.BrowseCommandButton.Name = "BrowseCommandButton"
		Me.BrowseCommandButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BrowseCommandButton.Size = New System.Drawing.Size(121, 25)
		Me.BrowseCommandButton.TabIndex = 6
		Me.BrowseCommandButton.Text = "Browse for File"
		Me.ToolTip1.SetToolTip(Me.BrowseCommandButton, "Browse to find a StateCU time series data binary data file (*.BD1).")
		Me.BrowseCommandButton.UseVisualStyleBackColor = False
		'
		'CCRReportButton
		'
		Me.CCRReportButton.BackColor = System.Drawing.SystemColors.Control
		Me.CCRReportButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.CCRReportButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CCRReportButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CCRReportButton.Location = New System.Drawing.Point(262, 47)
		Me.CCRReportButton.Name = "CCRReportButton"
		Me.CCRReportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CCRReportButton.Size = New System.Drawing.Size(250, 25)
		Me.CCRReportButton.TabIndex = 26
		Me.CCRReportButton.Text = "Custom Columnar Report File (*.CCR)"
		Me.ToolTip1.SetToolTip(Me.CCRReportButton, "Starts Notepad and builds a text file containing the selected time series data in" & _
				" a custom columnar report file format (*.CCR), multiple outputs (columns) for a " & _
				"single structure.")
		Me.CCRReportButton.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.EndYearList)
		Me.Frame4.Controls.Add(Me.BeginYearList)
		Me.Frame4.Controls.Add(Me.Label4)
		Me.Frame4.Controls.Add(Me.Label3)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(12, 311)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(193, 89)
		Me.Frame4.TabIndex = 19
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Select the report time period"
		'
		'EndYearList
		'
		Me.EndYearList.BackColor = System.Drawing.SystemColors.Window
		Me.EndYearList.Cursor = System.Windows.Forms.Cursors.Default
		Me.EndYearList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.EndYearList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EndYearList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EndYearList.Location = New System.Drawing.Point(88, 56)
		Me.EndYearList.Name = "EndYearList"
		Me.EndYearList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EndYearList.Size = New System.Drawing.Size(73, 22)
		Me.EndYearList.TabIndex = 21
		'
		'BeginYearList
		'
		Me.BeginYearList.BackColor = System.Drawing.SystemColors.Window
		Me.BeginYearList.Cursor = System.Windows.Forms.Cursors.Default
		Me.BeginYearList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.BeginYearList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BeginYearList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BeginYearList.Location = New System.Drawing.Point(88, 24)
		Me.BeginYearList.Name = "BeginYearList"
		Me.BeginYearList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BeginYearList.Size = New System.Drawing.Size(73, 22)
		Me.BeginYearList.TabIndex = 20
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 56)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(66, 14)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "End Year"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(66, 22)
		Me.Label3.TabIndex = 22
		Me.Label3.Text = "Begin Year"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame3
		'
		Me.Frame3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.CCRReportButton)
		Me.Frame3.Controls.Add(Me.STMReportButton)
		Me.Frame3.Controls.Add(Me.TabularDataButton)
		Me.Frame3.Controls.Add(Me.GraphButton)
		Me.Frame3.Controls.Add(Me.SummaryButton)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(221, 300)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(519, 107)
		Me.Frame3.TabIndex = 13
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Select a particular report or output type for the above time series:"
		'
		'Frame2
		'
		Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.StructureListComboBox)
		Me.Frame2.Controls.Add(Me.FieldListComboBox)
		Me.Frame2.Controls.Add(Me.AddRecordCommandButton)
		Me.Frame2.Controls.Add(Me.DeleteRecordCommandButton)
		Me.Frame2.Controls.Add(Me.DeleteAllRecordsCommandButton)
		Me.Frame2.Controls.Add(Me.DataViewOptionsFlexGrid)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 84)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(881, 210)
		Me.Frame2.TabIndex = 8
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Select Data to View:  Add rows to the following table for each time series variab" & _
			"le to view in the report from the above source."
		'
		'StructureListComboBox
		'
		Me.StructureListComboBox.BackColor = System.Drawing.SystemColors.Window
		Me.StructureListComboBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.StructureListComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.StructureListComboBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StructureListComboBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StructureListComboBox.Location = New System.Drawing.Point(784, 24)
		Me.StructureListComboBox.Name = "StructureListComboBox"
		Me.StructureListComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StructureListComboBox.Size = New System.Drawing.Size(73, 22)
		Me.StructureListComboBox.TabIndex = 18
		'
		'FieldListComboBox
		'
		Me.FieldListComboBox.BackColor = System.Drawing.SystemColors.Window
		Me.FieldListComboBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.FieldListComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.FieldListComboBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FieldListComboBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FieldListComboBox.Location = New System.Drawing.Point(16, 24)
		Me.FieldListComboBox.Name = "FieldListComboBox"
		Me.FieldListComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FieldListComboBox.Size = New System.Drawing.Size(73, 22)
		Me.FieldListComboBox.TabIndex = 17
		'
		'DeleteRecordCommandButton
		'
		Me.DeleteRecordCommandButton.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.DeleteRecordCommandButton.BackColor = System.Drawing.SystemColors.Control
		Me.DeleteRecordCommandButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.DeleteRecordCommandButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DeleteRecordCommandButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DeleteRecordCommandButton.Location = New System.Drawing.Point(344, 24)
		Me.DeleteRecordCommandButton.Name = "DeleteRecordCommandButton"
		Me.DeleteRecordCommandButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DeleteRecordCommandButton.Size = New System.Drawing.Size(177, 25)
		Me.DeleteRecordCommandButton.TabIndex = 10
		Me.DeleteRecordCommandButton.Text = "Delete Selected Row"
		Me.DeleteRecordCommandButton.UseVisualStyleBackColor = False
		'
		'DeleteAllRecordsCommandButton
		'
		Me.DeleteAllRecordsCommandButton.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.DeleteAllRecordsCommandButton.BackColor = System.Drawing.SystemColors.Control
		Me.DeleteAllRecordsCommandButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.DeleteAllRecordsCommandButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DeleteAllRecordsCommandButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DeleteAllRecordsCommandButton.Location = New System.Drawing.Point(592, 24)
		Me.DeleteAllRecordsCommandButton.Name = "DeleteAllRecordsCommandButton"
		Me.DeleteAllRecordsCommandButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DeleteAllRecordsCommandButton.Size = New System.Drawing.Size(177, 25)
		Me.DeleteAllRecordsCommandButton.TabIndex = 9
		Me.DeleteAllRecordsCommandButton.Text = "Delete All Rows"
		Me.DeleteAllRecordsCommandButton.UseVisualStyleBackColor = False
		'
		'DataViewOptionsFlexGrid
		'
		Me.DataViewOptionsFlexGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.DataViewOptionsFlexGrid.DataSource = Nothing
		Me.DataViewOptionsFlexGrid.Location = New System.Drawing.Point(8, 56)
		Me.DataViewOptionsFlexGrid.Name = "DataViewOptionsFlexGrid"
		Me.DataViewOptionsFlexGrid.OcxState = CType(resources.GetObject("DataViewOptionsFlexGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DataViewOptionsFlexGrid.Size = New System.Drawing.Size(867, 146)
		Me.DataViewOptionsFlexGrid.TabIndex = 12
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.BrowseCommandButton)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 27)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(881, 49)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Select Data Source:  Enter an existing StateCU binary output file (*.BD1)"
		'
		'CloseFormButton
		'
		Me.CloseFormButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CloseFormButton.BackColor = System.Drawing.SystemColors.Control
		Me.CloseFormButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.CloseFormButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CloseFormButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CloseFormButton.Location = New System.Drawing.Point(784, 417)
		Me.CloseFormButton.Name = "CloseFormButton"
		Me.CloseFormButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CloseFormButton.Size = New System.Drawing.Size(97, 33)
		Me.CloseFormButton.TabIndex = 3
		Me.CloseFormButton.Text = "Close"
		Me.CloseFormButton.UseVisualStyleBackColor = False
		'
		'RecordNumberBox
		'
		Me.RecordNumberBox.AcceptsReturn = True
		Me.RecordNumberBox.BackColor = System.Drawing.SystemColors.Window
		Me.RecordNumberBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.RecordNumberBox.Enabled = False
		Me.RecordNumberBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RecordNumberBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RecordNumberBox.Location = New System.Drawing.Point(848, 232)
		Me.RecordNumberBox.MaxLength = 0
		Me.RecordNumberBox.Name = "RecordNumberBox"
		Me.RecordNumberBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RecordNumberBox.Size = New System.Drawing.Size(33, 20)
		Me.RecordNumberBox.TabIndex = 1
		Me.RecordNumberBox.Visible = False
		'
		'ReadDataFileHeaderRecordProgressBar
		'
		Me.ReadDataFileHeaderRecordProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ReadDataFileHeaderRecordProgressBar.Enabled = False
		Me.ReadDataFileHeaderRecordProgressBar.Location = New System.Drawing.Point(8, 413)
		Me.ReadDataFileHeaderRecordProgressBar.Name = "ReadDataFileHeaderRecordProgressBar"
		Me.ReadDataFileHeaderRecordProgressBar.Size = New System.Drawing.Size(761, 13)
		Me.ReadDataFileHeaderRecordProgressBar.TabIndex = 0
		Me.ReadDataFileHeaderRecordProgressBar.Visible = False
		'
		'CommonDialog1Open
		'
		Me.CommonDialog1Open.Title = "STATECU - Open File"
		'
		'CommonDialog2Open
		'
		Me.CommonDialog2Open.FileName = "*.dv1"
		Me.CommonDialog2Open.Title = "STATECU - Select Data View Template File"
		'
		'CommonDialog2Save
		'
		Me.CommonDialog2Save.FileName = "*.dv1"
		Me.CommonDialog2Save.Title = "STATECU - Select Data View Template File"
		'
		'StatusBarLabel
		'
		Me.StatusBarLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.StatusBarLabel.BackColor = System.Drawing.SystemColors.Menu
		Me.StatusBarLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.StatusBarLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusBarLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBarLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBarLabel.Location = New System.Drawing.Point(8, 429)
		Me.StatusBarLabel.Name = "StatusBarLabel"
		Me.StatusBarLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusBarLabel.Size = New System.Drawing.Size(761, 24)
		Me.StatusBarLabel.TabIndex = 4
		Me.StatusBarLabel.Text = "To Start: Select a Binary Data File and then Add Records; or Open a Previously Sa" & _
			"ved Record Set from the File Menu."
		Me.StatusBarLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'RecordNumberLabel
		'
		Me.RecordNumberLabel.BackColor = System.Drawing.SystemColors.Control
		Me.RecordNumberLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.RecordNumberLabel.Enabled = False
		Me.RecordNumberLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RecordNumberLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RecordNumberLabel.Location = New System.Drawing.Point(736, 232)
		Me.RecordNumberLabel.Name = "RecordNumberLabel"
		Me.RecordNumberLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RecordNumberLabel.Size = New System.Drawing.Size(105, 17)
		Me.RecordNumberLabel.TabIndex = 2
		Me.RecordNumberLabel.Text = "Processing Record #"
		Me.RecordNumberLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.RecordNumberLabel.Visible = False
		'
		'_File_1
		'
		Me._File_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Open, Me.Save, Me.Exit_Renamed})
		Me._File_1.Name = "_File_1"
		Me._File_1.Size = New System.Drawing.Size(35, 20)
		Me._File_1.Text = "File"
		'
		'Open
		'
		Me.Open.Name = "Open"
		Me.Open.Size = New System.Drawing.Size(207, 22)
		Me.Open.Text = "Open Existing Record Set"
		'
		'Save
		'
		Me.Save.Name = "Save"
		Me.Save.Size = New System.Drawing.Size(207, 22)
		Me.Save.Text = "Save Current Record Set"
		'
		'Exit_Renamed
		'
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.Size = New System.Drawing.Size(207, 22)
		Me.Exit_Renamed.Text = "Exit"
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._File_1, Me.View, Me.Help})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(898, 24)
		Me.MainMenu1.TabIndex = 20
		'
		'View
		'
		Me.View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Graph, Me.Summary, Me.Tabular, Me.AWASImport})
		Me.View.Name = "View"
		Me.View.Size = New System.Drawing.Size(41, 20)
		Me.View.Text = "View"
		'
		'Graph
		'
		Me.Graph.Name = "Graph"
		Me.Graph.Size = New System.Drawing.Size(241, 22)
		Me.Graph.Text = "Time Series Graph (Excel)"
		'
		'Summary
		'
		Me.Summary.Name = "Summary"
		Me.Summary.Size = New System.Drawing.Size(241, 22)
		Me.Summary.Text = "Time Series Summary (NotePad)"
		'
		'Tabular
		'
		Me.Tabular.Name = "Tabular"
		Me.Tabular.Size = New System.Drawing.Size(241, 22)
		Me.Tabular.Text = "Time Series Table"
		'
		'AWASImport
		'
		Me.AWASImport.Enabled = False
		Me.AWASImport.Name = "AWASImport"
		Me.AWASImport.Size = New System.Drawing.Size(241, 22)
		Me.AWASImport.Text = "IDS AWAS Import File (Notepad)"
		'
		'Help
		'
		Me.Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuInputFileInfo})
		Me.Help.Name = "Help"
		Me.Help.Size = New System.Drawing.Size(40, 20)
		Me.Help.Text = "Help"
		'
		'menuInputFileInfo
		'
		Me.menuInputFileInfo.Name = "menuInputFileInfo"
		Me.menuInputFileInfo.Size = New System.Drawing.Size(183, 22)
		Me.menuInputFileInfo.Text = "Current Input File(s)"
		'
		'frmWBSum_New
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(898, 462)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.AWASButton)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CloseFormButton)
		Me.Controls.Add(Me.RecordNumberBox)
		Me.Controls.Add(Me.ReadDataFileHeaderRecordProgressBar)
		Me.Controls.Add(Me.StatusBarLabel)
		Me.Controls.Add(Me.RecordNumberLabel)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 56)
		Me.Name = "frmWBSum_New"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "StateCU Time Series Data Tool"
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		CType(Me.DataViewOptionsFlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
