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
    ''' Because these fields are declared WithEvents, Handles clauses bind to them, and assigning a
    ''' new control to one moves its handlers onto that control.
    ''' </summary>
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _buttonOpen As Button
    Friend WithEvents _buttonSave As Button
    Friend WithEvents _buttonPrint As Button
    Friend WithEvents _itemListBox As ListBox
    Friend WithEvents _buttonClose As Button
    Friend WithEvents _saveFileDialog As SaveFileDialog
    Friend WithEvents _fontDialog As FontDialog
    Friend WithEvents _colorDialog As ColorDialog
    Friend WithEvents _openFileDialog As OpenFileDialog
    Friend WithEvents _printDialog As PrintDialog
    Friend WithEvents _itemListView As ListView
    Friend WithEvents _labelTitle As Label
    Friend WithEvents _labelSize As Label
    Friend WithEvents _labelColor As Label
    Friend WithEvents _hintLabel As Label
    Friend WithEvents _labelStatus As Label
    Friend WithEvents _captionLabel As Label
    Friend WithEvents _firstRadioButton As RadioButton
    Friend WithEvents _radioOptionB As RadioButton
    Friend WithEvents _addButton As Button
    Friend WithEvents _buttonReset As Button
    Friend WithEvents _browseButton As Button
    Friend WithEvents _radioOptionC As RadioButton
    Friend WithEvents _groupBoxMode As GroupBox
    Friend WithEvents _fourthRadioButton As RadioButton
    Friend WithEvents _fifthRadioButton As RadioButton
    Friend WithEvents _firstLabel As Label
    Friend WithEvents _labelModeTwo As Label
    Friend WithEvents _labelModeThree As Label
    Friend WithEvents _fourthLabel As Label
    Friend WithEvents _fifthLabel As Label
    Friend WithEvents _firstPictureBox As PictureBox
    Friend WithEvents _pictureBoxTwo As PictureBox
    Friend WithEvents _pictureBoxThree As PictureBox
    Friend WithEvents _fourthPictureBox As PictureBox
    Friend WithEvents _fifthPictureBox As PictureBox
    Friend WithEvents _pictureBoxSix As PictureBox
    Friend WithEvents _groupBoxPreview As GroupBox
    Friend WithEvents _labelPreview As Label
    Friend WithEvents _applyButton As Button
    Friend WithEvents _opacityTrackBar As TrackBar
    Friend WithEvents _labelOpacity As Label
    Friend WithEvents _labelZoomTitle As Label
    Friend WithEvents _logoPictureBox As PictureBox
    Friend WithEvents _iconPictureBox As PictureBox
    Friend WithEvents _pictureBoxBanner As PictureBox
    Friend WithEvents _footerLabel As Label
    Friend WithEvents _defaultRadioButton As RadioButton

    Private _rowIndex As Integer
    Private _zoomLevel As Short
    Private _currentPath As String
    Private _currentName As String
    Private _pageNumbers As Integer()
    Private _isBusy As Boolean = False
    Private _inDialog As Boolean = False

    ''' <summary>
    ''' All control fields stay Nothing until InitializeComponent runs, so nothing may use them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        ' Costruttore.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base disposal run even if disposing the component container
        ' throws, so the window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the container is only disposed on an explicit
            ' Dispose. It stays Nothing if the designer registered no components.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs last, so base cleanup comes after the owned components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
