Imports System.IO

''' <summary>
''' Reads the settings and licence files, which are INI files: [Section] lines followed by
''' Key=Value lines.
''' </summary>
Friend NotInheritable Class IniFile

    Private ReadOnly iniPath As String

    Public Sub New(ByVal path As String)
        iniPath = path
    End Sub

    ''' <summary>
    ''' Returns the value of key in section, or defaultValue when the file, the section or the key
    ''' is missing. The file is read at each call. Section and key names match without regard to
    ''' case; the value is trimmed and loses its enclosing quotes.
    ''' </summary>
    Public Function hco(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        If Not File.Exists(iniPath) Then Return defaultValue
        Dim inSection As Boolean = False
        For Each fileLine As String In File.ReadAllLines(iniPath)
            Dim line As String = fileLine.Trim()
            If line.StartsWith("[") And line.EndsWith("]") Then
                inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection And line.IndexOf("="c) > 0 Then
                Dim equalsAt As Integer = line.IndexOf("="c)
                If String.Equals(line.Substring(0, equalsAt).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Dim value As String = line.Substring(equalsAt + 1).Trim()
                    If value.Length >= 2 And value.StartsWith("""") And value.EndsWith("""") Then value = value.Substring(1, value.Length - 2)
                    Return value
                End If
            End If
        Next
        Return defaultValue
    End Function

End Class
