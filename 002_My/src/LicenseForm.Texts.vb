Partial NotInheritable Class LicenseForm

    ' The hidden registry names and value of LicenseForm. The texts are not part of the project:
    ' each constant holds its own name, so different names stay different and no text is decoded.
    Private Const RegKeyName As String = "RegKeyName"
    Private Const RegValueName1 As String = "RegValueName1"
    Private Const DataValue As String = "DataValue"

End Class
