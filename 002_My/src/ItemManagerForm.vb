''' <summary>
''' Windows form that loads database items into SourceList and shows, in TargetList, the rows tied
''' to the selected source item as percentages of a total. From these lists the user can rename a
''' source item, rename a target entry, export a table to a text file, or open ChartForm. In locked
''' mode it instead collects exactly two source items in ResultListBox for a multi-step command
''' sequence. AMAL_Load rebuilds both lists and is called again after every command that changes
''' data. State is shared through AppUtilities: Labels(2) and Labels(3) hold the selected source and
''' target texts, IsLocked picks the mode, and IsTrialMode and LastErrorCode act as flags that make
''' the ItemCheck handlers return early while code itself changes check marks.
''' </summary>
Friend NotInheritable Class ItemManagerForm

#Region "NAME SUFFIX DECLARATIONS"
    ''' <summary>
    ''' Last row index of the table read at load time; AMAL_Load uses the value 1, meaning exactly
    ''' two rows, to cut the view combo to one entry.
    ''' </summary>
    Dim intI As Integer
    ''' <summary>
    ''' General counter and index shared by most handlers, so each handler resets it before use and
    ''' no value survives between handlers.
    ''' </summary>
    Dim quanti As Integer
    ''' <summary>
    ''' Source item text saved by AMAL_Load and ReloadTargetList and placed in the TargetList query;
    ''' ChartButton_Click reuses it, so it reflects the last list load.
    ''' </summary>
    Dim segnoSEL As String
    Dim CERCA As Short
    ''' <summary>
    ''' Holds the last MsgBox answer, compared against MsgBoxResult values.
    ''' </summary>
    Dim risposta As Short
    ''' <summary>
    ''' Index into SourceList used alongside For Each loops, whose loop variable is ignored; it is
    ''' zeroed before each loop that uses it.
    ''' </summary>
    Dim qualeSEGNO As Integer
#End Region

    Private Sub ViewComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewComboBox.SelectedIndexChanged
        Dim nomeTabella As String
        Dim tabella As DataTable

        ' Runs only while IsTrialMode is True; AMAL_Load sets it at its end, and the ItemCheck,
        ' Insert and Rename paths clear it while they work, so this handler stays silent during
        ' those updates.
        If Not AppUtilities.IsTrialMode Then Exit Sub

        CERCA = 0
        Dim ultimaRiga As Short
        ' CERCA becomes 1 only when the checked table exists; otherwise the handler does nothing
        ' more.
        If AppUtilities.TableExists("") Then
            CERCA = 1
        End If

        If CERCA = 1 Then
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            ' CountRows writes its result into FileSizeBytes by reference, so that field is zeroed
            ' first to avoid reading an earlier value.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Dim numeroRighe As Integer = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = ""
            tabella = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Takes the last row's first column as the name shown and used below; the query must
            ' return at least one row, since zero rows gives index -1.
            ultimaRiga = CShort(tabella.Rows.Count - 1)
            nomeTabella = CStr(tabella.Rows(ultimaRiga)(0))
            tabella.Dispose()

            risposta = MsgBox(AppUtilities.Messages(1354) & "" & nomeTabella & "" & AppUtilities.Messages(1339) & StrDup(24, Chr(32)) & AppUtilities.Messages(1355), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            ' On Yes, five commands run in this order, three of them built around nomeTabella, and
            ' the form is then rebuilt so the lists reflect the change.
            If risposta = MsgBoxResult.Yes Then
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & nomeTabella & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & nomeTabella & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & nomeTabella & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AMAL_Load(Me, New System.EventArgs())
            End If
        End If

    End Sub

    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.Click

        ' Returns to unlocked mode: restores the toggle caption and colour and enables the editing
        ' controls that locked mode turned off.
        AppUtilities.IsLocked = False
        ToggleButton.Text = AppUtilities.Messages(1227)
        ToggleButton.BackColor = System.Drawing.ColorTranslator.FromOle(16639678)
        ToggleButton.Refresh()
        AppUtilities.IsLocked = False
        SourceNameBox.Enabled = True
        RenameButton.Enabled = True
        TargetList.Enabled = True
        TargetNameBox.Enabled = True
        InsertButton.Enabled = True
        ResultListBox.Items.Clear()
        ResultListBox.Refresh()
        ResetButton.Enabled = False
        SourceNameBox.Enabled = True
        RenameButton.Enabled = True
        RenameButton.Text = AppUtilities.Messages(878)

        qualeSEGNO = 0
        ' Unchecking each item raises SourceList.ItemCheck once per item; the For Each only
        ' controls how many times the loop runs.
        For Each it As ListViewItem In SourceList.Items
            If SourceList.Items(qualeSEGNO).Checked Then
                SourceList.Items(qualeSEGNO).Checked = False
            End If
            qualeSEGNO += 1
        Next

        TargetList.Items.Clear()
        TargetList.Refresh()
        TargetNameBox.Text = String.Empty
        SourceNameBox.Text = String.Empty
        ' Restores the chart button image that ToggleButton_Click swapped when locking.
        ChartButton.Image = Resources2.ResourceBitmap87
        AMAL_Load(Me, New System.EventArgs())

    End Sub

    ''' <summary> FORM_CLOSING: reinizialize variables </summary>
    Private Sub AMAL_FormClosing(ByVal EventSender As System.Object, ByVal EventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'reinizializza
        AppUtilities.Labels(2) = String.Empty
        ' Clears the shared source and target selections so the next form opening starts without
        ' stale text; ButtonCancel_Click clears them as well before calling Close.
        AppUtilities.Labels(3) = String.Empty
        Dispose()

    End Sub

    ''' <summary> FORM_LOAD: initialize ... </summary>
    Private Sub AMAL_Load(ByVal EventSender As Object, ByVal EventArgs As System.EventArgs) Handles MyBase.Load

        ' Title is the upper-cased message prefixed with eleven spaces.
        Text = StrDup(11, Chr(32)) & Trim(UCase(AppUtilities.Messages(1498)))
        ToolTipHelper.SetToolTip(ExitButton, AppUtilities.Messages(439))
        ToolTipHelper.SetToolTip(HelpButton, AppUtilities.Messages(185))
        ToolTipHelper.SetToolTip(ChartButton, AppUtilities.Messages(492))
        RenameButton.Text = AppUtilities.Messages(878)
        InsertButton.Text = AppUtilities.Messages(878)
        ResetButton.Text = AppUtilities.Messages(882) & StrDup(28, Chr(32)) & AppUtilities.Messages(878)

        Dim exporter As ListViewExporter
        Dim tabella As DataTable
        Dim testoVuoto As String

        ' Locked mode shows the upper-case lock caption and disables the two rename buttons before
        ' the lists are rebuilt.
        If AppUtilities.IsLocked Then
            ToggleButton.Text = UCase(AppUtilities.Messages(443))
            RenameButton.Enabled = False
            InsertButton.Enabled = False
        Else
            ToggleButton.Text = AppUtilities.Messages(1227)
        End If

        AppUtilities.VerifyLicenseState()
        AppUtilities.CommandText = ""
        ' intI comes from the same CommandText that LoadFromSql uses below, so it is the last row
        ' index of the data shown in SourceList.
        tabella = AppUtilities.FillDataTable(AppUtilities.CommandText)
        intI = tabella.Rows.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default

        SourceList.Items.Clear()
        SourceList.Refresh()
        SourceList.Columns.Clear()
        TargetList.Items.Clear()
        TargetList.Refresh()
        TargetList.Columns.Clear()
        SourceList.View = View.Details
        TargetList.View = View.Details

        testoVuoto = String.Empty
        exporter = New ListViewExporter
        exporter.LoadFromSql(SourceList, AppUtilities.CommandText, testoVuoto)
        ' Checking an item raises SourceList.ItemCheck; when Insert or Rename called this method,
        ' IsTrialMode is False here, so that handler returns at once.
        If SourceList.Items.Count > 0 Then SourceList.Items(0).Checked = True

        ViewComboBox.Items.Clear()
        ViewComboBox.Items.Add(AppUtilities.Messages(1166))
        ViewComboBox.Items.Add(AppUtilities.Messages(1227))
        ViewComboBox.Text = AppUtilities.Messages(1166)

        ' When intI is 1 (two rows), the combo keeps only its first entry and ResultListBox is
        ' disabled.
        If intI = 1 Then
            ViewComboBox.Items.Clear()
            ViewComboBox.Items.Add(AppUtilities.Messages(1166))
            ViewComboBox.Text = AppUtilities.Messages(1166)
            ResultListBox.Enabled = False
        End If

        ' The first source item becomes the current selection in Labels(2), which feeds segnoSEL
        ' and the TargetList query.
        If SourceList.Items.Count > 0 Then
            AppUtilities.Labels(2) = SourceList.Items(0).Text
            SourceList.Items(0).Checked = True
        End If

        segnoSEL = AppUtilities.Labels(2)
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        ' ReadFirstLong returns through FileSizeBytes the total used as the percentage divisor.
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim totale As Integer = CInt(AppUtilities.FileSizeBytes)
        ' The selected source text appears twice in the TargetList query.
        AppUtilities.CommandText = "" & segnoSEL & "" & segnoSEL & ""
        testoVuoto = String.Empty
        TargetList.Clear()
        TargetList.Refresh()
        exporter.LoadFromSql(TargetList, AppUtilities.CommandText, testoVuoto)
        ' Converts TargetList's second column into percentages of totale and lays out both lists'
        ' columns.
        FormatPercentColumns(totale)

        SourceNameBox.Text = String.Empty
        SourceNameBox.Text = UCase(AppUtilities.Labels(2))
        SourceNameBox.Enabled = True
        RenameButton.Enabled = True
        RenameButton.Text = AppUtilities.Messages(878) & " " & Chr(34) & UCase(AppUtilities.Labels(2)) & Chr(34)

        ' The lines above enable RenameButton unconditionally, so locked mode is applied again
        ' here.
        If AppUtilities.IsLocked Then
            ToggleButton.Text = UCase(AppUtilities.Messages(443))
            RenameButton.Enabled = False
            InsertButton.Enabled = False
        End If

        AppUtilities.ApplyTheme(Me)

        ' Set last so the event handlers guarded by IsTrialMode react to user actions only after
        ' the form is fully rebuilt.
        AppUtilities.IsTrialMode = True

    End Sub

    ''' <summary>
    ''' For each TargetList row, the second column becomes its value divided by total times 100. For
    ''' example, 25 with a total of 200 becomes 12.5. A total of zero gives a non-finite quotient.
    ''' </summary>
    Private Sub FormatPercentColumns(ByRef total As Integer)

        ' Expects every row to have at least two subitems; Val reads the leading number of the
        ' current text.
        For i As Short = 0 To CShort(TargetList.Items.Count - 1)
            TargetList.Items(i).SubItems(1).Text = Format(Val(TargetList.Items(i).SubItems(1).Text) / total * 100, "") & ""
        Next

        TargetList.Refresh()
        TargetList.Columns(0).Text = String.Empty
        TargetList.Columns(1).Text = String.Empty
        SourceList.View = View.Details
        TargetList.View = View.Details
        SourceList.Columns(0).Text = ""
        TargetList.Columns(0).Text = ""
        TargetList.Columns(1).Text = ""
        SourceList.Columns(0).Width = SourceList.Width
        ' Target columns take 60% and 35% of the list width; a 400-pixel list gives widths 240 and
        ' 140.
        TargetList.Columns(0).Width = CInt(TargetList.Width * 60 / 100)
        TargetList.Columns(1).Width = CInt(TargetList.Width * 35 / 100)
        SourceList.Refresh()

    End Sub

    Private Sub ToggleButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToggleButton.Click

        ' The caption decides the state: the unlocked caption means this click enters locked mode;
        ' any other caption runs the two-item action.
        If ToggleButton.Text = AppUtilities.Messages(1227) Then
            ToggleButton.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
            ToggleButton.Refresh()
            ToggleButton.Text = UCase(AppUtilities.Messages(443))
            ' Runs the view combo handler first, which may ask its Yes/No question and reload the
            ' form before locking continues.
            ViewComboBox_SelectedIndexChanged(ViewComboBox, New System.EventArgs())
            ' Code 113 makes SourceList.ItemCheck return early while the loop below unchecks every
            ' source item.
            AppUtilities.LastErrorCode = 113
            SourceNameBox.Enabled = False
            RenameButton.Enabled = False
            TargetList.Enabled = False
            TargetNameBox.Enabled = False
            InsertButton.Enabled = False
            ResultListBox.Items.Clear()
            ResultListBox.Refresh()
            ResetButton.Enabled = True
            RenameButton.Text = AppUtilities.Messages(878)

            ' Tells the user how to continue in locked mode, and the chart button image changes to
            ' mark the mode.
            MsgBox(UCase(AppUtilities.Messages(1412)) & "" & AppUtilities.Messages(1162), MsgBoxStyle.OkOnly)

            ChartButton.Image = Resources2.ResourceBitmap79
        Else
            ' A second click while locked hands off to DeleteButton_Click, which checks that
            ' exactly two items are collected.
            DeleteButton_Click(DeleteButton, New System.EventArgs())
            Exit Sub
        End If

        qualeSEGNO = 0
        For Each it As ListViewItem In SourceList.Items
            If SourceList.Items(qualeSEGNO).Checked Then
                SourceList.Items(qualeSEGNO).Checked = False
            End If
            qualeSEGNO += 1
        Next

        ' IsLocked is set only after the uncheck loop, then 113 is cleared so later user checks go
        ' through the locked path in ListViewCATEGORY_ItemCheck.
        If AppUtilities.LastErrorCode = 113 Then
            TargetList.Items.Clear()
            ResultListBox.Items.Clear()
            ResultListBox.Refresh()
            AppUtilities.IsLocked = True
            AppUtilities.LastErrorCode = 0
        Else
            ResultListBox.Items.Clear()
            ResultListBox.Refresh()
            TargetList.Items.Clear()
            TargetList.Refresh()
            TargetNameBox.Text = String.Empty
            SourceNameBox.Text = String.Empty
        End If

    End Sub

    ''' <summary> TargetList_ItemCheck: numeric selections 
    ''' RUN ONLY ONE check at a time at this level </summary>
    Private Sub ListView3_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles TargetList.ItemCheck
        Dim indice As Integer
        Dim testoITEM As String
        Dim lvi As ListViewItem

        ' Code 78 marks a run already in progress; unchecking other items inside this handler
        ' raises ItemCheck again, and this check ends those nested calls.
        If AppUtilities.LastErrorCode = 78 Then Exit Sub

        ' ItemCheck fires before the check state changes, so Checked on this item still holds its
        ' old value.
        lvi = TargetList.Items(e.Index)
        testoITEM = lvi.Text

        indice = 0
        AppUtilities.LastErrorCode = 78          '12.07 - avoid re-entry

        ' Keeps at most one target item checked by unchecking every item whose text differs from
        ' the clicked one.
        For Each it As ListViewItem In TargetList.Items
            If TargetList.Items(indice).Checked And TargetList.Items(indice).Text <> testoITEM Then
                'se non è cliccato quell'item, TOGLILO da ogni altro segno
                TargetList.Items(indice).Checked = False
            End If
            indice += 1
        Next

        TargetNameBox.Text = String.Empty
        InsertButton.Enabled = False
        TargetNameBox.Enabled = False

        AppUtilities.Labels(3) = String.Empty

        quanti = 0
        indice = 0

        ' After that loop only the clicked item can still be checked, so quanti = 1 means it is
        ' being unchecked and 0 means it is being checked.
        For Each it As ListViewItem In TargetList.Items
            If TargetList.Items(indice).Checked Then
                quanti = 1
            End If
            indice += 1
        Next

        ' On a new check the name box shows the text without its three-character prefix. For
        ' example, "AV:RED" gives "RED", and Labels(3) keeps "AV:RED". Text shorter than three
        ' characters makes Strings.Right raise an ArgumentException.
        If quanti = 0 Then
            TargetNameBox.Text = Strings.Right(UCase(testoITEM), Len(UCase(testoITEM)) - 3)
            InsertButton.Text = AppUtilities.Messages(878) & " " & Chr(34) & TargetNameBox.Text & Chr(34)
            TargetNameBox.Enabled = True
            TargetNameBox.Refresh()
            InsertButton.Enabled = True
            InsertButton.Refresh()
            AppUtilities.Labels(3) = UCase(testoITEM)
        Else
            InsertButton.Text = AppUtilities.Messages(878)
        End If

        AppUtilities.LastErrorCode = 0

    End Sub

    ''' <summary>
    ''' Locked-mode handler that builds the two-item list. Because ItemCheck fires before the state
    ''' changes, an item whose text matches Labels(2) and is still unchecked is being checked and is
    ''' added to ResultListBox.
    ''' </summary>
    Private Sub ListaID_ItemCheck_ESEGUI()

        qualeSEGNO = 0

        Dim appoggio2 As Object
        For Each appoggio2 In SourceList.Items
            If Not SourceList.Items(qualeSEGNO).Checked And SourceList.Items(qualeSEGNO).Text = AppUtilities.Labels(2) Then
                ResultListBox.Items.Add(AppUtilities.Labels(2))
            End If
            qualeSEGNO += 1
        Next

        ' Removal runs only once the list holds more than one entry; it removes the first
        ' occurrence of Labels(2) when the matching item is being unchecked.
        If ResultListBox.Items.Count > 1 Then
            qualeSEGNO = 0
            For Each appoggio2 In SourceList.Items
                If SourceList.Items(qualeSEGNO).Checked And SourceList.Items(qualeSEGNO).Text = AppUtilities.Labels(2) Then
                    ResultListBox.Items.Remove(AppUtilities.Labels(2))
                End If
                qualeSEGNO += 1
            Next
        End If

        ResultListBox.Refresh()

    End Sub

    ''' <summary> SourceList_ItemCheck: toggle categorical selection with exclusion of one only choice for each group </summary>
    Private Sub ListViewCATEGORY_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles SourceList.ItemCheck
        Dim indice As Integer
        Dim lvi As ListViewItem
        Dim testoITEM As String

        ' Returns when a guarded update is running: IsTrialMode False, 111 from a run of this
        ' handler in progress, or 113 from ToggleButton's uncheck loop.
        If Not AppUtilities.IsTrialMode Or AppUtilities.LastErrorCode = 111 Or AppUtilities.LastErrorCode = 113 Then
            Exit Sub
        End If

        lvi = SourceList.Items(e.Index)
        testoITEM = lvi.Text
        ' Labels(2) takes the clicked text at once, because the locked path reads it there.
        AppUtilities.Labels(2) = lvi.Text

        If AppUtilities.IsLocked Then
            ListaID_ItemCheck_ESEGUI()
            Exit Sub
        End If

        ' Code 111 stops the nested ItemCheck events raised by the uncheck loop below.
        AppUtilities.LastErrorCode = 111
        quanti = 0
        indice = 0

        If Not AppUtilities.IsLocked Then
            ' Single choice: every other checked item is cleared, leaving only the clicked item,
            ' whose state has not changed yet.
            For Each it As ListViewItem In SourceList.Items
                If SourceList.Items(indice).Checked And SourceList.Items(indice).Text <> testoITEM Then
                    SourceList.Items(indice).Checked = False
                End If
                indice += 1
            Next
        End If

        ResultListBox.Items.Clear()
        ResultListBox.Refresh()

        indice = 0
        For Each it As ListViewItem In SourceList.Items
            If SourceList.Items(indice).Checked Then
                quanti = 1
                If AppUtilities.IsLocked Then
                    ResultListBox.Items.Add(SourceList.Items(indice).Text)
                End If
            End If
            indice += 1
        Next

        ' The target list is reloaded for the clicked item; IsTrialMode then goes False, because
        ' ReloadTargetList replaces code 111 and later unchecks must still be ignored.
        AppUtilities.IsLocked = False
        ReloadTargetList()
        AppUtilities.IsLocked = False
        AppUtilities.IsTrialMode = False

        SourceNameBox.Text = String.Empty
        SourceNameBox.Enabled = False
        RenameButton.Enabled = False
        AppUtilities.Labels(2) = String.Empty

        ' If the clicked item was already checked, this loop unchecks it and sets quanti; quanti =
        ' 0 therefore means the item is being checked now.
        quanti = 0
        indice = 0
        For Each it As ListViewItem In SourceList.Items
            If SourceList.Items(indice).Checked Then
                SourceList.Items(indice).Checked = False
                quanti = 1
            End If
            indice += 1
        Next

        ' Being checked: its upper-case text fills the rename box and button. Being unchecked: the
        ' target side is cleared and the second column header shows an explanatory message.
        If quanti = 0 Then
            AppUtilities.Labels(2) = UCase(lvi.Text)
            SourceNameBox.Text = UCase(AppUtilities.Labels(2))
            SourceNameBox.Enabled = True
            SourceNameBox.Refresh()
            RenameButton.Enabled = True
            RenameButton.Text = AppUtilities.Messages(878) & " " & Chr(34) & UCase(AppUtilities.Labels(2)) & Chr(34)
            RenameButton.Refresh()
        Else
            RenameButton.Text = AppUtilities.Messages(878)
            TargetList.Items.Clear()
            TargetList.Refresh()
            TargetNameBox.Text = String.Empty
            TargetNameBox.Enabled = False
            InsertButton.Enabled = False
            TargetList.Columns(1).Text = AppUtilities.Messages(982)
        End If

        TargetNameBox.Text = String.Empty
        TargetNameBox.Refresh()
        TargetNameBox.Enabled = False
        InsertButton.Enabled = False

        If AppUtilities.IsLocked Then
            SourceNameBox.Enabled = False
            RenameButton.Enabled = False
            TargetNameBox.Enabled = False
            InsertButton.Enabled = False
            SourceNameBox.Text = String.Empty
            RenameButton.Text = AppUtilities.Messages(878)
        End If

        ' Reopens the handlers guarded by IsTrialMode now that every programmatic check change is
        ' done.
        AppUtilities.IsTrialMode = True

    End Sub

    Private Sub ReloadTargetList()
        Dim exporter As ListViewExporter

        ' Skips the reload in locked mode or when code 43 marks an earlier reload; either way the
        ' code returns to 0, so the next call reloads.
        If AppUtilities.IsLocked Or AppUtilities.LastErrorCode = 43 Then
            AppUtilities.LastErrorCode = 0
        Else
            AppUtilities.LastErrorCode = 43

            TargetList.Items.Clear()
            TargetList.Refresh()
            TargetList.Columns.Clear()
            TargetList.View = View.Details

            segnoSEL = AppUtilities.Labels(2)
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            ' Same total and query shape as AMAL_Load, so the percentages match those shown at
            ' load.
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Dim totale As Integer = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = "" & segnoSEL & "" & segnoSEL & ""
            Dim testoVuoto As String = String.Empty
            exporter = New ListViewExporter
            exporter.LoadFromSql(TargetList, AppUtilities.CommandText, testoVuoto)
            FormatPercentColumns(totale)
        End If

    End Sub

    Private Sub InsertButton_Click(ByVal EventSender As System.Object, ByVal e As System.EventArgs) Handles InsertButton.Click
        Dim dimensione As Short
        Dim tabellaRisultati As DataTable
        Dim codice_iniziale As String
        Dim valori() As String
        Dim tabellaDati As DataTable
        Dim totaleItem As Integer
        Dim riga As DataRow
        Dim testoErrore As String
        Dim tabellaValori As DataTable
        Dim conteggio As Integer
        Dim esiste As Short
        Dim nomiColonne() As String
        Dim lunghezza As Integer
        Dim nomeColonna As String

        ' The new target name must be 2 to 15 characters long and must differ from the current
        ' name, which is Labels(3) without its three-character prefix.
        If TargetNameBox.Text = String.Empty Then Exit Sub

        If Len(TargetNameBox.Text) < 2 Then
            MsgBox("", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Len(TargetNameBox.Text) > 15 Then
            MsgBox("", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If UCase(TargetNameBox.Text) = UCase(Strings.Right(AppUtilities.Labels(3), Len(AppUtilities.Labels(3)) - 3)) Then
            MsgBox(AppUtilities.Messages(235) & StrDup(6, Chr(32)) & UCase(TargetNameBox.Text) & StrDup(9, Chr(32)) & UCase(AppUtilities.Messages(276)) & StrDup(6, Chr(32)) & UCase(TargetNameBox.Text) & "" & UCase(AppUtilities.Messages(1497)) & "", MsgBoxStyle.OkOnly)
            TargetNameBox.Focus()
            Exit Sub
        End If

        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty
        ' DetectDelimiter reports through IsConnected and PendingText by reference; a True flag
        ' shows PendingText and stops the insert.
        AppUtilities.DetectDelimiter(TargetNameBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)
        testoErrore = Nothing
        If AppUtilities.IsConnected Then
            testoErrore = UCase(AppUtilities.PendingText)
            MsgBox("" & testoErrore & StrDup(6, Chr(32)), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' quanti first counts the target items, then is reused as the index in the next loop.
        quanti = 0
        For Each it As ListViewItem In TargetList.Items
            quanti += 1
        Next

        totaleItem = quanti
        quanti = 0

        For Each it As ListViewItem In TargetList.Items
            ' A name equal to an existing target entry (after its prefix) is refused when fewer
            ' than three entries exist. Otherwise totaleItem becomes 10, so the confirmation below
            ' adds the extra sentences; a list of exactly ten entries also takes that branch.
            If UCase(Strings.Right(TargetList.Items(quanti).Text, Len(TargetList.Items(quanti).Text) - 3)) = UCase(TargetNameBox.Text) Then
                If totaleItem < 3 Then
                    MsgBox("" & UCase(TargetNameBox.Text) & "" & LCase(AppUtilities.Messages(709)) & "" & AppUtilities.Messages(788), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                totaleItem = 10
            End If
            quanti += 1
        Next

        If totaleItem = 10 Then
            risposta = MsgBox(AppUtilities.Messages(298) & StrDup(6, Chr(32)) & UCase(Strings.Right(AppUtilities.Labels(3), Len(AppUtilities.Labels(3)) - 3)) & StrDup(9, Chr(32)) & Trim(AppUtilities.Messages(276)) & StrDup(6, Chr(32)) & UCase(TargetNameBox.Text) & "" & UCase(TargetNameBox.Text) & "" & AppUtilities.Messages(953) & " " & AppUtilities.Messages(1499), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        Else
            risposta = MsgBox(AppUtilities.Messages(298) & StrDup(6, Chr(32)) & UCase(Strings.Right(AppUtilities.Labels(3), Len(AppUtilities.Labels(3)) - 3)) & StrDup(9, Chr(32)) & Trim(AppUtilities.Messages(276)) & StrDup(6, Chr(32)) & UCase(TargetNameBox.Text) & StrDup(22, Chr(32)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        End If

        If risposta = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Turns off the IsTrialMode-guarded handlers while commands run; the closing AMAL_Load
        ' sets it back to True.
        AppUtilities.IsTrialMode = False
        ' The code is the first two characters of Labels(2), replaced by "EQ" for an "LB:" target
        ' and "AV" for an "AV:" target.
        codice_iniziale = Strings.Left(AppUtilities.Labels(2), 2)

        If Strings.Left(AppUtilities.Labels(3), 3) = "LB:" Then
            codice_iniziale = "EQ"
        End If

        If Strings.Left(AppUtilities.Labels(3), 3) = "AV:" Then
            codice_iniziale = "AV"
        End If

        ' The stored column name joins the code, one space and the target text without its prefix.
        ' For example, Labels(2) "COLOR" and Labels(3) "QQ:RED" give "CO RED".
        lunghezza = Len(AppUtilities.Labels(3)) - 3
        nomeColonna = codice_iniziale & StrDup(1, Chr(32)) & Strings.Right(AppUtilities.Labels(3), lunghezza)

        AppUtilities.CommandText = "" & codice_iniziale & StrDup(1, Chr(32)) & UCase(TargetNameBox.Text) & "" & nomeColonna & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "" & AppUtilities.Labels(2) & "" & codice_iniziale & StrDup(1, Chr(32)) & UCase(TargetNameBox.Text) & "" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(3) & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = ""
        ' Reads the list of values into valori, indexed 0 to row count minus 1.
        tabellaValori = AppUtilities.FillDataTable(AppUtilities.CommandText)
        dimensione = CShort(tabellaValori.Rows.Count - 1)
        ReDim valori(dimensione)

        For quanti = 0 To dimensione
            valori(quanti) = CStr(tabellaValori.Rows(quanti)(0))
        Next

        esiste = 0
        If AppUtilities.TableExists("") Then
            esiste = 1
        End If

        ' For each value, a row count is taken and written back; a second write runs only when the
        ' optional table checked above exists.
        For quanti = 0 To dimensione
            AppUtilities.CommandText = "" & valori(quanti) & "" & valori(quanti) & ""
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            conteggio = CInt(AppUtilities.FileSizeBytes)
            ' Str puts a leading space before a non-negative number, so 7 is inserted as " 7".
            AppUtilities.CommandText = "" & Str(conteggio) & "" & valori(quanti) & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            If esiste = 1 Then
                AppUtilities.CommandText = "" & Str(conteggio) & "" & valori(quanti) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Next

        AppUtilities.RunConditionalUpdate("")
        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Builds a two-column long-format table: one row per source row and per data column 1 to
        ' N, where N comes from TryExecuteScalarInt through FileSizeBytes.
        tabellaRisultati = New DataTable
        tabellaRisultati.Columns.Add("")
        tabellaRisultati.Columns.Add("")

        AppUtilities.CommandText = ""
        tabellaDati = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' nomiColonne is sized N + 1 and filled from index 1, matching data columns 1 to N; index
        ' 0 is unused.
        ReDim nomiColonne(CInt(AppUtilities.FileSizeBytes))

        For quanti = 1 To CInt(AppUtilities.FileSizeBytes)
            nomiColonne(quanti) = tabellaDati.Columns(quanti).ColumnName.ToString()
        Next

        ' Three data rows with N = 4 yield twelve result rows.
        For quanti = 0 To tabellaDati.Rows.Count - 1
            For dimensione = 1 To CShort(AppUtilities.FileSizeBytes)
                riga = tabellaRisultati.NewRow()
                riga("") = tabellaDati.Rows(quanti)(0)
                ' The second field joins the column name with the cell text minus its first two
                ' characters; column "X" and cell "AB12" give "X12".
                riga("") = nomiColonne(dimensione) & Strings.Right(CStr(tabellaDati.Rows(quanti)(dimensione)), Len(tabellaDati.Rows(quanti)(dimensione)) - 2)
                tabellaRisultati.Rows.Add(riga)
            Next
        Next

        ' The long table is written in one bulk copy, and the form is then rebuilt.
        AppUtilities.BulkCopyValue(tabellaRisultati, "")

        AMAL_Load(Me, New System.EventArgs())

    End Sub

    Private Sub RenameButton_Click(ByVal EventSender As System.Object, ByVal e As System.EventArgs) Handles RenameButton.Click

        Dim strCheck As String
        Dim nuovoNome As String
        Dim testoErrore As String
        Dim esiste As Short

        ' Same 2 to 15 character rule as InsertButton_Click.
        If SourceNameBox.Text = String.Empty Then Exit Sub

        If Len(SourceNameBox.Text) < 2 Then
            MsgBox("", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Len(SourceNameBox.Text) > 15 Then
            MsgBox("", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        quanti = 0
        For Each it As ListViewItem In SourceList.Items
            ' A checked source item whose text starts with "LB: " cannot be renamed.
            If SourceList.Items(quanti).Checked And Strings.Left(UCase(SourceList.Items(quanti).Text), 4) = "LB: " Then
                MsgBox(UCase(Trim(AppUtilities.Messages(276))) & StrDup(6, Chr(32)) & UCase(SourceList.Items(quanti).Text) & StrDup(4, Chr(32)) & AppUtilities.Messages(788), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            quanti += 1
        Next

        ' Refuses a new name equal, ignoring case, to the current selection in Labels(2).
        If UCase(SourceNameBox.Text) = UCase(AppUtilities.Labels(2)) Then
            MsgBox(StrDup(6, Chr(32)) & UCase(SourceNameBox.Text) & AppUtilities.Messages(10) & StrDup(24, Chr(32)) & UCase(AppUtilities.Messages(1497)) & "", MsgBoxStyle.OkOnly)
            SourceNameBox.Focus()
            Exit Sub
        End If

        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty
        AppUtilities.DetectDelimiter(SourceNameBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)
        testoErrore = Nothing
        If AppUtilities.IsConnected Then
            testoErrore = UCase(AppUtilities.PendingText)
            MsgBox("" & testoErrore & StrDup(6, Chr(32)), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' strCheck takes the checked item's upper-case text as the old name, and any existing item
        ' with the new name stops the rename.
        quanti = 0
        For Each it As ListViewItem In SourceList.Items
            If SourceList.Items(quanti).Checked Then
                strCheck = UCase(SourceList.Items(quanti).Text)
            End If
            If UCase(SourceList.Items(quanti).Text) = UCase(SourceNameBox.Text) Then
                MsgBox("" & UCase(SourceNameBox.Text) & "", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            quanti += 1
        Next

        risposta = MsgBox(AppUtilities.Messages(298) & StrDup(6, Chr(32)) & strCheck & StrDup(9, Chr(32)) & Trim(AppUtilities.Messages(276)) & StrDup(6, Chr(32)) & UCase(SourceNameBox.Text) & StrDup(6, Chr(32)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

        If risposta = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Turns off the guarded handlers during the command sequence; AMAL_Load turns them back
        ' on.
        AppUtilities.IsTrialMode = False

        AppUtilities.CommandText = "" & UCase(SourceNameBox.Text) & "" & strCheck & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        esiste = 0
        If AppUtilities.TableExists("") Then
            esiste = 1
        End If

        ' The second rename command runs only when the optional table exists.
        If esiste = 1 Then
            AppUtilities.CommandText = "" & UCase(SourceNameBox.Text) & "" & strCheck & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' The old name's length goes into the command through Str, so a five-character name is
        ' written as " 5".
        quanti = Len(strCheck)
        AppUtilities.CommandText = "" & UCase(SourceNameBox.Text) & "" & Str(quanti) & "" & Str(quanti) & "" & strCheck & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "" & UCase(strCheck) & "" & UCase(SourceNameBox.Text) & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        nuovoNome = UCase(SourceNameBox.Text)
        AppUtilities.CommandText = "" & nuovoNome & "" & nuovoNome & "" & nuovoNome & "" & nuovoNome & "" & nuovoNome & "" & strCheck & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AMAL_Load(Me, New System.EventArgs())

    End Sub

    Private Sub DeleteButton_Click(ByVal EventSender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        Dim Appo2 As String
        Dim categoria1 As String
        Dim categoria2 As String
        Dim conteggio As Integer

        ' The action needs exactly two entries in ResultListBox: fewer shows a message, and more
        ' shows the count, clears the list and reloads.
        If ResultListBox.Items.Count < 2 Then
            MsgBox(AppUtilities.Messages(354), MsgBoxStyle.OkOnly)

        ElseIf ResultListBox.Items.Count = 2 Then

            ' Every pass assigns the same two values, so categoria1 is entry 0 and categoria2 is
            ' entry 1.
            For quanti = 0 To ResultListBox.Items.Count - 1
                categoria1 = ResultListBox.Items(0).ToString
                categoria2 = ResultListBox.Items(1).ToString
            Next

            risposta = MsgBox(AppUtilities.Messages(1197) & categoria1 & "" & categoria2 & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            ' Declining leaves locked mode through ResetButton_Click after clearing the shared
            ' selections.
            If risposta = MsgBoxResult.No Then
                AppUtilities.IsLocked = False
                AppUtilities.Labels(2) = String.Empty
                AppUtilities.Labels(3) = String.Empty
                ResetButton_Click(Me, New System.EventArgs())
            Else
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' The combined key joins the first five characters of each entry; "ALPHA1" and
                ' "BETA" give "ALPHABETA".
                Appo2 = Strings.Left(categoria1, 5) & Strings.Left(categoria2, 5)
                AppUtilities.CommandText = "" & Appo2 & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & Appo2 & "" & categoria1 & "" & categoria2 & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & Appo2 & "" & Appo2 & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")

                ' The row count for the combined key is stored with CStr, so no leading space is
                ' added, unlike Str.
                AppUtilities.CommandText = "" & Appo2 & "" & Appo2 & ""
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                conteggio = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = "" & Appo2 & "" & CStr(conteggio) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                MsgBox(AppUtilities.Messages(574) & categoria1 & StrDup(28, Chr(32)) & AppUtilities.Messages(387) & categoria2 & StrDup(28, Chr(32)) & AppUtilities.Messages(864) & StrDup(24, Chr(32)) & AppUtilities.Messages(868), MsgBoxStyle.OkOnly)

                ' After the summary message the form leaves locked mode and closes, so nothing
                ' here rebuilds the lists.
                AppUtilities.IsLocked = False
                Close()
            End If

        Else

            ' Str gives a leading space before the count in the message.
            MsgBox(AppUtilities.Messages(630) & Str(ResultListBox.Items.Count) & StrDup(6, Chr(32)) & AppUtilities.Messages(1162) & StrDup(15, Chr(32)), MsgBoxStyle.OkOnly)

            ResultListBox.Items.Clear()
            ResultListBox.Refresh()

            AMAL_Load(Me, New System.EventArgs())

        End If

    End Sub

    ''' <summary>
    ''' Leaves locked mode and clears the shared selections before closing.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles ExitButton.Click
        AppUtilities.IsLocked = False
        AppUtilities.Labels(2) = String.Empty
        AppUtilities.Labels(3) = String.Empty
        Close()
    End Sub

    Private Sub HelpButton_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles HelpButton.Click
        AppUtilities.ShowHelpTopic("", Me)
    End Sub

    ''' <summary>
    ''' Writes a table to a user-chosen file: column 0 becomes a "REMARK" field read as a number,
    ''' followed by columns 1 to Count-5, each field followed by the separator picked from
    ''' DelimiterKind.
    ''' </summary>
    Private Sub ButtonEXCEL_OPERA_Click(sender As Object, e As EventArgs) Handles ExportButton.Click

        Dim numColonne As Integer
        Dim numRighe As Integer
        Dim dominio As String
        Dim prefisso As String
        Dim nomeTabella As String = ""
        Dim nomeColonna As String = ""
        Dim haColonna As Boolean = False
        Dim dtSQLite As DataTable
        Dim SIGLA_4 As String

        ' haColonna records whether the named column exists.
        If AppUtilities.ColumnExists(nomeTabella, nomeColonna) Then
            haColonna = True
        End If

        AppUtilities.CommandText = ""
        dtSQLite = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The last four columns are left out; a 12-column table writes column 0 plus columns 1 to
        ' 7.
        numColonne = dtSQLite.Columns.Count - 5
        numRighe = dtSQLite.Rows.Count - 1

        dominio = AppUtilities.DomainName
        ' The suggested file name is the first ten characters of DomainName in upper case,
        ' followed by "_stack_WORK".
        prefisso = UCase(Strings.Left(dominio, 10))
        SaveDialog.FileName = prefisso & "_stack_WORK"
        SaveDialog.Filter = ""
        SaveDialog.Title = ""
        SaveDialog.InitialDirectory = AppUtilities.DataFolderPath

        ' A cancelled dialog or an empty file name ends the export before any file is opened.
        If Not (SaveDialog.ShowDialog() = DialogResult.OK) Or SaveDialog.FileName = String.Empty Then
            Exit Sub
        End If

        SIGLA_4 = Nothing
        If AppUtilities.DelimiterKind = 0 Then
            SIGLA_4 = ""
        ElseIf AppUtilities.DelimiterKind = 1 Then
            SIGLA_4 = ""
        ElseIf AppUtilities.DelimiterKind = 2 Then
            SIGLA_4 = ""
        Else
            SIGLA_4 = ""
        End If

        ' File number 1 is closed first in case it was left open, and the Finally block closes it
        ' even if writing fails.
        FileClose(1)
        FileOpen(1, SaveDialog.FileName, OpenMode.Output)
        Try

        Print(1, "REMARK" + SIGLA_4)
        For quanti = 1 To numColonne
            Print(1, dtSQLite.Columns(quanti).ColumnName.ToString() + SIGLA_4)
        Next
        PrintLine(1, String.Empty)

        For quanti = 0 To numRighe
            ' Column 0 must convert to Double; its text is written through ToString, so it uses
            ' the current culture.
            Dim NA As Double = CDbl(dtSQLite.Rows(quanti)(0))
            Dim DA As String = NA.ToString
            Print(1, DA + SIGLA_4)
            ' The shared qualeSEGNO field serves as the column index here.
            For qualeSEGNO = 1 To numColonne
                Print(1, dtSQLite.Rows(quanti)(qualeSEGNO) + SIGLA_4)
            Next
            PrintLine(1, String.Empty)
        Next
        Finally
            FileClose(1)
        End Try

    End Sub

    Private Sub ChartButton_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles ChartButton.Click

        Dim indice As Short
        Dim primoTesto As String = String.Empty
        Dim tabellaValori As DataTable
        Dim grafico As ChartForm
        Dim graficoMulti As ChartForm

        quanti = 0
        indice = 0

        Dim appoggio2 As Object
        ' Counts checked source items and keeps the first checked text; quanti > 1 selects the
        ' multi-item chart.
        For Each appoggio2 In SourceList.Items
            If SourceList.Items(indice).Checked And primoTesto = String.Empty Then
                primoTesto = UCase(SourceList.Items(indice).Text)
            End If
            If SourceList.Items(indice).Checked Then
                quanti += 1
            End If
            indice += 1S
        Next

        If quanti > 1 Then

            ' ColumnNames gets one slot per source item, and checked texts fill it from index 0
            ' upward.
            ReDim AppUtilities.ColumnNames(SourceList.Items.Count)

            indice = 0
            quanti = 0
            For Each appoggio2 In SourceList.Items
                If SourceList.Items(quanti).Checked Then
                    AppUtilities.ColumnNames(indice) = UCase(SourceList.Items(quanti).Text)
                    indice += 1S
                End If
                quanti += 1
            Next

            ' LastErrorCode is 8979 for the multi-item chart and 8976 for the single-item one;
            ' both are set before the modal ChartForm opens and reset to 0 after it closes.
            AppUtilities.Labels(12) = ""
            AppUtilities.LastErrorCode = 8979
            graficoMulti = New ChartForm
            graficoMulti.ShowDialog()

            ' Only entries 0 to 2 are cleared after the dialog.
            For quanti = 0 To 2
                AppUtilities.ColumnNames(quanti) = String.Empty
            Next

            AppUtilities.ConnectFailureCode = 0
            AppUtilities.LastErrorCode = 0

        Else

            ' With nothing checked there is nothing to chart.
            If primoTesto = String.Empty Then Exit Sub

            AppUtilities.Labels(7) = primoTesto
            AppUtilities.Labels(12) = ""
            AppUtilities.StateNames(2) = ""
            AppUtilities.ConnectFailureCode = 0
            ' ColumnNames and SearchTerms are filled from index 1, so arrays sized to the item
            ' count hold exactly one name per item; ConnectFailureCode counts them.
            ReDim AppUtilities.SearchTerms(TargetList.Items.Count)
            ReDim AppUtilities.ColumnNames(TargetList.Items.Count)

            For quanti = 0 To TargetList.Items.Count - 1
                AppUtilities.ColumnNames(quanti + 1) = TargetList.Items(quanti).SubItems(0).Text
                AppUtilities.ConnectFailureCode += 1S
            Next

            ' Reuses segnoSEL from the last list load, so the values match the source item
            ' TargetList was built for.
            AppUtilities.CommandText = "" & segnoSEL & "" & segnoSEL & ""
            tabellaValori = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For quanti = 0 To tabellaValori.Rows.Count - 1
                AppUtilities.SearchTerms(quanti + 1) = CStr(tabellaValori.Rows(quanti)(1))
            Next

            AppUtilities.LastErrorCode = 8976
            grafico = New ChartForm
            grafico.ShowDialog()

            ' Clears exactly the slots filled above, using the count kept in ConnectFailureCode.
            For quanti = 1 To AppUtilities.ConnectFailureCode
                AppUtilities.ColumnNames(quanti) = String.Empty
                AppUtilities.SearchTerms(quanti) = String.Empty
            Next

            AppUtilities.ConnectFailureCode = 0
            AppUtilities.LastErrorCode = 0

        End If

    End Sub

End Class
