''' <summary>
''' Lets the user choose the folder that holds the settings ini file, or leave and set the exit
''' flag.
''' </summary>
Public Class iniFolderSetForm
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles ButtonIniFolderSetFormExit.Click
        ' The shared exit flag is set before this form closes.
        ExitEQIR = True

        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' If the folder dialog is cancelled, nothing is saved and this form stays open.
        If MainForm.iniFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.iniFileFolder = MainForm.iniFolderBrowserDialog.SelectedPath
            MessageBox.Show("Settings (ini) folder set to: " & My.Settings.iniFileFolder)

            SetiniLocationForm.iniFolderLabel.Text = "Settings (ini) File Location: " & My.Settings.iniFileFolder

            Me.Close()

        End If

    End Sub
End Class
