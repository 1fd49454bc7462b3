<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardChooseAnalysisTypeForm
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.WaterSupplyScenarioRadioButton = New System.Windows.Forms.RadioButton
        Me.ClimateStationScenarioRadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.HydroBaseDiversionsCheckBox = New System.Windows.Forms.CheckBox
        Me.HydroBaseCropAcreageCheckBox = New System.Windows.Forms.CheckBox
        Me.StateCUScenarioOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.NewScenarioNameTextBox = New System.Windows.Forms.TextBox
        Me.ConnectionStatusLabel = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(541, 275)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 23)
        Me.OK_Button.TabIndex = 10
        Me.OK_Button.Text = "Continue"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(28, 275)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(84, 23)
        Me.Cancel_Button.TabIndex = 11
        Me.Cancel_Button.Text = "Exit Wizard"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(629, 41)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Step 1.  Consumptive Use Analysis Options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WaterSupplyScenarioRadioButton
        '
        Me.WaterSupplyScenarioRadioButton.AutoSize = True
        Me.WaterSupplyScenarioRadioButton.Location = New System.Drawing.Point(31, 51)
        Me.WaterSupplyScenarioRadioButton.Name = "WaterSupplyScenarioRadioButton"
        Me.WaterSupplyScenarioRadioButton.Size = New System.Drawing.Size(148, 21)
        Me.WaterSupplyScenarioRadioButton.TabIndex = 1
        Me.WaterSupplyScenarioRadioButton.Text = "Structure Scenario"
        Me.WaterSupplyScenarioRadioButton.UseVisualStyleBackColor = True
        '
        'ClimateStationScenarioRadioButton
        '
        Me.ClimateStationScenarioRadioButton.AutoSize = True
        Me.ClimateStationScenarioRadioButton.Checked = True
        Me.ClimateStationScenarioRadioButton.Location = New System.Drawing.Point(31, 24)
        Me.ClimateStationScenarioRadioButton.Name = "ClimateStationScenarioRadioButton"
        Me.ClimateStationScenarioRadioButton.Size = New System.Drawing.Size(187, 21)
        Me.ClimateStationScenarioRadioButton.TabIndex = 0
        Me.ClimateStationScenarioRadioButton.TabStop = True
        Me.ClimateStationScenarioRadioButton.Text = "Climate Station Scenario"
        Me.ClimateStationScenarioRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.HydroBaseDiversionsCheckBox)
        Me.GroupBox1.Controls.Add(Me.HydroBaseCropAcreageCheckBox)
        Me.GroupBox1.Controls.Add(Me.WaterSupplyScenarioRadioButton)
        Me.GroupBox1.Controls.Add(Me.ClimateStationScenarioRadioButton)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(28, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(343, 139)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose analysis type"
        '
        'HydroBaseDiversionsCheckBox
        '
        Me.HydroBaseDiversionsCheckBox.AutoSize = True
        Me.HydroBaseDiversionsCheckBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HydroBaseDiversionsCheckBox.Location = New System.Drawing.Point(57, 103)
        Me.HydroBaseDiversionsCheckBox.Name = "HydroBaseDiversionsCheckBox"
        Me.HydroBaseDiversionsCheckBox.Size = New System.Drawing.Size(230, 20)
        Me.HydroBaseDiversionsCheckBox.TabIndex = 3
        Me.HydroBaseDiversionsCheckBox.Text = "Use diversion data from HydroBase"
        Me.HydroBaseDiversionsCheckBox.UseVisualStyleBackColor = True
        '
        'HydroBaseCropAcreageCheckBox
        '
        Me.HydroBaseCropAcreageCheckBox.AutoSize = True
        Me.HydroBaseCropAcreageCheckBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HydroBaseCropAcreageCheckBox.Location = New System.Drawing.Point(57, 78)
        Me.HydroBaseCropAcreageCheckBox.Name = "HydroBaseCropAcreageCheckBox"
        Me.HydroBaseCropAcreageCheckBox.Size = New System.Drawing.Size(255, 20)
        Me.HydroBaseCropAcreageCheckBox.TabIndex = 2
        Me.HydroBaseCropAcreageCheckBox.Text = "Use crop acreage data from HydroBase"
        Me.HydroBaseCropAcreageCheckBox.UseVisualStyleBackColor = True
        '
        'StateCUScenarioOpenFileDialog
        '
        Me.StateCUScenarioOpenFileDialog.FileName = "StateCUScenarioOpenFileDialog"
        Me.StateCUScenarioOpenFileDialog.Filter = "StateCU Scenario Files|*.rcu"
        '
        'NewScenarioNameTextBox
        '
        Me.NewScenarioNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NewScenarioNameTextBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewScenarioNameTextBox.Location = New System.Drawing.Point(299, 19)
        Me.NewScenarioNameTextBox.Name = "NewScenarioNameTextBox"
        Me.NewScenarioNameTextBox.Size = New System.Drawing.Size(277, 22)
        Me.NewScenarioNameTextBox.TabIndex = 9
        '
        'ConnectionStatusLabel
        '
        Me.ConnectionStatusLabel.AutoSize = True
        Me.ConnectionStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectionStatusLabel.Location = New System.Drawing.Point(57, 35)
        Me.ConnectionStatusLabel.Name = "ConnectionStatusLabel"
        Me.ConnectionStatusLabel.Size = New System.Drawing.Size(124, 20)
        Me.ConnectionStatusLabel.TabIndex = 0
        Me.ConnectionStatusLabel.Text = "No connection"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ConnectionStatusLabel)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(377, 53)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(248, 139)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Online ZALMENEX HydroBase Status"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 70)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "The StateCU wizard requires a live connection to the online ZALMENEX HydroBase.  Pleas" & _
            "e check your internet connection."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.NewScenarioNameTextBox)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(28, 207)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(597, 51)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter new scenario name"
        '
        'WizardChooseAnalysisTypeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 310)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label1)
        Me.Name = "WizardChooseAnalysisTypeForm"
        Me.Text = "StateCU Scenario Wizard"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WaterSupplyScenarioRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ClimateStationScenarioRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StateCUScenarioOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NewScenarioNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectionStatusLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HydroBaseCropAcreageCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents HydroBaseDiversionsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
