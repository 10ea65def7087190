''' <summary>
''' Highlights the achievement tree nodes whose text contains the search box text, ignoring case.
''' SearchAchievements empties the shared matchedNodes list and has FindRecursive walk each root and
''' its descendants to collect matches. It then colors the matches yellow and shows the count,
''' advancing a loading dialog at each step.
''' </summary>
Module AchieveSearchModule
    Private matchedNodes As New List(Of TreeNode)()

    Public Sub SearchAchievements()
        Dim objectCount As Integer
        Dim foundNode As TreeNode
        Dim count As Integer

        foundNode = Nothing
        count = 0

        DialogLoading.Text = "Searching..."
        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 20

        MainForm.AchievementsSearchResultsTextBox.Clear()
        matchedNodes.Clear()

        ' An empty search term skips the walk, so no node is reset or matched and the caption
        ' reports 0 matches.
        If Not String.IsNullOrEmpty(MainForm.AchievementsSearchTextBox.Text) Then
            For Each node As TreeNode In MainForm.AchTreeViewAdv.Nodes
                FindRecursive(node)
            Next
        End If

        DialogLoading.LoadingProgressBar.Value = 50

        For Each node As TreeNode In matchedNodes
            node.BackColor = Color.Yellow
            If foundNode Is Nothing Then foundNode = node
            objectCount += 1
            count = count + 1
        Next

        DialogLoading.LoadingProgressBar.Value = 70

        If objectCount = 0 Then
            MainForm.AchievementsSearchResultsTextBox.Text = "No match found for: " & MainForm.AchievementsSearchTextBox.Text
        Else
            Dim ParentNode As TreeNode
            ParentNode = foundNode.Parent
        End If
        MainForm.AchSearchResultsGroupBox.Text = "Search results (" & count & " matches):"

        MainForm.AchievementsSearchTextBox.Select()

        DialogLoading.LoadingProgressBar.Value = 100
        DialogLoading.Close()

    End Sub

    Public Sub FindRecursive(treeNode As TreeNode)
        Dim nodeText As String
        ' Every visited node is reset to white before it is tested, which clears highlights left
        ' by an earlier search.
        treeNode.BackColor = Color.White

        ' Both sides are lowercased, so searching "drag" matches a node named "Dragon Slayer".
        nodeText = LCase(treeNode.Text)
        Dim searchFor As String = LCase(MainForm.AchievementsSearchTextBox.Text)

        ' Check if the search term matches the node text
        If (nodeText.Contains(searchFor)) Then
            matchedNodes.Add(treeNode)
        End If

        ' Recursively search subnodes
        For Each subNode As TreeNode In treeNode.Nodes
            FindRecursive(subNode)
        Next
    End Sub

End Module
