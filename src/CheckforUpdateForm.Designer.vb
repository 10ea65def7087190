<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckforUpdateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckforUpdateForm))
        Me.YourVersionLabel = New System.Windows.Forms.Label()
        Me.CurrentVersionLabel = New System.Windows.Forms.Label()
        Me.C4UCloseButton = New System.Windows.Forms.Button()
        Me.UnabletoConnectLabel = New System.Windows.Forms.Label()
        Me.Check4UpdateCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateReadyLabel = New System.Windows.Forms.Label()
        Me.GetUpdateButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'YourVersionLabel
        '
        Me.YourVersionLabel.AutoSize = True
        Me.YourVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YourVersionLabel.Location = New System.Drawing.Point(106, 35)
        Me.YourVersionLabel.Name = "YourVersionLabel"
        Me.YourVersionLabel.Size = New System.Drawing.Size(77, 15)
        Me.YourVersionLabel.TabIndex = 0
        Me.YourVersionLabel.Text = "Your version:"
        '
        'CurrentVersionLabel
        '
        Me.CurrentVersionLabel.AutoSize = True
        Me.CurrentVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentVersionLabel.Location = New System.Drawing.Point(106, 64)
        Me.CurrentVersionLabel.Name = "CurrentVersionLabel"
        Me.CurrentVersionLabel.Size = New System.Drawing.Size(92, 15)
        Me.CurrentVersionLabel.TabIndex = 1
        Me.CurrentVersionLabel.Text = "Current version:"
        '
        'C4UCloseButton
        '
        Me.C4UCloseButton.Location = New System.Drawing.Point(366, 194)
        Me.C4UCloseButton.Name = "C4UCloseButton"
        Me.C4UCloseButton.Size = New System.Drawing.Size(91, 42)
        Me.C4UCloseButton.TabIndex = 2
        Me.C4UCloseButton.Text = "Close"
        Me.C4UCloseButton.UseVisualStyleBackColor = True
        '
        'UnabletoConnectLabel
        '
        Me.UnabletoConnectLabel.AutoSize = True
        Me.UnabletoConnectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnabletoConnectLabel.Location = New System.Drawing.Point(31, 111)
        Me.UnabletoConnectLabel.Name = "UnabletoConnectLabel"
        Me.UnabletoConnectLabel.Size = New System.Drawing.Size(152, 17)
        Me.UnabletoConnectLabel.TabIndex = 3
        Me.UnabletoConnectLabel.Text = "UnabletoConnectLabel"
        Me.UnabletoConnectLabel.Visible = False
        '
        'Check4UpdateCheckBox
        '
        Me.Check4UpdateCheckBox.AutoSize = True
        Me.Check4UpdateCheckBox.Checked = True
        Me.Check4UpdateCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check4UpdateCheckBox.Location = New System.Drawing.Point(12, 208)
        Me.Check4UpdateCheckBox.Name = "Check4UpdateCheckBox"
        Me.Check4UpdateCheckBox.Size = New System.Drawing.Size(206, 17)
        Me.Check4UpdateCheckBox.TabIndex = 4
        Me.Check4UpdateCheckBox.Text = "Check for update when program starts"
        Me.Check4UpdateCheckBox.UseVisualStyleBackColor = True
        '
        'UpdateReadyLabel
        '
        Me.UpdateReadyLabel.AutoSize = True
        Me.UpdateReadyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateReadyLabel.Location = New System.Drawing.Point(31, 111)
        Me.UpdateReadyLabel.Name = "UpdateReadyLabel"
        Me.UpdateReadyLabel.Size = New System.Drawing.Size(54, 17)
        Me.UpdateReadyLabel.TabIndex = 5
        Me.UpdateReadyLabel.Text = "Update"
        '
        'GetUpdateButton
        '
        Me.GetUpdateButton.Location = New System.Drawing.Point(250, 194)
        Me.GetUpdateButton.Name = "GetUpdateButton"
        Me.GetUpdateButton.Size = New System.Drawing.Size(89, 42)
        Me.GetUpdateButton.TabIndex = 6
        Me.GetUpdateButton.Text = "Get update"
        Me.GetUpdateButton.UseVisualStyleBackColor = True
        Me.GetUpdateButton.Visible = False
        '
        'CheckforUpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 263)
        Me.Controls.Add(Me.GetUpdateButton)
        Me.Controls.Add(Me.UpdateReadyLabel)
        Me.Controls.Add(Me.Check4UpdateCheckBox)
        Me.Controls.Add(Me.UnabletoConnectLabel)
        Me.Controls.Add(Me.C4UCloseButton)
        Me.Controls.Add(Me.CurrentVersionLabel)
        Me.Controls.Add(Me.YourVersionLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckforUpdateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Checking for Update..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents YourVersionLabel As Label
    Friend WithEvents CurrentVersionLabel As Label
    Friend WithEvents C4UCloseButton As Button
    Friend WithEvents UnabletoConnectLabel As Label
    Friend WithEvents Check4UpdateCheckBox As CheckBox
    Friend WithEvents UpdateReadyLabel As Label
    Friend WithEvents GetUpdateButton As Button
End Class
