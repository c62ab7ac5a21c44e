''' <summary>
''' Fills a two-column list from the SQL query held in AppUtilities.CommandText when it loads, lets
''' the user check at most one row, and on confirmation copies that row's first-column text into
''' AppUtilities.Labels(19), then closes. Labels(19) is emptied on load, so it stays empty if the
''' form is closed without a confirmed choice. CommandText has to be set before the form is shown,
''' and it is reset to empty once read.
''' </summary>
Friend Class SelectionForm
    Private TimeSliceWindow As Integer
    Private NegationCue As Short
    Private Values_Categorized_By As String
    Private TargetCharStartPosition As Integer
    Private TargetCharEndPosition As Integer
    Private TargetRecordPosition As Integer
    Private ToInsertPosition As Integer
    Private lw_i1 As Integer
    Private LeftBound As Integer
    Private RightBound As Integer
    '<<<--- SUB - FUNCTION: FORM OPERATION
    Private Sub SelectionForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub
    Private Sub SelectionForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub SelectionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AppUtilities.Labels(19) = String.Empty
        Text = AppUtilities.Messages(47)
        Tips.SetToolTip(CloseButton, AppUtilities.Messages(439))
        Tips.SetToolTip(ClearCheck_Button, AppUtilities.Messages(443))
        Tips.SetToolTip(InfoButton, AppUtilities.Messages(185))
        AppUtilities.VerifyLicenseState()
        ItemList.Items.Clear()
        ItemList.Refresh()
        ItemList.Columns.Clear()
        Dim ErrorText As String = String.Empty
        Dim Exporter As New ListViewExporter
        ' The lines below index Columns(0) and Columns(1), so the query's result needs at least
        ' two columns; each gets half the list width, e.g. 300 pixels each on a 600-pixel list.
        Exporter.LoadFromSql(ItemList, AppUtilities.CommandText, ErrorText)
        AppUtilities.CommandText = ""
        ItemList.View = View.Details
        ItemList.Columns(0).Text = "Left Context"
        ItemList.Columns(1).Text = "Right Context"
        ItemList.Columns(0).Width = ItemList.Width * 50 / 100
        ItemList.Columns(1).Width = ItemList.Width * 50 / 100
        AppUtilities.ApplyTheme(Me)
        AppUtilities.IsTrialMode = True
    End Sub
    '<<<--- EVENTS
    Private Sub ItemList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ItemList.ItemCheck
        ' ItemCheck fires before the new state is applied, so CheckedItems(0) is the row checked
        ' earlier; unchecking it keeps the list to one checked row.
        If ItemList.CheckedItems.Count > 0 And e.NewValue = CheckState.Checked Then
            Dim LVItemB As ListViewItem = ItemList.CheckedItems(0)
            LVItemB.Checked = False
        End If
    End Sub
    Private Sub ClearCheck_Button_Click(sender As Object, e As EventArgs) Handles ClearCheck_Button.Click
        Dim bChecked As Boolean
        lw_i1 = 0
        For Each lvitem As ListViewItem In ItemList.Items
            bChecked = ItemList.Items(lw_i1).Checked
            ' If several rows were checked, the last one in list order wins.
            If bChecked = True Then AppUtilities.Labels(19) = ItemList.Items(lw_i1).Text
            lw_i1 += 1
        Next lvitem
        lw_i1 = 0
        ' With no checked row, the form stays open and shows a prompt.
        If AppUtilities.Labels(19) = String.Empty Then MsgBox("Select Condition") Else Close()
    End Sub
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Close()
    End Sub
End Class
