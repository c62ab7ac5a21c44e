' Builds and drives a 3D bubble chart over statistics held in the shared AppUtilities state. Each
' report header from index 1 on becomes one bubble, whose X, Y, depth and size come from the mean,
' deviation, minimum and maximum arrays. Setup runs once from the Shown event through
' NChartControlDataTableStyleCK: it sizes the form, configures the axes and the series, fills the
' bubbles and sets the ranges of the three value pickers. It ends by setting LastErrorCode to
' 1111, so setup does not repeat and theme changes start to apply. The other handlers map form
' controls onto the chart, and NChartBubblecoloris lays the category colors back over each
' stylesheet they apply.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.Windows
Imports Nevron.GraphicsCore

Public NotInheritable Class BubbleChartForm
    Private NChartMain As Nevron.Chart.NChart
    ''' <summary>
    ''' The instance created here is replaced during setup by the series actually added to chart 0.
    ''' Handlers that touch NChartBubble affect the drawn chart only after setup has run.
    ''' </summary>
    Private NChartBubble As Nevron.Chart.NBubbleSeries = New Nevron.Chart.NBubbleSeries()
    ''' <summary>
    ''' Reassigned to the series' data label style at each change of label visibility.
    ''' </summary>
    Private nCkLabelDataRow As Nevron.Chart.NDataLabelStyle
    Private sNsubtitle As NTextStyle = New NTextStyle()
    Private sNsubtitleVerdana As NTextStyle = Nothing
    ''' <summary>
    ''' One Random is shared by every call, so successive fallback colors come from a single
    ''' sequence rather than from new generators created in quick succession.
    ''' </summary>
    Private Shared ReadOnly bubbleColorRandom As New Random()

    ''' <summary>
    ''' Performs the one-time chart setup. It exits at once when LastErrorCode is already 1111 and
    ''' sets it to 1111 near the end, so a second Shown or a direct call does nothing, and
    ''' NChartThemes stays inert until setup has finished. ReportHeaders, CategoryNames, Labels and
    ''' the value arrays in AppUtilities must already be filled. Index 0 of ReportHeaders is
    ''' skipped, and so is index 0 of every value array except MaximumValues.
    ''' </summary>
    Private Sub NChartControlDataTableStyleCK(ByVal sender As Object, ByVal e As EventArgs)
        Dim m_Chart As Nevron.Chart.NChart
        Dim ArN As Integer
        Dim m_DockLabel As Nevron.Chart.NLabel
        Dim configureYAxis, configureDepthAxis As Nevron.Chart.NLinearScaleConfigurator
        Dim StripStyle As NScaleStripStyle
        Dim configureXAxis As Nevron.Chart.NLinearScaleConfigurator
        Dim screenWidth, screenHeight As Integer
        Dim license As Nevron.NLicense
        Dim temp As String()
        Dim YAxis As NAxis
        Dim customLabelY As Nevron.Chart.NCustomValueLabel
        Dim XAxis As NAxis
        Dim customLabelX As Nevron.Chart.NCustomValueLabel
        Dim DepthAxis As NAxis
        Dim customLabel As Nevron.Chart.NCustomValueLabel

        If AppUtilities.LastErrorCode = 1111 Then
            Exit Sub
        End If

        ' Sizes the form to three quarters of the working area in each direction. For example, a
        ' 1920 by 1040 working area gives a 1440 by 780 form.
        screenWidth = My.Computer.Screen.WorkingArea.Size.Width
        screenHeight = My.Computer.Screen.WorkingArea.Size.Height
        Me.Width = CInt(screenWidth * 3 / 4)
        Me.Height = CInt(screenHeight * 3 / 4)

        ' Add the panel selector tool
        ChartControl.Controller.Tools.Add(New NPanelSelectorTool())
        ChartControl.Controller.Tools.Add(New NTrackballTool())

        'Code Licensing
        license = New NLicense("YOUR-NEVRON-LICENSE-KEY")
        ' Registers the license with the library-wide manager before the rest of the chart is
        ' configured.
        Nevron.NLicenseManager.Instance.SetLicense(license)
        Nevron.NLicenseManager.Instance.LockLicense = True

        ' Add dock label
        m_DockLabel = New NLabel(AppUtilities.ExportTemplate & vbCr & AppUtilities.ImportTemplate & vbCr)
        ' The label fills its panel and shows the export and import template texts, separated by
        ' carriage returns, in the bottom-right corner. The XML text format lets those texts carry
        ' formatting markup.
        m_DockLabel.DockMode = Nevron.Chart.PanelDockMode.Fill
        m_DockLabel.Margins = New Nevron.GraphicsCore.NMarginsL(0, 10, 0, 10)
        m_DockLabel.TextStyle.FontStyle = New NFontStyle("Verdana", 14, FontStyle.Regular)
        m_DockLabel.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        m_DockLabel.ContentAlignment = ContentAlignment.BottomRight
        m_DockLabel.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
                                               New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))
        ChartControl.Panels.Add(m_DockLabel)

        ' Get the chart
        m_Chart = ChartControl.Charts(0)
        ' Chart 0 is the only chart this form uses, and every handler below addresses it as
        ' Charts(0). Equal width, height and depth of 50 give the plot a cube shape.
        m_Chart.Enable3D = True
        m_Chart.Width = 50
        m_Chart.Depth = 50
        m_Chart.Height = 50

        ' The projection and the light model are chosen from the predefined enums by numeric
        ' value.
        m_Chart.Projection.SetPredefinedProjection(CType(15, Nevron.GraphicsCore.PredefinedProjection))
        m_Chart.LightModel.SetPredefinedLightModel(CType(13, Nevron.GraphicsCore.PredefinedLightModel))

        ' Each of the three axes gets its own linear scale, with dotted major grid lines drawn on
        ' the two walls that meet that axis.
        configureDepthAxis = New Nevron.Chart.NLinearScaleConfigurator()
        configureDepthAxis.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot
        configureDepthAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Floor, True)
        configureDepthAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Left, True)
        m_Chart.Axis(Nevron.Chart.StandardAxis.Depth).ScaleConfigurator = configureDepthAxis

        configureYAxis = New Nevron.Chart.NLinearScaleConfigurator()
        configureYAxis.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot
        configureYAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Back, True)
        configureYAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Left, True)
        ' Beige strips are interlaced, so alternate intervals along Y are shaded on the back and
        ' left walls.
        StripStyle = New NScaleStripStyle(New Nevron.GraphicsCore.NColorFillStyle(New Nevron.GraphicsCore.NArgbColor(System.Drawing.Color.Beige)), Nothing, True, 0, 0, 1, 1)
        StripStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Back, True)
        StripStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Left, True)
        StripStyle.Interlaced = True
        configureYAxis.StripStyles.Add(StripStyle)

        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).ScaleConfigurator = configureYAxis

        configureXAxis = New Nevron.Chart.NLinearScaleConfigurator()
        configureXAxis.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot
        configureXAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Floor, True)
        configureXAxis.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Back, True)
        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = configureXAxis

        ' Replaces the field's initial series with a bubble series owned by chart 0. From here on,
        ' every change to NChartBubble affects what is drawn.
        NChartBubble = DirectCast(m_Chart.Series.Add(Nevron.Chart.SeriesType.Bubble), Nevron.Chart.NBubbleSeries)
        NChartBubble.InflateMargins = True

        NChartBubble.DataLabelStyle.Visible = False

        NChartBubble.BubbleShape = Nevron.Chart.PointShape.Sphere

        NChartBubble.Legend.Mode = Nevron.Chart.SeriesLegendMode.None
        ' Sets the bubble size range as percentages of the parent. With no template loaded it is 2
        ' to 10. With a template loaded and more than 15 headers it is fixed at 2; otherwise it is
        ' fixed at 3. The NominalNumericSize pickers are set to match, and their ValueChanged
        ' handler writes the same range back to the series.
        If AppUtilities.IsTemplateLoaded = False Then
            NChartBubble.MinSize = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NChartBubble.MaxSize = New Nevron.GraphicsCore.NLength(10, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NominalNumericSizeMin.Value = 2
            NominalNumericSizeMax.Value = 10
        ElseIf AppUtilities.ReportHeaders.Length > 15 Then
            NChartBubble.MinSize = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NChartBubble.MaxSize = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NominalNumericSizeMin.Value = 2
            NominalNumericSizeMax.Value = 2
        Else
            NChartBubble.MinSize = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NChartBubble.MaxSize = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NominalNumericSizeMin.Value = 3
            NominalNumericSizeMax.Value = 3
        End If

        ' Line mode overrides the previous branch with a 1 to 5 range, whatever the template
        ' state.
        If AppUtilities.Labels(60) = "Line" Then
            NChartBubble.MinSize = New Nevron.GraphicsCore.NLength(1, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NChartBubble.MaxSize = New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
            NominalNumericSizeMin.Value = 1
            NominalNumericSizeMax.Value = 5

        End If

        ' Enables the XValues and ZValues lists filled below as the bubbles' X and depth
        ' positions.
        NChartBubble.UseXValues = True
        NChartBubble.UseZValues = True
        NChartBubble.DataLabelStyle.Visible = True

        NChartBubble.DataLabelStyle.Format = ""
        nCkLabelDataRow = NChartBubble.DataLabelStyle
        ArN = 0

        NChartBubble.DataLabelStyle.VertAlign = Nevron.VertAlign.Bottom
        If AppUtilities.IsTemplateLoaded = True Then
            m_Chart.LabelLayout.EnableInitialPositioning = True
        End If

        ' With more than 15 headers, the label font drops to Verdana 7 so that more labels fit.
        If AppUtilities.ReportHeaders.Length > 15 Then
            NChartBubble.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Verdana", 7)
        End If

        Dim rd As New Random()

        ' When category names exist, they are copied into temp shifted up by one place, so that
        ' temp(n) lines up with header n.
        If AppUtilities.CategoryNames(0) <> Nothing Then
            ReDim temp(AppUtilities.CategoryNames.Length)

            For ArN = 0 To AppUtilities.CategoryNames.Length - 1
                temp(ArN + 1) = AppUtilities.CategoryNames(ArN)
            Next

        End If
        ' Fills one bubble per header, from index 1 up to the last. Y comes from DeviationValues,
        ' X from MeanValues and depth from MinimumValues at the same index, while size comes from
        ' MaximumValues one index lower. For example, with four headers, bubbles are added for
        ' headers 1, 2 and 3, sized by MaximumValues(0), (1) and (2).
        ArN = 1
        Dim ColorSeries As Color = Color.Red ' default value
        Do While (ArN < AppUtilities.ReportHeaders.Length)
            NChartBubble.Values.Add(AppUtilities.DeviationValues(ArN))
            NChartBubble.XValues.Add(AppUtilities.MeanValues(ArN))
            NChartBubble.ZValues.Add(AppUtilities.MinimumValues(ArN))

            Dim w As Double = AppUtilities.MaximumValues(ArN - 1)
            NChartBubble.Sizes.Add(w)

            ' Bubble labels are the header texts in upper case.
            Dim TextLabel As String = UCase(AppUtilities.ReportHeaders(ArN))

            NChartBubble.Labels.Add(TextLabel)
            ' Advances ArN by one. Only the increment matters; the Math.Max result is discarded.
            Math.Max(System.Threading.Interlocked.Increment(ArN), ArN - 1)
        Loop

        ' Category coloring is skipped when label entry 20 is "NONE".
        If AppUtilities.Labels(20) <> "NONE" Then
            NChartBubblecoloris()
        End If
        ' Each picker's range spans the data its axis plots. NOutLinerZsdCheck covers
        ' MinimumValues for the depth plane, NOutLiner covers DeviationValues for the Y plane, and
        ' NckAxisZ covers MeanValues for the X plane. Each steps by 0.05, and its ValueChanged
        ' handler moves the matching constant plane.
        NOutLinerZsdCheck.Maximum = CDec(System.Linq.Enumerable.Max(AppUtilities.MinimumValues))
        NOutLinerZsdCheck.Minimum = CDec(System.Linq.Enumerable.Min(AppUtilities.MinimumValues))
        NOutLinerZsdCheck.Increment = 0.05D
        NOutLinerZsdCheck.Value = 0
        NOutLinerZsdCheck.ThousandsSeparator = True

        NOutLiner.Maximum = CDec(System.Linq.Enumerable.Max(AppUtilities.DeviationValues))
        NOutLiner.Minimum = CDec(System.Linq.Enumerable.Min(AppUtilities.DeviationValues))
        NOutLiner.Increment = 0.05D
        NOutLiner.Value = 0
        NOutLiner.ThousandsSeparator = True

        NckAxisZ.Maximum = CDec(System.Linq.Enumerable.Max(AppUtilities.MeanValues))
        NckAxisZ.Minimum = CDec(System.Linq.Enumerable.Min(AppUtilities.MeanValues))
        NckAxisZ.Increment = 0.05D
        NckAxisZ.Value = 0
        NckAxisZ.ThousandsSeparator = True

        ' Adds one custom label, at value 0 and with no text, to each axis scale.
        YAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
        customLabelY = New Nevron.Chart.NCustomValueLabel(0, vbNullString)
        YAxis.ScaleConfigurator.CustomLabels.Add(customLabelY)

        XAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
        customLabelX = New Nevron.Chart.NCustomValueLabel(0, vbNullString)
        XAxis.ScaleConfigurator.CustomLabels.Add(customLabelX)

        DepthAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.Depth)
        customLabel = New Nevron.Chart.NCustomValueLabel(0, vbNullString)
        DepthAxis.ScaleConfigurator.CustomLabels.Add(customLabel)

        ' The theme list is enabled only when there are no category names or ConnectFailureCode is
        ' 11. It is filled from the predefined stylesheet enum, so an item's index equals its enum
        ' value; the first two items are renamed. Selecting index 1 here fires NChartThemes, which
        ' returns at once because LastErrorCode is not yet 1111.
        If AppUtilities.CategoryNames(0) = Nothing Or AppUtilities.ConnectFailureCode = 11 Then
            NTipologia.FillFromEnum(GetType(Nevron.Chart.PredefinedStyleSheet))
            NTipologia.Items(0).Text = "All Templates"
            NTipologia.Items(1).Text = "Basic"
            NTipologia.SelectedIndex = 1
            NTipologia.Enabled = True
        Else
            NTipologia.Enabled = False
        End If

        ' From here on, setup is blocked and theme selections take effect.
        AppUtilities.LastErrorCode = 1111

        ' In Line mode, the bubbles are recolored and the zoom is set to 150, which its
        ' ValueChanged handler pushes to the projection. The resulting projection is then copied
        ' back into the three pickers.
        If AppUtilities.Labels(60) = "Line" Then
            NChartBubblecoloris()
            NudZoom.Value = 150
            NChartBubbleProjection()
            ChartControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Colors bubbles by category run. Walking the headers from 1, bubble n-1 takes the current
    ''' color, which changes each time a category name differs from the one before it. For example,
    ''' categories A, A, B, B, C give Red, Red, LimeGreen, LimeGreen, DodgerBlue, and A, B, A gives
    ''' three different colors. Without category names, no per-bubble fill is set and a predefined
    ''' stylesheet chosen by numeric value is applied instead.
    ''' </summary>
    Private Sub NChartBubblecoloris()
        Dim temp As String() = Nothing
        Dim bCustomCK As Boolean = False
        Dim ArN As Integer
        Dim countCK As Integer
        Dim NColorBubble As System.Drawing.Color

        If AppUtilities.CategoryNames(0) <> Nothing Then
            bCustomCK = True
            ' temp is one element longer than CategoryNames and shifted by one, so temp(ArN) is
            ' the category of header ArN. temp(0) is never compared, because comparisons start at
            ' ArN 2. CategoryNames must hold at least one entry per header after index 0.
            ReDim temp(AppUtilities.CategoryNames.Length)

            For ArN = 0 To AppUtilities.CategoryNames.Length - 1
                temp(ArN + 1) = AppUtilities.CategoryNames(ArN)
            Next

        End If

        ArN = 1
        countCK = 1
        NColorBubble = Color.Red
        Do While (ArN < AppUtilities.ReportHeaders.Length)
            If (bCustomCK) Then
                If (ArN = 1) Then
                    ' The first bubble always starts the sequence in red.
                    NChartBubble.FillStyles(ArN - 1) = New Nevron.GraphicsCore.NColorFillStyle(NColorBubble)
                Else
                    If temp(ArN) <> temp(ArN - 1) Then
                        ' countCK counts the category runs seen so far, starting at 1, so the
                        ' second run asks nestedChartBuble for color 2.
                        countCK = countCK + 1
                        nestedChartBuble(countCK, NColorBubble)
                    End If
                    NChartBubble.FillStyles(ArN - 1) = New Nevron.GraphicsCore.NColorFillStyle(NColorBubble)
                End If
            End If
            ' Advances ArN by one; the Math.Max result is discarded.
            Math.Max(System.Threading.Interlocked.Increment(ArN), ArN - 1)

        Loop

        If bCustomCK = False Then
            Dim m_StyleSheet As Nevron.Chart.NStyleSheet = Nevron.Chart.NStyleSheet.CreatePredefinedStyleSheet(CType(25, Nevron.Chart.PredefinedStyleSheet))
            m_StyleSheet.Apply(ChartControl.Document)
        End If
    End Sub

    ''' <summary>
    ''' Picks the color for a category run number and writes it to NcolorBubble, which is ByRef, so
    ''' the caller's variable is overwritten. Runs 2 to 17 get fixed named colors. Run 1 never
    ''' reaches here, and any higher number gets a random opaque color with each channel 0 to 254,
    ''' since Random.Next excludes its upper bound.
    ''' </summary>
    Private Sub nestedChartBuble(ByRef ArNx As Integer, ByRef NcolorBubble As System.Drawing.Color)
        Dim rd As Random
        If ArNx = 2 Then
            NcolorBubble = Color.LimeGreen
        ElseIf ArNx = 3 Then
            NcolorBubble = Color.DodgerBlue
        ElseIf ArNx = 4 Then
            NcolorBubble = Color.Orange
        ElseIf ArNx = 5 Then
            NcolorBubble = Color.Purple
        ElseIf ArNx = 6 Then
            NcolorBubble = Color.Yellow
        ElseIf ArNx = 7 Then
            NcolorBubble = Color.Olive
        ElseIf ArNx = 8 Then
            NcolorBubble = Color.Aqua
        ElseIf ArNx = 9 Then
            NcolorBubble = Color.Violet
        ElseIf ArNx = 10 Then
            NcolorBubble = Color.Gainsboro
        ElseIf ArNx = 11 Then
            NcolorBubble = Color.Fuchsia
        ElseIf ArNx = 12 Then
            NcolorBubble = Color.DarkGreen
        ElseIf ArNx = 13 Then
            NcolorBubble = Color.AliceBlue
        ElseIf ArNx = 14 Then
            NcolorBubble = Color.Navy
        ElseIf ArNx = 15 Then
            NcolorBubble = Color.GreenYellow
        ElseIf ArNx = 16 Then
            NcolorBubble = Color.Tomato
        ElseIf ArNx = 17 Then
            NcolorBubble = Color.MediumVioletRed
        Else
            rd = bubbleColorRandom
            Dim Rborder As Integer = rd.Next(0, 255)
            Dim Gborder As Integer = rd.Next(0, 255)
            Dim Bborder As Integer = rd.Next(0, 255)
            NcolorBubble = System.Drawing.Color.FromArgb(255, Rborder, Gborder, Bborder)
        End If
    End Sub

    ''' <summary>
    ''' Runs the setup once the form is first shown, when the chart control and pickers already
    ''' exist.
    ''' </summary>
    Private Sub NChartControlDataTableStyleCK_Settings(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        NChartControlDataTableStyleCK(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Copies the chart's current rotation, elevation and zoom into the three pickers. Each
    ''' assignment that changes a value fires that picker's ValueChanged handler, which writes the
    ''' same value back to the projection and redraws.
    ''' </summary>
    Private Sub NChartBubbleProjection()
        Dim Projection As Nevron.GraphicsCore.NProjection = ChartControl.Charts(0).Projection
        NudRotation.Value = CType(Projection.Rotation, [Decimal])
        NudElevation.Value = CType(Projection.Elevation, [Decimal])
        NudZoom.Value = CType(Projection.Zoom, [Decimal])
    End Sub

    ''' <summary>
    ''' Zoom picker handler. It overloads the parameterless NChartBubbleProjection and is told apart
    ''' from it only by its parameters.
    ''' </summary>
    Private Sub NChartBubbleProjection(ByVal sender As Object, ByVal e As EventArgs) Handles NudZoom.ValueChanged
        ChartControl.Charts(0).Projection.Zoom = Convert.ToSingle(NudZoom.Value)
        ChartControl.Refresh()
    End Sub

    Private Sub NudElevation_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NudElevation.ValueChanged
        ChartControl.Charts(0).Projection.Elevation = Convert.ToSingle(NudElevation.Value)
        ChartControl.Refresh()
    End Sub

    Private Sub NudRotation_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NudRotation.ValueChanged
        ChartControl.Charts(0).Projection.Rotation = Convert.ToSingle(NudRotation.Value)
        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a new stylesheet from fill and stroke configurators with their default settings,
    ''' applies it to the whole chart document and redraws.
    ''' </summary>
    Private Sub Label3Dcavaliere(ByVal sender As Object, ByVal e As EventArgs)
        NChartBubbleElevation()
    End Sub

    Private Sub NChartBubbleElevation()
        Dim m_StyleSheet As NFillStyleSheetConfigurator
        Dim m_StyleSheet2 As NStrokeStyleSheetConfigurator

        m_StyleSheet = New NFillStyleSheetConfigurator()
        m_StyleSheet2 = New NStrokeStyleSheetConfigurator()

        Dim StyleSheet As NStyleSheet = New NStyleSheet()
        m_StyleSheet.ConfigureSheet(StyleSheet)
        m_StyleSheet2.ConfigureSheet(StyleSheet)
        StyleSheet.Apply(ChartControl.Document)

        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Applies the predefined stylesheet whose enum value equals the selected index, then restores
    ''' category colors when "Basic" is selected. It does nothing until setup has set LastErrorCode
    ''' to 1111, which also stops the SelectedIndex assignment made during setup from applying a
    ''' theme.
    ''' </summary>
    Private Sub NChartThemes(ByVal sender As Object, ByVal e As EventArgs) Handles NTipologia.SelectedIndexChanged
        Dim StyleSheet As Nevron.Chart.NStyleSheet
        If AppUtilities.LastErrorCode <> 1111 Then
            Exit Sub
        End If
        StyleSheet = Nevron.Chart.NStyleSheet.CreatePredefinedStyleSheet(CType(NTipologia.SelectedIndex, Nevron.Chart.PredefinedStyleSheet))
        StyleSheet.Apply(ChartControl.Document)
        ChartControl.Refresh()
        If AppUtilities.LastErrorCode = 1111 Then
            If NTipologia.SelectedItem.ToString = "Basic" Then
                NChartBubblecoloris()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both lighting radios call this handler. Only the checked one changes the light model, so the
    ''' event from the unchecked radio makes no change.
    ''' </summary>
    Private Sub NChartControlDataTableStyleCK_No_Settings(ByVal sender As [Object], ByVal e As EventArgs) Handles NCkOffLighting.CheckedChanged, NCkOnLighting.CheckedChanged
        If NCkOnLighting.Checked = True Then
            ChartControl.Charts(0).LightModel.EnableLighting = True
            ChartControl.Refresh()
        End If
        If NCkOffLighting.Checked = True Then
            ChartControl.Charts(0).LightModel.EnableLighting = False
            ChartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Both radios fire on a switch, but only events from Radio2D are acted on. Its checked event
    ''' turns 3D off, and its unchecked event, which arrives when Radio3D is chosen, turns 3D back
    ''' on. Switching to 2D also checks the radios that remove the three constant planes, disables
    ''' their pickers and shows the data table.
    ''' </summary>
    Private Sub NChartControlDataTableStyleCK_Settings_Three(ByVal sender As Object, ByVal e As EventArgs) Handles Radio3D.CheckedChanged, Radio2D.CheckedChanged
        Dim selectedRadioButton As RadioButton = DirectCast(sender, RadioButton)
        If selectedRadioButton Is Radio2D Then
            If Radio2D.Checked = True Then
                ChartControl.Charts(0).Enable3D = False
                ConstLineFiveRadio.Checked = True
                ConstLineTwoRadio.Checked = True
                EighthRadio.Checked = True
                NOutLinerZsdCheck.Enabled = False
                NOutLiner.Enabled = False
                NckAxisZ.Enabled = False
                ChartControl.Refresh()
                NumericAxis3D3()
            Else
                ChartControl.Charts(0).Enable3D = True
                ChartControl.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds a table of the plotted values, one row per header from index 1, and shows it through
    ''' Statistics.ShowChartTable. The caption is "Ln(price)" when a template with category names is
    ''' loaded, and "ORIG." otherwise. TopMargin 10 clears IsTemplateLoaded first. TopMargin 8
    ''' rounds each used MaximumValues entry to a whole number in place, which changes the shared
    ''' array for every later reader.
    ''' </summary>
    Private Sub NumericAxis3D3()
        Dim ArN As Integer
        Dim s As DataTable
        Dim dr As DataRow
        Dim i, j As Integer
        Dim nTickPrice As String() = Nothing
        Dim nTickPrice2 As String
        Dim saveSheetName As String

        If AppUtilities.TopMargin = 10 Then
            AppUtilities.IsTemplateLoaded = False
        End If

        If AppUtilities.IsTemplateLoaded Then
            If AppUtilities.CategoryNames(0) <> Nothing Then
                ReDim nTickPrice(AppUtilities.CategoryNames.Length)

                For i = 0 To AppUtilities.CategoryNames.Length - 1
                    ' Category names lose their "Price: " prefix. The rest is later converted with
                    ' CInt for the price column.
                    nTickPrice(i + 1) = AppUtilities.CategoryNames(i).Replace("Price: ", String.Empty)
                Next
                nTickPrice2 = "Ln(price)"
            Else
                nTickPrice2 = "ORIG."
            End If
        Else
            nTickPrice2 = "ORIG."
        End If

        s = New DataTable

        s.Columns.Add("N.")
        s.Columns.Add("Value")
        s.Columns.Add("Latitude")
        s.Columns.Add("Name")
        s.Columns.Add("Price Ln:")

        If AppUtilities.TopMargin = 8 Then
            For j = 1 To AppUtilities.ReportHeaders.Length - 1
                AppUtilities.MaximumValues(j - 1) = CInt(AppUtilities.MaximumValues(j - 1))
            Next
        End If

        For ArN = 1 To AppUtilities.ReportHeaders.Length - 1
            dr = s.NewRow()
            dr("N.") = AppUtilities.MeanValues(ArN)
            dr("Value") = AppUtilities.DeviationValues(ArN)
            dr("Latitude") = AppUtilities.MaximumValues(ArN - 1)
            dr("Name") = AppUtilities.ReportHeaders(ArN)
            ' And, not AndAlso, evaluates all three operands. The price column falls back to 1
            ' unless prices were collected and a template is loaded while TopMargin is not 10.
            If nTickPrice IsNot Nothing And AppUtilities.IsTemplateLoaded And Not (AppUtilities.TopMargin = 10) Then
                dr("Price Ln:") = CInt(nTickPrice(ArN))
            Else
                dr("Price Ln:") = 1
            End If
            s.Rows.Add(dr)
        Next

        ' The table is shown only when MaximumValues(1) is a whole number. For example, 3.5
        ' returns without showing it, while 4 continues. At least two MaximumValues entries are
        ' needed.
        If AppUtilities.MaximumValues(1) <> Math.Truncate(AppUtilities.MaximumValues(1)) Then
            Exit Sub
        End If
        ' LastError is swapped for a "UDM:" line with the upper-cased domain name and restored
        ' right after, so the change lasts only for the ShowChartTable call. The table is shown
        ' only while the form is visible.
        saveSheetName = AppUtilities.LastError
        AppUtilities.LastError = "UDM:" & UCase(AppUtilities.DomainName) & "              Grid: 0"
        If Visible = True Then Statistics.ShowChartTable(s, nTickPrice2)
        AppUtilities.LastError = saveSheetName
    End Sub

    ''' <summary>
    ''' Lets the user pick a bubble label font through the library's font editor, starting from a
    ''' default font style. On a result, it sets the label font, applies the selected predefined
    ''' stylesheet again, and restores category colors when the theme is "Basic" or the theme list
    ''' is disabled.
    ''' </summary>
    Private Sub CkZoom_Click(sender As Object, e As EventArgs) Handles FontButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim nStyleChange As New Nevron.GraphicsCore.NFontStyle()
        Dim nStyleResult As Nevron.GraphicsCore.NFontStyle = Nothing

        Dim edit As Boolean = Nevron.Editors.NFontStyleTypeEditor.Edit(nStyleChange, False, nStyleResult)

        ' A Nothing result means no font was chosen, so the cursor is restored and nothing
        ' changes.
        If nStyleResult Is Nothing Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If edit = True Then
            NChartBubble.DataLabelStyle.TextStyle.FontStyle = nStyleResult

            System.Threading.Thread.Sleep(100)
            Dim StyleSheet As Nevron.Chart.NStyleSheet = Nevron.Chart.NStyleSheet.CreatePredefinedStyleSheet(CType(NTipologia.SelectedIndex, Nevron.Chart.PredefinedStyleSheet))
            System.Threading.Thread.Sleep(100)
            StyleSheet.Apply(ChartControl.Document)
            System.Threading.Thread.Sleep(100)

            If (NTipologia.Text = "Basic" Or NTipologia.Enabled = False) Then
                NChartBubblecoloris()
            End If
            ChartControl.Refresh()

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' The width, height and depth pickers each set the matching chart extent directly, on the same
    ''' scale as the 50 used at setup.
    ''' </summary>
    Private Sub ChartWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NudWidth.ValueChanged
        ChartControl.Charts(0).Width = Convert.ToSingle(NudWidth.Value)
        ChartControl.Refresh()
    End Sub

    Private Sub ChartHeight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NudHeight.ValueChanged
        ChartControl.Charts(0).Height = Convert.ToSingle(NudHeight.Value)
        ChartControl.Refresh()
    End Sub

    Private Sub ChartDepth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NudDepth.ValueChanged
        ChartControl.Charts(0).Depth = Convert.ToSingle(NudDepth.Value)
        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the chart control's built-in image export dialog.
    ''' </summary>
    Private Sub ExporterImg(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click

        ChartControl.ImageExporter.ShowDialog()

    End Sub

    ''' <summary>
    ''' For each bubble, builds a row with the header, mean, deviation, minimum and the maximum one
    ''' index lower. It binds the table to DataGrid and exports the grid to Excel under a fixed
    ''' sheet title.
    ''' </summary>
    Private Sub NChartDataTable(ByVal sender As Object, ByVal e As EventArgs) Handles DataTableButton.Click

        Dim s As DataTable = New DataTable
        s.Columns.Add("N. Liv.")
        s.Columns.Add("Longitude")
        s.Columns.Add("Latitude")
        s.Columns.Add("Value")
        s.Columns.Add("Name")

        Dim ArN As Integer
        Dim dr As DataRow
        For ArN = 1 To AppUtilities.ReportHeaders.Length - 1
            dr = s.NewRow()
            dr("N. Liv.") = AppUtilities.ReportHeaders(ArN)
            dr("Longitude") = AppUtilities.MeanValues(ArN)
            dr("Latitude") = AppUtilities.DeviationValues(ArN)
            dr("Value") = AppUtilities.MinimumValues(ArN)
            dr("Name") = AppUtilities.MaximumValues(ArN - 1)
            s.Rows.Add(dr)
        Next
        ' DataSource is cleared before Rows.Clear because a bound DataGridView does not allow its
        ' rows to be cleared directly.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = s
        AppUtilities.ExportGridToExcel(DataGrid, "Bubble Chart Data")

    End Sub

    ''' <summary>
    ''' GridRadioA keeps overlapping data labels; ConstLineOneRadio lets the label layout remove
    ''' labels that overlap.
    ''' </summary>
    Private Sub NChartLabels(ByVal sender As Object, ByVal e As EventArgs) Handles ConstLineOneRadio.CheckedChanged, GridRadioA.CheckedChanged
        Dim m_Chart As Nevron.Chart.NChart = ChartControl.Charts(0)
        If GridRadioA.Checked = True Then
            m_Chart.LabelLayout.RemoveOverlappedLabels = False
        End If
        If ConstLineOneRadio.Checked = True Then
            m_Chart.LabelLayout.RemoveOverlappedLabels = True
        End If
        ChartControl.Refresh()

    End Sub

    ''' <summary>
    ''' Switches the depth-axis plane. ConstLineFiveRadio removes all depth constant lines, disables
    ''' the picker and resets it to 0. ConstLineFourRadio adds a pale turquoise plane at 0, enables
    ''' the picker and checks Radio3D. Resetting the picker cannot add a plane back, because its
    ''' handler returns while ConstLineFiveRadio is checked.
    ''' </summary>
    Private Sub NUMUTuttaCk(ByVal sender As Object, ByVal e As EventArgs) Handles ConstLineFourRadio.CheckedChanged, ConstLineFiveRadio.CheckedChanged
        Dim cCk As Boolean = ConstLineFiveRadio.Checked
        Dim cNewCkAxis As NAxisConstLine
        If cCk = True Then
            cNewCkAxis = New NAxisConstLine()
            cNewCkAxis.Mode = Nevron.Chart.ConstLineMode.Line
            ChartControl.Charts(0).Axis(StandardAxis.Depth).ConstLines.RemoveAllChildren()
            NOutLinerZsdCheck.Enabled = False
            NOutLinerZsdCheck.Value = 0
            ChartControl.Refresh()
        End If

        Dim cCkFALSE As Boolean = ConstLineFourRadio.Checked
        If cCkFALSE = True Then
            Dim myNewCKAxis As New NAxisConstLine()
            myNewCKAxis.Mode = Nevron.Chart.ConstLineMode.Plane
            myNewCKAxis.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.PaleTurquoise)

            myNewCKAxis.Value = 0

            ChartControl.Charts(0).Axis(StandardAxis.Depth).ConstLines.Add(myNewCKAxis)
            NOutLinerZsdCheck.Enabled = True
            NOutLinerZsdCheck.Value = 0

            Radio3D.Checked = True
            ChartControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Applies the same scheme to the Y axis. ConstLineTwoRadio removes the planes and resets
    ''' NOutLiner; GridRadioB adds a wheat plane at 0 and checks Radio3D.
    ''' </summary>
    Private Sub NUMNUMY(ByVal sender As Object, ByVal e As EventArgs) Handles GridRadioB.CheckedChanged, ConstLineTwoRadio.CheckedChanged
        Dim cCk As Boolean = ConstLineTwoRadio.Checked
        Dim cNewCkAxis As NAxisConstLine
        If cCk = True Then
            cNewCkAxis = New NAxisConstLine()
            cNewCkAxis.Mode = Nevron.Chart.ConstLineMode.Line
            ChartControl.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines.RemoveAllChildren()
            NOutLiner.Enabled = False
            NOutLiner.Value = 0
            ChartControl.Refresh()
        End If

        Dim cCkFALSE As Boolean = GridRadioB.Checked
        If cCkFALSE = True Then
            Dim myNewCKAxis As New NAxisConstLine()
            myNewCKAxis.Mode = Nevron.Chart.ConstLineMode.Plane
            myNewCKAxis.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Wheat)

            myNewCKAxis.Value = 0

            ChartControl.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines.Add(myNewCKAxis)
            NOutLiner.Enabled = True
            NOutLiner.Value = 0
            Radio3D.Checked = True
            ChartControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Applies the same scheme to the X axis. EighthRadio removes the planes and resets NckAxisZ;
    ''' SeventhRadio adds a lemon chiffon plane at 0 and checks Radio3D.
    ''' </summary>
    Private Sub NUMNUMZ(ByVal sender As Object, ByVal e As EventArgs) Handles SeventhRadio.CheckedChanged, EighthRadio.CheckedChanged
        Dim cCk As Boolean = EighthRadio.Checked
        Dim cNewCkAxis As NAxisConstLine
        If cCk = True Then
            cNewCkAxis = New NAxisConstLine()
            cNewCkAxis.Mode = Nevron.Chart.ConstLineMode.Line
            ChartControl.Charts(0).Axis(StandardAxis.PrimaryX).ConstLines.RemoveAllChildren()
            NckAxisZ.Enabled = False
            NckAxisZ.Value = 0
            ChartControl.Refresh()
        End If

        Dim cCkFALSE As Boolean = SeventhRadio.Checked
        If cCkFALSE = True Then
            Dim myNewCKAxis As New NAxisConstLine()
            myNewCKAxis.Mode = Nevron.Chart.ConstLineMode.Plane
            myNewCKAxis.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LemonChiffon)

            myNewCKAxis.Value = 0

            ChartControl.Charts(0).Axis(StandardAxis.PrimaryX).ConstLines.Add(myNewCKAxis)
            NckAxisZ.Enabled = True
            NckAxisZ.Value = 0
            Radio3D.Checked = True
            ChartControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Moves the depth plane to the picker's value by rebuilding it. All depth constant lines are
    ''' removed, one pale turquoise plane is added at 0, and then the first constant line, which is
    ''' that plane, takes the picker's value. For example, picking 2.35 leaves one plane at depth
    ''' 2.35. The handler returns at once while ConstLineFiveRadio is checked.
    ''' </summary>
    Private Sub NOutLinerZsdCheck_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NOutLinerZsdCheck.ValueChanged
        Dim constLine As NAxisConstLine
        If ConstLineFiveRadio.Checked Then
            Exit Sub
        End If
        constLine = New NAxisConstLine()
        constLine.Mode = Nevron.Chart.ConstLineMode.Line
        ChartControl.Charts(0).Axis(StandardAxis.Depth).ConstLines.RemoveAllChildren()
        NOutLinerZsdCheck.Enabled = False
        ChartControl.Refresh()
        constLine.Mode = Nevron.Chart.ConstLineMode.Plane
        constLine.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.PaleTurquoise)
        constLine.Value = 0
        ChartControl.Charts(0).Axis(StandardAxis.Depth).ConstLines.Add(constLine)
        NOutLinerZsdCheck.Enabled = True
        ChartControl.Refresh()
        constLine = ChartControl.Charts(0).Axis(StandardAxis.Depth).ConstLines(0)
        constLine.Value = Convert.ToDouble(NOutLinerZsdCheck.Value)
        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Y-axis counterpart, driven by NOutLiner and guarded by ConstLineTwoRadio. The rebuilt plane
    ''' is pale turquoise here as well.
    ''' </summary>
    Private Sub NOutLiner_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NOutLiner.ValueChanged
        Dim constLine As NAxisConstLine
        If ConstLineTwoRadio.Checked Then
            Exit Sub
        End If
        constLine = New NAxisConstLine()
        constLine.Mode = Nevron.Chart.ConstLineMode.Line
        ChartControl.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines.RemoveAllChildren()
        NOutLiner.Enabled = False
        ChartControl.Refresh()
        constLine.Mode = Nevron.Chart.ConstLineMode.Plane
        constLine.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.PaleTurquoise)
        constLine.Value = 0
        ChartControl.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines.Add(constLine)
        NOutLiner.Enabled = True
        ChartControl.Refresh()
        constLine = ChartControl.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines(0)
        constLine.Value = Convert.ToDouble(NOutLiner.Value)
        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' X-axis counterpart, driven by NckAxisZ and guarded by EighthRadio. The rebuilt plane is pale
    ''' turquoise as well.
    ''' </summary>
    Private Sub NckAxisZ_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NckAxisZ.ValueChanged
        Dim constLine As NAxisConstLine
        If EighthRadio.Checked Then
            Exit Sub
        End If
        constLine = New NAxisConstLine()
        constLine.Mode = Nevron.Chart.ConstLineMode.Line
        ChartControl.Charts(0).Axis(StandardAxis.PrimaryX).ConstLines.RemoveAllChildren()
        NckAxisZ.Enabled = False
        ChartControl.Refresh()
        constLine.Mode = Nevron.Chart.ConstLineMode.Plane
        constLine.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.PaleTurquoise)
        constLine.Value = 0
        ChartControl.Charts(0).Axis(StandardAxis.PrimaryX).ConstLines.Add(constLine)
        NckAxisZ.Enabled = True
        ChartControl.Refresh()
        constLine = ChartControl.Charts(0).Axis(StandardAxis.PrimaryX).ConstLines(0)
        constLine.Value = Convert.ToDouble(NckAxisZ.Value)
        ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' LabelsCheckRadio hides the bubble data labels and LabelsOffRadio shows them. After each
    ''' change, the current theme is applied again through NChartThemes when the theme list has been
    ''' filled, which also restores category colors for "Basic". Before setup completes,
    ''' NChartThemes returns without effect.
    ''' </summary>
    Private Sub NcLabelDataRow(ByVal sender As Object, ByVal e As EventArgs) Handles LabelsCheckRadio.CheckedChanged, LabelsOffRadio.CheckedChanged
        Dim cCk As Boolean = LabelsCheckRadio.Checked
        If cCk = True Then

            NChartBubble.DataLabelStyle.Visible = False
            NChartBubble.DataLabelStyle.Format = ""
            nCkLabelDataRow = NChartBubble.DataLabelStyle
            ChartControl.Refresh()
            If NTipologia.Items.Count > 1 Then
                NChartThemes(Me, New EventArgs())
            End If

        End If

        Dim cCkFALSE As Boolean = LabelsOffRadio.Checked
        If cCkFALSE = True Then
            NChartBubble.DataLabelStyle.Visible = True
            NChartBubble.DataLabelStyle.Format = ""
            nCkLabelDataRow = NChartBubble.DataLabelStyle
            ChartControl.Refresh()

            If NTipologia.Items.Count > 1 Then
                NChartThemes(Me, New EventArgs())
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the bubble size range from the two pickers as percentages of the parent, rounding each
    ''' picker value to an integer; for example, 2.6 and 9.4 give 3 and 9. Setup's assignments to
    ''' the pickers also pass through here whenever they change a value.
    ''' </summary>
    Private Sub NChartLabelsDeplace(ByVal sender As Object, ByVal e As EventArgs) Handles NominalNumericSizeMax.ValueChanged, NominalNumericSizeMin.ValueChanged
        Dim ValMinMinElement As Integer = Convert.ToInt32(NominalNumericSizeMin.Value)
        Dim ValMaxMaxElement As Integer = Convert.ToInt32(NominalNumericSizeMax.Value)

        NChartBubble.MinSize = New Nevron.GraphicsCore.NLength(ValMinMinElement, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        NChartBubble.MaxSize = New Nevron.GraphicsCore.NLength(ValMaxMaxElement, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        ChartControl.Refresh()
    End Sub

End Class
