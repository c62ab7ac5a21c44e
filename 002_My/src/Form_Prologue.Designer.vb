<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Prologue
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_subTitle = New System.Windows.Forms.Label()
        Me.TextBox_Alert = New System.Windows.Forms.TextBox()
        Me.TextBox_SubTitle_N_Words = New System.Windows.Forms.TextBox()
        Me.RadioButton_OpenForm = New System.Windows.Forms.RadioButton()
        Me.RadioButton_OpenGraph = New System.Windows.Forms.RadioButton()
        Me.CheckBox_NO_ShowPrologue = New System.Windows.Forms.CheckBox()
        Me.Button_Continue_NO_ShowPrologue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'Label_subTitle
        '
        Me.Label_subTitle.Location = New System.Drawing.Point(12, 41)
        Me.Label_subTitle.Name = "Label_subTitle"
        Me.Label_subTitle.Size = New System.Drawing.Size(360, 23)
        Me.Label_subTitle.TabIndex = 1
        '
        'TextBox_Alert
        '
        Me.TextBox_Alert.Location = New System.Drawing.Point(12, 70)
        Me.TextBox_Alert.Name = "TextBox_Alert"
        Me.TextBox_Alert.Size = New System.Drawing.Size(360, 20)
        Me.TextBox_Alert.TabIndex = 2
        '
        'TextBox_SubTitle_N_Words
        '
        Me.TextBox_SubTitle_N_Words.Location = New System.Drawing.Point(12, 96)
        Me.TextBox_SubTitle_N_Words.Name = "TextBox_SubTitle_N_Words"
        Me.TextBox_SubTitle_N_Words.Size = New System.Drawing.Size(360, 20)
        Me.TextBox_SubTitle_N_Words.TabIndex = 3
        '
        'RadioButton_OpenForm
        '
        Me.RadioButton_OpenForm.Location = New System.Drawing.Point(12, 122)
        Me.RadioButton_OpenForm.Name = "RadioButton_OpenForm"
        Me.RadioButton_OpenForm.Size = New System.Drawing.Size(360, 24)
        Me.RadioButton_OpenForm.TabIndex = 4
        Me.RadioButton_OpenForm.UseVisualStyleBackColor = True
        '
        'RadioButton_OpenGraph
        '
        Me.RadioButton_OpenGraph.Location = New System.Drawing.Point(12, 152)
        Me.RadioButton_OpenGraph.Name = "RadioButton_OpenGraph"
        Me.RadioButton_OpenGraph.Size = New System.Drawing.Size(360, 24)
        Me.RadioButton_OpenGraph.TabIndex = 5
        Me.RadioButton_OpenGraph.UseVisualStyleBackColor = True
        '
        'CheckBox_NO_ShowPrologue
        '
        Me.CheckBox_NO_ShowPrologue.Location = New System.Drawing.Point(12, 182)
        Me.CheckBox_NO_ShowPrologue.Name = "CheckBox_NO_ShowPrologue"
        Me.CheckBox_NO_ShowPrologue.Size = New System.Drawing.Size(360, 24)
        Me.CheckBox_NO_ShowPrologue.TabIndex = 6
        Me.CheckBox_NO_ShowPrologue.Text = "CheckBox_NO_ShowPrologue"
        Me.CheckBox_NO_ShowPrologue.UseVisualStyleBackColor = True
        '
        'Button_Continue_NO_ShowPrologue
        '
        Me.Button_Continue_NO_ShowPrologue.Location = New System.Drawing.Point(12, 212)
        Me.Button_Continue_NO_ShowPrologue.Name = "Button_Continue_NO_ShowPrologue"
        Me.Button_Continue_NO_ShowPrologue.Size = New System.Drawing.Size(360, 23)
        Me.Button_Continue_NO_ShowPrologue.TabIndex = 7
        Me.Button_Continue_NO_ShowPrologue.Text = "Button_Continue_NO_ShowPrologue"
        Me.Button_Continue_NO_ShowPrologue.UseVisualStyleBackColor = True
        '
        'Form_Prologue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 247)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_subTitle)
        Me.Controls.Add(Me.TextBox_Alert)
        Me.Controls.Add(Me.TextBox_SubTitle_N_Words)
        Me.Controls.Add(Me.RadioButton_OpenForm)
        Me.Controls.Add(Me.RadioButton_OpenGraph)
        Me.Controls.Add(Me.CheckBox_NO_ShowPrologue)
        Me.Controls.Add(Me.Button_Continue_NO_ShowPrologue)
        Me.Name = "Form_Prologue"
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_subTitle As System.Windows.Forms.Label
    Friend WithEvents TextBox_Alert As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SubTitle_N_Words As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_OpenForm As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_OpenGraph As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_NO_ShowPrologue As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Continue_NO_ShowPrologue As System.Windows.Forms.Button
End Class
