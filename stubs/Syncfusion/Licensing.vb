' Stand-in for the Syncfusion control library, written for this project (no licensed code).
' Accepts the license call made at start-up; it grants nothing, validates nothing and stores
' nothing.
Namespace Syncfusion.Licensing
    Public NotInheritable Class SyncfusionLicenseProvider
        Public Shared Sub RegisterLicense(licenseKey As String)
        End Sub
    End Class
End Namespace
