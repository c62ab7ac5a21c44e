' Windows Forms form that declares its controls (tab pages, data grids, tool strips, labels, a
' tooltip and an image list) and the instance fields for the export screen. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' base disposal.
Imports SautinSoft

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer components; Dispose releases it only when it is not Nothing.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    'FORM'_______________________________________________________________________
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _tabPageMain As System.Windows.Forms.TabPage
    Friend WithEvents _tabPageSettings As System.Windows.Forms.TabPage
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents _gridItems As System.Windows.Forms.DataGridView
    Friend WithEvents _statusLabel As System.Windows.Forms.Label

    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents _countLabel As System.Windows.Forms.Label
    Friend WithEvents _toolTip As ToolTip

    Friend WithEvents _infoLabel As System.Windows.Forms.Label

    Friend WithEvents _gridPages As System.Windows.Forms.DataGridView
    Friend WithEvents _gridEntries As System.Windows.Forms.DataGridView
    Friend WithEvents _filterBox As ComboBox

    Friend WithEvents _tabPageEntries As System.Windows.Forms.TabPage
    Friend WithEvents _gridDetails As System.Windows.Forms.DataGridView
    Friend WithEvents _gridHistory As System.Windows.Forms.DataGridView

    Friend WithEvents _iconList As System.Windows.Forms.ImageList

    Friend WithEvents _toolStrip As ToolStrip
    Friend WithEvents _buttonNew As ToolStripButton
    Friend WithEvents _buttonDelete As ToolStripButton
    Friend WithEvents _buttonRefresh As ToolStripButton
    Friend WithEvents _buttonSave As ToolStripButton
    Friend WithEvents _pageLabel As ToolStripLabel
    Friend WithEvents _searchStrip As ToolStrip
    Friend WithEvents _buttonSearch As ToolStripButton
    Friend WithEvents _searchBox As ToolStripTextBox

    'INSTANCE FIELDS ___________________________________________________________________
    Private _rowIndex As Integer
    Private _pointIndex As Integer
    Private _reportTitle As String
    Private _defaultFileName As String
    Private _currentLine As String
    Private _columnIndex As Integer
    Private _baseTitle As String
    Private _firstCount As Integer
    Private _lineCount As Integer
    Private _currentPath As String
    Private _columnWidths() As Integer
    ''' <summary>
    ''' These four strings start as empty strings rather than Nothing, so they can be concatenated
    ''' or compared before any assignment.
    ''' </summary>
    Private _statusText As String = String.Empty
    Private _dataSource As String = String.Empty
    Private _footerText As String = String.Empty
    Private _columnName As String = String.Empty

    ''' <summary>
    ''' InitializeComponent must run here so every WithEvents control exists before any handler or
    ''' field logic touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base disposal run even if releasing the container throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects such
            ' as the container are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
