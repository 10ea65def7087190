Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' The character view: toolbar buttons, the Worn grid, the raw tabs and the achievements tree.
''' </summary>
Public Class CharacterViewTests

    ''' <summary>
    ''' Bob and Alice, plus an optional third character such as "Carl [Bertox]", saved into the
    ''' "view" folder. Their order decides which toolbar button (1, 2 or 3) shows whom.
    ''' </summary>
    Private Function StartBobAndAlice(Optional extra As String = Nothing) As MainForm
        Dim characters As New List(Of String) From {"Bob [Antonius]", "Alice [Bertox]"}
        If extra IsNot Nothing Then characters.Add(extra)
        SaveSettings(OutputFolder("view"), characters.ToArray())
        Return StartMainForm()
    End Function

    ''' <summary>
    ''' Starts with one character, Dana on Bertox, whose file of the given kind holds the lines
    ''' ("|" stands for a tab).
    ''' </summary>
    Private Function StartDana(kind As String, ParamArray lines() As String) As MainForm
        ' Only one file is written for Dana. Its name follows "<Name>_<server in lower
        ' case>-<kind>.txt", for example "Dana_bertox-Inventory.txt", the same pattern the raw
        ' tabs' titles show. Other kinds of file are absent.
        Dim folder = OutputFolder("dana", "Dana")
        ' The pipe-to-tab swap keeps test lines readable: "Wrist|Iron Bracer|1004|1|0" becomes
        ' five tab-separated fields, and "C||Turn the lock" gets two tabs in a row.
        File.WriteAllLines(Path.Combine(folder, "Dana_bertox-" & kind & ".txt"), lines.Select(Function(line) line.Replace("|", vbTab)))
        SaveSettings(folder, "Dana [Bertox]")
        Return StartMainForm()
    End Function

    Private Function ShowAchievements(form As MainForm) As TreeViewAdv
        ' Opens the Achievements tab the way a user would before handing back the tree, so every
        ' tree test goes through that tab.
        form.TabControlCharacter1.SelectedTab = form.AchievementsTabPage
        Return form.AchTreeViewAdv
    End Function

    ''' <summary>
    ''' Depth-first walk where each node comes before its own children. The result holds every node
    ''' at any depth, which the highlight and collapse checks need because matches sit on several
    ''' levels.
    ''' </summary>
    Private Function AllNodes(nodes As TreeNodeAdvCollection) As List(Of TreeNodeAdv)
        Dim found As New List(Of TreeNodeAdv)
        For Each node As TreeNodeAdv In nodes
            found.Add(node)
            found.AddRange(AllNodes(node.Nodes))
        Next
        Return found
    End Function

    <Fact>
    Sub CharacterButton_ShowsThatCharactersWornItemsAndFiles()
        Dim form = StartBobAndAlice()
        ' Clicking button 2 switches the whole view to Alice: the checked button, the Worn grid
        ' header and rows, and the three raw tabs. Each tab title is the file name followed by a
        ' date that contains the current year.
        form.ToolStripButtonCharacter2.PerformClick()

        Assert.True(form.ToolStripButtonCharacter2.Checked)
        Assert.False(form.ToolStripButtonCharacter1.Checked)
        Assert.Equal("Alice", form.WornDataGridView.Columns(0).HeaderText)
        Assert.Equal({"Left Ear", "Pearl Earring", "1101"}, {form.WornDataGridView.Rows(0).Cells(0).Value, form.WornDataGridView.Rows(0).Cells(1).Value, form.WornDataGridView.Rows(0).Cells(2).Value})
        Assert.Equal("Oak Staff", form.WornDataGridView.Rows(19).Cells(1).Value)
        Assert.StartsWith("Alice_bertox-Inventory.txt ", form.C1RawInvTabPage.Text)
        Assert.Contains(CStr(Now.Year), form.C1RawInvTabPage.Text)
        Assert.Contains("Pearl Earring", form.CharacterInventoryTextBox.Text)
        Assert.StartsWith("Alice_bertox-RealEstate.txt ", form.C1RawRETabPage.Text)
        Assert.Contains(CStr(Now.Year), form.C1RawRETabPage.Text)
        Assert.Contains("Straw Bed", form.RETextBox.Text)
        Assert.StartsWith("Alice_bertox-Achievements.txt ", form.RawAchTabPage.Text)
        Assert.Contains(CStr(Now.Year), form.RawAchTabPage.Text)
        Assert.Contains("Explore the Plains", form.RawAchTextBox.Text)
        Assert.Equal("Alice's Achievements", form.CharacterNameLabel.Text)
    End Sub

    <Fact>
    Sub WornGrid_PutsPairedSlotsLeftThenRightAndLeavesZeroIdsEmpty()
        Dim form = StartBobAndAlice()
        ' Reads one Worn grid cell. Column 1 is the item name, column 2 its ID, and columns 5 and
        ' 6 the first augment's name and ID.
        Dim cell = Function(row As Integer, column As Integer) form.WornDataGridView.Rows(row).Cells(column).Value

        ' Paired slots get one row per side, left first: the ears are on rows 0 and 3, the wrists
        ' on 10 and 11, and the fingers on 16 and 17.
        Assert.Equal({"Silver Earring", "Gold Earring"}, {cell(0, 1), cell(3, 1)})
        Assert.Equal({"Minor Stone", "2001"}, {cell(0, 5), cell(0, 6)})
        Assert.Equal({"Iron Bracer", "Copper Bracer"}, {cell(10, 1), cell(11, 1)})
        Assert.Equal({"Ring of Ages", "Band of Light"}, {cell(16, 1), cell(17, 1)})
        ' Band of Light has ID 0, so its ID cell is left as Nothing rather than showing "0".
        Assert.Null(cell(17, 2))
        ' A slot with no item reads "Empty" and has no ID.
        Assert.Equal("Empty", cell(2, 1))
        Assert.Null(cell(2, 2))
        Assert.Equal({"Bob's Sword [Fine]", "1007", "Glowing Stone"}, {cell(19, 1), cell(19, 2), cell(19, 9)})
    End Sub

    <Fact>
    Sub WornGrid_PutsTheRightWristAndRingAugmentsOnTheirOwnRow()
        ' Dana's file lists each of Wrist and Fingers twice. An augment line ("Wrist-Slot1",
        ' "Fingers-Slot1") follows the second item of its pair.
        Dim form = StartDana("Inventory", "Location|Name|ID|Count|Slots", "Wrist|Iron Bracer|1004|1|0", "Wrist|Copper Bracer|1005|1|1",
                             "Wrist-Slot1|Tiny Gem|2003|1|0", "Fingers|Ring of Ages|1006|1|0", "Fingers|Band of Light|1008|1|1",
                             "Fingers-Slot1|Small Gem|2004|1|0", "General 1|Backpack|1010|1|8")
        Dim cell = Function(row As Integer, column As Integer) form.WornDataGridView.Rows(row).Cells(column).Value

        ' Each augment appears on the row of the right-hand item (11 and 17), and the left-hand
        ' rows 10 and 16 get no augment at all.
        Assert.Equal({"Copper Bracer", "Tiny Gem", "2003"}, {cell(11, 1), cell(11, 5), cell(11, 6)})
        Assert.Equal({"Band of Light", "Small Gem", "2004"}, {cell(17, 1), cell(17, 5), cell(17, 6)})
        Assert.Null(cell(10, 5))
        Assert.Null(cell(16, 5))
    End Sub

    <Fact>
    Sub CharacterWithoutFiles_ShowsNotFound()
        ' Carl is the third character and has no files, so button 3 shows what the view does when
        ' every file is missing.
        Dim form = StartBobAndAlice("Carl [Bertox]")
        form.ToolStripButtonCharacter3.PerformClick()

        ' The exact endings are checked, including the two spaces before "(not found)" in the
        ' Inventory title, where the other titles have one.
        Assert.EndsWith("Carl_bertox-Inventory.txt  (not found)", form.C1RawInvTabPage.Text)
        Assert.EndsWith("Carl_bertox-RealEstate.txt (not found)", form.C1RawRETabPage.Text)
        Assert.EndsWith("Carl_bertox-Achievements.txt (not found)", form.RawAchTabPage.Text)
        Assert.EndsWith("Carl_bertox-RealEstate.txt cannot be found.", form.RETextBox.Text)
        Assert.Equal("The file Carl_bertox-Achievements.txt cannot be found.", form.RawAchTextBox.Text)
        ' A missing inventory leaves its text box empty instead of showing a message like the
        ' other two, and the tree has no nodes.
        Assert.Equal("", form.CharacterInventoryTextBox.Text)
        Assert.Equal(0, ShowAchievements(form).Nodes.Count)
    End Sub

    <Fact>
    Sub AchievementsTab_ShowsTheTreeAndAClickTogglesANode()
        Dim tree = ShowAchievements(StartBobAndAlice())

        ' Four levels: roots (General, Plains), their children, entries, and sub-entries under an
        ' entry.
        Assert.Equal({"General", "Plains"}, tree.Nodes.Cast(Of TreeNodeAdv).Select(Function(node) node.Text))
        Dim exploration = tree.Nodes(0).Nodes(0)
        Assert.Equal({"Exploration", "Plains Hunter"}, tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Select(Function(node) node.Text))
        Assert.Equal({"Explore the Plains", "Explore the Forest"}, exploration.Nodes.Cast(Of TreeNodeAdv).Select(Function(node) node.Text))
        Assert.Equal({"Visit the Plains gate", "Visit the Forest tower"}, exploration.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Select(Function(node) node.Text))
        ' Completed, incomplete and locked entries each have their image.
        Assert.Equal({1, 2, 3, 4}, {exploration.ImageIndex, exploration.Nodes(0).ImageIndex, exploration.Nodes(1).ImageIndex, tree.Nodes(0).Nodes(1).Nodes(0).ImageIndex})

        ' Plains starts collapsed. The click point, 5 pixels inside its bounds, lies on the label
        ' rather than the plus/minus glyph, for which the tree reports no node. Raise calls the
        ' protected OnMouseClick directly, so the form's own click handling has to do the
        ' expanding.
        Dim root = tree.Nodes(1)
        Assert.False(root.Expanded)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, root.Bounds.X + 5, root.Bounds.Y + 5, 0)
        Raise(tree, "OnMouseClick", click)
        Assert.True(root.Expanded)
    End Sub

    <Fact>
    Sub AchievementsTree_PutsEachEntryUnderItsOwnChildAndGroup()
        ' Header lines are "Root: Child". Entries are a letter, then a tab, then the text. Two
        ' tabs put an entry under the one before it. "General: Quests" appears twice and "Lore"
        ' appears under two roots.
        Dim form = StartDana("Achievements", "General: Travel", "L|Cross the bridge", "General: Quests", "C|Find the key", "C|Open the door",
                             "C||Turn the lock", "General: Quests", "I|Leave the room", "General: Lore", "C|Read the book", "C|Write the book",
                             "I||Write chapter one", "Plains: Lore", "C|Tame the horse")
        Dim tree = ShowAchievements(form)
        ' Lists the texts of one level's nodes in order, so each level can be compared as a
        ' sequence.
        Dim texts = Function(nodes As TreeNodeAdvCollection) nodes.Cast(Of TreeNodeAdv).Select(Function(node) node.Text)

        ' Roots keep the order they are first met in the file.
        Assert.Equal({"General", "Plains"}, texts(tree.Nodes))
        ' A child line seen again adds nothing, and the next child still follows it.
        Assert.Equal({"Travel", "Quests", "Lore"}, texts(tree.Nodes(0).Nodes))
        Assert.Equal({"Find the key", "Open the door", "Leave the room"}, texts(tree.Nodes(0).Nodes(1).Nodes))
        ' A double-tab entry goes under the entry just before it, even when an earlier one has none.
        Assert.Equal({"Turn the lock"}, texts(tree.Nodes(0).Nodes(1).Nodes(1).Nodes))
        ' A new root gets its own first child, whatever the last child of the root before it was.
        Assert.Equal({"Lore"}, texts(tree.Nodes(1).Nodes))
        Assert.Equal({"Tame the horse"}, texts(tree.Nodes(1).Nodes(0).Nodes))

        ' The first match is selected, also when it is an entry under a later child.
        form.AchievementsSearchTextBox.Text = "horse"
        form.SearchAchievementsButton.PerformClick()
        Assert.Equal("Tame the horse", tree.SelectedNode.Text)
    End Sub

    <Fact>
    Sub Search_HighlightsAndListsEveryMatchAtEachLevel()
        Dim form = StartBobAndAlice()
        Dim tree = ShowAchievements(form)
        form.AchievementsSearchTextBox.Text = "plains"
        form.SearchAchievementsButton.PerformClick()

        ' Nodes highlighted yellow, collected by the depth-first walk, so their order is the
        ' tree's own order.
        Dim yellow = AllNodes(tree.Nodes).Where(Function(node) node.BackColor = Color.Yellow).Select(Function(node) node.Text)
        ' Blank lines are dropped, leading and trailing spaces and bullets trimmed, and the lines
        ' sorted, so the check depends only on each match's path joined by " > ", not on the
        ' results' layout or order.
        Assert.Equal({"General > Exploration > Explore the Plains", "General > Exploration > Explore the Plains > Visit the Plains gate", "General > Plains Hunter", "Plains"},
                     form.AchievementsSearchResultsTextBox.Lines.Where(Function(line) line <> "").Select(Function(line) line.Trim(" "c, "•"c)).OrderBy(Function(line) line))
        ' Four matches on four levels: an entry, its sub-entry, a child and a root. Every level is
        ' searched, not just the leaves.
        Assert.Equal({"Explore the Plains", "Visit the Plains gate", "Plains Hunter", "Plains"}, yellow)
        Assert.Equal("Search results (4 matches for 'plains'):", form.AchSearchResultsGroupBox.Text)
        ' The first yellow node in tree order is selected.
        Assert.Equal("Explore the Plains", tree.SelectedNode.Text)
        ' Exploration is opened because matches lie below it. Explore the Plains is also expanded,
        ' because its sub-entry matched too.
        Assert.True(tree.Nodes(0).Nodes(0).Expanded)
        Assert.True(tree.Nodes(0).Nodes(0).Nodes(0).Expanded)
    End Sub

    <Fact>
    Sub SearchWithEnter_ThenClearAndCollapse()
        Dim form = StartBobAndAlice()
        Dim tree = ShowAchievements(form)
        form.AchievementsSearchTextBox.Text = "forest"
        ' Enter in the search box starts the same search as the button. Raise calls the box's
        ' protected OnKeyDown.
        Raise(form.AchievementsSearchTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Search results (3 matches for 'forest'):", form.AchSearchResultsGroupBox.Text)

        ' Clearing resets the group box title and the results text, and removes every highlight at
        ' every level.
        form.ClearAchieveSearchButton.PerformClick()
        Assert.Equal("Search results:", form.AchSearchResultsGroupBox.Text)
        Assert.Equal("", form.AchievementsSearchResultsTextBox.Text)
        Assert.DoesNotContain(AllNodes(tree.Nodes), Function(node) node.BackColor = Color.Yellow)

        tree.Nodes(0).Expand()
        tree.Nodes(0).Nodes(0).Expand()
        ' Collapse closes nodes below the roots as well, then selects the first root.
        form.TreeViewCollapseButton.PerformClick()
        Assert.DoesNotContain(AllNodes(tree.Nodes), Function(node) node.Expanded)
        Assert.Same(tree.Nodes(0), tree.SelectedNode)
    End Sub

    <Fact>
    Sub SearchPlaceholder_IsNotSearched()
        Dim form = StartBobAndAlice()
        ShowAchievements(form)
        ' The placeholder is "Search" followed by ten spaces. Pressing search with it still in the
        ' box must give no results and keep the plain title.
        Assert.Equal("Search" & Space(10), form.AchievementsSearchTextBox.Text)
        form.SearchAchievementsButton.PerformClick()
        Assert.Equal("Search results:", form.AchSearchResultsGroupBox.Text)
        Assert.Equal("", form.AchievementsSearchResultsTextBox.Text)
    End Sub

    <Fact>
    Sub ShowHideIDs_TogglesTheIdColumns()
        Dim form = StartBobAndAlice()
        ' The starting state is recorded rather than assumed, so the test holds whatever the saved
        ' setting is.
        Dim before = form.DataGridViewTextBoxColumn11.Visible
        form.ShowHideIDButton.PerformClick()
        Assert.NotEqual(before, form.DataGridViewTextBoxColumn11.Visible)
        ' Both ID columns flip together on one click.
        Assert.Equal(form.DataGridViewTextBoxColumn11.Visible, form.ColumnSlot6ID.Visible)
        form.ShowHideIDButton.PerformClick()
        Assert.Equal(before, form.DataGridViewTextBoxColumn11.Visible)
    End Sub

    <Fact>
    Sub TreeResize_ScrollsByTheVisibleRows()
        Dim tree = ShowAchievements(StartBobAndAlice())
        ' After a resize the tree scrolls by one screen of visible rows. The check for a value
        ' above zero keeps the equality from passing with both values at 0.
        tree.Height = 400
        Assert.Equal(tree.VisibleCount, tree.VScrollIncrement)
        Assert.True(tree.VScrollIncrement > 0)
    End Sub

End Class
