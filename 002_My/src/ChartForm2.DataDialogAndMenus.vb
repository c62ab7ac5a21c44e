' Handles the chart form's data dialog, its chart menus and panel visibility, working only through
' shared state on AppUtilities rather than fields of the form. Menu handlers read the menu and
' submenu index, often together with the title label text, to set AppUtilities.Labels(7) or other
' flags, and then call RenderChart, BuildChart or an analysis routine. OpenDataDialog shows a
' modal dialog, then branches on AppUtilities.LastErrorCode; its second branch runs setup
' commands, queries and sorts rows, copies them into a three-column table and bulk-copies that
' table before showing another form. Each command is run by first assigning
' AppUtilities.CommandText and then executing it, so the assignment must come before each call.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a fixed sequence of conditional updates and non-query commands. The last thirteen calls
    ''' use the same string ids, in the same order, as the first thirteen calls of ApplyDefaults, so
    ''' a change to that block should be made in both places.
    ''' </summary>
    Private Sub InitializeLabels()
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354025721))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354037537))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040427))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354131740))
        ' ExecuteNonQuery is given the shared CommandText, so each assignment must stay paired
        ' with the call that follows it.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354379630)
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354385719)
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354385756)
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354385801)
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354376091))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354376071))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354376164))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354376137))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067489))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040601))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067471))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040577))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067557))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067529))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067636))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067709))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067674))
    End Sub

    ''' <summary>
    ''' Repeats the thirteen updates shared with InitializeLabels, then applies margins and two more
    ''' updates only while IsDirty is False.
    ''' </summary>
    Private Sub ApplyDefaults()
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067489))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040601))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067471))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040577))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067557))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067529))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067636))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067709))
        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067674))
        If AppUtilities.IsDirty = False Then
            AppUtilities.TopMargin = 8
            AppUtilities.LeftMargin = 99
            Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040357))
            ' This id is also the third update in InitializeLabels.
            Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354040427))
        End If
    End Sub

    Private Sub OpenDataDialog(ByVal sender As Object, ByVal e As EventArgs) Handles DataDialogButton.Click

        ' The dialog is disposed before LastErrorCode is read, so the branches below depend only
        ' on that shared value, not on the dialog object.
        Dim dialog As New ChoiceDialog4
        dialog.ShowDialog()
        dialog.Dispose()
        ' Codes 3 and any value other than 1 or 2 leave the method without doing anything.
        If AppUtilities.LastErrorCode = 3 Then Exit Sub
        If AppUtilities.LastErrorCode = 1 Then
            AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354384952)

            If AppUtilities.IsDirty Then
                ' StateNames(5) changes only when IsDirty is set, and this happens before
                ' ChartForm is shown.
                AppUtilities.StateNames(5) = EnvironmentProbe.GetString(-354347460)
            End If

            Dim chart As New ChartForm
            chart.ShowDialog()
            AppUtilities.EndIndex = 3 : Exit Sub
        End If
        If AppUtilities.LastErrorCode = 2 Then
            AppUtilities.Labels(1) = AppUtilities.Labels(1)
            ' When Labels(1) is empty, the message drops the middle part that carries Labels(3)
            ' and keeps only the domain name and the retry count.
            If AppUtilities.Labels(1) = String.Empty Then
                ' Str puts a leading space before non-negative numbers, so Trim is needed:
                ' RetryCount 5 gives Str " 5" and Trim "5".
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354384922) & Trim(Str(AppUtilities.RetryCount))
            Else
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354384922) & Trim(Str(AppUtilities.RetryCount))
            End If
            ' Uses the same string id that later names the bulk-copy target, so this update and
            ' the copy act on the same name.
            Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067798))
            '////////////////////////////////////
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354384985)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim table As System.Data.DataTable
            table = New System.Data.DataTable
            ' These three column names are used again when each row is filled, so they must stay
            ' matched.
            table.Columns.Add(EnvironmentProbe.GetString(-354079288)) : table.Columns.Add(EnvironmentProbe.GetString(-354091615)) : table.Columns.Add(EnvironmentProbe.GetString(-354061723))
            Dim retryText As String = Trim(Str(AppUtilities.RetryCount))

            ' Both query variants splice the trimmed retry count in four places and share the
            ' second, fourth and closing fragments; IsDirty selects only the first and third
            ' fragments.
            If AppUtilities.IsDirty = False Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354385136) & Trim(retryText) & EnvironmentProbe.GetString(-354385185) & Trim(retryText) & EnvironmentProbe.GetString(-354385159) & Trim(retryText) & EnvironmentProbe.GetString(-354385346) & Trim(retryText) & EnvironmentProbe.GetString(-354384416)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354384396) & Trim(retryText) & EnvironmentProbe.GetString(-354385185) & Trim(retryText) & EnvironmentProbe.GetString(-354384452) & Trim(retryText) & EnvironmentProbe.GetString(-354385346) & Trim(retryText) & EnvironmentProbe.GetString(-354384416)
            End If
            Dim resultTable As Data.DataTable
            resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            '/////////////////////////////////////////////
            Dim view1 As New Data.DataView(resultTable)
            ' The sort expression is resolved against resultTable's column names, so the query
            ' must return the columns it names.
            view1.Sort = EnvironmentProbe.GetString(-354153106)
            Dim sortedTable As Data.DataTable
            sortedTable = view1.ToTable

            ' Columns are copied by position 0 to 2, so the query's first three columns must
            ' follow the new table's column order. An empty result adds no rows, and an empty
            ' table is still bulk-copied.
            For _rowIndex = 0 To sortedTable.Rows.Count - 1
                Dim row As DataRow = table.NewRow
                row(EnvironmentProbe.GetString(-354079288)) = sortedTable.Rows(_rowIndex).Item(0)
                row(EnvironmentProbe.GetString(-354091615)) = sortedTable.Rows(_rowIndex).Item(1)
                row(EnvironmentProbe.GetString(-354061723)) = sortedTable.Rows(_rowIndex).Item(2)
                table.Rows.Add(row)
            Next _rowIndex

            Call AppUtilities.BulkCopyValue(table, EnvironmentProbe.GetString(-354067798))
            '/////////////////////////////////////////
            AppUtilities.WarningCount = 4
            My.Forms.MainForm5.ShowDialog()
            AppUtilities.WarningCount = 0
            AppUtilities.LicenseFlags = 0 : AppUtilities.RetryCount = 0

        End If
    End Sub
    ''' <summary>
    ''' Switches Labels(7) on menu 0 only. When Labels(7) is not the analysis value, submenu 1 and
    ''' the other submenus each set a different label and render. When it is the analysis value,
    ''' submenu 1 clears the label and rebuilds, and other submenus keep the value and run
    ''' RunAnalysis2.
    ''' </summary>
    Private Sub OnChartMenuClick(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs)
        If AppUtilities.Labels(7) <> EnvironmentProbe.GetString(-354354299) Then
            If e.MenuIndex = 0 Then
                If e.SubmenuIndex = 1 Then
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486) : Call RenderChart()
                Else
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353999804) : Call RenderChart()
                End If
            End If
        Else
            If e.MenuIndex = 0 Then
                If e.SubmenuIndex = 1 Then
                    AppUtilities.Labels(7) = String.Empty
                    Call BuildChart()
                Else
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354354299)
                    Call RunAnalysis2()
                End If
            End If
        End If
    End Sub
    Private Sub OnPanelVisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Panel1.VisibleChanged
        ' Only a change to visible refreshes the panel; hiding it does nothing.
        If Me.Panel1.Visible = True Then
            Call UpdatePanel()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and most of them exit. Each check calls GetTitleLabel again, so it reads
    ''' the current title text. Menus 2 and 3 are handled first only when the title is
    ''' Messages(672); for other titles, menu 2 falls through to the last block.
    ''' </summary>
    Private Sub OnContextMenuClick(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles GraphSheet.PeCustomMenu
        If GetTitleLabel().Text = AppUtilities.Messages(672) Then
            If e.MenuIndex = 3 Then
                ' Labels(62) is set only while BuildChart runs. There is no Try/Finally, so an
                ' exception from BuildChart leaves it set.
                AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354039647)
                Call BuildChart()
                AppUtilities.Labels(62) = String.Empty
                Exit Sub
            End If
        End If
        If GetTitleLabel().Text = AppUtilities.Messages(672) Then
            If e.MenuIndex = 2 Then
                If e.SubmenuIndex = 1 Then
                    AppUtilities.IsChecked = True
                Else
                    AppUtilities.IsChecked = False
                End If
                Call BuildChart()
                Exit Sub
            End If
        End If
        If GetTitleLabel().Text = AppUtilities.Messages(1248) Or GetTitleLabel().Text = AppUtilities.Messages(672) Then
            If e.MenuIndex = 0 Then
                If e.SubmenuIndex = 1 Then
                    If GetTitleLabel().Text = AppUtilities.Messages(1248) Then
                        AppUtilities.EndIndex = 3 : My.Forms.SelectionDialog.Text = AppUtilities.Messages(1101)
                        My.Forms.SelectionDialog.meth.Visible = False
                        ' Left with Len minus one drops the last character of Messages(1160), so
                        ' that message must be non-empty; a length of -1 makes Left throw.
                        My.Forms.SelectionDialog.att.Text = AppUtilities.Messages(1461) & EnvironmentProbe.GetString(-354384653) & AppUtilities.Messages(672) & EnvironmentProbe.GetString(-354384768) & AppUtilities.Messages(266) & EnvironmentProbe.GetString(-354384747) & Microsoft.VisualBasic.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1)
                        My.Forms.SelectionDialog.att.Visible = True
                        My.Forms.SelectionDialog.key.Visible = False
                        My.Forms.SelectionDialog.att1.Text = AppUtilities.Messages(672) : My.Forms.SelectionDialog.att2.Text = AppUtilities.Messages(266) : My.Forms.SelectionDialog.wh.Text = AppUtilities.Messages(1255)
                        My.Forms.SelectionDialog.att1.Visible = True : My.Forms.SelectionDialog.att2.Visible = True : My.Forms.SelectionDialog.wh.Visible = True : My.Forms.SelectionDialog.bun.Visible = True
                        My.Forms.SelectionDialog.sear.Visible = False : My.Forms.SelectionDialog.bun.Visible = False
                        My.Forms.SelectionDialog.ShowDialog()
                        ' The dialog is closed in both branches, but only code 3 returns here.
                        If AppUtilities.LastErrorCode = 3 Then My.Forms.SelectionDialog.Close() : Exit Sub Else My.Forms.SelectionDialog.Close()
                        If AppUtilities.LastErrorCode = 1 Then
                            ApplyFirstSelection() : Exit Sub
                        End If
                        ' Any code other than 1, 2 or 3 falls through to the menu 0 block below,
                        ' which calls ApplySecondSelection because this path already has submenu
                        ' 1.
                        If AppUtilities.LastErrorCode = 2 Then
                            ApplySecondSelection() : Exit Sub
                        End If
                    Else
                        ApplyFirstSelection() : Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Titles Messages(1248) and Messages(672) reach this block only through the fall-through
        ' above; for other titles, submenu 1 applies the second selection and any other submenu
        ' returns.
        If e.MenuIndex = 0 Then
            If e.SubmenuIndex = 1 Then
                ApplySecondSelection()
            Else
                Exit Sub
            End If
        End If
        If e.MenuIndex = 1 Then
            If GetTitleLabel().Text <> AppUtilities.Messages(672) Then
                If e.SubmenuIndex = 1 Then
                    ' The submenu-to-label pairing here is the reverse of the menu 0 branch in
                    ' OnChartMenuClick: submenu 1 gets the label that OnChartMenuClick uses for
                    ' the other submenus.
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-353999804)
                    Call RenderChart()
                Else
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                    Call RenderChart()
                    Exit Sub
                End If
            Else
                If e.SubmenuIndex = 1 Then
                    AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354354299)
                    ' This path calls RunAnalysis, while OnChartMenuClick calls RunAnalysis2 for
                    ' the same Labels(7) value.
                    Call RunAnalysis()
                    Exit Sub
                Else
                    AppUtilities.Labels(7) = String.Empty
                    Call BuildChart()
                    Exit Sub
                End If
            End If
        End If
        ' Only titles other than Messages(672) get here, because that title returns earlier for
        ' menu 2.
        If e.MenuIndex = 2 Then
            If e.SubmenuIndex = 1 Then
                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354384737)
            Else
                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
            End If
            Call RenderChart()
        End If
    End Sub
End Class
