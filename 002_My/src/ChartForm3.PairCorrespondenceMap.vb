' Builds a word map on PrimaryChart that sets two user-named words against each other. If the
' "parole" coordinate table is missing, it first builds it: it stages word lists, gets coordinates
' from Statistics.ComputeCoordinates and bulk-copies word/coordinate rows. It then loads words,
' coordinates and weights into 1-based arrays and pins the two named words onto the horizontal
' axis. Those arrays go to ChartHelpers.PE_Map. Graph annotations then add word labels in slots 0
' to n-1, followed by link markers whose shape follows a percentile band. The form fields
' _pointLabels, _annotationTexts, _pointCount, _annotationIndex and Mode are refilled on every
' call.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Math

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    Public Sub BuildChart3()

        ' The row menu is relabelled for this view; the secondary chart is hidden because only
        ' PrimaryChart is drawn here.
        RowMenu.Items(0).Text = "Correspondence Analysis (Profiles and Eigenvalues)"
        RowMenu.Items(1).Text = "Correspondence Analysis (Map)"


        SecondaryChart.Visible = False

        Dim tableName As String
        Dim wordCount As Integer

        Dim xCoords() As Double
        Dim yCoords() As Double
        Dim words() As String
        Dim weights() As Double
        Dim centerIndex As Integer
        Dim otherIndex As Integer
        Dim red, green, blue As Short
        Dim limitCount As Short
        Dim rowCount As Short
        Dim pointRow As DataRow

        ' Both dimension names are required; if either box is blank, the method returns before any
        ' database or chart work.
        If NextButton2.Text = String.Empty Or PreviousButton.Text = String.Empty Then
            MsgBox("Enter the NAMEs of the two dimensions then retry", , Nothing)
            Exit Sub
        End If

        Dim firstName As String
        Dim secondName As String
        ' Names are upper-cased here and compared upper-cased below, so matching ignores case.
        firstName = UCase(NextButton2.Text)
        secondName = UCase(PreviousButton.Text)

        Dim currentLabel As String = AppUtilities.Labels(4)
        ' The arrays have 501 slots (0 to 500) and are filled from index 1, so slot 0 is never
        ' drawn; more than 500 rows would index past the end and raise an exception.
        ReDim xCoords(500)
        ReDim yCoords(500)

        tableName = "parole"
        ' The staging and coordinate build runs only when "parole" is absent, so later calls reuse
        ' the stored coordinates.
        If (AppUtilities.TableExists(tableName) = False) Then

            tableName = "tabIraWordList"
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)

            limitCount = 0
            ' The row limit is concatenated into the next command: 20 in compact mode, 50
            ' otherwise.
            If _compactMode Then
                limitCount = 20
            Else
                limitCount = 50
            End If

            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & limitCount & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            '----creo la tavola per le parole
            Dim wordTable As New DataTable()
            ' A single-column table collects lower-cased words from two queries, and all of them
            ' are bulk-copied in one call.
            wordTable.Columns.Add("PAROLE")

            AppUtilities.CommandText = ""
            Dim wordListTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To wordListTable.Rows.Count - 1
                Dim wordRow As DataRow = wordTable.NewRow()
                wordRow("PAROLE") = LCase(wordListTable.Rows(_rowIndex)(0))
                wordTable.Rows.Add(wordRow)

            Next

            AppUtilities.CommandText = ""
            Dim cleanTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To cleanTable.Rows.Count - 1
                Dim cleanRow As DataRow = wordTable.NewRow()
                cleanRow("PAROLE") = LCase(cleanTable.Rows(_rowIndex)(0))
                wordTable.Rows.Add(cleanRow)

            Next

            AppUtilities.BulkCopyValue(wordTable, "")

            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)

            rowCount = 0
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' CountRows returns its count through FileSizeBytes; CShort throws OverflowException
            ' above 32767.
            rowCount = CShort(AppUtilities.FileSizeBytes)
            ' ComputeCoordinates fills xCoords/yCoords for rowCount points; the loop below reads
            ' element rowIndex + 1, so query row 0 pairs with element 1.
            Statistics.ComputeCoordinates(rowCount, xCoords, yCoords)

            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            '----creo la tavola per i punti
            Dim pointTable As New DataTable()
            ' Each point row carries a fixed TXTNUMBER of "0", the lower-cased word and its two
            ' coordinates, all stored as text columns.
            pointTable.Columns.Add("TXTNUMBER")
            pointTable.Columns.Add("PAROLE")
            pointTable.Columns.Add("DocCoord1")
            pointTable.Columns.Add("DocCoord2")

            AppUtilities.CommandText = ""
            Dim chiTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To chiTable.Rows.Count - 1
                pointRow = pointTable.NewRow()
                pointRow("TXTNUMBER") = "0"
                pointRow("PAROLE") = LCase(chiTable.Rows(_rowIndex)(0))
                pointRow("DocCoord1") = xCoords(_rowIndex + 1)
                pointRow("DocCoord2") = yCoords(_rowIndex + 1)
                pointTable.Rows.Add(pointRow)
            Next

            AppUtilities.BulkCopyValue(pointTable, "")

            tableName = "parole"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        End If

        tableName = ""
        AppUtilities.RunConditionalUpdate(tableName)

        tableName = ""
        ' One of two commands runs depending on whether the table already exists.
        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If


        ' The arrays are reallocated and the labels cleared before reloading, so no words from a
        ' previous call survive; _pointLabels must hold at least 501 entries.
        ReDim words(500)
        ReDim weights(500)
        Array.Clear(_pointLabels, 0, 501)
        ' These sentinels track only the x range of the words; x values beyond ±9999 would not
        ' move them.
        Dim maxValue As Single = -9999
        Dim minValue As Single = 9999
        Try
            AppUtilities.CommandText = ""
            Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            wordCount = resultTable.Rows.Count
            AppUtilities.TabIndex = CShort(wordCount)

            Dim maxWeight As Single = -999999
            For _rowIndex = 0 To wordCount - 1
                If resultTable.Rows(_rowIndex)(4) > maxWeight Then
                    maxWeight = resultTable.Rows(_rowIndex)(4)
                End If
            Next

            ' Result columns are used as: 1 = word, 2 = x, 3 = y, 4 = weight. Row i - 1 goes into
            ' array slot i.
            For _rowIndex = 1 To wordCount
                words(_rowIndex) = LCase(resultTable.Rows(_rowIndex - 1)(1))
                _pointLabels(_rowIndex) = words(_rowIndex)
                xCoords(_rowIndex) = resultTable.Rows(_rowIndex - 1)(2)
                yCoords(_rowIndex) = resultTable.Rows(_rowIndex - 1)(3)
                ' Zero coordinates become 0.001, so every ordinary word falls strictly inside a
                ' quadrant for the prefix tests later; only the two pinned words can sit on an
                ' axis.
                If xCoords(_rowIndex) = 0 Then xCoords(_rowIndex) = 0.001
                If yCoords(_rowIndex) = 0 Then yCoords(_rowIndex) = 0.001
                ' Weights are scaled by 100; for example, 0.037 becomes 3.7. These scaled values
                ' drive the font-size range.
                weights(_rowIndex) = resultTable.Rows(_rowIndex - 1)(4) * 100
                red = 0
                green = 0
                blue = 0
            Next

            '---identifico la parola
            For _rowIndex = 1 To wordCount
                ' Because of ElseIf, a word equal to both names sets only centerIndex; if a word
                ' appears twice, the last match wins. A name that is not found leaves its index at
                ' 0, and 0 is a slot the 1-based loops never draw.
                If UCase(words(_rowIndex)) = UCase(firstName) Then
                    centerIndex = _rowIndex
                ElseIf UCase(words(_rowIndex)) = UCase(secondName) Then
                    otherIndex = _rowIndex
                End If


                'trovo le coord MAX
                If xCoords(_rowIndex) > maxValue Then
                    maxValue = xCoords(_rowIndex)
                End If
                If xCoords(_rowIndex) < minValue Then
                    minValue = xCoords(_rowIndex)
                End If
            Next

            ' The two named words are placed on y = 0 at 60% of the x extremes. With max 10 and
            ' min -5, the first sits at 6 and the second at -3, so they face each other across the
            ' origin.
            yCoords(centerIndex) = 0
            yCoords(otherIndex) = 0
            xCoords(centerIndex) = maxValue - (maxValue * 40 / 100)
            xCoords(otherIndex) = minValue - (minValue * 40 / 100)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Dim colspan1 As Short = 1
        _pointCount = wordCount
        Mode = "WORDS (Factor Analysis)"

        ' The chart is reinitialized and reset before styling and PE_Map, so settings from an
        ' earlier build do not carry over.
        PrimaryChart.PeFunction.Reinitialize()
        PrimaryChart.PeFunction.ReinitializeResetImage()
        'adesso resetto e ricarico il GRAFICO
        PrimaryChart.PeFunction.Reset()
        PrimaryChart.PeUserInterface.Dialog.Modal = False
        AppUtilities.ApplyStyleSetting(PrimaryChart)

        Mode = "WORDS (Factor Analysis)"
        ChartHelpers.PE_Map(PrimaryChart, words, xCoords, yCoords, weights, _pointCount, colspan1, Mode)
        PrimaryChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        ' The sentinels are reused to find the range of the scaled weights.
        maxValue = -9999
        minValue = 9999

        For _rowIndex = 1 To wordCount
            If weights(_rowIndex) > maxValue Then
                maxValue = weights(_rowIndex)
            End If
            If weights(_rowIndex) < minValue Then
                minValue = weights(_rowIndex)
            End If
        Next

        ' Rnd(-1) followed by Randomize(0) reseeds VB's generator, so any later Rnd calls produce
        ' a repeatable sequence.
        Rnd(-1)
        Randomize(0)

        ' _annotationTexts is sized wordCount + 1 and used from index 1, matching the word arrays.
        ReDim _annotationTexts(wordCount)

        ' This first label pass puts word i in annotation slot i - 1. The later pass rewrites
        ' position, type, colour and font size; it rewrites text only for words off the axes.
        For _rowIndex = 1 To wordCount

            PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xCoords(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yCoords(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
            If _rowIndex = centerIndex Then
                ' The first named word's point is red; every other point is gold, both at alpha
                ' 200.
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = FromArgb(200, 255, 0, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "A) " & words(_rowIndex)
            Else
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = FromArgb(200, 255, 215, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "B) " & words(_rowIndex)
            End If

            red = 0
            green = 0
            blue = 0

            PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = FromArgb(255, red, green, blue)
            PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = AnnotationInFront.ForeGround
            PrimaryChart.PeFont.GraphAnnotationTextSize = 1

            PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True

            _annotationTexts(_rowIndex) = words(_rowIndex)


        Next

        ' wordCount is replaced by a queried count. Link slots start at that value and the label
        ' loops below run to it, so if it differs from the number of words loaded, those loops
        ' cover a different set of entries.
        wordCount = 0
        AppUtilities.CommandText = ""
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, wordCount)
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The guarded command runs only when the column check fails.
        If Not AppUtilities.ColumnExists("", "") Then
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "" & wordCount & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "" & wordCount & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        tableName = ""
        If AppUtilities.TableExists(tableName) Then
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
        End If

        Dim linkTable As DataTable

        AppUtilities.CommandText = ""
        linkTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The array holds one value per link row; if there are no links, the bound is -1, the
        ' array is empty and the loops below do nothing.
        Dim relFreqs(linkTable.Rows.Count - 1) As Single

        'TABELLA DELLE FREQ RELATIVE
        For _rowIndex = 0 To linkTable.Rows.Count - 1
            ' Column 2 holds each link's frequency; columns 0 and 1 hold the 1-based positions of
            ' its two end words.
            relFreqs(_rowIndex) = linkTable.Rows(_rowIndex)(2)
        Next


        ' Ranks are computed against a frozen copy, because relFreqs is overwritten in place.
        ' Without the copy, later rows would be ranked against values that are already
        ' percentiles.
        Dim rawFreqs() As Single = CType(relFreqs.Clone(), Single())
        For _rowIndex = 0 To linkTable.Rows.Count - 1
            relFreqs(_rowIndex) = Convert.ToSingle(Statistics.PercentileRank(rawFreqs, rawFreqs(_rowIndex)))
        Next

        ' Link markers start right after the word slots. Each link uses three increments, so with
        ' wordCount 40, link 0 writes slots 40 and 41, slot 42 is skipped, and link 1 writes 43
        ' and 44.
        _annotationIndex = wordCount - 1

        For _rowIndex = 0 To linkTable.Rows.Count - 1

            _annotationIndex = _annotationIndex + 1


            ' The start marker sits at the coordinates of the word in column 0; those coordinates
            ' include the pinned positions set above.
            PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xCoords(CType(linkTable.Rows(_rowIndex)(0), Integer))
            PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yCoords(CType(linkTable.Rows(_rowIndex)(0), Integer))

            ' Links that touch the first named word at either end are drawn in dark orange; all
            ' others are drawn in medium blue.
            If linkTable.Rows(_rowIndex)(0) = centerIndex Or linkTable.Rows(_rowIndex)(1) = centerIndex Then


                ' The marker type follows the percentile band: 95 and above, 85 to under 95, 75 to
                ' under 85, 65 to under 75, 50 to under 65, and under 50. For example, a rank of
                ' 90 falls in the second band.
                If relFreqs(_rowIndex) >= 95 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                ElseIf relFreqs(_rowIndex) < 95 And relFreqs(_rowIndex) >= 85 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                ElseIf relFreqs(_rowIndex) < 85 And relFreqs(_rowIndex) >= 75 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                ElseIf relFreqs(_rowIndex) < 75 And relFreqs(_rowIndex) >= 65 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                ElseIf relFreqs(_rowIndex) < 65 And relFreqs(_rowIndex) >= 50 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                ElseIf relFreqs(_rowIndex) < 50 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 255, 140, 0)
                End If


            Else

                ' The bands and marker types are the same as in the branch above; only the colour
                ' differs.
                If relFreqs(_rowIndex) >= 95 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 89
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                ElseIf relFreqs(_rowIndex) < 95 And relFreqs(_rowIndex) >= 85 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 44
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                ElseIf relFreqs(_rowIndex) < 85 And relFreqs(_rowIndex) >= 75 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 43
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                ElseIf relFreqs(_rowIndex) < 75 And relFreqs(_rowIndex) >= 65 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 87
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                ElseIf relFreqs(_rowIndex) < 65 And relFreqs(_rowIndex) >= 50 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 38
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                ElseIf relFreqs(_rowIndex) < 50 Then
                    PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 39
                    PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 0, 0, 205)
                End If


            End If


            ' Link markers have no text and sit behind the word labels.
            PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty

            PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = AnnotationInFront.BackGround

            ' The end marker goes at the word in column 1 and always uses the same type and grey
            ' colour.
            _annotationIndex = _annotationIndex + 1
            PrimaryChart.PeAnnotation.Graph.X(_annotationIndex) = xCoords(CType(linkTable.Rows(_rowIndex)(1), Integer))
            PrimaryChart.PeAnnotation.Graph.Y(_annotationIndex) = yCoords(CType(linkTable.Rows(_rowIndex)(1), Integer))
            PrimaryChart.PeAnnotation.Graph.Type(_annotationIndex) = 45
            PrimaryChart.PeAnnotation.Graph.Color(_annotationIndex) = FromArgb(200, 170, 170, 170)
            PrimaryChart.PeAnnotation.Graph.Text(_annotationIndex) = String.Empty
            PrimaryChart.PeAnnotation.Graph.InFront(_annotationIndex) = AnnotationInFront.BackGround

            _annotationIndex = _annotationIndex + 1

        Next


        ' Sends "Move to top" to RunConditionalUpdate before the chart colours and annotation
        ' display are set.
        tableName = "Move to top"
        AppUtilities.RunConditionalUpdate(tableName)
        PrimaryChart.PeColor.GraphBackground = FromArgb(255, 255, 255, 255)

        PrimaryChart.PeColor.Desk = FromArgb(255, 255, 255, 255)


        PrimaryChart.PePlot.Option.GraphDataLabels = False

        ' Annotations are shown in front, the annotation menu is enabled and labels can be
        ' dragged; data-point labels stay off so only the annotation text appears.
        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeAnnotation.InFront = True
        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        PrimaryChart.PePlot.Option.GraphDataLabels = False

        PrimaryChart.PeAnnotation.Graph.Moveable = True

        Dim currentWeight As Double

        ' maxValue/minValue still hold the weight range from earlier, so this pass only confirms
        ' that range before font sizing.
        For _rowIndex = 1 To wordCount
            currentWeight = weights(_rowIndex)
            minValue = Min(minValue, currentWeight)
            maxValue = Max(maxValue, currentWeight)
        Next

        Dim fontSize As Double

        For _rowIndex = 1 To wordCount


            PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xCoords(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yCoords(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
            ' Font sizes run linearly from 1.2 at the lowest weight to 3.0 at the highest. For
            ' example, with min 2 and max 10, a weight of 6 gives 4/8 × 1.8 + 1.2 = 2.1. If all
            ' weights are equal, max - min is 0 and every label gets 1.2.
            If maxValue > minValue Then
                fontSize = (weights(_rowIndex) - minValue) / (maxValue - minValue) * 1.8 + 1.2
            Else
                fontSize = 1.2
            End If
            PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = CSng(fontSize)
            ' The prefix depends only on the sign of y: "A) " above the axis, "B) " below,
            ' whatever the sign of x. The pinned words have y = 0, so they keep the text from the
            ' first pass: the first named word keeps "A) " and the second keeps "B) ".
            If xCoords(_rowIndex) > 0 And yCoords(_rowIndex) > 0 Then
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "A) " & words(_rowIndex)
            End If
            If xCoords(_rowIndex) > 0 And yCoords(_rowIndex) < 0 Then
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "B) " & words(_rowIndex)
            End If
            If xCoords(_rowIndex) < 0 And yCoords(_rowIndex) > 0 Then
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "A) " & words(_rowIndex)
            End If
            If xCoords(_rowIndex) < 0 And yCoords(_rowIndex) < 0 Then
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = "B) " & words(_rowIndex)
            End If
            ' The first named word's label is red; every other label is navy.
            If centerIndex = _rowIndex Then

                red = 255
                green = 0
                blue = 0
            Else
                red = 0
                green = 0
                blue = 128
            End If
            PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = FromArgb(255, red, green, blue)
            PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = AnnotationInFront.ForeGround
            ' The text size is set to 1 inside the loop, but the value set after the loop is the
            ' one that takes effect.
            PrimaryChart.PeFont.GraphAnnotationTextSize = 1

            PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True

            _annotationTexts(_rowIndex) = words(_rowIndex)


        Next

        PrimaryChart.PeFont.GraphAnnotationTextSize = 90


        ' This foreground colour is overridden by black a few lines further down.
        PrimaryChart.PeColor.GraphForeground = FromArgb(255, 0, 0, 255)
        PrimaryChart.PeAnnotation.Graph.BackColor = FromArgb(200, 255, 255, 255)

        PrimaryChart.PeUserInterface.HotSpot.Data = False

        PrimaryChart.PeFont.Label.Bold = True


        PrimaryChart.PeColor.GraphForeground = FromArgb(255, 0, 0, 0)
        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True

        PrimaryChart.PeFont.Label.Font = "Arial"

        AppUtilities.CapitalizeWord(AppUtilities.Messages(599))
        AppUtilities.CapitalizeWord(AppUtilities.Messages(235))

        ' The custom menu entry joins three localized messages.
        Dim menuText As String = AppUtilities.Messages(599) & "" & AppUtilities.Messages(235) & "" & AppUtilities.Messages(883)


        PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = menuText

        PrimaryChart.PeUserInterface.HotSpot.Data = True


        ' The title puts the second name first ("SECOND vs FIRST").
        PrimaryChart.PeString.MainTitle = UCase(PreviousButton.Text) & " vs " & UCase(NextButton2.Text)

        PrimaryChart.PeFont.MainTitle.Font = ""
        PrimaryChart.PeFont.SizeTitleCntl = 0.8F
        PrimaryChart.PeFont.MainTitle.Bold = True

        PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide

        PrimaryChart.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

        'adesso piazzo le forzature

        Dim margin As Single = 40


        ' The axis limits already on the chart are read and widened by 40 units on each side, so
        ' labels near the edges stay inside the plot.
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinAndMax
        PrimaryChart.PeGrid.Configure.ManualMaxY = PrimaryChart.PeGrid.Configure.ManualMaxY + margin
        PrimaryChart.PeGrid.Configure.ManualMinY = PrimaryChart.PeGrid.Configure.ManualMinY - margin

        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinAndMax
        PrimaryChart.PeGrid.Configure.ManualMaxX = PrimaryChart.PeGrid.Configure.ManualMaxX + margin
        PrimaryChart.PeGrid.Configure.ManualMinX = PrimaryChart.PeGrid.Configure.ManualMinX - margin


        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False


        PrimaryChart.PeUserInterface.Allow.Maximization = True


        PrimaryChart.PeGrid.Option.ShowXAxis = ShowAxis.Empty
        PrimaryChart.PeGrid.Option.ShowYAxis = ShowAxis.Empty

        PrimaryChart.PeGrid.Option.ShowXAxis = ShowAxis.Empty
        PrimaryChart.PeGrid.Option.ShowYAxis = ShowAxis.Empty
        PrimaryChart.PeGrid.Option.ShowRYAxis = ShowAxis.Empty
        PrimaryChart.PeGrid.Option.ShowTXAxis = ShowAxis.Empty
        PrimaryChart.PeConfigure.BorderTypes = TABorder.NoBorder
        PrimaryChart.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        PrimaryChart.PeUserInterface.Scrollbar.ScrollingVertZoom = True

        ' The chart is refreshed and shown. After the image reset, the form is refreshed and the
        ' export and drag buttons are enabled, since they need a drawn map.
        PrimaryChart.Refresh()

        PrimaryChart.Visible = True

        PrimaryChart.PeAnnotation.Graph.Moveable = True

        ExportButton.Enabled = True


        PrimaryChart.Refresh()

        PrimaryChart.Visible = True

        PrimaryChart.PeFunction.ReinitializeResetImage()
        Visible = True
        Refresh()
        DragButton.Enabled = True
    End Sub

End Class
