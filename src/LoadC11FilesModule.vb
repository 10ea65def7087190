''' <summary>
''' Loads the two tab-separated text files kept for CharacterName(11) and CharacterServer(11) under
''' EQFolderLocation. One file holds the inventory and the other holds real estate. Rows from both
''' go into the shared MainForm.DataSet1.Items table, and the raw file text is shown on that
''' character's tabs. The inventory load also fills a fixed 23-row worn-equipment grid by matching
''' each line's location text. After reading its file, the inventory load sets the module-level
''' SharedWrite flag, and any later inventory load reads that flag to skip shared-bank rows. Both
''' subs return at once when CharacterName(11) is empty.
''' </summary>
Module LoadC11FilesModule

    ''' <summary>
    ''' Parses the inventory file line by line. Each row goes to the Items table and, when its first
    ''' field names a worn position, also to fixed cells of the worn grid. Afterwards the sub shows
    ''' the raw text and inserts the character tab at index 10. The grid is cleared before the
    ''' empty-name check, so a blank CharacterName(11) leaves an empty grid and the tab is never
    ''' inserted.
    ''' </summary>
    Sub LoadC11InvFile()

        ' Processes inventory file for C11
        '
        Dim InvBaseRow As DataSet1.ItemsRow
        ' Holds one parsed line. Field 0 is the location, 1 the item name, 2 the ID, 3 the count
        ' and 4 the slot, and every branch below reads fields by these positions.
        Dim NewString() As String

        ' Each flag records whether the upper row of the paired slot it is named after has been
        ' filled. The first line fills the upper row of the pair and the next line fills the lower
        ' row. A third line overwrites the lower row.
        Dim EarMove As Boolean = False
        ' EarSlot1Move and EarSlot2Move are set by their own first augment line, and also by the
        ' Head case further down.
        Dim EarSlot1Move As Boolean = False
        Dim EarSlot2Move As Boolean = False
        Dim WristMove As Boolean = False
        ' The three wrist augment flags are set either one at a time by their own first augment
        ' line, or all together by the second Wrist line.
        Dim WristSlot1Move As Boolean = False
        Dim WristSlot2Move As Boolean = False
        Dim WristSlot3Move As Boolean = False
        Dim FingersMove As Boolean = False
        ' The finger pair has only two augment flags, because there is no Fingers-Slot3 case
        ' below.
        Dim FingersSlot1Move As Boolean = False
        Dim FingersSlot2Move As Boolean = False


        ' Set Worn Equipment grid headers to not wrap
        MainForm.C11WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Clears C11 Worn Tab
        MainForm.C11WornDataGridView.Rows.Clear()

        ' Stops process if no character name is found
        If CharacterName(11) = "" Then Exit Sub

        ' Names tab -- assumes tab already exists
        MainForm.C11TabPage.Text = CharacterName(11) & " [" & CharacterServer(11) & "]"

        ' The path is EQFolderLocation, a backslash, then name_server-Inventory.txt. For name
        ' "Abc" and server "Srv" the file is Abc_Srv-Inventory.txt in that folder.
        Dim C11InvFileName = EQFolderLocation & "\" & CharacterName(11) & "_" & CharacterServer(11) & "-Inventory.txt"

        ' Loads raw data into tab or displays message if not found
        If System.IO.File.Exists(C11InvFileName) = True Then

            ' Sets Worn Tab to 23 rows
            For Index2 As Int16 = 1 To 23
                ' The grid rows must exist before the Select Case below writes cells by row index,
                ' because Rows(n) on a missing row throws. Each added row sets only its first
                ' cell, and the other cells start empty. Rows 0 to 22 are the only indexes used
                ' below.
                MainForm.C11WornDataGridView.Rows.Add(New String() {""})
            Next

            ' Reads CSV file, adding to GUI
            Using C11CSVReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(C11InvFileName)

                C11CSVReader.TextFieldType = FileIO.FieldType.Delimited
                ' Only the tab character splits fields, so spaces, commas and hyphens inside item
                ' names stay within one field.
                C11CSVReader.Delimiters = New String() {vbTab}

                ' Every line, the header included, runs through the same body. The header is kept
                ' out of the table by the Location test below, and its first field matches no worn
                ' case.
                While Not C11CSVReader.EndOfData

                    ' Parse row using VB CSV readers.
                    Try
                        ' Sets NewString to the row.
                        NewString = C11CSVReader.ReadFields()

                        ' Sets InvBaseRow as a DataSet1 ItemsRow type
                        InvBaseRow = MainForm.DataSet1.Items.NewItemsRow

                        ' Replaces name for Shared Bank file
                        If Len(NewString(0)) > 9 Then  ' protects from error if NewString(0) is less than substring length
                            ' Only locations whose first ten characters are exactly "SharedBank"
                            ' get the "<shared>" file name, and the match is case-sensitive. For
                            ' example, "SharedBank3-Slot2" is tagged "<shared>", while "Bank3" is
                            ' shorter than ten characters, falls to the length guard and gets the
                            ' character's inventory label.
                            If NewString(0).Substring(0, 10) = "SharedBank" Then
                                InvBaseRow.FileName = "<shared>"
                            Else
                                ' Longer locations that start with anything else, such as
                                ' "Secondary-Slot1", also get the character's inventory label.
                                InvBaseRow.FileName = CharacterName(11) & " (Inventory)"
                            End If
                        Else
                            InvBaseRow.FileName = CharacterName(11) & " (Inventory)"
                        End If

                        ' All fields are copied before the keep-or-drop test below. A row that
                        ' fails that test is simply never added to the table.
                        InvBaseRow.Location = NewString(0)
                        InvBaseRow.Name = NewString(1)
                        InvBaseRow.ID = NewString(2)
                        ' The header line carries the literal text "Count" in this column, so the
                        ' assignment is skipped for it. That row is then dropped anyway by the
                        ' Location test.
                        If NewString(3) <> "Count" Then InvBaseRow.Count = NewString(3)
                        InvBaseRow.Slot = NewString(4)


                        ' The header line is recognised by "Location" in its first field, and
                        ' lines whose item name is "Empty" are also kept out of the table. Both
                        ' kinds of line still reach the Select Case below, so an empty worn
                        ' position shows "Empty" in the grid.
                        If InvBaseRow.Location <> "Location" AndAlso InvBaseRow.Name <> "Empty" Then
                            ' Adds row to Items Datatable
                            If SharedWrite And InvBaseRow.FileName = "<shared>" Then
                                'do nothing 
                            Else
                                ' SharedWrite is set to True only after a whole inventory file has
                                ' been read. The first inventory load therefore adds its own
                                ' shared rows, and any load that runs after a successful one skips
                                ' them, so shared items enter the table once.
                                MainForm.DataSet1.Items.Rows.Add(InvBaseRow)
                            End If

                        End If

                        ' Populates Worn Equipment grid
                        Select Case NewString(0)

                            Case "Ear"
                                If EarMove = False Then
                                    ' The first Ear line in the file is labelled Left Ear and
                                    ' fills columns 0, 1 and 4 of row 0, which is the top of the
                                    ' grid.
                                    MainForm.C11WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                    MainForm.C11WornDataGridView.Rows(0).Cells(1).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(0).Cells(4).Value = NewString(2)
                                    EarMove = True
                                Else
                                    ' The right ear uses row 3, after Head on row 1 and Face on
                                    ' row 2, so the grid order differs from the order of these
                                    ' cases.
                                    MainForm.C11WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                    MainForm.C11WornDataGridView.Rows(3).Cells(1).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(3).Cells(4).Value = NewString(2)
                                End If

                            Case "Ear-Slot1"
                                If EarSlot1Move = False Then
                                    ' Augment n of a worn item writes its name to column 1+4n and
                                    ' its ID to column 4+4n. Slot1 therefore uses 5 and 8, Slot2
                                    ' uses 9 and 12, and Slot3 uses 13 and 16. The columns in
                                    ' between are not written here.
                                    MainForm.C11WornDataGridView.Rows(0).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(0).Cells(8).Value = NewString(2)
                                    EarSlot1Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(3).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(3).Cells(8).Value = NewString(2)
                                End If

                            Case "Ear-Slot2"
                                If EarSlot2Move = False Then
                                    ' This pairs with the existing flag rule: the first Ear-Slot2
                                    ' line goes to row 0, and any later one goes to row 3.
                                    MainForm.C11WornDataGridView.Rows(0).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(0).Cells(12).Value = NewString(2)
                                    EarSlot2Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(3).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(3).Cells(12).Value = NewString(2)
                                End If

                            Case "Head"
                                MainForm.C11WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                MainForm.C11WornDataGridView.Rows(1).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(1).Cells(4).Value = NewString(2)
                                ' The ear augment flags are forced on here, so every ear augment
                                ' line read after a Head line lands on the right-ear row 3. For
                                ' example, with the order Ear, Head, Ear, Ear-Slot1, the augment
                                ' goes to row 3 even though the first ear had no augment line. The
                                ' same applies to any left-ear augment that comes after Head.
                                EarSlot1Move = True
                                EarSlot2Move = True

                            ' Positions worn alone have no flag. A repeated location line
                            ' overwrites the same cells, so the last such line in the file wins.
                            Case "Head-Slot1"
                                MainForm.C11WornDataGridView.Rows(1).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(1).Cells(8).Value = NewString(2)

                            Case "Head-Slot2"
                                MainForm.C11WornDataGridView.Rows(1).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(1).Cells(12).Value = NewString(2)

                            Case "Head-Slot3"
                                MainForm.C11WornDataGridView.Rows(1).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(1).Cells(16).Value = NewString(2)

                            Case "Face"
                                MainForm.C11WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                MainForm.C11WornDataGridView.Rows(2).Cells(1).Value = NewString(1)
                                ' Face takes row 2, between Head and the right-ear row 3.
                                MainForm.C11WornDataGridView.Rows(2).Cells(4).Value = NewString(2)

                            Case "Face-Slot1"
                                MainForm.C11WornDataGridView.Rows(2).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(2).Cells(8).Value = NewString(2)


                            Case "Face-Slot2"
                                MainForm.C11WornDataGridView.Rows(2).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(2).Cells(12).Value = NewString(2)


                            Case "Chest"
                                MainForm.C11WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                MainForm.C11WornDataGridView.Rows(4).Cells(1).Value = NewString(1)
                                ' From Chest on row 4, each single position takes the next row
                                ' down, except where the wrist and finger pairs take two rows.
                                MainForm.C11WornDataGridView.Rows(4).Cells(4).Value = NewString(2)

                            Case "Chest-Slot1"
                                MainForm.C11WornDataGridView.Rows(4).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(4).Cells(8).Value = NewString(2)

                            Case "Chest-Slot2"
                                MainForm.C11WornDataGridView.Rows(4).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(4).Cells(12).Value = NewString(2)

                            Case "Chest-Slot3"
                                MainForm.C11WornDataGridView.Rows(4).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(4).Cells(16).Value = NewString(2)

                            Case "Neck"
                                MainForm.C11WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                MainForm.C11WornDataGridView.Rows(5).Cells(1).Value = NewString(1)
                                ' Neck has only two augment cases, so it fills columns up to 12.
                                MainForm.C11WornDataGridView.Rows(5).Cells(4).Value = NewString(2)

                            Case "Neck-Slot1"
                                MainForm.C11WornDataGridView.Rows(5).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(5).Cells(8).Value = NewString(2)

                            Case "Neck-Slot2"
                                MainForm.C11WornDataGridView.Rows(5).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(5).Cells(12).Value = NewString(2)

                            Case "Arms"
                                MainForm.C11WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                MainForm.C11WornDataGridView.Rows(6).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(6).Cells(4).Value = NewString(2)

                            Case "Arms-Slot1"
                                MainForm.C11WornDataGridView.Rows(6).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(6).Cells(8).Value = NewString(2)

                            Case "Arms-Slot2"
                                MainForm.C11WornDataGridView.Rows(6).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(6).Cells(12).Value = NewString(2)

                            Case "Arms-Slot3"
                                MainForm.C11WornDataGridView.Rows(6).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(6).Cells(16).Value = NewString(2)

                            Case "Back"
                                MainForm.C11WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                MainForm.C11WornDataGridView.Rows(7).Cells(1).Value = NewString(1)
                                ' Back, Waist and Shoulders each have two augment cases, written
                                ' to columns 5 to 12.
                                MainForm.C11WornDataGridView.Rows(7).Cells(4).Value = NewString(2)

                            Case "Back-Slot1"
                                MainForm.C11WornDataGridView.Rows(7).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(7).Cells(8).Value = NewString(2)

                            Case "Back-Slot2"
                                MainForm.C11WornDataGridView.Rows(7).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(7).Cells(12).Value = NewString(2)

                            Case "Waist"
                                MainForm.C11WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                MainForm.C11WornDataGridView.Rows(8).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(8).Cells(4).Value = NewString(2)

                            Case "Waist-Slot1"
                                MainForm.C11WornDataGridView.Rows(8).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(8).Cells(8).Value = NewString(2)

                            Case "Waist-Slot2"
                                MainForm.C11WornDataGridView.Rows(8).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(8).Cells(12).Value = NewString(2)

                            Case "Shoulders"
                                MainForm.C11WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                MainForm.C11WornDataGridView.Rows(9).Cells(1).Value = NewString(1)
                                ' Shoulders on row 9 is the last single row before the wrist pair
                                ' on rows 10 and 11.
                                MainForm.C11WornDataGridView.Rows(9).Cells(4).Value = NewString(2)

                            Case "Shoulders-Slot1"
                                MainForm.C11WornDataGridView.Rows(9).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(9).Cells(8).Value = NewString(2)

                            Case "Shoulders-Slot2"
                                MainForm.C11WornDataGridView.Rows(9).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(9).Cells(12).Value = NewString(2)

                            Case "Wrist"
                                ' Wrists pair into rows 10 and 11. The second Wrist line also sets
                                ' the wrist augment flags, so its augments fill row 11.
                                If WristMove = False Then
                                    MainForm.C11WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                    MainForm.C11WornDataGridView.Rows(10).Cells(1).Value = NewString(1)
                                    ' Only the first Wrist line reaches this branch. Its augments
                                    ' go to row 10 only if they are read before the second Wrist
                                    ' line.
                                    MainForm.C11WornDataGridView.Rows(10).Cells(4).Value = NewString(2)
                                    WristMove = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                    MainForm.C11WornDataGridView.Rows(11).Cells(1).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(11).Cells(4).Value = NewString(2)
                                    ' For example, with the order Wrist, Wrist, Wrist-Slot1, the
                                    ' augment fills row 11 columns 5 and 8, because this branch
                                    ' has already set WristSlot1Move.
                                    WristSlot1Move = True
                                    WristSlot2Move = True
                                    WristSlot3Move = True
                                End If

                            Case "Wrist-Slot1"
                                ' The first Wrist-Slot1 line goes to row 10 unless the second
                                ' Wrist line has already been read. Any later Wrist-Slot1 line
                                ' goes to row 11.
                                If WristSlot1Move = False Then
                                    MainForm.C11WornDataGridView.Rows(10).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(10).Cells(8).Value = NewString(2)
                                    WristSlot1Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(11).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(11).Cells(8).Value = NewString(2)
                                End If

                            Case "Wrist-Slot2"
                                If WristSlot2Move = False Then
                                    MainForm.C11WornDataGridView.Rows(10).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(10).Cells(12).Value = NewString(2)
                                    WristSlot2Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(11).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(11).Cells(12).Value = NewString(2)
                                End If

                            ' This uses the third augment columns, 13 and 16, on whichever wrist
                            ' row the flag selects, routed like Slot1 and Slot2.
                            Case "Wrist-Slot3"   ' happened Nov, 2023
                                If WristSlot3Move = False Then
                                    MainForm.C11WornDataGridView.Rows(10).Cells(13).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(10).Cells(16).Value = NewString(2)
                                    WristSlot3Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(11).Cells(13).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(11).Cells(16).Value = NewString(2)
                                End If

                            Case "Legs"
                                MainForm.C11WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                MainForm.C11WornDataGridView.Rows(12).Cells(1).Value = NewString(1)
                                ' Legs on row 12 follows directly after the wrist pair.
                                MainForm.C11WornDataGridView.Rows(12).Cells(4).Value = NewString(2)

                            Case "Legs-Slot1"
                                MainForm.C11WornDataGridView.Rows(12).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(12).Cells(8).Value = NewString(2)

                            Case "Legs-Slot2"
                                MainForm.C11WornDataGridView.Rows(12).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(12).Cells(12).Value = NewString(2)

                            Case "Legs-Slot3"
                                MainForm.C11WornDataGridView.Rows(12).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(12).Cells(16).Value = NewString(2)

                            Case "Hands"
                                MainForm.C11WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                MainForm.C11WornDataGridView.Rows(13).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(13).Cells(4).Value = NewString(2)

                            Case "Hands-Slot1"
                                MainForm.C11WornDataGridView.Rows(13).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(13).Cells(8).Value = NewString(2)

                            Case "Hands-Slot2"
                                MainForm.C11WornDataGridView.Rows(13).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(13).Cells(12).Value = NewString(2)

                            Case "Hands-Slot3"
                                MainForm.C11WornDataGridView.Rows(13).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(13).Cells(16).Value = NewString(2)

                            Case "Charm"
                                MainForm.C11WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                MainForm.C11WornDataGridView.Rows(14).Cells(1).Value = NewString(1)
                                ' Charm has augment cases only for Slot1 and Slot2.
                                MainForm.C11WornDataGridView.Rows(14).Cells(4).Value = NewString(2)

                            Case "Charm-Slot1"
                                MainForm.C11WornDataGridView.Rows(14).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(14).Cells(8).Value = NewString(2)

                            Case "Charm-Slot2"
                                MainForm.C11WornDataGridView.Rows(14).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(14).Cells(12).Value = NewString(2)

                            Case "Feet"
                                MainForm.C11WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                MainForm.C11WornDataGridView.Rows(15).Cells(1).Value = NewString(1)
                                ' Feet, like Legs, Hands, Head, Chest and Arms, has three augment
                                ' cases reaching columns 13 and 16.
                                MainForm.C11WornDataGridView.Rows(15).Cells(4).Value = NewString(2)

                            Case "Feet-Slot1"
                                MainForm.C11WornDataGridView.Rows(15).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(15).Cells(8).Value = NewString(2)

                            Case "Feet-Slot2"
                                MainForm.C11WornDataGridView.Rows(15).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(15).Cells(12).Value = NewString(2)

                            Case "Feet-Slot3"
                                MainForm.C11WornDataGridView.Rows(15).Cells(13).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(15).Cells(16).Value = NewString(2)

                            Case "Fingers"
                                If FingersMove = False Then
                                    ' The finger pair on rows 16 and 17 works like the wrist pair:
                                    ' the first Fingers line fills row 16.
                                    MainForm.C11WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                    MainForm.C11WornDataGridView.Rows(16).Cells(1).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(16).Cells(4).Value = NewString(2)
                                    FingersMove = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                    MainForm.C11WornDataGridView.Rows(17).Cells(1).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(17).Cells(4).Value = NewString(2)
                                    ' Setting both finger augment flags here sends every later
                                    ' Fingers-Slot1 or Fingers-Slot2 line to row 17, even one that
                                    ' belongs to the left finger.
                                    FingersSlot1Move = True
                                    FingersSlot2Move = True
                                End If

                            Case "Fingers-Slot1"
                                ' A Fingers-Slot1 line read before the second Fingers line fills
                                ' row 16. Any later one fills row 17.
                                If FingersSlot1Move = False Then
                                    MainForm.C11WornDataGridView.Rows(16).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(16).Cells(8).Value = NewString(2)
                                    FingersSlot1Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(17).Cells(5).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(17).Cells(8).Value = NewString(2)
                                End If

                            Case "Fingers-Slot2"
                                If FingersSlot2Move = False Then
                                    MainForm.C11WornDataGridView.Rows(16).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(16).Cells(12).Value = NewString(2)
                                    FingersSlot2Move = True
                                Else
                                    MainForm.C11WornDataGridView.Rows(17).Cells(9).Value = NewString(1)
                                    MainForm.C11WornDataGridView.Rows(17).Cells(12).Value = NewString(2)
                                End If

                            ' Power Source has no augment cases, so any augment line for it
                            ' matches nothing here and reaches only the Items table.
                            Case "Power Source"
                                MainForm.C11WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                MainForm.C11WornDataGridView.Rows(18).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(18).Cells(4).Value = NewString(2)

                            Case "Primary"
                                MainForm.C11WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                MainForm.C11WornDataGridView.Rows(19).Cells(1).Value = NewString(1)
                                ' Primary, Secondary and Range on rows 19 to 21 have two augment
                                ' cases each.
                                MainForm.C11WornDataGridView.Rows(19).Cells(4).Value = NewString(2)

                            Case "Primary-Slot1"
                                MainForm.C11WornDataGridView.Rows(19).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(19).Cells(8).Value = NewString(2)

                            Case "Primary-Slot2"
                                MainForm.C11WornDataGridView.Rows(19).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(19).Cells(12).Value = NewString(2)

                            Case "Secondary"
                                MainForm.C11WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                MainForm.C11WornDataGridView.Rows(20).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(20).Cells(4).Value = NewString(2)

                            Case "Secondary-Slot1"
                                MainForm.C11WornDataGridView.Rows(20).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(20).Cells(8).Value = NewString(2)

                            Case "Secondary-Slot2"
                                MainForm.C11WornDataGridView.Rows(20).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(20).Cells(12).Value = NewString(2)

                            Case "Range"
                                MainForm.C11WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                MainForm.C11WornDataGridView.Rows(21).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(21).Cells(4).Value = NewString(2)

                            Case "Range-Slot1"
                                MainForm.C11WornDataGridView.Rows(21).Cells(5).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(21).Cells(8).Value = NewString(2)

                            Case "Range-Slot2"
                                MainForm.C11WornDataGridView.Rows(21).Cells(9).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(21).Cells(12).Value = NewString(2)

                            ' Ammo on row 22 is the last grid row and has no augment cases.
                            ' Location values that match no case, such as bank or bag entries,
                            ' reach only the Items table.
                            Case "Ammo"
                                MainForm.C11WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                MainForm.C11WornDataGridView.Rows(22).Cells(1).Value = NewString(1)
                                MainForm.C11WornDataGridView.Rows(22).Cells(4).Value = NewString(2)

                        End Select

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' Only a malformed line is caught here. A message box is shown for it and
                        ' the While loop carries on with the next line.
                        MsgBox("Line " & ex.Message & " is invalid.  Skipping")

                    End Try

                End While

            End Using

            ' Set fileinfo to FileInfo object
            Dim fileinfo As System.IO.FileInfo

            ' Get Info on file
            fileinfo = My.Computer.FileSystem.GetFileInfo(C11InvFileName)

            ' Populate Raw Data Tab
            MainForm.C11RawInventoryTabPage.Text = CharacterName(11) & "-Inventory.txt " & fileinfo.LastWriteTime


            ' StreamReader needed for RichTextBox
            Dim C11SharedInvStreamReader As New System.IO.StreamReader(C11InvFileName)

            ' Adds file to RichTextBox1
            MainForm.C11InventoryRichTextBox.Text = C11SharedInvStreamReader.ReadToEnd()
            ' The raw tab shows the file's full text, header included, read in a second pass after
            ' parsing has finished.
            C11SharedInvStreamReader.Close()


            ' Sets shared write to true only if C11 inventory file found.  C4, C5 etc files will still write to shared.h2h file
            SharedWrite = True



        Else  ' The file could not be found
            ' In this branch the grid keeps zero rows, no table rows are added and SharedWrite is
            ' left unchanged, but the tab is still inserted below.
            MainForm.C11InventoryRichTextBox.Text = "The file " & C11InvFileName & " cannot be found."

            Dim fileinfo As System.IO.FileInfo
            fileinfo = My.Computer.FileSystem.GetFileInfo(C11InvFileName)

            ' Populate Raw Data Tab
            MainForm.C11RawInventoryTabPage.Text = CharacterName(11) & "-Inventory.txt (not found)"


        End If

        ' Displays Inventory tab for character  (must be before close of sub)
        MainForm.TabControlInventory.TabPages.Insert(10, MainForm.C11TabPage)

    End Sub

    ''' <summary>
    ''' Reads the real-estate file into the Items table and shows its raw text. Unlike the inventory
    ''' load, it touches no grid, does not read SharedWrite and does not filter "Empty" names.
    ''' </summary>
    Sub LoadC11REFile()

        ' With no character name the file path cannot be built, so nothing is read and the
        ' real-estate tabs stay as they were.
        If CharacterName(11) = "" Then Exit Sub


        Dim NewString() As String

        Dim REBaseRow As DataSet1.ItemsRow
        ' The path has the same form as the inventory path but ends in -RealEstate.txt, for
        ' example Abc_Srv-RealEstate.txt.
        Dim C11ReParserFileName = EQFolderLocation & "\" & CharacterName(11) & "_" & CharacterServer(11) & "-RealEstate.txt"

        If System.IO.File.Exists(C11ReParserFileName) Then  ' checks if file exists before working on it 
            '
            ' Reads CSV file, adding to GUI
            '
            Using C11CSVReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(C11ReParserFileName)

                C11CSVReader.TextFieldType = FileIO.FieldType.Delimited
                ' As with the inventory file, fields are split only on tabs.
                C11CSVReader.Delimiters = New String() {vbTab}

                While Not C11CSVReader.EndOfData

                    ' Parse row using VB CSV readers.
                    Try
                        ' Sets NewString to the row.
                        NewString = C11CSVReader.ReadFields()


                        ' A fresh row is made for every line, header included, and the column
                        ' layout differs from the inventory file. Field 0 holds the location, 1
                        ' the REName, 2 the item name, 3 the REOwner, 5 the ID and 6 the count.
                        ' Field 4 is not read.
                        REBaseRow = MainForm.DataSet1.Items.NewItemsRow
                        REBaseRow.FileName = CharacterName(11) & " (Real Estate)"
                        REBaseRow.Name = NewString(2)
                        REBaseRow.ID = NewString(5)
                        ' The header line has the literal "Count" in field 6, so the count is left
                        ' unset for that row.
                        If NewString(6) <> "Count" Then REBaseRow.Count = NewString(6)
                        REBaseRow.Location = NewString(0)
                        REBaseRow.REName = NewString(1)
                        REBaseRow.REOwner = NewString(3)

                        ' Adds row to Items Datatable
                        If NewString(0) <> "RealEstateLocation" Then
                            ' The header line is recognised by "RealEstateLocation" in its first
                            ' field and is the only line kept out of the table. Every other line
                            ' is added, whatever its item name.
                            MainForm.DataSet1.Items.Rows.Add(REBaseRow)
                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' As in the inventory load, a malformed line only shows a message box, and
                        ' reading continues.
                        MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                    End Try

                End While

            End Using

            ' Set fileinfo to FileInfo object
            Dim fileinfo As System.IO.FileInfo
            ' The file's last-write time is appended to the raw tab caption.
            fileinfo = My.Computer.FileSystem.GetFileInfo(C11ReParserFileName)

            ' Populate Raw Data Tab
            MainForm.C11RawRETabPage.Text = CharacterName(11) & "-RealEstate.txt " & fileinfo.LastWriteTime


            ' StreamReader needed for RichTextBox
            Dim C11REStreamReader As New System.IO.StreamReader(C11ReParserFileName)

            ' Adds file to RichTextBox
            MainForm.C11RERichTextBox.Text = C11REStreamReader.ReadToEnd()
            ' The raw text is read in a second pass after parsing, so the box shows the file as it
            ' is on disk, header included.
            C11REStreamReader.Close()

        Else  ' The file could not be found
            ' No Items rows are added for a missing file, and the caption is marked "(not found)"
            ' instead of showing a time.
            MainForm.C11RERichTextBox.Text = "The file " & C11ReParserFileName & " cannot be found."

            Dim fileinfo As System.IO.FileInfo
            fileinfo = My.Computer.FileSystem.GetFileInfo(C11ReParserFileName)

            ' Populate Raw Data Tab
            MainForm.C11RawRETabPage.Text = CharacterName(11) & "-RealEstate.txt (not found)"


        End If

    End Sub

End Module
