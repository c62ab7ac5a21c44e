' Declares a Windows Forms window, marked as designer-generated, whose fields hold its grids,
' layout panels, buttons, radio groups, numeric inputs, text boxes and tool strip, plus a few
' strings, counters and flags for working state. The constructor's only work is the
' InitializeComponent call. Dispose releases the _components container before handing off to the
' base form's disposal.
Imports Gigasoft.ProEssentials.Enums
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports System.ComponentModel
Imports System.Globalization

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container released in Dispose, but only on an explicit dispose call and only when it has
    ''' been assigned.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Private _mainLayoutPanel As TableLayoutPanel
    Private _mainGridTop As DataGridView
    Private _bottomLayoutPanel As TableLayoutPanel
    Private _bottomGrid As DataGridView
    Private _groupMain As GroupBox
    Private _richTextInfo As RichTextBox
    Private _richTextNotes As RichTextBox
    Private _toolTip As ToolTip
    Private _labelFirst As Label
    Private _labelSecond As Label
    Private _labelThird As Label
    Private _panelActions As Panel
    Private _buttonSave As Button
    Private _buttonLoad As Button
    Private _buttonReset As Button
    Private _groupMode As GroupBox
    Private _radioModeA As RadioButton
    Private _radioModeB As RadioButton
    Private _groupFilter As GroupBox
    Private _radioFilterA As RadioButton
    Private _radioFilterB As RadioButton
    Private _groupOptions As GroupBox
    Private _buttonApply As Button
    Private _labelAmount As Label
    Private _labelLimit As Label
    Private _numericAmount As NumericUpDown
    Private _numericLimit As NumericUpDown
    Private _textBoxName As TextBox
    Private _labelName As Label
    Private _buttonAdd As Button
    Private _groupExtra As GroupBox
    Private _radioExtraA As RadioButton
    Private _radioExtraB As RadioButton
    Private _buttonRun As Button
    Private _buttonStop As Button
    Private _buttonNext As Button
    Private _buttonPrevious As Button
    Private _panelStatus As Panel
    Private _labelStatus As Label
    Private _buttonOpen As Button
    Private _buttonBrowse As Button
    Private _textBoxPath As TextBox
    Private _buttonCopy As Button
    Private _buttonPaste As Button
    Private _checkBoxEnabled As CheckBox
    Private _textBoxFilter As TextBox
    Private _labelFilter As Label
    Private _buttonDelete As Button
    Private _groupDetails As GroupBox
    Private _buttonEdit As Button
    Private _buttonRefresh As Button
    Private _buttonClose As Button
    Private _numericDetail As NumericUpDown
    Private _groupSizes As GroupBox
    Private _numericWidth As NumericUpDown
    Private _numericHeight As NumericUpDown
    Private _buttonExport As Button
    Private _labelWidth As Label
    Private _labelHeight As Label
    Private _labelDetail As Label
    Private _toolStripMain As ToolStrip
    Private _toolStripButtonNew As ToolStripButton
    Private _toolStripSplitButtonMore As ToolStripSplitButton
    Private _menuItemFile As ToolStripMenuItem
    Private _menuItemEdit As ToolStripMenuItem

    Private _pendingPath As String
    Private _currentName As String
    Private _pageIndex As Integer
    Private _rowIndex As Integer
    Private _currentText As String
    Private _reportName As String

    Dim _defaultFileName As String
    Dim _columnIndex As Integer
    Dim _lineBuffer As String
    Dim _baseLimit As Integer
    Dim _currentRow As Integer
    Dim _itemNames() As String
    ''' <summary>
    ''' This index starts at -1, while the other integer fields start at the default 0.
    ''' </summary>
    Private _focusIndex As Integer = -1

    ''' <summary>
    ''' Both flags start False and are not changed in the code here.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _insertPending As Boolean = False

    ''' <summary>
    ''' Public and never assigned here, so it stays Nothing until a caller sets it.
    ''' </summary>
    Public Culture As CultureInfo

    ''' <summary>
    ''' All construction work goes through InitializeComponent; nothing else is set up here.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally lets MyBase.Dispose run even if disposing the container throws, so the
        ' form's own handle and resources are still released.
        Try
            ' When disposing is False, the call comes from finalization, and the managed container
            ' is left alone. The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
