''' <summary>
''' Reads the third character's exported inventory and real-estate text files from EQFolderLocation.
''' Each tab-separated line becomes a row of MainForm.DataSet1.Items, and each inventory line naming
''' a worn slot also fills a fixed row of MainForm.C3WornDataGridView. Both loaders build the path
''' from CharacterName(3) and CharacterServer(3), and both do nothing when that name is empty. After
''' parsing, each one reads the whole file again as raw text into a rich text box and shows the
''' file's last write time on a tab caption. LoadC3InvFile also reads and then sets the module-level
''' SharedWrite flag, which decides whether shared-bank lines are added to the table, and inserts
''' C3TabPage into TabControlInventory at index 2.
''' </summary>
Module LoadC3FilesModule
    ''' <summary>
    ''' Fills the worn-gear grid and the items table from Name_Server-Inventory.txt. Each line is
    ''' expected to have at least five tab-separated fields: location, item name, ID, count and
    ''' slot. A shorter line makes myAry(4) throw IndexOutOfRangeException, which the Catch below
    ''' does not handle because it only catches MalformedLineException.
    ''' </summary>
    Sub LoadC3InvFile()

        ' Paired slots (ears, wrists, fingers) and their augment slots appear twice in the file.
        ' The first item line fills the left row and every later one the right row; each augment
        ' line goes to the row of the item it follows. The flags are local, so each call starts on
        ' the left again.
        Dim bEar As Boolean = False
        Dim bEarSlot1 As Boolean = False
        Dim bEarSlot2 As Boolean = False
        Dim bWrist As Boolean = False
        Dim bWristSlot1 As Boolean = False
        Dim bWristSlot2 As Boolean = False
        Dim bWristSlot3 As Boolean = False
        Dim bFingers As Boolean = False
        Dim bFingersSlot1 As Boolean = False
        Dim bFingersSlot2 As Boolean = False
        Dim wornValue As String()

        ' With wrapping off, header text stays on one line, so a long column title is cut short
        ' rather than making the header row taller.
        MainForm.C3WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' The grid is cleared before the name check, so a call with no third character name leaves
        ' an empty grid instead of the previous character's gear.
        MainForm.C3WornDataGridView.Rows.Clear()

        ' An empty CharacterName(3) means no third character is set; then no file is read, the tab
        ' caption is not changed and C3TabPage is not inserted.
        If Not CharacterName(3) = "" Then

            ' The caption is set before the file check, so it shows the character and server even
            ' when the inventory file is missing.
            MainForm.C3TabPage.Text = CharacterName(3) & " [" & CharacterServer(3) & "]"

            ' Example: a name Alpha on server Beta gives EQFolderLocation &
            ' "\Alpha_Beta-Inventory.txt".
            Dim textInvFile As String = EQFolderLocation & "\" & CharacterName(3) & "_" & CharacterServer(3) & "-Inventory.txt"

            ' When the file is missing, no grid rows are added, so the grid stays empty after the
            ' Clear above, and SharedWrite keeps its current value.
            If System.IO.File.Exists(textInvFile) Then

                Dim myAry As String()

                Dim aRow As DataSet1.ItemsRow

                Dim btRow As Short
                ' An array of one empty string fills only the first cell, so each added row starts
                ' blank.
                Dim emptyRow As String() = New String() {""}

                ' Adds 23 rows, indices 0 to 22, one per worn slot. The Select Case below writes
                ' into these rows by fixed index, so the count must reach the highest index used,
                ' which is 22 for Ammo.
                For btRow = 1 To 23
                    MainForm.C3WornDataGridView.Rows.Add(emptyRow)
                Next

                ' Using disposes the parser when the loop ends, which releases the file before it
                ' is opened again below for the raw view.
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(textInvFile)

                    MyReader.TextFieldType = FileIO.FieldType.Delimited

                    'Set our file type to 'Delimited'
                    MyReader.Delimiters = New String() {vbTab}

                    'Set the type of character that Delimit the file to Tab character
                    Do While Not MyReader.EndOfData

                        Try

                            ' ReadFields splits the next line on tabs; a line it cannot parse
                            ' raises MalformedLineException and is skipped through the Catch.
                            myAry = MyReader.ReadFields
                            ' NewItemsRow only creates a detached row with the table's schema; the
                            ' row joins the table only if Rows.Add runs below.
                            aRow = MainForm.DataSet1.Items.NewItemsRow

                            ' The length test guards Substring(0, 10), which would throw on a
                            ' location shorter than ten characters. Example: "SharedBank3" has 11
                            ' characters and its first ten are "SharedBank", so FileName becomes
                            ' "<shared>"; "Ear" has 3 characters, so it gets the character's own
                            ' label.
                            If Len(myAry(0)) > 9 Then
                                If myAry(0).Substring(0, 10) = "SharedBank" Then
                                    aRow.FileName = "<shared>"
                                Else
                                    aRow.FileName = CharacterName(3) & " (Inventory)"
                                End If
                            Else
                                aRow.FileName = CharacterName(3) & " (Inventory)"
                            End If
                            ' Location keeps the raw first field, so shared-bank rows still carry
                            ' their own location text while FileName groups them as "<shared>".
                            aRow.Location = myAry(0)
                            aRow.Name = myAry(1)
                            aRow.ID = myAry(2)

                            ' When this field holds the column title "Count", the assignment is
                            ' skipped, so the title text is never stored as a count.
                            If Not myAry(3) = "Count" Then
                                aRow.Count = myAry(3)
                            End If

                            aRow.Slot = myAry(4)

                            ' A row enters the table unless it is the title line, an empty slot,
                            ' or a shared-bank line while SharedWrite is True. SharedWrite is set
                            ' True only after a file has been read, so shared-bank lines are added
                            ' only while it is still False. The operator is And rather than
                            ' AndAlso, so both operands are evaluated.
                            If Not aRow.Location = "Location" AndAlso Not aRow.Name = "Empty" AndAlso Not (SharedWrite And aRow.FileName = "<shared>") Then
                                MainForm.DataSet1.Items.Rows.Add(aRow)
                            End If

                            ' This runs for every parsed line, including lines kept out of the
                            ' table, so an "Empty" slot still shows that name in the grid. Each
                            ' case writes the label to column 0, the item name to column 1 and the
                            ' ID to column 4; augment lines use columns 5 and 8, 9 and 12, or 13
                            ' and 16 for Slot1 to Slot3. Locations with no case here, shared-bank
                            ' ones included, change only the table.
                            Select Case myAry(0)
                                ' The first "Ear" line fills row 0 as Left Ear and sets bEar; each
                                ' later "Ear" line writes row 3, Right Ear.
                                Case "Ear"
                                    If bEar = False Then
                                        MainForm.C3WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C3WornDataGridView.Rows(0).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(0).Cells(4).Value = myAry(2)

                                        bEar = True
                                    Else
                                        ' Later lines overwrite rather than append, so a third
                                        ' "Ear" line would replace the Right Ear values.
                                        MainForm.C3WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C3WornDataGridView.Rows(3).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(3).Cells(4).Value = myAry(2)
                                    End If
                                ' Trace: after Ear, a first Ear-Slot1 fills row 0 in columns 5 and
                                ' 8 and sets bEarSlot1; a second Ear-Slot1 goes to row 3.
                                Case "Ear-Slot1"
                                    If bEarSlot1 = False Then
                                        MainForm.C3WornDataGridView.Rows(0).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(0).Cells(8).Value = myAry(2)

                                        bEarSlot1 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(3).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(3).Cells(8).Value = myAry(2)
                                    End If
                                Case "Ear-Slot2"
                                    If bEarSlot2 = False Then
                                        MainForm.C3WornDataGridView.Rows(0).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(0).Cells(12).Value = myAry(2)

                                        bEarSlot2 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(3).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(3).Cells(12).Value = myAry(2)
                                    End If
                                ' Head takes row 1, between the two ear rows.
                                Case "Head"
                                    MainForm.C3WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C3WornDataGridView.Rows(1).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(1).Cells(4).Value = myAry(2)

                                    ' Setting both ear augment flags here sends any Ear-Slot1 or
                                    ' Ear-Slot2 line read after Head to row 3, the Right Ear row,
                                    ' even if no Left Ear augment was seen. The left ear's
                                    ' augments therefore reach row 0 only when they come before
                                    ' the Head line.
                                    bEarSlot1 = True
                                    bEarSlot2 = True
                                ' Single slots such as Head keep no flags, so a repeated location
                                ' overwrites the same cells and the last line wins.
                                Case "Head-Slot1"
                                    MainForm.C3WornDataGridView.Rows(1).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(1).Cells(8).Value = myAry(2)
                                Case "Head-Slot2"
                                    MainForm.C3WornDataGridView.Rows(1).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(1).Cells(12).Value = myAry(2)
                                Case "Head-Slot3"
                                    MainForm.C3WornDataGridView.Rows(1).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(1).Cells(16).Value = myAry(2)
                                Case "Face"
                                    MainForm.C3WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C3WornDataGridView.Rows(2).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(2).Cells(4).Value = myAry(2)
                                Case "Face-Slot1"
                                    MainForm.C3WornDataGridView.Rows(2).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(2).Cells(8).Value = myAry(2)
                                Case "Face-Slot2"
                                    MainForm.C3WornDataGridView.Rows(2).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(2).Cells(12).Value = myAry(2)
                                ' Chest takes row 4 because row 3 is reserved for the right ear.
                                Case "Chest"
                                    MainForm.C3WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C3WornDataGridView.Rows(4).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(4).Cells(4).Value = myAry(2)
                                Case "Chest-Slot1"
                                    MainForm.C3WornDataGridView.Rows(4).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(4).Cells(8).Value = myAry(2)
                                Case "Chest-Slot2"
                                    MainForm.C3WornDataGridView.Rows(4).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(4).Cells(12).Value = myAry(2)
                                Case "Chest-Slot3"
                                    MainForm.C3WornDataGridView.Rows(4).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(4).Cells(16).Value = myAry(2)
                                Case "Neck"
                                    MainForm.C3WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C3WornDataGridView.Rows(5).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(5).Cells(4).Value = myAry(2)
                                Case "Neck-Slot1"
                                    MainForm.C3WornDataGridView.Rows(5).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(5).Cells(8).Value = myAry(2)
                                Case "Neck-Slot2"
                                    MainForm.C3WornDataGridView.Rows(5).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(5).Cells(12).Value = myAry(2)
                                Case "Arms"
                                    MainForm.C3WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C3WornDataGridView.Rows(6).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(6).Cells(4).Value = myAry(2)
                                Case "Arms-Slot1"
                                    MainForm.C3WornDataGridView.Rows(6).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(6).Cells(8).Value = myAry(2)
                                Case "Arms-Slot2"
                                    MainForm.C3WornDataGridView.Rows(6).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(6).Cells(12).Value = myAry(2)
                                Case "Arms-Slot3"
                                    MainForm.C3WornDataGridView.Rows(6).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(6).Cells(16).Value = myAry(2)
                                Case "Back"
                                    MainForm.C3WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C3WornDataGridView.Rows(7).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(7).Cells(4).Value = myAry(2)
                                Case "Back-Slot1"
                                    MainForm.C3WornDataGridView.Rows(7).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(7).Cells(8).Value = myAry(2)
                                Case "Back-Slot2"
                                    MainForm.C3WornDataGridView.Rows(7).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(7).Cells(12).Value = myAry(2)
                                Case "Waist"
                                    MainForm.C3WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C3WornDataGridView.Rows(8).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(8).Cells(4).Value = myAry(2)
                                Case "Waist-Slot1"
                                    MainForm.C3WornDataGridView.Rows(8).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(8).Cells(8).Value = myAry(2)
                                Case "Waist-Slot2"
                                    MainForm.C3WornDataGridView.Rows(8).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(8).Cells(12).Value = myAry(2)
                                Case "Shoulders"
                                    MainForm.C3WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C3WornDataGridView.Rows(9).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(9).Cells(4).Value = myAry(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C3WornDataGridView.Rows(9).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(9).Cells(8).Value = myAry(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C3WornDataGridView.Rows(9).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(9).Cells(12).Value = myAry(2)
                                ' Wrists use rows 10 and 11, with the same rule as the ears: the
                                ' first line goes left, every later one goes right.
                                Case "Wrist"
                                    If bWrist = False Then
                                        MainForm.C3WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C3WornDataGridView.Rows(10).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(10).Cells(4).Value = myAry(2)

                                        bWrist = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C3WornDataGridView.Rows(11).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(11).Cells(4).Value = myAry(2)
                                        ' Once the right wrist is read, all three wrist augment
                                        ' flags are set, so every later Wrist-Slot line goes to
                                        ' row 11, even when the left wrist had no augments.
                                        bWristSlot1 = True
                                        bWristSlot2 = True
                                        bWristSlot3 = True
                                    End If
                                Case "Wrist-Slot1"
                                    If bWristSlot1 = False Then
                                        MainForm.C3WornDataGridView.Rows(10).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(10).Cells(8).Value = myAry(2)

                                        bWristSlot1 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(11).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(11).Cells(8).Value = myAry(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If bWristSlot2 = False Then
                                        MainForm.C3WornDataGridView.Rows(10).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(10).Cells(12).Value = myAry(2)

                                        bWristSlot2 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(11).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(11).Cells(12).Value = myAry(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If bWristSlot3 = False Then
                                        MainForm.C3WornDataGridView.Rows(10).Cells(13).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(10).Cells(16).Value = myAry(2)

                                        bWristSlot3 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(11).Cells(13).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(11).Cells(16).Value = myAry(2)
                                    End If
                                Case "Legs"
                                    MainForm.C3WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C3WornDataGridView.Rows(12).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(12).Cells(4).Value = myAry(2)
                                Case "Legs-Slot1"
                                    MainForm.C3WornDataGridView.Rows(12).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(12).Cells(8).Value = myAry(2)
                                Case "Legs-Slot2"
                                    MainForm.C3WornDataGridView.Rows(12).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(12).Cells(12).Value = myAry(2)
                                Case "Legs-Slot3"
                                    MainForm.C3WornDataGridView.Rows(12).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(12).Cells(16).Value = myAry(2)
                                Case "Hands"
                                    MainForm.C3WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C3WornDataGridView.Rows(13).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(13).Cells(4).Value = myAry(2)
                                Case "Hands-Slot1"
                                    MainForm.C3WornDataGridView.Rows(13).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(13).Cells(8).Value = myAry(2)
                                Case "Hands-Slot2"
                                    MainForm.C3WornDataGridView.Rows(13).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(13).Cells(12).Value = myAry(2)
                                Case "Hands-Slot3"
                                    MainForm.C3WornDataGridView.Rows(13).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(13).Cells(16).Value = myAry(2)
                                Case "Charm"
                                    MainForm.C3WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C3WornDataGridView.Rows(14).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(14).Cells(4).Value = myAry(2)
                                Case "Charm-Slot1"
                                    MainForm.C3WornDataGridView.Rows(14).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(14).Cells(8).Value = myAry(2)
                                Case "Charm-Slot2"
                                    MainForm.C3WornDataGridView.Rows(14).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(14).Cells(12).Value = myAry(2)
                                Case "Feet"
                                    MainForm.C3WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C3WornDataGridView.Rows(15).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(15).Cells(4).Value = myAry(2)
                                Case "Feet-Slot1"
                                    MainForm.C3WornDataGridView.Rows(15).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(15).Cells(8).Value = myAry(2)
                                Case "Feet-Slot2"
                                    MainForm.C3WornDataGridView.Rows(15).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(15).Cells(12).Value = myAry(2)
                                Case "Feet-Slot3"
                                    MainForm.C3WornDataGridView.Rows(15).Cells(13).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(15).Cells(16).Value = myAry(2)
                                ' Fingers use rows 16 and 17, again first left and then right.
                                Case "Fingers"
                                    If bFingers = False Then
                                        MainForm.C3WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C3WornDataGridView.Rows(16).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(16).Cells(4).Value = myAry(2)

                                        bFingers = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C3WornDataGridView.Rows(17).Cells(1).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(17).Cells(4).Value = myAry(2)
                                        ' As with the wrists, reading the right finger sets both
                                        ' finger augment flags, so later Fingers-Slot lines land
                                        ' on row 17.
                                        bFingersSlot1 = True
                                        bFingersSlot2 = True
                                    End If
                                Case "Fingers-Slot1"
                                    If bFingersSlot1 = False Then
                                        MainForm.C3WornDataGridView.Rows(16).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(16).Cells(8).Value = myAry(2)

                                        bFingersSlot1 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(17).Cells(5).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(17).Cells(8).Value = myAry(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If bFingersSlot2 = False Then
                                        MainForm.C3WornDataGridView.Rows(16).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(16).Cells(12).Value = myAry(2)

                                        bFingersSlot2 = True
                                    Else
                                        MainForm.C3WornDataGridView.Rows(17).Cells(9).Value = myAry(1)
                                        MainForm.C3WornDataGridView.Rows(17).Cells(12).Value = myAry(2)
                                    End If
                                ' Power Source has no augment cases, so its row only ever gets a
                                ' label, item name and ID.
                                Case "Power Source"
                                    MainForm.C3WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C3WornDataGridView.Rows(18).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(18).Cells(4).Value = myAry(2)
                                Case "Primary"
                                    MainForm.C3WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C3WornDataGridView.Rows(19).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(19).Cells(4).Value = myAry(2)
                                Case "Primary-Slot1"
                                    MainForm.C3WornDataGridView.Rows(19).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(19).Cells(8).Value = myAry(2)
                                Case "Primary-Slot2"
                                    MainForm.C3WornDataGridView.Rows(19).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(19).Cells(12).Value = myAry(2)
                                Case "Secondary"
                                    MainForm.C3WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C3WornDataGridView.Rows(20).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(20).Cells(4).Value = myAry(2)
                                Case "Secondary-Slot1"
                                    MainForm.C3WornDataGridView.Rows(20).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(20).Cells(8).Value = myAry(2)
                                Case "Secondary-Slot2"
                                    MainForm.C3WornDataGridView.Rows(20).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(20).Cells(12).Value = myAry(2)
                                Case "Range"
                                    MainForm.C3WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C3WornDataGridView.Rows(21).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(21).Cells(4).Value = myAry(2)
                                Case "Range-Slot1"
                                    MainForm.C3WornDataGridView.Rows(21).Cells(5).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(21).Cells(8).Value = myAry(2)
                                Case "Range-Slot2"
                                    MainForm.C3WornDataGridView.Rows(21).Cells(9).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(21).Cells(12).Value = myAry(2)
                                ' Ammo fills row 22, the last of the 23 rows added above, and has
                                ' no augment cases.
                                Case "Ammo"
                                    MainForm.C3WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C3WornDataGridView.Rows(22).Cells(1).Value = myAry(1)
                                    MainForm.C3WornDataGridView.Rows(22).Cells(4).Value = myAry(2)
                            End Select

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' Each malformed line opens its own modal message box, which blocks
                            ' until dismissed; the loop then continues with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try

                    Loop
                End Using

                ' File information is read after the parser has closed. LastWriteTime is joined
                ' using its default string form, so the caption's date format follows the current
                ' culture.
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(textInvFile)
                MainForm.C3RawInventoryTabPage.Text = CharacterName(3) & "-Inventory.txt " & file.LastWriteTime

                ' The file is read a second time as plain text, so the raw view shows every line,
                ' including the title line and any lines the parser skipped.
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(textInvFile)
                MainForm.Character3InventoryRichTextBox.Text = sr.ReadToEnd()
                sr.Close()

                ' This is set only after a file was found and read. From then on, the table filter
                ' above keeps shared-bank lines out of the table on every later call while the
                ' flag stays True.
                SharedWrite = True
            Else
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(textInvFile)
                ' The missing file is reported both in the caption and in the rich text box; no
                ' table rows are added.
                MainForm.C3RawInventoryTabPage.Text = CharacterName(3) & "-Inventory.txt (not found)"
                MainForm.Character3InventoryRichTextBox.Text = "The file " & textInvFile & " cannot be found."
            End If

            ' This runs whether or not the file was found, so once a name is set the character tab
            ' is placed at position 2, showing either the filled grid or an empty one.
            MainForm.TabControlInventory.TabPages.Insert(2, MainForm.C3TabPage)
        End If

    End Sub

    ''' <summary>
    ''' Adds the third character's real-estate items to DataSet1.Items and shows the raw file. Each
    ''' line needs at least seven tab-separated fields: location, real-estate name, item name,
    ''' owner, a fifth field that is not read, ID and count. This method touches no grid, no
    ''' SharedWrite and no tab order, so it does not depend on LoadC3InvFile having run.
    ''' </summary>
    Sub LoadC3REFile()

        Dim aRow As DataSet1.ItemsRow
        Dim myAry As String()

        ' Nothing happens when no third character name is set; the raw real-estate tab keeps
        ' whatever it showed before.
        If Not CharacterName(3) = "" Then

            ' The path uses the same naming scheme as the inventory file, with -RealEstate.txt as
            ' the suffix.
            Dim textREFile As String = EQFolderLocation & "\" & CharacterName(3) & "_" & CharacterServer(3) & "-RealEstate.txt"

            If System.IO.File.Exists(textREFile) Then

                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(textREFile)

                    MyReader.TextFieldType = FileIO.FieldType.Delimited

                    'Set our file type to 'Delimited'
                    MyReader.Delimiters = New String() {vbTab}

                    'Set the type of character that Delimit the file to Tab character
                    Do While Not MyReader.EndOfData

                        Try

                            myAry = MyReader.ReadFields
                            Dim loc As String = myAry(0)

                            ' Every line, the title line included, gets a fresh detached row; only
                            ' rows that pass the check below are added.
                            aRow = MainForm.DataSet1.Items.NewItemsRow

                            ' All rows from this file share one FileName, unlike inventory lines,
                            ' which can be grouped as "<shared>".
                            aRow.FileName = CharacterName(3) & " (Real Estate)"
                            ' The field order differs from the inventory file: the item name is
                            ' the third field and the ID is the sixth.
                            aRow.Name = myAry(2)
                            aRow.ID = myAry(5)

                            ' Count stays unset when this field holds the title text "Count".
                            If Not myAry(6) = "Count" Then
                                aRow.Count = myAry(6)
                            End If

                            aRow.Location = myAry(0)
                            aRow.REName = myAry(1)
                            aRow.REOwner = myAry(3)

                            ' The title line is recognised by its first field. Nothing in this
                            ' module removes rows added by earlier calls, so loading the same file
                            ' again appends its items a second time.
                            If Not myAry(0) = "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(aRow)
                            End If

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A malformed line is reported and skipped. Other exceptions are not
                            ' caught here, such as the IndexOutOfRangeException thrown for a line
                            ' with fewer than seven fields.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try

                    Loop
                End Using

                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(textREFile)
                ' The caption shows the file's last write time, read after the parser has released
                ' the file.
                MainForm.C3RawRETabPage.Text = CharacterName(3) & "-RealEstate.txt " & file.LastWriteTime

                ' The raw text is read separately, so the view shows every line, including the
                ' title line and any lines skipped above.
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(textREFile)
                MainForm.C3RERichTextBox.Text = sr.ReadToEnd()
                sr.Close()

            Else
                ' When the file is missing, no rows are added and the message appears in the rich
                ' text box; the caption below also marks the file as not found.
                MainForm.C3RERichTextBox.Text = "The file " & textREFile & " cannot be found."
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(textREFile)
                MainForm.C3RawRETabPage.Text = CharacterName(3) & "-RealEstate.txt (not found)"
            End If

        End If

    End Sub

End Module
