Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents SecondaryButton2 As System.Windows.Forms.Button
    Public WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents Button6 As System.Windows.Forms.Button
    Public WithEvents Button7 As System.Windows.Forms.Button
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Button10 As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents Button11 As System.Windows.Forms.Button
    Public WithEvents Button12 As System.Windows.Forms.Button
    Public WithEvents PrimaryButton As System.Windows.Forms.Button
    Friend WithEvents _chartControl3D As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents _chartSurface As Gigasoft.ProEssentials.Pesgo
    Public WithEvents Button13 As System.Windows.Forms.Button
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Button14 As System.Windows.Forms.Button
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents SecondaryButton As System.Windows.Forms.Button
    Public WithEvents Button15 As System.Windows.Forms.Button
    Public WithEvents Button16 As System.Windows.Forms.Button
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents TertiaryButton As System.Windows.Forms.Button
    Public WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Public WithEvents Button17 As System.Windows.Forms.Button
    Public WithEvents _buttonNext As System.Windows.Forms.Button
    Public WithEvents _buttonPrevious As System.Windows.Forms.Button
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents SelectionCombo As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Public WithEvents RefreshTimer As System.Windows.Forms.Timer
    Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Public WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PepcoControl As Gigasoft.ProEssentials.Pepco
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents ChartGeneratorButton As System.Windows.Forms.Button
    Friend WithEvents DataDialogButton As System.Windows.Forms.Button
    Friend WithEvents ExportMatrixButton As System.Windows.Forms.Button
    Friend WithEvents FilteredTextsButton As System.Windows.Forms.Button
    Friend WithEvents hue As System.Windows.Forms.Button
    Friend WithEvents LanguageAnalysisButton As System.Windows.Forms.Button
    Friend WithEvents LanguageButton As System.Windows.Forms.Button
    Friend WithEvents LemmaButton As System.Windows.Forms.Button
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ProfileButton As System.Windows.Forms.Button
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SelectButton As System.Windows.Forms.Button
    Friend WithEvents StepButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents TableButton As System.Windows.Forms.Button
    Friend WithEvents ToolCommandButton As System.Windows.Forms.Button
    Friend WithEvents ViewButton As System.Windows.Forms.Button
    Friend WithEvents CooccurrenceButton As System.Windows.Forms.Button
    Friend WithEvents PositionalButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents HelpTopicButton As System.Windows.Forms.Button
    Friend WithEvents AnalysisCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AnalysisUnitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AxisYCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ExportCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FilterCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents FilterCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupCombo As System.Windows.Forms.ComboBox
    Friend WithEvents LevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutputComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ViewComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ViewModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents YComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LimitBox As System.Windows.Forms.TextBox
    Friend WithEvents txtOutVr_Al As System.Windows.Forms.TextBox
    Friend WithEvents ChartViewRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DocumentsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TableViewRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents VariablesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnNamesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents ViewTitle As System.Windows.Forms.Label
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlParameters As System.Windows.Forms.Panel
    Friend WithEvents ResultsPanel As System.Windows.Forms.Panel
    Friend WithEvents WaitPanel As System.Windows.Forms.Panel

    'Accessors of the form's controls, used by the form's code.
    Friend Function GetGraphSheet() As Gigasoft.ProEssentials.Pesgo
        Return GraphSheet
    End Function
    Friend Function GetGraphControl() As Gigasoft.ProEssentials.Pego
        Return GraphControl
    End Function
    Friend Function GetChartControl() As Gigasoft.ProEssentials.Pe3do
        Return ChartControl
    End Function
    Friend Function GetScatterGraph() As Gigasoft.ProEssentials.Pesgo
        Return GraphSheet
    End Function
    Friend Function GetPepcoControl() As Gigasoft.ProEssentials.Pepco
        Return PepcoControl
    End Function
    Friend Function GetDataGridView1() As System.Windows.Forms.DataGridView
        Return DataGridView1
    End Function
    Friend Function GetRichTextBox() As System.Windows.Forms.RichTextBox
        Return RichTextBox1
    End Function
    Friend Function GetToolTip1() As System.Windows.Forms.ToolTip
        Return ToolTip1
    End Function
    Friend Function GetMainContextMenu() As System.Windows.Forms.ContextMenuStrip
        Return MainContextMenu
    End Function
    Friend Function GetGalleryContextMenu() As System.Windows.Forms.ContextMenuStrip
        Return GalleryContextMenu
    End Function
    Friend Function GetSearchBox() As System.Windows.Forms.ToolStripTextBox
        Return SearchTextBox
    End Function
    Friend Function GetTabPage37() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return StyleGalleryItem
    End Function
    Friend Function GetButton1() As System.Windows.Forms.Button
        Return Button1
    End Function
    Friend Function GetButton2() As System.Windows.Forms.Button
        Return Button2
    End Function
    Friend Function GetButton3() As System.Windows.Forms.Button
        Return Button3
    End Function
    Friend Function GetButton4() As System.Windows.Forms.Button
        Return Button4
    End Function
    Friend Function GetButton5() As System.Windows.Forms.Button
        Return Button5
    End Function
    Friend Function GetButton6() As System.Windows.Forms.Button
        Return Button6
    End Function
    Friend Function GetButton7() As System.Windows.Forms.Button
        Return Button7
    End Function
    Friend Function GetButton8() As System.Windows.Forms.Button
        Return Button8
    End Function
    Friend Function GetButton9() As System.Windows.Forms.Button
        Return Button9
    End Function
    Friend Function GetButton10() As System.Windows.Forms.Button
        Return Button10
    End Function
    Friend Function GetButton11() As System.Windows.Forms.Button
        Return Button11
    End Function
    Friend Function GetButton12() As System.Windows.Forms.Button
        Return Button12
    End Function
    Friend Function GetButton13() As System.Windows.Forms.Button
        Return Button13
    End Function
    Friend Function GetButton14() As System.Windows.Forms.Button
        Return Button14
    End Function
    Friend Function GetButton15() As System.Windows.Forms.Button
        Return Button15
    End Function
    Friend Function GetButton16() As System.Windows.Forms.Button
        Return Button16
    End Function
    Friend Function GetButton17() As System.Windows.Forms.Button
        Return Button17
    End Function
    Friend Function GetButton18() As System.Windows.Forms.Button
        Return Button18
    End Function
    Friend Function GetButton19() As System.Windows.Forms.Button
        Return Button19
    End Function
    Friend Function GetButton20() As System.Windows.Forms.Button
        Return Button20
    End Function
    Friend Function GetSecondaryButton() As System.Windows.Forms.Button
        Return SecondaryButton
    End Function
    Friend Function GetActionButton() As System.Windows.Forms.Button
        Return ActionButton
    End Function
    Friend Function GetFilteredTextsButton() As System.Windows.Forms.Button
        Return FilteredTextsButton
    End Function
    Friend Function GetLanguageAnalysisButton() As System.Windows.Forms.Button
        Return LanguageAnalysisButton
    End Function
    Friend Function GetLanguageButton() As System.Windows.Forms.Button
        Return LanguageButton
    End Function
    Friend Function GetLemmaButton() As System.Windows.Forms.Button
        Return LemmaButton
    End Function
    Friend Function GetPrintButton() As System.Windows.Forms.Button
        Return PrintButton
    End Function
    Friend Function GetProfileButton() As System.Windows.Forms.Button
        Return ProfileButton
    End Function
    Friend Function GetSearchButton() As System.Windows.Forms.Button
        Return SearchButton
    End Function
    Friend Function GetSelectButton() As System.Windows.Forms.Button
        Return SelectButton
    End Function
    Friend Function GetStepButton() As System.Windows.Forms.Button
        Return StepButton
    End Function
    Friend Function GetStopButton() As System.Windows.Forms.Button
        Return StopButton
    End Function
    Friend Function GetTableButton() As System.Windows.Forms.Button
        Return TableButton
    End Function
    Friend Function GetViewButton() As System.Windows.Forms.Button
        Return ViewButton
    End Function
    Friend Function GetComboBox1() As System.Windows.Forms.ComboBox
        Return ComboBox1
    End Function
    Friend Function GetComboBox2() As System.Windows.Forms.ComboBox
        Return ComboBox2
    End Function
    Friend Function GetComboBox3() As System.Windows.Forms.ComboBox
        Return ComboBox3
    End Function
    Friend Function GetComboBox4() As System.Windows.Forms.ComboBox
        Return ComboBox4
    End Function
    Friend Function GetComboBox5() As System.Windows.Forms.ComboBox
        Return ComboBox5
    End Function
    Friend Function GetComboBox6() As System.Windows.Forms.ComboBox
        Return ComboBox6
    End Function
    Friend Function GetComboBox7() As System.Windows.Forms.ComboBox
        Return ComboBox7
    End Function
    Friend Function GetComboBox8() As System.Windows.Forms.ComboBox
        Return ComboBox8
    End Function
    Friend Function GetComboBox9() As System.Windows.Forms.ComboBox
        Return ComboBox9
    End Function
    Friend Function GetCommandComboBox() As System.Windows.Forms.ComboBox
        Return SelectionCombo
    End Function
    Friend Function GetReferenceTypeComboBox() As System.Windows.Forms.ComboBox
        Return SelectionCombo
    End Function
    Friend Function GetAnalysisCombo() As System.Windows.Forms.ComboBox
        Return AnalysisCombo
    End Function
    Friend Function GetAnalysisUnitCombo() As System.Windows.Forms.ComboBox
        Return AnalysisUnitCombo
    End Function
    Friend Function GetAxisYCombo() As System.Windows.Forms.ComboBox
        Return AxisYCombo
    End Function
    Friend Function GetFilterCombo1() As System.Windows.Forms.ComboBox
        Return FilterCombo1
    End Function
    Friend Function GetFilterCombo2() As System.Windows.Forms.ComboBox
        Return FilterCombo2
    End Function
    Friend Function GetLevelComboBox() As System.Windows.Forms.ComboBox
        Return LevelComboBox
    End Function
    Friend Function GetOutputComboBox() As System.Windows.Forms.ComboBox
        Return OutputComboBox
    End Function
    Friend Function GetViewComboBox() As System.Windows.Forms.ComboBox
        Return ViewComboBox
    End Function
    Friend Function GetViewModeComboBox() As System.Windows.Forms.ComboBox
        Return ViewModeComboBox
    End Function
    Friend Function GetYComboBox() As System.Windows.Forms.ComboBox
        Return YComboBox
    End Function
    Friend Function GetVariableBox() As System.Windows.Forms.ComboBox
        Return ExportCombo
    End Function
    Friend Function GetDefaultComboBox() As System.Windows.Forms.Button
        Return ToolCommandButton
    End Function
    Friend Function GetTextBox2() As System.Windows.Forms.Button
        Return ToolCommandButton
    End Function
    Friend Function GetTextBox1() As System.Windows.Forms.TextBox
        Return TextBox1
    End Function
    Friend Function GetLimitBox() As System.Windows.Forms.TextBox
        Return LimitBox
    End Function
    Friend Function GetGridViewRadio() As System.Windows.Forms.RadioButton
        Return GridViewRadio
    End Function
    Friend Function GetListViewRadio() As System.Windows.Forms.RadioButton
        Return ListViewRadio
    End Function
    Friend Function GetRadioButton1() As System.Windows.Forms.RadioButton
        Return RadioButton1
    End Function
    Friend Function GetRadioButton2() As System.Windows.Forms.RadioButton
        Return RadioButton2
    End Function
    Friend Function GetChartViewRadio() As System.Windows.Forms.RadioButton
        Return ChartViewRadio
    End Function
    Friend Function GetTableViewRadio() As System.Windows.Forms.RadioButton
        Return TableViewRadio
    End Function
    Friend Function GetDocumentsRadio() As System.Windows.Forms.RadioButton
        Return DocumentsRadio
    End Function
    Friend Function GetUnitRadio() As System.Windows.Forms.RadioButton
        Return UnitRadio
    End Function
    Friend Function GetColumnNamesCheckBox() As System.Windows.Forms.CheckBox
        Return ColumnNamesCheckBox
    End Function
    Friend Function GetOptionCheckBox() As System.Windows.Forms.CheckBox
        Return OptionCheckBox
    End Function
    Friend Function GetGroupBox1() As System.Windows.Forms.GroupBox
        Return GroupBox1
    End Function
    Friend Function GetGroupBox2() As System.Windows.Forms.GroupBox
        Return GroupBox2
    End Function
    Friend Function GetGroupBox4() As System.Windows.Forms.GroupBox
        Return GroupBox4
    End Function
    Friend Function GetGroupBox5() As System.Windows.Forms.GroupBox
        Return GroupBox5
    End Function
    Friend Function GetGroupBox6() As System.Windows.Forms.GroupBox
        Return GroupBox6
    End Function
    Friend Function GetPanel1() As System.Windows.Forms.Panel
        Return Panel1
    End Function
    Friend Function GetPanel2() As System.Windows.Forms.Panel
        Return Panel2
    End Function
    Friend Function GetPanel3() As System.Windows.Forms.Panel
        Return Panel3
    End Function
    Friend Function GetBodyPanel() As System.Windows.Forms.Panel
        Return BodyPanel
    End Function
    Friend Function GetHeaderPanel() As System.Windows.Forms.Panel
        Return HeaderPanel
    End Function
    Friend Function GetMainPanel() As System.Windows.Forms.Panel
        Return MainPanel
    End Function
    Friend Function GetInfoPanel() As System.Windows.Forms.Panel
        Return InfoPanel
    End Function
    Friend Function GetOptionsPanel() As System.Windows.Forms.Panel
        Return OptionsPanel
    End Function
    Friend Function GetResultsPanel() As System.Windows.Forms.Panel
        Return ResultsPanel
    End Function
    Friend Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function
    Friend Function GetSubtitleLabel() As System.Windows.Forms.Label
        Return SubtitleLabel
    End Function
    Friend Function GetCaptionLabel() As System.Windows.Forms.Label
        Return CaptionLabel
    End Function
    Friend Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function
    Friend Function GetVersionLabel() As System.Windows.Forms.Label
        Return VersionLabel
    End Function
    Friend Function GetInfoLabel() As System.Windows.Forms.Label
        Return InfoLabel
    End Function
    Friend Function GetNotesLabel() As System.Windows.Forms.Label
        Return NotesLabel
    End Function
    Friend Function GetLabel1() As System.Windows.Forms.Label
        Return Label1
    End Function
    Friend Function GetLabel2() As System.Windows.Forms.Label
        Return Label2
    End Function
    Friend Function GetLabel3() As System.Windows.Forms.Label
        Return Label3
    End Function
    Friend Function GetWaitLabel() As System.Windows.Forms.Label
        Return WaitLabel
    End Function
    Friend Function GetLogoPicture() As System.Windows.Forms.PictureBox
        Return LogoPicture
    End Function
    Friend Function GetIconPicture() As System.Windows.Forms.PictureBox
        Return IconPicture
    End Function
    Friend Sub SetGraphSheet(ByVal value As Gigasoft.ProEssentials.Pesgo)
        GraphSheet = value
    End Sub
    Friend Sub SetGraphControl(ByVal value As Gigasoft.ProEssentials.Pego)
        GraphControl = value
    End Sub
    Friend Sub SetChartControl(ByVal value As Gigasoft.ProEssentials.Pe3do)
        ChartControl = value
    End Sub
    Friend Sub SetDataGridView1(ByVal value As System.Windows.Forms.DataGridView)
        DataGridView1 = value
    End Sub
End Class
