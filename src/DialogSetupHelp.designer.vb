<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSetupHelp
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Close_Button = New System.Windows.Forms.Button
        Me.ShowSetupHelpCheckBox = New System.Windows.Forms.CheckBox
        Me.HelpWebBrowser = New System.Windows.Forms.WebBrowser
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Close_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(574, 382)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(76, 3)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(67, 23)
        Me.Close_Button.TabIndex = 1
        Me.Close_Button.Text = "Close"
        '
        'ShowSetupHelpCheckBox
        '
        Me.ShowSetupHelpCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ShowSetupHelpCheckBox.AutoSize = True
        Me.ShowSetupHelpCheckBox.Location = New System.Drawing.Point(168, 391)
        Me.ShowSetupHelpCheckBox.Name = "ShowSetupHelpCheckBox"
        Me.ShowSetupHelpCheckBox.Size = New System.Drawing.Size(128, 17)
        Me.ShowSetupHelpCheckBox.TabIndex = 2
        Me.ShowSetupHelpCheckBox.Text = "Show Help on startup"
        Me.ShowSetupHelpCheckBox.UseVisualStyleBackColor = True
        '
        'HelpWebBrowser
        '
        Me.HelpWebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpWebBrowser.Location = New System.Drawing.Point(20, 20)
        Me.HelpWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.HelpWebBrowser.Name = "HelpWebBrowser"
        Me.HelpWebBrowser.Size = New System.Drawing.Size(697, 356)
        Me.HelpWebBrowser.TabIndex = 3
        '
        'DialogSetupHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 423)
        Me.Controls.Add(Me.HelpWebBrowser)
        Me.Controls.Add(Me.ShowSetupHelpCheckBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DialogSetupHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EverQuest Inventory Report (EQIR) Help"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents ShowSetupHelpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HelpWebBrowser As System.Windows.Forms.WebBrowser

End Class
