' Builds and searches the achievements tree shown in MainForm.AchTreeViewAdv.
' LoadTreeViewSFAchievements turns the flat AchievementsList into a tree of up to four levels.
' When searchTVAdv is set, it also highlights, counts and lists nodes whose text contains the
' search box text. SearchAdvAch instead searches a tree that is already built: FindRecursive fills
' the shared matchedNodes list, which SearchAdvAch then colours and writes out as paths.
' TreeViewAdvSearch and AchTreeViewSearch walk the tree through the control's selection to colour
' matches, and the two larger routines report progress through DialogLoading.
Imports System.Drawing.Drawing2D
Imports Syncfusion.Drawing
Imports Syncfusion.Windows.Forms.Tools
Imports Microsoft.VisualBasic.CompilerServices

Module TreeViewAdvModule
    ''' <summary>
    ''' A single node with the text "Inserted Node", created when the module is first used and
    ''' shared by every caller.
    ''' </summary>
    Public NewNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Inserted Node")
    Private e
    ''' <summary>
    ''' Cache of nodes whose text contained the search text, appended in tree order by FindRecursive
    ''' and FindRecursiveAdv. SearchAdvAch clears it before each search and then reads it; the
    ''' recursive finders only append, so calling them elsewhere adds to whatever is already there.
    ''' </summary>
    Private matchedNodes As New List(Of TreeNode)


    Public Sub LoadTreeViewSFAchievements()
        ' An empty list leaves an empty tree and returns before the loading dialog opens. The
        ' update and layout calls are paired right here because the Finally below is never reached
        ' on this path.
        If AchievementsList.Count = 0 Then
            MainForm.AchTreeViewAdv.BeginUpdate()
            MainForm.AchTreeViewAdv.SuspendLayout()
            MainForm.AchTreeViewAdv.Hide()
            MainForm.AchTreeViewAdv.Nodes.Clear()
            MainForm.AchTreeViewAdv.EndUpdate()
            MainForm.AchTreeViewAdv.ResumeLayout()
            MainForm.AchTreeViewAdv.Show()

            Return
        ElseIf searchTVAdv = True Then
            ' In search mode nodeSelected is reset, so the first match found in this pass becomes
            ' the selected node; each match branch sets it again once it has selected something.
            DialogLoading.Text = "Searching..."
            nodeSelected = False
        End If


        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 10

        ' An exception inside still runs the Finally, which restores the tree and closes the
        ' dialog; with no Catch, the exception then goes on to the caller.
        Try
            MainForm.AchTreeViewAdv.BeginUpdate()
            MainForm.AchTreeViewAdv.SuspendLayout()
            MainForm.AchTreeViewAdv.Hide()
            MainForm.AchTreeViewAdv.Nodes.Clear()
            MainForm.AchievementsSearchResultsTextBox.Text = ""


            DialogLoading.LoadingProgressBar.Value = 20

            ' Start values that real entries are not expected to equal, so the first ordinary line
            ' compares as different and opens a new root and a new child.
            Dim searchWordRoot As String = "firstword"
            Dim searchWord As String = "secondword"
            Dim previousWordRoot As String = "prefirstword"
            Dim previousWord As String = "presecondword"
            Dim searchWord3 As String = "thirdword"
            Dim extractWord As String
            Dim rootNode1 As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            Dim childNode1 As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            Dim subchildNode1 As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            Dim subchildNode3 As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            ' rootNode1Index and rootNode2Index both start at -1 and grow together with each new
            ' root, so each holds the position of the last root added. The first is used for child
            ' nodes and the second for leaf entries.
            Dim rootNode1Index As Int32 = -1
            ' Insertion position for the next child under the current root; it is reset to 0
            ' whenever a new root starts.
            Dim childNode1Index As Int32 = 0
            Dim imageIndex As Int32 = 0
            Dim rootNode2Index As Int32 = -1
            Dim subchildNode3NeedExpand As Boolean = False
            Dim searchResults As Int32 = 0
            Dim previousWord2 As String
            Dim searchWord2 As String
            ' subchildNode1Index is the current child's position as counted by the single-tab
            ' branch. subchildNode2Index is the position of the last single-tab leaf under that
            ' child.
            Dim subchildNode1Index As Int32
            Dim subchildNode2Index As Int32

            MainForm.AchTreeViewAdv.LeftImageList = MainForm.ImageList1

            DialogLoading.LoadingProgressBar.Value = 30

            For i As Int32 = 0 To AchievementsList.Count - 1
                ' Both prefixes are taken before the line type is known, so every line must be at
                ' least three characters long, or Substring throws and the Finally ends the build.
                Dim prefix As String = AchievementsList(i).Substring(0, 2)
                Dim prefixLong As String = AchievementsList(i).Substring(0, 3)

                ' Example: "Alpha: One" has prefix "Al", so it is split here into root "Alpha" and
                ' child "One". "C" followed by a tab is a leaf line and goes to the Else branch.
                If prefix <> "C" & vbTab And prefix <> "I" & vbTab And prefix <> "L" & vbTab Then
                    ' IndexOf finds the first colon, so any later colon stays in the child text. A
                    ' line with no colon gives -1, and Substring(0, -1) throws. The child text
                    ' starts two characters after the colon.
                    Dim pos = AchievementsList(i).IndexOf(":")
                    searchWordRoot = AchievementsList(i).Substring(0, pos)
                    searchWord = AchievementsList(i).Substring(pos + 2)
                    pos = 0

                    ' A new root also resets previousWord, so a child with the same text as the
                    ' previous root's last child still gets its own node.
                    If searchWordRoot <> previousWordRoot Then

                        rootNode1 = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv((searchWordRoot.Trim))

                        If searchTVAdv = True Then
                            Dim searchAdvResult As Boolean
                            ' LCase on both sides makes the match case-insensitive. An empty
                            ' search box would match every root, since every string contains the
                            ' empty string.
                            searchAdvResult = LCase(searchWordRoot).Contains(LCase(MainForm.AchievementsSearchTextBox.Text))
                            If searchAdvResult = True Then
                                rootNode1.Background = New BrushInfo(Color.Yellow)
                                searchResults = searchResults + 1
                                MainForm.AchievementsSearchResultsTextBox.Text &= " • " & searchWordRoot & vbNewLine
                                ' This flag is shared by all levels. It marks that the node just
                                ' added must be made visible, and each branch clears it right
                                ' after acting on it.
                                subchildNode3NeedExpand = True
                            End If
                        End If

                        MainForm.AchTreeViewAdv.Nodes.Add(rootNode1)

                        If subchildNode3NeedExpand = True Then
                            subchildNode3NeedExpand = False
                            ' Only the first match of the pass is selected, because nodeSelected
                            ' stays True from then on.
                            If nodeSelected = False Then
                                MainForm.AchTreeViewAdv.SelectedNode = MainForm.AchTreeViewAdv.Nodes(rootNode1.Index)
                                nodeSelected = True
                            End If
                        End If


                        rootNode1Index = rootNode1Index + 1
                        ' Indexing by rootNode1Index reaches the root just added, because the tree
                        ' was cleared first and roots are only appended.
                        MainForm.AchTreeViewAdv.Nodes(rootNode1Index).LeftImageIndices = New Int32() {1}
                        previousWordRoot = searchWordRoot

                        childNode1Index = 0
                        previousWord = "presecondword"

                        rootNode2Index = rootNode2Index + 1
                    End If

                    If searchWord <> previousWord Then
                        childNode1 = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv((searchWord.Trim))

                        If searchTVAdv = True Then
                            Dim searchAdvResult As Boolean
                            searchAdvResult = LCase(searchWord).Contains(LCase(MainForm.AchievementsSearchTextBox.Text))
                            If searchAdvResult = True Then
                                childNode1.Background = New BrushInfo(Color.Yellow)
                                subchildNode3NeedExpand = True
                                searchResults = searchResults + 1
                                MainForm.AchievementsSearchResultsTextBox.Text &= " • " & searchWordRoot & " > " & searchWord & vbNewLine
                            End If
                        End If

                        ' Inserting at childNode1Index amounts to appending, since the index
                        ' counts the children already added to this root.
                        MainForm.AchTreeViewAdv.Nodes(rootNode1Index).Nodes.Insert(childNode1Index, childNode1)

                        If subchildNode3NeedExpand = True Then
                            ' A matching child is only seen if its root is open, so the root is
                            ' expanded; the child itself stays collapsed.
                            MainForm.AchTreeViewAdv.Nodes(rootNode1Index).Expand()
                            subchildNode3NeedExpand = False
                            If nodeSelected = False Then
                                MainForm.AchTreeViewAdv.SelectedNode = MainForm.AchTreeViewAdv.Nodes(rootNode1Index).Nodes(childNode1Index)
                                nodeSelected = True
                            End If
                        End If

                        MainForm.AchTreeViewAdv.Nodes(rootNode1Index).Nodes(childNode1Index).LeftImageIndices = New Int32() {1}
                        previousWord = searchWord
                        childNode1Index = childNode1Index + 1
                    End If

                Else
                    If prefix = "C" & vbTab Then
                        imageIndex = 2
                    ElseIf prefix = "I" & vbTab Then
                        imageIndex = 3
                    ElseIf prefix = "L" & vbTab Then
                        imageIndex = 4
                    End If


                    ' A doubled tab ("C\t\tName") gives prefixLong = "C\t\t", which equals prefix &
                    ' vbTab, so the entry goes one level deeper, under the last single-tab entry. A
                    ' single tab ("C\tName") gives "C\tN", so it becomes a direct entry under the
                    ' current child.
                    If prefix & vbTab = prefixLong Then
                        ' The group is the last single-tab entry, so a double-tab line must follow a
                        ' single-tab line under the same child.
                        subchildNode2Index = subchildNode1.Index

                        Dim Length As Integer
                        Length = Len(AchievementsList(i))
                        ' Right with Length - 2 drops the letter and the first tab, so the text
                        ' still begins with the second tab. Trim removes it for the node text,
                        ' while the results line below strips it with Replace.
                        extractWord = Microsoft.VisualBasic.Right(AchievementsList(i), Length - 2)

                        subchildNode3 = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(extractWord.Trim)

                        If searchTVAdv = True Then
                            Dim searchAdvResult As Boolean
                            searchAdvResult = LCase(extractWord).Contains(LCase(MainForm.AchievementsSearchTextBox.Text))
                            If searchAdvResult = True Then
                                subchildNode3.Background = New BrushInfo(Color.Yellow)
                                subchildNode3NeedExpand = True
                                searchResults = searchResults + 1
                                MainForm.AchievementsSearchResultsTextBox.Text &= " • " & searchWordRoot & " > " & searchWord & " > " & searchWord3 & " > " & Replace(Trim(extractWord), vbTab, "") & vbNewLine
                            End If
                        End If

                        subchildNode3.LeftImageIndices = New Int32() {imageIndex}
                        ' The parent is found by position: the current root, then the current
                        ' child, then the last single-tab leaf. Example: "Alpha: One", "C\tFirst",
                        ' "C\t\tDeep" places Deep at Nodes(0).Nodes(0).Nodes(0).
                        MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Nodes(subchildNode1Index).Nodes(subchildNode2Index).Nodes.Add(subchildNode3)

                        If subchildNode3NeedExpand = True Then
                            ' All three ancestors are expanded so that the matching leaf is
                            ' visible.
                            MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Expand()
                            MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Nodes(subchildNode1Index).Expand()
                            MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Nodes(subchildNode1Index).Nodes(subchildNode2Index).Expand()
                            subchildNode3NeedExpand = False
                            If nodeSelected = False Then
                                MainForm.AchTreeViewAdv.SelectedNode = subchildNode3
                                nodeSelected = True
                            End If
                        End If

                    Else
                        ' previousWord2 records which root the child counter belongs to. On a new
                        ' root the counter drops to -1 and searchWord2 is cleared, so the test
                        ' below raises it to 0. On the first leaf line previousWord2 is Nothing,
                        ' which VB compares as an empty string, so the reset happens then too.
                        If searchWordRoot <> previousWord2 Then
                            subchildNode1Index = -1
                            previousWord2 = searchWordRoot
                            searchWord2 = Nothing
                        End If

                        ' The counter rises once for each distinct child that has leaf lines.
                        ' Leaves therefore land under the right child only when every earlier
                        ' child of this root also had leaf lines.
                        If searchWord2 <> searchWord Then
                            searchWord2 = searchWord
                            subchildNode1Index = subchildNode1Index + 1
                        End If

                        Dim Length As Integer
                        Length = Len(AchievementsList(i))
                        ' searchWord3 keeps this leaf's text so that the results lines for deeper
                        ' leaves under it can include it in their path.
                        searchWord3 = Microsoft.VisualBasic.Right(AchievementsList(i), Length - 2)

                        subchildNode1 = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv((searchWord3))

                        If searchTVAdv = True Then
                            Dim searchAdvResult As Boolean
                            searchAdvResult = LCase(searchWord3).Contains(LCase(MainForm.AchievementsSearchTextBox.Text))
                            If searchAdvResult = True Then
                                subchildNode1.Background = New BrushInfo(Color.Yellow)
                                subchildNode3NeedExpand = True
                                searchResults = searchResults + 1
                                MainForm.AchievementsSearchResultsTextBox.Text &= " • " & searchWordRoot & " > " & searchWord & " > " & searchWord3 & vbNewLine
                            End If
                        End If

                        subchildNode1.LeftImageIndices = New Int32() {imageIndex}
                        ' Single-tab leaves are appended as the last children of the current
                        ' child.
                        MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Nodes(subchildNode1Index).Nodes.Add(subchildNode1)

                        If subchildNode3NeedExpand = True Then
                            MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Expand()
                            MainForm.AchTreeViewAdv.Nodes(rootNode2Index).Nodes(subchildNode1Index).Expand()
                            subchildNode3NeedExpand = False
                            If nodeSelected = False Then
                                MainForm.AchTreeViewAdv.SelectedNode = subchildNode1
                                nodeSelected = True
                            End If
                        End If

                    End If
                End If


            Next

            ' Only in search mode are the group box title and scrolling updated. The count in the
            ' title is the number of highlighted nodes at all levels.
            If searchTVAdv = True Then
                MainForm.AchSearchResultsGroupBox.Text = "Search results (" & searchResults & " matches for '" & MainForm.AchievementsSearchTextBox.Text & "'):"

                If searchResults > 0 Then
                    ' The last root is made active and brought into view first, and the selected
                    ' first match is brought into view last.
                    MainForm.AchTreeViewAdv.ActiveNode = MainForm.AchTreeViewAdv.Nodes(MainForm.AchTreeViewAdv.Nodes.Count - 1)
                    MainForm.AchTreeViewAdv.ActiveNode.BringIntoView()
                    MainForm.AchTreeViewAdv.SelectedNode.BringIntoView()
                End If
            End If
        Finally
            ' Pairs with BeginUpdate, SuspendLayout and Hide above, also when a line throws.
            MainForm.AchTreeViewAdv.EndUpdate()
            MainForm.AchTreeViewAdv.ResumeLayout()
            MainForm.AchTreeViewAdv.Show()

            ' Closing the dialog here covers both the normal end and a thrown exception.
            DialogLoading.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Colours nodes whose text contains the search box text. Unlike the LCase tests elsewhere,
    ''' this match is case-sensitive. Each node is added to SelectedNodes and SelectedNode is then
    ''' tested. For every root, levels one and two of all roots are walked again, so each child and
    ''' grandchild is tested once per root. A match also expands its parent.
    ''' </summary>
    Public Sub TreeViewAdvSearch()
        MainForm.AchTreeViewAdv.BeginUpdate()
        MainForm.AchTreeViewAdv.SuspendLayout()
        MainForm.AchTreeViewAdv.Hide()

        For Each node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In MainForm.AchTreeViewAdv.Nodes
            MainForm.AchTreeViewAdv.SelectedNodes.Add(node)

            If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains(MainForm.AchievementsSearchTextBox.Text) Then
                MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
            End If

            For lev1 As Int32 = 0 To MainForm.AchTreeViewAdv.Nodes.Count - 1
                For Each node1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In MainForm.AchTreeViewAdv.Nodes(lev1).Nodes
                    MainForm.AchTreeViewAdv.SelectedNodes.Add(node1)

                    If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains(MainForm.AchievementsSearchTextBox.Text) Then
                        MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
                        MainForm.AchTreeViewAdv.SelectedNode.Parent.Expand()
                    End If

                    For lev2 As Int32 = 0 To MainForm.AchTreeViewAdv.Nodes(lev1).Nodes.Count - 1
                        For Each node2 As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In MainForm.AchTreeViewAdv.Nodes(lev1).Nodes(lev2).Nodes
                            MainForm.AchTreeViewAdv.SelectedNodes.Add(node2)
                            If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains(MainForm.AchievementsSearchTextBox.Text) Then
                                MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
                                MainForm.AchTreeViewAdv.SelectedNode.Parent.Expand()
                            End If
                        Next
                    Next
                Next
            Next


            ' A separate check for the literal text General shows a message box with the node
            ' text.
            If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains("General") Then
                MessageBox.Show("Match: " & MainForm.AchTreeViewAdv.SelectedNode.Text)
            End If

            ' The selection is then extended down the chain of last children below this root, and
            ' the root itself is taken out of the selection.
            Dim lastNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = node.LastNode
            Do While lastNode IsNot Nothing
                MainForm.AchTreeViewAdv.ExtendSelectionTo(lastNode)
                lastNode = lastNode.LastNode
            Loop
            MainForm.AchTreeViewAdv.SelectedNodes.Remove(node)
        Next node

        MessageBox.Show("hello world")
        ' The selection built up during the walk is cleared before the control is redrawn and
        ' shown.
        MainForm.AchTreeViewAdv.SelectedNodes.Clear()

        MainForm.AchTreeViewAdv.EndUpdate()
        MainForm.AchTreeViewAdv.ResumeLayout()
        MainForm.AchTreeViewAdv.Show()
    End Sub

    ''' <summary>
    ''' Each call appends one more root named "Parent node" at the end of the tree.
    ''' </summary>
    Public Sub Testval()
        Dim childNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("x")

        Dim parentNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Parent node")
        MainForm.AchTreeViewAdv.Nodes.Add(parentNode)
    End Sub

    ''' <summary>
    ''' Searches the tree as it stands instead of rebuilding it. Matches are collected into
    ''' matchedNodes, given a yellow back colour, and listed as paths in the results box, with the
    ''' number of listed lines shown in the group box title.
    ''' </summary>
    Public Sub SearchAdvAch()
        Dim matchCount As Integer = 0
        Dim previousFullPath As String = ""
        Dim firstMatchNode As TreeNode = Nothing
        Dim searchResults As Int32 = 0

        DialogLoading.Text = "Searching..."
        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 20

        MainForm.AchievementsSearchResultsTextBox.Clear()

        MainForm.AchTreeViewAdv.Visible = False 'Hide the controlled treeview
        matchedNodes.Clear() 'Clear the cache

        ' The helper is bound to this tree. Find and FindAll below look for the fixed text General
        ' as whole node text across the whole tree, whatever the search box holds.
        Dim findDialog As TreeViewAdvFindReplaceDialog = New TreeViewAdvFindReplaceDialog(MainForm.AchTreeViewAdv) 'Initialize the find/replace dialog helper for the treeview

        'Show the find dialog on the TreeViewAdv control and search for the next match.
        findDialog.Find("General", Syncfusion.Windows.Forms.Tools.TreeViewSearchOption.MatchWholeText, Syncfusion.Windows.Forms.Tools.TreeViewSearchRange.TreeView)

        'Show the find dialog on the TreeViewAdv control and search for all the match nodes on the treeview.
        findDialog.FindAll("General", Syncfusion.Windows.Forms.Tools.TreeViewSearchOption.MatchWholeText, Syncfusion.Windows.Forms.Tools.TreeViewSearchRange.TreeView)

        ' With at least two roots, the second root (index 1) is selected and given a yellow
        ' background.
        If MainForm.AchTreeViewAdv.Nodes.Count > 1 Then
            MainForm.AchTreeViewAdv.SelectedNode = MainForm.AchTreeViewAdv.Nodes(1)
            MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
        End If

        ' An empty search box skips the scan, because every text contains the empty string and
        ' every node would match. matchedNodes then stays empty and the no-match message is shown.
        If Not String.IsNullOrEmpty(MainForm.AchievementsSearchTextBox.Text) Then
            MainForm.AchTreeViewAdv.BeginUpdate()
            Dim level2Index As Int32 = 0
            For Each level1Node As TreeNodeAdv In MainForm.AchTreeViewAdv.Nodes
                ' FindRecursive checks the root and then each subtree depth-first, so matches are
                ' appended in tree order, with parents before their descendants.
                FindRecursive(level1Node)
                Dim subnodes As Integer
                ' level2Index moves in step with the For Each, so it is the position of level1Node
                ' among the roots.
                subnodes = MainForm.AchTreeViewAdv.Nodes(level2Index).Nodes.Count

                If subnodes > 0 Then
                    For x As Int32 = 1 To subnodes
                    Next
                End If

                level2Index = level2Index + 1

                For lev3 As Int32 = 0 To subnodes - 1
                Next
            Next
        End If

        MainForm.AchTreeViewAdv.EndUpdate()

        DialogLoading.LoadingProgressBar.Value = 50


        ' matchCount counts every matched node, while searchResults counts only the lines written
        ' to the results box.
        For Each node In matchedNodes
            node.BackColor = System.Drawing.Color.Yellow
            matchCount += 1
            If firstMatchNode Is Nothing Then firstMatchNode = node

            ' Equal consecutive paths are written once. Because previousFullPath is reset to an
            ' empty string, a third equal path is written again: A, A, A gives two lines.
            If previousFullPath = node.FullPath Then
                previousFullPath = ""
            Else
                ' FullPath joins ancestor texts with the tree's path separator. Replacing the
                ' backslash turns "Alpha\One" into " • Alpha > One".
                MainForm.AchievementsSearchResultsTextBox.Text &= " • " & node.FullPath.Replace("\", " > ") & vbNewLine
                previousFullPath = node.FullPath
                searchResults = searchResults + 1
            End If

        Next node

        DialogLoading.LoadingProgressBar.Value = 70

        MainForm.AchTreeViewAdv.Refresh()
        If matchCount = 0 Then
            MainForm.AchievementsSearchResultsTextBox.Text = "No match found for: " & MainForm.AchievementsSearchTextBox.Text
        Else
            'Select the parent so that the first match is visible.
            Dim first = firstMatchNode.Parent
        End If

        ' The title shows searchResults, the number of listed lines, not matchCount.
        MainForm.AchSearchResultsGroupBox.Text = "Search results (" & searchResults & " matches):"

        MainForm.AchTreeViewAdv.Visible = True
        ' Focus goes back to the search box so another search can be typed straight away.
        MainForm.AchievementsSearchTextBox.Select()

        DialogLoading.LoadingProgressBar.Value = 100
        DialogLoading.Close()
    End Sub


    ''' <summary>
    ''' Resets the node's back colour to white before testing, so earlier highlights are cleared on
    ''' every node visited. It then adds the node to matchedNodes if its lowercased text contains
    ''' the lowercased search text, and recurses into each child.
    ''' </summary>
    Public Sub FindRecursive(ByVal treeNode As System.Windows.Forms.TreeNode)
        treeNode.BackColor = Color.White

        Dim node_text As String = LCase(treeNode.Text)
        ' The search text is read from the box and lowercased again for each node visited.
        Dim search_value As String = LCase(MainForm.AchievementsSearchTextBox.Text)

        If node_text.Contains(search_value) Then
            matchedNodes.Add(treeNode)
        End If

        For Each tn As TreeNode In treeNode.Nodes
            FindRecursive(tn)
        Next
    End Sub

    ''' <summary>
    ''' Shows the text being searched for in a message box whenever it handles a before-find event.
    ''' </summary>
    Private Sub AchTreeViewAdv_OnNodeBeforeFind(ByVal sender As Object, ByVal e As TreeNodeAdvBeforeFindArgs)
        Dim node As TreeNodeAdv = e.Node

        MessageBox.Show(e.SearchText)

        If e.Cancel = True Then
        End If

    End Sub

    ''' <summary>
    ''' Visits each top-level node and then, through ExtendSelectionTo, the chain of last children
    ''' below it, testing SelectedNode at each step with a case-sensitive Contains; other branches
    ''' are not visited. Matches get a yellow background and an expanded parent, and the selection
    ''' is cleared at the end.
    ''' </summary>
    Public Sub AchTreeViewSearch()
        For Each node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In MainForm.AchTreeViewAdv.Root.Nodes
            MainForm.AchTreeViewAdv.SelectedNodes.Add(node)

            If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains(MainForm.AchievementsSearchTextBox.Text) Then
                MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
                MainForm.AchTreeViewAdv.SelectedNode.Parent.Expand()
            End If

            Dim lastNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = node.LastNode
            Do While lastNode IsNot Nothing
                MainForm.AchTreeViewAdv.ExtendSelectionTo(lastNode)
                ' The next node is taken before the test, so the loop stops once the reached node
                ' has no children.
                lastNode = lastNode.LastNode

                If MainForm.AchTreeViewAdv.SelectedNode.Text.Contains(MainForm.AchievementsSearchTextBox.Text) Then
                    MainForm.AchTreeViewAdv.SelectedNode.Background = New BrushInfo(Color.Yellow)
                    MainForm.AchTreeViewAdv.SelectedNode.Parent.Expand()
                End If
            Loop

        Next node

        MainForm.AchTreeViewAdv.SelectedNodes.Clear()

    End Sub

    'Find recursively
    Public Sub FindRecursiveAdv(ByVal treeNode As System.Windows.Forms.TreeNode)
        ' Same walk as FindRecursive: it resets each node to white, appends matches depth-first to
        ' the shared matchedNodes, and recurses into the children.
        treeNode.BackColor = Color.White

        Dim node_text As String = LCase(treeNode.Text)
        Dim search_value As String = LCase(MainForm.AchievementsSearchTextBox.Text)

        If node_text.Contains(search_value) Then
            matchedNodes.Add(treeNode)
        End If

        For Each tn As TreeNode In treeNode.Nodes
            FindRecursiveAdv(tn)
        Next
    End Sub

    ''' <summary>
    ''' Gives an orange background brush to any node that is the third or fifth child of its parent
    ''' (Index 2 or 4), at every level; all other nodes are left unchanged.
    ''' </summary>
    Private Sub AchtreeViewAdv_NodeBackgroundPaint(ByVal sender As [Object], ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvPaintBackgroundEventArgs)
        If e.Node.Index = 2 Or e.Node.Index = 4 Then
            Dim orangeBrush As New BrushInfo(Color.Orange)
            e.BrushInfo = orangeBrush
        End If
    End Sub


End Module
