' Runs the analytic-settings action of a form and handles its close. A button click first shows
' ChoiceDialog4 and then branches on the shared LastErrorCode: one value opens a calibration
' ChartForm, and another reads kwic rows into a two-column Regex/Variations table, hands it to
' BulkCopyValue and shows MainForm5 modally. State moves through shared members such as RedValue,
' LastErrorCode, Labels, RetryCount and WarningCount, so the dialog must run before LastErrorCode
' is read. Closing clears StateCounts and may bring MainWindow back. CreateParams ORs &H2000000
' (WS_EX_COMPOSITED) into the extended window style.
Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    Public WithEvents Gallery As Nevron.UI.WinForm.Controls.NGalleryPanel
    Public WithEvents ActionButton As System.Windows.Forms.Button

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = CInt(cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' SETTING FROM RIBBON TAB NAME ANALITYC SETTING
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HandleGallerySelection(sender As Object, e As EventArgs) Handles Button35.Click

        GetLabel38.Visible = False

        ' When RedValue is not 2, the choice dialog is skipped and ShowSetupDialog runs directly.
        If RedValue = 2 Then
            Dim ks As New ChoiceDialog4 'REQUEST LABEL
            ks.ShowDialog()
            ' LastErrorCode is read after the dialog closes: 3 does nothing, 1 opens the setup
            ' dialog, 2 builds the table, and any other value does nothing.
            If LastErrorCode = 3 Then
                'WARNING there is not a line and there is not group set in  ANALITYC ANALYSIS 

            Else 'CONTINUE (LINE OR GROUP DEFINED
                If LastErrorCode = 1 Then
                    ShowSetupDialog()
                Else
                    If LastErrorCode = 2 Then


                        Labels(1) = Labels(1)

                        '(1) Create a dictionary of words


                        If Labels(1) = "" Then
                            ' The domain name is upper-cased and each embedded double quote is
                            ' doubled so it stays inside the quoted literal, so ab"c becomes
                            ' "AB""C". This query is only stored in LastError here.
                            LastError = "SELECT Var,Lemma FROM roda WHERE ext = " + Chr(34) + Replace(UCase(DomainName), Chr(34), Chr(34) + Chr(34)) + Chr(34) + " AND  KWIC = " + Trim(Str(RetryCount))
                        Else
                            LastError = "SELECT Var,Lemma FROM roda WHERE ext = " + Chr(34) + Replace(UCase(DomainName), Chr(34), Chr(34) + Chr(34)) + Chr(34) + " AND Row = " + Chr(34) + Replace(Labels(3), Chr(34), Chr(34) + Chr(34)) + Chr(34) + " AND  KWIC = " + Trim(Str(RetryCount))
                        End If

                        '1) creiamo le righe per la tabella 
                        RunConditionalUpdate("Regex")

                        CommandText = "SELECT DISTINCT(Var_temp_grep) FROM kwic WHERE ext = " + Chr(34) + "txt" + Chr(34)
                        ExecuteNonQuery(CommandText)

                        Dim tablaX1 As New DataTable
                        tablaX1.Columns.Add("Regex")
                        tablaX1.Columns.Add("Variations")


                        '3) Ordiniamo i dati della tabella temp
                        Dim SelectDistinct1 As String = Trim(Str(RetryCount))

                        CommandText = "SELECT Var_temp_grep,Var_temp FROM kwic WHERE ext = " + Chr(34) + "txt" + Chr(34) + " AND KWIC = " + SelectDistinct1 + ""

                        Dim tabla As DataTable = FillDataTable(CommandText)

                        Dim SelectTable1 As New DataView(tabla)
                        ' ToTable returns a copy sorted by Var_temp, so the rows reach tablaX1 in
                        ' ascending Var_temp order.
                        SelectTable1.Sort = "Var_temp ASC"
                        Dim tabella1 As DataTable = SelectTable1.ToTable

                        For _rowIndex = 0 To tabella1.Rows.Count - 1
                            Dim riga As DataRow = tablaX1.NewRow
                            riga("Regex") = tabella1.Rows(_rowIndex).Item(0)
                            riga("Variations") = tabella1.Rows(_rowIndex).Item(1)
                            tablaX1.Rows.Add(riga)
                        Next


                        BulkCopyValue(tablaX1, "Regex")


                        ' WarningCount is 1 and TopMost is off only while MainForm5 is open
                        ' modally, which lets it appear above this form. Both are restored
                        ' afterwards.
                        WarningCount = 1
                        Me.TopMost = False


                        My.Forms.MainForm5.ShowDialog()

                        WarningCount = 0
                        Me.TopMost = True

                        LicenseFlags = 0
                        RetryCount = 0

                    End If
                End If
            End If

            'WARNING there is not a dictionary 
        Else
            ShowSetupDialog()
        End If


    End Sub

    Private Sub ShowSetupDialog()

        ' Labels(12) is set before ChartForm opens.
        Labels(12) = "Calibration"
        Dim FC1 As New ChartForm
        FC1.ShowDialog()

        'TEMPORANEO
        ConnectFailureCode = 95

    End Sub

    Private Sub HandleFormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


        ' Only indices 1 through 50 are cleared, and index 0 is left as it is.
        For _rowIndex = 1 To 50
            StateCounts(_rowIndex) = 0
        Next

        MyBase.Dispose()

        ' Not binds tighter than Or, so MainWindow is shown when AnalysisForm is hidden or when
        ' UploadForm is visible.
        If Not My.Forms.AnalysisForm.Visible Or My.Forms.UploadForm.Visible Then
            My.Forms.MainWindow.Visible = True
            My.Forms.MainWindow.ShowInTaskbar = True
        End If

    End Sub


End Class
