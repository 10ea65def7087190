' Keeps one list of achievement file lines for each of up to fourteen characters and shows the
' selected character's list in the raw text tab. LoadCharactersAchievementsFiles reads each
' character's file from EQFolderLocation into its numbered list and records the file's last write
' time. LoadAchievementsList copies the list for CharacterToShow into the shared AchievementsList
' and captions the tab with that time. LoadAchievementsList only reads the numbered lists, so the
' file loader has to run first. Otherwise the list is empty and the tab reports the file as not
' found.
Imports System.IO

Module Achievements2Module
    Public Sub LoadAchievementsList()
        ' Clearing first stops a previous character's lines from carrying over. A CharacterToShow
        ' outside 1 to 14 matches no Case and leaves the list empty.
        AchievementsList.Clear()
        Select Case CharacterToShow
            Case 1
                AchievementsList.AddRange(Character1AchievementsList)
            Case 2
                AchievementsList.AddRange(Character2AchievementsList)
            Case 3
                AchievementsList.AddRange(Character3AchievementsList)
            Case 4
                AchievementsList.AddRange(Character4AchievementsList)
            Case 5
                AchievementsList.AddRange(Character5AchievementsList)
            Case 6
                AchievementsList.AddRange(Character6AchievementsList)
            Case 7
                AchievementsList.AddRange(Character7AchievementsList)
            Case 8
                AchievementsList.AddRange(Character8AchievementsList)
            Case 9
                AchievementsList.AddRange(Character9AchievementsList)
            Case 10
                AchievementsList.AddRange(Character10AchievementsList)
            Case 11
                AchievementsList.AddRange(Character11AchievementsList)
            Case 12
                AchievementsList.AddRange(Character12AchievementsList)
            Case 13
                AchievementsList.AddRange(Character13AchievementsList)
            Case 14
                AchievementsList.AddRange(Character14AchievementsList)

        End Select

        'Load the character's achievement's file into the Achievements Raw Text tab...
        If AchievementsList.Count Then
            MainForm.RawAchTextBox.Text = String.Join(vbNewLine, AchievementsList.ToArray())
            ' The caption has the form name, underscore, lowercased server, then
            ' "-Achievements.txt" and the stored last write time. For example, name "Abc" and
            ' server "Srv" give "Abc_srv-Achievements.txt " followed by the time.
            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt " &
                                          CharacterAchievementsFileLastWriteTime(CharacterToShow)
        Else
            MainForm.RawAchTextBox.Text = "The file " & CharacterName(CharacterToShow) & "_" &
                                          LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt cannot be found."
            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt (not found)"

        End If

    End Sub

    ''' <summary>
    ''' Loops over character numbers 1 to TotalNumberOfCharacters and refreshes the list of each one
    ''' whose file exists.
    ''' </summary>
    Public Sub LoadCharactersAchievementsFiles()

        Dim SourceFileReadString As String
        Dim SourceFileInfo As FileInfo
        Dim CharacterNumber As Integer

        For CharacterNumber = 1 To TotalNumberOfCharacters

            ' LCase wraps both the server and the suffix, so this path ends in "-achievements.txt"
            ' while the captions show "-Achievements.txt". Windows file lookup ignores case, so
            ' both refer to the same file.
            SourceFileReadString = EQFolderLocation & "\" & CharacterName(CharacterNumber) & "_" & LCase(CharacterServer(CharacterNumber) & "-Achievements.txt")
            ' When the file is missing, that character's list and stored time keep whatever an
            ' earlier load left in them.
            If IO.File.Exists(SourceFileReadString) Then
                SourceFileInfo = My.Computer.FileSystem.GetFileInfo(SourceFileReadString)
                ' LoadAchievementsList later appends this stored time to the tab caption.
                CharacterAchievementsFileLastWriteTime(CharacterNumber) = SourceFileInfo.LastWriteTime

                ' A character number above 14 matches no Case, so its time is still recorded but
                ' its lines are dropped.
                Select Case CharacterNumber
                    Case 1
                        ' Clearing before AddRange makes a reload replace the lines instead of
                        ' appending a second copy.
                        Character1AchievementsList.Clear()
                        Character1AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 2
                        Character2AchievementsList.Clear()
                        Character2AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 3
                        Character3AchievementsList.Clear()
                        Character3AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 4
                        Character4AchievementsList.Clear()
                        Character4AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 5
                        Character5AchievementsList.Clear()
                        Character5AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 6
                        Character6AchievementsList.Clear()
                        Character6AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 7
                        Character7AchievementsList.Clear()
                        Character7AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 8
                        Character8AchievementsList.Clear()
                        Character8AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 9
                        Character9AchievementsList.Clear()
                        Character9AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 10
                        Character10AchievementsList.Clear()
                        Character10AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 11
                        Character11AchievementsList.Clear()
                        Character11AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 12
                        Character12AchievementsList.Clear()
                        Character12AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 13
                        Character13AchievementsList.Clear()
                        Character13AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                    Case 14
                        Character14AchievementsList.Clear()
                        Character14AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))
                End Select

            End If
        Next

    End Sub

End Module
