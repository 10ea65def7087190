''' <summary>
''' Loads the text exports for the character at index 10 of CharacterName and CharacterServer into
''' MainForm. LoadC10InvFile parses the tab-separated inventory file, adds each non-header,
''' non-empty item to the DataSet1.Items table, copies worn items and their augments into
''' C10WornDataGridView, shows the raw file text and inserts the character's tab into
''' TabControlInventory. LoadC10REFile does the same table and raw-text work for the real-estate
''' file, with no grid and no tab insertion. Both methods do nothing when the character name is
''' empty, and both read their file twice: once through TextFieldParser for the rows, then whole for
''' the raw text box. LoadC10InvFile sets SharedWrite to True after a successful load, and while it
''' stays True, later runs of that method skip SharedBank rows.
''' </summary>
Module LoadC10FilesModule

    ''' <summary>
    ''' Builds the worn-gear grid and the Items rows from the Inventory file. Grid rows are fixed by
    ''' slot: 0 left ear, 1 head, 2 face, 3 right ear, 4 chest, 5 neck, 6 arms, 7 back, 8 waist, 9
    ''' shoulders, 10 and 11 wrists, 12 legs, 13 hands, 14 charm, 15 feet, 16 and 17 fingers, 18
    ''' power source, 19 primary, 20 secondary, 21 range, 22 ammo. Column 0 holds the slot label, 1
    ''' the item name and 4 its ID. Augments 1 to 3 put their name and ID in columns 5/8, 9/12 and
    ''' 13/16.
    ''' </summary>
    Public Sub LoadC10InvFile()
        ' One parsed line. Index 0 is the location, 1 the item name, 2 the ID, 3 the count and 4
        ' the slot, so every line needs at least five fields.
        Dim fields As String()
        ' A fresh Items row is made for every line but joins the table only if it passes the
        ' filters below. Otherwise it is dropped.
        Dim currentRow As DataSet1.ItemsRow


        ' The paired slots (ears, wrists, fingers) use one flag per item to tell the first line of
        ' that location from the second. The first line fills the left row and the second fills
        ' the right row.
        Dim EarsFilled As Boolean = False
        ' Each ear augment flag is set by the first Ear-Slot line of that number or by the Head
        ' line. After that, augments of that number go to row 3 instead of row 0.
        Dim EarSlot1Filled As Boolean = False
        Dim EarSlot2Filled As Boolean = False
        Dim WristsFilled As Boolean = False
        ' Augment flags are kept per slot number and apart from the item flag. The second Wrist or
        ' Fingers line sets its augment flags, so augments go to the row of the item they follow.
        Dim WristSlot1Filled As Boolean = False
        Dim WristSlot2Filled As Boolean = False
        Dim WristSlot3Filled As Boolean = False
        Dim FingersFilled As Boolean = False
        Dim FingerSlot1Filled As Boolean = False
        Dim FingerSlot2Filled As Boolean = False


        MainForm.C10WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
        ' Clearing first makes a repeat call start from an empty grid instead of appending 23 more
        ' rows. When the file is missing, the grid stays empty because rows are added only in the
        ' found branch.
        MainForm.C10WornDataGridView.Rows.Clear()


        ' Each added row gets this one-element array, so only its first cell starts out holding an
        ' empty string.
        Dim NewWornRow As String() = New String() {""}
        ' An empty name means nothing is loaded for this position. The tab caption is not set and
        ' the tab is not inserted.
        If CharacterName(10) <> "" Then
            ' For example, name Abc on server Xyz gives the caption "Abc [Xyz]".
            MainForm.C10TabPage.Text = CharacterName(10) & " [" & CharacterServer(10) & "]"

            ' With name Abc and server Xyz this is EQFolderLocation followed by
            ' "\Abc_Xyz-Inventory.txt". The same name and server pair also picks the RealEstate
            ' file below.
            Dim fileName As String = EQFolderLocation & "\" & CharacterName(10) & "_" & CharacterServer(10) & "-Inventory.txt"
            If System.IO.File.Exists(fileName) Then

                Dim i As Int16
                ' Twenty-three rows give indexes 0 to 22, and the highest used index is 22 for
                ' Ammo. The Select Case below writes by fixed index, so with fewer rows Rows.Item
                ' would throw for the later slots.
                For i = 1 To 23
                    MainForm.C10WornDataGridView.Rows.Add(NewWornRow)
                Next


                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                    fileName)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    ' A tab is the only delimiter, so locations with spaces, such as "Power
                    ' Source", stay one field.
                    MyReader.Delimiters = New String() {vbTab}

                    While Not MyReader.EndOfData
                        Try
                            ' ReadFields throws MalformedLineException for a line it cannot parse.
                            ' The Catch below reports it, and the loop moves on to the next line.
                            fields = MyReader.ReadFields()
                            currentRow = MainForm.DataSet1.Items.NewItemsRow
                            ' The length test guards Substring(0, 10), which throws on a string
                            ' shorter than ten characters. For example, "Ear" (3 characters) takes
                            ' the outer Else, while a location such as "SharedBank1" (11
                            ' characters) starts with "SharedBank" and becomes a shared row.
                            If Len(fields(0)) > 9 Then
                                If fields(0).Substring(0, 10) = "SharedBank" Then
                                    ' Shared-bank rows get the fixed FileName "<shared>" instead
                                    ' of the character's name. The SharedWrite test below checks
                                    ' for this value.
                                    currentRow.FileName = "<shared>"
                                Else
                                    currentRow.FileName = CharacterName(10) & " (Inventory)"
                                End If
                            Else
                                currentRow.FileName = CharacterName(10) & " (Inventory)"
                            End If
                            currentRow.Location = fields(0)
                            currentRow.Name = fields(1)
                            currentRow.ID = fields(2)
                            ' The header line has the column title "Count" in this field, so Count
                            ' stays unassigned for that row. The row itself is dropped a few lines
                            ' down anyway.
                            If fields(3) <> "Count" Then
                                currentRow.Count = fields(3)
                            End If
                            currentRow.Slot = fields(4)
                            ' There are three filters in turn. The header line is dropped by its
                            ' Location value "Location", empty slots by the Name "Empty", and
                            ' shared rows whenever SharedWrite is already True.
                            If currentRow.Location <> "Location" Then
                                If currentRow.Name <> "Empty" Then
                                    ' For example, SharedWrite True with FileName "<shared>" skips
                                    ' the row. SharedWrite False, or any character-owned row, adds
                                    ' it.
                                    If Not (SharedWrite And currentRow.FileName = "<shared>") Then
                                        MainForm.DataSet1.Items.Rows.Add(currentRow)
                                    End If
                                End If
                            End If

                            ' The grid is filled from every parsed line, whatever the filters
                            ' above decided. A worn slot whose Name is "Empty" therefore shows
                            ' "Empty", and locations that match no case, including the header's
                            ' "Location", leave the grid unchanged.
                            Select Case fields(0)
                                Case "Ear"
                                    ' For example, the first Ear line writes row 0 and sets the
                                    ' flag. Every later Ear line writes row 3, so a third Ear line
                                    ' would overwrite the second.
                                    If EarsFilled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(0).Value = "Left Ear"
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(4).Value = fields(2)
                                        EarsFilled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(0).Value = "Right Ear"
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(4).Value = fields(2)
                                    End If
                                Case "Ear-Slot1"
                                    ' Ear-Slot1 lines go to row 0 until the flag is set, either by
                                    ' the first Ear-Slot1 line or by a Head line. After that they
                                    ' go to row 3.
                                    If EarSlot1Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(8).Value = fields(2)
                                        EarSlot1Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(8).Value = fields(2)
                                    End If

                                Case "Ear-Slot2"
                                    If EarSlot2Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(0).Cells(12).Value = fields(2)
                                        EarSlot2Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(3).Cells(12).Value = fields(2)
                                    End If

                                ' Single slots like this one always write the same row, so a
                                ' repeated location overwrites the earlier values instead of using
                                ' another row.
                                Case "Head"
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(0).Value = "Head"
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(4).Value = fields(2)
                                    ' Setting both ear augment flags here sends every Ear-Slot
                                    ' line read after a Head line to row 3, even if the first ear
                                    ' had no augments. For example, the lines Ear, Head, Ear,
                                    ' Ear-Slot1 put that augment on row 3, beside the second ear.
                                    EarSlot1Filled = True
                                    EarSlot2Filled = True
                                Case "Head-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(8).Value = fields(2)
                                Case "Head-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(12).Value = fields(2)
                                ' Only Head, Chest, Arms, Wrist, Legs, Hands and Feet have a Slot3
                                ' case. For the other slots a Slot3 line matches nothing, and
                                ' columns 13 and 16 stay blank.
                                Case "Head-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(1).Cells(16).Value = fields(2)
                                Case "Face"
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(0).Value = "Face"
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(4).Value = fields(2)
                                Case "Face-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(8).Value = fields(2)
                                Case "Face-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(2).Cells(12).Value = fields(2)
                                Case "Chest"
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(0).Value = "Chest"
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(4).Value = fields(2)
                                Case "Chest-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(8).Value = fields(2)
                                Case "Chest-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(12).Value = fields(2)
                                Case "Chest-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(4).Cells(16).Value = fields(2)
                                Case "Neck"
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(0).Value = "Neck"
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(4).Value = fields(2)
                                Case "Neck-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(8).Value = fields(2)
                                Case "Neck-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(5).Cells(12).Value = fields(2)
                                Case "Arms"
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(0).Value = "Arms"
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(4).Value = fields(2)
                                Case "Arms-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(8).Value = fields(2)
                                Case "Arms-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(12).Value = fields(2)
                                Case "Arms-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(6).Cells(16).Value = fields(2)
                                Case "Back"
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(0).Value = "Back"
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(4).Value = fields(2)
                                Case "Back-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(8).Value = fields(2)
                                Case "Back-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(7).Cells(12).Value = fields(2)
                                Case "Waist"
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(0).Value = "Waist"
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(4).Value = fields(2)
                                Case "Waist-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(8).Value = fields(2)
                                Case "Waist-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(8).Cells(12).Value = fields(2)
                                Case "Shoulders"
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(0).Value = "Shoulders"
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(4).Value = fields(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(8).Value = fields(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(9).Cells(12).Value = fields(2)

                                Case "Wrist"
                                    ' The first Wrist line becomes Left Wrist on row 10. Any later
                                    ' Wrist line becomes Right Wrist on row 11.
                                    If WristsFilled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(4).Value = fields(2)
                                        WristsFilled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(4).Value = fields(2)
                                        ' For example, the lines Wrist, Wrist, Wrist-Slot2 put the
                                        ' augment on row 11, because the second Wrist line already
                                        ' set the Slot2 flag. The lines Wrist, Wrist-Slot1, Wrist,
                                        ' Wrist-Slot1 put one augment on each row.
                                        WristSlot1Filled = True
                                        WristSlot2Filled = True
                                        WristSlot3Filled = True
                                    End If

                                ' A Slot1 augment goes to row 10 until its flag is set, by the
                                ' first Slot1 line or by the second Wrist line, then to row 11.
                                Case "Wrist-Slot1"
                                    If WristSlot1Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(8).Value = fields(2)
                                        WristSlot1Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(8).Value = fields(2)
                                    End If

                                Case "Wrist-Slot2"
                                    If WristSlot2Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(12).Value = fields(2)
                                        WristSlot2Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(12).Value = fields(2)
                                    End If

                                Case "Wrist-Slot3"
                                    ' Slot3 follows the same switch as Slot1 and Slot2, moving the
                                    ' augment from columns 13/16 of row 10 to the same columns of
                                    ' row 11.
                                    If WristSlot3Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(13).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(10).Cells(16).Value = fields(2)
                                        WristSlot3Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(13).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(11).Cells(16).Value = fields(2)
                                    End If

                                Case "Legs"
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(0).Value = "Legs"
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(4).Value = fields(2)
                                Case "Legs-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(8).Value = fields(2)
                                Case "Legs-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(12).Value = fields(2)
                                Case "Legs-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(12).Cells(16).Value = fields(2)

                                Case "Hands"
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(0).Value = "Hands"
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(4).Value = fields(2)
                                Case "Hands-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(8).Value = fields(2)
                                Case "Hands-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(12).Value = fields(2)
                                Case "Hands-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(13).Cells(16).Value = fields(2)

                                Case "Charm"
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(0).Value = "Charm"
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(4).Value = fields(2)
                                Case "Charm-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(8).Value = fields(2)
                                Case "Charm-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(14).Cells(12).Value = fields(2)

                                Case "Feet"
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(0).Value = "Feet"
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(4).Value = fields(2)
                                Case "Feet-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(8).Value = fields(2)
                                Case "Feet-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(12).Value = fields(2)
                                Case "Feet-Slot3"
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(13).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(15).Cells(16).Value = fields(2)

                                Case "Fingers"
                                    ' Fingers work like Wrist, using rows 16 and 17 with labels
                                    ' Left Finger and Right Finger.
                                    If FingersFilled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(0).Value = "Left Finger"
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(4).Value = fields(2)
                                        FingersFilled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(0).Value = "Right Finger"
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(1).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(4).Value = fields(2)
                                        ' Only two finger augment flags exist because Fingers has
                                        ' no Slot3 case. Setting them here sends Fingers-Slot
                                        ' lines read after the second Fingers line to row 17.
                                        FingerSlot1Filled = True
                                        FingerSlot2Filled = True
                                    End If

                                ' The finger augment flags split rows 16 and 17 the same way the
                                ' wrist augments do, with the second Fingers line setting them.
                                Case "Fingers-Slot1"
                                    If FingerSlot1Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(8).Value = fields(2)
                                        FingerSlot1Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(5).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(8).Value = fields(2)
                                    End If

                                Case "Fingers-Slot2"
                                    If FingerSlot2Filled = False Then
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(16).Cells(12).Value = fields(2)
                                        FingerSlot2Filled = True
                                    Else
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(9).Value = fields(1)
                                        MainForm.C10WornDataGridView.Rows.Item(17).Cells(12).Value = fields(2)
                                    End If

                                ' Power Source has no augment cases, so any Power Source-Slot line
                                ' matches no case and changes nothing in the grid. The same holds
                                ' for Ammo below.
                                Case "Power Source"
                                    MainForm.C10WornDataGridView.Rows.Item(18).Cells(0).Value = "Power Source"
                                    MainForm.C10WornDataGridView.Rows.Item(18).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(18).Cells(4).Value = fields(2)

                                Case "Primary"
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(0).Value = "Primary"
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(4).Value = fields(2)
                                Case "Primary-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(8).Value = fields(2)
                                Case "Primary-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(19).Cells(12).Value = fields(2)

                                Case "Secondary"
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(0).Value = "Secondary"
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(4).Value = fields(2)
                                Case "Secondary-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(8).Value = fields(2)
                                Case "Secondary-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(20).Cells(12).Value = fields(2)

                                Case "Range"
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(0).Value = "Range"
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(4).Value = fields(2)
                                Case "Range-Slot1"
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(5).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(8).Value = fields(2)
                                Case "Range-Slot2"
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(9).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(21).Cells(12).Value = fields(2)

                                Case "Ammo"
                                    MainForm.C10WornDataGridView.Rows.Item(22).Cells(0).Value = "Ammo"
                                    MainForm.C10WornDataGridView.Rows.Item(22).Cells(1).Value = fields(1)
                                    MainForm.C10WornDataGridView.Rows.Item(22).Cells(4).Value = fields(2)

                            End Select


                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' The message uses the exception's Message text. Only this exception
                            ' type is handled here, so other failures, such as a line with fewer
                            ' than five fields, are not caught by this Try.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using
                ' The file's last-write time becomes part of the raw tab caption, for example
                ' "Abc-Inventory.txt " followed by the time converted to text.
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)

                MainForm.C10RawInventoryTabPage.Text = CharacterName(10) & "-Inventory.txt " & file.LastWriteTime

                Dim fileReader As String
                ' The parser is closed by this point, so the file is opened again and read whole.
                ' The raw text box shows every line unchanged, including the header and the Empty
                ' slots the table skipped.
                Using myStreamReader As New System.IO.StreamReader(fileName)
                    fileReader = myStreamReader.ReadToEnd()
                End Using

                MainForm.C10InventoryRichTextBox.Text = fileReader
                ' SharedWrite becomes True only after the whole file has been read. When the file
                ' is missing, it keeps whatever value it had.
                SharedWrite = True
            Else
                Dim file As System.IO.FileInfo
                ' The missing-file message goes in the raw text box, and the caption below is
                ' marked "(not found)" instead of a time.
                MainForm.C10InventoryRichTextBox.Text = "The file " & fileName & " cannot be found."
                file = My.Computer.FileSystem.GetFileInfo(fileName)
                MainForm.C10RawInventoryTabPage.Text = CharacterName(10) & "-Inventory.txt (not found)"
            End If

            ' The tab is inserted at index 9 whenever the name is non-empty, so a missing file
            ' still gets its tab, showing the not-found message.
            MainForm.TabControlInventory.TabPages.Insert(9, MainForm.C10TabPage)

        End If
    End Sub


    ''' <summary>
    ''' Adds the RealEstate file's lines to the same Items table, tagged with the character name and
    ''' "(Real Estate)". Each line needs at least seven fields: 0 location, 1 REName, 2 item name, 3
    ''' REOwner, 5 ID and 6 count. Field 4 is not read. This method neither touches the worn grid,
    ''' SharedWrite or the tab order, nor depends on LoadC10InvFile having run.
    ''' </summary>
    Public Sub LoadC10REFile()
        If CharacterName(10) <> "" Then
            Dim currentRow As DataSet1.ItemsRow
            ' The path is built like the inventory path, ending in "_Xyz-RealEstate.txt" for
            ' server Xyz.
            Dim fileName As String = EQFolderLocation & "\" & CharacterName(10) & "_" & CharacterServer(10) & "-RealEstate.txt"
            If System.IO.File.Exists(fileName) Then

                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                    fileName)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}
                    Dim currentField As String
                    Dim fields As String()

                    While Not MyReader.EndOfData
                        Try
                            ' ReadFields can throw MalformedLineException here as well. The line
                            ' is then reported and skipped.
                            fields = MyReader.ReadFields()
                            currentField = fields(0)
                            currentRow = MainForm.DataSet1.Items.NewItemsRow
                            ' Every real-estate row gets the same FileName. There is no SharedBank
                            ' split here.
                            currentRow.FileName = CharacterName(10) & " (Real Estate)"
                            currentRow.Name = fields(2)
                            currentRow.ID = fields(5)
                            ' The header line holds the title "Count" in field 6, so Count is left
                            ' unassigned for it.
                            If fields(6) <> "Count" Then
                                currentRow.Count = fields(6)
                            End If
                            currentRow.Location = fields(0)
                            currentRow.REName = fields(1)
                            currentRow.REOwner = fields(3)
                            ' Only the header, whose first field is "RealEstateLocation", is
                            ' dropped. Unlike the inventory loader, there is no "Empty" or shared
                            ' filter, so every other parsed line is added.
                            If fields(0) <> "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(currentRow)
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using
                ' The last-write time feeds the raw tab caption, as it does in LoadC10InvFile.
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)

                MainForm.C10RawRETabPage.Text = CharacterName(10) & "-RealEstate.txt " & file.LastWriteTime

                Dim fileReader As String
                ' The file is read a second time, whole, after the parser has closed it. The raw
                ' text box shows it unchanged, header line included.
                Using myStreamReader As New System.IO.StreamReader(fileName)
                    fileReader = myStreamReader.ReadToEnd()
                End Using

                MainForm.C10RERichTextBox.Text = fileReader
            Else
                ' When the file is missing, the raw text box gets the missing-file message, the
                ' caption is marked "(not found)" and no rows are added to Items.
                MainForm.C10RERichTextBox.Text = "The file " & fileName & " cannot be found."
                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileName)
                MainForm.C10RawRETabPage.Text = CharacterName(10) & "-RealEstate.txt (not found)"
            End If
        End If
    End Sub


End Module
