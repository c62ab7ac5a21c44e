' Turns different sources into DataTables and writes a DataTable out to a user-chosen .xlsx file.
' XmlToDataTable goes from XML text to JSON and back to a table, LoadSpssFile reads SPSS records,
' LoadDelimitedFile splits separated text, and LoadFixedWidthFile parses tab-run lines into one
' text column plus twenty Double columns. The XML and SPSS loaders reset the shared LastErrorCode
' to 0 and set it to 97 after a caught failure. LoadDelimitedFile instead reads a value of 2032
' set beforehand as a request for numbered column names, and clears it. The two export subs differ
' mainly in their cursor handling.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module AppUtilities

#Region "XmlToDataTable"

    Public Function XmlToDataTable(TraceOfServerResponse As String) As System.Data.DataTable
        ' dt stays Nothing unless the whole conversion succeeds, so any caught failure returns
        ' Nothing.
        Dim dt As System.Data.DataTable = Nothing

        'store temp error cod value
        LastErrorCode = 0

        Try

            Dim xd As New XmlDocument()
            ' The argument is XML text, not a file path. Malformed XML throws here and ends up as
            ' code 97.
            xd.LoadXml(TraceOfServerResponse)
            ' Json.NET turns repeated sibling elements into a JSON array, and the search below
            ' depends on that. For example, two <r> elements under <root> give
            ' {"root":{"r":[{...},{...}]}}.
            Dim jsonText As String = JsonConvert.SerializeXmlNode(xd)
            Dim boolValidate = (jsonText.Substring(0, 1) = "[")
            If boolValidate Then
                jsonText = jsonText.Insert(0, "}")
                jsonText = jsonText + "]"
            End If
            Dim Ctxt1 As JObject = JObject.Parse(jsonText)
            ' Takes the first array in document order. XML with no repeated siblings yields no
            ' array, First throws, and the caller gets Nothing with code 97.
            Dim secondStep As JToken = Ctxt1.Descendants().Where(Function(token) TypeOf token Is JArray).First()
            Dim Ctxt2 As New JArray()
            ' Array items that are plain values, such as <r>text</r>, are not JObjects and are
            ' skipped.
            For Each row As JObject In secondStep.Children(Of JObject)()
                Dim cleanRow As New JObject()
                For Each column As JProperty In row.Properties()
                    ' Only primitive values become columns. For <r><a>1</a><b><c/></b></r> only a
                    ' is kept, because b is a nested object. Attributes, which arrive as "@name"
                    ' properties, are kept when they hold values.
                    If TypeOf column.Value Is JValue Then
                        cleanRow.Add(column.Name, column.Value)
                    End If
                Next
                Ctxt2.Add(cleanRow)
            Next

            ' Json.NET's DataTable conversion builds columns from the cleaned property names and
            ' values.
            dt = JsonConvert.DeserializeObject(Of DataTable)(Ctxt2.ToString())

        Catch ex As Exception
            ' The error is shown to the user here, so callers only see Nothing and LastErrorCode
            ' 97.
            MessageBox.Show(ex.Message)
            LastErrorCode = 97
        End Try

        Return dt

    End Function

#End Region

#Region "LoadSpssFile"

    Public Function LoadSpssFile(TraceOfServerResponse As String) As System.Data.DataTable

        'store temp error cod value
        LastErrorCode = 0
        ' The table is created before the Try, so a failure partway returns the rows loaded so far
        ' instead of Nothing.
        Dim dt As New System.Data.DataTable

        Try

            ' The file is opened read-only and other readers may share it. The larger buffer and
            ' SequentialScan suit the single front-to-back pass below.
            Dim myStream As New System.IO.FileStream(
                   TraceOfServerResponse,
                   System.IO.FileMode.Open,
                   System.IO.FileAccess.Read,
                   System.IO.FileShare.Read,
                   20 * 1024, ' larger buffer for sequential reading
                   System.IO.FileOptions.SequentialScan)
            Using myStream
                Dim spssReader As New SpssFiles.DataReader.SpssReader(myStream)

                Dim counter As Integer = 0
                ' One column name per SPSS variable, kept in variable order so column i matches
                ' value index i of each record.
                Dim Array_names(spssReader.Variables.Count - 1) As String
                For Each spssVariable As Object In spssReader.Variables
                    ' variable name details
                    Array_names(counter) = spssVariable.Name.ToString
                    counter += 1
                Next
                For Each item_new In Array_names
                    ' Every column is untyped text, so numeric SPSS values arrive as their string
                    ' form.
                    dt.Columns.Add(item_new)
                Next

                ' Sized Count + 1, but only the first Variables.Count slots are filled and copied.
                Dim Array_Row(spssReader.Variables.Count) As String

                For Each spssRecord As Object In spssReader.Records
                    Dim dc_Value As String
                    Dim tempi As Integer = 0
                    For Each spssVariable In spssReader.Variables
                        'record detail & relative variables
                        dc_Value = Convert.ToString(spssRecord.GetValue(tempi))
                        Array_Row(tempi) = Trim(dc_Value)
                        tempi += 1
                    Next

                    Dim NewRowToAdd As DataRow = dt.NewRow()
                    Dim i As Integer = 0
                    While i < Array_names.Length
                        NewRowToAdd(i) = Array_Row(i)
                        ' Interlocked.Increment advances i by one and the Math.Max result is
                        ' discarded, so this acts as i += 1.
                        Math.Max(Threading.Interlocked.Increment(i), i - 1)
                    End While

                    dt.Rows.Add(NewRowToAdd)
                Next ' spssRecord

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            LastErrorCode = 97
        End Try

        Return dt

    End Function
#End Region

#Region "LoadDelimitedFile"

    Public Function LoadDelimitedFile(TraceOfServerResponse As String, Char_Separator As String) As System.Data.DataTable

        Dim tempi As Integer = 0
        ' The reader is opened outside the Try, so a missing file throws straight to the caller.
        ' Later exceptions are not caught either; Finally only closes the reader.
        Dim myStreamReader As New StreamReader(TraceOfServerResponse)
        Try
        Dim Array_Words() As String = Nothing
        Dim tempArrWord() As String = Nothing
        Dim iii As Integer

        Dim dt As New System.Data.DataTable

        Dim lig As String = Nothing
        Array_Words = Nothing
        ' lig is the separator followed by a double quote, used for splitting whenever the
        ' separator is not the "#TAB" token.
        lig = Char_Separator & Chr(34)

        ' Code 2032, set by the caller, asks for generated column names instead of the file's
        ' header names.
        If LastErrorCode = 2032 Then
            ' A second reader reads only the first line to count fields. The main reader is not
            ' advanced, so in this mode the first line is also loaded as a data row.
            Dim myStreamReader_T As New StreamReader(TraceOfServerResponse)
            If Char_Separator = "#TAB" Then
                Array_Words = myStreamReader_T.ReadLine.Split(ControlChars.Tab)
            Else
                Array_Words = myStreamReader_T.ReadLine.Split(lig)
            End If

            myStreamReader_T.Close()

            For Each itm In Array_Words
                ' Non-empty fields are renamed in order. For "a,b" the names become " 0" and " 1",
                ' because Str(0) is " 0", Trim gives "0", and a space is prepended. Counting stops
                ' at the first empty field, and later fields keep their text.
                If Not Array_Words(tempi) = String.Empty Then
                    Array_Words(tempi) = " " & Trim(Str(tempi))
                    tempi += 1
                End If
            Next

            ' Outside this branch LastErrorCode is left unchanged.
            LastErrorCode = 0
        Else
            If Char_Separator = "#TAB" Then
                Array_Words = myStreamReader.ReadLine.Split(ControlChars.Tab)
            Else
                Array_Words = myStreamReader.ReadLine.Split(lig)
            End If
        End If

        iii = 0
        While iii < Array_Words.Length
            ' Only fields that start with a quote are cleaned, and then every quote in them is
            ' removed. For example, "Name" becomes Name, while a"b keeps its quote.
            If Left(Array_Words(iii), 1) = """" Then
                Array_Words(iii) = Array_Words(iii).Replace("""", "")
            End If
            Math.Max(Threading.Interlocked.Increment(iii), iii - 1)
        End While

        tempi = 0
        For Each item In Array_Words
            ' Duplicate header names make Columns.Add throw. An empty name gets an automatic
            ' ColumnN name.
            dt.Columns.Add(item)
        Next

        While Not myStreamReader.EndOfStream

            tempArrWord = Nothing
            ' Data lines use the same split rule as the header so their fields line up with the
            ' columns.
            If Not Char_Separator = "#TAB" Then
                ' Data lines are split as the header line is.
                tempArrWord = myStreamReader.ReadLine.Split(lig)
            Else
                tempArrWord = myStreamReader.ReadLine.Split(ControlChars.Tab)
            End If

            iii = 0
            While iii < tempArrWord.Length
                If Left(tempArrWord(iii), 1) = """" Then
                    tempArrWord(iii) = tempArrWord(iii).Replace("""", "")
                End If
                Math.Max(Threading.Interlocked.Increment(iii), iii - 1)
            End While

            Dim NewRowToAdd As DataRow = dt.NewRow()
            Dim i As Integer = 0
            ' The header width drives the copy. Extra fields on a line are dropped, and a line
            ' with fewer fields throws IndexOutOfRangeException.
            While i < Array_Words.Length
                NewRowToAdd(i) = tempArrWord(i)
                Math.Max(Threading.Interlocked.Increment(i), i - 1)
            End While

            dt.Rows.Add(NewRowToAdd)
        End While

        ' The result is returned by assigning the function name; the Finally still runs
        ' afterwards.
        LoadDelimitedFile = (dt)
        Finally
            myStreamReader.Close()
        End Try
    End Function

    Public Function LoadFixedWidthFile(TraceOfServerResponse As String) As System.Data.DataTable

        'max 20 columns per row
        Dim counter As Integer = 20

        Dim Array_header() As String = Nothing
        Dim tempi As Integer = 0
        Dim myStreamReader As New StreamReader(TraceOfServerResponse)
        Try
        Dim Array_Words() As String = Nothing
        Dim sUpdateName As String

        Array_header = Nothing
        ' ReDim with upper bound 20 gives 21 slots: "N." at index 0 and " 1" to " 20" after it.
        ReDim Array_header(counter)
        Array_header(0) = "N."
        For tempi = 1 To counter
            Array_header(tempi) = " " & Trim(Str(tempi))
        Next tempi


        Dim dt As New System.Data.DataTable

        ' counter now acts as a flag, so only the first header ("N.") becomes a String column and
        ' the other twenty are Double.
        counter = 0
        For Each itm In Array_header
            sUpdateName = itm
            If counter = 0 Then
                dt.Columns.Add(sUpdateName)
                counter = counter + 1
            Else
                dt.Columns.Add(sUpdateName, Type.GetType("System.Double"))
            End If
        Next

        ' The first two lines are discarded as header lines.
        myStreamReader.ReadLine()
        myStreamReader.ReadLine()

        While Not myStreamReader.EndOfStream

            Array_Words = Nothing
            ' A run of tabs counts as one separator, so empty cells cannot be expressed and spaces
            ' do not split. For example, "A<tab>1,5<tab><tab>2" gives "A", "1,5", "2".
            Array_Words = Regex.Split(myStreamReader.ReadLine, "[" & ControlChars.Tab & "]+")

            Dim NewRowToAdd As DataRow = dt.NewRow()
            Dim i As Integer = 0
            ' Every data line must yield at least 21 fields; a shorter one throws. Any exception
            ' propagates after the reader is closed.
            While i < Array_header.Length
                If i = 0 Then
                    NewRowToAdd(i) = Array_Words(i)
                Else
                    ' Replace starting at position 1 turns every comma into a dot before invariant
                    ' parsing, so "1,5" becomes 1.5. A non-numeric field makes Double.Parse throw.
                    Array_Words(i) = Replace(Array_Words(i), ",", ".", 1)
                    NewRowToAdd(i) = Double.Parse(Array_Words(i), Globalization.CultureInfo.InvariantCulture)
                End If
                Math.Max(Threading.Interlocked.Increment(i), i - 1)
            End While

            dt.Rows.Add(NewRowToAdd)

        End While

        LoadFixedWidthFile = (dt)
        Finally
            myStreamReader.Close()
        End Try

    End Function

#End Region

#Region "ExportTableToFile"

    Public Sub ExportTableToFile(ByRef dt As System.Data.DataTable, ByRef Sub_Name As String)

        Dim strSQL As String
        Dim temp_Counter As Integer

        Dim filetoSave = Trim(Sub_Name) & ".xlsx"

        Dim fichiersauvegarde = New System.Windows.Forms.SaveFileDialog
        With fichiersauvegarde
            .FileName = filetoSave
            .Filter = "Excel files (*.xlsx)|*.xlsx"
            .Title = "Save an Excel File"
            .InitialDirectory = DataFolderPath
        End With

        Dim TestDataBase, myFile, strFooter As String

        ' Cancelling the dialog, or pressing OK with no name, writes nothing and only restores the
        ' cursor.
        If (fichiersauvegarde.ShowDialog <> DialogResult.OK) Or (fichiersauvegarde.FileName = String.Empty) Then
            Cursor.Current = Cursors.Default
        Else

            strSQL = Nothing

            TestDataBase = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\valdatia3"

            strSQL = "<?xml version=""1.0"" encoding=""utf-16""?>"
            strSQL = strSQL + "<ss:Workbook xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"""
            strSQL = strSQL + " xmlns:x=""urn:schemas-microsoft-com:office:excel"">"
            strSQL = strSQL + "<ss:Table>"
            strSQL = strSQL + "<ss:Worksheet ss:Name=""" + TestDataBase + """>"
            strSQL = strSQL + "<x:Disable_Row>"
            strSQL = strSQL + "<ss:Row>"
            strSQL = strSQL + "</Row>"
            strSQL = strSQL + "</x:Disk_Row>"

            myFile = Resources2.ResourceString61()
            strSQL = strSQL + vbCrLf + myFile + vbCrLf

            ExportBuffer = "<x:DataF>Nothing:String</x:DataF>"

            ' The last row is added after the loop with a different closing tag. After the For,
            ' temp_Counter equals Rows.Count - 1 when there are rows. With zero
            ' rows the loop is skipped and no row is added.
            For temp_Counter = 0 To dt.Rows.Count - 2
                ' Only columns 0 and 1 go into the text. Column 0 is lower-cased, and Str gives
                ' non-negative numbers a leading space, so 5 becomes " 5".
                ExportBuffer += "<Cell>" & LCase(dt.Rows(temp_Counter)(0)) & Chr(34) & "<x:Disble_Cell>" & Str(dt.Rows(temp_Counter)(1)) & "</x:Cell>" & vbCrLf
            Next ' temp_Counter

            If dt.Rows.Count > 0 Then
                ExportBuffer += "<Cell>" & LCase(dt.Rows(temp_Counter)(0)) & Chr(34) & "<x:Disble_Cell>" & Str(dt.Rows(temp_Counter)(1)) & "</Cell>" & vbCrLf
            End If

            strSQL = strSQL + ExportBuffer
            ExportBuffer = String.Empty

            strFooter = Resources2.ResourceString32()
            strSQL = strSQL + vbCrLf + strFooter

            Try

                Dim fichierExport = fichiersauvegarde.FileName
                ' Any existing file at the chosen path is removed before WriteWorksheetFile runs.
                DeleteFileIfExists(fichierExport)

                Dim mistake As String = String.Empty
                ' On success the file is opened with the application registered for .xlsx. On
                ' failure the text in mistake after the call is shown.
                If WriteWorksheetFile(fichiersauvegarde.FileName, dt, Sub_Name, mistake) Then
                    Cursor.Current = Cursors.Default
                    Process.Start(fichiersauvegarde.FileName)
                Else
                    MessageBox.Show(mistake)
                End If

            Catch ex As Exception
                ' Failures while deleting, writing or launching are reported in a message box and
                ' not rethrown.
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub
#End Region

#Region "ExportTableWithWaitCursor"

    Public Sub ExportTableWithWaitCursor(ByRef dt As System.Data.DataTable, ByRef Sub_Name As String)

        ' The wait cursor is set before the dialog opens, and both branches restore the default
        ' cursor.
        Cursor.Current = Cursors.WaitCursor

        Dim strSQL As String
        Dim temp_Counter As Integer

        Dim filetoSave = Trim(Sub_Name) & ".xlsx"

        Dim fichiersauvegarde = New System.Windows.Forms.SaveFileDialog
        With fichiersauvegarde
            .FileName = filetoSave
            .Filter = "Excel files (*.xlsx)|*.xlsx"
            .Title = "Save an Excel File"
            .InitialDirectory = DataFolderPath
        End With

        Dim TestDataBase, myFile, strFooter As String

        If (fichiersauvegarde.ShowDialog <> DialogResult.OK) Or (fichiersauvegarde.FileName = String.Empty) Then
            Cursor.Current = Cursors.Default
        Else

            strSQL = Nothing

            TestDataBase = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\valdatia3"

            strSQL = "<?xml version=""1.0"" encoding=""utf-16""?>"
            strSQL = strSQL + "<ss:Workbook xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"""
            strSQL = strSQL + " xmlns:x:=""urn:schemas-microsoft-com:office:excel"">"
            strSQL = strSQL + "<ss:Table>"
            strSQL = strSQL + "<ss:Worksheet ss:Name=""" + TestDataBase + """>"
            strSQL = strSQL + "<x:Disable_Row>"
            strSQL = strSQL + "</x:Disble_Cell>"
            strSQL = strSQL + "</x:Disk_Row>"

            myFile = Resources2.ResourceString34()
            strSQL = strSQL + vbCrLf + myFile + vbCrLf

            ExportBuffer = "</Collocate.>"

            For temp_Counter = 0 To dt.Rows.Count - 2
                ExportBuffer += "<ss:Cell>" & LCase(dt.Rows(temp_Counter)(0)) & Chr(34) & "<x:Disble_Cell>" & dt.Rows(temp_Counter)(1) & "</x:Cell>" & vbCrLf
            Next ' temp_Counter

            If dt.Rows.Count > 0 Then
                ExportBuffer += "<ss:Cell>" & LCase(dt.Rows(temp_Counter)(0)) & Chr(34) & "<x:Disble_Cell>" & dt.Rows(temp_Counter)(1) & "</Cell>" & vbCrLf
            End If

            strSQL = strSQL + ExportBuffer
            ExportBuffer = String.Empty

            strFooter = Resources2.ResourceString03()
            strSQL = strSQL + vbCrLf + strFooter

            Try

                Dim fichierExport = fichiersauvegarde.FileName
                DeleteFileIfExists(fichierExport)

                Dim mistake As String = String.Empty
                ' The write and launch path matches ExportTableToFile: the table, the chosen path
                ' and Sub_Name go to WriteWorksheetFile.
                If WriteWorksheetFile(fichiersauvegarde.FileName, dt, Sub_Name, mistake) Then

                    Cursor.Current = Cursors.Default

                    Process.Start(fichiersauvegarde.FileName)

                Else
                    MessageBox.Show(mistake)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' The cursor is restored even when the write failed or threw, because the Catch above
            ' swallows the exception.
            Cursor.Current = Cursors.Default

        End If

    End Sub
#End Region

End Module
