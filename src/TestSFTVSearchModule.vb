' Searches the achievements tree for nodes whose text contains the search box text, ignoring case,
' then highlights them in yellow and lists their paths in the results box. SearchSFTVAch clears
' the shared matchedSFTVNodes list, walks every root through FindSFTVRecursive to refill it, then
' reads the list to paint, list and count matches while advancing the loading dialog's progress
' bar.
Imports Syncfusion.Windows.Forms.Tools

Module TestSFTVSearchModule
    ''' <summary>
    ''' Shared by both methods, so it is cleared before each search to keep earlier matches out of
    ''' the results.
    ''' </summary>
    Dim matchedSFTVNodes As New List(Of TreeNode)

    Public Sub SearchSFTVAch()
        'Searches the TreeView
        Dim matchCount As Integer = 0
        Dim selection As String = ""
        Dim firstMatchedNode As New TreeNodeAdv
        Dim totalMatches As Integer = 0

        DialogLoading.Text = "Searching..."
        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 20
        MainForm.AchievementsSearchResultsTextBox.Clear()
        MainForm.AchTreeViewAdv.Visible = False

        matchedSFTVNodes.Clear()

        ' An empty search skips the walk, which leaves the list empty and leads to the no-match
        ' message.
        If Not String.IsNullOrEmpty(MainForm.AchievementsSearchTextBox.Text) Then
            MainForm.AchTreeViewAdv.BeginUpdate()
            For Each choice As TreeNodeAdv In MainForm.AchTreeViewAdv.Nodes
                FindSFTVRecursive(choice)
            Next
            MainForm.AchTreeViewAdv.EndUpdate()
        End If

        DialogLoading.LoadingProgressBar.Value = 50

        For Each match As TreeNode In matchedSFTVNodes
            match.BackColor = Color.Yellow 'Paint in yellow because it has matches
            matchCount += 1 'Counts the matches
            If matchCount = 1 Then firstMatchedNode = match 'Pick the first found item in the results box
            ' A match whose path equals the one just listed is not listed again and resets the
            ' comparison, so totalMatches can be lower than matchCount.
            If selection = match.FullPath Then
                selection = "" 'Cancel the selection to avoid going on that route
            Else
                ' A path such as "Quests\Main" is shown as "Quests > Main".
                MainForm.AchievementsSearchResultsTextBox.Text += " • " & match.FullPath.Replace("\", " > ") & vbNewLine
                selection = match.FullPath
                totalMatches += 1
            End If
        Next

        DialogLoading.LoadingProgressBar.Value = 70

        If matchCount = 0 Then
            MainForm.AchievementsSearchResultsTextBox.Text = "No match found for: " & MainForm.AchievementsSearchTextBox.Text
        Else
            Dim parentNode = firstMatchedNode.Parent
        End If

        MainForm.AchSearchResultsGroupBox.Text = "Search results (" & totalMatches & " matches):"

        MainForm.AchievementsSearchTextBox.Select()
        DialogLoading.LoadingProgressBar.Value = 100
        DialogLoading.Close()

    End Sub

    Public Sub FindSFTVRecursive(treeNode As TreeNode)
        ' Each visited node is reset to white before it is tested, so highlights from a previous
        ' search disappear.
        treeNode.BackColor = Color.White 'Clean all the previous highlights
        Dim currentNode As String = LCase(treeNode.Text)
        Dim currentSearch As String = LCase(MainForm.AchievementsSearchTextBox.Text)

        If currentNode.Contains(currentSearch) Then
            matchedSFTVNodes.Add(treeNode)
        End If

        For Each childNode As TreeNode In treeNode.Nodes
            FindSFTVRecursive(childNode)
        Next
    End Sub
End Module
