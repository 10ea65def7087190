''' <summary>
''' Shows where the settings (ini) file is kept; iniFolderSetForm sets its label.
''' </summary>
Public Class SetiniLocationForm

End Class
