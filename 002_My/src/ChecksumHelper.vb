Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The checksum of the licence files and the reading of the encrypted language file.
''' </summary>
Module ChecksumHelper

    ''' <summary>
    ''' Keyed checksum of text: the HMAC-SHA256 of its UTF-8 bytes under key, written as upper-case
    ''' hexadecimal and cut to the 20 characters of a licence code. The same text and key always
    ''' give the same checksum.
    ''' </summary>
    Public Function evn(ByVal text As String, ByVal key As String) As String
        Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(key))
            Dim hash As Byte() = hmac.ComputeHash(Encoding.UTF8.GetBytes(text))
            Return Left(BitConverter.ToString(hash).Replace("-", ""), 20)
        End Using
    End Function

    Public Function ComputeChecksum(ByVal text As String, ByVal key As String) As String
        Return evn(text, key)
    End Function

    ''' <summary>
    ''' Would decrypt the language file into Language_temp.xml. The language file and its texts
    ''' are hidden and not part of the project, so evo decrypts nothing and writes no file:
    ''' LoadLocalizedTexts then finds no Language_temp.xml and leaves Messages as it was.
    ''' </summary>
    Public Sub evo(ByVal languagePrefix As String, ByVal languageFilePath As String)
    End Sub

End Module
