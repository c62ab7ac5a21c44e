Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the commands for an accepted selection. Every caller has just set TimestampBuffer(13)
    ''' to 3 (ChartForm2.CooccurrenceClusters.vb:404/511, ChartForm2.WordMatrixAnalysis.vb:281, ChartForm2_Graphs.vb:232); in that
    ''' state the selection command Button8 is off and the table command on, as OnSubmitClick
    ''' (ChartForm2.CorrespondenceAnalysis.vb:139) and OnCommandClicked (ChartForm2.CommandsAndCsvExport.vb:25) set them. The callers
    ''' disable Button4, Button10 or PrimaryButton2 themselves afterwards.
    ''' </summary>
    Private Sub UpdateMenuState()
        GetButton8().Enabled = False
        GetTableButton().Enabled = True
    End Sub

    ''' <summary>
    ''' Called once per form by RenderChart (ChartForm2.WeightedWordMap.vb:352) when the Messages(1223) view
    ''' plots more than 20 labelled points. RenderChart sets no zooming, so the map gets the
    ''' framed zoom and the horizontal scroll zoom that the other word maps set on GraphSheet
    ''' (LoadChartData, ChartForm2.FactorScatterMap.vb:194/231; BuildChart, ChartForm2.GroupSubsetsMap.vb:298/309).
    ''' </summary>
    Private Sub InitializeChartExtras()
        GetGraphSheet().PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        GetGraphSheet().PeUserInterface.Allow.ZoomStyle = ZoomStyle.FramedRect
        GetGraphSheet().PeUserInterface.Scrollbar.ScrollingHorzZoom = True
        GetGraphSheet().Refresh()
    End Sub

    ''' <summary>
    ''' Puts the analysis list back on its first entry and selects the grid view, the way the
    ''' analysis runs end (ChartForm2_Graphs.vb:271-277): IsTrialMode is False while the list
    ''' and the radio buttons change, so their handlers stay quiet. Called by RefreshView and
    ''' BuildDataTables (ChartForm2.DictionaryCodification.vb:27, 31, 54, 360, 364) once the dictionary tables are
    ''' rebuilt and the wait panel is gone.
    ''' </summary>
    Private Sub ResetAnalysisView()
        AppUtilities.IsTrialMode = False
        AnalysisCombo.Text = AppUtilities.Messages(266)
        ChartViewRadio.ForeColor = Color.White
        GridViewRadio.ForeColor = Color.Yellow
        GridViewRadio.Checked = True
        AppUtilities.IsTrialMode = True
    End Sub

    ''' <summary>
    ''' The selection state left by the analysis runs: TimestampBuffer(13) is 3 once the user has
    ''' accepted the selection (RunAnalysis, ChartForm2_Graphs.vb:232) and 0 otherwise. It is
    ''' handed back through state and as the result; ExportButtonClick (ChartForm2.ResultsExport.vb:370,
    ''' 528) runs the analysis again only when it is 0.
    ''' </summary>
    Private Function CheckSelection(ByRef state As Integer) As Integer
        state = CInt(AppUtilities.TimestampBuffer(13))
        Return state
    End Function

    ''' <summary>
    ''' Readies the export of the transition matrix (ExportMatrix, ChartForm2.SequencesAndTransitions.vb:156). Button17
    ''' stays off while the options form is open; ExportMatrix enables it again on each of its
    ''' exits (ChartForm2.SequencesAndTransitions.vb:179, 291, 422). The four format choices of the options form are
    ''' labelled with the extensions ExportMatrix writes for RetryCount 1 to 4.
    ''' </summary>
    Private Sub PrepareExport()
        GetButton17().Enabled = False
        My.Forms.ExportOptionsForm.FormatOption1.Text = EnvironmentProbe.GetString(-354360857)
        My.Forms.ExportOptionsForm.FormatOption2.Text = EnvironmentProbe.GetString(-354360855)
        My.Forms.ExportOptionsForm.FormatOption3.Text = EnvironmentProbe.GetString(-354360836)
        My.Forms.ExportOptionsForm.FormatOption4.Text = EnvironmentProbe.GetString(-354360953)
    End Sub

End Class
