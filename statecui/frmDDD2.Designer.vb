<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDDD2
    Inherits System.Windows.Forms.Form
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
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents cboStructure As System.Windows.Forms.ComboBox
	Public SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuCopyVisible_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectAllVisible As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuGraph As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuView_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
Me.Label2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.cboStructure = New System.Windows.Forms.ComboBox
Me._mnuCopyVisible_1 = New System.Windows.Forms.ToolStripMenuItem
Me._mnuView_0 = New System.Windows.Forms.ToolStripMenuItem
Me.mnuGraph = New System.Windows.Forms.ToolStripMenuItem
Me.MainMenu1 = New System.Windows.Forms.MenuStrip
Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
Me.mnuSelectAllVisible = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
Me.mnuInputFileInfo = New System.Windows.Forms.ToolStripMenuItem
Me.dgv_daily_values = New System.Windows.Forms.DataGridView
Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.AdjustValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.ScalemultiplyByFactorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.ShiftaddAScalarValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.MainMenu1.SuspendLayout()
CType(Me.dgv_daily_values, System.ComponentModel.ISupportInitialize).BeginInit()
Me.ContextMenuStrip1.SuspendLayout()
Me.SuspendLayout()
'
'Label2
'
Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(15, 321)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(658, 27)
Me.Label2.TabIndex = 5
Me.Label2.Text = "Values are historical daily diversions in cfs; the total is the monthly diversion in acre-feet.  -999 represents missing data."
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label1
'
Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(12, 34)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(420, 20)
Me.Label1.TabIndex = 0
Me.Label1.Text = "Historical daily diversions for structure: "
'
'Label3
'
Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label3.Location = New System.Drawing.Point(440, 35)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(60, 18)
Me.Label3.TabIndex = 8
Me.Label3.Text = "Structure:"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'cboStructure
'
Me.cboStructure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cboStructure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboStructure.Location = New System.Drawing.Point(503, 33)
Me.cboStructure.Name = "cboStructure"
Me.cboStructure.Size = New System.Drawing.Size(170, 22)
Me.cboStructure.TabIndex = 9
'
'_mnuCopyVisible_1
'
Me._mnuCopyVisible_1.Name = "_mnuCopyVisible_1"
Me._mnuCopyVisible_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
Me._mnuCopyVisible_1.Size = New System.Drawing.Size(167, 22)
Me._mnuCopyVisible_1.Text = "&Copy"
'
'_mnuView_0
'
Me._mnuView_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraph})
Me._mnuView_0.Name = "_mnuView_0"
Me._mnuView_0.Size = New System.Drawing.Size(41, 20)
Me._mnuView_0.Text = "&View"
'
'mnuGraph
'
Me.mnuGraph.Name = "mnuGraph"
Me.mnuGraph.Size = New System.Drawing.Size(114, 22)
Me.mnuGraph.Text = "&Graph"
'
'MainMenu1
'
Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me._mnuView_0, Me.mnuHelp})
Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
Me.MainMenu1.Name = "MainMenu1"
Me.MainMenu1.Size = New System.Drawing.Size(685, 24)
Me.MainMenu1.TabIndex = 6
'
'mnuFile
'
Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.SaveAsToolStripMenuItem, Me.mnuExit})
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
'SaveAsToolStripMenuItem
'
Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
Me.SaveAsToolStripMenuItem.Text = "Save &As..."
'
'mnuExit
'
Me.mnuExit.Name = "mnuExit"
Me.mnuExit.Size = New System.Drawing.Size(147, 22)
Me.mnuExit.Text = "E&xit"
'
'mnuEdit
'
Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCopyVisible_1, Me.PasteToolStripMenuItem1, Me.mnuSelectAllVisible})
Me.mnuEdit.Name = "mnuEdit"
Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
Me.mnuEdit.Text = "&Edit"
'
'PasteToolStripMenuItem1
'
Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
Me.PasteToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
Me.PasteToolStripMenuItem1.Text = "&Paste"
'
'mnuSelectAllVisible
'
Me.mnuSelectAllVisible.Name = "mnuSelectAllVisible"
Me.mnuSelectAllVisible.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
Me.mnuSelectAllVisible.Size = New System.Drawing.Size(167, 22)
Me.mnuSelectAllVisible.Text = "&Select All"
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
Me.mnuInputFileInfo.Size = New System.Drawing.Size(153, 22)
Me.mnuInputFileInfo.Text = "&Current Input File(s)"
'
'dgv_daily_values
'
Me.dgv_daily_values.AllowUserToAddRows = False
Me.dgv_daily_values.AllowUserToDeleteRows = False
Me.dgv_daily_values.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.dgv_daily_values.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
Me.dgv_daily_values.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.dgv_daily_values.ContextMenuStrip = Me.ContextMenuStrip1
Me.dgv_daily_values.Location = New System.Drawing.Point(15, 57)
Me.dgv_daily_values.Name = "dgv_daily_values"
Me.dgv_daily_values.RowHeadersWidth = 5
Me.dgv_daily_values.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
Me.dgv_daily_values.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
Me.dgv_daily_values.Size = New System.Drawing.Size(658, 261)
Me.dgv_daily_values.TabIndex = 7
'
'ContextMenuStrip1
'
Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.AdjustValuesToolStripMenuItem})
Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
Me.ContextMenuStrip1.Size = New System.Drawing.Size(151, 70)
'
'CopyToolStripMenuItem
'
Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
Me.CopyToolStripMenuItem.Text = "Copy"
'
'PasteToolStripMenuItem
'
Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
Me.PasteToolStripMenuItem.Text = "Paste"
'
'AdjustValuesToolStripMenuItem
'
Me.AdjustValuesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScalemultiplyByFactorToolStripMenuItem, Me.ShiftaddAScalarValueToolStripMenuItem})
Me.AdjustValuesToolStripMenuItem.Name = "AdjustValuesToolStripMenuItem"
Me.AdjustValuesToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
Me.AdjustValuesToolStripMenuItem.Text = "Adjust Values"
'
'ScalemultiplyByFactorToolStripMenuItem
'
Me.ScalemultiplyByFactorToolStripMenuItem.Name = "ScalemultiplyByFactorToolStripMenuItem"
Me.ScalemultiplyByFactorToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
Me.ScalemultiplyByFactorToolStripMenuItem.Text = "Scale (multiply selected cells by factor)"
'
'ShiftaddAScalarValueToolStripMenuItem
'
Me.ShiftaddAScalarValueToolStripMenuItem.Name = "ShiftaddAScalarValueToolStripMenuItem"
Me.ShiftaddAScalarValueToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
Me.ShiftaddAScalarValueToolStripMenuItem.Text = "Add (add a value to the selected cells)"
'
'frmDDD2
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(685, 346)
Me.Controls.Add(Me.MainMenu1)
Me.Controls.Add(Me.dgv_daily_values)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.cboStructure)
Me.Controls.Add(Me.Label2)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Name = "frmDDD2"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text = "StateCU - View/Edit Historical Daily Diversion Data"
Me.MainMenu1.ResumeLayout(False)
Me.MainMenu1.PerformLayout()
CType(Me.dgv_daily_values, System.ComponentModel.ISupportInitialize).EndInit()
Me.ContextMenuStrip1.ResumeLayout(False)
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents dgv_daily_values As System.Windows.Forms.DataGridView
#End Region 
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdjustValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalemultiplyByFactorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShiftaddAScalarValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
