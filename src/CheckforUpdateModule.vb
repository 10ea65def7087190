Imports System.Net

Friend Module CheckforUpdateModule

    ''' <summary>
    ''' Fills labels on the default CheckforUpdateForm instance but never shows it; the caller must
    ''' show that same instance to see the results.
    ''' </summary>
    Public Sub GetCurrentVersion()

        Dim webfiledata As String = ""

        'Read Webclient
        Dim wc As New WebClient

        'Tell user it is checking for update.
        DialogLoading.Text = "Checking for Update..."
        ' The download below runs on this thread, so the dialog stays at 50 until the call returns
        ' or fails.
        DialogLoading.Show()

        'Indicate message that program comparing current version on web with user's EQIR version.
        DialogLoading.LoadingProgressBar.Value = 50

        ' Any SystemException leaves webfiledata empty, which the Else branch reports as unable to
        ' connect.
        Try
            'Download this text file containing contents of current program version number from the website.
            webfiledata = wc.DownloadString("https://eqir-home.example/eqir/EQIR_Current_Version.txt")
        Catch ex As SystemException
        End Try
        wc.Dispose()

        DialogLoading.LoadingProgressBar.Value = 100
        DialogLoading.Close()

        CheckforUpdateForm.YourVersionLabel.Text = "Your version: " & My.Settings.EQIRVersion

        'Successfully read information from web.
        If Not webfiledata = "" Then

            ' Both labels sit at the same position, so exactly one of them is made visible.
            CheckforUpdateForm.UpdateReadyLabel.Visible = True
            CheckforUpdateForm.UnabletoConnectLabel.Visible = False

            'Update label on window to display contents of webfiledata. That is the current version number.
            CheckforUpdateForm.CurrentVersionLabel.Text = "Latest version: " & webfiledata

            'Compare version numbers between EQIR's version and the current version on the website.
            Dim current As New Version(My.Settings.EQIRVersion)
            ' Version compares each part as a number: 1.10 is newer than 1.9, although a plain
            ' string comparison would rank 1.9 higher.
            Dim latest As New Version(webfiledata)

            'Check if version on the website is greater than EQIR's version, meaning EQIR needs to be updated.
            If current >= latest Then

                CheckforUpdateForm.GetUpdateButton.Visible = False

                'Update label with updated information.
                CheckforUpdateForm.UpdateReadyLabel.Text = "You have the latest version."

            Else

                CheckforUpdateForm.UpdateReadyLabel.Text = "Update available." & vbNewLine & vbNewLine &
                    "Click the Get update button below to visit the website to download."

                CheckforUpdateForm.GetUpdateButton.Visible = True

            End If

        Else 'Unable to read web for updated information.

            CheckforUpdateForm.CurrentVersionLabel.Text = "Current version: <information unavailable>"
            CheckforUpdateForm.UnabletoConnectLabel.Text = "Unable to connect to:" & vbNewLine & "https://eqir-home.example/eqir/EQIR_Current_Version.txt" & vbNewLine & "to check for update."
            CheckforUpdateForm.UnabletoConnectLabel.Visible = True
            CheckforUpdateForm.UpdateReadyLabel.Visible = False

        End If

    End Sub
End Module
