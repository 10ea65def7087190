''' <summary>
''' Prepares and reads the program's ini settings file. It records whether the file is new, writes a
''' version entry into a new file, and treats an existing file with no version entry as an older
''' format. It then resolves the EverQuest folder and runs the character dialog when needed. Finally
''' it loads ShowSetupHelp and the fourteen character slots into shared arrays.
''' </summary>
Module iniFileModule

    Public Sub iniFile()
        If My.Computer.FileSystem.FileExists(My.Settings.iniFileFolder & "\EverQuest Inventory Report settings.ini") = True Then
            Createdini = False
        Else
            Createdini = True
        End If

        'initialize a new instance of iniFileClass with the specified ini file
        Dim Ini As New iniFileClass(My.Settings.iniFileFolder & "/EverQuest Inventory Report settings.ini")

        Dim EQUIVersion As String = Ini.GetString("Program Information", "EQUI Version", "")

        Dim WrongVersion As Boolean
        ' An existing file with no version entry marks the older output format; a new file also
        ' reads empty here but is excluded by the Createdini test.
        If EQUIVersion = "" AndAlso Createdini = False Then
            WrongVersion = True
        End If

        If Createdini = True Then
            EQUIVersion = String.Format("Version {0}", My.Application.Info.Version.ToString)
            Ini.WriteString("Program Information", "EQUI Version", EQUIVersion)
        End If

        EQFolderLocation = Ini.GetString("EverQuest Folder", "EQFolder", "")
        ' The placeholder written below when no folder is found reads back as empty, so the
        ' default-folder search runs again on each call until a real folder is stored.
        If EQFolderLocation = "<not set>" Then
            EQFolderLocation = ""
        End If
        If EQFolderLocation = "" Then
            If My.Computer.FileSystem.DirectoryExists("C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest") Then
                Ini.WriteString("EverQuest Folder", "EQFolder", "C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest")
                EQFolderLocation = "C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest"
            Else
                If My.Computer.FileSystem.DirectoryExists("C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest") Then
                    Ini.WriteString("EverQuest Folder", "EQFolder", "C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest")
                    EQFolderLocation = "C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest"
                Else
                    Ini.WriteString("EverQuest Folder", "EQFolder", "<not set>")
                    MessageBox.Show("You need to enter the location of your EverQuest folder (where your output files are located).", "Setup Wizard")

                    ' Clicking the menu item in code runs its handler so the user can pick the
                    ' folder.
                    MainForm.SetEverQuestFolderLocationToolStripMenuItem.PerformClick()

                End If

            End If
        End If

        If Createdini = True Then
            MessageBox.Show("You need to add your characters.", "Setup Wizard")
            CharacterForm.ShowDialog()
        End If

        If WrongVersion = True Then
            MessageBox.Show("You need to re-add your characters because of a change in the output file format.", "Setup Wizard")
            EQUIVersion = String.Format("Version {0}", My.Application.Info.Version.ToString)
            Ini.WriteString("Program Information", "EQUI Version", EQUIVersion)

            ' Clears every stored name, indices 0 to 14, before the character dialog opens.
            ReDim CharacterName(14)

            CharacterForm.ShowDialog()
        End If

        ' Convert.ToBoolean accepts only True or False text, in any letter case; any other text
        ' throws a FormatException.
        ShowSetupHelp = Convert.ToBoolean(Ini.GetString("Settings", "ShowSetupHelp", "True")) 'read value in ini file, if not in ini file, default to True

        For i As Integer = 1 To 14

            ' Trim drops the leading space that Str gives positive numbers, so slot 3 reads the
            ' keys Character3 and Character3Server.
            CharacterName(i) = Ini.GetString("Characters", "Character" & Trim(Str(i)), "")
            CharacterServer(i) = Ini.GetString("Characters", "Character" & Trim(Str(i)) & "Server", "")

        Next
    End Sub

End Module
