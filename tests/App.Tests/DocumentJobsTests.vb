' The program's document and text jobs that need no database: the Excel tables that AppUtilities
' writes and reads back, the Word and PDF documents that a form reads into its preview, and the
' segmentation of a stored Chinese text. Files are made in a temporary folder of each test.

' The program's forms, its dialogs and its AppUtilities state are shared by the whole process: the
' test classes run one after another, so that no class's windows or timers meet another's.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DocumentJobsTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tdocs_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ' Runs job on a thread of its own, as the program's forms run on its main thread. A timer there
    ' answers the dialogs that the job opens on that thread, as a user would (ProgramRun): a file
    ' dialog gets the file named by answer, and each message box is closed; their texts are returned.
    Private Shared Function RunAnswering(ByVal answer As String, ByVal job As Action) As List(Of String)
        Dim answers As New Answers()
        answers.Files.Enqueue(answer)
        Dim failure As Exception = Nothing
        Dim worker As New Threading.Thread(Sub()
                                               Dim answerer As Timer = StartAnswering(answers)
                                               Try
                                                   job()
                                               Catch ex As Exception
                                                   failure = ex
                                               Finally
                                                   answerer.Dispose()
                                               End Try
                                           End Sub, 16 * 1024 * 1024)
        worker.SetApartmentState(Threading.ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return answers.Shown
    End Function

    ' MainForm16 ("add a Chinese document to processing") reads the chosen document into its
    ' preview when its Browse button is clicked; the click is raised as a user's click raises it,
    ' with the form not shown. Gives the preview, the source path box and the target folder box,
    ' and returns the messages shown.
    Private Shared Function BrowseWithMainForm16(ByVal fileName As String, ByRef preview As String, ByRef source As String, ByRef target As String) As List(Of String)
        Dim boxes As String() = Nothing
        Dim shown As List(Of String) = RunAnswering(fileName, Sub()
                                                                  Using form As New MainForm16()
                                                                      form.ContentTextBox.Text = "text of an earlier document"
                                                                      GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.BrowseButton, {EventArgs.Empty})
                                                                      boxes = {form.ContentTextBox.Text, form.FilePathTextBox.Text, form.FolderTextBox.Text}
                                                                  End Using
                                                              End Sub)
        preview = boxes(0)
        source = boxes(1)
        target = boxes(2)
        Return shown
    End Function

    <Fact>
    Public Sub WordDocumentIsReadIntoThePreview()
        Dim fileName As String = Path.Combine(Folder, "letter.docx")
        Dim document As New NPOI.XWPF.UserModel.XWPFDocument()
        document.CreateParagraph().CreateRun().SetText("First paragraph of the letter.")
        document.CreateParagraph().CreateRun().SetText("Second paragraph, 第二段.")
        Using stream As New FileStream(fileName, FileMode.Create)
            document.Write(stream)
        End Using

        Dim preview As String = Nothing, source As String = Nothing, target As String = Nothing
        Assert.Empty(BrowseWithMainForm16(fileName, preview, source, target))
        Assert.StartsWith("First paragraph of the letter." & vbCrLf & "Second paragraph, 第二段.", preview)
        Assert.Equal(fileName, source)
        ' The target folder starts as the source's own folder.
        Assert.Equal(Folder, target)
    End Sub

    <Fact>
    Public Sub PdfDocumentIsReadIntoThePreview()
        Dim fileName As String = Path.Combine(Folder, "report.pdf")
        Dim builder As New UglyToad.PdfPig.Writer.PdfDocumentBuilder()
        Dim font As UglyToad.PdfPig.Writer.PdfDocumentBuilder.AddedFont = builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
        builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText("Words of the first page", 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), font)
        builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText("Words of the second page", 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), font)
        File.WriteAllBytes(fileName, builder.Build())

        Dim preview As String = Nothing, source As String = Nothing, target As String = Nothing
        Assert.Empty(BrowseWithMainForm16(fileName, preview, source, target))
        Assert.Contains("Words of the first page", preview)
        Assert.Contains("Words of the second page", preview)
        Assert.True(preview.IndexOf("first page") < preview.IndexOf("second page"))
        Assert.Equal(fileName, source)
    End Sub

    ' A Word 97-2003 .doc (an OLE2 compound file) can be read by neither of the program's two Word
    ' readers: the user is told which file and why, and the preview is left empty. A damaged PDF
    ' has no pages: the user is told, and the load stops.
    <Fact>
    Public Sub UnreadableDocumentsAreReportedAndLeaveThePreviewEmpty()
        Dim oldWord As String = Path.Combine(Folder, "old letter.doc")
        Dim container As New NPOI.POIFS.FileSystem.POIFSFileSystem()
        container.CreateDocument(New MemoryStream(New Byte(511) {}), "WordDocument")
        Using stream As New FileStream(oldWord, FileMode.Create)
            container.WriteFileSystem(stream)
        End Using
        Dim preview As String = Nothing, source As String = Nothing, target As String = Nothing
        Dim shown As List(Of String) = BrowseWithMainForm16(oldWord, preview, source, target)
        Assert.Equal("", preview)
        Assert.Single(shown)
        Assert.StartsWith(oldWord & vbLf, shown(0))
        Assert.Contains(vbLf & "Error Message: ", shown(0))

        Dim damaged As String = Path.Combine(Folder, "damaged.pdf")
        File.WriteAllText(damaged, "%PDF-1.4" & vbLf & "1 0 obj << /Type /Catalog /Pages 2 0 R")
        shown = BrowseWithMainForm16(damaged, preview, source, target)
        Assert.Equal("", preview)
        Assert.Single(shown)
        Assert.StartsWith("It was not possible to read the file contents.", shown(0))
    End Sub

    ' A table saved by the workbook writer that the program's 34 Excel exports call is read back by
    ' the program's own readers: the sheet names, then the sheet as a table of texts.
    <Fact>
    Public Sub TableWrittenToAWorkbookIsReadBackWithItsNamesAndValues()
        Dim fileName As String = Path.Combine(Folder, "words.xlsx")
        Dim table As New DataTable()
        table.Columns.Add("lemma", GetType(String))
        table.Columns.Add("frequency", GetType(Integer))
        table.Columns.Add("share", GetType(Double))
        table.Rows.Add("casa", 12, 0.25)
        table.Rows.Add("città", 3, DBNull.Value)

        Assert.True(AppUtilities.WriteWorksheetFile(fileName, table, "RAW_DATA", AppUtilities.Messages(1744) & ""))

        Dim sheets As String() = Nothing
        Assert.True(AppUtilities.ReadWorksheetNames(fileName, sheets, ""))
        Assert.Single(sheets)
        Dim back As DataTable = Nothing
        Assert.True(AppUtilities.ReadWorksheetTable(fileName, back, sheets(0), ""))
        Assert.Equal({"lemma", "frequency", "share"}, back.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        Assert.Equal(2, back.Rows.Count)
        Assert.Equal({"casa", "12", "0.25"}, back.Rows(0).ItemArray)
        Assert.Equal({"città", "3", CObj(DBNull.Value)}, back.Rows(1).ItemArray)
    End Sub

    ' A grid's export: the grid's cells (an unbound grid, as the result grids are) go to the .xlsx
    ' that the user names in the save dialog, without the grid's blank row for new entries, and the
    ' user is told that the operation is completed.
    <Fact>
    Public Sub GridIsExportedToTheWorkbookTheUserNames()
        Dim fileName As String = Path.Combine(Folder, "grid.xlsx")
        Dim shown As List(Of String) = RunAnswering(fileName, Sub()
                                                                  Using grid As New DataGridView()
                                                                      grid.Columns.Add("WORD", "Word")
                                                                      grid.Columns.Add("COUNT", "Count")
                                                                      grid.Rows.Add("alpha", 7)
                                                                      grid.Rows.Add("beta", 2)
                                                                      Assert.True(grid.Rows(2).IsNewRow)
                                                                      AppUtilities.ExportGridToExcel(grid, "grid.xlsx")
                                                                  End Using
                                                              End Sub)
        Assert.Equal({AppUtilities.Messages(1709)}, shown)
        Dim back As DataTable = Nothing
        Dim sheets As String() = Nothing
        Assert.True(AppUtilities.ReadWorksheetNames(fileName, sheets, ""))
        Assert.True(AppUtilities.ReadWorksheetTable(fileName, back, sheets(0), ""))
        Assert.Equal({"WORD", "COUNT"}, back.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        Assert.Equal(2, back.Rows.Count)
        Assert.Equal({"alpha", "7"}, back.Rows(0).ItemArray)
        Assert.Equal({"beta", "2"}, back.Rows(1).ItemArray)
    End Sub

    ' A data file of the import (MainForm3's text choice), its values separated by semicolons: the
    ' header line names the columns, and each line below is a row.
    <Fact>
    Public Sub DelimitedTextFileIsReadIntoATable()
        Dim fileName As String = Path.Combine(Folder, "survey.txt")
        File.WriteAllText(fileName, "name;age;town" & vbCrLf & "Anna;34;Roma" & vbCrLf & "Marco;27;Bari" & vbCrLf)
        Dim table As DataTable = AppUtilities.LoadDelimitedFile(fileName, ";")
        Assert.Equal({"name", "age", "town"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        Assert.Equal(2, table.Rows.Count)
        Assert.Equal({"Anna", "34", "Roma"}, table.Rows(0).ItemArray)
        Assert.Equal({"Marco", "27", "Bari"}, table.Rows(1).ItemArray)
    End Sub

    ' The writer takes a name that ends in "/" for a folder and gives the workbook its default
    ' name there; where it can't write, it answers False.
    <Fact>
    Public Sub WorkbookWriterNamesTheFileInAFolderAndFailsWhereItCantWrite()
        Dim table As New DataTable()
        table.Columns.Add("tag")
        table.Rows.Add("NOUN")
        Assert.True(AppUtilities.WriteWorksheetFile(Folder & "/", table, "", ""))
        Assert.True(File.Exists(Path.Combine(Folder, "K_POS_TAGGED_CORPUS.xlsx")))
        Assert.False(AppUtilities.WriteWorksheetFile(Path.Combine(Folder, "missing", "tags.xlsx"), table, "", ""))
    End Sub

    ' The readers answer False on a file that is no workbook and on a sheet name that the workbook
    ' hasn't, and leave the caller's names and table as they were.
    <Fact>
    Public Sub WorkbookReadersFailOnAFileOrSheetTheyCantReadAndKeepTheCallersData()
        Dim notAWorkbook As String = Path.Combine(Folder, "notes.xlsx")
        File.WriteAllText(notAWorkbook, "plain text, no workbook")
        Dim sheets As String() = {"earlier"}
        Assert.False(AppUtilities.ReadWorksheetNames(notAWorkbook, sheets, ""))
        Assert.Equal({"earlier"}, sheets)

        Dim workbook As String = Path.Combine(Folder, "one sheet.xlsx")
        Dim table As New DataTable()
        table.Columns.Add("a")
        table.Rows.Add("1")
        Assert.True(AppUtilities.WriteWorksheetFile(workbook, table, "", ""))
        Dim callers As New DataTable("callers")
        Assert.False(AppUtilities.ReadWorksheetTable(workbook, callers, "no such sheet", ""))
        Assert.Equal("callers", callers.TableName)
        Assert.False(AppUtilities.ReadWorksheetTable(notAWorkbook, callers, "Sheet1", ""))
        Assert.Equal("callers", callers.TableName)
    End Sub

    ' A stored Traditional Chinese text (profile zh-TW, as DocumentForm saves it: UTF-8 with a byte
    ' order mark) is segmented in place: each Han character becomes a word, runs of letters or
    ' digits stay whole, words are separated by blanks; the original is kept in a copy beside it.
    <Fact>
    Public Sub StoredChineseTextIsSegmentedInPlaceAndTheOriginalKept()
        Dim corpus As String = Path.Combine(Folder, "novel")
        Directory.CreateDirectory(corpus)
        Dim fileName As String = Path.Combine(corpus, "novel.TXT")
        Dim original As String = "我們是中國人。" & vbCrLf & "abc, 12"
        File.WriteAllText(fileName, original, System.Text.Encoding.UTF8)
        ' The segmenter's dictionaries lie beside the program, in its Resources folder: in a test
        ' run the program's folder is the tests' own, not the runner's.
        JiebaNet.Segmenter.ConfigManager.ConfigFileBaseDir = Path.Combine(Path.GetDirectoryName(GetType(DocumentJobsTests).Assembly.Location), "Resources")
        Dim earlierPath As String = AppUtilities.DatabaseFilePath
        Dim code As Integer = AppUtilities.LastErrorCode
        Try
            AppUtilities.DatabaseFilePath = fileName
            AppUtilities.LastErrorCode = 0
            DatabaseInstaller.SegmentStoredFile("zh-TW")
            Assert.Equal(131, AppUtilities.LastErrorCode)
        Finally
            AppUtilities.DatabaseFilePath = earlierPath
            AppUtilities.LastErrorCode = code
        End Try

        Dim segmented As String = File.ReadAllText(fileName)
        Assert.StartsWith("我 們 是 中 國 人 。", segmented)
        Assert.Contains("abc , 12", segmented)
        Assert.True(segmented.IndexOf("。") < segmented.IndexOf("abc"))
        Dim copies As String() = Directory.GetFiles(corpus).Where(Function(f) f <> fileName).ToArray()
        Assert.Single(copies)
        Assert.Equal(original, File.ReadAllText(copies(0)))
    End Sub

End Class
