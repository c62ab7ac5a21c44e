''' <summary>
''' Shows the archives recorded in the tab-separated list file CUES_LMDB.txt in the user's Documents
''' folder, and lets the user act on the selected row through a context menu. Load sets the menu
''' labels and help text from AppUtilities.FileTypeCode, then calls LoadArchiveList. LoadArchiveList
''' tidies the list file, fills a two-column grid with name and path, and sets LastErrorCode 7115
''' when the file is missing so that Load can dispose the form. Clicking any cell opens the menu,
''' whose handler picks an action by the clicked item's text: delete an archive and its list line,
''' open one as the active archive and hand control to MainWindow, or copy its folder through
''' CopyDirectory. The list file, the grid rows and AppUtilities.OutputPath2 are shared state:
''' delete and copy refuse the archive that OutputPath2 names, and open sets OutputPath2.
''' </summary>
Public NotInheritable Class EntryListForm
    Private Sub EntryListForm_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed

    End Sub
    Private Sub EntryListForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Starts from an empty grid and pending-file list, so reopening the form never shows rows
        ' from an earlier load.
        AppUtilities.PendingFiles.Clear()
        EntryGrid.DataSource = Nothing
        EntryGrid.Rows.Clear()
        Text = String.Empty
        Dim Param As String = String.Empty
        ' Only codes 1 to 4 set a label, so any other FileTypeCode leaves the third menu item with
        ' empty text.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Param = "GALLEFEN PRO"
            Case 2
                Param = "GALLEFEN PLUS"
            Case 3
                Param = "GALLEFEN BASIC"
            Case 4
                Param = "GALLEFEN PERSONAL "
        End Select
        ' GridContextMenu_ItemClicked picks its action by comparing the clicked text with these
        ' same values, so these labels and the Case expressions there must stay in step.
        Me.GridContextMenu.Items.Item(1).Text = AppUtilities.Messages(1715)
        Me.GridContextMenu.Items.Item(0).Text = AppUtilities.Messages(1721)
        Me.GridContextMenu.Items.Item(2).Text = Param

        Dim helpText As String = String.Empty
        ' Every known code gives the tab the same title and differs only in the help text shown
        ' below the grid.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.GridTabPage.Text = "Archivi di dati (Basi documentali)"
                helpText = "Si dispone di un certo numero di Archivi di dati (Basi documentali) in formato .txt che possono contenere testi (documenti = unità di analisi) anche letti mediante i comandi Leggi / Estrai testi da una Directory presenti in Esplora risorse. <br> Quando si sblocca un Archivio di dati, è possibile aggiungere nuovi documenti e/o nuove variabili. <p>Nota: le variabili supplementari sono utilizzate per compiere operazioni sugli Indice. <br>I Dizionari e le Liste si possono applicare agli Archivi di dati. <br>I Dizionari e le Liste si possono anche applicare ad una Base documentale convertita e archiviata in formato Access. <br> L'opzione <b>Indice / Mappa di Contesto</b> produce una Base documentale archiviata in formato Access  e attiva le funzioni di <b>analisi semantica</b> e <b>interrogazione</b>.<p>"
            Case 2
                Me.GridTabPage.Text = "Archivi di dati (Basi documentali)"
                helpText = "Si dispone di un certo numero di Archivi di dati (Basi documentali) in formato .txt che possono contenere testi (documenti = unità di analisi) anche letti mediante i comandi Leggi / Estrai testi da una Directory presenti in Esplora risorse. <br> Quando si sblocca un Archivio di dati, è possibile aggiungere nuovi documenti e/o nuove variabili. <p>Nota: le variabili supplementari sono utilizzate per compiere operazioni sugli Indice. <p>Le <b>Concordanze</b> si possono compiere solo su un Archivio dati che non abbia ancora prodotto un Indice. In tal caso il livello di testualità rimane <b>basso</b>. <p> <b>Indice / Matrice lessicale testi</b> produce una matrice documenti * lemmi ad alta testualità, base per le Analisi AFC e CLU. <p> <b>Concordanze / Indice / Mappa di Contesto</b> producono una Base documentale archiviata in formato Access  e attiva anche le funzioni di <b>analisi semantica</b> e <b>interrogazione</b>."
            Case 3
                Me.GridTabPage.Text = "Archivi di dati (Basi documentali)"
                helpText = "Si dispone di un certo numero di Archivi di dati (Basi documentali) in formato .txt che possono contenere testi (documenti = unità di analisi) anche letti mediante i comandi Leggi / Estrai testi da una Directory presenti in Esplora risorse. <br> Quando si sblocca un Archivio di dati, è possibile aggiungere nuovi documenti e/o nuove variabili. <p>Nota: le variabili supplementari sono utilizzate per compiere operazioni sugli Indice. <p>Le <b>Concordanze</b> si possono compiere solo su un Archivio dati che non abbia ancora prodotto un Indice. In tal caso il livello di testualità rimane <b>basso</b>. <p> <b>Indice / Matrice lessicale testi</b> produce una matrice documenti * lemmi ad alta testualità, base per le Analisi AFC e CLU. <p> <b>Concordanze / Indice / Mappa di Contesto</b> producono una Base documentale archiviata in formato Access  e attiva anche le funzioni di <b>analisi semantica</b> e <b>interrogazione</b>."
            Case 4
                Me.GridTabPage.Text = "Archivi di dati (Basi documentali)"
                helpText = "Si dispone di una Base documentale e di un certo numero di corrispondenti Archivi di dati (Basi documentali) che possono contenere testi (documenti = unità di analisi) anche letti e convertiti mediante il menu Carica/ Converte una nuova Base documentale e che sono poi memorizzati in file di testo, in formato .txt. <p>Nota: le variabili supplementari sono utilizzate per compiere operazioni sugli Indice <p>I Dizionari si applicano in caso di conversione o ad un Archivio di dati non ancora trasformato in Access.<p>Le <b>Concordanze</b> ed <b>Indice / Mappa di Contesto</b> attiviano la modalità <b>Interrogazione</b>"
        End Select

        ' LoadArchiveList reports a missing list file through LastErrorCode rather than a return
        ' value, so the code is checked and reset here before the form is used.
        Call LoadArchiveList()
        If AppUtilities.LastErrorCode = 7115 Then
            AppUtilities.LastErrorCode = 0
            ' BeginInvoke posts Dispose to the message queue, so the form is disposed only after
            ' this Load handler has returned and not while it is still running.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
            Exit Sub
        End If

        ' Column 0 holds the archive names: LoadArchiveList adds it as "documenti", and the "?" button
        ' renames it for the export, which a later opening of the same form keeps.
        EntryGrid.Sort(EntryGrid.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        If EntryGrid.Rows.Count > 0 Then
            EntryGrid.Rows(0).Selected = True
        End If
        ' The form is shrunk only for short lists. For example, 10 rows give a height of 10 * 21 +
        ' 135 = 345, while 15 or more rows keep the designer height.
        Dim Rc As Integer = EntryGrid.Rows.Count
        Dim CHT As Integer = EntryGrid.ColumnHeadersHeight
        If Rc < 15 Then
            Me.Height = Rc * 21 + 135
        End If

        ' The help text is long, so the box is made multiline before the text is assigned.
        PathTextBox.TextBox.Multiline = True
        PathTextBox.TextBox.Text = helpText
        PathTextBox.TextBox.Refresh()
    End Sub
    ''' <summary>
    ''' Show takes coordinates relative to the form, so the screen position of the mouse is
    ''' converted with PointToClient first.
    ''' </summary>
    Private Sub ShowGridMenu(sender As Object, e As DataGridViewCellEventArgs)
        GridContextMenu.Show(Me, PointToClient(Control.MousePosition))
    End Sub
    ''' <summary>
    ''' The action is chosen by the clicked item's text. Select Case takes the first Case that
    ''' matches, so if two of these texts were ever equal, only the earlier Case would run.
    ''' </summary>
    Private Sub GridContextMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles GridContextMenu.ItemClicked
        Dim As1 As String = Nothing
        Dim I As Short = CShort(EntryGrid.CurrentCell.RowIndex)
        Dim id As Integer
        Dim Percorso As String
        Dim AU_Id As String = e.ClickedItem.ToString
        ' The grid shows names without their extension, so ".txt" is added back: a row showing
        ' "corpus" gives "corpus.txt", the form the name has in the list file.
        Dim Testo As String = EntryGrid.CurrentRow.Cells(0).Value & ".txt"
        GridContextMenu.Hide()

        Select Case AU_Id
            Case AppUtilities.Messages(1715) 'cancella
                If EntryGrid.CurrentRow.Cells(1).Value = Nothing Then Exit Sub
                Percorso = EntryGrid.CurrentRow.Cells(1).Value
                ' The archive named by OutputPath2 is the one currently active, and it can't be
                ' deleted from here.
                If Percorso = AppUtilities.OutputPath2 Then
                    MsgBox("Il sistema non permette di cancellare l'Archivio " & Percorso & " dalla lista degli Archivi di dati (Basi documentali). Per cancellare un Archivio/Base documentale occorre rimuovere i riferimenti a quest'ultimo", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        As1 = "Attenzione. Questo comando rimuove l'Archivio di dati (Base documentale)"
                    Case 2
                        As1 = "Attenzione. Questo comando rimuove la Base documentale"
                    Case 3
                        As1 = "Attenzione. Questo comando rimuove la Base documentale"
                    Case 4
                        As1 = "Attenzione. Questo comando rimuove l'Archivio dei documenti"
                End Select
                ' The No button is the default, so pressing Enter cancels the deletion.
                id = CInt(MsgBox(As1, MsgBoxStyle.Critical + vbYesNo + vbDefaultButton2, "GalleFen"))
                If id = vbNo Then Exit Sub
                Cursor.Current = Cursors.WaitCursor
                AppUtilities.ExecuteDatabaseCommand(Percorso)
                Percorso = EntryGrid.CurrentRow.Cells(1).Value
                Dim Ws As String = Percorso
                ' Removes the archive file itself, then its sibling with the same base name:
                ' "C:\data\corpus.txt" becomes "C:\data\corpus.CUE" by dropping the last four
                ' characters.
                AppUtilities.DeleteFileIfExists(Ws)
                Percorso = Microsoft.VisualBasic.Left(Percorso, Len(Percorso) - 4) & ".CUE"
                Ws = Percorso
                AppUtilities.DeleteFileIfExists(Ws)
                Testo = EntryGrid.CurrentRow.Cells(0).Value & ".txt"
                ' Looks for the first list line whose name field, with percent signs shown as X,
                ' starts with the displayed name plus ".txt", and records its position so that
                ' exactly that line can be removed.
                Dim PercorsoFilecuefile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\CUES_LMDB.txt"
                Dim Line As String = String.Empty
                Dim MS As IO.StreamReader
                MS = New IO.StreamReader(PercorsoFilecuefile)
                Dim line_number As Integer = 0
                Dim line_index As Integer = -1
                While MS.Peek <> -1
                    Line = MS.ReadLine()
                    ' The list shows a percent sign as X, so the raw line is compared as shown.
                    If Microsoft.VisualBasic.Left(Line.Replace("%", "X"), Len(Testo)) = Testo Then
                        line_index = line_number
                        Exit While
                    End If
                    line_number = line_number + 1
                End While
                ' The reader is closed before the file is read again and rewritten, so the same
                ' file is not held open while it is written.
                MS.Close()
                MS.Dispose()
                Dim lines As New List(Of String)(IO.File.ReadAllLines(PercorsoFilecuefile))
                ' line_number counts every raw line, including blank ones, so it lines up with the
                ' index into ReadAllLines. A name that matches no line removes none.
                If line_index >= 0 Then lines.RemoveAt(line_index)
                IO.File.WriteAllLines(PercorsoFilecuefile, lines.ToArray)
                ' The row is removed at once, then the grid is rebuilt from the rewritten list
                ' file, which also re-sorts it and resizes the grid.
                EntryGrid.Rows.Remove(EntryGrid.CurrentRow)
                Call LoadArchiveList()
                Cursor.Current = Cursors.Default

            Case "Apri"
                ' When item 0 carries Messages(1718) followed by "...", the action is refused with
                ' Messages(1739) before anything is opened.
                If Me.GridContextMenu.Items.Item(0).Text = AppUtilities.Messages(1718) & "..." Then MsgBox(AppUtilities.Messages(1739), MsgBoxStyle.OkOnly) : Exit Sub
                Percorso = EntryGrid.CurrentRow.Cells(1).Value
                id = CInt(MsgBox("Vuoi veramente aprire l'Archivio  ?", MsgBoxStyle.Exclamation + vbYesNo + vbDefaultButton2, "GalleFen"))
                If id = vbNo Then Exit Sub
                ' This path is only confirmed and passed on. Unlike the delete branch, no file or
                ' list line is touched.
                AppUtilities.ExecuteDatabaseCommand(Percorso)


            Case AppUtilities.Messages(1721)
                ' Opening makes the selected archive the active one: OutputPath2 is set here, and
                ' every later step reads it.
                If EntryGrid.CurrentRow.Cells(1).Value = Nothing Then Exit Sub
                AppUtilities.OutputPath2 = EntryGrid.CurrentRow.Cells(1).Value.ToString
                Dim ArchivioUnici As String = EntryGrid.CurrentRow.Cells(0).Value.ToString & ".txt"
                ' A path not ending in ".txt" is treated as a folder and gets the file name
                ' appended with no separator. A folder stored as "C:\data\" gives
                ' "C:\data\corpus.txt", so stored folder paths need their trailing backslash.
                If Microsoft.VisualBasic.Right(AppUtilities.OutputPath2, 4) <> ".txt" Then
                    AppUtilities.OutputPath2 = AppUtilities.OutputPath2 + ArchivioUnici
                End If
                ' Percent signs are replaced the same way as in the displayed list, so the file is
                ' looked up under the name the user saw.
                If AppUtilities.OutputPath2.Contains("%") Then
                    AppUtilities.OutputPath2 = AppUtilities.OutputPath2.Replace("%", "X")
                End If
                Dim test_esist As Boolean = IO.File.Exists(AppUtilities.OutputPath2)
                If test_esist Then 'se exist
                    If Microsoft.VisualBasic.Right(AppUtilities.OutputPath2, 4) = ".txt" Then
                        ReportExporter2.ShowSummaryView()
                        ' Builds a SqlClient connection string that uses Windows authentication
                        ' against the server held in the DatabaseServer setting. The parts stay in
                        ' AppUtilities for other code to reuse.
                        AppUtilities.ConnStringPrefix = "Server="
                        AppUtilities.ConnStringMiddle = My.Settings.DatabaseServer
                        AppUtilities.ConnStringSuffix = "; Integrated Security = True"
                        AppUtilities.Connection = New System.Data.SqlClient.SqlConnection(AppUtilities.ConnStringPrefix & AppUtilities.ConnStringMiddle & AppUtilities.ConnStringSuffix)

                        ' In debug mode, a missing "utf8" table stops the open: forms are closed,
                        ' OutputPath2 is cleared so no archive counts as active, and Messages(516)
                        ' is shown.
                        If AppUtilities.IsDebugMode = True Then
                            Dim eEccezione As String = "utf8"
                            Dim pp As Boolean = AppUtilities.TableExists(eEccezione)
                            If pp = False Then
                                AppUtilities.CloseOpenForms()
                                AppUtilities.OutputPath2 = String.Empty
                                MsgBox(AppUtilities.Messages(516), MsgBoxStyle.OkOnly)
                                Exit Sub
                            End If
                        End If
                        ' Ws is the archive name without its ".txt" extension, for example
                        ' "corpus" from "corpus.txt".
                        Dim Ws As String = Microsoft.VisualBasic.Left(ArchivioUnici, Len(ArchivioUnici) - 4)
                        Call AppUtilities.ExecuteCommandWithSuffix(Ws)
                        AppUtilities.Labels(20) = "Archivio"
                        Call AppUtilities.InitializeDatabase(AppUtilities.OutputPath2, AppUtilities.CommonDataPath, ArchivioUnici)
                        ' Only one of the two MainWindow menu items stays enabled, chosen by
                        ' whether ColumnMode is above 1.
                        If AppUtilities.ColumnMode > 1 Then
                            My.Forms.MainWindow.AutoMenuItem.Enabled = False
                            My.Forms.MainWindow.LoadMenuItem.Enabled = True
                        Else
                            My.Forms.MainWindow.AutoMenuItem.Enabled = True
                            My.Forms.MainWindow.LoadMenuItem.Enabled = False
                        End If
                        Dim record As Integer = 0
                        Dim click As Integer = 0
                        Dim st As String = String.Empty
                        st = "Range = 1--"
                        ' record and click start at 0 and are passed to UpdateVersionState before
                        ' being shown. Str puts a leading space before non-negative numbers, so
                        ' the text reads "Current Text =  0, Range = 1--... 0" when both stay 0.
                        Call AppUtilities.UpdateVersionState(record, click)
                        My.Forms.MainWindow.StatusLabel.Text = UCase(AppUtilities.Messages(1462)) & ": Current Text = " & Str(record) & ", " & st & "..." & Str(click) & ""

                        Dim aH As String = LCase(AppUtilities.Messages(1332))
                        Dim bH As String = LCase(AppUtilities.Messages(235))
                        Dim Itca As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(aH)
                        Dim Itcb As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(bH)

                        Dim v As String = AppUtilities.Messages(1462)
                        My.Forms.MainWindow.CurrentTextLabel.Text = v & ": Current Text = " & Str(record) & ", " & st & "..." & Str(click) & ""
                        My.Forms.MainWindow.StatusLabel.Refresh()
                        My.Forms.MainWindow.CurrentTextLabel.Enabled = True

                        ' Labels(20) holds "Archivio" only while InitializeDatabase and the status
                        ' updates above run, and is cleared afterwards.
                        AppUtilities.Labels(20) = String.Empty
                        AppUtilities.NetworkTimeText = AppUtilities.OutputPath2
                        AppUtilities.DomainName = Microsoft.VisualBasic.Left(ArchivioUnici, Len(ArchivioUnici) - 4)
                        ' LastErrorCode is set to 1111 right before UpdateWorkingStatus and is
                        ' left at that value afterwards.
                        AppUtilities.LastErrorCode = 1111
                        AppUtilities.UpdateWorkingStatus()
                        My.Forms.MainWindow.ActiveStateLabel.Text = "Stato attivo: " & UCase(AppUtilities.DomainName) & AppUtilities.PreviewText
                        ' NetworkTimeText must name a folder. When it holds the archive file path,
                        ' DirectoryInfo.Exists is false, so it becomes the parent folder with a
                        ' trailing backslash: "C:\data\corpus.txt" gives "C:\data\".
                        Dim fir As New IO.DirectoryInfo(AppUtilities.NetworkTimeText)
                        If fir.Exists = False Then
                            AppUtilities.NetworkTimeText = fir.Parent.FullName & "\"
                        End If
                        AppUtilities.CloseOpenForms()
                        Select Case AppUtilities.FileTypeCode
                            Case 1
                                MsgBox("Per procedere identifica i documenti da analizzare nella Tabella delle variabili. Nella Finestra di lavoro TABELLA puoi poi visualizzare, modificare e salvare l'Archivio dei documenti", MsgBoxStyle.OkOnly)
                            Case 2
                                MsgBox("Per procedere effettua dei Dizionari di correzione mediante Leggi/Estrai testi e scegli il comando Carica/Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                            Case 3
                                MsgBox("Per procedere effettua dei Dizionari di correzione mediante Leggi/Estrai testi e scegli il comando Carica/Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                            Case 4
                                MsgBox("Per procedere effettua una codifica mediante Leggi/Estrai testi e scegli il comando Carica/Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                        End Select
                        ' The form is hidden, MainWindow refreshes its menus with this form as
                        ' sender, and the form then closes, which ends the open action.
                        My.Forms.MainWindow.ResetWorkspace()
                        ContentPanel.Visible = False
                        Me.Visible = False
                        My.Forms.MainWindow.RefreshMenus(Me, New EventArgs)
                        Me.Close()
                    End If
                Else 'se non exist
                    MsgBox("L'Archivio non è disponibile", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

            Case AppUtilities.FooterText
                If EntryGrid.CurrentRow.Cells(1).Value = Nothing Then Exit Sub
                Percorso = EntryGrid.CurrentRow.Cells(1).Value
                ' Copying is also refused for the active archive, with the same check as in the
                ' delete branch.
                If Percorso = AppUtilities.OutputPath2 Then
                    MsgBox("Il sistema non permette di cancellare l'Archivio " & Percorso, MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                Dim dlg As New FolderBrowserDialog
                dlg.ShowNewFolderButton = True
                Dim DK As String
                If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    DK = dlg.SelectedPath
                Else
                    MsgBox("Comando annullato", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                ' The whole folder that holds the archive file is copied, including its
                ' subfolders, not only the file.
                Dim OutPath As String = IO.Path.GetDirectoryName(Percorso)
                Call CopyDirectory(OutPath, DK)
                MsgBox(AppUtilities.Messages(1709), MsgBoxStyle.OkOnly)
        End Select
    End Sub
    ''' <summary>
    ''' The list file is read twice: first in full, to trim one trailing tab from each line and drop
    ''' repeated lines, then line by line to fill the grid. Lines that differ only by a trailing tab
    ''' therefore collapse into one.
    ''' </summary>
    Private Sub LoadArchiveList()
        Dim Titolo As String = Nothing
        Dim TitoloPercorso As String = Nothing
        EntryGrid.DataSource = Nothing
        EntryGrid.Rows.Clear()
        ' The list file is rewritten on every load, even when nothing in it changed.
        Dim percorsoFilecuefile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\CUES_LMDB.txt"
        If IO.File.Exists(percorsoFilecuefile) Then
            Dim Texts_cuefile() As String = IO.File.ReadAllLines(percorsoFilecuefile)
            Dim index As Integer
            For index = 0 To Texts_cuefile.Length - 1
                Dim a = Texts_cuefile(index)
                If Microsoft.VisualBasic.Right(a, 1) = vbTab Then
                    a = Microsoft.VisualBasic.Left(a, Len(a) - 1)
                End If
                Texts_cuefile(index) = a
            Next
            IO.File.WriteAllLines(percorsoFilecuefile, Texts_cuefile.Distinct.ToArray)
            Dim line As String = String.Empty
            Select Case AppUtilities.FileTypeCode
                Case 1
                    Titolo = "Info"
                    TitoloPercorso = "File path"
                Case 2
                    Titolo = "Info"
                    TitoloPercorso = "File path"
                Case 3
                    Titolo = "Info"
                    TitoloPercorso = "File path"
                Case 4
                    Titolo = "Info"
                    TitoloPercorso = "File path"
            End Select
            ' The two columns are created only on the first load, but their header texts are reset
            ' on every load.
            If EntryGrid.Columns.Count < 2 Then
                EntryGrid.Columns.Add("documenti", Titolo)
                EntryGrid.Columns.Add("Path_LMDB", TitoloPercorso)
            End If
            EntryGrid.Columns(0).HeaderCell.Value = Titolo
            EntryGrid.Columns(1).HeaderCell.Value = TitoloPercorso

            Dim By As New IO.StreamReader(percorsoFilecuefile)
            Dim Recori As Integer = 0
            While By.Peek <> -1
                line = By.ReadLine()
                ' Blank lines are skipped and do not count as rows. Each other line is split on
                ' tabs into name and path cells.
                If line <> String.Empty Then
                    If line.Contains("%") Then
                        line = line.Replace("%", "X")
                    End If
                    If Microsoft.VisualBasic.Right(line, 1) = vbTab Then
                        line = Microsoft.VisualBasic.Left(line, Len(line) - 1)
                    End If
                    Dim g() As String = Split(line, vbTab)
                    EntryGrid.Rows.Add(g)
                    ' Recori is the number of rows added so far, which before sorting is also the
                    ' index of the new row. A non-empty name loses its last four characters, so
                    ' "corpus.txt" is shown as "corpus".
                    Dim XX As String = EntryGrid.Rows(Recori).Cells(0).Value
                    If XX <> String.Empty Then
                        EntryGrid.Rows(Recori).Cells(0).Value = Microsoft.VisualBasic.Left(XX, Len(XX) - 4)
                    End If
                    Recori += 1
                End If
            End While
            EntryGrid.Columns(0).Width = CInt(EntryGrid.Width * 24 / 100)
            EntryGrid.Columns(1).Width = CInt(EntryGrid.Width * 68 / 100)

            ' A list file with no usable lines is deleted after the message. The next load then
            ' takes the missing-file branch below.
            If Recori = 0 Then  ' elenco vuoto
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox("Attenzione:  per poter eseguire processi di trattamento dei testi occorre creare l'Archivio dei documenti mediante i comandi Carica / Leggi / Estrai testi e Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 2
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare una Base documentale mediante i comandi Carica / Leggi / Estrai testi e Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 3
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare l'Archivio dei documenti mediante il comando Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 4
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare la Base documentale mediante il comando Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                End Select
                By.Close()
                By.Dispose()
                Me.ContentPanel.Visible = False
                EntryGrid.Visible = False
                Me.MainTabControl.Visible = False
                AppUtilities.DeleteFileIfExists(percorsoFilecuefile)
                Exit Sub
            End If
            Me.MainTabControl.Visible = True
            Me.MainTabControl.Refresh()
            EntryGrid.Columns(0).Width = CInt(EntryGrid.Width * 24 / 100)
            EntryGrid.Columns(1).Width = CInt(EntryGrid.Width * 68 / 100)
            EntryGrid.Sort(EntryGrid.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            ' The grid is sized for one row more than it holds. With 20-pixel rows and a 23-pixel
            ' header, 5 rows give 6 * 20 + 23 = 143, which is used as is. 10 rows give 243, which
            ' is over 200, so the grid is set to 260.
            Dim RowCount As Integer = EntryGrid.RowCount + 1
            Dim HeightDwg As Integer = RowCount * EntryGrid.RowTemplate.Height + EntryGrid.ColumnHeadersHeight
            If HeightDwg <= 200 Then
                EntryGrid.Height = HeightDwg
            Else
                EntryGrid.Height = 260
            End If
            Me.ContentPanel.Visible = True
            EntryGrid.Refresh()
            EntryGrid.Visible = True
            Me.MainTabControl.Visible = True
            Me.MainTabControl.Refresh()
            By.Close()
            By.Dispose()
        Else
            ' When LastErrorCode is 23 the message is not shown and 7115 is not set, so Load then
            ' goes on with an empty grid instead of disposing the form.
            If AppUtilities.LastErrorCode <> 23 Then
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox("Attenzione:  per poter eseguire processi di trattamento dei testi occorre creare l'Archivio dei documenti mediante i comandi Carica / Leggi / Estrai testi e Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 2
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare una Base documentale mediante i comandi Carica / Leggi / Estrai testi e Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 3
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare l'Archivio dei documenti mediante il comando Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                    Case 4
                        MsgBox("Attenzione: per poter eseguire processi di trattamento dei testi occorre creare la Base documentale mediante il comando Carica / Converte una nuova Base documentale", MsgBoxStyle.OkOnly)
                End Select
                Me.ContentPanel.Visible = False
                EntryGrid.Visible = False
                Me.MainTabControl.Visible = False
                AppUtilities.LastErrorCode = 7115
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies sourceDir into targetDir, recursing into each subfolder, and creates targetDir first
    ''' even if nothing can be copied into it.
    ''' </summary>
    Private Sub CopyDirectory(ByVal sourceDir As String, ByVal targetDir As String)
        Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(sourceDir)
        Dim fi As IO.FileInfo
        Dim di As IO.DirectoryInfo
        Dim path As String
        IO.Directory.CreateDirectory(targetDir)
        Dim files() As IO.FileInfo
        Try
            ' If the source folder's files cannot be listed because access is denied, the method
            ' returns quietly with the target folder created but empty.
            files = dir.GetFiles
        Catch ex0 As UnauthorizedAccessException
            Exit Sub
        End Try
        Try
            ' Target files that share a name with a source file are deleted first, so the copy
            ' below does not fail on files that already exist. Failures during this deletion are
            ' ignored.
            For Each fi In files
                path = targetDir & "\" & fi.Name
                If IO.File.Exists(path) Then
                    AppUtilities.DeleteFileIfExists(path)
                End If
            Next
        Catch ex As Exception
        End Try
        ' This loop has no Try, so a file that fails to copy ends the whole copy with an exception
        ' to the caller.
        For Each fi In files
            IO.File.Copy(fi.FullName, targetDir & "\" & fi.FullName.Substring(sourceDir.Length))
        Next
        Try
            ' Errors while listing or copying subfolders are swallowed, so one failing subfolder
            ' silently stops the rest.
            Dim dirs() As System.IO.DirectoryInfo = dir.GetDirectories()
            For Each di In dirs
                CopyDirectory(di.FullName, targetDir & "\" & di.FullName.Substring(sourceDir.Length))
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Any cell click opens the menu at the mouse pointer. The menu actions then work on the grid's
    ''' current row.
    ''' </summary>
    Private Sub EntryGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles EntryGrid.CellClick
        GridContextMenu.Show(Me, PointToClient(Control.MousePosition))
    End Sub
    Private Sub RefreshButton_Click(sender As Object, e As EventArgs) Handles RefreshButton.Click
        EntryGrid.Refresh()
        Dim Dgv As DataGridView = EntryGrid
        With Dgv
            ' Only the column names change; the visible header texts stay as LoadArchiveList set
            ' them. ExportGridToDelimited receives the grid and the title "Archivi".
            .Columns(0).Name = "Path_LMDB"
            .Columns(1).Name = "File path"
            .Refresh()
        End With
        Dim Titolo As String = "Archivi"
        AppUtilities.ExportGridToDelimited(Dgv, Titolo)
    End Sub
End Class
