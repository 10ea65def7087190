<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharacterForm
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
        Me.AddCCButton = New System.Windows.Forms.Button()
        Me.AddCancelButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RemoveAllButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.ButtonAddCharacter = New System.Windows.Forms.Button()
        Me.ComboBox_choose_server = New System.Windows.Forms.ComboBox()
        Me.Label_character_servername = New System.Windows.Forms.Label()
        Me.Label_addremovecname = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_characters = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddCCButton
        '
        Me.AddCCButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddCCButton.Location = New System.Drawing.Point(372, 474)
        Me.AddCCButton.Name = "AddCCButton"
        Me.AddCCButton.Size = New System.Drawing.Size(125, 38)
        Me.AddCCButton.TabIndex = 3
        Me.AddCCButton.Text = "Save List"
        Me.AddCCButton.UseVisualStyleBackColor = True
        '
        'AddCancelButton
        '
        Me.AddCancelButton.Location = New System.Drawing.Point(521, 474)
        Me.AddCancelButton.Name = "AddCancelButton"
        Me.AddCancelButton.Size = New System.Drawing.Size(110, 38)
        Me.AddCancelButton.TabIndex = 16
        Me.AddCancelButton.Text = "Cancel"
        Me.AddCancelButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(175, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 65)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Type in the (first) name of each character you wish a report on." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         Then use the " & _
    "buttons to Add, Remove, or Remove All." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    " & _
    "   You can enter up to 14 characters."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.RemoveAllButton)
        Me.GroupBox1.Controls.Add(Me.RemoveButton)
        Me.GroupBox1.Controls.Add(Me.ButtonAddCharacter)
        Me.GroupBox1.Controls.Add(Me.ComboBox_choose_server)
        Me.GroupBox1.Controls.Add(Me.Label_character_servername)
        Me.GroupBox1.Controls.Add(Me.Label_addremovecname)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 382)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'RemoveAllButton
        '
        Me.RemoveAllButton.Location = New System.Drawing.Point(48, 313)
        Me.RemoveAllButton.Name = "RemoveAllButton"
        Me.RemoveAllButton.Size = New System.Drawing.Size(188, 37)
        Me.RemoveAllButton.TabIndex = 26
        Me.RemoveAllButton.Text = "Remove All"
        Me.RemoveAllButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(48, 233)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(188, 40)
        Me.RemoveButton.TabIndex = 25
        Me.RemoveButton.Text = "Remove highlighted character(s) [Use mouse to select]"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'ButtonAddCharacter
        '
        Me.ButtonAddCharacter.Location = New System.Drawing.Point(48, 165)
        Me.ButtonAddCharacter.Name = "ButtonAddCharacter"
        Me.ButtonAddCharacter.Size = New System.Drawing.Size(188, 43)
        Me.ButtonAddCharacter.TabIndex = 24
        Me.ButtonAddCharacter.Text = "Add character entered above to list"
        Me.ButtonAddCharacter.UseVisualStyleBackColor = True
        '
        'ComboBox_choose_server
        '
        Me.ComboBox_choose_server.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_choose_server.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_choose_server.FormattingEnabled = True
        Me.ComboBox_choose_server.Items.AddRange(New Object() {"Agnarr", "Antonius Bayle (Kane Bayle)", "Aradune", "Bertoxxulous (Bertoxxulous – Saryrn)", "Beta", "Bristlebane (Bristlebane - The Tribunal)", "Cazic" & _
                        " Thule (Cazic Thule - Fennin Ro)", "Coirnav", "Drinal (Drinal - Maelin Starpyre)", "EQ20th Mangler", "Erollisi Marr (Erollisi Marr - The Nameless)", "Firiona Vie", "Luclin (Luclin – Stromm)", "Miragul", "Mischief", "Phini" & _
                        "gel", "Povar (Povar – Quellious)", "Ragefire", "Rizlona", "Test", "The Rathe (The Rathe – Prexus)", "Thornblade", "Tunare (Tunare - The Seventh Hammer)", "Vaniki", "Vox", "Xegony (Xegony - Druzzil Ro)", "" & _
                        "Yelinak", "Zek", "Other (not listed above)"})
        Me.ComboBox_choose_server.Location = New System.Drawing.Point(30, 104)
        Me.ComboBox_choose_server.Name = "ComboBox_choose_server"
        Me.ComboBox_choose_server.Size = New System.Drawing.Size(224, 21)
        Me.ComboBox_choose_server.TabIndex = 23
        '
        'Label_character_servername
        '
        Me.Label_character_servername.AutoSize = True
        Me.Label_character_servername.Location = New System.Drawing.Point(27, 82)
        Me.Label_character_servername.Name = "Label_character_servername"
        Me.Label_character_servername.Size = New System.Drawing.Size(152, 13)
        Me.Label_character_servername.TabIndex = 22
        Me.Label_character_servername.Text = "Choose the server they are on:"
        '
        'Label_addremovecname
        '
        Me.Label_addremovecname.AutoSize = True
        Me.Label_addremovecname.Location = New System.Drawing.Point(27, 21)
        Me.Label_addremovecname.Name = "Label_addremovecname"
        Me.Label_addremovecname.Size = New System.Drawing.Size(112, 13)
        Me.Label_addremovecname.TabIndex = 20
        Me.Label_addremovecname.Text = "Enter character name:"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(30, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(224, 26)
        Me.TextBox1.TabIndex = 1
        '
        'Label_characters
        '
        Me.Label_characters.AutoSize = True
        Me.Label_characters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_characters.Location = New System.Drawing.Point(416, 128)
        Me.Label_characters.Name = "Label_characters"
        Me.Label_characters.Size = New System.Drawing.Size(129, 16)
        Me.Label_characters.TabIndex = 28
        Me.Label_characters.Text = "List of characters:"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(399, 158)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(219, 284)
        Me.ListBox1.TabIndex = 29
        Me.ListBox1.TabStop = False
        '
        'CharacterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 544)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label_characters)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AddCancelButton)
        Me.Controls.Add(Me.AddCCButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CharacterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add / Remove Characters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddCCButton As System.Windows.Forms.Button
    Friend WithEvents AddCancelButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RemoveAllButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents ButtonAddCharacter As System.Windows.Forms.Button
    Friend WithEvents ComboBox_choose_server As System.Windows.Forms.ComboBox
    Friend WithEvents Label_character_servername As System.Windows.Forms.Label
    Friend WithEvents Label_addremovecname As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_characters As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
End Class
