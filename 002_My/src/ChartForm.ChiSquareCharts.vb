' Draws one of two charts from a single-row summary query on the table TABELLA_ followed by the
' name in AppUtilities.Labels(7), fetched through AppUtilities.FillDataTable after the SQL is
' placed in the shared AppUtilities.CommandText. ShowSignificanceChart plots the values of columns
' 1 onward as coloured bars on TitledChart, with colour limits chosen by the state name in
' AppUtilities.StateNames(2). ShowPieChart plots the chi-square averages as percentage shares on
' PepcoChart. Column 0 of the result never becomes a point in either chart, and each point is
' labelled with its column name minus the first three characters. Each method hides the other
' chart and sets the form background to match its own, so the last one called decides what is
' shown.
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits Form

    '******************* CHI-SQUARE OF EACH WORD AND WEIGHTED CHI-SQUARE OF EACH TEXT ***********************
    Private Sub ShowSignificanceChart()

        Dim DatoAttuale As DataTable
        Dim numero_colonne As Integer
        Dim contatore_frequenze As Integer
        Dim ad, cont As Integer
        Dim intero1 As Single
        Dim vocabolario As String
        Dim SOMMA_RIPET As Integer

        ' Hides the export button and the pie chart and shows the bar chart; ShowPieChart does the
        ' reverse, so only one of the two charts is on screen after either call.
        ExportButton.Visible = False
        StatusLabel.Left = 280
        PepcoChart.Visible = False
        TitledChart.Visible = True

        '---CRITERIO E UCW
        vocabolario = AppUtilities.Labels(7)

        '****************** CHI-SQUARE OF EACH WORD AND WEIGHTED CHI-SQUARE OF EACH TEXT ***********************

        If UCase(AppUtilities.StateNames(2)) = UCase(AppUtilities.Messages(785)) Then
            ' When the state name matches message 785, compared without regard to case, the query
            ' returns one row whose column 0 is the word count and whose later columns are the
            ' three chi-square averages; the loops below skip column 0 and chart only the
            ' averages.
            AppUtilities.CommandText = "select COUNT(*) AS RIPETIZIONI_PAROLE, AVG(CHI2_selfreference) AS SELFREFERENCE,  AVG(CHI2_confidence) AS CONFIDENCE, AVG(CHI2_surprise) AS SURPRISE FROM TABELLA_" & vocabolario
        Else
            AppUtilities.CommandText = "select ( select COUNT(*) AS RIPETIZIONI_PAROLE from   TABELLA_" & vocabolario & " ORDER BY CHI_SQUARE DESC"
        End If

        ' Only row 0 is read, so the result needs at least one row and at least two columns; the
        ' Do loops below test their end condition only after the first pass, so with a single
        ' column they would index a column that is not there.
        DatoAttuale = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim tit As String
        Dim XX As Single

        numero_colonne = 0
        SOMMA_RIPET = 0
        contatore_frequenze = 0
        numero_colonne = DatoAttuale.Columns.Count

        ' Counts the positive values and totals the cells of columns 1 onward in the first row;
        ' column 0 is left out of both.
        For ad = 1 To numero_colonne - 1

            If DatoAttuale.Rows(0)(ad) > 0 Then
                contatore_frequenze = contatore_frequenze + 1
            End If
            SOMMA_RIPET = SOMMA_RIPET + DatoAttuale.Rows(0)(ad)
        Next


        ' One subset with one point per column after column 0, so the averages query gives three
        ' bars.
        TitledChart.PeData.Subsets = 1
        TitledChart.PeData.Points = numero_colonne - 1

        If UCase(AppUtilities.StateNames(2)) = UCase(AppUtilities.Messages(785)) Then

            ' ---- TOP FORMS CHI E SURPRISE
            ad = 0
            cont = 0

            Do
                ad = ad + 1
                ' Mid from position 4 drops the first three characters of the column name, so
                ' SURPRISE is labelled PRISE and CONFIDENCE is labelled FIDENCE.
                tit = Mid(DatoAttuale.Columns(ad).ColumnName, 4, Len(DatoAttuale.Columns(ad).ColumnName))
                TitledChart.PeString.PointLabels(cont) = tit

                ' The cell goes through a Single before becoming the bar height, so fractional
                ' averages are kept.
                intero1 = DatoAttuale.Rows(0)(ad)
                XX = intero1

                TitledChart.PeData.Y(0, cont) = XX
                ' cont is the zero-based point index and trails the column index ad by one,
                ' because column 0 has no point.
                cont = cont + 1

            Loop Until ad = numero_colonne - 1


        Else

            ad = 0
            cont = 0

            Do
                ad = ad + 1
                tit = Mid(DatoAttuale.Columns(ad).ColumnName, 4, Len(DatoAttuale.Columns(ad).ColumnName))
                TitledChart.PeString.PointLabels(cont) = tit

                intero1 = DatoAttuale.Rows(0)(ad)
                XX = intero1

                TitledChart.PeData.Y(0, cont) = XX

                ' The state name is upper-cased but message 1298 is not, so this branch is taken
                ' only when that message matches exactly as stored; it uses the wider limit of
                ' 3.84, and otherwise 1.96 is used.
                If UCase(AppUtilities.StateNames(2)) = AppUtilities.Messages(1298) Then

                    Dim ch As Single

                    ch = XX
                    ' Bars at or above the positive limit are green, at or below the negative
                    ' limit red, and everything between is grey; a value of 2.5 is grey here but
                    ' green under the 1.96 limits below.
                    If ch >= 3.84F Then
                        TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 124, 252, 34))
                    Else
                        If ch <= -3.84F Then
                            TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 255, 0, 0))
                        Else
                            TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 192, 192, 192))
                        End If
                    End If

                Else

                    ' Same three colours with the narrower limit: exactly 1.96 is green, -1.5 is
                    ' grey and -2.0 is red.
                    Select Case XX

                        Case Is >= 1.96F
                            TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 124, 252, 34))
                        Case Is <= -1.96F
                            TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 255, 0, 0))
                        Case Else
                            TitledChart.PeColor.PointColors(0, cont) = (Color.FromArgb(255, 192, 192, 192))
                    End Select

                End If

                cont = cont + 1

            Loop Until ad = numero_colonne - 1
        End If

        TitledChart.Visible = True
        AppUtilities.ApplyStyleSetting(TitledChart)
        ChartHelpers.ApplyChartDefaults(TitledChart)

        ' The data is reinitialised first; the plot, legend, grid and colour settings that follow
        ' take effect at the next ReinitializeResetImage, and the titles, fonts and menu options
        ' set after that need the second rebuild at the end of the method.
        TitledChart.PeFunction.Reinitialize()

        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked

        '6 Maggio [POSSIBILE ERRORE DI STRUTTURA_4] | il controllo grafico "LEGEND BOX" diviene invisibile se attribuisco alle sue proprietà il valore Nothing o uno scalare.
        'Perciò, ad esempio, assegnerò STYLE = 1 mentre  assegnerò LEFT = 0 | sono due proprietà di questo oggetto, e le uniche assegnabili senza errori


        TitledChart.PeLegend.Style = LegendStyle.OneLine
        TitledChart.PeLegend.Location = LegendLocation.Top

        TitledChart.PeConfigure.ImageAdjustBottom = 50

        TitledChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()

        TitledChart.PeUserInterface.HotSpot.Point = True '***** SPOT

        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(7))
        TitledChart.PeFont.MainTitle.Font = "Garamond"

        ' The subtitle names the current state so the reader can tell which measure the bars show.
        TitledChart.PeString.SubTitle = "DISTRIBUTION OF " & UCase(AppUtilities.StateNames(2)) & " VALUES"
        TitledChart.PeFont.SubTitle.Font = "Garamond"

        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        TitledChart.PeFont.MainTitle.Font = "Garamond"
        TitledChart.PeFont.SubTitle.Font = "Garamond"
        TitledChart.PeFont.SizeTitleCntl = 0.8F
        TitledChart.PeFont.MainTitle.Bold = True
        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Show
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Show
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Show
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Show
        ' Blanks the label of the only subset.
        TitledChart.PeString.SubsetLabels(0) = ""

        TitledChart.PeString.XAxisLabel = ""
        TitledChart.PeString.YAxisLabel = ""

        TitledChart.Visible = True
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        TitledChart.Visible = True '**** GRAPH

        ' Second rebuild, applying the title, font, menu and axis label settings made after the
        ' first one.
        TitledChart.PeFunction.ReinitializeResetImage()

        ' The form background is set to the same white as the chart desk and graph background.
        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

    End Sub

    'WORDS
    Private Sub ShowPieChart()

        Dim DatoAttuale As DataTable
        Dim vocabolario As String
        Dim ad, numero_colonne, contatore_frequenze As Integer
        Dim intero1 As Single
        Dim perc As Single
        Dim SOMMA_RIPET As Single

        ExportButton.Visible = False
        StatusLabel.Left = 280
        ' The bar chart is hidden here, and the pie chart is kept hidden while it is filled and
        ' shown only once its data is set.
        TitledChart.Visible = False

        '---CRITERIO E UCW
        vocabolario = AppUtilities.Labels(7)


        ' Unlike ShowSignificanceChart, this always uses the averages query, whatever the state
        ' name.
        AppUtilities.CommandText = "select COUNT(*) AS RIPETIZIONI_PAROLE, AVG(CHI2_selfreference) AS SELFREFERENCE,  AVG(CHI2_confidence) AS CONFIDENCE, AVG(CHI2_surprise) AS SURPRISE FROM TABELLA_" & vocabolario


        DatoAttuale = AppUtilities.FillDataTable(AppUtilities.CommandText)

        numero_colonne = 0
        contatore_frequenze = 0
        SOMMA_RIPET = 0
        numero_colonne = DatoAttuale.Columns.Count

        ' The total of columns 1 onward built here is the denominator for the percentages below.
        For ad = 1 To numero_colonne - 1

            If DatoAttuale.Rows(0)(ad) > 0 Then
                contatore_frequenze = contatore_frequenze + 1
            End If
            ' The sum is held as a Single, so fractional averages are kept as they are added.
            SOMMA_RIPET = SOMMA_RIPET + DatoAttuale.Rows(0)(ad)

        Next


        Dim interi As Integer
        Dim tit As String

        PepcoChart.Visible = False
        PepcoChart.PeData.Subsets = 0

        PepcoChart.PeData.Points = numero_colonne - 1

        ad = 0
        interi = 0

        Do

            ad = ad + 1
            ' Labels drop the first three characters of each column name, as in the bar chart.
            tit = Mid(DatoAttuale.Columns(ad).ColumnName, 4, Len(DatoAttuale.Columns(ad).ColumnName))
            PepcoChart.PeString.PointLabels(interi) = tit


            intero1 = DatoAttuale.Rows(0)(ad)
            ' Each slice is its value's share of the total in percent: averages of 2, 3 and 5 sum
            ' to 10 and give 20, 30 and 50. Both operands are Single, so a zero total yields NaN
            ' or infinity rather than an exception.
            perc = intero1 / SOMMA_RIPET * 100
            ' The percentage goes into X, not Y as in the bar chart.
            PepcoChart.PeData.X(0, interi) = perc

            interi = interi + 1

        Loop Until ad = numero_colonne - 1


        PepcoChart.Visible = True
        ''*** subset colors are always the same, but they can be
        '    ''*** changed to match your color scheme.  You could hardwire the
        '    '''*** color values or add custom colors to the library and assign
        '    ''*** colornames there:
        PepcoChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 198, 0, 0)
        ' With the line above, subset colours for indices 0 to 15 are set.
        PepcoChart.PeColor.SubsetColors(1) = Color.FromArgb(255, 0, 198, 0)
        PepcoChart.PeColor.SubsetColors(2) = Color.FromArgb(255, 198, 198, 0)
        PepcoChart.PeColor.SubsetColors(3) = Color.FromArgb(255, 0, 0, 198)
        PepcoChart.PeColor.SubsetColors(4) = Color.FromArgb(255, 198, 0, 198)
        PepcoChart.PeColor.SubsetColors(5) = Color.FromArgb(255, 0, 198, 198)
        PepcoChart.PeColor.SubsetColors(6) = Color.FromArgb(255, 192, 192, 192)
        PepcoChart.PeColor.SubsetColors(7) = Color.FromArgb(255, 148, 0, 0)
        PepcoChart.PeColor.SubsetColors(8) = Color.FromArgb(255, 0, 148, 0)
        PepcoChart.PeColor.SubsetColors(9) = Color.FromArgb(255, 148, 148, 0)
        PepcoChart.PeColor.SubsetColors(10) = Color.FromArgb(255, 0, 148, 148)
        PepcoChart.PeColor.SubsetColors(11) = Color.FromArgb(255, 0, 122, 122)
        PepcoChart.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0)
        PepcoChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
        PepcoChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
        PepcoChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)

        PepcoChart.PeString.MainTitle = UCase(vocabolario)
        PepcoChart.PeFonts.MainTitle.Font = "Garamond"

        PepcoChart.PeString.SubTitle = "DISTRIBUTION OF " & UCase(AppUtilities.Messages(1396)) & " VALUES"
        PepcoChart.PeFonts.SubTitle.Font = "Garamond"

        PepcoChart.PeUserInterface.Allow.FocalRect = False
        ' One decimal place, so a share of one third shows as 33.3.
        PepcoChart.PeData.Precision = DataPrecision.OneDecimal
        PepcoChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        PepcoChart.PePlot.Show3DShadow = False
        PepcoChart.PeUserInterface.AutoExplode = AutoExplode.AllSubsets
        PepcoChart.PeConfigure.PrepareImages = True
        PepcoChart.PeConfigure.CacheBmp = True
        PepcoChart.PeFonts.FontSize = FontSize.Medium
        PepcoChart.PeFonts.Fixed = True

        PepcoChart.PeColor.BitmapGradientMode = True
        PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        PepcoChart.PeString.TextShadows = TextShadows.ShadowedText
        PepcoChart.PeFonts.MainTitle.Bold = True
        PepcoChart.PeFonts.SubTitle.Bold = True
        PepcoChart.PeFonts.Label.Bold = True
        PepcoChart.PeFonts.FontSize = FontSize.Medium

        ' Rendering resolution is set to 600 in both directions, with anti-aliased text and
        ' graphics set just below.
        PepcoChart.PeSpecial.DpiX = 600
        PepcoChart.PeSpecial.DpiY = 600

        PepcoChart.PeConfigure.RenderEngine = RenderEngine.Hybrid
        PepcoChart.PeConfigure.AntiAliasText = True
        PepcoChart.PeConfigure.AntiAliasGraphics = True


        ' First rebuild applies the styling so far; the settings after it turn gradient mode off
        ' and raise the font size from Medium to Large, and they take effect with the second
        ' rebuild at the end.
        PepcoChart.PeFunction.ReinitializeResetImage()

        PepcoChart.PeColor.BitmapGradientMode = False
        PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        PepcoChart.PeConfigure.ImageAdjustLeft = 100
        PepcoChart.PeConfigure.ImageAdjustRight = 100
        PepcoChart.PeConfigure.ImageAdjustBottom = 100
        ' Desk and graph background share the blue that the form background is set to at the end,
        ' with white text and foreground on top.
        PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255)
        PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255)
        PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
        PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)
        PepcoChart.PeFonts.SizeTitleCntl = 0.8F
        PepcoChart.PeFonts.FontSize = FontSize.Large
        ' Makes condensed XML text the default choice in the export dialog.
        PepcoChart.PeUserInterface.Dialog.ExportTypeDef = Gigasoft.ProEssentials.Enums.ExportTypeDef.CondensedXMLText
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        '==== Condensed XML Text

        TitledChart.Visible = False
        PepcoChart.Visible = True

        PepcoChart.PeFunction.ReinitializeResetImage()

        ' RGB builds an OLE colour value and ColorTranslator.FromOle turns it into a Color, giving
        ' the same 102, 153, 255 blue as the chart desk.
        Me.BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))

    End Sub


End Class
