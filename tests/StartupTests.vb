''' <summary>
''' Start-up: the output folder, the characters, loading every file and the update check.
''' </summary>
Public Class StartupTests

    <Fact>
    Sub Start_ShowsBothCharactersAndLoadsEveryItem()
        ' OutputFolder is given no character names, so it copies every sample file. SaveSettings
        ' also turns off the setup help and the update check, so neither can open a window here.
        SaveSettings(OutputFolder("start"), "Bob [Antonius]", "Alice [Bertox]")
        Dim form As MainForm = Nothing
        ' No answer is passed, so the start is expected to open no window that needs answering,
        ' and Assert.Empty requires that no message box appears either.
        Assert.Empty(WhileModal(Sub() form = StartMainForm()))

        Assert.True(form.Visible)
        ' The button shows the name and the bracketed server on two lines, split by
        ' Environment.NewLine.
        Assert.Equal("Bob" & Environment.NewLine & "[Antonius]", form.ToolStripButtonCharacter1.Text)
        Assert.Equal("Alice" & Environment.NewLine & "[Bertox]", form.ToolStripButtonCharacter2.Text)
        ' Only two characters are saved, so the third character button stays hidden.
        Assert.False(form.ToolStripButtonCharacter3.Visible)
        Assert.True(form.ToolStripButtonCharacter1.Checked)
        Assert.Equal("Silver Earring", form.WornDataGridView.Rows(0).Cells(1).Value)
        ' Bob: 15 item lines of his own, Alice: 4, the shared bank and depot once, 3 real-estate rows.
        Assert.Equal(24, form.DataSet1.Items.Count)
        ' A reload in the loading test must give this same total of 122, not a larger one.
        Assert.Equal(122, TotalNumberOfItems)
    End Sub

    <Fact>
    Sub FirstRun_AsksForTheFolderThenTheCharacters()
        Dim folder = OutputFolder("firstrun")
        ' No characters are passed, so the saved character lists are empty and the start behaves
        ' as a first run.
        SaveSettings("")
        Dim form As MainForm = Nothing
        ' Each modal window that is not a message box reaches this handler in the order it opens:
        ' the setup dialog, then the character form, then any dialog closed with OK.
        Dim messages = WhileModal(Sub() form = StartMainForm(),
            Sub(window)
                If TypeOf window Is SetupWizardDialog1 Then
                    ' The path is set on the main form's folder browser before Browse is clicked,
                    ' so the browse step takes the test folder.
                    Forms.MainForm.EQFolderBrowserDialog.SelectedPath = folder
                    CType(window, SetupWizardDialog1).ButtonBrowse.PerformClick()
                ElseIf TypeOf window Is CharacterForm Then
                    Dim characters = CType(window, CharacterForm)
                    ' The name is typed in lower case; the assertion on the saved names expects
                    ' "Bob" back.
                    characters.TextBox1.Text = "bob"
                    characters.ComboBox_choose_server.SelectedIndex = 1
                    characters.ButtonAddCharacter.PerformClick()
                    characters.TextBox1.Text = "alice"
                    characters.ComboBox_choose_server.SelectedIndex = 3
                    characters.ButtonAddCharacter.PerformClick()
                    ' Adding both characters alone is not enough; this button ends the character
                    ' entry.
                    characters.AddCCButton.PerformClick()
                Else
                    AllControls(window).OfType(Of Button).First(Function(button) button.Text = "OK").PerformClick()
                End If
            End Sub)

        ' Two message boxes appear in order: the missing folder first, then the missing
        ' characters.
        Assert.Equal(2, messages.Count)
        Assert.StartsWith("The folder of your EverQuest output files has not been set", messages(0))
        Assert.StartsWith("No characters have been set yet", messages(1))
        Assert.Equal(folder, Settings.EQFolderLocation)
        ' Only the first two saved names are compared.
        Assert.Equal({"Bob", "Alice"}, Settings.CharacterNames.Cast(Of String).Take(2))
        Assert.Equal("Alice" & Environment.NewLine & "[Bertox]", form.ToolStripButtonCharacter2.Text)
        Assert.Equal(24, form.DataSet1.Items.Count)
    End Sub

    <Fact>
    Sub Loading_FillsTheItemsFromScratchWithSharedStorageOnce()
        SaveSettings(OutputFolder("loading"), "Bob [Antonius]", "Alice [Bertox]")
        Dim form = StartMainForm()
        ' Loading runs a second time on top of the start-up load. WhileModal closes its message
        ' boxes and rethrows any handler exception.
        WhileModal(AddressOf Loading)

        Dim rows = form.DataSet1.Items.Rows.Cast(Of DataSet1.ItemsRow).ToList()
        ' The per-file counts add up to the 24 rows: 14+1+4+1+1+2+1.
        Dim fileNames = rows.GroupBy(Function(row) row.FileName).ToDictionary(Function(group) group.Key, Function(group) group.Count())
        Assert.Equal(14, fileNames("Bob - Inventory"))
        Assert.Equal(1, fileNames("Bob (Dragon's Hoard)"))
        Assert.Equal(4, fileNames("Alice - Inventory"))
        Assert.Equal(1, fileNames("<Shared Bank>"))
        Assert.Equal(1, fileNames("<Tradeskill Depot>"))
        Assert.Equal(2, fileNames("Bob (Real Estate)"))
        Assert.Equal(1, fileNames("Alice (Real Estate)"))
        ' Rows for "Empty" slots and rows whose location is the header text "Location" or
        ' "RealEstateLocation" must not become items.
        Assert.DoesNotContain(rows, Function(row) row.Name = "Empty" OrElse row.Location = "Location" OrElse row.Location = "RealEstateLocation")
        Dim lamp = rows.Single(Function(row) row.Name = "Stone Lamp")
        Assert.Equal({"Neighborhood 1", "Cozy Cottage", "Bob", "20002", "Antonius"}, {lamp.Location, lamp.REName, lamp.REOwner, lamp.ID, lamp.Server})
        ' Count is compared as a Short, hence the 3S literal.
        Assert.Equal(3S, lamp.Count)
        ' A second load does not add the characters to the filter list again.
        Assert.Equal(2, Forms.AllItemsFilterForm.CheckedListBoxCharFilter.Items.Count)
        Assert.Equal(122, TotalNumberOfItems)
    End Sub

    <Fact>
    Sub StartWithUpdateCheck_ReportsUnableToConnectAndSavesTheCheckbox()
        ' Only files starting with "Bob_" are copied.
        SaveSettings(OutputFolder("update", "Bob"), "Bob [Antonius]")
        ' SaveSettings turned the check off, so it is switched back on and saved again.
        Settings.CheckForUpdate = True
        Settings.Save()
        WhileModal(Sub() StartMainForm())

        Dim update = Forms.CheckforUpdateForm
        Assert.True(update.Visible)
        Assert.True(update.UnabletoConnectLabel.Visible)
        Assert.StartsWith("Unable to connect", update.UnabletoConnectLabel.Text)
        Assert.Equal("Your version: " & EverQuest_Inventory_Report.My.MyProject.Application.Info.Version.ToString, update.YourVersionLabel.Text)
        ' Unchecking the box and then closing the form is what writes the box's state back to the
        ' settings.
        update.Check4UpdateCheckBox.Checked = False
        update.C4UCloseButton.PerformClick()
        Assert.False(Settings.CheckForUpdate)
    End Sub

    <Fact>
    Sub ToolsSetFolder_ReloadsFromTheNewFolderAndCancelKeepsIt()
        SaveSettings(OutputFolder("onlybob", "Bob"), "Bob [Antonius]", "Alice [Bertox]")
        Dim form = StartMainForm()
        ' 19 is the 24 rows of the two-character load minus Alice's 4 inventory rows and her 1
        ' real-estate row.
        Assert.Equal(19, form.DataSet1.Items.Count)
        Dim both = OutputFolder("both")

        WhileModal(AddressOf form.SetEverQuestFolderLocationToolStripMenuItem.PerformClick,
            Sub(window)
                If TypeOf window Is SetupWizardDialog1 Then
                    Assert.Contains("Current output file folder: " & Settings.EQFolderLocation, CType(window, SetupWizardDialog1).LabelSetupWizard1Label2.Text)
                    form.EQFolderBrowserDialog.SelectedPath = both
                    CType(window, SetupWizardDialog1).ButtonBrowse.PerformClick()
                Else
                    AllControls(window).OfType(Of Button).First(Function(button) button.Text = "OK").PerformClick()
                End If
            End Sub)
        Assert.Equal(both, Settings.EQFolderLocation)
        Assert.Equal(24, form.DataSet1.Items.Count)

        ' Cancel must keep the folder chosen above and leave the changed flag cleared.
        WhileModal(AddressOf form.SetEverQuestFolderLocationToolStripMenuItem.PerformClick,
            Sub(window) CType(window, SetupWizardDialog1).ButtonCancel.PerformClick())
        Assert.Equal(both, EQFolderLocation)
        Assert.False(EQOutputfileLocationChanged)
    End Sub

End Class
