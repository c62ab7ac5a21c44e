' Holds the designer-side half of a Windows Forms form: it declares its toolbar, panels, tabs,
' grids, option groups and context menu as fields, plus private state values, disposes the
' component container when the form is closed, and its constructor only calls InitializeComponent.
Imports Nevron.UI.WinForm.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; the container is Nothing if no components were ever added.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _toolbarPanel As Panel
    Friend WithEvents _footerPanel As Panel
    Friend WithEvents _panelLeft As Panel
    Friend WithEvents _extraButton As Button
    Friend WithEvents _panelMiddle As Panel
    Friend WithEvents _panelContent As Panel
    Friend WithEvents _panelDetails As Panel
    Friend WithEvents _listBoxLog As ListBox
    Friend WithEvents _textBoxInput As TextBox
    Friend WithEvents _submitButton As Button
    Friend WithEvents _mainToolStrip As ToolStrip
    Friend WithEvents _toolStripButtonNew As ToolStripButton
    Friend WithEvents _toolStripSplitButtonExport As ToolStripSplitButton
    Friend WithEvents _toolStripMenuItemFile As ToolStripMenuItem
    Friend WithEvents _toolStripMenuItemView As ToolStripMenuItem
    Friend WithEvents _toolStripTextBoxSearch As ToolStripTextBox
    Friend WithEvents _toolStripButtonRun As ToolStripButton
    Friend WithEvents _mainTabs As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents _tabPageFirst As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents _dataGridViewFirst As DataGridView
    Friend WithEvents _tabPageSecond As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents _dataGridViewSecond As DataGridView
    Friend WithEvents _iconImages As ImageList
    ''' <summary>
    ''' Unlike the neighbouring fields, Binder has no WithEvents, so its events cannot be caught
    ''' with Handles clauses and need AddHandler instead.
    ''' </summary>
    Friend Binder As ControlBinder
    Friend WithEvents _groupBoxSort As GroupBox
    Friend WithEvents _groupBoxFilter As GroupBox
    Friend WithEvents _groupBoxView As GroupBox
    Friend WithEvents _radioSortAscending As RadioButton
    Friend WithEvents _radioSortDescending As RadioButton
    Friend WithEvents _radioViewList As RadioButton
    Friend WithEvents _radioViewGrid As RadioButton
    Friend WithEvents _tabPageThird As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents _dataGridViewThird As DataGridView
    Friend WithEvents _nButtonApply As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents _contextMenuStrip As ContextMenuStrip
    Friend WithEvents _menuItemCopy As ToolStripMenuItem
    Friend WithEvents _menuItemPaste As ToolStripMenuItem
    Friend WithEvents _menuItemDelete As ToolStripMenuItem
    Friend WithEvents _menuItemRename As ToolStripMenuItem

    Private _dialogResult As Integer
    Private CurrentRow As Integer
    Private _itemIndex As Integer

    ''' <summary>
    ''' New String(50) {} gives 51 slots, indexes 0 to 50, each Nothing until assigned.
    ''' </summary>
    Private _rowValues() As String = New String(50) {}
    Private _columnWidth As Short
    Private _isBusy As Boolean
    Private _filterState As Short
    Private _currentStage As Short
    Private _reportNote As String
    Private _filterText As String

    Private _tabRenderer As NTabControlRenderer

    ''' <summary>
    ''' InitializeComponent must run first, since until then every control field above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
