''' <summary>
''' Asks for the folder where EverQuest writes its output files. The SOE and DGC choices are shown
''' only when their install folder exists (see CheckEQFolderLocationConfig); Browse picks any other
''' folder.
''' </summary>
Public Class SetupWizardDialog1

    Private Sub ButtonSOE_Click(sender As Object, e As EventArgs) Handles ButtonSOE.Click
        SetEQFolder("C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest")
    End Sub

    Private Sub ButtonDGC_Click(sender As Object, e As EventArgs) Handles ButtonDGC.Click
        SetEQFolder("C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest")
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        If MainForm.EQFolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            SetEQFolder(MainForm.EQFolderBrowserDialog.SelectedPath)
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' The folder that was set stays as it is.
        EQOutputfileLocationChanged = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the chosen folder. Opened from the Tools menu, the files are read again from it.
    ''' </summary>
    Private Sub SetEQFolder(folder As String)
        EQFolderLocation = folder
        My.Settings.EQFolderLocation = folder
        My.Settings.Save()
        Me.Close()
        If EQOutputfileLocationChanged Then
            EQOutputfileLocationChanged = False
            Loading()
        End If
    End Sub

End Class
