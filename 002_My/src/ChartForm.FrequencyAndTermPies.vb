' Both methods load one series of values into the ProEssentials pie control PepcoChart and then
' apply the same titles, colours and rendering settings before showing it. LoadChart picks a query
' from the AppUtilities flags (two table-existence checks, then RedValue, SortColumn and
' TopMargin) and runs it through FillDataTable. It then either recomputes percentages from column
' 1 or takes labels and values straight from the rows. ShowSelectedData instead reads counts from
' AppUtilities.SearchTerms and labels from ColumnNames, dividing each count by their total. It
' falls back to PlotComparisonData when ExportFormat is 2 and a state name matches a message, or
' when the counts are unusable.
Partial Public Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the pie from a database query; the arrays below are one-based, so index 0 of label,
    ''' percent and valore is never filled.
    ''' </summary>
    Private Sub LoadChart()
        ExportButton.Visible = False

        Dim i As Integer
        Dim my_data As DataTable
        Dim m, sum As Integer
        Dim label() As String
        Dim result As Boolean
        Dim percent() As Single
        ' valore is indexed by the key found in column 0 of each row, not by row order, so keys
        ' must lie in 0..50 or the assignment at the loop below fails.
        Dim valore(50) As Double

        ReDim label(50)
        ' result stays False except in the second-table branch, where the rows already carry label
        ' and value and the percentage recomputation is skipped.
        result = False

        Dim n As Integer
        Dim found As Boolean
        ' Checks run in order: the first table wins, then the second table, and only when neither
        ' exists does the query depend on RedValue, SortColumn and TopMargin.
        found = AppUtilities.TableExists(EnvironmentProbe.GetString(-354010405))

        If found Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354287341)
        ElseIf AppUtilities.TableExists(EnvironmentProbe.GetString(-354061042)) Then
            result = True
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354156103)
        Else
            ' With RedValue 1 both of these lines assign the same query, so SortColumn makes no
            ' difference there; TopMargin is consulted only when RedValue is not 1.
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354287406)
            If AppUtilities.RedValue = 1 And Not (AppUtilities.SortColumn = 1) Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354287406)
            If Not (AppUtilities.RedValue = 1) And AppUtilities.SortColumn = 1 Then
                If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354284024)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-353504927)
                If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-353937855)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-353505126)
            End If
            If Not (AppUtilities.RedValue = 1) And Not (AppUtilities.SortColumn = 1) Then
                ' In this branch TopMargin 1 and 3 share one query, while with SortColumn 1 each
                ' of the four values has its own. A TopMargin outside 1..4 leaves CommandText
                ' holding whatever it had before.
                If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354286132)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354286319)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354286475)
            End If
        End If

        ' Whatever CommandText now holds is run; the loops below read the first FileIndex rows by
        ' position, so the result needs at least that many rows.
        my_data = AppUtilities.FillDataTable(AppUtilities.CommandText)

        If Not result Then
            sum = 0
            ' First pass totals column 1 over the first FileIndex rows so each row can be turned
            ' into a share of that total.
            For i = 1 To AppUtilities.FileIndex
                sum = sum + Val(my_data.Rows(i - 1).Item(1))
            Next
            m = 0
            For i = 1 To AppUtilities.FileIndex
                ' Each share times 100 goes into the slot named by column 0; e.g. counts 3 and 1
                ' give sum 4, so their slots get 75 and 25. Format returns a string, which VB
                ' converts back to Double on assignment.
                m = Val(my_data.Rows(i - 1).Item(1))
                'tabella me lo da in %age... io rifaccio i % con sum...
                valore(Val(my_data.Rows(i - 1).Item(0))) = Format((CDbl(m) / CDbl(sum)) * 100, EnvironmentProbe.GetString(-354028890))
            Next
        End If

        ReDim percent(50)
        For i = 1 To AppUtilities.FileIndex
            If Not result Then
                ' Str puts a leading space before a positive number, so the label is the fixed
                ' prefix, a space, then i. percent(i) reads valore(i), so a row whose key is
                ' outside 1..FileIndex never reaches the chart.
                label(i) = EnvironmentProbe.GetString(-354285753) + Str(i)
                percent(i) = valore(i)
            Else
                ' Label comes from column 0 and the value from column 3 exactly as the query
                ' returns them, with no normalisation.
                label(i) = my_data.Rows(i - 1).Item(0)
                percent(i) = my_data.Rows(i - 1).Item(3)
            End If
        Next
        ' After the For loop i is FileIndex + 1, so n equals FileIndex, or 0 when FileIndex is
        ' below 1.
        n = i - 1  ' number of series (words, subsets)

        '___________________________
        '
        ' Plot the Data
        '___________________________
        '
        PepcoChart.Visible = False
        TitledChart.Visible = True

        ' The control is reset before new points are set, and both chart controls stay hidden
        ' while it is rebuilt.
        PepcoChart.PeFunction.Reinitialize()
        PepcoChart.PeFunction.ReinitializeResetImage()
        PepcoChart.PeFunction.Reset()


        TitledChart.Visible = False
        PepcoChart.Visible = False

        ' All values go into subset 0; point index m starts at 0 while label and percent start at
        ' 1, hence the separate counter.
        PepcoChart.PeData.Subsets = 0
        PepcoChart.PeData.Points = n

        m = 0
        For i = 1 To n
            PepcoChart.PeString.PointLabels(m) = label(i)
            PepcoChart.PeData.X(0, m) = percent(i)
            m = m + 1
        Next

        ' The same sixteen colours, indexes 0 to 15, are set in ShowSelectedData; changing one
        ' list without the other makes the two pies differ.
        PepcoChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 198, 0, 0)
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
        PepcoChart.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0) ' non contrasta
        PepcoChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
        PepcoChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
        PepcoChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)


        PepcoChart.PeString.MainTitle = EnvironmentProbe.GetString(-354285739)
        PepcoChart.PeFonts.MainTitle.Font = EnvironmentProbe.GetString(-354030512)

        ' The subtitle wraps Messages(1396) between two fixed strings; ShowSelectedData
        ' upper-cases the same message.
        PepcoChart.PeString.SubTitle = EnvironmentProbe.GetString(-354067317) + AppUtilities.Messages(1396) + EnvironmentProbe.GetString(-354033111)
        PepcoChart.PeFonts.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
        PepcoChart.PeUserInterface.Allow.FocalRect = False

        'Must set for Pie
        PepcoChart.PeData.Precision = Gigasoft.ProEssentials.Enums.DataPrecision.OneDecimal

        PepcoChart.PePlot.DataShadows = Gigasoft.ProEssentials.Enums.DataShadows.ThreeDimensional
        PepcoChart.PePlot.Show3DShadow = False

        PepcoChart.PeUserInterface.AutoExplode = Gigasoft.ProEssentials.Enums.AutoExplode.AllSubsets

        'Next 2  Lines makes session files based on current image
        PepcoChart.PeConfigure.PrepareImages = True
        PepcoChart.PeConfigure.CacheBmp = True

        'bold font works best on fixed fonts
        PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
        PepcoChart.PeFonts.Fixed = True

        PepcoChart.PeColor.BitmapGradientMode = True
        PepcoChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset
        PepcoChart.PeString.TextShadows = Gigasoft.ProEssentials.Enums.TextShadows.Shadows
        PepcoChart.PeFonts.MainTitle.Bold = True
        PepcoChart.PeFonts.SubTitle.Bold = True
        PepcoChart.PeFonts.Label.Bold = True

        ' ............... Use only for Enhanced Control 2014
        PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
        ' These render settings are set before the image reset that follows, so the rebuilt image
        ' is drawn with them.
        PepcoChart.PeSpecial.DpiX = 600
        PepcoChart.PeSpecial.DpiY = 600
        PepcoChart.PeConfigure.RenderEngine = Gigasoft.ProEssentials.Enums.RenderEngine.GdiPlus
        PepcoChart.PeConfigure.AntiAliasText = True
        PepcoChart.PeConfigure.AntiAliasGraphics = True

        ' reinitialize image but not entire control
        PepcoChart.PeFunction.ReinitializeResetImage()

        ' BitmapGradientMode was set True above; this later assignment is the value in effect
        ' after the method.
        PepcoChart.PeColor.BitmapGradientMode = False
        PepcoChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset

        'l'1 fissa dove Ë il pallino . le altre 2 l'ampiezza max, #image_adjust_left, _right e _bottom
        PepcoChart.PeConfigure.ImageAdjustLeft = 100
        PepcoChart.PeConfigure.ImageAdjustRight = 100
        PepcoChart.PeConfigure.ImageAdjustBottom = 100

        PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255)
        PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255)
        PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
        PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)
        ' The form background uses the same RGB 102, 153, 255 as the chart desk and graph
        ' background, so the chart blends into the form.
        BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))

        PepcoChart.PeFonts.SizeTitleCntl = 0.8

        ' FontSize was set Medium twice above; Large is the value left in effect.
        PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

        PepcoChart.PeUserInterface.Dialog.ExportTypeDef = Gigasoft.ProEssentials.Enums.ExportTypeDef.Bmp

        Cursor.Current = Cursors.Default
        ' The chart is shown only after every property is set, then the image is regenerated once
        ' more.
        PepcoChart.Visible = True
        PepcoChart.PeFunction.ReinitializeResetImage()

        Text = EnvironmentProbe.GetString(-353998232)
        ' StartIndex is set to 1 each time the chart finishes loading.
        AppUtilities.StartIndex = 1

    End Sub

    ''' <summary>
    ''' Builds the pie from counts already held in AppUtilities, or hands over to PlotComparisonData
    ''' when they cannot be charted.
    ''' </summary>
    Private Sub ShowSelectedData()
        TitledChart.Visible = False
        PepcoChart.Visible = False
        CustomMenuChart.Visible = False

        Dim i, m, dim_2, tmp_val2 As Integer
        Dim outby As String

        ' When ExportFormat is 2 and the upper-cased StateNames(2) equals Messages(1298), no pie
        ' is built; a message is shown and PlotComparisonData draws instead.
        If AppUtilities.ExportFormat = 2 And UCase(AppUtilities.StateNames(2)) = AppUtilities.Messages(1298) Then
            MsgBox(EnvironmentProbe.GetString(-354050191))
            PepcoChart.Visible = True
            PlotComparisonData()
        Else
            ExportButton.Visible = False
            StatusLabel.Left = 280
            TitledChart.Visible = False

            outby = AppUtilities.Labels(7)
            ' dim_2 is the number of points; SearchTerms and ColumnNames are read at 1..dim_2.
            dim_2 = AppUtilities.ConnectFailureCode

            PepcoChart.PeData.Subsets = 0
            tmp_val2 = 0
            ' Any negative count aborts at once with the same message and fallback as the
            ' zero-total case below.
            For i = 1 To dim_2
                tmp_val2 = tmp_val2 + Val(AppUtilities.SearchTerms(i))
                If Val(AppUtilities.SearchTerms(i)) < 0 Then MsgBox(EnvironmentProbe.GetString(-354050191)) : Call PlotComparisonData() : Exit Sub ' Procedure terminates

            Next
            ' A zero total would make the division below undefined. Otherwise each point is a
            ' fraction, e.g. counts 2 and 6 give total 8 and slices 0.25 and 0.75, unlike
            ' LoadChart's 0..100 values.
            If tmp_val2 = 0 Then MsgBox(EnvironmentProbe.GetString(-354050191)) : Call PlotComparisonData() : Exit Sub
            PepcoChart.PeData.Points = dim_2
            m = 0

            For i = 1 To dim_2

                PepcoChart.PeString.PointLabels(m) = AppUtilities.ColumnNames(i)
                PepcoChart.PeData.X(0, m) = Val(AppUtilities.SearchTerms(i)) / tmp_val2

                m = m + 1
            Next

            'REINITIALIZE WITH RESET IMAGES
            PepcoChart.PeFunction.Reinitialize()
            ' Here the reset runs after the points are loaded, the reverse of LoadChart, where the
            ' reset precedes the data.
            PepcoChart.PeFunction.ReinitializeResetImage()

            ' Hiding and then showing the control forces it to be displayed again after the reset.
            PepcoChart.Visible = False
            PepcoChart.Visible = True

            PepcoChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 198, 0, 0)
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
            ' non contrasta
            PepcoChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
            PepcoChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
            PepcoChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)


            ' The main title is Labels(7) in upper case, held in outby.
            PepcoChart.PeString.MainTitle = UCase(outby)
            PepcoChart.PeFonts.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
            PepcoChart.PeString.SubTitle = EnvironmentProbe.GetString(-354067317) + UCase(AppUtilities.Messages(1396)) + EnvironmentProbe.GetString(-354033111)
            PepcoChart.PeFonts.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
            PepcoChart.PeUserInterface.Allow.FocalRect = False

            'Must set for Pie
            PepcoChart.PeData.Precision = Gigasoft.ProEssentials.Enums.DataPrecision.OneDecimal
            PepcoChart.PePlot.DataShadows = Gigasoft.ProEssentials.Enums.DataShadows.ThreeDimensional
            PepcoChart.PePlot.Show3DShadow = False
            PepcoChart.PeUserInterface.AutoExplode = Gigasoft.ProEssentials.Enums.AutoExplode.AllSubsets

            'Next 2  Lines makes session files based on current image
            PepcoChart.PeConfigure.PrepareImages = True
            PepcoChart.PeConfigure.CacheBmp = True

            'bold font works best on fixed fonts
            PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
            PepcoChart.PeFonts.Fixed = True

            PepcoChart.PeColor.BitmapGradientMode = True
            PepcoChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset
            PepcoChart.PeString.TextShadows = Gigasoft.ProEssentials.Enums.TextShadows.Shadows
            PepcoChart.PeFonts.MainTitle.Bold = True
            PepcoChart.PeFonts.SubTitle.Bold = True
            PepcoChart.PeFonts.Label.Bold = True

            ' ............... Use only for Enhanced Control 2014

            PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
            PepcoChart.PeSpecial.DpiX = 600
            PepcoChart.PeSpecial.DpiY = 600
            PepcoChart.PeConfigure.RenderEngine = Gigasoft.ProEssentials.Enums.RenderEngine.GdiPlus
            PepcoChart.PeConfigure.AntiAliasText = True
            PepcoChart.PeConfigure.AntiAliasGraphics = True

            ' Unlike LoadChart, no image reset runs between the render settings and these, so only
            ' the final reset below applies them.
            PepcoChart.PeColor.BitmapGradientMode = False
            PepcoChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset

            'l'1 fissa dove Ë il pallino . le altre 2 l'ampiezza max, #image_adjust_left, _right e _bottom
            PepcoChart.PeConfigure.ImageAdjustLeft = 100
            PepcoChart.PeConfigure.ImageAdjustRight = 100
            PepcoChart.PeConfigure.ImageAdjustBottom = 100

            PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255)
            PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255)
            PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
            PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)

            PepcoChart.PeFonts.SizeTitleCntl = 0.8


            PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

            PepcoChart.PeUserInterface.Dialog.ExportTypeDef = Gigasoft.ProEssentials.Enums.ExportTypeDef.Bmp

            Cursor.Current = Cursors.Default
            PepcoChart.Visible = True
            PepcoChart.PeFunction.ReinitializeResetImage()


            ' The form background is set last, matching the chart's desk colour, after the final
            ' image reset.
            BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))

        End If
    End Sub


End Class
