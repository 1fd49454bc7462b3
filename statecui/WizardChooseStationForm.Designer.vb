<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardChooseStationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ClimateStationListDataGridView = New System.Windows.Forms.DataGridView
        Me.SearchByGroupBox = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SearchCriteriaTextBox = New System.Windows.Forms.TextBox
        Me.IDRadioButton = New System.Windows.Forms.RadioButton
        Me.NameRadioButton = New System.Windows.Forms.RadioButton
        Me.NarrowSearchGroupBox = New System.Windows.Forms.GroupBox
        Me.SearchCriteriaDataGridView = New System.Windows.Forms.DataGridView
        Me.DistrictRadioButton = New System.Windows.Forms.RadioButton
        Me.DivisionRadioButton = New System.Windows.Forms.RadioButton
        Me.CountyRadioButton = New System.Windows.Forms.RadioButton
        Me.NoneRadioButton = New System.Windows.Forms.RadioButton
        Me.StationViewInfoButton = New System.Windows.Forms.Button
        Me.GenerateStationListButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.StationViewTempButton = New System.Windows.Forms.Button
        Me.StationViewPrecipButton = New System.Windows.Forms.Button
        CType(Me.ClimateStationListDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchByGroupBox.SuspendLayout()
        Me.NarrowSearchGroupBox.SuspendLayout()
        CType(Me.SearchCriteriaDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(745, 431)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 23)
        Me.OK_Button.TabIndex = 12
        Me.OK_Button.Text = "Continue"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(12, 431)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(84, 23)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "Exit Wizard"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(817, 41)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Step 4.  Select climate station(s)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(312, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Refresh list"
        '
        'ClimateStationListDataGridView
        '
        Me.ClimateStationListDataGridView.AllowUserToAddRows = False
        Me.ClimateStationListDataGridView.AllowUserToDeleteRows = False
        Me.ClimateStationListDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClimateStationListDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClimateStationListDataGridView.Location = New System.Drawing.Point(10, 3)
        Me.ClimateStationListDataGridView.Name = "ClimateStationListDataGridView"
        Me.ClimateStationListDataGridView.ReadOnly = True
        Me.ClimateStationListDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClimateStationListDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ClimateStationListDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ClimateStationListDataGridView.Size = New System.Drawing.Size(432, 301)
        Me.ClimateStationListDataGridView.TabIndex = 10
        '
        'SearchByGroupBox
        '
        Me.SearchByGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchByGroupBox.Controls.Add(Me.Label4)
        Me.SearchByGroupBox.Controls.Add(Me.SearchCriteriaTextBox)
        Me.SearchByGroupBox.Controls.Add(Me.IDRadioButton)
        Me.SearchByGroupBox.Controls.Add(Me.NameRadioButton)
        Me.SearchByGroupBox.Location = New System.Drawing.Point(4, 3)
        Me.SearchByGroupBox.Name = "SearchByGroupBox"
        Me.SearchByGroupBox.Size = New System.Drawing.Size(302, 88)
        Me.SearchByGroupBox.TabIndex = 12
        Me.SearchByGroupBox.TabStop = False
        Me.SearchByGroupBox.Text = "Search by"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(13, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(274, 25)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Enter partial name/id or leave blank for all stations."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchCriteriaTextBox
        '
        Me.SearchCriteriaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchCriteriaTextBox.Location = New System.Drawing.Point(12, 37)
        Me.SearchCriteriaTextBox.Name = "SearchCriteriaTextBox"
        Me.SearchCriteriaTextBox.Size = New System.Drawing.Size(275, 20)
        Me.SearchCriteriaTextBox.TabIndex = 1
        '
        'IDRadioButton
        '
        Me.IDRadioButton.AutoSize = True
        Me.IDRadioButton.Location = New System.Drawing.Point(12, 17)
        Me.IDRadioButton.Name = "IDRadioButton"
        Me.IDRadioButton.Size = New System.Drawing.Size(36, 17)
        Me.IDRadioButton.TabIndex = 2
        Me.IDRadioButton.TabStop = True
        Me.IDRadioButton.Text = "ID"
        Me.IDRadioButton.UseVisualStyleBackColor = True
        '
        'NameRadioButton
        '
        Me.NameRadioButton.AutoSize = True
        Me.NameRadioButton.Location = New System.Drawing.Point(84, 17)
        Me.NameRadioButton.Name = "NameRadioButton"
        Me.NameRadioButton.Size = New System.Drawing.Size(53, 17)
        Me.NameRadioButton.TabIndex = 0
        Me.NameRadioButton.TabStop = True
        Me.NameRadioButton.Text = "Name"
        Me.NameRadioButton.UseVisualStyleBackColor = True
        '
        'NarrowSearchGroupBox
        '
        Me.NarrowSearchGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NarrowSearchGroupBox.Controls.Add(Me.SearchCriteriaDataGridView)
        Me.NarrowSearchGroupBox.Controls.Add(Me.DistrictRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.DivisionRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.CountyRadioButton)
        Me.NarrowSearchGroupBox.Controls.Add(Me.NoneRadioButton)
        Me.NarrowSearchGroupBox.Location = New System.Drawing.Point(4, 97)
        Me.NarrowSearchGroupBox.Name = "NarrowSearchGroupBox"
        Me.NarrowSearchGroupBox.Size = New System.Drawing.Size(302, 238)
        Me.NarrowSearchGroupBox.TabIndex = 11
        Me.NarrowSearchGroupBox.TabStop = False
        Me.NarrowSearchGroupBox.Text = "Narrow the search by"
        '
        'SearchCriteriaDataGridView
        '
        Me.SearchCriteriaDataGridView.AllowUserToAddRows = False
        Me.SearchCriteriaDataGridView.AllowUserToDeleteRows = False
        Me.SearchCriteriaDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchCriteriaDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SearchCriteriaDataGridView.Location = New System.Drawing.Point(12, 47)
        Me.SearchCriteriaDataGridView.MultiSelect = False
        Me.SearchCriteriaDataGridView.Name = "SearchCriteriaDataGridView"
        Me.SearchCriteriaDataGridView.ReadOnly = True
        Me.SearchCriteriaDataGridView.RowHeadersWidth = 10
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCriteriaDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.SearchCriteriaDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SearchCriteriaDataGridView.Size = New System.Drawing.Size(275, 185)
        Me.SearchCriteriaDataGridView.TabIndex = 7
        '
        'DistrictRadioButton
        '
        Me.DistrictRadioButton.AutoSize = True
        Me.DistrictRadioButton.Location = New System.Drawing.Point(152, 24)
        Me.DistrictRadioButton.Name = "DistrictRadioButton"
        Me.DistrictRadioButton.Size = New System.Drawing.Size(57, 17)
        Me.DistrictRadioButton.TabIndex = 5
        Me.DistrictRadioButton.TabStop = True
        Me.DistrictRadioButton.Text = "District"
        Me.DistrictRadioButton.UseVisualStyleBackColor = True
        '
        'DivisionRadioButton
        '
        Me.DivisionRadioButton.AutoSize = True
        Me.DivisionRadioButton.Location = New System.Drawing.Point(84, 24)
        Me.DivisionRadioButton.Name = "DivisionRadioButton"
        Me.DivisionRadioButton.Size = New System.Drawing.Size(62, 17)
        Me.DivisionRadioButton.TabIndex = 4
        Me.DivisionRadioButton.TabStop = True
        Me.DivisionRadioButton.Text = "Division"
        Me.DivisionRadioButton.UseVisualStyleBackColor = True
        '
        'CountyRadioButton
        '
        Me.CountyRadioButton.AutoSize = True
        Me.CountyRadioButton.Location = New System.Drawing.Point(229, 24)
        Me.CountyRadioButton.Name = "CountyRadioButton"
        Me.CountyRadioButton.Size = New System.Drawing.Size(58, 17)
        Me.CountyRadioButton.TabIndex = 3
        Me.CountyRadioButton.TabStop = True
        Me.CountyRadioButton.Text = "County"
        Me.CountyRadioButton.UseVisualStyleBackColor = True
        '
        'NoneRadioButton
        '
        Me.NoneRadioButton.AutoSize = True
        Me.NoneRadioButton.Location = New System.Drawing.Point(12, 24)
        Me.NoneRadioButton.Name = "NoneRadioButton"
        Me.NoneRadioButton.Size = New System.Drawing.Size(66, 17)
        Me.NoneRadioButton.TabIndex = 6
        Me.NoneRadioButton.TabStop = True
        Me.NoneRadioButton.Text = "Show All"
        Me.NoneRadioButton.UseVisualStyleBackColor = True
        '
        'StationViewInfoButton
        '
        Me.StationViewInfoButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.StationViewInfoButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationViewInfoButton.Location = New System.Drawing.Point(10, 310)
        Me.StationViewInfoButton.Name = "StationViewInfoButton"
        Me.StationViewInfoButton.Size = New System.Drawing.Size(148, 25)
        Me.StationViewInfoButton.TabIndex = 11
        Me.StationViewInfoButton.Text = "View station info"
        Me.StationViewInfoButton.UseVisualStyleBackColor = True
        '
        'GenerateStationListButton
        '
        Me.GenerateStationListButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GenerateStationListButton.Image = My.Resources.Resources._2157941_half
        Me.GenerateStationListButton.Location = New System.Drawing.Point(312, 139)
        Me.GenerateStationListButton.Name = "GenerateStationListButton"
        Me.GenerateStationListButton.Size = New System.Drawing.Size(56, 53)
        Me.GenerateStationListButton.TabIndex = 9
        Me.GenerateStationListButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "StateCU Scenario Files|*.rcu"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(817, 29)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Select one or more climate stations from the list below.  If multiple climate sta" & _
            "tions are selected, they are equally weighted."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 82)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.NarrowSearchGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SearchByGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GenerateStationListButton)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ClimateStationListDataGridView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StationViewTempButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StationViewPrecipButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StationViewInfoButton)
        Me.SplitContainer1.Size = New System.Drawing.Size(817, 343)
        Me.SplitContainer1.SplitterDistance = 368
        Me.SplitContainer1.TabIndex = 14
        '
        'StationViewTempButton
        '
        Me.StationViewTempButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.StationViewTempButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationViewTempButton.Location = New System.Drawing.Point(317, 310)
        Me.StationViewTempButton.Name = "StationViewTempButton"
        Me.StationViewTempButton.Size = New System.Drawing.Size(125, 25)
        Me.StationViewTempButton.TabIndex = 11
        Me.StationViewTempButton.Text = "View Temp Data"
        Me.StationViewTempButton.UseVisualStyleBackColor = True
        '
        'StationViewPrecipButton
        '
        Me.StationViewPrecipButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.StationViewPrecipButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationViewPrecipButton.Location = New System.Drawing.Point(173, 310)
        Me.StationViewPrecipButton.Name = "StationViewPrecipButton"
        Me.StationViewPrecipButton.Size = New System.Drawing.Size(125, 25)
        Me.StationViewPrecipButton.TabIndex = 11
        Me.StationViewPrecipButton.Text = "View Precip Data"
        Me.StationViewPrecipButton.UseVisualStyleBackColor = True
        '
        'WizardChooseStationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 466)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label1)
        Me.Name = "WizardChooseStationForm"
        Me.Text = "StateCU Scenario Wizard"
        CType(Me.ClimateStationListDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchByGroupBox.ResumeLayout(False)
        Me.SearchByGroupBox.PerformLayout()
        Me.NarrowSearchGroupBox.ResumeLayout(False)
        Me.NarrowSearchGroupBox.PerformLayout()
        CType(Me.SearchCriteriaDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GenerateStationListButton As System.Windows.Forms.Button
    Friend WithEvents StationViewInfoButton As System.Windows.Forms.Button
    Friend WithEvents SearchCriteriaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DistrictRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents IDRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NameRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DivisionRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CountyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SearchByGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NarrowSearchGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ClimateStationListDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SearchCriteriaDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents NoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StationViewTempButton As System.Windows.Forms.Button
    Friend WithEvents StationViewPrecipButton As System.Windows.Forms.Button
End Class
