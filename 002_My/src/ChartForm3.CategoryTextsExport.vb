' Builds an SBJ text export for the mode named in AppUtilities.Labels(4): a chain of commands run
' through AppUtilities prepares intermediate tables, and category names are gathered into
' DataTables and bulk-copied back before two result tables, GriA and GriN, are read. Their rows
' are joined into one string, each row ended by a separator text and the last row of each table by
' a different closing text, framed by header and footer texts, a data-folder path,
' AppUtilities.LastError and two resource strings. The user picks a file, which is rewritten and
' opened, and three RunConditionalUpdate calls follow. Every command goes through the shared
' AppUtilities.CommandText, so each must be assigned right before its execution call.
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form
    ' EXPORT CATEGORIES AND TEXTS AS SBJ
#Region "Export many cats as SBJ file"

    Public Sub ExportReport5() 'AS SBJ
        ' Both guards return before any command has run, so a refused export leaves nothing to
        ' undo.
        If AppUtilities.InputLength Then MsgBox(EnvironmentProbe.dgh(-354143304)) : Return
        If AppUtilities.Labels(4) = String.Empty Then MsgBox(EnvironmentProbe.dgh(-354143878)) : Return

        ' Select mode
        Dim Mod1 As String = AppUtilities.Labels(4)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068795))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143370))

        ' rangeD is spliced into the next two commands as text, so CStr yields "15" in compact
        ' mode and "25" otherwise.
        Dim rangeD As Short = 0
        If _compactMode = True Then rangeD = 15 Else rangeD = 25
        ' Both commands share the same prefix and rangeD and differ only in their middle text;
        ' Mod1 is embedded directly in the command string.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354098434) + CStr(rangeD) + EnvironmentProbe.dgh(-354143481) + Mod1 + EnvironmentProbe.dgh(-354143640)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354098434) + CStr(rangeD) + EnvironmentProbe.dgh(-354142755) + Mod1 + EnvironmentProbe.dgh(-354143040)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354143055)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143370)) : AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143122))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354143106)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Collect the categories' names
        Dim Nam1 As DataTable

        ' Nam1 merges the names from two queries into a single column, uppercased so that later
        ' comparisons do not depend on case, and is bulk-copied under the same name passed to
        ' RunConditionalUpdate just above.
        Nam1 = New DataTable : Nam1.Columns.Add(EnvironmentProbe.dgh(-354079288))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354143190) : Dim Cas1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' _rowIndex is not declared in this method, so all its loops share it and its value
        ' outlives each loop; the GriA and GriN exports below depend on that.
        For _rowIndex = 0 To Cas1.Rows.Count - 1
            Dim Cas As DataRow = Nam1.NewRow()
            Cas(EnvironmentProbe.dgh(-354079288)) = UCase(Cas1.Rows(_rowIndex).Item(0)) : Nam1.Rows.Add(Cas)
        Next
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142225) : Dim Cas2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For _rowIndex = 0 To Cas2.Rows.Count - 1
            Dim Cas As DataRow = Nam1.NewRow()
            Cas(EnvironmentProbe.dgh(-354079288)) = UCase(Cas2.Rows(_rowIndex).Item(0)) : Nam1.Rows.Add(Cas)
        Next : AppUtilities.BulkCopyValue(Nam1, EnvironmentProbe.dgh(-354143122))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068752))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142292) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The name Nam1 was copied into goes through RunConditionalUpdate again here, and once
        ' more before Nam8 is copied into it.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143122))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142340) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Name of SPECIAL category where I save all this preamble
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142417) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068587))
        ' Mod1 appears twice in this command, once in each spliced gap.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142645) + Mod1 + EnvironmentProbe.dgh(-354141939) + Mod1 + EnvironmentProbe.dgh(-354061197)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068766))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141900) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354142163) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' --------------------------
        ' COLLECT DIRECTLY FROM KERNELS
        ' --------------------------

        ' Make a table with all Names with all categories of DIRECT cats -----------------------
        Dim Nam8 As DataTable = New DataTable() : Nam8.Columns.Add(EnvironmentProbe.dgh(-354079288)) : Nam8.Columns.Add(EnvironmentProbe.dgh(-354032785))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143122))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141212) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141276)

        ' Select only names of direct categories
        Dim Nam7 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Nam8 pairs each uppercased name with its 0-based position in Nam7, so the third name
        ' gets 2 and the query order is kept in the copied table.
        For _rowIndex = 0 To Nam7.Rows.Count - 1
            Dim Nam As DataRow = Nam8.NewRow()
            Nam(EnvironmentProbe.dgh(-354079288)) = UCase(Nam7.Rows(_rowIndex).Item(0))
            Nam(EnvironmentProbe.dgh(-354032785)) = _rowIndex : Nam8.Rows.Add(Nam)
        Next
        AppUtilities.BulkCopyValue(Nam8, EnvironmentProbe.dgh(-354143122))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141354) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141473) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Join selected categories and Select only some of the columns from second table
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354141598) : Dim GriA As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' nra and nrc set the bounds of the two row loops that write the body of the file.
        Dim nra As Integer = GriA.Rows.Count

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354140778) : Dim GriN As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim nrc As Integer = GriN.Rows.Count

        ' The path is the machine-wide application data folder plus a fixed suffix, written into
        ' the header text.
        Dim pat1 As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-354140824)
        Dim tex As String = EnvironmentProbe.dgh(-354140919)
        tex += EnvironmentProbe.dgh(-354140889)
        tex += EnvironmentProbe.dgh(-354140986) + pat1 + EnvironmentProbe.dgh(-354140964)
        tex += EnvironmentProbe.dgh(-354140946)

        tex += EnvironmentProbe.dgh(-354141024)
        ' The current AppUtilities.LastError value becomes part of the exported text.
        tex += EnvironmentProbe.dgh(-354141115) + AppUtilities.LastError + EnvironmentProbe.dgh(-354141081)

        Dim nex As String = Resources2.ResourceString50()  ' semantic extension
        ' The same text used to end each row also frames nex on both sides.
        tex += EnvironmentProbe.dgh(-354026867) + nex + EnvironmentProbe.dgh(-354026867)

        tex += EnvironmentProbe.dgh(-354144117)
        tex += EnvironmentProbe.dgh(-354144095)

        Dim nnn As Integer = 0
        ' Running to nra - 2 leaves _rowIndex at nra - 1 afterward, so the final row is written
        ' below with its own closing text. Str gives non-negative numbers a leading space, so nnn
        ' = 0 is written as " 0".
        For _rowIndex = 0 To nra - 2
            ' Both sides are uppercased, so the mode match ignores case.
            If UCase(GriA.Rows(_rowIndex).Item(0)) = UCase(Mod1) Then
                tex = tex & EnvironmentProbe.dgh(-354141071) & Str(nnn) & EnvironmentProbe.dgh(-354141182) & UCase(GriA.Rows(_rowIndex).Item(0)) & """"c & EnvironmentProbe.dgh(-354141167) & """"c & UCase(GriA.Rows(_rowIndex).Item(2)) & """"c & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867) ' TAKE TYPE LEV
            Else
                tex = tex & EnvironmentProbe.dgh(-354141071) & Str(nnn) & EnvironmentProbe.dgh(-354141182) & UCase(GriA.Rows(_rowIndex).Item(0)) & """"c & EnvironmentProbe.dgh(-354144183) & """"c & UCase(GriA.Rows(_rowIndex).Item(2)) & """"c & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867) ' DON'T TAKE TYPE LEV
            End If

            nnn = nnn + 1
        Next

        ' With three rows in GriA, the loop writes rows 0 and 1 and this branch writes row 2,
        ' replacing the row separator with the closing text.
        If UCase(GriA.Rows(_rowIndex).Item(0)) = UCase(Mod1) Then
            tex = tex & EnvironmentProbe.dgh(-354141071) & Str(nnn) & EnvironmentProbe.dgh(-354141182) & UCase(GriA.Rows(_rowIndex).Item(0)) & """"c & EnvironmentProbe.dgh(-354141167) & """"c & UCase(GriA.Rows(_rowIndex).Item(2)) & """"c & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867) ' TAKE TYPE LEV
        Else
            tex = tex & EnvironmentProbe.dgh(-354141071) & Str(nnn) & EnvironmentProbe.dgh(-354141182) & UCase(GriA.Rows(_rowIndex).Item(0)) & """"c & EnvironmentProbe.dgh(-354144183) & """"c & UCase(GriA.Rows(_rowIndex).Item(2)) & """"c & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867) ' DON'T TAKE TYPE LEV
        End If

        nnn = nnn + 1

        tex += EnvironmentProbe.dgh(-354144242)
        tex += EnvironmentProbe.dgh(-354144239) ' Write first part

        ' Same pattern as above: every row but the last ends with one text, and the row left in
        ' _rowIndex gets the closing text, when GriN holds at least one row.
        For _rowIndex = 0 To nrc - 2
            ' Columns 1, 3 and 4 of each GriN row are written, each passed through Str, with a
            ' fixed text between them.
            tex = tex + EnvironmentProbe.dgh(-354144211) + Str(UCase(GriN.Rows(_rowIndex).Item(1))) + EnvironmentProbe.dgh(-354144198) + Str(UCase(GriN.Rows(_rowIndex).Item(3))) + EnvironmentProbe.dgh(-354143285) + Str(UCase(GriN.Rows(_rowIndex).Item(4))) + EnvironmentProbe.dgh(-354143269)
        Next

        ' With nrc = 0 the loop above runs from 0 to -2 and does nothing, and this guard keeps the
        ' closing row out too.
        If nrc > 0 Then
            tex = tex + EnvironmentProbe.dgh(-354144211) + Str(UCase(GriN.Rows(_rowIndex).Item(1))) + EnvironmentProbe.dgh(-354144198) + Str(UCase(GriN.Rows(_rowIndex).Item(3))) + EnvironmentProbe.dgh(-354143285) + Str(UCase(GriN.Rows(_rowIndex).Item(4))) + EnvironmentProbe.dgh(-354110848)
        End If

        tex += EnvironmentProbe.dgh(-354143250)
        tex += EnvironmentProbe.dgh(-354141142)
        tex += EnvironmentProbe.dgh(-354140208)

        Dim txx As String = Resources2.ResourceString22() ' EXPORT TO THE FILE OF RELATIONS
        tex += EnvironmentProbe.dgh(-354026867) + txx

        ' Export texts as SBJ
        Dim dia As New SaveFileDialog()
        ' The suggested file name is the uppercased mode plus a fixed suffix.
        Dim nm00 As String = UCase(Mod1) + EnvironmentProbe.dgh(-354140166)
        dia.FileName = nm00 : dia.Filter = EnvironmentProbe.dgh(-354143349) : dia.Title = EnvironmentProbe.dgh(-354143321)
        ' If the user cancels or leaves the name empty, the cursor is restored and the method
        ' leaves before writing, so the cleanup calls at the end do not run.
        dia.InitialDirectory = AppUtilities.DataFolderPath : If dia.ShowDialog() <> Windows.Forms.DialogResult.OK Or dia.FileName = String.Empty Then Windows.Forms.Cursor.Current = Cursors.Default : Exit Sub
        Try
            ' The old file is deleted first because the writer opens in append mode and would
            ' otherwise add to old content.
            AppUtilities.DeleteFileIfExists(dia.FileName)
            Using writer As IO.StreamWriter = New IO.StreamWriter(dia.FileName, True)
                writer.WriteLine(tex) : writer.Close() : Windows.Forms.Cursor.Current = Cursors.Default
                ' Process.Start opens the written file through the shell, with whatever program is
                ' associated with its extension.
                Process.Start(dia.FileName)
            End Using
        Catch xp As Exception
            ' A failure to write or open the file is only shown to the user, and the method still
            ' goes on to the cleanup calls.
            MessageBox.Show(xp.Message)
        End Try
        ' These calls run whether or not the write succeeded, and the first repeats the name used
        ' for both bulk copies.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354143122))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068587))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041315))
    End Sub

#End Region

End Class
