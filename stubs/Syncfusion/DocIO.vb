' Stands in for Syncfusion.DocIO (DLS), the Word document library: only WordDocument, which the
' program opens from a path and asks for its text. The document is read by NPOI (XWPF), which reads
' .docx; an old binary .doc or any other file that it can't read makes New throw, and the callers
' then try their second reader (Code7248.word_reader).
Imports NPOI.XWPF.Extractor
Imports NPOI.XWPF.UserModel

Namespace Syncfusion.DocIO.DLS

    Public Class WordDocument
        Implements IDisposable

        Private ReadOnly m_document As XWPFDocument

        ' The whole file is read into memory, so the file itself is not held open.
        Public Sub New(ByVal fileName As String)
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                m_document = New XWPFDocument(stream)
            End Using
        End Sub

        ' The document's text (headers, body paragraphs and tables, footers), one paragraph or
        ' table row a line, lines ending in CR LF; the cells of a row are separated by tabs.
        Public Function GetText() As String
            Dim extractor As New XWPFWordExtractor(m_document)
            Return extractor.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End Function

        ' No file is held open: there is nothing to release.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
