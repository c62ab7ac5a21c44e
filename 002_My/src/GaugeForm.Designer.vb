<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GaugeForm
    Inherits System.Windows.Forms.Form

    'Component da form necessaria
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GaugeForm))
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.GaugePanel = New System.Windows.Forms.Panel()
        Me.ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.BeginAngleScrollBar = New Nevron.UI.WinForm.Controls.NHScrollBar()
        Me.SweepAngleScrollBar = New Nevron.UI.WinForm.Controls.NHScrollBar()
        Me.AutoFitCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.OptionCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.MainPanel.SuspendLayout()
        Me.GaugePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.GaugePanel)
        Me.MainPanel.Controls.Add(Me.BeginAngleScrollBar)
        Me.MainPanel.Controls.Add(Me.SweepAngleScrollBar)
        Me.MainPanel.Controls.Add(Me.AutoFitCheckBox)
        Me.MainPanel.Controls.Add(Me.OptionCheckBox)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1100, 595)
        Me.MainPanel.TabIndex = 0
        '
        'GaugePanel
        '
        Me.GaugePanel.Controls.Add(Me.ChartControl)
        Me.GaugePanel.Location = New System.Drawing.Point(308, 106)
        Me.GaugePanel.Name = "GaugePanel"
        Me.GaugePanel.Size = New System.Drawing.Size(500, 500)
        Me.GaugePanel.TabIndex = 1
        '
        'ChartControl
        '
        Me.ChartControl.AutoRefresh = False
        Me.ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl.Name = "ChartControl"
        Me.ChartControl.Size = New System.Drawing.Size(500, 500)
        Me.ChartControl.State = CType(resources.GetObject("ChartControl.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl.TabIndex = 1
        Me.ChartControl.Text = "ChartControl"
        '
        'BeginAngleScrollBar
        '
        Me.BeginAngleScrollBar.Location = New System.Drawing.Point(12, 106)
        Me.BeginAngleScrollBar.Maximum = 360
        Me.BeginAngleScrollBar.Minimum = -360
        Me.BeginAngleScrollBar.Name = "BeginAngleScrollBar"
        Me.BeginAngleScrollBar.Size = New System.Drawing.Size(280, 20)
        Me.BeginAngleScrollBar.TabIndex = 2
        '
        'SweepAngleScrollBar
        '
        Me.SweepAngleScrollBar.Location = New System.Drawing.Point(12, 136)
        Me.SweepAngleScrollBar.Maximum = 360
        Me.SweepAngleScrollBar.Name = "SweepAngleScrollBar"
        Me.SweepAngleScrollBar.Size = New System.Drawing.Size(280, 20)
        Me.SweepAngleScrollBar.TabIndex = 3
        '
        'AutoFitCheckBox
        '
        Me.AutoFitCheckBox.Location = New System.Drawing.Point(12, 166)
        Me.AutoFitCheckBox.Name = "AutoFitCheckBox"
        Me.AutoFitCheckBox.Size = New System.Drawing.Size(280, 24)
        Me.AutoFitCheckBox.TabIndex = 4
        Me.AutoFitCheckBox.Text = "AutoFitCheckBox"
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.Location = New System.Drawing.Point(12, 196)
        Me.OptionCheckBox.Name = "OptionCheckBox"
        Me.OptionCheckBox.Size = New System.Drawing.Size(280, 24)
        Me.OptionCheckBox.TabIndex = 5
        Me.OptionCheckBox.Text = "OptionCheckBox"
        '
        'GaugeForm
        '
        Me.ClientSize = New System.Drawing.Size(1100, 595)
        Me.Controls.Add(Me.MainPanel)
        Me.Name = "GaugeForm"
        Me.MainPanel.ResumeLayout(False)
        Me.GaugePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Private WithEvents Button1 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Button2 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents GaugePanel As System.Windows.Forms.Panel
    Friend WithEvents ChartControl As Nevron.Chart.WinForm.NChartControl
    Private RadialGauge As Nevron.Chart.NRadialGaugePanel
    Private OptionsGroupBox As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents StyleComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private StyleLabel As System.Windows.Forms.Label
    Private AnglesGroupBox As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents BeginAngleScrollBar As Nevron.UI.WinForm.Controls.NHScrollBar
    Private WithEvents SweepAngleScrollBar As Nevron.UI.WinForm.Controls.NHScrollBar
    Private BeginAngleLabel As System.Windows.Forms.Label
    Private SweepAngleLabel As System.Windows.Forms.Label
    Private WithEvents AutoFitCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents OptionCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private Needle As New Nevron.Chart.NNeedleValueIndicator

End Class
