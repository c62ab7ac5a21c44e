' Holds the controls of a Windows Forms dialog as fields: group boxes, radio buttons, labels, a
' text box, a picture box, buttons, a numeric up-down and a tooltip provider. Each field is
' declared WithEvents, so any method of the class with a Handles clause naming it stays attached
' to whatever control the field currently holds, and assigning a new control moves those handlers
' to it. Until a control is assigned, a field holds Nothing, and touching its members then throws
' a NullReferenceException. Most fields are Public and a few are Friend, so code outside the form
' can read and change these controls directly. The class is NotInheritable, so no subclass can add
' to or override this set of controls.
Partial Friend NotInheritable Class OptionsForm5
    Inherits Form

    Friend WithEvents Section01 As GroupBox
    Public WithEvents InputBox As TextBox
    Public WithEvents Caption01 As Label
    Public WithEvents Caption02 As Label
    Public WithEvents Caption03 As Label
    Public WithEvents Caption04 As Label
    Public WithEvents Caption45 As Label
    Public WithEvents Caption06 As Label
    Public WithEvents Caption07 As Label
    Public WithEvents FileNameBox As Label
    Public WithEvents Caption09 As Label
    Public WithEvents Caption10 As Label
    Public WithEvents Caption11 As Label
    Public WithEvents Caption12 As Label
    Public WithEvents Option01 As RadioButton
    Public WithEvents Option02 As RadioButton
    Public WithEvents Caption13 As Label
    Public WithEvents Caption14 As Label
    Public WithEvents Preview As PictureBox
    Public WithEvents Action01 As Button
    Public WithEvents Action02 As Button
    Public WithEvents Action03 As Button
    Public WithEvents Section02 As GroupBox
    Public WithEvents DropOutOption As RadioButton
    Public WithEvents Option04 As RadioButton
    Public WithEvents Option05 As RadioButton
    Public WithEvents Caption15 As Label
    Public WithEvents Caption16 As Label
    Public WithEvents Caption17 As Label
    Public WithEvents Caption18 As Label
    Public WithEvents Section03 As GroupBox
    Public WithEvents Option06 As RadioButton
    Public WithEvents WordsOption As RadioButton
    Public WithEvents Option08 As RadioButton
    Public WithEvents Caption46 As Label
    Public WithEvents Caption20 As Label
    Public WithEvents Caption21 As Label
    Public WithEvents WordsCaption As Label
    Public WithEvents Section04 As GroupBox
    Public WithEvents ThirdSizeOption As RadioButton
    Public WithEvents SecondSizeOption As RadioButton
    Public WithEvents Option11 As RadioButton
    Public WithEvents Caption23 As Label
    Public WithEvents Caption24 As Label
    Public WithEvents SecondSizeCaption As Label
    Public WithEvents Caption26 As Label
    Public WithEvents Section05 As GroupBox
    Public WithEvents Option12 As RadioButton
    Public WithEvents Option13 As RadioButton
    Public WithEvents Caption27 As Label
    Public WithEvents Caption28 As Label
    Public WithEvents Caption29 As Label
    Public WithEvents Caption30 As Label
    Public WithEvents Caption31 As Label
    Friend WithEvents HintProvider As ToolTip
    Friend WithEvents Section06 As GroupBox
    Public WithEvents Section07 As GroupBox
    Public WithEvents Option14 As RadioButton
    Public WithEvents Option15 As RadioButton
    Public WithEvents Caption32 As Label
    Public WithEvents Caption33 As Label
    Public WithEvents Section08 As GroupBox
    Public WithEvents Caption34 As Label
    Public WithEvents Caption35 As Label
    Friend WithEvents Amount As NumericUpDown
    Public WithEvents Caption36 As Label
    Public WithEvents Caption37 As Label
    Public WithEvents FilterOption As RadioButton
    Public WithEvents Option17 As RadioButton
    Public WithEvents Caption38 As Label
    Public WithEvents Option18 As RadioButton
    Public WithEvents Caption39 As Label
    Public WithEvents Action04 As Button
    Public WithEvents Caption40 As Label
    Public WithEvents Caption41 As Label
    Public WithEvents Caption42 As Label
    Public WithEvents Action05 As Button
    Public WithEvents Action06 As Button
End Class
