Module AchieveDynModule
    Public Sub LoadDataTable()
        Dim Prefix2 As String = ""
        Dim Prefix3 As String = ""
        Dim ColonIndex As Integer = 0
        Dim firstword As String = "firstword"
        Dim secondword As String = "secondword"
        Dim prefirstword As String = "prefirstword"
        Dim presecondword As String = "presecondword"
        Dim ParentCat As Integer = 0
        Dim SkippedTable As Boolean = False
        ' Both the rows and the columns are rebuilt here. AchieveDataTableLoad clears only rows,
        ' so it depends on the three columns created by this method.
        AchieveDataTable.Clear()
        AchieveDataTable.Columns.Clear()
        AchieveDataTable.Columns.Add("PATH", GetType(String))
        AchieveDataTable.Columns.Add("NAME", GetType(String))
        AchieveDataTable.Columns.Add("COMPLETED", GetType(String))
        ' The file name follows the pattern <name>_<lower-cased server>-Achievements.txt inside
        ' the game folder.
        Dim filePath As String = EQFolderLocation & "\" & CharacterName(CharacterToShow) & "_" & LCase$(CharacterServer(CharacterToShow)) & "-Achievements.txt"
        If System.IO.File.Exists(filePath) Then
            For Each line As String In System.IO.File.ReadAllLines(filePath)
                If Not String.IsNullOrEmpty(line) Then
                    ' The first two or three characters classify the line. A letter and a tab
                    ' marks an entry, a letter and two tabs marks a nested entry, and anything
                    ' else is treated as a header.
                    Prefix2 = line.Substring(0, 2)
                    Prefix3 = line.Substring(0, 3)
                    If Not Prefix2 = "C" & vbTab And Not Prefix2 = "I" & vbTab And Not Prefix2 = "L" & vbTab Then
                        ColonIndex = line.IndexOf(":")
                        firstword = line.Substring(0, ColonIndex)
                        ' ColonIndex + 2 skips the colon and the space after it, e.g. "Hunter:
                        ' Karnor" gives "Hunter" and "Karnor". A header without a colon makes
                        ' IndexOf return -1, and Substring throws.
                        secondword = line.Substring(ColonIndex + 2)
                        ColonIndex = 0
                        ' A row is added only when the header text changes, so consecutive headers
                        ' that share a first word produce a single top-level row.
                        If Not firstword = prefirstword Then
                            AchieveDataTable.Rows.Add(firstword.Trim(), firstword.Trim())
                            prefirstword = firstword
                        End If
                        If Not secondword = presecondword Then
                            AchieveDataTable.Rows.Add(firstword.Trim & " > " & secondword, secondword)
                            presecondword = secondword
                        End If
                    Else
                        If Prefix2 = "C" & vbTab Then
                            ParentCat = 2
                        ElseIf Prefix2 = "I" & vbTab Then
                            ParentCat = 3
                        ElseIf Prefix2 = "L" & vbTab Then
                            ParentCat = 4
                        End If
                        ' In this method, nested entries (letter followed by two tabs) add no row.
                        If Prefix2 & vbTab = Prefix3 Then
                            If Not SkippedTable Then
                            End If
                        Else
                            ' Remove(0, 1) drops the letter and Trim strips the tab. For example,
                            ' "C<tab>Kill X" under the header "Hunter: Karnor" gives PATH "Hunter
                            ' > Karnor > Kill X", NAME "Kill X" and code 2.
                            AchieveDataTable.Rows.Add(firstword.Trim & " > " & secondword & " > " & line.Remove(0, 1).Trim(), line.Remove(0, 1).Trim(), ParentCat)
                            SkippedTable = False
                        End If
                    End If
                End If
            Next
            ' The tab caption shows the file name followed by the file's last write time.
            Dim fileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(filePath)
            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase$(CharacterServer(CharacterToShow)) & "-Achievements.txt " & fileInfo.LastWriteTime
        Else
            ' When the file is missing, the table keeps its columns but has no rows.
            MainForm.RawAchTextBox.Text = "The file " + filePath + " cannot be found."
            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase$(CharacterServer(CharacterToShow)) & "-Achievements.txt (not found)"
        End If
    End Sub

    Public Sub TestDataTableContents()
    End Sub

    ''' <summary>
    ''' Parses AchievementsList line by line with the same header and entry rules as LoadDataTable.
    ''' Unlike that method, it also adds rows for nested entries.
    ''' </summary>
    Public Sub AchieveDataTableLoad()
        AchieveDataTable.Clear()
        If AchievementsList.Count = 0 Then ' added this to avoid error when database pre-load
            Exit Sub
        End If
        Dim Prefix2 As String = ""
        Dim Prefix3 As String = ""
        Dim ColonIndex As Integer = 0
        Dim firstword As String = "firstword"
        Dim secondword As String = "secondword"
        Dim prefirstword As String = "prefirstword"
        Dim presecondword As String = "presecondword"
        Dim thirdword As String = "thirdword"
        Dim SkippedTable As Boolean = False
        Dim Count As Integer = 0
        Dim ParentCat As Integer = 0
        For Counter As Integer = 0 To AchievementsList.Count - 1 Step 1
            Prefix2 = AchievementsList(Counter).Substring(0, 2)
            Prefix3 = AchievementsList(Counter).Substring(0, 3)
            If Not Prefix2 = "C" & vbTab And Not Prefix2 = "I" & vbTab And Not Prefix2 = "L" & vbTab Then
                ColonIndex = AchievementsList(Counter).IndexOf(":")
                firstword = AchievementsList(Counter).Substring(0, ColonIndex)
                secondword = AchievementsList(Counter).Substring(ColonIndex + 2)
                ColonIndex = 0
                If Not firstword = prefirstword Then
                    AchieveDataTable.Rows.Add(firstword.Trim(), firstword.Trim())
                    prefirstword = firstword
                End If
                If Not secondword = presecondword Then
                    AchieveDataTable.Rows.Add(firstword.Trim & " > " & secondword, secondword)
                    presecondword = secondword
                End If
            Else
                If Prefix2 = "C" & vbTab Then
                    ParentCat = 2
                ElseIf Prefix2 = "I" & vbTab Then
                    ParentCat = 3
                ElseIf Prefix2 = "L" & vbTab Then
                    ParentCat = 4
                End If
                If Prefix2 & vbTab = Prefix3 Then
                    If Not SkippedTable Then
                        ' A nested entry is placed under thirdword, which is the most recent
                        ' top-level entry. For example, "I<tab><tab>Step" after "C<tab>Kill X"
                        ' gives "Hunter > Karnor > Kill X > Step" with code 3.
                        AchieveDataTable.Rows.Add(firstword.Trim & " > " & secondword & " > " & thirdword & " > " & AchievementsList(Counter).Remove(0, 1).Trim(), AchievementsList(Counter).Remove(0, 1).Trim(), ParentCat)
                    End If
                Else
                    AchieveDataTable.Rows.Add(firstword.Trim & " > " & secondword & " > " & AchievementsList(Counter).Remove(0, 1).Trim(), AchievementsList(Counter).Remove(0, 1).Trim(), ParentCat)
                    ' The entry text is kept so that the nested lines that follow can build their
                    ' paths from it.
                    thirdword = AchievementsList(Counter).Remove(0, 1).Trim()
                    SkippedTable = False
                    Count += 1
                End If
            End If
        Next
    End Sub

End Module
