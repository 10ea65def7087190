''' <summary>
''' Reads the tab-delimited real estate file for each named character slot and appends its lines as
''' rows to MainForm's DataSet1.Items table, tagging each row with the character and server. Slots
''' with an empty name are skipped, and so are characters whose file does not exist.
''' </summary>
Module LoadREFilesModule
    Public Sub LoadCxREFile()
        Dim CxCount As Integer
        ' Only slots 1 to 14 are read, so index 0 of the character arrays is never used here.
        For CxCount = 1 To 14
            If CharacterName(CxCount) <> "" Then
                Dim FileLocation As String
                Dim ItemsRow As DataSet1.ItemsRow
                ' For example, name "Bob" and server "test" give
                ' EQFolderLocation\Bob_test-RealEstate.txt.
                FileLocation = EQFolderLocation & "\" & CharacterName(CxCount) & "_" & CharacterServer(CxCount) & "-RealEstate.txt"
                If System.IO.File.Exists(FileLocation) = True Then
                    Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileLocation)
                        objReader.TextFieldType = FileIO.FieldType.Delimited
                        objReader.Delimiters = New String() {vbTab}
                        Dim currentRow As String()

                        While Not objReader.EndOfData
                            Try
                                ' Columns used: 0 location, 1 real estate name, 2 item name, 3
                                ' owner, 5 ID, 6 count; column 4 is never read.
                                currentRow = objReader.ReadFields()
                                Dim currentField As String = currentRow(0)
                                ItemsRow = MainForm.DataSet1.Items.NewItemsRow
                                ItemsRow.FileName = CharacterName(CxCount) & " (Real Estate)"
                                ItemsRow.Name = currentRow(2)
                                ItemsRow.ID = currentRow(5)
                                ItemsRow.Server = CharacterServer(CxCount)
                                ' The header line holds the text "Count" here, which CShort cannot
                                ' convert, so Count is left unset for it.
                                If currentRow(6) <> "Count" Then
                                    ItemsRow.Count = CShort(currentRow(6))
                                End If
                                ItemsRow.Location = currentRow(0)
                                ItemsRow.REName = currentRow(1)
                                ItemsRow.REOwner = currentRow(3)
                                ' The header row is built but never added, because its first
                                ' column is "RealEstateLocation".
                                If currentRow(0) <> "RealEstateLocation" Then
                                    MainForm.DataSet1.Items.Rows.Add(ItemsRow)
                                End If
                            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                                ' Only malformed-line parse errors are caught; the message is
                                ' shown and reading continues with the next line.
                                MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                            End Try
                        End While

                        objReader.Close()
                    End Using
                End If
            End If
        Next CxCount
    End Sub
End Module
