<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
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
        Me.HomeSectionLabel = New System.Windows.Forms.Label()
        Me.TextSectionLabel = New System.Windows.Forms.Label()
        Me.NetworkSectionLabel = New System.Windows.Forms.Label()
        Me.TableSectionLabel = New System.Windows.Forms.Label()
        Me.AnalysisSectionLabel = New System.Windows.Forms.Label()
        Me.SectionTitleLabel = New System.Windows.Forms.Label()
        Me.SectionDetailLabel = New System.Windows.Forms.Label()
        Me.SectionPicture = New System.Windows.Forms.PictureBox()
        Me.TextSectionPanel = New System.Windows.Forms.Panel()
        Me.NetworkSectionPanel = New System.Windows.Forms.Panel()
        Me.TableSectionPanel = New System.Windows.Forms.Panel()
        Me.AnalysisSectionPanel = New System.Windows.Forms.Panel()
        Me.SparePanel = New System.Windows.Forms.Panel()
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
        CType(Me.SectionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'HomeSectionLabel
        '
        Me.HomeSectionLabel.Location = New System.Drawing.Point(12, 36)
        Me.HomeSectionLabel.Name = "HomeSectionLabel"
        Me.HomeSectionLabel.Size = New System.Drawing.Size(178, 20)
        Me.HomeSectionLabel.TabIndex = 1
        Me.HomeSectionLabel.Text = "HomeSectionLabel"
        '
        'TextSectionLabel
        '
        Me.TextSectionLabel.Location = New System.Drawing.Point(196, 36)
        Me.TextSectionLabel.Name = "TextSectionLabel"
        Me.TextSectionLabel.Size = New System.Drawing.Size(178, 20)
        Me.TextSectionLabel.TabIndex = 2
        Me.TextSectionLabel.Text = "TextSectionLabel"
        '
        'NetworkSectionLabel
        '
        Me.NetworkSectionLabel.Location = New System.Drawing.Point(380, 36)
        Me.NetworkSectionLabel.Name = "NetworkSectionLabel"
        Me.NetworkSectionLabel.Size = New System.Drawing.Size(178, 20)
        Me.NetworkSectionLabel.TabIndex = 3
        Me.NetworkSectionLabel.Text = "NetworkSectionLabel"
        '
        'TableSectionLabel
        '
        Me.TableSectionLabel.Location = New System.Drawing.Point(564, 36)
        Me.TableSectionLabel.Name = "TableSectionLabel"
        Me.TableSectionLabel.Size = New System.Drawing.Size(178, 20)
        Me.TableSectionLabel.TabIndex = 4
        Me.TableSectionLabel.Text = "TableSectionLabel"
        '
        'AnalysisSectionLabel
        '
        Me.AnalysisSectionLabel.Location = New System.Drawing.Point(748, 36)
        Me.AnalysisSectionLabel.Name = "AnalysisSectionLabel"
        Me.AnalysisSectionLabel.Size = New System.Drawing.Size(178, 20)
        Me.AnalysisSectionLabel.TabIndex = 5
        Me.AnalysisSectionLabel.Text = "AnalysisSectionLabel"
        '
        'SectionTitleLabel
        '
        Me.SectionTitleLabel.Location = New System.Drawing.Point(12, 64)
        Me.SectionTitleLabel.Name = "SectionTitleLabel"
        Me.SectionTitleLabel.Size = New System.Drawing.Size(914, 20)
        Me.SectionTitleLabel.TabIndex = 6
        '
        'SectionDetailLabel
        '
        Me.SectionDetailLabel.Location = New System.Drawing.Point(12, 90)
        Me.SectionDetailLabel.Name = "SectionDetailLabel"
        Me.SectionDetailLabel.Size = New System.Drawing.Size(914, 20)
        Me.SectionDetailLabel.TabIndex = 7
        '
        'SectionPicture
        '
        Me.SectionPicture.Location = New System.Drawing.Point(12, 120)
        Me.SectionPicture.Name = "SectionPicture"
        Me.SectionPicture.Size = New System.Drawing.Size(300, 200)
        Me.SectionPicture.TabIndex = 8
        Me.SectionPicture.TabStop = False
        '
        'TextSectionPanel
        '
        Me.TextSectionPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSectionPanel.Location = New System.Drawing.Point(324, 120)
        Me.TextSectionPanel.Name = "TextSectionPanel"
        Me.TextSectionPanel.Size = New System.Drawing.Size(116, 200)
        Me.TextSectionPanel.TabIndex = 9
        '
        'NetworkSectionPanel
        '
        Me.NetworkSectionPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetworkSectionPanel.Location = New System.Drawing.Point(446, 120)
        Me.NetworkSectionPanel.Name = "NetworkSectionPanel"
        Me.NetworkSectionPanel.Size = New System.Drawing.Size(116, 200)
        Me.NetworkSectionPanel.TabIndex = 10
        '
        'TableSectionPanel
        '
        Me.TableSectionPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableSectionPanel.Location = New System.Drawing.Point(568, 120)
        Me.TableSectionPanel.Name = "TableSectionPanel"
        Me.TableSectionPanel.Size = New System.Drawing.Size(116, 200)
        Me.TableSectionPanel.TabIndex = 11
        '
        'AnalysisSectionPanel
        '
        Me.AnalysisSectionPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnalysisSectionPanel.Location = New System.Drawing.Point(690, 120)
        Me.AnalysisSectionPanel.Name = "AnalysisSectionPanel"
        Me.AnalysisSectionPanel.Size = New System.Drawing.Size(116, 200)
        Me.AnalysisSectionPanel.TabIndex = 12
        '
        'SparePanel
        '
        Me.SparePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SparePanel.Location = New System.Drawing.Point(812, 120)
        Me.SparePanel.Name = "SparePanel"
        Me.SparePanel.Size = New System.Drawing.Size(116, 200)
        Me.SparePanel.TabIndex = 13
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
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 601)
        Me.Controls.Add(Me.HomeSectionLabel)
        Me.Controls.Add(Me.TextSectionLabel)
        Me.Controls.Add(Me.NetworkSectionLabel)
        Me.Controls.Add(Me.TableSectionLabel)
        Me.Controls.Add(Me.AnalysisSectionLabel)
        Me.Controls.Add(Me.SectionTitleLabel)
        Me.Controls.Add(Me.SectionDetailLabel)
        Me.Controls.Add(Me.SectionPicture)
        Me.Controls.Add(Me.TextSectionPanel)
        Me.Controls.Add(Me.NetworkSectionPanel)
        Me.Controls.Add(Me.TableSectionPanel)
        Me.Controls.Add(Me.AnalysisSectionPanel)
        Me.Controls.Add(Me.SparePanel)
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
        Me.Text = "MainWindow"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.SectionPicture, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents HomeSectionLabel As System.Windows.Forms.Label
    Friend WithEvents TextSectionLabel As System.Windows.Forms.Label
    Friend WithEvents NetworkSectionLabel As System.Windows.Forms.Label
    Friend WithEvents TableSectionLabel As System.Windows.Forms.Label
    Friend WithEvents AnalysisSectionLabel As System.Windows.Forms.Label
    Friend WithEvents SectionTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SectionDetailLabel As System.Windows.Forms.Label
    Friend WithEvents SectionPicture As System.Windows.Forms.PictureBox
    Friend WithEvents TextSectionPanel As System.Windows.Forms.Panel
    Friend WithEvents NetworkSectionPanel As System.Windows.Forms.Panel
    Friend WithEvents TableSectionPanel As System.Windows.Forms.Panel
    Friend WithEvents AnalysisSectionPanel As System.Windows.Forms.Panel
    Friend WithEvents SparePanel As System.Windows.Forms.Panel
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
