''' <summary>
''' Loads the seventh character's tab-delimited inventory and real-estate files from
''' EQFolderLocation into MainForm. Each data line becomes a row of the shared DataSet1.Items table,
''' tagged by source in FileName, and the inventory's worn-equipment lines are also laid out in a
''' fixed 23-row grid. Both routines read their file twice: once through TextFieldParser to get the
''' fields, and once as raw text for a display box. Each also retitles its raw tab with the file's
''' last-write time or "(not found)". Neither clears DataSet1.Items, so the caller must empty it
''' before a reload or rows pile up. The inventory routine sets SharedWrite after reading a file, so
''' any later load that tests the flag drops "&lt;shared&gt;" rows, and the order of loads decides
''' which file supplies shared-bank items.
''' </summary>
Module LoadC7FilesModule

    ''' <summary>
    ''' Only clears the worn grid when CharacterName(7) is empty. Otherwise it titles the tab,
    ''' parses the file if it exists, and inserts C7TabPage into the inventory tab control whether
    ''' or not the file was found.
    ''' </summary>
    Sub LoadC7InvFile()

        'Character 7 Inventory

        Dim C7InventoryDataSetRow As DataSet1.ItemsRow
        Dim C7InventoryDataSetCells() As String

        ' Pairing flags for locations that occur twice in the file (ears, wrists, fingers) and for
        ' their augment lines. While a flag is False the next matching line fills the left-hand
        ' grid row; once it is True, lines go to the right-hand row instead.
        Dim R1LeftEarLoaded As Boolean = False
        Dim R4EarSlot1Loaded As Boolean = False
        Dim R4EarSlot2Loaded As Boolean = False
        Dim R7LeftWristLoaded As Boolean = False
        Dim R8WristSlot1Loaded As Boolean = False
        Dim R8WristSlot2Loaded As Boolean = False
        Dim R8WristSlot3Loaded As Boolean = False
        Dim R17LeftFingerLoaded As Boolean = False
        Dim R18FingerSlot1Loaded As Boolean = False
        Dim R18FingerSlot2Loaded As Boolean = False

        Dim C7WornDataGridViewRowCells() As String

        ' Keeps the worn grid's header text on a single line instead of wrapping it.
        MainForm.C7WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        ' Cleared before the name check, so an unused seventh slot ends with an empty grid. The
        ' grid is only refilled with placeholder rows when the file exists, so a missing file also
        ' leaves it empty.
        MainForm.C7WornDataGridView.Rows.Clear()
        If CharacterName(7) <> "" Then
            ' Tab caption takes the form Name [Server].
            MainForm.C7TabPage.Text = CharacterName(7) & " [" & CharacterServer(7) & "]"

            ' Path has the form EQFolderLocation\Name_Server-Inventory.txt, built from the same
            ' name and server pair used in the caption.
            Dim C7InventoryFileLocation As String = EQFolderLocation & "\" & CharacterName(7) & "_" & CharacterServer(7) & "-Inventory.txt"

            If System.IO.File.Exists(C7InventoryFileLocation) Then
                'Fill in the cell structure on the worn tab

                Dim R As Int16

                ' Each of the 23 placeholder rows gets a one-element array, so only its first cell
                ' is set, to an empty string. The rows must exist before the Select below, which
                ' writes straight into Rows(0) through Rows(22) and would throw on an index past
                ' the end.
                C7WornDataGridViewRowCells = {""}
                For R = 1 To 23
                    MainForm.C7WornDataGridView.Rows.Add(C7WornDataGridViewRowCells)
                Next

                ' Splits each line on tabs only. The Using block disposes the parser, closing the
                ' file before it is opened again for the raw view.
                Using C7InvFileParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(C7InventoryFileLocation)
                    C7InvFileParser.TextFieldType = FileIO.FieldType.Delimited
                    C7InvFileParser.Delimiters = New String() {vbTab}
                    Dim C7currentRow As String()

                    While Not C7InvFileParser.EndOfData
                        Try

                            ' Fields are positional: 0 location, 1 item name, 2 item ID, 3 count,
                            ' 4 slot. A line with fewer than five fields makes this indexing throw
                            ' an IndexOutOfRangeException, which the Catch below does not handle,
                            ' so it leaves the method.
                            C7currentRow = C7InvFileParser.ReadFields()

                            ' A new detached row is built for every line, including the header and
                            ' Empty slots. It only joins the table if it passes the filter before
                            ' Rows.Add; otherwise it is dropped.
                            C7InventoryDataSetRow = MainForm.DataSet1.Items.NewItemsRow

                            ' The length test guards Substring(0, 10), which throws on strings
                            ' shorter than ten characters. "SharedBank" is exactly ten characters,
                            ' so "SharedBank3" is tagged "<shared>", while "Bank3" (five
                            ' characters) skips the Substring and gets the character's label.
                            If Len(C7currentRow(0)) > 9 Then

                                If C7currentRow(0).Substring(0, 10) = "SharedBank" Then
                                    C7InventoryDataSetRow.FileName = "<shared>"
                                Else
                                    ' Both non-shared branches give the same label, so a change to
                                    ' the label must be made in both places.
                                    C7InventoryDataSetRow.FileName = CharacterName(7) & " (Inventory)"
                                End If
                            Else
                                C7InventoryDataSetRow.FileName = CharacterName(7) & " (Inventory)"
                            End If

                            ' The raw location text is stored as-is, and the worn-grid Select
                            ' below switches on the same field.
                            C7InventoryDataSetRow.Location = C7currentRow(0)
                            C7InventoryDataSetRow.Name = C7currentRow(1)
                            C7InventoryDataSetRow.ID = C7currentRow(2)
                            ' Only the header line carries the literal "Count" in this field, so
                            ' only data lines assign a value here. The header row itself is then
                            ' dropped by the filter below.
                            If C7currentRow(3) <> "Count" Then
                                C7InventoryDataSetRow.Count = C7currentRow(3)
                            End If
                            C7InventoryDataSetRow.Slot = C7currentRow(4)

                            'Skip the header line, empty slots, and shared bank items that were already loaded
                            If C7InventoryDataSetRow.Location <> "Location" AndAlso C7InventoryDataSetRow.Name <> "Empty" AndAlso Not (SharedWrite = True And C7InventoryDataSetRow.FileName = "<shared>") Then
                                ' The header is recognised by the literal "Location" in its first
                                ' field. The shared test uses And, so both sides are evaluated,
                                ' with the same result as AndAlso. For example, with SharedWrite
                                ' False a "SharedBank1" line is added with FileName "<shared>".
                                ' Once an earlier inventory load has set SharedWrite, the same
                                ' line is skipped, while that character's own rows are still
                                ' added.
                                MainForm.DataSet1.Items.Rows.Add(C7InventoryDataSetRow)
                            End If

                            'WORN ITEMS
                            Select Case C7currentRow(0)
                                ' The worn grid is filled from every parsed line, regardless of
                                ' the table filter above. So an Empty slot writes "Empty" into its
                                ' cells and still uses up the left-hand flag, which keeps
                                ' left/right pairs aligned. Locations with no Case here, such as
                                ' shared-bank lines, only affect the Items table. Per grid row,
                                ' cell 0 is the slot label and cells 1 and 4 hold the item name
                                ' and ID. Augment slot n puts its name and ID in cells 4n+1 and
                                ' 4n+4, so Slot2 uses cells 9 and 12.
                                Case "Ear"
                                    ' Ear lines are placed in file order: the first fills Rows(0)
                                    ' as Left Ear, the next fills Rows(3) as Right Ear. Any
                                    ' further Ear line overwrites Rows(3).
                                    If R1LeftEarLoaded = False Then
                                        MainForm.C7WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C7WornDataGridView.Rows(0).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(0).Cells(4).Value = C7currentRow(2)
                                        R1LeftEarLoaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C7WornDataGridView.Rows(3).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(3).Cells(4).Value = C7currentRow(2)
                                    End If
                                Case "Ear-Slot1"
                                    ' Ear augments go to the left-ear row until their flag is set,
                                    ' either by the first matching augment line or by reaching
                                    ' Head. In a file ordered Ear, Ear-Slot1, Head, Face, Ear,
                                    ' Ear-Slot1, the first augment lands in Rows(0) and the second
                                    ' in Rows(3).
                                    If R4EarSlot1Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(0).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(0).Cells(8).Value = C7currentRow(2)
                                        R4EarSlot1Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(3).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(3).Cells(8).Value = C7currentRow(2)
                                    End If
                                Case "Ear-Slot2"
                                    If R4EarSlot2Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(0).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(0).Cells(12).Value = C7currentRow(2)
                                        R4EarSlot2Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(3).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(3).Cells(12).Value = C7currentRow(2)
                                    End If
                                Case "Head"
                                    ' Single slots map to one fixed row and use no flags, so a
                                    ' repeated location line simply overwrites the earlier values.
                                    MainForm.C7WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C7WornDataGridView.Rows(1).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(1).Cells(4).Value = C7currentRow(2)
                                    ' Setting both ear-augment flags here is what sends every
                                    ' later Ear-Slot line to the right-ear row. Even if the left
                                    ' ear had no augment line, the right ear's augment still lands
                                    ' in Rows(3), provided the right ear follows Head in the file.
                                    R4EarSlot1Loaded = True
                                    R4EarSlot2Loaded = True
                                Case "Head-Slot1"
                                    MainForm.C7WornDataGridView.Rows(1).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(1).Cells(8).Value = C7currentRow(2)
                                Case "Head-Slot2"
                                    MainForm.C7WornDataGridView.Rows(1).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(1).Cells(12).Value = C7currentRow(2)
                                Case "Head-Slot3"
                                    ' Third augment slot: name in cell 13, ID in cell 16.
                                    MainForm.C7WornDataGridView.Rows(1).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(1).Cells(16).Value = C7currentRow(2)
                                Case "Face"
                                    MainForm.C7WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C7WornDataGridView.Rows(2).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(2).Cells(4).Value = C7currentRow(2)
                                Case "Face-Slot1"
                                    MainForm.C7WornDataGridView.Rows(2).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(2).Cells(8).Value = C7currentRow(2)
                                Case "Face-Slot2"
                                    MainForm.C7WornDataGridView.Rows(2).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(2).Cells(12).Value = C7currentRow(2)
                                Case "Chest"
                                    MainForm.C7WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C7WornDataGridView.Rows(4).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(4).Cells(4).Value = C7currentRow(2)
                                Case "Chest-Slot1"
                                    MainForm.C7WornDataGridView.Rows(4).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(4).Cells(8).Value = C7currentRow(2)
                                Case "Chest-Slot2"
                                    MainForm.C7WornDataGridView.Rows(4).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(4).Cells(12).Value = C7currentRow(2)
                                Case "Chest-Slot3"
                                    MainForm.C7WornDataGridView.Rows(4).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(4).Cells(16).Value = C7currentRow(2)
                                Case "Neck"
                                    MainForm.C7WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C7WornDataGridView.Rows(5).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(5).Cells(4).Value = C7currentRow(2)
                                Case "Neck-Slot1"
                                    MainForm.C7WornDataGridView.Rows(5).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(5).Cells(8).Value = C7currentRow(2)
                                Case "Neck-Slot2"
                                    MainForm.C7WornDataGridView.Rows(5).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(5).Cells(12).Value = C7currentRow(2)
                                Case "Arms"
                                    MainForm.C7WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C7WornDataGridView.Rows(6).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(6).Cells(4).Value = C7currentRow(2)
                                Case "Arms-Slot1"
                                    MainForm.C7WornDataGridView.Rows(6).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(6).Cells(8).Value = C7currentRow(2)
                                Case "Arms-Slot2"
                                    MainForm.C7WornDataGridView.Rows(6).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(6).Cells(12).Value = C7currentRow(2)
                                Case "Arms-Slot3"
                                    MainForm.C7WornDataGridView.Rows(6).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(6).Cells(16).Value = C7currentRow(2)
                                Case "Back"
                                    MainForm.C7WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C7WornDataGridView.Rows(7).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(7).Cells(4).Value = C7currentRow(2)
                                Case "Back-Slot1"
                                    MainForm.C7WornDataGridView.Rows(7).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(7).Cells(8).Value = C7currentRow(2)
                                Case "Back-Slot2"
                                    MainForm.C7WornDataGridView.Rows(7).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(7).Cells(12).Value = C7currentRow(2)
                                Case "Waist"
                                    MainForm.C7WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C7WornDataGridView.Rows(8).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(8).Cells(4).Value = C7currentRow(2)
                                Case "Waist-Slot1"
                                    MainForm.C7WornDataGridView.Rows(8).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(8).Cells(8).Value = C7currentRow(2)
                                Case "Waist-Slot2"
                                    MainForm.C7WornDataGridView.Rows(8).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(8).Cells(12).Value = C7currentRow(2)
                                Case "Shoulders"
                                    MainForm.C7WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C7WornDataGridView.Rows(9).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(9).Cells(4).Value = C7currentRow(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C7WornDataGridView.Rows(9).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(9).Cells(8).Value = C7currentRow(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C7WornDataGridView.Rows(9).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(9).Cells(12).Value = C7currentRow(2)
                                Case "Wrist"
                                    ' The first Wrist line fills Rows(10) as Left Wrist, the next
                                    ' fills Rows(11) as Right Wrist.
                                    If R7LeftWristLoaded = False Then
                                        MainForm.C7WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C7WornDataGridView.Rows(10).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(10).Cells(4).Value = C7currentRow(2)
                                        R7LeftWristLoaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C7WornDataGridView.Rows(11).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(11).Cells(4).Value = C7currentRow(2)
                                        ' Reading the right wrist sets all three wrist-augment
                                        ' flags, so any Wrist-Slot line after it goes to Rows(11).
                                        ' Unlike the ears, this switch is tied to the second Wrist
                                        ' line itself rather than to a following slot such as
                                        ' Head.
                                        R8WristSlot1Loaded = True
                                        R8WristSlot2Loaded = True
                                        R8WristSlot3Loaded = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' Before the second Wrist line, the first Wrist-Slot1 fills
                                    ' Rows(10). A second Wrist-Slot1 in that stretch goes to
                                    ' Rows(11), because the flag is already set.
                                    If R8WristSlot1Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(10).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(10).Cells(8).Value = C7currentRow(2)
                                        R8WristSlot1Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(11).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(11).Cells(8).Value = C7currentRow(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If R8WristSlot2Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(10).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(10).Cells(12).Value = C7currentRow(2)
                                        R8WristSlot2Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(11).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(11).Cells(12).Value = C7currentRow(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If R8WristSlot3Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(10).Cells(13).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(10).Cells(16).Value = C7currentRow(2)
                                        R8WristSlot3Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(11).Cells(13).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(11).Cells(16).Value = C7currentRow(2)
                                    End If
                                Case "Legs"
                                    MainForm.C7WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C7WornDataGridView.Rows(12).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(12).Cells(4).Value = C7currentRow(2)
                                Case "Legs-Slot1"
                                    MainForm.C7WornDataGridView.Rows(12).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(12).Cells(8).Value = C7currentRow(2)
                                Case "Legs-Slot2"
                                    MainForm.C7WornDataGridView.Rows(12).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(12).Cells(12).Value = C7currentRow(2)
                                Case "Legs-Slot3"
                                    MainForm.C7WornDataGridView.Rows(12).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(12).Cells(16).Value = C7currentRow(2)
                                Case "Hands"
                                    MainForm.C7WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C7WornDataGridView.Rows(13).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(13).Cells(4).Value = C7currentRow(2)
                                Case "Hands-Slot1"
                                    MainForm.C7WornDataGridView.Rows(13).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(13).Cells(8).Value = C7currentRow(2)
                                Case "Hands-Slot2"
                                    MainForm.C7WornDataGridView.Rows(13).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(13).Cells(12).Value = C7currentRow(2)
                                Case "Hands-Slot3"
                                    MainForm.C7WornDataGridView.Rows(13).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(13).Cells(16).Value = C7currentRow(2)
                                Case "Charm"
                                    MainForm.C7WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C7WornDataGridView.Rows(14).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(14).Cells(4).Value = C7currentRow(2)
                                Case "Charm-Slot1"
                                    MainForm.C7WornDataGridView.Rows(14).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(14).Cells(8).Value = C7currentRow(2)
                                Case "Charm-Slot2"
                                    MainForm.C7WornDataGridView.Rows(14).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(14).Cells(12).Value = C7currentRow(2)
                                Case "Feet"
                                    MainForm.C7WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C7WornDataGridView.Rows(15).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(15).Cells(4).Value = C7currentRow(2)
                                Case "Feet-Slot1"
                                    MainForm.C7WornDataGridView.Rows(15).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(15).Cells(8).Value = C7currentRow(2)
                                Case "Feet-Slot2"
                                    MainForm.C7WornDataGridView.Rows(15).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(15).Cells(12).Value = C7currentRow(2)
                                Case "Feet-Slot3"
                                    MainForm.C7WornDataGridView.Rows(15).Cells(13).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(15).Cells(16).Value = C7currentRow(2)
                                Case "Fingers"
                                    ' Fingers follow the same pattern as wrists: the first line
                                    ' goes to Rows(16) as Left Finger, the next to Rows(17) as
                                    ' Right Finger.
                                    If R17LeftFingerLoaded = False Then
                                        MainForm.C7WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C7WornDataGridView.Rows(16).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(16).Cells(4).Value = C7currentRow(2)
                                        R17LeftFingerLoaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C7WornDataGridView.Rows(17).Cells(1).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(17).Cells(4).Value = C7currentRow(2)
                                        ' Only two finger-augment flags exist, one for each
                                        ' Fingers-Slot case. Both switch to Rows(17) once the
                                        ' right finger has been read.
                                        R18FingerSlot1Loaded = True
                                        R18FingerSlot2Loaded = True
                                    End If
                                Case "Fingers-Slot1"
                                    ' Same rule as the wrist augments: the first Fingers-Slot1
                                    ' before the right finger goes to Rows(16), and anything after
                                    ' goes to Rows(17).
                                    If R18FingerSlot1Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(16).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(16).Cells(8).Value = C7currentRow(2)
                                        R18FingerSlot1Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(17).Cells(5).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(17).Cells(8).Value = C7currentRow(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If R18FingerSlot2Loaded = False Then
                                        MainForm.C7WornDataGridView.Rows(16).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(16).Cells(12).Value = C7currentRow(2)
                                        R18FingerSlot2Loaded = True
                                    Else
                                        MainForm.C7WornDataGridView.Rows(17).Cells(9).Value = C7currentRow(1)
                                        MainForm.C7WornDataGridView.Rows(17).Cells(12).Value = C7currentRow(2)
                                    End If
                                Case "Power Source"
                                    ' Power Source fills only the label, name and ID cells of
                                    ' Rows(18); no augment lines are mapped for it.
                                    MainForm.C7WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C7WornDataGridView.Rows(18).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(18).Cells(4).Value = C7currentRow(2)
                                Case "Primary"
                                    ' Primary, Secondary and Range take rows 19 to 21, each with
                                    ' two augment slots in the same cell layout as above.
                                    MainForm.C7WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C7WornDataGridView.Rows(19).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(19).Cells(4).Value = C7currentRow(2)
                                Case "Primary-Slot1"
                                    MainForm.C7WornDataGridView.Rows(19).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(19).Cells(8).Value = C7currentRow(2)
                                Case "Primary-Slot2"
                                    MainForm.C7WornDataGridView.Rows(19).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(19).Cells(12).Value = C7currentRow(2)
                                Case "Secondary"
                                    MainForm.C7WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C7WornDataGridView.Rows(20).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(20).Cells(4).Value = C7currentRow(2)
                                Case "Secondary-Slot1"
                                    MainForm.C7WornDataGridView.Rows(20).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(20).Cells(8).Value = C7currentRow(2)
                                Case "Secondary-Slot2"
                                    MainForm.C7WornDataGridView.Rows(20).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(20).Cells(12).Value = C7currentRow(2)
                                Case "Range"
                                    MainForm.C7WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C7WornDataGridView.Rows(21).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(21).Cells(4).Value = C7currentRow(2)
                                Case "Range-Slot1"
                                    MainForm.C7WornDataGridView.Rows(21).Cells(5).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(21).Cells(8).Value = C7currentRow(2)
                                Case "Range-Slot2"
                                    MainForm.C7WornDataGridView.Rows(21).Cells(9).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(21).Cells(12).Value = C7currentRow(2)
                                Case "Ammo"
                                    ' Ammo fills Rows(22), the last of the 23 placeholder rows
                                    ' added before parsing.
                                    MainForm.C7WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C7WornDataGridView.Rows(22).Cells(1).Value = C7currentRow(1)
                                    MainForm.C7WornDataGridView.Rows(22).Cells(4).Value = C7currentRow(2)
                            End Select

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A line the parser cannot split raises MalformedLineException. Its
                            ' message is shown in a box and the loop moves on to the next line, so
                            ' one bad line does not end the load.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' The raw tab caption drops the server part of the file name and appends the
                ' file's last-write time in the default date format.
                Dim C7InvFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C7InventoryFileLocation)
                MainForm.C7RawInventoryTabPage.Text = CharacterName(7) & "-Inventory.txt " & C7InvFileInfo.LastWriteTime

                ' The same file is read again, here as plain text for the raw view, independently
                ' of the parsed rows.
                Dim C7ReadInventoryFile As New System.IO.StreamReader(C7InventoryFileLocation)

                MainForm.C7InventoryRichTextBox.Text = C7ReadInventoryFile.ReadToEnd
                C7ReadInventoryFile.Close()

                ' Set only on the branch where the file existed and was parsed. If this
                ' character's file is missing, shared-bank rows are left for the next load that
                ' checks the flag.
                SharedWrite = True

            Else

                ' No placeholder rows or Items rows are added on this branch, so only the message
                ' and the captions change.
                MainForm.C7InventoryRichTextBox.Text = "The file " & C7InventoryFileLocation & " cannot be found."

                Dim C7InvFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C7InventoryFileLocation)
                ' The raw tab caption marks the file as missing instead of showing a timestamp.
                MainForm.C7RawInventoryTabPage.Text = CharacterName(7) & "-Inventory.txt (not found)"

            End If

            ' Runs whether or not the file was found, so the tab is shown as long as a name is
            ' set. TabPages.Insert at index 6 makes it the seventh page and throws
            ' ArgumentOutOfRangeException unless the control already holds at least six pages.
            MainForm.TabControlInventory.TabPages.Insert(6, MainForm.C7TabPage)

        End If
    End Sub
    ''' <summary>
    ''' Reads the seventh character's real-estate file into DataSet1.Items and the raw real-estate
    ''' tab. It leaves the worn grid, SharedWrite and the tab order untouched, and does nothing when
    ''' CharacterName(7) is empty.
    ''' </summary>
    Sub LoadC7REFile()

        If CharacterName(7) <> "" Then

            'REAL ESTATE
            Dim RERow As DataSet1.ItemsRow

            ' Path has the form EQFolderLocation\Name_Server-RealEstate.txt, alongside the
            ' inventory file.
            Dim C7REFileLocation As String = EQFolderLocation & "\" & CharacterName(7) & "_" & CharacterServer(7) & "-RealEstate.txt"

            If System.IO.File.Exists(C7REFileLocation) Then

                Using REParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(C7REFileLocation)
                    REParser.TextFieldType = FileIO.FieldType.Delimited
                    ' Tab is the only delimiter, as in the inventory file.
                    REParser.Delimiters = New String() {vbTab}
                    Dim currentREparserrow As String()

                    While Not REParser.EndOfData
                        Try

                            ' Field positions differ from the inventory file: 0 location, 1
                            ' real-estate name, 2 item name, 3 owner, 5 item ID, 6 count; field 4
                            ' is not read. Each line needs at least seven fields, or the indexing
                            ' throws outside the MalformedLineException handler.
                            currentREparserrow = REParser.ReadFields()

                            RERow = MainForm.DataSet1.Items.NewItemsRow
                            ' Every row from this file gets the same tag. There is no shared-bank
                            ' or Empty filter here, so every data line is added.
                            RERow.FileName = CharacterName(7) & " (Real Estate)"
                            RERow.Name = currentREparserrow(2)
                            RERow.ID = currentREparserrow(5)
                            ' As with the inventory file, only the header holds "Count" in this
                            ' field, so only data lines assign a count.
                            If currentREparserrow(6) <> "Count" Then
                                RERow.Count = currentREparserrow(6)
                            End If
                            RERow.Location = currentREparserrow(0)
                            RERow.REName = currentREparserrow(1)
                            RERow.REOwner = currentREparserrow(3)


                            ' The header is recognised by "RealEstateLocation" in the first field.
                            ' The row built for it is never added and is simply discarded.
                            If currentREparserrow(0) <> "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(RERow)
                            End If

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A line the parser cannot split is reported in a box and skipped, and
                            ' reading carries on with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                Dim C7REFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C7REFileLocation)
                ' The caption drops the server part of the file name and appends the last-write
                ' time, as on the inventory tab.
                MainForm.C7RawRETabPage.Text = CharacterName(7) & "-RealEstate.txt " & C7REFileInfo.LastWriteTime

                ' The file is read again as plain text for the raw view, separately from the
                ' parsed rows.
                Dim RESR As New System.IO.StreamReader(C7REFileLocation)

                MainForm.C7RERichTextBox.Text = RESR.ReadToEnd
                RESR.Close()

            Else

                ' Nothing is added to the Items table on this branch; only the text box and the
                ' caption report the missing file.
                MainForm.C7RERichTextBox.Text = "The file " & C7REFileLocation & " cannot be found."

                Dim C7REFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C7REFileLocation)
                ' The raw tab caption marks the file as missing instead of showing a timestamp.
                MainForm.C7RawRETabPage.Text = CharacterName(7) & "-RealEstate.txt (not found)"

            End If

        End If

    End Sub

End Module
