Partial Module AppUtilities

    ' The hidden texts of AppUtilities (cd, gag, GetText and the named texts below). The texts
    ' are not part of the project: a table returns its key's own digits (GetText, keyed by name,
    ' returns the name) and each constant holds its own name, so different keys stay different
    ' and no text is decoded.
    Public Const bs As String = "bs"
    Public Const br As String = "br"
    Public Const bh As String = "bh"
    Public Const bt As String = "bt"
    Public Const helpbox_LST_01 As String = "helpbox_LST_01"
    Public Const helpbox_LST_02 As String = "helpbox_LST_02"
    Public Const helpbox_SPE_01 As String = "helpbox_SPE_01"
    Public Const helpbox_SPE_02 As String = "helpbox_SPE_02"
    Public Const helpbox_CRO_01 As String = "helpbox_CRO_01"
    Public Const helpbox_CRO_02 As String = "helpbox_CRO_02"
    Public Const helpbox_SER_01 As String = "helpbox_SER_01"
    Public Const helpbox_SER_02 As String = "helpbox_SER_02"
    Public Const Help_box_MSG1001 As String = "Help_box_MSG1001"

    Public Function cd(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Function gag(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Function GetText(ByVal key As String) As String
        Return key
    End Function

End Module
