''' <summary>
''' Reads character 12's two tab-delimited exports from EQFolderLocation, with file names built from
''' CharacterName(12) and CharacterServer(12), and merges their lines into MainForm.DataSet1.Items,
''' a table that rows from other loads also share. Each routine parses with a TextFieldParser and
''' builds one ItemsRow per line. It keeps or drops that row by its location and name, then reopens
''' the file to show its raw text and puts the file's last write time in a tab caption. The
''' inventory routine also copies worn-gear locations onto fixed rows of C12WornDataGridView, using
''' flags that carry state from line to line, so the order of lines in the file decides which side
''' an ear, wrist or finger item lands on. SharedWrite is shared state: the inventory load obeys it
''' for shared bank lines and sets it after reading, while the real estate load neither reads nor
''' sets it.
''' </summary>
Module LoadC12FilesModule
    ''' <summary>
    ''' Loads character 12's tab-delimited inventory export. It adds each real item to the shared
    ''' Items table and lays out worn gear in C12WornDataGridView. If CharacterName(12) is blank it
    ''' only clears the grid, and the tab is never inserted.
    ''' </summary>
    Public Sub LoadC12InvFile()
        ' One new ItemsRow is created per parsed line and held in drItems. A row that fails the
        ' keep test is never added to the table, so it is simply left behind when the next line
        ' replaces it.
        Dim drItems As DataSet1.ItemsRow, strFields() As String
        ' booEar goes True after the first "Ear" line. From then on, every later "Ear" line writes
        ' to row 3 instead of row 0.
        Dim booEar As Boolean = False
        ' The two ear augment flags start False, so augment lines go to the left ear (row 0) until
        ' something sets them. Both the first augment of each slot and a "Head" line set them.
        Dim booEarSlot1 As Boolean = False
        Dim booEarSlot2 As Boolean = False
        ' Wrist flags work like the ear flags, but it is the second "Wrist" line, not another
        ' position, that moves later wrist augments to row 11.
        Dim booWrist As Boolean = False
        Dim booWristSlot1 As Boolean = False
        Dim booWristSlot2 As Boolean = False
        Dim booWristSlot3 As Boolean = False
        ' Fingers have only two augment flags, matching the two finger augment cases below. No
        ' third finger slot is handled.
        Dim booFinger As Boolean = False
        Dim booFingerSlot1 As Boolean = False
        Dim booFingerSlot2 As Boolean = False
        ' Only used as the row-creation loop counter; 23 fits easily in a Short.
        Dim intC1 As Short
        Dim strPath As String
        Dim g_fiFile As System.IO.FileInfo
        Dim sr As System.IO.StreamReader

        'Clears the rows before starting this process
        MainForm.C12WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Clearing on every call keeps a reload from stacking another 23 rows. Rows are added back
        ' only when the file exists, so a missing file leaves the grid empty.
        MainForm.C12WornDataGridView.Rows.Clear()

        ' In VB, Nothing compares equal to "", so an unset name is also treated as blank and skips
        ' everything inside, including reading the file.
        If CharacterName(12) <> "" Then
            'sets the tab name
            MainForm.C12TabPage.Text = CharacterName(12) & " [" & CharacterServer(12) & "]"

            'checks if the file exists
            strPath = EQFolderLocation & "\" & CharacterName(12) & "_" & CharacterServer(12) & "-Inventory.txt"
            ' The existence test comes before the parser is created, so a missing file takes the
            ' Else branch and shows a message instead of raising an exception from the
            ' TextFieldParser constructor.
            If IO.File.Exists(strPath) Then
                'adds rows to each character
                Dim rowPlaceholders As String() = {""}
                ' Creates 23 rows, indexes 0 to 22, one per worn position, because the Select Case
                ' below writes by fixed index up to row 22 (Ammo). Layout: 0 Left Ear, 1 Head, 2
                ' Face, 3 Right Ear, 4 Chest, 5 Neck, 6 Arms, 7 Back, 8 Waist, 9 Shoulders, 10/11
                ' wrists, 12 Legs, 13 Hands, 14 Charm, 15 Feet, 16/17 fingers, 18 Power Source, 19
                ' Primary, 20 Secondary, 21 Range, 22 Ammo.
                For intC1 = 1 To 23
                    ' Passing a one-element array sets only the first cell to an empty string. The
                    ' other cells stay empty until a matching location line fills them. Cells used
                    ' below are 0 label, 1 name and 4 ID, then augment name and ID pairs at 5/8,
                    ' 9/12 and 13/16, so the grid needs at least 17 columns.
                    MainForm.C12WornDataGridView.Rows.Add(rowPlaceholders)
                Next

                'Reads to the end of file
                Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strPath)
                    ' Delimited mode with a tab delimiter splits each line on tabs only, so spaces
                    ' inside item names such as "Power Source" stay in one field.
                    parser.TextFieldType = FileIO.FieldType.Delimited
                    parser.Delimiters = New String() {vbTab}
                    ' EndOfData becomes True once the parser has no more lines to return, so the
                    ' loop ends after the last line of the file.
                    While Not parser.EndOfData
                        'Processes entire line
                        Try
                            ' Expected fields are 0 location, 1 name, 2 ID, 3 count and 4 slot. A
                            ' line with fewer than five fields raises IndexOutOfRangeException,
                            ' which the catch below does not handle.
                            strFields = parser.ReadFields()
                            ' NewItemsRow gives a detached row with the table's columns. It joins
                            ' the table only through the Rows.Add call further down.
                            drItems = MainForm.DataSet1.Items.NewItemsRow()
                            ' The length check keeps Substring(0, 10) from throwing on short
                            ' locations such as "Ear" (3 characters). "SharedBank1" (11
                            ' characters) passes and matches. The text "SharedBank" itself
                            ' (exactly 10) also passes.
                            If Len(strFields(0)) > 9 Then
                                ' Only the first ten characters are compared, so any location that
                                ' begins with "SharedBank", for example "SharedBank1-Slot2" for an
                                ' item inside a shared bank container, is tagged as shared too.
                                If strFields(0).Substring(0, 10) = "SharedBank" Then
                                    ' This exact text is what the SharedWrite test below compares
                                    ' FileName against to recognise shared bank rows.
                                    drItems.FileName = "<shared>"
                                Else
                                    drItems.FileName = CharacterName(12) & " (Inventory)"
                                End If
                            Else
                                ' Locations of nine characters or fewer, such as "Ear" or
                                ' "General1", always belong to the character's own inventory.
                                drItems.FileName = CharacterName(12) & " (Inventory)"
                            End If
                            ' Location is stored unchanged. The keep test and the grid Select Case
                            ' both compare against this raw text.
                            drItems.Location = strFields(0)
                            drItems.Name = strFields(1)
                            ' ID is stored from the third field as it stands. The same field is
                            ' also copied into the grid's ID cells below.
                            drItems.ID = strFields(2)
                            ' The header line has "Count" in this column. Skipping CShort here
                            ' keeps the header from throwing before the Location test below
                            ' discards it. A count that is not numeric or is above the Short limit
                            ' of 32,767 raises an exception that the MalformedLineException catch
                            ' does not handle, and it ends the whole load.
                            If strFields(3) <> "Count" Then
                                ' A data line with "20" in this field stores 20. For the header
                                ' line Count is never assigned, which does not matter because that
                                ' row is never added.
                                drItems.Count = CShort(strFields(3))
                            End If
                            drItems.Slot = strFields(4)
                            ' Drops the header line ("Location") and empty slots from the table.
                            ' Once SharedWrite is True, rows from a SharedBank location are
                            ' dropped too. This routine sets SharedWrite after reading an existing
                            ' file, so later character files do not add the shared bank items a
                            ' second time.
                            If (drItems.Location <> "Location") And (drItems.Name <> "Empty") And (Not (SharedWrite = True And drItems.FileName = "<shared>")) Then
                                ' The keep test covers only the table. The grid Select Case below
                                ' still runs for every line, so an empty worn slot shows "Empty"
                                ' in the grid even though it is not in Items.
                                MainForm.DataSet1.Items.Rows.Add(drItems)
                            End If

                            'Sets up the various 
                            Select Case strFields(0)
                                Case "Ear"
                                    'the first two are empties
                                    If booEar = False Then
                                        ' The label is written together with the item, so rows
                                        ' with no matching line keep only the empty placeholder
                                        ' cell.
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(0).Value = "Left Ear"
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(4).Value = strFields(2)
                                        booEar = True
                                    Else
                                        ' Any third or later "Ear" line also lands here and
                                        ' overwrites the second one.
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(0).Value = "Right Ear"
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(4).Value = strFields(2)
                                    End If
                                ' For example, lines Ear, Ear-Slot1, Head, Ear, Ear-Slot1 put the
                                ' first augment on row 0. Head then sets the flags, so the second
                                ' augment goes to row 3.
                                Case "Ear-Slot1"
                                    If booEarSlot1 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(8).Value = strFields(2)
                                        booEarSlot1 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(8).Value = strFields(2)
                                    End If
                                ' Same rule as the first ear augment slot, using the 9/12 name and
                                ' ID cells.
                                Case "Ear-Slot2"
                                    If booEarSlot2 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(0).Cells(12).Value = strFields(2)
                                        booEarSlot2 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(3).Cells(12).Value = strFields(2)
                                    End If
                                ' Setting both ear augment flags here means that even if the first
                                ' ear had no augment lines, augments read after Head go to the
                                ' right ear's row 3.
                                Case "Head"
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(0).Value = "Head"
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(4).Value = strFields(2)
                                    'sets the two empties
                                    booEarSlot1 = True
                                    booEarSlot2 = True
                                Case "Head-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(8).Value = strFields(2)
                                Case "Head-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(12).Value = strFields(2)
                                ' Head, Chest, Arms, Legs, Hands, Feet and Wrist have a third
                                ' augment case, written to cells 13 and 16. The other positions
                                ' stop at two.
                                Case "Head-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(1).Cells(16).Value = strFields(2)
                                ' Positions with a single slot write straight to their fixed row.
                                ' A repeated location line overwrites the earlier one.
                                Case "Face"
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(0).Value = "Face"
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(4).Value = strFields(2)
                                Case "Face-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(8).Value = strFields(2)
                                Case "Face-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(2).Cells(12).Value = strFields(2)
                                Case "Chest"
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(0).Value = "Chest"
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(4).Value = strFields(2)
                                Case "Chest-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(8).Value = strFields(2)
                                Case "Chest-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(12).Value = strFields(2)
                                Case "Chest-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(4).Cells(16).Value = strFields(2)
                                Case "Neck"
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(0).Value = "Neck"
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(4).Value = strFields(2)
                                Case "Neck-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(8).Value = strFields(2)
                                Case "Neck-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(5).Cells(12).Value = strFields(2)
                                Case "Arms"
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(0).Value = "Arms"
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(4).Value = strFields(2)
                                Case "Arms-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(8).Value = strFields(2)
                                Case "Arms-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(12).Value = strFields(2)
                                Case "Arms-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(6).Cells(16).Value = strFields(2)
                                Case "Back"
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(0).Value = "Back"
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(4).Value = strFields(2)
                                Case "Back-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(8).Value = strFields(2)
                                Case "Back-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(7).Cells(12).Value = strFields(2)
                                Case "Waist"
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(0).Value = "Waist"
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(4).Value = strFields(2)
                                Case "Waist-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(8).Value = strFields(2)
                                Case "Waist-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(8).Cells(12).Value = strFields(2)
                                Case "Shoulders"
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(0).Value = "Shoulders"
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(4).Value = strFields(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(8).Value = strFields(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(9).Cells(12).Value = strFields(2)
                                ' Row 10 takes the first wrist and row 11 every later one.
                                Case "Wrist"
                                    ' Wrists follow the same first-then-second rule as ears, rows
                                    ' 10 and 11. The second Wrist line also sets the augment flags,
                                    ' so a wrist augment lands on the row of the wrist it follows.
                                    If booWrist = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(4).Value = strFields(2)
                                        booWrist = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(4).Value = strFields(2)
                                        booWristSlot1 = True
                                        booWristSlot2 = True
                                        booWristSlot3 = True
                                    End If
                                ' For example, lines Wrist, Wrist-Slot1, Wrist, Wrist-Slot1 put
                                ' the first augment on row 10. The second Wrist line sets all
                                ' three wrist augment flags, so the next augment goes to row 11.
                                Case "Wrist-Slot1"
                                    If booWristSlot1 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(8).Value = strFields(2)
                                        booWristSlot1 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(8).Value = strFields(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If booWristSlot2 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(12).Value = strFields(2)
                                        booWristSlot2 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(12).Value = strFields(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If booWristSlot3 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(13).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(10).Cells(16).Value = strFields(2)
                                        booWristSlot3 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(13).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(11).Cells(16).Value = strFields(2)
                                    End If
                                Case "Legs"
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(0).Value = "Legs"
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(4).Value = strFields(2)
                                Case "Legs-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(8).Value = strFields(2)
                                Case "Legs-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(12).Value = strFields(2)
                                Case "Legs-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(12).Cells(16).Value = strFields(2)
                                Case "Hands"
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(0).Value = "Hands"
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(4).Value = strFields(2)
                                Case "Hands-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(8).Value = strFields(2)
                                Case "Hands-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(12).Value = strFields(2)
                                Case "Hands-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(13).Cells(16).Value = strFields(2)
                                Case "Charm"
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(0).Value = "Charm"
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(4).Value = strFields(2)
                                Case "Charm-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(8).Value = strFields(2)
                                Case "Charm-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(14).Cells(12).Value = strFields(2)
                                Case "Feet"
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(0).Value = "Feet"
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(4).Value = strFields(2)
                                Case "Feet-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(8).Value = strFields(2)
                                Case "Feet-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(12).Value = strFields(2)
                                Case "Feet-Slot3"
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(13).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(15).Cells(16).Value = strFields(2)
                                ' The location text is "Fingers", plural, and the grid labels are
                                ' written as singular "Left Finger" and "Right Finger".
                                Case "Fingers"
                                    ' Fingers use the same ordering rule as wrists, rows 16 and
                                    ' 17.
                                    If booFinger = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(0).Value = "Left Finger"
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(4).Value = strFields(2)
                                        booFinger = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(0).Value = "Right Finger"
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(1).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(4).Value = strFields(2)
                                        booFingerSlot1 = True
                                        booFingerSlot2 = True
                                    End If
                                ' Before the second "Fingers" line, the first finger augment of
                                ' this slot goes to row 16 and any repeat goes to row 17. After
                                ' it, every one goes to row 17.
                                Case "Fingers-Slot1"
                                    If booFingerSlot1 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(8).Value = strFields(2)
                                        booFingerSlot1 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(5).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(8).Value = strFields(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If booFingerSlot2 = False Then
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(16).Cells(12).Value = strFields(2)
                                        booFingerSlot2 = True
                                    Else
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(9).Value = strFields(1)
                                        MainForm.C12WornDataGridView.Rows.Item(17).Cells(12).Value = strFields(2)
                                    End If
                                ' Power Source has no augment cases, so any "Power Source-Slot"
                                ' line falls through without touching the grid.
                                Case "Power Source"
                                    MainForm.C12WornDataGridView.Rows.Item(18).Cells(0).Value = "Power Source"
                                    MainForm.C12WornDataGridView.Rows.Item(18).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(18).Cells(4).Value = strFields(2)
                                Case "Primary"
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(0).Value = "Primary"
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(4).Value = strFields(2)
                                Case "Primary-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(8).Value = strFields(2)
                                Case "Primary-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(19).Cells(12).Value = strFields(2)
                                Case "Secondary"
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(0).Value = "Secondary"
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(4).Value = strFields(2)
                                Case "Secondary-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(8).Value = strFields(2)
                                Case "Secondary-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(20).Cells(12).Value = strFields(2)
                                Case "Range"
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(0).Value = "Range"
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(4).Value = strFields(2)
                                Case "Range-Slot1"
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(5).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(8).Value = strFields(2)
                                Case "Range-Slot2"
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(9).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(21).Cells(12).Value = strFields(2)
                                ' Ammo is the last fixed row, index 22, which is why exactly 23
                                ' rows are created above. It has no augment cases.
                                Case "Ammo"
                                    MainForm.C12WornDataGridView.Rows.Item(22).Cells(0).Value = "Ammo"
                                    MainForm.C12WornDataGridView.Rows.Item(22).Cells(1).Value = strFields(1)
                                    MainForm.C12WornDataGridView.Rows.Item(22).Cells(4).Value = strFields(2)
                            End Select
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' Only lines the parser cannot split land here. One message box
                            ' appears per bad line, and the loop carries on with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' The FileInfo is read only after the Using block ends, so the parser's file
                ' handle is already closed.
                g_fiFile = My.Computer.FileSystem.GetFileInfo(strPath)
                ' LastWriteTime is joined using its default local date and time format.
                MainForm.C12RawInventoryTabPage.Text = CharacterName(12) & "-Inventory.txt " & g_fiFile.LastWriteTime
                ' The file is opened a second time to fill the raw text view with its full
                ' contents.
                sr = New System.IO.StreamReader(strPath)
                ' Shows the whole file as it is, including the header and empty slots that were
                ' kept out of the table.
                MainForm.C12InventoryRichTextBox.Text = sr.ReadToEnd
                ' Closes the second reader. The SharedWrite assignment that follows runs only
                ' after both reads have finished without an exception.
                sr.Close()
                ' Set only when an inventory file was actually read. If the file is missing,
                ' shared bank rows are still accepted from the next character loaded.
                SharedWrite = True
            Else
                ' The full path that was tried is shown, so a wrong EQFolderLocation or server
                ' name can be seen in the text box.
                MainForm.C12InventoryRichTextBox.Text = "The file " & strPath & " cannot be found."
                g_fiFile = My.Computer.FileSystem.GetFileInfo(strPath)
                ' The caption keeps the character name but leaves out the server, the same as the
                ' found case above.
                MainForm.C12RawInventoryTabPage.Text = CharacterName(12) & "-Inventory.txt (not found)"
            End If
            ' The index is zero-based, so this page becomes the twelfth tab. It is inserted
            ' whether or not the file was found, so a missing file still shows a tab with the "not
            ' found" text.
            MainForm.TabControlInventory.TabPages.Insert(11, MainForm.C12TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Loads character 12's real estate export into the same Items table. Unlike the inventory
    ''' load, it fills no grid, inserts no tab, does not touch SharedWrite, and keeps rows named
    ''' "Empty".
    ''' </summary>
    Public Sub LoadC12REFile()
        ' A blank or Nothing name leaves the real estate text box and tab caption untouched.
        If CharacterName(12) <> "" Then
            Dim drItems As DataSet1.ItemsRow
            Dim strPath As String
            Dim g_fiFile As System.IO.FileInfo
            Dim sr As System.IO.StreamReader
            ' Built the same way as the inventory path but with a "-RealEstate.txt" suffix, so
            ' both files must sit together in EQFolderLocation.
            strPath = EQFolderLocation & "\" & CharacterName(12) & "_" & CharacterServer(12) & "-RealEstate.txt"
            ' As in the inventory load, the existence check keeps a missing file out of the
            ' parser.
            If IO.File.Exists(strPath) Then
                'Reads to the end of file
                Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strPath)
                    ' Same tab-only splitting as the inventory parser.
                    parser.TextFieldType = FileIO.FieldType.Delimited
                    parser.Delimiters = New String() {vbTab}
                    ' Each loop pass handles one line and adds at most one row.
                    While Not parser.EndOfData
                        'Processes entire line
                        Try
                            ' Expected fields are 0 location, 1 real estate name, 2 item name, 3
                            ' owner, 5 ID and 6 count. Field 4 is not read. A line with fewer than
                            ' seven fields raises IndexOutOfRangeException, which the catch below
                            ' does not handle.
                            Dim strFields() As String = parser.ReadFields()
                            ' A detached row again. Only lines whose first field is not the header
                            ' name are added.
                            drItems = MainForm.DataSet1.Items.NewItemsRow()
                            ' Every row from this file is tagged as real estate, whatever its
                            ' location, so none of it is treated as shared.
                            drItems.FileName = CharacterName(12) & " (Real Estate)"
                            ' The column order differs from the inventory file. Here the item name
                            ' is the third field and the ID is the sixth.
                            drItems.Name = strFields(2)
                            drItems.ID = strFields(5)
                            ' Same header guard as the inventory load: the header's "Count" must
                            ' skip CShort, because the header is only discarded after this point.
                            If strFields(6) <> "Count" Then
                                ' A count such as "3" is stored as 3. Text that is not numeric, or
                                ' a value above 32,767, raises an exception that the catch below
                                ' does not handle.
                                drItems.Count = CShort(strFields(6))
                            End If
                            drItems.Location = strFields(0)
                            ' REName and REOwner are filled only by this routine. Inventory rows
                            ' leave them unset.
                            drItems.REName = strFields(1)
                            drItems.REOwner = strFields(3)
                            ' The header line is recognised by its first field only.
                            If strFields(0) <> "RealEstateLocation" Then
                                ' There is no test on the name here, so slots named "Empty" and
                                ' every location are added. The only row left out is the header.
                                MainForm.DataSet1.Items.Rows.Add(drItems)
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' One message box per line the parser cannot split. Reading continues
                            ' with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using
                ' Read after the Using block has closed the parser, for the timestamp shown in the
                ' caption.
                g_fiFile = My.Computer.FileSystem.GetFileInfo(strPath)
                MainForm.C12RawRETabPage.Text = CharacterName(12) & "-RealEstate.txt " & g_fiFile.LastWriteTime
                sr = New System.IO.StreamReader(strPath)
                ' Raw text of the whole file, header included, shown alongside the parsed rows.
                MainForm.C12RERichTextBox.Text = sr.ReadToEnd
                sr.Close()
            Else
                ' The real estate message goes to its own text box. The inventory tab is not
                ' touched.
                MainForm.C12RERichTextBox.Text = "The file " & strPath & " cannot be found."
                ' The tab text below marks the file as missing. The raw text box shows the full
                ' path that was tried.
                g_fiFile = My.Computer.FileSystem.GetFileInfo(strPath)
                ' The caption keeps the file name with "(not found)" in place of a time, so the
                ' two cases can be told apart at a glance.
                MainForm.C12RawRETabPage.Text = CharacterName(12) & "-RealEstate.txt (not found)"
            End If
        End If
    End Sub
End Module
