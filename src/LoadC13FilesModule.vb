''' <summary>
''' Reads the thirteenth character's tab-delimited inventory and real-estate exports from
''' EQFolderLocation into the shared DataSet1.Items table and the character-13 controls on MainForm.
''' Both routines build the file path from CharacterName(13) and CharacterServer(13) and do nothing
''' when that name is empty. The inventory routine also lays out the worn-equipment grid, shows the
''' raw file text, and inserts the character's tab page. It sets the shared SharedWrite flag so that
''' shared-bank rows enter the table only from the first loader that reads them while the flag is
''' clear.
''' </summary>
Module LoadC13FilesModule

    ''' <summary>
    ''' Builds the worn-equipment grid and adds bag and bank item rows to DataSet1.Items from one
    ''' pass over the inventory file. It then reloads the same file as plain text for the raw tab.
    ''' The local Found flags live only for this call, so a fresh call always starts with left-side
    ''' placement.
    ''' </summary>
    Public Sub LoadC13InvFile()

        ' Each Found flag records whether the left-hand row for a paired slot, or one of its
        ' augment slots, has been filled. Once a flag is set, later lines for that slot go to the
        ' right-hand row instead.
        Dim FoundEarLeft As Boolean = False
        Dim FoundEarSlot1Left As Boolean = False
        Dim FoundEarSlot2Left As Boolean = False
        Dim FoundWristLeft As Boolean = False
        Dim FoundWristSlot1Left As Boolean = False
        Dim FoundWristSlot2Left As Boolean = False
        Dim FoundWristSlot3Left As Boolean = False
        Dim FoundRingLeft As Boolean = False
        Dim FoundRingSlot1Left As Boolean = False
        Dim FoundRingSlot2Left As Boolean = False

        ' Header text stays on one line, and the rows are cleared, before any early exit. A
        ' character with no name therefore ends with an empty grid and not a stale one from a
        ' previous load.
        MainForm.C13WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        MainForm.C13WornDataGridView.Rows.Clear()

        ' An empty name means no character is configured in position 13. In that case the method
        ' changes nothing beyond clearing the grid, and the tab page is not inserted.
        If CharacterName(13) <> "" Then

            ' The tab caption combines name and server, e.g. a name Bob on server Test gives "Bob
            ' [Test]".
            MainForm.C13TabPage.Text = CharacterName(13) & " [" & CharacterServer(13) & "]"

            ' The path follows the pattern folder\Name_Server-Inventory.txt. For example, folder
            ' C:\Game, name Bob and server Test give C:\Game\Bob_Test-Inventory.txt.
            Dim FileToOpen As String = EQFolderLocation & "\" & CharacterName(13) & "_" & CharacterServer(13) & "-Inventory.txt"

            Dim TheCurrentRow As DataSet1.ItemsRow
            Dim TheLine() As String

            'Check to see if the file exists
            If System.IO.File.Exists(FileToOpen) Then

                'Add the blank rows to the worn datagrid view
                Dim blankdgvrow(0) As String
                ' Twenty-three rows with indexes 0 to 22 are added before parsing. This covers
                ' every fixed row index used below, up to Ammo at 22. Writing Rows(n).Cells(...)
                ' without these rows would throw. Each added row starts with only its first cell
                ' set to an empty string.
                blankdgvrow(0) = ""
                For ct1 As Int16 = 1 To 23
                    MainForm.C13WornDataGridView.Rows.Add(blankdgvrow)
                Next

                ' The Using block disposes the parser and releases the file even if an exception
                ' leaves the loop. The file is then opened a second time further down for the raw
                ' text view.
                Using MyRead13Reader As _
                    New Microsoft.VisualBasic.FileIO.TextFieldParser(FileToOpen)

                    ' Fields are split only on tab characters, so item names containing spaces or
                    ' commas stay in one field.
                    MyRead13Reader.TextFieldType = FileIO.FieldType.Delimited
                    MyRead13Reader.Delimiters = New String() {vbTab}

                    ' Loop through all fields in the file. 
                    ' If any lines are corrupt, report an error and continue parsing. 
                    While Not MyRead13Reader.EndOfData
                        Try
                            ' ReadFields returns one array per line. The code below reads indexes
                            ' 0 to 4, so a line with fewer than five fields throws an index
                            ' exception. Only malformed-line errors are caught, so such an
                            ' exception leaves the loop and the method.
                            TheLine = MyRead13Reader.ReadFields()

                            'Create a new row in the dataset and populate.
                            TheCurrentRow = MainForm.DataSet1.Items.NewItemsRow

                            ' The length test keeps Substring(0, 10) from throwing on short
                            ' locations. Only locations of at least ten characters that begin with
                            ' SharedBank are tagged "<shared>". For example, "SharedBank3-Slot1"
                            ' is tagged shared, while "Bank1" falls through to the character's own
                            ' label.
                            If Len(TheLine(0)) > 9 Then
                                If TheLine(0).Substring(0, 10) = "SharedBank" Then
                                    TheCurrentRow.FileName = "<shared>"
                                Else
                                    TheCurrentRow.FileName = CharacterName(13) & " (Inventory)"
                                End If
                            Else
                                TheCurrentRow.FileName = CharacterName(13) & " (Inventory)"
                            End If

                            ' Field 0 is the location, field 1 the item name, field 2 the item ID
                            ' and field 4 the slot. The next step converts field 3 to Int16 unless
                            ' it is the literal header text Count. For example, "20" becomes 20,
                            ' while text that is not numeric, or above 32767, throws and is not
                            ' caught here.
                            TheCurrentRow.Location = TheLine(0)
                            TheCurrentRow.Name = TheLine(1)
                            TheCurrentRow.ID = TheLine(2)

                            'Convert the numeric columns to integer.
                            If Not TheLine(3) = "Count" Then TheCurrentRow.Count = CType(TheLine(3), Int16)
                            TheCurrentRow.Slot = TheLine(4)

                            ' A new row is built for every line, but it is only added to the table
                            ' when all three tests pass. Rows that fail any test are never
                            ' attached and are simply dropped. The header line is recognised by
                            ' its location field reading Location.
                            If Not TheCurrentRow.Location = "Location" Then

                                'Add the row to the dataset if the slot is not empty.
                                'Only add the row if the slot is not empty
                                If Not TheCurrentRow.Name = "Empty" Then

                                    'Add the row to the dataset if the shared bank is not already written.
                                    If Not (SharedWrite = True And TheCurrentRow.FileName = "<shared>") Then
                                        ' The row is skipped when its name is Empty or when it is
                                        ' a shared-bank row after SharedWrite has been set. This
                                        ' keeps the shared bank from being listed once per
                                        ' character. Nothing in this method removes rows added by
                                        ' an earlier call.
                                        MainForm.DataSet1.Items.Rows.Add(TheCurrentRow)
                                    End If

                                End If

                            End If

                            'Check the current line in the file to see if it is a worn item.
                            'If it is a worn item then add it to the appropriate cell in the datagridview.
                            Select Case TheLine(0)
                                ' Each worn slot owns one fixed grid row. Column 0 holds the
                                ' label, and the item's name and ID go to the first and fourth
                                ' columns of a four-column group. The base item uses columns 1 and
                                ' 4, and augment slots 1, 2 and 3 use columns 5/8, 9/12 and 13/16,
                                ' so the grid needs at least 17 columns.
                                Case "Ear"
                                    ' The first Ear line fills row 0 as Left Ear and any later Ear
                                    ' line fills row 3 as Right Ear. A third Ear line would
                                    ' overwrite row 3.
                                    If FoundEarLeft = False Then
                                        MainForm.C13WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C13WornDataGridView.Rows(0).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(0).Cells(4).Value = TheLine(2)
                                        FoundEarLeft = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C13WornDataGridView.Rows(3).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(3).Cells(4).Value = TheLine(2)
                                    End If
                                ' Ear augments go to row 0 until their flag is set, and to row 3
                                ' after that. The Head case also sets both ear-slot flags. As a
                                ' result, augment lines read before the Head line land on the left
                                ' ear, and those read after it land on the right ear, so the
                                ' placement depends on the file's line order.
                                Case "Ear-Slot1"
                                    If FoundEarSlot1Left = False Then
                                        MainForm.C13WornDataGridView.Rows(0).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(0).Cells(8).Value = TheLine(2)
                                        FoundEarSlot1Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(3).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(3).Cells(8).Value = TheLine(2)
                                    End If
                                Case "Ear-Slot2"
                                    If FoundEarSlot2Left = False Then
                                        MainForm.C13WornDataGridView.Rows(0).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(0).Cells(12).Value = TheLine(2)
                                        FoundEarSlot2Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(3).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(3).Cells(12).Value = TheLine(2)
                                    End If

                                ' Head occupies row 1, between the two ear rows. Setting both
                                ' ear-slot flags here is what switches later Ear-Slot1 and
                                ' Ear-Slot2 lines to row 3.
                                Case "Head"
                                    MainForm.C13WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C13WornDataGridView.Rows(1).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(1).Cells(4).Value = TheLine(2)
                                    FoundEarSlot1Left = True
                                    FoundEarSlot2Left = True
                                ' Head has three augment groups, so a Head-Slot3 line fills
                                ' columns 13 and 16 of row 1.
                                Case "Head-Slot1"
                                    MainForm.C13WornDataGridView.Rows(1).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(1).Cells(8).Value = TheLine(2)
                                Case "Head-Slot2"
                                    MainForm.C13WornDataGridView.Rows(1).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(1).Cells(12).Value = TheLine(2)
                                Case "Head-Slot3"
                                    MainForm.C13WornDataGridView.Rows(1).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(1).Cells(16).Value = TheLine(2)

                                ' Face uses row 2 and has two augment groups. Row 3 is reserved
                                ' for the right ear, so Chest starts at row 4.
                                Case "Face"
                                    MainForm.C13WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C13WornDataGridView.Rows(2).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(2).Cells(4).Value = TheLine(2)
                                Case "Face-Slot1"
                                    MainForm.C13WornDataGridView.Rows(2).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(2).Cells(8).Value = TheLine(2)
                                Case "Face-Slot2"
                                    MainForm.C13WornDataGridView.Rows(2).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(2).Cells(12).Value = TheLine(2)

                                ' From Chest onward each slot keeps one row: Chest 4, Neck 5, Arms
                                ' 6, Back 7, Waist 8 and Shoulders 9. The rows for the rest follow
                                ' after the wrists.
                                Case "Chest"
                                    MainForm.C13WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C13WornDataGridView.Rows(4).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(4).Cells(4).Value = TheLine(2)
                                Case "Chest-Slot1"
                                    MainForm.C13WornDataGridView.Rows(4).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(4).Cells(8).Value = TheLine(2)
                                Case "Chest-Slot2"
                                    MainForm.C13WornDataGridView.Rows(4).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(4).Cells(12).Value = TheLine(2)
                                Case "Chest-Slot3"
                                    MainForm.C13WornDataGridView.Rows(4).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(4).Cells(16).Value = TheLine(2)

                                Case "Neck"
                                    MainForm.C13WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C13WornDataGridView.Rows(5).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(5).Cells(4).Value = TheLine(2)
                                Case "Neck-Slot1"
                                    MainForm.C13WornDataGridView.Rows(5).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(5).Cells(8).Value = TheLine(2)
                                Case "Neck-Slot2"
                                    MainForm.C13WornDataGridView.Rows(5).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(5).Cells(12).Value = TheLine(2)

                                Case "Arms"
                                    MainForm.C13WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C13WornDataGridView.Rows(6).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(6).Cells(4).Value = TheLine(2)
                                Case "Arms-Slot1"
                                    MainForm.C13WornDataGridView.Rows(6).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(6).Cells(8).Value = TheLine(2)
                                Case "Arms-Slot2"
                                    MainForm.C13WornDataGridView.Rows(6).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(6).Cells(12).Value = TheLine(2)
                                Case "Arms-Slot3"
                                    MainForm.C13WornDataGridView.Rows(6).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(6).Cells(16).Value = TheLine(2)

                                Case "Back"
                                    MainForm.C13WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C13WornDataGridView.Rows(7).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(7).Cells(4).Value = TheLine(2)
                                Case "Back-Slot1"
                                    MainForm.C13WornDataGridView.Rows(7).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(7).Cells(8).Value = TheLine(2)
                                Case "Back-Slot2"
                                    MainForm.C13WornDataGridView.Rows(7).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(7).Cells(12).Value = TheLine(2)

                                Case "Waist"
                                    MainForm.C13WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C13WornDataGridView.Rows(8).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(8).Cells(4).Value = TheLine(2)
                                Case "Waist-Slot1"
                                    MainForm.C13WornDataGridView.Rows(8).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(8).Cells(8).Value = TheLine(2)
                                Case "Waist-Slot2"
                                    MainForm.C13WornDataGridView.Rows(8).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(8).Cells(12).Value = TheLine(2)

                                Case "Shoulders"
                                    MainForm.C13WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C13WornDataGridView.Rows(9).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(9).Cells(4).Value = TheLine(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C13WornDataGridView.Rows(9).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(9).Cells(8).Value = TheLine(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C13WornDataGridView.Rows(9).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(9).Cells(12).Value = TheLine(2)

                                ' The first Wrist line fills row 10 as Left Wrist and the second
                                ' fills row 11 as Right Wrist.
                                Case "Wrist"
                                    If FoundWristLeft = False Then
                                        MainForm.C13WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C13WornDataGridView.Rows(10).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(10).Cells(4).Value = TheLine(2)
                                        FoundWristLeft = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C13WornDataGridView.Rows(11).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(11).Cells(4).Value = TheLine(2)
                                        ' Reaching the right wrist sets all three wrist-slot
                                        ' flags. Any augment line after this point goes to row 11,
                                        ' even when the left wrist's augment lines never appeared.
                                        FoundWristSlot1Left = True
                                        FoundWristSlot2Left = True
                                        FoundWristSlot3Left = True
                                    End If
                                ' Left-wrist augments fill row 10 until their flag is set, either
                                ' by the first such line or by the right-wrist branch above. After
                                ' that they fill row 11.
                                Case "Wrist-Slot1"
                                    If FoundWristSlot1Left = False Then
                                        MainForm.C13WornDataGridView.Rows(10).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(10).Cells(8).Value = TheLine(2)
                                        FoundWristSlot1Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(11).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(11).Cells(8).Value = TheLine(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If FoundWristSlot2Left = False Then
                                        MainForm.C13WornDataGridView.Rows(10).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(10).Cells(12).Value = TheLine(2)
                                        FoundWristSlot2Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(11).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(11).Cells(12).Value = TheLine(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If FoundWristSlot3Left = False Then
                                        MainForm.C13WornDataGridView.Rows(10).Cells(13).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(10).Cells(16).Value = TheLine(2)
                                        FoundWristSlot3Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(11).Cells(13).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(11).Cells(16).Value = TheLine(2)
                                    End If

                                ' Legs, Hands, Charm and Feet use rows 12, 13, 14 and 15. Legs,
                                ' Hands and Feet take three augment groups, while Charm takes two.
                                Case "Legs"
                                    MainForm.C13WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C13WornDataGridView.Rows(12).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(12).Cells(4).Value = TheLine(2)
                                Case "Legs-Slot1"
                                    MainForm.C13WornDataGridView.Rows(12).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(12).Cells(8).Value = TheLine(2)
                                Case "Legs-Slot2"
                                    MainForm.C13WornDataGridView.Rows(12).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(12).Cells(12).Value = TheLine(2)
                                Case "Legs-Slot3"
                                    MainForm.C13WornDataGridView.Rows(12).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(12).Cells(16).Value = TheLine(2)

                                Case "Hands"
                                    MainForm.C13WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C13WornDataGridView.Rows(13).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(13).Cells(4).Value = TheLine(2)
                                Case "Hands-Slot1"
                                    MainForm.C13WornDataGridView.Rows(13).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(13).Cells(8).Value = TheLine(2)
                                Case "Hands-Slot2"
                                    MainForm.C13WornDataGridView.Rows(13).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(13).Cells(12).Value = TheLine(2)
                                Case "Hands-Slot3"
                                    MainForm.C13WornDataGridView.Rows(13).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(13).Cells(16).Value = TheLine(2)

                                Case "Charm"
                                    MainForm.C13WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C13WornDataGridView.Rows(14).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(14).Cells(4).Value = TheLine(2)
                                Case "Charm-Slot1"
                                    MainForm.C13WornDataGridView.Rows(14).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(14).Cells(8).Value = TheLine(2)
                                Case "Charm-Slot2"
                                    MainForm.C13WornDataGridView.Rows(14).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(14).Cells(12).Value = TheLine(2)

                                Case "Feet"
                                    MainForm.C13WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C13WornDataGridView.Rows(15).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(15).Cells(4).Value = TheLine(2)
                                Case "Feet-Slot1"
                                    MainForm.C13WornDataGridView.Rows(15).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(15).Cells(8).Value = TheLine(2)
                                Case "Feet-Slot2"
                                    MainForm.C13WornDataGridView.Rows(15).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(15).Cells(12).Value = TheLine(2)
                                Case "Feet-Slot3"
                                    MainForm.C13WornDataGridView.Rows(15).Cells(13).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(15).Cells(16).Value = TheLine(2)

                                ' Rings follow the same scheme as wrists. The first Fingers line
                                ' fills row 16 as Left Finger and the second fills row 17 as Right
                                ' Finger.
                                Case "Fingers"
                                    If FoundRingLeft = False Then
                                        MainForm.C13WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C13WornDataGridView.Rows(16).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(16).Cells(4).Value = TheLine(2)
                                        FoundRingLeft = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C13WornDataGridView.Rows(17).Cells(1).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(17).Cells(4).Value = TheLine(2)
                                        ' The second Fingers line sets both ring-slot flags, so
                                        ' ring augment lines after it fill row 17.
                                        FoundRingSlot1Left = True
                                        FoundRingSlot2Left = True
                                    End If
                                ' A ring augment goes to row 16 the first time it appears with its
                                ' flag clear, and to row 17 after that.
                                Case "Fingers-Slot1"
                                    If FoundRingSlot1Left = False Then
                                        MainForm.C13WornDataGridView.Rows(16).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(16).Cells(8).Value = TheLine(2)
                                        FoundRingSlot1Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(17).Cells(5).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(17).Cells(8).Value = TheLine(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If FoundRingSlot2Left = False Then
                                        MainForm.C13WornDataGridView.Rows(16).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(16).Cells(12).Value = TheLine(2)
                                        FoundRingSlot2Left = True
                                    Else
                                        MainForm.C13WornDataGridView.Rows(17).Cells(9).Value = TheLine(1)
                                        MainForm.C13WornDataGridView.Rows(17).Cells(12).Value = TheLine(2)
                                    End If

                                ' Power Source in row 18 and Ammo in row 22 only fill the base
                                ' columns. No augment cases exist for them.
                                Case "Power Source"
                                    MainForm.C13WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C13WornDataGridView.Rows(18).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(18).Cells(4).Value = TheLine(2)

                                ' Primary, Secondary and Range use rows 19, 20 and 21, each with
                                ' two augment groups.
                                Case "Primary"
                                    MainForm.C13WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C13WornDataGridView.Rows(19).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(19).Cells(4).Value = TheLine(2)
                                Case "Primary-Slot1"
                                    MainForm.C13WornDataGridView.Rows(19).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(19).Cells(8).Value = TheLine(2)
                                Case "Primary-Slot2"
                                    MainForm.C13WornDataGridView.Rows(19).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(19).Cells(12).Value = TheLine(2)

                                Case "Secondary"
                                    MainForm.C13WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C13WornDataGridView.Rows(20).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(20).Cells(4).Value = TheLine(2)
                                Case "Secondary-Slot1"
                                    MainForm.C13WornDataGridView.Rows(20).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(20).Cells(8).Value = TheLine(2)
                                Case "Secondary-Slot2"
                                    MainForm.C13WornDataGridView.Rows(20).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(20).Cells(12).Value = TheLine(2)

                                Case "Range"
                                    MainForm.C13WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C13WornDataGridView.Rows(21).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(21).Cells(4).Value = TheLine(2)
                                Case "Range-Slot1"
                                    MainForm.C13WornDataGridView.Rows(21).Cells(5).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(21).Cells(8).Value = TheLine(2)
                                Case "Range-Slot2"
                                    MainForm.C13WornDataGridView.Rows(21).Cells(9).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(21).Cells(12).Value = TheLine(2)

                                Case "Ammo"
                                    MainForm.C13WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C13WornDataGridView.Rows(22).Cells(1).Value = TheLine(1)
                                    MainForm.C13WornDataGridView.Rows(22).Cells(4).Value = TheLine(2)

                            End Select

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A malformed line is reported in a message box and the loop continues
                            ' with the next line. The text shown comes from the parser's exception
                            ' message.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")

                        End Try

                    End While

                End Using

                ' The raw tab caption shows the file name followed by the file's last-write time,
                ' formatted by the default date-to-string conversion.
                Dim informationFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FileToOpen)
                MainForm.C13RawInventoryTabPage.Text = CharacterName(13) & "-Inventory.txt " & informationFile.LastWriteTime

                ' The file is read again in full so the rich text box shows it exactly as stored,
                ' header and Empty lines included.
                Using MyReader As New System.IO.StreamReader(FileToOpen)
                    MainForm.C13InventoryRichTextBox.Text = MyReader.ReadToEnd
                End Using

                'Mark that the shared bank has been written.
                SharedWrite = True

            Else
                ' When the file is missing, no blank rows are added, so the worn grid stays empty.
                ' SharedWrite is left unchanged, so a later loader can still add shared-bank rows.
                MainForm.C13InventoryRichTextBox.Text = "The file " & FileToOpen & " cannot be found."
                Dim informationFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FileToOpen)
                ' The caption is marked not found so the raw tab tells the user why it is empty.
                MainForm.C13RawInventoryTabPage.Text = CharacterName(13) & "-Inventory.txt (not found)"

            End If

            ' The page is inserted at zero-based position 12, making it the thirteenth tab when
            ' the twelve before it are present. This happens whether or not the file was found,
            ' but only for a named character.
            MainForm.TabControlInventory.TabPages.Insert(12, MainForm.C13TabPage)

        End If

    End Sub

    ''' <summary>
    ''' Adds real-estate rows from Name_Server-RealEstate.txt to DataSet1.Items and shows the raw
    ''' file on the real-estate tab. Unlike the inventory loader, it keeps rows named Empty and does
    ''' not check SharedWrite.
    ''' </summary>
    Public Sub LoadC13REFile()

        ' An empty name skips the whole method, so no table rows or tab captions are changed.
        If Not CharacterName(13) = "" Then

            ' The path follows the same pattern as the inventory file, with -RealEstate.txt as the
            ' suffix.
            Dim FileToOpen As String = EQFolderLocation & "\" & CharacterName(13) & "_" & CharacterServer(13) & "-RealEstate.txt"

            Dim TheCurrentRow As DataSet1.ItemsRow

            'Check to see if the file exists
            If System.IO.File.Exists(FileToOpen) Then

                Using MyRead13Reader As _
                    New Microsoft.VisualBasic.FileIO.TextFieldParser(FileToOpen)

                    ' Each line is split on tabs only. The fields used are 0 location, 1 REName, 2
                    ' item name, 3 REOwner, 5 ID and 6 count, so a line needs at least seven
                    ' fields. A shorter line throws an uncaught index exception.
                    MyRead13Reader.TextFieldType = FileIO.FieldType.Delimited
                    MyRead13Reader.Delimiters = New String() {vbTab}
                    Dim currentRow As String()

                    ' Loop through all fields in the file. 
                    ' If any lines are corrupt, report an error and continue parsing. 
                    While Not MyRead13Reader.EndOfData
                        Try

                            currentRow = MyRead13Reader.ReadFields()

                            'Create a new row in the dataset and populate.
                            TheCurrentRow = MainForm.DataSet1.Items.NewItemsRow

                            ' Every row from this file is labelled with the character name
                            ' followed by (Real Estate). This separates these rows from the same
                            ' character's inventory rows in the shared table.
                            TheCurrentRow.FileName = CharacterName(13) & " (Real Estate)"
                            TheCurrentRow.Name = currentRow(2)
                            ' The next step converts field 6 to Int16 unless it is the header text
                            ' Count. For example, "3" becomes 3, while a value that is not
                            ' numeric, or above 32767, throws past the malformed-line handler.
                            TheCurrentRow.ID = currentRow(5)

                            'Convert the numeric columns to integer.
                            If Not currentRow(6) = "Count" Then TheCurrentRow.Count = CType(currentRow(6), Int16)
                            ' The location is stored as well as checked below. The header line is
                            ' recognised by its first field reading RealEstateLocation and is
                            ' never added. Nothing in this method removes rows added by an earlier
                            ' call.
                            TheCurrentRow.Location = currentRow(0)
                            TheCurrentRow.REName = currentRow(1)
                            TheCurrentRow.REOwner = currentRow(3)

                            'Add the row
                            If Not currentRow(0) = "RealEstateLocation" Then MainForm.DataSet1.Items.Rows.Add(TheCurrentRow)

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A malformed line is reported in a message box and skipped, and
                            ' parsing continues with the next line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")

                        End Try

                    End While

                End Using

                ' The raw real-estate tab caption carries the file's last-write time, shown in the
                ' same way as the inventory tab.
                Dim informationFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FileToOpen)
                MainForm.C13RawRETabPage.Text = CharacterName(13) & "-RealEstate.txt " & informationFile.LastWriteTime

                ' The file is opened a second time so the unparsed text, header included, appears
                ' in the rich text box.
                Using MyReader As New System.IO.StreamReader(FileToOpen)
                    MainForm.C13RERichTextBox.Text = MyReader.ReadToEnd
                End Using

            Else
                ' When the file is missing, the text box shows the full path that was tried, and
                ' the caption is marked not found.
                MainForm.C13RERichTextBox.Text = "The file " & FileToOpen & " cannot be found."
                Dim informationFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FileToOpen)
                MainForm.C13RawRETabPage.Text = CharacterName(13) & "-RealEstate.txt (not found)"

            End If

        End If

    End Sub

End Module
