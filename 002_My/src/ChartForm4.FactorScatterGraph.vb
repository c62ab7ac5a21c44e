' Draws a labeled scatter chart of two user-chosen variables on ScatterGraph. BuildGraph first
' checks both numbers typed in FirstVariableBox and SecondVariableBox. It then runs a series of
' database commands, chosen by the IsReadOnly and IsLocked flags, two table-existence checks and
' the graph title, to prepare the point data. Next it reads a point table into 1-based arrays and
' stops plotting at the first marker row, so later rows are drawn as annotations. Fields such as
' _rowIndex, _rowCount, _firstMarkerRow and _pointCount2, and AppUtilities.CommandText,
' FileSizeBytes and LastErrorCode, act as shared scratch state along the way.
Imports Gigasoft.ProEssentials

Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs top to bottom in three stages: input checks, data preparation, then chart setup. If
    ''' either input check fails, it returns before any command runs and before any chart property
    ''' changes.
    ''' </summary>
    Private Sub BuildGraph()
        Dim axisPair As String
        Dim caseCount As Integer, checkCount As Integer
        Dim variablesInLines As Short, seriesCount As Short
        Dim xValues(), yValues() As Double, labels() As String
        Dim zValues() As Double
        Dim splitTable As DataTable, inLines As Short
        ' Single-precision extremes, used only in the editable (not read-only) branch to set the
        ' manual axis limits.
        Dim maxX As Single, minX As Single, maxY As Single, minY As Single

        ' In editable mode the upper bound for both inputs is the zoom level capped at 50. For
        ' example, ZoomLevel 64 gives 50 and 12 gives 12. In read-only mode _maxIndex keeps
        ' whatever value it already holds.
        If Not (AppUtilities.IsReadOnly) Then
            Me.SplitPanel.Visible = False
            _maxIndex = AppUtilities.ZoomLevel
            If _maxIndex > 50 Then _maxIndex = 50
        End If

        ' Rejects the first input unless its trimmed text is in the range 1 to _maxIndex and holds
        ' only digits. Val alone would accept "3a" as 3, so the Like pattern catches any non-digit
        ' character. Empty text gives Val 0 and is rejected, and so is "0". With _maxIndex 12,
        ' "13" fails. All three tests are evaluated because Or does not short-circuit.
        If Val(Trim(Me.FirstVariableBox.Text)) < 1 Or Val(Trim(Me.FirstVariableBox.Text)) > _maxIndex Or Trim(Me.FirstVariableBox.Text) Like "*[!0-9]*" Then
            MsgBox(AppUtilities.Messages(835))
            Me.FirstVariableBox.Focus() ' ΑΛΛΑΞΕ 16/9/2016
            ' Closes file number 2 on this early-exit path before leaving.
            FileClose(2)
            Exit Sub
        End If

        ' Same range and digits-only rule as the first input, with its own message and focus
        ' target.
        If Val(Trim(Me.SecondVariableBox.Text)) < 1 Or Val(Trim(Me.SecondVariableBox.Text)) > _maxIndex Or Trim(Me.SecondVariableBox.Text) Like "*[!0-9]*" Then
            MsgBox(AppUtilities.Messages(919))
            Me.SecondVariableBox.Focus()
            FileClose(2)
            Exit Sub
        End If

        ' Cleared only once both inputs have passed, so a rejected input leaves the flag as it
        ' was.
        Me._isDirty = False

#Region " Prepare the data "
        ' Read-only mode runs a count comparison and bulk copy that the editable branch (Case
        ' Else) does not. The editable branch instead starts with PrepareSplitTables.
        Select Case AppUtilities.IsReadOnly
            Case Is = True
                ' This update runs before the two table-existence checks that set _reportMode and
                ' variablesInLines.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))

                _reportMode = 0
                ' _reportMode becomes 1 only when the checked table exists. It stays a field
                ' because later branches in this method test it.
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672)) Then _reportMode = 1

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041298))

                variablesInLines = 0 ' Variables are on columns
                ' variablesInLines is 1 when its table exists and 0 otherwise. The nested branches
                ' below use it to pick the command tails.
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) Then variablesInLines = 1

                ' The two variable numbers are spliced into the command text as typed and trimmed.
                ' The checks above let only digit strings of 1 to _maxIndex reach this point.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038795) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039103) & Trim(Me.SecondVariableBox.Text) &
                       EnvironmentProbe.GetString(-354039070)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' Both lock states do the same work with different command text. caseCount comes
                ' from CountRows and checkCount from TryExecuteScalarInt.
                If AppUtilities.IsLocked Then
                    If variablesInLines = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354044829)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354043916)
                    End If
                    ' FileSizeBytes is zeroed before each call and read back afterwards as the
                    ' count. If the call leaves it untouched, the count is 0.
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    caseCount = CInt(AppUtilities.FileSizeBytes)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354044075)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    checkCount = CInt(AppUtilities.FileSizeBytes)

                Else
                    If variablesInLines = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354044045)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354044280)
                    End If
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    caseCount = CInt(AppUtilities.FileSizeBytes)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354044291)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    checkCount = CInt(AppUtilities.FileSizeBytes)

                End If

                ' The split table is rebuilt and copied only when the two counts disagree. When
                ' they match, this block is skipped and the existing split data is used.
                If caseCount <> checkCount Then

                    If AppUtilities.IsLocked Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354044378)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354043512)
                    End If
                    ' The command that fills the split table also depends on the lock state.
                    splitTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' _galleryColumns keeps the number of split rows for use outside this method.
                    _galleryColumns = splitTable.Rows.Count

                    Dim splitCopy As DataTable ' 28.9.2018
                    ' Columns added by name only get the default DataColumn type, String, so the
                    ' copied values are stored as text.
                    splitCopy = New DataTable
                    splitCopy.Columns.Add(EnvironmentProbe.GetString(-354027581))
                    splitCopy.Columns.Add(EnvironmentProbe.GetString(-354029726))
                    Dim newRow As DataRow
                    ' The shared field _rowIndex is used as the loop counter, running 1 to
                    ' _galleryColumns against 0-based Rows. With zero rows the loop does not run
                    ' and an empty table is bulk-copied.
                    For _rowIndex = 1 To _galleryColumns
                        newRow = splitCopy.NewRow
                        ' Only the first two columns of each split row are copied, by position,
                        ' into the two named columns.
                        newRow.Item(EnvironmentProbe.GetString(-354027581)) = splitTable.Rows(_rowIndex - 1).Item(0)
                        newRow.Item(EnvironmentProbe.GetString(-354029726)) = splitTable.Rows(_rowIndex - 1).Item(1)
                        splitCopy.Rows.Add(newRow)
                    Next

                    ' Writes the copied rows to the table named by the same key used in the
                    ' conditional update above.
                    AppUtilities.BulkCopyValue(splitCopy, EnvironmentProbe.GetString(-354041298))

                End If

                ' Second preparation step. The command sequence depends on lock state, then
                ' _reportMode, then the in-lines table, then whether the title equals
                ' Messages(1247).
                If AppUtilities.IsLocked Then
                    If _reportMode <> 1 Then
                        inLines = 0
                        ' The in-lines table is checked again here, after the commands above have
                        ' run, instead of reusing variablesInLines from before them.
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) Then inLines = 1
                        If inLines <> 1 Then
                            ' One command with both variable numbers appearing twice, joined by
                            ' the same separator text.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354039154) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354039198) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else

                            ' When the title matches Messages(1247), a single command with a
                            ' different middle part is used. Otherwise two commands run in order.
                            If Me.GraphTitles.Text = AppUtilities.Messages(1247) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354039154) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354043642) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & ""
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            Else
                                ' The first of two commands. The second one below runs after it
                                ' and repeats the number pair three times.
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038369) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354043811)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038612) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042907) &
                                       Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354032587)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            End If
                        End If

                    Else

                        ' With _reportMode 1, a fixed first command runs. The tail of the second
                        ' command then depends on variablesInLines rather than on a fresh table
                        ' check.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354038369) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                               Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038432)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        If variablesInLines = 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038612) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042907) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354032587)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038612) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038680) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354043021)
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If

                Else
                    ' Mirrors the locked branch above with a different set of separator and
                    ' command text for the unlocked state.
                    If _reportMode <> 1 Then
                        inLines = 0
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) Then inLines = 1
                        If inLines <> 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354037784) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354037942) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else

                            ' Same title test as in the locked branch. Only the command text
                            ' differs.
                            If Me.GraphTitles.Text = AppUtilities.Messages(1247) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354037784) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354043104) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & ""
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354043386)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042473) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042524) &
                                       Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                       Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354032587)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            End If

                        End If


                    Else
                        ' Unlocked _reportMode 1 case: a first command, then a second whose tail
                        ' depends on variablesInLines.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                               Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038184)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        If variablesInLines = 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042473) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042524) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354032587)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042473) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042751) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042783)
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    End If

                End If

            Case Else
                ' Editable mode prepares the split tables itself, then runs a fixed command before
                ' the update and the table checks.
                PrepareSplitTables()

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354042863)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                ' Same update and flag checks as the read-only path, now run after
                ' PrepareSplitTables and the fixed command.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))

                _reportMode = 0
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672)) Then _reportMode = 1

                variablesInLines = 0 ' Variables are on columns
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) Then variablesInLines = 1


                ' Unlike the read-only path, the title is not consulted here. The command choice
                ' depends only on lock state, _reportMode and variablesInLines.
                If AppUtilities.IsLocked Then
                    If _reportMode <> 1 Then
                        If variablesInLines <> 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354039154) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354039198) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            ' With variables in lines, two commands run in sequence: a three-part
                            ' command and then one built from three repetitions of the number
                            ' pair.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354039154) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354041970) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042070)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354042146) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042232) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042293) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                       Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If

                    Else
                        If variablesInLines <> 1 Then
                            ' _reportMode 1 always starts with this command. The second command
                            ' depends on variablesInLines.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038369) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038432)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038612) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038680) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354037820)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038369) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038432)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354042146) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042232) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042293) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354039223) &
                                       Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If

                    End If

                Else
                    If _reportMode <> 1 Then
                        If variablesInLines <> 1 Then
                            ' Unlocked counterpart of the branch above, with its own separator and
                            ' command text.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354037784) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354037942) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354037784) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354049568) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042070)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354042146) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354049771) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354049831) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    Else
                        If variablesInLines <> 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038184)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042473) & Trim(Me.FirstVariableBox.Text) &
                                   EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042751) &
                                   Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354042783)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) &
                                   Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354038184)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354042146) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354038626) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354049771) & Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & EnvironmentProbe.GetString(-354049831) & Trim(Me.FirstVariableBox.Text) &
                                       EnvironmentProbe.GetString(-354037834) & Trim(Me.SecondVariableBox.Text) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    End If

                End If


        End Select
#End Region
        '
        ReDim xValues(300), yValues(300), labels(300), zValues(300)
        '
        If Not (AppUtilities.IsReadOnly) Then
            ' The three chart views are hidden while the chart is rebuilt. ScatterGraph is shown
            ' again once it is configured.
            Me.ScatterGraph.Visible = False
            Me.ChartView.Visible = False
            Me.AuxChartView.Visible = False
        End If

        ' LastErrorCode works as a mode flag here. A title equal to Messages(1247) sets 35, which
        ' selects the second point query and leaves 75. Any other case leaves 0. A 35 left from
        ' elsewhere takes the same path.
        If Me.GraphTitles.Text = AppUtilities.Messages(1247) Then
            AppUtilities.LastErrorCode = 35
        End If

        If AppUtilities.LastErrorCode <> 35 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354045776)
            AppUtilities.LastErrorCode = 0
        Else
            ' The value 75 set here is tested again when the custom menu text is chosen below.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354050043)
            AppUtilities.LastErrorCode = 75
        End If

        Dim pointTable As DataTable
        ' Column 0 of each row is tested for the marker, column 1 is the label, and columns 2 and
        ' 3 are the x and y values.
        pointTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        _rowCount = pointTable.Rows.Count
        ' The arrays start with room for indices 0 to 300. They are re-created with room up to
        ' _rowCount only when more rows arrive. Since nothing has been stored yet, no Preserve is
        ' needed.
        If _rowCount > 300 Then ReDim xValues(_rowCount), yValues(_rowCount), labels(_rowCount), zValues(_rowCount)

        Dim index As Integer
        '
        _firstMarkerRow = 0 ' 7.2.2017
        ' The arrays are filled from index 1 and sized 0 to 300, or 0 to _rowCount when more
        ' rows arrive. Index 0 stays unused.
        For _rowIndex = 1 To _rowCount
            ' CStr and the implicit Double conversions throw on DBNull, so every label and
            ' coordinate cell must hold a value.
            labels(_rowIndex) = CStr(pointTable.Rows(_rowIndex - 1).Item(1))
            xValues(_rowIndex) = pointTable.Rows(_rowIndex - 1).Item(2)
            yValues(_rowIndex) = pointTable.Rows(_rowIndex - 1).Item(3)
            ' An exact zero on either axis is replaced with 0.001, so such a point is plotted just
            ' off zero.
            If xValues(_rowIndex) = 0 Then xValues(_rowIndex) = 0.001
            If yValues(_rowIndex) = 0 Then yValues(_rowIndex) = 0.001

            If AppUtilities.IsReadOnly = False Then
                ' Editable mode matches on the first three characters of column 0, while read-only
                ' mode needs the whole value to match. The _firstMarkerRow = 0 test keeps only the
                ' first match. For example, with rows 1 to 8 plain and row 9 matching,
                ' _firstMarkerRow becomes 9.
                If _firstMarkerRow = 0 And (Strings.Left(pointTable.Rows(_rowIndex - 1).Item(0), 3) = EnvironmentProbe.GetString(-354028188)) Then _firstMarkerRow = _rowIndex
            Else
                If _firstMarkerRow = 0 And pointTable.Rows(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354028188) Then _firstMarkerRow = _rowIndex
            End If

        Next _rowIndex

        seriesCount = 1
        ' Only rows before the marker are plotted. With 12 rows and the marker at row 9,
        ' _pointCount2 is 8. A marker in row 1 fails the > 1 test, so all 12 rows are plotted and
        ' no annotations are drawn.
        If _firstMarkerRow > 1 Then
            _pointCount2 = _firstMarkerRow - 1
        Else
            _pointCount2 = _rowCount
        End If

        _chartTitle = EnvironmentProbe.GetString(-354044992)

#Region " Annotation "
        ' Scale axes for data
        Me.ScatterGraph.PeUserInterface.Dialog.Modal = False
        ' The graph is reset before the style and the data are applied. The manual scale settings
        ' come after DrawLabeledScatter.
        Me.ScatterGraph.PeFunction.Reinitialize()
        Me.ScatterGraph.PeFunction.ReinitializeResetImage()
        Me.ScatterGraph.PeFunction.Reset()
        AppUtilities.ApplyStyleSetting(Me.ScatterGraph)
        ' Receives the 1-based arrays with _pointCount2 as the point count, so any rows after the
        ' marker are not plotted as data.
        ChartHelpers.DrawLabeledScatter(Me.ScatterGraph, labels, xValues, yValues, zValues, _pointCount2, seriesCount, _chartTitle)
        ' Scaling uses manual minimum and maximum on all three axes. Only editable mode sets the X
        ' and Y limits below.
        Me.ScatterGraph.PeGrid.Configure.ManualScaleControlX = Enums.ManualScaleControl.MinMax
        Me.ScatterGraph.PeGrid.Configure.ManualScaleControlY = Enums.ManualScaleControl.MinMax
        Me.ScatterGraph.PeGrid.Configure.ManualScaleControlZ = Enums.ManualScaleControl.MinMax

        If Not (AppUtilities.IsReadOnly) Then
            ' Extremes start from ±9999 and cover all _rowCount rows, annotation rows included.
            ' With x values from 0.001 to 2.4, the axis runs from -0.249 to 2.65. With no rows the
            ' loop never runs, so the limits stay at -9998.75 (max) and 9998.75 (min).
            maxX = -9999 : minX = 9999
            maxY = -9999 : minY = 9999
            For index = 0 To _rowCount - 1
                If xValues(index + 1) > maxX Then maxX = CSng(xValues(index + 1))
                If yValues(index + 1) > maxY Then maxY = CSng(yValues(index + 1))
                If xValues(index + 1) < minX Then minX = CSng(xValues(index + 1))
                If yValues(index + 1) < minY Then minY = CSng(yValues(index + 1))
            Next index
            Me.ScatterGraph.PeGrid.Configure.ManualMaxX = maxX + 0.25
            Me.ScatterGraph.PeGrid.Configure.ManualMinX = minX - 0.25
            Me.ScatterGraph.PeGrid.Configure.ManualMaxY = maxY + 0.25
            Me.ScatterGraph.PeGrid.Configure.ManualMinY = minY - 0.25
        End If

        ' Rows after the plotted points become graph annotations. Annotation k takes array index
        ' _pointCount2 + 1 + k. With 8 points and 12 rows, k runs from 0 to 3 and reads indices 9
        ' to 12.
        If _pointCount2 <> _rowCount Then
            Me.ScatterGraph.PeAnnotation.Show = True
            Me.ScatterGraph.PeFont.GraphAnnotationTextSize = 90
            Me.ScatterGraph.PeAnnotation.InFront = True
            Me.ScatterGraph.PeUserInterface.Menu.AnnotationControl = True

            For _rowIndex = 0 To _rowCount - _pointCount2 - 1
                Me.ScatterGraph.PeAnnotation.Graph.X(_rowIndex) = xValues(_pointCount2 + 1 + _rowIndex)
                Me.ScatterGraph.PeAnnotation.Graph.Y(_rowIndex) = yValues(_pointCount2 + 1 + _rowIndex)
                Me.ScatterGraph.PeAnnotation.Graph.Type(_rowIndex) = 37
                ' Each annotation is drawn in opaque blue and carries its row's label as text.
                Me.ScatterGraph.PeAnnotation.Graph.Color(_rowIndex) = Color.FromArgb(255, 0, 0, 255)
                Me.ScatterGraph.PeAnnotation.Graph.Text(_rowIndex) = labels(_pointCount2 + 1 + _rowIndex)
                Me.ScatterGraph.PeAnnotation.Graph.InFront(_rowIndex) = CType(2, Enums.AnnotationInFront)
            Next _rowIndex


        Else
            ' The annotation menu control is enabled whether or not any annotations exist.
            Me.ScatterGraph.PeUserInterface.Menu.AnnotationControl = True
        End If


        ' Data points and annotations respond to the mouse. Annotations get a partly transparent
        ' white background (alpha 200) and can be moved.
        Me.ScatterGraph.PeUserInterface.HotSpot.Data = True
        Me.ScatterGraph.PeUserInterface.HotSpot.GraphAnnotation = True
        Me.ScatterGraph.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        Me.ScatterGraph.PeAnnotation.Graph.Moveable = True
#End Region

        Me.ScatterGraph.PePlot.Option.AllowDataLabels = CType(2, Enums.AllowDataLabels)
        If Not (AppUtilities.IsReadOnly) Then
            axisPair = Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354044428) & Trim(Me.SecondVariableBox.Text)

            Me.ScatterGraph.PeString.MainTitle = Me.GraphTitles.Text
            ' The subtitle shows each number through Str, which adds a leading space for
            ' non-negative values, followed by its name from SearchTerms at that index. CDbl
            ' succeeds because the inputs passed the digits-only check.
            Me.ScatterGraph.PeString.SubTitle = EnvironmentProbe.GetString(-354039756) & Str(CDbl(Me.FirstVariableBox.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(Me.FirstVariableBox.Text)))) & EnvironmentProbe.GetString(-354044524) & Str(CDbl(Me.SecondVariableBox.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(Me.SecondVariableBox.Text)))) & EnvironmentProbe.GetString(-354044511) ' added variable names  28.915
            Me.ScatterGraph.PeFont.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
            Me.ScatterGraph.PeFont.SubTitle.Bold = False

            Me.ScatterGraph.PeFont.FontSize = Enums.FontSize.Medium
            Me.ScatterGraph.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
            Me.ScatterGraph.PeFont.MainTitle.Bold = False

            Me.ScatterGraph.PeUserInterface.Cursor.PromptTracking = False
            Me.ScatterGraph.PeUserInterface.Menu.DataShadow = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.DataPrecision = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.IncludeDataLabels = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.MarkDataPoints = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.ShowLegend = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.PlotMethod = Enums.MenuControl.Hide
            Me.ScatterGraph.Visible = True

            ' LastErrorCode 75, from the alternate point query, selects the other text for custom
            ' menu 0.
            If AppUtilities.LastErrorCode <> 75 Then
                _menuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(174)
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenuText(0) = _menuText
            Else
                _fileName = EnvironmentProbe.GetString(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(744)
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenuText(0) = _fileName
            End If

            ' Val compares the inputs as numbers, so 10 against 9 counts as greater or equal. In
            ' that case items 1 and 2 of custom menu 0 are checked.
            If Val(Trim(Me.FirstVariableBox.Text)) >= Val(Trim(Me.SecondVariableBox.Text)) Then
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenu(0, 1) = Enums.CustomMenu.Checked
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenu(0, 2) = Enums.CustomMenu.Checked
            End If
            ' colors
            Me.ScatterGraph.PeColor.QuickStyle = Enums.QuickStyle.MediumInset
            ' A pale yellow desk and graph background with black foreground, set after the quick
            ' style so they apply on top of it.
            Me.ScatterGraph.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
            Me.ScatterGraph.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
            Me.ScatterGraph.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

            Me.ScatterGraph.PeFont.Label.Font = EnvironmentProbe.GetString(-354029936)

            Me.ChartView.Visible = False
            Me.ScatterGraph.Visible = True
            ' After drawing, the preview is enabled and the draw button is disabled until
            ' something re-enables it.
            Me.PreviewBox.Enabled = True
            Me.DrawButton.Enabled = False

        Else
            ' Read-only mode repeats the title and menu setup but starts with a white desk. It
            ' sets menu 0's text unconditionally and may override it below.
            axisPair = Trim(Me.FirstVariableBox.Text) & EnvironmentProbe.GetString(-354044428) & Trim(Me.SecondVariableBox.Text)

            Me.ScatterGraph.PeString.MainTitle = Me.GraphTitles.Text
            Me.ScatterGraph.PeString.SubTitle = EnvironmentProbe.GetString(-354039756) & Str(CDbl(Me.FirstVariableBox.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(Me.FirstVariableBox.Text)))) & EnvironmentProbe.GetString(-354044524) & Str(CDbl(Me.SecondVariableBox.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(Me.SecondVariableBox.Text)))) & EnvironmentProbe.GetString(-354044511)

            Me.ScatterGraph.PeFont.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
            Me.ScatterGraph.PeFont.SubTitle.Bold = False

            Me.ScatterGraph.PeFont.FontSize = Enums.FontSize.Medium
            Me.ScatterGraph.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
            Me.ScatterGraph.PeFont.MainTitle.Bold = False

            Me.ScatterGraph.PeUserInterface.Cursor.PromptTracking = False
            Me.ScatterGraph.PeUserInterface.Menu.DataShadow = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.DataPrecision = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.IncludeDataLabels = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.MarkDataPoints = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.ShowLegend = Enums.MenuControl.Hide
            Me.ScatterGraph.PeUserInterface.Menu.PlotMethod = Enums.MenuControl.Hide


            Me.ScatterGraph.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)

            Me.ScatterGraph.Visible = True

            _fileName = AppUtilities.Messages(1445) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(174)
            Me.ScatterGraph.PeUserInterface.Menu.CustomMenuText(0) = _fileName

            ' In the normal case the yellow scheme is applied, and menu 0's text is set again
            ' unless the title equals Messages(1247). In the alternate case the other text goes to
            ' custom menu 1 instead of 0.
            If AppUtilities.LastErrorCode <> 75 Then
                Me.ScatterGraph.PeColor.QuickStyle = Enums.QuickStyle.MediumInset
                Me.ScatterGraph.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
                Me.ScatterGraph.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
                Me.ScatterGraph.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)
                Me.ScatterGraph.PeFont.Label.Font = EnvironmentProbe.GetString(-354029936)
                If Me.GraphTitles.Text <> AppUtilities.Messages(1247) Then
                    _menuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(174)
                    Me.ScatterGraph.PeUserInterface.Menu.CustomMenuText(0) = _menuText
                End If
            Else
                _fileName = EnvironmentProbe.GetString(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(744)
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenuText(1) = _fileName
            End If

            ' Unlike editable mode, this also checks items of custom menu 1 when 50 or more points
            ' are plotted, whatever the order of the two inputs.
            If Val(Trim(Me.FirstVariableBox.Text)) >= Val(Trim(Me.SecondVariableBox.Text)) Or _pointCount2 >= 50 Then
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenu(1, 1) = Enums.CustomMenu.Checked
                Me.ScatterGraph.PeUserInterface.Menu.CustomMenu(1, 2) = Enums.CustomMenu.Checked
            End If

            Me.ChartView.Visible = False
            Me.AuxChartView.Visible = False
            Me.ScatterGraph.Visible = True
            Me.PreviewBox.Enabled = True
            Me.DrawButton.Enabled = False

        End If
        Me.InfoPanel.Visible = False

        ' Applied after all the colour settings above, so an animated session always ends with a
        ' white desk and background and a single-line border.
        If AppUtilities.IsAnimated = True Then
            Me.ScatterGraph.PeColor.Desk = Color.White ' 21.4.2016
            Me.ScatterGraph.PeColor.GraphBackground = Color.White
            Me.ScatterGraph.PeConfigure.BorderTypes = Enums.TABorder.SingleLine
        End If

        ' Refreshes once every property has been set, so the chart is redrawn with the final
        ' settings.
        Me.ScatterGraph.Refresh() ' 3.4.2019
        Me.ScatterGraph.Visible = True

        ' Runs ValidateAndSave for the Messages(1247) title only when more than 20 points are
        ' plotted. For example, 21 points trigger it and 20 do not. _isClosing is set before the
        ' call, so a repeated call skips it.
        If Me.GraphTitles.Text = AppUtilities.Messages(1247) And (_pointCount2 > 20) Then ' 30.9.2018
            If _isClosing = False Then
                _isClosing = True
                ValidateAndSave() ' 7.9.2018
            End If
        End If

        ' Reached only when both inputs passed. The early exits leave ToolsPanel as it was.
        Me.ToolsPanel.Enabled = True

    End Sub
End Class
