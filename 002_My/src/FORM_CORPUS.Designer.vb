<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FORM_CORPUS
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
        Me.LabelFrom_title_LEMMA = New System.Windows.Forms.Label()
        Me.LabelPeriod_title = New System.Windows.Forms.Label()
        Me.LabelInfo1 = New System.Windows.Forms.Label()
        Me.LabelInfo2 = New System.Windows.Forms.Label()
        Me.LabelInfo3 = New System.Windows.Forms.Label()
        Me.LabelInfo4 = New System.Windows.Forms.Label()
        Me.LabelInfo5 = New System.Windows.Forms.Label()
        Me.LabelTo_title_Item = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelFrom_title_LEMMA
        '
        Me.LabelFrom_title_LEMMA.Location = New System.Drawing.Point(12, 12)
        Me.LabelFrom_title_LEMMA.Name = "LabelFrom_title_LEMMA"
        Me.LabelFrom_title_LEMMA.Size = New System.Drawing.Size(360, 23)
        Me.LabelFrom_title_LEMMA.TabIndex = 0
        Me.LabelFrom_title_LEMMA.Text = "LabelFrom_title_LEMMA"
        '
        'LabelPeriod_title
        '
        Me.LabelPeriod_title.Location = New System.Drawing.Point(12, 41)
        Me.LabelPeriod_title.Name = "LabelPeriod_title"
        Me.LabelPeriod_title.Size = New System.Drawing.Size(360, 23)
        Me.LabelPeriod_title.TabIndex = 1
        '
        'LabelInfo1
        '
        Me.LabelInfo1.Location = New System.Drawing.Point(12, 70)
        Me.LabelInfo1.Name = "LabelInfo1"
        Me.LabelInfo1.Size = New System.Drawing.Size(360, 23)
        Me.LabelInfo1.TabIndex = 2
        Me.LabelInfo1.Text = "LabelInfo1"
        '
        'LabelInfo2
        '
        Me.LabelInfo2.Location = New System.Drawing.Point(12, 99)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(360, 23)
        Me.LabelInfo2.TabIndex = 3
        Me.LabelInfo2.Text = "LabelInfo2"
        '
        'LabelInfo3
        '
        Me.LabelInfo3.Location = New System.Drawing.Point(12, 128)
        Me.LabelInfo3.Name = "LabelInfo3"
        Me.LabelInfo3.Size = New System.Drawing.Size(360, 23)
        Me.LabelInfo3.TabIndex = 4
        Me.LabelInfo3.Text = "LabelInfo3"
        '
        'LabelInfo4
        '
        Me.LabelInfo4.Location = New System.Drawing.Point(12, 157)
        Me.LabelInfo4.Name = "LabelInfo4"
        Me.LabelInfo4.Size = New System.Drawing.Size(360, 23)
        Me.LabelInfo4.TabIndex = 5
        Me.LabelInfo4.Text = "LabelInfo4"
        '
        'LabelInfo5
        '
        Me.LabelInfo5.Location = New System.Drawing.Point(12, 186)
        Me.LabelInfo5.Name = "LabelInfo5"
        Me.LabelInfo5.Size = New System.Drawing.Size(360, 23)
        Me.LabelInfo5.TabIndex = 6
        Me.LabelInfo5.Text = "LabelInfo5"
        '
        'LabelTo_title_Item
        '
        Me.LabelTo_title_Item.Location = New System.Drawing.Point(12, 215)
        Me.LabelTo_title_Item.Name = "LabelTo_title_Item"
        Me.LabelTo_title_Item.Size = New System.Drawing.Size(360, 23)
        Me.LabelTo_title_Item.TabIndex = 7
        Me.LabelTo_title_Item.Text = "LabelTo_title_Item"
        '
        'FORM_CORPUS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 250)
        Me.Controls.Add(Me.LabelFrom_title_LEMMA)
        Me.Controls.Add(Me.LabelPeriod_title)
        Me.Controls.Add(Me.LabelInfo1)
        Me.Controls.Add(Me.LabelInfo2)
        Me.Controls.Add(Me.LabelInfo3)
        Me.Controls.Add(Me.LabelInfo4)
        Me.Controls.Add(Me.LabelInfo5)
        Me.Controls.Add(Me.LabelTo_title_Item)
        Me.Name = "FORM_CORPUS"
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelFrom_title_LEMMA As System.Windows.Forms.Label
    Friend WithEvents LabelPeriod_title As System.Windows.Forms.Label
    Friend WithEvents LabelInfo1 As System.Windows.Forms.Label
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label
    Friend WithEvents LabelInfo3 As System.Windows.Forms.Label
    Friend WithEvents LabelInfo4 As System.Windows.Forms.Label
    Friend WithEvents LabelInfo5 As System.Windows.Forms.Label
    Friend WithEvents LabelTo_title_Item As System.Windows.Forms.Label
End Class
