''' <summary>
''' Loads the eighth character's tab-delimited inventory and real-estate text files from
''' EQFolderLocation into the shared DataSet1.Items table and onto MainForm. LoadC8InvFile adds item
''' rows to the table, lays worn equipment into a fixed 23-row grid keyed on each line's location,
''' shows the raw file text and inserts the character's tab page. LoadC8REFile adds real-estate item
''' rows and shows that file's raw text. Both methods build file names from CharacterName(8) and
''' CharacterServer(8) and do nothing when the name is empty. Neither method removes rows already in
''' Items. LoadC8InvFile reads the SharedWrite flag when filtering shared-bank rows and sets it
''' after a successful read.
''' </summary>
Module LoadC8FilesModule

    ''' <summary>
    ''' Reads Name_Server-Inventory.txt into Items and into C8WornDataGridView. Grid cells are
    ''' chosen by the text in the first column, and the flags below split paired slots into left and
    ''' right rows.
    ''' </summary>
    Public Sub LoadC8InvFile()
        Dim itemrecord As DataSet1.ItemsRow
        Dim currentRow As String()
        ' These flags are per call and start False. The first line for a paired location (Ear,
        ' Wrist, Fingers) fills the left row and sets its flag, and every later line goes to the
        ' right row. A third line for the same location therefore overwrites the right row.
        Dim MyFoundEar As Boolean = False
        Dim MyFoundEarSlot1 As Boolean = False
        Dim MyFoundEarSlot2 As Boolean = False
        Dim MyFoundWrist As Boolean = False
        ' The wrist augment flags are set by their own first line and also by the second Wrist
        ' line. Either way, the remaining wrist augment lines go to row 11.
        Dim MyFoundWS1 As Boolean = False, MyFoundWS2 As Boolean = False
        Dim MyFoundWS3 As Boolean = False
        ' MyFoundR1 and MyFoundR2 do for finger augments what the wrist flags do for wrists, using
        ' rows 16 and 17.
        Dim MyFoundRing As Boolean = False, MyFoundR1 As Boolean = False
        Dim MyFoundR2 As Boolean = False

        ' Keeps column header text on one line instead of wrapping it.
        MainForm.C8WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
        ' Empties the grid so a reload does not stack rows. The 23 placeholder rows are re-added
        ' only when the file exists, so a missing file leaves the grid with no rows.
        MainForm.C8WornDataGridView.Rows.Clear()

        ' An empty name means no eighth character is set up. Nothing below runs in that case,
        ' including the tab page insert at the end.
        If Not CharacterName(8) = "" Then
            ' The tab caption is the name followed by the server in square brackets.
            MainForm.C8TabPage.Text = CharacterName(8) & " [" & CharacterServer(8) & "]"
            ' The path is EQFolderLocation, a backslash, then Name_Server-Inventory.txt.
            Dim C8FileName As String = EQFolderLocation & "\" & CharacterName(8) & "_" & CharacterServer(8) & "-Inventory.txt"
            If IO.File.Exists(C8FileName) = True Then
                ' Each placeholder row is added with a single empty first cell. The Select Case
                ' below writes up to cell index 16, so the grid must already define at least 17
                ' columns.
                Dim myRow = New String() {""}
                ' Adds 23 rows, indexes 0 to 22, one for each worn slot from Left Ear (row 0) to
                ' Ammo (row 22). Every hard-coded row index below must stay under 23.
                For I As Int16 = 1 To 23
                    MainForm.C8WornDataGridView.Rows.Add(myRow)
                Next

                ' The Using block disposes the parser and releases the file before it is opened
                ' again below for the raw text view.
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(C8FileName)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}   'Fields are delimited by a TAB
                    'Loop through the rows in the file list, reading data into those fields.
                    Do While Not MyReader.EndOfData
                        ' Only MalformedLineException is caught here. Every line is indexed up to
                        ' field 4, so each line needs at least five tab-separated fields.
                        Try
                            ' Fields are read by position: 0 is the location, 1 the item name, 2
                            ' the ID, 3 the count and 4 the slot.
                            currentRow = MyReader.ReadFields()
                            ' NewItemsRow makes a row that is not yet in the table. It only joins
                            ' Items through Rows.Add below, so lines that are skipped leave
                            ' nothing behind.
                            itemrecord = MainForm.DataSet1.Items.NewItemsRow()
                            ' The length test guards Substring(0, 10), which needs at least ten
                            ' characters. For example, "SharedBank1" is tagged "<shared>", while
                            ' "Charm" (five characters) takes the Else branch and gets the
                            ' character's own tag.
                            If Len(currentRow(0)) > 9 Then
                                If currentRow(0).Substring(0, 10) = "SharedBank" Then
                                    itemrecord.FileName = "<shared>"
                                Else
                                    itemrecord.FileName = CharacterName(8) & " (Inventory)"
                                End If
                            Else
                                itemrecord.FileName = CharacterName(8) & " (Inventory)"
                            End If
                            itemrecord.Location = currentRow(0)
                            itemrecord.Name = currentRow(1)
                            itemrecord.ID = currentRow(2)
                            ' On the header line this column holds the literal title "Count", so
                            ' the title is not assigned and Count stays unset for that row.
                            If Not currentRow(3) = "Count" Then
                                itemrecord.Count = currentRow(3)
                            End If
                            itemrecord.Slot = currentRow(4)
                            ' The header line, whose location reads "Location", is never added,
                            ' and neither are lines whose item name is "Empty". Both still reach
                            ' the Select Case below.
                            If Not itemrecord.Location = "Location" Then
                                If Not itemrecord.Name = "Empty" Then
                                    ' The empty Then branch skips shared-bank rows once
                                    ' SharedWrite is True, as this method leaves it after any
                                    ' successful read. Shared-bank items are therefore added by
                                    ' the first inventory that loads them and left out afterwards.
                                    If SharedWrite = True And itemrecord.FileName = "<shared>" Then

                                    Else
                                        MainForm.DataSet1.Items.Rows.Add(itemrecord)
                                    End If
                                End If
                            End If
                            ' Grid layout by column: cell 0 holds the slot label, 1 the item name,
                            ' and 4 the ID. Augment slot 1 uses cells 5 and 8, slot 2 uses 9 and
                            ' 12, and slot 3 uses 13 and 16. Lines whose item is "Empty" still
                            ' write "Empty" here. Header and shared-bank locations match no Case
                            ' and leave the grid untouched.
                            Select Case currentRow(0)
                                  ' Equipped / Worn Items
                                Case "Ear"
                                    ' The two ears are not adjacent in the grid. Left Ear is row 0
                                    ' and Right Ear is row 3, with Head (row 1) and Face (row 2)
                                    ' between them.
                                    If MyFoundEar = False Then
                                        MainForm.C8WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C8WornDataGridView.Rows(0).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(0).Cells(4).Value = currentRow(2)
                                        MyFoundEar = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C8WornDataGridView.Rows(3).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(3).Cells(4).Value = currentRow(2)
                                    End If
                                Case "Ear-Slot1"
                                    ' The first Ear-Slot1 line fills row 0, and every later one
                                    ' fills row 3. Unlike Wrist and Fingers, a second Ear line
                                    ' does not set this flag.
                                    If MyFoundEarSlot1 = False Then
                                        MainForm.C8WornDataGridView.Rows(0).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(0).Cells(8).Value = currentRow(2)
                                        MyFoundEarSlot1 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(3).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(3).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Ear-Slot2"
                                    If MyFoundEarSlot2 = False Then
                                        MainForm.C8WornDataGridView.Rows(0).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(0).Cells(12).Value = currentRow(2)
                                        MyFoundEarSlot2 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(3).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(3).Cells(12).Value = currentRow(2)
                                    End If
                                ' Head always writes row 1, so a repeated Head line overwrites the
                                ' earlier one. This holds for every single-slot location below.
                                Case "Head"
                                    MainForm.C8WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C8WornDataGridView.Rows(1).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(1).Cells(4).Value = currentRow(2)
                                    ' Once Head is read, MyFoundEarSlot1 and MyFoundEarSlot2 are True.
                                    ' Any later Ear-Slot1 or Ear-Slot2 line then fills the right
                                    ' ear row 3, even if no left ear augment line has been read
                                    ' yet.
                                    MyFoundEarSlot1 = True
                                    MyFoundEarSlot2 = True
                                ' Head, Chest, Arms, Legs, Hands, Feet and both wrists have three
                                ' augment cases. The other locations with augments have two, and
                                ' Power Source and Ammo have none.
                                Case "Head-Slot1"
                                    MainForm.C8WornDataGridView.Rows(1).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(1).Cells(8).Value = currentRow(2)
                                Case "Head-Slot2"
                                    MainForm.C8WornDataGridView.Rows(1).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(1).Cells(12).Value = currentRow(2)
                                Case "Head-Slot3"
                                    MainForm.C8WornDataGridView.Rows(1).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(1).Cells(16).Value = currentRow(2)
                                Case "Face"
                                    MainForm.C8WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C8WornDataGridView.Rows(2).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(2).Cells(4).Value = currentRow(2)
                                Case "Face-Slot1"
                                    MainForm.C8WornDataGridView.Rows(2).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(2).Cells(8).Value = currentRow(2)
                                Case "Face-Slot2"
                                    MainForm.C8WornDataGridView.Rows(2).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(2).Cells(12).Value = currentRow(2)
                                ' The remaining single slots use fixed rows: Chest 4, Neck 5, Arms
                                ' 6, Back 7, Waist 8, Shoulders 9, Legs 12, Hands 13, Charm 14,
                                ' Feet 15, Power Source 18, Primary 19, Secondary 20, Range 21 and
                                ' Ammo 22.
                                Case "Chest"
                                    MainForm.C8WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C8WornDataGridView.Rows(4).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(4).Cells(4).Value = currentRow(2)
                                Case "Chest-Slot1"
                                    MainForm.C8WornDataGridView.Rows(4).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(4).Cells(8).Value = currentRow(2)
                                Case "Chest-Slot2"
                                    MainForm.C8WornDataGridView.Rows(4).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(4).Cells(12).Value = currentRow(2)
                                Case "Chest-Slot3"
                                    MainForm.C8WornDataGridView.Rows(4).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(4).Cells(16).Value = currentRow(2)
                                Case "Neck"
                                    MainForm.C8WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C8WornDataGridView.Rows(5).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(5).Cells(4).Value = currentRow(2)
                                Case "Neck-Slot1"
                                    MainForm.C8WornDataGridView.Rows(5).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(5).Cells(8).Value = currentRow(2)
                                Case "Neck-Slot2"
                                    MainForm.C8WornDataGridView.Rows(5).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(5).Cells(12).Value = currentRow(2)
                                Case "Arms"
                                    MainForm.C8WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C8WornDataGridView.Rows(6).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(6).Cells(4).Value = currentRow(2)
                                Case "Arms-Slot1"
                                    MainForm.C8WornDataGridView.Rows(6).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(6).Cells(8).Value = currentRow(2)
                                Case "Arms-Slot2"
                                    MainForm.C8WornDataGridView.Rows(6).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(6).Cells(12).Value = currentRow(2)
                                Case "Arms-Slot3"
                                    MainForm.C8WornDataGridView.Rows(6).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(6).Cells(16).Value = currentRow(2)
                                Case "Back"
                                    MainForm.C8WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C8WornDataGridView.Rows(7).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(7).Cells(4).Value = currentRow(2)
                                Case "Back-Slot1"
                                    MainForm.C8WornDataGridView.Rows(7).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(7).Cells(8).Value = currentRow(2)
                                Case "Back-Slot2"
                                    MainForm.C8WornDataGridView.Rows(7).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(7).Cells(12).Value = currentRow(2)
                                Case "Waist"
                                    MainForm.C8WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C8WornDataGridView.Rows(8).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(8).Cells(4).Value = currentRow(2)
                                Case "Waist-Slot1"
                                    MainForm.C8WornDataGridView.Rows(8).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(8).Cells(8).Value = currentRow(2)
                                Case "Waist-Slot2"
                                    MainForm.C8WornDataGridView.Rows(8).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(8).Cells(12).Value = currentRow(2)
                                Case "Shoulders"
                                    MainForm.C8WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C8WornDataGridView.Rows(9).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(9).Cells(4).Value = currentRow(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C8WornDataGridView.Rows(9).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(9).Cells(8).Value = currentRow(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C8WornDataGridView.Rows(9).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(9).Cells(12).Value = currentRow(2)
                                Case "Wrist"
                                    ' Trace for the order Wrist, Wrist-Slot1, Wrist, Wrist-Slot1.
                                    ' The first augment goes to row 10. The second Wrist sets all
                                    ' three wrist augment flags, so the next augment goes to row
                                    ' 11. The same holds when the left wrist had no augment lines
                                    ' at all.
                                    If MyFoundWrist = False Then
                                        MainForm.C8WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C8WornDataGridView.Rows(10).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(10).Cells(4).Value = currentRow(2)
                                        MyFoundWrist = True
                                    Else
                                        ' Setting the flags here ties the right-wrist augments to
                                        ' row 11, even if some left-wrist augment slots were never
                                        ' listed.
                                        MainForm.C8WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C8WornDataGridView.Rows(11).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(11).Cells(4).Value = currentRow(2)
                                        MyFoundWS1 = True
                                        MyFoundWS2 = True
                                        MyFoundWS3 = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' This flag is also set by its own first line. Two Wrist-Slot1
                                    ' lines with no second Wrist line between them would therefore
                                    ' split across rows 10 and 11.
                                    If MyFoundWS1 = False Then
                                        MainForm.C8WornDataGridView.Rows(10).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(10).Cells(8).Value = currentRow(2)
                                        MyFoundWS1 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(11).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(11).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If MyFoundWS2 = False Then
                                        MainForm.C8WornDataGridView.Rows(10).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(10).Cells(12).Value = currentRow(2)
                                        MyFoundWS2 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(11).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(11).Cells(12).Value = currentRow(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If MyFoundWS3 = False Then
                                        MainForm.C8WornDataGridView.Rows(10).Cells(13).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(10).Cells(16).Value = currentRow(2)
                                        MyFoundWS3 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(11).Cells(13).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(11).Cells(16).Value = currentRow(2)
                                    End If
                                Case "Legs"
                                    MainForm.C8WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C8WornDataGridView.Rows(12).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(12).Cells(4).Value = currentRow(2)
                                Case "Legs-Slot1"
                                    MainForm.C8WornDataGridView.Rows(12).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(12).Cells(8).Value = currentRow(2)
                                Case "Legs-Slot2"
                                    MainForm.C8WornDataGridView.Rows(12).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(12).Cells(12).Value = currentRow(2)
                                Case "Legs-Slot3"
                                    MainForm.C8WornDataGridView.Rows(12).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(12).Cells(16).Value = currentRow(2)
                                Case "Hands"
                                    MainForm.C8WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C8WornDataGridView.Rows(13).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(13).Cells(4).Value = currentRow(2)
                                Case "Hands-Slot1"
                                    MainForm.C8WornDataGridView.Rows(13).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(13).Cells(8).Value = currentRow(2)
                                Case "Hands-Slot2"
                                    MainForm.C8WornDataGridView.Rows(13).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(13).Cells(12).Value = currentRow(2)
                                Case "Hands-Slot3"
                                    MainForm.C8WornDataGridView.Rows(13).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(13).Cells(16).Value = currentRow(2)
                                Case "Charm"
                                    MainForm.C8WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C8WornDataGridView.Rows(14).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(14).Cells(4).Value = currentRow(2)
                                Case "Charm-Slot1"
                                    MainForm.C8WornDataGridView.Rows(14).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(14).Cells(8).Value = currentRow(2)
                                Case "Charm-Slot2"
                                    MainForm.C8WornDataGridView.Rows(14).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(14).Cells(12).Value = currentRow(2)
                                Case "Feet"
                                    MainForm.C8WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C8WornDataGridView.Rows(15).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(15).Cells(4).Value = currentRow(2)
                                Case "Feet-Slot1"
                                    MainForm.C8WornDataGridView.Rows(15).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(15).Cells(8).Value = currentRow(2)
                                Case "Feet-Slot2"
                                    MainForm.C8WornDataGridView.Rows(15).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(15).Cells(12).Value = currentRow(2)
                                Case "Feet-Slot3"
                                    MainForm.C8WornDataGridView.Rows(15).Cells(13).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(15).Cells(16).Value = currentRow(2)
                                Case "Fingers"
                                    ' Fingers follows the wrist pattern. The first ring is Left
                                    ' Finger (row 16), and the second is Right Finger (row 17),
                                    ' which also sends the remaining ring augment lines to row 17.
                                    If MyFoundRing = False Then
                                        MainForm.C8WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C8WornDataGridView.Rows(16).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(16).Cells(4).Value = currentRow(2)
                                        MyFoundRing = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C8WornDataGridView.Rows(17).Cells(1).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(17).Cells(4).Value = currentRow(2)
                                        ' Only two ring augment flags exist because the Fingers
                                        ' locations have two augment cases.
                                        MyFoundR1 = True
                                        MyFoundR2 = True
                                    End If
                                Case "Fingers-Slot1"
                                    If MyFoundR1 = False Then
                                        MainForm.C8WornDataGridView.Rows(16).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(16).Cells(8).Value = currentRow(2)
                                        MyFoundR1 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(17).Cells(5).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(17).Cells(8).Value = currentRow(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If MyFoundR2 = False Then
                                        MainForm.C8WornDataGridView.Rows(16).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(16).Cells(12).Value = currentRow(2)
                                        MyFoundR2 = True
                                    Else
                                        MainForm.C8WornDataGridView.Rows(17).Cells(9).Value = currentRow(1)
                                        MainForm.C8WornDataGridView.Rows(17).Cells(12).Value = currentRow(2)
                                    End If
                                ' Power Source has no augment cases, so only its label, name and
                                ' ID cells are filled.
                                Case "Power Source"
                                    MainForm.C8WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C8WornDataGridView.Rows(18).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(18).Cells(4).Value = currentRow(2)
                                Case "Primary"
                                    MainForm.C8WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C8WornDataGridView.Rows(19).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(19).Cells(4).Value = currentRow(2)
                                Case "Primary-Slot1"
                                    MainForm.C8WornDataGridView.Rows(19).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(19).Cells(8).Value = currentRow(2)
                                Case "Primary-Slot2"
                                    MainForm.C8WornDataGridView.Rows(19).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(19).Cells(12).Value = currentRow(2)
                                Case "Secondary"
                                    MainForm.C8WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C8WornDataGridView.Rows(20).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(20).Cells(4).Value = currentRow(2)
                                Case "Secondary-Slot1"
                                    MainForm.C8WornDataGridView.Rows(20).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(20).Cells(8).Value = currentRow(2)
                                Case "Secondary-Slot2"
                                    MainForm.C8WornDataGridView.Rows(20).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(20).Cells(12).Value = currentRow(2)
                                Case "Range"
                                    MainForm.C8WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C8WornDataGridView.Rows(21).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(21).Cells(4).Value = currentRow(2)
                                Case "Range-Slot1"
                                    MainForm.C8WornDataGridView.Rows(21).Cells(5).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(21).Cells(8).Value = currentRow(2)
                                Case "Range-Slot2"
                                    MainForm.C8WornDataGridView.Rows(21).Cells(9).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(21).Cells(12).Value = currentRow(2)
                                ' Ammo uses the last placeholder row (22). Adding a new slot past
                                ' this point means adding more placeholder rows above.
                                Case "Ammo"
                                    MainForm.C8WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C8WornDataGridView.Rows(22).Cells(1).Value = currentRow(1)
                                    MainForm.C8WornDataGridView.Rows(22).Cells(4).Value = currentRow(2)
                                    ' End Equipped/Worn Items

                            End Select
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' The faulty line is reported in a message box and the loop moves on
                            ' to the next line. Rows already added from earlier lines stay in
                            ' Items.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    Loop

                End Using
                ' Open and read C8 Inventory file into the text box
                Dim C8SRFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C8FileName)
                ' The raw-text tab caption shows the file name followed by the file's last write
                ' time, formatted by the default date-to-string conversion.
                MainForm.C8RawInventoryTabPage.Text = CharacterName(8) & "-Inventory.txt " & C8SRFileInfo.LastWriteTime
                ' The file is read a second time in full, after the parser has closed it, to show
                ' the unparsed text. Close releases the handle.
                Dim C8SRstreamReader As New IO.StreamReader(C8FileName)
                MainForm.C8InventoryRichTextBox.Text = C8SRstreamReader.ReadToEnd()
                C8SRstreamReader.Close()
                ' Set only when the file existed and was parsed, which makes later loads skip
                ' "<shared>" rows as described above.
                SharedWrite = True
            Else
                ' The text box shows the full path that was tried. The worn grid stays empty
                ' because no placeholder rows were added.
                MainForm.C8InventoryRichTextBox.Text = "The file " & C8FileName & " cannot be found."
                Dim C8SRFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C8FileName)
                ' The caption uses the short file name with "(not found)" instead of a timestamp.
                MainForm.C8RawInventoryTabPage.Text = CharacterName(8) & "-Inventory.txt (not found)"
            End If

            ' Runs whenever a name is set, found file or not. Insert at index 7 needs
            ' TabControlInventory to already hold at least seven pages.
            MainForm.TabControlInventory.TabPages().Insert(7, MainForm.C8TabPage)
        End If

    End Sub

    ''' <summary>
    ''' Reads Name_Server-RealEstate.txt into Items. Fields are read by position: 0 is the location,
    ''' 1 the real-estate name, 2 the item name, 3 the owner, 5 the ID and 6 the count. Field 4 is
    ''' not read, and each line needs at least seven fields. This method has no grid, no "Empty"
    ''' filter, no shared-bank handling and no tab page insert.
    ''' </summary>
    Public Sub LoadC8REFile()
        Dim itemrecord As DataSet1.ItemsRow
        If Not CharacterName(8) = "" Then
            ' The path is built like the inventory path, but with the -RealEstate.txt suffix.
            Dim C8SRFileName As String = EQFolderLocation & "\" & CharacterName(8) & "_" & CharacterServer(8) & "-RealEstate.txt"
            If IO.File.Exists(C8SRFileName) = True Then
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(C8SRFileName)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}   'Fields are delimited by a TAB

                    'Loop through the rows in the file list, reading data into those fields.
                    Do While Not MyReader.EndOfData
                        Try
                            Dim currentRow As String() = MyReader.ReadFields()
                            ' As in the inventory load, the row joins Items only if it reaches
                            ' Rows.Add.
                            itemrecord = MainForm.DataSet1.Items.NewItemsRow()
                            ' Every row from this file gets the same "(Real Estate)" FileName tag,
                            ' separating it from the character's inventory rows in the shared
                            ' table.
                            itemrecord.FileName = CharacterName(8) & " (Real Estate)"
                            itemrecord.Name = currentRow(2)
                            itemrecord.ID = currentRow(5)
                            ' On the header line this column holds the title "Count", so it is not
                            ' assigned.
                            If Not currentRow(6) = "Count" Then
                                itemrecord.Count = currentRow(6)
                            End If
                            itemrecord.Location = currentRow(0)
                            itemrecord.REName = currentRow(1)
                            itemrecord.REOwner = currentRow(3)
                            ' The header line is recognised only by its location reading
                            ' "RealEstateLocation". Every other parsed line is added.
                            If Not itemrecord.Location = "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(itemrecord)

                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' The malformed line is reported and skipped, and reading continues
                            ' with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")

                        End Try


                    Loop
                End Using

                Dim C8SRFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C8SRFileName)
                ' The caption shows the file name and its last write time, as the inventory
                ' caption does.
                MainForm.C8RawRETabPage.Text = CharacterName(8) & "-RealEstate.txt " & C8SRFileInfo.LastWriteTime
                ' The file is reopened for raw display after the parser is disposed. Close
                ' releases it.
                Dim C8SRstreamReader As New IO.StreamReader(C8SRFileName)
                MainForm.C8RERichTextBox.Text = C8SRstreamReader.ReadToEnd()
                C8SRstreamReader.Close()
            Else
                ' When the file is missing, no rows are added and only the text box and caption
                ' change.
                MainForm.C8RERichTextBox.Text = "The file " & C8SRFileName & " cannot be found."
                Dim C8SRFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C8SRFileName)
                MainForm.C8RawRETabPage.Text = CharacterName(8) & "-RealEstate.txt (not found)"

            End If

        End If

    End Sub


End Module
