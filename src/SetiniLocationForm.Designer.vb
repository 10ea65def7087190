<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetiniLocationForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.iniFolderLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'iniFolderLabel
        '
        Me.iniFolderLabel.Location = New System.Drawing.Point(12, 12)
        Me.iniFolderLabel.Name = "iniFolderLabel"
        Me.iniFolderLabel.Size = New System.Drawing.Size(460, 40)
        Me.iniFolderLabel.TabIndex = 0
        Me.iniFolderLabel.Text = "Settings (ini) File Location: "
        '
        'SetiniLocationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 64)
        Me.Controls.Add(Me.iniFolderLabel)
        Me.Name = "SetiniLocationForm"
        Me.Text = "Settings (ini) File Location"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents iniFolderLabel As System.Windows.Forms.Label
End Class
