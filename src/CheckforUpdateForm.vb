Public Class CheckforUpdateForm
    ''' <summary>
    ''' Overrides the designer's default Checked state, so the box shows the stored choice each time
    ''' the form loads.
    ''' </summary>
    Private Sub CheckforUpdateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Settings.CheckForUpdate = True Then
            Check4UpdateCheckBox.CheckState = CheckState.Checked
        Else
            Check4UpdateCheckBox.CheckState = CheckState.Unchecked
        End If

    End Sub
    ''' <summary>
    ''' Copies the checkbox back into the setting before closing, so the next startup check sees the
    ''' user's choice.
    ''' </summary>
    Private Sub C4UCloseButton_Click(sender As Object, e As EventArgs) Handles C4UCloseButton.Click

        If Check4UpdateCheckBox.CheckState = CheckState.Checked Then
            My.Settings.CheckForUpdate = True
        Else
            My.Settings.CheckForUpdate = False
        End If

        'Close this window when user clicks Close button.
        Me.Close()

    End Sub

    Private Sub GetUpdateButton_Click(sender As Object, e As EventArgs) Handles GetUpdateButton.Click

        'Open web browser to EQIR download page to download the new version.
        Process.Start("https://eqir-home.example/wiki/EverQuest_Inventory_Report#Download_2")

    End Sub

End Class
