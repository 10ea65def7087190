' Reads character slot 9's tab-delimited inventory and real-estate exports from EQFolderLocation
' and turns each line into a DataSet1.Items row. It also lays the worn-gear lines out on
' C9WornDataGridView and copies the raw file text into rich text boxes on MainForm. Both routines
' key everything off the module-level arrays CharacterName and CharacterServer at index 9 and
' return at once when the name is empty. LoadC9InvFile reads the shared SharedWrite flag to decide
' whether shared-bank rows are added, and sets it to True after it reads a file. LoadC9REFile only
' appends real-estate rows and never touches that flag or the grid.
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Module LoadC9FilesModule

    ''' <summary>
    ''' Rebuilds the worn grid and appends inventory rows for slot 9 in a single pass over the file.
    ''' Each parsed line is first turned into an Items row, which is added to the table only when
    ''' the filters allow it. The same fields then go through a Select Case on the location that
    ''' writes names and IDs into fixed grid cells. Afterwards the file is read a second time,
    ''' whole, for the raw-text tab. The C9 tab page is inserted into TabControlInventory whenever
    ''' the name is set, even when the file is missing.
    ''' </summary>
    Public Sub LoadC9InvFile()
        ' Reassigned to a fresh, detached row for every line. A row only joins the table when
        ' Rows.Add is called, so rows that are filtered out are simply dropped.
        Dim ADataRow As DataSet1.ItemsRow
        Dim Currentline As String()
        ' The flags are locals, so they start False on every call. For paired slots (ears, wrists,
        ' fingers), the first line with a location goes to the "left" grid row and any later line
        ' goes to the "right" row.
        Dim LeftEar As Boolean = False
        ' Ear augment flags. The Head case also sets both to True, which sends any Ear-Slot lines
        ' read after Head to the right-ear row 3.
        Dim LeftEarSlot1 As Boolean = False
        Dim LeftEarSlot2 As Boolean = False
        Dim LeftWrist As Boolean = False
        ' The finger flags mirror the ear flags. A second Fingers line sets both slot flags, so
        ' its augments land on row 17 even if the left finger had none.
        Dim LeftFinger As Boolean = False
        Dim LeftFingerSlot1 As Boolean = False
        Dim LeftFingerSlot2 As Boolean = False
        ' Wrist augment flags for Slot1 to Slot3. A second Wrist line forces all three to True.
        Dim LeftWristSlot1 As Boolean = False
        Dim LeftWristSlot2 As Boolean = False
        Dim LeftWristSlot3 As Boolean = False


        ' Keeps column header text on one line instead of letting it wrap.
        MainForm.C9WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Clears the grid before the name check, so an unused slot 9 leaves an empty grid rather
        ' than stale rows from an earlier load.
        MainForm.C9WornDataGridView.Rows.Clear()
        ' An empty name means the slot is unused. Nothing is parsed, and the tab page is not
        ' inserted.
        If CharacterName(9) = "" Then
            Exit Sub
        Else
            ' The tab caption is the name followed by the server in brackets. For example, name N
            ' and server S give "N [S]".
            MainForm.C9TabPage.Text = CharacterName(9) & " [" & CharacterServer(9) & "]"
            ' The path is EQFolderLocation\Name_Server-Inventory.txt. The Select Case below
            ' matches location strings exactly, so it depends on this file's layout.
            Dim EQFile As String = EQFolderLocation & "\" & CharacterName(9) & "_" & CharacterServer(9) & "-Inventory.txt"
            If File.Exists(EQFile) Then

                ' The grid must already hold 23 rows before the Select Case writes cells by index.
                ' The highest index used is 22 (Ammo), and a missing row would throw when it is
                ' indexed.
                Dim row0 As String() = New String() {""}
                For a As Int16 = 1 To 23
                    MainForm.C9WornDataGridView.Rows.Add(row0)
                Next


                ' Assigned only after the parser is closed. It is used for the last-write time in
                ' the raw tab caption.
                Dim filename As IO.FileInfo
                ' Using disposes the parser and its file handle even if an exception other than
                ' MalformedLineException escapes the loop.
                Using parser As New _
                    Microsoft.VisualBasic.FileIO.TextFieldParser(EQFile)
                    parser.TextFieldType = FieldType.Delimited
                    ' Fields are split on tab characters only. Column 0 is the location, 1 the
                    ' item name, 2 the ID, 3 the count and 4 the slot.
                    parser.Delimiters = New String() {vbTab}
                    While Not parser.EndOfData
                        Try
                            ' Returns this line's fields as a string array. The code then indexes
                            ' up to field 4 directly.
                            Currentline = parser.ReadFields()

                            ' Creates a row with the Items table's schema without attaching it.
                            ADataRow = MainForm.DataSet1.Items.NewItemsRow()

                            ' The length check guards Substring(0, 10), which would throw on
                            ' shorter strings. For example, "SharedBank1" becomes "<shared>",
                            ' while "Ear" (length 3) skips the substring test and is tagged as
                            ' this character's inventory.
                            If Len(Currentline(0)) > 9 Then
                                If Currentline(0).Substring(0, 10) = "SharedBank" Then
                                    ADataRow.FileName = "<shared>"
                                Else
                                    ADataRow.FileName = CharacterName(9) & " (Inventory)"
                                End If
                            Else
                                ADataRow.FileName = CharacterName(9) & " (Inventory)"
                            End If
                            ' Fields are copied by position. A line with fewer than five fields
                            ' fails when it is indexed here, and it is not caught as a malformed
                            ' line.
                            ADataRow.Location = Currentline(0)
                            ADataRow.Name = Currentline(1)
                            ADataRow.ID = Currentline(2)
                            ' The header line has the literal text "Count" in this column. That
                            ' label is never written into the Count field, so on that line Count
                            ' stays unset.
                            If Currentline(3) <> "Count" Then ADataRow.Count = Currentline(3)

                            ADataRow.Slot = Currentline(4)
                            ' The header line (location "Location") and "Empty" slots never reach
                            ' the table. They still pass through the grid Select Case below, where
                            ' neither matches any case.
                            If ADataRow.Location <> "Location" AndAlso ADataRow.Name <> "Empty" Then
                                ' Once SharedWrite is True, rows tagged "<shared>" are dropped.
                                ' This keeps the shared bank from being added a second time after
                                ' one inventory file has been read.
                                If SharedWrite = True Then
                                    If ADataRow.FileName = "<shared>" Then
                                        'We've already read this file
                                    Else
                                        MainForm.DataSet1.Items.Rows.Add(ADataRow)
                                    End If
                                Else
                                    ' While SharedWrite is still False, shared-bank rows are added
                                    ' along with everything else.
                                    MainForm.DataSet1.Items.Rows.Add(ADataRow)
                                End If
                            End If

                            '******************************************************************************
                            '* Begin WornDatagrid
                            Select Case Currentline(0)
                                ' Grid layout used by every case: column 0 holds the slot label,
                                ' column 1 the item name and column 4 its ID. SlotN augments put
                                ' the name in column 1+4N and the ID in 4+4N, so Slot1 uses 5/8,
                                ' Slot2 uses 9/12 and Slot3 uses 13/16. Locations with no case
                                ' here, such as bags or the bank, leave the grid unchanged.
                                Case "Ear"
                                    ' The first Ear line fills row 0 as "Left Ear". Any later Ear
                                    ' line overwrites row 3 as "Right Ear", so a third Ear line
                                    ' would replace the second.
                                    If LeftEar = False Then
                                        MainForm.C9WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C9WornDataGridView.Rows(0).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(0).Cells(4).Value = Currentline(2)
                                        LeftEar = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C9WornDataGridView.Rows(3).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(3).Cells(4).Value = Currentline(2)
                                    End If
                                ' The first Ear-Slot1 line goes to row 0 and later ones go to row
                                ' 3, unless Head has already forced the flag on.
                                Case "Ear-Slot1"
                                    If LeftEarSlot1 = False Then
                                        MainForm.C9WornDataGridView.Rows(0).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(0).Cells(8).Value = Currentline(2)
                                        LeftEarSlot1 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(3).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(3).Cells(8).Value = Currentline(2)
                                    End If
                                Case "Ear-Slot2"
                                    ' LeftEarSlot2 tracks Ear-Slot2: the first occurrence goes to row 0,
                                    ' and later ones go to row 3.
                                    If LeftEarSlot2 = False Then
                                        MainForm.C9WornDataGridView.Rows(0).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(0).Cells(12).Value = Currentline(2)
                                        LeftEarSlot2 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(3).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(3).Cells(12).Value = Currentline(2)
                                    End If


                                ' Besides filling row 1, Head sets both ear augment flags. Take
                                ' the order Ear, Head, Ear, Ear-Slot1: the only Ear-Slot1 line
                                ' belongs to the second ear and goes to row 3. Without this step
                                ' it would go to row 0. The routing therefore relies on Head
                                ' appearing between the two ears in the file.
                                Case "Head"
                                    MainForm.C9WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C9WornDataGridView.Rows(1).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(1).Cells(4).Value = Currentline(2)
                                    LeftEarSlot1 = True
                                    LeftEarSlot2 = True
                                ' Single-instance slots have no flags, so a repeated line with the
                                ' same location just overwrites the same cells.
                                Case "Head-Slot1"
                                    MainForm.C9WornDataGridView.Rows(1).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(1).Cells(8).Value = Currentline(2)
                                Case "Head-Slot2"
                                    MainForm.C9WornDataGridView.Rows(1).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(1).Cells(12).Value = Currentline(2)
                                Case "Head-Slot3"
                                    MainForm.C9WornDataGridView.Rows(1).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(1).Cells(16).Value = Currentline(2)

                                ' Face uses row 2, which sits between the left ear (row 0) and the
                                ' right ear (row 3).
                                Case "Face"
                                    MainForm.C9WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C9WornDataGridView.Rows(2).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(2).Cells(4).Value = Currentline(2)
                                Case "Face-Slot1"
                                    MainForm.C9WornDataGridView.Rows(2).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(2).Cells(8).Value = Currentline(2)
                                Case "Face-Slot2"
                                    MainForm.C9WornDataGridView.Rows(2).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(2).Cells(12).Value = Currentline(2)

                                ' Chest uses row 4 and has up to three augment slots, ending at
                                ' columns 13/16.
                                Case "Chest"
                                    MainForm.C9WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C9WornDataGridView.Rows(4).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(4).Cells(4).Value = Currentline(2)
                                Case "Chest-Slot1"
                                    MainForm.C9WornDataGridView.Rows(4).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(4).Cells(8).Value = Currentline(2)
                                Case "Chest-Slot2"
                                    MainForm.C9WornDataGridView.Rows(4).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(4).Cells(12).Value = Currentline(2)
                                Case "Chest-Slot3"
                                    MainForm.C9WornDataGridView.Rows(4).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(4).Cells(16).Value = Currentline(2)

                                ' Neck, Arms, Back, Waist and Shoulders follow in rows 5 to 9,
                                ' each with the same label, name and ID pattern.
                                Case "Neck"
                                    MainForm.C9WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C9WornDataGridView.Rows(5).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(5).Cells(4).Value = Currentline(2)
                                Case "Neck-Slot1"
                                    MainForm.C9WornDataGridView.Rows(5).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(5).Cells(8).Value = Currentline(2)
                                Case "Neck-Slot2"
                                    MainForm.C9WornDataGridView.Rows(5).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(5).Cells(12).Value = Currentline(2)

                                Case "Arms"
                                    MainForm.C9WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C9WornDataGridView.Rows(6).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(6).Cells(4).Value = Currentline(2)
                                Case "Arms-Slot1"
                                    MainForm.C9WornDataGridView.Rows(6).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(6).Cells(8).Value = Currentline(2)
                                Case "Arms-Slot2"
                                    MainForm.C9WornDataGridView.Rows(6).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(6).Cells(12).Value = Currentline(2)
                                Case "Arms-Slot3"
                                    MainForm.C9WornDataGridView.Rows(6).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(6).Cells(16).Value = Currentline(2)

                                Case "Back"
                                    MainForm.C9WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C9WornDataGridView.Rows(7).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(7).Cells(4).Value = Currentline(2)
                                Case "Back-Slot1"
                                    MainForm.C9WornDataGridView.Rows(7).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(7).Cells(8).Value = Currentline(2)
                                Case "Back-Slot2"
                                    MainForm.C9WornDataGridView.Rows(7).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(7).Cells(12).Value = Currentline(2)

                                Case "Waist"
                                    MainForm.C9WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C9WornDataGridView.Rows(8).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(8).Cells(4).Value = Currentline(2)
                                Case "Waist-Slot1"
                                    MainForm.C9WornDataGridView.Rows(8).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(8).Cells(8).Value = Currentline(2)
                                Case "Waist-Slot2"
                                    MainForm.C9WornDataGridView.Rows(8).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(8).Cells(12).Value = Currentline(2)

                                Case "Shoulders"
                                    MainForm.C9WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C9WornDataGridView.Rows(9).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(9).Cells(4).Value = Currentline(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C9WornDataGridView.Rows(9).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(9).Cells(8).Value = Currentline(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C9WornDataGridView.Rows(9).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(9).Cells(12).Value = Currentline(2)

                                ' The left and right wrists use rows 10 and 11.
                                Case "Wrist"
                                    ' The first Wrist goes to row 10 (left), and any later one
                                    ' overwrites row 11 (right). The right Wrist also sets the
                                    ' wrist augment flags, so its augments go to row 11.
                                    If LeftWrist = False Then
                                        MainForm.C9WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C9WornDataGridView.Rows(10).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(10).Cells(4).Value = Currentline(2)
                                        LeftWrist = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C9WornDataGridView.Rows(11).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(11).Cells(4).Value = Currentline(2)
                                        LeftWristSlot1 = True
                                        LeftWristSlot2 = True
                                        LeftWristSlot3 = True
                                    End If
                                ' Example: the left Wrist has only a Slot1 line, then the second
                                ' Wrist appears. Its Wrist-Slot1, Slot2 and Slot3 lines all go to
                                ' row 11, because the right-Wrist branch has already set all three
                                ' flags.
                                Case "Wrist-Slot1"
                                    If LeftWristSlot1 = False Then
                                        MainForm.C9WornDataGridView.Rows(10).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(10).Cells(8).Value = Currentline(2)
                                        LeftWristSlot1 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(11).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(11).Cells(8).Value = Currentline(2)
                                    End If
                                Case "Wrist-Slot2"
                                    ' When the left wrist's Slot2 line comes before the second
                                    ' Wrist, it takes row 10 and sets this flag itself.
                                    If LeftWristSlot2 = False Then
                                        MainForm.C9WornDataGridView.Rows(10).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(10).Cells(12).Value = Currentline(2)
                                        LeftWristSlot2 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(11).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(11).Cells(12).Value = Currentline(2)
                                    End If

                                Case "Wrist-Slot3"
                                    If LeftWristSlot3 = False Then
                                        MainForm.C9WornDataGridView.Rows(10).Cells(13).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(10).Cells(16).Value = Currentline(2)
                                        LeftWristSlot3 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(11).Cells(13).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(11).Cells(16).Value = Currentline(2)
                                    End If

                                ' Legs, Hands and Feet use rows 12, 13 and 15 and each take up to
                                ' three augments. Charm, at row 14, takes two.
                                Case "Legs"
                                    MainForm.C9WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C9WornDataGridView.Rows(12).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(12).Cells(4).Value = Currentline(2)
                                Case "Legs-Slot1"
                                    MainForm.C9WornDataGridView.Rows(12).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(12).Cells(8).Value = Currentline(2)
                                Case "Legs-Slot2"
                                    MainForm.C9WornDataGridView.Rows(12).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(12).Cells(12).Value = Currentline(2)
                                Case "Legs-Slot3"
                                    MainForm.C9WornDataGridView.Rows(12).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(12).Cells(16).Value = Currentline(2)

                                Case "Hands"
                                    MainForm.C9WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C9WornDataGridView.Rows(13).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(13).Cells(4).Value = Currentline(2)
                                Case "Hands-Slot1"
                                    MainForm.C9WornDataGridView.Rows(13).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(13).Cells(8).Value = Currentline(2)
                                Case "Hands-Slot2"
                                    MainForm.C9WornDataGridView.Rows(13).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(13).Cells(12).Value = Currentline(2)
                                Case "Hands-Slot3"
                                    MainForm.C9WornDataGridView.Rows(13).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(13).Cells(16).Value = Currentline(2)

                                Case "Charm"
                                    MainForm.C9WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C9WornDataGridView.Rows(14).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(14).Cells(4).Value = Currentline(2)
                                Case "Charm-Slot1"
                                    MainForm.C9WornDataGridView.Rows(14).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(14).Cells(8).Value = Currentline(2)
                                Case "Charm-Slot2"
                                    MainForm.C9WornDataGridView.Rows(14).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(14).Cells(12).Value = Currentline(2)

                                Case "Feet"
                                    MainForm.C9WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C9WornDataGridView.Rows(15).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(15).Cells(4).Value = Currentline(2)
                                Case "Feet-Slot1"
                                    MainForm.C9WornDataGridView.Rows(15).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(15).Cells(8).Value = Currentline(2)
                                Case "Feet-Slot2"
                                    MainForm.C9WornDataGridView.Rows(15).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(15).Cells(12).Value = Currentline(2)
                                Case "Feet-Slot3"
                                    MainForm.C9WornDataGridView.Rows(15).Cells(13).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(15).Cells(16).Value = Currentline(2)

                                ' Fingers use rows 16 and 17. A second Fingers line forces both
                                ' finger augment flags, so its Slot1 and Slot2 lines go to row 17.
                                ' There is no Slot3 case for fingers.
                                Case "Fingers"
                                    If LeftFinger = False Then
                                        MainForm.C9WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C9WornDataGridView.Rows(16).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(16).Cells(4).Value = Currentline(2)
                                        LeftFinger = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C9WornDataGridView.Rows(17).Cells(1).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(17).Cells(4).Value = Currentline(2)
                                        LeftFingerSlot1 = True
                                        LeftFingerSlot2 = True
                                    End If

                                Case "Fingers-Slot1"
                                    ' LeftFingerSlot1 guards Fingers-Slot1 on the left-finger row 16,
                                    ' and later lines go to row 17. LeftFingerSlot2 does the same for
                                    ' Fingers-Slot2.
                                    If LeftFingerSlot1 = False Then
                                        MainForm.C9WornDataGridView.Rows(16).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(16).Cells(8).Value = Currentline(2)
                                        LeftFingerSlot1 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(17).Cells(5).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(17).Cells(8).Value = Currentline(2)
                                    End If
                                Case "Fingers-Slot2"
                                    ' Set here only when the left finger's own Slot2 line comes
                                    ' first. Otherwise the right-finger branch has already set it.
                                    If LeftFingerSlot2 = False Then
                                        MainForm.C9WornDataGridView.Rows(16).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(16).Cells(12).Value = Currentline(2)
                                        LeftFingerSlot2 = True
                                    Else
                                        MainForm.C9WornDataGridView.Rows(17).Cells(9).Value = Currentline(1)
                                        MainForm.C9WornDataGridView.Rows(17).Cells(12).Value = Currentline(2)
                                    End If

                                ' Power Source uses row 18 and has no augment cases, so any Power
                                ' Source-Slot lines leave the grid unchanged.
                                Case "Power Source"
                                    MainForm.C9WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C9WornDataGridView.Rows(18).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(18).Cells(4).Value = Currentline(2)

                                ' The weapon slots Primary, Secondary and Range use rows 19 to 21,
                                ' each with two augment slots.
                                Case "Primary"
                                    MainForm.C9WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C9WornDataGridView.Rows(19).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(19).Cells(4).Value = Currentline(2)
                                Case "Primary-Slot1"
                                    MainForm.C9WornDataGridView.Rows(19).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(19).Cells(8).Value = Currentline(2)
                                Case "Primary-Slot2"
                                    MainForm.C9WornDataGridView.Rows(19).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(19).Cells(12).Value = Currentline(2)

                                Case "Secondary"
                                    MainForm.C9WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C9WornDataGridView.Rows(20).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(20).Cells(4).Value = Currentline(2)
                                Case "Secondary-Slot1"
                                    MainForm.C9WornDataGridView.Rows(20).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(20).Cells(8).Value = Currentline(2)
                                Case "Secondary-Slot2"
                                    MainForm.C9WornDataGridView.Rows(20).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(20).Cells(12).Value = Currentline(2)

                                Case "Range"
                                    MainForm.C9WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C9WornDataGridView.Rows(21).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(21).Cells(4).Value = Currentline(2)
                                Case "Range-Slot1"
                                    MainForm.C9WornDataGridView.Rows(21).Cells(5).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(21).Cells(8).Value = Currentline(2)
                                Case "Range-Slot2"
                                    MainForm.C9WornDataGridView.Rows(21).Cells(9).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(21).Cells(12).Value = Currentline(2)

                                ' Ammo fills row 22, the last of the 23 pre-added rows, and has no
                                ' augment cases.
                                Case "Ammo"
                                    MainForm.C9WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C9WornDataGridView.Rows(22).Cells(1).Value = Currentline(1)
                                    MainForm.C9WornDataGridView.Rows(22).Cells(4).Value = Currentline(2)
                            End Select
                            'End WornDatagrid
                            '******************************************************************************

                        Catch ex As _
                            Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' Shows one message box for each malformed line. The parser then moves
                            ' past that line and the loop carries on with the next one.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using
                ' Read after the parser is closed. It supplies the last-write time for the raw tab
                ' caption.
                filename = My.Computer.FileSystem.GetFileInfo(EQFile)


                ' The caption omits the server, unlike the file path. It is the name plus
                ' "-Inventory.txt " followed by the file's LastWriteTime in the default date
                ' format.
                MainForm.C9RawInventoryTabPage.Text = CharacterName(9) & "-Inventory.txt " & filename.LastWriteTime
                ' Open the file in a TextReader for transfer to the raw text tab.
                Dim MyReader = New StreamReader(EQFile)


                ' Reads the whole file again as plain text, so the raw tab shows every line,
                ' including the header and lines that were filtered out or malformed.
                MainForm.C9InventoryRichTextBox.Text = MyReader.ReadToEnd
                ' Releases the handle from this second read of the file.
                MyReader.Close()
                ' Set only after a file was actually read. From then on, later calls skip
                ' "<shared>" rows, and a missing file leaves the flag unchanged.
                SharedWrite = True
            Else
                ' With no file, the grid stays empty (it was cleared and no rows were added), and
                ' the Items table gets nothing for this character.
                MainForm.C9InventoryRichTextBox.Text = "The file " & EQFile & " cannot be found."
                Dim filename As IO.FileInfo
                filename = My.Computer.FileSystem.GetFileInfo(EQFile)
                ' The caption changes to "(not found)", with no timestamp.
                MainForm.C9RawInventoryTabPage.Text = CharacterName(9) & "-Inventory.txt (not found)"
            End If
            ' Runs whether the file was found or not. Insert at index 8 needs TabControlInventory
            ' to already hold at least eight pages, or it throws.
            MainForm.TabControlInventory.TabPages.Insert(8, MainForm.C9TabPage)
        End If

    End Sub
    ''' <summary>
    ''' Appends slot 9's real-estate items to the same Items table, with FileName "Name (Real
    ''' Estate)", and shows the raw file. Columns are mapped by position: 0 location, 1 REName, 2
    ''' item name, 3 REOwner, 5 ID and 6 count, with column 4 unread. It never changes SharedWrite,
    ''' the worn grid or the tab page list.
    ''' </summary>
    Public Sub LoadC9REFile()
        ' Same empty-name guard as the inventory loader. Here it also leaves the raw real-estate
        ' tab untouched.
        If CharacterName(9) = "" Then
            Exit Sub
        Else


            Dim ADatarow As DataSet1.ItemsRow
            ' The path is EQFolderLocation\Name_Server-RealEstate.txt, built the same way as the
            ' inventory path.
            Dim EQREFile As String = EQFolderLocation & "\" & CharacterName(9) & "_" & CharacterServer(9) & _
               "-RealEstate.txt"
            If File.Exists(EQREFile) Then
                Dim RECurrentLine As String()

                Using REParser = New _
                    Microsoft.VisualBasic.FileIO.TextFieldParser(EQREFile)
                    REParser.TextFieldType = FileIO.FieldType.Delimited
                    ' The file is split on tabs only, like the inventory export.
                    REParser.Delimiters = New String() {vbTab}


                    While Not REParser.EndOfData
                        Try
                            RECurrentLine = REParser.ReadFields()

                            ' A new detached row for each line. It is added only if the line
                            ' passes the header test below.
                            ADatarow = MainForm.DataSet1.Items.NewItemsRow()
                            ADatarow.FileName = CharacterName(9) & " (Real Estate)"
                            ' The field order differs from the inventory file, so the indexes here
                            ' are not interchangeable with LoadC9InvFile's.
                            ADatarow.Name = RECurrentLine(2)
                            ADatarow.ID = RECurrentLine(5)
                            ' As in the inventory loader, the header's "Count" label is never
                            ' copied into Count.
                            If RECurrentLine(6) <> "Count" Then ADatarow.Count = RECurrentLine(6)
                            ADatarow.Location = RECurrentLine(0)
                            ADatarow.REName = RECurrentLine(1)
                            ADatarow.REOwner = RECurrentLine(3)
                            ' The header line has "RealEstateLocation" in column 0, and its row is
                            ' dropped. Every other line is added, including empty entries, because
                            ' there is no "Empty" filter or shared-bank check here.
                            If RECurrentLine(0) <> "RealEstateLocation" Then MainForm.DataSet1.Items.Rows.Add(ADatarow)
                        Catch ex As _
                            Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A malformed line produces a message box and is skipped, and parsing
                            ' continues.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                Dim filename As IO.FileInfo
                ' Its LastWriteTime goes into the raw real-estate tab caption.
                filename = My.Computer.FileSystem.GetFileInfo(EQREFile)


                ' As with the inventory caption, the server is left out and the timestamp uses the
                ' default date format.
                MainForm.C9RawRETabPage.Text = CharacterName(9) & "-RealEstate.txt " & filename.LastWriteTime
                ' Open the file in a TextReader for transfer to the raw text tab.
                Dim MyREReader = New StreamReader(EQREFile)

                ' The whole file is copied as text, header included, independent of which rows
                ' were added above.
                MainForm.C9RERichTextBox.Text = MyREReader.ReadToEnd
                MyREReader.Close()
            Else
                ' With the file missing, no rows are added and only the message and the caption
                ' change.
                MainForm.C9RERichTextBox.Text = "The file " & EQREFile & " cannot be found."
                Dim filename As IO.FileInfo
                filename = My.Computer.FileSystem.GetFileInfo(EQREFile)
                ' The caption changes to "(not found)", with no timestamp.
                MainForm.C9RawRETabPage.Text = CharacterName(9) & "-RealEstate.txt (not found)"

            End If
        End If

    End Sub
End Module
