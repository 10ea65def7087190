''' <summary>
''' All Items: the grid of every item, its search, the filter by character and storage, and the
''' item links.
''' </summary>
Public Class AllItemsTests

    ''' <summary>
    ''' Shared setup for most tests here: saves Bob on Antonius and Alice on Bertox into the
    ''' "allitems" output folder, starts the main form, then clicks All Items so the grid tab is the
    ''' one shown.
    ''' </summary>
    Private Function ShowAllItems() As MainForm
        SaveSettings(OutputFolder("allitems"), "Bob [Antonius]", "Alice [Bertox]")
        Dim form = StartMainForm()
        form.ButtonAllItems.PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' Reads column 0 (the item name) of every row the grid holds, in display order, so assertions
    ''' compare both which rows remain after a search and the order they appear in.
    ''' </summary>
    Private Function GridNames(form As MainForm) As List(Of String)
        Return form.DataGridViewAllItems.Rows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(0).Value)).ToList()
    End Function

    ''' <summary>
    ''' The filter window is handled inside the WhileModal callback, while it is open: the caller
    ''' sets the choices, then Apply closes it. The window's earlier choices carry over between
    ''' openings, so each call only changes what differs from the previous step.
    ''' </summary>
    Private Sub Filter(form As MainForm, setChoices As Action(Of AllItemsFilterForm))
        WhileModal(AddressOf form.FilterByCharButton.PerformClick,
            Sub(window)
                Dim choices = CType(window, AllItemsFilterForm)
                setChoices(choices)
                choices.ButtonApplyFilter.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Sub AllItems_ListsEveryItemOfEveryCharacterWithCounts()
        Dim form = ShowAllItems()

        Assert.Same(form.AllItemsTabPage, form.TabControlInventory.SelectedTab)
        Assert.True(form.TextBoxSearch.Visible)
        ' Rows and items differ: there are 24 grid rows but 122 items. For example, the three
        ' "stone" rows count as 5 items, so the item label adds up a count per row rather than
        ' counting rows.
        Assert.Equal(24, form.DataGridViewAllItems.Rows.Count)
        Assert.Equal("Rows: 24", form.LabelNumberOfRows.Text)
        Assert.Equal("Items: 122", form.LabelNumberOfItems.Text)
        Dim lamp = form.DataGridViewAllItems.Rows.Cast(Of DataGridViewRow).Single(Function(row) CStr(row.Cells(0).Value) = "Stone Lamp")
        ' Checks the Stone Lamp row cell by cell. Column 4 holds the owner together with the
        ' storage, as in "Bob (Real Estate)", which is also how the character filter below tells
        ' rows apart by owner.
        Assert.Equal({"Bob (Real Estate)", "Antonius", "Neighborhood 1", "3", "Cozy Cottage", "Bob", "20002"},
                     {4, 5, 6, 7, 9, 10, 11}.Select(Function(column) CStr(lamp.Cells(column).Value)))
        Assert.Equal("2", CStr(form.DataGridViewAllItems.Rows.Cast(Of DataGridViewRow).Single(Function(row) CStr(row.Cells(0).Value) = "Bob's Sword [Fine]").Cells(8).Value))

        ' Going to a character view hides the search box again, so its visibility follows the All
        ' Items tab.
        form.ToolStripButtonCharacter1.PerformClick()
        Assert.False(form.TextBoxSearch.Visible)
    End Sub

    <Fact>
    Sub Search_FiltersByNameWithQuotesBracketsAndExactMatch()
        Dim form = ShowAllItems()

        ' Setting the text alone re-filters, with no button press. Matching ignores case, since
        ' "stone" finds "Stone Lamp". Once a search is active, the labels switch to the "shown /
        ' total" form.
        form.TextBoxSearch.Text = "stone"
        Assert.Equal({"Minor Stone", "Glowing Stone", "Stone Lamp"}, GridNames(form))
        Assert.Equal("Rows: 3 / 24", form.LabelNumberOfRows.Text)
        Assert.Equal("Items: 5 / 122", form.LabelNumberOfItems.Text)
        Assert.True(form.ButtonSearch.Enabled)

        ' An apostrophe and square brackets match as literal text, so the search does not treat
        ' them as pattern characters.
        form.TextBoxSearch.Text = "Bob's"
        Assert.Equal({"Bob's Sword [Fine]"}, GridNames(form))
        form.TextBoxSearch.Text = "[Fine]"
        Assert.Equal({"Bob's Sword [Fine]"}, GridNames(form))

        form.TextBoxSearch.Text = "Bread"
        ' With Exact Match only whole names count: both "Bread" rows stay, and "Brea" matches
        ' nothing, although it is part of "Bread".
        form.CheckBoxExactMatch.Checked = True
        Assert.Equal({"Bread", "Bread"}, GridNames(form))
        form.TextBoxSearch.Text = "Brea"
        Assert.Empty(GridNames(form))

        ' The search button works as a clear. It empties the text, unticks Exact Match, brings
        ' back all 24 rows with the plain "Rows: 24" label, and disables itself until there is
        ' text again.
        form.ButtonSearch.PerformClick()
        Assert.Equal("", form.TextBoxSearch.Text)
        Assert.False(form.CheckBoxExactMatch.Checked)
        Assert.Equal(24, form.DataGridViewAllItems.Rows.Count)
        Assert.Equal("Rows: 24", form.LabelNumberOfRows.Text)
        Assert.False(form.ButtonSearch.Enabled)
    End Sub

    <Fact>
    Sub FilterByCharacterAndStorage_RemovesExactlyThoseRows()
        Dim form = ShowAllItems()

        ' Unticking entry 1, the second character, removes Alice's rows: 24 − 19 = 5 rows. Their
        ' column 4 starts with her name.
        Filter(form, Sub(choices) choices.CheckedListBoxCharFilter.SetItemChecked(1, False))
        Assert.Equal("Filter On", form.LabelFilterState.Text)
        Assert.Equal(19, form.DataGridViewAllItems.Rows.Count)
        Assert.DoesNotContain(form.DataGridViewAllItems.Rows.Cast(Of DataGridViewRow), Function(row) CStr(row.Cells(4).Value).StartsWith("Alice"))

        Filter(form, Sub(choices)
                         ' Ticking Alice again and dropping only Shared Bank leaves 23 rows, so
                         ' exactly one row, Rations, is in the shared bank.
                         choices.CheckedListBoxCharFilter.SetItemChecked(1, True)
                         choices.CheckBoxSharedBank.Checked = False
                     End Sub)
        Assert.Equal(23, form.DataGridViewAllItems.Rows.Count)
        Assert.DoesNotContain("Rations", GridNames(form))

        Filter(form, Sub(choices)
                         choices.CheckBoxSharedBank.Checked = True
                         choices.CheckBoxDragonsHoard.Checked = False
                         choices.CheckBoxTradeskillDepot.Checked = False
                         choices.CheckBoxREFilter.Checked = False
                     End Sub)
        ' Dropping Dragon's Hoard, Tradeskill Depot and Real Estate together removes 5 rows (24 →
        ' 19), Dragon Scale among them.
        Assert.Equal(19, form.DataGridViewAllItems.Rows.Count)
        Assert.DoesNotContain("Dragon Scale", GridNames(form))

        Filter(form, Sub(choices)
                         choices.CheckBoxDragonsHoard.Checked = True
                         choices.CheckBoxTradeskillDepot.Checked = True
                         choices.CheckBoxREFilter.Checked = True
                     End Sub)
        ' With every box ticked again the state reads Filter Off, but the labels keep the "24 /
        ' 24" form instead of the plain "Rows: 24" shown before any filter was applied.
        Assert.Equal("Filter Off", form.LabelFilterState.Text)
        Assert.Equal(24, form.DataGridViewAllItems.Rows.Count)
        Assert.Equal("Rows: 24 / 24", form.LabelNumberOfRows.Text)
        Assert.Equal("Items: 122 / 122", form.LabelNumberOfItems.Text)
    End Sub

    <Fact>
    Sub AllItemsWithoutCharacters_SaysSo()
        SaveSettings(OutputFolder("nocharacters"), "Bob [Antonius]")
        Dim form = StartMainForm()
        ' The count is forced to 0 after start-up, although one character is saved. The only
        ' message box that opens must therefore be the no-characters warning.
        TotalNumberOfCharacters = 0
        Assert.Equal({"No characters have been set, therefore there are no items to show."}, WhileModal(AddressOf form.ButtonAllItems.PerformClick))
    End Sub

    <Fact>
    Sub AllItemsOfCharactersWithoutFiles_ShowsAnEmptyGrid()
        ' Carl gets an output folder but no item files, so All Items must open an empty grid
        ' instead of failing. The filter button still shows, and the loading dialog is not left on
        ' screen.
        SaveSettings(OutputFolder("noitems", "Carl"), "Carl [Bertox]")
        Dim form = StartMainForm()
        form.ButtonAllItems.PerformClick()
        Assert.Same(form.AllItemsTabPage, form.TabControlInventory.SelectedTab)
        Assert.Equal("Rows: 0", form.LabelNumberOfRows.Text)
        Assert.True(form.FilterByCharButton.Visible)
        Assert.False(Forms.DialogLoading.Visible)
    End Sub

    <Fact>
    Sub DownKey_OnAllItemsMovesToTheGrid()
        Dim form = ShowAllItems()
        ' Focus lands in the search box right after All Items opens. Raise calls the form's
        ' protected OnKeyDown by name, so pressing Down moves focus to the grid.
        Assert.Same(form.TextBoxSearch, form.ActiveControl)
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Assert.Same(form.DataGridViewAllItems, form.ActiveControl)
    End Sub

    <Fact>
    Sub ItemLinks_ReachTheBrowserForTheClickedItem()
        Dim form = ShowAllItems()
        ' Index of the Silver Earring row, so the clicks below hit that item whatever the grid
        ' order is.
        Dim row = form.DataGridViewAllItems.Rows.Cast(Of DataGridViewRow).Single(Function(item) CStr(item.Cells(0).Value) = "Silver Earring").Index
        Dim contentClick = Sub(grid As DataGridView, column As Integer, rowIndex As Integer) Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(column, rowIndex))
        ' No browser can be started here: Process.Start refuses the page it is given.
        Dim refused = Sub(click As Action) Assert.Contains("Process.Start", Assert.ThrowsAny(Of Exception)(click).InnerException.StackTrace)

        refused(Sub() contentClick(form.DataGridViewAllItems, form.Link_Button.Index, row))
        refused(Sub() contentClick(form.DataGridViewAllItems, form.MageloButton.Index, row))
        ' Allakhazam goes through the browser form instead.
        contentClick(form.DataGridViewAllItems, form.AllaButton.Index, row)

        ' Switches to Bob's Worn grid with the Magelo choice on. Column 1 is the item name and row
        ' 3 holds Gold Earring, so its link also reaches Process.Start.
        form.ToolStripButtonCharacter1.PerformClick()
        form.ItemMageloRadioButton.Checked = True
        refused(Sub() contentClick(form.WornDataGridView, 1, 3))
        ' Band of Light's ID is 0, so its name opens nothing.
        contentClick(form.WornDataGridView, 1, 17)
    End Sub

End Class
