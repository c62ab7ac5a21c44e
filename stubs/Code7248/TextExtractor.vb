' Stands in for Code7248.word_reader, the program's second reader of Word files, tried when DocIO
' fails. A .docx is read by NPOI (XWPF). No package served here reads the old binary .doc format
' (Word 97-2003): for such a file, or any other file that isn't a .docx, ExtractText throws an
' exception whose message says that the file can't be read, and the callers show that message.
Imports NPOI.XWPF.Extractor
Imports NPOI.XWPF.UserModel

Namespace Code7248.word_reader

    Public Class TextExtractor

        Private ReadOnly m_fileName As String

        Public Sub New(ByVal fileName As String)
            m_fileName = fileName
        End Sub

        ' The document's text, one paragraph or table row a line, lines ending in CR LF.
        Public Function ExtractText() As String
            Dim document As XWPFDocument
            Try
                Using stream As New FileStream(m_fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    document = New XWPFDocument(stream)
                End Using
            Catch ex As Exception When Not TypeOf ex Is IOException
                Throw New NotSupportedException("The file " & Path.GetFileName(m_fileName) & " can't be read: only Word documents in the .docx format are read here (a Word 97-2003 .doc must first be saved as .docx).", ex)
            End Try
            Dim extractor As New XWPFWordExtractor(document)
            Return extractor.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End Function

    End Class

End Namespace
