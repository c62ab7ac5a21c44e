' Holds a designer-generated form's control fields, a few private state fields, and Friend
' accessors that hand selected controls to other code. The constructor builds the controls, and
' Dispose releases the component container before the base form. Each Get function returns the
' live control instance held in its field, so callers that change it change what the form shows.
' SetItemListView replaces the field behind GetItemListView.
Imports System
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Drawing.Imaging

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class MainForm5
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new instance to one moves any
    ''' Handles-bound event handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_OpenFolderLanguages_2 As Button
    Friend WithEvents cmd_new As Button
    Friend WithEvents cmd_delete As Button
    Friend WithEvents lst_Dictionaries As ListBox
    Friend WithEvents cmd_SaveAndClose As Button
    Friend WithEvents dlg_SaveFileDialog As SaveFileDialog
    Friend WithEvents fontDialog1 As FontDialog
    Friend WithEvents colorDialog1 As ColorDialog
    Friend WithEvents dlg_OpenFileDialog As OpenFileDialog
    Friend WithEvents dlg_PrintDialog As PrintDialog
    Friend WithEvents ListView1 As ListView
    Friend WithEvents lblHelp As Label
    Friend WithEvents lblInfo1 As Label
    Friend WithEvents lblInfo2 As Label
    Friend WithEvents lblInfo3 As Label
    Friend WithEvents lblInfo4 As Label
    Friend WithEvents lbl6 As Label
    Friend WithEvents rdo_Place2 As RadioButton
    Friend WithEvents rdo_Place1 As RadioButton
    Friend WithEvents cmd_LoadExcel As Button
    Friend WithEvents cmd_ExportExcel As Button
    Friend WithEvents lbl9 As Button
    Friend WithEvents lbl8 As RadioButton
    Friend WithEvents lbl7 As GroupBox
    Friend WithEvents chk_Doc As RadioButton
    Friend WithEvents cmd_reset As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmd_min As Label
    Friend WithEvents cmd_max As Label
    Friend WithEvents PicBox_Tab_Doc2 As PictureBox
    Friend WithEvents PicBox_Tab_Doc1 As PictureBox
    Friend WithEvents PicBox_Tab_Skl As PictureBox
    Friend WithEvents PicBox_Tab_Str As PictureBox
    Friend WithEvents poctangle1 As PictureBox
    Friend WithEvents poctangle2 As PictureBox
    Friend WithEvents pic_Map As GroupBox
    Friend WithEvents rdo_DocSmaller As Label
    Friend WithEvents cmd_help As Button
    Friend WithEvents trackBar1 As TrackBar
    Friend WithEvents rdo_DocLager As Label
    Friend WithEvents grp_Doc As Label
    Friend WithEvents poctangle3 As PictureBox
    Friend WithEvents poctangle4 As PictureBox
    Friend WithEvents pic_Files As PictureBox
    Friend WithEvents lblLabels As Label
    Friend WithEvents cmd_info As RadioButton

    ''' <summary>
    ''' Only _isBusy and _inDialog are given explicit starting values. The rest start at their type
    ''' defaults: zero for the numbers and Nothing for the strings and the page array.
    ''' </summary>
    Private _rowIndex As Integer
    Private _zoomLevel As Short
    Private _currentPath As String
    Private _currentName As String
    Private _pageNumbers As Integer()
    Private _isBusy As Boolean = False
    Private _inDialog As Boolean = False

    ''' <summary>
    ''' Until InitializeComponent assigns the control fields, they are Nothing, so the accessors
    ''' below return usable controls only after construction.
    ''' </summary>
    Public Sub New()
        ' Costruttore.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' disposing is False when called from a finalizer, so managed components are released
            ' only on an explicit Dispose. The Nothing check covers a form that never created a
            ' container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend Function GetItemListBox() As ListBox
        Return lst_Dictionaries
    End Function
    Friend Function GetItemListView() As ListView
        Return ListView1
    End Function
    Friend Function GetTitleLabel() As Label
        Return lblHelp
    End Function
    Friend Function GetOpacityTrackBar() As TrackBar
        Return trackBar1
    End Function
    ''' <summary>
    ''' Returns cmd_new, not cmd_SaveAndClose.
    ''' </summary>
    Friend Function GetSaveButton() As Button
        Return cmd_new
    End Function
    ''' <summary>
    ''' The ordinal accessors return, in order, rdo_Place2, rdo_Place1, lbl8, chk_Doc and cmd_reset.
    ''' GetDefaultRadioButton returns cmd_info.
    ''' </summary>
    Friend Function GetFirstRadioButton() As RadioButton
        Return rdo_Place2
    End Function
    Friend Function GetSecondRadioButton() As RadioButton
        Return rdo_Place1
    End Function
    Friend Function GetThirdRadioButton() As RadioButton
        Return lbl8
    End Function
    Friend Function GetFourthRadioButton() As RadioButton
        Return chk_Doc
    End Function
    Friend Function GetFifthRadioButton() As RadioButton
        Return cmd_reset
    End Function
    Friend Function GetDefaultRadioButton() As RadioButton
        Return cmd_info
    End Function
    ''' <summary>
    ''' Only swaps the field. The new list view is not added to the form's Controls here, and the
    ''' old one stays wherever it already is.
    ''' </summary>
    Friend Sub SetItemListView(ByVal value As ListView)
        ListView1 = value
    End Sub

End Class
