' Startup and database helpers: ValidateInstallFiles and CreateDatabaseWithPermissions stop the
' whole process with End when a required file, folder, write permission or server connection is
' missing. LoadLocalizedTexts fills the shared Messages array, which UpdateStatusDisplay then
' reads at fixed indexes, so it has to run first. InitializeDatabase, LoadDatabaseListInto and
' ExecuteForEachDatabase connect to the SQL Server named in My.Settings.DatabaseServer. The drop
' helpers write their statement into the shared CommandText field and hand it to ExecuteNonQuery,
' so CommandText holds the last statement built. InitializeDatabase leaves ColumnMode, ItemCount,
' DatabaseFilePath and DataFolderPath in module fields for later code.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Management
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient

Partial Module AppUtilities

    ''' <summary>
    ''' Checks the installed data files under two roots, the Documents folder beside the executable
    ''' and a folder under CommonApplicationData, then checks for the user's own folder under the
    ''' Personal (My Documents) folder.
    ''' </summary>
    Sub ValidateInstallFiles()
        ' The upper bound 52 gives 53 slots, and every index from 0 to 52 is filled below, so the
        ' loop never meets an empty entry.
        Dim files(52) As String
        files(0) = Application.StartupPath & "\Documents\Thesaurus.xml" '-- dictionary
        files(1) = Application.StartupPath & "\Documents\uivoc.xml" '-- dictionary
        files(2) = Application.StartupPath & "\Documents\Language.xml" '-- context nuances
        files(3) = Application.StartupPath & "\Documents\webFilter.xml" '-- text crawler filter
        files(4) = Application.StartupPath & "\Documents\Network.mtx" '-- network features
        files(5) = Application.StartupPath & "\Documents\SympointsText.xml" '-- symbolic points for texts
        files(6) = Application.StartupPath & "\Documents\SympointsData.xml" '-- symbolic points for big data
        files(7) = Application.StartupPath & "\Documents\Unwanted_contexts.txt" '-- unwanted contexts
        files(8) = Application.StartupPath & "\Documents\Unwanted_words.txt" '-- unwanted words
        files(9) = Application.StartupPath & "\Documents\TL10_isi-scimago-list.xls" '-- scimago journals list
        files(10) = Application.StartupPath & "\Documents\SpecialCharactersMap.xml" '-- special characters map

        files(11) = Application.StartupPath & "\Documents\authors_list.xls" '-- authors-year of publication
        files(12) = Application.StartupPath & "\Documents\journals_list.xls" '-- journals-year of publication-3_letter_code
        files(13) = Application.StartupPath & "\Documents\keywords_list.xls" '-- keywords-year of publication

        ' Entries built from CommonApplicationData are shared by all users of the machine, unlike
        ' the StartupPath entries, which sit in the install folder.
        files(14) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\VocFAO.xml" '-- FAO dictionary
        files(15) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\_dictionary.xml" '-- default dictionary

        files(16) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\Text1.txt" '-- example HowTo #1
        files(17) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\Text2.txt" '-- example HowTo #2

        files(18) = Application.StartupPath & "\Documents\WebSearchEnginesList.txt" '-- list of search engines for web crawler
        files(19) = Application.StartupPath & "\Documents\VARIABLES.txt" '-- list of variables for R statistics
        files(20) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\SDC.csv"

        files(21) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Sample-Eng-of-different-dom.txt" '-- sample for english of different domains
        files(22) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Words-used-only-in-JIS.txt" '-- sample for JIS terms
        files(23) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Latina_pauperum_3900-from-Dickinson-College.txt" '-- sample Latin
        files(24) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Latina_dicta_ 900-from-Patrick Collinson.txt" '-- sample Latin
        files(25) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Sample-Ita-of-different-dom.txt"
        files(26) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Language-line9-symbolic-zones.xml" '-- old Language.xml without "user", "stoppings", "symbolic points" etc.

        '-- English components for analysis
        files(27) = Application.StartupPath & "\Documents\Elements_of_pure_reason.txt"
        files(28) = Application.StartupPath & "\Documents\Leviathan.txt"
        '-- italian components for analysis
        files(29) = Application.StartupPath & "\Documents\Malevolenza_in_poche_parole.txt"
        files(30) = Application.StartupPath & "\Documents\Ando_e_Pompeo.txt"
        files(31) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\posthoc-TEST.csv"

        '-- components for analysis Joint Italian-English Nations: comparative Speeches at the UN Security Council
        files(32) = Application.StartupPath & "\Documents\2016-agricultural-supply-v968683.docx"
        files(33) = Application.StartupPath & "\Documents\2016-cyprus-unficyp-sres2300-v968567.docx"
        files(34) = Application.StartupPath & "\Documents\2016-iran-resol-2231-implementation-v967208.docx"
        files(35) = Application.StartupPath & "\Documents\2016-mali-plenary enhanced-communication-mnusma-v975344.docx"
        files(36) = Application.StartupPath & "\Documents\2017-drc-resolution-2277-regular-session-v975227.docx"
        files(37) = Application.StartupPath & "\Documents\2017-libya-implementation-sres2009-v969438.docx"
        files(38) = Application.StartupPath & "\Documents\2017-unsom-provision-technical-cooperation-v967750.docx"
        files(39) = Application.StartupPath & "\Documents\2019-cyprus-unficyp-sres2453-v969824.docx"
        files(40) = Application.StartupPath & "\Documents\2019-democratic-republic-enhanced-communication-v968653.docx"
        '-- XML for thesaurus and dictionary
        files(41) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Ita_WordNet.xml"
        files(42) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\Eng_WordNet.xml"
        files(43) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\UK_without_life-sciences.xml"
        files(44) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\UK_life-sciences.xml"
        files(45) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\UK_no_social_media.xml"
        files(46) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\UK_social_media.xml"
        files(47) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\US_without_life-sciences.xml"
        files(48) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\US_life-sciences.xml"
        files(49) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\DICTS\US_no_social_media.xml"
        '-- files of "VololiToJson" data 
        files(50) = Application.StartupPath & "\Documents\Scopus_eng_sample.xml"
        files(51) = Application.StartupPath & "\Documents\Worldsitations_eng_sample.xml"
        files(52) = Application.StartupPath & "\Documents\Microsoft_Academic_eng_sample.xml"

        ' Entries are checked from index 0 up to a.
        Dim a As Byte = 52
        Dim b As Integer
        Dim exists As Boolean
        ' The loop bound a must match the highest index filled above; adding a path means raising
        ' both the array bound and a.
        For b = 0 To a
            exists = System.IO.File.Exists(files(b))
            ' The first missing file ends the check: End terminates the process at once, so the
            ' user sees at most one missing path per launch and later entries are never tested.
            If exists = False Then
                ' Files under DICTS get the milder text. Both branches differ only in the message
                ' text, and both end the process.
                If files(b).Contains("\DICTS\") Then
                    '-- files of dictionary can be deleted (warning,warning, ...)
                    MsgBox("File " & files(b) & " is not found." & vbNewLine &
                    "Default files are required for the smooth running of GALLEFEN," & vbNewLine &
                    "but some special of file versions of files can be deleted: " & vbNewLine &
                    "you will still be able to use GALLEFEN." & vbNewLine &
                    "The ""redistributables"" EXE files to reinstall this file " & vbNewLine &
                    "are at: http://www.vendor.example/en/subscribers/default_gallefen_10.php")
                Else
                    MsgBox("File " & files(b) & " is not found." & vbNewLine &
                     "Default files are required to run GALLEFEN." & vbNewLine &
                      "The ""redistributables"" EXE files to reinstall this file " & vbNewLine &
                      "are at: http://www.vendor.example/en/subscribers/default_gallefen_10.php")
                End If
                End
            End If
        Next

        '-- checks that the user's application folder exists
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\GALLEFEN files"
        ' Only the folder's existence is tested below; this config path appears only in the
        ' message text.
        Dim fileconfig As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\GALLEFEN files\TL10_config.gallefen"


        ' A missing user folder also ends the process, after the same message used for missing
        ' dictionary files.
        If Directory.Exists(folder) = False Then
            MsgBox("File " & fileconfig & " is not found." & vbNewLine &
                "Default files are required for the smooth running of GALLEFEN," & vbNewLine &
                "but some special of file versions of files can be deleted: " & vbNewLine &
                "you will still be able to use GALLEFEN." & vbNewLine &
                "The ""redistributables"" EXE files to reinstall this file " & vbNewLine &
                "are at: http://www.vendor.example/en/subscribers/default_gallefen_10.php")
            End
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the caller's string in place (ByRef): first character upper case, the rest lower
    ''' case, e.g. "hELLO" gives letter1 "H" and then "ello", so "Hello".
    ''' </summary>
    Sub CapitalizeWord(ByRef parazena As String)
        Dim letter1 As String = UCase(Left(parazena, 1))
        ' The lower-casing happens after the first letter is saved, so the first letter keeps its
        ' upper-cased form.
        parazena = LCase(parazena)
        Dim letter2N As String = Right(parazena, (Len(parazena) - 1))
        parazena = String.Empty
        parazena = letter1 & letter2N
    End Sub

    ''' <summary>
    ''' Loads the UI message texts for the current language into Messages, reading one column of the
    ''' language table.
    ''' </summary>
    Sub LoadLocalizedTexts()
        Dim languageColumn As String
        Dim languageIndex As Short
        ' A code below 1 is written back to the shared FileTypeCode field, so the English default
        ' persists for later callers, not only for this call.
        If FileTypeCode < 1 Then
            FileTypeCode = 2 '-- default language is English
        End If
        ' The code picks the table column: 1 reads "/it/", 2 "/en/", 3 "/es/", 4 "/fr/".
        Select Case FileTypeCode
            Case 1
                languageColumn = "/it/"
                languageIndex = 2
            Case 2
                languageColumn = "/en/"
                languageIndex = 1
            Case 3
                languageColumn = "/es/"
                languageIndex = 3
            Case 4
                languageColumn = "/fr/"
                languageIndex = 4
        End Select

        Dim languagePrefix As String = "/Language_"
        Dim op As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\VocFAO.xml"

        ' Without the language file Messages is left as it was, and the program goes on.
        If System.IO.File.Exists(op) = False Then
            MsgBox("Language file " & op & " does not exist." & vbNewLine &
            "Never mind, you could still use GALLEFEN.")
        Else
            ' ChecksumHelper.evo is given the prefix and the source file; the code after it
            ' expects Language_temp.xml in the same folder and reports when that file is absent.
            ChecksumHelper.evo(languagePrefix, op)

            Dim theFilename As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10\Language_temp.xml"
            If System.IO.File.Exists(theFilename) = False Then
                MsgBox("Language file " & theFilename & " does not exist." & vbNewLine &
                "Never mind, they could still use GALLEFEN.")
            Else
                Dim xmlR As Xml.XmlReader
                ' The reader is closed in the Finally below whether or not ReadXml succeeds.
                xmlR = Xml.XmlReader.Create(theFilename, New Xml.XmlReaderSettings())
                Dim dataS As DataSet = New DataSet()
                Try
                    dataS.ReadXml(xmlR)
                Catch ex As Exception
                    ' A read failure shows the full exception text, and execution continues after
                    ' the Try.
                    MessageBox.Show(ex.ToString())
                Finally
                    xmlR.Close()
                End Try

                '-- delete the temporary file
                DeleteFileIfExists(theFilename)

                '-- carica gli elementi
                ReDim Messages(dataS.Tables(0).Rows.Count)
                ' Messages is 1-based: ReDim to Rows.Count gives Count+1 slots, and row i goes to
                ' slot i+1, e.g. with 3 rows rows 0..2 fill Messages(1)..Messages(3) and slot 0
                ' stays unused.
                For i As Integer = 0 To (dataS.Tables(0).Rows.Count - 1)
                    Messages(i + 1) = dataS.Tables(0).Rows(i).Item(languageColumn)
                Next

                ' The schema upgrade runs only when DomainName is set, and only after Messages has
                ' been reloaded.
                If DomainName <> String.Empty Then
                    ReportExporter2.UpgradeSchema()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Renames sourceFN on disk with resultFN as the new extension, e.g. "C:\x\a.txt" with "bak"
    ''' moves to "C:\x\a.bak"; File.Move throws if that target already exists.
    ''' </summary>
    Sub RenameFileExtension(ByRef sourceFN As String, ByRef resultFN As String)
        System.IO.File.Move(sourceFN, System.IO.Path.ChangeExtension(sourceFN, resultFN))
    End Sub
    ''' <summary>
    ''' Advances the progress bar, then switches the main window's header, picture and section panel
    ''' to the section given by index (1 home, 2 library, 3 text, 4 network, 5 table, 6 and 7
    ''' analysis).
    ''' </summary>
    Sub UpdateStatusDisplay(ByRef index As Byte)
        AdvanceProgressBar()
        Try '-- partizione per partizione
            Select Case index
                ' Home is the only case that hides all section panels and greys all section
                ' labels; the other cases show one panel and highlight one label without resetting
                ' the others.
                Case 1 '-- home
                    My.Forms.MainWindow.TextSectionPanel.Visible = False
                    My.Forms.MainWindow.NetworkSectionPanel.Visible = False
                    My.Forms.MainWindow.TableSectionPanel.Visible = False
                    My.Forms.MainWindow.AnalysisSectionPanel.Visible = False
                    My.Forms.MainWindow.SparePanel.Visible = False '-- meno utilizzato
                    My.Forms.MainWindow.HomeSectionLabel.ForeColor = Color.Gray
                    My.Forms.MainWindow.TextSectionLabel.ForeColor = Color.Gray
                    My.Forms.MainWindow.NetworkSectionLabel.ForeColor = Color.Gray
                    My.Forms.MainWindow.TableSectionLabel.ForeColor = Color.Gray
                    My.Forms.MainWindow.AnalysisSectionLabel.ForeColor = Color.Gray
                    ' DisplayMode below 2 highlights in black, 2 or above in white, the same rule
                    ' in every case.
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.HomeSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.HomeSectionLabel.ForeColor = Color.White
                    End If
                    My.Forms.MainWindow.HomeSectionLabel.Refresh()
                    ' Messages must already be filled by LoadLocalizedTexts, since the titles and
                    ' details come from fixed slots such as 561 and 402.
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(561)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(402)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()
                ' Library changes only the detail text and leaves panels, picture and label
                ' colours as they were.
                Case 2 '-- library
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(403)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()

                Case 3 '-- text
                    My.Forms.MainWindow.SectionPicture.Image = Resources2.ResourceBitmap02
                    My.Forms.MainWindow.SectionPicture.Refresh()
                    My.Forms.MainWindow.TextSectionPanel.Visible = True
                    My.Forms.MainWindow.TextSectionPanel.Refresh()
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.TextSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.TextSectionLabel.ForeColor = Color.White
                    End If


                    My.Forms.MainWindow.TextSectionLabel.Refresh()
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(562)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(405)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()
                Case 4 '-- network
                    My.Forms.MainWindow.SectionPicture.Image = Resources2.ResourceBitmap03
                    My.Forms.MainWindow.SectionPicture.Refresh()
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.NetworkSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.NetworkSectionLabel.ForeColor = Color.White
                    End If

                    My.Forms.MainWindow.NetworkSectionLabel.Refresh()
                    My.Forms.MainWindow.NetworkSectionPanel.Visible = True
                    My.Forms.MainWindow.NetworkSectionPanel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(401)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(563)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                Case 5 '-- table
                    My.Forms.MainWindow.SectionPicture.Image = Resources2.ResourceBitmap04
                    My.Forms.MainWindow.SectionPicture.Refresh()
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.TableSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.TableSectionLabel.ForeColor = Color.White
                    End If

                    My.Forms.MainWindow.TableSectionLabel.Refresh()
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(564)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                    My.Forms.MainWindow.TableSectionPanel.Visible = True
                    My.Forms.MainWindow.TableSectionPanel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(399)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()

                ' Cases 6 and 7 set exactly the same picture, label, panel and texts.
                Case 6
                    My.Forms.MainWindow.SectionPicture.Image = Resources2.ResourceBitmap05
                    My.Forms.MainWindow.SectionPicture.Refresh()
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.AnalysisSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.AnalysisSectionLabel.ForeColor = Color.White
                    End If

                    My.Forms.MainWindow.AnalysisSectionLabel.Refresh()
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(565)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                    My.Forms.MainWindow.AnalysisSectionPanel.Visible = True
                    My.Forms.MainWindow.AnalysisSectionPanel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(406)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()

                Case 7
                    My.Forms.MainWindow.SectionPicture.Image = Resources2.ResourceBitmap05
                    My.Forms.MainWindow.SectionPicture.Refresh()
                    If DisplayMode < 2 Then
                        My.Forms.MainWindow.AnalysisSectionLabel.ForeColor = Color.Black
                    Else
                        My.Forms.MainWindow.AnalysisSectionLabel.ForeColor = Color.White
                    End If

                    My.Forms.MainWindow.AnalysisSectionLabel.Refresh()
                    My.Forms.MainWindow.SectionTitleLabel.Text = Messages(565)
                    My.Forms.MainWindow.SectionTitleLabel.Refresh()
                    My.Forms.MainWindow.AnalysisSectionPanel.Visible = True
                    My.Forms.MainWindow.AnalysisSectionPanel.Refresh()
                    My.Forms.MainWindow.SectionDetailLabel.Text = Messages(406)
                    My.Forms.MainWindow.SectionDetailLabel.Refresh()
            End Select
        Catch ex As Exception
            ' Any failure, such as a Messages slot out of range, shows the exception text, and the
            ' picture settings after the Try still apply.
            MsgBox(ex.ToString)
        End Try
        ' Stretch mode is set after every call, whatever index was given, so each new picture
        ' fills the box.
        My.Forms.MainWindow.SectionPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        My.Forms.MainWindow.SectionPicture.Refresh()
    End Sub
    ''' <summary>
    ''' Clears the shared CommandText before handing it to ExecuteNonQuery; InitializeDatabase calls
    ''' this when the project is not in compatibility mode.
    ''' </summary>
    Sub ExecuteStoredCommand(ByRef nomeTabellaSQL As String)
        Dim d1 As String = nomeTabellaSQL
        CommandText = ""
        ExecuteNonQuery(CommandText)
    End Sub
    ''' <summary>
    ''' Drops the table named by the argument plus ".mdf", if it exists.
    ''' </summary>
    Sub ExecuteCommandWithSuffix(ByRef nomeTabellaSQL As String)
        Dim d1 As String = nomeTabellaSQL & ".mdf"
        ' Double quotes in the name are doubled so it stays one quoted identifier, e.g. proj"x
        ' gives DROP TABLE IF EXISTS "proj""x.mdf".
        CommandText = "DROP TABLE IF EXISTS """ & Replace(d1, """", """""") & """"
        ExecuteNonQuery(CommandText)
    End Sub
    ''' <summary>
    ''' Same drop as ExecuteCommandWithSuffix but with the name used unchanged, without the ".mdf"
    ''' suffix.
    ''' </summary>
    Sub ExecuteCommandWithPrefix(ByRef nomeTabellaSQL As String)
        Dim d1 As String = nomeTabellaSQL
        CommandText = "DROP TABLE IF EXISTS """ & Replace(d1, """", """""") & """"
        ExecuteNonQuery(CommandText)
    End Sub
    ''' <summary>
    ''' Opens the module-wide Connection, runs the compatibility-mode drop, and sets
    ''' DatabaseFilePath, ColumnMode, ItemCount, IsResizing and DataFolderPath from the given file
    ''' names and the database contents.
    ''' </summary>
    Sub InitializeDatabase(ByRef fileMDF1 As String, ByRef fileLDF1 As String, ByRef fileLD As String)
        Dim dir1 As String
        System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        LastStatusMessage = "ID"
        ComputerName = "ID"
        ' An OffsetX below 1 takes the current language code from FileTypeCode.
        If OffsetX < 1 Then '-- important for project in compatibility version 5
            OffsetX = FileTypeCode '-- language
        End If

        Try
            ' A throwaway connection to the server only probes that it can be reached; a
            ' SqlException here shows a message and the method still goes on.
            Using sourceConnection As New SqlConnection("Server=" & My.Settings.DatabaseServer & "; Integrated Security = True")
                If sourceConnection.State.ToString() <> "Open" Then
                    sourceConnection.Open()
                End If
            End Using

        Catch err As SqlException
            MessageBox.Show(err.Message)
        Finally

        End Try

        Try
            ' The module-wide Connection is built from three shared connection-string parts and
            ' stays open after this method returns.
            Connection = New SqlConnection(ConnStringPrefix & ConnStringMiddle & ConnStringSuffix)
            If Connection.State.ToString() <> "Open" Then
                Connection.Open()
            End If

            ' Names shorter than 5 characters skip the drop step entirely.
            If Len(fileLD) >= 5 Then '-- prevents "Can not create database ... .MDF" bugs
                If Labels(20) = "-" Then '-- project in compatibility mode (5)
                    ' Removes the last 4 characters, which ExecuteCommandWithSuffix then replaces
                    ' with ".mdf", e.g. "proj.mdf" becomes "proj" and the table dropped is
                    ' "proj.mdf".
                    ExecuteCommandWithSuffix(Left(fileLD, (Len(fileLD) - 4)))
                    ' Clearing the marker makes the compatibility drop run once; later calls take
                    ' the ExecuteStoredCommand branch.
                    Labels(20) = String.Empty
                Else
                    ExecuteStoredCommand(fileLD)
                End If
            End If

            ' Drops the last 3 characters of the data file name and appends "_LOG.LDF", e.g.
            ' "C:\d\proj.MDF" gives "C:\d\proj._LOG.LDF".
            DatabaseFilePath = Left(fileMDF1, (Len(fileMDF1) - 3)) & "_LOG.LDF"

            FileSizeBytes = 0
            ' ColumnMode takes whatever RefreshSequenceNumber leaves in FileSizeBytes, with 0
            ' raised to 1.
            RefreshSequenceNumber(FileSizeBytes)
            ColumnMode = FileSizeBytes
            If ColumnMode = 0 Then
                ColumnMode = 1 '-- a value of 0 creates an error if the parameters are incoherent
            End If

            ' ItemCount becomes the highest [group] in MEHOPREF and IsResizing is set; without
            ' that table both keep their previous values.
            If TableExists("MEHOPREF") = True Then
                CommandText = "SELECT MAX ([group]) FROM MEHOPREF"
                FileSizeBytes = 0
                ReadFirstLong(CommandText, FileSizeBytes)
                ItemCount = FileSizeBytes
                If TableExists("MEHOPREF") = True Then
                    IsResizing = True
                Else
                    IsResizing = False
                End If
            End If


            ' The MDF path names a file, so DirectoryInfo.Exists is false for it and dir1 becomes
            ' the parent folder plus "\DATABASE".
            Dim dirlink As New System.IO.DirectoryInfo(fileMDF1)
            If Not dirlink.Exists() Then
                dir1 = dirlink.Parent.FullName & "\DATABASE"
            End If
            ' CreateDirectory also creates DATABASE itself when it is missing, so both levels
            ' exist afterwards.
            If Not System.IO.Directory.Exists(dir1 & "\Files") Then
                System.IO.Directory.CreateDirectory(dir1 & "\Files")
            End If

            ' DataFolderPath is set only if every step above succeeded.
            DataFolderPath = dir1 & "\Files"

        Catch err As SqlException
            MessageBox.Show(err.Message)
            ' Only SQL errors are caught here, and they set ConnectFailureCode to 999; other
            ' exceptions reach the caller.
            ConnectFailureCode = 999
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Binds the list of server databases to tl, which is late-bound and must expose a DataSource
    ''' property.
    ''' </summary>
    Sub LoadDatabaseListInto(ByRef tl As Object)
        Try
            Using sourceConnection As New SqlConnection("Server=" & My.Settings.DatabaseServer & "; Integrated Security = True")
                ' The query is also left in the shared CommandText field.
                CommandText = "SELECT NAME FROM SYS.DATABASES"
                If sourceConnection.State.ToString() <> "Open" Then
                    sourceConnection.Open()
                End If

                Dim adapter As New SqlDataAdapter(CommandText, sourceConnection)
                Dim tlistDatabases As New DataTable()

                adapter.Fill(tlistDatabases)

                ' The DataTable holds a single NAME column, one row per database.
                tl.DataSource = tlistDatabases

                sourceConnection.Close()
            End Using
        Catch err As SqlException
            MessageBox.Show(err.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Binds the server's database schema table to tl, then drops the one database whose name is
    ''' written in the code, if it is present.
    ''' </summary>
    Sub ExecuteForEachDatabase(ByRef tl As Object)
        Try
            Using sourceConnection As New SqlConnection("Server=" & My.Settings.DatabaseServer & "; Integrated Security = True")
                sourceConnection.Open()
                ' GetSchema returns the database list as a DataTable whose first column holds the
                ' database name, which is what w(0) compares.
                Dim BANANA As DataTable = sourceConnection.GetSchema(SqlClient.SqlClientMetaDataCollectionNames.Databases)
                tl.DataSource = BANANA
                For Each w As DataRow In BANANA.Rows
                    ' Only an exact, case-sensitive match on the first column triggers the drop.
                    If w(0) = "GALLEFEN 11" Then
                        CommandText = "DROP DATABASE " & Chr(34) & "GALLEFEN 11" & Chr(34)
                        Dim cmdD As SqlCommand = New SqlCommand(CommandText, sourceConnection)
                        ' tl was bound before the drop, so its table still lists the dropped
                        ' database until it is rebound.
                        cmdD.ExecuteNonQuery()
                    End If
                Next
                sourceConnection.Close()
            End Using
        Catch err As SqlException
            MessageBox.Show(err.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' On first run, when the config file is missing, runs the installer; then checks write
    ''' permission, connects to the server and attaches the data file PF3 as database TP.
    ''' </summary>
    Sub CreateDatabaseWithPermissions(ByRef TP As String, ByRef PF3 As String)
        Dim directoryName As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\GALLEFEN 10\TL10_config.gallefen"
        '--- CASO 1: primo avvio
        If System.IO.File.Exists(directoryName) = False Then
            ' RunInstaller receives the same name and file path later used for the attach.
            RunInstaller(TP, PF3)
            ' The process ends when the installer leaves no error text; when LastScriptError is
            ' set, it is cleared and setup continues.
            If LastScriptError = String.Empty Then
                MsgBox("TL10_config.gallefen file is missing." & vbNewLine &
           "Path of file is: " & directoryName & " is not found." & vbNewLine &
           "Default files are required to run GALLEFEN." & vbNewLine &
           "The ""redistributables"" EXE files to reinstall this file " & vbNewLine &
           "are at: http://www.vendor.example/en/subscribers/default_gallefen_10.php")
                End
            End If
            LastScriptError = String.Empty
        End If

        ' Builds a set holding only write access to the local application folder and ends the
        ' process unless the current AppDomain's permission set contains it.
        Dim permissionSet As New Security.PermissionSet(Security.Permissions.PermissionState.None)
        Dim documentoDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\GALLEFEN 10"
        Dim fileIOPerm As New Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.Write, documentoDir)
        permissionSet.AddPermission(fileIOPerm)
        If (permissionSet.IsSubsetOf(AppDomain.CurrentDomain.PermissionSet)) Then
        Else
            MsgBox("Can not write to file system." & vbNewLine &
                               "User is not granted the permission " & Chr(34) & "Write" & Chr(34) & vbNewLine &
                               "Directory is: " & documentoDir & " is not found." & vbNewLine &
                               "Default files are required to run GALLEFEN." & vbNewLine &
                               "The ""redistributables"" EXE files to reinstall this file " & vbNewLine &
                               "are at: http://www.vendor.example/en/subscribers/default_gallefen_10.php")
            End
        End If

        Dim serverPart As String = "SERVER=" & My.Settings.DatabaseServer & ";"
        Dim databasePart As String = "DataBase=GALLEFEN 11.mdf;"
        Dim optionsPart As String = "Asynchronous Processing=True"
        ' The connection string names a fixed database and enables asynchronous processing.
        Dim ds As String = serverPart & databasePart & optionsPart

        Dim sourceConnection As SqlConnection = New SqlConnection(ds)

        Try
            If Not (sourceConnection.State = ConnectionState.Open) Then
                ' Failing to open ends the process after two messages, so the attach below only
                ' runs on an open connection.
                sourceConnection.Open()
            End If
        Catch err As SqlException
            MessageBox.Show(err.Message)
            MsgBox("Unable to connect to the local database server." & vbNewLine &
                   "GALLEFEN will now close.")
            End
        Finally
        End Try

        Try
            ' Using disposes the connection when the block ends, even if ExecuteNonQuery throws.
            Using sourceConnection
                Dim command As SqlCommand = sourceConnection.CreateCommand
                ' {0} is the database name as a quoted identifier and {1} is the data file path as
                ' a string literal.
                Dim o As String = "CREATE DATABASE ""{0}"" ON (FILENAME = '{1}') FOR ATTACH"
                ' Embedded double quotes are doubled so the name stays one quoted identifier: a"b
                ' becomes "a""b". Single quotes in the file path are doubled the same way.
                command.CommandText = String.Format(o, Replace(TP, """", """"""), Replace(PF3, "'", "''"))
                command.ExecuteNonQuery()
            End Using
        Catch err As SqlException
            MessageBox.Show(err.Message)
            ' An attach failure records code 221 in LastErrorCode and shows the message, but does
            ' not end the process.
            LastErrorCode = 221
            sourceConnection.Close()
        Finally
            sourceConnection.Close()
        End Try

    End Sub
End Module
