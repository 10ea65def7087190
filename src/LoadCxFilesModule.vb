Imports Microsoft.VisualBasic.FileIO
Imports System.IO

''' <summary>
''' Fills the worn-equipment grid from one character's inventory file, and adds the real-estate
''' files of all characters to the shared Items table.
''' </summary>
Module LoadCxFilesModule
    ''' <summary>
    ''' Rebuilds WornDataGridView for the character chosen by CharacterToShow. The worn item goes in
    ''' cells 1 and 2 of its labelled row, and augments go further right. If the file does not
    ''' exist, the grid stays empty and only the tab title changes, with "(not found)" appended.
    ''' </summary>
    Public Sub LoadCxInvFile()
        ' Loop variable for the copy below. Each tab-separated token of the file passes through it
        ' once, in file order, on its way into WornGeneralList.
        Dim WornGeneralWord As String
        ' WornGeneralList is the token sequence the scan walks. A tag at index i is always paired
        ' with the tokens at i + 1 and i + 2, so the list must keep every token, empty ones
        ' included. Dropping one would shift the pairing by one position and put values in the
        ' wrong cells.
        Dim WornGeneralList As New List(Of String)
        ' Starts empty and then holds the whole file as one string in which every CR LF pair has
        ' become a tab, so line ends and field separators look the same to the split.
        Dim WornLineParsed As String = ""
        ' Counts tokens as they are copied, so it ends equal to WornGeneralList.Count. For a file
        ' that splits into 30 tokens it ends at 30.
        Dim WornInitWordCount As Integer
        ' Holds the last valid token index, one less than the token count. With 30 tokens it is
        ' 29.
        Dim WornCount As Integer
        ' These flags are locals, so every call starts with all of them False, and the left/right
        ' choice depends only on the order of tags in the current file. LoadLeftEar turns True on
        ' the first Ear tag and LoadRightEar on the second, which lets two identical Ear tags fill
        ' two different rows.
        Dim LoadLeftEar As Boolean = False
        ' There is one flag per ear augment slot, 1 to 6. Each is set by its own Ear-SlotN tag, or
        ' all at once by Head. It decides whether the next Ear-SlotN entry lands in the Left Ear
        ' row (0) or the Right Ear row (3).
        Dim LoadLeftEarSlot1 As Boolean = False
        Dim LoadLeftEarSlot2 As Boolean = False
        Dim LoadLeftEarSlot3 As Boolean = False
        Dim LoadLeftEarSlot4 As Boolean = False
        Dim LoadLeftEarSlot5 As Boolean = False
        Dim LoadLeftEarSlot6 As Boolean = False
        ' Guards the Right Ear row. Once it is True, any third Ear tag is skipped instead of
        ' overwriting row 3.
        Dim LoadRightEar As Boolean = False
        ' There is one flag per right-ear augment slot. Once a flag is True, later Ear-SlotN tags
        ' with that slot number are dropped, so the Right Ear row keeps the first augment it
        ' received for each slot.
        Dim LoadRightEarSlot1 As Boolean = False
        Dim LoadRightEarSlot2 As Boolean = False
        Dim LoadRightEarSlot3 As Boolean = False
        Dim LoadRightEarSlot4 As Boolean = False
        Dim LoadRightEarSlot5 As Boolean = False
        Dim LoadRightEarSlot6 As Boolean = False
        ' The Wrist item flags work like the Ear ones, but the Wrist-SlotN branches have no
        ' right-side flag. LoadLeftWristSlotN can be set by its Wrist-SlotN tag, by the second
        ' Wrist tag, or by Legs.
        Dim LoadLeftWrist As Boolean = False
        Dim LoadLeftWristSlot1 As Boolean = False
        Dim LoadLeftWristSlot2 As Boolean = False
        Dim LoadLeftWristSlot3 As Boolean = False
        Dim LoadLeftWristSlot4 As Boolean = False
        Dim LoadLeftWristSlot5 As Boolean = False
        Dim LoadLeftWristSlot6 As Boolean = False
        ' Only the Wrist branch reads this flag. It keeps a third Wrist tag from replacing the
        ' Right Wrist row (11).
        Dim LoadRightWrist As Boolean = False
        ' Finger handling has a left flag only. Once LoadLeftFinger is True, every later Fingers
        ' tag writes row 17, so unlike Ear and Wrist there is no cap on how many entries can reach
        ' the right-side row.
        Dim LoadLeftFinger As Boolean = False
        ' These are per-slot flags for finger augments. They are set by Fingers-SlotN, by any
        ' second or later Fingers tag, or by Power Source, and True sends that slot's augment to
        ' row 17.
        Dim LoadLeftFingerSlot1 As Boolean = False
        Dim LoadLeftFingerSlot2 As Boolean = False
        Dim LoadLeftFingerSlot3 As Boolean = False
        Dim LoadLeftFingerSlot4 As Boolean = False
        Dim LoadLeftFingerSlot5 As Boolean = False
        Dim LoadLeftFingerSlot6 As Boolean = False
        ' Clearing first makes the rows added below start at index 0, which the fixed row numbers
        ' rely on. It also leaves the grid empty when the file is missing.
        MainForm.WornDataGridView.Rows.Clear()
        ' Full path of the inventory file. It is built once and used both to read the text and,
        ' after parsing, to read the file's last write time.
        Dim strCxFilePath As String
        ' Index of the token currently being matched. The tag's two values are read at i + 1 and i
        ' + 2.
        Dim i As Integer
        ' The path is EQFolderLocation\Name_Server-Inventory.txt, using the name and server
        ' exactly as stored for this character.
        strCxFilePath = EQFolderLocation & "\" & CharacterName(CharacterToShow) & "_" & CharacterServer(CharacterToShow) & "-Inventory.txt"
        ' File.Exists also returns False when the path is invalid or cannot be accessed, so in
        ' those cases the method takes the not-found branch rather than throwing.
        If File.Exists(strCxFilePath) Then
            ' A StreamReader opened with only a path reads the text as UTF-8, and switches
            ' encoding if the file starts with a byte order mark.
            Dim objCxFileReader As New StreamReader(strCxFilePath)
            ' Converting CR LF to tab makes a line's last field and the next line's tag separate
            ' tokens. For example, Head, tab, Helm, tab, 42, CR LF, Face becomes the tokens Head,
            ' Helm, 42, Face. Only the CR LF pair is replaced, so a line ending in a lone LF or CR
            ' leaves that character inside a token, which then no longer matches its Case label.
            WornLineParsed = objCxFileReader.ReadToEnd().Replace(vbCrLf, vbTab)
            ' Closing here releases the file before the grid work starts. The rest of the method
            ' only reads the in-memory string.
            objCxFileReader.Close()
            ' This adds 23 rows, indices 0 to 22, one per worn slot in the order labelled below.
            ' Every Case branch writes to these fixed row indices, so moving a label means
            ' renumbering every branch that targets it.
            For CountRows As Short = 1 To 23
                ' The array has a single element, so only cell 0 of the new row receives a value.
                ' That value is an empty string, which the label assignments below replace, and
                ' every other cell stays empty until a Case branch writes it.
                MainForm.WornDataGridView.Rows.Add(New String() {""})
            Next CountRows
            ' Column 0 holds the slot labels, and its header names the character whose file was
            ' loaded.
            MainForm.WornDataGridView.Columns(0).HeaderText = CharacterName(CharacterToShow)
            MainForm.WornDataGridView.Columns(0).HeaderCell.Style.Font = New Font("Arial", 11, FontStyle.Bold)
            MainForm.WornDataGridView.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The labels are display text only, since the Case branches address rows by number.
            ' Three labels are split by side while their file tags are not: Ear fills Left Ear and
            ' Right Ear, Wrist fills Left Wrist and Right Wrist, and Fingers fills Left Finger and
            ' Right Finger. In each case the order of the tags chooses the side.
            MainForm.WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
            MainForm.WornDataGridView.Rows(1).Cells(0).Value = "Head"
            MainForm.WornDataGridView.Rows(2).Cells(0).Value = "Face"
            MainForm.WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
            MainForm.WornDataGridView.Rows(4).Cells(0).Value = "Chest"
            MainForm.WornDataGridView.Rows(5).Cells(0).Value = "Neck"
            MainForm.WornDataGridView.Rows(6).Cells(0).Value = "Arms"
            MainForm.WornDataGridView.Rows(7).Cells(0).Value = "Back"
            MainForm.WornDataGridView.Rows(8).Cells(0).Value = "Waist"
            MainForm.WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
            MainForm.WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
            MainForm.WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
            MainForm.WornDataGridView.Rows(12).Cells(0).Value = "Legs"
            MainForm.WornDataGridView.Rows(13).Cells(0).Value = "Hands"
            MainForm.WornDataGridView.Rows(14).Cells(0).Value = "Charm"
            MainForm.WornDataGridView.Rows(15).Cells(0).Value = "Feet"
            MainForm.WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
            MainForm.WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
            MainForm.WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
            MainForm.WornDataGridView.Rows(19).Cells(0).Value = "Primary"
            MainForm.WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
            MainForm.WornDataGridView.Rows(21).Cells(0).Value = "Range"
            MainForm.WornDataGridView.Rows(22).Cells(0).Value = "Ammo"

            ' Splitting on tab keeps empty entries, so two adjacent tabs, or the CR LF at the end
            ' of the file, yield an empty token. Empty tokens match no Case and are stepped over.
            ' As values they still occupy i + 1 or i + 2, which keeps a blank field from shifting
            ' the next value into its place.
            Dim strCxFileText() As String = WornLineParsed.Split(vbTab)
            ' Copying into a List lets the scan index tokens by position. The list order is the
            ' order of the file text.
            For Each WornGeneralWord In strCxFileText
                WornGeneralList.Add(WornGeneralWord)
                WornInitWordCount += 1
            Next WornGeneralWord
            ' With 30 tokens, WornCount is 29.
            WornCount = WornInitWordCount - 1
            ' The scan starts at the first token of the file, so a file whose first token is
            ' "General 1" fills no cells and leaves only the labels.
            i = 0
            ' Tokens are scanned one at a time, and each tag takes the next two tokens (i + 1, i +
            ' 2) as the item name and its second field. Because i moves by one, those value tokens
            ' are also matched against the Case list, so a value spelled exactly like a tag is
            ' handled as a tag. The scan stops at the first token equal to "General 1", or at the
            ' end of the list when there is none. A tag in one of the last two positions throws
            ' ArgumentOutOfRangeException.
            Do While i < WornGeneralList.Count AndAlso Not WornGeneralList(i) = "General 1"
                ' Tags are compared as whole tokens under the project's Option Compare setting.
                ' With the default binary comparison, case and any leading or trailing spaces must
                ' match exactly. Spaces inside a tag survive the split, which is why "Power
                ' Source" can match. Tokens that match no label, such as most item names and any
                ' tag not listed, have no effect.
                Select Case WornGeneralList(i)
                    ' Worked example: the tokens Ear, A, 10, Ear, B, 20. At i = 0 the first Ear
                    ' writes A and 10 to row 0, and at i = 3 the second writes B and 20 to row 3.
                    ' A and 10 are also visited as tags at i = 1 and 2, and match nothing.
                    Case "Ear"
                        ' The first Ear entry fills the Left Ear row (0) and the second fills the
                        ' Right Ear row (3). A third or later Ear entry is ignored.
                        If LoadLeftEar = False Then
                            ' Cell 1 takes the first value after the tag and cell 2 the second,
                            ' the same layout every slot row uses for its worn item.
                            MainForm.WornDataGridView.Rows(0).Cells(1).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(2).Value = WornGeneralList(i + 2)
                            LoadLeftEar = True
                        Else
                            ' Comparison binds tighter than Not in Visual Basic, so this reads as
                            ' Not (LoadRightEar = True). The branch runs only while the Right Ear
                            ' row is still unset.
                            If Not LoadRightEar = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(1).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(2).Value = WornGeneralList(i + 2)
                                LoadRightEar = True
                            End If
                        End If
                    ' Each Ear-SlotN tag has its own left/right flag pair. The first occurrence
                    ' goes to row 0, the next to row 3, and later ones are dropped, unless Head
                    ' has already set the left flag.
                    Case "Ear-Slot1"
                        ' Worked example with no Head before them: Ear-Slot1, X, 1, Ear-Slot1, Y,
                        ' 2 puts X and 1 in row 0 cells 5 and 6, then Y and 2 in row 3 cells 5 and
                        ' 6. If Head had been read first, X and 1 would go to row 3 instead. Y and
                        ' 2 would then be dropped, because LoadRightEarSlot1 is already True.
                        If LoadLeftEarSlot1 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(5).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(6).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot1 = True
                        Else
                            If Not LoadRightEarSlot1 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(5).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(6).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot1 = True
                            End If
                        End If
                    ' Slot 2 uses cells 9 and 10, that is 4 × 2 + 1 and 4 × 2 + 2. It has its own
                    ' flag pair, so filling ear slot 1 has no effect on where a slot 2 augment
                    ' goes.
                    Case "Ear-Slot2"
                        If LoadLeftEarSlot2 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(9).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(10).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot2 = True
                        Else
                            If Not LoadRightEarSlot2 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(9).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(10).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot2 = True
                            End If
                        End If
                    Case "Ear-Slot3"
                        If LoadLeftEarSlot3 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(13).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(14).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot3 = True
                        Else
                            If Not LoadRightEarSlot3 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(13).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(14).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot3 = True
                            End If
                        End If
                    Case "Ear-Slot4"
                        If LoadLeftEarSlot4 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(17).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(18).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot4 = True
                        Else
                            If Not LoadRightEarSlot4 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(17).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(18).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot4 = True
                            End If
                        End If
                    Case "Ear-Slot5"
                        If LoadLeftEarSlot5 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(21).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(22).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot5 = True
                        Else
                            If Not LoadRightEarSlot5 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(21).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(22).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot5 = True
                            End If
                        End If
                    ' Slot 6 uses cells 25 and 26, the rightmost cells this method writes on any
                    ' row.
                    Case "Ear-Slot6"
                        If LoadLeftEarSlot6 = False Then
                            MainForm.WornDataGridView.Rows(0).Cells(25).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(0).Cells(26).Value = WornGeneralList(i + 2)
                            LoadLeftEarSlot6 = True
                        Else
                            If Not LoadRightEarSlot6 = True Then
                                MainForm.WornDataGridView.Rows(3).Cells(25).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(3).Cells(26).Value = WornGeneralList(i + 2)
                                LoadRightEarSlot6 = True
                            End If
                        End If
                    Case "Head"
                        ' Head has no side flag, so a second Head tag overwrites row 1 and the
                        ' last one read wins. The same holds for every other single-row slot, such
                        ' as Face, Chest or Ammo.
                        MainForm.WornDataGridView.Rows(1).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(2).Value = WornGeneralList(i + 2)
                        ' Setting every left-ear slot flag here sends any Ear-SlotN entry read
                        ' after the Head entry to the Right Ear row (3), even if the left ear had
                        ' no augment in that slot. Ear augment placement therefore depends on
                        ' whether the entry comes before or after Head, not on how many have been
                        ' seen.
                        LoadLeftEarSlot1 = True
                        LoadLeftEarSlot2 = True
                        LoadLeftEarSlot3 = True
                        LoadLeftEarSlot4 = True
                        LoadLeftEarSlot5 = True
                        LoadLeftEarSlot6 = True
                    ' Augment slot N goes to cells 4N+1 and 4N+2 of the slot's row, for example
                    ' Slot1 to 5 and 6, Slot3 to 13 and 14, Slot6 to 25 and 26. The grid therefore
                    ' needs at least 27 columns. Cells 1 and 2 hold the worn item itself, and this
                    ' method never writes cells 3, 4, 7, 8 and the like.
                    Case "Head-Slot1"
                        ' Head's augment slots, like those of every single-row slot, need no
                        ' flags. The tag fixes the row, the slot number fixes the cells, and a
                        ' repeated tag simply overwrites its two cells.
                        MainForm.WornDataGridView.Rows(1).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Head-Slot2"
                        MainForm.WornDataGridView.Rows(1).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Head-Slot3"
                        MainForm.WornDataGridView.Rows(1).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Head-Slot4"
                        MainForm.WornDataGridView.Rows(1).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Head-Slot5"
                        MainForm.WornDataGridView.Rows(1).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Head-Slot6"
                        MainForm.WornDataGridView.Rows(1).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(1).Cells(26).Value = WornGeneralList(i + 2)
                    ' Face goes to row 2. Only Head touches the ear flags, so a Face tag between
                    ' the two Ear tags changes nothing about where the second Ear goes.
                    Case "Face"
                        MainForm.WornDataGridView.Rows(2).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Face-Slot1"
                        MainForm.WornDataGridView.Rows(2).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Face-Slot2"
                        MainForm.WornDataGridView.Rows(2).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Face-Slot3"
                        MainForm.WornDataGridView.Rows(2).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Face-Slot4"
                        MainForm.WornDataGridView.Rows(2).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Face-Slot5"
                        MainForm.WornDataGridView.Rows(2).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Face-Slot6"
                        MainForm.WornDataGridView.Rows(2).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(2).Cells(26).Value = WornGeneralList(i + 2)
                    ' Chest maps to row 4, not 3, because Right Ear owns row 3. Each fixed row
                    ' number in these branches must agree with the label list above.
                    Case "Chest"
                        MainForm.WornDataGridView.Rows(4).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot1"
                        MainForm.WornDataGridView.Rows(4).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot2"
                        MainForm.WornDataGridView.Rows(4).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot3"
                        MainForm.WornDataGridView.Rows(4).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot4"
                        ' Slot 4 lands in cells 17 and 18, that is 4 × 4 + 1 and 4 × 4 + 2.
                        MainForm.WornDataGridView.Rows(4).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot5"
                        MainForm.WornDataGridView.Rows(4).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Chest-Slot6"
                        MainForm.WornDataGridView.Rows(4).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(4).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Neck"
                        MainForm.WornDataGridView.Rows(5).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot1"
                        MainForm.WornDataGridView.Rows(5).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot2"
                        MainForm.WornDataGridView.Rows(5).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot3"
                        MainForm.WornDataGridView.Rows(5).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot4"
                        MainForm.WornDataGridView.Rows(5).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot5"
                        MainForm.WornDataGridView.Rows(5).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Neck-Slot6"
                        MainForm.WornDataGridView.Rows(5).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(5).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Arms"
                        MainForm.WornDataGridView.Rows(6).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot1"
                        MainForm.WornDataGridView.Rows(6).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot2"
                        MainForm.WornDataGridView.Rows(6).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot3"
                        MainForm.WornDataGridView.Rows(6).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot4"
                        MainForm.WornDataGridView.Rows(6).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot5"
                        MainForm.WornDataGridView.Rows(6).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Arms-Slot6"
                        MainForm.WornDataGridView.Rows(6).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(6).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Back"
                        MainForm.WornDataGridView.Rows(7).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Back-Slot1"
                        MainForm.WornDataGridView.Rows(7).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Back-Slot2"
                        MainForm.WornDataGridView.Rows(7).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Back-Slot3"
                        MainForm.WornDataGridView.Rows(7).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Back-Slot4"
                        MainForm.WornDataGridView.Rows(7).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Back-Slot5"
                        MainForm.WornDataGridView.Rows(7).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Back-Slot6"
                        MainForm.WornDataGridView.Rows(7).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(7).Cells(26).Value = WornGeneralList(i + 2)
                    ' From Chest through Shoulders, each tag maps to one row (4 to 9) in the same
                    ' order as the labels. These branches do not depend on the order in which tags
                    ' appear in the file.
                    Case "Waist"
                        MainForm.WornDataGridView.Rows(8).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot1"
                        MainForm.WornDataGridView.Rows(8).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot2"
                        MainForm.WornDataGridView.Rows(8).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot3"
                        MainForm.WornDataGridView.Rows(8).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot4"
                        MainForm.WornDataGridView.Rows(8).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot5"
                        MainForm.WornDataGridView.Rows(8).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Waist-Slot6"
                        MainForm.WornDataGridView.Rows(8).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(8).Cells(26).Value = WornGeneralList(i + 2)
                    ' Shoulders fills row 9. Row 10 is next, where the order-dependent Wrist
                    ' handling begins.
                    Case "Shoulders"
                        MainForm.WornDataGridView.Rows(9).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot1"
                        MainForm.WornDataGridView.Rows(9).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot2"
                        MainForm.WornDataGridView.Rows(9).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot3"
                        MainForm.WornDataGridView.Rows(9).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot4"
                        MainForm.WornDataGridView.Rows(9).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot5"
                        MainForm.WornDataGridView.Rows(9).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Shoulders-Slot6"
                        MainForm.WornDataGridView.Rows(9).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(9).Cells(26).Value = WornGeneralList(i + 2)
                    ' The first Wrist entry fills Left Wrist (10) and the second fills Right Wrist
                    ' (11). Any further Wrist entry is ignored.
                    Case "Wrist"
                        ' Worked example: Wrist, A, 1, Wrist-Slot1, X, 5, Wrist, B, 2,
                        ' Wrist-Slot1, Y, 6. A goes to row 10, and X to row 10 cells 5 and 6. B
                        ' goes to row 11 and all left wrist slot flags turn True, so Y goes to row
                        ' 11 cells 5 and 6.
                        If LoadLeftWrist = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(1).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(2).Value = WornGeneralList(i + 2)
                            LoadLeftWrist = True
                        Else
                            ' This uses the same precedence as the Ear check and reads as Not
                            ' (LoadRightWrist = True).
                            If Not LoadRightWrist = True Then
                                MainForm.WornDataGridView.Rows(11).Cells(1).Value = WornGeneralList(i + 1)
                                MainForm.WornDataGridView.Rows(11).Cells(2).Value = WornGeneralList(i + 2)
                                LoadRightWrist = True
                                ' Marking every left wrist slot as taken here routes augments read
                                ' after the second Wrist tag to row 11, even for slots the left
                                ' wrist never used.
                                LoadLeftWristSlot1 = True
                                LoadLeftWristSlot2 = True
                                LoadLeftWristSlot3 = True
                                LoadLeftWristSlot4 = True
                                LoadLeftWristSlot5 = True
                                LoadLeftWristSlot6 = True
                            End If
                        End If
                    ' The Else branch sets no flag, so every Wrist-SlotN entry after the first,
                    ' or after the Right Wrist entry, overwrites the Right Wrist row.
                    Case "Wrist-Slot1"
                        If LoadLeftWristSlot1 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(5).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(6).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot1 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(5).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(6).Value = WornGeneralList(i + 2)
                        End If
                    ' Wrist slot 2 uses cells 9 and 10 on row 10 or row 11. Its flag is
                    ' independent of slot 1, unless the second Wrist tag or Legs has set them all.
                    Case "Wrist-Slot2"
                        If LoadLeftWristSlot2 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(9).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(10).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot2 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(9).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(10).Value = WornGeneralList(i + 2)
                        End If
                    Case "Wrist-Slot3"
                        If LoadLeftWristSlot3 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(13).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(14).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot3 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(13).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(14).Value = WornGeneralList(i + 2)
                        End If
                    Case "Wrist-Slot4"
                        If LoadLeftWristSlot4 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(17).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(18).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot4 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(17).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(18).Value = WornGeneralList(i + 2)
                        End If
                    Case "Wrist-Slot5"
                        If LoadLeftWristSlot5 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(21).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(22).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot5 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(21).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(22).Value = WornGeneralList(i + 2)
                        End If
                    Case "Wrist-Slot6"
                        If LoadLeftWristSlot6 = False Then
                            MainForm.WornDataGridView.Rows(10).Cells(25).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(10).Cells(26).Value = WornGeneralList(i + 2)
                            LoadLeftWristSlot6 = True
                        Else
                            MainForm.WornDataGridView.Rows(11).Cells(25).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(11).Cells(26).Value = WornGeneralList(i + 2)
                        End If
                    Case "Legs"
                        ' Legs fills row 12 and then runs the flag block below. Those flags matter
                        ' only for Wrist-SlotN tags read after this point.
                        MainForm.WornDataGridView.Rows(12).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(2).Value = WornGeneralList(i + 2)
                        ' Every Wrist-SlotN branch tests one of these flags, so after Legs all
                        ' six Wrist-SlotN tags write to the Right Wrist row (11).
                        LoadLeftWristSlot1 = True
                        LoadLeftWristSlot2 = True
                        LoadLeftWristSlot3 = True
                        LoadLeftWristSlot4 = True
                        LoadLeftWristSlot5 = True
                        LoadLeftWristSlot6 = True
                    ' Legs augments follow the single-row rule: row 12, cells 4N + 1 and 4N + 2,
                    ' with the last repeat of a tag kept.
                    Case "Legs-Slot1"
                        MainForm.WornDataGridView.Rows(12).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Legs-Slot2"
                        MainForm.WornDataGridView.Rows(12).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Legs-Slot3"
                        MainForm.WornDataGridView.Rows(12).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Legs-Slot4"
                        MainForm.WornDataGridView.Rows(12).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Legs-Slot5"
                        MainForm.WornDataGridView.Rows(12).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Legs-Slot6"
                        MainForm.WornDataGridView.Rows(12).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(12).Cells(26).Value = WornGeneralList(i + 2)
                    ' Hands, Charm and Feet fill rows 13, 14 and 15, each with six augment slots
                    ' and no side handling.
                    Case "Hands"
                        MainForm.WornDataGridView.Rows(13).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot1"
                        MainForm.WornDataGridView.Rows(13).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot2"
                        MainForm.WornDataGridView.Rows(13).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot3"
                        MainForm.WornDataGridView.Rows(13).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot4"
                        MainForm.WornDataGridView.Rows(13).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot5"
                        MainForm.WornDataGridView.Rows(13).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Hands-Slot6"
                        MainForm.WornDataGridView.Rows(13).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(13).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Charm"
                        MainForm.WornDataGridView.Rows(14).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot1"
                        MainForm.WornDataGridView.Rows(14).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot2"
                        MainForm.WornDataGridView.Rows(14).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot3"
                        MainForm.WornDataGridView.Rows(14).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot4"
                        MainForm.WornDataGridView.Rows(14).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot5"
                        MainForm.WornDataGridView.Rows(14).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Charm-Slot6"
                        MainForm.WornDataGridView.Rows(14).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(14).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Feet"
                        MainForm.WornDataGridView.Rows(15).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot1"
                        MainForm.WornDataGridView.Rows(15).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot2"
                        MainForm.WornDataGridView.Rows(15).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot3"
                        MainForm.WornDataGridView.Rows(15).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot4"
                        MainForm.WornDataGridView.Rows(15).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot5"
                        MainForm.WornDataGridView.Rows(15).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Feet-Slot6"
                        MainForm.WornDataGridView.Rows(15).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(15).Cells(26).Value = WornGeneralList(i + 2)
                    ' Only the first Fingers entry reaches Left Finger (16). Each later one
                    ' overwrites Right Finger (17), so with three or more the last one wins, and
                    ' marks every left slot as taken so its augments go to row 17.
                    Case "Fingers"
                        ' Worked example: Fingers, A, 1, Fingers, B, 2, Fingers, C, 3. A goes to
                        ' row 16 and B to row 17, then C replaces B in row 17, so B is no longer
                        ' shown.
                        If LoadLeftFinger = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(1).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(2).Value = WornGeneralList(i + 2)
                            LoadLeftFinger = True
                        Else
                            ' This branch writes row 17 without checking a right-side flag, which
                            ' is what lets each later Fingers tag replace the previous one.
                            MainForm.WornDataGridView.Rows(17).Cells(1).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(2).Value = WornGeneralList(i + 2)
                            ' These flags are set on every later Fingers tag, not just the second.
                            ' Setting them again has no further effect.
                            LoadLeftFingerSlot1 = True
                            LoadLeftFingerSlot2 = True
                            LoadLeftFingerSlot3 = True
                            LoadLeftFingerSlot4 = True
                            LoadLeftFingerSlot5 = True
                            LoadLeftFingerSlot6 = True
                        End If
                    ' Same overwrite rule as the Fingers item: the first Fingers-SlotN goes to row
                    ' 16, and every later one replaces row 17.
                    Case "Fingers-Slot1"
                        If LoadLeftFingerSlot1 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(5).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(6).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot1 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(5).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(6).Value = WornGeneralList(i + 2)
                        End If
                    Case "Fingers-Slot2"
                        ' Worked example: Fingers-Slot2, X, 1, then Fingers-Slot2, Y, 2, then
                        ' Fingers-Slot2, Z, 3. X goes to row 16 cells 9 and 10, then Y and after
                        ' it Z go to row 17 cells 9 and 10, leaving Z.
                        If LoadLeftFingerSlot2 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(9).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(10).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot2 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(9).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(10).Value = WornGeneralList(i + 2)
                        End If
                    Case "Fingers-Slot3"
                        If LoadLeftFingerSlot3 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(13).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(14).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot3 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(13).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(14).Value = WornGeneralList(i + 2)
                        End If
                    Case "Fingers-Slot4"
                        If LoadLeftFingerSlot4 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(17).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(18).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot4 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(17).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(18).Value = WornGeneralList(i + 2)
                        End If
                    Case "Fingers-Slot5"
                        If LoadLeftFingerSlot5 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(21).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(22).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot5 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(21).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(22).Value = WornGeneralList(i + 2)
                        End If
                    Case "Fingers-Slot6"
                        If LoadLeftFingerSlot6 = False Then
                            MainForm.WornDataGridView.Rows(16).Cells(25).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(16).Cells(26).Value = WornGeneralList(i + 2)
                            LoadLeftFingerSlot6 = True
                        Else
                            MainForm.WornDataGridView.Rows(17).Cells(25).Value = WornGeneralList(i + 1)
                            MainForm.WornDataGridView.Rows(17).Cells(26).Value = WornGeneralList(i + 2)
                        End If
                    Case "Power Source"
                        ' Power Source fills row 18. No Power Source-SlotN tag is matched, so any
                        ' such token is skipped like an unknown one.
                        MainForm.WornDataGridView.Rows(18).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(18).Cells(2).Value = WornGeneralList(i + 2)
                        ' Every Fingers-SlotN branch tests one of these flags, so after Power
                        ' Source all six Fingers-SlotN tags write to the Right Finger row (17).
                        LoadLeftFingerSlot1 = True
                        LoadLeftFingerSlot2 = True
                        LoadLeftFingerSlot3 = True
                        LoadLeftFingerSlot4 = True
                        LoadLeftFingerSlot5 = True
                        LoadLeftFingerSlot6 = True
                    Case "Primary"
                        ' Primary, Secondary and Range fill rows 19 to 21. Each has six augment
                        ' slots mapped with the same 4N + 1 and 4N + 2 rule.
                        MainForm.WornDataGridView.Rows(19).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot1"
                        MainForm.WornDataGridView.Rows(19).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot2"
                        MainForm.WornDataGridView.Rows(19).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot3"
                        MainForm.WornDataGridView.Rows(19).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot4"
                        MainForm.WornDataGridView.Rows(19).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot5"
                        MainForm.WornDataGridView.Rows(19).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Primary-Slot6"
                        MainForm.WornDataGridView.Rows(19).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(19).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Secondary"
                        ' Secondary writes row 20. Being the next row after Primary is the only
                        ' link between them, and neither sets any flag.
                        MainForm.WornDataGridView.Rows(20).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot1"
                        MainForm.WornDataGridView.Rows(20).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot2"
                        MainForm.WornDataGridView.Rows(20).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot3"
                        MainForm.WornDataGridView.Rows(20).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot4"
                        MainForm.WornDataGridView.Rows(20).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot5"
                        MainForm.WornDataGridView.Rows(20).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Secondary-Slot6"
                        MainForm.WornDataGridView.Rows(20).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(20).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Range"
                        ' Range writes row 21, the last row with augment slots.
                        MainForm.WornDataGridView.Rows(21).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(2).Value = WornGeneralList(i + 2)
                    Case "Range-Slot1"
                        MainForm.WornDataGridView.Rows(21).Cells(5).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(6).Value = WornGeneralList(i + 2)
                    Case "Range-Slot2"
                        MainForm.WornDataGridView.Rows(21).Cells(9).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(10).Value = WornGeneralList(i + 2)
                    Case "Range-Slot3"
                        MainForm.WornDataGridView.Rows(21).Cells(13).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(14).Value = WornGeneralList(i + 2)
                    Case "Range-Slot4"
                        MainForm.WornDataGridView.Rows(21).Cells(17).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(18).Value = WornGeneralList(i + 2)
                    Case "Range-Slot5"
                        MainForm.WornDataGridView.Rows(21).Cells(21).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(22).Value = WornGeneralList(i + 2)
                    Case "Range-Slot6"
                        MainForm.WornDataGridView.Rows(21).Cells(25).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(21).Cells(26).Value = WornGeneralList(i + 2)
                    Case "Ammo"
                        ' Ammo fills row 22, the last row added above. It has no SlotN cases, so
                        ' it occupies cells 1 and 2 only.
                        MainForm.WornDataGridView.Rows(22).Cells(1).Value = WornGeneralList(i + 1)
                        MainForm.WornDataGridView.Rows(22).Cells(2).Value = WornGeneralList(i + 2)
                    Case "General 1"
                        i = WornCount - 1
                End Select
                ' Advancing by one, not three, means every value token is also tested against the
                ' Case labels. For item names that match no label this changes nothing.
                i += 1
            Loop
            ' The FileInfo is read after parsing, through the same path used for reading. The time
            ' shown is therefore the file's last write time as of this moment.
            Dim LocalInvInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strCxFilePath)
            ' The tab title shows the file name with the server in lower case, followed by the
            ' file's last write time. FileInfo.LastWriteTime is in local time.
            MainForm.C1RawInvTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Inventory.txt " & LocalInvInfo.LastWriteTime
            ' Autosizing runs after every cell is filled, so column widths and row heights fit the
            ' loaded text.
            MainForm.WornDataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            ' AllCellsExceptHeaders sizes each row to its tallest cell, and leaves the row header
            ' out of the measurement.
            MainForm.WornDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Else
            ' The not-found title is built like the found one, with the server lower-cased, but it
            ' has two spaces before "(not found)" and no time. The grid was already cleared at the
            ' start, so no rows remain.
            MainForm.C1RawInvTabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-Inventory.txt  (not found)"
        End If
    End Sub

    ''' <summary>
    ''' For each character index from 1 to 14, adds one Items row per line of that character's
    ''' RealEstate file. Index 0 is never read. Existing rows are not cleared, so calling this twice
    ''' adds every line again.
    ''' </summary>
    Public Sub LoadCxREFile()
        ' Character index, run from 1 to 14. CharacterName and CharacterServer must therefore
        ' accept indices up to 14.
        Dim RECounter As Integer
        ' Each line gets a fresh row from NewItemsRow, so reusing this variable does not alter
        ' rows already added to the table.
        Dim ProcessRealEstate As DataSet1.ItemsRow
        RECounter = 1
        ' The loop is post-tested, so the body always runs at least once, for index 1.
        Do
            ' An empty name marks an unused character index. It is skipped without looking for a
            ' file.
            If CharacterName(RECounter) = "" Then
                'Do nothing
            Else
                ' Only tab separates fields, so commas and spaces stay inside a field.
                Const RETextFileDelimiter As String = vbTab
                ' The path follows the inventory file's naming pattern with a different suffix.
                ' For name N and server S it is EQFolderLocation\N_S-RealEstate.txt, with the
                ' server as stored, not lower-cased.
                Dim strREFilePath As String = EQFolderLocation & "\" & CharacterName(RECounter) & "_" & CharacterServer(RECounter) & "-RealEstate.txt"
                ' A missing file is skipped with no message and no title change, so a character
                ' without a RealEstate file adds no rows.
                If File.Exists(strREFilePath) Then
                    ' Using disposes the parser even when an exception not caught below leaves the
                    ' While loop.
                    Using REParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strREFilePath)
                        ' Delimited mode splits each line on Delimiters. The parser's
                        ' TrimWhiteSpace defaults to True, so spaces around each field are removed
                        ' before the values are stored or compared with the header names.
                        REParser.TextFieldType = FileIO.FieldType.Delimited
                        REParser.Delimiters = New String() {RETextFileDelimiter}
                        ' TextFieldParser ignores blank lines, so they add no row and never reach
                        ' the field lookups.
                        While Not REParser.EndOfData
                            ' The Try wraps one line at a time, so a malformed line is reported
                            ' and the loop continues with the next line.
                            Try
                                Dim REStrFileInput As String()
                                ' Each line needs at least seven tab-separated fields (indices 0
                                ' to 6). A shorter line throws IndexOutOfRangeException, which the
                                ' Catch below does not handle.
                                REStrFileInput = REParser.ReadFields()
                                ' NewItemsRow returns a row with the Items columns that is not yet
                                ' part of the table. It joins the table only through Rows.Add
                                ' below.
                                ProcessRealEstate = MainForm.DataSet1.Items.NewItemsRow
                                ' The " (Real Estate)" suffix marks these rows apart from other
                                ' rows in the same Items table that carry a plain file or
                                ' character name.
                                ProcessRealEstate.FileName = CharacterName(RECounter) & " (Real Estate)"
                                ' Fields map by index as follows: 0 Location, 1 REName, 2 Name, 3
                                ' REOwner, 5 ID, 6 Count, and field 4 is not read. For the fields
                                ' L, R, W, O, x, 1001, 3 the row gets Name W, ID 1001, Count 3,
                                ' Location L, REName R and REOwner O.
                                ProcessRealEstate.Name = REStrFileInput(2)
                                ProcessRealEstate.ID = REStrFileInput(5)
                                ' Server is copied as stored for the character, the same value
                                ' used in the file path.
                                ProcessRealEstate.Server = CharacterServer(RECounter)
                                ' The header line has "Count" in this column, so it skips the
                                ' conversion. Any other value must be a whole number from -32768
                                ' to 32767. Otherwise CShort throws, and that exception is not
                                ' caught here. When the header is skipped, Count is left
                                ' unassigned on a row that is never added.
                                If Not REStrFileInput(6) = "Count" Then
                                    ' The text "12" becomes 12. A value such as "40000" lies
                                    ' outside the Short range and makes CShort throw an
                                    ' OverflowException.
                                    ProcessRealEstate.Count = CShort(REStrFileInput(6))
                                End If
                                ' Every field is read before the header check below, so a header
                                ' line still goes through all the index lookups and must have
                                ' seven fields like any data line.
                                ProcessRealEstate.Location = REStrFileInput(0)
                                ProcessRealEstate.REName = REStrFileInput(1)
                                ProcessRealEstate.REOwner = REStrFileInput(3)
                                ' The header line is recognised by its first field
                                ' "RealEstateLocation". Its row is built but never added to the
                                ' table.
                                If Not REStrFileInput(0) = "RealEstateLocation" Then
                                    ' Rows.Add appends after any rows already in Items, including
                                    ' those from earlier characters. Nothing here checks for an
                                    ' existing equal row.
                                    MainForm.DataSet1.Items.Rows.Add(ProcessRealEstate)
                                End If
                            Catch REParseError As Microsoft.VisualBasic.FileIO.MalformedLineException
                                ' Only MalformedLineException is caught, for example a field with
                                ' an unmatched quote, since TextFieldParser treats quoted fields
                                ' as enclosed by default. No row is added for that line, and a
                                ' message box appears once for each such line.
                                MsgBox("Line " & REParseError.Message & " is invalid.  Skipping")
                            End Try
                        End While
                        ' Close ends the parse once EndOfData is reached. The surrounding Using
                        ' still disposes the parser on any other exit.
                        REParser.Close()
                    End Using
                End If
            End If
            ' Loop Until is tested after the increment, so index 14 is the last one processed.
            RECounter += 1
        Loop Until RECounter > 14
    End Sub
End Module
