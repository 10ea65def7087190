' Event handlers for the main form's achievements tree, search box, inventory and worn-item views,
' and settings saving on close. Achievement searches set PublicDimModule.searchTVAdv and then call
' TreeViewAdvModule.LoadTreeViewSFAchievements, so the flag must be set before the reload.
' AchievementsCharacter records which character's achievements were last loaded. ClearButtons sets
' it to 999 so that the next visit to the achievements tab reloads the tree. The search box uses
' "Search" plus ten spaces as a grey placeholder, and that exact string is compared in several
' handlers, so it must stay identical in all of them.
Imports system.io
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the value for the DoubleBuffered override at the end of the class; its getter reads
    ''' this field and its setter writes it and the form's own setting.
    ''' </summary>
    Private _DoubleBuffered As Boolean

    ''' <summary>
    ''' Resets the character toolbar to no selection: all fourteen buttons unchecked and regular,
    ''' the All Items and Collect buttons back to standard style, and AchievementsCharacter set to a
    ''' marker value.
    ''' </summary>
    Private Sub ClearButtons()
        ToolStripButtonCharacter1.Checked = False
        ToolStripButtonCharacter2.Checked = False
        ToolStripButtonCharacter3.Checked = False
        ToolStripButtonCharacter4.Checked = False
        ToolStripButtonCharacter5.Checked = False
        ToolStripButtonCharacter6.Checked = False
        ToolStripButtonCharacter7.Checked = False
        ToolStripButtonCharacter8.Checked = False
        ToolStripButtonCharacter9.Checked = False
        ToolStripButtonCharacter10.Checked = False
        ToolStripButtonCharacter11.Checked = False
        ToolStripButtonCharacter12.Checked = False
        ToolStripButtonCharacter13.Checked = False
        ToolStripButtonCharacter14.Checked = False

        ToolStripButtonCharacter1.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ' Every font is built from button 1's font, so all fourteen buttons take button 1's family
        ' and size, with only the style forced to regular.
        ToolStripButtonCharacter2.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter3.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter4.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter5.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter6.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter7.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter8.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter9.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter10.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter11.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter12.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter13.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)
        ToolStripButtonCharacter14.Font = New Font(ToolStripButtonCharacter1.Font, FontStyle.Regular)

        ButtonAllItems.FlatStyle = FlatStyle.Standard
        ButtonAllItems.Font = New Font(ButtonAllItems.Font, FontStyle.Regular)

        CollectButton.FlatStyle = FlatStyle.Standard
        CollectButton.Font = New Font(CollectButton.Font, FontStyle.Regular)

        ' With 999 here, TabControlCharacter1_SelectedIndexChanged sees a mismatch with
        ' CharacterToShow and reloads the achievements, unless CharacterToShow is itself 999.
        AchievementsCharacter = 999

    End Sub

    Private Sub ExportImportSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportImportSettingsToolStripMenuItem.Click
        ' The export button is made visible before the dialog opens, so it shows whenever the
        ' dialog is opened from this menu item.
        ExportImportForm.ButtonExportSettings.Visible = True
        ' Exports the saved settings 
        ExportImportForm.ShowDialog()
    End Sub

    Private Sub CheckBoxExactMatch_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxExactMatch.CheckedChanged
        ' prevents a dialog error from happening if you try to search by item name when there are no items for the selected character panel
        TextBoxSearch.Text = TextBoxSearch.Text & " "
        ' Appending a space and trimming changes Text twice, which raises TextChanged so the
        ' search runs again under the new exact-match setting. The trim also removes any leading
        ' or trailing spaces the user typed.
        TextBoxSearch.Text = Trim(TextBoxSearch.Text)
        TextBoxSearch.Select()
        ' Puts the caret after the last character so the user can keep typing.
        TextBoxSearch.SelectionStart = Len(TextBoxSearch.Text)
    End Sub

    Private Sub FilterByCharButton_Click(sender As Object, e As EventArgs) Handles FilterByCharButton.Click
        ' Focus goes to the search box before the modal filter dialog opens, so it is the active
        ' control when the dialog closes.
        TextBoxSearch.Focus()
        AllItemsFilterForm.ShowDialog()
    End Sub

    Private Sub MainForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' On the All Items tab, Down or PageDown moves keyboard focus into the grid, letting the
        ' user go from the search box into the results.
        If TabControlInventory.SelectedTab Is AllItemsTabPage AndAlso (e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageDown) Then
            DataGridViewAllItems.Select()
        End If
    End Sub

    Private Sub TreeViewCollapseButton_Click(sender As Object, e As EventArgs) Handles TreeViewCollapseButton.Click
        AchTreeViewAdv.BeginUpdate()
        AchTreeViewAdv.SuspendLayout()
        AchTreeViewAdv.CollapseAll()
        ' Selects the first root node after collapsing. This needs at least one root node, because
        ' Nodes(0) fails on an empty tree.
        AchTreeViewAdv.SelectedNode = AchTreeViewAdv.Nodes(0)
        AchTreeViewAdv.EndUpdate()
        AchTreeViewAdv.ResumeLayout()
    End Sub

    Sub SearchAchievementsButton_Click(sender As Object, e As EventArgs) Handles SearchAchievementsButton.Click
        ' Does nothing while the box still holds the placeholder text, so the placeholder is never
        ' searched for.
        If AchievementsSearchTextBox.Text <> "Search" & Space(10) Then
            PublicDimModule.searchTVAdv = True
            TreeViewAdvModule.LoadTreeViewSFAchievements()
        End If
    End Sub

    Private Sub TabControlCharacter1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlCharacter1.SelectedIndexChanged
        ' Reloads only when the achievements tab is selected and the loaded character differs from
        ' CharacterToShow. Switching back to the tab for the same character keeps the current
        ' tree.
        If TabControlCharacter1.SelectedTab Is AchievementsTabPage And AchievementsCharacter <> CharacterToShow Then
            TreeViewAdvModule.LoadTreeViewSFAchievements()
            AchievementsCharacter = CharacterToShow
            AchievementsSearchTextBox.Select()

        End If
    End Sub

    Private Sub AchievementsSearchTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AchievementsSearchTextBox.KeyDown
        ' Unlike the search button, Enter does not check for the placeholder text before
        ' searching.
        If e.KeyCode = Keys.Enter Then
            PublicDimModule.searchTVAdv = True
            TreeViewAdvModule.LoadTreeViewSFAchievements()
        End If
    End Sub

    Sub ClearAchieveSearchButton_Click(sender As Object, e As EventArgs) Handles ClearAchieveSearchButton.Click
        AchTreeViewAdv.BeginUpdate()
        AchTreeViewAdv.SuspendLayout()
        ' The tree is hidden and its updates suspended during the reload, and the loading dialog
        ' is shown without blocking. The progress values are fixed steps, not measured work.
        AchTreeViewAdv.Hide()
        DialogLoading.Text = "Clearing search..."
        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 20
        ' Clearing the flag before the reload makes the loader rebuild the full, unfiltered tree.
        PublicDimModule.searchTVAdv = False
        DialogLoading.LoadingProgressBar.Value = 30
        TreeViewAdvModule.LoadTreeViewSFAchievements()
        DialogLoading.LoadingProgressBar.Value = 40
        AchievementsSearchResultsTextBox.Clear()
        AchSearchResultsGroupBox.Text = "Search results:"
        DialogLoading.LoadingProgressBar.Value = 60
        AchievementsSearchTextBox.Clear()
        DialogLoading.LoadingProgressBar.Value = 80
        AchievementsSearchTextBox.Select()
        ' Scrolls back to the first node so the rebuilt tree is shown from the top.
        AchTreeViewAdv.Nodes(0).BringIntoView()
        AchTreeViewAdv.EndUpdate()
        AchTreeViewAdv.ResumeLayout()
        AchTreeViewAdv.Show()
        DialogLoading.LoadingProgressBar.Value = 100
        DialogLoading.Close()
    End Sub
    Private Sub ToolStrip1_Click(sender As Object, e As EventArgs) Handles ToolStrip1.Click
        ' Clears both search boxes but leaves searchTVAdv and the tree as they are, so filtered
        ' results stay visible. The placeholder comes back only when the box loses focus.
        AchievementsSearchResultsTextBox.Clear()
        AchievementsSearchTextBox.Clear()
    End Sub

    Private Sub Check4UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ShowHideIDButton_Click(sender As Object, e As EventArgs) Handles ShowHideIDButton.Click
        ' The toggle state is read from the button's caption, so the caption strings here and
        ' below must match exactly. Each toggle shows or hides four header columns and three slot
        ' ID columns together.
        If ShowHideIDButton.Text = "Show Item IDs" Then
            DataGridViewTextBoxColumn11.Visible = True 'column8 header
            DataGridViewTextBoxColumn13.Visible = True 'column9 header
            DataGridViewTextBoxColumn15.Visible = True 'column10 header
            DataGridViewTextBoxColumn17.Visible = True 'column11 header
            ColumnSlot4ID.Visible = True
            ColumnSlot5ID.Visible = True
            ColumnSlot6ID.Visible = True
            ShowHideIDButton.Text = "Hide Item IDs"
        Else
            DataGridViewTextBoxColumn11.Visible = False 'column8 header
            DataGridViewTextBoxColumn13.Visible = False 'column9 header
            DataGridViewTextBoxColumn15.Visible = False 'column10 header
            DataGridViewTextBoxColumn17.Visible = False 'column11 header
            ColumnSlot4ID.Visible = False
            ColumnSlot5ID.Visible = False
            ColumnSlot6ID.Visible = False
            ShowHideIDButton.Text = "Show Item IDs"
        End If
    End Sub

    ''' <summary>
    ''' The ID button and URL choices apply only to the worn tab.
    ''' </summary>
    Private Sub TabControlCharacter1_Click(sender As Object, e As EventArgs) Handles TabControlCharacter1.Click
        If TabControlCharacter1.SelectedTab Is C1WornTabPage Then
            ShowHideIDButton.Visible = True
            URLChoiceGroupBox.Visible = True
        Else
            ShowHideIDButton.Visible = False
            URLChoiceGroupBox.Visible = False
        End If

    End Sub

    Private Sub AchievementsSearchTextBox__KeyDown(sender As Object, e As EventArgs) Handles AchievementsSearchTextBox.KeyDown
        ' Clears the placeholder as soon as a key is pressed in the box and switches to black text
        ' for the user's own input.
        If AchievementsSearchTextBox.Text = "Search" & Space(10) Then
            AchievementsSearchTextBox.Text = ""
            AchievementsSearchTextBox.ForeColor = Color.Black
        End If
    End Sub

    Private Sub AchievementsSearchTextBox__LostFocus(sender As Object, e As EventArgs) Handles AchievementsSearchTextBox.LostFocus
        ' If the box is left blank or holds only spaces, the grey placeholder is restored.
        If Trim(AchievementsSearchTextBox.Text) = "" Then
            AchievementsSearchTextBox.Text = "Search" & Space(10)
            AchievementsSearchTextBox.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub AchievementsTreeView_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim m As MouseButtons = e.Button
    End Sub

    Private Sub ChangeLogToolstripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogToolStripMenuItem.Click
        ' Opens the change log through the shell's default handler for web addresses.
        Process.Start("https://docs.example/changelog")
    End Sub

    Private Sub AchievementsSearchTextBox_Click(sender As Object, e As EventArgs) Handles AchievementsSearchTextBox.Click
        ' Every click moves the caret to the start with nothing selected, even when the box holds
        ' typed text.
        AchievementsSearchTextBox.SelectionStart = 0
        AchievementsSearchTextBox.SelectionLength = 0
    End Sub

    Private Sub WornDataGridView_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles WornDataGridView.CellMouseEnter
        ' Columns 0, 2, 6, 10, 14, 18, 22 and everything from 26 up always get the default cursor.
        ' For example, column 3 of a data row holding an item name gets the hand cursor, while
        ' column 6 never does.
        If e.ColumnIndex = 0 Or e.ColumnIndex = 2 Or e.ColumnIndex = 6 Or e.ColumnIndex = 10 Or e.ColumnIndex = 14 Or e.ColumnIndex = 18 Or e.ColumnIndex = 22 Or e.ColumnIndex = 26 Or e.ColumnIndex > 26 Then
            WornDataGridView.Cursor = Cursors.Default
        Else
            ' RowIndex is -1 for the header row, so headers keep the default cursor. Cells that
            ' read "Empty" or are blank are treated as having no item.
            If e.RowIndex >= 0 And e.ColumnIndex < 26 Then
                If WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "Empty" And WornDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" Then
                    WornDataGridView.Cursor = Cursors.Hand
                Else
                    WornDataGridView.Cursor = Cursors.Default
                End If
            Else
                WornDataGridView.Cursor = Cursors.Default
            End If

        End If
    End Sub

    Private Sub WornDataGridView_MouseLeave(sender As Object, e As EventArgs) Handles WornDataGridView.MouseLeave
        ' Resets the cursor when the mouse leaves the grid, so a hand cursor set on a cell does
        ' not stay once the pointer is outside.
        WornDataGridView.Cursor = Cursors.Default
    End Sub

    Private Sub Test5Button_Click(sender As Object, e As EventArgs)
        TreeViewAdvModule.LoadTreeViewSFAchievements()
    End Sub
    Private Sub CollectButton_Click(sender As Object, e As EventArgs) Handles CollectButton.Click
        ' Mirrors the reset in ClearButtons for the All Items button, then marks Collect as the
        ' active view with a flat, bold style.
        ButtonAllItems.FlatStyle = FlatStyle.Standard
        ButtonAllItems.Font = New Font(ButtonAllItems.Font, FontStyle.Regular)

        CollectButton.FlatStyle = FlatStyle.Flat
        CollectButton.Font = New Font(CollectButton.Font, FontStyle.Bold)

        URLChoiceGroupBox.Visible = False
        ShowHideIDButton.Visible = False
        TabControlInventory.SelectedTab = CollectTabPage
        ' Hides the controls that belong only to the all-items view before the collectables text
        ' loads.
        LabelNumberOfRows.Hide()
        LabelNumberOfItems.Hide()
        CheckBoxExactMatch.Hide()
        FilterByCharButton.Hide()
        LabelFilterState.Hide()
        CollectablesModule.LoadCollectText()
        MessageBox.Show("This feature is coming soon.")
    End Sub
    Private Sub AchTreeViewAdv_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AchTreeViewAdv.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click anywhere on a node's row toggles it, not only on the expander.
            ' GetNodeAtPoint gives Nothing over empty space, and then nothing happens.
            Dim myNode As TreeNodeAdv = AchTreeViewAdv.GetNodeAtPoint(e.Location)
            If myNode IsNot Nothing Then
                myNode.Expanded = Not myNode.Expanded
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles both Closing and FormClosing, and both are raised when the form closes, so the
    ''' settings are saved once for each event.
    ''' </summary>
    Private Sub MainForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.FormClosing, Me.Closing
        My.Settings.Save()
    End Sub

    Private Sub AchTreeViewAdv_Resize(sender As Object, e As EventArgs) Handles AchTreeViewAdv.Resize
        ' Sets the scroll step to the number of rows that fit, so one step moves about a page. It
        ' is recalculated on every resize as the visible count changes.
        AchTreeViewAdv.VScrollIncrement = AchTreeViewAdv.VisibleCount
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Protected Overrides Property DoubleBuffered As Boolean
        Get
            ' Returns the field rather than the base value, so it reads False until something sets
            ' the property.
            Return _DoubleBuffered
        End Get
        Set(value As Boolean)
            _DoubleBuffered = value
            ' Passing the value on to the base class is what actually changes how the form paints.
            ' Storing it only in the field would have no visible effect.
            MyBase.DoubleBuffered = value
        End Set
    End Property
End Class
