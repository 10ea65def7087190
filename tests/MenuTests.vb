''' <summary>
''' The menus and dialogs: characters, settings export and import, help, licence, about, exit and
''' the Collect button.
''' </summary>
Public Class MenuTests

    Private Function StartBobAndAlice() As MainForm
        ' Two characters saved in the "menus" folder, as in the other test classes.
        SaveSettings(OutputFolder("menus"), "Bob [Antonius]", "Alice [Bertox]")
        Return StartMainForm()
    End Function

    ''' <summary>
    ''' Opens Tools > Add/Edit characters and hands the form to edit; returns the message boxes.
    ''' </summary>
    Private Function EditCharacters(form As MainForm, edit As Action(Of CharacterForm)) As List(Of String)
        ' WhileModal calls the callback for each modal window that opens. Adding a character whose
        ' server choice needs a name opens EnterServerForm, which is answered with "myserver". Any
        ' other window is taken to be the character form, and edit runs on it.
        Return WhileModal(AddressOf form.AddEditCharactersToolStripMenuItem.PerformClick,
            Sub(window)
                If TypeOf window Is EnterServerForm Then
                    CType(window, EnterServerForm).ServerNameTextBox.Text = "myserver"
                    CType(window, EnterServerForm).AddServerButton.PerformClick()
                Else
                    edit(CType(window, CharacterForm))
                End If
            End Sub)
    End Function

    Private Sub Add(characters As CharacterForm, name As String, server As Integer)
        ' Fills in a name and a server by list position, then presses Add; the form's messages
        ' reach the list WhileModal returns.
        characters.TextBox1.Text = name
        characters.ComboBox_choose_server.SelectedIndex = server
        characters.ButtonAddCharacter.PerformClick()
    End Sub

    <Fact>
    Sub AddEditCharacters_AddsRemovesAndSavesTheList()
        Dim form = StartBobAndAlice()
        EditCharacters(form,
            Sub(characters)
                Assert.Equal({"Bob [Antonius]", "Alice [Bertox]"}, characters.ListBox1.Items.Cast(Of String))
                ' "carl" with index 3 is stored as "Carl" on "Bertox", and "dana" with index 28
                ' ends up on "Myserver". Both names are capitalised.
                Add(characters, "carl", 3)
                Add(characters, "dana", 28)
                characters.ListBox1.SelectedItem = "Alice [Bertox]"
                characters.RemoveButton.PerformClick()
                ' Bob, Carl and Dana remain after Alice is removed, out of at most 14.
                Assert.Equal("List of characters 3/14", characters.Label_characters.Text)
                characters.AddCCButton.PerformClick()
            End Sub)

        ' Settings always keep 14 name slots, the chosen characters filling the first three in
        ' list order.
        Assert.Equal({"Bob", "Carl", "Dana"}, Settings.CharacterNames.Cast(Of String).Take(3))
        Assert.Equal({"Antonius", "Bertox", "Myserver"}, Settings.CharacterServers.Cast(Of String).Take(3))
        Assert.Equal(14, Settings.CharacterNames.Count)
        ' Toolbar buttons show the name, a line break, then the server in brackets. Buttons past
        ' the last character are hidden.
        Assert.Equal("Dana" & Environment.NewLine & "[Myserver]", form.ToolStripButtonCharacter3.Text)
        Assert.False(form.ToolStripButtonCharacter4.Visible)
        Assert.Equal(3, TotalNumberOfCharacters)
    End Sub

    <Fact>
    Sub AddCharacter_WithoutServerOrPastFourteenSaysSo()
        Dim form = StartBobAndAlice()
        Dim messages = EditCharacters(form,
            Sub(characters)
                ' With no server chosen, Add refuses "eve" with the first message.
                characters.ComboBox_choose_server.SelectedIndex = -1
                characters.TextBox1.Text = "eve"
                characters.ButtonAddCharacter.PerformClick()
                ' Bob and Alice plus extra3 to extra14 make 14. Adding extra15 is refused with the
                ' second message, so each refusal shows exactly one box.
                For number = 3 To 15
                    Add(characters, "extra" & number, 0)
                Next
                Assert.Equal(14, characters.ListBox1.Items.Count)
                ' Cancel discards the whole edit, so the settings still hold the original 2 names.
                characters.AddCancelButton.PerformClick()
            End Sub)

        Assert.Equal({"You must choose the server the character is on.", "You cannot add more than 14 characters."}, messages)
        Assert.Equal(2, Settings.CharacterNames.Count)
    End Sub

    <Fact>
    Sub ExportThenImport_BringsTheSettingsAndCharactersBack()
        Dim form = StartBobAndAlice()
        Dim folder = Settings.EQFolderLocation
        ' A GUID in the temp file name keeps runs from sharing or reusing an export.
        Dim file = Path.Combine(Path.GetTempPath(), "eqir-settings-" & Guid.NewGuid().ToString("N") & ".txt")

        Dim exported = WhileModal(AddressOf form.ExportImportSettingsToolStripMenuItem.PerformClick,
            Sub(window)
                If TypeOf window Is ExportImportForm Then
                    CType(window, ExportImportForm).ButtonExportSettings.PerformClick()
                Else
                    ' The second window is the file dialog, which FileDialogAnswer answers with
                    ' the temp file's path.
                    FileDialogAnswer(file)(window)
                End If
            End Sub)
        Assert.Equal({"EQIR settings has been saved to the specified file"}, exported)
        ' The export writes "key,value" lines, one of them "CharacterName,Alice".
        Assert.Contains("CharacterName,Alice", IO.File.ReadAllLines(file))

        ' Removing every character and changing two settings gives the import something to put
        ' back.
        EditCharacters(form, Sub(characters)
                                 characters.RemoveAllButton.PerformClick()
                                 characters.AddCCButton.PerformClick()
                             End Sub)
        Settings.EQFolderLocation = "elsewhere"
        Settings.ShowSetupHelp = True
        Assert.False(form.ToolStripButtonCharacter2.Visible)

        Dim imported = WhileModal(AddressOf form.ExportImportSettingsToolStripMenuItem.PerformClick,
            Sub(window)
                If TypeOf window Is ExportImportForm Then
                    CType(window, ExportImportForm).ButtonImportSettings.PerformClick()
                Else
                    FileDialogAnswer(file)(window)
                End If
            End Sub)
        Assert.Equal({"EQIR settings have been imported from the specified file"}, imported)
        ' Import restores both changed settings and the characters, and the characters' 24 items
        ' are loaded into DataSet1 again.
        Assert.Equal(folder, Settings.EQFolderLocation)
        Assert.False(Settings.ShowSetupHelp)
        Assert.Equal("Alice" & Environment.NewLine & "[Bertox]", form.ToolStripButtonCharacter2.Text)
        Assert.Equal(24, form.DataSet1.Items.Count)
    End Sub

    <Fact>
    Sub SetupHelp_ShowsTheHelpAndSavesItsCheckbox()
        Dim form = StartBobAndAlice()
        form.SetupHelpToolStripMenuItem.PerformClick()
        Dim help = Forms.DialogSetupHelp
        Assert.True(help.Visible)

        help.ShowSetupHelpCheckBox.Checked = True
        ' Closing the help window writes its checkbox to Settings. Saving and restarting then
        ' shows the help at start-up.
        help.Close_Button.PerformClick()
        Assert.True(Settings.ShowSetupHelp)
        Settings.Save()
        StartMainForm()
        Assert.True(Forms.DialogSetupHelp.Visible)
    End Sub

    <Fact>
    Sub LicenseAndAbout_ShowTheProgramsNotice()
        Dim form = StartBobAndAlice()
        form.LicenseToolStripMenuItem.PerformClick()
        Assert.True(Forms.LicenseForm.Visible)
        Assert.Contains(My.Application.Info.Copyright, Forms.LicenseForm.LabelLicense.Text)
        Forms.LicenseForm.CloseButton.PerformClick()

        Dim version = ""
        WhileModal(AddressOf form.AboutToolStripMenuItem.PerformClick,
            Sub(window)
                ' The version is read inside the callback, while the About box is still open,
                ' before OK closes it.
                version = CType(window, AboutBox).LabelVersion.Text
                CType(window, AboutBox).OKButton.PerformClick()
            End Sub)
        Assert.Equal("Version 1.0.0.0", version)
    End Sub

    <Fact>
    Sub Collect_ShowsTheCollectTabAndSaysComingSoon()
        Dim form = StartBobAndAlice()
        ' Collect shows its tab and a single coming-soon message, and hides the row count label.
        Assert.Equal({"This feature is coming soon."}, WhileModal(AddressOf form.CollectButton.PerformClick))
        Assert.Same(form.CollectTabPage, form.TabControlInventory.SelectedTab)
        Assert.False(form.LabelNumberOfRows.Visible)
    End Sub

    <Fact>
    Sub Exit_ClosesTheProgramAndSavesTheSettings()
        Dim form = StartBobAndAlice()
        Settings.ShowSetupHelp = True
        form.menuitemExit.PerformClick()
        Assert.False(form.Visible)
        ' Reload re-reads the stored settings, dropping changes held only in memory. ShowSetupHelp
        ' still being True afterwards shows that Exit saved it.
        Settings.Reload()
        Assert.True(Settings.ShowSetupHelp)
    End Sub

End Class
