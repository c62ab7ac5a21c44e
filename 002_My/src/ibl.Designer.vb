<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ibl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FormsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivationFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartForm3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartForm4MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartForm5MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChoiceDialog2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChoiceFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntryListFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GaugeFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntervalSettingsFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemManagerFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSelectionFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm5MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm7MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm8MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm10MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm12MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm15MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainForm16MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeSelectDialogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsDialog4MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsForm2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsForm3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsForm4MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsForm5MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureSelectionFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecordExportFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsDialogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsDialog2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableExportFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.__ne00ee87de00407116547732c = New System.Windows.Forms.Label()
        Me.__n5df457f46ef58dfd2a834273 = New System.Windows.Forms.Label()
        Me.__ncd160f97845753cc27aa0fb2 = New System.Windows.Forms.Label()
        Me.__n0ef121aa8a3e95956a18cf76 = New System.Windows.Forms.Label()
        Me.__nc53c7f0869c70fc9317787e8 = New System.Windows.Forms.Label()
        Me.__n510bb664ac354b003ba88b1c = New System.Windows.Forms.Label()
        Me.__n241836d39c4db21b724c5e18 = New System.Windows.Forms.Label()
        Me.__n81788ce652c26a05285a18ee = New System.Windows.Forms.PictureBox()
        Me.__n3c356e1ea1a945b77bd59e10 = New System.Windows.Forms.Panel()
        Me.__nfa98b5ea104817bce621c2b3 = New System.Windows.Forms.Panel()
        Me.__n9ba6eadb44bc0cf69e7a2d87 = New System.Windows.Forms.Panel()
        Me.__n1407a34ca33ba5313cd4d7c0 = New System.Windows.Forms.Panel()
        Me.__n167b1ac0af953470f1377b7d = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CurrentTextLabel = New System.Windows.Forms.Label()
        Me.ActiveStateLabel = New System.Windows.Forms.Label()
        Me.FilterTextBox = New System.Windows.Forms.TextBox()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.FirstActionButton = New System.Windows.Forms.Button()
        Me.SecondActionButton = New System.Windows.Forms.Button()
        Me.SummaryInfoLabel = New System.Windows.Forms.Label()
        Me.CloseAppButton = New System.Windows.Forms.Button()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu.SuspendLayout()
        CType(Me.__n81788ce652c26a05285a18ee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormsMenuItem, Me.AutoMenuItem, Me.LoadMenuItem, Me.RadioMenuItem17, Me.RadioMenuItem18, Me.RadioMenuItem19})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(944, 24)
        Me.MainMenu.TabIndex = 0
        '
        'FormsMenuItem
        '
        Me.FormsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivationFormMenuItem, Me.ChartForm3MenuItem, Me.ChartForm4MenuItem, Me.ChartForm5MenuItem, Me.ChoiceDialog2MenuItem, Me.ChoiceFormMenuItem, Me.DocumentFormMenuItem, Me.EntryListFormMenuItem, Me.GaugeFormMenuItem, Me.InfoFormMenuItem, Me.IntervalSettingsFormMenuItem, Me.ItemManagerFormMenuItem, Me.ItemSelectionFormMenuItem, Me.MainFormMenuItem, Me.MainForm5MenuItem, Me.MainForm7MenuItem, Me.MainForm8MenuItem, Me.MainForm10MenuItem, Me.MainForm12MenuItem, Me.MainForm15MenuItem, Me.MainForm16MenuItem, Me.ModeSelectDialogMenuItem, Me.OptionsDialog4MenuItem, Me.OptionsForm2MenuItem, Me.OptionsForm3MenuItem, Me.OptionsForm4MenuItem, Me.OptionsForm5MenuItem, Me.PictureSelectionFormMenuItem, Me.RecordExportFormMenuItem, Me.SettingsDialogMenuItem, Me.SettingsDialog2MenuItem, Me.TableExportFormMenuItem})
        Me.FormsMenuItem.Name = "FormsMenuItem"
        Me.FormsMenuItem.Text = "Forms"
        '
        'ActivationFormMenuItem
        '
        Me.ActivationFormMenuItem.Name = "ActivationFormMenuItem"
        Me.ActivationFormMenuItem.Text = "ActivationForm"
        '
        'ChartForm3MenuItem
        '
        Me.ChartForm3MenuItem.Name = "ChartForm3MenuItem"
        Me.ChartForm3MenuItem.Text = "ChartForm3"
        '
        'ChartForm4MenuItem
        '
        Me.ChartForm4MenuItem.Name = "ChartForm4MenuItem"
        Me.ChartForm4MenuItem.Text = "ChartForm4"
        '
        'ChartForm5MenuItem
        '
        Me.ChartForm5MenuItem.Name = "ChartForm5MenuItem"
        Me.ChartForm5MenuItem.Text = "ChartForm5"
        '
        'ChoiceDialog2MenuItem
        '
        Me.ChoiceDialog2MenuItem.Name = "ChoiceDialog2MenuItem"
        Me.ChoiceDialog2MenuItem.Text = "ChoiceDialog2"
        '
        'ChoiceFormMenuItem
        '
        Me.ChoiceFormMenuItem.Name = "ChoiceFormMenuItem"
        Me.ChoiceFormMenuItem.Text = "ChoiceForm"
        '
        'DocumentFormMenuItem
        '
        Me.DocumentFormMenuItem.Name = "DocumentFormMenuItem"
        Me.DocumentFormMenuItem.Text = "DocumentForm"
        '
        'EntryListFormMenuItem
        '
        Me.EntryListFormMenuItem.Name = "EntryListFormMenuItem"
        Me.EntryListFormMenuItem.Text = "EntryListForm"
        '
        'GaugeFormMenuItem
        '
        Me.GaugeFormMenuItem.Name = "GaugeFormMenuItem"
        Me.GaugeFormMenuItem.Text = "GaugeForm"
        '
        'InfoFormMenuItem
        '
        Me.InfoFormMenuItem.Name = "InfoFormMenuItem"
        Me.InfoFormMenuItem.Text = "InfoForm"
        '
        'IntervalSettingsFormMenuItem
        '
        Me.IntervalSettingsFormMenuItem.Name = "IntervalSettingsFormMenuItem"
        Me.IntervalSettingsFormMenuItem.Text = "IntervalSettingsForm"
        '
        'ItemManagerFormMenuItem
        '
        Me.ItemManagerFormMenuItem.Name = "ItemManagerFormMenuItem"
        Me.ItemManagerFormMenuItem.Text = "ItemManagerForm"
        '
        'ItemSelectionFormMenuItem
        '
        Me.ItemSelectionFormMenuItem.Name = "ItemSelectionFormMenuItem"
        Me.ItemSelectionFormMenuItem.Text = "ItemSelectionForm"
        '
        'MainFormMenuItem
        '
        Me.MainFormMenuItem.Name = "MainFormMenuItem"
        Me.MainFormMenuItem.Text = "MainForm"
        '
        'MainForm5MenuItem
        '
        Me.MainForm5MenuItem.Name = "MainForm5MenuItem"
        Me.MainForm5MenuItem.Text = "MainForm5"
        '
        'MainForm7MenuItem
        '
        Me.MainForm7MenuItem.Name = "MainForm7MenuItem"
        Me.MainForm7MenuItem.Text = "MainForm7"
        '
        'MainForm8MenuItem
        '
        Me.MainForm8MenuItem.Name = "MainForm8MenuItem"
        Me.MainForm8MenuItem.Text = "MainForm8"
        '
        'MainForm10MenuItem
        '
        Me.MainForm10MenuItem.Name = "MainForm10MenuItem"
        Me.MainForm10MenuItem.Text = "MainForm10"
        '
        'MainForm12MenuItem
        '
        Me.MainForm12MenuItem.Name = "MainForm12MenuItem"
        Me.MainForm12MenuItem.Text = "MainForm12"
        '
        'MainForm15MenuItem
        '
        Me.MainForm15MenuItem.Name = "MainForm15MenuItem"
        Me.MainForm15MenuItem.Text = "MainForm15"
        '
        'MainForm16MenuItem
        '
        Me.MainForm16MenuItem.Name = "MainForm16MenuItem"
        Me.MainForm16MenuItem.Text = "MainForm16"
        '
        'ModeSelectDialogMenuItem
        '
        Me.ModeSelectDialogMenuItem.Name = "ModeSelectDialogMenuItem"
        Me.ModeSelectDialogMenuItem.Text = "ModeSelectDialog"
        '
        'OptionsDialog4MenuItem
        '
        Me.OptionsDialog4MenuItem.Name = "OptionsDialog4MenuItem"
        Me.OptionsDialog4MenuItem.Text = "OptionsDialog4"
        '
        'OptionsForm2MenuItem
        '
        Me.OptionsForm2MenuItem.Name = "OptionsForm2MenuItem"
        Me.OptionsForm2MenuItem.Text = "OptionsForm2"
        '
        'OptionsForm3MenuItem
        '
        Me.OptionsForm3MenuItem.Name = "OptionsForm3MenuItem"
        Me.OptionsForm3MenuItem.Text = "OptionsForm3"
        '
        'OptionsForm4MenuItem
        '
        Me.OptionsForm4MenuItem.Name = "OptionsForm4MenuItem"
        Me.OptionsForm4MenuItem.Text = "OptionsForm4"
        '
        'OptionsForm5MenuItem
        '
        Me.OptionsForm5MenuItem.Name = "OptionsForm5MenuItem"
        Me.OptionsForm5MenuItem.Text = "OptionsForm5"
        '
        'PictureSelectionFormMenuItem
        '
        Me.PictureSelectionFormMenuItem.Name = "PictureSelectionFormMenuItem"
        Me.PictureSelectionFormMenuItem.Text = "PictureSelectionForm"
        '
        'RecordExportFormMenuItem
        '
        Me.RecordExportFormMenuItem.Name = "RecordExportFormMenuItem"
        Me.RecordExportFormMenuItem.Text = "RecordExportForm"
        '
        'SettingsDialogMenuItem
        '
        Me.SettingsDialogMenuItem.Name = "SettingsDialogMenuItem"
        Me.SettingsDialogMenuItem.Text = "SettingsDialog"
        '
        'SettingsDialog2MenuItem
        '
        Me.SettingsDialog2MenuItem.Name = "SettingsDialog2MenuItem"
        Me.SettingsDialog2MenuItem.Text = "SettingsDialog2"
        '
        'TableExportFormMenuItem
        '
        Me.TableExportFormMenuItem.Name = "TableExportFormMenuItem"
        Me.TableExportFormMenuItem.Text = "TableExportForm"
        '
        'AutoMenuItem
        '
        Me.AutoMenuItem.Name = "AutoMenuItem"
        Me.AutoMenuItem.Text = "AutoMenuItem"
        '
        'LoadMenuItem
        '
        Me.LoadMenuItem.Name = "LoadMenuItem"
        Me.LoadMenuItem.Text = "LoadMenuItem"
        '
        'RadioMenuItem17
        '
        Me.RadioMenuItem17.Name = "RadioMenuItem17"
        Me.RadioMenuItem17.Text = "RadioMenuItem17"
        '
        'RadioMenuItem18
        '
        Me.RadioMenuItem18.Name = "RadioMenuItem18"
        Me.RadioMenuItem18.Text = "RadioMenuItem18"
        '
        'RadioMenuItem19
        '
        Me.RadioMenuItem19.Name = "RadioMenuItem19"
        Me.RadioMenuItem19.Text = "RadioMenuItem19"
        '
        '__ne00ee87de00407116547732c
        '
        Me.__ne00ee87de00407116547732c.Location = New System.Drawing.Point(12, 36)
        Me.__ne00ee87de00407116547732c.Name = "__ne00ee87de00407116547732c"
        Me.__ne00ee87de00407116547732c.Size = New System.Drawing.Size(178, 20)
        Me.__ne00ee87de00407116547732c.TabIndex = 1
        Me.__ne00ee87de00407116547732c.Text = "__ne00ee87de00407116547732c"
        '
        '__n5df457f46ef58dfd2a834273
        '
        Me.__n5df457f46ef58dfd2a834273.Location = New System.Drawing.Point(196, 36)
        Me.__n5df457f46ef58dfd2a834273.Name = "__n5df457f46ef58dfd2a834273"
        Me.__n5df457f46ef58dfd2a834273.Size = New System.Drawing.Size(178, 20)
        Me.__n5df457f46ef58dfd2a834273.TabIndex = 2
        Me.__n5df457f46ef58dfd2a834273.Text = "__n5df457f46ef58dfd2a834273"
        '
        '__ncd160f97845753cc27aa0fb2
        '
        Me.__ncd160f97845753cc27aa0fb2.Location = New System.Drawing.Point(380, 36)
        Me.__ncd160f97845753cc27aa0fb2.Name = "__ncd160f97845753cc27aa0fb2"
        Me.__ncd160f97845753cc27aa0fb2.Size = New System.Drawing.Size(178, 20)
        Me.__ncd160f97845753cc27aa0fb2.TabIndex = 3
        Me.__ncd160f97845753cc27aa0fb2.Text = "__ncd160f97845753cc27aa0fb2"
        '
        '__n0ef121aa8a3e95956a18cf76
        '
        Me.__n0ef121aa8a3e95956a18cf76.Location = New System.Drawing.Point(564, 36)
        Me.__n0ef121aa8a3e95956a18cf76.Name = "__n0ef121aa8a3e95956a18cf76"
        Me.__n0ef121aa8a3e95956a18cf76.Size = New System.Drawing.Size(178, 20)
        Me.__n0ef121aa8a3e95956a18cf76.TabIndex = 4
        Me.__n0ef121aa8a3e95956a18cf76.Text = "__n0ef121aa8a3e95956a18cf76"
        '
        '__nc53c7f0869c70fc9317787e8
        '
        Me.__nc53c7f0869c70fc9317787e8.Location = New System.Drawing.Point(748, 36)
        Me.__nc53c7f0869c70fc9317787e8.Name = "__nc53c7f0869c70fc9317787e8"
        Me.__nc53c7f0869c70fc9317787e8.Size = New System.Drawing.Size(178, 20)
        Me.__nc53c7f0869c70fc9317787e8.TabIndex = 5
        Me.__nc53c7f0869c70fc9317787e8.Text = "__nc53c7f0869c70fc9317787e8"
        '
        '__n510bb664ac354b003ba88b1c
        '
        Me.__n510bb664ac354b003ba88b1c.Location = New System.Drawing.Point(12, 64)
        Me.__n510bb664ac354b003ba88b1c.Name = "__n510bb664ac354b003ba88b1c"
        Me.__n510bb664ac354b003ba88b1c.Size = New System.Drawing.Size(914, 20)
        Me.__n510bb664ac354b003ba88b1c.TabIndex = 6
        '
        '__n241836d39c4db21b724c5e18
        '
        Me.__n241836d39c4db21b724c5e18.Location = New System.Drawing.Point(12, 90)
        Me.__n241836d39c4db21b724c5e18.Name = "__n241836d39c4db21b724c5e18"
        Me.__n241836d39c4db21b724c5e18.Size = New System.Drawing.Size(914, 20)
        Me.__n241836d39c4db21b724c5e18.TabIndex = 7
        '
        '__n81788ce652c26a05285a18ee
        '
        Me.__n81788ce652c26a05285a18ee.Location = New System.Drawing.Point(12, 120)
        Me.__n81788ce652c26a05285a18ee.Name = "__n81788ce652c26a05285a18ee"
        Me.__n81788ce652c26a05285a18ee.Size = New System.Drawing.Size(300, 200)
        Me.__n81788ce652c26a05285a18ee.TabIndex = 8
        Me.__n81788ce652c26a05285a18ee.TabStop = False
        '
        '__n3c356e1ea1a945b77bd59e10
        '
        Me.__n3c356e1ea1a945b77bd59e10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.__n3c356e1ea1a945b77bd59e10.Location = New System.Drawing.Point(324, 120)
        Me.__n3c356e1ea1a945b77bd59e10.Name = "__n3c356e1ea1a945b77bd59e10"
        Me.__n3c356e1ea1a945b77bd59e10.Size = New System.Drawing.Size(116, 200)
        Me.__n3c356e1ea1a945b77bd59e10.TabIndex = 9
        '
        '__nfa98b5ea104817bce621c2b3
        '
        Me.__nfa98b5ea104817bce621c2b3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.__nfa98b5ea104817bce621c2b3.Location = New System.Drawing.Point(446, 120)
        Me.__nfa98b5ea104817bce621c2b3.Name = "__nfa98b5ea104817bce621c2b3"
        Me.__nfa98b5ea104817bce621c2b3.Size = New System.Drawing.Size(116, 200)
        Me.__nfa98b5ea104817bce621c2b3.TabIndex = 10
        '
        '__n9ba6eadb44bc0cf69e7a2d87
        '
        Me.__n9ba6eadb44bc0cf69e7a2d87.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.__n9ba6eadb44bc0cf69e7a2d87.Location = New System.Drawing.Point(568, 120)
        Me.__n9ba6eadb44bc0cf69e7a2d87.Name = "__n9ba6eadb44bc0cf69e7a2d87"
        Me.__n9ba6eadb44bc0cf69e7a2d87.Size = New System.Drawing.Size(116, 200)
        Me.__n9ba6eadb44bc0cf69e7a2d87.TabIndex = 11
        '
        '__n1407a34ca33ba5313cd4d7c0
        '
        Me.__n1407a34ca33ba5313cd4d7c0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.__n1407a34ca33ba5313cd4d7c0.Location = New System.Drawing.Point(690, 120)
        Me.__n1407a34ca33ba5313cd4d7c0.Name = "__n1407a34ca33ba5313cd4d7c0"
        Me.__n1407a34ca33ba5313cd4d7c0.Size = New System.Drawing.Size(116, 200)
        Me.__n1407a34ca33ba5313cd4d7c0.TabIndex = 12
        '
        '__n167b1ac0af953470f1377b7d
        '
        Me.__n167b1ac0af953470f1377b7d.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.__n167b1ac0af953470f1377b7d.Location = New System.Drawing.Point(812, 120)
        Me.__n167b1ac0af953470f1377b7d.Name = "__n167b1ac0af953470f1377b7d"
        Me.__n167b1ac0af953470f1377b7d.Size = New System.Drawing.Size(116, 200)
        Me.__n167b1ac0af953470f1377b7d.TabIndex = 13
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 332)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(914, 20)
        Me.StatusLabel.TabIndex = 14
        '
        'CurrentTextLabel
        '
        Me.CurrentTextLabel.Location = New System.Drawing.Point(12, 358)
        Me.CurrentTextLabel.Name = "CurrentTextLabel"
        Me.CurrentTextLabel.Size = New System.Drawing.Size(914, 20)
        Me.CurrentTextLabel.TabIndex = 15
        '
        'ActiveStateLabel
        '
        Me.ActiveStateLabel.Location = New System.Drawing.Point(12, 384)
        Me.ActiveStateLabel.Name = "ActiveStateLabel"
        Me.ActiveStateLabel.Size = New System.Drawing.Size(914, 20)
        Me.ActiveStateLabel.TabIndex = 16
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Location = New System.Drawing.Point(12, 412)
        Me.FilterTextBox.Name = "FilterTextBox"
        Me.FilterTextBox.Size = New System.Drawing.Size(300, 20)
        Me.FilterTextBox.TabIndex = 17
        '
        'LoadButton
        '
        Me.LoadButton.Location = New System.Drawing.Point(12, 446)
        Me.LoadButton.Name = "LoadButton"
        Me.LoadButton.Size = New System.Drawing.Size(300, 30)
        Me.LoadButton.TabIndex = 18
        '
        'WaitLabel
        '
        Me.WaitLabel.Location = New System.Drawing.Point(324, 453)
        Me.WaitLabel.Name = "WaitLabel"
        Me.WaitLabel.Size = New System.Drawing.Size(300, 20)
        Me.WaitLabel.TabIndex = 19
        Me.WaitLabel.Text = "WaitLabel"
        '
        'FirstActionButton
        '
        Me.FirstActionButton.Location = New System.Drawing.Point(12, 486)
        Me.FirstActionButton.Name = "FirstActionButton"
        Me.FirstActionButton.Size = New System.Drawing.Size(300, 30)
        Me.FirstActionButton.TabIndex = 20
        Me.FirstActionButton.Text = "FirstActionButton"
        '
        'SecondActionButton
        '
        Me.SecondActionButton.Location = New System.Drawing.Point(324, 486)
        Me.SecondActionButton.Name = "SecondActionButton"
        Me.SecondActionButton.Size = New System.Drawing.Size(300, 30)
        Me.SecondActionButton.TabIndex = 21
        Me.SecondActionButton.Text = "SecondActionButton"
        '
        'SummaryInfoLabel
        '
        Me.SummaryInfoLabel.Location = New System.Drawing.Point(12, 526)
        Me.SummaryInfoLabel.Name = "SummaryInfoLabel"
        Me.SummaryInfoLabel.Size = New System.Drawing.Size(914, 20)
        Me.SummaryInfoLabel.TabIndex = 22
        '
        'CloseAppButton
        '
        Me.CloseAppButton.Location = New System.Drawing.Point(12, 556)
        Me.CloseAppButton.Name = "CloseAppButton"
        Me.CloseAppButton.Size = New System.Drawing.Size(300, 30)
        Me.CloseAppButton.TabIndex = 23
        Me.CloseAppButton.Text = "CloseAppButton"
        '
        'ProgressTimer
        '
        Me.ProgressTimer.Interval = 200
        '
        'ibl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 601)
        Me.Controls.Add(Me.__ne00ee87de00407116547732c)
        Me.Controls.Add(Me.__n5df457f46ef58dfd2a834273)
        Me.Controls.Add(Me.__ncd160f97845753cc27aa0fb2)
        Me.Controls.Add(Me.__n0ef121aa8a3e95956a18cf76)
        Me.Controls.Add(Me.__nc53c7f0869c70fc9317787e8)
        Me.Controls.Add(Me.__n510bb664ac354b003ba88b1c)
        Me.Controls.Add(Me.__n241836d39c4db21b724c5e18)
        Me.Controls.Add(Me.__n81788ce652c26a05285a18ee)
        Me.Controls.Add(Me.__n3c356e1ea1a945b77bd59e10)
        Me.Controls.Add(Me.__nfa98b5ea104817bce621c2b3)
        Me.Controls.Add(Me.__n9ba6eadb44bc0cf69e7a2d87)
        Me.Controls.Add(Me.__n1407a34ca33ba5313cd4d7c0)
        Me.Controls.Add(Me.__n167b1ac0af953470f1377b7d)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CurrentTextLabel)
        Me.Controls.Add(Me.ActiveStateLabel)
        Me.Controls.Add(Me.FilterTextBox)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.WaitLabel)
        Me.Controls.Add(Me.FirstActionButton)
        Me.Controls.Add(Me.SecondActionButton)
        Me.Controls.Add(Me.SummaryInfoLabel)
        Me.Controls.Add(Me.CloseAppButton)
        Me.Controls.Add(Me.MainMenu)
        Me.MainMenuStrip = Me.MainMenu
        ' The main window is the one form that AppUtilities.CloseOpenForms leaves open.
        Me.Name = EnvironmentProbe.dgh(-354307252)
        Me.Text = "ibl"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.__n81788ce652c26a05285a18ee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FormsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivationFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartForm3MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartForm4MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartForm5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChoiceDialog2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChoiceFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntryListFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GaugeFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntervalSettingsFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemManagerFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemSelectionFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm7MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm8MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm10MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm12MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm15MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainForm16MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeSelectDialogMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsDialog4MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsForm2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsForm3MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsForm4MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsForm5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureSelectionFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordExportFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsDialogMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsDialog2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableExportFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents __ne00ee87de00407116547732c As System.Windows.Forms.Label
    Friend WithEvents __n5df457f46ef58dfd2a834273 As System.Windows.Forms.Label
    Friend WithEvents __ncd160f97845753cc27aa0fb2 As System.Windows.Forms.Label
    Friend WithEvents __n0ef121aa8a3e95956a18cf76 As System.Windows.Forms.Label
    Friend WithEvents __nc53c7f0869c70fc9317787e8 As System.Windows.Forms.Label
    Friend WithEvents __n510bb664ac354b003ba88b1c As System.Windows.Forms.Label
    Friend WithEvents __n241836d39c4db21b724c5e18 As System.Windows.Forms.Label
    Friend WithEvents __n81788ce652c26a05285a18ee As System.Windows.Forms.PictureBox
    Friend WithEvents __n3c356e1ea1a945b77bd59e10 As System.Windows.Forms.Panel
    Friend WithEvents __nfa98b5ea104817bce621c2b3 As System.Windows.Forms.Panel
    Friend WithEvents __n9ba6eadb44bc0cf69e7a2d87 As System.Windows.Forms.Panel
    Friend WithEvents __n1407a34ca33ba5313cd4d7c0 As System.Windows.Forms.Panel
    Friend WithEvents __n167b1ac0af953470f1377b7d As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentTextLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveStateLabel As System.Windows.Forms.Label
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents FirstActionButton As System.Windows.Forms.Button
    Friend WithEvents SecondActionButton As System.Windows.Forms.Button
    Friend WithEvents SummaryInfoLabel As System.Windows.Forms.Label
    Friend WithEvents CloseAppButton As System.Windows.Forms.Button
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer

End Class
