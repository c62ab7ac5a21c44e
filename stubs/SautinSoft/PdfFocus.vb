' Stands in for SautinSoft's PdfFocus, the PDF reader: the program opens a PDF file, checks that it
' has pages and takes its text. The PDF is read by PdfPig. The serial number is kept and nothing
' is checked.
Imports UglyToad.PdfPig
Imports UglyToad.PdfPig.Content
Imports UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor

Namespace SautinSoft

    Public Class PdfFocus

        Public Property Serial As String

        Private m_pdf As Byte()
        Private m_pageCount As Integer

        ' The number of pages of the open PDF; 0 when no PDF is open or the last file opened
        ' could not be read as a PDF (damaged, or locked by a password).
        Public ReadOnly Property PageCount As Integer
            Get
                Return m_pageCount
            End Get
        End Property

        ' Opens the PDF file. A file that can't be read throws no exception: it leaves PageCount
        ' at 0, which the callers check.
        Public Sub OpenPdf(ByVal fileName As String)
            m_pdf = Nothing
            m_pageCount = 0
            Try
                Dim bytes As Byte() = File.ReadAllBytes(fileName)
                Using document As PdfDocument = PdfDocument.Open(bytes)
                    m_pageCount = document.NumberOfPages
                End Using
                m_pdf = bytes
            Catch ex As Exception
                m_pageCount = 0
            End Try
        End Sub

        ' The text of every page in reading order, lines ending in CR LF, pages one after
        ' another; an empty string when no PDF is open or the pages hold no text.
        Public Function ToText() As String
            If m_pdf Is Nothing Then Return String.Empty
            Dim pages As New List(Of String)
            Using document As PdfDocument = PdfDocument.Open(m_pdf)
                For Each pdfPage As Page In document.GetPages()
                    pages.Add(ContentOrderTextExtractor.GetText(pdfPage).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
                Next
            End Using
            Dim text As String = String.Join(vbCrLf, pages)
            If text.Trim() = String.Empty Then Return String.Empty
            Return text
        End Function

        ' Closes the open PDF: PageCount is 0 and ToText empty until the next OpenPdf.
        Public Sub ClosePdf()
            m_pdf = Nothing
            m_pageCount = 0
        End Sub

    End Class

End Namespace
