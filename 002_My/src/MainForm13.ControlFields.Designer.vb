Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainLayout As TableLayoutPanel
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents SearchLayout As TableLayoutPanel
    Friend WithEvents HistoryGrid As DataGridView
    Friend WithEvents FilterGroup As GroupBox
    Friend WithEvents NotesBox As RichTextBox
    Friend WithEvents LogBox As RichTextBox
    Friend WithEvents HelpTips As ToolTip
    Public WithEvents TitleLabel As Label
    Public WithEvents SubtitleLabel As Label
    Public WithEvents FooterLabel As Label
    Friend WithEvents ContentPanel As Panel
    Public WithEvents SaveButton As Button
    Public Shadows WithEvents CancelButton As Button
    Public WithEvents ApplyButton As Button
    Friend WithEvents OptionsGroup As GroupBox
    Friend WithEvents ModeRadioOne As RadioButton
    Friend WithEvents ModeRadioTwo As RadioButton
    Friend WithEvents ModeGroup As GroupBox
    Friend WithEvents ModeRadioThree As RadioButton
    Friend WithEvents ModeRadioFour As RadioButton
    Friend WithEvents ThirdGroup As GroupBox
    Public WithEvents ResetButton As Button
    Public WithEvents StatusLabel As Label
    Public WithEvents HintLabel As Label
    Friend WithEvents WidthInput As NumericUpDown
    Friend WithEvents HeightInput As NumericUpDown
    Public WithEvents NameBox As TextBox
    Public WithEvents NameLabel As Label
    Public WithEvents BrowseButton As Button
    Friend WithEvents BrowseGroup As GroupBox
    Friend WithEvents EnabledRadio As RadioButton
    Friend WithEvents DisabledRadio As RadioButton
    Public WithEvents RunButton As Button
    Public WithEvents CloseButton As Button
    Public WithEvents RefreshButton As Button
    Public WithEvents DeleteButton As Button
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents ErrorLabel As Label
    Friend WithEvents AddButton As Button
    Friend WithEvents RemoveButton As Button
    Friend WithEvents FilterBox As TextBox
    Friend WithEvents UpButton As Button
    Friend WithEvents FindButton As Button
    Friend WithEvents AutoSaveCheck As CheckBox
    Friend WithEvents SearchBox As TextBox
    Friend WithEvents SearchLabel As Label
    Public WithEvents ExportButton As Button
    Friend WithEvents ExportGroup As GroupBox
    Public WithEvents ImportButton As Button
    Public WithEvents PrintButton As Button
    Public WithEvents UpdateButton As Button
    Friend WithEvents RetryCountInput As NumericUpDown
    Friend WithEvents RetryGroup As GroupBox
    Friend WithEvents TimeoutInput As NumericUpDown
    Friend WithEvents LimitInput As NumericUpDown
    Public WithEvents SubmitButton As Button
    Public WithEvents ProgressLabel As Label
    Public WithEvents DetailLabel As Label
    Public WithEvents VersionLabel As Label
    Friend WithEvents MainToolbar As ToolStrip
    Friend WithEvents ToolbarNewButton As ToolStripButton
    Friend WithEvents ToolbarSplitButton As ToolStripSplitButton
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Public WithEvents ClearButton As Button
    Public WithEvents ConfirmButton As Button
    Friend WithEvents DownButton As Button
    Public WithEvents HeaderLabel As Label
    Public WithEvents StatusLabelTwo As Label
    Friend WithEvents SummaryBox As RichTextBox
    Friend WithEvents DetailBox As RichTextBox
    Public WithEvents FilterStringsButton As Button
    Public WithEvents PurgeButton As Button
    Friend WithEvents NumbersCheck As CheckBox
    Friend WithEvents DepthInput As NumericUpDown
    Friend WithEvents NGramSizeInput As NumericUpDown
    Friend WithEvents BottomInput As NumericUpDown
    Friend WithEvents NumericUpDownRows As NumericUpDown
    Friend WithEvents SecondValueInput As NumericUpDown
    Public WithEvents CategoryButton As Button
    Public WithEvents ColumnsButton As Button
    Public WithEvents NoteLabel As Label
    Friend WithEvents ToolbarTextBox As ToolStripTextBox
    Friend WithEvents Elaboration As ToolStripTextBox
    Friend WithEvents ToolStripLabelReplaceIn As ToolStripLabel
    Friend WithEvents btn_KE_TEXT_RESIZE As ToolStripButton
    Friend WithEvents ContextMenu_For_MyList As ContextMenuStrip

    Friend Function GetConfirmButton() As Button
        Return ConfirmButton
    End Function

    ' The label that the layout places right under the confirm button.
    Friend Function GetStatusLabel() As Label
        Return StatusLabelTwo
    End Function

    Friend Function GetGridMenu() As ContextMenuStrip
        Return ContextMenuCells
    End Function
End Class
