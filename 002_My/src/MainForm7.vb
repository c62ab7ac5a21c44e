' Declares the controls, dialogs and private state fields of a Windows Forms window, along with
' the setup and teardown around them. The constructor calls InitializeComponent before anything
' else, and Dispose releases the component container before passing control to the base Form.
' Seven read-only properties give second names to five controls, so code using either name reaches
' the same instance. The private fields under the Variables region hold per-form state that starts
' at type defaults.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public and declared without WithEvents, so no method can attach to its events through a
    ''' Handles clause; any code that can reach this Friend class can read or replace it directly.
    ''' </summary>
    Public HelpToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods bind with Handles SearchTextBox2.SomeEvent; assigning another
    ''' TextBox to this field detaches those handlers from the old instance and attaches them to the
    ''' new one.
    ''' </summary>
    Public WithEvents SearchTextBox2 As System.Windows.Forms.TextBox
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A field named CancelButton hides the inherited Form.CancelButton property inside this class,
    ''' so Me.CancelButton means this field; the form's Escape-key button is reached through
    ''' MyBase.CancelButton or a Form-typed reference.
    ''' </summary>
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents BrowseButton2 As System.Windows.Forms.Button
    ''' <summary>
    ''' These five dialog fields are plain Public fields without WithEvents, so none of their events
    ''' can be bound with Handles in this class.
    ''' </summary>
    Public OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Public SaveDialog As System.Windows.Forms.SaveFileDialog
    Public FontDialog As System.Windows.Forms.FontDialog
    Public ColorDialog As System.Windows.Forms.ColorDialog
    Public PrintDialog As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' From here on every control is Friend WithEvents: visible anywhere in this assembly but not
    ''' outside it, and open to Handles-bound event methods.
    ''' </summary>
    Friend WithEvents _printMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _resultsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _itemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents _itemsCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents _pathLabel As System.Windows.Forms.Label
    Friend WithEvents _ascendingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _descendingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _sortOrderLabel As System.Windows.Forms.Label
    Friend WithEvents _sortGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _sortFieldComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _filterGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _filterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _optionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MinValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _maxValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _rangeSetButton As System.Windows.Forms.Button
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _removeButton As System.Windows.Forms.Button
    Friend WithEvents _refreshButton As System.Windows.Forms.Button
    Friend WithEvents _countNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _titleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _browseFileButton As System.Windows.Forms.Button
    Friend WithEvents _importOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _listContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _listAddMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _listRemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _listClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _categoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _previewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _previewButton As System.Windows.Forms.Button
    Friend WithEvents _previewLabel As System.Windows.Forms.Label
    Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _dataTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _logTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _logDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _iconImageList As System.Windows.Forms.ImageList
    Friend WithEvents _logContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _logCopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _logClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _exportButton As System.Windows.Forms.Button
    Friend WithEvents _exportLabel As System.Windows.Forms.Label
    Friend WithEvents _settingsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _settingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents _accountGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _userTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _roleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _serverGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _hostTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _portGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _portTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _timeoutGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _timeoutTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _proxyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _proxyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _keyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _secretTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _tokenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _saltTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _userLabel As System.Windows.Forms.Label
    Friend WithEvents _roleLabel As System.Windows.Forms.Label
    Friend WithEvents _hostLabel As System.Windows.Forms.Label
    Friend WithEvents _portLabel As System.Windows.Forms.Label
    Friend WithEvents _timeoutLabel As System.Windows.Forms.Label
    Friend WithEvents _enabledRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _disabledRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _modeLabel As System.Windows.Forms.Label
    Friend WithEvents _modePanel As System.Windows.Forms.Panel
    Friend WithEvents _modeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _startButton As System.Windows.Forms.Button
    Friend WithEvents _stopButton As System.Windows.Forms.Button
    Friend WithEvents _pauseButton As System.Windows.Forms.Button
    Friend WithEvents _resumeButton As System.Windows.Forms.Button
    Friend WithEvents _skipButton As System.Windows.Forms.Button
    Friend WithEvents _yesRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _noRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents KeyColumn As DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As DataGridViewTextBoxColumn
    Friend WithEvents _keysDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _keysGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _keyNameLabel As System.Windows.Forms.Label
    Friend WithEvents _keyNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _keyValueLabel As System.Windows.Forms.Label
    Friend WithEvents _keyValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents _hintTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _remarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _saveKeysButton As System.Windows.Forms.Button
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _newToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _moreToolStripSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _undoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _redoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _searchToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents _refreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _helpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _aboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _aboutButton As System.Windows.Forms.Button

    ''' <summary>
    ''' The code reaches some designer controls under a second name: the tab control MainTabs is
    ''' ContentTabs in the load and closing code (which select its page GeneralTab) and
    ''' ModeTabControl in DrawTabItem (which paints its three pages in their own colours), and its
    ''' second page AdvancedTab is DataTab where the load code names the pages in order; the strip
    ''' SideToolStrip and its text box KeywordTextBox are the ribbon that TogglePanel, CollapsePanel
    ''' and OnFormLoad open and close; ResetView checks DetailModeRadio as _Button_1940 before it
    ''' runs OnThirdModeChecked.
    ''' </summary>
    Friend ReadOnly Property ContentTabs As System.Windows.Forms.TabControl
        Get
            ' Reads MainTabs on each call rather than caching it, so if MainTabs is reassigned
            ' this name follows the new control; with no setter, the alias itself cannot replace
            ' it.
            Return MainTabs
        End Get
    End Property
    ''' <summary>
    ''' Returns the very same object as ContentTabs, so a property or handler change made through
    ''' either name shows through the other.
    ''' </summary>
    Friend ReadOnly Property ModeTabControl As System.Windows.Forms.TabControl
        Get
            Return MainTabs
        End Get
    End Property
    ''' <summary>
    ''' A change made through DataTab, such as its Text, lands on AdvancedTab itself, because only
    ''' the reference is returned.
    ''' </summary>
    Friend ReadOnly Property DataTab As System.Windows.Forms.TabPage
        Get
            Return AdvancedTab
        End Get
    End Property
    ''' <summary>
    ''' TopToolStrip and _TextBox_Ribbon_MultiLine both return SideToolStrip, giving three names for
    ''' one strip; _TextBox_Ribbon_MultiLine is typed as a ToolStrip, not a text box.
    ''' </summary>
    Friend ReadOnly Property TopToolStrip As System.Windows.Forms.ToolStrip
        Get
            Return SideToolStrip
        End Get
    End Property
    Friend ReadOnly Property _TextBox_Ribbon_MultiLine As System.Windows.Forms.ToolStrip
        Get
            Return SideToolStrip
        End Get
    End Property
    ''' <summary>
    ''' Yields the ToolStripTextBox item, not a TextBox control; the hosted TextBox is reached
    ''' through the item's TextBox property.
    ''' </summary>
    Friend ReadOnly Property _TextBox As System.Windows.Forms.ToolStripTextBox
        Get
            Return KeywordTextBox
        End Get
    End Property
    ''' <summary>
    ''' Typed as a RadioButton, so setting _Button_1940.Checked changes DetailModeRadio directly and
    ''' raises its CheckedChanged event when the value actually changes.
    ''' </summary>
    Friend ReadOnly Property _Button_1940 As System.Windows.Forms.RadioButton
        Get
            Return DetailModeRadio
        End Get
    End Property

#Region "Variables"
    ''' <summary>
    ''' Dim at class level declares Private fields; none has an initialiser, so the numbers start at
    ''' 0, the strings at Nothing and _cancelRequested at False until other code sets them.
    ''' </summary>
    Dim _itemIndex As Integer
    Dim _lastPath As String
    ''' <summary>
    ''' A Long, unlike the other counters; assigning it to an Integer needs a narrowing conversion
    ''' that, with VB's default overflow checking, throws OverflowException outside the Integer
    ''' range.
    ''' </summary>
    Dim _selectedRowIndex As Long
    Dim ResultCount As Integer
    ''' <summary>
    ''' Short holds -32,768 to 32,767, which also applies to ViewMode and LastViewMode; for example,
    ''' adding 1 to 32,767 throws OverflowException under default checking instead of wrapping.
    ''' </summary>
    Dim _pageIndex As Short
    Dim _currentName As String
    Dim ViewMode As Short
    Dim LastViewMode As Short
    Dim _userToken As String
    Dim _cancelRequested As Boolean
    Dim _defaultTitle As String
#End Region

    ''' <summary>
    ''' Under Just My Code the debugger steps over this constructor; any code added here that
    ''' touches the control fields must come after InitializeComponent, because before that call
    ''' they are still Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Also stepped over by the debugger, like the constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False from the finalizer; the
        ' container is touched only on the True path, because during finalization the objects it
        ' holds may already have been finalized.
        If disposing Then
            ' The container may never have been created, so it is checked for Nothing before use.
            If _components IsNot Nothing Then
                _components.Dispose()
            End If
        End If
        ' Runs on both paths and runs last, so the base Form releases its window handle and child
        ' controls after this class's own components are gone.
        MyBase.Dispose(disposing)
    End Sub

End Class
