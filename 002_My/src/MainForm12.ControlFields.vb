' Declares the form's controls as public WithEvents fields, so that handlers written with Handles
' clauses in the class can bind to them. No field is given an instance here, so each one stays
' Nothing until some code assigns a control, and reading a member before that throws
' NullReferenceException. Because the class is Partial and inherits Form, these declarations merge
' with any other Partial parts into a single form type.
Partial Class MainForm12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new TextBox to a WithEvents field moves any Handles-bound handlers from the old
    ''' control to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Public WithEvents _searchBox As System.Windows.Forms.TextBox
    Public WithEvents _addButton As System.Windows.Forms.Button
    Public WithEvents _editButton As System.Windows.Forms.Button
    Public WithEvents _deleteButton As System.Windows.Forms.Button
    Public WithEvents _refreshButton As System.Windows.Forms.Button
    Public WithEvents _closeButton As System.Windows.Forms.Button
    Public WithEvents _okButton As System.Windows.Forms.Button
    Public WithEvents _cancelButton As System.Windows.Forms.Button
    Public WithEvents _applyButton As System.Windows.Forms.Button
    Public WithEvents _helpButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Declaring a GroupBox field does not place any control inside it; a control is only contained
    ''' once it is added to the group box's Controls collection.
    ''' </summary>
    Public WithEvents _groupBoxSource As System.Windows.Forms.GroupBox
    Public WithEvents _comboSource As System.Windows.Forms.ComboBox
    Public WithEvents _groupBoxTarget As System.Windows.Forms.GroupBox
    Public WithEvents _comboTarget As System.Windows.Forms.ComboBox
    Public WithEvents _moveUpButton As System.Windows.Forms.Button
    Public WithEvents _moveDownButton As System.Windows.Forms.Button
    Public WithEvents _browseButton As System.Windows.Forms.Button
    Public WithEvents _connectButton As System.Windows.Forms.Button
    Public WithEvents _disconnectButton As System.Windows.Forms.Button
    Public WithEvents _startButton As System.Windows.Forms.Button
    Public WithEvents _stopButton As System.Windows.Forms.Button
    Public WithEvents _pauseButton As System.Windows.Forms.Button
    Public WithEvents _resumeButton As System.Windows.Forms.Button
    Public WithEvents _refreshStatesButton As System.Windows.Forms.Button
    Public WithEvents _groupBoxOptions As System.Windows.Forms.GroupBox
    Public WithEvents _sortButton As System.Windows.Forms.Button
    Public WithEvents _filterButton As System.Windows.Forms.Button
    Public WithEvents _comboFilter As System.Windows.Forms.ComboBox
    Public WithEvents _groupBoxColumns As System.Windows.Forms.GroupBox
    Public WithEvents _selectAllButton As System.Windows.Forms.Button
    Public WithEvents _clearSelectionButton As System.Windows.Forms.Button
    Public WithEvents _upButton As System.Windows.Forms.Button
    Public WithEvents _downButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons only exclude one another when they share a parent container and AutoCheck is
    ''' on, so the container each is added to decides which options form a group.
    ''' </summary>
    Public WithEvents _radioOptionOne As System.Windows.Forms.RadioButton
    Public WithEvents _radioOptionTwo As System.Windows.Forms.RadioButton
    Public WithEvents _labelTitle As System.Windows.Forms.Label
    Public WithEvents _labelDescription As System.Windows.Forms.Label
    Public WithEvents _labelStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' The field holds only a reference to the ListView; its rows and columns live in the control's
    ''' Items and Columns collections.
    ''' </summary>
    Public WithEvents _listViewItems As System.Windows.Forms.ListView
    Public WithEvents _labelName As System.Windows.Forms.Label
    Public WithEvents _labelValue As System.Windows.Forms.Label
    Public WithEvents _labelType As System.Windows.Forms.Label
    Public WithEvents _labelSize As System.Windows.Forms.Label
    Public WithEvents _groupBoxMode As System.Windows.Forms.GroupBox
    Public WithEvents _radioModeA As System.Windows.Forms.RadioButton
    Public WithEvents _radioModeB As System.Windows.Forms.RadioButton
    Public WithEvents _radioModeC As System.Windows.Forms.RadioButton
    Public WithEvents _labelMode As System.Windows.Forms.Label
    Public WithEvents _labelLimit As System.Windows.Forms.Label
    Public WithEvents _labelOwner As System.Windows.Forms.Label
    Public WithEvents _comboLimit As System.Windows.Forms.ComboBox
    Public WithEvents _browseFileButton As System.Windows.Forms.Button
    Public WithEvents _labelHint As System.Windows.Forms.Label
    Public WithEvents _labelNote As System.Windows.Forms.Label
    Public WithEvents _labelVersion As System.Windows.Forms.Label
    Public WithEvents _labelAuthor As System.Windows.Forms.Label
    ''' <summary>
    ''' Being Public, this field and the others can be read or replaced from outside the form, and a
    ''' replacement rebinds its event handlers just as an assignment inside the form would.
    ''' </summary>
    Public WithEvents _labelDate As System.Windows.Forms.Label
End Class
