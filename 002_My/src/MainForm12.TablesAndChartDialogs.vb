Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking Button23 rebuilds the results table and binds it to DataGridView1. The two halves
    ''' of the ColumnCount test differ only in the commands they run. When ColumnCount is 10 there
    ''' is an extra RunConditionalUpdate call first, and message texts 883 to 888 are used. Both
    ''' halves must leave dt_momentaneo assigned or return, because the grid code after them reads
    ''' it.
    ''' </summary>
    Private Sub RefreshResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Dim dt_momentaneo As DataTable
        Dim nc As Int32
        Dim idxx As Int16
        Dim l_rows, l_cols As Int32
        Dim Esci As Boolean = False
        ' InputLength is reset here and set to 5 only on the sheaf path. The header relabelling
        ' near the end depends on this.
        InputLength = 0
        Dim sc_nu As String

        If ColumnCount <> 10 Then
            Dim nrt As Int32

            idxx = 0
            sc_nu = Messages(869)
            ' Unless the table named by Messages(869) exists, nothing is built. The else branch
            ' below disables Button16, Button20 and this button too.
            If TableExists(sc_nu) Then
                idxx = 1
            End If

            If idxx = 1 Then
                'categories supplementary (SC)
                My.Forms.TableOptionsForm.Text = Messages(870) & UCase(Messages(1528))
                My.Forms.TableOptionsForm.HeaderLabel.Visible = True
                My.Forms.TableOptionsForm.HeaderLabel.Text = UCase(Messages(50))
                My.Forms.TableOptionsForm.FirstOptionLabel.Text = Messages(871) & UCase(Messages(1159)) & Messages(872) & UCase(Messages(1520))
                My.Forms.TableOptionsForm.FirstOptionLabel.Visible = True
                My.Forms.TableOptionsForm.SecondOptionLabel.Visible = True
                My.Forms.TableOptionsForm.SecondOptionLabel.Text = Messages(873) & UCase(Messages(982)) & Messages(872) & UCase(Messages(672)) & Messages(874) & UCase(Messages(1527)) & Messages(875)
                My.Forms.TableOptionsForm.FirstOptionButton.Text = Messages(871) & Messages(1159)
                My.Forms.TableOptionsForm.SecondOptionButton.Text = Messages(873) & Messages(982)
                My.Forms.TableOptionsForm.ThirdOptionButton.Text = Messages(1255)
                My.Forms.TableOptionsForm.FirstOptionButton.Visible = True
                My.Forms.TableOptionsForm.SecondOptionButton.Visible = True
                My.Forms.TableOptionsForm.ThirdOptionButton.Visible = True
                My.Forms.TableOptionsForm.CancelOptionButton.Visible = True
                My.Forms.TableOptionsForm.ExtraOptionButton.Visible = False
                My.Forms.TableOptionsForm.ShowDialog()

                ' After the options dialog closes, LastErrorCode decides the path. 3 ends the
                ' handler with the follow-up buttons disabled and the code cleared. 1 opens
                ' SimpleTableForm. Any other value opens SheafTableForm.
                If LastErrorCode = 3 Then
                    My.Forms.TableOptionsForm.Close()
                    Button16.Enabled = False
                    Button20.Enabled = False
                    LastErrorCode = 0
                    Exit Sub
                Else
                    My.Forms.TableOptionsForm.Close()
                End If

                If LastErrorCode = 1 Then '$appo table doc style puro (not sheaf)
                    My.Forms.SimpleTableForm.ShowDialog()
                Else
                    Esci = True
                    My.Forms.SheafTableForm.ShowDialog()
                End If

                ' An empty Labels(2) after the chosen dialog stops the handler here. LastErrorCode
                ' is then reset and both follow-up buttons stay disabled.
                If Labels(2) = String.Empty Then
                    LastErrorCode = 0
                    Button16.Enabled = False
                    Button20.Enabled = False
                    Exit Sub
                Else

                    ' The length goes into the command through Str, which puts a leading space
                    ' before a non-negative number. For Labels(2) = "abc", l2 is 3 and the text
                    ' inserted is " 3".
                    Dim l2 As Int32 = Len(Labels(2))
                    If Esci = False Then
                        CommandText = Messages(873) & (Labels(2)) & Messages(876) & Str(l2) & Messages(877) & (Labels(2)) & Messages(878) & (Labels(2)) & Messages(879)
                    Else
                        CommandText = Messages(880) & (Labels(2)) & Messages(881) & (Labels(3)) & Messages(882)
                        ' The value 5 marks the sheaf path for the header block at the end of this
                        ' handler.
                        InputLength = 5
                    End If

                    ' The order matters: the command runs first, then LoadColumnValues fills
                    ' FooterText, and only then is the table read with FooterText as its query.
                    ExecuteNonQuery(CommandText)
                    LoadColumnValues(FooterText, Nothing)
                    dt_momentaneo = FillDataTable(FooterText)
                    For nrt = 0 To dt_momentaneo.Rows.Count - 1
                        ' Column 0 holds row labels, so only columns 1 and up are cleaned.
                        ' Convert.ToString gives an empty string for DBNull, so null cells become
                        ' 0 before scoring and charting.
                        For nc = 1 To dt_momentaneo.Columns.Count - 1
                            Dim s_valore As String

                            s_valore = Convert.ToString(dt_momentaneo.Rows(nrt).Item(nc))
                            If s_valore = String.Empty Then
                                dt_momentaneo.Rows(nrt).Item(nc) = 0
                            End If
                        Next

                    Next nrt

                    l_rows = dt_momentaneo.Rows.Count
                    l_cols = dt_momentaneo.Columns.Count

                    ' Both follow-up buttons need at least 4 rows and 4 columns. A 4x4 table
                    ' enables them, but 4 columns with 3 rows disables both.
                    If l_cols > 3 And l_rows > 3 Then
                        Button16.Enabled = True
                        Button20.Enabled = True
                    Else
                        Button16.Enabled = False
                        Button20.Enabled = False
                    End If

                End If

            Else
                ' Button23 is disabled along with the others, so this handler cannot be triggered
                ' again from the UI.
                Button16.Enabled = False
                Button20.Enabled = False

                Button23.Enabled = False
                Return
            End If

        Else

            Dim nrt As Int32

            idxx = 0
            sc_nu = Messages(869)
            If TableExists(sc_nu) Then
                idxx = 1
            End If

            If idxx = 1 Then
                'categories supplementary (SC)
                My.Forms.TableOptionsForm.Text = Messages(870) & UCase(Messages(1528))
                My.Forms.TableOptionsForm.HeaderLabel.Visible = True
                My.Forms.TableOptionsForm.HeaderLabel.Text = UCase(Messages(50))
                My.Forms.TableOptionsForm.FirstOptionLabel.Text = Messages(871) & UCase(Messages(1159)) & Messages(872) & UCase(Messages(1520))
                My.Forms.TableOptionsForm.FirstOptionLabel.Visible = True
                My.Forms.TableOptionsForm.SecondOptionLabel.Visible = True
                My.Forms.TableOptionsForm.SecondOptionLabel.Text = Messages(873) & UCase(Messages(982)) & Messages(872) & UCase(Messages(672)) & Messages(874) & UCase(Messages(1527)) & Messages(875)
                My.Forms.TableOptionsForm.FirstOptionButton.Text = Messages(871) & Messages(1159)
                My.Forms.TableOptionsForm.SecondOptionButton.Text = Messages(873) & Messages(982)
                My.Forms.TableOptionsForm.ThirdOptionButton.Text = Messages(1255)
                My.Forms.TableOptionsForm.FirstOptionButton.Visible = True
                My.Forms.TableOptionsForm.SecondOptionButton.Visible = True
                My.Forms.TableOptionsForm.ThirdOptionButton.Visible = True
                My.Forms.TableOptionsForm.CancelOptionButton.Visible = True
                My.Forms.TableOptionsForm.ExtraOptionButton.Visible = False
                My.Forms.TableOptionsForm.ShowDialog()

                If LastErrorCode = 3 Then
                    My.Forms.TableOptionsForm.Close()
                    Button16.Enabled = False
                    Button20.Enabled = False
                    LastErrorCode = 0
                    Exit Sub
                Else
                    My.Forms.TableOptionsForm.Close()
                End If

                If LastErrorCode = 1 Then '$appo table doc style puro (not sheaf)
                    My.Forms.SimpleTableForm.ShowDialog()
                Else
                    Esci = True
                    My.Forms.SheafTableForm.ShowDialog()
                End If

                If Labels(2) = String.Empty Then
                    LastErrorCode = 0
                    Button16.Enabled = False
                    Button20.Enabled = False
                    Exit Sub
                Else
                    Dim s_multi As String
                    s_multi = Messages(882)
                    ' On this path RunConditionalUpdate with Messages(882) runs before the command
                    ' is built. It runs again after the branches.
                    RunConditionalUpdate(s_multi)
                    If Esci = False Then
                        CommandText = Messages(883) & (Labels(2)) & Messages(884) & (Labels(2)) & Messages(885) & (Labels(2)) & Messages(884) & (Labels(2)) & Messages(886)
                    Else
                        CommandText = Messages(887) & (Labels(2)) & Messages(881) & (Labels(3)) & Messages(888)
                        InputLength = 5
                    End If

                    ExecuteNonQuery(CommandText)
                    ' Same order as the other path: the command runs, FooterText is loaded, then
                    ' the table is read from it.
                    LoadColumnValues(FooterText, Nothing)
                    dt_momentaneo = FillDataTable(FooterText)
                    For nrt = 0 To dt_momentaneo.Rows.Count - 1
                        For nc = 1 To dt_momentaneo.Columns.Count - 1
                            Dim s_valore As String

                            s_valore = Convert.ToString(dt_momentaneo.Rows(nrt).Item(nc))
                            If s_valore = String.Empty Then
                                dt_momentaneo.Rows(nrt).Item(nc) = 0
                            End If
                        Next

                    Next nrt

                    l_rows = dt_momentaneo.Rows.Count
                    l_cols = dt_momentaneo.Columns.Count

                    If l_cols > 3 And l_rows > 3 Then
                        Button16.Enabled = True
                        Button20.Enabled = True
                    Else
                        Button16.Enabled = False
                        Button20.Enabled = False
                    End If

                End If

            Else
                Button16.Enabled = False
                Button20.Enabled = False

                Button23.Enabled = False
                Return
            End If

        End If

        l_rows = dt_momentaneo.Rows.Count
        l_cols = dt_momentaneo.Columns.Count

        ' LastErrorCode is cleared here so the dialog result does not carry over to later
        ' handlers.
        LastErrorCode = 0

        nc = 0

        sc_nu = Messages(882)
        RunConditionalUpdate(sc_nu)

        ' The old DataSource is detached before Rows.Clear, because a DataGridView throws on
        ' Rows.Clear while it is data-bound. The grid stays hidden until all styling below is
        ' done.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Visible = False
        DataGridView1.DataSource = dt_momentaneo
        ' Column 0 is the label column. It gets a fixed width and is frozen so labels stay visible
        ' while the numeric columns scroll.
        DataGridView1.Columns(0).Width = 250
        For nc = 1 To DataGridView1.Columns.Count - 1

            DataGridView1.Columns(nc).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next nc
        DataGridView1.Columns(0).Frozen = True
        ' Colouring runs after binding and alignment, so it works on the final columns and the
        ' zero-filled values.
        ColorizeCellsByZScore(DataGridView1)
        ' On the sheaf path the label column's header is replaced by text built around Labels(3),
        ' with the prefix chosen by FileTypeCode. Any FileTypeCode other than 1 to 4 keeps the
        ' bound column name.
        If InputLength = 5 Then
            Select Case FileTypeCode
                Case 1
                    DataGridView1.Columns(0).HeaderCell.Value = Messages(889) & Labels(3) & Messages(875)
                Case 2
                    DataGridView1.Columns(0).HeaderCell.Value = Messages(890) & Labels(3) & Messages(875)
                Case 3
                    DataGridView1.Columns(0).HeaderCell.Value = Messages(891) & Labels(3) & Messages(875)
                Case 4
                    DataGridView1.Columns(0).HeaderCell.Value = Messages(892) & Labels(3) & Messages(875)
            End Select
        End If
        DataGridView1.Visible = True
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Clicking Button20 opens the chart window. It is enabled only after RefreshResults produces a
    ''' table of at least 4x4.
    ''' </summary>
    Private Sub OpenNewItemDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        '2X4
        RadioButton2.Checked = True
        ' Labels(12) is set before ChartForm is created so the value is in place when the form is
        ' shown.
        Labels(12) = Messages(893)
        Dim ab As New ChartForm()

        ' ShowDialog blocks, so ConnectFailureCode is reset only after the chart window closes.
        ab.ShowDialog()

        ConnectFailureCode = 0

    End Sub

    ''' <summary>
    ''' This handler stores the search text in Labels(4), runs a command built from it, then opens
    ''' ChartForm modally as Button20 does.
    ''' </summary>
    Private Sub SubmitSearch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _submitButton.Click

        ' Nothing happens while IsTrialMode is False. RunAnalysis sets it to True at its end.
        If IsTrialMode = False Then Return
        RadioButton2.Checked = True
        IsLocked = False

        ' An empty box returns here, but only after RadioButton2 has been checked and IsLocked
        ' cleared above.
        If TextBox1.Text = String.Empty Then

            Return
        Else
            Labels(12) = Messages(894)
            Labels(4) = TextBox1.Text
            Dim s_qcode = Messages(895)
            ' RunConditionalUpdate runs with Messages(895) before the command is built.
            RunConditionalUpdate(s_qcode)
            ' The search text goes into the command twice. When ColumnCount is 10, other message
            ' pieces surround it.
            If ColumnCount <> 10 Then
                CommandText = Messages(897) & (Labels(4)) & Messages(896) & (Labels(4)) & Messages(898)
            Else
                CommandText = Messages(897) & (Labels(4)) & Messages(899) & (Labels(4)) & Messages(900)
            End If

            ExecuteNonQuery(CommandText)

            ' ChartForm is opened only after the command has run, so the chart is shown after that
            ' command.
            Dim ab As New ChartForm()

            ab.ShowDialog()

            ' ConnectFailureCode is cleared after the modal chart window closes, just as in
            ' OpenNewItemDialog.
            ConnectFailureCode = 0
        End If

    End Sub

End Class
