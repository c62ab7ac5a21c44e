' Builds a horizontal bar chart on a Nevron chart control from one of two data sources, and lets
' the user export the chart as an image or its data to a spreadsheet. When Labels(14) is "Basic"
' or LastErrorCode is 5555, bars come from a queried table and are coloured by a cluster number
' using twenty fixed colours. In that mode a manual legend is built from a second query with the
' same number-to-colour mapping. Otherwise bars come from the shared ReportTable, with short
' category labels and a checkbox that inverts the category axis. The export button tests the same
' condition again, so the spreadsheet holds the data of the mode being shown.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron
Imports Nevron.UI.WinForm

''' <summary>
''' The form keeps no fields of its own. All mode and data state comes from AppUtilities and the
''' chart control, so each handler reads the mode again instead of remembering what Load chose.
''' </summary>
Public Class ChartForm5

    Private Sub ChartForm5_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Load is not attached to the Load event; it runs from Shown, so the form already has a
        ' handle and a size when the chart is built. Mono raises Shown again each time the form
        ' is shown after a Hide, as Load does, so Load runs for the first Shown only, as on .NET.
        RemoveHandler MyBase.Shown, AddressOf ChartForm5_Shown
        ' The handler is removed before Load is called. Load ends with MyBase.Show, which could
        ' raise Shown again and run Load a second time, adding another bar series to Charts(0).
        Call ChartForm5_Load(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Fills Charts(0) with exactly one bar series in either branch, sets the header text, and
    ''' configures the legend (manual items) or removes it. It then shows the form again.
    ''' </summary>
    Private Sub ChartForm5_Load(sender As Object, e As EventArgs)

        ' The license is registered and locked before any chart object is read or changed.
        Dim oLicense As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(oLicense)
        Nevron.NLicenseManager.Instance.LockLicense = True

        ' The form stays hidden while the series, axis and legend are filled and becomes visible
        ' again through MyBase.Show at the end.
        Me.Hide()
        Dim chart As NCartesianChart = NChartControl1.Charts(0)

        ' Both operands of Or are always evaluated. The same test appears in NButton2_Click, and
        ' the two must stay in step so that the export matches the chart.
        If AppUtilities.Labels(14) = "Basic" Or AppUtilities.LastErrorCode = 5555 Then
            ' The axis-invert checkbox is offered only in the other branch, where the X axis is
            ' set up with text labels.
            NCheckBox1.Visible = False
            chart.SetPredefinedChartStyle(PredefinedChartStyle.HorizontalLeft)

            Dim series As NBarSeries = chart.Series.Add(SeriesType.Bar)
            series.DataLabelStyle.Visible = False
            Dim randomGenerator As New Random

            ' Colour number n here is the fill for cluster number n, for both the bars and the
            ' legend items below. Changing one colour changes both places at once.
            Dim col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12, col13, col14, col15, col16, col17, col18, col19, col20 As Color

            col1 = Color.Red
            col2 = Color.Green
            col3 = Color.Gray
            col4 = Color.LightBlue
            col5 = Color.Orange
            col6 = Color.PaleGreen
            col7 = Color.Pink
            col8 = Color.Aquamarine
            col9 = Color.LightGray
            col10 = Color.Cyan
            col11 = Color.Magenta
            col12 = Color.Lime
            col13 = Color.Teal
            col14 = Color.AntiqueWhite
            col15 = Color.SaddleBrown
            col16 = Color.Olive
            col17 = Color.Silver
            col18 = Color.Gold
            col19 = Color.Aqua
            col20 = Color.Fuchsia

            ' The query name is stored in AppUtilities.CommandText and also passed to
            ' FillDataTable, so CommandText keeps the last query name after Load returns.
            If AppUtilities.LastErrorCode = 5555 Then
                AppUtilities.CommandText = "Associations_Words"
            Else
                AppUtilities.CommandText = "Distinctive_Words"
            End If

            Dim tabellaAA_grande2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim yValues2(0 To tabellaAA_grande2.Rows.Count) As Double

            ' Column 2 of each row is the bar value and column 1 its cluster number. Data point i
            ' comes from row i, and FillStyles is keyed by that same index i.
            For i As Integer = 0 To tabellaAA_grande2.Rows.Count - 1

                yValues2(i) = tabellaAA_grande2.Rows(i)(2)
                series.Values.Add(yValues2(i))
                ' Every bar gets a white, zero-width border. The same values are written on each
                ' pass of the loop.
                series.BorderStyle.Color = Color.White
                series.BorderStyle.Width = New Nevron.GraphicsCore.NLength(0)

                ' Picks the fill for data point i from its cluster number. For example, row 4 with
                ' cluster 3 adds entry (4, Gray). A number outside 1 to 20 adds no entry, so that
                ' bar keeps the series' default fill.
                If tabellaAA_grande2.Rows(i)(1) = 1 Then
                    DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col1)
                Else
                    If tabellaAA_grande2.Rows(i)(1) = 2 Then
                        DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col2)
                    Else
                        If tabellaAA_grande2.Rows(i)(1) = 3 Then
                            DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col3)
                        Else
                            If tabellaAA_grande2.Rows(i)(1) = 4 Then
                                DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col4)
                            Else
                                If tabellaAA_grande2.Rows(i)(1) = 5 Then
                                    DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col5)
                                Else
                                    If tabellaAA_grande2.Rows(i)(1) = 6 Then
                                        DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col6)
                                    Else
                                        If tabellaAA_grande2.Rows(i)(1) = 7 Then
                                            DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col7)
                                        Else
                                            If tabellaAA_grande2.Rows(i)(1) = 8 Then
                                                DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col8)
                                            Else
                                                If tabellaAA_grande2.Rows(i)(1) = 9 Then
                                                    DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col9)
                                                Else
                                                    If tabellaAA_grande2.Rows(i)(1) = 10 Then
                                                        DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col10)
                                                    Else
                                                        If tabellaAA_grande2.Rows(i)(1) = 11 Then
                                                            DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col11)
                                                        Else
                                                            If tabellaAA_grande2.Rows(i)(1) = 12 Then
                                                                DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col12)
                                                            Else
                                                                If tabellaAA_grande2.Rows(i)(1) = 13 Then
                                                                    DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col13)
                                                                Else
                                                                    If tabellaAA_grande2.Rows(i)(1) = 14 Then
                                                                        DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col14)
                                                                    Else
                                                                        If tabellaAA_grande2.Rows(i)(1) = 15 Then
                                                                            DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col15)
                                                                        Else
                                                                            If tabellaAA_grande2.Rows(i)(1) = 16 Then
                                                                                DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col16)
                                                                            Else
                                                                                If tabellaAA_grande2.Rows(i)(1) = 17 Then
                                                                                    DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col17)
                                                                                Else
                                                                                    If tabellaAA_grande2.Rows(i)(1) = 18 Then
                                                                                        DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col18)
                                                                                    Else
                                                                                        If tabellaAA_grande2.Rows(i)(1) = 19 Then
                                                                                            DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col19)
                                                                                        Else
                                                                                            If tabellaAA_grande2.Rows(i)(1) = 20 Then
                                                                                                DirectCast(series.FillStyles, Nevron.Chart.NIndexedDataSeries).Add(i, col20)

                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' In manual mode the legend shows only the items added by the loop below, not entries
            ' generated from the series.
            Dim legend As NLegend = NChartControl1.Legends(0)
            legend.Mode = LegendMode.Manual

            If AppUtilities.LastErrorCode = 5555 Then
                AppUtilities.CommandText = "Ass_Words_Legend"
            Else
                AppUtilities.CommandText = "DWs_Legend"
            End If

            ' Each row of this table yields one legend item, and column 0 holds its cluster
            ' number.
            Dim tabella_AA_Legg As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For riga As Integer = 0 To tabella_AA_Legg.Rows.Count - 1

                Dim legendItem As New NLegendItemCellData()
                ' A row whose column 0 is 3 gives the text " Cluster 3".
                legendItem.Text = " Cluster " & tabella_AA_Legg.Rows(riga)(0).ToString()
                legendItem.MarkShape = Nevron.Chart.LegendMarkShape.Symbol
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(0)

                ' Uses the same number-to-colour mapping as the bar loop, so the legend swatch for
                ' cluster 3 is Gray, like its bars. A number outside 1 to 20 leaves the item's
                ' background fill unchanged.
                If tabella_AA_Legg.Rows(riga)(0) = 1 Then
                    legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col1)
                Else
                    If tabella_AA_Legg.Rows(riga)(0) = 2 Then
                        legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col2)
                    Else
                        If tabella_AA_Legg.Rows(riga)(0) = 3 Then
                            legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col3)
                        Else
                            If tabella_AA_Legg.Rows(riga)(0) = 4 Then
                                legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col4)
                            Else
                                If tabella_AA_Legg.Rows(riga)(0) = 5 Then
                                    legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col5)
                                Else
                                    If tabella_AA_Legg.Rows(riga)(0) = 6 Then
                                        legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col6)
                                    Else
                                        If tabella_AA_Legg.Rows(riga)(0) = 7 Then
                                            legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col7)
                                        Else
                                            If tabella_AA_Legg.Rows(riga)(0) = 8 Then
                                                legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col8)
                                            Else
                                                If tabella_AA_Legg.Rows(riga)(0) = 9 Then
                                                    legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col9)
                                                Else
                                                    If tabella_AA_Legg.Rows(riga)(0) = 10 Then
                                                        legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col10)
                                                    Else
                                                        If tabella_AA_Legg.Rows(riga)(0) = 11 Then
                                                            legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col11)
                                                        Else
                                                            If tabella_AA_Legg.Rows(riga)(0) = 12 Then
                                                                legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col12)
                                                            Else
                                                                If tabella_AA_Legg.Rows(riga)(0) = 13 Then
                                                                    legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col13)
                                                                Else
                                                                    If tabella_AA_Legg.Rows(riga)(0) = 14 Then
                                                                        legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col14)
                                                                    Else
                                                                        If tabella_AA_Legg.Rows(riga)(0) = 15 Then
                                                                            legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col15)
                                                                        Else
                                                                            If tabella_AA_Legg.Rows(riga)(0) = 16 Then
                                                                                legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col16)
                                                                            Else
                                                                                If tabella_AA_Legg.Rows(riga)(0) = 17 Then
                                                                                    legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col17)
                                                                                Else
                                                                                    If tabella_AA_Legg.Rows(riga)(0) = 18 Then
                                                                                        legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col18)
                                                                                    Else
                                                                                        If tabella_AA_Legg.Rows(riga)(0) = 19 Then
                                                                                            legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col19)
                                                                                        Else
                                                                                            If tabella_AA_Legg.Rows(riga)(0) = 20 Then
                                                                                                legendItem.BackgroundFillStyle = New Nevron.GraphicsCore.NColorFillStyle(col20)
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                legend.Data.Items.Add(legendItem)

            Next

            ' The header is a base name chosen by mode plus an optional method suffix. For
            ' example, LastErrorCode 5555 with SortColumn 2 gives "Corpus Cluster (Ward)".
            ' SortColumn values other than 1, 2 or 3 add no suffix.
            Dim nomedicolonna1 As String = String.Empty
            If AppUtilities.LastErrorCode = 5555 Then
                nomedicolonna1 = "Corpus " + "Cluster"
            Else
                nomedicolonna1 = "DWs " + "Cluster"
            End If

            If AppUtilities.SortColumn = 1 Then
                nomedicolonna1 = nomedicolonna1 & " (Bisecting)"
            ElseIf AppUtilities.SortColumn = 2 Then
                nomedicolonna1 = nomedicolonna1 & " (Ward)"
            ElseIf AppUtilities.SortColumn = 3 Then
                nomedicolonna1 = nomedicolonna1 & " (Complete)"
            End If
            NChartControl1.Labels.AddHeader(nomedicolonna1)

            ' Puts all legend items in a single column, one cluster per row.
            legend.Data.ColCount = 1

        Else

            ' The ReportTable branch: one bar per report row, with the category text drawn from
            ' column 0 and shown on the X axis instead of a legend.
            chart.SetPredefinedChartStyle(PredefinedChartStyle.HorizontalLeft)


            Dim AAseries As NBarSeries = chart.Series.Add(SeriesType.Bar)

            Dim NAxis1 As NAxis
            NCheckBox1.Visible = True
            AAseries.DataLabelStyle.Visible = False

            NAxis1 = chart.Axis(StandardAxis.PrimaryY)


            ' Holds the axis label for each bar. Label x belongs to the data point added from row
            ' x.
            Dim labels(AppUtilities.ReportTable.Rows.Count) As String

            For x As Integer = 0 To AppUtilities.ReportTable.Rows.Count - 1

                ' Keeps only the first two characters of column 0; "Rome" becomes "Ro". Text
                ' shorter than two characters is kept whole.
                Dim ddabc As String = (Microsoft.VisualBasic.Left(AppUtilities.ReportTable.Rows(x)(0), 2))
                ' The value is formatted to two decimals and converted back to Double, so the bar
                ' holds the rounded number. For example, 2.456 becomes "2.46" and then 2.46.
                Dim yValue As Double = Format(AppUtilities.ReportTable.Rows(x)(1), "0.00")
                ' The data point is given an empty label because the visible category text comes
                ' from the labels array through the axis.
                AAseries.AddDataPoint(New NDataPoint(yValue, String.Empty))
                labels(x) = ddabc

            Next

            Dim NAxis2 As NAxis
            NAxis2 = chart.Axis(StandardAxis.PrimaryX)
            Dim ordinalScaleConfig = TryCast(NAxis2.ScaleConfigurator, NOrdinalScaleConfigurator)

            ' The axis starts in its normal order. NCheckBox1_CheckedChanged later sets this same
            ' Invert flag from the checkbox.
            ordinalScaleConfig.Invert = False
            ordinalScaleConfig.InnerMajorTickStyle.Visible = False

            ' Major ticks are placed automatically while keeping a minimum distance between them.
            ' Long labels may wrap at word breaks rather than overlap.
            ordinalScaleConfig.MajorTickMode = MajorTickMode.AutoMinDistance
            ordinalScaleConfig.LabelStyle.ContentAlignment = System.Drawing.ContentAlignment.TopCenter

            ordinalScaleConfig.LabelFitModes = {LabelFitMode.AllowWordBreak}
            ' With automatic labels off, the axis shows the entries of Labels in order, so
            ' position x shows labels(x).
            ordinalScaleConfig.AutoLabels = False
            ordinalScaleConfig.Labels.AddRange(labels)
            ' Labels(60) is the header here. NButton2_Click later cuts the same text at its first
            ' ", " to name the export.
            NChartControl1.Labels.AddHeader(AppUtilities.Labels(60))

            ' The legend is removed because these bars have no cluster colours to explain.
            NChartControl1.Legends.Clear()
            NChartControl1.Refresh()

        End If

        ' A final refresh covers both branches before the hidden form is shown again.
        NChartControl1.Refresh()
        MyBase.Show()

    End Sub

    Private Sub NButton1_Click(sender As Object, e As EventArgs) Handles NButton1.Click
        ' Opens the chart control's own image export dialog for the current chart.
        NChartControl1.ImageExporter.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the data behind the chart to a spreadsheet through a DataGridView. The grid is bound
    ''' only for the export and emptied afterwards.
    ''' </summary>
    Private Sub NButton2_Click(sender As Object, e As EventArgs) Handles NButton2.Click

        Dim nomeX As String

        ' Same mode test as in Load, so the exported data comes from the query or table that the
        ' chart was built from.
        If AppUtilities.Labels(14) = "Basic" Or AppUtilities.LastErrorCode = 5555 Then

            If AppUtilities.LastErrorCode = 5555 Then
                AppUtilities.CommandText = "Associations_Words"
            Else
                AppUtilities.CommandText = "Distinctive_Words"
            End If
            ' The table is queried again rather than read back from the chart, so it holds every
            ' column of the query, not only the plotted value.
            Dim tavola_extra As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' The grid is unbound before Rows.Clear is called, because a DataGridView does not
            ' allow its rows to be cleared while it is bound to a data source.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.DataSource = tavola_extra

            ' nomeX is the name prefix passed to ExportGridToExcel in both branches.
            nomeX = "Text "

        Else

            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.DataSource = AppUtilities.ReportTable

            ' Takes the header text before its first ", ". For example, "Region, totals" gives
            ' "Region" and then the prefix "Region ".
            Dim virgola As String = AppUtilities.Labels(60)
            Dim spazio As Integer = virgola.IndexOf(", ")
            Dim stampa As String = virgola.Substring(0, spazio)
            nomeX = stampa + " "
        End If

        ' The grid is exported while it is still bound; the next two lines then unbind and empty
        ' it.
        AppUtilities.ExportGridToExcel(DataGridView1, nomeX)
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Reverses the category order on the X axis when the checkbox is checked and restores it when
    ''' unchecked. The checkbox is visible only in the ReportTable mode.
    ''' </summary>
    Private Sub NCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles NCheckBox1.CheckedChanged

        ' Charts(0) is read here as a general NChart, which is enough to reach the X axis scale
        ' configurator. Refresh is needed to redraw the chart with the new order.
        Dim chart As NChart = NChartControl1.Charts(0)
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator.Invert = NCheckBox1.Checked
        NChartControl1.Refresh()

    End Sub

End Class
