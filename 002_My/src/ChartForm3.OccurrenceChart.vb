' Builds a fan-shaped occurrence chart on PrimaryChart from one tabular query. Each row's value
' becomes a radius relative to the first row, is placed at an angle of 9 degrees per point, and is
' folded into one quadrant. ActionMode picks the quadrant and styling: mode 1 puts points at x <=
' 0, y >= 0, and mode 2 at x >= 0, y <= 0. The coordinates are scaled against their largest
' magnitude, passed with the labels to ChartHelpers.Load_Axlabels, and then drawn as groups of
' graph annotations. Form fields such as _pointLabels, _pointCount and _annotationTexts are
' written here before the chart configuration reads them.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Runs the whole pipeline in a fixed order: the setup commands, the query, coordinate
    ''' computation, chart reset, data and annotations, and finally axis scaling. Any exception
    ''' after the mode choice is caught, and DragButton and ExportButton are re-enabled on both the
    ''' success and the failure path.
    ''' </summary>
    Private Sub PlotData()
        '
        RowMenu.Items(0).Text = AppUtilities.Messages(1733)
        RowMenu.Items(1).Text = AppUtilities.Messages(1732)
        '
        Dim MAXY_X(), MINY_Y() As Double
        Dim code, Ndati, TotCodes As Integer
        Dim xGGG As Object
        Dim str As String
        Dim TabBase_Y As DataTable
        Dim _column As DataTable
        ' The chart size is read before any control is hidden, and the height/width ratio is later
        ' used to scale every x coordinate.
        Dim lix As Double = PrimaryChart.Width
        Dim liy As Double = PrimaryChart.Height

        '
        StatusLabel.Visible = False
        TitleLabel.Visible = False
        NextButton2.Visible = False
        PreviousButton.Visible = False
        LogoPicture2.Visible = False
        SecondaryChart.Visible = False
        '
        MAXY_X = New Double(50) {}
        MINY_Y = New Double(50) {}
        Dim letture_max, letture_numero As Integer
        Dim idKEY As String
        Dim Y_photo As Single
        Dim nn, mdx As Integer
        ' This 501-element array is never assigned in this method, so it reaches Load_Axlabels
        ' holding only zeros.
        Dim graphXYmask(500) As Double
        ' idKEY feeds the $LOOKIN and $WHERE clauses below; the chart title reads Labels(4) again
        ' directly.
        idKEY = AppUtilities.Labels(4)
        ' 
        str = "SUBSET"
        AppUtilities.RunConditionalUpdate(str)
        str = "SET Y.VALUES NOT = NULL"
        AppUtilities.RunConditionalUpdate(str)

        ' The value 15 appears only inside the subtitle text of the two DISP commands that follow.
        letture_max = 15
        AppUtilities.CommandText = "DISP FRT MATRICE A $BLUE $SUBT 'First " & letture_max & " occurrence per ID' $LOOKIN 'SUBSET=" & idKEY & "' "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "DISP FRT MATRICE A $BLUE $SUBT 'First " & letture_max & " occurrence per ID' $WHERE 'SUBSET=" & idKEY & "' > 0"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' For both A and B, the bare SET command runs first and the same command with the count 10
        ' appended runs second; the commands execute in this order.
        letture_numero = 10
        AppUtilities.CommandText = "SET MATRICE A"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "SET MATRICE A " & letture_numero & " "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "SET MATRICE B"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "SET MATRICE B " & letture_numero & " "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' ActionMode becomes 1 when the relevant text equals Messages(796), otherwise 2. LogRadio
        ' decides whether UnitComboBox or FormatBox is compared.
        If LogRadio.Checked Then
            If UnitComboBox.Text = AppUtilities.Messages(796) Then
                ActionMode = 1
            Else
                ActionMode = 2
            End If
        Else
            If FormatBox.Text = AppUtilities.Messages(796) Then
                ActionMode = 1
            Else
                ActionMode = 2
            End If
        End If

        Try
            Select Case ActionMode
                Case 1 'valori minimi
                    ' Column 0 of each returned row is used as the label and column 1 as the
                    ' value.
                    AppUtilities.CommandText = "DT $DE=IDOCC $WHERE=IDS $Z=OCC SUBTOT=IDS $IDS=IDOCC "
                    TabBase_Y = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Ndati = TabBase_Y.Rows.Count
                    ' The upper bound is at least 50, so MAXY_X(1) can still be read when the
                    ' query returns no rows. Values are stored from index 1, and index 0 stays
                    ' unused.
                    ReDim MAXY_X(Math.Max(Ndati, 50))
                    ReDim MINY_Y(Math.Max(Ndati, 50))
                    If Ndati > 0 Then
                        code = 1
                        For _rowIndex = 0 To Ndati - 1
                            ' Labels are uppercased and stored 1-based, so _pointLabels(k) pairs
                            ' with MAXY_X(k) and MINY_Y(k).
                            _pointLabels(code) = UCase(TabBase_Y.Rows(_rowIndex)(0))
                            MAXY_X(code) = TabBase_Y.Rows(_rowIndex)(1)
                            code += 1
                        Next
                    End If
                    ' Each later value becomes first²/value, so larger counts sit closer to the
                    ' centre. For values 10, 5 and 20 the radii become 10, 20 and 5.
                    Y_photo = MAXY_X(1)
                    For _rowIndex = 2 To Ndati
                        MAXY_X(_rowIndex) = Y_photo * (Y_photo / MAXY_X(_rowIndex))
                    Next
                    ' These sentinels let the first magnitude always win. With zero rows they keep
                    ' -999999.
                    _maxAbsX = -999999.0
                    _maxAbsY = -999999.0
                    _pointIndex = 1
                    ' _pointIndex advances in step with _columnIndex, so point k gets the angle 9k
                    ' degrees. Past 90 degrees the folding below maps k and 20−k onto the same
                    ' direction.
                    For _columnIndex = 1 To Ndati
                        ' The radius is saved before MAXY_X is overwritten with the x component,
                        ' because the y component needs the original radius.
                        xGGG = MAXY_X(_pointIndex)
                        ' Math.Cos and Math.Sin take radians, so the angle of 9k degrees for point k
                        ' is converted to radians first. The sign flips below fold every point into
                        ' x <= 0, y >= 0.
                        MAXY_X(_pointIndex) = MAXY_X(_pointIndex) * Math.Cos(_columnIndex * 9 * Math.PI / 180)
                        ' In mode 1, x is forced to be non-positive. For example, r = 20 at k = 1
                        ' gives x = 20·cos 9° ≈ 19.75, which becomes −19.75, and y ≈ 3.13.
                        If MAXY_X(_pointIndex) > 0 Then
                            MAXY_X(_pointIndex) = -1 * MAXY_X(_pointIndex)
                        End If
                        MINY_Y(_pointIndex) = xGGG * Math.Sin(_columnIndex * 9 * Math.PI / 180)
                        If MINY_Y(_pointIndex) < 0 Then
                            MINY_Y(_pointIndex) = MINY_Y(_pointIndex) * -1
                        End If
                        ' The maxima are taken before the 0.03 substitution and before aspect
                        ' scaling, so normalization divides an aspect-scaled x by an unscaled
                        ' maximum.
                        If Math.Abs(MAXY_X(_pointIndex)) > _maxAbsX Then
                            _maxAbsX = Math.Abs(MAXY_X(_pointIndex))
                        End If
                        If Math.Abs(MINY_Y(_pointIndex)) > _maxAbsY Then
                            _maxAbsY = Math.Abs(MINY_Y(_pointIndex))
                        End If
                        ' Exact zeros, such as a zero radius, are replaced by 0.03 before scaling.
                        If MAXY_X(_pointIndex) = 0 Then
                            MAXY_X(_pointIndex) = 0.03
                        End If
                        If MINY_Y(_pointIndex) = 0 Then
                            MINY_Y(_pointIndex) = 0.03
                        End If
                        ' x is multiplied by height/width. An 800×400 chart gives 0.5, so after
                        ' normalization |x| reaches at most 0.5 there.
                        MAXY_X(_pointIndex) = (liy / lix) * MAXY_X(_pointIndex)
                        _pointIndex += 1
                    Next
                    For _rowIndex = 1 To Ndati
                        ' Dividing by the maxima gives y values up to 1 and x values up to
                        ' height/width. x stays negative. Both divisions are skipped when a value
                        ' or a maximum is zero.
                        If MAXY_X(_rowIndex) <> 0 And _maxAbsX <> 0 Then
                            MAXY_X(_rowIndex) = (Math.Abs(MAXY_X(_rowIndex)) / _maxAbsX) * -1
                        End If
                        If MINY_Y(_rowIndex) <> 0 And _maxAbsY <> 0 Then
                            MINY_Y(_rowIndex) = (Math.Abs(MINY_Y(_rowIndex)) / _maxAbsY)
                        End If
                    Next
                    ' _pointCount later drives Load_Axlabels, the point count, and the annotation
                    ' loop.
                    _pointCount = Ndati

                Case 2 'valori massimi

                    ' Mode 2 runs the same query as mode 1. Only the signs and the zero substitute
                    ' differ below.
                    AppUtilities.CommandText = "DT $DE=IDOCC $WHERE=IDS $Z=OCC SUBTOT=IDS $IDS=IDOCC "
                    _column = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    TotCodes = _column.Rows.Count
                    ReDim MAXY_X(Math.Max(TotCodes, 50))
                    ReDim MINY_Y(Math.Max(TotCodes, 50))
                    If TotCodes > 0 Then
                        ' code is still 0 in this branch, so the labels start at index 1 as in
                        ' mode 1.
                        If code < 1 Then code = 1
                        For _rowIndex = 0 To TotCodes - 1
                            _pointLabels(code) = UCase(_column.Rows(_rowIndex)(0))
                            MAXY_X(code) = _column.Rows(_rowIndex)(1)
                            code += 1
                        Next
                    End If

                    Y_photo = MAXY_X(1)
                    ' Unlike mode 1, this loop includes index 1, which maps a non-zero first value
                    ' onto itself.
                    For _rowIndex = 1 To TotCodes
                        MAXY_X(_rowIndex) = Y_photo * (Y_photo / MAXY_X(_rowIndex))
                    Next
                    _maxAbsX = -999999.0
                    _maxAbsY = -999999.0
                    _pointIndex = 1
                    For _columnIndex = 1 To TotCodes
                        xGGG = MAXY_X(_pointIndex)
                        MAXY_X(_pointIndex) = MAXY_X(_pointIndex) * Math.Cos(_columnIndex * 9 * Math.PI / 180)
                        ' The folding is mirrored here: x is forced to be non-negative and y
                        ' non-positive.
                        If MAXY_X(_pointIndex) < 0 Then
                            MAXY_X(_pointIndex) = MAXY_X(_pointIndex) * -1
                        End If
                        MINY_Y(_pointIndex) = xGGG * Math.Sin(_columnIndex * 9 * Math.PI / 180)
                        If MINY_Y(_pointIndex) > 0 Then
                            MINY_Y(_pointIndex) = MINY_Y(_pointIndex) * -1
                        End If
                        If Math.Abs(MAXY_X(_pointIndex)) > _maxAbsX Then
                            _maxAbsX = Math.Abs(MAXY_X(_pointIndex))
                        End If
                        If Math.Abs(MINY_Y(_pointIndex)) > _maxAbsY Then
                            _maxAbsY = Math.Abs(MINY_Y(_pointIndex))
                        End If
                        If MAXY_X(_pointIndex) = 0 Then
                            MAXY_X(_pointIndex) = 0.03
                        End If
                        ' The zero substitute is −0.03 so that it keeps the sign of this quadrant.
                        If MINY_Y(_pointIndex) = 0 Then
                            MINY_Y(_pointIndex) = -0.03
                        End If
                        MAXY_X(_pointIndex) = (liy / lix) * MAXY_X(_pointIndex)
                        _pointIndex += 1
                    Next
                    For _rowIndex = 1 To TotCodes
                        If MAXY_X(_rowIndex) <> 0 And _maxAbsX <> 0 Then
                            ' Normalized x stays positive and y is negated, which matches the
                            ' mirrored axis range set further down.
                            MAXY_X(_rowIndex) = Math.Abs(MAXY_X(_rowIndex)) / _maxAbsX
                        End If
                        If MINY_Y(_rowIndex) <> 0 And _maxAbsY <> 0 Then
                            MINY_Y(_rowIndex) = (Math.Abs(MINY_Y(_rowIndex)) / _maxAbsY) * -1
                        End If
                    Next
                    _pointCount = TotCodes
            End Select

            '*************************************************
            '**************** Graph ********************
            '*************************************************

            Me.PrimaryChart.PeFunction.Reinitialize()
            Me.PrimaryChart.PeFunction.ReinitializeResetImage()
            Me.PrimaryChart.PeFunction.Reset()

            AppUtilities.ApplyStyleSetting(PrimaryChart)
            ' The label and coordinate arrays are handed over together with _pointCount, the 1 and
            ' the "XY-OCC" string, so they must already be filled at this point.
            ChartHelpers.Load_Axlabels(PrimaryChart, _pointLabels, MAXY_X, MINY_Y, graphXYmask, _pointCount, 1, "XY-OCC")

            ' The chart holds a single subset of _pointCount points. The visible marks are drawn
            ' by the annotations below.
            PrimaryChart.PeData.Subsets = 1
            PrimaryChart.PeData.Points = _pointCount

            'configurazioni label grafico
            For _rowIndex = 0 To _pointCount - 1
                PrimaryChart.PeString.PointLabels(_rowIndex) = String.Empty 'no label on data, the labels come from the annotations
            Next
            Select Case ActionMode
                Case 1
                    ' Subset label and subtitle follow the mode. The subtitle embeds Messages(796)
                    ' in mode 1 and Messages(890) in mode 2.
                    PrimaryChart.PeString.SubsetLabels(0) = "Min. "
                    PrimaryChart.PeString.SubTitle = "A-B " & AppUtilities.Messages(796) & "A-C"
                Case 2
                    PrimaryChart.PeString.SubsetLabels(0) = "Max. "
                    PrimaryChart.PeString.SubTitle = "A-B " & AppUtilities.Messages(890) & "A-C"
            End Select
            '
            PrimaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
            '
            ' assicuriamoci del font 
            PrimaryChart.PeFont.SubTitle.Font = "Tahoma"
            PrimaryChart.PeFont.MainTitle.Font = "Tahoma"
            ' SizeTitleCntl is set to 0.8 alongside the Tahoma fonts and the bold main title.
            PrimaryChart.PeFont.SizeTitleCntl = 0.8
            PrimaryChart.PeFont.MainTitle.Bold = True

            '
            PrimaryChart.PeGrid.Option.ShowRYAxis = ShowAxis.Empty
            PrimaryChart.PeGrid.Option.ShowTXAxis = ShowAxis.Empty
            PrimaryChart.PeFunction.Reinitialize()

            '
            PrimaryChart.PePlot.Option.BubbleSize = BubbleSize.Large

            ' font size
            PrimaryChart.PeFont.FontSize = FontSize.Medium

            PrimaryChart.PeColor.BitmapGradientMode = True
            PrimaryChart.PeColor.QuickStyle = QuickStyle.MediumInset

            ' Annotations are switched on and drawn in front of the data, with a text size of 110,
            ' and the annotation menu is enabled.
            PrimaryChart.PeAnnotation.Show = True
            PrimaryChart.PeFont.GraphAnnotationTextSize = 110
            PrimaryChart.PeAnnotation.InFront = True
            PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
            'Annotation
            _annotationIndex = 0
            If ActionMode = 1 Then
                nn = Ndati
            Else
                nn = TotCodes
            End If
            ' Each point uses 4 annotation slots, plus one slot for the closing title. With N = 3
            ' that is indices 0–12, inside the upper bound of 15. With N = 0, index 0 still exists
            ' for the title.
            mdx = nn * 5
            ReDim _annotationTexts(mdx)
            Select Case ActionMode
                Case 1
                    ' Mode 1 writes four annotations per point: type 5 at the point in translucent
                    ' blue, type 37 carrying the label text, type 41 at the point in red, and type
                    ' 185 at the origin.
                    For _rowIndex = 1 To _pointCount
                        _annotationTexts(_annotationIndex) = String.Empty

                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 5
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(100, 0, 0, 255)
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        _annotationIndex += 1
                        _annotationTexts(_annotationIndex) = _pointLabels(_rowIndex)

                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 0)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = _pointLabels(_rowIndex)
                        ' BackColor has no index, so it is one value for all graph annotations,
                        ' and each iteration rewrites it with the same white.
                        PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 2
                        PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 0.9
                        PrimaryChart.PeAnnotation.Graph.Bold(_annotationIndex) = True
                        _annotationIndex += 1

                        _annotationTexts(_annotationIndex) = String.Empty

                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 41
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        _annotationIndex += 1
                        _annotationTexts(_annotationIndex) = String.Empty

                        ' This annotation sits at the origin (0,0) rather than at the point, so
                        ' every point adds one more at the same place.
                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 185
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 0, 0)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        '

                        PrimaryChart.PeAnnotation.Show = True
                        '
                        PrimaryChart.PePlot.Option.GraphDataLabels = False
                        _annotationIndex += 1
                    Next
                Case 2

                    ' Mode 2 writes its own four per point: type 5, type 37 with the label, type
                    ' 40 at the origin, and type 185 at the point, all in blue except the black
                    ' label.
                    For _rowIndex = 1 To _pointCount
                        _annotationTexts(_annotationIndex) = String.Empty

                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 5
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(100, 0, 0, 255)
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        _annotationIndex += 1

                        _annotationTexts(_annotationIndex) = _pointLabels(_rowIndex)

                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 0)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = _pointLabels(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 2
                        PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 0.9
                        PrimaryChart.PeAnnotation.Graph.Bold(_annotationIndex) = True
                        _annotationIndex += 1
                        'VSpoint
                        _annotationTexts(_annotationIndex) = String.Empty
                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 40
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 255)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        _annotationIndex += 1
                        'Vsstar
                        _annotationTexts(_annotationIndex) = String.Empty
                        ' This annotation has type 185 in both modes, but here it sits at the
                        ' point instead of at the origin.
                        PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = MAXY_X(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = MINY_Y(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 185
                        PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 0, 255)
                        PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                        PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 1
                        '
                        PrimaryChart.PeAnnotation.Show = True

                        PrimaryChart.PePlot.Option.GraphDataLabels = False
                        _annotationIndex += 1
                    Next
            End Select
            ' ASSE X
            _annotationTexts(_annotationIndex) = String.Empty

            PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = 0.0001
            PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = 0.0001
            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 37

            Select Case ActionMode
                Case 1
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 0, 100, 255)
                    ' The title colour and text depend on the mode, and the text ends with
                    ' Labels(4) in upper case.
                    PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = "Min. occ. " & UCase(AppUtilities.Labels(4))

                Case 2
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(255, 255, 0, 0)  'Red
                    PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = "Max. occ. " & UCase(AppUtilities.Labels(4))
            End Select

            ' The title text is larger than the point labels (1.3 against 0.9) and is drawn in
            ' front.
            PrimaryChart.PeAnnotation.Graph.FontSize(_annotationIndex) = 1.3
            PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = 2
            PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255) 'White
            '
            PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
            PrimaryChart.PeAnnotation.Graph.Moveable = True
            PrimaryChart.PeUserInterface.HotSpot.Data = True

            ' Large replaces the Medium font size set earlier. The settings after this repeat
            ' values that are already in place.
            PrimaryChart.PeFont.FontSize = FontSize.Large
            PrimaryChart.PeUserInterface.Menu.ShowAnnotations = MenuControl.Hide
            PrimaryChart.PeAnnotation.Show = True
            PrimaryChart.PeAnnotation.InFront = True
            PrimaryChart.PeUserInterface.Menu.AnnotationControl = True

            PrimaryChart.PeConfigure.BorderTypes = 2
            PrimaryChart.PeColor.Text = Color.FromArgb(255, 0, 0, 0)
            'annotation
            PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
            PrimaryChart.PeUserInterface.HotSpot.Data = True
            PrimaryChart.PeFont.FontSize = FontSize.Large

            ' The axis ranges are fixed to min/max values so that the normalized coordinates,
            ' which are at most 1 in magnitude, keep a margin.
            PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
            PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
            Select Case ActionMode
                Case 1
                    PrimaryChart.PeGrid.Configure.ManualMaxX = -1.2 'Valore<0 per spostare etichette a sx
                    PrimaryChart.PeGrid.Configure.ManualMinX = +0.5
                    PrimaryChart.PeGrid.Configure.ManualMaxY = +1.2
                    PrimaryChart.PeGrid.Configure.ManualMinY = -0.2
                Case 2
                    ' Mode 2 mirrors mode 1 on both axes to match its quadrant.
                    PrimaryChart.PeGrid.Configure.ManualMaxX = +1.2
                    PrimaryChart.PeGrid.Configure.ManualMinX = -0.5
                    PrimaryChart.PeGrid.Configure.ManualMaxY = -1.2
                    PrimaryChart.PeGrid.Configure.ManualMinY = +0.2
            End Select
            ' The customization dialog and several menu entries are hidden, and prompt tracking is
            ' turned off.
            PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
            PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.GridLine = MenuControl.Hide
            PrimaryChart.PeUserInterface.Menu.Maximize = MenuControl.Hide
            PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
            PrimaryChart.PeGrid.Option.ShowYAxis = ShowAxis.Empty
            '
            PrimaryChart.PeGrid.Option.ShowXAxis = ShowAxis.Empty
            'tolto sfondo
            PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
            PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

            ' This is the same pair of conditional updates run at the start, now after the chart
            ' has been configured.
            str = "SUBSET"
            AppUtilities.RunConditionalUpdate(str)
            str = "SET Y.VALUES NOT = NULL"
            AppUtilities.RunConditionalUpdate(str)
            ' The chart is shown only after all settings and annotations are in place, and
            ' DragButton is re-enabled.
            PrimaryChart.PePlot.Method = 1
            PrimaryChart.Refresh()
            PrimaryChart.Visible = True
            '
            Me.Visible = True
            Me.Refresh()
            DragButton.Enabled = True
            SecondaryChart.Visible = False

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            DragButton.Enabled = True
            MsgBox("Selection is not acceptable.", MsgBoxStyle.OkOnly)
        End Try
        ' These steps run whether the try block succeeded or failed.
        PrimaryChart.PeFunction.ReinitializeResetImage()
        '
        MarginPanel.Visible = False
        MarginPanel.Visible = True
        ' Export is enabled on both the success and the failure path.
        ExportButton.Enabled = True
    End Sub

End Class
