''' <summary>
''' A dialog that asks whether to show all documents or only those matching one voices_order value
''' and one background_variable value from the Catalogo table. Load fills the first combo, and the
''' choice then flows back to the caller through shared AppUtilities fields. Changing the radio
''' buttons or the first combo re-queries the second combo. OK writes Labels(41) and Labels(42) and
''' sets LastErrorCode to 1 or 2, while Cancel sets it to 3. When IsRecording is set, Load shrinks
''' the form and hides both combos, and OK fills only Labels(41).
''' </summary>
Friend NotInheritable Class OptionsDialog3
    Private Sub CancelButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        ' Code 3 differs from the 1 and 2 that OK sets, so the caller can tell the dialog was
        ' closed without a choice.
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub
    Private Sub Exp_ViewCorpus_Flt_Load(ByVal eventSender As Object,
        ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i1, sw, sh As Integer

        ' While this is False the radio CheckedChanged handler exits at once, so filling controls
        ' here runs no catalog query; it is set back to True at the end of Load.
        AppUtilities.IsTrialMode = False

        PrimaryComboBox.Items.Clear()

        '-----catalogo------
        If AppUtilities.TableExists("Catalogo") Then
            ' Values come back sorted, so the first row becomes the default shown in the combo.
            AppUtilities.CommandText = "SELECT DISTINCT voices_order FROM Catalogo ORDER BY voices_order"
            Dim ldata As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            If ldata.Rows.Count > 0 Then
                For i1 = 0 To ldata.Rows.Count - 1
                    PrimaryComboBox.Items.Add(ldata.Rows(i1).Item(0))
                Next
            End If
            ' "-" is always appended as the entry for no value. For example, rows A and B give the
            ' items A, B and "-" with A shown; an empty or missing table leaves only "-".
            PrimaryComboBox.Items.Add("-")

            If ldata.Rows.Count > 0 Then
                PrimaryComboBox.Text = ldata.Rows(0).Item(0)
            Else
                PrimaryComboBox.Text = "-"
            End If
        Else
            PrimaryComboBox.Items.Add("-")
            PrimaryComboBox.Text = "-"

        End If
        '-------------------------
        PrimaryComboBox.Enabled = False
        ' Both combos stay disabled until SpecificItemRadio is checked or the first combo's
        ' selection changes.
        SecondaryComboBox.Enabled = False
        Me.ToolTipControl.SetToolTip(ExtraButton, AppUtilities.Messages(185))
        Me.ToolTipControl.SetToolTip(OkButton, AppUtilities.Messages(443))
        Me.ToolTipControl.SetToolTip(CancelButton, AppUtilities.Messages(439))

        If AppUtilities.IsRecording = True Then
            ' These are fixed pixel sizes for the compact recording layout; they are set before
            ' FormScaler runs, so scaling applies to them too.
            ExtraButton.Top = 63 : OkButton.Top = 111
            FilterGroup.Height = 68 : ContentGroup.Height = 162 : Me.Height = 197
            Me.Text = "Display selected documents"
            OptionGroup.Text = "Press OK to return to select documents"
            FirstOptionRadio.Text = "" : FirstOptionRadio.Visible = False
            SecondOptionRadio.Text = "Display the documents of the selected category according to musterization"
            SecondOptionRadio.Top = FirstOptionRadio.Top + 10
            FilterGroup.Text = "Texts preparation (Extraction, simplification,...)"
            AllItemsRadio.Text = "Extraction texts, simplification (in all languages)"
            SpecificItemRadio.Text = "Extraction texts, simplification (only the display language)"
            HintLabel.Visible = False : PrimaryLabel.Visible = False : SecondaryLabel.Visible = False
            PrimaryComboBox.Visible = False : SecondaryComboBox.Visible = False
        End If

        sw = My.Computer.Screen.Bounds.Width
        sh = My.Computer.Screen.Bounds.Height

        ' The screen size is passed to the scaler only after every layout change above has been
        ' made.
        Dim oo As New FormScaler
        oo.ScaleForm(Me, sh, sw)
        AppUtilities.ApplyTheme(Me)
        AppUtilities.IsTrialMode = True
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Labels(41) and Labels(42) carry the filter back to the caller, and an empty string means
        ' no filter.
        AppUtilities.Labels(41) = ""

        If AppUtilities.IsRecording = False Then
            If AllItemsRadio.Checked = True Then
                AppUtilities.Labels(41) = ""
                AppUtilities.Labels(42) = ""
            Else
                AppUtilities.Labels(41) = PrimaryComboBox.Text
                AppUtilities.Labels(42) = SecondaryComboBox.Text
            End If
        Else
            ' In recording mode Labels(42) is not written here, and Labels(41) is "" for all items
            ' or "-" otherwise.
            If Me.AllItemsRadio.Checked = True Then
                AppUtilities.Labels(41) = ""
            Else
                AppUtilities.Labels(41) = "-"
            End If
        End If


        ' A result of 1 means FirstOptionRadio was chosen; any other state, including the hidden
        ' first radio in recording mode, gives 2.
        If FirstOptionRadio.Checked = True Then
            AppUtilities.LastErrorCode = 1
        Else
            AppUtilities.LastErrorCode = 2
        End If


        Me.Close()

    End Sub
    Private Sub ExtraButton_Click(sender As Object, e As EventArgs) Handles ExtraButton.Click
        AppUtilities.ShowHelpTopic("Exp_ViewCorpus_Flt", Me)
    End Sub

    Private Sub AllItemsRadio_CheckedChanged(sender As Object, e As EventArgs) Handles AllItemsRadio.CheckedChanged, SpecificItemRadio.CheckedChanged

        Dim i1 As Integer
        ' This skips the handler while Load is still filling the controls.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        If SpecificItemRadio.Checked = True Then
            PrimaryComboBox.Enabled = True
            SecondaryComboBox.Enabled = True
            ' The value is upper-cased and trimmed before it is compared with "-" and placed in
            ' the query, so " ab " becomes "AB".
            Dim cs As String = Trim(UCase(PrimaryComboBox.Text))

            If cs <> "-" Then
                ' Doubling single quotes keeps the value inside the SQL literal, so O'B becomes
                ' O''B.
                Dim sqlValue As String = cs.Replace("'", "''")
                AppUtilities.CommandText = "SELECT DISTINCT background_variable FROM Catalogo WHERE voices_order='" & sqlValue &
                    "' OR voices_order='" & sqlValue & "' OR voices_order='" & sqlValue & "' ORDER BY background_variable"
            Else
                AppUtilities.CommandText = "SELECT DISTINCT background_variable FROM Catalogo ORDER BY background_variable"
            End If
            ' The list is cleared before each refill so repeated changes don't pile up entries; if
            ' no rows come back, the list stays empty and its old Text remains.
            SecondaryComboBox.Items.Clear()
            Dim ldata As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            If ldata.Rows.Count > 0 Then
                For i1 = 0 To ldata.Rows.Count - 1
                    SecondaryComboBox.Items.Add(ldata.Rows(i1).Item(0))
                Next
                SecondaryComboBox.Text = ldata.Rows(0).Item(0)
            End If
        Else
            PrimaryComboBox.Enabled = False
            SecondaryComboBox.Enabled = False
        End If

    End Sub

    Private Sub PrimaryComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PrimaryComboBox.SelectedIndexChanged
        ' Unlike the radio handler, this one has no IsTrialMode check, and it enables both combos
        ' whatever the radio state.
        PrimaryComboBox.Enabled = True
        SecondaryComboBox.Enabled = True
        Dim i1 As Integer
        Dim cs As String = Trim(UCase(PrimaryComboBox.Text))
        If cs <> "-" Then
            Dim sqlValue As String = cs.Replace("'", "''")
            AppUtilities.CommandText = "SELECT DISTINCT background_variable FROM Catalogo WHERE voices_order='" & sqlValue &
                "' OR voices_order='" & sqlValue & "' OR voices_order='" & sqlValue & "' ORDER BY background_variable"
        Else
            AppUtilities.CommandText = "SELECT DISTINCT background_variable FROM Catalogo ORDER BY background_variable"
        End If

        SecondaryComboBox.Items.Clear()
        Dim ldata As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        If ldata.Rows.Count > 0 Then
            For i1 = 0 To ldata.Rows.Count - 1
                SecondaryComboBox.Items.Add(ldata.Rows(i1).Item(0))
            Next
            SecondaryComboBox.Text = ldata.Rows(0).Item(0)
        End If

    End Sub
End Class
