Imports System.IO
Imports PanGu
Imports System.Data.OleDb

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "Fields"

#End Region

#Region "Methods"


    Public Sub ExportRows()
        '
        '2013, ver 7.8.1
        'THIS SUB SAVES & SHOWS ANALYSIS RESULTS AFTER TEXT COMPILATION (ANALYSIS BASED ON "TEXT ITEMS")
        '
        If AppUtilities.Labels(4) = String.Empty Then MsgBox(de.dgh(-354143878)) : Exit Sub

        Dim es As String = AppUtilities.Labels(4)

        '+++ CHECK IF STATISTICS CONTAIN DATA
        AppUtilities.CommandText = de.dgh(-354143981)
        Dim NameTB As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim RowsN As Integer = NameTB.Rows.Count
        If RowsN = 0 Then Exit Sub

        Dim myDocuments As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        '+++ PREPARE FILE CONTENT
        Dim tx As String = Nothing

        '++++++++++++++
        Dim NowD As String = Resources2.ResourceString33()
        tx = tx & de.dgh(-354026867) & NowD & de.dgh(-354026867)

        '+++ CREATE FIELDS
        tx = tx & de.dgh(-354144117)
        tx = tx & de.dgh(-354144095)

        'SHEET HEADER
        For _rowIndex = 0 To RowsN - 1
            tx = tx & de.dgh(-354144067) & UCase(NameTB.Rows(_rowIndex)(0)) & """"c & de.dgh(-354144183) & """"c & UCase(NameTB.Rows(_rowIndex)(2)) & """"c & de.dgh(-354144158) & de.dgh(-354026867)
        Next
        ' Rows(0) needs at least one row. An empty table has already exited above, so this
        ' line always has a row to read.
        tx = tx & de.dgh(-354144067) & UCase(es) & de.dgh(-354144149) & UCase(NameTB.Rows(0)(3)) & """"c & de.dgh(-354032519) & de.dgh(-354026867)
        '+++ DATA ROWS
        tx = tx & de.dgh(-354144242)
        tx = tx & de.dgh(-354144239)
        For _rowIndex = 0 To RowsN - 2
            tx = tx & de.dgh(-354144211) & Str(UCase(RowsN)) & de.dgh(-354144198) & Str(_rowIndex) & de.dgh(-354143285) & Str(Format(NameTB.Rows(_rowIndex)(4), de.dgh(-354028890))) & de.dgh(-354143269)
        Next
        ' After the loop, _rowIndex equals RowsN - 1, so this line writes the last row with its
        ' own closing text. For RowsN = 5, the loop covers rows 0 to 3 and this line writes row 4.
        tx = tx & de.dgh(-354144211) & Str(UCase(RowsN)) & de.dgh(-354144198) & Str(_rowIndex) & de.dgh(-354143285) & Str(Format(NameTB.Rows(_rowIndex)(4), de.dgh(-354028890))) & de.dgh(-354110848)
        tx = tx & de.dgh(-354143250)

        '+++ PATH 
        Dim StringFileName As String = Resources2.ResourceString02()
        tx = tx & de.dgh(-354026867) & StringFileName
        '+++++++++++++++++++++++++++++++++++++++++++++++

        'SAVE FILE
        Dim s As New SaveFileDialog()
        '------------------
        Dim FName As String = UCase(es) & de.dgh(-354143246)
        '-------------------
        s.FileName = FName
        s.Filter = de.dgh(-354143349)
        s.Title = de.dgh(-354143321)
        s.InitialDirectory = AppUtilities.DataFolderPath  'OUTPUT FOLDER
        If Not s.ShowDialog() = System.Windows.Forms.DialogResult.OK Or s.FileName = String.Empty Then Cursor.Current = Cursors.Default : Exit Sub

        '+++ CREATE FILE
        Try

            AppUtilities.DeleteFileIfExists(s.FileName)

            ' The writer appends, so the delete above keeps an older file's content out of the
            ' output.
            Dim sw As New StreamWriter(s.FileName, True)
            Using sw
                sw.WriteLine(tx)               ' Write in html file
                ' Closing before Process.Start makes the text reach disk before the file is
                ' opened.
                sw.Close()                          ' Closes the string writer
                Cursor.Current = Cursors.Default    '========= restore cursor AFTER SEARCH
                Call Process.Start(s.FileName)      ' OPEN THE FILE
            End Using

        Catch ex As Exception : MessageBox.Show(ex.Message)
        Finally

        End Try

    End Sub

#End Region

End Class
