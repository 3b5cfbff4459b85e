<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.groupOptions = New System.Windows.Forms.GroupBox()
        Me.check8 = New System.Windows.Forms.CheckBox()
        Me.check6 = New System.Windows.Forms.CheckBox()
        Me.check2 = New System.Windows.Forms.CheckBox()
        Me.check1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkCloseXL = New System.Windows.Forms.CheckBox()
        Me.groupOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupOptions
        '
        Me.groupOptions.Controls.Add(Me.check8)
        Me.groupOptions.Controls.Add(Me.check6)
        Me.groupOptions.Controls.Add(Me.check2)
        Me.groupOptions.Controls.Add(Me.check1)
        Me.groupOptions.Location = New System.Drawing.Point(12, 12)
        Me.groupOptions.Name = "groupOptions"
        Me.groupOptions.Size = New System.Drawing.Size(324, 83)
        Me.groupOptions.TabIndex = 10
        Me.groupOptions.TabStop = False
        Me.groupOptions.Text = "Exclude Marking Following Consecutive Recommended Fasts"
        '
        'check8
        '
        Me.check8.AutoSize = True
        Me.check8.Checked = True
        Me.check8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check8.Location = New System.Drawing.Point(152, 56)
        Me.check8.Name = "check8"
        Me.check8.Size = New System.Drawing.Size(111, 17)
        Me.check8.TabIndex = 8
        Me.check8.Text = "1-9 days of Zil hajj"
        Me.check8.UseVisualStyleBackColor = True
        '
        'check6
        '
        Me.check6.AutoSize = True
        Me.check6.Checked = True
        Me.check6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check6.Location = New System.Drawing.Point(152, 33)
        Me.check6.Name = "check6"
        Me.check6.Size = New System.Drawing.Size(108, 17)
        Me.check6.TabIndex = 6
        Me.check6.Text = "4-9th of Shawwal"
        Me.check6.UseVisualStyleBackColor = True
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.Checked = True
        Me.check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check2.Location = New System.Drawing.Point(0, 56)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(108, 17)
        Me.check2.TabIndex = 2
        Me.check2.Text = "Days of Shabaan"
        Me.check2.UseVisualStyleBackColor = True
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Checked = True
        Me.check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check1.Location = New System.Drawing.Point(0, 33)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(93, 17)
        Me.check1.TabIndex = 1
        Me.check1.Text = "Days of Rajab"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(295, 101)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 19)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkCloseXL
        '
        Me.chkCloseXL.AutoSize = True
        Me.chkCloseXL.Location = New System.Drawing.Point(12, 103)
        Me.chkCloseXL.Name = "chkCloseXL"
        Me.chkCloseXL.Size = New System.Drawing.Size(81, 17)
        Me.chkCloseXL.TabIndex = 11
        Me.chkCloseXL.Text = "Close Excel"
        Me.chkCloseXL.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 132)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkCloseXL)
        Me.Controls.Add(Me.groupOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form2"
        Me.groupOptions.ResumeLayout(False)
        Me.groupOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents groupOptions As System.Windows.Forms.GroupBox
    Friend WithEvents check8 As System.Windows.Forms.CheckBox
    Friend WithEvents check6 As System.Windows.Forms.CheckBox
    Friend WithEvents check2 As System.Windows.Forms.CheckBox
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkCloseXL As System.Windows.Forms.CheckBox
End Class
