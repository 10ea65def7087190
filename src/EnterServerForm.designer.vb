<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterServerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnterServerForm))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.AddServerButton = New System.Windows.Forms.Button
        Me.ServerNameTextBox = New System.Windows.Forms.TextBox
        Me.EnterServerLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(44, 24)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(495, 248)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(329, 288)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(95, 40)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'AddServerButton
        '
        Me.AddServerButton.Location = New System.Drawing.Point(136, 288)
        Me.AddServerButton.Name = "AddServerButton"
        Me.AddServerButton.Size = New System.Drawing.Size(101, 40)
        Me.AddServerButton.TabIndex = 2
        Me.AddServerButton.Text = "Add Server"
        Me.AddServerButton.UseVisualStyleBackColor = True
        '
        'ServerNameTextBox
        '
        Me.ServerNameTextBox.Location = New System.Drawing.Point(240, 252)
        Me.ServerNameTextBox.Name = "ServerNameTextBox"
        Me.ServerNameTextBox.Size = New System.Drawing.Size(195, 20)
        Me.ServerNameTextBox.TabIndex = 1
        '
        'EnterServerLabel
        '
        Me.EnterServerLabel.AutoSize = True
        Me.EnterServerLabel.Location = New System.Drawing.Point(83, 255)
        Me.EnterServerLabel.Name = "EnterServerLabel"
        Me.EnterServerLabel.Size = New System.Drawing.Size(128, 13)
        Me.EnterServerLabel.TabIndex = 6
        Me.EnterServerLabel.Text = "Enter Short Server Name:"
        '
        'EnterServerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 349)
        Me.Controls.Add(Me.EnterServerLabel)
        Me.Controls.Add(Me.ServerNameTextBox)
        Me.Controls.Add(Me.AddServerButton)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Name = "EnterServerForm"
        Me.Text = "Enter Server Name"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents AddServerButton As System.Windows.Forms.Button
    Friend WithEvents ServerNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EnterServerLabel As System.Windows.Forms.Label
End Class
