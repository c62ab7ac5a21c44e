' Stands in for Syncfusion.Licensing: the program registers its key before it reads documents.
' The key is kept and nothing is checked.
Namespace Syncfusion.Licensing

    Public Class SyncfusionLicenseProvider

        Friend Shared LicenseKey As String

        Public Shared Sub RegisterLicense(ByVal licenseKey As String)
            SyncfusionLicenseProvider.LicenseKey = licenseKey
        End Sub

    End Class

End Namespace
