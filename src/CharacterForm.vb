Public Class CharacterForm
    'This Windows Form will allow the user to enter character names to be added to subsequent reports (up to 14)

    'CharacterForm_Load procedure:
    'This procedure sets the form icon and sets the focus to TextBox1.
    'It clears the ListBox and then loads all of the characters (if any) from the saved settings and lists them one by one in the ListBox.
    Private Sub CharacterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Icon = My.Resources.eqir
        TextBox1.Select()
        ListBox1.Items.Clear()
        Dim i As Integer
        For i = 1 To 14
            If CharacterName(i) <> "" Then
                ' This display format is the one the save routine parses back into name and
                ' server, so both must change together.
                ListBox1.Items.Add(CharacterName(i) + " [" + CharacterServer(i) + "]")
            End If
        Next
        ' "##0" prints the count without padding, so three entries show "List of characters 3/14".
        Label_characters.Text = "List of characters " & Format(ListBox1.Items.Count, "##0") & "/14"
    End Sub
    'CharacterFormAddCCButton procedure:
    'The user clicks the button to save the character names they entered in this procedure.  First, the TotalNumberOfCharacters variable is set to the total number of
    'characters currently listed in the ListBox.  Then the character names and server names of all 14 characters are cleared in the CharacterForm.
    'Each item in the ListBox is then pulled out (if there are any items in the ListBox) and properly stored in the CharacterName and CharacterServer variables 
    'one by one.  Then they are added to the settings collection before the settings file is saved.
    Public Sub CharacterFormAddCCButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCCButton.Click
        TotalNumberOfCharacters = ListBox1.Items.Count
        ' New collections replace the old ones, so characters removed from the list are not kept
        ' in the settings.
        My.Settings.CharacterNames = New Collections.Specialized.StringCollection
        My.Settings.CharacterServers = New Collections.Specialized.StringCollection
        Array.Clear(CharacterName, 0, CharacterName.Length)
        Array.Clear(CharacterServer, 0, CharacterServer.Length)


        Dim i As Integer
        ' The loop always runs 14 times, so each settings collection gets exactly 14 entries;
        ' slots past the list count hold the values left by Array.Clear.
        For i = 1 To 14
            If i <= ListBox1.Items.Count Then
                Dim a As Integer
                ' The list item must keep the form "Name [Server]" with one space before the
                ' bracket. For "Bob [Antonius]" the "[" is at 5, so a = 3 and Left gives "Bob"; b
                ' = 14, so Mid starts at 6 and takes 14 - 3 - 3 = 8 characters, giving "Antonius".
                a = InStr(ListBox1.Items(i - 1), "[") - 2
                Dim b As Integer
                b = Len(ListBox1.Items(i - 1))
                CharacterName(i) = Microsoft.VisualBasic.Left(ListBox1.Items(i - 1), a)
                'Example item input would be  Bob [Antonius]
                CharacterServer(i) = Microsoft.VisualBasic.Mid(ListBox1.Items(i - 1), (a + 3), b - a - 3)
                'CharacterServer = Antonius
            End If
            My.Settings.CharacterNames.Add(CharacterName(i))
            My.Settings.CharacterServers.Add(CharacterServer(i))
            My.Settings.Save()
            ' The arrays are blank for every slot when Loading() is called.
            CharacterName(i) = ""
            CharacterServer(i) = ""
        Next
        Loading()
        Me.Close()
    End Sub
    'AddCancelButton_Click procedure:
    'The user clicks the button to close the Form and undo anything they may have done in this procedure. 
    Private Sub AddCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCancelButton.Click
        ' List edits live only in ListBox1, so closing here leaves the saved settings and the
        ' arrays as they were.
        Me.Close()
    End Sub
    'ButtonAddCharacter_Click procedure:
    'User clicks this button to add the character they typed in and the character's server they selected to the ListBox to be saved later.
    Private Sub ButtonAddCharacter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddCharacter.Click
        If ComboBox_choose_server.SelectedIndex = -1 Then
            MsgBox("You must choose the server the character is on.")
            Exit Sub
        End If
        ' The 14 limit matches the 1 to 14 loops used when loading and saving.
        If ListBox1.Items.Count < 14 Then
            servernumberstr = Convert.ToString(ComboBox_choose_server.SelectedIndex)
            ' Between this line and the check below, only the dialog opened in Case 28 runs other
            ' code.
            entercharacter = True
            ' The case numbers follow the order of the items in ComboBox_choose_server, so adding
            ' or reordering servers there means renumbering these cases.
            Select Case servernumberstr
                Case 0
                    servernumberstr = "Agnarr"
                Case 1
                    servernumberstr = "Antonius"
                Case 2
                    servernumberstr = "Aradune"
                Case 3
                    servernumberstr = "Bertox"
                Case 4
                    servernumberstr = "Beta"
                Case 5
                    servernumberstr = "Bristle"
                Case 6
                    servernumberstr = "Cazic"
                Case 7
                    servernumberstr = "Coirnav"
                Case 8
                    servernumberstr = "Drinal"
                Case 9
                    servernumberstr = "Mangler"
                Case 10
                    servernumberstr = "Erollisi"
                Case 11
                    servernumberstr = "Firiona"
                Case 12
                    servernumberstr = "Luclin"
                Case 13
                    servernumberstr = "Miragul"
                Case 14
                    servernumberstr = "Mischief"
                Case 15
                    servernumberstr = "Phinigel"
                Case 16
                    servernumberstr = "Povar"
                Case 17
                    servernumberstr = "Ragefire"
                Case 18
                    servernumberstr = "Rizlona"
                Case 19
                    servernumberstr = "Test"
                Case 20
                    servernumberstr = "Rathe"
                Case 21
                    servernumberstr = "Thornblade"
                Case 22
                    servernumberstr = "Tunare"
                Case 23
                    servernumberstr = "Vaniki"
                Case 24
                    servernumberstr = "Vox"
                Case 25
                    servernumberstr = "Xegony"
                Case 26
                    servernumberstr = "Yelinak"
                Case 27
                    servernumberstr = "Zek"
                Case 28
                    EnterServerForm.ShowDialog()
            End Select
            If entercharacter Then
                ' vbProperCase capitalizes each word of both the name and the server, so "bob" on
                ' Agnarr becomes "Bob [Agnarr]".
                ListBox1.Items.Add(StrConv(TextBox1.Text + " [" + servernumberstr + "]", vbProperCase))
                Label_characters.Text = "List of characters " & Format(ListBox1.Items.Count, "##0") & "/14"
            End If
            TextBox1.Clear()
            TextBox1.Focus()
        Else
            MsgBox("You cannot add more than 14 characters.")
        End If
    End Sub
    'RemoveButton_Click() procedure:
    'User clicks this button to remove any highlighted character(s).
    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        ' Items.Remove does nothing when no item equals the given text.
        ListBox1.Items.Remove(StrConv(TextBox1.Text, vbProperCase))
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        TextBox1.Clear()
        Label_characters.Text = "List of characters " & Format(ListBox1.Items.Count, "##0") & "/14"
    End Sub
    'RemoveAllButton_Click() procedure:
    'User clicks this button to remove all the characters names and their servers.
    Private Sub RemoveAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllButton.Click
        TextBox1.Clear()
        ListBox1.Items.Clear()
        Label_characters.Text = "List of characters " & Format(ListBox1.Items.Count, "##0") & "/14"
    End Sub
    'TextBox1_KeyDown procedure:
    'The procedure captures the Enter key and sends a TAB instead to keep the focus where we want it to be.
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Tab moves focus to the next control in tab order instead of leaving Enter in the
            ' text box.
            SendKeys.Send("{TAB}")
        End If
    End Sub
    'ListBox1_DoubleClick procedure:
    'Allow the user to double click to remove any highlighted character(s).  
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        Label_characters.Text = "List of characters " & Format(ListBox1.Items.Count, "##0") & "/14"
    End Sub

End Class
