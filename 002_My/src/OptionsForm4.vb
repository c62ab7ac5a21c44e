''' <summary>
''' Options dialog that reads thresholds through AppUtilities on load, fills captions from the
''' shared Messages table, sizes the two spin boxes and decides whether the second choice may be
''' picked. The two radio pairs, Standard/Limit and First/Second choice, are combined only when OK
''' is pressed, where they are encoded into AppUtilities.ColumnCount and several StateCodes slots.
''' OK and Cancel differ in what they leave behind: OK sets EndIndex 0 and IsLocked True, while
''' Cancel sets EndIndex 15 and IsLocked False. Load holds IsTrialMode False until its very last
''' setup step.
''' </summary>
Friend NotInheritable Class OptionsForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value read for "khi2limit" at load. It is shown in WarningDetail and compared with 500 to
    ''' raise the starting delay.
    ''' </summary>
    Private myThesLoaded As Integer
    ''' <summary>
    ''' The Short flags below act as 0/1 switches. Each new form instance starts them at 0, and
    ''' TestDictionary is only ever raised to 1.
    ''' </summary>
    Private CrawTest As Short
    Private myValue As Integer
    Private TestMoneywords As Short
    Private mySel2 As Integer
    Private TestDictionary As Short
    Private SW2 As Boolean = False

    Private Sub CancelButton_Click(
ByVal eventSender As System.Object,
ByVal eventArgs As System.EventArgs) _
Handles CancelButton.Click
        ' Cancel leaves IsLocked False and EndIndex 15, which is distinct from the 0/True pair
        ' that OkButton_Click sets.
        AppUtilities.EndIndex = 15
        AppUtilities.IsLocked = False
        Me.Close()
    End Sub

    Private Sub OptionsForm4_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose is queued with BeginInvoke so it runs after this FormClosed handler has
        ' returned, rather than tearing the form down inside its own closing event.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
    End Sub

    Private Sub OptionsForm4_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        AppUtilities.IsTrialMode = False
        AppUtilities.IsLocked = False
        AppUtilities.ColumnCount = 0
        ' Slot 47 is cleared here, and only LimitRadio_CheckedChanged sets it to 67, so it records
        ' whether Limit was picked during this session.
        AppUtilities.StateCodes(47) = 0
        AppUtilities.CommandText = "khi2limit"
        AppUtilities.TotalBytes = 0
        ' myThesLoaded takes whatever TotalBytes holds after this call; TotalBytes is zeroed first
        ' so an unfilled read yields 0.
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        myThesLoaded = CInt(AppUtilities.TotalBytes)
        Dim alfa As String = "SingleProcessing"
        If AppUtilities.TableExists(alfa) Then
            CrawTest = 1
        End If
        If CrawTest = 1 Then
            AppUtilities.CommandText = "CommonWords"
            AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
            myValue = CInt(AppUtilities.TotalBytes)
        Else
            myValue = 0
        End If
        ' When LastErrorCode is 7102, a fixed English title replaces Messages(1240).
        ' HelpButton_Click also exits early on this code.
        If AppUtilities.LastErrorCode = 7102 Then
            Me.Text = "Options"
        Else
            Me.Text = AppUtilities.Messages(1240)
        End If
        HoverTips.SetToolTip(Me.CancelButton, (AppUtilities.Messages(439)))
        HoverTips.SetToolTip(Me.HelpButton, (AppUtilities.Messages(185)))
        Me.FirstChoiceRadio.Text = " "
        Me.Panel1.Text = AppUtilities.Messages(318)
        Me.SecondChoiceLabel.Text = AppUtilities.Messages(979)
        Me.SecondChoiceRadio.Text = AppUtilities.Messages(979)
        HoverTips.SetToolTip(Me.OkButton, (AppUtilities.Messages(443)))
        Me.WarningDetail.Text = "Minimum frequency of words: " & Str(myThesLoaded) & " occurrences , " & AppUtilities.Messages(1380)
        Me.WarningTitle.Text = "Language setup: " & UCase(AppUtilities.DomainName) & " "
        Me.StandardRadio.Checked = True
        Me.FirstChoiceRadio.Checked = True
        Me.SpecialDescription.Text = (AppUtilities.Messages(1472) & (": words occurring at least ") & AppUtilities.Messages(1663))
        Me.DelayLabel.Text = AppUtilities.Messages(1664)
        Me.lblLabelByFreq.Text = AppUtilities.Messages(1665)
        Me.StandardDescription.Text = AppUtilities.Messages(1666)
        Me.ExtraDescription.Text = (AppUtilities.Messages(1667))
        Me.CountGroup.Text = UCase(AppUtilities.Messages(1668))
        Me.GroupBoxExport.Text = (AppUtilities.Messages(1669))
        Me.DelayGroup.Text = (AppUtilities.Messages(1670))
        Me.CountLabel.Text = ("Select one type of " & (LCase(AppUtilities.Messages(801))) & (" and, eventually, one of the available dictionaries to be exported"))
        Me.lblLabelByFreq.Visible = True
        Me.DelayGroup.Visible = True

        AppUtilities.FileSizeBytes = 0
        AppUtilities.CommandText = "khi2limit"
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' Tiers pick DelayBox's range and start value. For example, 150000 falls in the second
        ' case, giving range 3–10 and value 3. Zero or any negative value falls in the first tier,
        ' 1–5.
        Select Case CSng(AppUtilities.FileSizeBytes)
            Case Is <= 100000
                Me.DelayBox.Maximum = 5
                Me.DelayBox.Minimum = 1
                Me.DelayBox.Value = 1
                Me.DelayBox.Increment = 1
            Case 100001 To 200000
                Me.DelayBox.Maximum = 10
                Me.DelayBox.Minimum = 3
                Me.DelayBox.Value = 3
                Me.DelayBox.Increment = 1
            Case 200001 To 500000
                Me.DelayBox.Maximum = 10
                Me.DelayBox.Minimum = 3
                Me.DelayBox.Value = 5
                Me.DelayBox.Increment = 1
            Case Else
                Me.DelayBox.Maximum = 10
                Me.DelayBox.Minimum = 3
                Me.DelayBox.Value = 10
                Me.DelayBox.Increment = 1
        End Select
        ' Applies only in the first tier, the only one starting at 1. With code 7102 and
        ' myThesLoaded of 600, the start value becomes 3, which is still inside that tier's 1–5
        ' range.
        If AppUtilities.LastErrorCode = 7102 And Me.DelayBox.Value = 1 Then
            If myThesLoaded > 500 Then
                Me.DelayBox.Value = 3
            End If
        End If
        Dim jj As Short
        ' Every pass assigns the same settings, so CountBox always ends with range 2–10, value 2
        ' and step 1.
        For jj = 2 To 10
            Me.CountBox.Maximum = 10
            Me.CountBox.Minimum = 2
            Me.CountBox.Value = 2
            Me.CountBox.Increment = 1
        Next jj
        Me.DelayBox.Visible = True
        Me.DelayBox.Enabled = True
        Me.OkButton.Focus()
        alfa = "SingleProcessing"
        Dim testo As Boolean
        testo = AppUtilities.TableExists(alfa)
        If testo Then
            TestMoneywords = 1
        Else
            TestMoneywords = 0
        End If
        ' A "khimm" value below 2 clears the flag. For example, 1 leaves TestMoneywords 0, and
        ' SecondChoiceRadio is then disabled below.
        If TestMoneywords = 1 Then
            AppUtilities.CommandText = "khimm"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            mySel2 = CInt(AppUtilities.FileSizeBytes)
            If mySel2 < 2 Then
                TestMoneywords = 0
            End If
        End If

        If TestMoneywords = 0 Then
            Me.SecondChoiceRadio.Enabled = False
        End If
        ' The order of the following checks matters. A "ByMatch" table re-enables
        ' SecondChoiceRadio even after the khimm test disabled it, and LevelIndex 44 is checked
        ' last so it overrides both.
        Dim myMetodo As String = "ByMatch"
        Dim Collab2 As Boolean = AppUtilities.TableExists(myMetodo)
        If Collab2 Then
            TestDictionary = 1
        End If
        If TestDictionary = 1 Then
            Me.SecondChoiceRadio.Enabled = True
        End If

        If AppUtilities.LevelIndex = 44 Then
            Me.SecondChoiceRadio.Enabled = False
        End If

        AppUtilities.IsTrialMode = True

        Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
        ' Scaling and theming run after every caption and visibility change, so they act on the
        ' final layout.
        Dim scaler As New FormScaler()
        scaler.ScaleForm(Me, screenHeight, screenWidth)
        AppUtilities.ApplyTheme(Me)
    End Sub

    Private Sub LimitRadio_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles LimitRadio.CheckedChanged, StandardRadio.CheckedChanged
        ' Both radios share this handler, and switching fires it once for the one unchecked and
        ' once for the one checked. The Checked guard makes only the newly checked radio act.
        ' Going back to Standard resets CountBox to 2 but leaves StateCodes(47) at 67.
        If eventSender.Checked Then
            If Me.LimitRadio.Checked = True Then
                Me.CountBox.Enabled = True
                AppUtilities.StateCodes(47) = 67
            Else
                Me.CountBox.Enabled = False
                Me.CountBox.Value = 2
            End If
        End If
    End Sub

    Private Sub OkButton_Click(
ByVal eventSender As System.Object,
ByVal eventArgs As System.EventArgs) _
Handles OkButton.Click
        AppUtilities.EndIndex = 0
        AppUtilities.IsLocked = True
        ' The delay is stored whichever combination is chosen.
        AppUtilities.StateCodes(48) = CInt(DelayBox.Value)
        AppUtilities.Labels(11) = String.Empty
        ' ColumnCount encodes the pair chosen: Standard+First is 1, Standard+Second is 2,
        ' Limit+First is 3 and Limit+Second is 4. Only the Limit cases store CountBox into slot 49
        ' and set slot 35 to 15, while the Standard cases set it to 0.
        If StandardRadio.Checked = True And FirstChoiceRadio.Checked = True Then
            AppUtilities.ColumnCount = 1
            AppUtilities.StateCodes(35) = 0
        End If
        If StandardRadio.Checked = True And SecondChoiceRadio.Checked = True Then
            AppUtilities.ColumnCount = 2
            AppUtilities.StateCodes(35) = 0
        End If
        If LimitRadio.Checked = True And FirstChoiceRadio.Checked = True Then
            AppUtilities.ColumnCount = 3
            AppUtilities.StateCodes(49) = CInt(CountBox.Value)
            AppUtilities.StateCodes(35) = 15
        End If
        If LimitRadio.Checked = True And SecondChoiceRadio.Checked = True Then
            AppUtilities.ColumnCount = 4
            AppUtilities.StateCodes(49) = CInt(CountBox.Value)
            AppUtilities.StateCodes(35) = 15
        End If
        ' The wait cursor is set just before closing, so it is showing when control returns to
        ' whatever work follows.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' No help topic is shown when LastErrorCode is 7102, which is the same case that uses the
        ' fixed English title.
        If AppUtilities.LastErrorCode = 7102 Then Exit Sub
        AppUtilities.ShowHelpTopic("SetupOptions", Me)
    End Sub
End Class
