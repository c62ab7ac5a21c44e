' A startup notice dialog that shows localized captions chosen by AppUtilities.FileTypeCode,
' scales itself to the primary screen and applies the shared theme when it loads. Its controls act
' at once. One option opens a localized web page, another stores 555 in AppUtilities.LastErrorCode
' and closes the dialog, the close button sets two shared flags before closing, and the quit
' button ends the application. A ConnectFailureCode of 533 makes Load and Activated reset it to 0
' and return early. Because Load clears it first, Activated still focuses the close button
' afterwards.
Imports Nevron.UI.WinForm.Controls
''' <summary>
''' QuickReadme
''' New articles/papers added
''' </summary>
Friend NotInheritable Class AboutDialog

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the shared AppUtilities flags IsDebugMode and IsValidated to True before closing, so
    ''' any code that reads them after the dialog returns sees both set.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        AppUtilities.IsDebugMode = True
        AppUtilities.IsValidated = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles QuitButton.Click
        ' Application.Exit stops the whole application's message loop, not only this dialog.
        Application.Exit()
    End Sub


    Private Sub QuickReadme_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Code 533 is consumed here. Resetting it to 0 makes the skip happen once, and focus is
        ' left unchanged.
        If AppUtilities.ConnectFailureCode = 533 Then
            AppUtilities.ConnectFailureCode = 0
            Exit Sub
        End If

        Me.CloseButton.Focus()

    End Sub


    Private Sub QuickReadme_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The library license is registered and locked before the early return, so it is in place
        ' even when the 533 path skips the rest of Load.
        Dim N = New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(N)
        Nevron.NLicenseManager.Instance.LockLicense = True
        If AppUtilities.ConnectFailureCode = 533 Then
            AppUtilities.ConnectFailureCode = 0
            Exit Sub
        End If

        ' Codes 1 to 4 each select one language for the caption, label and option texts. Any other
        ' value keeps the designer texts.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.Text = "New articles/papers added in GALLEFEN"
                Me.DefaultOption.Text = "Display this message at next start"
                Me.BrowserOption.Text = "Download 'How to analyze a scientific article as a text'"
                Me.FirstOption.Text = "Get the free package for article analysis!"
                Me.MessageLabel.Text = "New values associated with each esperiment"
            Case 2
                Me.Text = "Nouveaux articles/documents ajoutés"
                Me.DefaultOption.Text = "Montrer ce message à ce début"
                Me.BrowserOption.Text = "Télécharger: Comment analyser un texte"
                Me.FirstOption.Text = "Obtenez le progiciel gratuit pour l'analyse d'un article!"
                Me.MessageLabel.Text = "Nouveaux articles/documents ajoutés dans GALLEFEN"
            Case 3
                Me.Text = "Neue Beiträge/Manuskripte hinzugefügt"
                Me.DefaultOption.Text = "Diese Meldung beim nächsten Start anzeigen"
                Me.BrowserOption.Text = "Laden Sie herunter: 'Anleitung zur Beitragsanalyse'"
                Me.FirstOption.Text = "Holen Sie sich das kostenlose Paket zur Beitragsanalyse!"
                Me.MessageLabel.Text = "Neue Beiträge/Manuskripte in GALLEFEN hinzugefügt"
            Case 4
                Me.Text = "Se han añadido nuevos artículos/documentos"
                Me.DefaultOption.Text = "Mostrar este mensaje al comenzar"
                Me.BrowserOption.Text = "Descargar 'Cómo analizar un artículo científico como texto"
                Me.FirstOption.Text = "Obtener el paquete gratuito para el análisis de un artículo. "
                Me.MessageLabel.Text = "Se agregan nuevos artículos / documentos en GALLEFEN"
        End Select

        ' The full primary-screen bounds, not the working area, are passed to FormScaler, with
        ' height first and then width.
        Dim largScr As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim altScr As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim v As New FormScaler
        v.mVisualizza(Me, altScr, largScr)
        '
        Call AppUtilities.ApplyTheme(Me)
        '
        Me.CloseButton.Text = AppUtilities.Messages(1457)
        ' Both button captions come from the shared message table, and the quit caption is
        ' uppercased.
        Me.QuitButton.Text = UCase(AppUtilities.Messages(439))

    End Sub

    Private Sub radioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles BrowserOption.CheckedChanged
        Dim fileName As String
        ' CheckedChanged fires on both checking and unchecking, so only the checked transition
        ' opens a page. Because sender is late-bound, Checked is resolved at run time.
        If sender.Checked Then
            If BrowserOption.Checked Then
                ' Case Else falls back to the same page as code 1, so fileName is always assigned
                ' before Process.Start passes it to the default handler.
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        fileName = "https://www.vendor.example/?q=article_example/scientific_articles_analysis.htm"
                    Case 2
                        fileName = "https://www.vendor.example/?q=fr/article_example/scientific_articles_analysis.htm"
                    Case 3
                        fileName = "https://www.vendor.example/?q=de/article_example/scientific_articles_analysis.htm"
                    Case 4
                        fileName = "https://www.vendor.example/?q=sp/article_example/scientific_articles_analysis.htm"
                    Case Else
                        fileName = "https://www.vendor.example/?q=article_example/scientific_articles_analysis.htm"
                End Select
                Process.Start(fileName)
            End If
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles FirstOption.CheckedChanged
        ' Checking this option records 555 for the caller to inspect and closes at once.
        ' Unchecking it does nothing.
        If FirstOption.Checked Then
            AppUtilities.LastErrorCode = 555
            Me.Close()
        End If
    End Sub

End Class
