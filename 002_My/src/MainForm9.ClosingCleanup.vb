' Tears down this form when it closes and puts shared application state back to defaults. While
' the form closes it clears a few flags and runs a fixed batch of conditional updates. After it
' has closed it blanks the shared label and field slots, disposes itself and may bring the main
' window back. WinForms raises FormClosing before FormClosed, so the updates run before the slots
' are reset and the form is disposed. The form also turns on composited painting and declares
' several radio buttons, group boxes and buttons as public fields that raise events.
Imports NLP_02.Utilities
Imports MultiDendrograms.features
Imports SautinSoft
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO.Rendering
Imports Syncfusion.XlsIO
Imports NLP_08.Code
Imports Nevron.UI.WinForm.Controls
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json

Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are declared WithEvents so methods of this partial class can attach to them with
    ''' Handles clauses, and they are Public, so code outside the form can reach the controls
    ''' directly.
    ''' </summary>
    Public WithEvents _radioFour As System.Windows.Forms.RadioButton
    Public WithEvents _radioGroupC As System.Windows.Forms.GroupBox
    Public WithEvents _radioFive As System.Windows.Forms.RadioButton
    Public WithEvents _radioSix As System.Windows.Forms.RadioButton
    Public WithEvents _fifteenthButton As System.Windows.Forms.Button
    Public WithEvents _radioGroupD As System.Windows.Forms.GroupBox
    Public WithEvents _radioSeven As System.Windows.Forms.RadioButton
    Public WithEvents _radioEight As System.Windows.Forms.RadioButton
    Public WithEvents _sixteenthButton As System.Windows.Forms.Button

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' This adds WS_EX_COMPOSITED (0x02000000) to the window's extended style, so Windows
            ' paints the form and its child controls double-buffered from bottom to top, which
            ' cuts flicker when many controls redraw together.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Only slots 1 through 11 are blanked, so slot 0 and any slot above 11 keep their old
        ' values.
        For _rowIndex = 1 To 11
            AppUtilities.Labels(_rowIndex) = ""
        Next

        AppUtilities.LastErrorCode = 0
        AppUtilities.StateCodes(1) = 0
        ' ColumnCount ends as 1 when an update is flagged as available and as 0 otherwise.
        If AppUtilities.IsUpdateAvailable = False Then AppUtilities.ColumnCount = 0 Else AppUtilities.ColumnCount = 1
        AppUtilities.Fields(1) = ""
        AppUtilities.Fields(2) = ""
        AppUtilities.StateNames(2) = ""
        AppUtilities.IsTrialMode = False

        AppUtilities.IsInitialized = False

        ' After this call only shared state and the main window are touched, and none of this
        ' form's own members are used.
        Me.Dispose()

        ' When LevelIndex is 5 the main window is left as it is. For any other value it is shown,
        ' put back in the taskbar and maximized.
        If AppUtilities.LevelIndex <> 5 Then
            ' make main window visible (because can be in background now)
            My.Forms.MainWindow.Visible = True
            My.Forms.MainWindow.ShowInTaskbar = True

            My.Forms.MainWindow.WindowState = FormWindowState.Maximized
        End If

    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' HasRunOnce is cleared only when this table exists, but the three flags below are reset
        ' either way.
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354067577)) Then

            AppUtilities.HasRunOnce = False

        End If
        AppUtilities.IsSorted = False
        AppUtilities.EndIndex = 0
        AppUtilities.IsVerified = False
        ' The 25 keys are decoded and passed in a fixed order. e.Cancel is never set here, so this
        ' handler never stops the form from closing and OnFormClosed runs afterwards.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041336))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041315))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041298))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041672))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070391))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041154))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041272))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354041244))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957568))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068512))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068779))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070345))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957551))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957533))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957508))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957624))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067557))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957599))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957576))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354028685))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354028110))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354028360))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354028174))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354027885))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026636))

    End Sub

    Private Sub OnFormKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub


End Class
