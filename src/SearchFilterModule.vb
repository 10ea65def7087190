''' <summary>
''' SearchAndFilter turns the search box text into a BindingSource1 filter on the name column, then
''' calls NumberItemsRows to show counts for the rows that filter leaves visible. Single quotes are
''' doubled and each '[' becomes '[[]' so both match literally. Without exact match the text is
''' wrapped in '*' wildcards, so Bob's gives name like '*Bob''s*'. Any non-empty filtertext is
''' joined on with and. The search button shows the cancel image whenever search text or filtertext
''' is set. The item count adds up grid column 7 over the filtered rows, so that column must hold
''' numbers.
''' </summary>
Module SearchFilterModule

    Public Sub SearchAndFilter()

        Dim SearchText As String = "*" + Replace(MainForm.TextBoxSearch.Text.Trim, "'", "''") + "*'"
        Dim SearchExactText As String = Replace(MainForm.TextBoxSearch.Text.Trim, "'", "''") + "'"

        SearchText = SearchText.Replace("[", "[[]")
        SearchExactText = SearchExactText.Replace("[", "[[]")

        If MainForm.CheckBoxExactMatch.Checked = True Then
            If filtertext = "" Then
                MainForm.BindingSource1.Filter = "name like '" + SearchExactText
            Else
                MainForm.BindingSource1.Filter = "name like '" + SearchExactText + " and (" + filtertext + ")"
            End If
        Else
            If filtertext = "" Then
                MainForm.BindingSource1.Filter = "name like '" + SearchText
            Else
                MainForm.BindingSource1.Filter = "name like '" + SearchText + " and (" + filtertext + ")"
            End If
        End If
        If MainForm.TextBoxSearch.Text = "" And filtertext = "" Then
            MainForm.LabelNumberOfRows.Text = "Rows: " & Format(MainForm.DataSet1.Items.Count, "#,##0")
            MainForm.LabelNumberOfItems.Text = "Items: " & Format(TotalNumberOfItems, "#,##0")
            MainForm.ButtonSearch.Enabled = False
            MainForm.ButtonSearch.FlatStyle = FlatStyle.Flat
            MainForm.ButtonSearch.Image = My.Resources.search_glyph
        Else
            MainForm.ButtonSearch.Enabled = True
            MainForm.ButtonSearch.Image = My.Resources.cancel
            MainForm.ButtonSearch.FlatStyle = FlatStyle.Popup
        End If
        NumberItemsRows()
    End Sub

    Public Sub NumberItemsRows()
        Dim numberitems As Integer
        MainForm.LabelNumberOfRows.Text = "Rows: " & Format(MainForm.BindingSource1.Count, "#,##0") & " / " & Format(MainForm.DataSet1.Items.Count, "#,##0")
        For rowcount = 0 To MainForm.BindingSource1.Count - 1
            numberitems += MainForm.DataGridViewAllItems.Item(7, rowcount).Value
        Next
        MainForm.LabelNumberOfItems.Text = "Items: " & Format(numberitems, "#,##0") & " / " & Format(TotalNumberOfItems, "#,##0")
    End Sub

End Module
