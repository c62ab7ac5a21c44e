Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    Private WithEvents _logoBox As System.Windows.Forms.PictureBox
    Private WithEvents _headerIconBox As System.Windows.Forms.PictureBox
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Private WithEvents _mainSplitter As System.Windows.Forms.SplitContainer
    Public WithEvents _leftGrid As System.Windows.Forms.DataGridView
    Public WithEvents _centerGrid As System.Windows.Forms.DataGridView
    Public WithEvents _rightGrid As System.Windows.Forms.DataGridView
    Private WithEvents _leftGridPanel As System.Windows.Forms.Panel
    Private WithEvents _centerGridPanel As System.Windows.Forms.Panel
    Public WithEvents _sourceList As System.Windows.Forms.ListBox
    Private WithEvents _sourceLabel As System.Windows.Forms.Label
    Private WithEvents _sourceListPanel As System.Windows.Forms.Panel
    Public WithEvents _targetList As System.Windows.Forms.ListBox
    Private WithEvents _targetLabel As System.Windows.Forms.Label
    Private WithEvents _targetListPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Private WithEvents _searchButton As System.Windows.Forms.Button
    Private WithEvents _searchBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Private WithEvents _pathBox As System.Windows.Forms.TextBox
    Friend WithEvents PathPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Private WithEvents _panelSplitter As System.Windows.Forms.Splitter
    Private WithEvents _actionPanel As System.Windows.Forms.Panel
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Private WithEvents _moveUpButton As System.Windows.Forms.Button
    Public WithEvents _filterBox As System.Windows.Forms.TextBox
    Private WithEvents _filterButton As System.Windows.Forms.Button
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Public WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressPanel As System.Windows.Forms.Panel
    Private WithEvents _startButton As System.Windows.Forms.Button
    Private WithEvents _stopButton As System.Windows.Forms.Button
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents _totalLabel As System.Windows.Forms.Label
    Private WithEvents _clearButton As System.Windows.Forms.Button
    Private WithEvents _includeSubfoldersCheck As System.Windows.Forms.CheckBox
    Private WithEvents _overwriteCheck As System.Windows.Forms.CheckBox
    Private WithEvents _sizeLabel As System.Windows.Forms.Label
    Private WithEvents _dateLabel As System.Windows.Forms.Label
    Private WithEvents _formatLabel As System.Windows.Forms.Label
    Private WithEvents _formatCombo As System.Windows.Forms.ComboBox
    Public WithEvents _loadButton As System.Windows.Forms.Button
    Private WithEvents _openProjectDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents _saveProjectDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents _openImageDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents _openFolderDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents _previewButton As System.Windows.Forms.Button
    Friend WithEvents ToolPanel As System.Windows.Forms.Panel
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Private WithEvents _sidePanel As System.Windows.Forms.Panel
    Private WithEvents _infoPanel As System.Windows.Forms.Panel
    Private WithEvents _infoLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents MainSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents ExplorationGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents StatusPanel2 As System.Windows.Forms.Panel
    Friend WithEvents FileList As System.Windows.Forms.ListBox
    Friend WithEvents FileListLabel As System.Windows.Forms.Label
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents FilterList As System.Windows.Forms.ListBox
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveButton2 As System.Windows.Forms.Button
    Friend WithEvents LeftSplitter As System.Windows.Forms.Splitter
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents PrevButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents LoadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuPanel As System.Windows.Forms.Panel
    Friend WithEvents TipLabel As System.Windows.Forms.Label
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton2 As System.Windows.Forms.Button
    Friend WithEvents VisibleCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TopPanel2 As System.Windows.Forms.Panel
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton2 As System.Windows.Forms.Button
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents EnableCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents CloseButton2 As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton2 As System.Windows.Forms.Button
    Friend WithEvents InfoButton As System.Windows.Forms.Button
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImportDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ExportDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OnlineHelpButton As System.Windows.Forms.Button
    Friend WithEvents PreviewImage As System.Windows.Forms.PictureBox
    Friend WithEvents LogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label

#End Region


    Friend Function GetApplyButton() As System.Windows.Forms.Button
        Return ApplyButton
    End Function

    Friend Function GetButtonPanel() As System.Windows.Forms.Panel
        Return ButtonPanel
    End Function

    Friend Function GetCancelButton() As System.Windows.Forms.Button
        Return CancelButton
    End Function

    Friend Function GetCloseButton() As System.Windows.Forms.Button
        Return CloseButton
    End Function

    Friend Function GetCountLabel() As System.Windows.Forms.Label
        Return CountLabel
    End Function

    Friend Function GetDetailGrid() As System.Windows.Forms.DataGridView
        Return DetailGrid
    End Function

    Friend Function SetDetailGrid() As System.Windows.Forms.DataGridView
        Return DetailGrid
    End Function

    Friend Function GetDetailLabel() As System.Windows.Forms.Label
        Return DetailLabel
    End Function

    Friend Function GetEnableCheck() As System.Windows.Forms.CheckBox
        Return EnableCheck
    End Function

    Friend Function GetErrorLabel() As System.Windows.Forms.Label
        Return ErrorLabel
    End Function

    Friend Function GetExitButton() As System.Windows.Forms.Button
        Return ExitButton
    End Function

    Friend Function GetExportButton() As System.Windows.Forms.Button
        Return ExportButton
    End Function

    Friend Function GetExportDialog() As System.Windows.Forms.OpenFileDialog
        Return ExportDialog
    End Function

    Friend Function GetFileList() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function GetFileListLabel() As System.Windows.Forms.Label
        Return FileListLabel
    End Function

    Friend Function GetFilterLabel() As System.Windows.Forms.Label
        Return FilterLabel
    End Function

    Friend Function GetFilterList() As System.Windows.Forms.ListBox
        Return FilterList
    End Function

    Friend Function SetFilterList() As System.Windows.Forms.ListBox
        Return FilterList
    End Function

    Friend Function GetHelpButton() As System.Windows.Forms.Button
        Return HelpButton
    End Function

    Friend Function GetHintLabel() As System.Windows.Forms.Label
        Return HintLabel
    End Function

    Friend Function GetLeftPanel() As System.Windows.Forms.Panel
        Return LeftPanel
    End Function

    Friend Function GetMainSplit() As System.Windows.Forms.SplitContainer
        Return MainSplit
    End Function

    Friend Function GetMenuPanel() As System.Windows.Forms.Panel
        Return MenuPanel
    End Function

    Friend Function GetModeCombo() As System.Windows.Forms.ComboBox
        Return ModeCombo
    End Function

    Friend Function GetNameLabel() As System.Windows.Forms.Label
        Return NameLabel
    End Function

    Friend Function SetNameTextBox() As System.Windows.Forms.TextBox
        Return NameTextBox
    End Function

    Friend Function GetPathLabel() As System.Windows.Forms.Label
        Return PathLabel
    End Function

    Friend Function GetPathPanel() As System.Windows.Forms.Panel
        Return PathPanel
    End Function

    Friend Function GetPathTextBox() As System.Windows.Forms.TextBox
        Return PathTextBox
    End Function

    Friend Function GetProgressPanel() As System.Windows.Forms.Panel
        Return ProgressPanel
    End Function

    Friend Function GetRefreshButton() As System.Windows.Forms.Button
        Return RefreshButton
    End Function

    Friend Function GetResultsGrid() As System.Windows.Forms.DataGridView
        Return ResultsGrid
    End Function

    Friend Function SetResultsGrid() As System.Windows.Forms.DataGridView
        Return ResultsGrid
    End Function

    Friend Function GetSaveButton() As System.Windows.Forms.Button
        Return SaveButton
    End Function

    Friend Function GetSearchLabel() As System.Windows.Forms.Label
        Return SearchLabel
    End Function

    Friend Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Friend Function GetTipLabel() As System.Windows.Forms.Label
        Return TipLabel
    End Function

    Friend Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    Friend Function GetTopPanel() As System.Windows.Forms.Panel
        Return TopPanel
    End Function

    Friend Function GetVersionLabel() As System.Windows.Forms.Label
        Return VersionLabel
    End Function

    Friend Function GetVisibleCheck() As System.Windows.Forms.CheckBox
        Return VisibleCheck
    End Function

    Friend Function GetLoadProgress() As System.Windows.Forms.ProgressBar
        Return LoadProgressBar
    End Function

    Friend Function GetPagesGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function GetRecordsGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function GetMainGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function MainGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function PreviewGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function dataGridView1_Variables() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function VariablesGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function RecordsGrid() As System.Windows.Forms.DataGridView
        Return ExplorationGrid
    End Function

    Friend Function GetMetaList() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function tgs_name_lstBox() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function ColumnListBox() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function DimensionsListBox() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function VariablesList() As System.Windows.Forms.ListBox
        Return FileList
    End Function

    Friend Function GetOutputTextBox() As System.Windows.Forms.RichTextBox
        Return NotesBox
    End Function

    Friend Function RichTextBox1_RAWTEXTS() As System.Windows.Forms.RichTextBox
        Return NotesBox
    End Function

    Friend Function InfoRichTextBox() As System.Windows.Forms.RichTextBox
        Return NotesBox
    End Function

    Friend Function StartButton() As System.Windows.Forms.Button
        Return ActionButton
    End Function

    Friend Function GetProcessButton() As System.Windows.Forms.Button
        Return ExportButton2
    End Function

    Friend Function ApplyAllButton() As System.Windows.Forms.Button
        Return SaveButton2
    End Function

End Class
