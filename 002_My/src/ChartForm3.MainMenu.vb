' Builds and refreshes the chart form's main views from SQL queries. InitializeControls sets
' captions, tooltips and combo lists, fills ResultsGrid and, on its full path, lays out and shows
' the form. LoadResultsView rebuilds the caption table and the sort and format lists, refills
' ResultsGrid and then loads the chart, while LoadWideTable and LoadFrozenColumnTable swap the
' chart for a table in DataGrid. Every query passes through the shared AppUtilities.CommandText,
' so each method sets it just before FillDataTable or the adapter reads it, and a later call
' overwrites it. Flags kept in AppUtilities, such as AlphaValue, BlueValue and IsPaused, decide
' which branches run; IsTrialMode is cleared while a view is built and set back to True
' afterwards.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' INITIALIZE AND POPULATE THE MAIN INTERFACE
    ''' </summary>
    Private Sub InitializeControls()


        ' IsTrialMode stays False while the controls are filled and is set back to True once the
        ' dictionary grid is bound further down.
        AppUtilities.IsTrialMode = False


        AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354026392)
        ' The title starts from Messages(1065) here and is extended with the domain name and sort
        ' text further down.
        Me.Text = AppUtilities.Messages(1065)
        HintToolTip.SetToolTip(Me.HelpButton, AppUtilities.Messages(1112))
        HintToolTip.SetToolTip(Me.RefreshButton, AppUtilities.Messages(185))
        HintToolTip.SetToolTip(Me.DragButton, AppUtilities.Messages(891))


        Me.SearchBox.Text = UCase(AppUtilities.StatusText)
        Me.SearchButton.Text = AppUtilities.Messages(164)
        Me.OptionsGroup.Text = AppUtilities.Messages(485)
        Me.ActionGroup.Text = AppUtilities.Messages(1016)
        Me.SortGroup.Text = Trim(UCase(AppUtilities.Messages(21)))
        Me.PageLabel.Text = AppUtilities.Messages(210)
        Me.CountLabel.Text = AppUtilities.Messages(211)
        Me.LBL_TAB06_NAME.Text = AppUtilities.Messages(485)

        ''*** topics_vs_time ***
        HintToolTip.SetToolTip(Me.ExportButton, EnvironmentProbe.dgh(-354040896) & AppUtilities.Messages(1478))
        ' Sets GreenValue to 1 and gives ColumnBox and PageSizeBox fixed text from dgh, then
        ' disables both, so neither can be edited from this view.
        AppUtilities.GreenValue = 1
        Me.ColumnBox.Text = EnvironmentProbe.dgh(-354041232)
        Me.PageSizeBox.Text = EnvironmentProbe.dgh(-354041224)
        Me.ColumnBox.Enabled = False
        Me.PageSizeBox.Enabled = False

        ''***
        With Me.ZoomBox
            .Enabled = True
            '#############
            .Items.Add(CStr(1))
            .Items.Add(CStr(2))
            '#############
            .Text = EnvironmentProbe.dgh(-354041232)
            .Visible = True
        End With
        '***
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Cursor.Current = Cursors.Default

        '***
        '*** TAB L - ANALYSIS ***
        Me.LanguageBox.Items.Clear()
        Me.ThemeBox.Items.Clear()

        ' LanguageBox ends with eight entries when BlueValue is 1 and nine otherwise:
        ' Messages(1309), three dgh entries, Messages(21), 350, 218 and 595, plus Messages(1310)
        ' when BlueValue is not 1.
        Me.LanguageBox.Items.Add(AppUtilities.Messages(1309))
        Me.LanguageBox.Items.Add(EnvironmentProbe.dgh(-354064841))
        Me.LanguageBox.Items.Add(EnvironmentProbe.dgh(-354064837))
        Me.LanguageBox.Items.Add(EnvironmentProbe.dgh(-354063908))
        Me.LanguageBox.Text = AppUtilities.Messages(1309)
        Me.ThemeBox.Items.Add(AppUtilities.Messages(968))
        Me.ThemeBox.Text = AppUtilities.Messages(968)
        Me.LanguageBox.Items.Add(Trim(UCase(AppUtilities.Messages(21))))

        Me.LanguageBox.Items.Add(AppUtilities.Messages(350))
        Me.LanguageBox.Items.Add(AppUtilities.Messages(218))
        Me.LanguageBox.Items.Add(AppUtilities.Messages(595))

        ' When BlueValue is not 1, ThemeBox lists Messages(968), 263, UCase(578) and UCase(322)
        ' and starts on 263; when BlueValue is 1 it lists 968, UCase(578) and UCase(322) and stays
        ' on 968. LoadFrozenColumnTable compares ThemeBox.Text against the last entry,
        ' UCase(Messages(322)), to pick its query.
        If AppUtilities.BlueValue <> 1 Then
            Me.LanguageBox.Items.Add(AppUtilities.Messages(1310))
            Me.ThemeBox.Items.Add(AppUtilities.Messages(263))
            Me.ThemeBox.Items.Add(UCase(AppUtilities.Messages(578)))
            Me.ThemeBox.Text = AppUtilities.Messages(263)
        Else
            Me.ThemeBox.Items.Add(UCase(AppUtilities.Messages(578)))
        End If
        Me.ThemeBox.Items.Add(UCase(AppUtilities.Messages(322)))

        Me.LanguageBox.Refresh()
        Me.ThemeBox.Refresh()

        '***
        '*** populate the dictionary grid
        If AppUtilities.BlueValue = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354063901)
        Else
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354064041))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354064017)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354064078)
        End If
        Dim v_table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The grid is unbound before Rows.Clear because DataGridView throws
        ' InvalidOperationException when Rows.Clear is called while a DataSource is set.
        Me.ResultsGrid.DataSource = Nothing
        Me.ResultsGrid.Rows.Clear()
        ' The header of column 0 embeds the row count. Str puts a leading space before
        ' non-negative numbers, so 42 rows give prefix & " 42" & suffix. The rename happens before
        ' binding so the generated column takes the new name.
        v_table.Columns(0).ColumnName = EnvironmentProbe.dgh(-354064348) & Str(v_table.Rows.Count) & EnvironmentProbe.dgh(-354033111)
        Me.ResultsGrid.DataSource = v_table
        ' VB's / is floating division, and the result is rounded when stored in the Integer Width.
        ' On a grid 801 pixels wide, column 0 gets 600.75, stored as 601, and column 1 gets 160.2,
        ' stored as 160. The query must return at least two columns, or Columns.Item(1) throws
        ' ArgumentOutOfRangeException.
        Me.ResultsGrid.Columns.Item(0).Width = Me.ResultsGrid.Width * 75 / 100
        Me.ResultsGrid.Columns.Item(1).Width = Me.ResultsGrid.Width * 20 / 100
        Me.ResultsGrid.Columns.Item(0).ReadOnly = True
        Me.ResultsGrid.Columns.Item(1).ReadOnly = True
        Me.ResultsGrid.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.ResultsGrid.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultsGrid.Cursor = Cursors.Hand
        AppUtilities.IsTrialMode = True

        ' d1 starts with Messages(575) plus a dgh text. SortColumn values 1 to 7 append one
        ' upper-cased message; for example, 5 appends UCase(Messages(1541)). Any other value
        ' leaves only the prefix.
        Dim d1 As String = AppUtilities.Messages(575) & EnvironmentProbe.dgh(-354064331)
        Select Case AppUtilities.SortColumn
            Case 1 : d1 &= UCase(AppUtilities.Messages(328))
            Case 2 : d1 &= UCase(AppUtilities.Messages(364))
            Case 3 : d1 &= UCase(AppUtilities.Messages(602))
            '*** trends ***
            Case 4 : d1 &= UCase(AppUtilities.Messages(1540))
            Case 5 : d1 &= UCase(AppUtilities.Messages(1541))
            Case 6 : d1 &= UCase(AppUtilities.Messages(1542))
            Case 7 : d1 &= UCase(AppUtilities.Messages(1543))
        End Select


        ' Both branches append Messages(324) and the upper-cased domain name to the title. When
        ' Labels(1) equals "Function_sort_tables_ASCE", Messages(979) and Labels(3) are inserted
        ' before d1.
        If AppUtilities.Labels(1) <> "Function_sort_tables_ASCE" Then
            Dim v_main_word As String = UCase(AppUtilities.DomainName)
            Me.Text = Me.Text & "  " & UCase(AppUtilities.Messages(324)) & " " & UCase(v_main_word) & "   " & d1
        Else
            Dim v_main_word As String = UCase(AppUtilities.DomainName)
            Me.Text = Me.Text & "  " & UCase(AppUtilities.Messages(324)) & " " & UCase(v_main_word) & " " & UCase(AppUtilities.Messages(979)) & " " & AppUtilities.Labels(3) & "   " & d1


        End If


        ' When AlphaValue is already 1, the only step is the ApplyButton2 check and the layout
        ' work is skipped. The else branch sets AlphaValue to 0, or to 1 when Labels(1) is
        ' "Function_sort_tables_ASCE". With that label a later call therefore takes the short
        ' path; without it AlphaValue stays 0 and every call repeats the full setup.
        If AppUtilities.AlphaValue = 1 Then

            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then Me.ApplyButton2.Enabled = True
        Else
            AppUtilities.AlphaValue = 0
            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then AppUtilities.AlphaValue = 1
            ' SearchButton is always made visible but is enabled only for the
            ' "Function_sort_tables_ASCE" label.
            Me.SearchButton.Visible = True
            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then
                Me.SearchButton.Enabled = True
            Else
                Me.SearchButton.Enabled = False
            End If

            Me.RefreshButton.Enabled = True
            Me.RefreshButton.Visible = True
            Me.HelpButton.Visible = True

            Me.DragButton.Visible = True
            Me.DragButton.Visible = True
            Me.DragButton.Enabled = True

            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then AppUtilities.AlphaValue = 1

            ' StartIndex is set to 3 before the layout and chart calls below run.
            AppUtilities.StartIndex = 3

            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then AppUtilities.AlphaValue = 1

            System.Windows.Forms.Cursor.Current = Cursors.Default

            ' AdjustLayout is called directly with empty EventArgs, the way an event handler would
            ' be called, before the chart is built.
            AdjustLayout(Me, New System.EventArgs())

            ' The chart is initialised before the form is made visible and refreshed, and the
            ' window is maximised only afterwards.
            Call InitializeChart2()
            Me.Visible = True
            Me.Refresh()

            If AppUtilities.Labels(1) = "Function_sort_tables_ASCE" Then Me.ApplyButton2.Enabled = True

            Me.WindowState = FormWindowState.Maximized

            ' Maximising changes the client size, so the layout runs a second time, except when
            ' LevelIndex is 4.
            If AppUtilities.LevelIndex <> 4 Then AdjustLayout(Me, New System.EventArgs())

        End If


    End Sub


    ''' <summary>
    ''' FILL THE DATA GRID VIEW WITH THE THREE COLUMNS TABLE
    ''' </summary>
    Private Sub LoadWideTable()

        ' Overwrites the shared CommandText, so the previous query text is lost to any later
        ' reader.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354063396)

        '*** dataset ***
        Dim v_table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The grid is unbound so Rows.Clear is allowed, and it stays hidden until its widths and
        ' formats are set, so the bare columns are never drawn.
        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.Visible = False
        Me.DataGrid.DataSource = v_table
        ' The result needs at least three columns, or Columns.Item(2) throws
        ' ArgumentOutOfRangeException. Only the third column gets right alignment and the dgh
        ' number format.
        Me.DataGrid.Columns.Item(0).Width = 150
        Me.DataGrid.Columns.Item(1).Width = 150
        Me.DataGrid.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGrid.Columns.Item(2).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
        Me.DataGrid.Visible = True
        Me.DataGrid.Refresh()
        ' Showing MarginPanel and hiding PrimaryChart puts the table in the chart's place;
        ' LoadResultsView makes the chart visible again.
        Me.MarginPanel.Visible = True
        Me.PrimaryChart.Visible = False

    End Sub


    ''' <summary>
    ''' FILL THE DATA GRID VIEW WITH THE FIRST COLUMN FROZEN
    ''' </summary>
    Private Sub LoadFrozenColumnTable()

        ' The query depends on ThemeBox's current text. It matches only when the user picked the
        ' UCase(Messages(322)) entry added last in InitializeControls; any other selection uses
        ' the second query.
        If Me.ThemeBox.Text = UCase(AppUtilities.Messages(322)) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354063547)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354063588)
        End If

        '*** dataset ***
        Dim v_table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Column 0 is renamed before binding, so its header shows the dgh text rather than the
        ' query's own column name.
        v_table.Columns(0).ColumnName = EnvironmentProbe.dgh(-354046326)

        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.Visible = False
        Me.DataGrid.DataSource = v_table
        Me.DataGrid.Columns.Item(0).Width = 250
        ' Every column after the first is right-aligned and given the same format as
        ' LoadWideTable's third column. With a single-column result the loop body never runs.
        For i As Integer = 1 To Me.DataGrid.Columns.Count - 1
            Me.DataGrid.Columns.Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.DataGrid.Columns.Item(i).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
        Next
        ' Freezing column 0 keeps it on screen while the other columns scroll horizontally.
        Me.DataGrid.Columns.Item(0).Frozen = True
        Me.DataGrid.Visible = True
        Me.DataGrid.Refresh()
        Me.MarginPanel.Visible = True
        Me.PrimaryChart.Visible = False

    End Sub


    ''' <summary>
    ''' LOAD THE RESULTS VIEW: CAPTIONS, COMBOS AND THE DICTIONARY GRID
    ''' </summary>
    Private Sub LoadResultsView()

        Me.ResultsViewButton.Text = AppUtilities.Messages(1016)
        Dim v_table As DataTable
        Dim tableFound As Short
        Dim yearA As String
        Dim yearB As String
        Dim firstColumn As String
        Dim secondColumn As String

        '*** name of the fields ***
        Select Case AppUtilities.FileTypeCode
            Case 1
                ButtonCaptions(1) = UCase(EnvironmentProbe.dgh(-354063646))
                ButtonCaptions(2) = UCase(EnvironmentProbe.dgh(-354063621))
                ButtonCaptions(3) = UCase(EnvironmentProbe.dgh(-354063734))
                ButtonCaptions(7) = UCase(EnvironmentProbe.dgh(-354063712))
                ButtonCaptions(11) = UCase(EnvironmentProbe.dgh(-354063801))
                ButtonCaptions(13) = UCase(EnvironmentProbe.dgh(-354063791))
                ButtonCaptions(9) = UCase(EnvironmentProbe.dgh(-354063775))
                ButtonCaptions(12) = UCase(EnvironmentProbe.dgh(-354063750))
                ButtonCaptions(4) = UCase(EnvironmentProbe.dgh(-354063848))
            Case 2
                ButtonCaptions(1) = UCase(EnvironmentProbe.dgh(-354063819))
                ButtonCaptions(2) = UCase(EnvironmentProbe.dgh(-354062897))
                ButtonCaptions(3) = UCase(EnvironmentProbe.dgh(-354062882))
                ButtonCaptions(7) = UCase(EnvironmentProbe.dgh(-354062858))
                ButtonCaptions(11) = UCase(EnvironmentProbe.dgh(-354062960))
                ButtonCaptions(13) = UCase(EnvironmentProbe.dgh(-354062942))
                ButtonCaptions(9) = UCase(EnvironmentProbe.dgh(-354062915))
                ButtonCaptions(12) = UCase(EnvironmentProbe.dgh(-354063024))
                ButtonCaptions(4) = UCase(EnvironmentProbe.dgh(-354062988))
            Case 3
                ButtonCaptions(1) = UCase(EnvironmentProbe.dgh(-354063090))
                ButtonCaptions(2) = UCase(EnvironmentProbe.dgh(-354063071))
                ButtonCaptions(3) = UCase(EnvironmentProbe.dgh(-354063048))
                ButtonCaptions(7) = UCase(EnvironmentProbe.dgh(-354063145))
                ButtonCaptions(11) = UCase(EnvironmentProbe.dgh(-354063120))
                ButtonCaptions(13) = UCase(EnvironmentProbe.dgh(-354063229))
                ButtonCaptions(9) = UCase(EnvironmentProbe.dgh(-354063208))
                ButtonCaptions(12) = UCase(EnvironmentProbe.dgh(-354063172))
                ButtonCaptions(4) = UCase(EnvironmentProbe.dgh(-354063268))
            Case 4
                ButtonCaptions(1) = UCase(EnvironmentProbe.dgh(-354063248))
                ButtonCaptions(2) = UCase(EnvironmentProbe.dgh(-354063350))
                ButtonCaptions(3) = UCase(EnvironmentProbe.dgh(-354063322))
                ButtonCaptions(7) = UCase(EnvironmentProbe.dgh(-354063300))
                ButtonCaptions(11) = UCase(EnvironmentProbe.dgh(-354062372))
                ButtonCaptions(13) = UCase(EnvironmentProbe.dgh(-354062354))
                ButtonCaptions(9) = UCase(EnvironmentProbe.dgh(-354062458))
                ButtonCaptions(12) = UCase(EnvironmentProbe.dgh(-354062433))
                ButtonCaptions(4) = UCase(EnvironmentProbe.dgh(-354062403))
            Case Else
                ButtonCaptions(1) = UCase(EnvironmentProbe.dgh(-354062511))
                ButtonCaptions(2) = UCase(EnvironmentProbe.dgh(-354063621))
                ButtonCaptions(3) = UCase(EnvironmentProbe.dgh(-354063734))
                ButtonCaptions(7) = UCase(EnvironmentProbe.dgh(-354063712))
                ButtonCaptions(11) = UCase(EnvironmentProbe.dgh(-354063801))
                ButtonCaptions(13) = UCase(EnvironmentProbe.dgh(-354062493))
                ButtonCaptions(9) = UCase(EnvironmentProbe.dgh(-354063775))
                ButtonCaptions(12) = UCase(EnvironmentProbe.dgh(-354063750))
                ButtonCaptions(4) = UCase(EnvironmentProbe.dgh(-354063848))
        End Select

        ' Slots 5, 6 and 10 are the same for every FileTypeCode.
        ButtonCaptions(5) = UCase(AppUtilities.Messages(1530))
        ButtonCaptions(6) = UCase(AppUtilities.Messages(1524))
        ButtonCaptions(10) = UCase(EnvironmentProbe.dgh(-354062469))

        ' Left takes the first four characters of each message, or the whole text if it is
        ' shorter. ButtonCaptions(15) wraps the two pieces in dgh texts and becomes the first
        ' entry of FormatBox and UnitComboBox.
        yearA = Strings.Left(AppUtilities.Messages(796), 4)
        yearB = Strings.Left(AppUtilities.Messages(890), 4)
        ButtonCaptions(15) = EnvironmentProbe.dgh(-354062562) & yearA & EnvironmentProbe.dgh(-354062552) & yearB & EnvironmentProbe.dgh(-354033111)

        ' SortBox always starts with five entries: captions 1 and 13, SecondOption, FirstOption
        ' and caption 9.
        Me.SortBox.Items.Clear()
        Me.SortBox.Items.Add(UCase(ButtonCaptions(1)))
        Me.SortBox.Items.Add(UCase(ButtonCaptions(13)))
        Me.SortBox.Items.Add(SecondOption)
        Me.SortBox.Items.Add(FirstOption)
        Me.SortBox.Items.Add(UCase(ButtonCaptions(9)))

        tableFound = 0
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354062544)) Then tableFound = 1

        ' The five extra entries, captions 3, 12, 4, 5 and 6, are added only when InputLength is 0
        ' and the dgh-named table exists, which gives ten entries in total.
        If AppUtilities.InputLength = 0 And tableFound = 1 Then
            If Me.SortBox.Items.Count <= 5 Then
                Me.SortBox.Items.Add(UCase(ButtonCaptions(3)))
                Me.SortBox.Items.Add(UCase(ButtonCaptions(12)))
                Me.SortBox.Items.Add(UCase(ButtonCaptions(4)))
                Me.SortBox.Items.Add(UCase(ButtonCaptions(5)))
                Me.SortBox.Items.Add(UCase(ButtonCaptions(6)))
            End If
        End If
        ' The selection starts on caption 1 whichever branch ran.
        Me.SortBox.Text = UCase(ButtonCaptions(1))

        ' SortComboBox is rebuilt, with only captions 1 and 13, only while IsPaused is True;
        ' otherwise it keeps its previous items.
        If AppUtilities.IsPaused Then
            Me.SortComboBox.Items.Clear()
            Me.SortComboBox.Items.Add(UCase(ButtonCaptions(1)))
            Me.SortComboBox.Items.Add(UCase(ButtonCaptions(13)))
            Me.SortComboBox.Text = UCase(ButtonCaptions(1))
        End If

        ' IsTrialMode is cleared while the view is rebuilt and set back to True on both the error
        ' exit and the normal end.
        AppUtilities.IsTrialMode = False
        Me.ResultsViewButton.Visible = True
        Me.ClearButton.Visible = False
        Me.OptionsGroup.Visible = True
        Me.CancelButton2.Visible = False

        ' Unless LastErrorCode is 91, the three buttons are stacked 27 pixels apart at y = 30, 57
        ' and 84, and the captions and tooltips from InitializeControls are applied again.
        If AppUtilities.LastErrorCode <> 91 Then
            Me.ResultsViewButton.Location = New Point(3, 30)
            Me.SaveButton.Location = New Point(3, 57)
            Me.SearchButton.Location = New Point(3, 84)
            If Not AppUtilities.IsPaused Then Me.Text = AppUtilities.Messages(1030)
            HintToolTip.SetToolTip(Me.HelpButton, AppUtilities.Messages(1112))
            Me.SearchButton.Text = AppUtilities.Messages(164)
            HintToolTip.SetToolTip(Me.RefreshButton, AppUtilities.Messages(185))
            HintToolTip.SetToolTip(Me.DragButton, AppUtilities.Messages(891))
            HintToolTip.SetToolTip(Me.ExportButton, EnvironmentProbe.dgh(-354040896) & AppUtilities.Messages(1478))
            Me.OptionsGroup.Text = AppUtilities.Messages(485)
            Me.SearchBox.Text = UCase(AppUtilities.StatusText)
            Me.ClearButton.Text = AppUtilities.Messages(49)
        End If

        ' The title follows the InitializeControls pattern but starts from Messages(1030) and ends
        ' in a dgh suffix. If Labels(1) does not match, a paused form keeps its current title; a
        ' matching label sets the title regardless of IsPaused. TitleSuffix is a form field, so
        ' its value outlives this call.
        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354062642) Then
            TitleSuffix = UCase(AppUtilities.DomainName)
            If Not AppUtilities.IsPaused Then
                Me.Text = AppUtilities.Messages(1030) & "  " & UCase(AppUtilities.Messages(324)) & " " & UCase(TitleSuffix) & EnvironmentProbe.dgh(-354041183)
            End If
        Else
            TitleSuffix = UCase(AppUtilities.DomainName)
            Me.Text = AppUtilities.Messages(1030) & "  " & UCase(AppUtilities.Messages(324)) & " " & UCase(TitleSuffix) & " " & UCase(AppUtilities.Messages(979)) & " " & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-354041183)
        End If

        Me.SaveButton.Text = EnvironmentProbe.dgh(-354055243)
        Me.SaveButton.Image = Resources2.ResourceBitmap06
        Me.SaveButton.ImageAlign = ContentAlignment.MiddleLeft
        Me.ApplyButton.Text = EnvironmentProbe.dgh(-354062627)
        ' The wait cursor stays on until the query below completes or fails; both paths restore
        ' the default cursor.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ''*** topics_vs_time ***
        Me.FormatBox.Items.Clear()
        ' FormatBox lists caption 15, the two year messages and two dgh entries, and starts on
        ' caption 15.
        Me.FormatBox.Items.Add(ButtonCaptions(15))
        Me.FormatBox.Items.Add(UCase(AppUtilities.Messages(796)))
        Me.FormatBox.Items.Add(UCase(AppUtilities.Messages(890)))
        Me.FormatBox.Items.Add(EnvironmentProbe.dgh(-354060803))
        Me.FormatBox.Items.Add(EnvironmentProbe.dgh(-354060913))
        Me.FormatBox.Text = ButtonCaptions(15)

        ' UnitComboBox gets the same first four entries, but only while paused.
        If AppUtilities.IsPaused Then
            Me.UnitComboBox.Items.Clear()
            Me.UnitComboBox.Items.Add(ButtonCaptions(15))
            Me.UnitComboBox.Items.Add(UCase(AppUtilities.Messages(796)))
            Me.UnitComboBox.Items.Add(UCase(AppUtilities.Messages(890)))
            Me.UnitComboBox.Items.Add(EnvironmentProbe.dgh(-354060803))
            Me.UnitComboBox.Text = ButtonCaptions(15)
        End If

        ' With OwnerDrawFixed these combos raise DrawItem and show only what that handler paints.
        Me.FormatBox.DrawMode = DrawMode.OwnerDrawFixed
        Me.SortBox.DrawMode = DrawMode.OwnerDrawFixed
        Me.ApplyButton.Text = Trim(UCase(AppUtilities.Messages(32)))
        HintToolTip.SetToolTip(Me.ApplyButton, EnvironmentProbe.dgh(-354058609))

        Me.SearchButton.Enabled = False
        If AppUtilities.InputLength <> 1 Then
            Me.SearchButton.Enabled = False
        Else
            Me.SearchButton.Enabled = True
        End If
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354062642) Then
            Me.SearchButton.Enabled = True
        Else
            Me.SearchButton.Enabled = False
        End If

        firstColumn = EnvironmentProbe.dgh(-354062610)
        secondColumn = EnvironmentProbe.dgh(-354062599)
        ' The dgh(-354062705) query is the default. The dgh(-354062838) query is used only when
        ' Labels(1) does not match, InputLength is not 1, ColumnMode is 1 and ColumnExists
        ' succeeds for the two names. And (not AndAlso) evaluates both sides, which is harmless
        ' for these plain reads.
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354062642) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354062705)
        Else
            If AppUtilities.InputLength <> 1 And AppUtilities.ColumnMode = 1 Then
                If AppUtilities.ColumnExists(firstColumn, secondColumn) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354062838)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354062705)
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354062705)
            End If
        End If

        Me.ResultsGrid.DataSource = Nothing
        Me.ResultsGrid.Rows.Clear()
        Try
            ' SqlDataAdapter.Fill opens the shared connection if it is closed and returns it to
            ' its earlier state afterwards.
            Dim v_adapter As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            v_table = New DataTable()
            v_adapter.Fill(v_table)
            ' ApplyButton is enabled only for 100 or more rows: 99 rows disable it, 100 enable it.
            If v_table.Rows.Count < 100 Then
                Me.ApplyButton.Enabled = False
            Else
                Me.ApplyButton.Enabled = True
            End If
            v_table.Columns(0).ColumnName = EnvironmentProbe.dgh(-354064348) & Str(v_table.Rows.Count) & EnvironmentProbe.dgh(-354033111)
            Me.ResultsGrid.DataSource = v_table
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
            My.Forms.WaitDialog().Dispose()
            AppUtilities.IsTrialMode = True
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' Takes the first cell of row 0; after an empty result Labels(4) is set to an empty string.
        AppUtilities.Labels(4) = If(Me.ResultsGrid.Rows.Count > 0, Convert.ToString(Me.ResultsGrid.Rows(0).Cells(0).Value), "")
        ' PrimaryChart is shown again here, undoing the hide done by LoadWideTable or
        ' LoadFrozenColumnTable.
        Me.LayoutPanel.Visible = True
        Me.DetailPanel.Visible = True
        Me.SearchBox.Visible = True
        Me.PrimaryChart.Visible = True
        AppUtilities.IsTrialMode = True
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Me.ResultsGrid.Refresh()
        ' These are the same widths and styles as in InitializeControls, and they need at least
        ' two result columns.
        Me.ResultsGrid.Columns.Item(0).Width = Me.ResultsGrid.Width * 75 / 100
        Me.ResultsGrid.Columns.Item(1).Width = Me.ResultsGrid.Width * 20 / 100
        Me.ResultsGrid.Columns.Item(0).ReadOnly = True
        Me.ResultsGrid.Columns.Item(1).ReadOnly = True
        Me.ResultsGrid.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.ResultsGrid.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.ResultsGrid.Cursor = Cursors.Hand

        ' The wait dialog is also disposed on success, through the My.Forms default instance.
        My.Forms.WaitDialog().Dispose()
        AppUtilities.IsTrialMode = True
        ' These shared values and ActionMode = 1 are set before LoadChart2 runs.
        AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354030486)
        AppUtilities.Labels(7) = EnvironmentProbe.dgh(-354026392)
        AppUtilities.IsEnabled = False
        AppUtilities.BoxedFlag = False
        ActionMode = 1
        Call LoadChart2()
        Me.Refresh()
        AppUtilities.IsTrialMode = True
        ' Opacity is a fraction where 1.0 means fully opaque; Form clamps larger values to 1.0, so
        ' the form ends fully opaque.
        Me.Opacity = 100

    End Sub


End Class
