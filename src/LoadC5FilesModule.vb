''' <summary>
''' Reads a character's tab-delimited inventory and real-estate exports from EQFolderLocation, named
''' from entry 5 of CharacterName and CharacterServer, and appends one MainForm.DataSet1.Items row
''' per data line. Each row is tagged with a FileName that later gathering, filtering and searching
''' rely on. LoadC5InvFile also places worn items into a fixed 23-row layout in C5WornDataGridView,
''' shows the raw file and its write time, sets the shared SharedWrite flag, and inserts C5TabPage
''' into TabControlInventory. LoadC5REFile fills only Items and the raw real-estate tab. Neither
''' removes existing Items rows, and both skip malformed lines after showing a message box.
''' </summary>
Module LoadC5FilesModule

    ''' <summary>
    ''' The worn grid is cleared on every call, but everything else runs only when entry 5 of
    ''' CharacterName is non-empty. Each file line takes two independent paths: it may be added to
    ''' the Items table if it passes the header, Empty and shared filters, and it always goes
    ''' through the Select Case into the worn grid. So a worn slot whose Name is "Empty" still shows
    ''' "Empty" in the grid even though it never reaches Items. The routine ends by setting
    ''' SharedWrite to True, so calling it again skips the &lt;shared&gt; rows that the first call
    ''' added.
    ''' </summary>
    Sub LoadC5InvFile()

        Dim NewInventoryRow As DataSet1.ItemsRow 'Object to hold the rows that will be added to the Master Inventory table
        ' Each inventory line must split into at least five tab-separated fields, read as
        ' Location, Name, ID, Count and Slot. A shorter line raises IndexOutOfRangeException,
        ' which the MalformedLineException handler below does not catch.
        Dim CurrentRow As String() 'Object to store all of the fields for eac row that is read in.

        'Variables used to track if the first of a slot that exists twice in the C5Worn DGV is added.
        Dim C5LeftEar As Boolean = 0
        ' False converts to 0 and True to -1, so the later "= 0" tests mean "not used yet". Each
        ' flag sends the first matching line to the left-side grid row and every later one to the
        ' right-side row.
        Dim C5EarSlot1 As Boolean = 0
        ' The two ear slot flags are also forced True when a Head line is read; see the Head case.
        Dim C5EarSlot2 As Boolean = 0
        Dim C5LeftWrist As Boolean = 0
        ' The three wrist slot flags are also forced True by the second Wrist line, not only by
        ' their own first slot line.
        Dim C5WristSlot1 As Boolean = 0
        Dim C5WristSlot2 As Boolean = 0
        Dim C5WristSlot3 As Boolean = 0
        Dim C5LeftFinger As Boolean = 0
        ' The finger slot flags are forced True by the second Fingers line, in the same way as the
        ' wrist flags.
        Dim C5FingerSlot1 As Boolean = 0
        Dim C5FingerSlot2 As Boolean = 0

        ' Keeps column headers on one line. The grid is then emptied even when no character is
        ' set, so a missing name or a missing file leaves it with no rows.
        MainForm.C5WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        MainForm.C5WornDataGridView.Rows.Clear() 'Clear current rows on the C5WornDataGridView

        'C5
        If CharacterName(5) <> "" Then
            ' The caption reads "Name [Server]"; for example, "Aria" and "East" give "Aria
            ' [East]".
            MainForm.C5TabPage.Text = CharacterName(5) & " [" & CharacterServer(5) & "]"
            ' For the same values, the path is EQFolderLocation followed by
            ' "\Aria_East-Inventory.txt".
            Dim C5InvFile As String = EQFolderLocation & "\" & CharacterName(5) & "_" & CharacterServer(5) & "-Inventory.txt" 'Sets the location of the Inventory file for this character

            ' When the file is missing, the grid keeps zero rows, nothing is added to Items, and
            ' SharedWrite is left unchanged.
            If IO.File.Exists(C5InvFile) Then 'Checks to see if the Inventory file exists

                'Add the proper number of rows the the C5Worn TabPage
                Dim RowNumber As Short
                ' The one-element array gives each new row an empty first cell; all other cells
                ' start unset.
                Dim DefaultString As String() = {""}
                ' Exactly 23 rows are needed because the Select Case below writes to indices 0
                ' through 22, from Left Ear at row 0 to Ammo at row 22. If a slot row is added
                ' there, this bound must rise with it, or the Rows(n) access throws
                ' ArgumentOutOfRangeException, which is not caught here.
                For RowNumber = 1 To 23
                    MainForm.C5WornDataGridView.Rows.Add(DefaultString)
                Next

                'Parse Inventory File 
                Using Readerinv As New FileIO.TextFieldParser(C5InvFile)
                    Readerinv.TextFieldType = FileIO.FieldType.Delimited
                    ' Tab is the only delimiter. A line that the parser cannot split, for example
                    ' because of an unbalanced quoted field, raises MalformedLineException instead
                    ' of returning fields.
                    Readerinv.Delimiters = New String() {vbTab}

                    'Read each line of the Inventory file one at a time
                    Do While Readerinv.EndOfData = False
                        Try
                            ' ReadFields consumes one line and returns its fields. The parser
                            ' skips blank lines on its own, so EndOfData is the loop's only exit.
                            CurrentRow = Readerinv.ReadFields

                            ' NewItemsRow only builds a detached row with the table's schema. The
                            ' row joins the table only if the Rows.Add below runs; otherwise it is
                            ' simply dropped at the next iteration.
                            NewInventoryRow = MainForm.DataSet1.Items.NewItemsRow 'Create new row in the Master Inventory table

                            'Set the proper filename for the file. This will be used when gathering, filtering and searching data.
                            If Len(CurrentRow(0)) > 9 Then
                                ' The Len > 9 guard above is what makes Substring(0, 10) legal,
                                ' because it needs at least ten characters. For example,
                                ' "SharedBank1" (11 characters) starts with "SharedBank" and gets
                                ' "<shared>", while "Ear" (3 characters) falls to the outer Else.
                                If CurrentRow(0).Substring(0, 10) = "SharedBank" Then
                                    ' "<shared>" is the exact marker the SharedWrite test below
                                    ' compares against, so shared-bank rows carry no character
                                    ' name.
                                    NewInventoryRow.FileName = "<shared>"
                                Else
                                    ' This branch covers long locations that do not start with
                                    ' SharedBank, such as "Shoulders-Slot1".
                                    NewInventoryRow.FileName = CharacterName(5) & " (Inventory)"
                                End If
                            Else
                                NewInventoryRow.FileName = CharacterName(5) & " (Inventory)"
                            End If

                            'Move the data to the new Master Inventory table row
                            NewInventoryRow.Location = CurrentRow(0)
                            ' Location (column 0) is assigned just above. These columns are copied
                            ' verbatim even from the header line, which is filtered out only at
                            ' the add step.
                            NewInventoryRow.Name = CurrentRow(1)
                            NewInventoryRow.ID = CurrentRow(2)
                            ' The header line holds the literal "Count" in this column. Skipping
                            ' it keeps the column title out of Count; the header row is discarded
                            ' anyway by the Location test below.
                            If CurrentRow(3) <> "Count" Then NewInventoryRow.Count = CurrentRow(3)
                            NewInventoryRow.Slot = CurrentRow(4)

                            'Add the item if it is not an empty slot and if it was not from a shared file if that file was already imported
                            If NewInventoryRow.Location <> "Location" AndAlso NewInventoryRow.Name <> "Empty" Then
                                ' SharedWrite becomes True only at the end of a successful file
                                ' load. From then on, every "<shared>" row is skipped, so only
                                ' loads made while it was False add shared-bank items. Empty rows
                                ' and the "Location" header are already excluded by the enclosing
                                ' test.
                                If SharedWrite = True And NewInventoryRow.FileName = "<shared>" Then
                                    ' Do not add shared items if the shared inventory was already imported
                                Else
                                    ' Rows are only appended. Nothing in this routine deletes
                                    ' earlier Items rows, so a second call adds this character's
                                    ' non-shared items again.
                                    MainForm.DataSet1.Items.Rows.Add(NewInventoryRow)
                                End If
                            End If

                            'Import the items proper DGV
                            Select Case CurrentRow(0)
                                ' Every case follows the same column layout: column 0 holds the
                                ' slot label, 1 the item name and 4 the item ID. Augment slot N
                                ' puts its name at column 1+4N and its ID at 4+4N; for example,
                                ' Slot2 uses columns 9 and 12, and Slot3 uses 13 and 16. Locations
                                ' with no case, such as SharedBank entries or the "Location"
                                ' header, leave the grid untouched.
                                Case "Ear"
                                    ' The first Ear line fills row 0 (Left Ear) and any later one
                                    ' overwrites row 3 (Right Ear). Left and right are therefore
                                    ' decided purely by order in the file.
                                    If C5LeftEar = 0 Then
                                        MainForm.C5WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C5WornDataGridView.Rows(0).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(0).Cells(4).Value = CurrentRow(2)
                                        C5LeftEar = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C5WornDataGridView.Rows(3).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(3).Cells(4).Value = CurrentRow(2)
                                    End If
                                Case "Ear-Slot1"
                                    ' Ear-Slot lines go to the left ear while their flag is False.
                                    ' The flag turns True after the first such line or when a Head
                                    ' line is read.
                                    If C5EarSlot1 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(0).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(0).Cells(8).Value = CurrentRow(2)
                                        C5EarSlot1 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(3).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(3).Cells(8).Value = CurrentRow(2)
                                    End If
                                Case "Ear-Slot2"
                                    If C5EarSlot2 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(0).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(0).Cells(12).Value = CurrentRow(2)
                                        C5EarSlot2 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(3).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(3).Cells(12).Value = CurrentRow(2)
                                    End If
                                Case "Head"
                                    ' Rows 1 and 2 sit between the two ear rows to match the file
                                    ' order this code expects. Single-instance slots like this
                                    ' always overwrite their fixed row, so a repeated Head line
                                    ' keeps only the last item.
                                    MainForm.C5WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C5WornDataGridView.Rows(1).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(1).Cells(4).Value = CurrentRow(2)
                                    ' In the expected order, Head comes between the two ears, so
                                    ' marking both ear slot flags here sends every later Ear-Slot
                                    ' line to row 3. For example, with the order Ear, Head, Face,
                                    ' Ear, Ear-Slot1, the flag would still be False without these
                                    ' lines, and Ear-Slot1 would land in row 0.
                                    C5EarSlot1 = True
                                    C5EarSlot2 = True
                                Case "Head-Slot1"
                                    MainForm.C5WornDataGridView.Rows(1).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(1).Cells(8).Value = CurrentRow(2)
                                Case "Head-Slot2"
                                    MainForm.C5WornDataGridView.Rows(1).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(1).Cells(12).Value = CurrentRow(2)
                                Case "Head-Slot3"
                                    ' Only Head, Chest, Arms, Wrist, Legs, Hands and Feet have a
                                    ' Slot3 case, so columns 13 and 16 stay empty on every other
                                    ' row.
                                    MainForm.C5WornDataGridView.Rows(1).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(1).Cells(16).Value = CurrentRow(2)
                                Case "Face"
                                    MainForm.C5WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C5WornDataGridView.Rows(2).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(2).Cells(4).Value = CurrentRow(2)
                                Case "Face-Slot1"
                                    MainForm.C5WornDataGridView.Rows(2).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(2).Cells(8).Value = CurrentRow(2)
                                Case "Face-Slot2"
                                    MainForm.C5WornDataGridView.Rows(2).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(2).Cells(12).Value = CurrentRow(2)
                                Case "Chest"
                                    MainForm.C5WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C5WornDataGridView.Rows(4).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(4).Cells(4).Value = CurrentRow(2)
                                Case "Chest-Slot1"
                                    MainForm.C5WornDataGridView.Rows(4).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(4).Cells(8).Value = CurrentRow(2)
                                Case "Chest-Slot2"
                                    MainForm.C5WornDataGridView.Rows(4).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(4).Cells(12).Value = CurrentRow(2)
                                Case "Chest-Slot3"
                                    MainForm.C5WornDataGridView.Rows(4).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(4).Cells(16).Value = CurrentRow(2)
                                Case "Neck"
                                    MainForm.C5WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C5WornDataGridView.Rows(5).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(5).Cells(4).Value = CurrentRow(2)
                                Case "Neck-Slot1"
                                    MainForm.C5WornDataGridView.Rows(5).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(5).Cells(8).Value = CurrentRow(2)
                                Case "Neck-Slot2"
                                    MainForm.C5WornDataGridView.Rows(5).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(5).Cells(12).Value = CurrentRow(2)
                                Case "Arms"
                                    MainForm.C5WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C5WornDataGridView.Rows(6).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(6).Cells(4).Value = CurrentRow(2)
                                Case "Arms-Slot1"
                                    MainForm.C5WornDataGridView.Rows(6).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(6).Cells(8).Value = CurrentRow(2)
                                Case "Arms-Slot2"
                                    MainForm.C5WornDataGridView.Rows(6).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(6).Cells(12).Value = CurrentRow(2)
                                Case "Arms-Slot3"
                                    MainForm.C5WornDataGridView.Rows(6).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(6).Cells(16).Value = CurrentRow(2)
                                Case "Back"
                                    MainForm.C5WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C5WornDataGridView.Rows(7).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(7).Cells(4).Value = CurrentRow(2)
                                Case "Back-Slot1"
                                    MainForm.C5WornDataGridView.Rows(7).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(7).Cells(8).Value = CurrentRow(2)
                                Case "Back-Slot2"
                                    MainForm.C5WornDataGridView.Rows(7).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(7).Cells(12).Value = CurrentRow(2)
                                Case "Waist"
                                    MainForm.C5WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C5WornDataGridView.Rows(8).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(8).Cells(4).Value = CurrentRow(2)
                                Case "Waist-Slot1"
                                    MainForm.C5WornDataGridView.Rows(8).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(8).Cells(8).Value = CurrentRow(2)
                                Case "Waist-Slot2"
                                    MainForm.C5WornDataGridView.Rows(8).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(8).Cells(12).Value = CurrentRow(2)
                                Case "Shoulders"
                                    MainForm.C5WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C5WornDataGridView.Rows(9).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(9).Cells(4).Value = CurrentRow(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C5WornDataGridView.Rows(9).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(9).Cells(8).Value = CurrentRow(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C5WornDataGridView.Rows(9).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(9).Cells(12).Value = CurrentRow(2)
                                Case "Wrist"
                                    ' Left and right wrist are decided by order alone: the first
                                    ' Wrist line fills row 10 and any later one fills row 11.
                                    If C5LeftWrist = 0 Then
                                        MainForm.C5WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C5WornDataGridView.Rows(10).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(10).Cells(4).Value = CurrentRow(2)
                                        C5LeftWrist = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C5WornDataGridView.Rows(11).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(11).Cells(4).Value = CurrentRow(2)
                                        ' Unlike the ears, the slot flags are forced here, on the
                                        ' second Wrist line, so any slot line after the right
                                        ' wrist goes to row 11 even if the left wrist had no
                                        ' slots. For example, with Wrist, Wrist, Wrist-Slot1, the
                                        ' flag is already True, so Wrist-Slot1 lands in row 11.
                                        C5WristSlot1 = True
                                        C5WristSlot2 = True
                                        C5WristSlot3 = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' This flag becomes True either after the first Wrist-Slot1
                                    ' line or after the second Wrist line. Any further lines
                                    ' overwrite row 11.
                                    If C5WristSlot1 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(10).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(10).Cells(8).Value = CurrentRow(2)
                                        C5WristSlot1 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(11).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(11).Cells(8).Value = CurrentRow(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If C5WristSlot2 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(10).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(10).Cells(12).Value = CurrentRow(2)
                                        C5WristSlot2 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(11).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(11).Cells(12).Value = CurrentRow(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If C5WristSlot3 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(10).Cells(13).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(10).Cells(16).Value = CurrentRow(2)
                                        C5WristSlot3 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(11).Cells(13).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(11).Cells(16).Value = CurrentRow(2)
                                    End If
                                Case "Legs"
                                    MainForm.C5WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C5WornDataGridView.Rows(12).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(12).Cells(4).Value = CurrentRow(2)
                                Case "Legs-Slot1"
                                    MainForm.C5WornDataGridView.Rows(12).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(12).Cells(8).Value = CurrentRow(2)
                                Case "Legs-Slot2"
                                    MainForm.C5WornDataGridView.Rows(12).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(12).Cells(12).Value = CurrentRow(2)
                                Case "Legs-Slot3"
                                    MainForm.C5WornDataGridView.Rows(12).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(12).Cells(16).Value = CurrentRow(2)
                                Case "Hands"
                                    MainForm.C5WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C5WornDataGridView.Rows(13).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(13).Cells(4).Value = CurrentRow(2)
                                Case "Hands-Slot1"
                                    MainForm.C5WornDataGridView.Rows(13).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(13).Cells(8).Value = CurrentRow(2)
                                Case "Hands-Slot2"
                                    MainForm.C5WornDataGridView.Rows(13).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(13).Cells(12).Value = CurrentRow(2)
                                Case "Hands-Slot3"
                                    MainForm.C5WornDataGridView.Rows(13).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(13).Cells(16).Value = CurrentRow(2)
                                Case "Charm"
                                    MainForm.C5WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C5WornDataGridView.Rows(14).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(14).Cells(4).Value = CurrentRow(2)
                                Case "Charm-Slot1"
                                    MainForm.C5WornDataGridView.Rows(14).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(14).Cells(8).Value = CurrentRow(2)
                                Case "Charm-Slot2"
                                    MainForm.C5WornDataGridView.Rows(14).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(14).Cells(12).Value = CurrentRow(2)
                                Case "Feet"
                                    MainForm.C5WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C5WornDataGridView.Rows(15).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(15).Cells(4).Value = CurrentRow(2)
                                Case "Feet-Slot1"
                                    MainForm.C5WornDataGridView.Rows(15).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(15).Cells(8).Value = CurrentRow(2)
                                Case "Feet-Slot2"
                                    MainForm.C5WornDataGridView.Rows(15).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(15).Cells(12).Value = CurrentRow(2)
                                Case "Feet-Slot3"
                                    MainForm.C5WornDataGridView.Rows(15).Cells(13).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(15).Cells(16).Value = CurrentRow(2)
                                Case "Fingers"
                                    ' Fingers follow the wrist pattern: the first line fills row
                                    ' 16 (Left Finger) and any later one fills row 17 (Right
                                    ' Finger).
                                    If C5LeftFinger = 0 Then
                                        MainForm.C5WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C5WornDataGridView.Rows(16).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(16).Cells(4).Value = CurrentRow(2)
                                        C5LeftFinger = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C5WornDataGridView.Rows(17).Cells(1).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(17).Cells(4).Value = CurrentRow(2)
                                        ' Forcing both finger slot flags here routes every
                                        ' Fingers-Slot line read after the second finger into row
                                        ' 17.
                                        C5FingerSlot1 = True
                                        C5FingerSlot2 = True
                                    End If
                                Case "Fingers-Slot1"
                                    ' Only Slot1 and Slot2 exist for fingers, so columns 13 and 16
                                    ' of rows 16 and 17 are never written.
                                    If C5FingerSlot1 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(16).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(16).Cells(8).Value = CurrentRow(2)
                                        C5FingerSlot1 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(17).Cells(5).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(17).Cells(8).Value = CurrentRow(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If C5FingerSlot2 = 0 Then
                                        MainForm.C5WornDataGridView.Rows(16).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(16).Cells(12).Value = CurrentRow(2)
                                        C5FingerSlot2 = True
                                    Else
                                        MainForm.C5WornDataGridView.Rows(17).Cells(9).Value = CurrentRow(1)
                                        MainForm.C5WornDataGridView.Rows(17).Cells(12).Value = CurrentRow(2)
                                    End If
                                ' Power Source and Ammo have no augment cases, so only columns 0,
                                ' 1 and 4 of rows 18 and 22 are ever written.
                                Case "Power Source"
                                    MainForm.C5WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C5WornDataGridView.Rows(18).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(18).Cells(4).Value = CurrentRow(2)
                                Case "Primary"
                                    MainForm.C5WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C5WornDataGridView.Rows(19).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(19).Cells(4).Value = CurrentRow(2)
                                Case "Primary-Slot1"
                                    MainForm.C5WornDataGridView.Rows(19).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(19).Cells(8).Value = CurrentRow(2)
                                Case "Primary-Slot2"
                                    MainForm.C5WornDataGridView.Rows(19).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(19).Cells(12).Value = CurrentRow(2)
                                Case "Secondary"
                                    MainForm.C5WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C5WornDataGridView.Rows(20).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(20).Cells(4).Value = CurrentRow(2)
                                Case "Secondary-Slot1"
                                    MainForm.C5WornDataGridView.Rows(20).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(20).Cells(8).Value = CurrentRow(2)
                                Case "Secondary-Slot2"
                                    MainForm.C5WornDataGridView.Rows(20).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(20).Cells(12).Value = CurrentRow(2)
                                Case "Range"
                                    MainForm.C5WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C5WornDataGridView.Rows(21).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(21).Cells(4).Value = CurrentRow(2)
                                Case "Range-Slot1"
                                    MainForm.C5WornDataGridView.Rows(21).Cells(5).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(21).Cells(8).Value = CurrentRow(2)
                                Case "Range-Slot2"
                                    MainForm.C5WornDataGridView.Rows(21).Cells(9).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(21).Cells(12).Value = CurrentRow(2)
                                Case "Ammo"
                                    ' Ammo uses index 22, the highest row written, which is why
                                    ' exactly 23 rows are added before parsing.
                                    MainForm.C5WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C5WornDataGridView.Rows(22).Cells(1).Value = CurrentRow(1)
                                    MainForm.C5WornDataGridView.Rows(22).Cells(4).Value = CurrentRow(2)

                            End Select
                        Catch ex As FileIO.MalformedLineException
                            ' Only MalformedLineException is caught, and the loop then continues
                            ' with the next line. The exception's Message text follows "Line "
                            ' verbatim. Any other exception, such as one from a line with too few
                            ' fields, leaves both the loop and the routine.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    Loop
                End Using

                'Write the contents of the Inventory File to the Raw Inventory TextBox
                Dim RawInventoryFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C5InvFile)
                ' CStr formats LastWriteTime using the current culture, so the caption text
                ' depends on the machine's regional settings.
                MainForm.C5RawInventoryTabPage.Text = CharacterName(5) & ("-Inventory.txt ") & CStr(RawInventoryFile.LastWriteTime)
                ' The file is read a second time, in full, for the raw text view. The
                ' TextFieldParser has already been disposed when the Using block ended.
                Dim readInv As New IO.StreamReader(C5InvFile)
                MainForm.C5InventoryRichTextBox.Text = (readInv.ReadToEnd)
                readInv.Close()
                ' This is set only after a file was found and parsed, and nothing here resets it.
                ' While it stays True, later "<shared>" rows are skipped.
                SharedWrite = True
            Else
                ' The message shows the full path that was tried, which makes a wrong
                ' EQFolderLocation or name easy to spot.
                MainForm.C5InventoryRichTextBox.Text = "The file " & C5InvFile & " cannot be found."
                Dim RawInventoryFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C5InvFile)
                ' Unlike the found case, this caption has no timestamp and no trailing space
                ' before the suffix.
                MainForm.C5RawInventoryTabPage.Text = CharacterName(5) & ("-Inventory.txt") & (" (not found)")
            End If
            'Add the Character's tab to the main TabControlInventory TabControl.
            MainForm.TabControlInventory.TabPages.Insert(4, MainForm.C5TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard, path scheme and per-line parsing as LoadC5InvFile, but with the
    ''' real-estate column order and the FileName suffix " (Real Estate)". It touches no grid,
    ''' ignores and never sets SharedWrite, and does not insert C5TabPage. Rows are only appended,
    ''' so calling it twice adds the real-estate items twice.
    ''' </summary>
    Sub LoadC5REFile()

        If CharacterName(5) <> "" Then
            Dim NewInventoryRow As DataSet1.ItemsRow 'Object to hold the rows that will be added to the Master Inventory table
            ' Each line needs at least seven fields, because column 6 is read. Column 4 is not
            ' used by anything here.
            Dim CurrentRow As String()


            ' For "Aria" on "East", the path ends in "\Aria_East-RealEstate.txt".
            Dim C5RealEstateFile As String = EQFolderLocation & "\" & CharacterName(5) & "_" & CharacterServer(5) & "-RealEstate.txt" 'Sets the location of the Real Estate file for this character

            ' If the file is missing, only the raw tab's text and caption change, and Items is
            ' left untouched.
            If IO.File.Exists(C5RealEstateFile) Then
                'Parse Real Estate File 
                Using ReaderInv As New FileIO.TextFieldParser(C5RealEstateFile)
                    ReaderInv.TextFieldType = FileIO.FieldType.Delimited
                    ReaderInv.Delimiters = New String() {vbTab}

                    'Read each line of the Real Estate file one at a time
                    Do While ReaderInv.EndOfData = False
                        Try
                            ' ReadFields consumes one line; blank lines are skipped by the parser,
                            ' so EndOfData is the only exit.
                            CurrentRow = ReaderInv.ReadFields

                            ' The detached row is added only if the header test below passes;
                            ' otherwise it is dropped at the next iteration.
                            NewInventoryRow = MainForm.DataSet1.Items.NewItemsRow 'Create new row in the Master Inventory table

                            'Move the data to the new Master Inventory table row
                            NewInventoryRow.FileName = CharacterName(5) & (" (Real Estate)")
                            ' Column map for this file: 0 Location, 1 REName, 2 Name, 3 REOwner, 5
                            ' ID, 6 Count. Both FileName and Location are set for every line,
                            ' including the header.
                            NewInventoryRow.Name = CurrentRow(2)
                            NewInventoryRow.ID = CurrentRow(5)
                            ' The header line carries "Count" in column 6, so that text is kept
                            ' out of Count.
                            If CurrentRow(6) <> "Count" Then NewInventoryRow.Count = CurrentRow(6)
                            NewInventoryRow.Location = CurrentRow(0)
                            NewInventoryRow.REName = CurrentRow(1)
                            NewInventoryRow.REOwner = CurrentRow(3)

                            'Add this entry to the Master Inventory Table if it is not the header line
                            If CurrentRow(0) <> "RealEstateLocation" Then
                                ' Only the header line, whose column 0 is "RealEstateLocation", is
                                ' filtered. Unlike the inventory file, rows whose Name is "Empty"
                                ' and shared locations are still added here.
                                MainForm.DataSet1.Items.Rows.Add(NewInventoryRow)
                            End If
                        Catch ex As FileIO.MalformedLineException
                            ' Only malformed lines are reported and skipped. Any other exception,
                            ' such as one from a line with fewer than seven fields, ends the
                            ' routine.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    Loop
                End Using

                'Write the contents of the Real Estate File to the Raw Real Estate Files TextBox
                Dim RawREFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C5RealEstateFile)
                ' The caption combines the file name with its last write time, formatted by CStr
                ' in the current culture.
                MainForm.C5RawRETabPage.Text = CharacterName(5) & ("-RealEstate.txt ") & CStr(RawREFile.LastWriteTime)
                ' The file is read again in full for the raw text view, after the parser's Using
                ' block has released it.
                Dim readInv As New IO.StreamReader(C5RealEstateFile)
                MainForm.C5RERichTextBox.Text = (readInv.ReadToEnd)
                readInv.Close()
            Else 'If Real Estate file doesn't exist
                ' The full path tried is shown, so a wrong folder or name can be seen directly.
                MainForm.C5RERichTextBox.Text = ("The file " & C5RealEstateFile & (" cannot be found."))
                Dim RawREFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(C5RealEstateFile)
                ' The caption marks the file as not found, without a timestamp.
                MainForm.C5RawRETabPage.Text = CharacterName(5) & ("-RealEstate.txt") & (" (not found)")
            End If
        End If

    End Sub

End Module
