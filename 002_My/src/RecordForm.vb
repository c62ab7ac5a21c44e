''' <summary>
''' Shows the rows returned by the "dizionario" command in a grid. The user can click a row, edit
''' its second-column text as an uppercase code, and insert that code before the clicked row's key.
''' Grid clicks store the key in selectedKey and enable the code box and Add button, so a row must
''' be clicked before Add can run. Confirm, Apply and Cancel each run a command sequence chosen from
''' AppUtilities.LastErrorCode, IsDirty and which tables exist, then close the form. Closing always
''' passes through FormClosing, which can run further session commands.
''' </summary>
Friend Class RecordForm

    Dim itemCount As Integer
    Dim itemText As String
    Dim itemIndex As Integer
    ''' <summary>
    ''' Holds the MsgBox result converted to Short, so it can be compared with MsgBoxResult.Yes and
    ''' No; Confirm and Cancel both write it.
    ''' </summary>
    Dim answer As Short
    ''' <summary>
    ''' Set to the first-column value of the last clicked grid row and used by AddButton_Click as
    ''' the insertion anchor; until a row is clicked it is Nothing, which Trim turns into an empty
    ''' string.
    ''' </summary>
    Dim selectedKey As String

    ''' <summary>
    ''' Runs on every close, including the Me.Close calls in Confirm, Apply and Cancel, so when
    ''' "sw_ty" exists these three steps run again after the button's own sequence; exceptions are
    ''' shown to the user and closing still goes ahead.
    ''' </summary>
    Private Sub RecordForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            If AppUtilities.TableExists("sw_ty") Then

                AppUtilities.RunConditionalUpdate("end_of_session_v_31_2")
                AppUtilities.CommandText = "end_of_session_v_31"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("sw_ty")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every caption from AppUtilities.Messages by index, then overrides some when Labels(35)
    ''' is "TXT"; when LastErrorCode is 31 the Apply button is disabled.
    ''' </summary>
    Private Sub RecordForm_Load(sender As Object, e As EventArgs) Handles Me.Load


        Text = AppUtilities.Messages(1093)

        If AppUtilities.Labels(35) = "TXT" Then

            Text = "THESAURI" & " " & UCase(AppUtilities.Messages(1528))

        End If

        CancelButton.Text = AppUtilities.Messages(172)
        ConfirmButton.Text = AppUtilities.Messages(178)
        ApplyButton.Text = AppUtilities.Messages(179)
        AddButton.Text = AppUtilities.Messages(234)

        If AppUtilities.LastErrorCode = 31 Then

            StatusLabel.Text = AppUtilities.Messages(620) & " SENZA DIGITARE ALCUN TESTO :" & UCase(AppUtilities.Messages(1507))
            ApplyButton.Enabled = False

        Else

            StatusLabel.Text = UCase(AppUtilities.Messages(1404)) & "-" & UCase(AppUtilities.Messages(387)) & UCase(AppUtilities.Messages(1497))

        End If

        ' With Labels(35) = "TXT" this replaces whichever status text was set just above,
        ' including the code-31 text, although ApplyButton stays disabled in that case.
        If AppUtilities.Labels(35) = "TXT" Then

            StatusLabel.Text = UCase(AppUtilities.Messages(1404)) & "-" & UCase(AppUtilities.Messages(387)) & UCase(AppUtilities.Messages(1497))

        End If

        HeaderLabel.Text = AppUtilities.Messages(634)
        InfoLabel.Text = AppUtilities.Messages(636)
        TitleLabel.Text = AppUtilities.Messages(774)


        If AppUtilities.Labels(35) = "TXT" Then

            InfoLabel.Text = "ESCLUDENDO I SEGMENTI " & UCase(AppUtilities.Messages(1427)) & " " & UCase(AppUtilities.Messages(1520)) & " :"

        End If

        ' Adding stays disabled until RecordGrid_Click enables these two controls for a chosen
        ' row, and AddButton_Click disables them again after a successful insert.
        CodeBox.Enabled = False
        AddButton.Enabled = False

        Cursor.Current = Windows.Forms.Cursors.WaitCursor

        LoadGrid()

        Cursor.Current = Windows.Forms.Cursors.Default

        StatusLabel.Visible = True

    End Sub

    Private Sub RecordForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Dim mouseButton As Short = e.Button \ &H100000
        Dim modifiers As Short = Control.ModifierKeys \ &H10000

        CancelButton.BackColor = ColorTranslator.FromOle(&HCCFFFF)
        AddButton.BackColor = ColorTranslator.FromOle(&HCCFFFF)


    End Sub
    ''' <summary>
    ''' Rebinds the grid to a fresh DataTable from the "dizionario" command; it runs on load and
    ''' after each insert, and it colours the headers of columns 0 and 1, which RecordGrid_Click
    ''' also reads.
    ''' </summary>
    Private Sub LoadGrid()

        AppUtilities.CommandText = "dizionario"
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Unbinding must come first because DataGridView.Rows.Clear throws
        ' InvalidOperationException while the grid is data-bound.
        RecordGrid.DataSource = Nothing
        RecordGrid.Rows.Clear()

        RecordGrid.DataSource = dt

        RecordGrid.Columns(0).HeaderCell.Style.BackColor = Color.Aqua
        RecordGrid.Columns(1).HeaderCell.Style.BackColor = Color.LightGreen

    End Sub

    ''' <summary>
    ''' Asks for confirmation unless LastErrorCode is 31, then runs the same command sequence as
    ''' ApplyButton_Click, without its initial "Cls_07" step; a No answer leaves the form open and
    ''' changes nothing.
    ''' </summary>
    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click

        Dim vbs As Short

        If Not AppUtilities.LastErrorCode = 31 Then

            answer = CShort(MsgBox(AppUtilities.Messages(1183), MsgBoxStyle.Question + MsgBoxStyle.YesNo))

        Else

            ' With code 31 the question is skipped and the answer is forced to Yes, so the code-31
            ' sequence below always runs.
            answer = MsgBoxResult.Yes

        End If

        If answer = MsgBoxResult.Yes Then

            AppUtilities.Labels(7) = "bzr"

            ' Labels(9) keeps the value "NO" if it already has it; any other value becomes "SI".
            If AppUtilities.Labels(9) <> "NO" Then
                AppUtilities.Labels(9) = "SI"
            End If

            ' There are three exclusive paths: codes other than 31 and 25 run the base commands,
            ' code 25 runs the "_v_04" variants, and code 31 runs the end-of-session steps.
            If Not AppUtilities.LastErrorCode = 31 Then
                If Not AppUtilities.LastErrorCode = 25 Then

                    AppUtilities.RunConditionalUpdate("BNS")
                    AppUtilities.CommandText = "kx"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' The vbs flag gates each optional command on its own TableExists check, so
                    ' any combination of the xs, ba and bb commands may run, in that fixed order.
                    vbs = 0
                    If AppUtilities.TableExists("xs") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "errori"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    vbs = 0
                    If AppUtilities.TableExists("ba") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "bazza_1"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    vbs = 0
                    If AppUtilities.TableExists("bb") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "bazza_2"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    ' These two commands run on every pass through this path, after the optional
                    ' ones.
                    AppUtilities.CommandText = "End_of_SW_Sessions"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = "dirsw_4"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Else

                    ' The code-25 path mirrors the path above step for step, with "ntm1" in place
                    ' of "BNS" and "errori_v_04" in place of "kx".
                    AppUtilities.RunConditionalUpdate("ntm1")
                    AppUtilities.CommandText = "errori_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                    vbs = 0
                    If AppUtilities.TableExists("xs") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "errori_xs_v_04"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    vbs = 0
                    If AppUtilities.TableExists("ba") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "bazza_1_v_04"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    vbs = 0
                    If AppUtilities.TableExists("bb") Then

                        vbs = 1

                    End If
                    If vbs = 1 Then

                        AppUtilities.CommandText = "bazza_2_v_04"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If


                    AppUtilities.CommandText = "End_of_SW_Sessions_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = "dirsw_4_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If
            Else

                ' Steps alternate between RunConditionalUpdate and ExecuteNonQuery in this order;
                ' FormClosing repeats the "end_of_session_v_31_2", "end_of_session_v_31" and
                ' "sw_ty" steps if "sw_ty" still exists.
                AppUtilities.RunConditionalUpdate("err_v_31")
                AppUtilities.CommandText = "end_of_session_v_31"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("end_of_session_v_31_2")
                AppUtilities.CommandText = "end_of_session_v_31_3"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("sw_ty")

            End If

            ' Closing here raises FormClosing, which adds its own guarded steps.
            Me.Close()

        End If

    End Sub

    Private Sub CancelButton_MouseMove(sender As Object, e As MouseEventArgs) Handles CancelButton.MouseMove
        Dim mouseButton As Short = e.Button \ &H100000
        Dim modifiers As Short = Control.ModifierKeys \ &H10000


        CancelButton.BackColor = ColorTranslator.FromOle(&HE6E0B0)

    End Sub

    ''' <summary>
    ''' Unless the code is 31, the user must confirm, and No returns with nothing changed. Example:
    ''' code 31 with IsDirty False runs "BNS", then "end_of_session_v_31_2", "end_of_session_v_31"
    ''' and "sw_ty", and sets the code to 35.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

        If Not AppUtilities.LastErrorCode = 31 Then

            answer = CShort(MsgBox(AppUtilities.Messages(1416) & "THESAURI To LOAD " & AppUtilities.Messages(293) & " ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical))

            If answer = MsgBoxResult.No Then Exit Sub

        End If


        AppUtilities.ElapsedSeconds = 0

        If Not AppUtilities.IsDirty Then
            ' IsDirty selects which of the two updates runs; exactly one of them always does.
            AppUtilities.RunConditionalUpdate("BNS")

        Else
            AppUtilities.RunConditionalUpdate("ntm1")

        End If

        AppUtilities.RunConditionalUpdate("end_of_session_v_31_2")
        If AppUtilities.LastErrorCode = 31 Then
            AppUtilities.CommandText = "end_of_session_v_31"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate("sw_ty")
            ' The code changes from 31 to 35 before Me.Close, so FormClosing and any later reader
            ' of LastErrorCode see 35.
            AppUtilities.LastErrorCode = 35

        End If

        Me.Close()


    End Sub

    ''' <summary>
    ''' Runs without a question: "Cls_07" always runs first, then the same three-way branch on
    ''' LastErrorCode as Confirm, then the form closes.
    ''' </summary>
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click

        Dim vbs As Short

        If AppUtilities.Labels(9) <> "NO" Then

            AppUtilities.Labels(9) = "SI"

        End If

        AppUtilities.Labels(7) = "bzr"

        AppUtilities.CommandText = "Cls_07"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If Not AppUtilities.LastErrorCode = 31 Then
            If Not AppUtilities.LastErrorCode = 25 Then

                AppUtilities.RunConditionalUpdate("BNS")
                AppUtilities.CommandText = "kx"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                vbs = 0
                If AppUtilities.TableExists("xs") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "errori"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If


                vbs = 0
                If AppUtilities.TableExists("ba") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "bazza_1"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If
                vbs = 0
                If AppUtilities.TableExists("bb") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "bazza_2"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If


                AppUtilities.CommandText = "End_of_SW_Sessions"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = "dirsw_4"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Else

                AppUtilities.RunConditionalUpdate("ntm1")
                AppUtilities.CommandText = "errori_v_04"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                vbs = 0
                If AppUtilities.TableExists("xs") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "errori_xs_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If


                vbs = 0
                If AppUtilities.TableExists("ba") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "bazza_1_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If


                vbs = 0
                If AppUtilities.TableExists("bb") Then

                    vbs = 1

                End If
                If vbs = 1 Then

                    AppUtilities.CommandText = "bazza_2_v_04"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                End If


                AppUtilities.CommandText = "End_of_SW_Sessions_v_04"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = "dirsw_4_v_04"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            End If
        Else

            AppUtilities.RunConditionalUpdate("err_v_31")
            AppUtilities.CommandText = "end_of_session_v_31"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("end_of_session_v_31_2")
            AppUtilities.CommandText = "end_of_session_v_31_3"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("sw_ty")

        End If

        Me.Close()


    End Sub

    ''' <summary>
    ''' Validates CodeBox in order: not empty, no "XX" prefix, no hyphen, no delimiter found by
    ''' DetectDelimiter, and a zero row count from CountRows; only then does it insert before
    ''' selectedKey.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        Dim suu As Integer

        Dim oro As String


        ' The prefix test ignores case, so "xx12" is rejected too; Or evaluates both sides, and
        ' Strings.Left on an empty string returns an empty string rather than failing.
        If CodeBox.Text = String.Empty Or UCase(Strings.Left(CodeBox.Text, 2)) = "XX" Then

            MsgBox(AppUtilities.Messages(740))

        Else

            ' InStr returns the 1-based position or 0, so a hyphen anywhere, as in "AB-1", gives a
            ' non-zero result that counts as True.
            If InStr(1, CodeBox.Text, "-") Then

                MsgBox(AppUtilities.Messages(1231))
                CodeBox.Text = String.Empty

            Else

                CodeBox.Text = UCase(CodeBox.Text)

                ' The flag is reset and PendingText is seeded before the call; a True flag
                ' afterwards aborts, and the message names the uppercased PendingText.
                AppUtilities.IsConnected = False
                AppUtilities.PendingText = "HHB"
                AppUtilities.DetectDelimiter(CodeBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)

                If AppUtilities.IsConnected Then

                    MsgBox(AppUtilities.Messages(1338) & " in " & UCase(AppUtilities.PendingText) & " :")

                    Exit Sub

                Else

                    AppUtilities.CommandText = "between " & CodeBox.Text & " False"
                    ' FileSizeBytes is reset and then read back as the result of CountRows; any
                    ' non-zero value rejects the code and clears the box.
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                    suu = AppUtilities.FileSizeBytes

                    If Not suu = 0 Then

                        MsgBox(AppUtilities.Messages(616) & CodeBox.Text & AppUtilities.Messages(10), MsgBoxStyle.Information, "evento")

                        CodeBox.Text = String.Empty

                    Else

                        ' The code is inserted before the trimmed key of the clicked row. The grid
                        ' is then reloaded and the inputs reset, so the next Add needs a new row
                        ' click.
                        oro = Trim(selectedKey)

                        AppUtilities.CommandText = "insert into " & CodeBox.Text & " before " & oro & " "

                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        LoadGrid()

                        CodeBox.Text = String.Empty
                        CodeBox.Enabled = False
                        AddButton.Enabled = False

                        DisplayBox.Text = String.Empty

                    End If

                End If
            End If
        End If

    End Sub

    Private Sub AddButton_MouseMove(sender As Object, e As MouseEventArgs) Handles AddButton.MouseMove
        Dim mouseButton As Short = e.Button \ &H100000
        Dim modifiers As Short = Control.ModifierKeys \ &H10000


        ' The hover colour changes only while the code box holds text.
        If Not CodeBox.Text = String.Empty Then

            AddButton.BackColor = ColorTranslator.FromOle(&HE6E0B0)

        End If

    End Sub

    Private Sub RecordGrid_Click(sender As Object, e As EventArgs) Handles RecordGrid.Click

        ' Clicks outside any row, when no row is current, are ignored.
        If RecordGrid.CurrentRow Is Nothing Then Exit Sub

        ' A DBNull cell becomes an empty string through ToString, so the boxes can end up empty;
        ' column 1 fills both boxes and column 0 becomes the insertion key.
        Dim bar As String = RecordGrid.CurrentRow.Cells(1).Value.ToString()

        selectedKey = RecordGrid.CurrentRow.Cells(0).Value.ToString()

        DisplayBox.Text = UCase(bar)
        CodeBox.Text = UCase(bar)
        CodeBox.Enabled = True
        AddButton.Enabled = True

    End Sub
End Class
