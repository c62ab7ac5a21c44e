' Declares the form's designer-made controls, dialogs, timer and image list as event-bound fields,
' adjusts the window creation parameters, and wires two handlers. Clicking _firstButton closes the
' form, while any text change in _comboBoxB is passed on to OnSubmitClick with that combo box as
' the sender. The fields are declared WithEvents, so the Handles clauses below bind to whatever
' control is stored in them. The handlers therefore only fire once the controls have been created
' and assigned to these fields.
Imports Nevron.UI.WinForm.Controls
#Disable Warning BC42016

Partial Friend NotInheritable Class MainForm15
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these controls through Handles clauses, and
    ''' assigning a new instance to a field moves those handlers from the old control to the new
    ''' one.
    ''' </summary>
    Public WithEvents _inputTextBox As System.Windows.Forms.TextBox
    Public WithEvents _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents _firstButton As System.Windows.Forms.Button
    Public WithEvents _secondButton As System.Windows.Forms.Button
    Public WithEvents _imageList As System.Windows.Forms.ImageList
    Public WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Public WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Public WithEvents _refreshTimer As System.Windows.Forms.Timer
    Public WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Public WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Public WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Public WithEvents _thirdButton As System.Windows.Forms.Button
    Public WithEvents _firstGroup As System.Windows.Forms.GroupBox
    Public WithEvents _firstGroupOptionA As System.Windows.Forms.RadioButton
    Public WithEvents _firstGroupOptionB As System.Windows.Forms.RadioButton
    Public WithEvents _firstGroupLabelA As System.Windows.Forms.Label
    Public WithEvents _firstGroupLabelB As System.Windows.Forms.Label
    Public WithEvents _secondGroup As System.Windows.Forms.GroupBox
    Public WithEvents _secondGroupOptionA As System.Windows.Forms.RadioButton
    Public WithEvents _secondGroupOptionB As System.Windows.Forms.RadioButton
    Public WithEvents _secondGroupLabelA As System.Windows.Forms.Label
    Public WithEvents _secondGroupLabelB As System.Windows.Forms.Label
    Public WithEvents _secondGroupOptionC As System.Windows.Forms.RadioButton
    Public WithEvents _secondGroupOptionD As System.Windows.Forms.RadioButton
    Public WithEvents _comboBoxA As System.Windows.Forms.ComboBox
    Public WithEvents _comboBoxB As System.Windows.Forms.ComboBox
    Public WithEvents _comboBoxC As System.Windows.Forms.ComboBox
    Public WithEvents _thirdGroup As System.Windows.Forms.GroupBox
    Public WithEvents _thirdGroupLabelA As System.Windows.Forms.Label
    Public WithEvents _thirdGroupLabelB As System.Windows.Forms.Label
    Public WithEvents _thirdGroupLabelC As System.Windows.Forms.Label
    Public WithEvents _thirdGroupLabelD As System.Windows.Forms.Label
    Public WithEvents _thirdGroupLabelE As System.Windows.Forms.Label
    Public WithEvents _actionButton As System.Windows.Forms.Button
    Protected WithEvents _toolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Private WithEvents _nButton As NButton
    Public WithEvents _valueLabel As System.Windows.Forms.Label
    Public WithEvents _valueTextBox As System.Windows.Forms.TextBox
    Public WithEvents _secondValueTextBox As System.Windows.Forms.TextBox
    Public WithEvents _valueLabelB As System.Windows.Forms.Label
    Public WithEvents _runButton As System.Windows.Forms.Button
    Public WithEvents _stopButton As System.Windows.Forms.Button
    Public WithEvents _resetButton As System.Windows.Forms.Button

#End Region

    ''' <summary>
    ''' Starts from the base class parameters so that every style the base form already sets is
    ''' kept, then ORs in one more extended style bit before the window is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' One handler serves the button click and both form closing events. Only the click passes
    ''' _firstButton as the sender, so when the form itself raises FormClosing or FormClosed the
    ''' check fails and nothing is done.
    ''' </summary>
    Private Sub CloseForm(ByVal Sender As Object, ByVal E As System.EventArgs) Handles _firstButton.Click, Me.FormClosed, Me.FormClosing
        If Sender Is Me._firstButton Then Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every TextChanged of _comboBoxB, so typing, picking an item or setting Text in code
    ''' each calls OnSubmitClick once per change.
    ''' </summary>
    Private Sub HandleSettingsClick(ByVal Sender As Object, ByVal E As System.EventArgs) Handles _comboBoxB.TextChanged

        OnSubmitClick(Me._comboBoxB, New System.EventArgs)

    End Sub

End Class
#Enable Warning BC42016
