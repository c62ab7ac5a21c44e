Imports System.IO

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a crosstab of the chosen variable as a stacked percentage bar chart, then asks
    ''' whether to save it and writes it to a file as two HTML tables. It runs only when
    ''' AppUtilities.IsTrialMode is True. A piece query keyed by the table name and name length
    ''' supplies the rows: column 0 holds the row label and each later column holds one variable's
    ''' counts. The chart is drawn only for fewer than 31 rows while FileIndex is at most 20;
    ''' otherwise a warning is built and shown in front of the save question. The export runs the
    ''' same piece query again. It writes a table of raw counts with row and grand totals, then a
    ''' table of row percentages, and opens the finished file.
    ''' </summary>
    Private Sub OnExportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not AppUtilities.IsTrialMode Then
            Exit Sub
        End If

        ' The timer is stopped first and is not restarted anywhere in this method.
        RefreshTimer.Enabled = False

        ' Mid from position 4 drops the first three characters of the message, so "ABCxyz" is
        ' compared as "xyz". When the box shows that text, the chart is refreshed and nothing is
        ' exported.
        If GetVariableBox().Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) Then
            RefreshChart()
            Exit Sub
        End If

        Dim tableName As String = "T" & GetVariableBox().Text
        Dim nameLength As Integer = Len(tableName)
        ' Mid from 2 removes the added "T", so variableName equals the box text; "AGE" gives
        ' tableName "TAGE" and variableName "AGE".
        Dim variableName As String = Mid(tableName, 2, nameLength)
        AppUtilities.CommandText = "S" & variableName & "[]"
        Dim listTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim lastRowIndex As Integer = listTable.Rows.Count - 1

        AppUtilities.CommandText = "0"
        ' FileSizeBytes is reset to 0 before the call so a value left from an earlier call is not
        ' reused.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim scalarResult As Integer = CInt(AppUtilities.FileSizeBytes)

        Dim prefix As String
        If AppUtilities.Labels(1) <> "TEXT" Then
            ' The prefix is the first three characters of the last row's label. When the list is
            ' empty or Labels(1) is "TEXT", prefix stays Nothing, which compares equal to an empty
            ' string, so the "TH " branch below is skipped.
            If lastRowIndex >= 0 Then prefix = Microsoft.VisualBasic.Left(CStr(listTable.Rows(lastRowIndex).Item(0)), 3)
        Else
            If scalarResult = 1 Then
                tableName = "TOTAL $$$"
            End If
            nameLength = Len(tableName)
        End If
        If prefix = "TH " Then
            nameLength = 3
            tableName = "TH"
        End If
        ' tableName is "TOT" only when the box text is "OT", because tableName is always "T" plus
        ' that text unless changed above.
        If tableName = "TOT" Then
            tableName = "TOTAL"
            nameLength = Len(tableName)
        End If
        ' Str puts a leading space before the length, so 4 becomes " 4" inside the command.
        AppUtilities.CommandText = "SELECT " & Str(nameLength) & " PIECE " & tableName & "[]"
        Dim pieceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim rowCount As Integer = pieceTable.Rows.Count
        Dim columnCount As Integer = pieceTable.Columns.Count
        Dim columnIndex As Integer
        Dim hasCodes As Short
        Dim warningText As String

        ' Empty value cells become 0 so the sums and shares below do arithmetic on numbers; column
        ' 0 holds the labels and is skipped.
        For _rowIndex = 0 To pieceTable.Rows.Count - 1
            For columnIndex = 1 To pieceTable.Columns.Count - 1
                If IsDBNull(pieceTable.Rows(_rowIndex).Item(columnIndex)) Then
                    pieceTable.Rows(_rowIndex).Item(columnIndex) = 0
                End If
            Next
        Next
        If rowCount < 31 And AppUtilities.FileIndex <= 20 Then
            Dim rowTotals() As Long, labelLength As Integer
            ' rowTotals is 1-based: slot i holds the total for table row i - 1, and slot 0 is
            ' unused.
            ReDim rowTotals(rowCount)

            For _rowIndex = 1 To rowCount
                For columnIndex = 1 To columnCount - 1
                    If Not IsDBNull(pieceTable.Rows(_rowIndex - 1).Item(columnIndex)) Then
                        ' Only positive values are added, so a negative value does not reduce its
                        ' row's total.
                        If pieceTable.Rows(_rowIndex - 1).Item(columnIndex) > 0 Then
                            rowTotals(_rowIndex) = rowTotals(_rowIndex) + pieceTable.Rows(_rowIndex - 1).Item(columnIndex)
                        End If
                    End If
                Next
            Next

            If Not AppUtilities.IsDirty Then
                GetButton17().Enabled = False
                GetButton15().Enabled = False
                SecondaryButton.Enabled = False
                GetButton17().Enabled = False
                GetButton18().Enabled = False
                GetButton19().Enabled = False
                TertiaryButton.Enabled = False
            End If
            GetInfoPanel().Visible = False

            GetGraphControl().Visible = False
            GetPepcoControl().Visible = False
            GetGraphSheet().Visible = False
            GetChartControl().Visible = False
            GetGraphControl().PeFunction.Reinitialize()
            GetGraphControl().PeFunction.ReinitializeResetImage()
            GetGraphControl().PeFunction.Reset()
            ' Each value column becomes one subset and each table row one point. In the loop
            ' below, the outer variable walks the columns (subsets) and the inner one walks the
            ' rows (points).
            GetGraphControl().PeData.Subsets = columnCount - 1
            GetGraphControl().PeData.Points = rowCount

            For _rowIndex = 1 To columnCount - 1
                For columnIndex = 1 To rowCount
                    labelLength = Len(pieceTable.Rows(columnIndex - 1).Item(0))
                    If tableName <> "TOTAL" Then
                        ' The label prefix is cut off: with nameLength 4, Mid from 6 turns
                        ' "ABCDE30" into "30". For "TOTAL" the cut starts one character earlier.
                        GetGraphControl().PeString.PointLabels(columnIndex - 1) = Mid(CStr(pieceTable.Rows(columnIndex - 1).Item(0)), nameLength + 2, labelLength)
                    Else
                        GetGraphControl().PeString.PointLabels(columnIndex - 1) = Mid(CStr(pieceTable.Rows(columnIndex - 1).Item(0)), nameLength + 1, labelLength)
                    End If
                    If Not IsDBNull(pieceTable.Rows(columnIndex - 1).Item(_rowIndex)) Then
                        Dim share As Single
                        ' Each bar segment is the value over its row's positive total; values 10
                        ' and 30 give a total of 40 and shares of 0.25 and 0.75.
                        share = pieceTable.Rows(columnIndex - 1).Item(_rowIndex) / rowTotals(columnIndex)
                        GetGraphControl().PeData.Y(_rowIndex - 1, columnIndex - 1) = share
                    End If
                Next
            Next

            hasCodes = 0
            If AppUtilities.TableExists(_filePaths(1)) Then hasCodes = 1
            ' When the code table exists, the subset labels come from its distinct codes, read
            ' from a different table depending on IsDirty. Otherwise they are numbered, and Str's
            ' leading space makes them "Var  1", "Var  2" and so on.
            If hasCodes = 1 Then
                If Not AppUtilities.IsDirty Then
                    AppUtilities.CommandText = "SELECT DISTINCT [KODE] FROM [VAROBDEFNIZION]"
                Else
                    AppUtilities.CommandText = "SELECT DISTINCT [CODICE] FROM [CODICE]"
                End If
                Dim codeTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For labelIndex As Integer = 0 To codeTable.Rows.Count - 1
                    GetGraphControl().PeString.SubsetLabels(labelIndex) = CStr(codeTable.Rows(labelIndex).Item(0))
                Next

            Else
                For labelIndex As Integer = 0 To columnCount - 2
                    GetGraphControl().PeString.SubsetLabels(labelIndex) = "Var " & Str(labelIndex + 1)
                Next
            End If

            ' The defaults are applied before the plot method is set, and Reinitialize runs
            ' between them. ApplyChartStyle works on an Object reference, and SetGraphControl
            ' stores that reference back.
            ChartHelpers.ApplyChartDefaults(GetGraphControl())

            GetGraphControl().PeFunction.Reinitialize()
            GetGraphControl().PePlot.Method = Gigasoft.ProEssentials.Enums.GraphPlottingMethod.BarStackedPercent
            Dim chartObject As Object = GetGraphControl()
            ApplyChartStyle(chartObject)
            SetGraphControl(chartObject)

            GetGraphControl().PeString.MainTitle = AppUtilities.Messages(1154) & UCase(GetVariableBox().Text) & ")"
            GetGraphControl().PePlot.Option.GradientBars = 8
            GetGraphControl().PePlot.DataShadows = Gigasoft.ProEssentials.Enums.DataShadows.ThreeDimensional

            GetGraphControl().PeFont.MainTitle.Font = "Times New Roman"
            GetGraphControl().PeFont.SizeTitleCntl = 0.8F
            GetGraphControl().PeFont.MainTitle.Bold = True

            GetGraphControl().PeUserInterface.Dialog.PlotCustomization = True
            GetGraphControl().PeUserInterface.Menu.DataPrecision = Gigasoft.ProEssentials.Enums.MenuControl.Hide
            GetGraphControl().PeUserInterface.Menu.MarkDataPoints = Gigasoft.ProEssentials.Enums.MenuControl.Hide
            GetGraphControl().PeUserInterface.Menu.ShowLegend = Gigasoft.ProEssentials.Enums.MenuControl.Hide
            GetGraphControl().PeUserInterface.Menu.GraphPlusTable = Gigasoft.ProEssentials.Enums.MenuControl.Hide

            GetPepcoControl().Visible = False
            GetGraphSheet().Visible = False
            GetChartControl().Visible = False
            If AppUtilities.IsAnimated Then
                GetGraphControl().PeColor.Desk = System.Drawing.Color.White
                GetGraphControl().PeColor.GraphBackground = System.Drawing.Color.White
            End If
            ' The other chart controls are hidden, so only this graph is shown.
            GetGraphControl().Visible = True
        Else
            ' warningText is set only in this branch. It is used below only when rowCount is 31 or
            ' more, because that is the case where this branch always runs.
            warningText = AppUtilities.Messages(647) & UCase(variableName) & AppUtilities.Messages(146) & Str(rowCount) & " " & AppUtilities.Messages(527)
        End If
        GetDataGridView1().Visible = False

        Dim answer As Short
        If rowCount < 31 Then
            ' With fewer than 31 rows, only the save question is asked; answering No ends the
            ' method after the chart has been drawn.
            answer = CShort(MsgBox(AppUtilities.Messages(1406), MsgBoxStyle.Question Or MsgBoxStyle.YesNo))
        Else
            answer = CShort(MsgBox(warningText & "." & vbLf & AppUtilities.Messages(1406), MsgBoxStyle.Question Or MsgBoxStyle.YesNo))
        End If
        If answer = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim defaultFileName As String = UCase(GetVariableBox().Text) & "--Table"
        Dim saveDialog As New SaveFileDialog()
        saveDialog.FileName = defaultFileName
        saveDialog.Filter = AppUtilities.Messages(242)
        saveDialog.Title = AppUtilities.Messages(243)
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
        ' The method ends when the dialog is cancelled or returns an empty file name.
        If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub
        Dim targetFile As String = saveDialog.FileName
        ' The StreamWriter below opens in append mode, so any existing file is deleted first to
        ' make the writer start an empty file.
        AppUtilities.DeleteFileIfExists(targetFile)
        Using sw As New StreamWriter(saveDialog.FileName, True)
            sw.WriteLine("<H1>")
            sw.WriteLine("TABLE[" & UCase(GetVariableBox().Text) & "--Table]")
            sw.WriteLine("</P>")
            If Not AppUtilities.IsDirty Then
                sw.WriteLine("<P>")
                sw.WriteLine("</P>")
                sw.WriteLine("</P>")
                sw.WriteLine("<H2>" & UCase(GetVariableBox().Text) & "--Table</H2>")
                sw.WriteLine("</P>")
                sw.WriteLine("</P>")
                sw.WriteLine("</center>")
            Else
                sw.WriteLine("<CENTER>")
                sw.WriteLine("</P>")
                sw.WriteLine("</P>")
                sw.WriteLine("<H2>" & UCase(GetVariableBox().Text) & "--Table</H2>")
                sw.WriteLine("</P>")
                sw.WriteLine("</P>")
                sw.WriteLine("</CENTER>")
            End If
            sw.WriteLine("</P>")
            sw.WriteLine("</P>")
            sw.WriteLine("<TABLE>")
            ' The piece query is run again, so the export works on a freshly read table rather
            ' than on the one used for the chart.
            AppUtilities.CommandText = "SELECT " & Str(nameLength) & " PIECE " & tableName & "[]"
            Dim exportTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = exportTable.Rows.Count
            columnCount = exportTable.Columns.Count

            For _rowIndex = 0 To exportTable.Rows.Count - 1
                For columnIndex = 1 To exportTable.Columns.Count - 1
                    If IsDBNull(exportTable.Rows(_rowIndex).Item(columnIndex)) Then
                        exportTable.Rows(_rowIndex).Item(columnIndex) = 0
                    End If
                Next
            Next

            hasCodes = 0
            If AppUtilities.TableExists(_filePaths(1)) Then hasCodes = 1
            sw.WriteLine("<THEAD>")
            sw.WriteLine("<TR>")
            If hasCodes = 1 Then
                If Not AppUtilities.IsDirty Then
                    AppUtilities.CommandText = "SELECT DISTINCT [KODE] FROM [VAROBDEFNIZION]"
                Else
                    AppUtilities.CommandText = "SELECT DISTINCT [CODICE] FROM [CODICE]"
                End If
                Dim headerTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim headerCount As Integer = headerTable.Rows.Count
                For columnIndex = 0 To headerCount - 1
                    sw.WriteLine("<TD>" + headerTable.Rows(columnIndex).Item(0) + "</TD>")
                Next
            Else
                For columnIndex = 1 To columnCount - 1
                    sw.WriteLine("<TD>Var " & Str(columnIndex) & "</TD>")
                Next
            End If

            sw.WriteLine("</TR>")
            sw.WriteLine("</THEAD>")

            Dim rowSums() As Integer
            ReDim rowSums(rowCount)
            Dim grandTotal As Integer = 0
            Dim rowLabel As String
            For _rowIndex = 1 To rowCount
                sw.WriteLine("<TR>")
                ' Row labels here lose only their first character, unlike the chart labels, which
                ' lose the whole name prefix.
                rowLabel = Mid(CStr(exportTable.Rows(_rowIndex - 1).Item(0)), 2)
                sw.WriteLine("<TD>" & rowLabel & "</TD>")
                For columnIndex = 1 To columnCount - 1
                    sw.WriteLine("<TD>" & Str(exportTable.Rows(_rowIndex - 1).Item(columnIndex)) & "</TD>")
                    If Not IsDBNull(exportTable.Rows(_rowIndex - 1).Item(columnIndex)) Then
                        ' Each row's values are summed into rowSums, with the same 1-based slots
                        ' as rowTotals, and the sums are added up into grandTotal for the final
                        ' cell of the totals row.
                        rowSums(_rowIndex) = rowSums(_rowIndex) + exportTable.Rows(_rowIndex - 1).Item(columnIndex)
                    Else
                        rowSums(_rowIndex) = rowSums(_rowIndex) + 0
                    End If
                Next
                sw.WriteLine("<TD>" & Str(rowSums(_rowIndex)) & "</TD>")
                sw.WriteLine("</TR>")

                grandTotal = grandTotal + rowSums(_rowIndex)
            Next
            sw.WriteLine("<TR>")

            For columnIndex = 1 To columnCount - 1
                ' One count query runs per value column, and the first field of its last result
                ' row fills that column's cell in the totals row.
                AppUtilities.CommandText = "SELECT COUNT(" & Trim(Str(columnIndex)) & ") FROM [Table'] WHERE [Name] =''''" & Str(nameLength) & " OR [Name] DOES NOT " & Str(nameLength) & "NotThisWord" & tableName & "[]"
                Dim countTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim lastIndex As Short = CShort(countTable.Rows.Count - 1)
                sw.WriteLine("<TD>" & Str(countTable.Rows(lastIndex).Item(0)) & "</TD>")
            Next
            sw.WriteLine("<TD>" & Str(grandTotal) & "</TD>")
            sw.WriteLine("</TR>")
            sw.WriteLine("</TABLE>")
            sw.WriteLine("</P>")

            sw.WriteLine("<TABLE>")

            hasCodes = 0
            If AppUtilities.TableExists(_filePaths(1)) Then hasCodes = 1
            sw.WriteLine("<THEAD>")
            sw.WriteLine("<TR>")
            If hasCodes = 1 Then
                ' This check is the reverse of the one in the first table but picks the same code
                ' table for each IsDirty value.
                If AppUtilities.IsDirty Then
                    AppUtilities.CommandText = "SELECT DISTINCT [CODICE] FROM [CODICE]"
                Else
                    AppUtilities.CommandText = "SELECT DISTINCT [KODE] FROM [VAROBDEFNIZION]"
                End If
                Dim headerTable2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim headerCount2 As Integer = headerTable2.Rows.Count
                For columnIndex = 1 To headerCount2
                    sw.WriteLine("<TD>" + headerTable2.Rows(columnIndex - 1).Item(0) + "</TD>")
                Next
            Else
                For columnIndex = 1 To columnCount - 1
                    sw.WriteLine("<TD>Var " & Str(columnIndex) & "</TD>")
                Next
            End If

            sw.WriteLine("</TR>")
            sw.WriteLine("</THEAD>")

            For _rowIndex = 1 To rowCount
                sw.WriteLine("<TR>")
                rowLabel = Mid(CStr(exportTable.Rows(_rowIndex - 1).Item(0)), 2)
                sw.WriteLine("<TD>" & rowLabel & "</TD>")
                For columnIndex = 1 To columnCount - 1
                    ' A zero row sum is raised to 1 so the divisions below cannot divide by zero;
                    ' an all-zero row then shows 0 in each cell but 100 in its total.
                    If rowSums(_rowIndex) = 0 Then rowSums(_rowIndex) = 1
                    If Not IsDBNull(exportTable.Rows(_rowIndex - 1).Item(columnIndex)) Then
                        ' Values are rounded to two decimals and printed without trailing zeros:
                        ' 25 of a row sum of 40 gives "62.50", then 62.5, then " 62.5".
                        sw.WriteLine("<TD>" & Str(CDbl(Format(exportTable.Rows(_rowIndex - 1).Item(columnIndex) / rowSums(_rowIndex) * 100, "0.00"))) & "</TD>")
                    Else
                        sw.WriteLine("<TD>" & Str(CDbl(Format(0 / rowSums(_rowIndex) * 100, "0.00"))) & "</TD>")
                    End If
                Next
                ' The row-total column always shows 100, whatever the rounded cells add up to.
                sw.WriteLine("<TD>" & Str(100) & "</TD>")
                sw.WriteLine("</TR>")
            Next

            sw.WriteLine("<TR>")
            For columnIndex = 1 To columnCount - 1
                AppUtilities.CommandText = "SELECT COUNT(" & Trim(Str(columnIndex)) & ") FROM [Table'] WHERE [Name] =''''" & Str(nameLength) & " OR [Name] DOES NOT " & Str(nameLength) & "NotThisWord" & tableName & "[]"
                Dim countTable2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim lastIndex2 As Short = CShort(countTable2.Rows.Count - 1)
                ' A zero grandTotal is raised to 1 before the column counts are turned into
                ' percentages of it.
                If grandTotal = 0 Then grandTotal = 1
                sw.WriteLine("<TD>" & Str(CDbl(Format(countTable2.Rows(lastIndex2).Item(0) / grandTotal * 100, "0.00"))) & "</TD>")
            Next
            sw.WriteLine("<TD>" & Str(100) & "</TD>")
            sw.WriteLine("</TR>")
            sw.WriteLine("</TABLE>")
            sw.WriteLine("</P>")

        End Using
        ' The finished file is opened with the program that the operating system associates with
        ' its extension.
        System.Diagnostics.Process.Start(saveDialog.FileName)
        AppUtilities.StartIndex = 3
    End Sub
End Class
