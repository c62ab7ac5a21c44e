' Routes the split-menu, toolbar and radio-button events of ChartForm3 to grid loaders, exports,
' modal dialogs and analysis steps that live elsewhere on the form. The four radio handlers set
' shared flags and Labels slots, then all funnel into RunSelectedAction, which acts only when
' IsTrialMode and IsPaused are both True. Modal dialogs report back through shared fields, mainly
' LastErrorCode, which callers read right after ShowDialog returns; a value of 3 makes
' OnReportClick and the matrix branch stop. OnPrimaryButtonClick leaves LastErrorCode at 1111,
' which OnCommandClick consumes once. ResetState runs RunConditionalUpdate over a fixed key list
' and blanks Labels 20 through 62.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.Encoding
Imports System.Runtime.InteropServices
Imports Syncfusion
Imports Syncfusion.XlsIO
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports SautinSoft

Partial Class ChartForm3
  Inherits System.Windows.Forms.Form

#Region "SPLIT MENUS' EVENTS"

    ''' <summary>
    ''' Dispatches on ThemeComboBox.Text, compared case-insensitively through UCase against
    ''' FirstOption, Messages(499) and _addCaption; any other text falls through to LoadSummaryGrid.
    ''' </summary>
    Private Sub OnPrimaryButtonClick(ByVal sender As Object, _
        ByVal e As EventArgs) Handles SearchButton.Click

        If IsTrialMode = False Then Exit Sub

        ' These are set before the check on the next lines, so they stay set even when that check
        ' ends the handler without loading anything.
        _viewMode = 4

        Labels(12) = "MESSAGES"

        ' With Labels(1) equal to "ANALISI" and Labels(2) empty, no branch runs.
        If Labels(1) = "ANALISI" And Labels(2) = String.Empty Then Exit Sub
        If UCase(ThemeComboBox.Text) = UCase(FirstOption) Then

            LoadStatisticsGrid()

        ElseIf UCase(ThemeComboBox.Text) = UCase(Messages(499)) Then

            If Not TableExists("C:\T-LABPRO") Then Exit Sub

            ' The handlers in this file that test IsTrialMode do nothing while it is False, so
            ' they stay inert while ExportForm is open; it is set back to True once the dialog
            ' closes.
            IsTrialMode = False
            Dim dlg = New ExportForm

            dlg.ShowDialog()

            IsTrialMode = True
            EndIndex = 9

            Labels(12) = String.Empty
            ' OnCommandClick treats 1111 as a one-shot marker: it resets it to 0 and skips hiding
            ' PrimaryChart.
            LastErrorCode = 1111

        ElseIf UCase(ThemeComboBox.Text) = UCase(_addCaption) Then

            ExportResultsToFile()

        Else

            LoadSummaryGrid()

        End If


    End Sub
    ''' <summary>
    ''' Not wired through Handles here; OnToggleClick calls it to expand the strip to 60 px,
    ''' maximise the form, rerun AdjustLayout and fill the search box.
    ''' </summary>
    Private Sub OnFormLoad2(ByVal sender As Object, _
        ByVal e As EventArgs)

        MainToolStrip.Height = 60
        MainToolStrip.Visible = True
        Me.WindowState = FormWindowState.Maximized
        AdjustLayout(Me, New EventArgs)

        ' Multiline lets the hosted TextBox take a height other than its single-line font height;
        ' it is then pinned to the top edge and keeps its X position.
        SearchTextBox.TextBox.Multiline = True
        SearchTextBox.TextBox.Location = New Point(SearchTextBox.TextBox.Location.X, 0)
        Dim key As String, value As String = String.Empty
        ' value is passed to BuildTemplate together with the key and SearchKeyword, and is then
        ' shown upper-cased.
        key = "bgm40.txt" : BuildTemplate(key, value, SearchKeyword)
        SearchTextBox.TextBox.Text = UCase(value)

    End Sub
    ''' <summary>
    ''' Reverses OnFormLoad2: it shrinks the strip to 20 px, clears the search text, hides the strip
    ''' and lays the form out again.
    ''' </summary>
    Private Sub HidePanel(ByVal sender As Object, _
        ByVal e As EventArgs)

        MainToolStrip.Height = 20

        SearchTextBox.TextBox.Text = String.Empty

        MainToolStrip.Visible = False
        AdjustLayout(Me, New EventArgs)

    End Sub
    Private Sub OnToggleClick(ByVal sender As Object, _
          ByVal e As EventArgs) Handles SaveToolButton.Click

        ' The two states are 20 px and 60 px, so 30 separates them; the button image is swapped to
        ' match the new state.
        If MainToolStrip.Height < 30 Then

            OnFormLoad2(Me, New EventArgs)

            SaveToolButton.Image = Resources2.ResourceBitmap69

        Else

            HidePanel(Me, New EventArgs)

            SaveToolButton.Image = Resources2.ResourceBitmap61

        End If

    End Sub

    ''' <summary>
    ''' Shows ChoiceDialog4 and reads LastErrorCode afterwards: 3 returns at once, 2 runs the reload
    ''' below, and any other value does nothing more.
    ''' </summary>
    Private Sub OnReportClick(ByVal sender As Object, _
    ByVal e As EventArgs)

        Dim AMR_TAX As New ChoiceDialog4
        AMR_TAX.ShowDialog()

        If LastErrorCode = 3 Then Exit Sub

        Labels(1) = Labels(1)
        If LastErrorCode = 2 Then

            Labels(1) = Labels(1)

            ' LastError gets a caption built from the upper-cased DomainName and the trimmed
            ' Labels(19).
            LastError = "Visualizzazione del file XML < " & UCase(DomainName) & " > #" & Trim(Labels(19))

            ' The arc31.txt key is passed to RunConditionalUpdate and r27.txt is executed before
            ' arc31.txt is filled again at the bulk copy below.
            Dim key = "arc31.txt" : RunConditionalUpdate(key)
            CommandText = "r27.txt" : ExecuteNonQuery(CommandText)

            ' Columns added by name alone are of type String, so every copied ID and text value is
            ' stored as a string.
            Dim dtRIF As New DataTable : With dtRIF
                .Columns.Add("ID") : .Columns.Add("Testo")
            End With

            Dim rwRIF As DataRow

            Dim DB As String = Trim(Labels(19))

            ' The trimmed Labels(19) is used directly as the table name.
            CommandText = "SELECT * FROM " & DB & " ORDER BY  Id ASC"
            Dim rda As DataTable = FillDataTable(CommandText)

            Dim dwvRIF As DataView

            ' The rows are sorted again through a DataView, and ToTable returns a separate table
            ' in that order.
            dwvRIF = New DataView(rda)
            dwvRIF.Sort = "ID ASC"

            Dim dt1RIF As DataTable
            dt1RIF = dwvRIF.ToTable

            ' Only the first two source columns are copied, by position; an empty result leaves
            ' dtRIF empty, and that empty table is still passed to BulkCopyValue.
            For _rowIndex = 0 To dt1RIF.Rows.Count - 1

                rwRIF = dtRIF.NewRow

                rwRIF("ID") = dt1RIF.Rows(_rowIndex).Item(0)
                rwRIF("Testo") = dt1RIF.Rows(_rowIndex).Item(1)

                dtRIF.Rows.Add(rwRIF)

            Next

            key = "arc31.txt" : BulkCopyValue(dtRIF, key)

            ' WarningCount is 8 only while MainForm5 is shown; afterwards it is reset to 0 along
            ' with LicenseFlags and RetryCount.
            WarningCount = 8
            My.Forms.MainForm5.ShowDialog()

            WarningCount = 0 : LicenseFlags = 0
            RetryCount = 0

        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so each radio handler acts only on the
    ''' checked side.
    ''' </summary>
    Private Sub OnOptionAChecked(ByVal sender As Object, _
         ByVal e As EventArgs) Handles StackedRadio.CheckedChanged

        If StackedRadio.Checked = True Then

            RunSelectedAction()

        End If

    End Sub


    Private Sub OnOptionBChecked(ByVal sender As Object, _
        ByVal e As EventArgs) Handles PercentRadio.CheckedChanged

        If PercentRadio.Checked = True Then

            ' RunSelectedAction exits while IsPaused is False, so this flag must be set before the
            ' call.
            IsPaused = True

            Labels(0) = String.Empty
            Labels(42) = String.Empty
            Labels(39) = FilterComboBox.Text

            RunSelectedAction()

        End If
    End Sub

    Private Sub OnOptionCChecked(ByVal sender As Object, _
        ByVal e As EventArgs) Handles LogRadio.CheckedChanged

        Dim message As String

        ' Unlike the Percent and Matrix handlers, this one leaves IsPaused unchanged, so
        ' RunSelectedAction acts here only if IsPaused is already True.
        If LogRadio.Checked = True Then

            If Not TableExists(EnvironmentProbe.DecodeString(-354068552)) Then

                message = EnvironmentProbe.DecodeString(-354153089)
                message &= EnvironmentProbe.DecodeString(-354153171)
                message &= EnvironmentProbe.DecodeString(-354153254)
                message &= EnvironmentProbe.DecodeString(-354153308)

                ' DefaultButton2 makes No the default answer; choosing No unchecks the radio,
                ' which raises CheckedChanged again with Checked False, so nothing more runs.
                Dim answer As Short = CShort(MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2))

                If answer = MsgBoxResult.Yes Then

                    RunSelectedAction()

                Else

                    LogRadio.Checked = False

                End If

            Else

                RunSelectedAction()

            End If
        End If
    End Sub

    Private Sub OnOptionDChecked(ByVal sender As Object, _
        ByVal e As EventArgs) Handles MatrixRadio.CheckedChanged

        If MatrixRadio.Checked = True Then

            Labels(42) = String.Empty
            Labels(0) = String.Empty

            Labels(39) = FilterComboBox.Text

            IsPaused = True
            RunSelectedAction()

        End If
    End Sub


    ''' <summary>
    ''' Tests the radios in a fixed order (Stacked, Percent, Log, Matrix) and runs only the first
    ''' checked one.
    ''' </summary>
    Private Sub RunSelectedAction()

        If IsTrialMode = False Then Exit Sub
        If IsPaused = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        If StackedRadio.Checked = True Then

            ' Labels(35) acts as a guard, so checking Stacked again does nothing until another
            ' branch, such as the Log branch setting "LESSICO", changes it.
            If Not Labels(35) = "ANALISI_MANUALE" Then

                Labels(35) = "ANALISI_MANUALE"

                LevelIndex = 5
                OnFormLoad(Nothing, Nothing)

                BindSummaryGrid()

            End If

        ElseIf PercentRadio.Checked = True Then


            ' The frequency view runs only when arc38.txt exists; ResetState passes that key to
            ' RunConditionalUpdate.
            If TableExists("arc38.txt") Then

                Statistics.ComputeFrequencies()

                IsPaused = True

                If Not FilterComboBox.Text = String.Empty Then Labels(39) = FilterComboBox.Text Else Labels(39) = String.Empty

                PercentRadio.Checked = True

                Dim GES As New HeatMapForm2 : GES.ShowDialog()

                ' Unchecking raises CheckedChanged with Checked False, so OnOptionBChecked does
                ' not run this method again.
                PercentRadio.Checked = False

            End If

        ElseIf LogRadio.Checked = True Then

            Labels(35) = "LESSICO"
            IsHighlighted = False
            EndIndex = 0
            ' Counters are zeroed before PrepareLexicon; if it leaves ColumnCount below 1, the
            ' next line makes it 3.
            ExportFormat = 3 : OutputLength = 0 : InputLength = 0 : LastErrorCode = 0 : ColumnCount = 0
            ReportExporter2.PrepareLexicon()
            If ColumnCount < 1 Then ColumnCount = 3
            ' LevelIndex 3 is the value OnCommandClick tests to choose its grid-menu dispatch.
            LevelIndex = 3
            ReportExporter2.ShowResults()
            LoadResultsView()
            OnFormLoad(Nothing, Nothing)

            AdjustLayout(Nothing, Nothing)

        ElseIf MatrixRadio.Checked = True Then

            Cursor.Current = Cursors.WaitCursor

            ' IsPaused stays False while OptionsDialog3 is open; every exit from this branch sets
            ' it back to True.
            IsPaused = False : IsRecording = False

            Dim tck As New OptionsDialog3
            tck.ShowDialog(Me)

            If LastErrorCode = 3 Then IsPaused = True : MatrixRadio.Checked = False : Cursor.Current = Cursors.Default : Exit Sub

            Cursor.Current = Cursors.WaitCursor

            IsEnabledByDefault = False
            ' LastErrorCode 1 selects table B (arc207.txt) and any other value selects table A
            ' (arc40.txt); each table is computed only when absent, and IsEnabledByDefault records
            ' the choice until HeatMapForm2 closes.
            If LastErrorCode = 1 Then

                IsEnabledByDefault = False
                If Not TableExists("arc207.txt") Then

                    ReportExporter2.ComputeNormalizedTableB()


                End If

            Else

                IsEnabledByDefault = True
                If Not TableExists("arc40.txt") Then

                    ReportExporter2.ComputeNormalizedTableA()
                End If

            End If


            If Not FilterComboBox.Text = String.Empty Then Labels(39) = FilterComboBox.Text Else Labels(39) = String.Empty

            Dim CK As New HeatMapForm2 : CK.ShowDialog()

            IsPaused = True : IsEnabledByDefault = False

            ' This branch exits directly, so it restores the cursor itself instead of reaching the
            ' reset at the end.
            MatrixRadio.Checked = False : Cursor.Current = Cursors.Default : Exit Sub

        End If

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' The keys are passed to RunConditionalUpdate in a fixed order, then Labels 20 to 62 inclusive
    ''' (43 slots) are blanked and the shared flags are cleared.
    ''' </summary>
    Private Sub ResetState()

        Dim key = "bgm0.txt" : RunConditionalUpdate(key)
        key = "bgm42.txt" : RunConditionalUpdate(key)
        key = "bgm39.txt" : RunConditionalUpdate(key)
        key = "menu.txt" : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354068552) : RunConditionalUpdate(key)
        key = "pdf.txt" : RunConditionalUpdate(key)
        key = "bgm64.txt" : RunConditionalUpdate(key)
        key = "bgm65.txt" : RunConditionalUpdate(key)
        key = "arc38.txt" : RunConditionalUpdate(key)
        key = "aut38.txt" : RunConditionalUpdate(key)
        key = "AUT_NEW.txt" : RunConditionalUpdate(key)
        key = "aut427.txt" : RunConditionalUpdate(key)
        key = "bgm119.txt" : RunConditionalUpdate(key)
        key = "cpl24.txt" : RunConditionalUpdate(key)
        key = "cpl40.txt" : RunConditionalUpdate(key)
        key = "cpl207.txt" : RunConditionalUpdate(key)
        key = "aut319.txt" : RunConditionalUpdate(key)
        key = "aut326.txt" : RunConditionalUpdate(key)
        key = "arc40.txt" : RunConditionalUpdate(key)
        key = "arc207.txt" : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354068603) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354040462) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354069679) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354065724) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354069756) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354153447) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354153424) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354069744) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152503) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152479) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354068656) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152455) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152566) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152542) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152526) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152638) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152612) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152586) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152695) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152672) : RunConditionalUpdate(key)
        key = EnvironmentProbe.DecodeString(-354152654) : RunConditionalUpdate(key)

        For _rowIndex = 20 To 62
            Labels(_rowIndex) = String.Empty
        Next

        IsPaused = False : IsEnabledByDefault = False : IsRecording = False
        Labels(39) = String.Empty

        key = "cat82.txt"

        ' The three cat steps run only when cat82.txt exists: first an update on cat81.txt, then a
        ' command, then an update on cat82.txt.
        If TableExists(key) Then
            key = "cat81.txt"
            RunConditionalUpdate(key)
            CommandText = EnvironmentProbe.DecodeString(-354068345)
            ExecuteNonQuery(CommandText)
            key = "cat82.txt"
            RunConditionalUpdate(key)
        End If

        ' When ColumnExists reports cat24.txt within cat81.txt, cat81.txt is updated and
        ' cat113.txt is executed.
        If ColumnExists("cat81.txt", "cat24.txt") Then
            key = "cat81.txt" : RunConditionalUpdate(key)
            CommandText = "cat113.txt" : ExecuteNonQuery(CommandText)
        End If


    End Sub

    Private Sub OnCommandClick(ByVal sender As Object, _
        ByVal e As EventArgs)

        If IsTrialMode = False Then Exit Sub


        ' LevelIndex 3, set by the Log branch of RunSelectedAction, selects the grid menu; any
        ' other level dispatches on the captions below.
        If LevelIndex = 3 Then

            ' Every choice except ButtonCaptions(1) fills the form with the grid and hides
            ' HelpBrowser.
            If Not SortComboBox.Text = ButtonCaptions(1) Then

                DataGrid.Dock = DockStyle.Fill
                HelpBrowser.Visible = False

            End If

            If SortComboBox.Text = ButtonCaptions(1) Then

                LoadSummaryGrid()

            ElseIf SortComboBox.Text = ButtonCaptions(2) Then

                LoadHighlightedGrid()

            ElseIf SortComboBox.Text = ButtonCaptions(13) Then

                LoadTableGrid()
                If IsPaused = True Then
                    ' In table view with IsPaused set, the grid height becomes the sum of
                    ' LayoutPanel and ContentPanel, for example 300 + 200 = 500.
                    DataGrid.Height = LayoutPanel.Height + ContentPanel.Height
                    DataGrid.Visible = True : DataGrid.Refresh()
                End If

            ElseIf SortComboBox.Text = ButtonCaptions(16) Then

                LoadMatrix()

            End If

            If LastErrorCode = 1111 Then
                LastErrorCode = 0
            Else
                PrimaryChart.Visible = False : MarginPanel.Visible = True
            End If


        Else

            If IsTrialMode = False Then Exit Sub

            Fields(1) = EnvironmentProbe.DecodeString(-354037134)
            ' A FileTypeCode outside 1 to 4 leaves ActionCaption as it was, so Case ActionCaption
            ' below matches whatever text it last held.
            Select Case FileTypeCode
                Case 1
                    ActionCaption = "TESTI ORIGINALI"
                Case 2
                    ActionCaption = "GRAFICI"
                Case 3
                    ActionCaption = "INDICI"
                Case 4
                    ActionCaption = "Analisi Testuale"
            End Select


            ' Select Case runs only the first matching Case, so when two captions have equal text
            ' the earlier Case wins.
            Select Case SortComboBox.Text

                Case Messages(1009) & "ä"

                    OpenHiddenDialog()
                    ExportButton.Enabled = False

                Case Messages(1654)

                    ExportDelimitedFile()

                Case Messages(315)

                    ExportReport2()


                Case ResetButton2.Text

                    ' found only mirrors TableExists; both paths call PrepareGrid, and only the
                    ' found path adds ExportReport3 and sets FontBox.
                    Dim found As Short = 0
                    If TableExists("aut_LEX6.txt") Then

                        found = 1

                    End If

                    If Not found = 1 Then
                        PrepareGrid()
                        IsHighlighted = True

                    Else

                        PrepareGrid()
                        ExportReport3()
                        FontBox.Text = Messages(1009)

                    End If


                Case EnvironmentProbe.DecodeString(-354060963)

                    BuildSummaryGrid()
                    IsHighlighted = True

                Case ActionCaption

                    Cursor.Current = Cursors.WaitCursor

                    ' Labels(2) is saved because MainForm11 may clear it. str is set only when
                    ' Labels(2) is non-empty and the grid is visible, so the value is restored
                    ' only when the grid's first header was "Frame_and_slot_Unit_Meaning".
                    Dim previousValue = Labels(2)
                    Dim str As String = String.Empty

                    If Not Labels(2) = String.Empty Then

                        If DataGrid.Visible Then

                            str = DataGrid.Columns(0).HeaderText.ToString

                        End If
                    End If


                    Dim mainForm As New MainForm11 : mainForm.ShowDialog()

                    If Labels(2) = String.Empty Then

                        If str = "Frame_and_slot_Unit_Meaning" Then

                            Labels(2) = previousValue

                        End If

                        LastErrorCode = 0

                    Else

                        IsHighlighted = False
                        BuildComparisonGrid()

                    End If

                ' The caption is built by joining Messages(672), "UCE" and Messages(1427).
                Case Messages(672) & "UCE" & Messages(1427)

                    LoadGrid()
                    IsHighlighted = False

                Case EnvironmentProbe.DecodeString(-354066005)

                    CalculateAndOpen(Nothing, Nothing)

            End Select


        End If

    End Sub

#End Region

End Class
