' Declares the designer half of a Windows Forms dialog: a sealed form visible only inside its
' assembly, whose group boxes, labels, radio buttons, buttons, a numeric up-down, a picture box
' and a tool tip are held as fields. The constructor runs InitializeComponent first, so the
' control fields are set before any other code of the form touches them. A few private fields hold
' text, an index, a path and a centering flag as state shared by the rest of the class. Dispose
' releases the component container and then hands off to the base form even if that release
' throws.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class OptionsForm5
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this partial class bind to these controls with Handles clauses;
    ''' assigning a new control to one of these fields moves those bindings to the new instance and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents _groupBox1 As GroupBox
    Friend WithEvents _textBox1 As TextBox
    Friend WithEvents _label1 As Label
    Friend WithEvents _label2 As Label
    Friend WithEvents _label3 As Label
    Friend WithEvents _label4 As Label
    Friend WithEvents _label5 As Label
    Friend WithEvents _label6 As Label
    Friend WithEvents _label7 As Label
    Friend WithEvents _label8 As Label
    Friend WithEvents _label9 As Label
    Friend WithEvents _label10 As Label
    Friend WithEvents _label11 As Label
    Friend WithEvents _label12 As Label
    Friend WithEvents _radioButton1 As RadioButton
    Friend WithEvents _radioButton2 As RadioButton
    Friend WithEvents _label13 As Label
    Friend WithEvents _label14 As Label
    Friend WithEvents _pictureBox1 As PictureBox
    Friend WithEvents _button1 As Button
    Friend WithEvents _button2 As Button
    Friend WithEvents _button3 As Button
    Friend WithEvents _groupBox2 As GroupBox
    Friend WithEvents _radioButton3 As RadioButton
    Friend WithEvents _radioButton4 As RadioButton
    Friend WithEvents _radioButton5 As RadioButton
    Friend WithEvents _label15 As Label
    Friend WithEvents _label16 As Label
    Friend WithEvents _label17 As Label
    Friend WithEvents _label18 As Label
    Friend WithEvents _groupBox3 As GroupBox
    Friend WithEvents _radioButton6 As RadioButton
    Friend WithEvents _radioButton7 As RadioButton
    Friend WithEvents _radioButton8 As RadioButton
    Friend WithEvents _label19 As Label
    Friend WithEvents _label20 As Label
    Friend WithEvents _label21 As Label
    Friend WithEvents _label22 As Label
    Friend WithEvents _groupBox4 As GroupBox
    Friend WithEvents _radioButton9 As RadioButton
    Friend WithEvents _radioButton10 As RadioButton
    Friend WithEvents _radioButton11 As RadioButton
    Friend WithEvents _label23 As Label
    Friend WithEvents _label24 As Label
    Friend WithEvents _label25 As Label
    Friend WithEvents _label26 As Label
    Friend WithEvents _groupBox5 As GroupBox
    Friend WithEvents _radioButton12 As RadioButton
    Friend WithEvents _radioButton13 As RadioButton
    Friend WithEvents _label27 As Label
    Friend WithEvents _label28 As Label
    Friend WithEvents _label29 As Label
    Friend WithEvents _label30 As Label
    Friend WithEvents _label31 As Label
    Friend WithEvents _toolTip1 As ToolTip
    Friend WithEvents _groupBox6 As GroupBox
    Friend WithEvents _groupBox7 As GroupBox
    Friend WithEvents _radioButton14 As RadioButton
    Friend WithEvents _radioButton15 As RadioButton
    Friend WithEvents _label32 As Label
    Friend WithEvents _label33 As Label
    Friend WithEvents _groupBox8 As GroupBox
    Friend WithEvents _label34 As Label
    Friend WithEvents _label35 As Label
    Friend WithEvents _numericUpDown1 As NumericUpDown
    Friend WithEvents _label36 As Label
    Friend WithEvents _label37 As Label
    Friend WithEvents _radioButton16 As RadioButton
    Friend WithEvents _radioButton17 As RadioButton
    Friend WithEvents _label38 As Label
    Friend WithEvents _radioButton18 As RadioButton
    Friend WithEvents _label39 As Label
    Friend WithEvents _button4 As Button
    Friend WithEvents _label40 As Label
    Friend WithEvents _label41 As Label
    Friend WithEvents _label42 As Label
    Friend WithEvents _button5 As Button
    Friend WithEvents _button6 As Button

#Region "VARIABILI LOCALI"
    ''' <summary>
    ''' Private state kept across calls; the Strings start as Nothing and the Integer as 0 until
    ''' assigned, so readers must not assume they hold values before the form sets them.
    ''' </summary>
    Private _storedText As String
    Private _storedIndex As Integer
    Private _storedLabelText As String
    Private _savePath As String
    ''' <summary>
    ''' Initialized explicitly to False, the same as the Boolean default, so the form starts with
    ''' this flag off.
    ''' </summary>
    Private _centerOnLoad As Boolean = False
#End Region

#Region "FORM - VISUALIZZA FINESTRA: MW_OPEN"

    ''' <summary>
    ''' Any setup that reads or changes controls must come after InitializeComponent, since the
    ''' control fields are Nothing until it runs.
    ''' </summary>
    Public Sub New()
        'Avvia il DESIGNER
        InitializeComponent()
    End Sub

#End Region

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only when disposing is True; the finalizer path passes
            ' False and must not touch other objects. The Nothing check covers a form whose
            ' container was never assigned.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its window handle and base
            ' resources even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
