<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SavingData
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
        Me.SavingDataLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SavingDataLabel
        '
        Me.SavingDataLabel.AutoSize = True
        Me.SavingDataLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SavingDataLabel.Location = New System.Drawing.Point(12, 31)
        Me.SavingDataLabel.Name = "SavingDataLabel"
        Me.SavingDataLabel.Size = New System.Drawing.Size(223, 16)
        Me.SavingDataLabel.TabIndex = 0
        Me.SavingDataLabel.Text = "Please wait, saving data to files..."
        Me.SavingDataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SavingData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 85)
        Me.ControlBox = False
        Me.Controls.Add(Me.SavingDataLabel)
        Me.Name = "SavingData"
        Me.Text = "StateCU"
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SavingDataLabel As System.Windows.Forms.Label
End Class
