''' <summary>
''' Reads two tab-separated text files for character slot 14 from EQFolderLocation: the inventory
''' file and the real-estate file. Each line of either file is appended as a row of
''' MainForm.DataSet1.Items, and each file's raw text is shown on its own tab with its last-write
''' time. The inventory reader also fills the 23-row worn-equipment grid, sending each worn location
''' and its -SlotN lines to a fixed row and column group, then inserts the character's tab page into
''' TabControlInventory. Neither reader does anything unless CharacterName(14) is non-empty, and
''' neither clears the Items table, so rows accumulate across calls. The inventory reader checks
''' PublicDimModule.SharedWrite before adding shared-bank lines and sets it afterwards, so any later
''' call leaves those lines out of the table.
''' </summary>
Module LoadC14FilesModule

    ''' <summary>
    ''' Builds the worn-items grid and the item rows from Name_Server-Inventory.txt. Locations worn
    ''' in pairs (ears, wrists, fingers) are told apart only by the order of their lines in the
    ''' file.
    ''' </summary>
    Public Sub LoadC14InvFile()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Read Inventory file
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim RowData As DataSet1.ItemsRow
        ' Holds the columns of the line being handled; it is reassigned by every ReadFields call,
        ' so nothing carries over from one line to the next.
        Dim fieldData() As String
        ' These ten flags are per-call state and start False on every call. For paired locations
        ' they decide whether a line goes to the left row or the right row, so the first matching
        ' line in file order always lands on the left row.
        Dim LeftEar As Boolean = False
        Dim LeftEarSlot1 As Boolean = False
        Dim LeftEarSlot2 As Boolean = False
        Dim LeftWrist As Boolean = False
        Dim LeftWristSlot1 As Boolean = False
        Dim LeftWristSlot2 As Boolean = False
        Dim LeftWristSlot3 As Boolean = False
        Dim LeftFinger As Boolean = False
        Dim LeftFingerSlot1 As Boolean = False
        Dim LeftFingerSlot2 As Boolean = False

        ' Header text is not wrapped, so long column titles stay on a single line.
        MainForm.C14WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Clearing first means a reload starts from an empty grid. Rows are only added back when
        ' the file exists, so a missing file leaves the grid empty.
        MainForm.C14WornDataGridView.Rows.Clear()

        ' An empty name marks slot 14 as unused: no file is read and the tab page is never
        ' inserted.
        If CharacterName(14) <> "" Then
            ' Tab caption is the name followed by the server in brackets, e.g. "Abc [xyz]".
            MainForm.C14TabPage.Text = CharacterName(14) & " [" & CharacterServer(14) & "]"

            'Load file and display
            Dim input As String = (EQFolderLocation & "\" & CharacterName(14) & "_" & CharacterServer(14) & "-Inventory.txt")
            ' The path checked is EQFolderLocation\Name_Server-Inventory.txt. For example, name
            ' "Abc" and server "xyz" give "...\Abc_xyz-Inventory.txt".
            If System.IO.File.Exists(input) = True Then
                ' A one-element array, so each added row gets an empty string in its first cell
                ' and leaves every other cell unset until a matching line fills it.
                Dim FourteenItem() As String = {""}

                ' Adds 23 rows, indexes 0 through 22, one per paperdoll position used by the
                ' Select Case below. They must exist before any cell is assigned, because Rows(n)
                ' on a row that is not there throws.
                For X As Short = 1 To 23
                    MainForm.C14WornDataGridView.Rows.Add(FourteenItem)
                Next

                Using MyReader As New _
                Microsoft.VisualBasic.FileIO.TextFieldParser(input)

                    ' TextFieldParser splits each line on tabs, and ReadFields returns one string
                    ' per column. A line it cannot parse raises MalformedLineException, which is
                    ' handled at the bottom of the loop.
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}

                    While Not MyReader.EndOfData
                        ' Only MalformedLineException is caught below, so any other exception
                        ' raised while handling a line, such as a failed CShort, leaves this sub.
                        Try
                            fieldData = MyReader.ReadFields()
                            ' NewItemsRow creates a row with the table's schema without attaching
                            ' it. The row joins the table only when Rows.Add runs below, so lines
                            ' rejected by the filter are simply dropped.
                            RowData = MainForm.DataSet1.Items.NewItemsRow
                            ' The length test keeps Substring(0, 10) from throwing on short
                            ' locations. "Ammo" (4 characters) goes straight to the character
                            ' label, while "SharedBank3" (11 characters) is tested and tagged
                            ' "<shared>".
                            If Len(fieldData(0)) > 9 Then
                                If fieldData(0).Substring(0, 10) = "SharedBank" Then
                                    RowData.FileName = "<shared>"
                                Else
                                    RowData.FileName = CharacterName(14) & " (Inventory)"
                                End If
                            Else
                                RowData.FileName = CharacterName(14) & " (Inventory)"
                            End If
                            ' Columns are 0 location, 1 item name, 2 item ID, 3 count and 4 slots.
                            ' The location is stored exactly as read, including the full
                            ' "SharedBank..." text.
                            RowData.Location = fieldData(0)
                            RowData.Name = fieldData(1)
                            RowData.ID = fieldData(2)
                            ' The header line carries the literal "Count" in this column, and
                            ' skipping CShort there avoids an InvalidCastException. CShort limits
                            ' counts to the Short range, -32768 to 32767.
                            If fieldData(3) <> "Count" Then
                                RowData.Count = CShort(fieldData(3))
                            End If
                            RowData.Slot = fieldData(4)

                            ' A row is kept only if it is not the header (Location "Location"),
                            ' not an empty slot (Name "Empty") and not a "<shared>" line read
                            ' after SharedWrite became True. Shared-bank items therefore enter the
                            ' table only from a file read while the flag is still False.
                            If RowData.Location <> "Location" And RowData.Name <> "Empty" And Not (PublicDimModule.SharedWrite = True And RowData.FileName = "<shared>") Then
                                MainForm.DataSet1.Items.Rows.Add(RowData)
                            End If

                            'Load Character Paperdoll
                            Select Case fieldData(0)
                                ' The paperdoll is filled from every line, including lines kept
                                ' out of the table, so an "Empty" line writes "Empty" as the name.
                                ' A location writes cell 0 (label), 1 (name) and 4 (ID); -Slot1
                                ' writes cells 5 and 8, -Slot2 cells 9 and 12, and -Slot3 cells 13
                                ' and 16. Unlisted locations fall through and affect only the
                                ' table.
                                Case "Ear"
                                    ' The first "Ear" line in the file becomes the left ear on row
                                    ' 0. Every later one overwrites row 3, the right ear.
                                    If LeftEar = False Then
                                        MainForm.C14WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C14WornDataGridView.Rows(0).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(0).Cells(4).Value() = fieldData(2)
                                        LeftEar = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C14WornDataGridView.Rows(3).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(3).Cells(4).Value() = fieldData(2)
                                    End If
                                ' Ear slot lines follow the same first-left-then-right rule
                                ' through their own flags, but the Head case below also forces
                                ' those flags True.
                                Case "Ear-Slot1"
                                    If LeftEarSlot1 = False Then
                                        MainForm.C14WornDataGridView.Rows(0).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(0).Cells(8).Value() = fieldData(2)
                                        LeftEarSlot1 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(3).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(3).Cells(8).Value() = fieldData(2)
                                    End If
                                Case "Ear-Slot2"
                                    If LeftEarSlot2 = False Then
                                        MainForm.C14WornDataGridView.Rows(0).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(0).Cells(12).Value() = fieldData(2)
                                        LeftEarSlot2 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(3).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(3).Cells(12).Value() = fieldData(2)
                                    End If
                                ' Head is row 1 and, like Chest, Arms, Legs, Hands and Feet, has
                                ' three slot column groups.
                                Case "Head"
                                    MainForm.C14WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C14WornDataGridView.Rows(1).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(1).Cells(4).Value() = fieldData(2)
                                    ' Setting both ear-slot flags here sends any Ear-Slot line
                                    ' read after the Head line to right-ear row 3, even if the
                                    ' left ear had no slot lines. For example, the order Ear,
                                    ' Head, Ear, Ear-Slot1 puts that Ear-Slot1 on row 3 rather
                                    ' than row 0.
                                    LeftEarSlot1 = True
                                    LeftEarSlot2 = True
                                Case "Head-Slot1"
                                    MainForm.C14WornDataGridView.Rows(1).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(1).Cells(8).Value() = fieldData(2)
                                Case "Head-Slot2"
                                    MainForm.C14WornDataGridView.Rows(1).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(1).Cells(12).Value() = fieldData(2)
                                ' The third slot group uses cells 13 (name) and 16 (ID), the
                                ' furthest right of the columns written.
                                Case "Head-Slot3"
                                    MainForm.C14WornDataGridView.Rows(1).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(1).Cells(16).Value() = fieldData(2)
                                Case "Face"
                                    ' Face takes row 2, which sits between Head and the right-ear
                                    ' row 3.
                                    MainForm.C14WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C14WornDataGridView.Rows(2).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(2).Cells(4).Value() = fieldData(2)
                                Case "Face-Slot1"
                                    MainForm.C14WornDataGridView.Rows(2).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(2).Cells(8).Value() = fieldData(2)
                                Case "Face-Slot2"
                                    MainForm.C14WornDataGridView.Rows(2).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(2).Cells(12).Value() = fieldData(2)
                                ' Rows 4 through 9 (chest to shoulders) each hold one item with no
                                ' left/right split, so a repeated location line overwrites the
                                ' earlier values.
                                Case "Chest"
                                    MainForm.C14WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C14WornDataGridView.Rows(4).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(4).Cells(4).Value() = fieldData(2)
                                Case "Chest-Slot1"
                                    MainForm.C14WornDataGridView.Rows(4).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(4).Cells(8).Value() = fieldData(2)
                                Case "Chest-Slot2"
                                    MainForm.C14WornDataGridView.Rows(4).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(4).Cells(12).Value() = fieldData(2)
                                Case "Chest-Slot3"
                                    MainForm.C14WornDataGridView.Rows(4).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(4).Cells(16).Value() = fieldData(2)
                                ' Neck is row 5 with two slot groups.
                                Case "Neck"
                                    MainForm.C14WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C14WornDataGridView.Rows(5).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(5).Cells(4).Value() = fieldData(2)
                                Case "Neck-Slot1"
                                    MainForm.C14WornDataGridView.Rows(5).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(5).Cells(8).Value() = fieldData(2)
                                Case "Neck-Slot2"
                                    MainForm.C14WornDataGridView.Rows(5).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(5).Cells(12).Value() = fieldData(2)
                                Case "Arms"
                                    MainForm.C14WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C14WornDataGridView.Rows(6).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(6).Cells(4).Value() = fieldData(2)
                                Case "Arms-Slot1"
                                    MainForm.C14WornDataGridView.Rows(6).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(6).Cells(8).Value() = fieldData(2)
                                Case "Arms-Slot2"
                                    MainForm.C14WornDataGridView.Rows(6).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(6).Cells(12).Value() = fieldData(2)
                                Case "Arms-Slot3"
                                    MainForm.C14WornDataGridView.Rows(6).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(6).Cells(16).Value() = fieldData(2)
                                ' Back is row 7 with two slot groups.
                                Case "Back"
                                    MainForm.C14WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C14WornDataGridView.Rows(7).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(7).Cells(4).Value() = fieldData(2)
                                Case "Back-Slot1"
                                    MainForm.C14WornDataGridView.Rows(7).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(7).Cells(8).Value() = fieldData(2)
                                Case "Back-Slot2"
                                    MainForm.C14WornDataGridView.Rows(7).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(7).Cells(12).Value() = fieldData(2)
                                Case "Waist"
                                    MainForm.C14WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C14WornDataGridView.Rows(8).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(8).Cells(4).Value() = fieldData(2)
                                Case "Waist-Slot1"
                                    MainForm.C14WornDataGridView.Rows(8).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(8).Cells(8).Value() = fieldData(2)
                                Case "Waist-Slot2"
                                    MainForm.C14WornDataGridView.Rows(8).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(8).Cells(12).Value() = fieldData(2)
                                ' Shoulders is row 9, the last single-item row before the wrist
                                ' pair.
                                Case "Shoulders"
                                    MainForm.C14WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C14WornDataGridView.Rows(9).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(9).Cells(4).Value() = fieldData(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C14WornDataGridView.Rows(9).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(9).Cells(8).Value() = fieldData(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C14WornDataGridView.Rows(9).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(9).Cells(12).Value() = fieldData(2)
                                ' Wrists use rows 10 and 11 the same way ears use rows 0 and 3:
                                ' the first Wrist line is left, and later ones are right.
                                Case "Wrist"
                                    If LeftWrist = False Then
                                        MainForm.C14WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C14WornDataGridView.Rows(10).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(10).Cells(4).Value() = fieldData(2)
                                        LeftWrist = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C14WornDataGridView.Rows(11).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(11).Cells(4).Value() = fieldData(2)
                                        ' Unlike the ears, the second Wrist line itself forces all
                                        ' three wrist-slot flags True. Slot lines that follow it
                                        ' go to row 11 even when the left wrist had none; for
                                        ' example, Wrist, Wrist, Wrist-Slot1 puts the slot item on
                                        ' row 11.
                                        LeftWristSlot1 = True
                                        LeftWristSlot2 = True
                                        LeftWristSlot3 = True
                                    End If
                                ' Before a second Wrist line, the first Wrist-Slot1 goes to row 10
                                ' and any repeat goes to row 11. Slot2 and Slot3 behave the same
                                ' way with their own flags.
                                Case "Wrist-Slot1"
                                    If LeftWristSlot1 = False Then
                                        MainForm.C14WornDataGridView.Rows(10).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(10).Cells(8).Value() = fieldData(2)
                                        LeftWristSlot1 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(11).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(11).Cells(8).Value() = fieldData(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If LeftWristSlot2 = False Then
                                        MainForm.C14WornDataGridView.Rows(10).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(10).Cells(12).Value() = fieldData(2)
                                        LeftWristSlot2 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(11).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(11).Cells(12).Value() = fieldData(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If LeftWristSlot3 = False Then
                                        MainForm.C14WornDataGridView.Rows(10).Cells(13).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(10).Cells(16).Value() = fieldData(2)
                                        LeftWristSlot3 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(11).Cells(13).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(11).Cells(16).Value() = fieldData(2)
                                    End If
                                ' Legs is row 12, the first single-item row after the wrist pair.
                                Case "Legs"
                                    MainForm.C14WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C14WornDataGridView.Rows(12).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(12).Cells(4).Value() = fieldData(2)
                                Case "Legs-Slot1"
                                    MainForm.C14WornDataGridView.Rows(12).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(12).Cells(8).Value() = fieldData(2)
                                Case "Legs-Slot2"
                                    MainForm.C14WornDataGridView.Rows(12).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(12).Cells(12).Value() = fieldData(2)
                                Case "Legs-Slot3"
                                    MainForm.C14WornDataGridView.Rows(12).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(12).Cells(16).Value() = fieldData(2)
                                ' Hands is row 13 with three slot groups.
                                Case "Hands"
                                    MainForm.C14WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C14WornDataGridView.Rows(13).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(13).Cells(4).Value() = fieldData(2)
                                Case "Hands-Slot1"
                                    MainForm.C14WornDataGridView.Rows(13).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(13).Cells(8).Value() = fieldData(2)
                                Case "Hands-Slot2"
                                    MainForm.C14WornDataGridView.Rows(13).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(13).Cells(12).Value() = fieldData(2)
                                Case "Hands-Slot3"
                                    MainForm.C14WornDataGridView.Rows(13).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(13).Cells(16).Value() = fieldData(2)
                                ' Charm is row 14 with two slot groups.
                                Case "Charm"
                                    MainForm.C14WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C14WornDataGridView.Rows(14).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(14).Cells(4).Value() = fieldData(2)
                                Case "Charm-Slot1"
                                    MainForm.C14WornDataGridView.Rows(14).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(14).Cells(8).Value() = fieldData(2)
                                Case "Charm-Slot2"
                                    MainForm.C14WornDataGridView.Rows(14).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(14).Cells(12).Value() = fieldData(2)
                                ' Feet is row 15 with three slot groups.
                                Case "Feet"
                                    MainForm.C14WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C14WornDataGridView.Rows(15).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(15).Cells(4).Value() = fieldData(2)
                                Case "Feet-Slot1"
                                    MainForm.C14WornDataGridView.Rows(15).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(15).Cells(8).Value() = fieldData(2)
                                Case "Feet-Slot2"
                                    MainForm.C14WornDataGridView.Rows(15).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(15).Cells(12).Value() = fieldData(2)
                                Case "Feet-Slot3"
                                    MainForm.C14WornDataGridView.Rows(15).Cells(13).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(15).Cells(16).Value() = fieldData(2)
                                ' Fingers use rows 16 and 17, following the wrist pattern with two
                                ' slot groups.
                                Case "Fingers"
                                    If LeftFinger = False Then
                                        MainForm.C14WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C14WornDataGridView.Rows(16).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(16).Cells(4).Value() = fieldData(2)
                                        LeftFinger = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C14WornDataGridView.Rows(17).Cells(1).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(17).Cells(4).Value() = fieldData(2)
                                        ' The second Fingers line closes the left-finger slot
                                        ' flags, so Fingers-Slot lines after it go to row 17.
                                        LeftFingerSlot1 = True
                                        LeftFingerSlot2 = True
                                    End If
                                Case "Fingers-Slot1"
                                    If LeftFingerSlot1 = False Then
                                        MainForm.C14WornDataGridView.Rows(16).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(16).Cells(8).Value() = fieldData(2)
                                        LeftFingerSlot1 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(17).Cells(5).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(17).Cells(8).Value() = fieldData(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If LeftFingerSlot2 = False Then
                                        MainForm.C14WornDataGridView.Rows(16).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(16).Cells(12).Value() = fieldData(2)
                                        LeftFingerSlot2 = True
                                    Else
                                        MainForm.C14WornDataGridView.Rows(17).Cells(9).Value() = fieldData(1)
                                        MainForm.C14WornDataGridView.Rows(17).Cells(12).Value() = fieldData(2)
                                    End If
                                ' Power Source is row 18. Neither it nor Ammo has a -Slot case, so
                                ' lines with such locations reach only the table.
                                Case "Power Source"
                                    MainForm.C14WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C14WornDataGridView.Rows(18).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(18).Cells(4).Value() = fieldData(2)
                                ' Primary, Secondary and Range take rows 19 to 21, each with two
                                ' slot groups.
                                Case "Primary"
                                    MainForm.C14WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C14WornDataGridView.Rows(19).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(19).Cells(4).Value() = fieldData(2)
                                Case "Primary-Slot1"
                                    MainForm.C14WornDataGridView.Rows(19).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(19).Cells(8).Value() = fieldData(2)
                                Case "Primary-Slot2"
                                    MainForm.C14WornDataGridView.Rows(19).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(19).Cells(12).Value() = fieldData(2)
                                Case "Secondary"
                                    MainForm.C14WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C14WornDataGridView.Rows(20).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(20).Cells(4).Value() = fieldData(2)
                                Case "Secondary-Slot1"
                                    MainForm.C14WornDataGridView.Rows(20).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(20).Cells(8).Value() = fieldData(2)
                                Case "Secondary-Slot2"
                                    MainForm.C14WornDataGridView.Rows(20).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(20).Cells(12).Value() = fieldData(2)
                                Case "Range"
                                    MainForm.C14WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C14WornDataGridView.Rows(21).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(21).Cells(4).Value() = fieldData(2)
                                Case "Range-Slot1"
                                    MainForm.C14WornDataGridView.Rows(21).Cells(5).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(21).Cells(8).Value() = fieldData(2)
                                Case "Range-Slot2"
                                    MainForm.C14WornDataGridView.Rows(21).Cells(9).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(21).Cells(12).Value() = fieldData(2)
                                ' Ammo is row 22, the last of the 23 rows added above.
                                Case "Ammo"
                                    MainForm.C14WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C14WornDataGridView.Rows(22).Cells(1).Value() = fieldData(1)
                                    MainForm.C14WornDataGridView.Rows(22).Cells(4).Value() = fieldData(2)

                            End Select
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' The exception message is shown and the loop then carries on with the
                            ' next line, so one bad line does not stop the load.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' The file is read a second time, after the parser's Using block has closed it, to
                ' fill the raw-text tab. The caption appends LastWriteTime formatted with the
                ' current culture.
                Dim file = My.Computer.FileSystem.GetFileInfo(input)
                MainForm.C14RawInventoryTabPage.Text = CharacterName(14) & "-Inventory.txt " & file.LastWriteTime
                ' The whole file goes into the rich text box unchanged, header line included.
                Dim IFile As New System.IO.StreamReader(input)
                MainForm.C14InventoryRichTextBox.Text = IFile.ReadToEnd
                IFile.Close()

                ' This flag is set only after a successful read. From then on the filter at the
                ' row-add step drops "<shared>" rows, so a later call of this sub adds no
                ' shared-bank items.
                PublicDimModule.SharedWrite = True
            Else
                ' For a missing file, the grid stays empty after the Clear above, no rows are
                ' added to the table and SharedWrite is unchanged. The message shows the full path
                ' that was looked for.
                MainForm.C14InventoryRichTextBox.Text = "The file " & input & " cannot be found."
                Dim file = My.Computer.FileSystem.GetFileInfo(input)
                MainForm.C14RawInventoryTabPage.Text = CharacterName(14) & "-Inventory.txt (not found)"
            End If

            ' This line is reached whether or not the file was found, so the tab appears whenever
            ' a name is set. Zero-based index 13 makes it the fourteenth page.
            MainForm.TabControlInventory.TabPages.Insert(13, MainForm.C14TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Adds item rows from Name_Server-RealEstate.txt to the same Items table, labelled "(Real
    ''' Estate)". It does not touch the worn grid, the tab page or SharedWrite, so its order
    ''' relative to LoadC14InvFile does not change what it adds.
    ''' </summary>
    Public Sub LoadC14REFile()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Read REinventory file
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim RowData As DataSet1.ItemsRow

        ' Same guard as the inventory reader: with no name set, nothing is read and no tab text
        ' changes.
        If CharacterName(14) <> "" Then
            Dim input As String = (EQFolderLocation & "\" & CharacterName(14) & "_" & CharacterServer(14) & "-RealEstate.txt")

            If System.IO.File.Exists(input) = True Then
                ' Uses the same tab-delimited parsing and MalformedLineException handling as the
                ' inventory reader.
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(input)

                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}

                    While Not MyReader.EndOfData
                        Try
                            Dim fieldData() As String
                            fieldData = MyReader.ReadFields()

                            ' The column layout differs from the inventory file: 0 location, 1
                            ' real-estate name, 2 item name, 3 owner, 5 item ID and 6 count.
                            ' Column 4 is not read.
                            RowData = MainForm.DataSet1.Items.NewItemsRow
                            RowData.FileName = CharacterName(14) & " (Real Estate)"
                            RowData.Name = fieldData(2)
                            RowData.ID = fieldData(5)
                            ' The header line carries "Count" here too, and skipping it keeps
                            ' CShort from throwing.
                            If fieldData(6) <> "Count" Then
                                RowData.Count = CShort(fieldData(6))
                            End If
                            RowData.Location = fieldData(0)
                            RowData.REName = fieldData(1)
                            RowData.REOwner = fieldData(3)

                            ' Only the header, whose first column is "RealEstateLocation", is
                            ' filtered. There is no "Empty" or shared-bank check, so every other
                            ' line becomes a row.
                            If RowData.Location <> "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(RowData)
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' Shows the same raw-text view as the inventory file, on the real-estate tab,
                ' captioned with the file's last-write time.
                Dim file = My.Computer.FileSystem.GetFileInfo(input)
                MainForm.C14RawRETabPage.Text = CharacterName(14) & "-RealEstate.txt " & file.LastWriteTime
                Dim REfile As New System.IO.StreamReader(input)
                MainForm.C14RERichTextBox.Text = REfile.ReadToEnd
                REfile.Close()

            Else
                ' A missing file leaves the table unchanged and shows the path that was looked
                ' for.
                MainForm.C14RERichTextBox.Text = "The file " & input & " cannot be found."
                Dim file = My.Computer.FileSystem.GetFileInfo(input)
                MainForm.C14RawRETabPage.Text = CharacterName(14) & "-RealEstate.txt (not found)"
            End If
        End If
    End Sub

End Module
