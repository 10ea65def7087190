' Loads two tab-delimited text files for character slot 6 from the folder in EQFolderLocation. The
' first file is the inventory file and the second is the real-estate file. Each is located by
' joining CharacterName(6) and CharacterServer(6) into the file name. Each accepted line becomes a
' new row in MainForm.DataSet1.Items. The inventory loader also fills a fixed 23-row
' worn-equipment grid, keyed on the first field of each line. Both loaders then show the whole raw
' file and its last write time on their own tab pages. Shared-bank lines are added only while the
' global SharedWrite is False, and a successful inventory load sets it True, so later inventory
' loads skip them. Both methods exit at once when CharacterName(6) is empty.
Option Strict On
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Module LoadC6FilesModule
    ''' <summary>
    ''' Parses the inventory file twice over in one pass: each line may become a data-table row, and
    ''' each line whose location matches a worn slot also writes into the worn grid. If the name is
    ''' empty, the method returns before touching the tab caption or inserting the tab page, but
    ''' only after the grid has been cleared. If the file is missing, the grid is left with no rows
    ''' and the tab page is still inserted.
    ''' </summary>
    Public Sub LoadC6InvFile()

        Dim currentRow As DataSet1.ItemsRow
        Dim currentRowX() As String

        ' These flags decide which of two grid rows a paired location (Ear, Wrist, Fingers) and
        ' its Slot lines go to. The first matching line fills the left-side row and sets its flag,
        ' and every later match goes to the right-side row, so a third Ear line would overwrite
        ' the right ear. They are locals, so each call starts with all of them False.
        Dim blnLeftEar As Boolean = False
        Dim blnLeftEarSlot1 As Boolean = False
        Dim blnLeftEarSlot2 As Boolean = False
        Dim blnLeftWrist As Boolean = False
        Dim blnLeftWristSlot1 As Boolean = False
        Dim blnLeftWristSlot2 As Boolean = False
        Dim blnLeftWristSlot3 As Boolean = False
        Dim blnLeftFinger As Boolean = False
        Dim blnLeftFingerSlot1 As Boolean = False
        Dim blnLeftFingerSlot2 As Boolean = False

        ' Keeps each column header on a single line instead of wrapping it.
        MainForm.C6WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False


        ' Clearing happens before the name check, so an empty slot name still leaves an emptied
        ' grid behind.
        MainForm.C6WornDataGridView.Rows.Clear()
        If CharacterName(6) = "" Then
            Exit Sub
        End If
        ' For a name "Name" on server "Server" the tab caption becomes "Name [Server]".
        MainForm.C6TabPage.Text = CharacterName(6) & " [" & CharacterServer(6) & "]"

        ' The file name pattern is Name_Server-Inventory.txt inside EQFolderLocation, joined with
        ' a backslash.
        Dim FileLocation As String = EQFolderLocation & "\" & CharacterName(6) & "_" & CharacterServer(6) & "-Inventory.txt"

        If File.Exists(FileLocation) Then

            ' The grid gets exactly 23 blank rows, indexes 0 to 22, before parsing starts. The
            ' Select Case below writes straight into Rows(0) through Rows(22), so these rows must
            ' exist first. The one-element array puts an empty string in the first cell of each
            ' row.
            Dim NewElement As Short
            Dim NewWorn() As String = {""}
            For NewElement = 1 To 23
                MainForm.C6WornDataGridView.Rows.Add(NewWorn)
            Next

            ' The parser opens the file here. The outer Try/Finally guarantees it is disposed
            ' however the loop ends.
            Dim MyReader As New  _
            Microsoft.VisualBasic.FileIO.TextFieldParser(FileLocation)
            Dim CurrentField As String

            Try
                With MyReader
                    ' Every line is split on tab characters only, so a field may contain spaces.
                    .TextFieldType = FieldType.Delimited
                    .Delimiters = New String() {ControlChars.Tab}
                    ' Loop through the fields in the file.  
                    ' If EOF is reached, the While loop is exited.
                    While Not .EndOfData
                        ' Only MalformedLineException is caught per line, so one unparseable line
                        ' is reported and the loop carries on. Other exceptions are not caught
                        ' here: a line with fewer than five fields, or a count that CShort cannot
                        ' convert, leaves the method after the Finally has disposed the reader.
                        Try
                            ' Read the current line and get the fields.
                            currentRowX = .ReadFields()
                            ' The new row is only a detached row at this point. It joins the table
                            ' only if it passes the checks further down; otherwise it is simply
                            ' dropped.
                            currentRow = MainForm.DataSet1.Items.NewItemsRow
                            ' The length test guards Substring(0, 10), which would throw on a
                            ' location shorter than ten characters. For example, "Ear" (length 3)
                            ' skips straight to the inventory file name, while any location
                            ' starting with "SharedBank" is tagged "<shared>".
                            If Len(currentRowX(0)) > 9 Then
                                If currentRowX(0).Substring(0, 10) = "SharedBank" Then
                                    currentRow.FileName = "<shared>"
                                Else
                                    currentRow.FileName = CharacterName(6) & " (Inventory)"
                                End If
                            Else
                                currentRow.FileName = CharacterName(6) & " (Inventory)"
                            End If
                            ' Field order in the inventory file is location, item name, ID, count,
                            ' slot.
                            currentRow.Location = currentRowX(0)
                            currentRow.Name = currentRowX(1)
                            currentRow.ID = currentRowX(2)
                            ' The header line carries the literal text "Count" in this column.
                            ' Skipping CShort for it avoids a conversion error and leaves Count
                            ' unset on the header row, which is never added anyway. A CShort value
                            ' must fit in -32768 to 32767.
                            If currentRowX(3) <> "Count" Then
                                currentRow.Count = CShort(currentRowX(3))
                            End If

                            currentRow.Slot = currentRowX(4)

                            ' Three rows are never stored: the header (location "Location"), empty
                            ' slots, and shared-bank rows once SharedWrite is True. Because the
                            ' FileName test relies on the "<shared>" tag set above, a SharedBank
                            ' line from an earlier load is kept out of the table on later loads.
                            If currentRow.Location <> "Location" Then
                                If currentRow.Name <> "Empty" Then  'dont add empty slots
                                    If Not (SharedWrite And currentRow.FileName = "<shared>") Then
                                        MainForm.DataSet1.Items.Rows.Add(currentRow)
                                    End If
                                End If
                            End If
                            ' The worn grid is filled for every line, including empty slots and
                            ' header lines, because this runs regardless of the table filters
                            ' above. Locations with no matching Case leave the grid untouched. The
                            ' column layout is: cell 0 holds the label, 1 the item name and 4 the
                            ' ID. Slot n writes the name to 1+4n and the ID to 4+4n, so Slot1 uses
                            ' 5 and 8, Slot2 uses 9 and 12, and Slot3 uses 13 and 16.
                            CurrentField = currentRowX(0)
                            Select Case CurrentField
                                ' The left ear takes row 0 and the right ear row 3. Rows 1 and 2
                                ' hold Head and Face, so the two ears are not adjacent in the
                                ' grid.
                                Case "Ear"
                                    If blnLeftEar = False Then
                                        MainForm.C6WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C6WornDataGridView.Rows(0).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(0).Cells(4).Value = currentRowX(2)
                                        blnLeftEar = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C6WornDataGridView.Rows(3).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(3).Cells(4).Value = currentRowX(2)
                                    End If

                                ' An Ear-Slot1 line lands in row 0 only if no earlier Ear-Slot1 or
                                ' Head line has set this flag. Otherwise it lands in row 3.
                                Case "Ear-Slot1"
                                    If blnLeftEarSlot1 = False Then
                                        MainForm.C6WornDataGridView.Rows(0).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(0).Cells(8).Value = currentRowX(2)
                                        blnLeftEarSlot1 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(3).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(3).Cells(8).Value = currentRowX(2)
                                    End If

                                Case "Ear-Slot2"
                                    If blnLeftEarSlot2 = False Then
                                        MainForm.C6WornDataGridView.Rows(0).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(0).Cells(12).Value = currentRowX(2)
                                        blnLeftEarSlot2 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(3).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(3).Cells(12).Value = currentRowX(2)
                                    End If

                                ' Besides filling row 1, a Head line marks both left-ear slot
                                ' flags as used. From then on, every Ear-Slot1 and Ear-Slot2 line
                                ' goes to the right-ear row 3. For example, with the order Ear,
                                ' Head, Ear, Ear-Slot1, the augment is shown on the right ear even
                                ' though row 0 slot columns are still blank.
                                Case "Head"
                                    MainForm.C6WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C6WornDataGridView.Rows(1).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(1).Cells(4).Value = currentRowX(2)
                                    blnLeftEarSlot1 = True
                                    blnLeftEarSlot2 = True

                                ' Head has three augment slots. Each Slot case writes into one
                                ' fixed column pair on row 1, and a repeated line overwrites the
                                ' earlier one.
                                Case "Head-Slot1"
                                    MainForm.C6WornDataGridView.Rows(1).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(1).Cells(8).Value = currentRowX(2)

                                Case "Head-Slot2"
                                    MainForm.C6WornDataGridView.Rows(1).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(1).Cells(12).Value = currentRowX(2)

                                Case "Head-Slot3"
                                    MainForm.C6WornDataGridView.Rows(1).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(1).Cells(16).Value = currentRowX(2)

                                ' Single slots such as Face, Chest, Neck and Arms each own one
                                ' fixed grid row. These cases set the label, name and ID with no
                                ' left/right logic, so a repeated location overwrites its row.
                                Case "Face"
                                    MainForm.C6WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C6WornDataGridView.Rows(2).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(2).Cells(4).Value = currentRowX(2)

                                Case "Face-Slot1"
                                    MainForm.C6WornDataGridView.Rows(2).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(2).Cells(8).Value = currentRowX(2)

                                Case "Face-Slot2"
                                    MainForm.C6WornDataGridView.Rows(2).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(2).Cells(12).Value = currentRowX(2)

                                Case "Chest"
                                    MainForm.C6WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C6WornDataGridView.Rows(4).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(4).Cells(4).Value = currentRowX(2)

                                Case "Chest-Slot1"
                                    MainForm.C6WornDataGridView.Rows(4).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(4).Cells(8).Value = currentRowX(2)

                                Case "Chest-Slot2"
                                    MainForm.C6WornDataGridView.Rows(4).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(4).Cells(12).Value = currentRowX(2)

                                Case "Chest-Slot3"
                                    MainForm.C6WornDataGridView.Rows(4).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(4).Cells(16).Value = currentRowX(2)

                                Case "Neck"
                                    MainForm.C6WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C6WornDataGridView.Rows(5).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(5).Cells(4).Value = currentRowX(2)

                                Case "Neck-Slot1"
                                    MainForm.C6WornDataGridView.Rows(5).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(5).Cells(8).Value = currentRowX(2)

                                Case "Neck-Slot2"
                                    MainForm.C6WornDataGridView.Rows(5).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(5).Cells(12).Value = currentRowX(2)

                                Case "Arms"
                                    MainForm.C6WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C6WornDataGridView.Rows(6).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(6).Cells(4).Value = currentRowX(2)

                                Case "Arms-Slot1"
                                    MainForm.C6WornDataGridView.Rows(6).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(6).Cells(8).Value = currentRowX(2)

                                Case "Arms-Slot2"
                                    MainForm.C6WornDataGridView.Rows(6).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(6).Cells(12).Value = currentRowX(2)

                                Case "Arms-Slot3"
                                    MainForm.C6WornDataGridView.Rows(6).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(6).Cells(16).Value = currentRowX(2)

                                Case "Back"
                                    MainForm.C6WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C6WornDataGridView.Rows(7).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(7).Cells(4).Value = currentRowX(2)

                                Case "Back-Slot1"
                                    MainForm.C6WornDataGridView.Rows(7).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(7).Cells(8).Value = currentRowX(2)

                                Case "Back-Slot2"
                                    MainForm.C6WornDataGridView.Rows(7).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(7).Cells(12).Value = currentRowX(2)

                                Case "Waist"
                                    MainForm.C6WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C6WornDataGridView.Rows(8).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(8).Cells(4).Value = currentRowX(2)

                                Case "Waist-Slot1"
                                    MainForm.C6WornDataGridView.Rows(8).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(8).Cells(8).Value = currentRowX(2)

                                Case "Waist-Slot2"
                                    MainForm.C6WornDataGridView.Rows(8).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(8).Cells(12).Value = currentRowX(2)

                                Case "Shoulders"
                                    MainForm.C6WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C6WornDataGridView.Rows(9).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(9).Cells(4).Value = currentRowX(2)

                                Case "Shoulders-Slot1"
                                    MainForm.C6WornDataGridView.Rows(9).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(9).Cells(8).Value = currentRowX(2)

                                Case "Shoulders-Slot2"
                                    MainForm.C6WornDataGridView.Rows(9).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(9).Cells(12).Value = currentRowX(2)

                                ' The left wrist takes row 10 and the right wrist row 11. The
                                ' second Wrist line also marks all three left-wrist slot flags as
                                ' used. Any Wrist-Slot line read after it therefore goes to row
                                ' 11, even if row 10 never received that slot.
                                Case "Wrist"
                                    If blnLeftWrist = False Then
                                        MainForm.C6WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C6WornDataGridView.Rows(10).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(10).Cells(4).Value = currentRowX(2)
                                        blnLeftWrist = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C6WornDataGridView.Rows(11).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(11).Cells(4).Value = currentRowX(2)
                                        blnLeftWristSlot1 = True
                                        blnLeftWristSlot2 = True
                                        blnLeftWristSlot3 = True
                                    End If

                                ' With the order Wrist, Wrist-Slot1, Wrist, Wrist-Slot1, the first
                                ' augment fills row 10 columns 5 and 8. The second fills row 11 at
                                ' the same columns.
                                Case "Wrist-Slot1"
                                    If blnLeftWristSlot1 = False Then
                                        MainForm.C6WornDataGridView.Rows(10).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(10).Cells(8).Value = currentRowX(2)
                                        blnLeftWristSlot1 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(11).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(11).Cells(8).Value = currentRowX(2)
                                    End If

                                Case "Wrist-Slot2"
                                    If blnLeftWristSlot2 = False Then
                                        MainForm.C6WornDataGridView.Rows(10).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(10).Cells(12).Value = currentRowX(2)
                                        blnLeftWristSlot2 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(11).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(11).Cells(12).Value = currentRowX(2)
                                    End If

                                Case "Wrist-Slot3"
                                    If blnLeftWristSlot3 = False Then
                                        MainForm.C6WornDataGridView.Rows(10).Cells(13).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(10).Cells(16).Value = currentRowX(2)
                                        blnLeftWristSlot3 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(11).Cells(13).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(11).Cells(16).Value = currentRowX(2)
                                    End If


                                ' Legs, Hands and Feet each have three augment columns on their
                                ' own row. Charm has two.
                                Case "Legs"
                                    MainForm.C6WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C6WornDataGridView.Rows(12).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(12).Cells(4).Value = currentRowX(2)

                                Case "Legs-Slot1"
                                    MainForm.C6WornDataGridView.Rows(12).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(12).Cells(8).Value = currentRowX(2)

                                Case "Legs-Slot2"
                                    MainForm.C6WornDataGridView.Rows(12).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(12).Cells(12).Value = currentRowX(2)

                                Case "Legs-Slot3"
                                    MainForm.C6WornDataGridView.Rows(12).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(12).Cells(16).Value = currentRowX(2)

                                Case "Hands"
                                    MainForm.C6WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C6WornDataGridView.Rows(13).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(13).Cells(4).Value = currentRowX(2)

                                Case "Hands-Slot1"
                                    MainForm.C6WornDataGridView.Rows(13).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(13).Cells(8).Value = currentRowX(2)

                                Case "Hands-Slot2"
                                    MainForm.C6WornDataGridView.Rows(13).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(13).Cells(12).Value = currentRowX(2)

                                Case "Hands-Slot3"
                                    MainForm.C6WornDataGridView.Rows(13).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(13).Cells(16).Value = currentRowX(2)

                                Case "Charm"
                                    MainForm.C6WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C6WornDataGridView.Rows(14).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(14).Cells(4).Value = currentRowX(2)

                                Case "Charm-Slot1"
                                    MainForm.C6WornDataGridView.Rows(14).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(14).Cells(8).Value = currentRowX(2)

                                Case "Charm-Slot2"
                                    MainForm.C6WornDataGridView.Rows(14).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(14).Cells(12).Value = currentRowX(2)

                                Case "Feet"
                                    MainForm.C6WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C6WornDataGridView.Rows(15).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(15).Cells(4).Value = currentRowX(2)

                                Case "Feet-Slot1"
                                    MainForm.C6WornDataGridView.Rows(15).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(15).Cells(8).Value = currentRowX(2)

                                Case "Feet-Slot2"
                                    MainForm.C6WornDataGridView.Rows(15).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(15).Cells(12).Value = currentRowX(2)

                                Case "Feet-Slot3"
                                    MainForm.C6WornDataGridView.Rows(15).Cells(13).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(15).Cells(16).Value = currentRowX(2)

                                ' Fingers work like Wrist, with the left finger on row 16 and the
                                ' right finger on row 17. The second Fingers line forces later
                                ' Fingers-Slot1 and Fingers-Slot2 lines onto row 17.
                                Case "Fingers"
                                    If blnLeftFinger = False Then
                                        MainForm.C6WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C6WornDataGridView.Rows(16).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(16).Cells(4).Value = currentRowX(2)
                                        blnLeftFinger = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C6WornDataGridView.Rows(17).Cells(1).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(17).Cells(4).Value = currentRowX(2)
                                        blnLeftFingerSlot1 = True
                                        blnLeftFingerSlot2 = True
                                    End If

                                ' Only two finger slots are handled, so any third finger slot
                                ' location has no Case and is not shown in the grid.
                                Case "Fingers-Slot1"
                                    If blnLeftFingerSlot1 = False Then
                                        MainForm.C6WornDataGridView.Rows(16).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(16).Cells(8).Value = currentRowX(2)
                                        blnLeftFingerSlot1 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(17).Cells(5).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(17).Cells(8).Value = currentRowX(2)
                                    End If

                                Case "Fingers-Slot2"
                                    If blnLeftFingerSlot2 = False Then
                                        MainForm.C6WornDataGridView.Rows(16).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(16).Cells(12).Value = currentRowX(2)
                                        blnLeftFingerSlot2 = True
                                    Else
                                        MainForm.C6WornDataGridView.Rows(17).Cells(9).Value = currentRowX(1)
                                        MainForm.C6WornDataGridView.Rows(17).Cells(12).Value = currentRowX(2)
                                    End If

                                ' Power Source (row 18) and Ammo (row 22) have no Slot cases, so
                                ' only the label, name and ID columns of these rows are filled.
                                Case "Power Source"
                                    MainForm.C6WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C6WornDataGridView.Rows(18).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(18).Cells(4).Value = currentRowX(2)

                                ' Primary, Secondary and Range occupy rows 19 to 21 and each take
                                ' two augment columns.
                                Case "Primary"
                                    MainForm.C6WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C6WornDataGridView.Rows(19).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(19).Cells(4).Value = currentRowX(2)

                                Case "Primary-Slot1"
                                    MainForm.C6WornDataGridView.Rows(19).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(19).Cells(8).Value = currentRowX(2)

                                Case "Primary-Slot2"
                                    MainForm.C6WornDataGridView.Rows(19).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(19).Cells(12).Value = currentRowX(2)

                                Case "Secondary"
                                    MainForm.C6WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C6WornDataGridView.Rows(20).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(20).Cells(4).Value = currentRowX(2)

                                Case "Secondary-Slot1"
                                    MainForm.C6WornDataGridView.Rows(20).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(20).Cells(8).Value = currentRowX(2)

                                Case "Secondary-Slot2"
                                    MainForm.C6WornDataGridView.Rows(20).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(20).Cells(12).Value = currentRowX(2)

                                Case "Range"
                                    MainForm.C6WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C6WornDataGridView.Rows(21).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(21).Cells(4).Value = currentRowX(2)

                                Case "Range-Slot1"
                                    MainForm.C6WornDataGridView.Rows(21).Cells(5).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(21).Cells(8).Value = currentRowX(2)

                                Case "Range-Slot2"
                                    MainForm.C6WornDataGridView.Rows(21).Cells(9).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(21).Cells(12).Value = currentRowX(2)

                                Case "Ammo"
                                    MainForm.C6WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C6WornDataGridView.Rows(22).Cells(1).Value = currentRowX(1)
                                    MainForm.C6WornDataGridView.Rows(22).Cells(4).Value = currentRowX(2)
                            End Select

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' The exception message is placed inside the box text as it stands.
                            ' After the box is dismissed, the While loop continues with the next
                            ' line.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End With
            Finally
                ' Disposing here releases the file before it is opened again below to read the raw
                ' text.
                If Not MyReader Is Nothing Then MyReader.Dispose()
            End Try

            ' The raw-text tab caption uses the character name without the server, followed by the
            ' file's last write time as formatted by CStr.
            Dim InvInformation As FileInfo = My.Computer.FileSystem.GetFileInfo(FileLocation)
            MainForm.C6RawInventoryTabPage.Text = CharacterName(6) & "-Inventory.txt " & CStr(InvInformation.LastWriteTime)
            ' The file is read a second time in full so the rich text box shows it exactly as
            ' stored, including lines the parser skipped or rejected.
            Dim MyStreamReader As New StreamReader(FileLocation)
            MainForm.C6InventoryRichTextBox.Text = MyStreamReader.ReadToEnd
            MyStreamReader.Close()
            ' The flag is set after any successful parse, even if the file held no shared-bank
            ' lines. Any inventory load run after this call will therefore keep SharedBank lines
            ' out of the table.
            SharedWrite = True
        Else
            ' When the file is missing, no table rows are added, the grid stays empty and
            ' SharedWrite keeps its current value.
            MainForm.C6InventoryRichTextBox.Text = "The file " & FileLocation & " cannot be found."

            Dim InvInformation2 As FileInfo = My.Computer.FileSystem.GetFileInfo(FileLocation)
            MainForm.C6RawInventoryTabPage.Text = CharacterName(6) & "-Inventory.txt (not found)"
        End If
        MainForm.TabControlInventory.TabPages.Insert(5, MainForm.C6TabPage)   'causes tabpage to shift if earlier character is missing

    End Sub

    ''' <summary>
    ''' Loads the real-estate file for slot 6 into the same Items table, using the same
    ''' tab-delimited parse and per-line error handling as the inventory loader. It does not touch
    ''' the worn grid, SharedWrite or the tab page order.
    ''' </summary>
    Public Sub LoadC6REFile()


        If CharacterName(6) = "" Then
            Exit Sub
        End If

        Dim currentRow As DataSet1.ItemsRow
        ' The file name pattern is Name_Server-RealEstate.txt inside EQFolderLocation.
        Dim FileLocation As String = EQFolderLocation & "\" & CharacterName(6) & "_" & CharacterServer(6) & "-RealEstate.txt"

        If File.Exists(FileLocation) Then


            ' The reader is disposed in the Finally block whether the loop finishes or an
            ' exception escapes.
            Dim MyReader As New  _
            Microsoft.VisualBasic.FileIO.TextFieldParser(FileLocation)

            Try
                With MyReader
                    .TextFieldType = FieldType.Delimited
                    .Delimiters = New String() {ControlChars.Tab}
                    ' Loop through the fields in the file. 
                    ' If EOF is reached, the While loop is exited.
                    While Not .EndOfData
                        ' As in the inventory loader, only malformed lines are caught here. A line
                        ' with fewer than seven fields, or a count CShort cannot convert, ends the
                        ' method with an exception after the reader is disposed.
                        Try
                            ' Read the current line and get the fields.
                            Dim currentRowX() As String = .ReadFields()
                            Dim currentField As String = currentRowX(0)

                            ' Column order in this file differs from the inventory file. Field 0
                            ' is location, 1 is the real-estate name, 2 is the item name, 3 is the
                            ' owner, 5 is the ID and 6 is the count. Field 4 is not read.
                            currentRow = MainForm.DataSet1.Items.NewItemsRow
                            currentRow.FileName = CharacterName(6) & " (Real Estate)"
                            currentRow.Name = currentRowX(2)
                            currentRow.ID = currentRowX(5)
                            ' This skips conversion for the header line, whose count column
                            ' contains the literal text "Count".
                            If currentRowX(6) <> "Count" Then
                                currentRow.Count = CShort(currentRowX(6))
                            End If
                            currentRow.Location = currentRowX(0)
                            currentRow.REName = currentRowX(1)
                            currentRow.REOwner = currentRowX(3)

                            ' There is no "Empty" or shared-bank filter here, so every non-header
                            ' line is added to the table.
                            If currentRow.Location <> "RealEstateLocation" Then 'only add non-header
                                MainForm.DataSet1.Items.Rows.Add(currentRow)
                            End If

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End With
            Finally
                If Not MyReader Is Nothing Then MyReader.Dispose()
            End Try

            ' The tab caption shows the character name and the file's last write time, formatted
            ' by CStr.
            Dim InvInformation As FileInfo = My.Computer.FileSystem.GetFileInfo(FileLocation)
            MainForm.C6RawRETabPage.Text = CharacterName(6) & "-RealEstate.txt " & CStr(InvInformation.LastWriteTime)
            ' The whole file is loaded into the rich text box as raw text, separately from the
            ' parsed rows.
            Dim MyStreamReader As New StreamReader(FileLocation)
            MainForm.C6RERichTextBox.Text = MyStreamReader.ReadToEnd
            MyStreamReader.Close()
        Else
            ' When the file is missing, no rows are added and only the text box and caption report
            ' it.
            MainForm.C6RERichTextBox.Text = "The file " & FileLocation & " cannot be found."

            Dim InvInformation2 As FileInfo = My.Computer.FileSystem.GetFileInfo(FileLocation)
            MainForm.C6RawRETabPage.Text = CharacterName(6) & "-RealEstate.txt (not found)"
        End If

    End Sub

End Module
