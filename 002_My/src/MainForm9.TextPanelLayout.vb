Partial Friend NotInheritable Class MainForm9
    Inherits Form

    ''' <summary>
    ''' Lays the window out again after the text strip opens or closes, the help picture changes
    ''' or the window is resized (ExpandTextPanel, CollapseTextPanel, ToggleHelpImage and
    ''' OnResizeRefresh, MainForm9.SummaryViewsAndFilters.vb). Written on the model of MainForm7's ArrangeLayout
    ''' (MainForm7.LoadAndClose.vb:449), which MainForm7's identical code calls at the same points
    ''' (MainForm7.ResultsAndTextExport.vb:577, MainForm7.PanelAndOptions.vb:9): between 500 and 1300 pixels of width the text strip
    ''' is closed and emptied, and the panels go 10 pixels under the tool strips, which the text
    ''' strip pushes down while it is open. The distances between the panels are the designer's.
    ''' </summary>
    Private Sub RefreshTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Me.Width > 500 And Me.Width < 1300) Then
            Me.TextPanel.Height = 20
            Me.HeaderTextBox.TextBox.Text = String.Empty
            Me.TextPanel.Visible = False
        End If
        Me.ColorPanel.Top = Me.ToolStrip1.Top + Me.ToolStrip1.Height + 10
        Me.PreviewPanel.Top = Me.ColorPanel.Top
        Me.StatusLabel.Top = Me.ColorPanel.Top
        Me.ToolbarPanel.Top = Me.StatusLabel.Top + Me.StatusLabel.Height + 13
        Me.GroupBox29.Top = Me.ToolbarPanel.Top
        ' The key line and the command buttons stay under the left panel.
        Me.TitleTextBox.Top = Me.ColorPanel.Top + Me.ColorPanel.Height + 8
        Me.FontPanel.Top = Me.TitleTextBox.Top + 5
    End Sub

End Class
