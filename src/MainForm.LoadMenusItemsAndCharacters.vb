Imports Syncfusion.Tools.Windows
Imports System.IO
Imports Syncfusion.Windows.Forms.Tools
Imports System.IO.Compression
Imports Syncfusion.Collections


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set up double-buffered gridviews for improved performance
        WornDataGridView.DoubleBuffered(True)
        DataGridViewAllItems.DoubleBuffered(True)

        ' Upgrade copies user settings saved under a previous application version into the current
        ' one and reloads them. It runs only while the saved version string is not this version's,
        ' that is on the first start of a new version, and before that string is written.
        If My.Settings.EQIRVersion <> My.Application.Info.Version.ToString Then My.Settings.Upgrade()
        'Set up version for tracking
        My.Settings.EQIRVersion = My.Application.Info.Version.ToString

        'Set up icon and basic components on the form
        Me.Icon = My.Resources.eqir
        ' This placeholder is set before CheckFolderSet and CheckCharacterSet run, so anything
        ' those calls write to the button replaces it.
        ToolStripButtonCharacter1.Text = "<no characters found>"

        'Check that things have been set up already and if not, take the actions below to set it up
        CheckFolderSet()
        ' The folder is checked before the characters, so the character check runs with the folder
        ' setting already in place.
        CheckCharacterSet()

        'Check for a newer version when the user asked for it
        If My.Settings.CheckForUpdate = True Then
            GetCurrentVersion()
            CheckforUpdateForm.Show()
        End If

        'Set up setup help form, which also holds the help hints
        If My.Settings.ShowSetupHelp = True Then
            ' The checkbox is synced to the saved setting before the dialog is shown, so the
            ' dialog opens showing the current choice.
            DialogSetupHelp.ShowSetupHelpCheckBox.CheckState = CheckState.Checked
            ' Show is modeless, so the rest of the load continues while the help dialog is open.
            DialogSetupHelp.Show()
        End If

        'Set up font and color of Achievements search placeholder
        AchievementsSearchTextBox.Text = "Search" & Space(10)
        AchievementsSearchTextBox.ForeColor = Color.Gray

        'Remove bottom border from WornDataGridView
        Me.WornDataGridView.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None

        'Increase scroll rate on Achievement treeview
        AchTreeViewAdv.VScrollIncrement = AchTreeViewAdv.VisibleCount

        'Load collect text page in subscription form, else it takes a long time to load on this form!
        LoadCollectText()

    End Sub


    Private Sub MenuItemExit_Click(sender As Object, e As EventArgs) Handles menuitemExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Takes FormClosingEventArgs, so it handles FormClosing only: Closing may pass a plain
    ''' CancelEventArgs.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AchTreeViewAdv.Nodes.Clear()
    End Sub

    Private Sub OpenFileDialogSetEQFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetEverQuestFolderLocationToolStripMenuItem.Click
        SetupWizardDialog1.LabelSetupWizard1Label2.Text = "Use this window to change the setting of the folder for your EverQuest output files.  By default this is your EverQuest folder." & vbCrLf & vbCrLf &
            "Current output file folder: " & My.Settings.EQFolderLocation
        SetupWizardDialog1.ButtonCancel.Text = "Cancel"
        ' The flag is set before CheckEQFolderLocationConfig is called, so it is already True
        ' while that method runs.
        EQOutputfileLocationChanged = True
        CheckEQFolderLocationConfig()
    End Sub

    Private Sub HelpAboutToolstripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Private Sub AddEditCharactersToolstripMenuItem_Click(sender As Object, e As EventArgs) Handles AddEditCharactersToolStripMenuItem.Click
        CharacterForm.ShowDialog()
    End Sub

    Private Sub DataGridViewAllItems_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAllItems.CellContentClick
        'When clicking on AllaLink, Lucy or Magelo button...must use ID, not items to get correct source on Lucy link
        If e.ColumnIndex = DataGridViewAllItems.Columns("Link_Button").Index And e.RowIndex <> -1 Then
            ' The ID is read from a column a fixed distance to the right of the clicked button,
            ' here nine columns. If Link_Button sits at index 2, the value comes from index 11.
            ' Inserting, removing or reordering columns changes which cell is read.
            Dim strLink As String = DataGridViewAllItems.Rows(e.RowIndex).Cells(e.ColumnIndex + 9).Value ' Get the URL for the appropriate item from the grid
            strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
            Process.Start(strLink)
        End If

        If e.ColumnIndex = DataGridViewAllItems.Columns("MageloButton").Index And e.RowIndex <> -1 Then
            ' The MageloButton offset is eight, one less than Link_Button's nine. Both reach the
            ' same column only while MageloButton sits directly right of Link_Button.
            Dim strLink As String = DataGridViewAllItems.Rows(e.RowIndex).Cells(e.ColumnIndex + 8).Value ' Get the URL for the appropriate item from the grid
            strLink = "https://eq.magelo.com/item/" & strLink
            Process.Start(strLink)
        End If

        If e.ColumnIndex = DataGridViewAllItems.Columns("AllaButton").Index And e.RowIndex <> -1 Then ' Prevent it from executing code for the column header
            ' The AllaButton offset is ten. It lines up with the other two buttons only while
            ' AllaButton sits directly left of Link_Button.
            Dim strLink As String = DataGridViewAllItems.Rows(e.RowIndex).Cells(e.ColumnIndex + 10).Value ' Get the URL for the appropriate item from the grid
            strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
            ' Unlike the other two buttons, this URL is passed to GetLucySource instead of being
            ' opened with Process.Start.
            GetLucySource(strLink)
        End If

    End Sub

    Private Sub SetupHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupHelpToolStripMenuItem.Click
        DialogSetupHelp.Show()
    End Sub

    Private Sub ReloadoutputFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadoutputFilesToolStripMenuItem.Click
        Application.Restart()
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenseToolStripMenuItem.Click
        LicenseForm.Show()
    End Sub

    ''' <summary>
    ''' Each slot and augmentation column keeps its item ID one column to its right (+1). The
    ''' checked radio button picks the site, so each column has one block for each of the three
    ''' sites.
    ''' </summary>
    Private Sub C1WornDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles WornDataGridView.CellContentClick

        'Slot0
        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn9").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then ' Prevent it from executing code for the column header
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            ' The comparison converts the cell text to a number. Only an ID above 0 opens a page,
            ' so a 0 in the ID column opens nothing.
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn9").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn9").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                ' The Alla choice goes through GetLucySource with the same URL form as the Lucy
                ' choice, not through Process.Start.
                GetLucySource(strLink)
            End If
        End If

        'Slot1
        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn12").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then ' Prevent it from executing code for the column header
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn12").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn12").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

        'Slot2
        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn14").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then ' Prevent it from executing code for the column header
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn14").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn14").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

        'Slot3
        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn16").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then ' Prevent it from executing code for the column header
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn16").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("DataGridViewTextBoxColumn16").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

        'Augs
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot3Augmentation").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot3Augmentation").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot3Augmentation").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot5Augmentation").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot5Augmentation").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot5Augmentation").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot6Augmentation").Index And e.RowIndex <> -1 And ItemLucyRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot6Augmentation").Index And e.RowIndex <> -1 And ItemMageloRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://eq.magelo.com/item/" & strLink
                Process.Start(strLink)
            End If
        End If
        If e.ColumnIndex = WornDataGridView.Columns("ColumnSlot6Augmentation").Index And e.RowIndex <> -1 And ItemAllaRadioButton.Checked Then
            Dim strLink As String = WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value ' Get the URL for the appropriate item from the grid
            If strLink > 0 Then
                strLink = "https://lucy.allakhazam.com/item.html?id=" & strLink
                GetLucySource(strLink)
            End If
        End If

    End Sub


    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        SearchAndFilter()
    End Sub

    Private Sub TabControlInventory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlInventory.SelectedIndexChanged
        'Shows the search controls only on the Sort All Items tab
        'and sets focus on the search box there
        If TabControlInventory.SelectedTab Is AllItemsTabPage Then
            ButtonSearch.Visible = True
            TextBoxSearch.Visible = True
            ' Select gives focus to the search box, so typing can start right after switching
            ' tabs.
            TextBoxSearch.Select()
        Else
            ButtonSearch.Visible = False
            TextBoxSearch.Visible = False
        End If
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        'When the user clicks the X on the search button, it clears the search filter, resets the number(s) of rows labels
        'and it resets the search button to the current appearance and then sets focus on the textbox to continue to type in it
        TextBoxSearch.Text = ""
        CheckBoxExactMatch.Checked = False
        ' The row count comes from the whole Items table, not a filtered view. It is formatted
        ' with thousands separators, so 12345 shows as "12,345".
        LabelNumberOfRows.Text = "Rows: " & Format(Me.DataSet1.Items.Count, "#,##0")
        LabelNumberOfItems.Text = "Items: " & Format(TotalNumberOfItems, "#,##0")
        ButtonSearch.Enabled = False
        ButtonSearch.FlatStyle = FlatStyle.Flat
        ButtonSearch.Image = My.Resources.search_glyph
        TextBoxSearch.Select()
    End Sub


    Private Sub ToolStripButtonCharacter1_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter1.Click
        ClearButtons()
        ToolStripButtonCharacter1.Checked = True
        ' This bold font is built from the button's current font. Buttons 2 to 14 all derive
        ' theirs from button 1's font, so they share its family and size.
        ToolStripButtonCharacter1.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        ' CharacterToShow ranges from 1 to 14, matching the button number. It must be set before
        ' CharacterTabClicked runs.
        CharacterToShow = 1
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter2_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter2.Click
        ClearButtons()
        ToolStripButtonCharacter2.Checked = True
        ToolStripButtonCharacter2.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 2
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter3_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter3.Click
        ClearButtons()
        ToolStripButtonCharacter3.Checked = True
        ToolStripButtonCharacter3.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 3
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter4_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter4.Click
        ClearButtons()
        ToolStripButtonCharacter4.Checked = True
        ToolStripButtonCharacter4.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 4
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter5_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter5.Click
        ClearButtons()
        ToolStripButtonCharacter5.Checked = True
        ToolStripButtonCharacter5.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 5
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter6_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter6.Click
        ClearButtons()
        ToolStripButtonCharacter6.Checked = True
        ToolStripButtonCharacter6.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 6
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter7_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter7.Click
        ClearButtons()
        ToolStripButtonCharacter7.Checked = True
        ToolStripButtonCharacter7.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 7
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter8_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter8.Click
        ClearButtons()
        ToolStripButtonCharacter8.Checked = True
        ToolStripButtonCharacter8.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 8
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter9_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter9.Click
        ClearButtons()
        ToolStripButtonCharacter9.Checked = True
        ToolStripButtonCharacter9.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 9
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter10_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter10.Click
        ClearButtons()
        ToolStripButtonCharacter10.Checked = True
        ToolStripButtonCharacter10.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 10
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter11_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter11.Click
        ClearButtons()
        ToolStripButtonCharacter11.Checked = True
        ToolStripButtonCharacter11.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 11
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter12_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter12.Click
        ClearButtons()
        ToolStripButtonCharacter12.Checked = True
        ToolStripButtonCharacter12.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 12
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter13_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter13.Click
        ClearButtons()
        ToolStripButtonCharacter13.Checked = True
        ToolStripButtonCharacter13.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 13
        CharacterTabClicked()
    End Sub


    Private Sub ToolStripButtonCharacter14_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCharacter14.Click
        ClearButtons()
        ToolStripButtonCharacter14.Checked = True
        ToolStripButtonCharacter14.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Bold)
        CharacterToShow = 14
        CharacterTabClicked()
    End Sub


    Private Sub ButtonAllItems_Click(sender As Object, e As EventArgs) Handles ButtonAllItems.Click

        ' With no characters set up, nothing below runs and an error message is shown instead.
        If TotalNumberOfCharacters > 0 Then
            ' The progress values are fixed steps (0, 30, 50, 60, 70, 90, 100) placed between
            ' statements. They do not measure the work done.
            DialogLoading.Show()
            DialogLoading.LoadingProgressBar.Value = 0

            ClearButtons()
            TextBoxSearch.Text = ""
            TextBoxSearch.Select()
            CheckBoxExactMatch.Checked = False
            DialogLoading.LoadingProgressBar.Value = 30
            CollectButton.FlatStyle = FlatStyle.Standard
            CollectButton.Font = New Font(CollectButton.Font, FontStyle.Regular)
            ButtonAllItems.FlatStyle = FlatStyle.Flat
            ButtonAllItems.Font = New Font(ButtonAllItems.Font, FontStyle.Bold)

            DialogLoading.LoadingProgressBar.Value = 50
            URLChoiceGroupBox.Visible = False
            ShowHideIDButton.Visible = False
            LabelNumberOfRows.Text = "Rows: " & Format(Me.DataSet1.Items.Count, "#,##0")
            DialogLoading.LoadingProgressBar.Value = 60
            LabelNumberOfItems.Text = "Items: " & Format(TotalNumberOfItems, "#,##0")
            LabelNumberOfRows.Visible = True
            LabelNumberOfItems.Visible = True
            CheckBoxExactMatch.Visible = True
            DialogLoading.LoadingProgressBar.Value = 70
            TabControlInventory.SelectedTab = AllItemsTabPage
            DialogLoading.LoadingProgressBar.Value = 90
            ' The grid is scrolled to the top and the selection cleared, so the view starts from
            ' the first row whatever was shown before. The characters' files may hold no items.
            If DataGridViewAllItems.Rows.Count > 0 Then
                DataGridViewAllItems.FirstDisplayedScrollingRowIndex = 0
                DataGridViewAllItems.ClearSelection()
                DataGridViewAllItems.CurrentCell = Me.DataGridViewAllItems.Rows(0).Cells(0)
            End If
            DialogLoading.LoadingProgressBar.Value = 100
            DialogLoading.Close()

            'Add Search by Character Button
            FilterByCharButton.Visible = True
            ' Every character is checked and every storage filter turned on, so the filter state
            ' matches the cleared search and all items are shown.
            For i As Integer = 0 To AllItemsFilterForm.CheckedListBoxCharFilter.Items.Count - 1
                AllItemsFilterForm.CheckedListBoxCharFilter.SetItemChecked(i, True)
            Next
            AllItemsFilterForm.CheckBoxInventoryFilter.Checked = True
            AllItemsFilterForm.CheckBoxREFilter.Checked = True
            AllItemsFilterForm.CheckBoxSharedBank.Checked = True
            AllItemsFilterForm.CheckBoxDragonsHoard.Checked = True
            AllItemsFilterForm.CheckBoxTradeskillDepot.Checked = True
            LabelFilterState.Visible = True

        Else
            ' This is the only result when there are no characters. The tab, labels and filters
            ' stay as they were.
            MessageBox.Show("No characters have been set, therefore there are no items to show.", "No Characters Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

End Class
