<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinestra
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
        Me.butReady = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.butCha_Ran = New System.Windows.Forms.Button()
        Me.cmdPar = New System.Windows.Forms.Button()
        Me.butword_free_association = New System.Windows.Forms.Button()
        Me.butTri = New System.Windows.Forms.Button()
        Me.butComparative_Lexicon_Occurrences = New System.Windows.Forms.Button()
        Me.butThesaurus = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'butReady
        '
        Me.butReady.Location = New System.Drawing.Point(12, 12)
        Me.butReady.Name = "butReady"
        Me.butReady.Size = New System.Drawing.Size(360, 23)
        Me.butReady.TabIndex = 0
        Me.butReady.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(12, 41)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(360, 23)
        Me.butCancel.TabIndex = 1
        Me.butCancel.Text = "butCancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butCha_Ran
        '
        Me.butCha_Ran.Location = New System.Drawing.Point(12, 70)
        Me.butCha_Ran.Name = "butCha_Ran"
        Me.butCha_Ran.Size = New System.Drawing.Size(360, 23)
        Me.butCha_Ran.TabIndex = 2
        Me.butCha_Ran.Text = "butCha_Ran"
        Me.butCha_Ran.UseVisualStyleBackColor = True
        '
        'cmdPar
        '
        Me.cmdPar.Location = New System.Drawing.Point(12, 99)
        Me.cmdPar.Name = "cmdPar"
        Me.cmdPar.Size = New System.Drawing.Size(360, 23)
        Me.cmdPar.TabIndex = 3
        Me.cmdPar.Text = "cmdPar"
        Me.cmdPar.UseVisualStyleBackColor = True
        '
        'butword_free_association
        '
        Me.butword_free_association.Location = New System.Drawing.Point(12, 128)
        Me.butword_free_association.Name = "butword_free_association"
        Me.butword_free_association.Size = New System.Drawing.Size(360, 23)
        Me.butword_free_association.TabIndex = 4
        Me.butword_free_association.Text = "butword_free_association"
        Me.butword_free_association.UseVisualStyleBackColor = True
        '
        'butTri
        '
        Me.butTri.Location = New System.Drawing.Point(12, 157)
        Me.butTri.Name = "butTri"
        Me.butTri.Size = New System.Drawing.Size(360, 23)
        Me.butTri.TabIndex = 5
        Me.butTri.Text = "butTri"
        Me.butTri.UseVisualStyleBackColor = True
        '
        'butComparative_Lexicon_Occurrences
        '
        Me.butComparative_Lexicon_Occurrences.Location = New System.Drawing.Point(12, 186)
        Me.butComparative_Lexicon_Occurrences.Name = "butComparative_Lexicon_Occurrences"
        Me.butComparative_Lexicon_Occurrences.Size = New System.Drawing.Size(360, 23)
        Me.butComparative_Lexicon_Occurrences.TabIndex = 6
        Me.butComparative_Lexicon_Occurrences.Text = "butComparative_Lexicon_Occurrences"
        Me.butComparative_Lexicon_Occurrences.UseVisualStyleBackColor = True
        '
        'butThesaurus
        '
        Me.butThesaurus.Location = New System.Drawing.Point(12, 215)
        Me.butThesaurus.Name = "butThesaurus"
        Me.butThesaurus.Size = New System.Drawing.Size(360, 23)
        Me.butThesaurus.TabIndex = 7
        Me.butThesaurus.Text = "butThesaurus"
        Me.butThesaurus.UseVisualStyleBackColor = True
        '
        'frmFinestra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 250)
        Me.Controls.Add(Me.butReady)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butCha_Ran)
        Me.Controls.Add(Me.cmdPar)
        Me.Controls.Add(Me.butword_free_association)
        Me.Controls.Add(Me.butTri)
        Me.Controls.Add(Me.butComparative_Lexicon_Occurrences)
        Me.Controls.Add(Me.butThesaurus)
        Me.Name = "frmFinestra"
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butReady As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butCha_Ran As System.Windows.Forms.Button
    Friend WithEvents cmdPar As System.Windows.Forms.Button
    Friend WithEvents butword_free_association As System.Windows.Forms.Button
    Friend WithEvents butTri As System.Windows.Forms.Button
    Friend WithEvents butComparative_Lexicon_Occurrences As System.Windows.Forms.Button
    Friend WithEvents butThesaurus As System.Windows.Forms.Button
End Class
