' Loads the second character's inventory and real-estate text exports into the shared Items table
' of MainForm.DataSet1 and into that character's tabs on the form. The file's folder and name come
' from EQFolderLocation, CharacterName(2) and CharacterServer(2). Each file is read twice: first
' by a tab-delimited TextFieldParser that builds data rows (and, for the inventory, the
' worn-equipment grid), then whole into a read-only raw text box. The inventory loader reads and
' then sets the shared SharedWrite flag, so shared-bank rows reach the Items table from only one
' character's inventory load. When CharacterName(2) is empty, both routines do nothing.
Option Strict On
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Module LoadC2FilesModule
    ''' <summary>
    ''' Builds Character 2's rows in DataSet1.Items and fills C2WornDataGridView, a fixed grid of 23
    ''' equipment rows, from the tab-delimited inventory file. It then shows the raw file text and
    ''' its last write time, and inserts the character's tab into TabControlInventory at index 1.
    ''' </summary>
    Sub LoadC2InvFile()
        ' Read inventory file data for Character 2 and put into application
        Dim CurrentRow As DataSet1.ItemsRow
        ' Holds the fields of the current line in file order: 0 location, 1 item name, 2 ID, 3
        ' count, 4 slot. Every line needs at least five fields, because only
        ' MalformedLineException is caught below.
        Dim fields() As String

        ' The Ear flags decide whether an Ear or Ear-Slot line goes to the Left Ear row (0) or the
        ' Right Ear row (3). Left Ear has already been filled once the flag is True.
        Dim EarL As Boolean = False
        Dim EarAug1L As Boolean = False
        Dim EarAug2L As Boolean = False
        ' These flags pick the Left Wrist row (10) or the Right Wrist row (11) in the same way,
        ' with one flag for each of the three augment slots.
        Dim WristL As Boolean = False
        Dim WristAug1L As Boolean = False
        Dim WristAug2L As Boolean = False
        Dim WristAug3L As Boolean = False
        ' These flags pick the Left Finger row (16) or the Right Finger row (17). Finger items
        ' have two augment slots, so there are only two augment flags.
        Dim RingL As Boolean = False
        Dim RingAug1L As Boolean = False
        Dim RingAug2L As Boolean = False


        ' Keeps the column headers on a single line instead of letting them wrap.
        MainForm.C2WornDataGridView.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Clears the grid first so that a reload cannot leave items from an earlier load in slots
        ' the new file does not mention.
        MainForm.C2WornDataGridView.Rows.Clear()

        ' With no character name, nothing is read and the tab is not inserted, so it stays hidden.
        If CharacterName(2) <> "" Then
            ' For example, name "Abc" on server "Srv" gives the tab caption "Abc [Srv]".
            MainForm.C2TabPage.Text = CharacterName(2) & " [" & CharacterServer(2) & "]"

            Dim BookFile As String
            ' For example, a folder "D:\Game" with name "Abc" and server "Srv" gives
            ' "D:\Game\Abc_Srv-Inventory.txt".
            BookFile = EQFolderLocation & "\" & CharacterName(2) & "_" & CharacterServer(2) & "-Inventory.txt"

            If File.Exists(BookFile) Then
                ' for each equipment slot add a row to the datagrid view
                Dim tmp() As String = {""}
                ' Adds 23 blank rows, indexes 0 to 22, before any line is parsed. The Select Case
                ' below writes into Rows(0) to Rows(22) by fixed index, and those rows must
                ' already exist. The grid is filled only when the file exists.
                For i As Int16 = 1 To 23
                    MainForm.C2WornDataGridView.Rows.Add(tmp)
                Next

                ' The Using block closes the parser even if an exception other than
                ' MalformedLineException leaves the loop early.
                Using MyReader As New TextFieldParser(BookFile)
                    MyReader.TextFieldType = FieldType.Delimited
                    ' Fields are separated only by tab characters, so names that contain spaces or
                    ' commas stay in one field.
                    MyReader.Delimiters = New String() {vbTab}

                    While Not MyReader.EndOfData
                        Try
                            ' read fields delimited by tab
                            fields = MyReader.ReadFields()

                            ' check for shared bank file
                            CurrentRow = MainForm.DataSet1.Items.NewItemsRow

                            ' The length test guards Substring, which would throw on strings
                            ' shorter than 10 characters. For example, "Ear" (length 3) is tagged
                            ' as inventory without calling Substring.
                            If Len(fields(0)) > 9 Then
                                ' A location such as "SharedBank3" starts with the 10 characters
                                ' "SharedBank", so the row is tagged "<shared>" rather than "Abc
                                ' (Inventory)".
                                If fields(0).Substring(0, 10) = "SharedBank" Then
                                    CurrentRow.FileName = "<shared>"
                                Else
                                    CurrentRow.FileName = CharacterName(2) & " (Inventory)"
                                End If
                            Else
                                CurrentRow.FileName = CharacterName(2) & " (Inventory)"
                            End If

                            ' The row is filled but not yet attached. If the filter below rejects
                            ' it, the detached row is simply discarded.
                            CurrentRow.Location = fields(0)
                            CurrentRow.Name = fields(1)
                            CurrentRow.ID = fields(2)
                            ' if text =Count then this is the heading and not something to display
                            If fields(3) <> "Count" Then CurrentRow.Count = CType(fields(3), Int16)
                            CurrentRow.Slot = fields(4)

                            ' don't add any data rows for Empty slots or data set headings
                            If (CurrentRow.Location <> "Location") AndAlso (CurrentRow.Name <> "Empty") Then
                                ' only load shared bank once.  Shared Banks are same for all characters;
                                ' however, when using multiple servers, user could have shared banks
                                ' different for each server.
                                If SharedWrite = False Or CurrentRow.FileName <> "<shared>" Then
                                    ' A row is added only if it is not the header line (Location
                                    ' "Location") and not an "Empty" slot. A "<shared>" row is
                                    ' also dropped once SharedWrite is True, meaning an earlier
                                    ' inventory load has already supplied the shared bank.
                                    MainForm.DataSet1.Items.Rows.Add(CurrentRow)
                                End If
                            End If

                            ' build worn datagridview
                            Select Case fields(0)
                                ' Every grid row uses the same column layout: 0 holds the slot
                                ' label, 1 the item name and 4 the ID. Augment slot n uses columns
                                ' 1+4n and 4+4n, so Slot1 goes to 5/8, Slot2 to 9/12 and Slot3 to
                                ' 13/16. This Select runs for every line, including shared-bank
                                ' and header lines, which match no case. "Empty" items are also
                                ' written here, so an empty worn slot shows the name "Empty".
                                Case "Ear"
                                    ' The first Ear line fills row 0 (Left Ear) and sets EarL.
                                    ' Every later Ear line overwrites row 3 (Right Ear).
                                    If Not EarL Then
                                        MainForm.C2WornDataGridView.Rows(0).Cells(0).Value = "Left Ear"
                                        MainForm.C2WornDataGridView.Rows(0).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(0).Cells(4).Value = fields(2)
                                        EarL = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(3).Cells(0).Value = "Right Ear"
                                        MainForm.C2WornDataGridView.Rows(3).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(3).Cells(4).Value = fields(2)
                                    End If
                                ' An Ear-Slot1 line goes to row 0 until the flag is set, either by
                                ' the first such line or by a Head line. After that, it goes to
                                ' row 3.
                                Case "Ear-Slot1"
                                    If Not EarAug1L Then
                                        MainForm.C2WornDataGridView.Rows(0).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(0).Cells(8).Value = fields(2)
                                        EarAug1L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(3).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(3).Cells(8).Value = fields(2)
                                    End If
                                Case "Ear-Slot2"
                                    If Not EarAug2L Then
                                        MainForm.C2WornDataGridView.Rows(0).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(0).Cells(12).Value = fields(2)
                                        EarAug2L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(3).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(3).Cells(12).Value = fields(2)
                                    End If
                                ' Head is row 1, between the two ear rows.
                                Case "Head"
                                    MainForm.C2WornDataGridView.Rows(1).Cells(0).Value = "Head"
                                    MainForm.C2WornDataGridView.Rows(1).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(1).Cells(4).Value = fields(2)
                                    ' Setting both Ear augment flags here means any Ear-Slot line
                                    ' that comes after a Head line lands on the Right Ear row.
                                    ' Suppose the file lists Ear, Ear-Slot1, Head, ..., Ear,
                                    ' Ear-Slot1: the first augment goes to row 0 and the second to
                                    ' row 3.
                                    EarAug1L = True
                                    EarAug2L = True
                                ' Head allows a third augment, so it uses columns 13 and 16.
                                Case "Head-Slot1"
                                    MainForm.C2WornDataGridView.Rows(1).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(1).Cells(8).Value = fields(2)
                                Case "Head-Slot2"
                                    MainForm.C2WornDataGridView.Rows(1).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(1).Cells(12).Value = fields(2)
                                Case "Head-Slot3"
                                    MainForm.C2WornDataGridView.Rows(1).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(1).Cells(16).Value = fields(2)
                                ' Face is row 2. Its rows are written unconditionally, so a
                                ' repeated Face line overwrites the earlier one.
                                Case "Face"
                                    MainForm.C2WornDataGridView.Rows(2).Cells(0).Value = "Face"
                                    MainForm.C2WornDataGridView.Rows(2).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(2).Cells(4).Value = fields(2)
                                Case "Face-Slot1"
                                    MainForm.C2WornDataGridView.Rows(2).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(2).Cells(8).Value = fields(2)
                                Case "Face-Slot2"
                                    MainForm.C2WornDataGridView.Rows(2).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(2).Cells(12).Value = fields(2)
                                ' Chest is row 4, the first row after Right Ear (row 3), and has
                                ' three augment slots.
                                Case "Chest"
                                    MainForm.C2WornDataGridView.Rows(4).Cells(0).Value = "Chest"
                                    MainForm.C2WornDataGridView.Rows(4).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(4).Cells(4).Value = fields(2)
                                Case "Chest-Slot1"
                                    MainForm.C2WornDataGridView.Rows(4).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(4).Cells(8).Value = fields(2)
                                Case "Chest-Slot2"
                                    MainForm.C2WornDataGridView.Rows(4).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(4).Cells(12).Value = fields(2)
                                Case "Chest-Slot3"
                                    MainForm.C2WornDataGridView.Rows(4).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(4).Cells(16).Value = fields(2)
                                ' The single slots from Neck (row 5) to Shoulders (row 9) follow
                                ' the same pattern, with no left/right flags.
                                Case "Neck"
                                    MainForm.C2WornDataGridView.Rows(5).Cells(0).Value = "Neck"
                                    MainForm.C2WornDataGridView.Rows(5).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(5).Cells(4).Value = fields(2)
                                Case "Neck-Slot1"
                                    MainForm.C2WornDataGridView.Rows(5).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(5).Cells(8).Value = fields(2)
                                Case "Neck-Slot2"
                                    MainForm.C2WornDataGridView.Rows(5).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(5).Cells(12).Value = fields(2)
                                Case "Arms"
                                    MainForm.C2WornDataGridView.Rows(6).Cells(0).Value = "Arms"
                                    MainForm.C2WornDataGridView.Rows(6).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(6).Cells(4).Value = fields(2)
                                Case "Arms-Slot1"
                                    MainForm.C2WornDataGridView.Rows(6).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(6).Cells(8).Value = fields(2)
                                Case "Arms-Slot2"
                                    MainForm.C2WornDataGridView.Rows(6).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(6).Cells(12).Value = fields(2)
                                Case "Arms-Slot3"
                                    MainForm.C2WornDataGridView.Rows(6).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(6).Cells(16).Value = fields(2)
                                Case "Back"
                                    MainForm.C2WornDataGridView.Rows(7).Cells(0).Value = "Back"
                                    MainForm.C2WornDataGridView.Rows(7).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(7).Cells(4).Value = fields(2)
                                Case "Back-Slot1"
                                    MainForm.C2WornDataGridView.Rows(7).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(7).Cells(8).Value = fields(2)
                                Case "Back-Slot2"
                                    MainForm.C2WornDataGridView.Rows(7).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(7).Cells(12).Value = fields(2)
                                Case "Waist"
                                    MainForm.C2WornDataGridView.Rows(8).Cells(0).Value = "Waist"
                                    MainForm.C2WornDataGridView.Rows(8).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(8).Cells(4).Value = fields(2)
                                Case "Waist-Slot1"
                                    MainForm.C2WornDataGridView.Rows(8).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(8).Cells(8).Value = fields(2)
                                Case "Waist-Slot2"
                                    MainForm.C2WornDataGridView.Rows(8).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(8).Cells(12).Value = fields(2)
                                Case "Shoulders"
                                    MainForm.C2WornDataGridView.Rows(9).Cells(0).Value = "Shoulders"
                                    MainForm.C2WornDataGridView.Rows(9).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(9).Cells(4).Value = fields(2)
                                Case "Shoulders-Slot1"
                                    MainForm.C2WornDataGridView.Rows(9).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(9).Cells(8).Value = fields(2)
                                Case "Shoulders-Slot2"
                                    MainForm.C2WornDataGridView.Rows(9).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(9).Cells(12).Value = fields(2)
                                Case "Wrist"
                                    ' Only Wrist lines set these wrist flags. The first Wrist line
                                    ' and its augments fill row 10. The second Wrist line sets all
                                    ' the augment flags, so it and its augments fill row 11.
                                    If Not WristL Then
                                        ' Rows 10 and 11 carry the labels "Left Wrist" and "Right
                                        ' Wrist", which are not the literal "Wrist" from the file.
                                        MainForm.C2WornDataGridView.Rows(10).Cells(0).Value = "Left Wrist"
                                        MainForm.C2WornDataGridView.Rows(10).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(10).Cells(4).Value = fields(2)
                                        WristL = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(11).Cells(0).Value = "Right Wrist"
                                        MainForm.C2WornDataGridView.Rows(11).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(11).Cells(4).Value = fields(2)
                                        ' Setting all three Wrist augment flags here sends later
                                        ' Wrist-Slot lines to row 11, even if the left wrist had
                                        ' no augment lines.
                                        WristAug1L = True
                                        WristAug2L = True
                                        WristAug3L = True
                                    End If
                                Case "Wrist-Slot1"
                                    ' Until a Wrist-Slot1 line or the second Wrist line sets this
                                    ' flag, Slot1 augments fill row 10.
                                    If Not WristAug1L Then
                                        MainForm.C2WornDataGridView.Rows(10).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(10).Cells(8).Value = fields(2)
                                        WristAug1L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(11).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(11).Cells(8).Value = fields(2)
                                    End If
                                Case "Wrist-Slot2"
                                    If Not WristAug2L Then
                                        MainForm.C2WornDataGridView.Rows(10).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(10).Cells(12).Value = fields(2)
                                        WristAug2L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(11).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(11).Cells(12).Value = fields(2)
                                    End If
                                Case "Wrist-Slot3"
                                    If Not WristAug3L Then
                                        MainForm.C2WornDataGridView.Rows(10).Cells(13).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(10).Cells(16).Value = fields(2)
                                        WristAug3L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(11).Cells(13).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(11).Cells(16).Value = fields(2)
                                    End If
                                ' Legs (row 12), Hands (row 13) and Feet (row 15) each have three
                                ' augment slots. Charm (row 14) has two.
                                Case "Legs"
                                    MainForm.C2WornDataGridView.Rows(12).Cells(0).Value = "Legs"
                                    MainForm.C2WornDataGridView.Rows(12).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(12).Cells(4).Value = fields(2)
                                Case "Legs-Slot1"
                                    MainForm.C2WornDataGridView.Rows(12).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(12).Cells(8).Value = fields(2)
                                Case "Legs-Slot2"
                                    MainForm.C2WornDataGridView.Rows(12).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(12).Cells(12).Value = fields(2)
                                Case "Legs-Slot3"
                                    MainForm.C2WornDataGridView.Rows(12).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(12).Cells(16).Value = fields(2)
                                Case "Hands"
                                    MainForm.C2WornDataGridView.Rows(13).Cells(0).Value = "Hands"
                                    MainForm.C2WornDataGridView.Rows(13).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(13).Cells(4).Value = fields(2)
                                Case "Hands-Slot1"
                                    MainForm.C2WornDataGridView.Rows(13).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(13).Cells(8).Value = fields(2)
                                Case "Hands-Slot2"
                                    MainForm.C2WornDataGridView.Rows(13).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(13).Cells(12).Value = fields(2)
                                Case "Hands-Slot3"
                                    MainForm.C2WornDataGridView.Rows(13).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(13).Cells(16).Value = fields(2)
                                Case "Charm"
                                    MainForm.C2WornDataGridView.Rows(14).Cells(0).Value = "Charm"
                                    MainForm.C2WornDataGridView.Rows(14).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(14).Cells(4).Value = fields(2)
                                Case "Charm-Slot1"
                                    MainForm.C2WornDataGridView.Rows(14).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(14).Cells(8).Value = fields(2)
                                Case "Charm-Slot2"
                                    MainForm.C2WornDataGridView.Rows(14).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(14).Cells(12).Value = fields(2)
                                Case "Feet"
                                    MainForm.C2WornDataGridView.Rows(15).Cells(0).Value = "Feet"
                                    MainForm.C2WornDataGridView.Rows(15).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(15).Cells(4).Value = fields(2)
                                Case "Feet-Slot1"
                                    MainForm.C2WornDataGridView.Rows(15).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(15).Cells(8).Value = fields(2)
                                Case "Feet-Slot2"
                                    MainForm.C2WornDataGridView.Rows(15).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(15).Cells(12).Value = fields(2)
                                Case "Feet-Slot3"
                                    MainForm.C2WornDataGridView.Rows(15).Cells(13).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(15).Cells(16).Value = fields(2)
                                ' The file's "Fingers" location is shown as "Left Finger" on row
                                ' 16 and "Right Finger" on row 17, chosen by RingL the same way as
                                ' the ears.
                                Case "Fingers"
                                    If Not RingL Then
                                        MainForm.C2WornDataGridView.Rows(16).Cells(0).Value = "Left Finger"
                                        MainForm.C2WornDataGridView.Rows(16).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(16).Cells(4).Value = fields(2)
                                        RingL = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(17).Cells(0).Value = "Right Finger"
                                        MainForm.C2WornDataGridView.Rows(17).Cells(1).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(17).Cells(4).Value = fields(2)
                                        ' Once the second Fingers line is read, both finger
                                        ' augment flags are set, so later Fingers-Slot lines go to
                                        ' row 17.
                                        RingAug1L = True
                                        RingAug2L = True
                                    End If
                                ' Fingers-Slot1 goes to row 16 until its flag is set, then to row
                                ' 17.
                                Case "Fingers-Slot1"
                                    If Not RingAug1L Then
                                        MainForm.C2WornDataGridView.Rows(16).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(16).Cells(8).Value = fields(2)
                                        RingAug1L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(17).Cells(5).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(17).Cells(8).Value = fields(2)
                                    End If
                                Case "Fingers-Slot2"
                                    If Not RingAug2L Then
                                        MainForm.C2WornDataGridView.Rows(16).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(16).Cells(12).Value = fields(2)
                                        RingAug2L = True
                                    Else
                                        MainForm.C2WornDataGridView.Rows(17).Cells(9).Value = fields(1)
                                        MainForm.C2WornDataGridView.Rows(17).Cells(12).Value = fields(2)
                                    End If
                                ' Power Source (row 18) has no augment cases, so any augment lines
                                ' for it match nothing and change the grid no further.
                                Case "Power Source"
                                    MainForm.C2WornDataGridView.Rows(18).Cells(0).Value = "Power Source"
                                    MainForm.C2WornDataGridView.Rows(18).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(18).Cells(4).Value = fields(2)
                                ' Primary (row 19), Secondary (row 20) and Range (row 21) each
                                ' take up to two augments.
                                Case "Primary"
                                    MainForm.C2WornDataGridView.Rows(19).Cells(0).Value = "Primary"
                                    MainForm.C2WornDataGridView.Rows(19).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(19).Cells(4).Value = fields(2)
                                Case "Primary-Slot1"
                                    MainForm.C2WornDataGridView.Rows(19).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(19).Cells(8).Value = fields(2)
                                Case "Primary-Slot2"
                                    MainForm.C2WornDataGridView.Rows(19).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(19).Cells(12).Value = fields(2)
                                Case "Secondary"
                                    MainForm.C2WornDataGridView.Rows(20).Cells(0).Value = "Secondary"
                                    MainForm.C2WornDataGridView.Rows(20).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(20).Cells(4).Value = fields(2)
                                Case "Secondary-Slot1"
                                    MainForm.C2WornDataGridView.Rows(20).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(20).Cells(8).Value = fields(2)
                                Case "Secondary-Slot2"
                                    MainForm.C2WornDataGridView.Rows(20).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(20).Cells(12).Value = fields(2)
                                Case "Range"
                                    MainForm.C2WornDataGridView.Rows(21).Cells(0).Value = "Range"
                                    MainForm.C2WornDataGridView.Rows(21).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(21).Cells(4).Value = fields(2)
                                Case "Range-Slot1"
                                    MainForm.C2WornDataGridView.Rows(21).Cells(5).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(21).Cells(8).Value = fields(2)
                                Case "Range-Slot2"
                                    MainForm.C2WornDataGridView.Rows(21).Cells(9).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(21).Cells(12).Value = fields(2)
                                ' Ammo fills row 22, the last of the 23 rows created above, and
                                ' has no augment cases.
                                Case "Ammo"
                                    MainForm.C2WornDataGridView.Rows(22).Cells(0).Value = "Ammo"
                                    MainForm.C2WornDataGridView.Rows(22).Cells(1).Value = fields(1)
                                    MainForm.C2WornDataGridView.Rows(22).Cells(4).Value = fields(2)
                            End Select

                        Catch ex As MalformedLineException
                            ' Shows the exception message to the user, and the While loop then
                            ' carries on with the parser's remaining data. Any other exception,
                            ' such as a missing field or a bad Count, is not caught here.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' get raw read-only inventory file and date last modified
                Dim Inv1File As FileInfo
                ' The file's last write time is read after parsing and added to the raw-inventory
                ' tab caption.
                Inv1File = My.Computer.FileSystem.GetFileInfo(BookFile)
                ' The caption becomes "Abc-Inventory.txt " followed by the date and time in the
                ' current culture's default format.
                MainForm.C2RawInvTabPage.Text = CharacterName(2) & "-Inventory.txt " & Inv1File.LastWriteTime

                ' Reads the file again, whole and unparsed, so the raw tab shows exactly what is
                ' on disk.
                Dim strReader As New StreamReader(BookFile)
                MainForm.character2InventoryRichTextBox.Text = strReader.ReadToEnd()
                strReader.Close()

                ' Set only after a successful read. A later inventory load in the same session
                ' sees True and skips "<shared>" rows.
                SharedWrite = True
            Else
                ' If the file is missing, no grid rows are created and SharedWrite is left
                ' unchanged.
                MainForm.character2InventoryRichTextBox.Text = "The file " + BookFile + " cannot be found."
                ' The raw tab caption marks the missing file rather than showing a date.
                MainForm.C2RawInvTabPage.Text = CharacterName(2) & "-Inventory.txt (not found)"
            End If

            ' make visible
            MainForm.TabControlInventory.TabPages.Insert(1, MainForm.C2TabPage)
        End If
    End Sub
    ''' <summary>
    ''' Adds a row to DataSet1.Items for each real-estate line of Character 2, tagged "(Real
    ''' Estate)", then shows the raw file and its last write time. It needs no shared-bank check and
    ''' no grid.
    ''' </summary>
    Sub LoadC2REFile()
        Dim CurrentRow As DataSet1.ItemsRow

        If CharacterName(2) <> "" Then
            Dim BookFile As String
            ' Same naming scheme as the inventory file, with "-RealEstate.txt" in place of
            ' "-Inventory.txt".
            BookFile = EQFolderLocation & "\" & CharacterName(2) & "_" & CharacterServer(2) & "-RealEstate.txt"

            ' If the file is missing, only the raw text box and the tab caption report it.
            If File.Exists(BookFile) Then
                Using MyReader2 As New TextFieldParser(BookFile)
                    MyReader2.TextFieldType = FieldType.Delimited
                    MyReader2.Delimiters = New String() {vbTab}
                    Dim currentField As String

                    While Not MyReader2.EndOfData
                        Try
                            ' Real-estate lines use a different column layout from inventory: 0
                            ' location, 1 estate name, 2 item name, 3 owner, 5 ID, 6 count. Field
                            ' 4 is not read. Each line needs at least seven fields.
                            Dim fields() As String = MyReader2.ReadFields()
                            currentField = fields(0)
                            CurrentRow = MainForm.DataSet1.Items.NewItemsRow
                            ' The label is applied to every row, including shared ones, because
                            ' this file has no shared-bank tagging.
                            CurrentRow.FileName = CharacterName(2) & " (Real Estate)"
                            CurrentRow.Name = fields(2)
                            CurrentRow.ID = fields(5)
                            ' As in the inventory, the header's literal "Count" leaves Count
                            ' unset. Any other value must fit in Int16.
                            If fields(6) <> "Count" Then CurrentRow.Count = CType(fields(6), Int16)
                            CurrentRow.Location = fields(0)
                            CurrentRow.REName = fields(1)
                            CurrentRow.REOwner = fields(3)
                            ' The header line is recognised by the location text
                            ' "RealEstateLocation" and is not added. Unlike the inventory loader,
                            ' "Empty" names are not filtered out here.
                            If CurrentRow.Location <> "RealEstateLocation" Then
                                MainForm.DataSet1.Items.Rows.Add(CurrentRow)
                            End If
                        Catch ex As MalformedLineException
                            ' A malformed line is reported and skipped, and the remaining lines
                            ' are still read.
                            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        End Try
                    End While
                End Using

                ' The raw text is read after parsing, in a separate pass over the same file.
                Dim strReader As New StreamReader(BookFile)
                MainForm.C2RERichTextBox.Text = strReader.ReadToEnd()
                strReader.Close()

                Dim RE1File As FileInfo
                RE1File = My.Computer.FileSystem.GetFileInfo(BookFile)
                ' The raw tab caption shows the file name followed by its last write time,
                ' matching the inventory caption format.
                MainForm.C2RawRETabPage.Text = CharacterName(2) & "-RealEstate.txt " & RE1File.LastWriteTime
            Else
                ' When the file is missing, the text box gives the full path that was tried.
                MainForm.C2RERichTextBox.Text = "The file " + BookFile + " cannot be found."
                MainForm.C2RawRETabPage.Text = CharacterName(2) & "-RealEstate.txt (not found)"
            End If

        End If
    End Sub
End Module
