''' <summary>
''' A picker of seven option icons, each with a clickable label. Choosing one stores its position (1
''' to 7) in AppUtilities.RetryCount, sets AppUtilities.LastErrorCode to 2 and closes the form; Skip
''' or any other close ends with code 3. Load resets the code to 0 so that FormClosing can tell
''' whether a choice was already recorded. The form has two layouts, picked at load from whether the
''' seventh icon starts hidden: a tall one that lists language codes and a short one without it.
''' Later the form's height decides whether the seventh option selects or only shows a prompt.
''' </summary>
Friend NotInheritable Class ChoiceForm

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The layout depends on SeventhOptionPicture.Visible as set before Load runs. The two heights,
    ''' 400 and 145, sit on either side of the 300 threshold that SeventhOptionPicture_Click tests.
    ''' </summary>
    Private Sub ChoiceForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AppUtilities.LastErrorCode = 0 'cosi' non implementa su dizionario STARTUP
        ' A hidden seventh icon means the tall layout: the icon is shown, and the list and
        ' subtitle (message 1657 in upper case) are filled in.
        If SeventhOptionPicture.Visible = False Then
            Me.Height = 400
            ResultBox.Visible = True
            SubtitleLabel.Visible = True
            SeventhOptionPicture.Visible = True
            SeventhOptionLabel.Visible = True
            SubtitleLabel.Text = UCase(AppUtilities.Messages(1657))
            FillLanguageList()
        Else
            Me.Height = 145
            ResultBox.Visible = False
            SubtitleLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A close that reaches here with code 0, such as one from the window's close box, is recorded
    ''' as 3, the same as Skip. Codes 2 and 3 already set by a click pass through unchanged. For
    ''' example, FourthOptionPicture sets 2 and Close raises this event; 2 is not below 1, so it
    ''' stays 2.
    ''' </summary>
    Private Sub ChoiceForm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ds As Boolean = eventArgs.Cancel
        Dim fs As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If AppUtilities.LastErrorCode < 1 Then AppUtilities.LastErrorCode = 3
        eventArgs.Cancel = ds
    End Sub

    ''' <summary>
    ''' Each option handler stores its position in RetryCount and sets code 2 before Close, so
    ''' FormClosing sees a code of at least 1 and keeps it.
    ''' </summary>
    Private Sub FirstOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FirstOptionPicture.Click
        AppUtilities.RetryCount = 1
        AppUtilities.LastErrorCode = 2
        Close()
    End Sub

    Private Sub SecondOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondOptionPicture.Click
        AppUtilities.RetryCount = 2
        AppUtilities.LastErrorCode = 2
        Close()
    End Sub

    Private Sub ThirdOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThirdOptionPicture.Click
        AppUtilities.RetryCount = 3
        AppUtilities.LastErrorCode = 2
        Close()
    End Sub

    Private Sub FourthOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourthOptionPicture.Click
        AppUtilities.RetryCount = 4
        AppUtilities.LastErrorCode = 2
        Close()
    End Sub

    Private Sub FifthOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FifthOptionPicture.Click
        AppUtilities.RetryCount = 5
        AppUtilities.LastErrorCode = 2
        Close()
    End Sub

    Private Sub SixthOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SixthOptionPicture.Click
        AppUtilities.RetryCount = 6
        AppUtilities.LastErrorCode = 2
        Close()

    End Sub

    Private Sub SeventhOptionPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SeventhOptionPicture.Click
        ' A height over 300 means the tall layout from Load. There this option only shows a
        ' message in the language picked by FileTypeCode (1 to 4) and leaves the form open with no
        ' values changed; with any other code nothing is shown.
        If Me.Height > 300 Then
            Select Case AppUtilities.FileTypeCode
                Case 1
                    MsgBox("Installare una nuova lingua in GALLEFEN ?")
                Case 2
                    MsgBox("Empotifier une nouvelle langue sur GALLEFEN ?")
                Case 3
                    MsgBox("Eine neue Sprache in GALLEFEN installieren ?")
                Case 4
                    MsgBox("GALLEFEN dans eine neue Sprache plug-in?")
            End Select
        Else
            ' In the short layout the seventh icon is an ordinary choice with index 7.
            AppUtilities.RetryCount = 7
            AppUtilities.LastErrorCode = 2
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Label clicks forward to the matching picture handler, so the text and the icon select the
    ''' same option.
    ''' </summary>
    Private Sub FirstOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FirstOptionLabel.Click
        FirstOptionPicture_Click(FirstOptionPicture, New System.EventArgs())
    End Sub

    Private Sub SecondOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondOptionLabel.Click
        SecondOptionPicture_Click(SecondOptionPicture, New System.EventArgs())
    End Sub

    Private Sub ThirdOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThirdOptionLabel.Click
        ThirdOptionPicture_Click(ThirdOptionPicture, New System.EventArgs())
    End Sub

    Private Sub FourthOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourthOptionLabel.Click
        FourthOptionPicture_Click(FourthOptionPicture, New System.EventArgs())
    End Sub

    Private Sub FifthOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FifthOptionLabel.Click
        FifthOptionPicture_Click(FifthOptionPicture, New System.EventArgs())
    End Sub

    'fatto x ñ
    Private Sub SixthOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SixthOptionLabel.Click
        SixthOptionPicture_Click(SixthOptionPicture, New System.EventArgs())
    End Sub

    Private Sub SeventhOptionLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SeventhOptionLabel.Click
        SeventhOptionPicture_Click(SeventhOptionPicture, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Builds a CRLF-separated list of six language codes for ResultBox, with the code matching
    ''' FileTypeCode first and EN always last. For FileTypeCode 2 the box reads FR, ES, IT, NL, DE,
    ''' EN, one per line.
    ''' </summary>
    Private Sub FillLanguageList()
        Const T As String = vbCrLf
        Dim engl, ital, fran, span, germ, neth, selectLAN As String
        engl = "EN"
        ital = "IT"
        fran = "FR"
        germ = "DE"
        neth = "NL"
        span = "ES"
        Select Case AppUtilities.FileTypeCode
            Case 1
                selectLAN = ital & T & span & T & neth & T & germ & T & fran & T & engl
            Case 2
                selectLAN = fran & T & span & T & ital & T & neth & T & germ & T & engl
            Case 3
                selectLAN = germ & T & span & T & ital & T & neth & T & fran & T & engl
            Case 4
                selectLAN = neth & T & span & T & ital & T & germ & T & fran & T & engl
        End Select
        ResultBox.Text = selectLAN
    End Sub

    Private Sub SkipButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SkipButton.Click
        ' Code 3 matches the value FormClosing assigns, so skipping and closing the window are
        ' reported the same way.
        AppUtilities.LastErrorCode = 3
        Close()
    End Sub
End Class
