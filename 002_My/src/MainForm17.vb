' Shows a dialog with two list views: the source list holds groups loaded by SQL, and the target
' list holds the entries of the checked group, with their counts turned into percentages. Load
' checks which tables exist, builds the group query, fills the source list and checks its first
' row. That check fills the target list through UpdateStatistics, and Load then fills it again
' itself before calling sStatistics. Checking a row stores its text in AppUtilities.Labels(2) for
' the source list or Labels(3) for the target list, and unchecks the other rows. The Ok button
' sets IsLocked so that FormClosing keeps both labels; any other close clears them and sets
' ConnectFailureCode to 3.
Option Strict Off
Option Explicit On

Friend NotInheritable Class MainForm17
	Inherits System.Windows.Forms.Form
	
	Dim RowCount As Integer
	Dim ColumnCount As Integer
	''' <summary>
	''' Group text copied from Labels(2), used only to build the target-list query with its single
	''' quotes doubled.
	''' </summary>
	Dim SelectedGroup As String
	Dim TotalCount As Integer
	Dim LastQuery As String
	
	Private Sub MainForm17_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
	End Sub
	
    Private Sub MainForm17_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim HasLemmas As Short
        Dim RowTotal As Integer
        Dim sTable As String
        Dim ListTotalElement As Short
        Dim sWord As Integer
        Dim Gruppo As ListViewExporter
        Dim sWord0 As String
        '---------------------------------
        AppUtilities.ConnectFailureCode = 0
        AppUtilities.IsLocked = False
        Me.Text = AppUtilities.Messages(1102)
        Me.GetStatusLabel.Text = AppUtilities.Messages(977)

        ' Only FileTypeCode values 1 to 4 set TextBox1; any other value leaves its text unchanged.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.TextBox1.Text = EnvironmentProbe.dgh(-354199829)
            Case 2
                Me.TextBox1.Text = EnvironmentProbe.dgh(-354199912)
            Case 3
                Me.TextBox1.Text = EnvironmentProbe.dgh(-354199976)
            Case 4
                Me.TextBox1.Text = EnvironmentProbe.dgh(-354200035)
        End Select
        Call AppUtilities.VerifyLicenseState()
        Me.GetSelectedNameBox.Text = String.Empty
        Me.GetTargetList.Refresh()
        Me.GetSelectedNameBox.Refresh()
        Me.GetSourceList.Refresh()

        '---------------------------------------------------------------------
        ListTotalElement = 0

        ' ListTotalElement is 1 only when the first table exists. Otherwise the second table must
        ' exist, or the form shows a message, sets Labels(19) and closes before anything is
        ' loaded.
        sTable = EnvironmentProbe.dgh(-354066012)
        If AppUtilities.TableExists(sTable) Then
            ListTotalElement = 1
        Else
            sTable = EnvironmentProbe.dgh(-354037537)
            If Not AppUtilities.TableExists(sTable) Then
                MsgBox(EnvironmentProbe.dgh(-354199083), MsgBoxStyle.OkOnly)

                AppUtilities.Labels(19) = EnvironmentProbe.dgh(-354030486)
                Me.Close()
                Exit Sub
            End If
            '-----------------------------
            sTable = EnvironmentProbe.dgh(-354199063)
            ' When only the second table exists, a conditional update and two fixed statements run
            ' before any list query is chosen.
            Call AppUtilities.RunConditionalUpdate(sTable)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199048)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199116)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '-----------------------------
        End If
        '---------------------------------------------------------------------

        AppUtilities.Labels(2) = String.Empty
        AppUtilities.Labels(3) = String.Empty

        Cursor.Current = Cursors.Default
        '--------------------------------
        Me.GetSourceList.Items.Clear() ' resets Visual ListView
        Me.GetSourceList.Refresh()
        Me.GetSourceList.Columns.Clear()
        '--------------------------------
        If ListTotalElement = 1 And AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-353956447) Then
            '-----------------------------
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199187)
            '-----------------------------
        End If

        ' The limit is 70% of a scalar, truncated by Int. For example, 1234 gives 1234 * 70 / 100
        ' = 863.8, which becomes 863 and is placed between two query parts.
        If ((ListTotalElement = 1) And (AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956447))) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354361954)
            AppUtilities.TotalBytes = 0
            Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
            sWord = CInt(AppUtilities.TotalBytes)
            sWord = Int(sWord * 70 / 100)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199360) & sWord & EnvironmentProbe.dgh(-354199399)
        End If
        sTable = EnvironmentProbe.dgh(-354199063)
        ' When this table exists, its query replaces both earlier choices of CommandText.
        If AppUtilities.TableExists(sTable) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199487)
        End If
        '--------------------------------
        Me.GetSourceList.Items.Clear() ' resets Visual ListView
        Me.GetSourceList.Refresh()
        Me.GetSourceList.Columns.Clear()
        sWord0 = String.Empty

        Gruppo = New ListViewExporter
        ' LoadFromSql builds the list's columns and rows from CommandText; sStatistics later
        ' depends on the columns it creates.
        Gruppo.LoadFromSql(Me.GetSourceList, AppUtilities.CommandText, sWord0)

        'Forza l'evento ItemCheck
        If Me.GetSourceList.Items.Count > 0 Then
            ' Setting Checked raises ItemCheck, which stores the row text in Labels(2) and reloads
            ' the target list through UpdateStatistics.
            Me.GetSourceList.Items(0).Checked = True
        End If
        '-----------------------------

        sTable = EnvironmentProbe.dgh(-354199063)
        If Not AppUtilities.TableExists(sTable) Then
            ' When the third table is missing, Labels(1) has one of four values and the second
            ' table exists, one fixed extra entry is appended to the source list.
            If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354062089) Or AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354062642) Or AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354058381) Or AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354064321) Then
                sTable = EnvironmentProbe.dgh(-354037537)
                If AppUtilities.TableExists(sTable) Then
                    HasLemmas = 1
                End If
                If HasLemmas = 1 Then
                    If Me.GetSourceList.Items.Count < 1 Then
                        ' Details view is set here only when the query returned no rows, so that
                        ' the single appended entry is still shown.
                        Me.GetSourceList.View = View.Details
                    End If
                    Me.GetSourceList.Items.Add(EnvironmentProbe.dgh(-354029095))
                End If
            End If
        End If
        '-----------------------------
        Me.GetTargetList.View = View.Details

        ' With no loaded row and no extra entry the list stays empty and no group is chosen.
        If Me.GetSourceList.Items.Count > 0 Then
            AppUtilities.Labels(2) = Me.GetSourceList.Items(0).Text
            'Forza l'evento ItemCheck
            Me.GetSourceList.Items(0).Checked = True
        End If
        ' Choosing the extra entry gives a fixed query and leaves RowTotal at 0. Any other group
        ' reads RowTotal from the database and builds a query that uses the group name twice.
        If AppUtilities.Labels(2) = EnvironmentProbe.dgh(-354029095) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354199550)
            '-----------------------------
        Else
            SelectedGroup = AppUtilities.Labels(2)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354004478)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            RowTotal = CInt(AppUtilities.FileSizeBytes)

            ' Single quotes are doubled so that a name such as O'Brien becomes O''Brien inside the
            ' SQL literal.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & Replace(SelectedGroup, "'", "''") & EnvironmentProbe.dgh(-354198532) & Replace(SelectedGroup, "'", "''") & EnvironmentProbe.dgh(-354117844)
        End If

        '-----------------------------

        Me.GetTargetList.Items.Clear()
        Me.GetTargetList.Refresh()
        Me.GetTargetList.Columns.Clear()
        sWord0 = String.Empty
        Gruppo.LoadFromSql(Me.GetTargetList, AppUtilities.CommandText, sWord0)

        ' RowTotal is the denominator for every percentage in the target list.
        sStatistics(RowTotal)

        sTable = EnvironmentProbe.dgh(-354199063)
        ' The same conditional update runs again once both lists are filled, and then the theme is
        ' applied.
        Call AppUtilities.RunConditionalUpdate(sTable)
        Call AppUtilities.ApplyTheme(Me)
    End Sub
	
	
	Private Sub MainForm17_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so this handler never stops the close.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		' IsLocked is True only after the Ok button succeeds; any other close discards the chosen
		' group and name.
		If AppUtilities.IsLocked = False Then
			AppUtilities.Labels(2) = String.Empty
			AppUtilities.Labels(3) = String.Empty
			AppUtilities.IsLocked = False
			AppUtilities.ConnectFailureCode = 3
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub GetTargetList_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles GetTargetList.ItemCheck
		
		Dim ItemCheck As System.Windows.Forms.ListViewItem
		Dim iTem As System.Windows.Forms.ListViewItem
		' ItemCheck is raised before the row's Checked state changes, so CheckedItems does not yet
		' include this row.
		ItemCheck = Me.GetTargetList.Items(eventArgs.Index)
		'--------------------------------------
		If AppUtilities.LastErrorCode <> 11 Then
			AppUtilities.Labels(3) = ItemCheck.Text
		End If
		'--------------------------------------
		For Each iTem In Me.GetTargetList.CheckedItems
			If iTem.Index <> ItemCheck.Index Then
				AppUtilities.LastErrorCode = 11
				iTem.Checked = False
				AppUtilities.LastErrorCode = 0
			End If
		Next iTem
		' The name box shows Labels(3) in upper case, and the Ok button later copies that text
		' back.
		Me.GetSelectedNameBox.Text = UCase(AppUtilities.Labels(3))
	End Sub
	Private Sub GetSourceList_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetSourceList.DoubleClick
		UpdateStatistics()
	End Sub
	
	Private Sub GetSourceList_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles GetSourceList.ItemCheck
		Dim ItemCheck As System.Windows.Forms.ListViewItem
		Dim iTem As System.Windows.Forms.ListViewItem
		ItemCheck = Me.GetSourceList.Items(eventArgs.Index)
		'--------------------------------------
		If AppUtilities.LastErrorCode <> 11 Then
			AppUtilities.Labels(2) = ItemCheck.Text
		End If
		'--------------------------------------
		For Each iTem In Me.GetSourceList.CheckedItems
			If iTem.Index <> ItemCheck.Index Then
				AppUtilities.LastErrorCode = 11
				iTem.Checked = False
				AppUtilities.LastErrorCode = 0
			End If
		Next iTem
		' The reload also runs inside each nested event raised by unchecking another row, so the
		' target list can be rebuilt several times for one click.
		GetSourceList_DoubleClick(Me.GetSourceList, New System.EventArgs())
	End Sub
	
    ''' <summary>
    ''' Rebuilds the target list for the group in Labels(2) and reads row1 from the database in both
    ''' branches, so the percentages always get a fresh denominator.
    ''' </summary>
    Private Sub UpdateStatistics()

        Me.GetTargetList.Items.Clear()
        Me.GetTargetList.Refresh()
        Me.GetTargetList.Columns.Clear()
        Me.GetSelectedNameBox.Text = String.Empty
        Me.GetSelectedNameBox.Refresh()

        Me.GetTargetList.View = View.Details


        Dim row1 As Integer

        ' The extra entry uses its own count query and list query; any other group uses the same
        ' group-based query that Load builds.
        If AppUtilities.Labels(2) = EnvironmentProbe.dgh(-354029095) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354198747)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            row1 = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354198792)
        Else
            SelectedGroup = AppUtilities.Labels(2)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354004478)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            row1 = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & Replace(SelectedGroup, "'", "''") & EnvironmentProbe.dgh(-354198532) & Replace(SelectedGroup, "'", "''") & EnvironmentProbe.dgh(-354117844)
        End If
        '-----------------------------
        Me.GetTargetList.Items.Clear()
        Me.GetTargetList.Refresh()
        Me.GetTargetList.Columns.Clear()

        Dim sWord As String = String.Empty
        Dim oHg As New ListViewExporter
        oHg.LoadFromSql(Me.GetTargetList, AppUtilities.CommandText, sWord)

        ' row1 is passed on to sStatistics, which divides each count by it.
        sStatistics(row1)
    End Sub


    Private Sub GetOkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetOkButton.Click
        ' An empty name box makes the button do nothing, and the form stays open.
        If Me.GetSelectedNameBox.Text = String.Empty Then
        Else
            AppUtilities.Labels(3) = Me.GetSelectedNameBox.Text
            ' For one value of Labels(1), a statement built from the group and the name runs, and
            ' the resulting row count must lie between 50 and 300000. For example, 49 is rejected
            ' and 50 is accepted.
            If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354341835) Then
                Dim sTable As String = EnvironmentProbe.dgh(-354070391)
                Call AppUtilities.RunConditionalUpdate(sTable)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353956431) & Replace(AppUtilities.Labels(2), "'", "''") & EnvironmentProbe.dgh(-353956508) & Replace(AppUtilities.Labels(2), "'", "''") & EnvironmentProbe.dgh(-354041141) & Replace(AppUtilities.Labels(3), "'", "''") & EnvironmentProbe.dgh(-354029258)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                '------------------------
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354199021)
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes < 50 Or AppUtilities.FileSizeBytes > 300000 Then
                    MsgBox(AppUtilities.Messages(541) & EnvironmentProbe.dgh(-354003489) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.dgh(-354352264) & AppUtilities.Messages(750) & EnvironmentProbe.dgh(-354119777) & LCase(AppUtilities.Messages(813)) & UCase(AppUtilities.Labels(3)) & EnvironmentProbe.dgh(-354096298), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
                    ' After a rejection, the name box is cleared and the form stays open, so the
                    ' user must pick another name.
                    Me.GetSelectedNameBox.Text = String.Empty
                    Me.GetSelectedNameBox.Refresh()
                    Exit Sub
                End If
            End If
            '------------------------
            Cursor.Current = Cursors.WaitCursor
            ' IsLocked tells FormClosing to keep Labels(2) and Labels(3) for the caller.
            AppUtilities.IsLocked = True
            Me.Close()
        End If
    End Sub
	
	Private Sub InfoBox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InfoBox.Click
		' Only Labels(3) is cleared here, but FormClosing also clears Labels(2) because IsLocked
		' is still False.
		AppUtilities.Labels(3) = String.Empty
		Me.Close()
		
	End Sub
	
	Private Sub GetHelpButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetHelpButton.Click
		Dim s As String
		s = EnvironmentProbe.dgh(-354317670)
		Call AppUtilities.ShowHelpTopic(s, Me)
	End Sub

    ''' <summary>
    ''' Expects the target list to have at least two columns and the source list at least one, as
    ''' built by LoadFromSql.
    ''' </summary>
    Private Sub sStatistics(ByRef row1 As Integer)
        Dim i As Short
        'calcola le percentuali ed inserisce il risultato nella colonna 1
        For i = 0 To Me.GetTargetList.Items.Count - 1
            ' Val reads the leading number of column 1, which is then scaled to a percentage of
            ' row1, formatted, and given a suffix. For example, a value of 25 with row1 = 200
            ' gives 12.5 before formatting.
            Me.GetTargetList.Items(i).SubItems(1).Text = Format((Val(Me.GetTargetList.Items(i).SubItems(1).Text) / row1) * 100, EnvironmentProbe.dgh(-354357201)) & EnvironmentProbe.dgh(-354330111)
        Next i


        Me.GetTargetList.Refresh()

        ' The target headers are blanked first and then replaced by fixed captions below.
        Me.GetTargetList.Columns(0).Text = String.Empty
        Me.GetTargetList.Columns(1).Text = String.Empty

        Me.GetSourceList.View = View.Details
        Me.GetTargetList.View = View.Details

        'Ìnstanzia le intestazioni
        Me.GetSourceList.Columns(0).Text = EnvironmentProbe.dgh(-353956584)

        Me.GetTargetList.Columns(0).Text = EnvironmentProbe.dgh(-354037667)
        Me.GetTargetList.Columns(1).Text = EnvironmentProbe.dgh(-354114570)

        'Larghezza
        Me.GetSourceList.Columns(0).Width = Me.GetSourceList.Width

        ' The two target columns take 60% and 35% of the list width, so a width of 400 gives 240
        ' and 140.
        Me.GetTargetList.Columns(0).Width = CInt(Me.GetTargetList.Width * 60 / 100)
        Me.GetTargetList.Columns(1).Width = CInt(Me.GetTargetList.Width * 35 / 100)
        '-----------------------------------

    End Sub

End Class
