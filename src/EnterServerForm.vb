''' <summary>
''' Lets the user enter a server name. Accepting copies the text into servernumberstr, cancelling
''' sets entercharacter to False, and both then close the form.
''' </summary>
Public Class EnterServerForm

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        ' Only cancel changes entercharacter; accepting leaves it as it was.
        entercharacter = False
        Me.Close()
    End Sub

    Private Sub ServerNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerNameTextBox.TextChanged
    End Sub

    Private Sub AcceptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddServerButton.Click
        ' The text is copied without any checks.
        servernumberstr = Me.ServerNameTextBox.Text
        Me.Close()
    End Sub
End Class
