''' <summary>
''' Dialog that passes its export and import buttons on to the shared ExportSettings and
''' ImportSettings routines, and raises the shared ExportImportFormDone flag on cancel.
''' </summary>
Public Class ExportImportForm

    Private Sub ButtonEICancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEICancel.Click
        ' Cancel and import set ExportImportFormDone; closing from the title bar leaves it unset.
        ExportImportFormDone = True
        ' The flag is set before Close, so handlers that run while the form closes already see it.
        Me.Close()
    End Sub

    Private Sub ButtonExportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExportSettings.Click
        ExportSettings()
    End Sub

    Private Sub ButtonImportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportSettings.Click
        ImportSettings()
    End Sub

    Private Sub ExportImportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window icon comes from the project's eqir resource when the form loads.
        Me.Icon = My.Resources.eqir
    End Sub

End Class
