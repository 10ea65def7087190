''' <summary>
''' Loads the fourth character's exported inventory and real-estate files into the shared Items
''' table of MainForm.DataSet1 and into that character's tab pages. Both subs build the file path
''' from EQFolderLocation, CharacterName(4) and CharacterServer(4), and do nothing when the name is
''' empty. Each reads its tab-delimited file with a TextFieldParser and appends one Items row per
''' data line. Each then reads the whole file again into a rich text box and labels a raw-text tab
''' with the file's last write time. LoadC4InvFile also fills the worn-equipment grid, reads
''' SharedWrite to decide whether shared-bank lines are added, and sets it after a successful read.
''' </summary>
Module LoadC4FilesModule

    ''' <summary>
    ''' Works in three stages. It resets the worn grid, and returns early if no fourth character is
    ''' set. It then parses the inventory file line by line: each line becomes an Items row, and any
    ''' worn location also writes its name and ID into a fixed grid row. Finally it loads the raw
    ''' file text into C4InventoryRichTextBox and inserts C4TabPage at index 3 of
    ''' TabControlInventory.
    ''' </summary>
    Public Sub LoadC4InvFile()
        ' Reassigned on every iteration to a fresh row from NewItemsRow, so rows left out of the
        ' table are simply dropped.
        Dim line As DataSet1.ItemsRow
        ' These flags separate the two entries of a paired location, which the file gives under
        ' the same name. The first Ear, Wrist or Fingers line fills the left row, and later ones
        ' fill the right row. The slot flags do the same for that pair's augment columns.
        Dim EarAlreadySeen As Boolean = False
        Dim EarSlot1AlreadySeen As Boolean = False
        Dim EarSlot2AlreadySeen As Boolean = False
        Dim WristAlreadySeen As Boolean = False
        Dim WristSlot1AlreadySeen As Boolean = False
        Dim WristSlot2AlreadySeen As Boolean = False
        Dim WristSlot3AlreadySeen As Boolean = False
        Dim RingAlreadySeen As Boolean = False
        Dim RingSlot1AlreadySeen As Boolean = False
        Dim RingSlot2AlreadySeen As Boolean = False

        MainForm.C4WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Cleared before the empty-name check, so a blank character leaves the grid empty instead
        ' of showing the previous load's rows.
        MainForm.C4WornDataGridView.Rows.Clear()
        ' Returning here also skips the tab insertion at the end, so C4TabPage is not added for an
        ' unset character.
        If CharacterName(4) = "" Then Return
        ' The tab title reads "Name [Server]". For example, name "Alpha" and server "srv" give
        ' "Alpha [srv]".
        MainForm.C4TabPage.Text = CharacterName(4) + " [" + CharacterServer(4) + "]"
        ' With EQFolderLocation "C:\EQ", name "Alpha" and server "srv", this yields
        ' "C:\EQ\Alpha_srv-Inventory.txt".
        Dim path As String = EQFolderLocation + "\" + CharacterName(4) + "_" + CharacterServer(4) + "-Inventory.txt"
        If System.IO.File.Exists(path) Then
            ' A one-element array holding "", so each added row starts with only its first cell
            ' set.
            Dim CellValues(0) As String
            CellValues(0) = ""
            ' Adds 23 blank rows, indices 0 to 22. These are exactly the row indices the Select
            ' Case below writes into, by direct index, so the grid must be populated before
            ' parsing starts.
            For i As Int16 = 1 To 23
                MainForm.C4WornDataGridView.Rows.Add(CellValues)
            Next
            ' The Using block disposes the parser when the loop ends, including when an exception
            ' leaves it.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(path)
                With MyReader
                    .TextFieldType = FileIO.FieldType.Delimited
                    ' Keys.Tab converts to character 9, so fields are split on tab characters.
                    .Delimiters = New String() {Chr(Keys.Tab)}
                    Dim currentRow As String()
                    While Not .EndOfData
                        ' The Try sits inside the loop, so a malformed line is reported and
                        ' skipped while reading continues with the next line.
                        Try
                            ' Fields used are 0 location, 1 item name, 2 ID, 3 count and 4 slot
                            ' count. Index 4 must exist on every line read.
                            currentRow = .ReadFields()
                            line = MainForm.DataSet1.Items.NewItemsRow
                            ' The length check guards Substring(0, 10), which needs at least ten
                            ' characters. "SharedBank1" (11 chars) starts with "SharedBank" and
                            ' becomes "<shared>". "Bank1" (5 chars) skips the Substring and is
                            ' filed under the character.
                            If Len(currentRow(0)) > 9 Then
                                If currentRow(0).Substring(0, 10) = "SharedBank" Then
                                    line.FileName = "<shared>"
                                Else
                                    line.FileName = CharacterName(4) + " (Inventory)"
                                End If
                            Else
                                line.FileName = CharacterName(4) + " (Inventory)"
                            End If
                            line.Location = currentRow(0)
                            line.Name = currentRow(1)
                            line.ID = currentRow(2)
                            ' The header line carries the literal "Count" here, which CShort
                            ' cannot convert, so Count is left unset for it. Data values must fit
                            ' a Short.
                            If currentRow(3) <> "Count" Then line.Count = CShort(currentRow(3))
                            line.Slot = currentRow(4)
                            ' Three cases are left out of the table: the header line (Location
                            ' "Location"), empty slots (Name "Empty"), and shared-bank lines once
                            ' SharedWrite is True. That flag is set at the end of a successful
                            ' load, so shared-bank items are only added if no earlier load has set
                            ' it. And evaluates both sides here, which is harmless since both are
                            ' plain comparisons.
                            If line.Location <> "Location" AndAlso line.Name <> "Empty" AndAlso Not (SharedWrite And line.FileName = "<shared>") Then MainForm.DataSet1.Items.Rows.Add(line)

                            ' Runs for every parsed line, including those not added to the table,
                            ' so an empty worn slot shows "Empty" in the grid. Column layout per
                            ' grid row: 0 label, 1 item name, 4 ID. Augment slots 1, 2 and 3 use
                            ' columns 5/8, 9/12 and 13/16 for name/ID. Locations not listed here,
                            ' such as bags or bank, reach only the dataset.
                            Select Case currentRow(0)
                                Case "Ear"
                                    ' The first Ear line goes to row 0 as the left ear. Any later
                                    ' Ear line goes to row 3, so a third would overwrite the right
                                    ' ear.
                                    If Not EarAlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C4WornDataGridView.Rows(0).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(0).Cells(4).Value = currentRow(2)
                                        EarAlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C4WornDataGridView.Rows(3).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(3).Cells(4).Value = currentRow(2)
                                    End If
                                Case "Ear-Slot1"
                                    ' First Ear-Slot1 goes to the left ear row 0 and any later one
                                    ' to row 3. Head also sets this flag, so an Ear-Slot1 read
                                    ' after Head always lands on row 3.
                                    If Not EarSlot1AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(0).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(0).Cells(8).Value = currentRow(2)
                                        EarSlot1AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(3).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(3).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Ear-Slot2"
                                    If Not EarSlot2AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(0).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(0).Cells(12).Value = currentRow(2)
                                        EarSlot2AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(3).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(3).Cells(12).Value = currentRow(2)
                                    End If
                                ' Row 1 holds the head item. The ear slot flags are set here so
                                ' any ear augment lines after Head go to the right ear row 3, even
                                ' if the left ear had no augment lines.
                                Case "Head"
                                    MainForm.C4WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C4WornDataGridView.Rows(1).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(1).Cells(4).Value = currentRow(2)
                                    ' Together with the next line, this forces later ear augment
                                    ' lines to row 3; the Ear case itself is unaffected and still
                                    ' relies on EarAlreadySeen.
                                    EarSlot1AlreadySeen = True
                                    EarSlot2AlreadySeen = True
                                ' Head augments go straight to row 1 with no first/second
                                ' tracking, because Head is a single location.
                                Case "Head-Slot1"
                                    MainForm.C4WornDataGridView.Rows(1).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(1).Cells(8).Value = currentRow(2)
                                Case "Head-Slot2"
                                    MainForm.C4WornDataGridView.Rows(1).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(1).Cells(12).Value = currentRow(2)
                                Case "Head-Slot3"
                                    MainForm.C4WornDataGridView.Rows(1).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(1).Cells(16).Value = currentRow(2)
                                ' Face uses row 2, sitting between the left ear row 0 and right
                                ' ear row 3 in the grid.
                                Case "Face"
                                    MainForm.C4WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C4WornDataGridView.Rows(2).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(2).Cells(4).Value = currentRow(2)
                                Case "Face-Slot1"
                                    MainForm.C4WornDataGridView.Rows(2).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(2).Cells(8).Value = currentRow(2)
                                Case "Face-Slot2"
                                    MainForm.C4WornDataGridView.Rows(2).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(2).Cells(12).Value = currentRow(2)
                                ' Single locations from here on each map to one fixed row; a
                                ' repeated line simply overwrites that row.
                                Case "Chest"
                                    MainForm.C4WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C4WornDataGridView.Rows(4).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(4).Cells(4).Value = currentRow(2)
                                Case "Chest-Slot1"
                                    MainForm.C4WornDataGridView.Rows(4).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(4).Cells(8).Value = currentRow(2)
                                Case "Chest-Slot2"
                                    MainForm.C4WornDataGridView.Rows(4).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(4).Cells(12).Value = currentRow(2)
                                Case "Chest-Slot3"
                                    MainForm.C4WornDataGridView.Rows(4).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(4).Cells(16).Value = currentRow(2)
                                ' Neck is row 5, with two augment slots.
                                Case "Neck"
                                    MainForm.C4WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C4WornDataGridView.Rows(5).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(5).Cells(4).Value = currentRow(2)
                                Case "Neck-Slot1"
                                    MainForm.C4WornDataGridView.Rows(5).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(5).Cells(8).Value = currentRow(2)
                                Case "Neck-Slot2"
                                    MainForm.C4WornDataGridView.Rows(5).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(5).Cells(12).Value = currentRow(2)
                                ' Arms is row 6 and, like Head and Chest, has three augment slots.
                                Case "Arms"
                                    MainForm.C4WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C4WornDataGridView.Rows(6).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(6).Cells(4).Value = currentRow(2)
                                Case "Arms-Slot1"
                                    MainForm.C4WornDataGridView.Rows(6).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(6).Cells(8).Value = currentRow(2)
                                Case "Arms-Slot2"
                                    MainForm.C4WornDataGridView.Rows(6).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(6).Cells(12).Value = currentRow(2)
                                Case "Arms-Slot3"
                                    MainForm.C4WornDataGridView.Rows(6).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(6).Cells(16).Value = currentRow(2)
                                ' Back is row 7, with two augment slots.
                                Case "Back"
                                    MainForm.C4WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C4WornDataGridView.Rows(7).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(7).Cells(4).Value = currentRow(2)
                                Case "Back-Slot1"
                                    MainForm.C4WornDataGridView.Rows(7).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(7).Cells(8).Value = currentRow(2)
                                Case "Back-Slot2"
                                    MainForm.C4WornDataGridView.Rows(7).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(7).Cells(12).Value = currentRow(2)
                                ' Waist is row 8, with two augment slots.
                                Case "Waist"
                                    MainForm.C4WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C4WornDataGridView.Rows(8).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(8).Cells(4).Value = currentRow(2)
                                Case "Waist-Slot1"
                                    MainForm.C4WornDataGridView.Rows(8).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(8).Cells(8).Value = currentRow(2)
                                Case "Waist-Slot2"
                                    MainForm.C4WornDataGridView.Rows(8).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(8).Cells(12).Value = currentRow(2)
                                ' Shoulders is row 9, with two augment slots.
                                Case "Shoulders"
                                    MainForm.C4WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C4WornDataGridView.Rows(9).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(9).Cells(4).Value = currentRow(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C4WornDataGridView.Rows(9).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(9).Cells(8).Value = currentRow(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C4WornDataGridView.Rows(9).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(9).Cells(12).Value = currentRow(2)
                                Case "Wrist"
                                    ' The first Wrist line goes to row 10 (left) and any later one
                                    ' to row 11 (right).
                                    If Not WristAlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C4WornDataGridView.Rows(10).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(10).Cells(4).Value = currentRow(2)
                                        WristAlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C4WornDataGridView.Rows(11).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(11).Cells(4).Value = currentRow(2)
                                        ' After the right wrist is seen, all three wrist slot
                                        ' flags are set. Any wrist augment line that follows
                                        ' therefore writes to row 11, even if the left wrist had
                                        ' fewer augment lines.
                                        WristSlot1AlreadySeen = True
                                        WristSlot2AlreadySeen = True
                                        WristSlot3AlreadySeen = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' The first Wrist-Slot1 goes to row 10 and later ones to row
                                    ' 11. The second Wrist line also sets this flag.
                                    If Not WristSlot1AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(10).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(10).Cells(8).Value = currentRow(2)
                                        WristSlot1AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(11).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(11).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Wrist-Slot2"
                                    ' The same left/right split as Wrist-Slot1, using columns 9
                                    ' and 12.
                                    If Not WristSlot2AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(10).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(10).Cells(12).Value = currentRow(2)
                                        WristSlot2AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(11).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(11).Cells(12).Value = currentRow(2)
                                    End If
                                Case "Wrist-Slot3"
                                    ' The same left/right split, using columns 13 and 16 for the
                                    ' third augment.
                                    If Not WristSlot3AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(10).Cells(13).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(10).Cells(16).Value = currentRow(2)
                                        WristSlot3AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(11).Cells(13).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(11).Cells(16).Value = currentRow(2)
                                    End If
                                ' Legs is row 12, with three augment slots.
                                Case "Legs"
                                    MainForm.C4WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C4WornDataGridView.Rows(12).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(12).Cells(4).Value = currentRow(2)
                                Case "Legs-Slot1"
                                    MainForm.C4WornDataGridView.Rows(12).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(12).Cells(8).Value = currentRow(2)
                                Case "Legs-Slot2"
                                    MainForm.C4WornDataGridView.Rows(12).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(12).Cells(12).Value = currentRow(2)
                                Case "Legs-Slot3"
                                    MainForm.C4WornDataGridView.Rows(12).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(12).Cells(16).Value = currentRow(2)
                                ' Hands is row 13, with three augment slots.
                                Case "Hands"
                                    MainForm.C4WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C4WornDataGridView.Rows(13).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(13).Cells(4).Value = currentRow(2)
                                Case "Hands-Slot1"
                                    MainForm.C4WornDataGridView.Rows(13).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(13).Cells(8).Value = currentRow(2)
                                Case "Hands-Slot2"
                                    MainForm.C4WornDataGridView.Rows(13).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(13).Cells(12).Value = currentRow(2)
                                Case "Hands-Slot3"
                                    MainForm.C4WornDataGridView.Rows(13).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(13).Cells(16).Value = currentRow(2)
                                ' Charm is row 14, with two augment slots.
                                Case "Charm"
                                    MainForm.C4WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C4WornDataGridView.Rows(14).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(14).Cells(4).Value = currentRow(2)
                                Case "Charm-Slot1"
                                    MainForm.C4WornDataGridView.Rows(14).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(14).Cells(8).Value = currentRow(2)
                                Case "Charm-Slot2"
                                    MainForm.C4WornDataGridView.Rows(14).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(14).Cells(12).Value = currentRow(2)
                                ' Feet is row 15, with three augment slots.
                                Case "Feet"
                                    MainForm.C4WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C4WornDataGridView.Rows(15).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(15).Cells(4).Value = currentRow(2)
                                Case "Feet-Slot1"
                                    MainForm.C4WornDataGridView.Rows(15).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(15).Cells(8).Value = currentRow(2)
                                Case "Feet-Slot2"
                                    MainForm.C4WornDataGridView.Rows(15).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(15).Cells(12).Value = currentRow(2)
                                Case "Feet-Slot3"
                                    MainForm.C4WornDataGridView.Rows(15).Cells(13).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(15).Cells(16).Value = currentRow(2)
                                Case "Fingers"
                                    ' Fingers follows the Wrist pattern: the first line goes to
                                    ' row 16 (left) and any later one to row 17 (right).
                                    If Not RingAlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C4WornDataGridView.Rows(16).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(16).Cells(4).Value = currentRow(2)
                                        RingAlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C4WornDataGridView.Rows(17).Cells(1).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(17).Cells(4).Value = currentRow(2)
                                        ' After the right finger is seen, both finger slot flags
                                        ' are set, so following finger augment lines write to row
                                        ' 17.
                                        RingSlot1AlreadySeen = True
                                        RingSlot2AlreadySeen = True
                                    End If
                                Case "Fingers-Slot1"
                                    ' The first Fingers-Slot1 goes to row 16 and later ones to row
                                    ' 17.
                                    If Not RingSlot1AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(16).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(16).Cells(8).Value = currentRow(2)
                                        RingSlot1AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(17).Cells(5).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(17).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Fingers-Slot2"
                                    ' The same left/right split as Fingers-Slot1, using columns 9
                                    ' and 12.
                                    If Not RingSlot2AlreadySeen Then
                                        MainForm.C4WornDataGridView.Rows(16).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(16).Cells(12).Value = currentRow(2)
                                        RingSlot2AlreadySeen = True
                                    Else
                                        MainForm.C4WornDataGridView.Rows(17).Cells(9).Value = currentRow(1)
                                        MainForm.C4WornDataGridView.Rows(17).Cells(12).Value = currentRow(2)
                                    End If
                                ' Power Source is row 18, with no augment cases handled.
                                Case "Power Source"
                                    MainForm.C4WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C4WornDataGridView.Rows(18).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(18).Cells(4).Value = currentRow(2)
                                ' Primary is row 19, with two augment slots.
                                Case "Primary"
                                    MainForm.C4WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C4WornDataGridView.Rows(19).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(19).Cells(4).Value = currentRow(2)
                                Case "Primary-Slot1"
                                    MainForm.C4WornDataGridView.Rows(19).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(19).Cells(8).Value = currentRow(2)
                                Case "Primary-Slot2"
                                    MainForm.C4WornDataGridView.Rows(19).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(19).Cells(12).Value = currentRow(2)
                                ' Secondary is row 20, with two augment slots.
                                Case "Secondary"
                                    MainForm.C4WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C4WornDataGridView.Rows(20).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(20).Cells(4).Value = currentRow(2)
                                Case "Secondary-Slot1"
                                    MainForm.C4WornDataGridView.Rows(20).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(20).Cells(8).Value = currentRow(2)
                                Case "Secondary-Slot2"
                                    MainForm.C4WornDataGridView.Rows(20).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(20).Cells(12).Value = currentRow(2)
                                ' Range is row 21, with two augment slots.
                                Case "Range"
                                    MainForm.C4WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C4WornDataGridView.Rows(21).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(21).Cells(4).Value = currentRow(2)
                                Case "Range-Slot1"
                                    MainForm.C4WornDataGridView.Rows(21).Cells(5).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(21).Cells(8).Value = currentRow(2)
                                Case "Range-Slot2"
                                    MainForm.C4WornDataGridView.Rows(21).Cells(9).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(21).Cells(12).Value = currentRow(2)
                                ' Ammo is row 22, the last of the 23 rows, and has no augment
                                ' cases.
                                Case "Ammo"
                                    MainForm.C4WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C4WornDataGridView.Rows(22).Cells(1).Value = currentRow(1)
                                    MainForm.C4WornDataGridView.Rows(22).Cells(4).Value = currentRow(2)
                            End Select
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' Only MalformedLineException is caught here. Other exceptions raised
                            ' while handling a line, such as a failed CShort conversion, are not
                            ' handled by this Catch.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End With
            End Using
            ' LastWriteTime is appended using its default string form, so the tab shows the file
            ' name followed by the date and time.
            Dim MyFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(path)
            MainForm.C4RawInventoryTabPage.Text = CharacterName(4) & "-Inventory.txt " & MyFileInfo.LastWriteTime
            ' The file is opened a second time to show its full raw text, after the parser's Using
            ' block has closed it.
            Dim sr As New System.IO.StreamReader(path)
            MainForm.C4InventoryRichTextBox.Text = sr.ReadToEnd()
            sr.Close()
            SharedWrite = True
        Else
            ' The worn grid stays without rows here, because the 23 rows are only added when the
            ' file exists.
            MainForm.C4InventoryRichTextBox.Text = "The file " & path & " cannot be found."
            Dim MyFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(path)
            MainForm.C4RawInventoryTabPage.Text = CharacterName(4) & "-Inventory.txt (not found)"
        End If
        ' Runs for both found and missing files whenever a character name is set. The tab page is
        ' inserted at position 3 on each call.
        MainForm.TabControlInventory.TabPages.Insert(3, MainForm.C4TabPage)
    End Sub


    ''' <summary>
    ''' Parses the real-estate export into Items rows, then shows the raw file. It does not touch
    ''' the worn grid, SharedWrite or the tab order.
    ''' </summary>
    Public Sub LoadC4REFile()
        Dim line As DataSet1.ItemsRow
        ' Exits before building the path or changing any control when no fourth character is set.
        If CharacterName(4) = "" Then Exit Sub
        ' Same naming scheme as the inventory file, with the suffix "-RealEstate.txt". For
        ' example: "C:\EQ\Alpha_srv-RealEstate.txt".
        Dim path As String = EQFolderLocation + "\" + CharacterName(4) + "_" + CharacterServer(4) + "-RealEstate.txt"
        If System.IO.File.Exists(path) Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(path)
                With MyReader
                    .TextFieldType = FileIO.FieldType.Delimited
                    .Delimiters = New String() {Chr(Keys.Tab)}
                    Dim currentRow As String()
                    While Not .EndOfData
                        ' Per-line Try, so a malformed line only skips that line.
                        Try
                            ' Fields used are 0 location, 1 real-estate name, 2 item name, 3
                            ' owner, 5 ID and 6 count. Column 4 is not read, but index 6 must
                            ' exist on each line.
                            currentRow = .ReadFields()
                            Dim currentField As String = currentRow(0)
                            line = MainForm.DataSet1.Items.NewItemsRow
                            ' Every row from this file is grouped under one label such as "Alpha
                            ' (Real Estate)". There is no shared-bank split here.
                            line.FileName = CharacterName(4) + " (Real Estate)"
                            line.Name = currentRow(2)
                            line.ID = currentRow(5)
                            ' The header line has "Count" in column 6, which CShort cannot
                            ' convert, so it is skipped. Count stays unset for that row.
                            If currentRow(6) <> "Count" Then line.Count = CShort(currentRow(6))
                            line.Location = currentRow(0)
                            line.REName = currentRow(1)
                            line.REOwner = currentRow(3)
                            ' Only the header line, recognised by "RealEstateLocation" in column
                            ' 0, is left out. Unlike the inventory file, "Empty" names are still
                            ' added.
                            If currentRow(0) <> "RealEstateLocation" Then MainForm.DataSet1.Items.Rows.Add(line)
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' As in the inventory loader, only malformed-line errors are caught
                            ' and reported.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End With
            End Using
            Dim MyFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(path)
            ' The raw tab title gets the file name plus its last write time in default string
            ' form.
            MainForm.C4RawRETabPage.Text = CharacterName(4) & "-RealEstate.txt " & MyFileInfo.LastWriteTime
            ' A second read of the file, after the parser is disposed, to show the unparsed text.
            Dim sr As New System.IO.StreamReader(path)
            MainForm.C4RERichTextBox.Text = sr.ReadToEnd()
            sr.Close()
        Else
            ' On a missing file the Items table gains nothing, and the rich text box shows the
            ' full path that was tried.
            MainForm.C4RERichTextBox.Text = "The file " & path & " cannot be found."
            Dim MyFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(path)
            MainForm.C4RawRETabPage.Text = CharacterName(4) & "-RealEstate.txt (not found)"
        End If

    End Sub


End Module
