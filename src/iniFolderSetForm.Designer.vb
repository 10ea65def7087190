<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iniFolderSetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(iniFolderSetForm))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonIniFolderSetFormExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(747, 154)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(178, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(205, 54)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Set Program Settings (ini) File Location"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonIniFolderSetFormExit
        '
        Me.ButtonIniFolderSetFormExit.Location = New System.Drawing.Point(485, 197)
        Me.ButtonIniFolderSetFormExit.Name = "ButtonIniFolderSetFormExit"
        Me.ButtonIniFolderSetFormExit.Size = New System.Drawing.Size(126, 39)
        Me.ButtonIniFolderSetFormExit.TabIndex = 2
        Me.ButtonIniFolderSetFormExit.Text = "Exit Program"
        Me.ButtonIniFolderSetFormExit.UseVisualStyleBackColor = True
        '
        'iniFolderSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonIniFolderSetFormExit)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "iniFolderSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Folder for Settings (ini) File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonIniFolderSetFormExit As System.Windows.Forms.Button
End Class
