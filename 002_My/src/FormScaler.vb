''' <summary>
''' Fits a form designed for one screen resolution to the primary display by scaling its bounds and
''' every control's font.
''' </summary>
Partial Public NotInheritable Class FormScaler

    Private f_sca_Y As Single = 0
    Private f_sca_X As Single = 0

    Public Sub FitToScreen(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)

        Dim in_yNum As Integer = by_yNum
        Dim is_xNum As Integer = do_xNum

        Dim on_yNum As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Dim or_xNum As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width

        ' Designed for 768 rows on a 1080-row screen gives 1.40625. A zero design size gives
        ' Infinity, not an error.
        f_sca_Y = CSng(on_yNum) / CSng(in_yNum)
        f_sca_X = CSng(or_xNum) / CSng(is_xNum)

        ' Stops Windows Forms from applying its own automatic scaling on top of this one.
        as_frm.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        as_frm.Scale(New System.Drawing.SizeF(f_sca_X, f_sca_Y))

        For Each SonCtrl As Control In as_frm.Controls

            If SonCtrl.HasChildren Then

                ScaleControl(SonCtrl)

            Else

                ' A font takes one factor, so the vertical ratio is used.
                SonCtrl.Font = New Font(SonCtrl.Font.FontFamily, SonCtrl.Font.Size * f_sca_Y, _
                        SonCtrl.Font.Style, SonCtrl.Font.Unit, CByte(0))

            End If

        Next

        ' Children get explicit fonts first, so this ambient change cannot scale them twice.
        as_frm.Font = New Font(as_frm.Font.FontFamily, as_frm.Font.Size * f_sca_Y, _
                               as_frm.Font.Style, as_frm.Font.Unit, CByte(0))

    End Sub

    Private Sub ScaleControl(ByVal as_ctrl As Control)

        If as_ctrl.HasChildren Then

            For Each SonCtrl As Control In as_ctrl.Controls

                If SonCtrl.HasChildren Then

                    ScaleControl(SonCtrl)

                Else

                    SonCtrl.Font = New Font(SonCtrl.Font.FontFamily, SonCtrl.Font.Size * f_sca_Y, _
                            SonCtrl.Font.Style, SonCtrl.Font.Unit, CByte(0))

                End If

            Next

            as_ctrl.Font = New Font(as_ctrl.Font.FontFamily, as_ctrl.Font.Size * f_sca_Y, _
                                    as_ctrl.Font.Style, as_ctrl.Font.Unit, CByte(0))

        Else

            as_ctrl.Font = New Font(as_ctrl.Font.FontFamily, as_ctrl.Font.Size * f_sca_Y, _
                                    as_ctrl.Font.Style, as_ctrl.Font.Unit, CByte(0))

        End If

    End Sub

End Class
