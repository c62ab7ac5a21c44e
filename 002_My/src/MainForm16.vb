' Loads a Word, PDF, RTF or text file, shows its plain text, and writes it into a file named after
' a user-chosen name inside a subfolder of that name under a chosen folder. BrowseButton_Click
' must run first: it fills file_text and either shows the text in ContentTextBox or, when it is
' too long for the box, keeps it only in file_text with blockopen set. Button3_Click_1 segments
' the text line by line through DatabaseInstaller into working_text_installed, writes it after a
' Yes, leaves the output path and choices in AppUtilities and closes the form. Button4_Click
' writes the current text without segmenting and keeps the form open. Name checks call
' AppUtilities.DetectDelimiter and TryParseByte, which report a rejection through
' AppUtilities.IsConnected and the message through AppUtilities.PendingText.
Imports System.Globalization
Imports System.IO

''' <summary>
''' The fields carry text between separate clicks, so the order of Browse, Button3 and Button4
''' decides which text ends up in the output file.
''' </summary>
Public NotInheritable Class MainForm16

    Dim working_with_plain_text As String
    Dim utf8_encoding() As Integer

    'text extracted from file
    Dim file_text As String
    ''' <summary>
    ''' True when the text is not shown in ContentTextBox because it reached 4031248 characters.
    ''' While it is True, both buttons take their text from file_text or working_text_installed
    ''' instead of the box.
    ''' </summary>
    Dim blockopen As Boolean = False
    ''' <summary>
    ''' Assigned from clones of the PanGu configuration in Button3_Click_1, and must be assigned
    ''' before Inizializza_options writes to it.
    ''' </summary>
    Dim ma_options As PanGu.Match.MatchOptions
    Dim par As PanGu.Match.MatchParameter

    'text to be processed
    Dim current_text_installed As String = String.Empty

    'segmented text
    Dim working_text_installed As String = String.Empty

    ''' <summary>
    ''' BeginInvoke queues Dispose so it runs after the FormClosed handlers have returned, not while
    ''' the form is still inside its closing sequence.
    ''' </summary>
    Private Sub Form2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.BeginInvoke(New MethodInvoker(AddressOf MyBase.Dispose))
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


    End Sub
    ''' <summary>
    ''' The Syncfusion licence is registered here, before BrowseButton can open a Word file with
    ''' DocIO. The resource manager is set before any discover_file_application call, because that
    ''' lookup depends on it. Labels are localised only when AppUtilities.IsSorted is True;
    ''' otherwise MainPanel is hidden and the labels keep their designer text.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY")
        AppUtilities.Resources = New System.Resources.ResourceManager("GALLEFEN.Resources.TL_resources", GetType(MainForm3).Assembly)
        'impostazione file open a FALSE
        OpenFileDialog1.Multiselect = False

        Dim screenheight As Int32
        screenheight = Screen.PrimaryScreen.Bounds.Height

        Dim title As String
        Dim languageName As String
        Dim direction As String = Nothing

        If AppUtilities.IsSorted Then
            ContentPanel.Visible = False
            TextBox0.Text = discover_file_application("UTF", "ATTENZIONE! ")
            Label4.Text = AppUtilities.Messages(463) & "  (*)"  '"Sorgente"
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            Dim info As TextInfo = culture.TextInfo
            Dim folderText As String = LCase(AppUtilities.Messages(248))
            Label17.Text = info.ToTitleCase(folderText)  '"Cartella"
            Label5.Text = discover_file_application("Corpus monolingue", "Monolingual corpus")
            Label2.Text = discover_file_application("Nome di destinazione", "Destination name")
            GroupBox1.Text = discover_file_application("Corpus monolingue", "Monolingual corpus")
            Button2.Text = discover_file_application("(*) Formato .doc, .docx o .rtf", "(*) Format .doc, .docx or .rtf")
            ' Codes 1 to 4 select English, Italian, French and German texts. Any other code falls
            ' back to the English texts, except that Button3 then reads "OK".
            Select Case AppUtilities.FileTypeCode
                Case 1
                    Label7.Text = "ENGLISH"
                    Label16.Text = "Language"
                    title = "Analysis of vocabulary"
                    languageName = "(English)"
                    Button3.Text = "Novels"
                    Label11.Text = "Output"
                    RadioButton4.Text = "Novels"
                    RadioButton2.Text = "Others"
                Case 2
                    Label7.Text = "ITALIANO"
                    Label16.Text = "Lingua"
                    title = "Analisi del vocabolario"
                    languageName = "(Italiano)"
                    Button3.Text = "Romanzi"
                    Label11.Text = "Parti del testo"
                    RadioButton4.Text = "Romanzi"
                    RadioButton2.Text = "Altro"
                Case 3
                    Label7.Text = "FRANÇAIS"
                    Label16.Text = "Langue"
                    title = "Analyse du vocabulaire"
                    languageName = "(Français)"
                    Button3.Text = "romans"
                    Label11.Text = "textes partiels"
                    RadioButton4.Text = "romans"
                    RadioButton2.Text = "D'autres"
                Case 4
                    Label7.Text = "DEUTSCH"
                    Label16.Text = "Sprache"
                    title = "Analyse des Wortschatzes"
                    languageName = "(Deutsch)"
                    Button3.Text = "Romane"
                    Label11.Text = "Output"
                    RadioButton4.Text = "Romane"
                    RadioButton2.Text = "Andere"
                Case Else
                    Label7.Text = "ENGLISH"
                    Label16.Text = "Language"
                    title = "Analysis of vocabulary"
                    languageName = "(English)"
                    Button3.Text = "OK"
                    Label11.Text = "Output"
                    RadioButton4.Text = "Novels"
                    RadioButton2.Text = "Others"
            End Select
            Button4.Text = AppUtilities.Messages(1288)  '"Add to processing"
            Me.Text = UCase(title)
            Label7.Text = Label7.Text & " " & languageName
        Else
            MainPanel.Visible = False
        End If

        ' Only codes 1 to 4 set direction. For any other code it stays Nothing, which the &
        ' operator treats as an empty string, so the header is the message alone.
        Select Case AppUtilities.FileTypeCode
            Case 1
                direction = UCase("Left to Right")
            Case 2
                direction = UCase("Da sinistra a destra")
            Case 3
                direction = UCase("Da sinistra a destra")
            Case 4
                direction = UCase("Da sinistra a destra")
        End Select
        HeaderLabel.Text = UCase(AppUtilities.Messages(1403)) & direction

        ' LoadXml throws on a resource string that is not well-formed XML. The DataSet then reads
        ' its tables through a node reader over the parsed document.
        Dim mioxmlDoc As New System.Xml.XmlDocument
        mioxmlDoc.LoadXml(Resources2.ResourceString01())
        Dim mioxmlTestoReader As New System.Xml.XmlNodeReader(mioxmlDoc)


        Dim DS1 As System.Data.DataSet
        DS1 = New DataSet
        DS1.ReadXml(mioxmlTestoReader)

    End Sub
    ''' <summary>
    ''' Extracts plain text by file extension into file_text and then applies the 4031248 character
    ''' limit. working_text_installed is cleared at the end even when the dialog is cancelled, so
    ''' the next Button3 pass segments from the new source.
    ''' </summary>
    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

        ' Entries come as description|pattern pairs: doc, docx, rtf, pdf, then all files. A .txt
        ' file can be picked only through "All files", but it still has its own branch below.
        OpenFileDialog1.Filter =
            discover_file_application("Microsoft Word '97 - '2003 (*.doc)", "Microsoft Word '97 - '2003 (*.doc)") _
            & "|*.doc|" & "Microsoft Word document 2007 (*.docx)|*.docx|" & "Rich Text Format (*.rtf)|*.rtf|" & "Portable Document Format (*.pdf)|*.pdf|" & "All files" & "|*.*"

        'Imposta la proprietà del phisical path file in blank
        OpenFileDialog1.FileName = String.Empty

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FilePathTextBox.Text = OpenFileDialog1.FileName
            FilePathTextBox.Refresh()

            ' resetta il testo - nuovo file 
            ContentTextBox.Text = String.Empty
            ContentTextBox.BackColor = Color.White
            ContentTextBox.Refresh()

            ' apri la clessidra 
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' inizializza il testo  da visualizzare
            file_text = String.Empty
            ' Reset before reading so that the limit check below decides blockopen for this file
            ' alone.
            blockopen = False

            ' leggi il file
            Dim ext As String = String.Empty
            Dim filepath As String = OpenFileDialog1.FileName
            ext = Path.GetExtension(filepath)

            ' ToUpper makes the extension test case-insensitive. An extension that matches no
            ' branch leaves file_text empty, so the box stays empty and the buttons refuse to
            ' proceed.
            If ext.ToUpper = ".DOCX" OrElse ext.ToUpper = ".DOC" Then
                Dim document As Syncfusion.DocIO.DLS.WordDocument
                ' DocIO is tried first. On any exception the Code7248 extractor is tried, and if
                ' that also fails a message is shown and file_text stays empty.
                Try
                    document = New Syncfusion.DocIO.DLS.WordDocument(filepath)
                    TextBox0.Text = AppUtilities.Messages(425)   '"Apertura del file in corso..."
                    TextBox0.Visible = True
                    TextBox0.Refresh()
                    file_text = document.GetText()
                    document.Dispose()

                Catch
                    Try
                        Dim extractor As Code7248.word_reader.TextExtractor = New Code7248.word_reader.TextExtractor(filepath)
                        file_text = extractor.ExtractText()
                    Catch ex As Exception
                        MessageBox.Show(filepath & vbLf & discover_file_application("Il file Word non può essere aperto ", "The Word file cannot be opened") & vbLf & "Error Message: " & ex.Message)
                    End Try
                End Try
            ElseIf ext.ToUpper = ".PDF" Then

                ' An empty result or zero pages shows a message and leaves the handler at once.
                ' Finally still runs on those Exit Sub paths, so ClosePdf is called in every case
                ' inside the Try.
                Dim pdfToText As New SautinSoft.PdfFocus()
                pdfToText.Serial = "YOUR-PDFFOCUS-SERIAL"
                pdfToText.OpenPdf(filepath)
                Try
                    TextBox0.Text = AppUtilities.Messages(425)  '"Apertura del file in corso..."
                    TextBox0.Visible = True
                    TextBox0.Refresh()
                    If pdfToText.PageCount > 0 Then
                        Dim text As String = pdfToText.ToText
                        If text = String.Empty Then

                            MsgBox("It was not possible to read the file contents 2." & vbLf & "Maybe the file is password protected?")

                            TextBox0.Text = String.Empty
                            ' termina prematuramente se non ha trovato testo
                            Exit Sub
                        Else
                            file_text = text
                        End If
                    Else
                        MsgBox("It was not possible to read the file contents." & vbLf & "Maybe the file is password protected?")

                        Exit Sub
                    End If
                Catch ex As Exception
                    file_text = String.Empty
                    MessageBox.Show(ex.Message)
                Finally
                    pdfToText.ClosePdf()
                End Try

            ElseIf ext.ToUpper = ".RTF" Then

                ' The RichTextBox turns the RTF markup into plain text. Any failure is shown and
                ' gives an empty text.
                Dim rich As New RichTextBox
                Try
                    TextBox0.Text = AppUtilities.Messages(425)    '"Apertura del file in corso..."
                    TextBox0.Visible = True
                    TextBox0.Refresh()

                    Dim RTextBox As String = File.ReadAllText(filepath)
                    rich.Rtf = RTextBox
                    file_text = rich.Text

                Catch ex As Exception
                    file_text = String.Empty
                    MessageBox.Show(ex.Message)
                End Try

            ElseIf ext.ToUpper = ".TXT" Then
                TextBox0.Text = AppUtilities.Messages(425)    '"Apertura del file in corso..."
                TextBox0.Visible = True
                TextBox0.Refresh()
                ' The StreamReader uses Encoding.Default unless it finds a byte-order mark at the
                ' start of the file, in which case the marked encoding is used.
                Using reader As New StreamReader(filepath, System.Text.Encoding.Default)
                    file_text = reader.ReadToEnd()
                End Using
            End If

            ' lettura dimensione testo estratto da file

            Dim len As Integer
            len = file_text.Length

            ' The limit decides where the text lives. A text of 4,031,247 characters is shown in
            ' the box. One of 4,031,248 characters stays only in file_text and sets blockopen.
            If len < 4031248 Then  ' aprire 
                ContentTextBox.Text = file_text
            Else

                ' In debug mode test_rows_and_chars counts file_text, which here is at least
                ' 4031248 characters and so far over 20000 bytes. It therefore returns False, and
                ' the handler exits with blockopen reset and the box left empty.
                blockopen = True
                If AppUtilities.IsDebugMode Then
                    If test_rows_and_chars() Then
                        MsgBox("The loaded text exceeds the size allowed for this folder, only for TEXT, EXCEL or TALTAC2 ⇓.")
                    Else
                        MessageBox.Show(discover_file_application("TACA2022001", "The processing path is too long and would not allow the operation to be completed. We recommend changing the files to be processed to a different path or resuming the activity from the Welcome Screen item in the Window menu"), "Length of the processing path")
                        TextBox0.Text = String.Empty
                        blockopen = False
                        Exit Sub
                    End If
                End If
                ' Outside debug mode the text stays only in file_text with blockopen True. Both
                ' buttons accept the empty box in that state.
                MsgBox("The loaded text exceeds the size allowed for this folder, only for TEXT, EXCEL or TALTAC2 ⇓.")
                blockopen = True

            End If

            ' The destination folder defaults to the folder of the source file, and the user can
            ' change it with FolderButton.
            FilePathTextBox.Text = OpenFileDialog1.FileName

            FolderTextBox.Text = System.IO.Path.GetDirectoryName(FilePathTextBox.Text)
            TextBox0.Text = String.Empty
            ContentTextBox.BackColor = Color.White

            'chiude la clessidra
            Cursor.Current = System.Windows.Forms.Cursors.Default


        End If
        ' pulire il testo segmentato
        working_text_installed = String.Empty

    End Sub

    ''' <summary>
    ''' Looks up messaggio1 as a resource key for AppUtilities.CurrentCulture and returns messaggio2
    ''' only when the lookup throws. A key missing from a resource set that exists yields Nothing
    ''' rather than an exception, so in that case the fallback text is not used.
    ''' </summary>
    Private Function discover_file_application(ByVal messaggio1 As String, ByVal messaggio2 As String) As String
        Try
            discover_file_application = AppUtilities.Resources.GetString(messaggio1, AppUtilities.CurrentCulture)
        Catch
            discover_file_application = messaggio2
        End Try
        Return discover_file_application
    End Function

    ''' <summary>
    ''' Returns "SC" for RadioButton4, "TC" for RadioButton2 and an empty string when neither is
    ''' checked. Button3 then refuses to proceed and shows Label5.
    ''' </summary>
    Private Function id_corpus() As String

        If RadioButton4.Checked = True Then
            id_corpus = "SC"
        ElseIf RadioButton2.Checked = True Then
            id_corpus = "TC"
        Else
            id_corpus = String.Empty
        End If

    End Function

    ''' <summary>
    ''' Validates the text, folder and name, prepares the subfolder and segments the text. After a
    ''' Yes it writes the result and closes the form with AppUtilities.SelectedIndex at 1 or 2 and
    ''' DatabaseFilePath set to the file. On No, or on an invalid first letter, SelectedIndex stays
    ''' 0.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' An empty box is accepted only when blockopen is True, because the text then sits in
        ' file_text.
        If ContentTextBox.Text.Trim = String.Empty And blockopen = False Then MsgBox("No text file is loaded in the display window, intended for the analysis. Therefore, it is not possible to proceed with the procedure.") : Exit Sub

        ' The folder is refused when it is empty or its last seven characters are "RESULTS".
        If Microsoft.VisualBasic.Right(FolderTextBox.Text, 7) = "RESULTS" Or FolderTextBox.Text = String.Empty Then
            MsgBox("The destination directory must not be empty or contain references to 'RESOURCES' directory.")
            Exit Sub
        End If

        ' The 20000 byte cap applies only in debug mode and counts the same text that will be
        ' processed.
        If AppUtilities.IsDebugMode Then
            If Not test_rows_and_chars() Then
                MessageBox.Show(discover_file_application("TACA2022001", "The processing path is too long and would not allow the operation to be completed. We recommend changing the files to be processed to a different path or resuming the activity from the Welcome Screen item in the Window menu"), "Length of the processing path")
                GoTo proc_end
            End If
        End If

        ' The code reads IsConnected True after DetectDelimiter as a rejected name and shows
        ' PendingText as the reason.
        AppUtilities.PendingText = "MC_processing"

        Dim name As String = TextBox1.Text.Trim
        AppUtilities.DetectDelimiter(name, AppUtilities.PendingText, AppUtilities.IsConnected) ' normalizza il nome
        Dim mycontrol As String = Nothing

        If AppUtilities.IsConnected = True Then
            mycontrol = UCase(AppUtilities.PendingText) '"NOME FILE NON VALIDO"
            MsgBox("WARNING! " & mycontrol)
            Exit Sub
        End If

        ' The checks run in a fixed order: more than 25 characters, then empty, then fewer than 3.
        ' For example "ab" gets "Some characters must be typed", while a trimmed name of 3 to 25
        ' characters passes all three.
        If Len(TextBox1.Text.Trim) > 25 Then
            MsgBox("WARNING!  It is allowed only 25 characters.")
            Exit Sub
        End If

        If TextBox1.Text.Trim = String.Empty Then
            MsgBox("WARNING! An empty string is not allowed as a name of the folder.")
            Exit Sub
        Else
            If Len(TextBox1.Text.Trim) < 3 Then
                MsgBox("WARNING! Some characters must be typed.")
                Exit Sub
            End If
        End If

        ' A name for which FileExistsInDatabase returns True is refused. So is "CORPUS ALL" in any
        ' letter case, because the name is compared after ToUpper.
        If AppUtilities.FileExistsInDatabase(TextBox1.Text.Trim) Then
            MsgBox("In new corpora only numbers and letters 'ASCII' are allowed.")
            Exit Sub
        End If

        If TextBox1.Text.Trim.ToUpper = "CORPUS ALL" Then
            MsgBox("In new corpora only numbers and letters 'ASCII' are allowed.")
            Exit Sub
        End If

        Dim myboo As String
        myboo = id_corpus()

        ' verifica la scelta del corpus
        Select Case myboo
            Case "SC"
                AppUtilities.RetryCount = 1
            Case "TC"
                AppUtilities.RetryCount = 2
        End Select

        Dim test_latin As String
        ' Returns an empty string for an accepted name and " (reason)" otherwise. The reason is
        ' appended to the warning shown in the else branch at the end.
        test_latin = discover_file_system(TextBox1.Text.Trim)

        '---------------------------------------------------------------------------------
        ' se il nome è latino 
        '---------------------------------------------------------------------------------

        If TextBox1.Text.Trim.Length > 0 AndAlso test_latin = String.Empty AndAlso myboo <> String.Empty Then
            ' directorypath_1 already ends in a separator, so the subfolder tests below build
            ' paths such as C:\out\\novel1. Windows path handling resolves this to the same folder
            ' the .txt path uses.
            Dim directorypath_1 As String = FolderTextBox.Text & System.IO.Path.DirectorySeparatorChar

            ' crea la directory dove viene inserito il testo estratto dal file originale
            If Not System.IO.Directory.Exists(directorypath_1) Then
                System.IO.Directory.CreateDirectory(directorypath_1)
            End If


            ' An existing subfolder is emptied only after a Yes. Files are deleted first, then
            ' each subfolder recursively. No jumps to proc_end and leaves everything unchanged.
            If Not System.IO.Directory.Exists(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim) Then

                System.IO.Directory.CreateDirectory(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim)

            Else

                If System.Windows.Forms.MessageBox.Show(discover_file_application("LE23_001", "The destination folder ") _
                    & vbLf & directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & vbLf _
                    & discover_file_application("LE23_002", "already exists, would you to replace its contents?") _
                    , discover_file_application("LE23_003", "WARNING!"), MessageBoxButtons.YesNo) <> _
                    Windows.Forms.DialogResult.Yes Then GoTo proc_end


                Try
                    Dim directoryTest As New DirectoryInfo(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim)
                    Dim Files As FileInfo() = directoryTest.GetFiles()
                    For Each file As FileInfo In Files
                        file.Delete()
                    Next

                    Dim folders As DirectoryInfo() = directoryTest.GetDirectories()
                    For Each folder As DirectoryInfo In folders
                        folder.Delete(True)
                    Next
                Catch
                    MessageBox.Show(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & " is empty or there is a problem with this folder." & discover_file_application("TACA2022002", "Length of the processing path"))
                    ' Me.Close does not leave this method, so Exit Sub stops the steps below after
                    ' this failure.
                    Me.Close()
                    Exit Sub
                End Try

            End If

            Dim path As String
            ' For example, folder C:\out and name novel1 give C:\out\novel1\novel1.txt.
            path = directorypath_1 & TextBox1.Text.Trim & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & ".txt"

            GC.Collect()

            If working_text_installed <> String.Empty Then
                ' The text was already segmented by an earlier pass, so the source kept in
                ' current_text_installed is segmented again from an empty accumulator.
                working_text_installed = String.Empty
            ElseIf blockopen = False Then
                ' A text that fitted in the box is taken from the box. Otherwise file_text is
                ' moved here and cleared, so afterwards Button4 can find the long text only in
                ' working_text_installed.
                current_text_installed = ContentTextBox.Text
            Else
                current_text_installed = file_text
                file_text = String.Empty
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' --------------------------------------------------------------------------------------
            ' qui trasforma 'current_text' con i rispettivi TAG segmentatori

            PanGu.Segment.Init()
            Dim currentParameters As PanGu.Match.MatchParameter = PanGu.Setting.PanGuSettings.Config.Parameters
            ' Inizializza_options writes to ma_options, so the clone must be assigned before that
            ' call runs.
            ma_options = PanGu.Setting.PanGuSettings.Config.MatchOptions.Clone()
            par = PanGu.Setting.PanGuSettings.Config.Parameters.Clone()
            Inizializza_options()

            Dim nuova_riga As String = String.Empty
            Dim easy___ As String
            ' Only the first 20 characters, after their leading blanks are removed, decide the
            ' mode. With 14 leading blanks the window still holds all of "<line>". With 15 blanks
            ' it holds only "<line", so the nLines mode is chosen.
            easy___ = Microsoft.VisualBasic.Left(current_text_installed, 20)
            easy___ = easy___.TrimStart

            ' per il segmentatore nLines
            Dim parag_empty_start_with As Boolean
            parag_empty_start_with = False

            TextBox0.Text = AppUtilities.Messages(425)  '"Apertura del file in corso..."
            TextBox0.Visible = True
            TextBox0.Refresh()

            ' verifica se inizia in modalita' lines "<line" 
            If Microsoft.VisualBasic.Left(easy___, 6) <> "<line>" Then
                ' True selects the nLines mode, where every line is segmented. False selects the
                ' tagged mode, where lines that start with <line> are copied unchanged and the
                ' other lines are segmented.
                parag_empty_start_with = True
            Else
                ' Primo segmentatore
                Dim array_line As String() = current_text_installed.Split(vbCr)
                For p As Integer = 0 To array_line.Length - 1

                    Dim line As String
                    line = array_line(p)
                    line = line.TrimStart

                    If Microsoft.VisualBasic.Left(line, 6) = "<line>" Then

                        working_text_installed = working_text_installed & line & Chr(13)

                    Else
                        ' --------------------------------------------------------------------------------------
                        ' qui trasforma 'line' con i rispettivi TAG segmentatori
                        nuova_riga = line

                        ' working_text_installed is passed as the second argument and afterwards
                        ' holds the accumulated output that is shown and written.
                        If AppUtilities.RetryCount = 2 Then
                            DatabaseInstaller.SegmentLine(nuova_riga, working_text_installed)
                        ElseIf AppUtilities.RetryCount = 1 Then
                            DatabaseInstaller.SegmentText(nuova_riga, working_text_installed)
                        End If

                        nuova_riga = String.Empty
                        ' --------------------------------------------------------------------------------------
                        working_text_installed = working_text_installed & Chr(13)
                    End If
                Next p
            End If

            ' segmentatore nLines

            If parag_empty_start_with = True Then

                Dim array_line As String() = current_text_installed.Split(vbCr)
                For p As Integer = 0 To array_line.Length - 1
                    Dim line As String
                    line = array_line(p)
                    line = line.TrimStart


                    ' --------------------------------------------------------------------------------------
                    ' qui trasforma 'line' con i rispettivi TAG segmentatori
                    nuova_riga = nuova_riga & line

                    If AppUtilities.RetryCount = 2 Then
                        DatabaseInstaller.SegmentLine(nuova_riga, working_text_installed)
                    ElseIf AppUtilities.RetryCount = 1 Then
                        DatabaseInstaller.SegmentText(nuova_riga, working_text_installed)
                    End If

                    nuova_riga = String.Empty
                    ' --------------------------------------------------------------------------------------

                    working_text_installed = working_text_installed & Chr(13)

                Next p
            End If

            ' --------------------------------------------------------------------------------------

            ContentTextBox.Text = String.Empty

            Dim success_len As Integer
            success_len = working_text_installed.Length

            ' decisione se continuare l'acquisizione del testo 
            If success_len < 4031248 Then
                ContentTextBox.Text = working_text_installed
                blockopen = False
            Else
                ContentTextBox.Text = Microsoft.VisualBasic.Left(working_text_installed, 30000000)


                MsgBox("*** WARNING: ***" & vbLf & "The loaded file exceeds the limits of TALTAC." & vbLf &
                                         "It is available with the identifier of the original resource the text in EXCEL, " & vbLf &
                                         "no limit to the size of the input file.")
                blockopen = True
            End If

            ContentTextBox.Refresh()

            Dim containername As String
            containername = String.Empty

            ' BatchSize records the mode: 2 for the tagged <line> mode and 1 for the nLines mode.
            If parag_empty_start_with = False Then
                AppUtilities.BatchSize = 2
            Else
                ' per il segmentatore  nLines
                AppUtilities.BatchSize = 1
            End If

            TextBox0.Text = String.Empty
            TextBox0.Visible = False
            TextBox0.Refresh()

            'chiude la clessidra
            Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Any code other than 1 to 4 leaves containername empty, so the question box shows no
            ' prompt.
            Select Case AppUtilities.FileTypeCode
                Case 1 'English
                    containername = "ASSIGN A DISCRETIONARY NAME TO THE PROCESSING TEXT"
                Case 2 'Italiano
                    containername = "ASSEGNARE UN NOME DISCREZIONALE AL TESTO DA ELABORARE"
                Case 3 'Francais
                    containername = "ATTRIBUEZ UN NOM DISCRÉTIONNAIRE AU TEXTE DE TRAITEMENT"
                Case 4 'Deutsch
                    containername = "WEISEN SIE EINEN BENANNT DISCRE ZU VERARBEITUNGS"
            End Select

            'Richiesta conferma di mantenimento
            Dim answer As Integer
            answer = MsgBox(containername, MsgBoxStyle.YesNo, Nothing)
            ' SelectedIndex is reset before the question, so No or an invalid first letter leaves
            ' it at 0.
            AppUtilities.SelectedIndex = 0

            If answer = vbYes Then
                ' Only one of the two radio buttons can be checked here, because id_corpus
                ' returned a non-empty choice.
                If RadioButton4.Checked = True Then
                    AppUtilities.ActiveProfile = "zh-CN"
                End If
                If RadioButton2.Checked = True Then
                    AppUtilities.ActiveProfile = "zh-TW"
                End If

                Dim controlchar As String
                controlchar = Microsoft.VisualBasic.Left(TextBox1.Text, 1)
                ' TextBox1 is not trimmed here, but the TextChanged handler already removed
                ' leading blanks, so this is the first character of the name. IsConnected True
                ' means that character is rejected.
                AppUtilities.TryParseByte(controlchar, AppUtilities.IsConnected)
                If AppUtilities.IsConnected = True Then
                    MsgBox(" The initial letter of the file name is not valid; this must not be followed by punctuation, eg period, comma, space ...")
                Else
                    If AppUtilities.RetryCount = 1 Then
                        AppUtilities.SelectedIndex = 1
                    Else
                        AppUtilities.SelectedIndex = 2
                    End If

                    AppUtilities.DatabaseFilePath = String.Empty
                    AppUtilities.DatabaseFilePath = path
                    ' The writer below opens in append mode, so an older file of the same name is
                    ' deleted first to keep its contents out of the new file.
                    If File.Exists(AppUtilities.DatabaseFilePath) Then
                        File.Delete(AppUtilities.DatabaseFilePath)
                    End If

                    Try
                        ' Encoding.UTF8 makes the new file start with a byte-order mark.
                        Using sw1 As New System.IO.StreamWriter(path, True, System.Text.Encoding.UTF8)
                            sw1.Write(working_text_installed)
                            sw1.Close()
                            sw1.Dispose()
                        End Using
                    Catch ex As Exception
                        ' On a write failure SelectedIndex and DatabaseFilePath are reset so no
                        ' output is recorded, and the form stays open for another attempt.
                        MessageBox.Show("Cannot open or overwrite log file. " & ex.Message)
                        AppUtilities.SelectedIndex = 0
                        AppUtilities.DatabaseFilePath = String.Empty
                        Exit Sub
                    End Try

                    Me.Close()
                    MyBase.Dispose()
                End If

            End If

        Else
            ' This branch is reached for an empty or rejected name or a missing corpus choice.
            ' Label5 flags the missing choice and TextBox0 shows the name's reason.
            System.Media.SystemSounds.Exclamation.Play()
            If myboo = String.Empty Then
                Label5.Visible = True
            End If
            If TextBox1.Text.Trim.Length = 0 OrElse test_latin <> String.Empty Then
                TextBox0.Text = discover_file_application("UTF", "ATTENZIONE! ") & test_latin
                TextBox0.Visible = True
            End If
        End If

' Target for a No on overwrite and for a failed debug-mode size check. Both leave the fields as
' they were.
proc_end:

    End Sub

    ''' <summary>
    ''' Sets the matching flags on the cloned options, not on the shared PanGu configuration object.
    ''' </summary>
    Private Sub Inizializza_options()
        ma_options.FilterStopWords = True
        ma_options.MultiDimensionality = True
        ma_options.TraditionalChineseEnabled = False
        ma_options.OutputSimplifiedTraditional = False
    End Sub

    ''' <summary>
    ''' Clears IsConnected and PendingText before the check so that a result left by an earlier call
    ''' cannot be mistaken for this one.
    ''' </summary>
    Private Function discover_file_system(ByVal name As String) As String
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty
        AppUtilities.DetectDelimiter(name, AppUtilities.PendingText, AppUtilities.IsConnected)
        If AppUtilities.IsConnected Then
            discover_file_system = " (" & AppUtilities.PendingText & ")"
        Else
            discover_file_system = String.Empty
        End If
    End Function

    ''' <summary>
    ''' Closes the form without writing anything. Its caption is the file-format hint set in Load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        TextBox0.Visible = False
        Me.Close()

    End Sub
    ''' <summary>
    ''' Second Load handler. My.Forms.MainWindow returns the default instance of that form, creating
    ''' it if none exists, and its icon is reused here.
    ''' </summary>
    Private Sub Form2_LoadB(sender As Object, e As EventArgs) Handles Me.Load
        TextBox0.Visible = False
        Me.Icon = My.Forms.MainWindow.Icon
    End Sub

    ''' <summary>
    ''' Validates the name on every keystroke: a rejected name turns the box yellow, plays a sound
    ''' and shows the reason in TextBox0.
    ''' </summary>
    Private Sub TextBox_01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        AppUtilities.IsConnected = False
        AppUtilities.PendingText = "MC_processing"

        AppUtilities.DetectDelimiter(TextBox1.Text, AppUtilities.PendingText, AppUtilities.IsConnected)

        ' ottieni lo stato validante - invalidante la stringa inserita 
        Dim messaggio As String
        messaggio = AppUtilities.PendingText


        If AppUtilities.IsConnected Then
            TextBox0.Visible = True
            TextBox0.Text = discover_file_application("UTF", "ATTENZIONE! ") & messaggio
            TextBox1.BackColor = Color.Yellow
            System.Media.SystemSounds.Exclamation.Play()
        Else
            TextBox0.Visible = False
            TextBox1.BackColor = Color.White

        End If

        ' Only leading blanks are removed, and Text is assigned only when there are some, so a
        ' blank typed at the end (before a second word) stays and the caret keeps its place.
        ' Assigning Text raises the event again; the second pass finds no leading blank.
        If TextBox1.Text <> LTrim(TextBox1.Text) Then TextBox1.Text = LTrim(TextBox1.Text)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, and either way a choice now exists, so the
    ''' missing-choice label is hidden.
    ''' </summary>
    Private Sub RadioButton_04_LabelCambiati(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged

        Label5.Visible = False

    End Sub

    Private Sub RadioButton_02_LabelCambiati(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged

        Label5.Visible = False

    End Sub

    ''' <summary>
    ''' Returns True when the processed text counts at most 20000 bytes in ASCII. ASCII encoding
    ''' counts each non-ASCII character as one replacement byte, so 20,000 characters pass and
    ''' 20,001 fail. The box is counted when blockopen is False, and file_text otherwise.
    ''' </summary>
    Private Function test_rows_and_chars() As Boolean

        If blockopen = False Then
            Dim encoding1 As System.Text.Encoding = System.Text.Encoding.ASCII
            Dim extracted_chars1 As Int32 = encoding1.GetByteCount(ContentTextBox.Text)
            If extracted_chars1 > 20000 Then
                test_rows_and_chars = False
            Else
                test_rows_and_chars = True
            End If
        Else
            Dim encoding1 As System.Text.Encoding = System.Text.Encoding.ASCII
            Dim extracted_chars1 As Int32 = encoding1.GetByteCount(file_text)
            If extracted_chars1 > 20000 Then
                test_rows_and_chars = False
            Else
                test_rows_and_chars = True
            End If

        End If

    End Function

    ''' <summary>
    ''' A chosen folder whose last seven characters are "RESULTS" is refused and the folder box is
    ''' emptied. Cancelling keeps the previous folder.
    ''' </summary>
    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click

        Dim fd As System.Windows.Forms.FolderBrowserDialog
        fd = New System.Windows.Forms.FolderBrowserDialog()

        fd.ShowNewFolderButton = True

        If fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim selectedPath As String
            selectedPath = fd.SelectedPath

            If Microsoft.VisualBasic.Right(selectedPath, 7) = "RESULTS" Then
                FolderTextBox.Text = String.Empty
                MsgBox("Warning: the 'output' folder can not be accessed. ⇓")

            Else
                FolderTextBox.Text = selectedPath
            End If

        Else
            MsgBox("No selection has been performed!")
        End If

    End Sub

    ''' <summary>
    ''' Writes the text without segmenting and keeps the form open. Unlike Button3 it checks the
    ''' first letter first, skips the FileExistsInDatabase and "CORPUS ALL" checks, and needs no
    ''' corpus choice.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If ContentTextBox.Text.Trim = String.Empty And blockopen = False Then MsgBox("No text file is loaded in the display window, intended for the analysis. Therefore, it is not possible to proceed with the procedure.") : Exit Sub

        If Microsoft.VisualBasic.Right(FolderTextBox.Text, 7) = "RESULTS" Or FolderTextBox.Text = String.Empty Then
            MsgBox("The destination directory must not be empty or contain references to 'RESOURCES' directory.")
            Exit Sub
        End If

        Dim controlchar As String
        controlchar = Microsoft.VisualBasic.Left(TextBox1.Text, 1)
        AppUtilities.TryParseByte(controlchar, AppUtilities.IsConnected)
        If AppUtilities.IsConnected = True Then
            MsgBox(" The initial letter of the file name is not valid; this must not be followed by punctuation, eg period, comma, space ...")
            Exit Sub
        End If

        AppUtilities.PendingText = "MC_processing"
        Dim name As String = TextBox1.Text.Trim
        AppUtilities.DetectDelimiter(name, AppUtilities.PendingText, AppUtilities.IsConnected)
        Dim mycontrol As String = Nothing

        If AppUtilities.IsConnected = True Then
            mycontrol = UCase(AppUtilities.PendingText) '"NOME FILE NON VALIDO"
            MsgBox("WARNING! " & mycontrol)
            Exit Sub
        End If

        If Len(TextBox1.Text.Trim) > 25 Then
            MsgBox("WARNING!  It is allowed only 25 characters.")
            Exit Sub
        End If

        If TextBox1.Text.Trim = String.Empty Then
            MsgBox("WARNING! An empty string is not allowed as a name of the folder.")
            Exit Sub
        Else
            If Len(TextBox1.Text.Trim) < 3 Then
                MsgBox("WARNING! Some characters must be typed.")
                Exit Sub
            End If
        End If

        Dim test_latin As String
        test_latin = discover_file_system(TextBox1.Text.Trim)

        '---------------------------------------------------------------------------------
        ' invio al doppio processo sullo stesso file
        '---------------------------------------------------------------------------------

        If TextBox1.Text.Trim.Length > 0 AndAlso test_latin = String.Empty Then

            ' The subfolder is created or emptied below exactly as in Button3_Click_1.
            Dim directorypath_1 As String = FolderTextBox.Text & System.IO.Path.DirectorySeparatorChar

            ' crea la directory dove viene inserito il testo estratto dal file originale
            If Not System.IO.Directory.Exists(directorypath_1) Then
                System.IO.Directory.CreateDirectory(directorypath_1)
            End If

            If Not System.IO.Directory.Exists(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim) Then

                System.IO.Directory.CreateDirectory(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim)

            Else

                If System.Windows.Forms.MessageBox.Show(discover_file_application("LE23_001", "The destination folder ") _
                    & vbLf & directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & vbLf _
                    & discover_file_application("LE23_002", "already exists, would you to replace its contents?") _
                    , discover_file_application("LE23_003", "WARNING!"), MessageBoxButtons.YesNo) <> _
                    Windows.Forms.DialogResult.Yes Then GoTo proc_end


                Try
                    Dim directoryTest As New DirectoryInfo(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim)
                    Dim Files As FileInfo() = directoryTest.GetFiles()
                    For Each file As FileInfo In Files
                        file.Delete()
                    Next

                    Dim folders As DirectoryInfo() = directoryTest.GetDirectories()
                    For Each folder As DirectoryInfo In folders
                        folder.Delete(True)
                    Next
                Catch
                    MessageBox.Show(directorypath_1 & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & " is empty or there is a problem with this folder." & discover_file_application("TACA2022002", "Length of the processing path"))
                    Me.Close()
                    Exit Sub
                End Try


            End If

            Dim path As String
            path = directorypath_1 & TextBox1.Text.Trim & System.IO.Path.DirectorySeparatorChar & TextBox1.Text.Trim & ".txt"

            GC.Collect()

            'Apertura file di output
            Try

                ' The subfolder was just created or emptied, and a failed delete exits earlier, so
                ' append mode starts a new file here.
                Using sw1 As New System.IO.StreamWriter(path, True, System.Text.Encoding.UTF8)

                    ' The box text is written when it holds the text, and after a Button3 pass
                    ' that may be the segmented output. Otherwise the segmented text is preferred
                    ' to file_text, which Button3 clears once it has used it.
                    If blockopen = False Then

                        sw1.Write(ContentTextBox.Text)

                    Else
                        If working_text_installed <> String.Empty Then
                            sw1.Write(working_text_installed)
                        Else
                            sw1.Write(file_text)
                        End If

                    End If
                    'Chiusura
                    sw1.Close()
                    ' The writer is closed before the confirmation is shown, so the file is
                    ' complete when the user sees it.
                    MessageBox.Show(AppUtilities.Messages(1709))
                End Using

            Catch ex As Exception
                MessageBox.Show("Cannot open or overwrite log file. " & ex.Message)
            End Try

        Else
            System.Media.SystemSounds.Exclamation.Play()
            If TextBox1.Text.Trim.Length = 0 OrElse test_latin <> String.Empty Then
                TextBox0.Text = discover_file_application("UTF", "ATTENZIONE! ") & test_latin
                TextBox0.Visible = True
            End If
        End If

proc_end:

    End Sub

    ''' <summary>
    ''' Opens the help topic for this form through AppUtilities, with this form as the owner.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Call AppUtilities.ShowHelpTopic("GoArgomenti.aspx?R=taal&U=taac_t&P=10", Me)

    End Sub

End Class
