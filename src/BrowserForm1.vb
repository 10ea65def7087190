Public Class BrowserForm1

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A page with frames raises this once per frame; only the page itself is handled.
        If e.Url <> WebBrowser1.Url Then Exit Sub

        ' Get the document text
        Dim documentText As String = WebBrowser1.DocumentText

        ' Search for the item.html link
        Dim searchString As String = "https://everquest.allakhazam.com/db/item.html?item="
        ' Only the first item link on the page is used. The URL runs up to the next double quote
        ' and is opened in the default browser, not in this form.
        Dim startIndex As Integer = documentText.IndexOf(searchString)

        If startIndex <> -1 Then
            ' Link found, extract the URL
            Dim linkLength As Integer = documentText.IndexOf("""", startIndex) - startIndex
            Dim linkUrl As String = documentText.Substring(startIndex, linkLength)

            ' Start the browser
            System.Diagnostics.Process.Start(linkUrl)
        Else
            ' Link not found
            MessageBox.Show("The item was not found on Allakhazam.", "Item Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

End Class
