' Prepares the main form: the constructor builds the controls, extends the title label text when
' AppUtilities.IsValidated is true, gives AppUtilities a ResourceManager, and removes three values
' from a current-user registry subkey. It then sizes the menu and progress panels from the main
' panel and applies localized text. Dispose releases the component container before the base form
' cleanup.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Resources
Imports Microsoft.Win32

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

#Region "FORM ELEMENTS"

    Private _upButton As Button
    Private _downButton As Button
    Private _selectAllButton As Button
    Private _deselectAllButton As Button
    Private _previewPanel As Panel
    Private _previewBox As PictureBox
    Private _hintToolTip As ToolTip
    Private _notesPanel As Panel
    Private _firstButton As Button
    Private _previousButton As Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Private _lastButton As Button
    Private _zoomInButton As Button
    Private _gridPanel As Panel
    Private _thumbnailPanel As Panel
    Private _thumbnailBox As PictureBox
    Private _contextMenu As ContextMenuStrip
    Private _openMenuItem As ToolStripMenuItem
    Private _saveMenuItem As ToolStripMenuItem
    Private _deleteMenuItem As ToolStripMenuItem

#End Region     ' FORM ELEMENTS

#Region "VARIABLES"

    Private _isInitialized As Boolean = False

    'BASIC TABLES AND FILES
    Public RecordsTable As DataTable
    Public PendingItems As List(Of String)
    Public ColumnsTable As DataTable
    Public _logTable As DataTable
    Private _filteredView As DataView
    Private _currentProjectPath As String

    ' TEMPORARY DATA AND VARIABLES
    Private _currentFilePath As String
    Private _exportStopForm As ExportStopForm
    Private _editorDialog As RecordEditorForm
    Private _importService As SaveDialog
    Private _entryDialog As TextImportForm
    Public _isDirty As Boolean = False
    Public _userName As String = String.Empty
    Public _appTitle As String = EnvironmentProbe.dgh(-353907986)

    Private _isBusy As Boolean = False
    Public NavigationMode As Integer = -1
    ''' <summary>
    ''' Starts at -1, which no valid row index can take.
    ''' </summary>
    Public _pendingRowIndex As Integer = -1
    Private _statusText As String = String.Empty
    Private _importStatus As Short = 0

#End Region     ' VARIABLES

    Public Sub New()
        InitializeComponent()
        Dim settings As RegistrySettings
        If AppUtilities.IsValidated Then
            GetTitleLabel().Text &= EnvironmentProbe.dgh(-353907971)
        End If
        ' Stored on the shared AppUtilities so other code can reach it; it looks up resources in
        ' this form's assembly.
        AppUtilities.Resources = New ResourceManager(EnvironmentProbe.dgh(-353908095), GetType(MainForm3).Assembly)
        settings = New RegistrySettings()
        ' The root key and subkey must be set before the DeleteValue calls, which act on that
        ' location.
        settings.SetRootKey(Registry.CurrentUser)
        settings.SetSubKeyName(EnvironmentProbe.dgh(-353908076))
        settings.DeleteValue(EnvironmentProbe.dgh(-353908033))
        settings.DeleteValue(EnvironmentProbe.dgh(-353908150))
        settings.DeleteValue(EnvironmentProbe.dgh(-353908123))
        ' Places the menu panel directly below the main panel; for example, a main panel height of
        ' 120 puts its Top at 120.
        GetMenuPanel().Top = MainPanel().Height
        ' Integer.MaxValue removes any practical cap on how much text the record text box accepts.
        NameTextBox.MaxLength = Integer.MaxValue
        ' Makes the progress panel exactly as tall as the main panel.
        GetProgressPanel().Height = MainPanel().Height
        ApplyLocalizedText()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Only managed disposal frees the container, and it is skipped when the designer created
        ' none.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
