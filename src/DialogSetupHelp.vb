''' <summary>
''' Shows the help page bundled in the resources and mirrors the saved ShowSetupHelp setting in a
''' checkbox. When the close button is clicked, the checkbox state is written back to that setting.
''' </summary>
Public Class DialogSetupHelp

    Private Sub Dialogsetuphelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.eqir
        ' The help HTML is assigned as document text, so the browser loads no file or address.
        Me.HelpWebBrowser.DocumentText = My.Resources.eqir_help
        If My.Settings.ShowSetupHelp = True Then
            Me.ShowSetupHelpCheckBox.CheckState = CheckState.Checked
        Else
            Me.ShowSetupHelpCheckBox.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        ' The setting is stored before Close so the user's choice is kept.
        If Me.ShowSetupHelpCheckBox.CheckState = CheckState.Checked Then
            My.Settings.ShowSetupHelp = True
        Else
            My.Settings.ShowSetupHelp = False
        End If
        Me.Close()
    End Sub
End Class
