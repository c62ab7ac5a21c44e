Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the analysis named by the sender's Text. The gallery (ChartForm4.GalleryMenu.vb:151, 180, 193,
    ''' 219, 229, 236) puts Messages(672), 1149, 1247 or 1360 on SettingToggle before the call;
    ''' these are the analyses that OnRunClick (ChartForm4.CommandButtons.vb:7) picks from AnalysisComboBox,
    ''' so the choice goes into that list and OnRunClick runs it, as OnComputeClick does.
    ''' </summary>
    Private Sub Options_Dialog(ByVal sender As Object, ByVal e As EventArgs)
        AnalysisComboBox.Text = CType(sender, Control).Text
        OnRunClick(AnalysisComboBox, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the split table for the normal (not read-only) maps: RenderChart
    ''' (ChartForm4.CorrespondenceMap.vb:83) and BuildGraph (ChartForm4.FactorScatterGraph.vb:256) call it where the read-only path
    ''' drops and refills the same table. The table is dropped and filled again with the two
    ''' columns the read-only path writes, from the query that IsLocked and the variables-in-lines
    ''' table pick (the same choice BuildGraph makes for its counts and ChartForm2.BuildChart
    ''' makes for the same table).
    ''' </summary>
    Private Sub PrepareSplitTables()
        Dim splitTable, splitCopy As DataTable
        Dim newRow As DataRow
        Dim inLines As Short

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041298))

        inLines = 0
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) Then inLines = 1
        If AppUtilities.IsLocked Then
            If inLines = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354044829) Else AppUtilities.CommandText = EnvironmentProbe.GetString(-354044378)
        Else
            If inLines = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354044045) Else AppUtilities.CommandText = EnvironmentProbe.GetString(-354043512)
        End If
        splitTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        splitCopy = New DataTable
        splitCopy.Columns.Add(EnvironmentProbe.GetString(-354027581))
        splitCopy.Columns.Add(EnvironmentProbe.GetString(-354029726))
        For _rowIndex = 1 To splitTable.Rows.Count
            newRow = splitCopy.NewRow
            newRow.Item(EnvironmentProbe.GetString(-354027581)) = splitTable.Rows(_rowIndex - 1).Item(0)
            newRow.Item(EnvironmentProbe.GetString(-354029726)) = splitTable.Rows(_rowIndex - 1).Item(1)
            splitCopy.Rows.Add(newRow)
        Next

        AppUtilities.BulkCopyValue(splitCopy, EnvironmentProbe.GetString(-354041298))
    End Sub

End Class
