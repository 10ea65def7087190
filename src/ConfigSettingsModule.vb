''' <summary>
''' Turns shared character data and install-folder checks into interface state across three forms.
''' CheckEQFolderLocationConfig reveals a label and button in the setup wizard for each known
''' EverQuest install folder found on disk, then opens that wizard modally. CharacterButtonLabel
''' reads the CharacterName and CharacterServer arrays at indexes 1 through 14. For each named slot
''' it labels the matching toolbar button on MainForm and appends that character to the character
''' filter list of AllItemsFilterForm. Both routines work on default form instances rather than on
''' references passed in.
''' </summary>
Module ConfigSettingsModule

    ''' <summary>
    ''' Controls are only ever made visible here, never hidden, so each path that exists adds its
    ''' option and a missing path leaves its controls as they already were. When both folders exist
    ''' both options appear, and when neither does the wizard still opens without either.
    ''' </summary>
    Public Sub CheckEQFolderLocationConfig()

        'This is SOE's location path.
        If My.Computer.FileSystem.DirectoryExists("C:\Users\Public\Sony Online Entertainment\Installed Games\EverQuest") Then
            SetupWizardDialog1.LabelSOEEQFolder.Visible = True
            SetupWizardDialog1.ButtonSOE.Visible = True
        End If

        'This is DGC's location path.
        If My.Computer.FileSystem.DirectoryExists("C:\Users\Public\Daybreak Game Company\Installed Games\EverQuest") Then
            SetupWizardDialog1.LabelDGCEQFolder.Visible = True
            SetupWizardDialog1.ButtonDGC.Visible = True
        End If
        ' ShowDialog comes last so the wizard opens with visibility already set. It blocks until
        ' the wizard is closed, so code after a call to this routine runs only once the user is
        ' done with it.
        SetupWizardDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each of the 14 slots uses the same block. A non-empty name gives its button two-line text,
    ''' shows the button and adds a filter entry, while an empty name hides the button. Visual Basic
    ''' string equality treats Nothing as equal to an empty string, so a slot whose name was never
    ''' set counts as empty rather than failing.
    ''' </summary>
    Public Sub CharacterButtonLabel()

        'Display character names and servers on their toolbar buttons.

        'Character 1
        If Not CharacterName(1) = "" Then
            ' Name and server are split over two lines, so name Abc on server Xyz shows Abc on the
            ' first line and [Xyz] beneath it.
            MainForm.ToolStripButtonCharacter1.Text = CharacterName(1) & Environment.NewLine & "[" & CharacterServer(1) & "]"
            ' Filter entries use one line with a space, Abc [Xyz], unlike the button text. Entries
            ' are only added here; Loading clears the list before it calls this.
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(1) & " [" & CharacterServer(1) & "]")
        Else
            ' Slot 1 is never hidden, unlike slots 2 to 14. When it has no name, its button stays
            ' on the toolbar with placeholder text and no filter entry is added.
            MainForm.ToolStripButtonCharacter1.Text = "<no characters found>"
        End If

        'Character 2
        If Not CharacterName(2) = "" Then
            MainForm.ToolStripButtonCharacter2.Text = CharacterName(2) & Environment.NewLine & "[" & CharacterServer(2) & "]"
            ' Visible is set again on every call because the Else branch may have hidden this
            ' button before, so a slot that gains a name on a later call is shown once more.
            MainForm.ToolStripButtonCharacter2.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(2) & " [" & CharacterServer(2) & "]")
        Else
            ' An empty slot adds no filter entry, so the filter list holds only named slots, in
            ' slot order. With slot 2 empty and slot 3 named, slot 3's entry sits directly after
            ' slot 1's, and list positions no longer match slot numbers.
            MainForm.ToolStripButtonCharacter2.Visible = False
        End If

        'Character 3
        If Not CharacterName(3) = "" Then
            MainForm.ToolStripButtonCharacter3.Text = CharacterName(3) & Environment.NewLine & "[" & CharacterServer(3) & "]"
            MainForm.ToolStripButtonCharacter3.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(3) & " [" & CharacterServer(3) & "]")
        Else
            MainForm.ToolStripButtonCharacter3.Visible = False
        End If

        'Character 4
        If Not CharacterName(4) = "" Then
            MainForm.ToolStripButtonCharacter4.Text = CharacterName(4) & Environment.NewLine & "[" & CharacterServer(4) & "]"
            MainForm.ToolStripButtonCharacter4.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(4) & " [" & CharacterServer(4) & "]")
        Else
            MainForm.ToolStripButtonCharacter4.Visible = False
        End If

        'Character 5
        If Not CharacterName(5) = "" Then
            MainForm.ToolStripButtonCharacter5.Text = CharacterName(5) & Environment.NewLine & "[" & CharacterServer(5) & "]"
            MainForm.ToolStripButtonCharacter5.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(5) & " [" & CharacterServer(5) & "]")
        Else
            MainForm.ToolStripButtonCharacter5.Visible = False
        End If

        'Character 6
        If Not CharacterName(6) = "" Then
            MainForm.ToolStripButtonCharacter6.Text = CharacterName(6) & Environment.NewLine & "[" & CharacterServer(6) & "]"
            MainForm.ToolStripButtonCharacter6.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(6) & " [" & CharacterServer(6) & "]")
        Else
            MainForm.ToolStripButtonCharacter6.Visible = False
        End If

        'Character 7
        If Not CharacterName(7) = "" Then
            MainForm.ToolStripButtonCharacter7.Text = CharacterName(7) & Environment.NewLine & "[" & CharacterServer(7) & "]"
            MainForm.ToolStripButtonCharacter7.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(7) & " [" & CharacterServer(7) & "]")
        Else
            MainForm.ToolStripButtonCharacter7.Visible = False
        End If

        'Character 8
        If Not CharacterName(8) = "" Then
            MainForm.ToolStripButtonCharacter8.Text = CharacterName(8) & Environment.NewLine & "[" & CharacterServer(8) & "]"
            MainForm.ToolStripButtonCharacter8.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(8) & " [" & CharacterServer(8) & "]")
        Else
            MainForm.ToolStripButtonCharacter8.Visible = False
        End If

        'Character 9
        If Not CharacterName(9) = "" Then
            MainForm.ToolStripButtonCharacter9.Text = CharacterName(9) & Environment.NewLine & "[" & CharacterServer(9) & "]"
            MainForm.ToolStripButtonCharacter9.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(9) & " [" & CharacterServer(9) & "]")
        Else
            MainForm.ToolStripButtonCharacter9.Visible = False
        End If

        'Character 10
        If Not CharacterName(10) = "" Then
            MainForm.ToolStripButtonCharacter10.Text = CharacterName(10) & Environment.NewLine & "[" & CharacterServer(10) & "]"
            MainForm.ToolStripButtonCharacter10.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(10) & " [" & CharacterServer(10) & "]")
        Else
            MainForm.ToolStripButtonCharacter10.Visible = False
        End If

        'Character 11
        If Not CharacterName(11) = "" Then
            MainForm.ToolStripButtonCharacter11.Text = CharacterName(11) & Environment.NewLine & "[" & CharacterServer(11) & "]"
            MainForm.ToolStripButtonCharacter11.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(11) & " [" & CharacterServer(11) & "]")
        Else
            MainForm.ToolStripButtonCharacter11.Visible = False
        End If

        'Character 12
        If Not CharacterName(12) = "" Then
            MainForm.ToolStripButtonCharacter12.Text = CharacterName(12) & Environment.NewLine & "[" & CharacterServer(12) & "]"
            MainForm.ToolStripButtonCharacter12.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(12) & " [" & CharacterServer(12) & "]")
        Else
            MainForm.ToolStripButtonCharacter12.Visible = False
        End If

        'Character 13
        If Not CharacterName(13) = "" Then
            MainForm.ToolStripButtonCharacter13.Text = CharacterName(13) & Environment.NewLine & "[" & CharacterServer(13) & "]"
            MainForm.ToolStripButtonCharacter13.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(13) & " [" & CharacterServer(13) & "]")
        Else
            MainForm.ToolStripButtonCharacter13.Visible = False
        End If

        'Character 14
        If Not CharacterName(14) = "" Then
            MainForm.ToolStripButtonCharacter14.Text = CharacterName(14) & Environment.NewLine & "[" & CharacterServer(14) & "]"
            MainForm.ToolStripButtonCharacter14.Visible = True
            AllItemsFilterForm.CheckedListBoxCharFilter.Items.Add(CharacterName(14) & " [" & CharacterServer(14) & "]")
        Else
            ' Slot 14 is the last one handled, and index 0 and indexes above 14 of the arrays are
            ' never read by this routine.
            MainForm.ToolStripButtonCharacter14.Visible = False
        End If

    End Sub

End Module
