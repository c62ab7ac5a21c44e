Imports System.Text.RegularExpressions

''' <summary>
''' Shows the data of the selected item and the similarity between two words
''' </summary>
''' <remarks></remarks>
Friend Class SimilarityForm
    Inherits System.Windows.Forms.Form
#Region "Dimensioning codes"
    ''' <summary>
    ''' Number of rows read from the table
    ''' </summary>
    ''' <remarks></remarks>
    Dim RowCount As Integer
    ''' <summary>
    ''' Row index used by the loops
    ''' </summary>
    ''' <remarks></remarks>
    Dim RowIndex As Integer
    ''' <summary>
    ''' Trimmed copy of Labels(10). The size-summary branch and the per-item count branch of Load
    ''' build their commands from it.
    ''' </summary>
    Dim TableName As String
    ''' <summary>
    ''' Line added to the listbox
    ''' </summary>
    ''' <remarks></remarks>
    Dim ItemText As String
    ''' <summary>
    ''' Trimmed copy of Labels(5) that names the source table. In the per-item branch, its total row
    ''' count is also the denominator for every share shown.
    ''' </summary>
    Dim SourceName As String
    ''' <summary>
    ''' Set to 1 when AppUtilities.TableExists reports the checked table, and that picks the longer
    ''' command. Nothing in this class resets it to 0, so once set it stays 1 for the life of the
    ''' form.
    ''' </summary>
    Dim TableFlag As Short
    ''' <summary>
    ''' Denominator for the shares printed beside each count. For example, 25 of 200 gives 0.125.
    ''' The division is Double division, so a zero here yields Infinity or NaN instead of an
    ''' exception.
    ''' </summary>
    Dim TotalCount As Integer
    ''' <summary>
    ''' Row count of the matrix read in the matrix view of Load.
    ''' </summary>
    Dim ColumnRows As Integer
    ''' <summary>
    ''' Column count of that matrix. Its last column, at index ColumnCount - 1, is read as the row
    ''' total that divides each diagonal value.
    ''' </summary>
    Dim ColumnCount As Integer
    ''' <summary>
    ''' Holds the InStr result as text. The no-match test therefore compares it with "0", and the
    ''' later subtraction converts it back to a number.
    ''' </summary>
    Dim SeparatorPosition As String
    ''' <summary>
    ''' The name before the change
    ''' </summary>
    ''' <remarks></remarks>
    Dim OldName As String
    ''' <summary>
    ''' The new name
    ''' </summary>
    ''' <remarks></remarks>
    Dim NewName As String
    ''' <summary>
    ''' Answer of the Messagebox
    ''' </summary>
    ''' <remarks></remarks>
    Dim Answer As Short
#End Region


#Region "Start-Form_Multidimensional_scaling"
    ''' <summary>
    ''' Picks the layout and the list contents from the shared AppUtilities.Labels array. Labels(11)
    ''' picks the top-level mode (CODES, SELECTION, DATA or anything else), and in the last case
    ''' Labels(8) picks among several views. Each branch clears and refills ResultList and sets the
    ''' window title. Other handlers later cut OldName out of Text by fixed character positions, so
    ''' a title format changed here must stay in step with those handlers.
    ''' </summary>
    Private Sub SimilarityForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CosineProfile, SumA, SumB As Double
        Me.BottomButton.Text = AppUtilities.Messages(234)
        Dim Common As Integer
        Dim CountA, CountB As Integer
        Dim MatrixTable, WordTable As DataTable
        Dim Total As Integer
        Dim ProfileRows As Short
        Dim TableRows As Integer
        Dim ProfileTable As DataTable
        Dim Pmi As Double
        Dim ProfileA(), ProfileB(), WeightsA(), WeightsB() As Double
        Dim TableA, TableB, ResultTable As DataTable
        Dim ValueTable As DataTable
        Dim ColumnNumber As Short
        Dim TempTable As String
        Dim Cosine, Dice, Jaccard, Association, Overlap As Double

        ' TopButton's caption is chosen by the same Labels(8) test that TopButton_Click uses to
        ' choose between deleting the table and building the clustering input, so the caption
        ' matches the action.
        If AppUtilities.Labels(8) = "" Then
            Me.TopButton.Text = AppUtilities.Messages(350)
        Else
            Me.TopButton.Text = AppUtilities.Messages(1350)
        End If

        'check the answer of the question of the first part of the program
        Select Case AppUtilities.Labels(11)
            ' In CODES mode the input box and BottomButton are shown for editing, and the list is
            ' 50 pixels shorter than the form to leave room. For example, with a form height of
            ' 400 and a button height of 30, BottomButton.Top is 360 and InputBox.Top is 320.
            Case "CODES"
                Me.InputBox.Visible = True
                Me.BottomButton.Visible = True
                Me.TopButton.Visible = False
                Me.ResultList.Height = Me.Height - 50
                Me.BottomButton.Top = Me.Height - Me.BottomButton.Height - 10
                Me.InputBox.Top = Me.BottomButton.Top - Me.BottomButton.Height - 10
                ' Without a table suffix in Labels(4) there is nothing to list. The layout above
                ' has already been applied, but the list keeps its previous contents.
                If AppUtilities.Labels(4) = String.Empty Then
                    Exit Sub
                End If
                Me.ResultList.Items.Clear()

                ' The table name is the fixed CODES- prefix plus Labels(4), wrapped in square
                ' brackets so that names containing spaces or dashes still parse as one
                ' identifier.
                AppUtilities.CommandText = "SELECT *" & " FROM [CODES-" & AppUtilities.Labels(4) & "]"
                Dim W_Dataset_Y As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                RowCount = W_Dataset_Y.Rows.Count
                ' The first line is the row count. Str puts a leading space before non-negative
                ' numbers. A blank line then separates the count from the rows.
                Me.ResultList.Items.Add("" & Str(RowCount))
                Me.ResultList.Items.Add("")

                For RowIndex = 0 To RowCount - 1
                    ' Each line is column 0, four spaces, then column 1 trimmed. RowIndex is the
                    ' shared class field, so after the loop it is left at RowCount.
                    Me.ResultList.Items.Add(W_Dataset_Y.Rows(RowIndex)(0) + "    " + Trim(Str(W_Dataset_Y.Rows(RowIndex)(1))) + "")
                Next
                Me.ResultList.Items.Add("")
                Me.ResultList.Refresh()
                Me.Text = UCase(AppUtilities.Labels(4))

            ' In SELECTION mode, Labels(12) is used as the whole command text, not as a table
            ' name. The rows show columns 1 and 2 instead of 0 and 1.
            Case "SELECTION"
                '
                'Visualizes the data in the right window depending on what the responder answered
                '
                Me.InputBox.Visible = False
                Me.BottomButton.Visible = False
                Me.TopButton.Visible = False
                ' No editing controls are shown in this mode, so the list takes nearly the full
                ' form height.
                Me.ResultList.Height = Me.Height - 10
                If AppUtilities.Labels(12) = String.Empty Then
                    Exit Sub
                End If
                Me.ResultList.Items.Clear()

                AppUtilities.CommandText = "" & AppUtilities.Labels(12) & ""
                Dim W_Dataset_Y As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                RowCount = W_Dataset_Y.Rows.Count
                Me.ResultList.Items.Add("" & Str(RowCount))
                Me.ResultList.Items.Add("")

                For RowIndex = 0 To RowCount - 1
                    Me.ResultList.Items.Add(W_Dataset_Y.Rows(RowIndex)(1) + "    " + Trim(Str(W_Dataset_Y.Rows(RowIndex)(2))) + "")
                Next
                Me.ResultList.Items.Add("")
                Me.ResultList.Items.Add("")
                Me.ResultList.Items.Add("")
                Me.ResultList.Refresh()
                ' The title is the upper-cased Labels(12) followed by a line break.
                Me.Text = "" & UCase(AppUtilities.Labels(12)) & vbCrLf

            ' DATA mode lists the same columns as SELECTION. The difference is that Labels(8)
            ' decides which table-name form wraps Labels(12).
            Case "DATA"
                '
                'Visualizes the data in the right window depending on what the responder answered
                '
                Me.InputBox.Visible = False
                Me.BottomButton.Visible = False
                Me.TopButton.Visible = False
                Me.ResultList.Height = Me.Height - 10
                If AppUtilities.Labels(12) = String.Empty Then
                    Exit Sub
                End If
                Me.ResultList.Items.Clear()
                ' There are three name shapes: the CODED~- prefix, the DATAFRAME- prefix, or
                ' Labels(12) used as-is. All three are bracket-quoted.
                Select Case (AppUtilities.Labels(8))
                    Case "CODES"
                        AppUtilities.CommandText = "SELECT *" & " FROM [CODED~-" & AppUtilities.Labels(12) & "]"
                    Case "DATAFRAME"
                        AppUtilities.CommandText = "SELECT *" & " FROM [DATAFRAME-" & AppUtilities.Labels(12) & "]"
                    Case Else
                        AppUtilities.CommandText = "SELECT *" & " FROM [" & AppUtilities.Labels(12) & "]"
                End Select
                Dim W_Dataset_Y As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                RowCount = W_Dataset_Y.Rows.Count
                '
                'Visualizes the data in the right window
                '
                Me.ResultList.Items.Add("" & Str(RowCount))
                Me.ResultList.Items.Add("")

                For RowIndex = 0 To RowCount - 1
                    Me.ResultList.Items.Add(W_Dataset_Y.Rows(RowIndex)(1) + "    " + Trim(Str(W_Dataset_Y.Rows(RowIndex)(2))) + "")
                Next
                Me.ResultList.Items.Add("")
                Me.ResultList.Items.Add("")
                Me.ResultList.Items.Add("")
                Me.ResultList.Refresh()
                Me.ResultList.Refresh()
                Me.Text = "" & UCase(AppUtilities.Labels(12)) & vbCrLf

            ' Any other mode defers to Labels(8). Each view below builds its own commands and
            ' fills the list in its own layout.
            Case Else
                Select Case AppUtilities.Labels(8)
                    Case ""
                        ' Labels(10) is run as the command, and its rows are listed as column 1
                        ' and column 2. No count header is added.
                        Me.ResultList.Items.Clear()
                        AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
                        Dim W_Dataset_Y As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        RowCount = W_Dataset_Y.Rows.Count
                        For RowIndex = 0 To RowCount - 1
                            Me.ResultList.Items.Add(W_Dataset_Y.Rows(RowIndex)(1) + "    " + Trim(Str(W_Dataset_Y.Rows(RowIndex)(2))) + "")
                        Next
                        Me.ResultList.Refresh()

                    Case ""
                        ' Size-summary view for the table named in Labels(10). It turns
                        ' BottomButton into an active, recoloured action button, then lists the
                        ' table name, one number read for it, and three numbers from columns 1 to
                        ' 3 of a second command labelled with Labels(5), Labels(6) and
                        ' Messages(1394).
                        Me.ResultList.Items.Clear()
                        If AppUtilities.Labels(10) = String.Empty Then
                            Exit Sub
                        End If
                        Me.BottomButton.Visible = True
                        Me.BottomButton.Enabled = True
                        Me.BottomButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HE6E0B0)
                        Me.BottomButton.Text = AppUtilities.Messages(1443)
                        Me.InputBox.Visible = False
                        TableName = Trim(AppUtilities.Labels(10))
                        Text = AppUtilities.Messages(1400)
                        AppUtilities.CommandText = "" & TableName & ""
                        ' FileSizeBytes is set to 0 before each helper call and read straight
                        ' after it. It serves as the result slot, so each line starts from 0
                        ' instead of carrying the previous helper's number.
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        ItemText = "" & TableName & vbCrLf
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = vbCrLf & Trim(Str(AppUtilities.FileSizeBytes)) & ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        AppUtilities.CommandText = "" & AppUtilities.Labels(5) & "" & AppUtilities.Labels(6) & "" & TableName & ""
                        RowCount = 3
                        AppUtilities.FileSizeBytes = 0
                        ' The same command text is read three times. ColumnNumber 1, 2 and 3 pick
                        ' which column's value lands in FileSizeBytes.
                        ColumnNumber = 1
                        AppUtilities.ReadColumnDouble(AppUtilities.CommandText, AppUtilities.FileSizeBytes, ColumnNumber)
                        ItemText = AppUtilities.Labels(5) & "    " & Str(AppUtilities.FileSizeBytes) & ""
                        Me.ResultList.Items.Add(ItemText)
                        ColumnNumber = 2
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadColumnDouble(AppUtilities.CommandText, AppUtilities.FileSizeBytes, ColumnNumber)
                        ItemText = AppUtilities.Labels(6) & "    " & Str(AppUtilities.FileSizeBytes) & ""
                        Me.ResultList.Items.Add(ItemText)
                        ColumnNumber = 3
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadColumnDouble(AppUtilities.CommandText, AppUtilities.FileSizeBytes, ColumnNumber)
                        ItemText = "" & AppUtilities.Messages(1394) & "    " & Str(AppUtilities.FileSizeBytes) & ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        Me.ResultList.Refresh()
                        ' TopButton is disabled in this view, so its click handler cannot run.
                        Me.TopButton.Enabled = False

                    Case ""
                        ' Similarity view for the two words in Labels(5) and Labels(6). It reads a
                        ' shared count, each word's own count and a total. From these it derives
                        ' Cosine, Dice, Jaccard, Association, Overlap, a normalised PMI and a
                        ' profile cosine, then lists them all. The wait cursor covers the queries.
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        AppUtilities.CommandText = ""
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        ' Common is used by every coefficient below as the size of the overlap
                        ' between the two words: Jaccard subtracts it from CountA + CountB.
                        Common = CInt(AppUtilities.FileSizeBytes)
                        ' When there is no shared count or either word name is missing, the branch
                        ' shows a message, restores the cursor, closes the form and leaves Load.
                        ' This happens before any coefficient is computed.
                        If Common < 1 Or AppUtilities.Labels(5) = String.Empty Or AppUtilities.Labels(6) = String.Empty Then
                            MsgBox("")
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Close()
                            Exit Sub
                        End If
                        AppUtilities.CommandText = "" & AppUtilities.Labels(5) & ""
                        AppUtilities.FileSizeBytes = 0
                        ' CountA and CountB come from separate reads keyed on Labels(5) and
                        ' Labels(6). Each is read from the second column of its result.
                        AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        CountA = CInt(AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = "" & AppUtilities.Labels(6) & ""
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        CountB = CInt(AppUtilities.FileSizeBytes)
                        ' Labels(1), and then Labels(2), pick which command supplies Total. Total
                        ' is the denominator of the PMI probabilities.
                        If AppUtilities.Labels(1) = "" Then
                            If AppUtilities.Labels(2) <> "" Then
                                AppUtilities.CommandText = ""
                            Else
                                AppUtilities.CommandText = ""
                            End If
                        Else
                            AppUtilities.CommandText = ""
                        End If
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        Total = CInt(AppUtilities.FileSizeBytes)

                        'Similarity coefficients of the two words
                        Cosine = Common / (Math.Sqrt(CountA) * Math.Sqrt(CountB))
                        ' With Common 2, CountA 4 and CountB 9, Cosine above is 2/(2*3) = 0.333.
                        ' Dice simplifies to 2C/(A+B), giving 4/13 ≈ 0.308.
                        Dice = 2 * Common / (2 * Common + (CountA - Common) + (CountB - Common))
                        ' Same numbers: 2/(4+9-2) = 2/11 ≈ 0.182. Jaccard is never larger than
                        ' Dice for the same counts.
                        Jaccard = Common / (CountA + CountB - Common)
                        ' Same numbers: 4/36 ≈ 0.111. CountA * CountB is an Integer product, so
                        ' counts whose product exceeds Integer.MaxValue raise OverflowException.
                        ' Common ^ 2 is already Double.
                        Association = Common ^ 2 / (CountA * CountB)
                        ' Divides the shared count by Statistics.Minimum of the two word counts.
                        Overlap = Common / Statistics.Minimum(CountA, CountB)
                        ' PMI is computed only when all three counts are positive. Otherwise it is
                        ' 0, so Log never receives zero.
                        If Common > 0 And CountA > 0 And CountB > 0 Then
                            ' This is PMI in base 2 divided by -log2 of the joint probability,
                            ' which puts it in the range -1 to 1. With Common 2, CountA 4, CountB
                            ' 9 and Total 100: log2(0.02/(0.04*0.09)) = 2.474 and -log2(0.02) =
                            ' 5.644, so Pmi ≈ 0.438.
                            Pmi = Math.Log(Common / Total / (CountA / Total * (CountB / Total))) / Math.Log(2) / -(Math.Log(Common / Total) / Math.Log(2))
                            ' Negative associations are reported as 0, so the listed PMI lies
                            ' between 0 and 1.
                            If Pmi < 0 Then
                                Pmi = 0
                            End If
                        Else
                            Pmi = 0
                        End If

                        TempTable = ""
                        ' The helper runs on TempTable first, and then a command built from both
                        ' word names runs. Only after that does the profile query read rows for
                        ' both words.
                        AppUtilities.RunConditionalUpdate(TempTable)
                        AppUtilities.CommandText = "" & AppUtilities.Labels(5) & "" & AppUtilities.Labels(6) & "" & AppUtilities.Labels(5) & "" & AppUtilities.Labels(6) & ""
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = ""
                        ProfileTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' ProfileRows is a Short, so CShort throws OverflowException when the
                        ' profile query returns more than 32767 rows.
                        ProfileRows = CShort(ProfileTable.Rows.Count)
                        ' With no shared profile rows, CosineProfile is 0 and neither word's
                        ' weight table is read.
                        If ProfileRows < 1 Then
                            CosineProfile = 0
                        Else
                            ' ReDim n gives indices 0 to n. The arrays are filled from index 1, so
                            ' slot 0 stays 0 and is ignored by the normalising loop.
                            ReDim ProfileA(ProfileRows)
                            ReDim ProfileB(ProfileRows)
                            For RowIndex = 0 To ProfileRows - 1
                                ' Each shared row contributes column 2 squared over column 1 times
                                ' CountA for word A. Word B uses column 3 and CountB instead.
                                ProfileA(RowIndex + 1) = ProfileTable.Rows(RowIndex)(2) ^ 2 / (ProfileTable.Rows(RowIndex)(1) * CountA)
                                ProfileB(RowIndex + 1) = ProfileTable.Rows(RowIndex)(3) ^ 2 / (ProfileTable.Rows(RowIndex)(1) * CountB)
                            Next
                            AppUtilities.CommandText = "" & AppUtilities.Labels(5) & ""
                            TableA = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            TableRows = TableA.Rows.Count
                            ReDim WeightsA(TableRows)
                            For RowIndex = 0 To TableRows - 1
                                ' Each row of word A's own table gives (column 4 squared / (column
                                ' 1 * column 3)). That value is squared again and added into SumA,
                                ' so Sqrt(SumA) is the Euclidean length of A's full weight vector.
                                ' For example, values 3 and 4 give SumA = 25 and a length of 5.
                                WeightsA(RowIndex + 1) = TableA.Rows(RowIndex)(4) ^ 2 / (TableA.Rows(RowIndex)(1) * TableA.Rows(RowIndex)(3))
                                WeightsA(RowIndex + 1) = WeightsA(RowIndex + 1) ^ 2
                                SumA += WeightsA(RowIndex + 1)
                            Next
                            AppUtilities.CommandText = "" & AppUtilities.Labels(6) & ""
                            TableB = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            TableRows = TableB.Rows.Count
                            ReDim WeightsB(TableRows)
                            For RowIndex = 0 To TableRows - 1
                                ' Same weighting for word B over its own table. SumB becomes the
                                ' squared length used to normalise ProfileB.
                                WeightsB(RowIndex + 1) = TableB.Rows(RowIndex)(4) ^ 2 / (TableB.Rows(RowIndex)(1) * TableB.Rows(RowIndex)(3))
                                WeightsB(RowIndex + 1) = WeightsB(RowIndex + 1) ^ 2
                                SumB += WeightsB(RowIndex + 1)
                            Next
                            ' Each shared entry is divided by its word's full vector length and
                            ' the products are summed into a cosine. For example, ProfileA 0.5
                            ' with SumA 1 and ProfileB 0.2 with SumB 0.25 give 0.5 * 0.4 = 0.2.
                            For RowIndex = 1 To ProfileRows
                                ProfileA(RowIndex) = ProfileA(RowIndex) / Math.Sqrt(SumA)
                                ProfileB(RowIndex) = ProfileB(RowIndex) / Math.Sqrt(SumB)
                                CosineProfile += ProfileA(RowIndex) * ProfileB(RowIndex)
                            Next
                        End If
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        ' The title joins both word names. The list then shows the counts and the
                        ' seven coefficients in a fixed order. The copy action of
                        ' BottomButton_Click collects its non-empty lines from this list.
                        Text = AppUtilities.Labels(5) & "" & AppUtilities.Labels(6) & ""
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CountA) & "" & Str(CountB)
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(Common) & "" & Str(Total)
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ' Format rounds the value as text, CDbl turns it back into a number, and
                        ' Str prints it with a leading space for non-negative values.
                        ItemText = "" & Str(CDbl(Format(Cosine, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(Dice, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(Jaccard, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(Association, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(Overlap, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(Pmi, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Str(CDbl(Format(CosineProfile, "")))
                        Me.ResultList.Items.Add(ItemText)
                        ' BottomButton is relabelled for this view and stays visible while the
                        ' input box and TopButton are hidden.
                        Me.BottomButton.Text = UCase(AppUtilities.Messages(1701))
                        Me.ResultList.Refresh()
                        Me.InputBox.Visible = False
                        Me.BottomButton.Visible = True
                        Me.TopButton.Visible = False

                    Case ""
                        ' Per-item view: lists each row of a query built from TableName and
                        ' SourceName, with its count and its share of SourceName's total row
                        ' count. The view exits early when Labels(10) is empty.
                        If AppUtilities.Labels(10) = String.Empty Then
                            Exit Sub
                        End If
                        SourceName = Trim(AppUtilities.Labels(5))
                        TableName = Trim(AppUtilities.Labels(10))
                        TempTable = ""
                        ' Whether the checked table exists decides between the shorter and the
                        ' longer command. It does so through TableFlag, which keeps its value from
                        ' any earlier call.
                        If AppUtilities.TableExists(TempTable) Then
                            TableFlag = 1
                        End If
                        If TableFlag = 0 Then
                            AppUtilities.CommandText = "" & TableName & "" & TableName & "" & SourceName & ""
                        Else
                            AppUtilities.CommandText = "" & TableName & "" & TableName & "" & TableName & "" & SourceName & ""
                        End If
                        ResultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Text = AppUtilities.Messages(1400)
                        ItemText = "" & UCase(AppUtilities.Labels(5)) & vbCrLf
                        Me.ResultList.Items.Add(ItemText)
                        RowCount = ResultTable.Rows.Count
                        AppUtilities.CommandText = "" & SourceName & ""
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        TotalCount = CInt(AppUtilities.FileSizeBytes)
                        ItemText = "" & Trim(Str(TotalCount)) & ""
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        For RowIndex = 0 To RowCount - 1
                            ' Each line is the item from column 0, its count from column 1, and
                            ' that count divided by TotalCount, formatted.
                            ItemText = ResultTable.Rows(RowIndex)(0) + "    " + Trim(Str(ResultTable.Rows(RowIndex)(1))) + "" + Format(ResultTable.Rows(RowIndex)(1) / TotalCount, "") + ""
                            Me.ResultList.Items.Add(ItemText)
                        Next
                        Me.ResultList.Refresh()
                        TempTable = ""
                        ' The helper runs on TempTable again once the list has been filled.
                        AppUtilities.RunConditionalUpdate(TempTable)

                    Case ""
                        ' Diagonal view of SourceName. Element (i, i) of each of the first
                        ' FileIndex rows is shown with its share of TotalCount.
                        Me.ResultList.Items.Clear()
                        SourceName = Trim(AppUtilities.Labels(5))
                        Text = AppUtilities.Messages(1400)
                        AppUtilities.CommandText = "" & SourceName & ""
                        Dim W_Dataset_Y As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' RowIndex is the shared class field here, so the row read for TotalCount
                        ' is whichever index the field holds when this line runs.
                        TotalCount = CInt(W_Dataset_Y.Rows(RowIndex)("").ToString())
                        ItemText = "" & UCase(SourceName) & vbCrLf
                        Me.ResultList.Items.Add(ItemText)
                        ' RetryCount equal to 18 or not chooses between two captions for the total
                        ' line.
                        If AppUtilities.RetryCount <> 18 Then
                            ItemText = "" & Trim(CStr(TotalCount)) & ""
                        Else
                            ItemText = "" & Trim(CStr(TotalCount)) & ""
                        End If
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        ' AppUtilities.FileIndex sets how many rows are read. The result must have
                        ' at least that many rows and columns, because item i reads row i, column
                        ' i.
                        For RowIndex = 0 To AppUtilities.FileIndex - 1
                            ItemText = "" & Trim(Str(RowIndex + 1)) & "" & Trim(Str(W_Dataset_Y.Rows(RowIndex)(RowIndex))) & "" & Format(W_Dataset_Y.Rows(RowIndex)(RowIndex) / TotalCount, "") & ""
                            Me.ResultList.Items.Add(ItemText)
                        Next
                        Me.ResultList.Refresh()

                    Case ""
                        ' Matrix view. Each row's last column holds the row total that divides its
                        ' diagonal element, and the first row's last column is shown as the
                        ' overall figure.
                        Me.ResultList.Items.Clear()
                        SourceName = Trim(AppUtilities.Labels(5))
                        Text = "" & UCase(AppUtilities.Labels(5)) & vbCrLf
                        AppUtilities.CommandText = "" & SourceName & ""
                        MatrixTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ColumnRows = MatrixTable.Rows.Count
                        ColumnCount = MatrixTable.Columns.Count
                        ItemText = "" & UCase(SourceName) & vbCrLf
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = "" & Trim(Str(MatrixTable.Rows(0)(ColumnCount - 1)))
                        Me.ResultList.Items.Add(ItemText)
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        For RowIndex = 0 To AppUtilities.FileIndex - 1
                            ' A zero diagonal value is printed without a ratio, so no division
                            ' takes place for that row.
                            If MatrixTable.Rows(RowIndex)(RowIndex) <> 0 Then
                                ItemText = "" & Trim(Str(RowIndex + 1)) & "" & Trim(Str(MatrixTable.Rows(RowIndex)(RowIndex))) & "" & Format(MatrixTable.Rows(RowIndex)(RowIndex) / MatrixTable.Rows(RowIndex)(ColumnCount - 1), "") & ""
                            Else
                                ItemText = "" & Trim(Str(RowIndex + 1)) & "" & Trim(Str(MatrixTable.Rows(RowIndex)(RowIndex))) & ""
                            End If
                            Me.ResultList.Items.Add(ItemText)
                        Next
                        Me.ResultList.Refresh()

                    Case ""
                        ' Word-list view of the command built from Labels(10). The row whose
                        ' column 0 matches Labels(10) in any letter case is upper-cased so it
                        ' stands out.
                        Text = "" & UCase(AppUtilities.Labels(10)) & ""
                        Me.ResultList.Items.Clear()
                        AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
                        WordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For RowIndex = 0 To WordTable.Rows.Count - 1
                            If UCase(WordTable.Rows(RowIndex)(0)) = UCase(AppUtilities.Labels(10)) Then
                                Me.ResultList.Items.Add(UCase(WordTable.Rows(RowIndex)(0)) & "    " & Trim(Str(WordTable.Rows(RowIndex)(1))) & "")
                            Else
                                Me.ResultList.Items.Add(WordTable.Rows(RowIndex)(0) + "    " + Trim(Str(WordTable.Rows(RowIndex)(1))) + "")
                            End If
                        Next
                        Me.ResultList.Refresh()
                        Me.ResultList.Refresh()

                    Case ""
                        ' Value view for Labels(10). It lists column 0 with the formatted column 1
                        ' and pre-fills InputBox with the upper-cased name, so the rename in
                        ' BottomButton_Click starts from it.
                        Text = AppUtilities.Messages(1421)
                        Me.ResultList.Items.Clear()
                        AppUtilities.CommandText = "" & Trim(AppUtilities.Labels(10)) & ""
                        ValueTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Me.ResultList.Items.Add(UCase(Trim(AppUtilities.Labels(10))))
                        ItemText = ""
                        Me.ResultList.Items.Add(ItemText)
                        For RowIndex = 0 To ValueTable.Rows.Count - 1
                            Me.ResultList.Items.Add(ValueTable.Rows(RowIndex)(0) + "    " + Format(ValueTable.Rows(RowIndex)(1), "") + "")
                        Next
                        Me.ResultList.Refresh()
                        Me.InputBox.Text = UCase(Trim(AppUtilities.Labels(10)))
                        Me.ResultList.Refresh()

                        Me.BottomButton.Text = UCase(AppUtilities.Messages(234))
                        ' When not paused, TopButton shows an action caption with at most 15
                        ' characters of the name. For example, ABCDEFGHIJKLMNOPQ shows as
                        ' ABCDEFGHIJKLMNO. When paused, the button is blanked and disabled.
                        If AppUtilities.IsPaused = False Then
                            Me.TopButton.Text = UCase(AppUtilities.Messages(429)) & vbCrLf & Strings.Left(UCase(Trim(AppUtilities.Labels(10))), 15) & vbCrLf
                        Else
                            Me.TopButton.Text = String.Empty
                            Me.TopButton.Enabled = False
                        End If
                        Text = AppUtilities.Messages(1403)
                End Select
        End Select

    End Sub
#End Region


#Region "Delete_Form_Multidimensional_scaling"
    ''' <summary>
    ''' Deletes the current table after confirmation. A row count of fewer than 4 is refused with a
    ''' warning. On Yes, three commands built from Labels(10) run in order, 623 is written to the
    ''' shared LastErrorCode, and the form closes.
    ''' </summary>
    Private Sub DeleteCurrentTable()
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CommandText = ""
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' The threshold counts rows from the command, not characters. With 0 to 3 rows only the
        ' warning appears and nothing runs.
        If AppUtilities.FileSizeBytes < 4 Then
            MsgBox(AppUtilities.Messages(788) & "", MsgBoxStyle.Exclamation)
        Else
            Answer = MsgBox(AppUtilities.Messages(1356) & "" & AppUtilities.Messages(1420) & "" & UCase(Trim(AppUtilities.Labels(10))) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
            If Answer = MsgBoxResult.Yes Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The three commands run one after another with no check between them, each
                ' against the name in Labels(10).
                AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                AppUtilities.LastErrorCode = 623
                Close()
            End If
        End If
    End Sub
#End Region


#Region "Cluster_Form_Multidimensional_scaling"
    ''' <summary>
    ''' Either deletes the table or prepares and opens the dendrogram, depending on Labels(8).
    ''' Preparation refills two work tables: Selection_refresh with the variable list, and
    ''' Data_frame with every coding in both orders. DendrogramForm is then shown modally with
    ''' LicenseFlags 3. Both tables are refreshed again after the dialog closes.
    ''' </summary>
    Private Sub TopButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TopButton.Click
        Dim Weights, Codings, Header As DataTable
        Dim S_All As String
        Dim Row, Row0, Row1 As DataRow
        Dim W_codings As DataTable
        Dim i_N_of_variables As Integer
        Dim Dendrogram As DendrogramForm

        If AppUtilities.Labels(8) = "" Then
            DeleteCurrentTable()
        Else
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            S_All = "Selection_refresh"
            ' Selection_refresh is passed to the helper before the codings are read, so the work
            ' table starts from the helper's state and not from an earlier run.
            Call AppUtilities.RunConditionalUpdate(S_All)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & AppUtilities.Labels(10) & ""
            W_codings = AppUtilities.FillDataTable(AppUtilities.CommandText)

            i_N_of_variables = W_codings.Rows.Count

            ' Fewer than three coded variables cannot be clustered. The user gets a message and
            ' Selection_refresh is passed to the helper again without opening the dendrogram.
            If i_N_of_variables < 3 Then
                MsgBox("")
                S_All = "Selection_refresh"
                Call AppUtilities.RunConditionalUpdate(S_All)
            Else
                '
                'Translate the final file in a list of column header
                '
                Header = New DataTable
                ' Header gets one row per variable: the name, a 1-based order number and the flag
                ' NO. These rows are bulk-copied into Selection_refresh.
                Header.Columns.Add("Variables")
                Header.Columns.Add("OrderNo")
                Header.Columns.Add("Selected")

                For RowIndex = 0 To W_codings.Rows.Count - 1
                    Row = Header.NewRow()
                    Row("Variables") = W_codings.Rows(RowIndex)(0)
                    Row("OrderNo") = RowIndex + 1
                    Row("Selected") = "NO"
                    Header.Rows.Add(Row)
                Next
                Call AppUtilities.BulkCopyValue(Header, "Selection_refresh")
                S_All = "Data_frame"
                Call AppUtilities.RunConditionalUpdate(S_All)

                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "SELECT * FROM [" & AppUtilities.Labels(10) & "]"
                Codings = AppUtilities.FillDataTable(AppUtilities.CommandText)

                Weights = New DataTable
                Weights.Columns.Add("Normalization")
                Weights.Columns.Add("Sort")
                Weights.Columns.Add("", System.Type.GetType(""))

                ' The first pass copies each coding as column 0, column 1, value.
                For RowIndex = 0 To Codings.Rows.Count - 1
                    Row0 = Weights.NewRow()
                    Row0("Normalization") = Codings.Rows(RowIndex)(0)
                    Row0("Sort") = Codings.Rows(RowIndex)(1)
                    Row0("") = Codings.Rows(RowIndex)(2)
                    Weights.Rows.Add(Row0)
                Next
                ' The second pass adds the same pairs with the first two columns swapped. For
                ' example, A, B, 0.7 also yields B, A, 0.7, so every pair is present in both
                ' directions.
                For RowIndex = 0 To Codings.Rows.Count - 1
                    Row1 = Weights.NewRow()
                    Row1("Normalization") = Codings.Rows(RowIndex)(1)
                    Row1("Sort") = Codings.Rows(RowIndex)(0)
                    Row1("") = Codings.Rows(RowIndex)(2)
                    Weights.Rows.Add(Row1)
                Next
                Call AppUtilities.BulkCopyValue(Weights, "Data_frame")

                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' LicenseFlags and RetryCount are set only for the life of the dialog. ShowDialog
                ' blocks, so the resets and the final table refreshes run after the dendrogram
                ' window closes.
                AppUtilities.LicenseFlags = 3
                AppUtilities.RetryCount = 0
                Dendrogram = New DendrogramForm()
                Dendrogram.ShowDialog()
                AppUtilities.LicenseFlags = 0
                AppUtilities.RetryCount = 0
                S_All = "Selection_refresh"
                Call AppUtilities.RunConditionalUpdate(S_All)
                S_All = "Data_frame"
                Call AppUtilities.RunConditionalUpdate(S_All)
            End If
        End If
    End Sub
#End Region


#Region "MouseMove_Form_Multidimensional_scaling"
    ''' <summary>
    ''' Hovering over TopButton recolours it. The form's own MouseMove handler sets both buttons
    ''' back to the other colour, which gives a hover highlight.
    ''' </summary>
    Private Sub TopButton_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TopButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        'Insert here color for the backgraound
        Me.TopButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HE6E0B0)
    End Sub
#End Region


#Region "Cancel_Form_Multidimensional_scaling"
    ''' <summary>
    ''' Cancel is read and written back unchanged, so closing proceeds as requested. Any exception
    ''' raised here is shown in a message box instead of being thrown.
    ''' </summary>
    Private Sub SimilarityForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            Dim Cancel As Boolean = eventArgs.Cancel
            Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
            eventArgs.Cancel = Cancel
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


#Region "Form_Multidimensional_scaling"
    ''' <summary>
    ''' Writes 98 to the shared ConnectFailureCode and then disposes the form.
    ''' </summary>
    Private Sub SimilarityForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        AppUtilities.ConnectFailureCode = 98

        MyBase.Dispose()
    End Sub
#End Region


#Region "Selection_Form_Multidimensional_scaling"
    ''' <summary>
    ''' Turns the clicked list line into a name. In CODES mode it only copies the name into
    ''' InputBox. In the other modes it also enables renaming and, for SELECTION or DATA, may open
    ''' MainForm13 for the chosen name.
    ''' </summary>
    Private Sub ResultList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResultList.SelectedIndexChanged
        Dim Value As String
        Dim NextForm As MainForm13
        ' In SELECTION mode a CODES value in Labels(8) is cleared first, so the CODES branch below
        ' is skipped and the selection path runs instead.
        If AppUtilities.Labels(11) = "SELECTION" And AppUtilities.Labels(8) = "CODES" Then

            AppUtilities.Labels(8) = String.Empty

        End If
        If AppUtilities.Labels(8) = "CODES" Then
            '
            SeparatorPosition = InStr(1, ResultList.Text, vbCrLf)
            If SeparatorPosition = "0" Then Exit Sub
            ' The name is the text before the line break, minus the character just before it. For
            ' example, WORD; followed by a line break gives InStr 6 and Left 4, which is WORD.
            NewName = Strings.Left(ResultList.Text, SeparatorPosition - 2)
            InputBox.Text = UCase(NewName)

        Else
            If AppUtilities.Labels(8) = "" Then Exit Sub
            ' Only lines ending in a particular last character go on, so headers and blank lines
            ' are ignored.
            If Strings.Right(Me.ResultList.Text, 1) <> "" Then Exit Sub

            BottomButton.Enabled = True
            ' Removes two characters from each end of the title. For example, xxNAMExx has length
            ' 8, and Mid from 3 for 4 gives NAME.
            OldName = Mid(Me.Text, 3, Len(Me.Text) - 4)
            SeparatorPosition = InStr(1, ResultList.Text, vbCrLf)
            If SeparatorPosition = "0" Then Exit Sub
            NewName = Strings.Left(ResultList.Text, SeparatorPosition - 2)
            InputBox.Text = UCase(NewName)
            If AppUtilities.Labels(11) = "SELECTION" Or AppUtilities.Labels(11) = "DATA" Then
                Dim S_strings As String
                If AppUtilities.Labels(3) <> System.String.Empty Then
                    AppUtilities.IsVerified = True
                Else
                    AppUtilities.IsVerified = False
                End If
                S_strings = ResultList.Text

                ' The greedy pattern captures from the first ( to the last » in the line. Only the
                ' last match's group is kept in Value.
                For Each Match As Match In Regex.Matches(S_strings, "(\(.*»)")
                    Value = Match.Groups(1).Value
                Next
                AppUtilities.Labels(10) = InputBox.Text
                ' Val reads the leading number of the captured text into LastErrorCode. That value
                ' then decides whether the next form opens.
                AppUtilities.LastErrorCode = Val(Value)

                ' Values above 1000 are refused with a message and the code is reset to 0.
                ' Otherwise the shared flags are set for MainForm13.
                If AppUtilities.LastErrorCode > 1000 Then
                    MsgBox("")
                    AppUtilities.LastErrorCode = 0
                Else
                    AppUtilities.Labels(12) = "CODES"
                    AppUtilities.IsAdvanced = False
                    AppUtilities.IsUpdateAvailable = True
                    ' MainForm13 opens minimised and modal. LastErrorCode and IsUpdateAvailable
                    ' are reset only after it closes.
                    NextForm = New MainForm13
                    NextForm.WindowState = FormWindowState.Minimized
                    NextForm.ShowDialog()

                    AppUtilities.LastErrorCode = 0
                    AppUtilities.IsUpdateAvailable = False
                End If
            End If
        End If
    End Sub
#End Region

#Region "Enabling BottomButton Form_Multidimensional_scaling"
    Private Sub InputBox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InputBox.Click
        ' Clicking into the input box is enough to enable the action button. The rename path then
        ' checks whether the text is valid.
        Me.BottomButton.Enabled = True
    End Sub
#End Region

#Region "Computing Form_Multidimensional_scaling"


    ''' <summary>
    ''' Either copies the results to the clipboard, or records a choice in Labels(8) and closes, or
    ''' renames the current item. A rename is checked for length, forbidden text, delimiters and an
    ''' existing name, confirmed, and applied as a chain of commands. 622 or 623 is written to
    ''' LastErrorCode, Labels(10) gets the new name, and the form closes.
    ''' </summary>
    Private Sub BottomButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BottomButton.Click
        Dim Lines(20) As String
        Dim LineCount As Short
        Dim Existing As Integer
        Dim WordCount, DescriptorCount As Integer
        Dim WordTable As DataTable

        If AppUtilities.Labels(8) = "" Then
            'Copy the results to the clipboard
            LineCount = 0
            My.Computer.Clipboard.Clear()
            For RowIndex = 0 To ResultList.Items.Count - 1
                If ResultList.Items(RowIndex).ToString() <> String.Empty Then
                    LineCount += 1
                    Lines(LineCount) = ResultList.Items(RowIndex).ToString() & ""
                End If
            Next
            My.Computer.Clipboard.SetText(Text & "" & Lines(1) & Lines(2) & Lines(3) & Lines(4) & Lines(5) & Lines(6) & Lines(7) & Lines(8) & Lines(9) & Lines(10) & Lines(11) & Lines(12) & Lines(13) & Lines(14))
        ElseIf AppUtilities.Labels(8) = "" Then
            ' Sets Labels(8) to the chosen value before closing, so the code that reads it next
            ' sees this choice.
            AppUtilities.Labels(8) = ""
            Close()
        ElseIf AppUtilities.Labels(8) = "" Then
            AppUtilities.Labels(8) = ""
            Close()
        Else
            ' OldName is cut from the title with a one- or three-character offset depending on
            ' Labels(8), or taken from the first list line, to match how Load built each title.
            If AppUtilities.Labels(8) <> "" Then
                If AppUtilities.Labels(8) = "" Then
                    OldName = Mid(Text, 2, Len(Text) - 2)
                Else
                    OldName = Mid(Text, 3, Len(Text) - 4)
                End If
            Else
                OldName = Trim(ResultList.Items(0).ToString())
            End If
            NewName = UCase(Trim(InputBox.Text))
            ' Renaming to the same name in any letter case, or to an empty name, does nothing.
            If UCase(OldName) = UCase(NewName) Then Exit Sub
            If NewName = String.Empty Then Exit Sub

            ' A name containing the forbidden text is refused with Messages(1231). Names longer
            ' than 50 characters are refused with Messages(698).
            If InStr(1, NewName, "") <> 0 Then
                MsgBox(AppUtilities.Messages(1231), MsgBoxStyle.Exclamation)
            ElseIf Len(NewName) > 50 Then
                MsgBox(AppUtilities.Messages(698))
            Else
                AppUtilities.IsConnected = False
                AppUtilities.PendingText = ""
                ' DetectDelimiter reports through IsConnected and PendingText, which are both
                ' reset first. A true result shows the offending text and stops the rename.
                AppUtilities.DetectDelimiter(NewName, AppUtilities.PendingText, AppUtilities.IsConnected)
                If AppUtilities.IsConnected Then
                    MsgBox(AppUtilities.Messages(1338) & vbCrLf & UCase(AppUtilities.PendingText) & vbCrLf)
                ElseIf AppUtilities.Labels(8) = "CODES" Then
                    ' In CODES mode the old name is the whole title, and the new name is re-read
                    ' from InputBox.
                    OldName = Text
                    NewName = UCase(Trim(InputBox.Text))
                    Existing = 0
                    AppUtilities.CommandText = "" & UCase(NewName) & ""
                    AppUtilities.FileSizeBytes = 0
                    ' A non-zero row count for the new name means it is already taken. The user is
                    ' warned and nothing changes.
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    Existing = CInt(AppUtilities.FileSizeBytes)
                    If Existing <> 0 Then
                        MsgBox("" & UCase(NewName) & "" & AppUtilities.Messages(1339), MsgBoxStyle.Exclamation)
                    Else
                        Answer = MsgBox(AppUtilities.Messages(298) & "" & UCase(OldName) & "" & UCase(NewName) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
                        If Answer = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            ' On Yes, five commands each pair the new and old names. They run in
                            ' this order with no check between them.
                            AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            ' 622 and the new name in Labels(10) are left in shared state before
                            ' Close.
                            AppUtilities.LastErrorCode = 622
                            AppUtilities.Labels(10) = UCase(NewName)
                            Close()
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                    End If
                Else
                    Select Case AppUtilities.Labels(8)
                        Case ""
                            WordCount = 0
                            AppUtilities.CommandText = "" & UCase(NewName) & ""
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            WordCount = CInt(AppUtilities.FileSizeBytes)
                            ' An existing entry under the new name blocks the rename with a
                            ' warning.
                            If WordCount <> 0 Then
                                MsgBox("" & UCase(NewName) & "" & AppUtilities.Messages(1339), MsgBoxStyle.Exclamation)
                            Else
                                Answer = MsgBox(AppUtilities.Messages(298) & "" & UCase(OldName) & "" & UCase(NewName) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
                                If Answer = MsgBoxResult.Yes Then
                                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                                    ' The word rename runs a longer chain. Most steps map old to
                                    ' new, some map new to old, and the last ones use both names
                                    ' twice.
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(OldName) & "" & UCase(NewName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(OldName) & "" & UCase(NewName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(NewName) & "" & UCase(OldName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(NewName) & "" & UCase(OldName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    ' The outcome is recorded as 622, the same as the CODES
                                    ' rename, with the new name in Labels(10).
                                    AppUtilities.LastErrorCode = 622
                                    AppUtilities.Labels(10) = UCase(NewName)
                                    Close()
                                    System.Windows.Forms.Cursor.Current = Cursors.Default
                                End If
                            End If
                        Case ""
                            ' The descriptor rename sets the title to Messages(1421) first, then
                            ' checks that the new name is free.
                            Text = AppUtilities.Messages(1421)
                            DescriptorCount = 0
                            AppUtilities.CommandText = "" & UCase(NewName) & ""
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            DescriptorCount = CInt(AppUtilities.FileSizeBytes)
                            If DescriptorCount <> 0 Then
                                MsgBox("" & UCase(NewName) & "" & AppUtilities.Messages(1339), MsgBoxStyle.Exclamation)
                            Else
                                Answer = MsgBox(AppUtilities.Messages(298) & "" & UCase(OldName) & "" & UCase(NewName) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
                                If Answer = MsgBoxResult.Yes Then
                                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                                    ' Three commands move the old name to the new one before
                                    ' Labels(10) is updated.
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.CommandText = "" & UCase(NewName) & "" & UCase(OldName) & ""
                                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                    AppUtilities.Labels(10) = UCase(NewName)
                                    AppUtilities.CommandText = "" & UCase(NewName) & ""
                                    ' The loop stops at the row matching the new name. It leaves
                                    ' the shared RowIndex at that row, or at the row count when no
                                    ' row matches.
                                    WordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    For RowIndex = 0 To WordTable.Rows.Count - 1
                                        If UCase(WordTable.Rows(RowIndex)(0)) = UCase(NewName) Then
                                            Exit For
                                        End If
                                    Next
                                    ' StateNames(5) and StateNames(0) hold the new and old names.
                                    ' 623 marks this outcome.
                                    AppUtilities.StateNames(5) = UCase(NewName)
                                    AppUtilities.StateNames(0) = UCase(OldName)
                                    System.Windows.Forms.Cursor.Current = Cursors.Default
                                    AppUtilities.LastErrorCode = 623
                                    Close()
                                End If
                            End If
                    End Select
                End If
            End If
        End If
    End Sub

#End Region


#Region "Highlight_order"
    Private Sub SimilarityForm_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Moving over the form itself resets both buttons to the base colour. This clears any
        ' highlight set by the button handlers.
        TopButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HCCFFFF)
        BottomButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HCCFFFF)

    End Sub

    Private Sub BottomButton_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles BottomButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' BottomButton is highlighted in two of the Labels(8) modes. In any other mode it is
        ' highlighted only when InputBox has text.
        If AppUtilities.Labels(8) = "" Then
            BottomButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HE6E0B0)
        ElseIf AppUtilities.Labels(8) = "" Then
            BottomButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HE6E0B0)
        ElseIf InputBox.Text <> String.Empty Then
            BottomButton.BackColor = System.Drawing.ColorTranslator.FromOle(&HE6E0B0)
        End If
    End Sub
#End Region

#Region "Left_Window_resize"
    Private Sub SimilarityForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' In one Labels(8) mode, a resize moves BottomButton up to TopButton's position and hides
        ' TopButton, so only one button shows.
        If AppUtilities.Labels(8) = "" Then

            BottomButton.Top = TopButton.Top

            TopButton.Visible = False

        End If

    End Sub
#End Region


End Class
