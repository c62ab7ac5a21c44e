''' <summary>
''' Plots a table of simulated values as a 3D scatter chart and then animates it over time steps.
''' gTabella holds one row per chart subset (one per RIGHE row) and one column per time step.
''' RebuildChart runs on load and reads the RIGHE and COLONNE tables. It fills gTabella from TEMP_
''' when AppUtilities.IsRecording is set, or from COLONNE otherwise, plots steps 0 to 50 and starts
''' AnimationTimer with CurrentFrame at 50. Each tick advances CurrentFrame, sends that column to
''' the chart, recolours the subsets and moves IndexSpinner to it. The play, pause, faster and
''' slower buttons drive the same timer, and the details handler queries the text for the step shown
''' in IndexSpinner.
''' </summary>
Public NotInheritable Class MainForm14
#Region "variables"
    Public Marker As Int16
    ''' <summary>
    ''' Second index of gTabella last sent to the chart. RebuildChart sets it to 50 because steps 0
    ''' to 50 are plotted up front, so the first tick shows step 51.
    ''' </summary>
    Public CurrentFrame As Integer
    ''' <summary>
    ''' Counts every tick since RebuildChart, including ticks after the last frame when nothing is
    ''' drawn.
    ''' </summary>
    Public TickCount As Integer
    ''' <summary>
    ''' Number of COLONNE rows with ID above 2. It bounds CurrentFrame, IndexSpinner and the second
    ''' dimension of gTabella.
    ''' </summary>
    Private Ncolonna_max As Integer
    Public Values(202500) As Integer

    ''' <summary>
    ''' Indexed (subset 0..nrighe, step 0..Ncolonna_max). Filled by RebuildChart and read by each
    ''' tick.
    ''' </summary>
    Private gTabella(,) As Single

    Dim rand As New Random

    ''' <summary>
    ''' Index of the last subset, one less than the RIGHE row count: 3 rows give 2.
    ''' </summary>
    Dim nrighe As Integer

    ''' <summary>
    ''' Timer interval in milliseconds, kept between 2 and 1500 by the faster and slower buttons.
    ''' </summary>
    Dim Tmr As Single

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OnLoad(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form to the left edge at full working-area width, covering the lower two
        ' thirds: a 900-pixel working area gives Top 300 and Height 600.
        Me.Left = 0

        Me.Text = UCase(AppUtilities.DomainName) & " - 3D plot"
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 3
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 2 / 3

        Call RebuildChart()
    End Sub

    Private Sub OnSize(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Returns while GraphControl does not exist yet. Otherwise the chart is stretched over the
        ' whole client area.
        If GraphControl Is Nothing Then Return

        '---size and center the pe3do control
        GraphControl.Left = 0
        GraphControl.Top = 0
        GraphControl.Width = ClientSize.Width
        GraphControl.Height = ClientSize.Height
    End Sub

    Public Sub RebuildChart()
        '---disable timer until graph is loaded and ready
        AnimationTimer.Enabled = False

        Dim R, G, B As Short

        '------------------------------------------------------------------------------------------------
        '---clear out the pe3do functions to eliminate any existing particle instances as well
        If GraphControl Is Nothing Then Return
        ' Reset runs before any data is set, so nothing from an earlier build survives a rebuild.
        GraphControl.PeFunction.Reset()
        GraphControl.PePlot.PolyMode = Gigasoft.ProEssentials.Enums.PolyMode.Scatter

        InfoTextBox.Height = 450
        InfoTextBox.Text = String.Empty
        '------------------------------------------------------------------------------------------------

        ClearButton.Top = InfoTextBox.Top + InfoTextBox.Height + 10
        NButton2.Top = ClearButton.Top + ClearButton.Height + 10
        IndexSpinner.Minimum = 0
        IndexSpinner.Maximum = 11


        'righe della tabella in cui c'è il numero delle osservazioni simulate CL
        Dim DR_TEMP As DataTable

        AppUtilities.CommandText = "SELECT * FROM RIGHE ORDER BY ID"
        DR_TEMP = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' nrighe is the last zero-based subset index, so the loops below run nrighe + 1 times,
        ' once per RIGHE row.
        nrighe = (DR_TEMP.Rows.Count - 1)

        ' One more subset than there are RIGHE rows. The labels fill indexes 1..Count and index 0
        ' gets "0": with 3 rows, labels 1 to 3 come from the second column of each row.
        GraphControl.PeData.Subsets = nrighe + 2
        For i = 1 To DR_TEMP.Rows.Count  ' separo su escluso per poter utilizzare i vari subsets, 0 x test dei grigi, 1 come stile puntuazione 2 x legenda
            Dim attributiCA As String = DR_TEMP.Rows(i - 1).Item(1)
            GraphControl.PeString.SubsetLabels(i) = Str(i) & ")" & attributiCA
        Next
        GraphControl.PeString.SubsetLabels(0) = "0" ' Azzeramento della label dei subset index = 0
        GraphControl.PeLegend.Location = Gigasoft.ProEssentials.Enums.LegendLocation.Left

        'nrighe delle colonne che mi identificano il numero delle osservazioni simulate
        Dim dr_temp_nome As DataTable

        AppUtilities.CommandText = "SELECT * FROM COLONNE WHERE ID > 2"
        dr_temp_nome = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Ncolonna_max = (dr_temp_nome.Rows.Count)  ' - 1) va messo solo per l'array che parte da 0
        IndexSpinner.Minimum = 0
        IndexSpinner.Maximum = Ncolonna_max
        ' IndexSpinner.Value = 1 needs Ncolonna_max to be at least 1, or setting it throws.
        IndexSpinner.Value = 1

        Dim DR_TEMP_ARRAY As DataTable
        ' Both bounds are inclusive, so CurrentFrame may reach Ncolonna_max without leaving the
        ' array.
        ReDim gTabella(nrighe, Ncolonna_max)

        If AppUtilities.IsRecording Then
            Dim updateCommand As String = String.Empty
            ' The command string passed here is empty.
            Call AppUtilities.RunConditionalUpdate(updateCommand)

            AppUtilities.CommandText = "SELECT * FROM TEMP_"
            DR_TEMP_ARRAY = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For ii = 0 To (DR_TEMP_ARRAY.Rows.Count - 1)
                ' Each TEMP_ row holds a one-based subset, a one-based step and a value: the row
                ' (2, 5, 0.37) sets gTabella(1, 4) = 0.37.
                gTabella((DR_TEMP_ARRAY.Rows(ii)(0) - 1), (DR_TEMP_ARRAY.Rows(ii)(1) - 1)) = (DR_TEMP_ARRAY.Rows(ii)(2))
            Next

            'popolo array gTabella da Temp_PLS
            For ncolonna = 0 To nrighe
                ' Only steps 0 to 50 are plotted here, with X = step + 1 and Z = subset + 1. Later
                ' steps appear through the timer.
                For nriga = 0 To 50
                    GraphControl.PeData.X(ncolonna, nriga) = nriga + 1
                    GraphControl.PeData.Y(ncolonna, nriga) = gTabella(ncolonna, nriga)
                    GraphControl.PeData.Z(ncolonna, nriga) = ncolonna + 1
                Next nriga
            Next ncolonna
        Else
            GraphControl.PeData.Points = 51
            'pe3do PER OGNI SUBSET
            Dim Rv As New Random

            For ncolonna = 0 To nrighe
                For nriga = 0 To 50
                    GraphControl.PeData.X(ncolonna, nriga) = nriga + 1
                    ' COLONNE is read transposed: row nriga is a time step, and columns from index
                    ' 2 onward are the subsets in order.
                    GraphControl.PeData.Y(ncolonna, nriga) = dr_temp_nome.Rows(nriga)(ncolonna + 2)
                    gTabella(ncolonna, nriga) = dr_temp_nome.Rows(nriga)(ncolonna + 2)
                    GraphControl.PeData.Z(ncolonna, nriga) = ncolonna + 1
                Next nriga
            Next ncolonna

            For ncolonna = 0 To nrighe
                ' Steps 51 and later are only stored for the animation. A DBNull is replaced by 0,
                ' and the replacement is also written back into the DataTable.
                For nriga = 51 To (Ncolonna_max - 1)
                    If IsDBNull(dr_temp_nome.Rows(nriga)(ncolonna + 2)) Then dr_temp_nome.Rows(nriga)(ncolonna + 2) = 0
                    gTabella(ncolonna, nriga) = dr_temp_nome.Rows(nriga)(ncolonna + 2)
                Next nriga
            Next ncolonna
        End If

        GraphControl.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
        GraphControl.PeGrid.Configure.YAxisWholeNumbers = False

        ' Y is fixed to 0..1. Z spans 0 to nrighe + 1, covering the subset + 1 values used as Z.
        GraphControl.PeGrid.Configure.ManualMinY = 0.0#
        GraphControl.PeGrid.Configure.ManualMaxY = 1.0#
        GraphControl.PeGrid.Configure.ManualMinZ = 0.0#
        GraphControl.PeGrid.Configure.ManualMaxZ = nrighe + 1

        GraphControl.PeGrid.Configure.AutoMinMaxPadding = 0

        ' Random colours go to indexes 1 to nrighe + 2. Index 0 is then forced to black.
        For j = 1 To nrighe + 2
            Call ChartHelpers.PickUniqueRandomValues(nrighe, R, G, B)
            GraphControl.PeColor.SubsetColors(j) = System.Drawing.Color.FromArgb(255, R, G, B)
        Next j
        GraphControl.PeColor.SubsetColors(0) = System.Drawing.Color.FromArgb(255, 0, 0, 0) ' Set nullo il valore di default

        ' LA LEGENDA DEVE COMINCIARE DAL 2,SUBSET 0 E 1 DEVONO RIMANERE LEGATI AI TEST DI GRIGI, SUBSET 0 X ASSEGNARE IL COLORE BIANCO X LA VISIBILITA
        For j = 1 To nrighe + 2
            ' The legend lists subsets 0 to nrighe + 1 in index order.
            GraphControl.PeLegend.SubsetsToLegend(j - 1) = j - 1
        Next

        ' Str adds a leading space to positive numbers: 120 steps and 5 rows give " 120Simulated
        ' observations on  5 Attributes...".
        GraphControl.PeString.MainTitle = Str(Ncolonna_max) & "Simulated observations on " & Str((nrighe) + 1) & " Attributes CA over all the  virtual time "

        If AppUtilities.IsRecording = False Then
            GraphControl.PeString.SubTitle = "Attributes CA over all the  virtual time"
        Else
            GraphControl.PeString.SubTitle = "Subjects MA over all the  virtual time"
        End If

        GraphControl.PeUserInterface.Scrollbar.ViewingHeight = 1
        GraphControl.PeUserInterface.Scrollbar.DegreeOfRotation = 211  ' *** rotazione del grafico sullo scroll del tempo
        '
        GraphControl.PePlot.Method = Gigasoft.ProEssentials.Enums.ThreeDGraphPlottingMethod.Three

        GraphControl.PePlot.Allow.Area = True
        GraphControl.PeUserInterface.RotationDetail = Gigasoft.ProEssentials.Enums.RotationDetail.FullDetail

        GraphControl.PeUserInterface.Allow.Rotation = False
        GraphControl.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
        GraphControl.PeFont.Fixed = True

        GraphControl.PeColor.BitmapGradientMode = False
        GraphControl.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.DarkInset
        GraphControl.PeColor.XZBackColor = System.Drawing.Color.FromArgb(255, 0, 0, 0) ' Set nullo il valore di default
        GraphControl.PeColor.YBackColor = System.Drawing.Color.FromArgb(255, 0, 0, 0)

        GraphControl.PePlot.Option.ZDistance = -23.0F

        '-------Optimize Properties For Purposes of This VB.NET Example-----------------------------------
        GraphControl.PeConfigure.PrepareImages = True
        GraphControl.PeUserInterface.Allow.FocalRect = False
        GraphControl.PeConfigure.CacheBmp = True           'Aumenta le performance
        GraphControl.PeConfigure.ImageAdjustLeft = 50      'Sopratutto sul primo grafico
        GraphControl.PeConfigure.ImageAdjustRight = 50
        GraphControl.PeConfigure.ImageAdjustBottom = 50    'Per nasconde numeri su grafico
        GraphControl.PeConfigure.TextShadows = Gigasoft.ProEssentials.Enums.TextShadows.Shadows
        GraphControl.PeFont.MainTitle.Bold = True
        GraphControl.PeFont.SubTitle.Bold = True
        GraphControl.PeFont.Label.Bold = True
        GraphControl.PeSpecial.DpiX = 600
        GraphControl.PeSpecial.DpiY = 600  'Aumenta sensibile qualita immagine su pdf
        'x ridisegnare il grafico a ogni passo del timer
        GraphControl.PeConfigure.RenderEngine = Gigasoft.ProEssentials.Enums.RenderEngine.Gdi

        'abilito mouse hot spot per selezionare anche i nomi dei subsets
        GraphControl.PeUserInterface.HotSpot.Data = True
        GraphControl.PeUserInterface.HotSpot.GraphAnnotation = True
        ' abilita l'annotazione x il punto
        GraphControl.PeAnnotation.Show = True
        GraphControl.PeGrid.Option.ShowYAxis = Gigasoft.ProEssentials.Enums.ShowAxis.All
        GraphControl.PeGrid.Option.ShowXAxis = Gigasoft.ProEssentials.Enums.ShowAxis.All
        GraphControl.PeUserInterface.HotSpot.GridNumberX = True
        GraphControl.PeGrid.Configure.ManualXAxisTicknLine = True
        GraphControl.PeGrid.Configure.ManualZAxisTicknLine = True

        'imposto le titolazioni degli assi x,y,x da visualizzare sopra al grafico
        GraphControl.PeString.XAxisLabel = "CSS code"
        GraphControl.PeString.YAxisLabel = "Sim.varoables"
        GraphControl.PeString.ZAxisLabel = "Vir.time"
        ' CurrentFrame starts at 50, the last step plotted above, so the first tick adds step 51.
        TickCount = 0
        CurrentFrame = 50

        Tmr = 200

        ' The interval is set before enabling. The WinForms timer ticks through the message loop,
        ' so no tick runs before this method finishes.
        AnimationTimer.Interval = Tmr
        AnimationTimer.Enabled = True

        '---clear existing data and reinitialize the graph
        GraphControl.PeFunction.ReinitializeResetImage()

        Me.Visible = True
        '------------------------------------------------------------------------------------------------
    End Sub

    Private Sub AnimationTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnimationTimer.Tick
        CurrentFrame += 1
        TickCount += 1

        ' Past the last step the timer keeps running, but a tick only increments the counters.
        If CurrentFrame > Ncolonna_max Then
        Else

            ' Each array holds one entry per subset: the frame index, that subset's value at this
            ' step, and subset + 1 matching the Z values from RebuildChart.
            Dim y(nrighe) As Single
            Dim w(nrighe) As Single
            Dim x(nrighe) As Single
            For ncolonna = 0 To nrighe
                x(ncolonna) = CurrentFrame
                w(ncolonna) = ncolonna + 1
                y(ncolonna) = gTabella(ncolonna, CurrentFrame)

            Next ncolonna
            ' The three arrays go to the chart through its low-level property setter on the chart
            ' handle.
            Gigasoft.ProEssentials.Api.PEvsetW(GraphControl.PeSpecial.HObject, 3276, y, 1)
            Gigasoft.ProEssentials.Api.PEvsetW(GraphControl.PeSpecial.HObject, 3658, x, 1)
            Gigasoft.ProEssentials.Api.PEvsetW(GraphControl.PeSpecial.HObject, 4049, w, 1)

            ' randomize
            Dim randomGenerator As New Random

            ' Rnd(-1) followed by Randomize(0) reseeds to the same point every tick. The draws
            ' below therefore give each subset the same colour on every frame.
            Rnd(-1)
            Randomize(0)

            ' Processo di randomizzazione delle 3 componenti dei colori RGB per colorare i vari subsets
            ' ai subsets cui punti dati sono stati assegnati 0 non applico un colore ma assegno nullo il colore

            For ncolonna = 1 To nrighe
                ' *** Ordine di importanza  R, G, B
                Dim X5 As Single = Int(Rnd() * 200)
                Dim X1 As Single = Int(Rnd() * 200)
                Dim X3 As Single = Int(Rnd() * 200)

                GraphControl.PeColor.SubsetColors(ncolonna) = System.Drawing.Color.FromArgb(255, X5, X1, X3)
            Next
            ' abilita un dato in una m.q. senza colovarlo
            Me.GraphControl.PeUserInterface.HotSpot.Data = True
            GraphControl.PeUserInterface.HotSpot.GraphAnnotation = True
            GraphControl.PeUserInterface.Allow.Rotation = False

            ' ResetImage then Refresh rebuilds and repaints the chart with the data just set.
            GraphControl.PeFunction.ResetImage(0, 0)
            GraphControl.Refresh()

            ' CurrentFrame is at most Ncolonna_max in this branch, so it fits the spinner range
            ' set in RebuildChart.
            IndexSpinner.Value = CurrentFrame
            IndexSpinner.Update()
        End If
    End Sub

    '--inserimento gridnumberevent per spostarmi sulla finestra visualizzatrice dati -----------------------
    Private Sub XAxisLabel(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.GridNumberEventArgs) Handles GraphControl.PeGridNumber
        ' posizionamento sui dati
        ' se xr = 0 passare il numero riga X selezionato su Y se xr=1 passare il numero colonna Y su X
        Dim ax As Integer = e.AxisIndex          ' xAxis = 0, yAxis = 1, zAxis = 2.
        ' Clicking a grid number pauses the animation, moves IndexSpinner to that value and shows
        ' its details. A value outside the spinner range makes the Value assignment throw.
        Dim gv As Integer = e.GridValue
        Call btBackGroundTremblingOFF_Click(Nothing, Nothing)
        IndexSpinner.Value = gv
        Call nControllo_Click(Nothing, Nothing)
    End Sub

    '-----Output gridnumberevent ---------------------------

    Private Sub nControllo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsButton.Click
        ' The spinner holds a zero-based step and the tables use one-based ids: spinner 0 queries
        ' Colonne id 1.
        Dim aa As Decimal = IndexSpinner.Value
        aa = aa + 1

        AppUtilities.CommandText = "SELECT MCode FROM  Colonne INNER JOIN versioni ON Colonne.IDC = versioni.IDV WHERE    ( versioni.aggiuntiva =  'vstart')  AND [Colonne].[id] = '" & aa & "'"
        Dim strMsg As String
        Dim valorecolonna As String
        Dim attributesm As String
        Dim valoreattributo As String
        Dim rs As DataTable
        Dim mcode As String = String.Empty
        ' mcode stays empty when the query returns nothing, so the message below then ends with a
        ' blank line.
        Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, mcode)

        attributesm = String.Empty
        valoreattributo = String.Empty

        ' The attribute name column is queried only when Labels(39) names one. Otherwise
        ' attributesm stays empty.
        If AppUtilities.Labels(39) <> String.Empty Then
            AppUtilities.CommandText = "SELECT " & AppUtilities.Labels(39) & " FROM  Colonne INNER JOIN versioni ON Colonne.IDC = versioni.IDV WHERE    ( versioni.aggiuntiva =  'vstart')  AND [Colonne].[id] = '" & aa & "'"
            attributesm = String.Empty
            Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, attributesm)
        End If

        AppUtilities.CommandText = "SELECT * FROM tlbsimulast where VSTART='" & aa & "'"
        rs = AppUtilities.FillDataTable(AppUtilities.CommandText)

        valorecolonna = String.Empty

        If rs.Rows.Count >= 1 Then
            ' The third column of the first matching tlbsimulast row becomes the X text and the
            ' key for the VALUE lookup.
            valorecolonna = CStr(rs.Rows(0)(2))
            ' mostro il valore della variabile CA
            AppUtilities.CommandText = "SELECT VALUE FROM tlbsimulast where id='" & Replace(valorecolonna, "'", "''") & "' AND VSTART='" & aa & "'"
            AppUtilities.LoadFactor = 0.0#
            Call AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
            ' The value is rounded to four decimals, then Str gives it a leading space: 0.123456
            ' becomes " .1235". LoadFactor is cleared afterwards so the next query starts from 0.
            valoreattributo = Str(CDbl(Format(AppUtilities.LoadFactor, "F4")))
            AppUtilities.LoadFactor = 0
        Else
            valorecolonna = "No Value"
        End If

        strMsg = "virtualtime"
        If valorecolonna = "No Value" Then
            ' Without a match, the message shows "No Value" for X and leaves out the Y part.
            strMsg = strMsg & " = " & Str(aa - 1) & ", " & attributesm & "(X) =" & valorecolonna & vbCrLf
        Else
            strMsg = strMsg & " = " & Str(aa - 1) & ", " & attributesm & "(X) =" & valorecolonna & ", (Y) =" & valoreattributo & vbCrLf
        End If

        ' At most the first 600 characters of mcode are shown.
        strMsg = strMsg & vbCrLf & Strings.Left(mcode, 600) & vbCrLf
        InfoTextBox.Text = strMsg
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        InfoTextBox.Text = String.Empty
    End Sub

    Private Sub DeviceChartMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        ' Pauses the animation first, then opens the chart's popup menu only while the chart is
        ' visible.
        Call btBackGroundTremblingOFF_Click(Nothing, Nothing)
        If GraphControl.Visible = False Then Exit Sub
        'x rendere visibile la barra di pan
        GraphControl.PeFunction.Dialog.PopupMenu(1, 1)
    End Sub

    Private Sub NTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton2.Click
        AppUtilities.CommandText = "SELECT * FROM COLONNE ORDER BY Id"
        Dim DR_TEMP As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' FileIndex receives the COLONNE row count before the export.
        AppUtilities.FileIndex = DR_TEMP.Rows.Count
        ' COLONNE must have a column named "z". It is shown and exported under the name CSS.
        DR_TEMP.Columns("z").ColumnName = "CSS"
        ' DataSource is cleared before Rows.Clear, because clearing rows of a bound DataGridView
        ' throws.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = DR_TEMP

        Dim exportName As String = String.Empty
        Dim grid As DataGridView = DataGrid
        ' The grid is exported with an empty name.
        Call AppUtilities.ExportGridToDelimited(grid, exportName)
    End Sub

    ''' <summary>
    ''' Stop keeps CurrentFrame, so playing again resumes from the same step.
    ''' </summary>
    Private Sub btBackGroundTremblingOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseIcon.Click

        '----------------------------------------------------------------------------------------------
        'Pause Back ground
        AnimationTimer.Stop()

        '----------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Restarts ticking from the current CurrentFrame. After the last step this only increments the
    ''' counters.
    ''' </summary>
    Private Sub BtBackGroundTrembling_ON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayIcon.Click


        '----------------------------------------------------------------------------------------------
        'Start back ground
        AnimationTimer.Start()

    End Sub

    ''' <summary>
    ''' Halving from 200 gives 100, 50, 25, 12.5, 6.25, 3.125, then the floor of 2. The Integer
    ''' Interval rounds these, for example 12.5 to 12.
    ''' </summary>
    Private Sub NButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FasterIcon.Click
        Tmr = Tmr / 2.0#
        If Tmr < 2.0# Then Tmr = 2.0#
        AnimationTimer.Interval = Tmr

    End Sub

    ''' <summary>
    ''' Doubling from 200 gives 400 and 800, then the cap of 1500.
    ''' </summary>
    Private Sub NButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowerIcon.Click
        Tmr = Tmr + Tmr

        If Tmr > 1500.0# Then Tmr = 1500.0#
        AnimationTimer.Interval = Tmr

    End Sub
End Class
