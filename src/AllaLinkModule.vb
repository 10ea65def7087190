''' <summary>
''' Points the browser form at the given link and ignores text that is not a valid URI.
''' </summary>
Module AllaLinkModule
    Public Sub GetLucySource(lucylink As String)

        BrowserForm1.WebBrowser1.ScriptErrorsSuppressed = True

        Try
            BrowserForm1.WebBrowser1.Navigate(New Uri(lucylink))

        Catch ex As UriFormatException


        End Try

    End Sub

End Module
