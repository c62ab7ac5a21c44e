' RefreshChart rebuilds the Pego graph as a bar chart with one point per data row and one subset
' per data column, each value shown as its share of that row's total. It first hides the other
' views and resets the control, takes point labels from a table when one exists and otherwise
' numbers them, then styles the chart and shows only the graph. ApplySelection either hands the
' work to UpdateChartData when the option box is checked, or rebuilds the graph sheet view: it
' runs table checks and an update, then renders, and may reset the counter arrays for the combo
' selection. Both methods share AppUtilities fields, chiefly FileIndex, ZoomLevel and CommandText,
' which is overwritten before each query.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm2
    Inherits Form

    Private Sub RefreshChart()

        GetDataGridView1().Visible = False
        Dim cgo As Integer
        cgo = AppUtilities.FileIndex
        ' A FileIndex above 30 only raises a message; the refresh goes on with the full row count.
        If cgo > 30 Then
            Dim message As String
            message = AppUtilities.Messages(647) & AppUtilities.Messages(266) & AppUtilities.Messages(146) & Str(AppUtilities.FileIndex) & EnvironmentProbe.dgh(-354375862) & AppUtilities.Messages(527)
            MsgBox(message)
        End If

        GetInfoPanel().Visible = False
        GetGraphControl().Visible = False
        GetPepcoControl().Visible = False
        GetGraphSheet().Visible = False
        GetChartControl().Visible = False


        ' Reinitialize and Reset clear the previous setup before Subsets (ZoomLevel, one per data
        ' column) and Points (FileIndex, one per row) are set again.
        GetGraphControl().PeFunction.Reinitialize()
        GetGraphControl().PeFunction.ReinitializeResetImage()


        GetGraphControl().PeFunction.Reset()


        GetGraphControl().PeData.Subsets = AppUtilities.ZoomLevel
        GetGraphControl().PeData.Points = AppUtilities.FileIndex

        Dim cgl As Short
        cgl = 0
        ' cgl flags whether the table named by _filePaths(1) exists; if it does, point labels come
        ' from column 1 of the query result, by row position.
        If AppUtilities.TableExists(_filePaths(1)) Then cgl = 1

        If cgl = 1 Then

            If AppUtilities.IsDirty = False Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354377550)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354377698)
            End If

            Dim cgm As DataTable
            cgm = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim cgn As Integer
            cgn = cgm.Rows.Count - 1
            cgo = 0
            Do While cgo <= cgn

                GetGraphControl().PeString.PointLabels(cgo) = cgm.Rows(cgo)(1)
                cgo = cgo + 1
            Loop

        Else


            ' Without that table, each label is a fixed prefix plus the row number; Trim removes
            ' the leading space that Str adds to positive numbers, so row 3 gets the prefix then
            ' "3".
            For _rowIndex = 1 To AppUtilities.FileIndex

                GetGraphControl().PeString.PointLabels(_rowIndex - 1) = EnvironmentProbe.dgh(-353933069) & Trim(Str(CDbl(Trim(_rowIndex))))

            Next _rowIndex

        End If

        ' Dt1 must hold at least FileIndex rows; data sits in columns 2 through ZoomLevel+1, and
        ' columns 0 and 1 are skipped.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354375842)
        Dim Dt1 As DataTable
        Dt1 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim s1 As Double
        Dim c As Integer
        Dim sum As Object

        Dim param() As Object
        Dim [byref]() As Boolean

        For _rowIndex = 1 To AppUtilities.FileIndex

            'calcolo totale della riga
            s1 = 0
            ' Each cell passes through a System.Math method chosen by name through late binding,
            ' with one by-ref argument; when the flag comes back set, the argument is written back
            ' into the row. The results add up to the row total s1.
            For c = 2 To AppUtilities.ZoomLevel + 1
                sum = Dt1.Rows(_rowIndex - 1)(c)
                param = New Object() {sum}
                [byref] = New Boolean() {True}
                sum = NewLateBinding.LateGet(Nothing, GetType(System.Math), EnvironmentProbe.dgh(-354047922), param, Nothing, Nothing, [byref])
                If [byref](0) Then Dt1.Rows(_rowIndex - 1)(c) = param(0)
                s1 = s1 + sum
            Next c

            'elementi in proporzione al totale della riga
            For c = 2 To AppUtilities.ZoomLevel + 1
                sum = Dt1.Rows(_rowIndex - 1)(c)
                param = New Object() {sum}
                [byref] = New Boolean() {True}
                sum = NewLateBinding.LateGet(Nothing, GetType(System.Math), EnvironmentProbe.dgh(-354047922), param, Nothing, Nothing, [byref])
                If [byref](0) Then Dt1.Rows(_rowIndex - 1)(c) = param(0)
                ' Y is indexed (subset, point), so column c maps to subset c-2. Results 2, 3 and 5
                ' give s1 = 10 and Y values 0.2, 0.3 and 0.5. A zero total yields 0 instead of a
                ' division by zero.
                GetGraphControl().PeData.Y(c - 2, _rowIndex - 1) = If(s1 = 0, 0.0, CDbl(sum / s1))
            Next

        Next _rowIndex

        Dim cgp As Short = AppUtilities.ZoomLevel
        For cgo = 0 To cgp - 1
            ' Subset labels are 1-based; Str keeps a leading space, so the first is the prefix
            ' then " 1".
            GetGraphControl().PeString.SubsetLabels(cgo) = EnvironmentProbe.dgh(-353938959) & Str(cgo + 1)
        Next cgo

        ChartHelpers.ApplyChartDefaults(GetGraphControl())

        ' Reinitialize runs again after the defaults, so the control takes in the new data and
        ' defaults before the bar method and style are set.
        GetGraphControl().PeFunction.Reinitialize()

        GetGraphControl().PePlot.Method = GraphPlottingMethod.Bar
        ' ApplyChartStyle takes an Object, so the control goes in as Object, is cast back to Pego
        ' and is stored again through SetGraphControl.
        Dim graph As Object = GetGraphControl()
        ApplyChartStyle(graph)
        SetGraphControl(CType(graph, Pego))
        ' Mid from position 4 drops the first three characters of message 720; "abcdef" becomes
        ' "def".
        GetGraphControl().PeString.MainTitle = AppUtilities.Messages(266) & EnvironmentProbe.dgh(-354060952) & Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) & EnvironmentProbe.dgh(-353939067)
        GetGraphControl().PePlot.Option.GradientBars = 8
        GetGraphControl().PePlot.DataShadows = DataShadows.ThreeDimensional

        GetGraphControl().PeFont.MainTitle.Font = EnvironmentProbe.dgh(-354030512)
        GetGraphControl().PeFont.SizeTitleCntl = 80 / 100
        GetGraphControl().PeFont.MainTitle.Bold = True

        GetGraphControl().PeUserInterface.Dialog.PlotCustomization = True
        GetGraphControl().PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        GetGraphControl().PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        GetGraphControl().PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        GetGraphControl().PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        GetPepcoControl().Visible = False
        GetGraphSheet().Visible = False
        GetChartControl().Visible = False


        ' When IsAnimated is set, the desk and the graph background are both forced to white.
        If AppUtilities.IsAnimated = True Then
            GetGraphControl().PeColor.Desk = Color.White
            GetGraphControl().PeColor.GraphBackground = Color.White
        End If

        GetGraphControl().Visible = True


        AppUtilities.StartIndex = 3

    End Sub

    Private Sub ApplySelection()

        ' These buttons are disabled first; Button16 is enabled again at the end on both branches.
        GetButton16().Enabled = False
        GetButton17().Enabled = False
        GetButton18().Enabled = False
        GetButton19().Enabled = False
        TertiaryButton.Enabled = False


        ColumnCount = 0
        Dim cns As Short
        Dim zzz As Integer
        Dim dee As Short
        Dim qqq As DataTable

        ' The checked option takes the chart-control path: the timer stops and UpdateChartData
        ' supplies the data.
        If GetOptionCheckBox().Checked = True Then
            RefreshTimer.Enabled = False
            GetChartControl().Visible = True
            GetGraphSheet().Visible = False
            UpdateChartData()

        Else
            GetChartControl().Visible = False
            SelectionCombo.Text = EnvironmentProbe.dgh(-354036422)
            ' The title label is set to message 266, with a render only if it changed; RenderChart
            ' runs again below after the table update.
            If GetTitleLabel().Text <> AppUtilities.Messages(266) Then
                GetTitleLabel().Text = AppUtilities.Messages(266)
                RenderChart()
            End If

            GetGraphSheet().Visible = True

            RefreshTimer.Enabled = False

            AppUtilities.Labels(7) = String.Empty
            ' TimestampBuffer(13) = 3 switches the buttons to a stop-only state and closes
            ' WaitDialog.
            If AppUtilities.TimestampBuffer(13) = 3 Then
                GetButton8().Enabled = False
                GetStopButton().Enabled = True
                GetButton4().Enabled = False
                GetButton10().Enabled = False
            End If

            If AppUtilities.TimestampBuffer(13) = 3 Then My.Forms.WaitDialog.Close()


            GetButton17().Enabled = False
            GetButton15().Enabled = False
            SecondaryButton.Enabled = False
            GetButton17().Enabled = False
            GetButton18().Enabled = False
            GetButton19().Enabled = False
            TertiaryButton.Enabled = False
            TertiaryButton.Enabled = False

            ' IsEnabled is set before RunConditionalUpdate, and the follow-up query reads it
            ' afterwards, so a change made during the update decides whether that query runs. cgt
            ' records whether the table existed before the update.
            AppUtilities.IsEnabled = True

            Dim cgt As Short
            cgt = 0
            If AppUtilities.TableExists(EnvironmentProbe.dgh(-354041272)) Then cgt = 1

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041154))

            If cgt = 1 And AppUtilities.IsEnabled = True Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354047533)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            RenderChart()

            GetButton19().Enabled = False
            GetButton18().Enabled = False
            TertiaryButton.Enabled = False

            ' _isLoading stays True through the selection-dependent section and is cleared further
            ' down.
            _isLoading = True

            AppUtilities.Labels(5) = SelectionCombo.Text
            If SelectionCombo.Text <> EnvironmentProbe.dgh(-354036422) Then

                GetGraphSheet().PeString.MainTitle = EnvironmentProbe.dgh(-354375877) & UCase(SelectionCombo.Text)

                cns = 0
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354375979) & AppUtilities.Labels(11) & EnvironmentProbe.dgh(-354376043) & AppUtilities.Labels(11) & EnvironmentProbe.dgh(-354376001)
                qqq = AppUtilities.FillDataTable(AppUtilities.CommandText)
                dee = qqq.Rows.Count
                ' cns counts 1-based and stops at the first row whose column 1, trimmed, matches
                ' the combo text; if no row matches, the loop leaves cns at dee+1.
                For cns = 1 To dee

                    If Trim(CStr(qqq.Rows(cns - 1)(1))) = Trim(SelectionCombo.Text) Then Exit For

                Next cns

            End If

            If AppUtilities.Labels(5) <> SelectionCombo.Text Then

                AppUtilities.Labels(5) = SelectionCombo.Text

                ColumnCount = 0

                ' Values is cleared as a FileIndex by FileIndex grid and _pointCounts per row,
                ' both indexed from 1.
                For _rowIndex = 1 To AppUtilities.FileIndex
                    For zzz = 1 To AppUtilities.FileIndex

                        Values(_rowIndex, zzz) = 0

                        _pointCounts(_rowIndex) = 0

                    Next zzz

                Next _rowIndex

                If SelectionCombo.Text <> EnvironmentProbe.dgh(-354036422) Then

                    'ricreazione vettore contatori
                    ColumnCount = _baseIndices(cns)
                    ' ColumnCount and _rowCount2 are restored from _baseIndices and _baseOffsets
                    ' at the cns found above; with the default combo text, ColumnCount stays 0.
                    _rowCount2 = _baseOffsets(cns)

                End If

            End If

            GetGraphSheet().Visible = True
            GetChartControl().Visible = False

            _isLoading = False

            GetButton16().Enabled = True

        End If


        ' Button16 ends enabled on both branches.
        GetButton16().Enabled = True

    End Sub

End Class
