' Prepares the project's working tables in the database before later steps run, following one of
' two paths chosen by AppUtilities.IsDirty. Every step goes through AppUtilities module fields:
' SQL is placed in CommandText and executed, scalar results come back in FileSizeBytes (reset to 0
' before each read), and dialogs and forms report back through LastErrorCode and Labels, which are
' read right after each one closes. ImportDataFile and Statistics.RunMainStep are called with a
' handshake: LeftMargin or ColumnCount is set to a known value first, and finding 99 afterwards
' sends the code to an exit or recovery branch. The IsDirty path sets IsDirty True at the end of
' several branches. The other path checks row and item counts against fixed bounds and clears
' IsDirty only when both checks pass.
Partial Module ReportExporter2

    Sub RunSetup()

        ' These are used as 0/1 flags. They have no initializers, so they start at 0. On the path
        ' where the first table check of the second branch finds no table, isNew is never assigned
        ' and stays 0.
        Dim isNew, hasTable, hasSettings As Integer
        ' A single instance is reused. On the IsDirty path it is a non-modal busy panel shown
        ' while RunMainStep works. On the other path it is the modal choice dialog whose result
        ' lands in LastErrorCode.
        Dim dialog As New SelectionDialog
        ' These dialogs are created only on the branches that need them, so they stay Nothing on
        ' every other path.
        Dim progressDialog, confirmDialog As SelectionDialog
        Dim choiceTable As DataTable
        Dim renumberRow As Integer
        ' caseCount and itemCount take their values from scalar queries near the end of the second
        ' path and are checked there against fixed inclusive bounds.
        Dim caseCount As Long
        Dim fileRow As Integer
        Dim renumberTable, fileTable As DataTable
        Dim selectedRow, emptyRow As DataRow
        Dim settingsTable As DataTable
        Dim hasColumn As Long
        Dim firstValue As Object
        Dim itemCount As Long
        Dim reply, answer As Integer
        Dim fileCount, rowCount, totalCount As Long
        Dim setupForm, optionsForm As SettingsForm2

        ' IsDirty selects between two paths. The first reuses existing tables and runs import and
        ' statistics only when LeftMargin asks for it. The second shows choice dialogs, stores the
        ' chosen settings in a table, and validates counts before clearing IsDirty.
        If AppUtilities.IsDirty Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354347481))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354345688))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354345792))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354345766))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' hasColumn becomes 1 only when ColumnExists finds the column, and only then is the
            ' user asked the Yes/No question below.
            hasColumn = 0
            If AppUtilities.ColumnExists(EnvironmentProbe.DecodeString(-354128875), EnvironmentProbe.DecodeString(-354029256)) Then
                hasColumn = 1
            End If
            ' TabIndex is cleared here. Later branches overwrite it with query results, so a
            ' branch that skips those reads leaves it at 0.
            AppUtilities.TabIndex = 0
            If hasColumn = 1 Then
                ' The prompt joins two message-table entries around a decoded separator. Answering
                ' No sets IsLocked to False and leaves the method without changing anything else
                ' in this branch.
                answer = MsgBox(AppUtilities.Messages(1133) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(1187), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If answer = MsgBoxResult.Yes Then
                    ' The three statements run in this fixed order before the table check, each
                    ' one reusing CommandText.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353813364)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353813437)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354129111)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354037316)
                    ' hasTable is only ever set to 1 and never reset. On this path it therefore
                    ' reflects this single existence check.
                    If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                        hasTable = 1
                    End If
                    If hasTable = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354319506)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        fileCount = AppUtilities.FileSizeBytes
                        ' The conditional update runs only when the scalar is exactly 1. A result
                        ' of 0, or of 2 or more, leaves that table untouched.
                        If fileCount = 1 Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354037316))
                        End If
                    End If
                Else
                    AppUtilities.IsLocked = False
                    Exit Sub
                End If
            End If
            ' TimestampBuffer(15) is set to 2 and IsTrialMode is cleared before choosing between
            ' fixed defaults and the settings form.
            AppUtilities.TimestampBuffer(15) = 2
            AppUtilities.IsTrialMode = False
            ' When no user is logged in, no form is shown. Fixed values are written instead:
            ' RetryCount 10, LastErrorCode 2, and TimestampBuffer(16) set to 1 or 2 according to
            ' the current IsDirty.
            If Not AppUtilities.IsLoggedIn Then
                AppUtilities.TimestampBuffer(7) = 0
                AppUtilities.Labels(13) = ""
                AppUtilities.HasUnsavedChanges = False
                AppUtilities.RetryCount = 10
                AppUtilities.LastErrorCode = 2
                If AppUtilities.IsDirty Then
                    AppUtilities.TimestampBuffer(16) = 1
                Else
                    AppUtilities.TimestampBuffer(16) = 2
                End If
            Else
                ' The form is modal, so the code below runs only after it closes and reads
                ' whatever LastErrorCode and RetryCount hold at that point.
                setupForm = New SettingsForm2
                setupForm.ShowDialog()
                AppUtilities.IsTrialMode = False
            End If
            ' A LeftMargin of 99 requests an import. It is set to 2 before ImportDataFile, so
            ' finding 99 again afterwards means ImportDataFile put it back. That case is recorded
            ' as LastErrorCode 3, and nothing else is done in this branch.
            If AppUtilities.LeftMargin = 99 Then
                AppUtilities.LeftMargin = 2
                ImportDataFile()
                If AppUtilities.LeftMargin = 99 Then
                    AppUtilities.LastErrorCode = 3
                Else
                    ' ColumnCount follows the same handshake as LeftMargin. It is 2 going into
                    ' RunMainStep, and a value of 99 afterwards selects the recovery branch below.
                    AppUtilities.ColumnCount = 2
                    ' The busy panel shows only its two labels and MarkerBox, with every button
                    ' hidden. Show is non-modal, and Refresh paints the panel at once, because
                    ' RunMainStep then runs on the same thread before the panel is closed.
                    dialog.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                    dialog.HeadingLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                    dialog.SubheadingLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                    dialog.Text = AppUtilities.Messages(1410)
                    dialog.HeadingLabel.Text = AppUtilities.Messages(407)
                    dialog.SubheadingLabel.Text = UCase(AppUtilities.Messages(219))
                    dialog.HeadingLabel.Visible = True
                    dialog.SubheadingLabel.Visible = True
                    dialog.DetailLabel.Visible = False
                    dialog.DismissButton.Visible = False
                    dialog.ApplyButton.Visible = False
                    dialog.ExtraButton.Visible = False
                    dialog.HelpIcon.Visible = False
                    dialog.MarkerBox.Visible = True
                    dialog.Show()
                    dialog.Refresh()
                    Statistics.RunMainStep()
                    dialog.Close()
                    ' When RunMainStep leaves ColumnCount at 99, the same fourteen conditional
                    ' updates used on the success branch run. The default cursor is then restored
                    ' and ColumnCount reset to 0, and IsDirty is left as it was.
                    If AppUtilities.ColumnCount = 99 Then
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067489))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040601))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067471))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040577))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067577))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067562))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067557))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067529))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067636))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067612))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067596))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067709))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067674))
                        Cursor.Current = Cursors.Default
                        AppUtilities.ColumnCount = 0
                    Else
                        ' On the success branch, TopMargin is set to 8 and LeftMargin back to 99,
                        ' and TabIndex is refreshed from a scalar query. CShort raises an
                        ' OverflowException if the scalar falls outside -32768 to 32767.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067529))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067636))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354213070)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354381016)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.TopMargin = 8
                        AppUtilities.LeftMargin = 99
                        AppUtilities.TabIndex = AppUtilities.FileIndex
                        AppUtilities.TimestampBuffer(13) = 3
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354347481))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354212477)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391440)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        AppUtilities.TabIndex = CShort(AppUtilities.FileSizeBytes)
                        ' When the newly read count differs from the stored FileIndex, FileIndex
                        ' takes the new value, and a table is reloaded, relabeled and written
                        ' back. This keeps the stored labels in step with the new count.
                        If AppUtilities.TabIndex <> AppUtilities.FileIndex Then
                            AppUtilities.FileIndex = AppUtilities.TabIndex
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354377698)
                            fileTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' Each row is relabeled from its 1-based position. Str puts a leading
                            ' space before non-negative numbers, which Trim removes, and Format
                            ' with an empty pattern leaves the text unchanged. Indexes 0 to 8
                            ' (numbers 1 to 9) get an extra decoded prefix, and index 9 onward
                            ' gets the bare number, so index 8 ends in prefix plus "9" and index 9
                            ' in "10".
                            For fileRow = 0 To fileTable.Rows.Count - 1
                                Dim fileSuffix As String = Nothing
                                If fileRow < 9 Then
                                    fileSuffix = EnvironmentProbe.DecodeString(-354053509) & Format(Trim(Str(fileRow + 1)), "")
                                Else
                                    fileSuffix = Format(Trim(Str(fileRow + 1)), "")
                                End If
                                fileTable.Rows(fileRow)(EnvironmentProbe.DecodeString(-354079288)) = EnvironmentProbe.DecodeString(-354121708) & fileSuffix
                            Next
                            ' The statement runs before BulkCopyValue writes the relabeled rows.
                            ' The bulk-copy target is named by the same decoded string passed to
                            ' the first RunConditionalUpdate call of this path.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353813494)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.BulkCopyValue(fileTable, EnvironmentProbe.DecodeString(-354347481))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067596))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353813452)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812554)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                        AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354345792)
                        ' When the table named in SecondaryText is missing, a statement is built
                        ' by splicing FileIndex, with Str's leading space trimmed, between two
                        ' decoded fragments, and is then executed.
                        If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354212652) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.DecodeString(-354212781)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                        ' The count is read again after any table creation, and both TabIndex and
                        ' FileIndex take it, subject to the same CShort range.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391440)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        AppUtilities.TabIndex = CShort(AppUtilities.FileSizeBytes)
                        AppUtilities.FileIndex = AppUtilities.TabIndex
                        AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354025721)
                        ' This has the same create-if-missing pattern as above, with different
                        ' fragments. It uses the FileIndex value just re-read.
                        If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354380333) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.DecodeString(-354380389)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                        ' This is the same fourteen-call update list as the recovery branch, run
                        ' here after the tables have been prepared. IsDirty is then set True.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067489))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040601))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067471))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040577))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067577))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067562))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067557))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067529))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067636))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067612))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067596))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067709))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067674))
                        AppUtilities.TimestampBuffer(13) = 3
                        AppUtilities.IsDirty = True
                    End If
                End If
            Else
                ' No import was requested here, so LastErrorCode decides. 3 or 1532 clears
                ' RetryCount and TimestampBuffer(15) and changes nothing else. For 2, RetryCount
                ' moves into TabIndex through CShort and is then cleared. Any code other than 3
                ' and 1532 sets TopMargin to 8 and IsDirty to True.
                If AppUtilities.LastErrorCode = 3 Or AppUtilities.LastErrorCode = 1532 Then
                    AppUtilities.RetryCount = 0
                    AppUtilities.TimestampBuffer(15) = 0
                Else
                    If AppUtilities.LastErrorCode = 2 Then
                        AppUtilities.TabIndex = CShort(AppUtilities.RetryCount)
                        AppUtilities.RetryCount = 0
                    End If
                    AppUtilities.TopMargin = 8
                    AppUtilities.IsDirty = True
                End If
            End If
        Else
            ' Labels(1) is cleared first. Later it either stays empty or holds a decoded marker
            ' string, and that marker decides which count query and statements run near the end.
            AppUtilities.Labels(1) = ""
            AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354131755)
            ' When the table is missing, two conditional updates run and the choice dialog is
            ' skipped, leaving isNew at 0.
            If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131812))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354124227))
            Else
                ' firstValue is an Object holding the first column QueryFirstColumn returns.
                ' Comparing it with a decoded string picks one of two dialog layouts.
                firstValue = ""
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354131617)
                AppUtilities.QueryFirstColumn(AppUtilities.CommandText, firstValue)
                dialog.Text = AppUtilities.Messages(1053)
                dialog.HeadingLabel.Visible = True
                dialog.SubheadingLabel.Visible = True
                dialog.DetailLabel.Visible = True
                ' When firstValue differs, the heading, subheading and detail labels come straight
                ' from message entries. Otherwise a count is read and embedded in the subheading
                ' text, and the heading is hidden.
                If firstValue <> EnvironmentProbe.DecodeString(-354058697) Then
                    dialog.HeadingLabel.Text = AppUtilities.Messages(446)
                    dialog.SubheadingLabel.Text = AppUtilities.Messages(118)
                    dialog.DetailLabel.Text = AppUtilities.Messages(115)
                    dialog.DismissButton.Text = AppUtilities.Messages(879)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354129866)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    totalCount = AppUtilities.FileSizeBytes
                    ' Str adds a leading space before totalCount. Left drops the last character of
                    ' message 1415, and raises an ArgumentException if that message is empty,
                    ' because the length passed to Left becomes -1.
                    dialog.SubheadingLabel.Text = EnvironmentProbe.DecodeString(-354106222) & AppUtilities.Messages(184) & EnvironmentProbe.DecodeString(-353978211) & UCase(AppUtilities.Messages(1522)) & EnvironmentProbe.DecodeString(-354032587) & AppUtilities.Messages(1523) & EnvironmentProbe.DecodeString(-354032587) & UCase(AppUtilities.Messages(276)) & EnvironmentProbe.DecodeString(-354108159) & Str(totalCount) & Left(AppUtilities.Messages(1415), Len(AppUtilities.Messages(1415)) - 1)
                    dialog.DetailLabel.Text = AppUtilities.Messages(115)
                    dialog.DismissButton.Text = AppUtilities.Messages(184)
                    dialog.HeadingLabel.Visible = False
                    dialog.SubheadingLabel.Visible = True
                    dialog.DetailLabel.Visible = True
                End If
                dialog.ApplyButton.Text = AppUtilities.Messages(776)
                dialog.ExtraButton.Text = AppUtilities.Messages(1255)
                dialog.DismissButton.Visible = True
                dialog.ApplyButton.Visible = True
                dialog.ExtraButton.Visible = True
                dialog.HelpIcon.Visible = True
                dialog.MarkerBox.Visible = False
                ' TimeSourceName is assigned just before each modal choice dialog opens, with a
                ' different decoded value for this dialog and for the confirmation dialog.
                AppUtilities.TimeSourceName = EnvironmentProbe.DecodeString(-354347370)
                dialog.ShowDialog()
                ' LastErrorCode 3 after the dialog exits immediately. For 2, the user is asked
                ' Yes/No: Yes runs six conditional updates plus one statement if a table exists,
                ' and No sets code 3 and exits.
                If AppUtilities.LastErrorCode = 3 Then
                    dialog.Close()
                    Exit Sub
                End If
                dialog.Close()
                If AppUtilities.LastErrorCode = 2 Then
                    reply = MsgBox(AppUtilities.Messages(297), MsgBoxStyle.YesNo)
                    If reply = MsgBoxResult.Yes Then
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131812))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131755))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354124227))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131740))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354037537))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131716))
                        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354037316)) Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812624)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    Else
                        AppUtilities.LastErrorCode = 3
                        Exit Sub
                    End If
                End If
                ' isNew becomes 1 only for LastErrorCode 1. Code 2 answered Yes, and any other
                ' code, continue with isNew 0.
                isNew = 0
                If AppUtilities.LastErrorCode = 1 Then
                    isNew = 1
                End If
            End If
            AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354066012)
            If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                hasTable = 1
            End If
            ' CountRows fills rowCount. The confirmation dialog opens only when the table exists,
            ' rowCount is above 1 and isNew is not 1, so a rowCount of exactly 1 skips it.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812799)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowCount = AppUtilities.FileSizeBytes
            ' With no user logged in, Labels(1) is cleared and the confirmation dialog is never
            ' shown.
            If Not AppUtilities.IsLoggedIn Then
                AppUtilities.Labels(1) = ""
            Else
                If hasTable = 1 And rowCount > 1 And isNew <> 1 Then
                    confirmDialog = New SelectionDialog
                    confirmDialog.Text = AppUtilities.Messages(1053)
                    confirmDialog.HeadingLabel.Visible = False
                    confirmDialog.SubheadingLabel.Text = AppUtilities.Messages(841)
                    confirmDialog.SubheadingLabel.Visible = True
                    confirmDialog.DetailLabel.Visible = False
                    confirmDialog.DismissButton.Text = EnvironmentProbe.DecodeString(-354036422)
                    confirmDialog.ApplyButton.Text = AppUtilities.Messages(982)
                    confirmDialog.ExtraButton.Text = AppUtilities.Messages(1255)
                    confirmDialog.DismissButton.Visible = True
                    confirmDialog.ApplyButton.Visible = True
                    confirmDialog.ExtraButton.Visible = True
                    confirmDialog.HelpIcon.Visible = True
                    confirmDialog.MarkerBox.Visible = False
                    AppUtilities.TimeSourceName = EnvironmentProbe.DecodeString(-354317670)
                    confirmDialog.ShowDialog()
                    ' Code 3 exits here, as with the first dialog. Code 2 opens MainForm17, and
                    ' any other code continues without it.
                    If AppUtilities.LastErrorCode = 3 Then
                        confirmDialog.Close()
                        Exit Sub
                    End If
                    confirmDialog.Close()
                    If AppUtilities.LastErrorCode = 2 Then
                        ' Labels(1) is preset to the marker before MainForm17 opens. Afterwards an
                        ' empty Labels(1) exits, and so does the marker with an empty Labels(3).
                        ' Continuing therefore needs the marker together with a non-empty
                        ' Labels(3), or some other non-empty value.
                        AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354341835)
                        My.Forms.MainForm17.ShowDialog()
                        If AppUtilities.Labels(1) = "" Then
                            Exit Sub
                        End If
                        If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354341835) And AppUtilities.Labels(3) = "" Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' TabIndex is reset, and hasSettings records whether the settings table already
            ' exists.
            AppUtilities.TabIndex = 0
            AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354124227)
            If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                hasSettings = 1
            End If
            If hasSettings = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812955)
                settingsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Settings are read from column names, not row values. When the first column
                ' matches the decoded name, Labels(2) and Labels(3) take the names of columns 1
                ' and 2, so the table must have at least three columns in that case or the index
                ' raises an exception.
                If settingsTable.Columns(0).ColumnName.ToString() = EnvironmentProbe.DecodeString(-354037667) Then
                    AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354341835)
                    AppUtilities.Labels(2) = settingsTable.Columns(1).ColumnName.ToString()
                    AppUtilities.Labels(3) = settingsTable.Columns(2).ColumnName.ToString()
                End If
            Else
                ' With no settings table, a statement runs and a three-column table is built
                ' holding exactly one row, which BulkCopyValue then writes under the name that was
                ' just checked.
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354130511)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                choiceTable = New DataTable
                choiceTable.Columns.Add(EnvironmentProbe.DecodeString(-353426678))
                choiceTable.Columns.Add(EnvironmentProbe.DecodeString(-353956626))
                choiceTable.Columns.Add(EnvironmentProbe.DecodeString(-353426664))
                ' The row records the marker and Labels(2) and Labels(3) when Labels(1) holds the
                ' marker. Otherwise it holds a decoded default and two empty strings.
                If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354341835) Then
                    selectedRow = choiceTable.NewRow()
                    selectedRow(EnvironmentProbe.DecodeString(-353426678)) = EnvironmentProbe.DecodeString(-354037667)
                    selectedRow(EnvironmentProbe.DecodeString(-354037233)) = AppUtilities.Labels(2)
                    selectedRow(EnvironmentProbe.DecodeString(-353426664)) = AppUtilities.Labels(3)
                    choiceTable.Rows.Add(selectedRow)
                Else
                    emptyRow = choiceTable.NewRow()
                    emptyRow(EnvironmentProbe.DecodeString(-353426678)) = EnvironmentProbe.DecodeString(-354036422)
                    emptyRow(EnvironmentProbe.DecodeString(-354037233)) = ""
                    emptyRow(EnvironmentProbe.DecodeString(-353426664)) = ""
                    choiceTable.Rows.Add(emptyRow)
                End If
                AppUtilities.BulkCopyValue(choiceTable, EnvironmentProbe.DecodeString(-354124227))
            End If
            ' For isNew 0, this is the same default-or-form handling as the IsDirty path. Here,
            ' however, codes 3 and 1532 exit the method, while code 2 still moves RetryCount into
            ' TabIndex.
            If isNew <> 1 Then
                AppUtilities.IsTrialMode = False
                If Not AppUtilities.IsLoggedIn Then
                    AppUtilities.TimestampBuffer(7) = 0
                    AppUtilities.Labels(13) = ""
                    AppUtilities.HasUnsavedChanges = False
                    AppUtilities.RetryCount = 10
                    AppUtilities.LastErrorCode = 2
                    If AppUtilities.IsDirty Then
                        AppUtilities.TimestampBuffer(16) = 1
                    Else
                        AppUtilities.TimestampBuffer(16) = 2
                    End If
                Else
                    optionsForm = New SettingsForm2
                    optionsForm.ShowDialog()
                    AppUtilities.IsTrialMode = False
                    If AppUtilities.LastErrorCode = 3 Or AppUtilities.LastErrorCode = 1532 Then
                        AppUtilities.RetryCount = 0
                        AppUtilities.TimestampBuffer(15) = 0
                        Exit Sub
                    End If
                    If AppUtilities.LastErrorCode = 2 Then
                        AppUtilities.TabIndex = CShort(AppUtilities.RetryCount)
                        AppUtilities.RetryCount = 0
                    End If
                End If
            End If
            ' For isNew 1 with the table absent, a row count is spliced into a statement, two
            ' statements run, and RetryCount is then reset to 0.
            If isNew = 1 Then
                AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354131755)
                If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820215)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    AppUtilities.RetryCount = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820238) & Trim(Str(AppUtilities.RetryCount)) & EnvironmentProbe.DecodeString(-353820390)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820466)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354388801)
                    AppUtilities.RetryCount = 0
                End If
            End If
            ' This is the LeftMargin handshake again. Unlike the IsDirty path, finding 99 after
            ' ImportDataFile sets code 3 and exits.
            If AppUtilities.LeftMargin = 99 Then
                AppUtilities.LeftMargin = 2
                ImportDataFile()
                If AppUtilities.LeftMargin = 99 Then
                    AppUtilities.LastErrorCode = 3
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353551533)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.RetryCount = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820431)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' When the scalar count and the long read by ReadFirstLong differ, the rows are
                ' relabeled as above and their second column is set to the 1-based position, so
                ' index 0 gets 1. They are then bulk-copied back after the statement runs.
                If AppUtilities.FileSizeBytes <> AppUtilities.RetryCount Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820608)
                    renumberTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For renumberRow = 0 To renumberTable.Rows.Count - 1
                        Dim rowSuffix As String = Nothing
                        If renumberRow < 9 Then
                            rowSuffix = EnvironmentProbe.DecodeString(-354053509) & Format(Trim(Str(renumberRow + 1)), "")
                        Else
                            rowSuffix = Format(Trim(Str(renumberRow + 1)), "")
                        End If
                        renumberTable.Rows(renumberRow)(EnvironmentProbe.DecodeString(-354079288)) = EnvironmentProbe.DecodeString(-354121708) & rowSuffix
                        renumberTable.Rows(renumberRow)(EnvironmentProbe.DecodeString(-354150289)) = renumberRow + 1
                    Next
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820641)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.BulkCopyValue(renumberTable, EnvironmentProbe.DecodeString(-354067596))
                End If
                ' RetryCount is refreshed after any renumbering. ColumnCount is set to 1 so that a
                ' 99 after RunMainStep can be detected.
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820431)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.RetryCount = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.ColumnCount = 1
                ' ProgressForm is closed before the busy panel is shown, so only the panel is
                ' visible while RunMainStep works.
                My.Forms.ProgressForm.Close()
                progressDialog = New SelectionDialog
                progressDialog.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                progressDialog.HeadingLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                progressDialog.SubheadingLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                progressDialog.Text = AppUtilities.Messages(1410)
                progressDialog.HeadingLabel.Text = AppUtilities.Messages(407)
                progressDialog.SubheadingLabel.Text = UCase(AppUtilities.Messages(219))
                progressDialog.HeadingLabel.Visible = True
                progressDialog.SubheadingLabel.Visible = True
                progressDialog.DetailLabel.Visible = False
                progressDialog.DismissButton.Visible = False
                progressDialog.ApplyButton.Visible = False
                progressDialog.ExtraButton.Visible = False
                progressDialog.HelpIcon.Visible = False
                progressDialog.MarkerBox.Visible = True
                progressDialog.Show()
                progressDialog.Refresh()
                Statistics.RunMainStep()
                progressDialog.Close()
                ' A ColumnCount of 99 after RunMainStep restores the cursor and exits before any
                ' of the follow-up statements run.
                If AppUtilities.ColumnCount = 99 Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' The order matters. Two updates and a statement run first, then an update, two
                ' statements and the same update again. RunSecondaryStep follows, then the
                ' fourteen-call list.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067529))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067636))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820613)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353820025))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353820007)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353819238)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353820025))
                Statistics.RunSecondaryStep()
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067489))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040601))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067471))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040577))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067577))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067562))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067557))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067529))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067636))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067612))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067596))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067709))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067674))
                ' ColumnCount is checked again after RunSecondaryStep and the update list, with
                ' the same cursor reset and exit.
                If AppUtilities.ColumnCount = 99 Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' On success, isNew is forced to 1 so the steps for a new setup below always
                ' follow an import, and LeftMargin returns to 99.
                AppUtilities.TimestampBuffer(13) = 3
                AppUtilities.TopMargin = 8
                isNew = 1
                AppUtilities.LeftMargin = 99
            End If
            ' For isNew 1, TabIndex is refreshed from a scalar query, which is again limited to
            ' the CShort range.
            If isNew = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354129866)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.TabIndex = CShort(AppUtilities.FileSizeBytes)
            End If
            AppUtilities.TopMargin = 8
            ' Without the marker, a count is read and must lie between 50 and 300000 inclusive.
            ' For example, 49 or 300001 shows the message, closes ProgressForm, sets code 3 and
            ' exits, while 50 and 300000 continue.
            If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354144532)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                caseCount = AppUtilities.FileSizeBytes
                If caseCount < 50 Or caseCount > 300000 Then
                    MsgBox(AppUtilities.Messages(541) & EnvironmentProbe.DecodeString(-354003489) & Str(caseCount) & EnvironmentProbe.DecodeString(-354352264) & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                    My.Forms.ProgressForm.Close()
                    AppUtilities.LastErrorCode = 3
                    Exit Sub
                End If
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070391))
            Else
                ' With the marker and isNew 1, a statement is built by splicing Labels(2) three
                ' times and Labels(3) once between decoded fragments. The count then comes from
                ' CountRows and must meet the same 50 to 300000 bounds.
                If isNew = 1 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070391))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353956431) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353819396) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-354318159) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354029258)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353819638)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                caseCount = AppUtilities.FileSizeBytes
                If caseCount < 50 Or caseCount > 300000 Then
                    MsgBox(AppUtilities.Messages(541) & EnvironmentProbe.DecodeString(-354003489) & Str(caseCount) & EnvironmentProbe.DecodeString(-354352264) & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                    My.Forms.ProgressForm.Close()
                    AppUtilities.LastErrorCode = 3
                    Exit Sub
                End If
            End If
            ' The item count must lie between 30 and 5000 inclusive. Above 5000 or below 30, a
            ' message is shown and code 3 is set without exiting early. Str(5000L) gives " 5000"
            ' with a leading space, while CStr(30) gives "30".
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            itemCount = AppUtilities.FileSizeBytes
            If itemCount > 5000 Then
                MsgBox(AppUtilities.Messages(699) & Str(5000L) & AppUtilities.Messages(76), MsgBoxStyle.Exclamation)
                AppUtilities.LastErrorCode = 3
            ElseIf itemCount < 30 Then
                MsgBox(AppUtilities.Messages(706) & CStr(30) & AppUtilities.Messages(76), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                AppUtilities.LastErrorCode = 3
            Else
                ' Only when the item count is in range do these updates run, together with the
                ' extra statements for isNew 1. IsDirty is cleared at the end, which is the only
                ' place this method sets it to False.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040357))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                If isNew = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354380251)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354379338)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354379406)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354037537))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131716))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131740))
                AppUtilities.IsDirty = False
            End If
        End If

    End Sub

End Module
