' Writes user settings to a comma-separated text file and reads them back. Export writes each
' setting as a "Name,value" line, leaving out the two character collections, then writes 14
' CharacterName/CharacterServerName line pairs from slots 1 to 14 of the shared CharacterName and
' CharacterServer arrays. Import empties those arrays and collections and resets
' TotalNumberOfCharacters. It then parses the file, and each known name marks the field after it
' as that setting's value, stored in both the shared variables and My.Settings. Finally it saves
' the settings, sets ExportImportFormDone and calls Loading.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.IO
Imports System.Configuration


Module ExportImportSettingsModule


    Public Sub ExportSettings()
        Dim saveexportfiledialog As New SaveFileDialog
        Dim settingValue As System.Configuration.SettingsPropertyValue
        With saveexportfiledialog
            .DefaultExt = ".txt"
            .Filter = "User Settings (*txt)|*txt"

        End With
        If saveexportfiledialog.ShowDialog() = DialogResult.OK Then
            Using settingwriter As StreamWriter = New StreamWriter(saveexportfiledialog.FileName)

                ' The two character collections are skipped because a StringCollection's ToString
                ' gives its type name, not its items; their contents are written slot by slot
                ' below instead.
                For Each settingValue In My.Settings.PropertyValues
                    If settingValue.Name <> "CharacterServers" And
                        settingValue.Name <> "CharacterNames" Then
                        settingwriter.WriteLine(settingValue.Name + "," + settingValue.PropertyValue.ToString())
                    End If
                Next
                ' Empty slots are still written, so every file holds all 14 pairs in slot order
                ' and import can refill slots 1 to 14 by position.
                For I As Integer = 1 To 14
                    settingwriter.WriteLine("CharacterName," + CharacterName(I))
                    settingwriter.WriteLine("CharacterServerName," + CharacterServer(I))
                Next
            End Using
            MessageBox.Show("EQIR settings has been saved to the specified file", "Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes only after a file was written; cancelling the dialog leaves it open.
            ExportImportForm.Close()
        End If
    End Sub

    Public Sub ImportSettings()
        Dim importfiledialog As New OpenFileDialog
        ' Each flag is set when a field equals a setting name and is used by the next field.
        ' ReadFields splits "ShowSetupHelp,True" into two fields, so the value is the next field
        ' in the same row.
        Dim eqfolderlocation_convert_next As Boolean = False
        Dim showsetuphelp_convert_next As Boolean = False
        Dim charactername_convert_next As Boolean = False
        Dim characterserver_convert_next As Boolean = False
        With importfiledialog
            .DefaultExt = ".txt"
            .AddExtension = True
            .Filter = "Text Files|*.txt"
        End With
        If importfiledialog.ShowDialog() = DialogResult.OK Then

            ' Clear out all settings.

            My.Settings.CharacterNames = New System.Collections.Specialized.StringCollection()
            My.Settings.CharacterServers = New System.Collections.Specialized.StringCollection()

            ' Clearing starts at index 1 for 14 elements, matching the 1-based slots the export
            ' writes; index 0 is left unchanged.
            Array.Clear(CharacterName, 1, 14)
            Array.Clear(CharacterServer, 1, 14)

            ' The count is rebuilt during parsing from the non-empty names only.
            TotalNumberOfCharacters = 0


            Dim Filename As String = importfiledialog.FileName
            'Open the file
            Dim FileReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(Filename)
            'c using my fieldparser and specify the delimiter
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileReader)
                MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                ' These start at 0, so after each increment they give the slots 1, 2 and so on in
                ' file order, as the export wrote them.
                Dim CharNameIndex As Integer
                Dim CharServerIndex As Integer

                Dim currentRow As String()
                'Loop through all fields in the file. 
                'If any lines are corrupt, report an error and continue parsing. 
                Dim currentField As String
                While Not MyReader.EndOfData
                    Try
                        'c getting the values in ea column and saving them in string array
                        currentRow = MyReader.ReadFields()

                        ' Saving the value of field to correct setting variable
                        For Each currentField In currentRow

                            ' The pending value is used before the current field is tested as a
                            ' name. For the row "EQFolderLocation,C:\EQ", the first field only
                            ' sets the flag, and the second is stored.
                            If eqfolderlocation_convert_next Then
                                EQFolderLocation = currentField
                                My.Settings.EQFolderLocation = currentField
                                eqfolderlocation_convert_next = False
                            End If
                            If currentField = "EQFolderLocation" Then
                                eqfolderlocation_convert_next = True
                            End If
                            If showsetuphelp_convert_next Then
                                ShowSetupHelp = CBool(currentField)
                                My.Settings.ShowSetupHelp = CBool(currentField)

                                showsetuphelp_convert_next = False
                            End If
                            If currentField = "ShowSetupHelp" Then
                                showsetuphelp_convert_next = True
                            End If
                            If charactername_convert_next Then
                                ' The third CharacterName line fills slot 3. Empty names are still
                                ' stored and added, which keeps names aligned with servers by
                                ' position, but they do not raise TotalNumberOfCharacters.
                                CharNameIndex = CharNameIndex + 1
                                CharacterName(CharNameIndex) = currentField
                                My.Settings.CharacterNames.Add(CharacterName(CharNameIndex))
                                If CharacterName(CharNameIndex) <> "" Then
                                    TotalNumberOfCharacters = TotalNumberOfCharacters + 1
                                End If
                                charactername_convert_next = False
                            End If
                            If currentField = "CharacterName" Then
                                charactername_convert_next = True
                            End If
                            If characterserver_convert_next Then
                                CharServerIndex = CharServerIndex + 1
                                CharacterServer(CharServerIndex) = currentField
                                My.Settings.CharacterServers.Add(CharacterServer(CharServerIndex))
                                characterserver_convert_next = False
                            End If
                            If currentField = "CharacterServerName" Then
                                characterserver_convert_next = True
                            End If
                        Next
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A malformed line is skipped and reading resumes at the next line, with
                        ' any pending flags kept as they were.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using

            ' The form is hidden before saving, and the message box uses MainForm as its owner.
            ExportImportForm.Visible = False

            My.Settings.Save()

            MessageBox.Show(MainForm, "EQIR settings have been imported from the specified file", "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The flag is set before Loading is called, so it is already true while Loading runs.
            ExportImportFormDone = True

            Loading()

        End If
        ' This runs whether the open dialog was accepted or cancelled, so the form closes in both
        ' cases.
        ExportImportForm.Close()

    End Sub

End Module
