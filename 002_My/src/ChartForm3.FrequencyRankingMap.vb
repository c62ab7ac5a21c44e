Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a scatter map on PrimaryChart for the lemma held in Labels(4). When the table checked
    ''' at the start is missing, it first rebuilds the working tables through a fixed chain of SQL
    ''' commands and two bulk copies. It then reads one row per point, holding a label, two
    ''' coordinate pairs and a frequency, and places a labelled annotation for each point. Each
    ''' ranked pair gets three more annotations. Last, it sets the title, the menus, the axis
    ''' scaling and the visibility. It reads and writes shared state in AppUtilities and in the form
    ''' fields _pointLabels, _annotationTexts, _annotationIndex, _pointCount and _rowIndex.
    ''' </summary>
    Public Sub LoadChart2()

        ' The two row-menu captions are set on every call, including the empty-lemma path that
        ' builds nothing else.
        RowMenu.Items(0).Text = "Frequency Ranking"
        RowMenu.Items(1).Text = "Sig.Scores"

        ' SecondaryChart is hidden first so that only PrimaryChart is shown at the end. On the
        ' empty-lemma path it also stays hidden.
        SecondaryChart.Visible = False

        ' With an empty Labels(4), the method only shows a message. No table is touched, and
        ' PrimaryChart keeps whatever it showed before.
        If AppUtilities.Labels(4) = String.Empty Then

            MsgBox(EnvironmentProbe.DecodeText(-354143878))

        Else

            ' FOCUS_lemma is spliced into several command texts below. It is also compared
            ' case-insensitively with each row label to find the focus point.
            Dim FOCUS_lemma As String = AppUtilities.Labels(4)

            ' Each array has upper bound 500, so it holds 501 slots used from index 1. At most 500
            ' points fit. The first pair holds the main coordinates of each point, and the second
            ' pair holds the alternate coordinates used for pair endpoints at the focus.
            Dim XWORD1(500) As Double
            Dim XWORD2(500) As Double
            Dim Costanti_2(500) As Double
            Dim Costanti_3(500) As Double

            ' The whole rebuild block runs only when this table is missing. Once it exists, later
            ' calls skip straight to the steps after the block.
            If Not AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354060321)) Then

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068795))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354143370))

                ' TOP_COUNT is 15 in compact mode and 25 otherwise. It is spliced, together with
                ' the lemma, between decoded fragments in the next two commands.
                Dim TOP_COUNT As Short = 0
                If _compactMode Then
                    TOP_COUNT = 15
                Else
                    TOP_COUNT = 25
                End If

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354098434) & TOP_COUNT & EnvironmentProbe.DecodeText(-354143481) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354143640)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354098434) & TOP_COUNT & EnvironmentProbe.DecodeText(-354142755) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354143040)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354143055)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354143370))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354143122))

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354143106)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' dt_Lemmas has a single column. Rows from both reads below are upper-cased and
                ' appended in order, first set then second, and duplicates are kept. The table is
                ' bulk-copied into the table whose name is also passed to RunConditionalUpdate
                ' just before.
                Dim dt_Lemmas As New DataTable
                dt_Lemmas.Columns.Add(EnvironmentProbe.DecodeText(-354079288))

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354143190)
                Dim dt_First As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' _rowIndex is a form field shared with BuildChart's loops, not a local, so every
                ' loop here overwrites it.
                For _rowIndex = 0 To dt_First.Rows.Count - 1
                    Dim Lemma_Row As DataRow = dt_Lemmas.NewRow()
                    Lemma_Row(EnvironmentProbe.DecodeText(-354079288)) = UCase(dt_First.Rows(_rowIndex)(0))
                    dt_Lemmas.Rows.Add(Lemma_Row)
                Next

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142225)
                Dim dt_Second As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For _rowIndex = 0 To dt_Second.Rows.Count - 1
                    Dim Lemma_Row_2 As DataRow = dt_Lemmas.NewRow()
                    Lemma_Row_2(EnvironmentProbe.DecodeText(-354079288)) = UCase(dt_Second.Rows(_rowIndex)(0))
                    dt_Lemmas.Rows.Add(Lemma_Row_2)
                Next

                ' The bulk copy needs both lemma reads to be complete, because dt_Lemmas holds
                ' every row from both of them.
                AppUtilities.BulkCopyValue(dt_Lemmas, EnvironmentProbe.DecodeText(-354143122))

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068752))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142292)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354143122))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142340)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142417)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068587))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142645) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354141939) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354061197)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068766))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354141900)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354142163)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354041315))

                ' The three extra steps run only when BoxedFlag is False. When it is True, the
                ' build goes straight to counting items.
                If AppUtilities.BoxedFlag = False Then

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354140270))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354140255) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354140403) & FOCUS_lemma & EnvironmentProbe.DecodeText(-354061197)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068587))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354140377)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354140270))

                End If

                ' ITEM_COUNT comes from the row count of the command at 426. CShort throws an
                ' OverflowException above 32767, and nothing in this method catches it there.
                Dim ITEM_COUNT As Short = 0
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354141276)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ITEM_COUNT = CShort(AppUtilities.FileSizeBytes)

                ' ComputeCoordinates gets the item count with 200 for the main arrays and 7 for
                ' the alternate ones. The loop at 449 reads the results from index 1, so table row
                ' 0 takes slot 1.
                Statistics.ComputeCoordinates(ITEM_COUNT, 200, XWORD1, XWORD2)
                Statistics.ComputeCoordinates(ITEM_COUNT, 7, Costanti_2, Costanti_3)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354140455))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354140438)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' Columns added by name only are of type String, so the Double coordinates below
                ' are stored as text before the bulk copy.
                Dim dt_Coordinates As New DataTable
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354028207))
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354029726))
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354051408))
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354051515))
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354140548))
                dt_Coordinates.Columns.Add(EnvironmentProbe.DecodeText(-354140670))

                ' This is the same command used for ITEM_COUNT, so dt_Items has the row count the
                ' coordinate arrays were computed for.
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354141276)
                Dim dt_Items As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For _rowIndex = 0 To dt_Items.Rows.Count - 1
                    Dim Coordinate_Row As DataRow = dt_Coordinates.NewRow()
                    ' The first column gets the same decoded value on every row. The other five
                    ' columns get the upper-cased item label and its four coordinates.
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354028207)) = EnvironmentProbe.DecodeText(-354027036)
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354029726)) = UCase(dt_Items.Rows(_rowIndex)(0))
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354051408)) = XWORD1(_rowIndex + 1)
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354051515)) = XWORD2(_rowIndex + 1)
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354140548)) = Costanti_2(_rowIndex + 1)
                    Coordinate_Row(EnvironmentProbe.DecodeText(-354140670)) = Costanti_3(_rowIndex + 1)
                    dt_Coordinates.Rows.Add(Coordinate_Row)
                Next

                AppUtilities.BulkCopyValue(dt_Coordinates, EnvironmentProbe.DecodeText(-354041315))

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354140656)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            End If

            ' The steps from here on run on every call, whether or not the rebuild block ran.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354041315))
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147852)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The existence of this table chooses which of two commands runs.
            If Not AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354041672)) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148029)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148057)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            'Array for the names
            Dim Net_Lemma(500) As String
            Dim Frequencies(500) As Double

            ' Slots 0 to 500 of _pointLabels are cleared, so the field must hold at least 501
            ' elements. Labels left by BuildChart or by an earlier call are removed.
            Array.Clear(_pointLabels, 0, 501)

            Dim Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO As Integer
            Dim ING_FOCUS_Net As Short
            Dim RED_COLOR_NET_POINT, GREEN_COLOR_NET_POINT, BLUE_COLOR_NET_POINT As Short

            Try

                ' A non-zero InputLength picks the first table. Both reads use Select *, so
                ' columns are taken by position: 1 is the label, 2 and 3 the main coordinates, 4
                ' and 5 the alternate coordinates, and 6 the frequency.
                If AppUtilities.InputLength <> 0 Then
                    AppUtilities.CommandText = "Select * from " & "FREQ_OF_LEMMAS_USED_IN_ANALYSIS"
                Else
                    AppUtilities.CommandText = "Select * from " & "FREQUENCY_OF_CONCEPTS_OF_SELECTED_LEMMAS_1"
                End If

                Dim dt_dati_grezzi As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' The row count becomes the point count and is also stored in TabIndex. CShort
                ' throws above 32767.
                Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO = dt_dati_grezzi.Rows.Count
                AppUtilities.TabIndex = CShort(Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO)

                Dim MAX_FREQUENCY_CONCEPT As Single = -999999

                For _rowIndex = 0 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO - 1

                    If dt_dati_grezzi.Rows(_rowIndex)(6) > MAX_FREQUENCY_CONCEPT Then MAX_FREQUENCY_CONCEPT = dt_dati_grezzi.Rows(_rowIndex)(6)

                Next

                ' Table row i - 1 fills slot i. A table with more than 500 rows makes slot 501
                ' throw, which lands in the Catch and skips the focus search.
                For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO

                    Net_Lemma(_rowIndex) = UCase(dt_dati_grezzi.Rows(_rowIndex - 1)(1))

                    _pointLabels(_rowIndex) = Net_Lemma(_rowIndex)

                    XWORD1(_rowIndex) = dt_dati_grezzi.Rows(_rowIndex - 1)(2)
                    XWORD2(_rowIndex) = dt_dati_grezzi.Rows(_rowIndex - 1)(3)

                    Costanti_2(_rowIndex) = dt_dati_grezzi.Rows(_rowIndex - 1)(4)
                    Costanti_3(_rowIndex) = dt_dati_grezzi.Rows(_rowIndex - 1)(5)

                    ' A main coordinate of exactly 0 becomes 0.001, so the quadrant tests further
                    ' down give every non-focus point a sign. For example, (0, -3) becomes (0.001,
                    ' -3) and gets a "-" label. Only the focus point is put back to zero below.
                    If XWORD1(_rowIndex) = 0 Then XWORD1(_rowIndex) = 0.001
                    If XWORD2(_rowIndex) = 0 Then XWORD2(_rowIndex) = 0.001

                    ' Frequencies are stored times 100. For example, 0.034 becomes 3.4. These
                    ' values set the font sizes and are passed to TABLE_3D_FOCUS.
                    Frequencies(_rowIndex) = dt_dati_grezzi.Rows(_rowIndex - 1)(6) * 100

                    RED_COLOR_NET_POINT = 0
                    GREEN_COLOR_NET_POINT = 0
                    BLUE_COLOR_NET_POINT = 0

                Next

                'To find the FOCUS POINT
                For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO

                    ' If a label repeats, the last matching row becomes the focus. If nothing
                    ' matches, ING_FOCUS_Net stays 0, so the zeroing below touches the unused slot
                    ' 0 and no point is drawn as the focus.
                    If UCase(Net_Lemma(_rowIndex)) = UCase(FOCUS_lemma) Then

                        ING_FOCUS_Net = _rowIndex

                    End If

                Next

                ' The focus sits at the origin in both coordinate pairs. Zero matches none of the
                ' quadrant tests further down, so the focus keeps the "+" text set in the first
                ' plotting loop.
                XWORD1(ING_FOCUS_Net) = 0
                XWORD2(ING_FOCUS_Net) = 0

                Costanti_2(ING_FOCUS_Net) = 0
                Costanti_3(ING_FOCUS_Net) = 0

            Catch ex As Exception

                MessageBox.Show(ex.Message)
            End Try

            Dim FIRST_POINT As Short = 1
            ' _pointCount takes the row count before the same variable is reused for a query
            ' result at 635.
            _pointCount = Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO

            Mode = "Frequency Ranking map"

            ' Resetting the chart first means no annotations, point colours or settings carry over
            ' from an earlier build.
            PrimaryChart.PeFunction.Reinitialize()
            PrimaryChart.PeFunction.ReinitializeResetImage()
            PrimaryChart.PeFunction.Reset()
            PrimaryChart.PeUserInterface.Dialog.Modal = False

            AppUtilities.ApplyStyleSetting(PrimaryChart)

            Mode = "Frequency Ranking map"

            ' TABLE_3D_FOCUS receives the 1-based arrays with FIRST_POINT = 1, the point count and
            ' the Mode string.
            ChartHelpers.TABLE_3D_FOCUS(PrimaryChart, Net_Lemma, XWORD1, XWORD2, Frequencies, _pointCount, FIRST_POINT, Mode)

            PrimaryChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
            Dim MASSIMO_X, MINIMO_X As Single
            MASSIMO_X = -9999
            MINIMO_X = 9999

            ' The minimum and maximum frequency bound the font scaling at 903. If all values are
            ' equal, the maximum is raised by 5 so the scaling never divides by zero. For example,
            ' all values 4 give the range 4 to 9, and every scaled size is 0.9.
            For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO
                If Frequencies(_rowIndex) > MASSIMO_X Then MASSIMO_X = Frequencies(_rowIndex)
                If Frequencies(_rowIndex) < MINIMO_X Then MINIMO_X = Frequencies(_rowIndex)
            Next

            If MASSIMO_X = MINIMO_X Then
                MASSIMO_X = MASSIMO_X + 5
            End If

            Dim NODE_COHES_CUT_COLOR_Net_Capt As Color()

            Rnd(-1)
            Randomize(0)

            Dim COLORED_NODE_COHES_Net_Capt_BOLEANO As Boolean = False
            ' ReDim gives N + 1 entries. They are filled from index 1, and slot 0 stays Nothing.
            ReDim _annotationTexts(Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO)
            'TO plot map
            For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO

                RED_COLOR_NET_POINT = 0
                GREEN_COLOR_NET_POINT = 0
                BLUE_COLOR_NET_POINT = 0

                ' Point i uses annotation slot i - 1, so slots 0 to N - 1 belong to the points and
                ' the pair annotations are placed after them.
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = XWORD1(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = XWORD2(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37

                ' The focus gets a semi-transparent red point and a "+" label. Every other point
                ' gets a gold point colour and a "-" label. With the flag False, the annotation
                ' colour is opaque black because the three colour parts are 0 at this point.
                If _rowIndex = ING_FOCUS_Net Then

                    'Point color
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 0, 0)
                    'Annotation
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "+" & Net_Lemma(_rowIndex)
                Else

                    If COLORED_NODE_COHES_Net_Capt_BOLEANO = True Then

                        PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = NODE_COHES_CUT_COLOR_Net_Capt(_rowIndex)
                        PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = NODE_COHES_CUT_COLOR_Net_Capt(_rowIndex)

                        PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "-" & Net_Lemma(_rowIndex)
                    Else

                        PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 215, 0)
                        PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, RED_COLOR_NET_POINT, GREEN_COLOR_NET_POINT, BLUE_COLOR_NET_POINT)

                        PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "-" & Net_Lemma(_rowIndex)
                    End If

                End If

                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = AnnotationInFront.FrontRearLinked

                PrimaryChart.PeFont.GraphAnnotationTextSize = 1

                _annotationTexts(_rowIndex) = Net_Lemma(_rowIndex)

            Next

            ' The variable is cleared and refilled from the scalar query. From here on it holds
            ' that result, not the row count. It is spliced into the commands at 655 and 657, sets
            ' where the pair annotations start, and bounds the loops at 882 and 891.
            Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO = 0
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147574)
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147536)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147599)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147839)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The add-column command runs only when the column is missing, so repeated calls do
            ' not add it twice.
            If Not AppUtilities.ColumnExists(EnvironmentProbe.DecodeText(-354068587), EnvironmentProbe.DecodeText(-354146925)) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354146905)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354146989)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147118)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147245) & Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO & EnvironmentProbe.DecodeText(-354033111)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354147307) & Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO & EnvironmentProbe.DecodeText(-354033111)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            If AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354041672)) Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354146353))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354146344)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354146543)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354146672)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354146353))
            End If

            Dim FIRST_ROWS As Integer = 100
            AppUtilities.FileSizeBytes = 0
            ' This reads the longest word in the concepts table, leaving out rows whose
            ' statistic_par is B followed by two characters and words matching 'ZSCORES: '. A
            ' result above 150 picks the command that contains FIRST_ROWS (100). Otherwise a fixed
            ' command runs. The same query is repeated at 1010 to choose the title.
            AppUtilities.CommandText = "SELECT Max(LEN(word))   from    FREQUENCY_OF_CONCEPTS_OF_SELECTED_LEMMAS_1 " & " where statistic_par not like 'B__' and word not like 'ZSCORES: ' "
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If AppUtilities.FileSizeBytes > 150 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354101498) & FIRST_ROWS & EnvironmentProbe.DecodeText(-354146757)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354145904)
            End If

            Dim dt_Pairs As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Percentiles gets one entry per pair row. With zero rows the array is empty and the
            ' pair loops do nothing.
            Dim Percentiles(dt_Pairs.Rows.Count - 1) As Single

            For _rowIndex = 0 To dt_Pairs.Rows.Count - 1
                Percentiles(_rowIndex) = dt_Pairs.Rows(_rowIndex)(2)
            Next

            ' The clone keeps the raw scores unchanged. Each rank is then computed against the
            ' original values, whereas ranking in place would compare later scores with ranks
            ' already written over them.
            Dim Scores As Single() = CType(Percentiles.Clone(), Single())

            For _rowIndex = 0 To dt_Pairs.Rows.Count - 1
                Percentiles(_rowIndex) = Convert.ToSingle(Statistics.PercentileRank(Scores, Scores(_rowIndex)))
            Next

            ' Each pair uses three annotation slots and advances the counter by four. For example,
            ' with a result of 10, the first pair fills slots 10, 11 and 12, and the next pair
            ' starts at 14.
            _annotationIndex = Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO - 1

            For _rowIndex = 0 To dt_Pairs.Rows.Count - 1

                _annotationIndex = _annotationIndex + 1

                If dt_Pairs.Rows(_rowIndex)(0) = ING_FOCUS_Net Then
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = Costanti_2(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = Costanti_3(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                Else
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = XWORD1(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = XWORD2(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                End If

                ' The percentile picks the annotation type in bands: 95 and up gives 89, 85 to
                ' under 95 gives 44, 75 to under 85 gives 43, 65 to under 75 gives 87, 50 to under
                ' 65 gives 38, and below 50 gives 39. For example, 90 gives 44. With BoxedFlag
                ' False, the colour is orange when column 0 is the focus and blue otherwise.
                If AppUtilities.BoxedFlag = False Then

                    If dt_Pairs.Rows(_rowIndex)(0) = ING_FOCUS_Net Then

                        If Percentiles(_rowIndex) >= 95 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 95 And Percentiles(_rowIndex) >= 85 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 85 And Percentiles(_rowIndex) >= 75 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 75 And Percentiles(_rowIndex) >= 65 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 65 And Percentiles(_rowIndex) >= 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        End If

                    Else

                        If Percentiles(_rowIndex) >= 95 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 95 And Percentiles(_rowIndex) >= 85 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 85 And Percentiles(_rowIndex) >= 75 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 75 And Percentiles(_rowIndex) >= 65 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 65 And Percentiles(_rowIndex) >= 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        End If

                    End If

                Else

                    ' With BoxedFlag True, the same bands apply with three colours: orange when
                    ' column 0 is the focus, blue when column 1 is the focus, and grey when
                    ' neither is.
                    If dt_Pairs.Rows(_rowIndex)(0) = ING_FOCUS_Net Then

                        If Percentiles(_rowIndex) >= 95 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 95 And Percentiles(_rowIndex) >= 85 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 85 And Percentiles(_rowIndex) >= 75 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 75 And Percentiles(_rowIndex) >= 65 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 65 And Percentiles(_rowIndex) >= 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        ElseIf Percentiles(_rowIndex) < 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 255, 140, 0)
                        End If

                    ElseIf dt_Pairs.Rows(_rowIndex)(1) = ING_FOCUS_Net Then

                        If Percentiles(_rowIndex) >= 95 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 95 And Percentiles(_rowIndex) >= 85 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 85 And Percentiles(_rowIndex) >= 75 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 75 And Percentiles(_rowIndex) >= 65 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 65 And Percentiles(_rowIndex) >= 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        ElseIf Percentiles(_rowIndex) < 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 0, 0, 205)
                        End If

                    Else

                        If Percentiles(_rowIndex) >= 95 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        ElseIf Percentiles(_rowIndex) < 95 And Percentiles(_rowIndex) >= 85 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        ElseIf Percentiles(_rowIndex) < 85 And Percentiles(_rowIndex) >= 75 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        ElseIf Percentiles(_rowIndex) < 75 And Percentiles(_rowIndex) >= 65 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        ElseIf Percentiles(_rowIndex) < 65 And Percentiles(_rowIndex) >= 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        ElseIf Percentiles(_rowIndex) < 50 Then
                            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 169, 169, 169)
                        End If

                    End If

                End If

                ' The pair's first slot has no text and is drawn in front of the data.
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = AnnotationInFront.FrontOfData

                ' The second and third slots share a position: the alternate coordinates when
                ' column 1 is the focus, otherwise the main coordinates of the column-1 point.
                ' They take types 45 and 185 in light grey, with empty text.
                _annotationIndex = _annotationIndex + 1

                If dt_Pairs.Rows(_rowIndex)(1) = ING_FOCUS_Net Then
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = Costanti_2(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = Costanti_3(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                Else
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = XWORD1(CInt(dt_Pairs.Rows(_rowIndex)(1)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = XWORD2(CInt(dt_Pairs.Rows(_rowIndex)(1)))
                End If

                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 45
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 170, 170, 170)
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = AnnotationInFront.FrontOfData

                _annotationIndex = _annotationIndex + 1

                If dt_Pairs.Rows(_rowIndex)(1) = ING_FOCUS_Net Then
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = Costanti_2(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = Costanti_3(CInt(dt_Pairs.Rows(_rowIndex)(0)))
                Else
                    PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = XWORD1(CInt(dt_Pairs.Rows(_rowIndex)(1)))
                    PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = XWORD2(CInt(dt_Pairs.Rows(_rowIndex)(1)))
                End If

                PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 185
                PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = Color.FromArgb(200, 170, 170, 170)
                PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
                PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = AnnotationInFront.FrontOfData

                _annotationIndex = _annotationIndex + 1

            Next

            ' This conditional update runs only after every pair annotation has been placed.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354101519))

            PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

            PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
            PrimaryChart.PePlot.Option.GraphDataLabels = False

            PrimaryChart.PeAnnotation.Show = True
            PrimaryChart.PeAnnotation.InFront = True

            PrimaryChart.PeUserInterface.Menu.AnnotationControl = True

            PrimaryChart.PePlot.Option.GraphDataLabels = False
            PrimaryChart.PeAnnotation.Graph.Moveable = True

            For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO

                Dim PROB_INFO As Double = Frequencies(_rowIndex)

                MINIMO_X = Math.Min(MINIMO_X, PROB_INFO)
                MASSIMO_X = Math.Max(MASSIMO_X, PROB_INFO)

            Next

            ' The second pass rewrites the position, type, text and colour of each point slot,
            ' replacing what the first plotting loop set.
            For _rowIndex = 1 To Net_POINT_NUMBER_as_specifiedTo_MDS_PESGO
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = XWORD1(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = XWORD2(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                Dim Var_Max_1 As Double
                Dim Var_Min_1 As Double

                Var_Max_1 = 3
                Var_Min_1 = 0.9

                If AppUtilities.Labels(7) = "Frequency Ranking" Then

                    ' The frequency is scaled linearly onto 0.9 to 3. For example, with a minimum
                    ' of 2 and a maximum of 10, a frequency of 6 gives 0.5 × 2.1 + 0.9 = 1.95.
                    Dim Output_VAR_CC As Double = ((Frequencies(_rowIndex) - MINIMO_X) / (MASSIMO_X - MINIMO_X)) * (Var_Max_1 - Var_Min_1) + Var_Min_1

                    PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = Output_VAR_CC

                Else
                    ' Outside that mode, only the focus point gets a scaled size. Every other
                    ' point keeps the chart's default annotation size.
                    If _rowIndex = ING_FOCUS_Net Then

                        Dim Output_VAR_CC As Double = ((Frequencies(_rowIndex) - MINIMO_X) / (MASSIMO_X - MINIMO_X)) * (Var_Max_1 - Var_Min_1) + Var_Min_1

                        PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = Output_VAR_CC

                    End If
                End If

                'First quadrant
                If XWORD1(_rowIndex) > 0 And XWORD2(_rowIndex) > 0 Then

                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "+" & Net_Lemma(_rowIndex)

                End If

                'Second quadrant
                If XWORD1(_rowIndex) > 0 And XWORD2(_rowIndex) < 0 Then

                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "-" & Net_Lemma(_rowIndex)

                End If

                'Third quadrant
                If XWORD1(_rowIndex) < 0 And XWORD2(_rowIndex) > 0 Then

                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "+" & Net_Lemma(_rowIndex)

                End If

                'Fourth quadrant
                If XWORD1(_rowIndex) < 0 And XWORD2(_rowIndex) < 0 Then

                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "-" & Net_Lemma(_rowIndex)

                End If

                ' The focus colour is pure red and every other point is navy. With the flag False,
                ' these become the annotation colours.
                If ING_FOCUS_Net = _rowIndex Then
                    RED_COLOR_NET_POINT = 255
                    GREEN_COLOR_NET_POINT = 0
                    BLUE_COLOR_NET_POINT = 0
                Else
                    RED_COLOR_NET_POINT = 0
                    GREEN_COLOR_NET_POINT = 0
                    BLUE_COLOR_NET_POINT = 128
                End If

                'TO EXPORT with FIXED COLORS
                If COLORED_NODE_COHES_Net_Capt_BOLEANO = False Then

                    PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, RED_COLOR_NET_POINT, GREEN_COLOR_NET_POINT, BLUE_COLOR_NET_POINT)

                Else

                    PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = NODE_COHES_CUT_COLOR_Net_Capt(_rowIndex)
                End If

                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = AnnotationInFront.FrontRearLinked

                PrimaryChart.PeFont.GraphAnnotationTextSize = 1

                _annotationTexts(_rowIndex) = Net_Lemma(_rowIndex)

            Next

            ' The loop set the text size to 1 on each pass, so the value that stays is 100, set
            ' here after the loop.
            PrimaryChart.PeFont.GraphAnnotationTextSize = 100

            PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)

            PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

            PrimaryChart.PeUserInterface.HotSpot.Data = False
            PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

            PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True

            ' Bubble plotting is used only when Labels(11) holds this exact text. Otherwise only
            ' the label font changes.
            If AppUtilities.Labels(11) = "Frequency Ranking" Then

                PrimaryChart.PePlot.Allow.Bubble = True
                PrimaryChart.PePlot.Method = SGraphPlottingMethod.Bubble

            Else

                PrimaryChart.PeFont.Label.Font = "Arial"

            End If

            ' The three custom menu entries are each built from message-table strings joined by
            ' spaces.
            Dim Pippo_STRING_MENU = AppUtilities.Messages(1444) + " " + AppUtilities.Messages(953) + " " + AppUtilities.Messages(744)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = Pippo_STRING_MENU

            AppUtilities.CapitalizeWord(AppUtilities.Messages(599))
            AppUtilities.CapitalizeWord(AppUtilities.Messages(235))
            Dim PAPERO As String = AppUtilities.Messages(599) + " " + AppUtilities.Messages(235) + " " + AppUtilities.Messages(883)

            PrimaryChart.PeUserInterface.Menu.CustomMenuText(1) = PAPERO

            Dim Pippo As Object = AppUtilities.Messages(1455) + " " + AppUtilities.Messages(953) + " " + AppUtilities.Messages(744)
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = Pippo

            PrimaryChart.PeUserInterface.HotSpot.Data = True

            AppUtilities.FileSizeBytes = 0
            AppUtilities.CommandText = "SELECT Max(LEN(word))   from    FREQUENCY_OF_CONCEPTS_OF_SELECTED_LEMMAS_1 " & " where statistic_par not like 'B__' and word not like 'ZSCORES: ' "
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If AppUtilities.BoxedFlag = False Then

                If AppUtilities.FileSizeBytes > 150 Then

                    PrimaryChart.PeString.MainTitle = UCase(FOCUS_lemma) & " - " & Str(FIRST_ROWS) & " first"

                Else

                    PrimaryChart.PeString.MainTitle = UCase(FOCUS_lemma) & " - concordances (right click)"

                End If

            Else

                If AppUtilities.FileSizeBytes > 150 Then

                    PrimaryChart.PeString.MainTitle = UCase(FOCUS_lemma) & " co-occurrences (CUT OFF: " & Str(FIRST_ROWS) & " first"

                Else

                    PrimaryChart.PeString.MainTitle = UCase(FOCUS_lemma) & " co-occurrences "

                End If

            End If

            PrimaryChart.PeFont.MainTitle.Font = "Verdana"
            PrimaryChart.PeFont.SizeTitleCntl = 0.8

            PrimaryChart.PeFont.MainTitle.Bold = True
            PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Show
            PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Show
            PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False

            PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Show
            PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Show
            PrimaryChart.PeFont.FontSize = FontSize.Large
            Dim COMP_GRANDE1 As Single
            'To put the legends around the graph
            COMP_GRANDE1 = 40
            ' Both axes are widened by 40 on each side of the manual limits in place at this
            ' point. For example, -100 to 100 becomes -140 to 140.
            PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinAndMax
            PrimaryChart.PeGrid.Configure.ManualMaxY = PrimaryChart.PeGrid.Configure.ManualMaxY + COMP_GRANDE1
            PrimaryChart.PeGrid.Configure.ManualMinY = PrimaryChart.PeGrid.Configure.ManualMinY - COMP_GRANDE1

            PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinAndMax
            PrimaryChart.PeGrid.Configure.ManualMaxX = PrimaryChart.PeGrid.Configure.ManualMaxX + COMP_GRANDE1
            PrimaryChart.PeGrid.Configure.ManualMinX = PrimaryChart.PeGrid.Configure.ManualMinX - COMP_GRANDE1

            PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
            PrimaryChart.PeUserInterface.Allow.Maximization = True
            PrimaryChart.PeGrid.Option.ShowXAxis = ShowAxis.LabelOnly

            PrimaryChart.PeGrid.Option.ShowYAxis = ShowAxis.LabelOnly

            PrimaryChart.PeGrid.Option.ShowXAxis = ShowAxis.LabelOnly

            PrimaryChart.PeGrid.Option.ShowYAxis = ShowAxis.LabelOnly

            PrimaryChart.PeGrid.Option.ShowRYAxis = ShowAxis.LabelOnly

            PrimaryChart.PeGrid.Option.ShowTXAxis = ShowAxis.LabelOnly
            PrimaryChart.PeConfigure.BorderTypes = TABorder.DropShadow
            PrimaryChart.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
            PrimaryChart.PeUserInterface.Scrollbar.ScrollingVertZoom = True

            PrimaryChart.Refresh()
            PrimaryChart.Visible = True

            PrimaryChart.PeAnnotation.Graph.Moveable = True

            ' ExportButton and DragButton are enabled only on this path, after the map is built.
            ' The empty-lemma path leaves them as they were.
            ExportButton.Enabled = True
            PrimaryChart.Refresh()
            PrimaryChart.Visible = True
            PrimaryChart.PeFunction.ReinitializeResetImage()

            Me.Visible = True
            Me.Refresh()

            DragButton.Enabled = True
            ' MarginPanel is hidden across the final refresh of the chart and shown again
            ' afterwards.
            MarginPanel.Visible = False
            PrimaryChart.Visible = True
            PrimaryChart.Refresh()
            MarginPanel.Visible = True

        End If

    End Sub

End Class
