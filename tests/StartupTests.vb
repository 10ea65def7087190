''' <summary>
''' Start-up: the output folder, the characters, loading every file and the update check.
''' </summary>
Public Class StartupTests

    <Fact>
    Sub Start_ShowsBothCharactersAndLoadsEveryItem()
        SaveSettings(OutputFolder("start"), "Bob [Antonius]", "Alice [Bertox]")
        Dim form As MainForm = Nothing
        Assert.Empty(WhileModal(Sub() form = StartMainForm()))

        Assert.True(form.Visible)
        Assert.Equal("Bob" & Environment.NewLine & "[Antonius]", form.ToolStripButtonCharacter1.Text)
        Assert.Equal("Alice" & Environment.NewLine & "[Bertox]", form.ToolStripButtonCharacter2.Text)
        Assert.False(form.ToolStripButtonCharacter3.Visible)
        Assert.True(form.ToolStripButtonCharacter1.Checked)
        Assert.Equal("Silver Earring", form.WornDataGridView.Rows(0).Cells(1).Value)
        ' Bob: 15 item lines of his own, Alice: 4, the shared bank and depot once, 3 real-estate rows.
        Assert.Equal(24, form.DataSet1.Items.Count)
        Assert.Equal(122, TotalNumberOfItems)
    End Sub

End Class
