Imports System.IO
Imports System.Globalization
Imports System.Xml
Imports System.Text
Imports SautinSoft

''' <summary>
''' Form whose handlers share the extracted text through Master_Text and Text_OK. Get_File must run
''' before either save handler has text to write. Two methods, Tag_Authors_Load and Init_System,
''' both handle Load.
''' </summary>
Public NotInheritable Class DocumentForm

    ''' <summary>
    ''' Disposes the form as soon as it has closed, so this instance cannot be shown again after any
    ''' of the Close calls below.
    ''' </summary>
    Private Sub NForm1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub NForm1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private stringToRead As String
    Private LIST_Feed() As Integer
    ''' <summary>
    ''' Full plain text of the last file read by Get_File. The save handlers write it instead of
    ''' ContentBox whenever Text_OK is True.
    ''' </summary>
    Private Master_Text As String
    ''' <summary>
    ''' True when the extracted text was too long to put into ContentBox (4031248 characters or
    ''' more). It then redirects both saves and ChkTextCodeLenght to Master_Text.
    ''' </summary>
    Private Text_OK As Boolean = False
    ''' <summary>
    ''' Category names offered in EntryCombo. It holds 41 slots, but only indices 0 to 38 are
    ''' loaded, so the two trailing Nothing slots never reach the combo.
    ''' </summary>
    Dim strNothing() As String

    Private Sub Tag_Authors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTexts As String = Nothing
        ' Clears the calibration flag so that the sample check in Write_on_files can warn again
        ' for this form instance.
        AppUtilities.IsCalibrated = False
        ' Local_Language reads from this resource manager, so it must be assigned before any
        ' Local_Language call further down.
        AppUtilities.Resources = New System.Resources.ResourceManager("Lexicon", GetType(MainForm3).Assembly)
        ' Registers and locks the license for the UI control library that supplies EntryCombo, its
        ' list items and NTooltip1, before those controls are filled.
        Dim nlic As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(nlic)
        Nevron.NLicenseManager.Instance.LockLicense = True

        Me.OpenFileDialog1.Multiselect = False
        ' Scales the grid's top offset to the screen height, using 50 pixels at 1080. For example,
        ' a 720-pixel-high screen gives CInt(50 * 720 / 1080) = CInt(33.33) = 33.
        Dim wd_SCREEN As Integer = Screen.PrimaryScreen.Bounds.Height
        If Not AppUtilities.IsSorted Then
            Me.GridPanel.Top = CInt(wd_SCREEN * 50 / 1080)
            ' Outside sorted mode the form loses two save-button heights of space.
            Me.Height = Me.Height - (Me.SaveButton.Height * 2)
        End If
        '....................... OPEN
        If AppUtilities.IsSorted Then
            AppUtilities.IsCalibrated = False
            ' In sorted mode the main panel is used and the grid is hidden. The other branch does
            ' the reverse by hiding MainPanel.
            Me.GridPanel.Visible = False
            Me.StatusLabel.Text = Local_Language("Please, first add your texts and files", "prima aggiungere testi e files")
            Me.PathLabel.Text = AppUtilities.Messages(463) & "  :"
            ' Lower-cases message 248 and then title-cases it with the current culture. For
            ' example, "TEXT FOLDER" becomes "Text Folder".
            Dim ENTrans As CultureInfo = CultureInfo.CurrentCulture
            Dim ITTrans As TextInfo = ENTrans.TextInfo
            Dim ITlower As String = LCase(AppUtilities.Messages(248))
            Me.FolderLabel.Text = ITTrans.ToTitleCase(ITlower)
            Me.CategoryHintLabel.Text = Local_Language("<<Next Step>>", "<<Prossimo Step>>")
            Me.NameLabel.Text = Local_Language("Name of the new folder (max 25 characters)", "Nome della nuova cartella (max 25 caratteri)")
            Me.UnitGroup.Text = Local_Language("<<Choose the text unit>>", "<<Prossimo Step>>")
            Me.CloseButton.Text = Local_Language("CLOSE", "CHIUDI")
            Me.LineRadio.Text = Local_Language("LINE", "RIGA")
            Me.PhraseRadio.Text = Local_Language("PHRASE", "FRASE")
            Me.ParagraphRadio.Text = Local_Language("PARAGRAPH", "PARAGRAFO")
            Me.TextRadio.Text = Local_Language("TEXT", "TESTO")
            Me.PageRadio.Text = Local_Language("PAGE", "PAGINA")
            Me.DataRadio.Text = Local_Language("DATA", "DATI")
            Dim wordSaveFILE As String = String.Empty
            Dim strCATEGORY As String = String.Empty
            ' Codes 1 to 4 select Italian, English, French and Spanish captions; any other code
            ' falls back to the Italian set.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    Me.lblNoOfPages.Text = "No pagine"
                    Me.lblFormatSaving.Text = "Forma di salvataggio"
                    wordSaveFILE = "ITALIANO"
                    strCATEGORY = "categoria"
                    Me.SaveButton.Text = "SALVA"
                    Me.TextLabel.Text = "Testo"
                Case 2
                    Me.lblNoOfPages.Text = "No pages"
                    Me.lblFormatSaving.Text = "Type of saving"
                    wordSaveFILE = "ENGLISH"
                    strCATEGORY = "category"
                    Me.SaveButton.Text = "SAVE"
                    Me.TextLabel.Text = "Text"
                Case 3
                    Me.lblNoOfPages.Text = "Nombre de pages"
                    Me.lblFormatSaving.Text = "Format de sauvegrader"
                    wordSaveFILE = "FRENCH"
                    strCATEGORY = "catégorie"
                    Me.SaveButton.Text = "SAUVEGARDER"
                    Me.TextLabel.Text = "Texte"
                Case 4
                    Me.lblNoOfPages.Text = "Nummero de paginas"
                    Me.lblFormatSaving.Text = "Formato de generacion"
                    wordSaveFILE = "SPANISH"
                    strCATEGORY = "categoría"
                    Me.SaveButton.Text = "GUARDAR"
                    Me.TextLabel.Text = "Testo"
                Case Else
                    Me.lblNoOfPages.Text = "No pagine"
                    Me.lblFormatSaving.Text = "Forma di salvataggio"
                    wordSaveFILE = "ITALIANO"
                    strCATEGORY = "categoria"
                    Me.SaveButton.Text = "SALVA"
                    Me.TextLabel.Text = "Testo"
            End Select
            Me.SaveFolderButton.Text = AppUtilities.Messages(1288)    'RESULTS             "Go back"
            Me.Text = UCase(wordSaveFILE)
            Me.lblNoOfPages.Text = Me.lblNoOfPages.Text & " : " & strCATEGORY
            ' Index 0 ("AUTHORS") is the entry that GetTypeOfdUnit treats as "no unit chosen" when
            ' the category radio is checked.
            strNothing = {"AUTHORS", "TITLE", "YEAR", "SOURCE", "GENDER", "AGE", "BY_TEXT", "TOPIC", "LANGUAGE", "COUNTRY", "CITY", "REGION", "PUBLISHER", "JOURNAL", "SECTION", "CHAPTER", "INTERVIEWER", "RESEARCHER", "STUDENT", "SUPERVISOR", "BY_REC", "PARTY", "BY_SEQUENCE", "DATE", "MONTH", "WEEK", "DAY", "PERIOD", "GROUP", "ROLE", "PROFESSION", "EDUCATION", "STATUS", "GENRE", "CATEGORY", "SUBJECT", "KEYWORD", "META_DATA", "OTHER", Nothing, Nothing}

            ' Loads only the 39 named entries, 0 to 38, so ToString is never called on the Nothing
            ' slots.
            For i As Integer = 0 To 38
                Dim itm As New Nevron.UI.WinForm.Controls.NListBoxItem
                itm.Text = strNothing(i).ToString
                Me.EntryCombo.Items.Add(itm)
            Next
            ' Starts the combo on AUTHORS, which leaves no unit chosen until the user picks
            ' another category or a radio.
            Me.EntryCombo.SelectedIndex = 0
            Me.CategoryRadio.Text = Local_Language("AUTHOR", "AUTORE")
        Else
            ' Outside sorted mode only the grid part of the form is shown.
            Me.MainPanel.Visible = False
        End If
        '.................................
        'OPEN FILE ..................

        Select Case AppUtilities.FileTypeCode
            ' For codes other than 1 to 4, strTexts stays Nothing and the label shows message 1403
            ' alone.
            Case 1
                strTexts = UCase("TESTI")
            Case 2
                strTexts = UCase("TEXTS")
            Case 3
                strTexts = UCase("TEXTES")
            Case 4
                strTexts = UCase("TEXTOS")
        End Select
        Me.NLabel1.Text = UCase(AppUtilities.Messages(1403)) & strTexts
        '....... FILL UP THE DATA GRID WITH ALL THE COMPONENTS PRESENT ON CORPUS / A FILE

        Dim xmlDoc1 As New XmlDocument
        ' ReadXml infers a DataSet from the XML resource string, and its first table becomes the
        ' grid's data source. The grid is then sorted on that table's first column.
        xmlDoc1.LoadXml(Resources2.ResourceString01)

        Dim xmlReader1 As XmlNodeReader
        xmlReader1 = New XmlNodeReader(xmlDoc1)
        Dim dsTables As New DataSet()
        dsTables.ReadXml(xmlReader1)
        Me.EntryGrid.DataSource = dsTables.Tables(0)

        Me.EntryGrid.Sort(Me.EntryGrid.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        ' Sets the width of the fourth data column, before the icon column is inserted and shifts
        ' every index by one.
        Me.EntryGrid.Columns(3).Width = 2000

        ' Assumes the resource yields at least one row. Row 0 would otherwise be an out-of-range
        ' index.
        Me.EntryGrid.Rows(0).Selected = False

        Dim NewC As DataGridViewImageColumn = New DataGridViewImageColumn

        NewC.Name = "COL_1"
        NewC.HeaderText = String.Empty
        NewC.ValuesAreIcons = True
        ' Inserting the unbound icon column at position 0 moves the bound columns right. From here
        ' on, Cells(1) is the file-type column and Cells(2) is the name column.
        Me.EntryGrid.Columns.Insert(0, NewC)
        Me.EntryGrid.Columns(0).Width = 30

        ' Gives each row a bold type cell and an icon chosen by its type. A row is highlighted
        ' when its type matches the current language code: XML for 1, RTF for 2, DOC for 3, DOCX
        ' for 4.
        For i As Integer = 0 To Me.EntryGrid.Rows.Count - 1
            Dim fr As String = Me.EntryGrid.Rows(i).Cells(1).Value.ToString
            Me.EntryGrid.Rows(i).Cells(1).Style.Font = New Drawing.Font("Helvetica Neue", 9.0F, FontStyle.Bold)
            Select Case UCase(fr)
                Case "TXT"
                    Dim os As Icon = Resources2.ResourceIcon02
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "XML"
                    Dim os As Icon = Resources2.ResourceIcon05
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                    If AppUtilities.FileTypeCode = 1 Then
                        Me.EntryGrid.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                    End If
                Case "PDF"
                    Dim os As Icon = Resources2.ResourceIcon01
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "DOCX"
                    Dim os As Icon = Resources2.ResourceIcon03
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                    If AppUtilities.FileTypeCode = 4 Then
                        Me.EntryGrid.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                    End If
                Case "DOC"
                    Dim os As Icon = Resources2.ResourceIcon04
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                    If AppUtilities.FileTypeCode = 3 Then
                        Me.EntryGrid.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                    End If
                Case "RTF"
                    Dim os As Icon = Resources2.ResourceIcon06
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                    If AppUtilities.FileTypeCode = 2 Then
                        Me.EntryGrid.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                    End If
                Case "CSV"
                    Dim os As Icon = Resources2.ResourceIcon09
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "EXE"
                    Dim os As Icon = Resources2.ResourceIcon08
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                    Dim fn As String = Me.EntryGrid.Rows(i).Cells(2).Value.ToString
                    fn = fn
            End Select

        Next

        If Not AppUtilities.IsSorted Then
            ' Reads the Setup value under the current user's software key. If the value is missing
            ' (Nothing) or is anything other than "Done", the license dialog is shown modally
            ' before loading finishes.
            Dim strGET_PATH_ As String = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\GALLEFEN", "Setup", Nothing))
            If strGET_PATH_ <> "Done" Then
                Dim SetupResources = New LicenseForm()
                SetupResources.ShowDialog()
            End If
        End If
        ' Italian caption for code 1 and for unknown codes; "Add" for codes 2 to 4.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.FolderButton.Text = "Aggiungi"
            Case 2
                Me.FolderButton.Text = "Add"
            Case 3
                Me.FolderButton.Text = "Add"
            Case 4
                Me.FolderButton.Text = "Add"
            Case Else
                Me.FolderButton.Text = "Aggiungi"
        End Select
    End Sub
    ''' <summary>
    ''' Ignores header clicks (RowIndex -1). It copies the clicked row's type and name into
    ''' Labels(19) and Labels(20), then asks for confirmation. Yes sets LastErrorCode 55 and closes
    ''' the form; a PDF row also sets profile "PDF", RetryCount 7 and IsSyncing first. No clears
    ''' those three values.
    ''' </summary>
    Private Sub Tag_Authors_Grid(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntryGrid.CellClick
        Dim Answer As Object
        If e.RowIndex < 0 Then Exit Sub
        AppUtilities.Labels(19) = EntryGrid.CurrentRow.Cells(1).Value.ToString
        AppUtilities.Labels(20) = EntryGrid.CurrentRow.Cells(2).Value.ToString
        Answer = MsgBox(AppUtilities.Messages(296) & " " & UCase(AppUtilities.Labels(20)) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GALLEFEN")
        If Answer = MsgBoxResult.Yes Then
            If AppUtilities.Labels(19) = "PDF" Then
                AppUtilities.ActiveProfile = "PDF"
                AppUtilities.RetryCount = 7
                AppUtilities.IsSyncing = True
            End If
            AppUtilities.LastErrorCode = 55
            Me.Close()
        Else
            AppUtilities.ActiveProfile = String.Empty
            AppUtilities.RetryCount = 0
            AppUtilities.IsSyncing = False
        End If
    End Sub
    ''' <summary>
    ''' Runs after a column-header click, which re-sorts the bound grid. Icons in the unbound COL_1
    ''' column are assigned again from each row's type. The language-based row colours from Load are
    ''' not re-applied here.
    ''' </summary>
    Private Sub Tag_Authors_Grid_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles EntryGrid.ColumnHeaderMouseClick
        For i As Integer = 0 To Me.EntryGrid.Rows.Count - 1
            Dim fr As String = Me.EntryGrid.Rows(i).Cells(1).Value.ToString
            Me.EntryGrid.Rows(i).Cells(1).Style.Font = New Drawing.Font("Helvetica Neue", 9.0F, FontStyle.Bold)
            Select Case UCase(fr)
                Case "TXT"
                    Dim os As Icon = Resources2.ResourceIcon02
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "XML"
                    Dim os As Icon = Resources2.ResourceIcon05
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "PDF"
                    Dim os As Icon = Resources2.ResourceIcon01
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "DOCX"
                    Dim os As Icon = Resources2.ResourceIcon03
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "DOC"
                    Dim os As Icon = Resources2.ResourceIcon04
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "RTF"
                    Dim os As Icon = Resources2.ResourceIcon06
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "CSV"
                    Dim os As Icon = Resources2.ResourceIcon09
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
                Case "EXE"
                    Dim os As Icon = Resources2.ResourceIcon08
                    Me.EntryGrid.Rows(i).Cells("COL_1").Value = CType(os, Object)
            End Select

        Next
    End Sub
    ''' <summary>
    ''' Reads the chosen file into Master_Text. The branch depends on the extension, compared in
    ''' upper case. It then cleans the text on request, applies the size limits and either shows the
    ''' text in ContentBox or raises Text_OK.
    ''' </summary>
    Private Sub Get_File(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetFileButton.Click
        'SELECT THE TEXT FILE TO TAG
        Me.OpenFileDialog1.Filter = Local_Language("Documents", "Documenti") & " (*.TXT;*.RTF;*.DOC;*.DOCX;*.PDF;*.CSV)|*.TXT;*.RTF;*.DOC;*.DOCX;*.PDF;*.CSV|TXT files (*.TXT)|*.TXT|RTF files (*.RTF)|*.RTF|DOC files (*.DOC)|*.DOC|DOCX files (*.DOCX)|*.DOCX|All files (*.*)|*.*"
        Me.OpenFileDialog1.FileName = String.Empty
        Dim filePath As String
        Dim extension As String
        Dim strT As String
        Dim pdfReader As PdfFocus
        Dim stringTest As String
        Dim MyRTB As RichTextBox
        ' On Cancel nothing changes, and the previous text and path stay in place.
        If Me.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.PathBox.Text = Me.OpenFileDialog1.FileName
            Me.PathBox.Refresh()
            Me.ContentBox.Text = String.Empty
            Me.ContentBox.BackColor = Color.White
            Me.ContentBox.Refresh()

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            ' Resets the shared text state, so a failed extraction leaves Master_Text empty and
            ' Text_OK False.
            Master_Text = String.Empty
            Text_OK = False
            extension = String.Empty
            filePath = OpenFileDialog1.FileName
            extension = System.IO.Path.GetExtension(filePath)
            'always use Path.GetExtension() to avoid IndexOf() errors

            If extension.ToUpper() = ".DOC" OrElse extension.ToUpper() = ".DOCX" Then
                ' Tries the Word document library first. On any exception it falls back to
                ' TextExtractor. If that also throws, the user gets a message and Master_Text
                ' stays empty.
                Try
                    Dim wordFile As New Syncfusion.DocIO.DLS.WordDocument(filePath)
                    Me.StatusLabel.Text = AppUtilities.Messages(425)
                    Me.StatusLabel.Visible = True
                    Me.StatusLabel.Refresh()
                    Master_Text = wordFile.GetText()
                Catch ex As Exception
                    Try
                        Dim extrctr = New Code7248.word_reader.TextExtractor(filePath)
                        Master_Text = extrctr.ExtractText()
                    Catch ex2 As Exception
                        MessageBox.Show(filePath + " " + Local_Language("Cannot read at this time.", "Can't read the document at this time.") + vbCrLf + vbCrLf + ex2.Message)
                    End Try
                End Try

            ElseIf extension.ToUpper() = ".PDF" Then

                ' The PDF component is configured and the file opened before the Try, so a failure
                ' in OpenPdf is not caught by the Catch below.
                pdfReader = New PdfFocus
                pdfReader.Serial = "YOUR-PDFFOCUS-SERIAL"

                ' Then, open PDF file
                pdfReader.OpenPdf(filePath)
                Try
                    Me.StatusLabel.Text = AppUtilities.Messages(425)
                    Me.StatusLabel.Visible = True
                    Me.StatusLabel.Refresh()
                    ' Check count of pages.
                    If pdfReader.PageCount > 0 Then

                        ' An empty ToText result is treated as a PDF with no extractable text, and
                        ' loading stops with a message.
                        stringTest = pdfReader.ToText()

                        If stringTest = String.Empty Then
                            MsgBox("Don't recognize this file ! May be it is not a text file")
                            Me.StatusLabel.Text = String.Empty
                            Exit Sub
                        Else
                            Master_Text = stringTest
                        End If
                    Else
                        MsgBox("Cannot read this PDF file.")
                        Exit Sub
                    End If
                Catch
                    ' Any failure while reading the pages leaves Master_Text empty. The empty text
                    ' then passes through the remaining checks.
                    Master_Text = String.Empty
                    MsgBox("Cannot read this PDF file.")
                End Try
            ElseIf extension.ToUpper() = ".RTF" Then
                ' An unshown RichTextBox converts the raw RTF markup into plain text through its
                ' Text property. Any read or parse error leaves Master_Text empty.
                MyRTB = New RichTextBox
                Dim MyRTBText As String
                Try
                    Me.StatusLabel.Text = AppUtilities.Messages(425)
                    Me.StatusLabel.Visible = True
                    Me.StatusLabel.Refresh()
                    MyRTBText = System.IO.File.ReadAllText(filePath)
                    MyRTB.Rtf = MyRTBText
                    Master_Text = MyRTB.Text
                Catch
                    Master_Text = String.Empty
                End Try
            ElseIf extension.ToUpper() = ".CSV" Then

                Me.StatusLabel.Text = AppUtilities.Messages(425)
                Me.StatusLabel.Visible = True
                Me.StatusLabel.Refresh()
                ' A CSV file is read whole with Encoding.Default, and its content is kept as is.
                Using strmRdr As New System.IO.StreamReader(filePath, System.Text.Encoding.Default)
                    Master_Text = strmRdr.ReadToEnd()
                End Using
            End If
            ' Prompts when the text contains U+FFFD (the replacement character), a semicolon (Chr
            ' 59) or a carriage return (Chr 13). Answering Yes removes only the U+FFFD characters;
            ' semicolons and carriage returns stay. No clears the path and stops, but Master_Text
            ' keeps the text.
            If Master_Text.IndexOf(ChrW(&HFFFD)) > -1 Or Master_Text.IndexOf(Chr(59)) > -1 Or Master_Text.IndexOf(Chr(13)) > -1 Then
                Dim ans As DialogResult
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        strT = "OK per rimuovere questi caratteri non riconosciuti ?"
                    Case 2
                        strT = "OK for removing the NOT RECOGNIZED characters ?"
                    Case 3
                        strT = "OK for removing the NOT RECOGNIZED characters ?"
                    Case 4
                        strT = "OK for removing the NOT RECOGNIZED characters ?"
                    Case Else
                        strT = "OK per rimuovere questi caratteri non riconosciuti ?"
                End Select
                ans = MessageBox.Show(strT, "Unrecognized characters", MessageBoxButtons.YesNo)
                If ans = DialogResult.Yes Then
                    Master_Text = Master_Text.Replace(ChrW(&HFFFD), String.Empty)

                Else
                    Me.PathBox.Text = String.Empty
                    Me.StatusLabel.Text = String.Empty
                    Me.StatusLabel.Visible = False
                    Me.StatusLabel.Refresh()
                    Exit Sub
                End If
            End If

            ' CheckSizeLimit judges the length in characters, and a False result abandons the load
            ' with Text_OK False.
            Dim LMV_Str_E As Long = Master_Text.Length
            If Not AppUtilities.CheckSizeLimit(LMV_Str_E) Then
                Text_OK = False
                Me.StatusLabel.Text = String.Empty
                Exit Sub
            End If

            ' Shorter text goes into ContentBox and saves read it from there. Text of 4031248
            ' characters or more leaves the box empty (it was cleared above) and sets Text_OK, so
            ' saves write Master_Text.
            Dim u As Integer = Master_Text.Length
            If u < 4031248 Then
                Me.ContentBox.Text = Master_Text
            Else
                Text_OK = True
                ' In debug mode ChkTextCodeLenght measures Master_Text. For plain ASCII text that
                ' count equals the character count, so text this long exceeds 20000 and the load
                ' is refused with Text_OK reset.
                If AppUtilities.IsDebugMode Then
                    If ChkTextCodeLenght() Then
                        MsgBox("This is a BIG file . I cant show all its text in the Panel text BOX.")
                        Me.ContentBox.BackColor = Color.LightGreen
                    Else
                        MessageBox.Show(Local_Language("The text is too long for this version.", "Il testo e' troppo lungo per questa versione."), "Sorry but ... !")
                        Me.StatusLabel.Text = String.Empty
                        Text_OK = False
                        Exit Sub
                    End If
                End If
                MsgBox("This is a BIG file . I cant show all its text in the Panel text BOX.")
                Me.ContentBox.BackColor = Color.LightGreen
                Text_OK = True

            End If
            ' Defaults the save folder to the source file's directory, which the user can change
            ' with FolderButton.
            Me.PathBox.Text = Me.OpenFileDialog1.FileName
            Me.FolderBox.Text = System.IO.Path.GetDirectoryName(Me.PathBox.Text)
            Me.StatusLabel.Text = String.Empty
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Me.TipButton.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the English text itself as the resource key and looks it up for
    ''' AppUtilities.CurrentCulture. If the lookup throws, the second argument is returned instead.
    ''' </summary>
    Private Function Local_Language(ByVal en As String, ByVal it As String) As String
        Dim mytext__ As String
        Try
            mytext__ = AppUtilities.Resources.GetString(en, AppUtilities.CurrentCulture)
        Catch
            mytext__ = it
        End Try
        Return mytext__
    End Function

    ''' <summary>
    ''' Maps the checked radio to a unit code. With the category radio checked, index 0 (AUTHORS)
    ''' gives an empty string and any other entry gives "BY_CHARS". No checked radio also gives an
    ''' empty string, which Write_on_files treats as missing input.
    ''' </summary>
    Private Function GetTypeOfdUnit() As String
        Dim pattinfo As String
        If LineRadio.Checked = True Then
            pattinfo = "BY_LINE"
        ElseIf PhraseRadio.Checked = True Then
            pattinfo = "BY_PHRASE"
        ElseIf ParagraphRadio.Checked = True Then
            pattinfo = "BY_PARAGRAPH"
        ElseIf TextRadio.Checked = True Then
            pattinfo = "BY_TEXT"
        ElseIf PageRadio.Checked = True Then
            pattinfo = "BY_PAGE"
        ElseIf DataRadio.Checked = True Then
            pattinfo = "BY_DATA"
        ElseIf CategoryRadio.Checked = True Then
            If EntryCombo.SelectedIndex = 0 Then
                pattinfo = String.Empty
            Else
                pattinfo = "BY_CHARS"
            End If
        Else
            pattinfo = String.Empty
        End If
        Return pattinfo
    End Function
    ''' <summary>
    ''' Copies RetryCount into OffsetX, but only while OffsetX is 0, and then clears RetryCount.
    ''' Values 1 to 6 carry over unchanged; any other value, including 0 and 7, becomes 7. For
    ''' example, RetryCount 3 gives OffsetX 3 and RetryCount 0, while RetryCount 0 gives OffsetX 7.
    ''' </summary>
    Public Sub ResetMode()
        If AppUtilities.OffsetX = 0 Then
            Select Case AppUtilities.RetryCount
                Case 1
                    AppUtilities.OffsetX = 1
                    AppUtilities.RetryCount = 0
                Case 2
                    AppUtilities.OffsetX = 2
                    AppUtilities.RetryCount = 0
                Case 3
                    AppUtilities.OffsetX = 3
                    AppUtilities.RetryCount = 0
                Case 4
                    AppUtilities.OffsetX = 4
                    AppUtilities.RetryCount = 0
                Case 5
                    AppUtilities.OffsetX = 5
                    AppUtilities.RetryCount = 0
                Case 6
                    AppUtilities.OffsetX = 6
                    AppUtilities.RetryCount = 0
                Case Else
                    AppUtilities.OffsetX = 7
                    AppUtilities.RetryCount = 0
            End Select
        End If
        Dim LSV_File_Exten As String = New DirectoryInfo(AppUtilities.DatabaseFilePath).Name
    End Sub


    '......................... RECORDING .. ROW DATA!
    Private Sub Write_on_files(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        '....... CHECK ALL DATA ARE FILLED IN CORRECTLY
        If Me.ContentBox.Text.Trim = String.Empty And Text_OK = False Then
            ' Refuses to save when ContentBox is blank and no long text is held in Master_Text.
            MsgBox("I can't record any data if not preceded by appropriate TEXT.")
        ElseIf Strings.Right(Me.FolderBox.Text, 7) = ":\.Txt" Or Me.FolderBox.Text = String.Empty Then
            MsgBox("Unidentified folder ")
            Me.FolderHint.Visible = True
        Else
            ' In debug mode, text of more than 20000 ASCII bytes cannot be saved.
            If AppUtilities.IsDebugMode Then
                If Not ChkTextCodeLenght() Then
                    MessageBox.Show(Local_Language("The text is too long for this version.", "Il testo e' troppo lungo per questa versione."), "Sorry but ... !")
                    Exit Sub
                End If
            End If
            ' A name that FileExistsInDatabase reports, or the reserved name REC.NO in any letter
            ' case, is refused and shown in red.
            If AppUtilities.FileExistsInDatabase(Me.NameBox.Text.Trim) Then
                Me.NameBox.ForeColor = Color.Red
                Me.StatusLabel.Text = "ERROR !"
                Me.StatusLabel.Visible = True
                MsgBox("An invalid character has been entered into the file name """ & UCase(Me.NameBox.Text) & """. Please enter a valid file name.")
                Exit Sub
            ElseIf Me.NameBox.Text.Trim.ToUpper = "REC.NO" Then
                Me.NameBox.ForeColor = Color.Red
                Me.StatusLabel.Text = "ERROR !"
                Me.StatusLabel.Visible = True
                MsgBox("An invalid character has been entered into the file name """ & UCase(Me.NameBox.Text) & """. Please enter a valid file name.")
                Exit Sub
            End If

            ' Reuses IsConnected as the result flag for parsing the first character as a byte.
            ' When it comes back True, the name is refused as starting with a number; for example,
            ' "7notes" is refused because "7" parses.
            AppUtilities.TryParseByte(Strings.Left(Me.NameBox.Text, 1), AppUtilities.IsConnected)
            If AppUtilities.IsConnected Then
                MsgBox("The file name cannot begin with a number.")
                Exit Sub
            End If
            ' PendingText is seeded before DetectDelimiter. When IsConnected comes back True,
            ' PendingText holds the offending text shown in the message. The trimmed name must be
            ' 3 to 25 characters long: "ab" is too short, and a 26-character name is too long.
            AppUtilities.PendingText = "BY_LINE"
            AppUtilities.DetectDelimiter(Me.NameBox.Text.Trim(), AppUtilities.PendingText, AppUtilities.IsConnected)
            Dim strInvalid As String = Nothing
            If AppUtilities.IsConnected Then
                strInvalid = UCase(AppUtilities.PendingText)
                MsgBox("Invalid character in the file name: " & strInvalid)
                Exit Sub
            ElseIf Len(Me.NameBox.Text.Trim) > 25 Then
                MsgBox("Maximum length file name has to be of 25 characters")
                Exit Sub
            ElseIf Len(Me.NameBox.Text.Trim) < 3 Then
                MsgBox("File name is too short")
                Exit Sub
            End If

            ' Encodes the unit as RetryCount 1 to 7, the same numbers ResetMode later copies into
            ' OffsetX. Only BY_CHARS changes ActiveProfile, to the combo text or to "BY_EX" for
            ' entries starting that way. Every other unit keeps the profile left from before.
            Dim strUnit As String = GetTypeOfdUnit()
            Select Case strUnit
                Case "BY_LINE"
                    AppUtilities.RetryCount = 1
                Case "BY_PHRASE"
                    AppUtilities.RetryCount = 2
                Case "BY_PARAGRAPH"
                    AppUtilities.RetryCount = 3
                Case "BY_TEXT"
                    AppUtilities.RetryCount = 4
                Case "BY_PAGE"
                    AppUtilities.RetryCount = 5
                Case "BY_DATA"
                    AppUtilities.RetryCount = 6
                Case "BY_CHARS"
                    AppUtilities.RetryCount = 7

                    Dim my_level_priv As String = Strings.Left(Me.EntryCombo.Text, 5)
                    AppUtilities.ActiveProfile = Me.EntryCombo.Text
                    If my_level_priv = "BY_EX" Then
                        AppUtilities.ActiveProfile = "BY_EX"
                    End If
            End Select
            ' The sequence profile needs DatabaseInstaller.CheckRequiredFiles to pass.
            ' LastErrorCode 9 afterwards aborts the save, and any other result is reset to 0.
            If AppUtilities.ActiveProfile = "BY_SEQUENCE" Then
                AppUtilities.LastErrorCode = 0
                DatabaseInstaller.CheckRequiredFiles()
                If AppUtilities.LastErrorCode = 9 Then
                    Exit Sub
                End If
                AppUtilities.LastErrorCode = 0
            End If
            Dim strText As String = CheckNameCharacters(Me.NameBox.Text.Trim)
            ' Writing goes ahead only with a non-empty name, no unrecognised character and a
            ' chosen unit. Otherwise the Else branch below reports what is missing.
            If Me.NameBox.Text.Trim.Length > 0 AndAlso strText = String.Empty AndAlso strUnit <> String.Empty Then
                ' The parent folder is created if needed. The subfolder named after NameBox is
                ' created, or, if it already exists, emptied after a Yes from the user.
                Dim newFolder1 As String = Me.FolderBox.Text + "\"
                Dim LMV_exists_1 As Boolean = System.IO.Directory.Exists(newFolder1)
                If Not LMV_exists_1 Then
                    System.IO.Directory.CreateDirectory(newFolder1)
                End If
                Dim LMV_exists_2 As Boolean = System.IO.Directory.Exists(newFolder1 + "\" + Me.NameBox.Text.Trim)
                If Not LMV_exists_2 Then
                    System.IO.Directory.CreateDirectory(newFolder1 + "\" + Me.NameBox.Text.Trim)
                Else
                    Dim ans1 As DialogResult
                    ans1 = MessageBox.Show(Local_Language("Re-write the folder", "Riscrivere la cartella") & " " & newFolder1 & "\" & Me.NameBox.Text.Trim & " " & Local_Language("? A new folder is advisable.", "? Si consiglia una nuova cartella."), Local_Language("ARE YOU SURE?", "SEI SICURO?"), MessageBoxButtons.YesNo)
                    If ans1 = DialogResult.No Then
                        Exit Sub
                    Else

                        '.................. DELETE ALL PRIVIUS TEXTS ...........

                        AppUtilities.ActiveProfile = Me.EntryCombo.Text
                        ' With the category combo active on AUTHORS, the existing folder is kept
                        ' and the save ends without writing.
                        If Me.EntryCombo.Enabled And Me.EntryCombo.Text = "AUTHORS" Then
                            'do not cancell its own hystory
                            Exit Sub
                        End If
                        ' Deletes the subfolder's files and then its subdirectories, recursively.
                        ' If any deletion throws, a message is shown and the form closes.
                        Try
                            Dim di As New IO.DirectoryInfo(newFolder1 + "\" + Me.NameBox.Text.Trim)
                            Dim aryFi As IO.FileInfo() = di.GetFiles()
                            Dim fi As IO.FileInfo
                            For Each fi In aryFi
                                fi.Delete()
                            Next
                            Dim aryDi As IO.DirectoryInfo() = di.GetDirectories()
                            Dim diR As IO.DirectoryInfo
                            For Each diR In aryDi
                                diR.Delete(True)
                            Next
                        Catch se As Exception
                            MessageBox.Show(newFolder1 + "\" + Me.NameBox.Text.Trim + " cannot be emptied. " + Local_Language("Close the files in use and try again.", "Chiudere i file in uso e riprovare."))
                            Me.Close()
                            Exit Sub
                        End Try
                    End If

                End If

                'list of authors  mother   destination 1
                Dim newFolder As String = newFolder1 + Me.NameBox.Text.Trim + "\" + Me.NameBox.Text.Trim + ".TXT"

                System.GC.Collect()
                ' The path stays in DatabaseFilePath after this method returns, and the conversion
                ' branch below clears it on failure.
                AppUtilities.DatabaseFilePath = newFolder
                Try

                    ' Opens in append mode, but the subfolder was just created or emptied, so the
                    ' file starts empty. Text_OK decides whether the box text or Master_Text is
                    ' written. LastErrorCode 131 marks a completed write and is tested after the
                    ' conversion below.
                    Using fileWrite As New StreamWriter(AppUtilities.DatabaseFilePath, True, System.Text.Encoding.UTF8) 'TWO CHOISE:  APPEND THE TEXT, or doesnt append (if false)
                        If Not Text_OK Then
                            fileWrite.Write(Me.ContentBox.Text)
                        Else
                            fileWrite.Write(Master_Text)
                        End If
                        AppUtilities.LastErrorCode = 131
                        fileWrite.Close()

                    End Using  'close the file

                Catch fwEx As Exception
                    MessageBox.Show("GALLEFEN" & vbCrLf & fwEx.Message)
                    Exit Sub
                End Try
                ' Takes a sample from the start of the saved file: the first line plus up to 51
                ' more, joined without separators, stopping once the sample passes 300 characters.
                ' For example, 80-character lines give 80, 160, 240, then 320, so four lines are
                ' read.
                Dim sr As New StreamReader(AppUtilities.DatabaseFilePath, System.Text.Encoding.GetEncoding(1252))
                Dim line As String = String.Empty
                line = sr.ReadLine
                For i As Integer = 0 To 50
                    line = line + sr.ReadLine
                    If Len(line) > 300 Then Exit For
                Next
                sr.Dispose()
                Dim empty_master As String = String.Empty
                Dim is_date_2 As Boolean = False
                ' FindLongToken sets is_date_2 from the sample. The warnings below appear only
                ' while the form is not yet calibrated, and they show LastScriptError.
                DatabaseInstaller.FindLongToken(line, empty_master, is_date_2)
                If Not AppUtilities.IsCalibrated Then
                    If is_date_2 Then
                        ' And binds tighter than Or. So s is True for profile BY_REC whatever
                        ' RetryCount is, and for BY_TEXT only together with RetryCount 7.
                        Dim s As Boolean = AppUtilities.RetryCount = 7 And AppUtilities.ActiveProfile = "BY_TEXT" Or AppUtilities.ActiveProfile = "BY_REC"
                        If s Then
                            Dim my_mess_1 As String = "The unit " & UCase(AppUtilities.ActiveProfile) & " requires a recognized language."
                            Dim nAns As Short = CShort(MsgBox("WARNING: " & AppUtilities.LastScriptError & vbCrLf & vbCrLf & my_mess_1 & vbCrLf & vbCrLf & UCase("Convert the text to ASCII") & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical))
                            If nAns = vbYes Then
                                ' Yes segments the stored file for the active profile, marks the
                                ' form calibrated, closes it and clears IsSorted. ResetMode then
                                ' runs only if LastErrorCode is still 131; any other value clears
                                ' DatabaseFilePath and LastErrorCode instead.
                                DatabaseInstaller.SegmentStoredFile(AppUtilities.ActiveProfile)
                                is_date_2 = False
                                AppUtilities.IsCalibrated = True
                                Me.Close()
                                MyBase.Dispose()
                                AppUtilities.IsSorted = False
                                If Not AppUtilities.LastErrorCode = 131 Then
                                    AppUtilities.LastErrorCode = 0
                                    AppUtilities.DatabaseFilePath = String.Empty
                                    Exit Sub
                                End If
                                ResetMode()
                                Exit Sub
                            Else
                                sr.Dispose()
                                ' Declining leaves the file written and the form open, with
                                ' LastErrorCode 999.
                                AppUtilities.LastErrorCode = 999
                                Exit Sub
                            End If
                        Else
                            ' For the other profiles, the user may continue with the sample as it
                            ' is. No is the default button, and declining sets LastErrorCode 999
                            ' and keeps the form open.
                            Dim nAns As Short = CShort(MsgBox("WARNING: " & AppUtilities.LastScriptError & vbCrLf & vbCrLf & UCase("Continue anyway") & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2))
                            If nAns = vbYes Then
                                is_date_2 = False
                                AppUtilities.IsCalibrated = True
                            Else
                                sr.Dispose()
                                AppUtilities.LastErrorCode = 999
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Normal completion closes and disposes the form, leaving DatabaseFilePath,
                ' RetryCount and ActiveProfile set.
                Me.Close()
                MyBase.Dispose()
            Else
                ' Shows CategoryHintLabel when no unit was chosen. The status line shows a missing
                ' name or the unrecognised character.
                System.Media.SystemSounds.Exclamation.Play()
                If strUnit = String.Empty Then
                    Me.CategoryHintLabel.Visible = True
                End If
                If Me.NameBox.Text.Trim.Length = 0 OrElse strText <> String.Empty Then
                    Me.StatusLabel.Text = Local_Language("Please, first add your texts and files", "prima aggiungere testi e files") & strText
                    Me.StatusLabel.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs DetectDelimiter with PendingText seeded empty. It returns a message naming the
    ''' offending text, or an empty string when the name passes.
    ''' </summary>
    Private Function CheckNameCharacters(ByVal strValue As String) As String
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty
        AppUtilities.DetectDelimiter(strValue, AppUtilities.PendingText, AppUtilities.IsConnected)
        If AppUtilities.IsConnected Then
            Return "Unrecognized character '" & AppUtilities.PendingText & "'"
        Else
            Return String.Empty
        End If
    End Function

    Private Sub Close_Window(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.StatusLabel.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Second Load handler. It registers the Word document library license before any document can
    ''' be opened in Get_File, and copies the icon of the default MainForm3 instance.
    ''' </summary>
    Private Sub Init_System(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY")
        Me.StatusLabel.Visible = False
        Me.Icon = My.Forms.MainForm3.Icon
    End Sub

    ''' <summary>
    ''' Checks the name as it is typed. Only leading blanks are removed, and Text is reassigned only
    ''' when there are some, so a blank typed at the end (before a second word) stays and the caret
    ''' keeps its place. The save trims the name.
    ''' </summary>
    Private Sub NameBox_TextChanged(sender As Object, e As EventArgs) Handles NameBox.TextChanged
        ' Checks every edit with DetectDelimiter. A problem turns the box yellow, shows the status
        ' line and beeps; a clean name hides the status line and restores white.
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = "BY_LINE"
        Dim strError As String
        AppUtilities.DetectDelimiter(NameBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)
        strError = AppUtilities.PendingText
        If AppUtilities.IsConnected Then
            Me.StatusLabel.Visible = True
            Me.StatusLabel.Text = Local_Language("Please, first add your texts and files", "prima aggiungere testi e files") & strError
            NameBox.BackColor = Color.Yellow
            System.Media.SystemSounds.Exclamation.Play()
        Else
            Me.StatusLabel.Visible = False
            NameBox.BackColor = Color.White

        End If
        ' Assigning Text raises TextChanged once more, and that second pass finds no leading
        ' blanks, so it stops there.
        If NameBox.Text <> LTrim(NameBox.Text) Then NameBox.Text = LTrim(NameBox.Text)
    End Sub

    ''' <summary>
    ''' Each non-category unit resets the combo to AUTHORS and disables it, so a category choice
    ''' never lingers behind another unit.
    ''' </summary>
    Private Sub LineRadio_CheckedChanged(sender As Object, e As EventArgs) Handles LineRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    Private Sub PhraseRadio_CheckedChanged(sender As Object, e As EventArgs) Handles PhraseRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    Private Sub ParagraphRadio_CheckedChanged(sender As Object, e As EventArgs) Handles ParagraphRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    Private Sub TextRadio_CheckedChanged(sender As Object, e As EventArgs) Handles TextRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    Private Sub PageRadio_CheckedChanged(sender As Object, e As EventArgs) Handles PageRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    Private Sub DataRadio_CheckedChanged(sender As Object, e As EventArgs) Handles DataRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = False
    End Sub

    ''' <summary>
    ''' Only the category unit enables the combo, and it starts again from AUTHORS, which still
    ''' counts as no unit until another entry is picked.
    ''' </summary>
    Private Sub CategoryRadio_CheckedChanged(sender As Object, e As EventArgs) Handles CategoryRadio.CheckedChanged
        Me.CategoryHintLabel.Visible = False
        Me.EntryCombo.SelectedIndex = 0
        Me.EntryCombo.Enabled = True
    End Sub

    ''' <summary>
    ''' Index changes made while the combo is disabled, as by the radio handlers, are ignored. At
    ''' index 0 the hint is shown, because AUTHORS gives no unit in GetTypeOfdUnit.
    ''' </summary>
    Private Sub NComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EntryCombo.SelectedIndexChanged
        Dim my_pos As Integer = Me.EntryCombo.SelectedIndex
        If Not Me.EntryCombo.Enabled Then Exit Sub
        If my_pos = 0 Then
            Me.CategoryHintLabel.Visible = True
        Else
            Me.CategoryHintLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Measures whichever text would be saved: Master_Text when Text_OK is set, otherwise
    ''' ContentBox. It returns True for at most 20000 ASCII bytes, which for plain ASCII text is the
    ''' character count. For example, 20000 characters pass and 20001 fail.
    ''' </summary>
    Private Function ChkTextCodeLenght() As Boolean
        If Not Text_OK Then
            If System.Text.Encoding.ASCII.GetByteCount(Me.ContentBox.Text) > 20000 Then
                ChkTextCodeLenght = False
            Else
                ChkTextCodeLenght = True
            End If
        Else
            If System.Text.Encoding.ASCII.GetByteCount(Master_Text) > 20000 Then
                ChkTextCodeLenght = False
            Else
                ChkTextCodeLenght = True
            End If
        End If
    End Function

    ''' <summary>
    ''' The selected path becomes the save folder. Cancelling leaves FolderBox unchanged and shows a
    ''' message.
    ''' </summary>
    Private Sub FolderButton_Click(sender As Object, e As EventArgs) Handles FolderButton.Click
        Dim objFolder As New FolderBrowserDialog
        objFolder.ShowNewFolderButton = True
        If objFolder.ShowDialog(Me) = DialogResult.OK Then
            Dim my_Seve As String = objFolder.SelectedPath
            If Strings.Right(my_Seve, 7) = ":\.Txt" Then
                Me.FolderBox.Text = String.Empty
                MsgBox("CLICK ON SELECT PATH")
                Exit Sub
            End If
            Me.FolderBox.Text = my_Seve
            Me.FolderHint.Visible = False
            Me.TipButton.Visible = True
        Else
            MsgBox("Think again !")
        End If

    End Sub

    ''' <summary>
    ''' Saves the text like Write_on_files, but without the database, leading-digit and unit checks,
    ''' the LastErrorCode markers and the sample check. It confirms success with message 1709 and
    ''' keeps the form open. It sets the same DatabaseFilePath and applies the same folder-emptying
    ''' rules.
    ''' </summary>
    Private Sub saveInfo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFolderButton.Click

        'SAVE TEXT UNITS INFORMATION

        '....... CHECK ALL DATA ARE FILLED IN CORRECTLY
        If Me.ContentBox.Text.Trim = String.Empty And Text_OK = False Then
            MsgBox("There is no text to save.")
        ElseIf Strings.Right(Me.FolderBox.Text, 7) = ":\.Txt" Or Me.FolderBox.Text = String.Empty Then
            MsgBox("Unidentified folder ")
        Else
            AppUtilities.IsConnected = False
            AppUtilities.PendingText = "BY_LINE"
            AppUtilities.DetectDelimiter(Me.NameBox.Text.Trim(), AppUtilities.PendingText, AppUtilities.IsConnected)
            Dim strInvalid As String = Nothing
            ' Same name rules as Write_on_files: no unrecognised character and 3 to 25 characters
            ' after trimming.
            If AppUtilities.IsConnected Then
                strInvalid = UCase(AppUtilities.PendingText)
                MsgBox("Invalid character in the file name: " + strInvalid)
                Exit Sub
            ElseIf Len(Me.NameBox.Text.Trim) > 25 Then
                MsgBox("Maximum length file name has to be of 25 characters")
                Exit Sub
            ElseIf Len(Me.NameBox.Text.Trim) < 3 Then
                MsgBox("File name is too short")
                Exit Sub
            End If

            Dim strText As String = CheckNameCharacters(Me.NameBox.Text.Trim)
            If Me.NameBox.Text.Trim.Length > 0 AndAlso strText = String.Empty Then

                Dim newFolder1 As String = Me.FolderBox.Text + "\"
                Dim LMV_exists_1 As Boolean = System.IO.Directory.Exists(newFolder1)
                If Not LMV_exists_1 Then
                    System.IO.Directory.CreateDirectory(newFolder1)
                End If
                ' An existing subfolder is emptied only after confirmation, and a failed deletion
                ' closes the form.
                Dim LMV_exists_2 As Boolean = System.IO.Directory.Exists(newFolder1 + "\" + Me.NameBox.Text.Trim)
                If Not LMV_exists_2 Then
                    System.IO.Directory.CreateDirectory(newFolder1 + "\" + Me.NameBox.Text.Trim)
                Else
                    Dim ans1 As DialogResult
                    ans1 = MessageBox.Show(Local_Language("Re-write the folder", "Riscrivere la cartella") + " " + newFolder1 + "\" + Me.NameBox.Text.Trim + " " + Local_Language("? A new folder is advisable.", "? Si consiglia una nuova cartella."), Local_Language("ARE YOU SURE?", "SEI SICURO?"), MessageBoxButtons.YesNo)
                    If ans1 = DialogResult.No Then
                        Exit Sub
                    Else
                        'THE FOLDER EXISTS AND YOU WANT TO REUSE IT, WHY NOT
                        '.................. DELETE ALL PRIVIUS TEXTS ...........

                        Try
                            Dim di As New IO.DirectoryInfo(newFolder1 + "\" + Me.NameBox.Text.Trim)
                            Dim aryFi As IO.FileInfo() = di.GetFiles()
                            Dim fi As IO.FileInfo
                            For Each fi In aryFi
                                fi.Delete()
                            Next

                            Dim aryDi As IO.DirectoryInfo() = di.GetDirectories()
                            Dim diR As IO.DirectoryInfo
                            For Each diR In aryDi
                                diR.Delete(True)
                            Next
                        Catch se As Exception
                            MessageBox.Show(newFolder1 + "\" + Me.NameBox.Text.Trim + " cannot be emptied. " + Local_Language("Close the files in use and try again.", "Chiudere i file in uso e riprovare."))
                            Me.Close()
                            Exit Sub
                        End Try
                    End If

                End If

                Dim newFolder As String = newFolder1 + Me.NameBox.Text.Trim + "\" + Me.NameBox.Text.Trim + ".TXT"

                System.GC.Collect()
                ' DatabaseFilePath is updated before the write even if the write then fails, and
                ' it is left set either way.
                AppUtilities.DatabaseFilePath = newFolder
                Try

                    Using fileWrite As New StreamWriter(AppUtilities.DatabaseFilePath, True, System.Text.Encoding.UTF8) 'TWO CHOISE:  APPEND THE TEXT, or doesnt append (if false)
                        If Not Text_OK Then
                            fileWrite.Write(Me.ContentBox.Text)
                        Else
                            fileWrite.Write(Master_Text)
                        End If

                        fileWrite.Close()
                        MessageBox.Show(AppUtilities.Messages(1709))
                    End Using  'close the file

                Catch fwEx As Exception
                    MessageBox.Show("GALLEFEN" & vbCrLf & fwEx.Message)
                End Try
            Else
                System.Media.SystemSounds.Exclamation.Play()
                If Me.NameBox.Text.Trim.Length = 0 OrElse strText <> String.Empty Then
                    Me.StatusLabel.Text = Local_Language("Please, first add your texts and files", "prima aggiungere testi e files") + strText
                    Me.StatusLabel.Visible = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The tooltip text is always the same Italian sentence here, whatever FileTypeCode is.
    ''' </summary>
    Private Sub GetFileButton_MouseHover(sender As Object, e As EventArgs) Handles GetFileButton.MouseHover
        Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
        Me.NTooltip1.SetTooltip(Me.GetFileButton)
    End Sub

    ''' <summary>
    ''' The tooltip language follows FileTypeCode, with Italian for unknown codes. TipButton_Click
    ''' and TipButton_MouseHover use the same texts.
    ''' </summary>
    Private Sub FolderButton_MouseHover(sender As Object, e As EventArgs) Handles FolderButton.MouseHover
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
            Case 2
                Me.NTooltip1.Content.Text = "Select the folder where the texts will be saved"
            Case 3
                Me.NTooltip1.Content.Text = "Sélectionnez le dossier où enregistrer les textes"
            Case 4
                Me.NTooltip1.Content.Text = "Seleccione la carpeta donde guardar los textos"
            Case Else
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
        End Select
        Me.NTooltip1.SetTooltip(Me.FolderButton)
    End Sub

    Private Sub TipButton_Click(sender As Object, e As EventArgs) Handles TipButton.Click
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
            Case 2
                Me.NTooltip1.Content.Text = "Select the folder where the texts will be saved"
            Case 3
                Me.NTooltip1.Content.Text = "Sélectionnez le dossier où enregistrer les textes"
            Case 4
                Me.NTooltip1.Content.Text = "Seleccione la carpeta donde guardar los textos"
            Case Else
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
        End Select
        Me.NTooltip1.SetTooltip(Me.TipButton)
    End Sub

    Private Sub TipButton_MouseHover(sender As Object, e As EventArgs) Handles TipButton.MouseHover
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
            Case 2
                Me.NTooltip1.Content.Text = "Select the folder where the texts will be saved"
            Case 3
                Me.NTooltip1.Content.Text = "Sélectionnez le dossier où enregistrer les textes"
            Case 4
                Me.NTooltip1.Content.Text = "Seleccione la carpeta donde guardar los textos"
            Case Else
                Me.NTooltip1.Content.Text = "Seleziona la cartella dove salvare i testi"
        End Select
        Me.NTooltip1.SetTooltip(Me.TipButton)
    End Sub

End Class
