' Sets up, lays out and tears down a maximized chart window whose mode comes from shared flags
' such as IsReadOnly, IsCollapsed, IsRecording and IsExpanded. The Load handler registers the
' chart library license and fills captions and tooltips from the Messages table. It then fills the
' combo boxes up to a row limit, calls ArrangeControls around the maximize steps, and ends in
' CheckSelectionChanged or ValidateTableColumns depending on mode. ArrangeControls also runs on
' every Resize and sizes the list panel and charts from the form's width and height. The Closing
' handler resets the shared flags and passes a fixed series of file names to RunConditionalUpdate;
' StartIndex and EndIndex are set to fixed values by several methods here.
Imports Nevron

Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the domain name shown in brackets in the title bar; each branch near the end of
    ''' OnFormLoad assigns it from DomainName before it is used.
    ''' </summary>
    Private TITOLO_BARRA As String

    ''' <summary>
    ''' Builds the form in a fixed order: license and static captions first, then mode-dependent
    ''' combo contents, then visibility, then layout and maximize, and finally the chart step for
    ''' the current mode.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim STRINGA_HELP_RIFERIM As String = "PREAMBLES"
        ' The same helper is called with file names later here and on close, so it runs at both
        ' ends of the form's life.
        Call RunConditionalUpdate(STRINGA_HELP_RIFERIM)
        Dim TABELLA_PRESENTE As Short

        '************************************************************************************
        '**** PRELIMINARI 
        '************************************************************************************

        Dim LICENZA_NEVRON As New NLicense("YOUR-NEVRON-LICENSE-KEY")
        ' The license is registered and locked before any chart on this form is shown or rendered,
        ' which happens only later in this handler.
        NLicenseManager.Instance.SetLicense(LICENZA_NEVRON)
        NLicenseManager.Instance.LockLicense = True

        Call RebuildGalleryItems()
        Me.OptionsGroup.Text = Messages(1570)

        ' Recolors this form and all its child controls only when IsAnimated is set.
        If IsAnimated Then
            Call ApplyDarkColorsRecursive(Me, HighlightColor, BorderColor)
        End If

        Me.CancelButton.Text = UCase("")


        'ADATTA AREA DI IMMISSIONE
        Me.TextBoxContext.TextBox.Multiline = True
        ' Keeps the X position and moves the now multiline inner text box to the top of its host.
        Me.TextBoxContext.TextBox.Location = New Point(Me.TextBoxContext.TextBox.Location.X, 0)

        Dim NUM_RIGHE As Integer
        Dim CHIAVE_HELP As String = ""
        Dim MESSAGGIO_HELP As String = String.Empty
        Call BuildTemplate(CHIAVE_HELP, MESSAGGIO_HELP, SearchKeyword)
        ' Shows the upper-cased help message after BuildTemplate runs with the help key and
        ' SearchKeyword.
        Me.TextBoxContext.TextBox.Text = UCase(MESSAGGIO_HELP)


        IsReadOnly = IsReadOnly
        Me.Icon = MainWindow.Icon

        IsChecked = True


        'FRONT END ***********************************************************************
        If IsReadOnly Then
            ' _baseLimit is the highest number put in the three count combos further down: 10 when
            ' read-only, ZoomLevel otherwise, and 20 whenever IsCollapsed, which overrides both.
            _baseLimit = 10
        Else
            _baseLimit = ZoomLevel
        End If

        If IsCollapsed Then _baseLimit = 20
        ' IsTrialMode stays False until just before the first direct ArrangeControls call, so
        ' Resize events raised during setup skip the block that clears the context box and hides
        ' Combo_Pagina.
        IsTrialMode = False


        VerifyLicenseState()

        ' The title set here is a prefix: in read-only mode it is replaced further down, otherwise
        ' the domain part is appended to it.
        If IsReadOnly = True Then
            Me.Text = Messages(1027)
            ToolTip1.SetToolTip(Me.combo_Uce_Contesto_Liste, Messages(243))
            Me.BUTTON_ELIMINA_UCE_VOC.Text = Messages(486)
            ToolTip1.SetToolTip(Me.BUTTON_ELIMINA_UCE_VOC, Messages(592))
        Else
            Me.Text = Messages(1028)
            Me.Combo_Recs.Text = Messages(1161)
            Me.BUTTON_ELIMINA_UCE_VOC.Text = Messages(486)
            ToolTip1.SetToolTip(Me.type_segmentation, Messages(1404))
            Me.Button_Contesto_Definito_2.Text = Messages(1013)
            ToolTip1.SetToolTip(Me.Combo_Recs, Messages(1404))
        End If
        ' In collapsed mode the title becomes fixed text chosen by IsRecording; it survives as the
        ' prefix only when not read-only.
        If IsCollapsed = True Then
            If Not IsRecording Then
                Me.Text = "UpperCase Mode"
            Else
                Me.Text = "LowerCase Enabled"
            End If
        End If

        Me.Button_Contesto_Definito_2.Text = Messages(1013)
        ToolTip1.SetToolTip(Me.BUTTON_SEGME_ANALISI, Messages(1112))
        ToolTip1.SetToolTip(Me.Button_Contesto_Definito_2, Messages(1182))
        Me.Button_Excel_File.Text = Messages(49)
        ToolTip1.SetToolTip(Me.Button_File_Excel, Messages(185))
        Me.Button_View_Binary.Text = Messages(210)
        Me.Button_View_Interno.Text = Messages(211)
        Me.Button_Excel_View.Text = Messages(219)
        Me.Button_SUGG_NEW_WORD.Text = Messages(41)


        ToolTip1.SetToolTip(Me.Button_NEXT_CONTESTO, "RESCUE ATTIVATION w/REQ. " & Messages(1478))


        ToolTip1.SetToolTip(Me.Button_SELEZIONA, Messages(891))
        Me.TextBox_Help.Text = UCase(StatusText)

        ToolTip1.SetToolTip(Me.Combo_Top_Lista, Messages(1404))
        ToolTip1.SetToolTip(Me.Combo_Uce_Context, Messages(1404))
        ToolTip1.SetToolTip(Me.Combo_Modalita, Messages(1404))
        ToolTip1.SetToolTip(Me.combo_Uce_Contesto_Liste, Messages(1404))
        ToolTip1.SetToolTip(Me.type_segmentation, Messages(1404))

        Me.ButtonSegmentationRecord.Text = Messages(323)

        Me.Button_Cerca.Text = Trim(UCase(Messages(32)))

        ' Collapsed mode replaces the two view captions set above with fixed English text.
        If IsCollapsed Then
            Me.Button_View_Binary.Text = "VIEW DOC"
            Me.Button_View_Interno.Text = "VIEW SEG"
        End If


        If Not IsCollapsed Then

            If IsReadOnly Then
                Me.Combo_Recs.Items.Clear()
                Me.Combo_Recs.Items.Add(Messages(672))
                Me.Combo_Recs.Items.Add(Messages(1247))
                Me.Combo_Recs.Items.Add(Messages(667))
                Me.Combo_Recs.Text = Messages(672)

                ' CommandText is empty when Labels(1) is set, otherwise it is built from Labels(2)
                ' and Labels(3), and CountRows receives it.
                If Labels(1) <> "" Then
                    CommandText = ""
                Else
                    CommandText = "" & Labels(2) & "" & Labels(3) & ""
                End If

                ' Reset to 0 before counting, so the count starts from zero rather than from a
                ' value left by earlier use.
                FileSizeBytes = 0
                Call CountRows(CommandText, FileSizeBytes)

                NUM_RIGHE = CInt(FileSizeBytes)
                ' Over 250 rows the record choices shrink to the single Messages(672) entry; for
                ' example 300 rows leaves one option, 200 leaves all three.
                If NUM_RIGHE > 250 Then
                    Me.Combo_Recs.Items.Clear()
                    Me.Combo_Recs.Items.Add(Messages(672))
                    Me.Combo_Recs.Text = Messages(672)
                End If
            End If

            Me.Combo_Modalita.Items.Clear()
            Me.Combo_Modalita.Items.Add("")
            Me.Combo_Modalita.Items.Add("")
            Me.Combo_Modalita.Text = ""

            Me.type_segmentation.Items.Clear()
            Me.type_segmentation.Items.Add(Messages(1495))
            Me.type_segmentation.Items.Add(Messages(1496))
            Me.type_segmentation.Text = Messages(1495)

        End If


        IsLocked = False

        If IsReadOnly Then
            If Labels(11) = "" Then
                Me.Label_Segmento_Analisi.Text = Messages(1435)
            Else
                Me.Label_Segmento_Analisi.Text = Messages(311)
            End If

            If Labels(1) <> "" Then
                TITOLO_BARRA = DomainName
                Me.Text = Messages(1027) & " - " & UCase(Messages(324)) & " [" & UCase(TITOLO_BARRA) & "]"
            Else
                TITOLO_BARRA = DomainName
                Me.Text = Messages(1027) & " - " & UCase(Messages(324)) & " [" & UCase(TITOLO_BARRA) & " (" & UCase(Messages(979)) & " [" & Labels(3) & "])]"
            End If
        Else
            TITOLO_BARRA = DomainName
            Me.Text = Me.Text & " - " & UCase(Messages(324)) & " [" & UCase(TITOLO_BARRA) & "]"
        End If

        ' These three names are passed again on close.
        STRINGA_HELP_RIFERIM = "UCEROW.*"
        Call RunConditionalUpdate(STRINGA_HELP_RIFERIM)
        STRINGA_HELP_RIFERIM = "IND_PAR.COC"
        Call RunConditionalUpdate(STRINGA_HELP_RIFERIM)
        STRINGA_HELP_RIFERIM = "matrice_appoggio.coc"
        Call RunConditionalUpdate(STRINGA_HELP_RIFERIM)

        ' Charts start hidden; only the buttons and combos are shown at this stage.
        Me.Button_Contesto_Definito_2.Visible = True
        Me.Chart_Lista.Visible = False
        Me.Chart_Contesto.Visible = False
        Me.Chart_Dettaglio.Visible = False
        Me.Button_SUGG_NEW_WORD.Visible = True
        Me.Button_Excel_File.Visible = True
        Me.Button_View_Binary.Visible = True
        Me.Button_View_Interno.Visible = True
        Me.Combo_Top_Lista.Visible = True
        Me.Combo_Uce_Context.Visible = True
        Me.BUTTON_ELIMINA_UCE_VOC.Visible = True
        Me.combo_Uce_Contesto_Liste.Visible = True
        Me.type_segmentation.Enabled = True

        If IsReadOnly = True Then
            TABELLA_PRESENTE = 0
            STRINGA_HELP_RIFERIM = "nodes_extended_sort.coccard"
            ' TABELLA_PRESENTE is a 0/1 flag; the extra upper-cased option is added only when the
            ' table exists and Labels(11) is empty.
            If TableExists(STRINGA_HELP_RIFERIM) = True Then TABELLA_PRESENTE = 1

            If Labels(11) = "" And TABELLA_PRESENTE = 1 Then
                Me.Combo_Recs.Items.Add(UCase(Messages(1360)))
                Me.Combo_Recs.Text = Messages(672)

            End If
        End If

        Me.TextBox_Lista_Extended.Visible = False
        Me.Button_Excel_View.Visible = False


        If IsReadOnly Then
            Me.Button_Excel_View.Text = Messages(1440)
            Me.Button_Excel_View.Visible = True
        Else
            Me.Combo_Recs.Visible = True
            Me.type_segmentation.Visible = True
        End If


        Me.Button_Contesto_Definito_2.Visible = True
        Me.Button_SUGG_NEW_WORD.Visible = True
        Me.Button_Excel_File.Visible = True
        Me.Button_View_Binary.Visible = True
        Me.Button_View_Interno.Visible = True
        Me.Combo_Top_Lista.Visible = True
        Me.Combo_Uce_Context.Visible = True
        Me.BUTTON_ELIMINA_UCE_VOC.Visible = True
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Me.Combo_Top_Lista.Items.Clear()
        Me.Combo_Uce_Context.Items.Clear()
        Me.combo_Uce_Contesto_Liste.Items.Clear()
        ' When not collapsed, or when recording, numbering starts at 1 and the third combo is
        ' filled and shown; otherwise it starts at 2 and the third combo is also filled. With
        ' _baseLimit 20 that gives items " 2" to " 20", 19 per combo, since Str puts a leading
        ' space before positive numbers.
        If Not IsCollapsed Or IsRecording Then
            ' The loop leaves _rowIndex at _baseLimit + 1, or at its start value when _baseLimit
            ' is below it, and that value outlives this handler.
            For _rowIndex = 1 To _baseLimit
                Me.Combo_Top_Lista.Items.Add(Str(_rowIndex))
                Me.Combo_Uce_Context.Items.Add(Str(_rowIndex))
                Me.combo_Uce_Contesto_Liste.Items.Add(Str(_rowIndex))
            Next
            Me.Combo_Top_Lista.Text = ""
            Me.Combo_Uce_Context.Text = ""
            Me.combo_Uce_Contesto_Liste.Text = ""
            Me.combo_Uce_Contesto_Liste.Visible = True
        Else
            For _rowIndex = 2 To _baseLimit
                Me.Combo_Top_Lista.Items.Add(Str(_rowIndex))
                Me.Combo_Uce_Context.Items.Add(Str(_rowIndex))
                Me.combo_Uce_Contesto_Liste.Items.Add(Str(_rowIndex))
            Next
            Me.Combo_Top_Lista.Text = ""
            Me.Combo_Uce_Context.Text = ""
        End If

        ' The input form is closed and the main window minimized so this window takes over the
        ' screen.
        FORM_IMMISSIONE.Close()
        Me.Button_Excel_View.Visible = False
        EndIndex = 1
        ' Set before the direct ArrangeControls call so the trial-mode branch there can now apply.
        IsTrialMode = True
        MainWindow.WindowState = FormWindowState.Minimized

        ' Called directly once here and again after the mode-specific setup below, because that
        ' setup changes LABEL_CONTESTO, which ArrangeControls uses to place OptionsGroup.
        Call ArrangeControls(Me, New System.EventArgs())
        Me.WindowState = FormWindowState.Maximized
        Me.Visible = True

        If Not IsCollapsed Then
            Call Statistics.TRATTAMENTO_CAMPO_AI()
        End If

        Me.OptionsGroup.Visible = True

        If Not IsCollapsed Then

            If IsReadOnly Then
                Labels(7) = ""
                ' Both count combos were set to empty text above, so CheckSelectionChanged finds
                ' them equal and skips RenderChart unless a call in between changed either text.
                IsChecked = False
                Call CheckSelectionChanged()
                Me.Button_Excel_View.Text = Messages(1440)
                Me.Button_Excel_View.Visible = True
            Else
                ' Selecting Messages(1149) here makes ValidateTableColumns skip its column check
                ' and go straight to BuildChart.
                Me.Combo_Recs.Items.Clear()
                Me.Combo_Recs.Items.Add(Messages(1149))
                Me.Combo_Recs.Items.Add(Messages(1247))
                Me.Combo_Recs.Items.Add(Messages(672))
                Me.Combo_Recs.Items.Add(Messages(667))
                Me.Combo_Recs.Text = Messages(1149)
                Me.Button_Excel_View.Text = Messages(1440)
                Me.Button_Excel_View.Visible = True
                Me.Button_Excel_View.Refresh()
                Call ValidateTableColumns()
            End If

        Else

            ' Collapsed mode gets fixed single-option record and segmentation combos, hides the
            ' Excel file and mode controls, and picks the method text from IsDirty.
            Me.LABEL_CONTESTO.Text = Messages(49)
            Me.DOMAIN.Text = Messages(672)
            Me.Button_SEGME_METODO.Text = Messages(218)
            If IsDirty Then
                Me.segme_Metodo.Text = Messages(1360)
            Else
                Me.segme_Metodo.Text = Messages(316)
            End If
            ' Requires LANGUAGE_type_segmentation to already hold at least two items; indexes 0
            ' and 1 are relabelled, not added.
            Me.LANGUAGE_type_segmentation.Items(0).Text = Messages(1737)
            Me.LANGUAGE_type_segmentation.Items(1).Text = Messages(1736)

            Me.Button_Excel_File.Visible = False
            Me.DOMAIN.Visible = True
            Me.Button_SEGME_METODO.Visible = True
            Me.Combo_Modalita.Visible = False
            Me.combo_Uce_Contesto_Liste.Visible = False
            Me.DOMAIN.Visible = True
            Me.segme_Metodo.Visible = True

            Labels(7) = ""

            Me.Combo_Recs.Items.Clear()
            Me.Combo_Recs.Items.Add(Messages(672))
            Me.Combo_Recs.Text = Messages(672)

            Me.type_segmentation.Items.Clear()
            Me.type_segmentation.Items.Add(Messages(1495))
            Me.type_segmentation.Text = Messages(1495)

            Me.Button_Excel_View.Text = Messages(1440)
            Me.Button_Excel_View.Visible = True

        End If

        If IsPreviewMode Then
            Me.segme_Metodo.Enabled = False
        End If

        If Not IsExpanded Then
            ' CancelButton is disabled only when not expanded; when expanded it keeps its earlier
            ' state, which the LoadDataGrid check below then reads.
            Me.CancelButton.Enabled = False
        End If

        Me.WindowState = FormWindowState.Maximized
        If IsExpanded = True Then
            If Me.CancelButton.Visible And Me.CancelButton.Enabled Then
                ' LoadDataGrid runs only when expanded and the cancel button is both visible and
                ' enabled.
                Call LoadDataGrid(Me, New System.EventArgs())
            End If
        End If

        Call ArrangeControls(Me, New System.EventArgs())
        Me.WindowState = FormWindowState.Maximized
        Me.Refresh()

        ' Turning TopMost on and then off brings the window to the front over other windows
        ' without keeping it permanently on top.
        Me.TopMost = True
        Me.WindowState = FormWindowState.Maximized
        Me.ShowInTaskbar = True
        Me.Refresh()
        Me.TopMost = False


    End Sub

    ''' <summary>
    ''' Resets the shared flags and indices so the next opening of the form starts from the same
    ''' state.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        TopMargin = 0
        IsExpanded = False
        IsTimedOut = False
        IsVerified = False
        EndIndex = 0

        FORM_IMMISSIONE.PG_READER.Visible = False

        ' Each file name goes through RunConditionalUpdate in a fixed order, including the three
        ' already passed during load.
        Dim DO_COMANDO As String = "NODES.COCCARD"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "PNODO.COCCARD"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "TEMPFILE.TXT"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "UCE.UCE"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "UCEROW.*"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "IND_PAR.COC"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "matrice_appoggio.coc"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "nodes_extended_sort.coccard"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "textBox_extended.txt"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "coc_extended.coccard"
        Call RunConditionalUpdate(DO_COMANDO)

        DO_COMANDO = "LISTA_EXTENDED.txt"
        Call RunConditionalUpdate(DO_COMANDO)
        DO_COMANDO = "para_extended.txt"
        Call RunConditionalUpdate(DO_COMANDO)
        DO_COMANDO = "word_ID.txt"
        Call RunConditionalUpdate(DO_COMANDO)
        DO_COMANDO = "CL_CORPLENG_UNIT_V.txt"
        Call RunConditionalUpdate(DO_COMANDO)
        DO_COMANDO = "matrice_dati.txt"
        Call RunConditionalUpdate(DO_COMANDO)

        ' Collapsed mode passes a further set of names and also resets TopMargin and HasRunOnce.
        If IsCollapsed Then
            'LISTE
            DO_COMANDO = "LISTA_EXTENDED.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "para_extended.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "CL_CORPLENG_UNIT_V.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "matrice_dati_i.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "matrice_dati_pres"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "matrice_dati_replace.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "VOCI_ALL.txt"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "NODES_VOC.COCCARD"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "PNODO_VOC.COCCARD"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = "coc_extended.coccard"
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)
            DO_COMANDO = ""
            Call RunConditionalUpdate(DO_COMANDO)

            IsCollapsed = False
            TopMargin = 0
            HasRunOnce = False
        End If

        ' Cleared in every case, so the next load starts out not collapsed.
        IsCollapsed = False

    End Sub




    ''' <summary>
    ''' Runs on every Resize and is also called directly from OnFormLoad; it recomputes sizes from
    ''' the current form size and re-applies the mode-dependent enabling.
    ''' </summary>
    Private Sub ArrangeControls(sender As Object, e As EventArgs) Handles Me.Resize

        Dim LARG_FORM_CORRENTE As Integer

        ' Only between 500 and 1300 exclusive; at exactly 500 or 1300 the context text and
        ' Combo_Pagina are left alone.
        If IsTrialMode = True Then
            If Me.Width > 500 And Me.Width < 1300 Then
                Me.Combo_Pagina.Height = 20
                Me.TextBoxContext.TextBox.Text = ""
                Me.Combo_Pagina.Visible = False
            End If
        End If
        ' Both panels sit 10 pixels below the tools panel, so a taller tools panel pushes them
        ' down.
        Me.Panel_Adv.Top = Me.Panel_Tools_Onglet.Height + 10
        Me.Panel_Onglet_Lista.Top = (Me.Panel_Tools_Onglet.Height) + 10


        If IsCollapsed = True Then
            Me.Button_Excel_File.Visible = False
            Me.LABEL_CONTESTO.Visible = True
            Me.Button_Cerca.Enabled = True
        End If

        If IsRecording = True Then
            Me.BUTTON_ELIMINA_UCE_VOC.Enabled = False
            Me.segme_Metodo.Enabled = False
        End If

        ' The list panel takes 80% of the form width when the side graphic is shown and 85%
        ' otherwise; for example Width 1200 gives 960 or 1020, and the three charts and the
        ' extended text box take the same width.
        If Me.Width > 350.0# Then

            LARG_FORM_CORRENTE = Me.Width

            If _imageToggled Then
                Me.Panel_Onglet_Lista.Width = LARG_FORM_CORRENTE * 80 / 100
            Else
                Me.Panel_Onglet_Lista.Width = LARG_FORM_CORRENTE * 85 / 100
            End If
            Me.Chart_Lista.Width = Me.Panel_Onglet_Lista.Width
            Me.Chart_Dettaglio.Width = Me.Panel_Onglet_Lista.Width
            Me.Chart_Contesto.Width = Me.Panel_Onglet_Lista.Width
            Me.TextBox_Lista_Extended.Width = Me.Panel_Onglet_Lista.Width
            Me.TextBox_Help.Width = Me.Width
        End If


        If Me.Height > 120.0# Then
            ' For Height 800 and a tools panel 60 high, 800 - 91.5 - 60 is 648.5, which rounds to
            ' 648 when stored in the integer Height.
            Me.Panel_Onglet_Lista.Height = (Me.Height - 91.5) - (Me.Panel_Tools_Onglet.Height)
            Me.Chart_Lista.Height = Me.Panel_Onglet_Lista.Height
            Me.Chart_Dettaglio.Height = Me.Panel_Onglet_Lista.Height
            Me.Chart_Contesto.Height = Me.Panel_Onglet_Lista.Height
            Me.TextBox_Lista_Extended.Height = Me.Panel_Onglet_Lista.Height
            Me.TextBox_Help.Top = Me.Height - 24.0#
        End If

        Me.TextBox_Help.Text = UCase(OutputPath2)

        ' The help box always ends up 12 pixels below the list panel, whichever height branch ran,
        ' and the input tools panel sits 40 pixels above it.
        Me.TextBox_Help.Top = Me.Panel_Onglet_Lista.Top + Me.Panel_Onglet_Lista.Height + 12
        Me.TextBox_Help.Left = 0
        Me.TextBox_Help.Width = Me.Width
        Me.Panel_Tools_Immissione_CTX.Top = Me.TextBox_Help.Top - 40

        ' In collapsed mode the search and list buttons are enabled and CancelButton follows
        ' IsExpanded; otherwise the list button is enabled unless TopMargin is 10.
        If IsCollapsed = True Then
            Me.Button_Cerca.Enabled = True
            Me.BUTTON_LIST_VOCI_APP.Enabled = True
            If IsExpanded = True Then
                Me.CancelButton.Enabled = True
            Else
                Me.CancelButton.Enabled = False
            End If

        Else
            If TopMargin <> 10 Then
                Me.BUTTON_LIST_VOCI_APP.Enabled = True
            End If
        End If

        ' Applied after the mode branch, so TopMargin 10 disables the list button even in
        ' collapsed mode.
        If TopMargin = 10 Then Me.BUTTON_LIST_VOCI_APP.Enabled = False
        Me.TextBox_Help.Visible = True

        ' With the toggle on, the graphic shape is placed 10 pixels right of the narrower 80%
        ' panel, with the title and thumbnail above it; otherwise both are hidden and the
        ' thumbnail only changes image.
        If _imageToggled Then
            Me.Shape_Grafico.Top = Me.Panel_Onglet_Lista.Top + 15
            Me.Shape_Grafico.Height = Me.Panel_Onglet_Lista.Height - 10
            Me.Shape_Grafico.Left = Me.Panel_Onglet_Lista.Left + Me.Panel_Onglet_Lista.Width + 10
            Me.Shape_Grafico.BackColor = BackColor
            Me.ItemPanel.BackColor = BackColor
            Me.TitleLabel.Top = Me.Shape_Grafico.Top - 15
            Me.TitleLabel.Left = Me.Shape_Grafico.Left
            Me.ThumbnailBox.Top = Me.TitleLabel.Top - 3
            Me.ThumbnailBox.Left = Me.TitleLabel.Left + Me.TitleLabel.Width + 10
            Me.TitleLabel.Visible = True
            Me.Shape_Grafico.Visible = True
            Me.ThumbnailBox.Image = Resources2.ResourceBitmap24
        Else
            Me.Shape_Grafico.Visible = False
            Me.TitleLabel.Visible = False
            Me.ThumbnailBox.Top = Me.TitleLabel.Top - 3
            Me.ThumbnailBox.Left = Me.TitleLabel.Left + Me.TitleLabel.Width + 10
            Me.ThumbnailBox.Image = Resources2.ResourceBitmap14
        End If

        ' OptionsGroup goes 8 pixels below LABEL_CONTESTO when that label is visible, otherwise
        ' below the Excel file button.
        If Not Me.LABEL_CONTESTO.Visible Then
            Me.OptionsGroup.Top = Me.Button_Excel_File.Top + Me.Button_Excel_File.Height + 8
        Else
            Me.OptionsGroup.Top = Me.LABEL_CONTESTO.Top + Me.LABEL_CONTESTO.Height + 8
        End If

    End Sub


    ''' <summary>
    ''' ShowDialog blocks, so the two indices are set to 3 only after the dialog is closed;
    ''' Labels(12) is cleared before it opens.
    ''' </summary>
    Private Sub ShowSettingsDialog(sender As Object, e As EventArgs)


        Labels(12) = ""
        Dim FORM_NUOVO As New ChartForm()
        FORM_NUOVO.ShowDialog()
        EndIndex = 3
        StartIndex = 3

    End Sub

    ''' <summary>
    ''' Renders the chart only when the two count combos hold different trimmed text; the wait
    ''' cursor is restored on both paths, and StartIndex becomes 2 only when rendering ran.
    ''' </summary>
    Private Sub CheckSelectionChanged()

        If IsReadOnly Then
            ' EndIndex is set to 3 in read-only mode even when the comparison below returns early.
            EndIndex = 3
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If Trim(Me.Combo_Top_Lista.Text) = Trim(Me.Combo_Uce_Context.Text) Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Call RenderChart()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        StartIndex = 2

    End Sub

    Private Sub ValidateTableColumns()

        Dim num_campi_in_app As Integer

        ' When Messages(1149) is selected, the sheet is not read and BuildChart runs at once.
        If Me.Combo_Recs.Text <> Messages(1149) Then
            ' Reads every column of the uce$ sheet so its column count can be checked.
            CommandText = "SELECT * FROM [uce$]"

            Dim DT As DataTable = FillDataTable(CommandText)
            num_campi_in_app = DT.Columns.Count

            ' Fewer than 6 columns shows Messages(768) and returns before BuildChart, leaving
            ' StartIndex unchanged.
            If num_campi_in_app < 6 Then
                MsgBox(Messages(768))
                Exit Sub
            End If
        End If


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Call BuildChart()
        System.Windows.Forms.Cursor.Current = Cursors.Default

        StartIndex = 1

    End Sub

End Class
