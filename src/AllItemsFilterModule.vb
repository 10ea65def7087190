''' <summary>
''' Builds a row filter for MainForm.BindingSource1 from the character checklist and the location
''' checkboxes on AllItemsFilterForm. When every character and all five location boxes are checked,
''' the filter is removed and the rows are renumbered. Otherwise the shared filtertext expression is
''' built and SearchFilterModule.SearchAndFilter applies it.
''' </summary>
Module AllItemsFilterModule
    Public Sub FilterAllItems()
        Dim checkedItemsCount As Integer
        Dim iCharacter As Integer
        Dim i As Integer

        MainForm.TextBoxSearch.Text = ""

        'Filter the Bindingsource
        For iCharacter = 0 To TotalNumberOfCharacters - 1
            ' Checklist index 0 stands for character 1, so the list is expected to have at least
            ' TotalNumberOfCharacters items.
            If AllItemsFilterForm.CheckedListBoxCharFilter.GetItemChecked(iCharacter) Then
                checkedItemsCount = checkedItemsCount + 1
            End If
        Next
        filtertext = ""
        ' Every character and all five boxes must be checked. Any single unchecked item turns the
        ' filter on.
        If checkedItemsCount = TotalNumberOfCharacters And AllItemsFilterForm.CheckBoxInventoryFilter.Checked =
            True And AllItemsFilterForm.CheckBoxREFilter.Checked = True And AllItemsFilterForm.CheckBoxSharedBank.Checked =
            True And AllItemsFilterForm.CheckBoxDragonsHoard.Checked = True And AllItemsFilterForm.CheckBoxTradeskillDepot.Checked =
            True Then
            MainForm.LabelFilterState.Text = "Filter Off"
            MainForm.LabelFilterState.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
            MainForm.BindingSource1.RemoveFilter()
            NumberItemsRows()
        Else

            If AllItemsFilterForm.CheckBoxInventoryFilter.Checked = True Then
                For i = 0 To AllItemsFilterForm.CheckedListBoxCharFilter.Items.Count - 1
                    If AllItemsFilterForm.CheckedListBoxCharFilter.GetItemChecked(i) Then
                        ' These like clauses have no wildcards, so each matches one exact
                        ' FileName. For example, index 0 adds "FileName like '<character 1 name> -
                        ' Inventory' or ".
                        filtertext = filtertext & "FileName like '" & CharacterName(i + 1) & " - Inventory' or "
                    End If
                Next
            End If
            If AllItemsFilterForm.CheckBoxSharedBank.Checked = True Then
                ' The shared bank and tradeskill depot are not tied to a character, so each adds a
                ' single clause.
                filtertext &= "Filename like '<Shared Bank>' or "
            End If
            If AllItemsFilterForm.CheckBoxTradeskillDepot.Checked = True Then
                filtertext &= "Filename like '<Tradeskill Depot>' or "
            End If

            If AllItemsFilterForm.CheckBoxREFilter.Checked = True Then
                For i = 0 To AllItemsFilterForm.CheckedListBoxCharFilter.Items.Count - 1
                    If AllItemsFilterForm.CheckedListBoxCharFilter.GetItemChecked(i) Then
                        filtertext = filtertext & "FileName like '" & CharacterName(i + 1) & " (Real Estate)' or "
                    End If
                Next
            End If
            If AllItemsFilterForm.CheckBoxDragonsHoard.Checked = True Then
                For i = 0 To AllItemsFilterForm.CheckedListBoxCharFilter.Items.Count - 1
                    If AllItemsFilterForm.CheckedListBoxCharFilter.GetItemChecked(i) Then
                        ' The doubled quote escapes the apostrophe inside the filter's quoted
                        ' text.
                        filtertext = filtertext & "FileName like '" & CharacterName(i + 1) & " (Dragon''s Hoard)' or "
                    End If
                Next
            End If

            If filtertext <> "" Then
                ' Drops the trailing " or " (four characters) left after the last clause. If
                ' nothing was checked, filtertext stays empty.
                filtertext = filtertext.Remove(filtertext.Length - 4)
            End If

            MainForm.LabelFilterState.Text = "Filter On"
            MainForm.LabelFilterState.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

            SearchFilterModule.SearchAndFilter()
        End If
    End Sub

End Module
