<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDailyProcessing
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
	Public WithEvents txtAdminNo As System.Windows.Forms.TextBox
	Public WithEvents cmdViewDailyDiversions As System.Windows.Forms.Button
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option5 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdAdminNo As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOkay As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblSingleAdminNo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDailyProcessing))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.txtAdminNo = New System.Windows.Forms.TextBox
Me.cmdViewDailyDiversions = New System.Windows.Forms.Button
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.Option1 = New System.Windows.Forms.RadioButton
Me.Option2 = New System.Windows.Forms.RadioButton
Me.Option3 = New System.Windows.Forms.RadioButton
Me.Option4 = New System.Windows.Forms.RadioButton
Me.Option5 = New System.Windows.Forms.RadioButton
Me.cmdAdminNo = New System.Windows.Forms.Button
Me.cmdCancel = New System.Windows.Forms.Button
Me.cmdOkay = New System.Windows.Forms.Button
Me.Label1 = New System.Windows.Forms.Label
Me.lblSingleAdminNo = New System.Windows.Forms.Label
Me.Frame1.SuspendLayout()
Me.SuspendLayout()
'
'txtAdminNo
'
Me.txtAdminNo.BackColor = System.Drawing.SystemColors.Window
Me.txtAdminNo.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtAdminNo.Enabled = False
Me.txtAdminNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtAdminNo.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtAdminNo.Location = New System.Drawing.Point(220, 267)
Me.txtAdminNo.MaxLength = 11
Me.txtAdminNo.Name = "txtAdminNo"
Me.txtAdminNo.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtAdminNo.Size = New System.Drawing.Size(129, 20)
Me.txtAdminNo.TabIndex = 10
Me.txtAdminNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'cmdViewDailyDiversions
'
Me.cmdViewDailyDiversions.BackColor = System.Drawing.SystemColors.Control
Me.cmdViewDailyDiversions.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdViewDailyDiversions.Enabled = False
Me.cmdViewDailyDiversions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdViewDailyDiversions.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdViewDailyDiversions.Location = New System.Drawing.Point(7, 231)
Me.cmdViewDailyDiversions.Name = "cmdViewDailyDiversions"
Me.cmdViewDailyDiversions.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdViewDailyDiversions.Size = New System.Drawing.Size(185, 20)
Me.cmdViewDailyDiversions.TabIndex = 9
Me.cmdViewDailyDiversions.Text = "View Daily Diversion Data"
Me.cmdViewDailyDiversions.UseVisualStyleBackColor = False
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.Option1)
Me.Frame1.Controls.Add(Me.Option2)
Me.Frame1.Controls.Add(Me.Option3)
Me.Frame1.Controls.Add(Me.Option4)
Me.Frame1.Controls.Add(Me.Option5)
Me.Frame1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(15, 67)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(389, 158)
Me.Frame1.TabIndex = 3
Me.Frame1.TabStop = False
Me.Frame1.Text = "Diversion/Administration Data Processing Method"
'
'Option1
'
Me.Option1.BackColor = System.Drawing.SystemColors.Control
Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
Me.Option1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option1.Location = New System.Drawing.Point(15, 126)
Me.Option1.Name = "Option1"
Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option1.Size = New System.Drawing.Size(257, 17)
Me.Option1.TabIndex = 8
Me.Option1.TabStop = True
Me.Option1.Text = "Daily Diversions w/ Daily Administration Data"
Me.Option1.UseVisualStyleBackColor = False
'
'Option2
'
Me.Option2.BackColor = System.Drawing.SystemColors.Control
Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
Me.Option2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option2.Location = New System.Drawing.Point(15, 102)
Me.Option2.Name = "Option2"
Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option2.Size = New System.Drawing.Size(257, 17)
Me.Option2.TabIndex = 7
Me.Option2.TabStop = True
Me.Option2.Text = "Daily Diversions w/ Monthly Administration Data"
Me.Option2.UseVisualStyleBackColor = False
'
'Option3
'
Me.Option3.BackColor = System.Drawing.SystemColors.Control
Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
Me.Option3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option3.Location = New System.Drawing.Point(15, 78)
Me.Option3.Name = "Option3"
Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option3.Size = New System.Drawing.Size(269, 17)
Me.Option3.TabIndex = 6
Me.Option3.TabStop = True
Me.Option3.Text = "Daily Diversions w/ Single Administration Number"
Me.Option3.UseVisualStyleBackColor = False
'
'Option4
'
Me.Option4.BackColor = System.Drawing.SystemColors.Control
Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
Me.Option4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option4.Location = New System.Drawing.Point(15, 54)
Me.Option4.Name = "Option4"
Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option4.Size = New System.Drawing.Size(281, 16)
Me.Option4.TabIndex = 5
Me.Option4.TabStop = True
Me.Option4.Text = "Monthly Diversions w/ Monthly Administration Data"
Me.Option4.UseVisualStyleBackColor = False
'
'Option5
'
Me.Option5.BackColor = System.Drawing.SystemColors.Control
Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
Me.Option5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option5.Location = New System.Drawing.Point(15, 30)
Me.Option5.Name = "Option5"
Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option5.Size = New System.Drawing.Size(285, 17)
Me.Option5.TabIndex = 4
Me.Option5.TabStop = True
Me.Option5.Text = "Monthly Diversions w/ Single Administration Number"
Me.Option5.UseVisualStyleBackColor = False
'
'cmdAdminNo
'
Me.cmdAdminNo.BackColor = System.Drawing.SystemColors.Control
Me.cmdAdminNo.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdAdminNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdAdminNo.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdAdminNo.Location = New System.Drawing.Point(198, 231)
Me.cmdAdminNo.Name = "cmdAdminNo"
Me.cmdAdminNo.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdAdminNo.Size = New System.Drawing.Size(209, 20)
Me.cmdAdminNo.TabIndex = 2
Me.cmdAdminNo.Text = "Edit Monthly/Daily Administration Data"
Me.cmdAdminNo.UseVisualStyleBackColor = False
'
'cmdCancel
'
Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCancel.Location = New System.Drawing.Point(12, 304)
Me.cmdCancel.Name = "cmdCancel"
Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCancel.Size = New System.Drawing.Size(67, 21)
Me.cmdCancel.TabIndex = 1
Me.cmdCancel.Text = "Cancel"
Me.cmdCancel.UseVisualStyleBackColor = False
'
'cmdOkay
'
Me.cmdOkay.BackColor = System.Drawing.SystemColors.Control
Me.cmdOkay.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOkay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOkay.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOkay.Location = New System.Drawing.Point(337, 304)
Me.cmdOkay.Name = "cmdOkay"
Me.cmdOkay.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOkay.Size = New System.Drawing.Size(67, 21)
Me.cmdOkay.TabIndex = 0
Me.cmdOkay.Text = "OK"
Me.cmdOkay.UseVisualStyleBackColor = False
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(12, 12)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(385, 52)
Me.Label1.TabIndex = 12
Me.Label1.Text = resources.GetString("Label1.Text")
'
'lblSingleAdminNo
'
Me.lblSingleAdminNo.BackColor = System.Drawing.SystemColors.Control
Me.lblSingleAdminNo.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSingleAdminNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSingleAdminNo.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSingleAdminNo.Location = New System.Drawing.Point(60, 271)
Me.lblSingleAdminNo.Name = "lblSingleAdminNo"
Me.lblSingleAdminNo.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSingleAdminNo.Size = New System.Drawing.Size(153, 13)
Me.lblSingleAdminNo.TabIndex = 11
Me.lblSingleAdminNo.Text = "Single Administration Number:"
'
'frmDailyProcessing
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(416, 331)
Me.Controls.Add(Me.txtAdminNo)
Me.Controls.Add(Me.cmdViewDailyDiversions)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.cmdAdminNo)
Me.Controls.Add(Me.cmdCancel)
Me.Controls.Add(Me.cmdOkay)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.lblSingleAdminNo)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(3, 25)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmDailyProcessing"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text = "StateCU - Diversion/Administration Processing"
Me.Frame1.ResumeLayout(False)
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region
End Class
