''' <summary>
''' Loads the first character's tab-delimited inventory and real-estate exports from
''' EQFolderLocation into the Items table of MainForm.DataSet1 and into MainForm's character-1 grid,
''' text boxes and tab captions. LoadC1InvFile clears the whole dataset and the worn grid. It turns
''' each parsed line into an Items row and also copies worn-slot lines into fixed grid rows.
''' LoadC1REFile only appends rows, so it has to run after LoadC1InvFile, or that method's Clear
''' removes its rows. Each method reads its file twice: once through a TextFieldParser for rows,
''' then whole for the raw-text view.
''' </summary>
Module LoadC1FilesModule
    ''' <summary>
    ''' Rebuilds the Items table and the 23-row worn grid from
    ''' &lt;EQFolderLocation&gt;\&lt;name&gt;_&lt;server&gt;-Inventory.txt, reading each line's
    ''' fields by position: 0 location, 1 item name, 2 item ID, 3 count, 4 slot. Every line that is
    ''' not the header and not an Empty item becomes an Items row. A line whose location names a
    ''' worn slot or one of its augment slots is also written into the grid. On success SharedWrite
    ''' is set to True, and later calls read that flag to leave SharedBank lines out.
    ''' </summary>
    Public Sub LoadC1InvFile()
        Dim CurrentLine As DataSet1.ItemsRow
        Dim lLineParts() As String
        ' The *Used flags choose left or right for paired slots. The first Ear, Wrist or Fingers
        ' line goes to the left row and every later one to the right row; each augment line goes
        ' to the row of the item it follows. They are locals, so each call starts again on the left.
        Dim leftEarUsed As Boolean = False
        ' Some of these flags are also set by a different item. A Head line sets both ear augment
        ' flags. The second Wrist line sets all three wrist augment flags, and the second Fingers
        ' line sets both finger augment flags. After that, any matching augment line lands in the
        ' right-hand row, even if the left augment cells were never filled.
        Dim leftEarSlot1Used As Boolean = False
        Dim leftEarSlot2Used As Boolean = False
        Dim leftWristUsed As Boolean = False
        Dim leftWristSlot1Used As Boolean = False
        Dim leftWristSlot2Used As Boolean = False
        Dim leftWristSlot3Used As Boolean = False
        Dim leftFingerUsed As Boolean = False
        Dim leftFingerSlot1Used As Boolean = False
        Dim leftFingerSlot2Used As Boolean = False

        ' DataSet.Clear empties every table of the dataset, not just Items, and it runs before the
        ' name check. Even with no character name, the table ends up empty, including any
        ' real-estate rows loaded earlier.
        MainForm.DataSet1.Clear()
        MainForm.C1WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' All rows are dropped and 23 blank ones are re-added below. Slots the file does not
        ' mention then stay blank instead of keeping the previous load's items.
        MainForm.C1WornDataGridView.Rows.Clear()


        ' An empty name means there is no first character to load; the method then returns with
        ' the table and grid already cleared.
        If (CharacterName(1) <> "") Then

            ' The tab caption becomes "name [server]", for example "Tester [One]".
            MainForm.C1TabPage.Text = CharacterName(1) & " [" & CharacterServer(1) & "]"
            Dim filePath As String
            ' The export path is built from folder, name and server. Folder C:\Game, name Tester
            ' and server One give C:\Game\Tester_One-Inventory.txt.
            filePath = EQFolderLocation & "\" & CharacterName(1) & "_" & CharacterServer(1) & "-Inventory.txt"
            If System.IO.File.Exists(filePath) Then

                ' Worn Items
                Dim i2 As Short
                ' This is a one-element array holding an empty string, so Rows.Add fills only the
                ' first cell and each row starts blank. The grid needs at least 17 columns,
                ' because the cases below write cells up to index 16.
                Dim addRow(0) As String

                addRow(0) = ""
                ' The Select Case below fixes what each of rows 0 to 22 holds. Rows 0 and 3 are
                ' the ears, 10 and 11 the wrists and 16 and 17 the fingers. Every other slot has a
                ' single row of its own, from 1 (Head) to 22 (Ammo).
                For i2 = 1 To 23
                    MainForm.C1WornDataGridView.Rows.Add(addRow)
                Next

                ' The Using block disposes the parser, which releases the file before it is opened
                ' again below for the raw text.
                Using tf As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                    tf.TextFieldType = FileIO.FieldType.Delimited
                    ' Fields are split on tab only. A line with fewer than five fields makes the
                    ' indexing below throw an IndexOutOfRangeException, which the Catch does not
                    ' handle.
                    tf.Delimiters = New String() {vbTab}

                    While Not tf.EndOfData
                        Try

                            ' *** READ THE LINE ****
                            lLineParts = tf.ReadFields()

                            ' NewItemsRow creates a row with the table's schema that is not yet in
                            ' the table. It is added only if the checks below pass; otherwise it
                            ' is simply discarded.
                            CurrentLine = MainForm.DataSet1.Items.NewItemsRow()

                            ' The length test guards Substring(0, 10), which would throw on a
                            ' location shorter than ten characters. Example: "Ear" (3 characters)
                            ' goes straight to the character's own tag, while "SharedBank1" starts
                            ' with "SharedBank" and is tagged "<shared>".
                            If (Len(lLineParts(0)) > 9) Then
                                If (lLineParts(0).Substring(0, 10) = "SharedBank") Then
                                    CurrentLine.FileName = "<shared>"
                                Else
                                    CurrentLine.FileName = CharacterName(1) & " (Inventory)"
                                End If
                            Else
                                CurrentLine.FileName = CharacterName(1) & " (Inventory)"
                            End If
                            CurrentLine.Location = lLineParts(0)
                            CurrentLine.Name = lLineParts(1)
                            CurrentLine.ID = lLineParts(2)

                            ' The header line carries the literal "Count" in this column, and
                            ' CShort would throw on it. A non-numeric count, or one outside -32768
                            ' to 32767, also throws here, and that exception is not a
                            ' MalformedLineException, so it ends the load.
                            If (lLineParts(3) <> "Count") Then
                                CurrentLine.Count = CShort(lLineParts(3))
                            End If
                            CurrentLine.Slot = lLineParts(4)

                            ' The header line ("Location" in column 0) and lines whose item name
                            ' is "Empty" are kept out of the table.
                            If (CurrentLine.Location <> "Location") Then
                                If CurrentLine.Name <> "Empty" Then
                                    ' Shared storage is only added once
                                    If Not (SharedWrite And CurrentLine.FileName = "<shared>") Then
                                        MainForm.DataSet1.Items.Rows.Add(CurrentLine)
                                    End If


                                End If
                            End If


                            ' ********************************
                            'Figure out what row worn item goes in
                            Select Case lLineParts(0)
                                ' This placement runs for every parsed line, whether or not it was
                                ' added to the table, so an "Empty" item in a worn slot writes
                                ' "Empty" into the grid. The header and any non-worn location
                                ' match no case and leave the grid unchanged.
                                Case "Ear"
                                    ' The first Ear line fills row 0 as Left Ear and sets the
                                    ' flag. Every later Ear line overwrites row 3 as Right Ear, so
                                    ' a third Ear line replaces the second.
                                    If (leftEarUsed = False) Then
                                        MainForm.C1WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        ' Cell layout per grid row: 0 slot label, 1 item name, 4
                                        ' item ID. Augment slots 1, 2 and 3 put name and ID in
                                        ' cells 5 and 8, 9 and 12, and 13 and 16.
                                        MainForm.C1WornDataGridView.Rows(0).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(0).Cells(4).Value = lLineParts(2)
                                        leftEarUsed = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C1WornDataGridView.Rows(3).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(3).Cells(4).Value = lLineParts(2)
                                    End If
                                ' Ear-Slot1 goes to row 0 until its flag is set, then to row 3.
                                ' Example: with the sequence Ear, Head, Ear, Ear-Slot1, the
                                ' augment lands in row 3 cells 5 and 8, because Head already set
                                ' the flag.
                                Case "Ear-Slot1"
                                    If (leftEarSlot1Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(0).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(0).Cells(8).Value = lLineParts(2)
                                        leftEarSlot1Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(3).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(3).Cells(8).Value = lLineParts(2)
                                    End If
                                Case "Ear-Slot2"
                                    If (leftEarSlot2Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(0).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(0).Cells(12).Value = lLineParts(2)
                                        leftEarSlot2Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(3).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(3).Cells(12).Value = lLineParts(2)
                                    End If
                                Case "Head"
                                    ' Unpaired slots such as Head write straight into their own
                                    ' fixed row, and a repeated line for the same slot overwrites
                                    ' the earlier one.
                                    MainForm.C1WornDataGridView.Rows(1).Cells(0).Value = ("Head")
                                    MainForm.C1WornDataGridView.Rows(1).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(1).Cells(4).Value = lLineParts(2)
                                    ' The Head line marks both left-ear augment flags as used. Any
                                    ' Ear-Slot line read after Head therefore goes to the Right
                                    ' Ear row, even if the left ear had no augment yet.
                                    leftEarSlot1Used = True
                                    leftEarSlot2Used = True
                                Case "Head-Slot1"
                                    MainForm.C1WornDataGridView.Rows(1).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(1).Cells(8).Value = lLineParts(2)
                                Case "Head-Slot2"
                                    MainForm.C1WornDataGridView.Rows(1).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(1).Cells(12).Value = lLineParts(2)
                                ' Head has three augment slots, so its third augment uses cells 13
                                ' and 16.
                                Case "Head-Slot3"
                                    MainForm.C1WornDataGridView.Rows(1).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(1).Cells(16).Value = lLineParts(2)
                                ' Face sits in row 2, between Head in row 1 and the Right Ear row
                                ' 3.
                                Case "Face"
                                    MainForm.C1WornDataGridView.Rows(2).Cells(0).Value = ("Face")
                                    MainForm.C1WornDataGridView.Rows(2).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(2).Cells(4).Value = lLineParts(2)
                                Case "Face-Slot1"
                                    MainForm.C1WornDataGridView.Rows(2).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(2).Cells(8).Value = lLineParts(2)
                                Case "Face-Slot2"
                                    MainForm.C1WornDataGridView.Rows(2).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(2).Cells(12).Value = lLineParts(2)
                                ' Chest, Neck, Arms, Back, Waist and Shoulders take rows 4 to 9 in
                                ' that order; Chest and Arms have three augment slots, the rest
                                ' two.
                                Case "Chest"
                                    MainForm.C1WornDataGridView.Rows(4).Cells(0).Value = ("Chest")
                                    MainForm.C1WornDataGridView.Rows(4).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(4).Cells(4).Value = lLineParts(2)
                                Case "Chest-Slot1"
                                    MainForm.C1WornDataGridView.Rows(4).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(4).Cells(8).Value = lLineParts(2)
                                Case "Chest-Slot2"
                                    MainForm.C1WornDataGridView.Rows(4).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(4).Cells(12).Value = lLineParts(2)
                                Case "Chest-Slot3"
                                    MainForm.C1WornDataGridView.Rows(4).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(4).Cells(16).Value = lLineParts(2)
                                Case "Neck"
                                    MainForm.C1WornDataGridView.Rows(5).Cells(0).Value = ("Neck")
                                    MainForm.C1WornDataGridView.Rows(5).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(5).Cells(4).Value = lLineParts(2)
                                Case "Neck-Slot1"
                                    MainForm.C1WornDataGridView.Rows(5).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(5).Cells(8).Value = lLineParts(2)
                                Case "Neck-Slot2"
                                    MainForm.C1WornDataGridView.Rows(5).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(5).Cells(12).Value = lLineParts(2)
                                Case "Arms"
                                    MainForm.C1WornDataGridView.Rows(6).Cells(0).Value = ("Arms")
                                    MainForm.C1WornDataGridView.Rows(6).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(6).Cells(4).Value = lLineParts(2)
                                Case "Arms-Slot1"
                                    MainForm.C1WornDataGridView.Rows(6).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(6).Cells(8).Value = lLineParts(2)
                                Case "Arms-Slot2"
                                    MainForm.C1WornDataGridView.Rows(6).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(6).Cells(12).Value = lLineParts(2)
                                Case "Arms-Slot3"
                                    MainForm.C1WornDataGridView.Rows(6).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(6).Cells(16).Value = lLineParts(2)
                                Case "Back"
                                    MainForm.C1WornDataGridView.Rows(7).Cells(0).Value = ("Back")
                                    MainForm.C1WornDataGridView.Rows(7).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(7).Cells(4).Value = lLineParts(2)
                                Case "Back-Slot1"
                                    MainForm.C1WornDataGridView.Rows(7).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(7).Cells(8).Value = lLineParts(2)
                                Case "Back-Slot2"
                                    MainForm.C1WornDataGridView.Rows(7).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(7).Cells(12).Value = lLineParts(2)
                                Case "Waist"
                                    MainForm.C1WornDataGridView.Rows(8).Cells(0).Value = ("Waist")
                                    MainForm.C1WornDataGridView.Rows(8).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(8).Cells(4).Value = lLineParts(2)
                                Case "Waist-Slot1"
                                    MainForm.C1WornDataGridView.Rows(8).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(8).Cells(8).Value = lLineParts(2)
                                Case "Waist-Slot2"
                                    MainForm.C1WornDataGridView.Rows(8).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(8).Cells(12).Value = lLineParts(2)
                                Case "Shoulders"
                                    MainForm.C1WornDataGridView.Rows(9).Cells(0).Value = ("Shoulders")
                                    MainForm.C1WornDataGridView.Rows(9).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(9).Cells(4).Value = lLineParts(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C1WornDataGridView.Rows(9).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(9).Cells(8).Value = lLineParts(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C1WornDataGridView.Rows(9).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(9).Cells(12).Value = lLineParts(2)
                                Case "Wrist"
                                    ' The first Wrist line becomes Left Wrist in row 10, and every
                                    ' later one overwrites Right Wrist in row 11.
                                    If (leftWristUsed = False) Then
                                        MainForm.C1WornDataGridView.Rows(10).Cells(0).Value = ("Left Wrist")
                                        MainForm.C1WornDataGridView.Rows(10).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(10).Cells(4).Value = lLineParts(2)
                                        leftWristUsed = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(11).Cells(0).Value = ("Right Wrist")
                                        MainForm.C1WornDataGridView.Rows(11).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(11).Cells(4).Value = lLineParts(2)
                                        ' Filling the right wrist also sets all three left-wrist
                                        ' augment flags. Example: with the sequence Wrist, Wrist,
                                        ' Wrist-Slot1, the augment lands in row 11 cells 5 and 8,
                                        ' even though row 10 has no augment.
                                        leftWristSlot1Used = True
                                        leftWristSlot2Used = True
                                        leftWristSlot3Used = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' Before the second Wrist line, each Wrist-Slot line fills row
                                    ' 10 once. A second line for the same augment slot goes to row
                                    ' 11.
                                    If (leftWristSlot1Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(10).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(10).Cells(8).Value = lLineParts(2)
                                        leftWristSlot1Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(11).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(11).Cells(8).Value = lLineParts(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If (leftWristSlot2Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(10).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(10).Cells(12).Value = lLineParts(2)
                                        leftWristSlot2Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(11).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(11).Cells(12).Value = lLineParts(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If (leftWristSlot3Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(10).Cells(13).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(10).Cells(16).Value = lLineParts(2)
                                        leftWristSlot3Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(11).Cells(13).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(11).Cells(16).Value = lLineParts(2)
                                    End If
                                ' Legs, Hands, Charm and Feet take rows 12 to 15; Legs, Hands and
                                ' Feet have three augment slots, Charm two.
                                Case "Legs"
                                    MainForm.C1WornDataGridView.Rows(12).Cells(0).Value = ("Legs")
                                    MainForm.C1WornDataGridView.Rows(12).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(12).Cells(4).Value = lLineParts(2)
                                Case "Legs-Slot1"
                                    MainForm.C1WornDataGridView.Rows(12).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(12).Cells(8).Value = lLineParts(2)
                                Case "Legs-Slot2"
                                    MainForm.C1WornDataGridView.Rows(12).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(12).Cells(12).Value = lLineParts(2)
                                Case "Legs-Slot3"
                                    MainForm.C1WornDataGridView.Rows(12).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(12).Cells(16).Value = lLineParts(2)


                                Case "Hands"
                                    MainForm.C1WornDataGridView.Rows(13).Cells(0).Value = ("Hands")
                                    MainForm.C1WornDataGridView.Rows(13).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(13).Cells(4).Value = lLineParts(2)
                                Case "Hands-Slot1"
                                    MainForm.C1WornDataGridView.Rows(13).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(13).Cells(8).Value = lLineParts(2)
                                Case "Hands-Slot2"
                                    MainForm.C1WornDataGridView.Rows(13).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(13).Cells(12).Value = lLineParts(2)
                                Case "Hands-Slot3"
                                    MainForm.C1WornDataGridView.Rows(13).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(13).Cells(16).Value = lLineParts(2)


                                Case "Charm"
                                    MainForm.C1WornDataGridView.Rows(14).Cells(0).Value = ("Charm")
                                    MainForm.C1WornDataGridView.Rows(14).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(14).Cells(4).Value = lLineParts(2)
                                Case "Charm-Slot1"
                                    MainForm.C1WornDataGridView.Rows(14).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(14).Cells(8).Value = lLineParts(2)
                                Case "Charm-Slot2"
                                    MainForm.C1WornDataGridView.Rows(14).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(14).Cells(12).Value = lLineParts(2)

                                Case "Feet"
                                    MainForm.C1WornDataGridView.Rows(15).Cells(0).Value = ("Feet")
                                    MainForm.C1WornDataGridView.Rows(15).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(15).Cells(4).Value = lLineParts(2)
                                Case "Feet-Slot1"
                                    MainForm.C1WornDataGridView.Rows(15).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(15).Cells(8).Value = lLineParts(2)
                                Case "Feet-Slot2"
                                    MainForm.C1WornDataGridView.Rows(15).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(15).Cells(12).Value = lLineParts(2)
                                Case "Feet-Slot3"
                                    MainForm.C1WornDataGridView.Rows(15).Cells(13).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(15).Cells(16).Value = lLineParts(2)

                                Case "Fingers"
                                    ' Left Finger is row 16 and Right Finger row 17, with the same
                                    ' first-then-later rule as Ear and Wrist.
                                    If (leftFingerUsed = False) Then
                                        MainForm.C1WornDataGridView.Rows(16).Cells(0).Value = ("Left Finger")
                                        MainForm.C1WornDataGridView.Rows(16).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(16).Cells(4).Value = lLineParts(2)
                                        leftFingerUsed = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(17).Cells(0).Value = ("Right Finger")
                                        MainForm.C1WornDataGridView.Rows(17).Cells(1).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(17).Cells(4).Value = lLineParts(2)
                                        ' As with the wrists, the second Fingers line closes both
                                        ' left-finger augment flags, so Fingers-Slot lines read
                                        ' afterwards go to row 17.
                                        leftFingerSlot1Used = True
                                        leftFingerSlot2Used = True
                                    End If
                                Case "Fingers-Slot1"
                                    ' A Fingers-Slot1 line fills row 16 only once and only before
                                    ' the second Fingers line; otherwise it overwrites row 17's
                                    ' cells 5 and 8.
                                    If (leftFingerSlot1Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(16).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(16).Cells(8).Value = lLineParts(2)
                                        leftFingerSlot1Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(17).Cells(5).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(17).Cells(8).Value = lLineParts(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If (leftFingerSlot2Used = False) Then
                                        MainForm.C1WornDataGridView.Rows(16).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(16).Cells(12).Value = lLineParts(2)
                                        leftFingerSlot2Used = True
                                    Else
                                        MainForm.C1WornDataGridView.Rows(17).Cells(9).Value = lLineParts(1)
                                        MainForm.C1WornDataGridView.Rows(17).Cells(12).Value = lLineParts(2)
                                    End If

                                ' Power Source (row 18) and Ammo (row 22) have no augment cases,
                                ' so only cells 0, 1 and 4 are ever set in those rows.
                                Case "Power Source"
                                    MainForm.C1WornDataGridView.Rows(18).Cells(0).Value = ("Power Source")
                                    MainForm.C1WornDataGridView.Rows(18).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(18).Cells(4).Value = lLineParts(2)
                                ' Primary, Secondary and Range use rows 19 to 21, each with two
                                ' augment slots.
                                Case "Primary"
                                    MainForm.C1WornDataGridView.Rows(19).Cells(0).Value = ("Primary")
                                    MainForm.C1WornDataGridView.Rows(19).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(19).Cells(4).Value = lLineParts(2)
                                Case "Primary-Slot1"
                                    MainForm.C1WornDataGridView.Rows(19).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(19).Cells(8).Value = lLineParts(2)
                                Case "Primary-Slot2"
                                    MainForm.C1WornDataGridView.Rows(19).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(19).Cells(12).Value = lLineParts(2)
                                Case "Secondary"
                                    MainForm.C1WornDataGridView.Rows(20).Cells(0).Value = ("Secondary")
                                    MainForm.C1WornDataGridView.Rows(20).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(20).Cells(4).Value = lLineParts(2)
                                Case "Secondary-Slot1"
                                    MainForm.C1WornDataGridView.Rows(20).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(20).Cells(8).Value = lLineParts(2)
                                Case "Secondary-Slot2"
                                    MainForm.C1WornDataGridView.Rows(20).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(20).Cells(12).Value = lLineParts(2)

                                Case "Range"
                                    MainForm.C1WornDataGridView.Rows(21).Cells(0).Value = ("Range")
                                    MainForm.C1WornDataGridView.Rows(21).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(21).Cells(4).Value = lLineParts(2)
                                Case "Range-Slot1"
                                    MainForm.C1WornDataGridView.Rows(21).Cells(5).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(21).Cells(8).Value = lLineParts(2)
                                Case "Range-Slot2"
                                    MainForm.C1WornDataGridView.Rows(21).Cells(9).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(21).Cells(12).Value = lLineParts(2)

                                Case "Ammo"
                                    MainForm.C1WornDataGridView.Rows(22).Cells(0).Value = ("Ammo")
                                    MainForm.C1WornDataGridView.Rows(22).Cells(1).Value = lLineParts(1)
                                    MainForm.C1WornDataGridView.Rows(22).Cells(4).Value = lLineParts(2)
                            End Select


                        Catch ex As FileIO.MalformedLineException
                            ' Only a MalformedLineException is caught. A message box is shown for
                            ' that line, and the loop goes on with the next read. Any other
                            ' exception from the body leaves the method with the table and grid
                            ' partly filled.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try

                    End While
                End Using

                Dim finfo As System.IO.FileInfo
                ' GetFileInfo only describes the file. Its LastWriteTime is appended to the raw
                ' tab caption in the Date's default string form.
                finfo = My.Computer.FileSystem.GetFileInfo(filePath)

                MainForm.C1RawInvTabPage.Text = CharacterName(1) & "-Inventory.txt " & finfo.LastWriteTime

                ' Raw Text
                Dim FIReader As System.IO.StreamReader
                ' The file is opened a second time, after the parser has been disposed, and its
                ' whole text is shown unparsed in the raw-inventory text box.
                FIReader = New System.IO.StreamReader(filePath)
                MainForm.Character1InventoryRichTextBox.Text = FIReader.ReadToEnd
                FIReader.Close()
                ' SharedWrite is set only here, after a file was found and fully read. A missing
                ' file or an empty name leaves it unchanged.
                SharedWrite = True
                Exit Sub
            Else
                ' When the export is missing, the table stays empty and the grid keeps its 23
                ' blank rows. The raw box shows the expected path, and SharedWrite is not touched.
                MainForm.Character1InventoryRichTextBox.Text = "The file " & filePath & " cannot be found."
                Dim finfo As System.IO.FileInfo
                finfo = My.Computer.FileSystem.GetFileInfo(filePath)
                MainForm.C1RawInvTabPage.Text = CharacterName(1) & "-Inventory.txt (not found)"
                Exit Sub
            End If

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Appends the character's real-estate items to the Items table without clearing it, so calling
    ''' it twice adds every row twice. Fields are read by position: 0 location, 1 real-estate name,
    ''' 2 item name, 3 owner, 5 ID, 6 count; field 4 is not read. There is no SharedBank or Empty
    ''' filtering here. With an empty name, nothing is read or changed.
    ''' </summary>
    Public Sub LoadC1REFile()


        If (CharacterName(1) <> "") Then


            Dim CurrentLine As DataSet1.ItemsRow
            Dim fileName As String

            ' The path follows the same name-and-server scheme as the inventory export, ending in
            ' -RealEstate.txt.
            fileName = EQFolderLocation & "\" & CharacterName(1) & "_" & CharacterServer(1) & "-RealEstate.txt"


            If System.IO.File.Exists(fileName) Then

                Using tf As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName)
                    tf.TextFieldType = FileIO.FieldType.Delimited
                    tf.Delimiters = New String() {vbTab}

                    While Not tf.EndOfData
                        Try
                            Dim lLineParts() As String

                            lLineParts = tf.ReadFields()
                            Dim lsLocation As String
                            lsLocation = lLineParts(0)
                            CurrentLine = MainForm.DataSet1.Items.NewItemsRow()
                            ' Every row from this file gets the tag "<name> (Real Estate)",
                            ' setting it apart from the "(Inventory)" and "<shared>" tags used by
                            ' the inventory loader.
                            CurrentLine.FileName = CharacterName(1) & " (Real Estate)"
                            CurrentLine.Name = lLineParts(2)
                            CurrentLine.ID = lLineParts(5)
                            ' The header line carries "Count" in column 6. Any other non-numeric
                            ' or out-of-range value makes CShort throw an exception that the Catch
                            ' below does not handle.
                            If (lLineParts(6) <> "Count") Then
                                CurrentLine.Count = CShort(lLineParts(6))
                            End If
                            CurrentLine.Location = lLineParts(0)
                            CurrentLine.REName = lLineParts(1)
                            CurrentLine.REOwner = lLineParts(3)
                            ' Only the header line (location "RealEstateLocation") is skipped: its
                            ' row was filled but is never added, and it is then discarded.
                            If (lsLocation <> "RealEstateLocation") Then

                                MainForm.DataSet1.Items.Rows.Add(CurrentLine)
                            End If


                        Catch ex As FileIO.MalformedLineException
                            ' As in the inventory loop, a malformed line is reported and skipped,
                            ' and rows added before it stay in the table.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try

                    End While
                End Using


                ' Raw Text
                Dim FIReader As System.IO.StreamReader
                ' The raw text is read after the parser has been disposed and goes into the
                ' real-estate text box unparsed.
                FIReader = New System.IO.StreamReader(fileName)
                MainForm.C1RERichTextBox.Text = FIReader.ReadToEnd
                FIReader.Close()

                Dim finfo As System.IO.FileInfo
                finfo = My.Computer.FileSystem.GetFileInfo(fileName)
                ' The caption shows the file's last write time, in the same format as the
                ' inventory raw tab.
                MainForm.C1RawRETabPage.Text = CharacterName(1) & "-RealEstate.txt " & finfo.LastWriteTime
            Else
                ' A missing file adds no rows and leaves the table as the inventory load left it.
                MainForm.C1RERichTextBox.Text = "The file " & fileName & " cannot be found."
                Dim finfo As System.IO.FileInfo
                finfo = My.Computer.FileSystem.GetFileInfo(fileName)
                MainForm.C1RawRETabPage.Text = CharacterName(1) & "-RealEstate.txt (not found)"
            End If


        End If


    End Sub



End Module
