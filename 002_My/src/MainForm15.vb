' Holds the designer-managed half of a Windows Forms window: control fields for a data grid, three
' panels, two context menus, a tool strip and a numeric up-down, plus integer index fields. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class MainForm15
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class bind to these controls' events,
    ''' and assigning a new instance moves the handlers to it.
    ''' </summary>
    Friend WithEvents _dataGrid As DataGridView
    Friend WithEvents _panelLeft As Panel
    Friend WithEvents _panelMiddle As Panel
    Friend WithEvents _panelRight As Panel
    Friend WithEvents _contextMenu As ContextMenuStrip
    Friend WithEvents _contextMenuItemA As ToolStripMenuItem
    Friend WithEvents _contextMenuItemB As ToolStripMenuItem
    Friend WithEvents _secondContextMenu As ContextMenuStrip
    Friend WithEvents _secondMenuItemA As ToolStripMenuItem
    Friend WithEvents _secondMenuItemB As ToolStripMenuItem
    Friend WithEvents _secondMenuItemC As ToolStripMenuItem
    Friend WithEvents _secondMenuItemD As ToolStripMenuItem
    Friend WithEvents _toolStripMenuItem As ToolStripMenuItem
    Friend WithEvents _toolStrip As ToolStrip
    Friend WithEvents _toolStripButton As ToolStripButton
    Friend WithEvents _toolStripSplitButton As ToolStripSplitButton
    Friend WithEvents _toolStripMenuItemA As ToolStripMenuItem
    Friend WithEvents _toolStripMenuItemB As ToolStripMenuItem
    Friend WithEvents _toolStripButtonB As ToolStripButton
    Friend WithEvents _countUpDown As NumericUpDown

    Private _rowIndex As Integer
    Private _indexB, _columnIndex As Integer


    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so the managed components
            ' are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
