' Loads the selected character's achievements file and builds tree nodes from its lines.
' LoadAchievementsRawTextBox reads the file for CharacterToShow from disk into the shared
' AchievementsList and fills the raw text tab. LoadTreeViewAchievements then parses that list line
' by line. Lines that start with "C", "I" or "L" and a tab become nodes with image index 2, 3 or
' 4. Other lines are split at a colon and start a new base node. The raw load must come first
' because the tree load works only from AchievementsList.
Imports System.IO

Module AchievementsModule
    ''' <summary>
    ''' Reads the file on each call and takes its last write time fresh, unlike
    ''' LoadAchievementsList, which uses the stored per-character lists.
    ''' </summary>
    Public Sub LoadAchievementsRawTextBox()
        Dim SourceFileReadString As String
        Dim SourceFileInfo As FileInfo

        ' Only the server is lowercased here, so the suffix keeps its capital A.
        SourceFileReadString = EQFolderLocation & "\" & CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt"
        If IO.File.Exists(SourceFileReadString) Then
            SourceFileInfo = My.Computer.FileSystem.GetFileInfo(SourceFileReadString)

            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt " &
                SourceFileInfo.LastWriteTime
            AchievementsList.Clear()
            AchievementsList.AddRange(IO.File.ReadAllLines(SourceFileReadString))

            MainForm.RawAchTextBox.Text = String.Join(vbNewLine, AchievementsList.ToArray())

        Else
            ' The message shows the full path, while the tab caption shows only the file name.
            MainForm.RawAchTextBox.Text = "The file " & SourceFileReadString & " cannot be found."
            MainForm.RawAchTabPage.Text = CharacterName(CharacterToShow) & "_" &
                LCase(CharacterServer(CharacterToShow)) & "-Achievements.txt (not found)"
            ' Emptying the list makes a later LoadTreeViewAchievements call see a count of 0 and
            ' add nothing.
            AchievementsList.Clear()

        End If

    End Sub

    Public Sub LoadTreeViewAchievements()
        Dim FirstCharachievementsString As String
        Dim SecondCharachievementsString As String
        Dim LastFirstCharachievementsString As String
        Dim LastSecondCharachievementsString As String
        Dim AchievementsDisplayLength As Integer
        Dim SpacesNeeded As String

        Dim CatLevel As Boolean
        Dim CategoryCount As Integer
        Dim BaseVal As Integer

        Dim ChildNode As TreeNode
        Dim BaseNode As TreeNode
        Dim TreeInventryNode As TreeNode
        ' With an empty list, no dialog is shown and no nodes are added.
        If AchievementsList.Count Then

            DialogLoading.Show()
            DialogLoading.LoadingProgressBar.Value = 10
            DialogLoading.LoadingProgressBar.Value = 20

            ' These starting values differ from ordinary line text, so the first parsed header
            ' line compares as changed.
            FirstCharachievementsString = "firstword"
            SecondCharachievementsString = "secondword"
            LastFirstCharachievementsString = "prefirstword"
            LastSecondCharachievementsString = "presecondword"
            CatLevel = False
            CategoryCount = 0
            TreeInventryNode = Nothing
            BaseNode = Nothing
            ChildNode = Nothing

            BaseVal = 0

            DialogLoading.LoadingProgressBar.Value = 30
            For index As Integer = 0 To AchievementsList.Count - 1
                ' The first two characters choose the branch: a type letter followed by a tab.
                ' Every line must therefore be at least two characters long.
                Select Case AchievementsList(index).Substring(0, 2)
                    Case "C" & vbTab, "I" & vbTab, "L" & vbTab
                        'Determine the length of the achievements...
                        AchievementsDisplayLength = Len(AchievementsList(index).Substring(3))
                        If AchievementsDisplayLength > 100 Then
                            AchievementsDisplayLength = 100
                        End If
                        'Gather spaces for padding...
                        SpacesNeeded = Space(110 - AchievementsDisplayLength)

                        Select Case AchievementsList(index).Substring(0, 2)
                            Case "C" & vbTab
                                BaseVal = 2
                            Case "I" & vbTab
                                BaseVal = 3
                            Case "L" & vbTab
                                BaseVal = 4
                        End Select

                        ' This checks whether the third character is also a tab. For example, "C"
                        ' + tab + tab + "Name" becomes a subnode of the current child node, while
                        ' "C" + tab + "Name" becomes a new child node.
                        If (AchievementsList(index).Substring(0, 2) & vbTab) = AchievementsList(index).Substring(0, 3) Then
                            If CatLevel = False Then
                                ' Remove(0, 1) drops the type letter and Trim strips the leading
                                ' tabs. Any remaining tabs become four spaces, and the result
                                ' serves as both the key and the label.
                                Dim SubNode As TreeNode = ChildNode.Nodes.Add(AchievementsList(index).Remove(0, 1).Trim.Replace(vbTab, Space(4)),
                                AchievementsList(index).Remove(0, 1).Trim.Replace(vbTab, Space(4)), BaseVal)
                                ' Setting the selected image to the same index keeps the icon from
                                ' changing when the node is selected.
                                SubNode.SelectedImageIndex = SubNode.ImageIndex
                            End If
                        Else
                            ' The new child node becomes the parent for the double-tab lines that
                            ' follow it.
                            ChildNode = BaseNode.Nodes.Add(AchievementsList(index).Remove(0, 1).Trim, AchievementsList(index).Remove(0, 1).Trim, BaseVal)
                            ChildNode.SelectedImageIndex = ChildNode.ImageIndex
                            CatLevel = False
                            CategoryCount = CategoryCount + 1
                        End If
                    Case Else
                        Dim InspectPosition As Integer

                        ' Any line without a type prefix must contain a colon. The second part
                        ' starts two characters after the colon, which skips the colon and the
                        ' character after it. For example, "A: B" gives "A" and "B".
                        InspectPosition = AchievementsList(index).IndexOf(":")
                        FirstCharachievementsString = AchievementsList(index).Substring(0, InspectPosition)
                        SecondCharachievementsString = AchievementsList(index).Substring(InspectPosition + 2)
                        InspectPosition = 0

                        If FirstCharachievementsString = LastFirstCharachievementsString Then
                        Else
                            LastFirstCharachievementsString = FirstCharachievementsString
                        End If
                        ' A base node is created only when the second part differs from the
                        ' previous header's. Consecutive headers with the same second part share
                        ' one node, but a repeat after a different header creates another node.
                        If SecondCharachievementsString = LastSecondCharachievementsString Then
                        Else
                            BaseNode = TreeInventryNode.Nodes.Add(SecondCharachievementsString.Trim, SecondCharachievementsString.Trim)
                            LastSecondCharachievementsString = SecondCharachievementsString
                        End If
                End Select
            Next

            DialogLoading.Close()

        End If
    End Sub

End Module
