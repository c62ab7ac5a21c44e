' Holds the form's controls, dialogs and components as WithEvents fields, so handler methods in
' this partial class can attach to them with Handles clauses, and exposes one gallery item through
' a read-only property.
Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are Public WithEvents, any code in the assembly can assign a new
    ''' control, and Handles clauses then move from the old object to the new one.
    ''' </summary>
    Public WithEvents _inputTextBox As TextBox
    Public WithEvents _toolTip As ToolTip
    Public WithEvents _stopButton As Button
    Public WithEvents _browseButton As Button
    Public WithEvents _iconImageList As ImageList
    Public WithEvents _printDialog As PrintDialog
    Public WithEvents _colorDialog As ColorDialog
    Public WithEvents _refreshTimer As Timer
    Public WithEvents _chartTypeComboBox As ComboBox
    Public WithEvents _openFileDialog As OpenFileDialog
    Public WithEvents _saveFileDialog As SaveFileDialog
    Public WithEvents _fontDialog As FontDialog
    Public WithEvents _seriesComboBox As ComboBox
    Public WithEvents _optionsGroupBox As GroupBox
    Public WithEvents _axisComboBox As ComboBox
    Public WithEvents _displayGroupBox As GroupBox
    Public WithEvents _paletteComboBox As ComboBox
    Public WithEvents _paletteGroupBox As GroupBox
    Public WithEvents _captionLabel As Label
    Public WithEvents _valueLabel As Label
    Public WithEvents _resetButton As Button
    Public WithEvents _notesRichTextBox As RichTextBox
    Public WithEvents _descriptionLabel As Label
    Public WithEvents _previewPictureBox As PictureBox
    Public WithEvents _thumbnailPictureBox As PictureBox
    Public WithEvents _dataGroupBox As GroupBox
    Public WithEvents _addRowButton As Button
    Public WithEvents _removeRowButton As Button
    Public WithEvents _importButton As Button
    ''' <summary>
    ''' Protected in a NotInheritable class leaves this field reachable only from within the class
    ''' itself.
    ''' </summary>
    Protected WithEvents _searchToolStripTextBox As ToolStripTextBox
    Public WithEvents _searchGroupBox As GroupBox
    Public WithEvents _searchComboBox As ComboBox
    Public WithEvents _searchButton As Button
    Public WithEvents _filterComboBox As ComboBox
    ''' <summary>
    ''' Private, unlike its neighbours, so only this class can replace the themed button.
    ''' </summary>
    Private WithEvents _themeButton As Nevron.UI.WinForm.Controls.NButton

    ''' <summary>
    ''' Has no setter, so callers cannot assign a different item through this property; it returns
    ''' GalleryItem1 itself.
    ''' </summary>
    Friend ReadOnly Property SetGalleryItem1 As Nevron.UI.WinForm.Controls.NGalleryItem
        Get
            Return GalleryItem1
        End Get
    End Property

End Class
