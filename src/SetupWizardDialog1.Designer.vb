<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupWizardDialog1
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
        Me.LabelSetupWizard1Label2 = New System.Windows.Forms.Label()
        Me.LabelSOEEQFolder = New System.Windows.Forms.Label()
        Me.ButtonSOE = New System.Windows.Forms.Button()
        Me.LabelDGCEQFolder = New System.Windows.Forms.Label()
        Me.ButtonDGC = New System.Windows.Forms.Button()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelSetupWizard1Label2
        '
        Me.LabelSetupWizard1Label2.Location = New System.Drawing.Point(12, 9)
        Me.LabelSetupWizard1Label2.Name = "LabelSetupWizard1Label2"
        Me.LabelSetupWizard1Label2.Size = New System.Drawing.Size(460, 90)
        Me.LabelSetupWizard1Label2.TabIndex = 0
        Me.LabelSetupWizard1Label2.Text = "Choose the folder where EverQuest writes the output files of your characters (inventory, real estate and achievements).  By default this is your EverQuest folder."
        '
        'LabelSOEEQFolder
        '
        Me.LabelSOEEQFolder.Location = New System.Drawing.Point(12, 105)
        Me.LabelSOEEQFolder.Name = "LabelSOEEQFolder"
        Me.LabelSOEEQFolder.Size = New System.Drawing.Size(330, 30)
        Me.LabelSOEEQFolder.TabIndex = 1
        Me.LabelSOEEQFolder.Text = "C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest"
        Me.LabelSOEEQFolder.Visible = False
        '
        'ButtonSOE
        '
        Me.ButtonSOE.Location = New System.Drawing.Point(352, 105)
        Me.ButtonSOE.Name = "ButtonSOE"
        Me.ButtonSOE.Size = New System.Drawing.Size(120, 25)
        Me.ButtonSOE.TabIndex = 2
        Me.ButtonSOE.Text = "Use this folder"
        Me.ButtonSOE.Visible = False
        '
        'LabelDGCEQFolder
        '
        Me.LabelDGCEQFolder.Location = New System.Drawing.Point(12, 140)
        Me.LabelDGCEQFolder.Name = "LabelDGCEQFolder"
        Me.LabelDGCEQFolder.Size = New System.Drawing.Size(330, 30)
        Me.LabelDGCEQFolder.TabIndex = 3
        Me.LabelDGCEQFolder.Text = "C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest"
        Me.LabelDGCEQFolder.Visible = False
        '
        'ButtonDGC
        '
        Me.ButtonDGC.Location = New System.Drawing.Point(352, 140)
        Me.ButtonDGC.Name = "ButtonDGC"
        Me.ButtonDGC.Size = New System.Drawing.Size(120, 25)
        Me.ButtonDGC.TabIndex = 4
        Me.ButtonDGC.Text = "Use this folder"
        Me.ButtonDGC.Visible = False
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Location = New System.Drawing.Point(12, 180)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(160, 25)
        Me.ButtonBrowse.TabIndex = 5
        Me.ButtonBrowse.Text = "Browse for folder..."
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(352, 180)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(120, 25)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Skip"
        '
        'SetupWizardDialog1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(484, 217)
        Me.Controls.Add(Me.LabelSetupWizard1Label2)
        Me.Controls.Add(Me.LabelSOEEQFolder)
        Me.Controls.Add(Me.ButtonSOE)
        Me.Controls.Add(Me.LabelDGCEQFolder)
        Me.Controls.Add(Me.ButtonDGC)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupWizardDialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EverQuest output file folder"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelSetupWizard1Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelSOEEQFolder As System.Windows.Forms.Label
    Friend WithEvents ButtonSOE As System.Windows.Forms.Button
    Friend WithEvents LabelDGCEQFolder As System.Windows.Forms.Label
    Friend WithEvents ButtonDGC As System.Windows.Forms.Button
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
