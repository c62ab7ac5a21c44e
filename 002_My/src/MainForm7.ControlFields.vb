' Declares the control fields of a Windows Forms main form: menus and context menus, text boxes,
' labels, buttons, radio buttons, combo boxes, grids, tabs, panels, a picture box, an open-file
' dialog and an image list. Every field is declared WithEvents, so any method of the class can
' attach to that control's events with a Handles clause. Assigning a new object to a field moves
' those handlers to the new object. The declarations create no instances, so each field stays
' Nothing until something assigns it.
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

#Region "INITIALIZE"

    Friend WithEvents MainContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The class is Friend, so a Public member can be reached only where the class can, inside the
    ''' same assembly. Public and Friend fields here therefore have the same reach.
    ''' </summary>
    Public WithEvents ItemList As System.Windows.Forms.ListBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadio As System.Windows.Forms.RadioButton
    Public WithEvents SaveButton As System.Windows.Forms.Button
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Public WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Public WithEvents BrowseButton As System.Windows.Forms.Button
    Public WithEvents PathTextBox As System.Windows.Forms.TextBox
    Public WithEvents PatternTextBox As System.Windows.Forms.TextBox
    Public WithEvents RunButton As System.Windows.Forms.Button
    Public WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Public WithEvents ClearButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The inherited Form has a CancelButton property, so the numeric suffix keeps this field from
    ''' shadowing it.
    ''' </summary>
    Public WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CloseButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The control's Value is a Decimal kept within its Minimum and Maximum, so a caller wanting an
    ''' Integer must convert it.
    ''' </summary>
    Friend WithEvents CountUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Public WithEvents ResetButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The dialog's FileName is meaningful only after ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents ImportDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SortComboBox As System.Windows.Forms.ComboBox
    Public WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Public WithEvents VersionLabel As System.Windows.Forms.Label
    Public WithEvents SubmitButton As System.Windows.Forms.Button
    Public WithEvents BackButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A TabPage can have only one parent, so each of the tab pages below can appear in this
    ''' TabControl and nowhere else at the same time.
    ''' </summary>
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents MainGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    Friend WithEvents PreviewGrid As System.Windows.Forms.DataGridView
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents NodeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The inherited Form has a Boolean HelpButton property; this field shadows it by name, so
    ''' inside the class HelpButton means this Button and the form's setting needs
    ''' MyBase.HelpButton.
    ''' </summary>
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents LogTab As System.Windows.Forms.TabPage
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Public WithEvents DefaultsButton As System.Windows.Forms.Button
#End Region

End Class
