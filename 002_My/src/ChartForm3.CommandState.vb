Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the delete and confirm commands only while the results table exists: the state
    ''' ExportReportClick leaves them in (ChartForm3.CoExistenceTables.vb:607-617) and OpenHiddenDialog checks
    ''' with the same table (ChartForm3.ClassificationGrids.vb:424). RefreshItems calls it before and after the
    ''' chart reload (ChartForm3.SearchReportAndCosine.vb:323, 345), so the buttons follow the table.
    ''' </summary>
    Private Sub UpdateCommandState(ByVal sender As Object, ByVal e As EventArgs)
        If AppUtilities.TableExists(logs(9, 15)) = False Then
            DeleteButton.Enabled = False
            ConfirmButton.Enabled = False
        Else
            DeleteButton.Enabled = True
            ConfirmButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Gallery item 10 at level 1 (ChartForm3.GallerySelection.vb:121) first draws the selection map through
    ''' HandleCommandClick (FormatBox set to Messages(1309), which runs LoadChartData4), then
    ''' calls this. When the map is shown the grid is hidden and the chart area shown, as the
    ''' same gallery does after LoadChartData3 (ChartForm3.GallerySelection.vb:48-50). When HandleCommandClick
    ''' stopped early the view is left as it is.
    ''' </summary>
    Private Sub OnCheckDocumentsClick(ByVal sender As Object, ByVal e As EventArgs)
        If PrimaryChart.Visible = True Then
            DataGrid.Visible = False
            MarginPanel.Visible = True
        End If
    End Sub

End Class
