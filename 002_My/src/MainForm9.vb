' Declares the designer-managed half of the MainForm9 window. The constructor builds the controls
' through InitializeComponent, and Dispose releases them. The WithEvents fields hold those
' controls: inputs, dialogs, Gigasoft ProEssentials charts, list views, context menus and a Nevron
' gallery item. Handles clauses elsewhere in the partial class can bind to these fields. The
' class-level variables at the end are shared by the form's subs and event handlers, so a value
' one handler writes is seen by the others.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Gigasoft.ProEssentials.Enums
Imports TMPX = Nevron.Presentation

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything reads the control fields; until it runs, every
    ''' field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), not
            ' during finalization. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Form call always runs, so the window handle and child controls are released
            ' on both paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields. Assigning a new object to a field
    ''' moves the attached handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents _inputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _firstButton As System.Windows.Forms.Button
    Friend WithEvents _secondButton As System.Windows.Forms.Button
    Friend WithEvents _thirdButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The three ProEssentials fields use three different control types (Pego, Pe3do, Pesgo), so
    ''' code written for one of them cannot be reused on another without changes.
    ''' </summary>
    Friend WithEvents _chartControl As Gigasoft.ProEssentials.Pego
    Friend WithEvents _chart3dControl As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents _surfaceControl As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents _firstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents _richTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents _secondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _secondGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _thirdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _thirdGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _fourthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fourthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _firstPanel As System.Windows.Forms.Panel
    Friend WithEvents _secondPanel As System.Windows.Forms.Panel
    Friend WithEvents _thirdPanel As System.Windows.Forms.Panel
    Friend WithEvents _fifthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fifthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _sixthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _seventhComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _eighthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fourthButton As System.Windows.Forms.Button
    Friend WithEvents _fifthButton As System.Windows.Forms.Button
    Friend WithEvents _firstPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _firstLabel As System.Windows.Forms.Label
    Friend WithEvents _firstListView As System.Windows.Forms.ListView
    Friend WithEvents _firstContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _firstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _secondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fourthPanel As System.Windows.Forms.Panel
    Friend WithEvents _sixthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _ninthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _sixthButton As System.Windows.Forms.Button
    Friend WithEvents _seventhButton As System.Windows.Forms.Button
    Friend WithEvents _seventhGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _secondListView As System.Windows.Forms.ListView
    Friend WithEvents _secondContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _thirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sixthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _eighthButton As System.Windows.Forms.Button
    Friend WithEvents _ninthButton As System.Windows.Forms.Button
    Friend WithEvents _tenthButton As System.Windows.Forms.Button
    Friend WithEvents _seventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _eighthGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This field keeps its designer-style name; any handler bound to it by Handles depends on that
    ''' exact name.
    ''' </summary>
    Friend WithEvents GalleryItem48 As Nevron.UI.WinForm.Controls.NGalleryItem

    ' Contiene le variabili di classe comuni a diverse sub e event-handler di MainForm9
    '----------------------------------------------------------------------------

    Dim UpperLimit As Integer, _shortSetting01 As Short, _shortSetting02 As Short, _textSetting01 As String

    ''' <summary>
    ''' Dim at class level declares Private fields, visible to every part of the partial class
    ''' MainForm9 but not outside it.
    ''' </summary>
    Dim _rowIndex As Integer, _columnIndex As Integer, _intSetting04 As Integer

    Dim DisplayMode As Short, PointCount As Integer, _intSetting06 As Integer

    ''' <summary>
    ''' String fields without an initializer start as Nothing, not as an empty string, so reading
    ''' their Length before assignment throws.
    ''' </summary>
    Dim ChartOptions As String

    ''' <summary>
    ''' Integer and Short fields without an initializer start at 0, so a handler that reads them
    ''' before any write sees zero.
    ''' </summary>
    Dim TotalValue As Integer, MenuTextPrimary As String, MenuTextSecondary As String, _intSetting08 As Integer
    Dim _intSetting09 As Integer, _textSetting05 As String, _textSetting06 As String, _textSetting07 As String, _intSetting10 As Integer

    Dim _textSetting08 As String, _dialogResult As Short, _textSetting09 As String

    Dim RecordCount As Integer

    ''' <summary>
    ''' Boolean fields without an initializer, like _flagSetting01 here, start as False.
    ''' </summary>
    Dim _intSetting12 As Integer, _flagSetting01 As Boolean, AnnotationIndex As Integer
    Dim _intSetting14 As Integer, _intSetting15 As Integer, SeriesIndex As Integer

    Dim _textSetting10 As String, _intSetting17 As Integer, _textSetting11 As String

    Dim _intSetting18 As Integer, _intSetting19 As Integer, _intSetting20 As Integer, _intSetting21 As Integer

    ''' <summary>
    ''' Field initializers run when the form object is created, before the constructor body calls
    ''' InitializeComponent, so these flags already hold their values when the controls are built.
    ''' </summary>
    Dim _flagSetting02 As Boolean = False, AutoRefreshed As Boolean = False, AbortRequested As Boolean = False
    ''' <summary>
    ''' This is the only flag that starts True; code that tests it sees True until something clears
    ''' it.
    ''' </summary>
    Dim _flagSetting05 As Boolean = True

End Class
