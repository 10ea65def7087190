''' <summary>
''' Shows the raw real estate file of the character at CharacterToShow in RETextBox, and titles the
''' raw tab with the file name and its last write time, or marks it as not found.
''' </summary>
Module LoadTextBoxesModule
    Public Sub LoadRETextBox()
        Dim FileLocation As String
        ' The server part is lowercased here, so "Test" gives Bob_test-RealEstate.txt.
        FileLocation = EQFolderLocation & "\" & CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-RealEstate.txt"
        If System.IO.File.Exists(FileLocation) = True Then
            Dim ourStreamReader As System.IO.StreamReader = New System.IO.StreamReader(FileLocation)
            MainForm.RETextBox.Text = ourStreamReader.ReadToEnd()
            ourStreamReader.Close()
            Dim info As System.IO.FileInfo
            info = My.Computer.FileSystem.GetFileInfo(FileLocation)
            MainForm.C1RawRETabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-RealEstate.txt " & info.LastWriteTime
        Else
            ' On a missing file, the text box shows the full path that was tried.
            MainForm.RETextBox.Text = "The file " & FileLocation & " cannot be found."
            MainForm.C1RawRETabPage.Text = CharacterName(CharacterToShow) & "_" & LCase(CharacterServer(CharacterToShow)) & "-RealEstate.txt (not found)"
        End If

    End Sub

End Module
