''' <summary>
''' Help > License: the program's licence notice, which is its copyright line.
''' </summary>
Public Class LicenseForm

    Private Sub LicenseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.eqir
        LabelLicense.Text = My.Application.Info.ProductName & vbNewLine & My.Application.Info.Copyright
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
