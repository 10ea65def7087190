''' <summary>
''' Chooses which characters and which storage places the All Items grid shows. The character list
''' is filled by CharacterButtonLabel, and ButtonAllItems_Click checks every entry.
''' </summary>
Public Class AllItemsFilterForm

    Private Sub ButtonApplyFilter_Click(sender As Object, e As EventArgs) Handles ButtonApplyFilter.Click
        FilterAllItems()
        Me.Close()
    End Sub

    Private Sub ButtonCancelFilter_Click(sender As Object, e As EventArgs) Handles ButtonCancelFilter.Click
        Me.Close()
    End Sub

End Class
