''' <summary>
''' Loads the per-character inventory files and fills the Worn grid, the raw text box and the
''' loading dialog from them. The character arrays are read from index 1; index 0 is never used
''' here.
''' </summary>
Module LoadCharactersModule

    ''' <summary>
    ''' Reads the inventory file of each character from 1 to TotalNumberOfCharacters into that
    ''' character's list and records its last write time. Only indices 1 to 14 have a list.
    ''' </summary>
    Public Sub LoadCharactersInventoryFiles()

        ' Count indexes CharacterName, CharacterServer and CharacterInventoryFileLastWriteTime
        ' together, so each of those arrays needs at least TotalNumberOfCharacters + 1 elements.
        ' For example, with TotalNumberOfCharacters = 3 the loop reads indices 1, 2 and 3 and
        ' builds three paths.
        Dim Count As Integer

        ' Starts at 1 to match the 1-based character arrays. A total of 0 loads nothing.
        For Count = 1 To TotalNumberOfCharacters 'increment the counter

            'find the full path of the file
            Dim FullPathAndFileName As String = EQFolderLocation & "\" & CharacterName(Count) & "_" & LCase(CharacterServer(Count) & "-" & "Inventory.txt")

            ' The path is the game folder, then Name_server-inventory.txt. The server and the
            ' "-Inventory.txt" part are lower-cased and the character name is left as stored.
            ' Example: CharacterName(2) "Abc" and CharacterServer(2) "Def" give
            ' "Abc_def-inventory.txt". Windows file names ignore case by default, so a file ending
            ' "-Inventory.txt" still matches. A missing file leaves that character's list and time
            ' as they were from the last load.
            If IO.File.Exists(FullPathAndFileName) = True Then
                'file was found, proceed

                'check the file modification date here
                Dim InventoryFileInfo As System.IO.FileInfo
                ' The write time is stored before any lines are read. In each case below, Clear
                ' runs before ReadAllLines is evaluated. If that read throws, the character's list
                ' is already empty but its time is the new one, so a later grid load titles the
                ' raw tab "(not found)" for that character.
                InventoryFileInfo = My.Computer.FileSystem.GetFileInfo(FullPathAndFileName)
                ' LastWriteTime is in local time. It is shown later in the raw tab title.
                CharacterInventoryFileLastWriteTime(Count) = InventoryFileInfo.LastWriteTime

                ' Each list is a separate variable rather than an element of one indexed
                ' collection, so every index needs its own branch. A Count above 14 matches no
                ' case. Its file is still checked and its write time still stored, but no lines
                ' are loaded. A fifteenth character would need a new list, a case here and a
                ' matching case in LoadCharacterInventoryGrid.
                Select Case Count
                    ' Case Is = 1 makes the same test as Case 1. Every branch below takes the same
                    ' two steps on its own list, and only the list variable differs from one case
                    ' to the next.
                    Case Is = 1
                        ' Cleared first so a reload replaces the lines instead of appending a
                        ' second copy.
                        Character1InventoryList.Clear()

                        ' ReadAllLines strips the line endings and detects a byte order mark,
                        ' defaulting to UTF-8. A locked or unreadable file throws out of this
                        ' method, and the characters after it are not loaded.
                        Character1InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    ' Character 2 repeats the Clear-then-AddRange steps of case 1. Reloading an
                    ' unchanged file therefore leaves the list with the same lines, not a doubled
                    ' copy. The same holds for every case through 14.
                    Case Is = 2
                        Character2InventoryList.Clear()

                        ' ReadAllLines returns no lines for an empty file, so the list ends empty.
                        ' A file holding one line break gives a single empty line, which still
                        ' joins to an empty text in the grid load. Two line breaks give two empty
                        ' lines, which join to a text of length 2, so that file does enter the
                        ' parse.
                        Character2InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 3
                        Character3InventoryList.Clear()

                        ' Each case reads the file again after GetFileInfo above. The stored time
                        ' and the stored lines therefore come from two separate accesses to the
                        ' same path, and the file can change between them.
                        Character3InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 4
                        Character4InventoryList.Clear()

                        Character4InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 5
                        Character5InventoryList.Clear()

                        Character5InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 6
                        Character6InventoryList.Clear()

                        Character6InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 7
                        Character7InventoryList.Clear()

                        Character7InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 8
                        Character8InventoryList.Clear()

                        Character8InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 9
                        Character9InventoryList.Clear()

                        Character9InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 10
                        Character10InventoryList.Clear()

                        Character10InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 11
                        Character11InventoryList.Clear()

                        Character11InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 12
                        Character12InventoryList.Clear()

                        Character12InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 13
                        Character13InventoryList.Clear()

                        Character13InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                    Case Is = 14
                        Character14InventoryList.Clear()

                        ' Character 14's branch is the last one. Any higher index reaches End
                        ' Select with no list touched, so its file's contents can only be seen as
                        ' a changed write time.
                        Character14InventoryList.AddRange(IO.File.ReadAllLines(FullPathAndFileName))
                End Select
            End If
        Next Count

    End Sub

    ''' <summary>
    ''' Shows the loading dialog and switches to the Worn tab. It then reloads the worn grid, the RE
    ''' text box and the achievements for CharacterToShow, and clears the grid selection and filter.
    ''' CharacterToShow must be set before this is called.
    ''' </summary>
    Public Sub CharacterTabClicked()
        ' Show is modeless, so the steps below keep running while the dialog is up.
        DialogLoading.Show()
        ' Each value must stay within the bar's Minimum and Maximum (0 to 100 by default). The
        ' values only rise and end at 100 just before the dialog closes.
        DialogLoading.LoadingProgressBar.Value = 10

        ' The Worn page of TabControlCharacter1 is made current before any data is loaded. The
        ' grid that LoadCharacterInventoryGrid refills below is therefore the one the user sees
        ' while the remaining loads run.
        MainForm.TabControlCharacter1.SelectedTab = MainForm.C1WornTabPage
        ' These three controls are hidden here, and FilterByCharButton is hidden just below. The
        ' URL group and the ID button are then shown. The same values are set on every call and
        ' none depends on the earlier state, so two calls in a row leave the same layout.
        MainForm.LabelNumberOfRows.Visible = False
        MainForm.LabelNumberOfItems.Visible = False
        MainForm.CheckBoxExactMatch.Visible = False
        ' The bar moves to 20 between the two groups of visibility changes. Where a progress value
        ' is set only changes what the dialog shows. It does not change the order in which the
        ' loads run.
        DialogLoading.LoadingProgressBar.Value = 20
        MainForm.FilterByCharButton.Visible = False
        ' URLChoiceGroupBox and ShowHideIDButton are made visible on every character change,
        ' whatever their state before the call.
        MainForm.URLChoiceGroupBox.Visible = True
        MainForm.ShowHideIDButton.Visible = True

        ' TabControlInventory is a second tab control, set on its own and apart from
        ' TabControlCharacter1. Both tab controls reach their pages before the first load starts.
        MainForm.TabControlInventory.SelectedTab = MainForm.C1TabPage

        '' Populate the Worn in the Worn tab
        LoadCharacterInventoryGrid()
        ' 30 is set only after the grid load has returned. If LoadCharacterInventoryGrid throws,
        ' the bar stays at 20 and the dialog stays open.
        DialogLoading.LoadingProgressBar.Value = 30

        '' Populate the RE table
        LoadRETextBox()
        ' Loading the RE text box moves the bar from 30 to 50, the largest single step in this
        ' method.
        DialogLoading.LoadingProgressBar.Value = 50

        '' Load Achievements
        LoadAchievementsList()
        ' LoadAchievementsList runs on every call, whatever page is current. The tree load below
        ' runs only when the achievements page is current.
        DialogLoading.LoadingProgressBar.Value = 60
        ' The achievements tree is only loaded when that page is the selected one at this point.
        If MainForm.TabControlCharacter1.SelectedTab Is MainForm.AchievementsTabPage Then
            ' Select gives the achievements search box input focus. Since this happens only in
            ' this branch, focus is only moved to the search box while the achievements page is
            ' the selected one.
            MainForm.AchievementsSearchTextBox.Select()
            ' LoadTreeViewSFAchievements runs only in this branch. When another page is current,
            ' the tree keeps whatever it held before this call.
            LoadTreeViewSFAchievements()
            ' AchievementsCharacter changes only here, together with the tree load. Example: the
            ' tree was last loaded for character 2, and the user then picks character 5 while the
            ' Worn page is current. AchievementsCharacter stays 2, so it tracks whose achievements
            ' the tree holds, not which character is selected.
            AchievementsCharacter = CharacterToShow
        End If

        ' 70 marks the end of the loads. The steps that remain only reset the selection, the
        ' filter and the labels.
        DialogLoading.LoadingProgressBar.Value = 70

        ' Runs after the grid has been refilled, so none of the new cells is left selected.
        MainForm.WornDataGridView.ClearSelection()
        ' Clears any filter on BindingSource1 and the filter text that searches add to it.
        ' LabelFilterState is then hidden and reset to "Filter Off" to match.
        filtertext = ""
        ' RemoveFilter clears BindingSource1's Filter. filtertext is emptied just before it, so
        ' the next search that builds on filtertext starts from nothing instead of carrying the
        ' earlier character's terms.
        MainForm.BindingSource1.RemoveFilter()

        ' 80 is set between clearing the filter and resetting the label that reports it.
        DialogLoading.LoadingProgressBar.Value = 80

        ' The label is hidden because no filter is active now. Its text and font are still reset
        ' below, so they are correct if it is shown again.
        MainForm.LabelFilterState.Visible = False
        ' 90 is set between hiding the label and resetting its text and font.
        DialogLoading.LoadingProgressBar.Value = 90
        ' The text is reset even though the label is hidden, so the hidden label never keeps the
        ' previous character's filter wording.
        MainForm.LabelFilterState.Text = "Filter Off"
        ' Regular 8.25 pt Microsoft Sans Serif, the Windows Forms default control font. A new Font
        ' is created on every call.
        MainForm.LabelFilterState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, Drawing.FontStyle.Regular)
        ' This label is set on every call, not only when the achievements page is current.
        ' Example: CharacterName(CharacterToShow) = "Abc" gives "Abc's Achievements".
        MainForm.CharacterNameLabel.Text = CharacterName(CharacterToShow) & "'s Achievements"

        ' 100 is set just before Close, so the full bar shows only for the moment before the
        ' dialog goes away.
        DialogLoading.LoadingProgressBar.Value = 100

        ' Reached only if every load above returns. An exception in any of them leaves the dialog
        ' open.
        DialogLoading.Close()

    End Sub

    ''' <summary>
    ''' Fills WornDataGridView for CharacterToShow. It rebuilds the 23 labelled rows and copies the
    ''' character's lines into CharacterInventoryTextBox. It then walks the tab-separated fields up
    ''' to "General 1", placing each worn item and augment in its row and columns. Last, it titles
    ''' the raw tab with the file name and date, or "(not found)".
    ''' </summary>
    Public Sub LoadCharacterInventoryGrid()


        ' Starts at 0, so the walk begins at the first field of the file.
        Dim z As Integer
        ' WordNumber counts every field copied into CharacterInventoryStringList, so after the
        ' read it equals the list's Count. InvCounts = WordNumber - 1 is then the index of the
        ' last field. Example: two lines of 3 and 4 fields give WordNumber 7 and InvCounts 6. Both
        ' are locals and start at 0 on every call.
        Dim WordNumber, InvCounts As Integer
        ' The list holds the fields of every line read, in file order, with line boundaries
        ' dropped. The walk below indexes it with z, and each label case reads the entries at z+1
        ' and z+2.
        Dim CharacterInventoryStringList As New List(Of String)  'Lists each word separated by tab as a character string

        ' Flags for labels that occur more than once: each records that the left or right row of
        ' the label it is named after has been filled.
        Dim LeftEarFilled, RightEarFilled, LeftEarSlot1Filled, RightEarSlot1Filled, LeftEarSlot2Filled As Boolean
        ' Ear has a Left and a Right flag for the item and for each of its six slots, so each of
        ' those is written at most twice per load. Wrist has two item flags but only Left slot
        ' flags. Fingers has only Left flags. The second row of those slots, and the second
        ' Fingers row, can be overwritten any number of times.
        Dim RightEarSlot2Filled, LeftEarSlot3Filled, RightEarSlot3Filled, LeftEarSlot4Filled, RightEarSlot4Filled As Boolean
        Dim LeftEarSlot5Filled, RightEarSlot5Filled, LeftEarSlot6Filled, RightEarSlot6Filled, LeftWristFilled As Boolean
        ' The lines from the first Dim to this one declare 29 flags in all, and each one is set to
        ' False in the block below.
        Dim RightWristFilled, LeftWristSlot1Filled, LeftWristSlot2Filled, LeftWristSlot3Filled, LeftWristSlot4Filled As Boolean
        Dim LeftFingerFilled, LeftFingerSlot1Filled, LeftFingerSlot2Filled, LeftFingerSlot3Filled, LeftFingerSlot4Filled As Boolean
        ' The Slot5 and Slot6 flags of Wrist and Fingers are declared on this separate line, but
        ' they are reset and tested the same way as Slot1 to Slot4.
        Dim LeftWristSlot5Filled, LeftWristSlot6Filled, LeftFingerSlot5Filled, LeftFingerSlot6Filled As Boolean

        ' Every load starts with nothing placed, so which row a repeated label fills depends only
        ' on the order of labels in the current file.
        LeftEarFilled = False
        ' A flag added to the Dim lines above needs a matching reset here. Without one it still
        ' starts False, because a non-Static local gets its default value on each call.
        RightEarFilled = False
        LeftEarSlot1Filled = False
        RightEarSlot1Filled = False
        LeftEarSlot2Filled = False
        RightEarSlot2Filled = False
        LeftEarSlot3Filled = False
        RightEarSlot3Filled = False
        LeftEarSlot4Filled = False
        RightEarSlot4Filled = False
        LeftEarSlot5Filled = False
        RightEarSlot5Filled = False
        LeftEarSlot6Filled = False
        RightEarSlot6Filled = False
        ' The Wrist and Fingers flags begin here. The order of these resets does not matter,
        ' because no flag is read before the walk below starts.
        LeftWristFilled = False
        RightWristFilled = False
        LeftWristSlot1Filled = False
        LeftWristSlot2Filled = False
        LeftWristSlot3Filled = False
        LeftWristSlot4Filled = False
        LeftFingerFilled = False
        LeftFingerSlot1Filled = False
        LeftFingerSlot2Filled = False
        LeftFingerSlot3Filled = False
        LeftFingerSlot4Filled = False
        LeftWristSlot5Filled = False
        LeftWristSlot6Filled = False
        LeftFingerSlot5Filled = False
        LeftFingerSlot6Filled = False

        '   Clear datagridview)
        MainForm.WornDataGridView.Rows.Clear()
        ' Row is only the counter of the add loop. Its value is never used to index a row.
        Dim Row As Short
        ' Each row is added with only its first cell set to "". The label lines below overwrite
        ' that cell, and all other cells start empty.
        Dim row1() As String = New String() {""}
        ' Exactly 23 rows, indices 0 to 22, one per label below. Clearing and re-adding the rows
        ' also drops every value left by the previous character.
        For Row = 1 To 23
            ' Each Add call creates a new row, so the shared one-element array only supplies the
            ' first cell's starting value. Rows.Add throws if the grid has no columns or has a
            ' DataSource set, so the grid's columns must be defined unbound on the form.
            MainForm.WornDataGridView.Rows.Add(row1)
        Next

        ' CharacterToShow must already be set and within the bounds of CharacterName. It also
        ' chooses the text and the raw tab title below.
        MainForm.WornDataGridView.Columns(0).HeaderText = CharacterName(CharacterToShow)

        ' A new bold 11 pt Arial font is assigned to column 0's header on every call. Only column
        ' 0 is styled here, and every other header keeps whatever style it already has.
        MainForm.WornDataGridView.Columns(0).HeaderCell.Style.Font = New Font("Arial", 11, FontStyle.Bold)
        ' MiddleCenter centres the character name in the header cell, both across and down.
        MainForm.WornDataGridView.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Row indices are fixed, and the parse below writes by index. Moving a label here needs
        ' the same change in every case that writes that row. Row 3 receives the second Ear, row
        ' 11 the second Wrist and row 17 the later Fingers.
        MainForm.WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
        ' Head sits at row 1, between Left Ear at 0 and Face at 2. The Head case and every
        ' Head-SlotN case write to Rows(1).
        MainForm.WornDataGridView.Rows(1).Cells(0).Value = "Head"
        MainForm.WornDataGridView.Rows(2).Cells(0).Value = "Face"

        ' Right Ear sits at row 3, after Face, so the two ear rows are not next to each other in
        ' the grid.
        MainForm.WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
        MainForm.WornDataGridView.Rows(4).Cells(0).Value = "Chest"
        MainForm.WornDataGridView.Rows(5).Cells(0).Value = "Neck"
        MainForm.WornDataGridView.Rows(6).Cells(0).Value = "Arms"
        MainForm.WornDataGridView.Rows(7).Cells(0).Value = "Back"
        MainForm.WornDataGridView.Rows(8).Cells(0).Value = "Waist"
        ' Shoulders at row 9 is the last row with no flags before the wrist pair at rows 10 and
        ' 11.
        MainForm.WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"

        ' Left Wrist at row 10 takes the first Wrist label. It also takes the first of each
        ' Wrist-SlotN, as long as that label comes before Legs or a second Wrist.
        MainForm.WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
        MainForm.WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
        MainForm.WornDataGridView.Rows(12).Cells(0).Value = "Legs"
        MainForm.WornDataGridView.Rows(13).Cells(0).Value = "Hands"
        MainForm.WornDataGridView.Rows(14).Cells(0).Value = "Charm"
        ' Feet at row 15 comes just before the finger pair at rows 16 and 17.
        MainForm.WornDataGridView.Rows(15).Cells(0).Value = "Feet"

        ' Left Finger at row 16 takes the first Fingers label. It also takes the first of each
        ' Fingers-SlotN, as long as that label comes before Power Source or a second Fingers.
        MainForm.WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
        MainForm.WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
        ' Power Source at row 18 holds its own item. Its case also marks every Fingers slot as
        ' taken, which sends later Fingers-SlotN labels to row 17.
        MainForm.WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
        MainForm.WornDataGridView.Rows(19).Cells(0).Value = "Primary"
        MainForm.WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
        MainForm.WornDataGridView.Rows(21).Cells(0).Value = "Range"
        ' Ammo at row 22 is the last row. The walk has no Ammo-SlotN case, so only columns 1 and 2
        ' of this row are ever written.
        MainForm.WornDataGridView.Rows(22).Cells(0).Value = "Ammo"

        ' Only 1 to 14 have a list. Any other CharacterToShow leaves the text box holding whatever
        ' it had before, and the parse below then reads that text.
        Select Case CharacterToShow
            Case Is = 1
                ' String.Join with vbCrLf rebuilds one text from the stored lines. Example: the
                ' lines "A" and "B" give "A" & vbCrLf & "B", which has TextLength 4 and two
                ' entries in Lines. An empty list gives an empty text, which the TextLength test
                ' below treats as not found.
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character1InventoryList.ToArray) 'works

            Case Is = 2
                ' The parse below reads only from the text box, never from the lists directly. The
                ' grid therefore always matches the raw text shown for the same character.
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character2InventoryList.ToArray) 'works

            Case Is = 3
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character3InventoryList.ToArray) 'works

            Case Is = 4
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character4InventoryList.ToArray) 'works

            Case Is = 5
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character5InventoryList.ToArray) 'works

            Case Is = 6
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character6InventoryList.ToArray) 'works

            Case Is = 7
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character7InventoryList.ToArray) 'works

            Case Is = 8
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character8InventoryList.ToArray) 'works

            Case Is = 9
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character9InventoryList.ToArray) 'works

            Case Is = 10
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character10InventoryList.ToArray) 'works

            Case Is = 11
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character11InventoryList.ToArray) 'works

            Case Is = 12
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character12InventoryList.ToArray) 'works

            Case Is = 13
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character13InventoryList.ToArray) 'works

            Case Is = 14
                ' The join leaves the list itself unchanged, so showing the same character again
                ' rebuilds the same text from the same lines.
                MainForm.CharacterInventoryTextBox.Text = String.Join(vbCrLf, Character14InventoryList.ToArray) 'works

        End Select

        ''dont make the array loading dependent on Heading(6) "Slot ID". ------------------

        ''----------- Dont change the Row mapping here, since each characters inventory is set up the same

        '   Cycle through the Inventory file, beginning to end

        ''dont worry about general2, general3, cursor, CorpseRecovery

        Dim BreakNow As Boolean

        ' BreakNow is set to False once per call. It turns True in the field loop when General 1
        ' is seen, and is checked only after that whole line has been added.
        BreakNow = False
        ' TextLength is used as a Boolean, so any non-zero length is parsed. An empty text (file
        ' missing, file empty, or list never loaded) skips the parse and leaves just the 23
        ' labelled rows.
        If MainForm.CharacterInventoryTextBox.TextLength Then
            ' Lines re-splits the text that was joined with vbCrLf above, so each entry is one
            ' line of the file as ReadAllLines returned it.
            For iLine = 0 To MainForm.CharacterInventoryTextBox.Lines.Length - 1

                Dim words(6) As String

                ' Split keeps empty fields, so an empty column still takes its place in the list.
                ' This keeps the z+1 and z+2 reads below lined up with the columns of that line.
                Dim InvArray() As String = MainForm.CharacterInventoryTextBox.Lines(iLine).Split(vbTab)

                ' Each field of the current line goes into the list in order, empty fields
                ' included, so list positions follow column positions within a line.
                For Each Word As String In InvArray

                    ' Only a whole field equal to "General 1" matches. The rest of that line is
                    ' still added before the loop stops, and no later line is read, so every worn
                    ' label must come before it.
                    If Word = "General 1" Then
                        ' Setting the flag does not leave the For Each. The remaining fields on
                        ' the General 1 line are still added and counted.
                        BreakNow = True
                    End If

                    ' All lines go into one flat list with no line breaks kept. A label with fewer
                    ' than two fields after it on its own line therefore takes its name and value
                    ' from the start of the next line.
                    CharacterInventoryStringList.Add(Word)

                    ' WordNumber rises by one for every field, whatever its content, so it stays
                    ' equal to CharacterInventoryStringList.Count.
                    WordNumber += 1
                Next

                If BreakNow = True Then
                    ' The General 1 line's own fields are already in the list, so the walk below
                    ' finds its stop marker there. A file with no General 1 field has every line
                    ' read, and the walk then stops at the last field.
                    Exit For
                End If

            Next
            'dont process the columns below "General 1"

            InvCounts = WordNumber - 1

            '   Loop for entire array of column elements.
            Do While z < CharacterInventoryStringList.Count AndAlso CharacterInventoryStringList(z) <> "General 1"

                'read the text after each text in the Slot ID column

                ' This is where each sequence section is parced, extracted and counted.
                Select Case CharacterInventoryStringList(z)

                    ' Each case below matches one whole field against a location label and uses
                    ' the two fields after it. Field z+1 goes to the location's name column. Field
                    ' z+2 goes to the column beside it, but is skipped when it is "0". The base
                    ' item uses columns 1 and 2, and augment SlotN uses columns 4N+1 and 4N+2.
                    ' Example: the fields "Head-Slot3", "Xyz", "5" put "Xyz" in Rows(1).Cells(13)
                    ' and "5" in Rows(1).Cells(14). The grid therefore needs at least 27 columns
                    ' (index 26 for Slot6).
                    Case Is = "General 1"
                        z = InvCounts - 1

                    ' The first Ear fills row 0 (Left Ear) and the second fills row 3 (Right Ear).
                    ' Any further Ear is ignored, because RightEarFilled stays set.
                    Case Is = "Ear"
                        ' The first Ear found in the list writes row 0 and sets LeftEarFilled.
                        ' From then on every Ear takes the Else branch.
                        If LeftEarFilled = False Then
                            ' Every label case reads the two entries after the label. If a label
                            ' is one of the last two fields in the list, z+1 or z+2 is at or past
                            ' Count. List(Of String) then throws ArgumentOutOfRangeException out
                            ' of this method, and the grid is left partly filled.
                            MainForm.WornDataGridView.Rows(0).Cells(1).Value = CharacterInventoryStringList(z + 1)

                            ' A "0" is not written, so its cell stays empty. The rows are created
                            ' fresh on every call, so no value from an earlier character can show
                            ' through.
                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                ' Example: the fields "Ear", "Xyz", "0" write "Xyz" to
                                ' Rows(0).Cells(1) and leave Cells(2) empty. The fields "Ear",
                                ' "Xyz", "2" also write "2" to Cells(2). Only the exact text "0"
                                ' is skipped, so "00" or " 0" is written.
                                MainForm.WornDataGridView.Rows(0).Cells(2).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarFilled = True
                        Else
                            ' Example: the fields Ear A, Ear B and Ear C, in that order, put A on
                            ' row 0 and B on row 3. C finds both flags already set and is dropped.
                            If RightEarFilled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(1).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(2).Value = CharacterInventoryStringList(z + 2)
                                End If
                                ' RightEarFilled is set only in this branch, and nothing clears it
                                ' again during the walk.
                                RightEarFilled = True
                            End If
                        End If

                    ' The first Ear-Slot1 fills row 0, the next fills row 3, and any later one is
                    ' ignored. LeftEarSlot1Filled is also set when Head is read, so from Head on,
                    ' Ear-Slot1 fills row 3 even if no Ear-Slot1 came before it.
                    Case Is = "Ear-Slot1"
                        ' Each Ear-SlotN follows the same first-left, then-right rule as Ear.
                        ' Slot1's augment goes to columns 5 and 6, which is 4 × 1 + 1 and 4 × 1 +
                        ' 2.
                        If LeftEarSlot1Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(5).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(6).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot1Filled = True
                        Else
                            ' Example: Ear-Slot1 P, then Head, then Ear-Slot1 Q. P goes to row 0,
                            ' columns 5 and 6. Head sets the left flag, which is already set. Q
                            ' then goes to row 3, columns 5 and 6.
                            If RightEarSlot1Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(5).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(6).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot1Filled = True
                            End If
                        End If

                    ' Slot2 uses columns 9 and 10, that is 4 × 2 + 1 and 4 × 2 + 2.
                    Case Is = "Ear-Slot2"
                        If LeftEarSlot2Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(9).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(10).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot2Filled = True
                        Else
                            If RightEarSlot2Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(9).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(10).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot2Filled = True
                            End If
                        End If

                    ' Slot3 uses columns 13 and 14. Columns 11 and 12, between Slot2 and Slot3,
                    ' are never written by this method.
                    Case Is = "Ear-Slot3"
                        If LeftEarSlot3Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(13).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(14).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot3Filled = True
                        Else
                            If RightEarSlot3Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(13).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(14).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot3Filled = True
                            End If
                        End If

                    ' Slot4 uses columns 17 and 18. Columns 15 and 16, just before them, stay
                    ' empty here, like columns 3 and 4 after the base item.
                    Case Is = "Ear-Slot4"
                        If LeftEarSlot4Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(17).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(18).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot4Filled = True
                        Else
                            If RightEarSlot4Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(17).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(18).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot4Filled = True
                            End If
                        End If

                    ' Slot5 uses columns 21 and 22, that is 4 × 5 + 1 and 4 × 5 + 2.
                    Case Is = "Ear-Slot5"
                        If LeftEarSlot5Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(21).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(22).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot5Filled = True
                        Else
                            If RightEarSlot5Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(21).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(22).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot5Filled = True
                            End If
                        End If

                    ' Slot6 uses columns 25 and 26, the highest cells this method writes on any
                    ' row.
                    Case Is = "Ear-Slot6"
                        If LeftEarSlot6Filled = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(25).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(0).Cells(26).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftEarSlot6Filled = True
                        Else
                            ' Once both flags for Slot6 are set, any further Ear-Slot6 is dropped,
                            ' the same as a third Ear.
                            If RightEarSlot6Filled = False Then
                                MainForm.WornDataGridView.Rows(3).Cells(25).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(3).Cells(26).Value = CharacterInventoryStringList(z + 2)
                                End If
                                RightEarSlot6Filled = True
                            End If
                        End If

                    ' Locations that appear once have no flag, so a repeated label simply
                    ' overwrites the same cells and the last one wins.
                    Case Is = "Head"
                        ' Head has no flag, so row 1 shows whichever Head comes last in the list.
                        ' Labels are matched with = on strings, which under VB's default Option
                        ' Compare Binary is case-sensitive, so "head" would match no case.
                        MainForm.WornDataGridView.Rows(1).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If
                        ' Marks the first of every Ear-SlotN as already placed. Slot labels read
                        ' after Head therefore go to row 3 (Right Ear), whether or not the earlier
                        ' ear had a line for that slot. LeftEarFilled and RightEarFilled are not
                        ' touched here.
                        LeftEarSlot1Filled = True
                        LeftEarSlot2Filled = True
                        LeftEarSlot3Filled = True
                        LeftEarSlot4Filled = True
                        LeftEarSlot5Filled = True
                        LeftEarSlot6Filled = True


                    ' Head-Slot1 to Head-Slot6 each write their own column pair on row 1 with no
                    ' flag. Repeating a slot label overwrites the same pair.
                    Case Is = "Head-Slot1"
                        MainForm.WornDataGridView.Rows(1).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Head-Slot2"
                        MainForm.WornDataGridView.Rows(1).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Head-Slot3"
                        MainForm.WornDataGridView.Rows(1).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Head-Slot4"
                        MainForm.WornDataGridView.Rows(1).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Head-Slot5 fills row 1 at columns 21 and 22, the same pair Slot5 uses on
                    ' every other row.
                    Case Is = "Head-Slot5"
                        MainForm.WornDataGridView.Rows(1).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Head-Slot6"
                        MainForm.WornDataGridView.Rows(1).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(1).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Face and its slots write row 2 in the same way Head writes row 1: no flags,
                    ' and the last value wins.
                    Case Is = "Face"
                        MainForm.WornDataGridView.Rows(2).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Face-Slot1"
                        MainForm.WornDataGridView.Rows(2).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Face-Slot2"
                        MainForm.WornDataGridView.Rows(2).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Face-Slot3 fills row 2 at columns 13 and 14.
                    Case Is = "Face-Slot3"
                        MainForm.WornDataGridView.Rows(2).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Face-Slot4"
                        MainForm.WornDataGridView.Rows(2).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Face-Slot5"
                        MainForm.WornDataGridView.Rows(2).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Face-Slot6"
                        MainForm.WornDataGridView.Rows(2).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(2).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Chest writes row 4, columns 1 and 2. Chest-SlotN then writes columns 4N+1
                    ' and 4N+2 on the same row.
                    Case Is = "Chest"
                        MainForm.WornDataGridView.Rows(4).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Chest-Slot1"
                        MainForm.WornDataGridView.Rows(4).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Chest-Slot2"
                        MainForm.WornDataGridView.Rows(4).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Example: the fields "Chest-Slot3", "Abc", "0" put "Abc" in Rows(4).Cells(13)
                    ' and leave Cells(14) empty.
                    Case Is = "Chest-Slot3"
                        MainForm.WornDataGridView.Rows(4).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Chest-Slot4"
                        MainForm.WornDataGridView.Rows(4).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Chest-Slot5"
                        MainForm.WornDataGridView.Rows(4).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Chest-Slot6"
                        MainForm.WornDataGridView.Rows(4).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(4).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Neck writes row 5. Like the other rows with no flags, a second Neck simply
                    ' replaces the first.
                    Case Is = "Neck"
                        MainForm.WornDataGridView.Rows(5).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Neck-Slot1"
                        MainForm.WornDataGridView.Rows(5).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Neck-Slot2"
                        MainForm.WornDataGridView.Rows(5).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Neck-Slot3"
                        MainForm.WornDataGridView.Rows(5).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Neck-Slot4 fills row 5 at columns 17 and 18.
                    Case Is = "Neck-Slot4"
                        MainForm.WornDataGridView.Rows(5).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Neck-Slot5"
                        MainForm.WornDataGridView.Rows(5).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Neck-Slot6"
                        MainForm.WornDataGridView.Rows(5).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(5).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Arms writes row 6. Its slots follow the same column pattern as every other
                    ' location.
                    Case Is = "Arms"
                        MainForm.WornDataGridView.Rows(6).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot1"
                        MainForm.WornDataGridView.Rows(6).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot2"
                        MainForm.WornDataGridView.Rows(6).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot3"
                        MainForm.WornDataGridView.Rows(6).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot4"
                        MainForm.WornDataGridView.Rows(6).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot5"
                        MainForm.WornDataGridView.Rows(6).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Arms-Slot6"
                        MainForm.WornDataGridView.Rows(6).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(6).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Back writes row 7 and its slots fill columns 5 to 26 of that row in pairs.
                    Case Is = "Back"
                        MainForm.WornDataGridView.Rows(7).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot1"
                        MainForm.WornDataGridView.Rows(7).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot2"
                        MainForm.WornDataGridView.Rows(7).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot3"
                        MainForm.WornDataGridView.Rows(7).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot4"
                        MainForm.WornDataGridView.Rows(7).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot5"
                        MainForm.WornDataGridView.Rows(7).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Back-Slot6"
                        MainForm.WornDataGridView.Rows(7).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(7).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Waist writes row 8, with no flag, so the last Waist in the list is the one
                    ' shown.
                    Case Is = "Waist"
                        MainForm.WornDataGridView.Rows(8).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot1"
                        MainForm.WornDataGridView.Rows(8).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot2"
                        MainForm.WornDataGridView.Rows(8).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot3"
                        MainForm.WornDataGridView.Rows(8).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot4"
                        MainForm.WornDataGridView.Rows(8).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot5"
                        MainForm.WornDataGridView.Rows(8).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Waist-Slot6"
                        MainForm.WornDataGridView.Rows(8).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(8).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Shoulders writes row 9, the last row before the paired wrist rows.
                    Case Is = "Shoulders"
                        MainForm.WornDataGridView.Rows(9).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot1"
                        MainForm.WornDataGridView.Rows(9).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot2"
                        MainForm.WornDataGridView.Rows(9).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot3"
                        MainForm.WornDataGridView.Rows(9).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot4"
                        MainForm.WornDataGridView.Rows(9).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot5"
                        MainForm.WornDataGridView.Rows(9).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Shoulders-Slot6"
                        MainForm.WornDataGridView.Rows(9).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(9).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' The first Wrist fills row 10 and the second fills row 11. A third is
                    ' ignored. The second also sets every Wrist-SlotN flag, so its augments go to
                    ' row 11 even when the first wrist had none.
                    Case Is = "Wrist"
                        ' The first Wrist sets only LeftWristFilled. It leaves the slot flags
                        ' alone, so Wrist-SlotN labels that follow it still go to row 10 until
                        ' their own flag is set.
                        If LeftWristFilled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(1).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(2).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristFilled = True
                        Else
                            If RightWristFilled = False Then
                                MainForm.WornDataGridView.Rows(11).Cells(1).Value = CharacterInventoryStringList(z + 1)

                                If CharacterInventoryStringList(z + 2) <> "0" Then
                                    MainForm.WornDataGridView.Rows(11).Cells(2).Value = CharacterInventoryStringList(z + 2)
                                End If
                                ' RightWristFilled blocks a third Wrist. The slot flags set after
                                ' it send every later Wrist-SlotN label to row 11.
                                RightWristFilled = True
                                LeftWristSlot1Filled = True
                                LeftWristSlot2Filled = True
                                LeftWristSlot3Filled = True
                                LeftWristSlot4Filled = True
                                LeftWristSlot5Filled = True
                                LeftWristSlot6Filled = True
                            End If
                        End If


                    ' Only the first Wrist-Slot1 fills row 10. This case has no second flag, so
                    ' every later one overwrites row 11, last one wins. Wrist-Slot2 to Wrist-Slot6
                    ' work the same with their own flags.
                    Case Is = "Wrist-Slot1"
                        ' Example: Wrist A, Wrist-Slot1 X, Wrist B, Wrist-Slot1 Y puts A and X on
                        ' row 10 and B and Y on row 11. In a second example, Wrist A, Wrist B,
                        ' Wrist-Slot1 Y puts Y on row 11 and leaves row 10's slot cells empty.
                        If LeftWristSlot1Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(5).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(6).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot1Filled = True
                        Else
                            ' There is no right-hand flag here, so every Wrist-Slot1 after the
                            ' first overwrites row 11, columns 5 and 6.
                            MainForm.WornDataGridView.Rows(11).Cells(5).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(6).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Wrist-Slot2"
                        If LeftWristSlot2Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(9).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(10).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot2Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(9).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(10).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If


                    ' Wrist-Slot3 fills columns 13 and 14 of row 10 the first time and of row 11
                    ' after that.
                    Case Is = "Wrist-Slot3"
                        If LeftWristSlot3Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(13).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(14).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot3Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(13).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(14).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Wrist-Slot4"
                        If LeftWristSlot4Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(17).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(18).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot4Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(17).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(18).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If


                    ' Wrist-Slot5 follows the same rule, with columns 21 and 22.
                    Case Is = "Wrist-Slot5"
                        If LeftWristSlot5Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(21).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(22).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot5Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(21).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(22).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Wrist-Slot6"
                        If LeftWristSlot6Filled = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(25).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(10).Cells(26).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftWristSlot6Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(25).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(11).Cells(26).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If


                    ' Legs writes row 12. Example: Wrist A, then Legs, then Wrist-Slot1 X puts X
                    ' on row 11, even though row 11 has no wrist item, because Legs has already
                    ' set the slot flag.
                    Case Is = "Legs"
                        MainForm.WornDataGridView.Rows(12).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If

                        ' From Legs on, every Wrist-SlotN label goes to row 11 (Right Wrist)
                        ' without needing an earlier one to have filled row 10. LeftWristFilled and
                        ' RightWristFilled are left as they are.
                        LeftWristSlot1Filled = True
                        LeftWristSlot2Filled = True
                        LeftWristSlot3Filled = True
                        LeftWristSlot4Filled = True
                        LeftWristSlot5Filled = True
                        LeftWristSlot6Filled = True


                    ' Legs-Slot1 to Legs-Slot6 write row 12 with no flags.
                    Case Is = "Legs-Slot1"
                        MainForm.WornDataGridView.Rows(12).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Legs-Slot2"
                        MainForm.WornDataGridView.Rows(12).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Legs-Slot3"
                        MainForm.WornDataGridView.Rows(12).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Legs-Slot4"
                        MainForm.WornDataGridView.Rows(12).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Legs-Slot5"
                        MainForm.WornDataGridView.Rows(12).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Legs-Slot6"
                        MainForm.WornDataGridView.Rows(12).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(12).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Hands writes row 13, and its slots fill the same column pairs as on every
                    ' other row.
                    Case Is = "Hands"
                        MainForm.WornDataGridView.Rows(13).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot1"
                        MainForm.WornDataGridView.Rows(13).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot2"
                        MainForm.WornDataGridView.Rows(13).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot3"
                        MainForm.WornDataGridView.Rows(13).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot4"
                        MainForm.WornDataGridView.Rows(13).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot5"
                        MainForm.WornDataGridView.Rows(13).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Hands-Slot6"
                        MainForm.WornDataGridView.Rows(13).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(13).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If

                    ' Charm writes row 14. Charm and its slots have no flags, so repeats
                    ' overwrite.
                    Case Is = "Charm"
                        MainForm.WornDataGridView.Rows(14).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot1"
                        MainForm.WornDataGridView.Rows(14).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot2"
                        MainForm.WornDataGridView.Rows(14).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot3"
                        MainForm.WornDataGridView.Rows(14).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot4"
                        MainForm.WornDataGridView.Rows(14).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot5"
                        MainForm.WornDataGridView.Rows(14).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Charm-Slot6"
                        MainForm.WornDataGridView.Rows(14).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(14).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If

                    ' Feet writes row 15, the last row with no flags before the finger rows.
                    Case Is = "Feet"
                        MainForm.WornDataGridView.Rows(15).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot1"
                        MainForm.WornDataGridView.Rows(15).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot2"
                        MainForm.WornDataGridView.Rows(15).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot3"
                        MainForm.WornDataGridView.Rows(15).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot4"
                        MainForm.WornDataGridView.Rows(15).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot5"
                        MainForm.WornDataGridView.Rows(15).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Feet-Slot6"
                        MainForm.WornDataGridView.Rows(15).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(15).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' The first Fingers fills row 16, and every later one overwrites row 17 and
                    ' sets every Fingers-SlotN flag, so its augments go to row 17. Unlike Ear and
                    ' Wrist, no flag stops a third.
                    Case Is = "Fingers"
                        ' Example: Fingers R1, Fingers R2, Fingers R3 puts R1 on row 16 and R2 on
                        ' row 17. R3 then overwrites R2, so row 17 shows R3.
                        If LeftFingerFilled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(1).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(2).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerFilled = True
                        Else
                            ' This branch has no flag check, so it runs for every Fingers after
                            ' the first and rewrites row 17 each time.
                            MainForm.WornDataGridView.Rows(17).Cells(1).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(2).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot1Filled = True
                            LeftFingerSlot2Filled = True
                            LeftFingerSlot3Filled = True
                            LeftFingerSlot4Filled = True
                            LeftFingerSlot5Filled = True
                            LeftFingerSlot6Filled = True
                        End If


                    ' Each Fingers-SlotN follows the same rule: the first fills row 16 and the
                    ' rest fill row 17, each with its own flag.
                    Case Is = "Fingers-Slot1"
                        ' Example: Fingers R1, Fingers-Slot1 P, Fingers R2, Fingers-Slot1 Q gives
                        ' R1 on row 16 with P in columns 5 and 6, and R2 on row 17 with Q in the
                        ' same columns.
                        If LeftFingerSlot1Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(5).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(6).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot1Filled = True
                        Else
                            ' Every Fingers-Slot1 after the first overwrites row 17, columns 5 and
                            ' 6.
                            MainForm.WornDataGridView.Rows(17).Cells(5).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(6).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If


                    Case Is = "Fingers-Slot2"
                        If LeftFingerSlot2Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(9).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(10).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot2Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(9).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(10).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    ' Fingers-Slot3 uses columns 13 and 14, first on row 16 and then on row 17.
                    Case Is = "Fingers-Slot3"
                        If LeftFingerSlot3Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(13).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(14).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot3Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(13).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(14).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Fingers-Slot4"
                        If LeftFingerSlot4Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(17).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(18).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot4Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(17).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(18).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Fingers-Slot5"
                        If LeftFingerSlot5Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(21).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(22).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot5Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(21).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(22).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If

                    Case Is = "Fingers-Slot6"
                        If LeftFingerSlot6Filled = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(25).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(16).Cells(26).Value = CharacterInventoryStringList(z + 2)
                            End If
                            LeftFingerSlot6Filled = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(25).Value = CharacterInventoryStringList(z + 1)

                            If CharacterInventoryStringList(z + 2) <> "0" Then
                                MainForm.WornDataGridView.Rows(17).Cells(26).Value = CharacterInventoryStringList(z + 2)
                            End If
                        End If


                    ' Power Source writes row 18. The flag settings that follow affect only
                    ' Fingers-SlotN labels read later in the walk.
                    Case Is = "Power Source"
                        MainForm.WornDataGridView.Rows(18).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(18).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If

                        ' From Power Source on, every Fingers-SlotN goes to row 17 (Right Finger).
                        ' LeftFingerFilled is left as it is, so a later Fingers still follows its own
                        ' flag.
                        LeftFingerSlot1Filled = True
                        LeftFingerSlot2Filled = True
                        LeftFingerSlot3Filled = True
                        LeftFingerSlot4Filled = True
                        LeftFingerSlot5Filled = True
                        LeftFingerSlot6Filled = True

                    ' Primary writes row 19, and its slots fill row 19 in column pairs with no
                    ' flags.
                    Case Is = "Primary"
                        MainForm.WornDataGridView.Rows(19).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot1"
                        MainForm.WornDataGridView.Rows(19).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot2"
                        MainForm.WornDataGridView.Rows(19).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot3"
                        MainForm.WornDataGridView.Rows(19).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot4"
                        MainForm.WornDataGridView.Rows(19).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot5"
                        MainForm.WornDataGridView.Rows(19).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Primary-Slot6"
                        MainForm.WornDataGridView.Rows(19).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(19).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Secondary writes row 20, with no flag, so the last one in the list wins.
                    Case Is = "Secondary"
                        MainForm.WornDataGridView.Rows(20).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot1"
                        MainForm.WornDataGridView.Rows(20).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot2"
                        MainForm.WornDataGridView.Rows(20).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot3"
                        MainForm.WornDataGridView.Rows(20).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot4"
                        MainForm.WornDataGridView.Rows(20).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot5"
                        MainForm.WornDataGridView.Rows(20).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Secondary-Slot6"
                        MainForm.WornDataGridView.Rows(20).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(20).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If

                    ' Range writes row 21, the last row that has slot cases.
                    Case Is = "Range"
                        MainForm.WornDataGridView.Rows(21).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot1"
                        MainForm.WornDataGridView.Rows(21).Cells(5).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(6).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot2"
                        MainForm.WornDataGridView.Rows(21).Cells(9).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(10).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot3"
                        MainForm.WornDataGridView.Rows(21).Cells(13).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(14).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot4"
                        MainForm.WornDataGridView.Rows(21).Cells(17).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(18).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot5"
                        MainForm.WornDataGridView.Rows(21).Cells(21).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(22).Value = CharacterInventoryStringList(z + 2)
                        End If


                    Case Is = "Range-Slot6"
                        MainForm.WornDataGridView.Rows(21).Cells(25).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            MainForm.WornDataGridView.Rows(21).Cells(26).Value = CharacterInventoryStringList(z + 2)
                        End If


                    ' Ammo writes row 22, columns 1 and 2 only. A field such as "Ammo-Slot1"
                    ' matches no case and is passed over like any other field.
                    Case Is = "Ammo"
                        MainForm.WornDataGridView.Rows(22).Cells(1).Value = CharacterInventoryStringList(z + 1)

                        If CharacterInventoryStringList(z + 2) <> "0" Then
                            ' As in every other case, a value of exactly "0" leaves Ammo's second
                            ' column empty.
                            MainForm.WornDataGridView.Rows(22).Cells(2).Value = CharacterInventoryStringList(z + 2)
                        End If

                End Select
                ' z moves one field at a time, not one line. Names and values are therefore also
                ' compared with the labels, and any field that exactly equals a label is handled
                ' as one.
                z += 1
            Loop


            ' Joining a Date with & converts it using the current culture, so the date follows the
            ' user's regional settings.
            MainForm.C1RawInvTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Inventory.txt " & CharacterInventoryFileLastWriteTime(CharacterToShow)
        Else
            ' This branch runs whenever the text is empty, so an existing but empty file is also
            ' titled "(not found)".
            MainForm.C1RawInvTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Inventory.txt  (not found)"
        End If

    End Sub
End Module
