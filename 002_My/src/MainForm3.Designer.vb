Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    Private WithEvents _logoBox As System.Windows.Forms.PictureBox
    Private WithEvents _headerIconBox As System.Windows.Forms.PictureBox
    Private WithEvents _headerPanel As System.Windows.Forms.Panel
    Private WithEvents _titleLabel As System.Windows.Forms.Label
    Private WithEvents _contentPanel As System.Windows.Forms.Panel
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
    Private WithEvents _searchLabel As System.Windows.Forms.Label
    Private WithEvents _searchButton As System.Windows.Forms.Button
    Private WithEvents _searchBox As System.Windows.Forms.TextBox
    Private WithEvents _searchPanel As System.Windows.Forms.Panel
    Private WithEvents _pathLabel As System.Windows.Forms.Label
    Private WithEvents _browseButton As System.Windows.Forms.Button
    Private WithEvents _pathBox As System.Windows.Forms.TextBox
    Private WithEvents _pathPanel As System.Windows.Forms.Panel
    Private WithEvents _statusLabel As System.Windows.Forms.Label
    Private WithEvents _panelSplitter As System.Windows.Forms.Splitter
    Private WithEvents _actionPanel As System.Windows.Forms.Panel
    Private WithEvents _addButton As System.Windows.Forms.Button
    Private WithEvents _removeButton As System.Windows.Forms.Button
    Private WithEvents _moveUpButton As System.Windows.Forms.Button
    Public WithEvents _filterBox As System.Windows.Forms.TextBox
    Private WithEvents _filterButton As System.Windows.Forms.Button
    Private WithEvents _filterLabel As System.Windows.Forms.Label
    Public WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Private WithEvents _progressPanel As System.Windows.Forms.Panel
    Private WithEvents _startButton As System.Windows.Forms.Button
    Private WithEvents _stopButton As System.Windows.Forms.Button
    Private WithEvents _countLabel As System.Windows.Forms.Label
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
    Private WithEvents _toolPanel As System.Windows.Forms.Panel
    Private WithEvents _bottomPanel As System.Windows.Forms.Panel
    Private WithEvents _sidePanel As System.Windows.Forms.Panel
    Private WithEvents _infoPanel As System.Windows.Forms.Panel
    Private WithEvents _infoLabel As System.Windows.Forms.Label
    Private WithEvents _versionLabel As System.Windows.Forms.Label

#End Region

End Class
