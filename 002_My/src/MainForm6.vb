' Declares the fields of a Windows Forms form: ProEssentials chart controls, standard buttons,
' combo boxes, group boxes, panels and dialogs, a tool strip with its items, and a Nevron button
' with gallery items and an image list. Every field is declared WithEvents, so a method of this
' partial class can name the field in a Handles clause. That handler follows whichever object is
' currently assigned to the field. No field is assigned here, so each stays Nothing until other
' code in the class sets it.
Imports Gigasoft.ProEssentials

Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    Public WithEvents chartGroup As GroupBox
    Public WithEvents exportButton As Button
    Public WithEvents printButton As Button
    Public WithEvents copyButton As Button
    Public WithEvents saveButton As Button
    Public WithEvents titleTextBox As TextBox
    Public WithEvents browseButton As Button
    Public WithEvents hintToolTip As ToolTip
    Public WithEvents chartTypeCombo As ComboBox
    Public WithEvents zoomInButton As Button
    Public WithEvents zoomOutButton As Button
    Public WithEvents resetButton As Button
    ''' <summary>
    ''' These chart fields and legendChart are Friend, unlike the Public buttons and combos, so only
    ''' code in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents proChart As Pego
    Friend WithEvents chart3D As Pe3do
    Friend WithEvents secondaryChart As Pesgo
    Public WithEvents iconList As ImageList
    Public WithEvents printDialog As PrintDialog
    Public WithEvents colorDialog As ColorDialog
    ''' <summary>
    ''' Timer is not qualified, so its type comes from the project-level imports, because this file
    ''' imports only the ProEssentials namespace.
    ''' </summary>
    Public WithEvents refreshTimer As Timer
    Public WithEvents fontSizeCombo As ComboBox
    Public WithEvents openFileDialog As OpenFileDialog
    Public WithEvents saveFileDialog As SaveFileDialog
    Public WithEvents fontDialog As FontDialog
    Public WithEvents lineStyleCombo As ComboBox
    Public WithEvents styleGroup As GroupBox
    Public WithEvents optionCombo As ComboBox
    Public WithEvents dataGroup As GroupBox
    Public WithEvents dataSourceCombo As ComboBox
    Public WithEvents legendGroup As GroupBox
    Friend WithEvents legendChart As Pepco
    Friend WithEvents leftPanel As Panel
    Friend WithEvents centerPanel As Panel
    Friend WithEvents rightPanel As Panel
    Public WithEvents applyButton As Button
    Public WithEvents cancelButton As Button
    Public WithEvents layoutGroup As GroupBox
    Public WithEvents layoutCombo As ComboBox
    Public WithEvents statusLabel As Label
    Public WithEvents auxiliaryButton As Button
    Public WithEvents redoButton As Button
    Friend WithEvents mainToolStrip As ToolStrip
    Friend WithEvents newToolButton As ToolStripButton
    Friend WithEvents openSplitButton As ToolStripSplitButton
    Friend WithEvents fileMenuItem As ToolStripMenuItem
    Friend WithEvents viewMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' The class is NotInheritable, so no derived class can exist, and Protected access here limits
    ''' use to this class alone.
    ''' </summary>
    Protected WithEvents searchTextBox As ToolStripTextBox
    Friend WithEvents helpToolButton As ToolStripButton
    ''' <summary>
    ''' This is the only Private field, so only members of this class can refer to it or handle its
    ''' events.
    ''' </summary>
    Private WithEvents galleryButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents galleryImages As ImageList
    ''' <summary>
    ''' Each item has its own WithEvents field, so each can be handled separately; galleryItem012
    ''' has the same type as the others.
    ''' </summary>
    Friend WithEvents galleryItem01 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem02 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem03 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem04 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem05 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem06 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem07 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem08 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem09 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem10 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem11 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem12 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem13 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem14 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem15 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem012 As Nevron.UI.WinForm.Controls.NGalleryItem

End Class
