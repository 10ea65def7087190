''' <summary>
''' Holds program-wide state as public module fields, so any form or module can read and change it
''' directly; SearchFilterModule, for instance, reads filtertext and TotalNumberOfItems. The name
''' and server arrays are declared with bound 14, so each has fifteen slots, indexes 0 to 14. The
''' inventory and achievement lists are fourteen separately named fields, Character1 through
''' Character14, so code that picks a list by number must map that number to a field itself. The two
''' last-write-time arrays declare no element type, so their elements are Object. collectablesText
''' is loaded from the project resources when the module's fields are initialized.
''' </summary>
Module PublicDimModule

    Public SharedWrite As Boolean
    Public EQFolderLocation As String
    Public CharacterName(14) As String
    Public CharacterServer(14) As String
    Public ShowSetupHelp As Boolean = True
    Public CharacterToShow As Integer = 1
    Public EQOutputfileLocationChanged As Boolean = False
    Public ExportImportFormDone As Boolean = False
    Public ExitEQIR As Boolean
    Public TotalNumberOfItems As Integer
    Public entercharacter As Boolean = True
    Public filtertext As String
    Public servernumberstr As String
    Public searchTVAdv As Boolean
    Public TotalNumberOfCharacters As Integer
    Public AchievementsList As New List(Of String)
    Public Character1InventoryList As New List(Of String)
    Public Character2InventoryList As New List(Of String)
    Public Character3InventoryList As New List(Of String)
    Public Character4InventoryList As New List(Of String)
    Public Character5InventoryList As New List(Of String)
    Public Character6InventoryList As New List(Of String)
    Public Character7InventoryList As New List(Of String)
    Public Character8InventoryList As New List(Of String)
    Public Character9InventoryList As New List(Of String)
    Public Character10InventoryList As New List(Of String)
    Public Character11InventoryList As New List(Of String)
    Public Character12InventoryList As New List(Of String)
    Public Character13InventoryList As New List(Of String)
    Public Character14InventoryList As New List(Of String)
    Public CharacterInventoryFileLastWriteTime(14)
    Public nodeSelected As Boolean

    Public collectablesText As String = My.Resources.Resources.collectables

    'Used for tabs in achievements sheet
    Public AchievementsCharacter As Integer = 1
    Public Character1AchievementsList As New List(Of String)
    Public Character2AchievementsList As New List(Of String)
    Public Character3AchievementsList As New List(Of String)
    Public Character4AchievementsList As New List(Of String)
    Public Character5AchievementsList As New List(Of String)
    Public Character6AchievementsList As New List(Of String)
    Public Character7AchievementsList As New List(Of String)
    Public Character8AchievementsList As New List(Of String)
    Public Character9AchievementsList As New List(Of String)
    Public Character10AchievementsList As New List(Of String)
    Public Character11AchievementsList As New List(Of String)
    Public Character12AchievementsList As New List(Of String)
    Public Character13AchievementsList As New List(Of String)
    Public Character14AchievementsList As New List(Of String)
    Public CharacterAchievementsFileLastWriteTime(14)

    'Used by the achievements data table of AchieveDynModule and the path words of AchieveFunctionsModule
    Public AchieveDataTable As New DataTable
    Public NodeFirstWord, NodeSecondWord, NodeThirdWord As String
    Public AchPathFirstWord, AchPathSecondWord, AchPathThirdWord, AchPathFourthWord As String

End Module
