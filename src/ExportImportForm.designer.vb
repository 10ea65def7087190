<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportImportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportImportForm))
        Me.LabelEIText = New System.Windows.Forms.Label
        Me.ButtonExportSettings = New System.Windows.Forms.Button
        Me.ButtonImportSettings = New System.Windows.Forms.Button
        Me.ButtonEICancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelEIText
        '
        Me.LabelEIText.AutoSize = True
        Me.LabelEIText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEIText.Location = New System.Drawing.Point(69, 36)
        Me.LabelEIText.Name = "LabelEIText"
        Me.LabelEIText.Size = New System.Drawing.Size(572, 165)
        Me.LabelEIText.TabIndex = 0
        Me.LabelEIText.Text = resources.GetString("LabelEIText.Text")
        '
        'ButtonExportSettings
        '
        Me.ButtonExportSettings.Location = New System.Drawing.Point(72, 261)
        Me.ButtonExportSettings.Name = "ButtonExportSettings"
        Me.ButtonExportSettings.Size = New System.Drawing.Size(115, 60)
        Me.ButtonExportSettings.TabIndex = 1
        Me.ButtonExportSettings.Text = "Export Settings"
        Me.ButtonExportSettings.UseVisualStyleBackColor = True
        '
        'ButtonImportSettings
        '
        Me.ButtonImportSettings.Location = New System.Drawing.Point(290, 261)
        Me.ButtonImportSettings.Name = "ButtonImportSettings"
        Me.ButtonImportSettings.Size = New System.Drawing.Size(122, 60)
        Me.ButtonImportSettings.TabIndex = 2
        Me.ButtonImportSettings.Text = "Import Settings"
        Me.ButtonImportSettings.UseVisualStyleBackColor = True
        '
        'ButtonEICancel
        '
        Me.ButtonEICancel.Location = New System.Drawing.Point(511, 261)
        Me.ButtonEICancel.Name = "ButtonEICancel"
        Me.ButtonEICancel.Size = New System.Drawing.Size(125, 60)
        Me.ButtonEICancel.TabIndex = 0
        Me.ButtonEICancel.Text = "Cancel"
        Me.ButtonEICancel.UseVisualStyleBackColor = True
        '
        'ExportImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 356)
        Me.Controls.Add(Me.ButtonEICancel)
        Me.Controls.Add(Me.ButtonImportSettings)
        Me.Controls.Add(Me.ButtonExportSettings)
        Me.Controls.Add(Me.LabelEIText)
        Me.Name = "ExportImportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export/Import Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelEIText As System.Windows.Forms.Label
    Friend WithEvents ButtonExportSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonImportSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonEICancel As System.Windows.Forms.Button
End Class
