Imports System.Runtime.CompilerServices

''' <summary>
''' First-run checks and the load of every character's files into the arrays, the lists and
''' DataSet1.Items.
''' </summary>
Module StartupModule

    ''' <summary>
    ''' Takes the saved output folder, or asks for one when none is saved yet.
    ''' </summary>
    Public Sub CheckFolderSet()
        If My.Settings.EQFolderLocation <> "" Then
            EQFolderLocation = My.Settings.EQFolderLocation
        Else
            MessageBox.Show("The folder of your EverQuest output files has not been set yet.  Please choose it in the next window.", "Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CheckEQFolderLocationConfig()
        End If
    End Sub

    ''' <summary>
    ''' Loads the saved characters, or opens CharacterForm when none is saved yet; its Save List
    ''' calls Loading.
    ''' </summary>
    Public Sub CheckCharacterSet()
        If My.Settings.CharacterNames IsNot Nothing AndAlso My.Settings.CharacterNames.Cast(Of String).Any(Function(name) name <> "") Then
            Loading()
        Else
            MessageBox.Show("No characters have been set yet.  Please add your characters in the next window.", "Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CharacterForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Reads the characters from the settings, labels their buttons, reads their files, refills
    ''' the Items table and shows character 1.
    ''' </summary>
    Public Sub Loading()
        Dim InventoryLists() As List(Of String) = {Nothing, Character1InventoryList, Character2InventoryList, Character3InventoryList,
            Character4InventoryList, Character5InventoryList, Character6InventoryList, Character7InventoryList, Character8InventoryList,
            Character9InventoryList, Character10InventoryList, Character11InventoryList, Character12InventoryList, Character13InventoryList,
            Character14InventoryList}
        Dim AchievementsLists() As List(Of String) = {Nothing, Character1AchievementsList, Character2AchievementsList, Character3AchievementsList,
            Character4AchievementsList, Character5AchievementsList, Character6AchievementsList, Character7AchievementsList, Character8AchievementsList,
            Character9AchievementsList, Character10AchievementsList, Character11AchievementsList, Character12AchievementsList, Character13AchievementsList,
            Character14AchievementsList}

        TotalNumberOfCharacters = 0
        For i As Integer = 1 To 14
            CharacterName(i) = ""
            CharacterServer(i) = ""
            ' A character whose file is missing must not keep the lines of the one before it.
            InventoryLists(i).Clear()
            AchievementsLists(i).Clear()
            If My.Settings.CharacterNames IsNot Nothing AndAlso i <= My.Settings.CharacterNames.Count Then
                CharacterName(i) = My.Settings.CharacterNames(i - 1)
                CharacterServer(i) = My.Settings.CharacterServers(i - 1)
                If CharacterName(i) <> "" Then TotalNumberOfCharacters += 1
            End If
        Next

        AllItemsFilterForm.CheckedListBoxCharFilter.Items.Clear()
        CharacterButtonLabel()

        LoadCharactersInventoryFiles()
        LoadCharactersAchievementsFiles()

        ' Inventory lines are "Location, Name, ID, Count, Slots", tab separated, under a header line.
        MainForm.DataSet1.Items.Clear()
        SharedWrite = False
        For i As Integer = 1 To TotalNumberOfCharacters
            Dim SharedFound As Boolean = False
            For Each InventoryLine As String In InventoryLists(i)
                Dim LineParts() As String = InventoryLine.Split(vbTab)
                If LineParts.Length > 4 AndAlso LineParts(0) <> "Location" AndAlso LineParts(1) <> "Empty" Then
                    Dim ItemLine As DataSet1.ItemsRow = MainForm.DataSet1.Items.NewItemsRow()
                    If LineParts(0).StartsWith("SharedBank") Then
                        ItemLine.FileName = "<Shared Bank>"
                    ElseIf LineParts(0).StartsWith("TradeskillDepot") Then
                        ItemLine.FileName = "<Tradeskill Depot>"
                    ElseIf LineParts(0).StartsWith("DragonsHoard") Then
                        ItemLine.FileName = CharacterName(i) & " (Dragon's Hoard)"
                    Else
                        ItemLine.FileName = CharacterName(i) & " - Inventory"
                    End If
                    ItemLine.Location = LineParts(0)
                    ItemLine.Name = LineParts(1)
                    ItemLine.ID = LineParts(2)
                    ItemLine.Count = CShort(LineParts(3))
                    ItemLine.Slot = LineParts(4)
                    ItemLine.Server = CharacterServer(i)
                    ' Shared storage is only added once
                    If ItemLine.FileName.StartsWith("<") Then
                        SharedFound = True
                        If SharedWrite Then Continue For
                    End If
                    MainForm.DataSet1.Items.Rows.Add(ItemLine)
                End If
            Next
            SharedWrite = SharedWrite Or SharedFound
        Next
        LoadCxFilesModule.LoadCxREFile()

        TotalNumberOfItems = 0
        For Each ItemLine As DataSet1.ItemsRow In MainForm.DataSet1.Items.Rows
            TotalNumberOfItems += ItemLine.Count
        Next

        ' The character tabs are hidden until there is a character to show.
        MainForm.TabControlCharacter1.Visible = TotalNumberOfCharacters > 0
        MainForm.ToolStripButtonCharacter1.PerformClick()
    End Sub

    ''' <summary>
    ''' Turns double buffering on or off for a grid; the property itself is protected.
    ''' </summary>
    <Extension()>
    Public Sub DoubleBuffered(grid As DataGridView, setting As Boolean)
        GetType(DataGridView).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(grid, setting, Nothing)
    End Sub

End Module
