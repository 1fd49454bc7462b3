<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAWASOutputParametersDialog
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
	Public WithEvents EditTextBox As System.Windows.Forms.TextBox
	Public WithEvents GroundwaterOptionsFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents EndOutputYearTextBox As System.Windows.Forms.TextBox
	Public WithEvents EndInputYearTextBox As System.Windows.Forms.TextBox
	Public WithEvents BeginInputYearTextBox As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAWASOutputParametersDialog))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.EditTextBox = New System.Windows.Forms.TextBox
		Me.GroundwaterOptionsFlexGrid = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.EndOutputYearTextBox = New System.Windows.Forms.TextBox
		Me.EndInputYearTextBox = New System.Windows.Forms.TextBox
		Me.BeginInputYearTextBox = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.GroundwaterOptionsFlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "IDS AWAS Import File Options"
		Me.ClientSize = New System.Drawing.Size(527, 248)
		Me.Location = New System.Drawing.Point(184, 251)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmAWASOutputParametersDialog"
		Me.Frame2.Text = "IDS AWAS Ground Water Options"
		Me.Frame2.Size = New System.Drawing.Size(497, 153)
		Me.Frame2.Location = New System.Drawing.Point(16, 80)
		Me.Frame2.TabIndex = 5
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Enabled = True
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Visible = True
		Me.Frame2.Name = "Frame2"
		Me.EditTextBox.AutoSize = False
		Me.EditTextBox.Size = New System.Drawing.Size(57, 20)
		Me.EditTextBox.Location = New System.Drawing.Point(384, 96)
		Me.EditTextBox.TabIndex = 11
		Me.EditTextBox.TabStop = False
		Me.EditTextBox.Text = "Text1"
		Me.EditTextBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EditTextBox.AcceptsReturn = True
		Me.EditTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.EditTextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EditTextBox.CausesValidation = True
		Me.EditTextBox.Enabled = True
		Me.EditTextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditTextBox.HideSelection = True
		Me.EditTextBox.ReadOnly = False
		Me.EditTextBox.MaxLength = 0
		Me.EditTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditTextBox.Multiline = False
		Me.EditTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditTextBox.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.EditTextBox.Visible = True
		Me.EditTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.EditTextBox.Name = "EditTextBox"
		Me.GroundwaterOptionsFlexGrid.OcxState = CType(resources.GetObject("GroundwaterOptionsFlexGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.GroundwaterOptionsFlexGrid.Size = New System.Drawing.Size(465, 113)
		Me.GroundwaterOptionsFlexGrid.Location = New System.Drawing.Point(16, 24)
		Me.GroundwaterOptionsFlexGrid.TabIndex = 1
		Me.GroundwaterOptionsFlexGrid.Name = "GroundwaterOptionsFlexGrid"
		Me.Frame1.Text = "IDS AWAS Time Series Options"
		Me.Frame1.Size = New System.Drawing.Size(393, 57)
		Me.Frame1.Location = New System.Drawing.Point(16, 16)
		Me.Frame1.TabIndex = 3
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Name = "Frame1"
		Me.EndOutputYearTextBox.AutoSize = False
		Me.EndOutputYearTextBox.Size = New System.Drawing.Size(73, 20)
		Me.EndOutputYearTextBox.Location = New System.Drawing.Point(248, 30)
		Me.EndOutputYearTextBox.TabIndex = 0
		Me.EndOutputYearTextBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EndOutputYearTextBox.AcceptsReturn = True
		Me.EndOutputYearTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.EndOutputYearTextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EndOutputYearTextBox.CausesValidation = True
		Me.EndOutputYearTextBox.Enabled = True
		Me.EndOutputYearTextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EndOutputYearTextBox.HideSelection = True
		Me.EndOutputYearTextBox.ReadOnly = False
		Me.EndOutputYearTextBox.MaxLength = 0
		Me.EndOutputYearTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EndOutputYearTextBox.Multiline = False
		Me.EndOutputYearTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EndOutputYearTextBox.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.EndOutputYearTextBox.TabStop = True
		Me.EndOutputYearTextBox.Visible = True
		Me.EndOutputYearTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.EndOutputYearTextBox.Name = "EndOutputYearTextBox"
		Me.EndInputYearTextBox.AutoSize = False
		Me.EndInputYearTextBox.Enabled = False
		Me.EndInputYearTextBox.Size = New System.Drawing.Size(73, 20)
		Me.EndInputYearTextBox.Location = New System.Drawing.Point(104, 30)
		Me.EndInputYearTextBox.ReadOnly = True
		Me.EndInputYearTextBox.TabIndex = 8
		Me.EndInputYearTextBox.TabStop = False
		Me.EndInputYearTextBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EndInputYearTextBox.AcceptsReturn = True
		Me.EndInputYearTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.EndInputYearTextBox.BackColor = System.Drawing.SystemColors.Window
		Me.EndInputYearTextBox.CausesValidation = True
		Me.EndInputYearTextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EndInputYearTextBox.HideSelection = True
		Me.EndInputYearTextBox.MaxLength = 0
		Me.EndInputYearTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EndInputYearTextBox.Multiline = False
		Me.EndInputYearTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EndInputYearTextBox.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.EndInputYearTextBox.Visible = True
		Me.EndInputYearTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.EndInputYearTextBox.Name = "EndInputYearTextBox"
		Me.BeginInputYearTextBox.AutoSize = False
		Me.BeginInputYearTextBox.Enabled = False
		Me.BeginInputYearTextBox.Size = New System.Drawing.Size(73, 20)
		Me.BeginInputYearTextBox.Location = New System.Drawing.Point(8, 30)
		Me.BeginInputYearTextBox.ReadOnly = True
		Me.BeginInputYearTextBox.TabIndex = 6
		Me.BeginInputYearTextBox.TabStop = False
		Me.BeginInputYearTextBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BeginInputYearTextBox.AcceptsReturn = True
		Me.BeginInputYearTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.BeginInputYearTextBox.BackColor = System.Drawing.SystemColors.Window
		Me.BeginInputYearTextBox.CausesValidation = True
		Me.BeginInputYearTextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BeginInputYearTextBox.HideSelection = True
		Me.BeginInputYearTextBox.MaxLength = 0
		Me.BeginInputYearTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.BeginInputYearTextBox.Multiline = False
		Me.BeginInputYearTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BeginInputYearTextBox.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.BeginInputYearTextBox.Visible = True
		Me.BeginInputYearTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.BeginInputYearTextBox.Name = "BeginInputYearTextBox"
		Me.Label3.Text = "Output End Year"
		Me.Label3.Size = New System.Drawing.Size(129, 17)
		Me.Label3.Location = New System.Drawing.Point(248, 16)
		Me.Label3.TabIndex = 10
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Enabled = True
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.Label2.Text = "Input End Year"
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.Location = New System.Drawing.Point(104, 16)
		Me.Label2.TabIndex = 9
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label1.Text = "Input Begin Year"
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.TabIndex = 7
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.CancelButton_Renamed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton = Me.CancelButton_Renamed
		Me.CancelButton_Renamed.Text = "Cancel"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(432, 40)
		Me.CancelButton_Renamed.TabIndex = 4
		Me.CancelButton_Renamed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton_Renamed.CausesValidation = True
		Me.CancelButton_Renamed.Enabled = True
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelButton_Renamed.TabStop = True
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OKButton.Text = "OK"
		Me.OKButton.Size = New System.Drawing.Size(81, 25)
		Me.OKButton.Location = New System.Drawing.Point(432, 8)
		Me.OKButton.TabIndex = 2
		Me.OKButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.CausesValidation = True
		Me.OKButton.Enabled = True
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.TabStop = True
		Me.OKButton.Name = "OKButton"
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(CancelButton_Renamed)
		Me.Controls.Add(OKButton)
		Me.Frame2.Controls.Add(EditTextBox)
		Me.Frame2.Controls.Add(GroundwaterOptionsFlexGrid)
		Me.Frame1.Controls.Add(EndOutputYearTextBox)
		Me.Frame1.Controls.Add(EndInputYearTextBox)
		Me.Frame1.Controls.Add(BeginInputYearTextBox)
		Me.Frame1.Controls.Add(Label3)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(Label1)
		CType(Me.GroundwaterOptionsFlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
