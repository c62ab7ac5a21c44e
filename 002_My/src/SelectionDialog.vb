' Shows a small choice dialog whose behaviour the caller picks through AppUtilities.LastErrorCode
' before opening it: 283 lists languages, 561 lists numbers derived from a table's column count,
' and any other value hides the list. Picking or applying a value copies it into shared
' AppUtilities fields. Every button then overwrites LastErrorCode with a result (1 dismiss, 2
' apply, 3 extra, 4 option) and closes the form. The caller must therefore read that code after
' the dialog returns, and must set the mode again before each showing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend NotInheritable Class SelectionDialog
	Inherits System.Windows.Forms.Form

    Private Sub ValueBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ValueBox.TextChanged
    End Sub

    ''' <summary>
    ''' Runs on each list pick, so the shared values follow the selection before any button is
    ''' pressed. In the default branch, Val reads only the leading number, so "12 x" gives 12 and
    ''' empty text gives 0.
    ''' </summary>
    Private Sub ValueBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ValueBox.SelectedIndexChanged
		If AppUtilities.LastErrorCode = 283 Then 'This is the setup of language of every text in the workspace
			AppUtilities.Labels(11) = UCase(Trim(ValueBox.Text)) 'Language choice
			ApplyButton.Text = "Guide (" & AppUtilities.Labels(11) & ")"
		Else
			AppUtilities.RetryCount = CInt(Val(ValueBox.Text)) ' il risultato qui è il valore della TEXTBOX editabile e convertibile in VAL
			' CShort throws for values outside the Short range (for example 40000), while
			' RetryCount, an Integer, accepts them.
			AppUtilities.PrimaryLevel = CShort(Val(ValueBox.Text)) 'Is the same
		End If
	End Sub
    Private Sub ValueBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ValueBox.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Marking Up and Down as handled keeps these keys from reaching the list's default
        ' handling, so they do not step through the items.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            KeyCode = 0
            eventArgs.Handled = True
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Then
            KeyCode = 0
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub SelectionDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '   17 - 12 - 2004
        HelpTips.SetToolTip(HelpIcon, AppUtilities.Messages(185)) ' "Procede"
        Dim riga As Integer
        Dim DBLINGUE As DataTable
        Dim colonne As Integer
        ' Focus moves to Apply, so Enter confirms, only when the dismiss caption is exactly that
        ' text.
        If DismissButton.Text = "Annulla" Then ApplyButton.Select() 'perche' sempre OK sullo schermo "Annulla" e !!!

        If AppUtilities.LastErrorCode = 283 Then 'FORMCOLAB

            ValueBox.Visible = True

            ' GROUP BY returns each distinct BUTTON value once. The first row becomes the default
            ' below, so the query must return at least one row.
            AppUtilities.CommandText = "SELECT BUTTON AS Tipo FROM table_language GROUP BY BUTTON"
            'in base al DOVE SIAMO estraggo i campi dalla scheda JOLLY DB e SELECTED DA VB6 TABLE CUSTOM LINGUA
            DBLINGUE = AppUtilities.FillDataTable(AppUtilities.CommandText)

            'inserisco la lista delle lingue
            For riga = 1 To DBLINGUE.Rows.Count
                ValueBox.Items.Add(DBLINGUE.Rows(riga - 1).Item(0))
            Next
            ValueBox.Text = CStr(DBLINGUE.Rows(0).Item(0)) 'il primo record
            ApplyButton.Text = "Guide (" & ValueBox.Text & ")"


        ElseIf AppUtilities.LastErrorCode = 561 Then 'SET CHARACTER NUMBER per la tag cloud

            ValueBox.Visible = True

            AppUtilities.CommandText = ""
            Dim tabella As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            colonne = tabella.Columns.Count
            ' The last three columns are not offered as choices: a table with 8 columns yields
            ' items 1 to 5, and one with fewer than 4 columns yields none.
            colonne = colonne - 3
            For riga = 1 To colonne
                ' Str puts a leading space before positive numbers (Str(3) is " 3"), which Trim
                ' removes.
                Dim voce As String = "" & Trim(Str(riga))
                ValueBox.Items.Add(voce)
            Next
            ValueBox.Text = ""

        Else

            ValueBox.Visible = False

        End If

        ' The theme is applied after the list and captions are filled.
        AppUtilities.ApplyTheme(Me)

    End Sub
    Private Sub HelpIcon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpIcon.Click
        AppUtilities.ShowHelpTopic(AppUtilities.TimeSourceName, Me)

    End Sub
    Private Sub DismissButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DismissButton.Click
        ' Result code 1 tells the caller the dialog closed without applying a value.
        AppUtilities.LastErrorCode = 1
        Me.Close()
	End Sub
    Private Sub ApplyButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ApplyButton.Click
		'   ( ) OK perche'
		If AppUtilities.LastErrorCode = 561 Then 'SET CHARACTER NUMBER per la tag cloud

			Dim letto As String = VB.Right(ValueBox.Text, 1)
            ' Non-numeric text stores 0 here.
            AppUtilities.ConnectFailureCode = CShort(Val(ValueBox.Text))
            AppUtilities.LastErrorCode = 2
            Me.Close()

        ElseIf AppUtilities.LastErrorCode = 283 Then 'set language
            ' Unlike the selection handler, this keeps the typed case and replaces the uppercased
            ' value stored on selection.
            AppUtilities.Labels(11) = Trim(ValueBox.Text)  'Language choice
            AppUtilities.LastErrorCode = 2
            Me.Close()

        Else
            AppUtilities.RetryCount = CInt(Val(ValueBox.Text))
            AppUtilities.LastErrorCode = 2
            Me.Close()
        End If

    End Sub
    Private Sub OptionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton.Click
        AppUtilities.LastErrorCode = 4
        Me.Close()
    End Sub
    Private Sub ExtraButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExtraButton.Click
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
