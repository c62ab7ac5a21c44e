#Region "IMPORTS"
Imports System.io
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices
#End Region '###############

#Region "CLASS - 3D_MAPS"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region "VARIABLES & CONSTRUCTOR"
    Private _isInitialized As Boolean = True

    ''' <summary>
    ''' The constructor creates every chart, label and toolbar button through InitializeComponent,
    ''' so code that touches those fields must run after this call; before it they are Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub 'New

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call (disposing is True), not on
            ' the finalizer path. _components owns HelpToolTip, because the tooltip was created
            ' with that container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Finally runs the base Dispose even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub 'Dispose

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm))
        Me.PepcoChart = New Gigasoft.ProEssentials.Pepco
        Me.CustomMenuChart = New Gigasoft.ProEssentials.Pesgo
        Me.TitledChart = New Gigasoft.ProEssentials.Pego
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.FourthButton = New System.Windows.Forms.ToolStripButton
        Me.FirstButton = New System.Windows.Forms.ToolStripButton
        Me.SecondButton = New System.Windows.Forms.ToolStripButton
        Me.ExportButton = New System.Windows.Forms.ToolStripButton
        Me.ThirdButton = New System.Windows.Forms.ToolStripButton
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'PepcoChart
        '
        Me.PepcoChart.Location = New System.Drawing.Point(0, 31)
        Me.PepcoChart.Margin = New System.Windows.Forms.Padding(4)
        Me.PepcoChart.Name = "Pepco2"
        Me.PepcoChart.Size = New System.Drawing.Size(751, 629)
        Me.PepcoChart.TabIndex = 16
        Me.PepcoChart.Text = "Pepco2"
        Me.HelpToolTip.SetToolTip(Me.PepcoChart, "3D_MAP_View")
        '
        'CustomMenuChart
        '
        Me.CustomMenuChart.Location = New System.Drawing.Point(0, 31)
        Me.CustomMenuChart.Margin = New System.Windows.Forms.Padding(4)
        Me.CustomMenuChart.Name = "Pesgo4"
        Me.CustomMenuChart.Size = New System.Drawing.Size(751, 629)
        Me.CustomMenuChart.TabIndex = 17
        Me.CustomMenuChart.Text = "Pesgo4"
        '
        'TitledChart
        '
        Me.TitledChart.Location = New System.Drawing.Point(0, 31)
        Me.TitledChart.Margin = New System.Windows.Forms.Padding(4)
        Me.TitledChart.Name = "Pego4"
        Me.TitledChart.Size = New System.Drawing.Size(751, 629)
        Me.TitledChart.TabIndex = 18
        Me.TitledChart.Text = "Pego4"
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(199, 4)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "txt_gen_1"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(500, 19)
        Me.StatusLabel.TabIndex = 19
        Me.StatusLabel.Text = "3D MAPS VIEW"
        Me.StatusLabel.Visible = False
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.CaptionLabel.Location = New System.Drawing.Point(420, 8)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(300, 19)
        Me.CaptionLabel.TabIndex = 21
        '
        'MainToolStrip
        '
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FourthButton, Me.FirstButton, Me.SecondButton, Me.ExportButton, Me.ThirdButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.Size = New System.Drawing.Size(742, 37)
        Me.MainToolStrip.TabIndex = 20
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'FourthButton
        '
        Me.FourthButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FourthButton.Image = Resources2.ResourceBitmap20
        Me.FourthButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FourthButton.Name = "ToolStripButton2"
        Me.FourthButton.Size = New System.Drawing.Size(34, 34)
        Me.FourthButton.Text = "ToolStripButton2"
        '
        'FirstButton
        '
        Me.FirstButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstButton.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.FirstButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstButton.Name = "ToolStripButton4"
        Me.FirstButton.Size = New System.Drawing.Size(34, 34)
        Me.FirstButton.Text = "ToolStripButton2"
        '
        'SecondButton
        '
        Me.SecondButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecondButton.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.SecondButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondButton.Name = "ToolStripButton1"
        Me.SecondButton.Size = New System.Drawing.Size(34, 34)
        Me.SecondButton.Text = "Show More Detail For Selected Material"
        '
        'ExportButton
        '
        Me.ExportButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExportButton.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ExportButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportButton.Name = "ToolStripButton3"
        Me.ExportButton.Size = New System.Drawing.Size(34, 34)
        Me.ExportButton.Text = "ToolStripButton3"
        '
        'ThirdButton
        '
        Me.ThirdButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ThirdButton.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ThirdButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ThirdButton.Name = "ToolStripButton5"
        Me.ThirdButton.Size = New System.Drawing.Size(34, 34)
        Me.ThirdButton.Text = "ToolStripButton5"
        '
        'ChartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(742, 661)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.PepcoChart)
        Me.Controls.Add(Me.TitledChart)
        Me.Controls.Add(Me.CustomMenuChart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(8, 34)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "ChartForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "3D Maps View"
        Me.TopMost = True
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub 'InitializeComponent

    ''' <summary>
    ''' All three charts share the same location and size, so their visibility decides which one is
    ''' shown.
    ''' </summary>
    Friend WithEvents PepcoChart As Pepco
    ''' <summary>
    ''' CustomMenuChart and TitledChart share PepcoChart's point (0, 31) and size 751 by 629.
    ''' PepcoChart was added to Controls before them, and an earlier-added control sits higher in
    ''' the z-order, so PepcoChart covers both when all three are visible.
    ''' </summary>
    Friend WithEvents CustomMenuChart As Pesgo
    Friend WithEvents TitledChart As Pego
    Public WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' StatusLabel starts hidden and is Public, so code outside this form can set its text and show
    ''' it.
    ''' </summary>
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The buttons appear in AddRange order, not in name order: FourthButton, FirstButton,
    ''' SecondButton, ExportButton, then ThirdButton.
    ''' </summary>
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FourthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FirstButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SecondButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThirdButton As System.Windows.Forms.ToolStripButton

#End Region

#End Region

#Region "MENU COMMANDS"
    ''' <summary>
    ''' The export path takes the query name from Labels(4), asks for a target file, and runs the
    ''' query through FillDataTable. It writes a header built from row 0, column 0, then one line
    ''' per row from columns 1 to 3, and finally opens the file.
    ''' </summary>
    Private Sub OnExportClick(sender As Object, e As EventArgs) Handles ExportButton.Click
        Dim i As Integer
        Dim dialog As SaveFileDialog
        Dim table As DataTable
        Dim lastRow As Integer
        Dim fileName As String

        ' When Labels(4) is empty, the export does nothing.
        If AppUtilities.Labels(4) = String.Empty Then
        Else
            ' The same fileName is the dialog's suggested name and the second line written to the
            ' file.
            fileName = "" & AppUtilities.Labels(4) & ""
            dialog = New SaveFileDialog()
            dialog.FileName = fileName
            dialog.Filter = ""
            dialog.Title = ""
            dialog.InitialDirectory = AppUtilities.DataFolderPath
            ' Cancelling, or leaving the name empty, ends the export before any file is deleted.
            If Not (dialog.ShowDialog() = DialogResult.OK) Or dialog.FileName = String.Empty Then
                Exit Sub
            End If

            ' The query text is Labels(4) upper-cased. It is stored in the shared
            ' AppUtilities.CommandText and then passed to FillDataTable.
            AppUtilities.CommandText = "" & UCase(AppUtilities.Labels(4)) & ""
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' An empty result ends the export after the dialog but before the delete, so an
            ' existing file at the chosen path is left untouched.
            If table.Rows.Count = 0 Then
                Exit Sub
            End If

            AppUtilities.DeleteFileIfExists(dialog.FileName)

            ' The writer appends, so the delete above is what keeps an older export from staying
            ' at the top of the file. The Using block closes the file before Process.Start opens
            ' it.
            Using writer As New StreamWriter(dialog.FileName, True)
                writer.WriteLine("")
                writer.WriteLine("" & fileName & "")
                ' The query above returned at least one row, so row 0 can be read before the loop.
                ' With 3 rows, lastRow is 2 and i runs 0 to 2.
                lastRow = table.Rows.Count - 1
                writer.WriteLine("")
                ' This member of Strings is resolved by name at run time, so the compiler cannot
                ' check it.
                writer.WriteLine("" & NewLateBinding.LateGet(Nothing, GetType(Strings), "", New Object() {table.Rows(0)(0)}, Nothing, Nothing, Nothing) & "")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                For i = 0 To lastRow
                    If Not (i = lastRow) Then
                        ' Column 2 goes through Str, which gives a non-negative number a leading
                        ' space, so 5 is written as " 5".
                        writer.WriteLine("" & Format(table.Rows(i)(1), "") & "" & Str(table.Rows(i)(2)) & "" & table.Rows(i)(3) & "")
                    Else
                        writer.WriteLine("" & Format(table.Rows(i)(1), "") & "" & Str(table.Rows(i)(2)) & "" & table.Rows(i)(3) & "")
                    End If
                    ' On the last row the loop leaves with i still equal to lastRow.
                    If i = lastRow Then
                        Exit For
                    End If
                Next
                ' These closing lines follow the rows and are written once, whatever the row
                ' count.
                writer.WriteLine("")
                writer.WriteLine("")
            End Using

            ' This opens the exported file with its associated program.
            Process.Start(dialog.FileName)
            ' This runs only when the export completes; the early Exit Sub paths leave the cursor
            ' as it was.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The view is chosen from Labels(12), and the first matching branch wins, so the order
    ''' matters. When the TitledChart.Visible branch is reached and that chart is visible, nothing
    ''' happens and the last branch is never tried.
    ''' </summary>
    Private Sub OnFirstButtonClick(sender As Object, e As EventArgs) Handles FirstButton.Click
        ' Each branch compares Labels(12) with a key and calls one chart routine. Only the first
        ' equal key runs, so a later branch whose key repeats an earlier one can never be reached.
        If AppUtilities.Labels(12) = "" Then
            LoadChartData3()
        ElseIf AppUtilities.Labels(12) = "" Then
            PlotRankedData()
        ElseIf AppUtilities.Labels(12) = "" Then
            ' The window title comes from Messages(34), trimmed and upper-cased. It is set before
            ' ShowSummaryGraph, so the title changes even if that routine fails.
            Me.Text = UCase(Trim(AppUtilities.Messages(34)))
            ShowSummaryGraph()
        ElseIf AppUtilities.Labels(12) = "" Then
            LoadChartData()
        ElseIf AppUtilities.Labels(12) = "" Or AppUtilities.Labels(12) = "" Then
            PlotComparisonData()
        ElseIf AppUtilities.Labels(12) = "" Then
            BuildSubsetChart()
        ElseIf AppUtilities.Labels(12) = "" Then
            LoadChartData2()
        ElseIf AppUtilities.Labels(12) = "" Then
            InitializeChart3()
        ElseIf TitledChart.Visible Then

        ElseIf AppUtilities.Labels(12) = "" Then
            ShowSignificanceChart()

        End If

    End Sub

    ''' <summary>
    ''' The first matching branch on Labels(12) wins. When PepcoChart is visible and no earlier
    ''' branch matched, the click does nothing.
    ''' </summary>
    Private Sub OnSecondButtonClick(sender As Object, e As EventArgs) Handles SecondButton.Click
        ' This button uses the same first-match rule on Labels(12) as FirstButton, but the keys
        ' lead to a different set of routines.
        If AppUtilities.Labels(12) = "" Then
            BuildChart()
        ElseIf AppUtilities.Labels(12) = "" Then
            BuildPieChart()
        ElseIf AppUtilities.Labels(12) = "" Then
            ShowPieChart()
        ElseIf AppUtilities.Labels(12) = "" Or AppUtilities.Labels(12) = "" Then
            ShowSelectedData()
        ElseIf AppUtilities.Labels(12) = "" Then
            LoadChart()
        ElseIf AppUtilities.Labels(12) = "" Then
            LoadDataChart()
        ElseIf AppUtilities.Labels(12) = "" Then
            ' Only this branch writes LastErrorCode, setting it to 333 before LoadChartData2 runs.
            ' FirstButton reaches the same routine without setting it.
            AppUtilities.LastErrorCode = 333
            LoadChartData2()
        ElseIf AppUtilities.Labels(12) = "" Then
            BuildPercentChart()
        ElseIf PepcoChart.Visible Then

        End If
    End Sub
#End Region

End Class
#End Region
