' Stretches a form from its design size to the primary screen's size. FitToScreen stores the
' height and width ratios in the two fields, resizes the form with Form.Scale, then walks the
' control tree. Fonts are scaled by the height ratio only. ScaleControl recurses into containers
' and reads those fields, so it must run only after FitToScreen sets them.
Partial Public NotInheritable Class FormScaler

    Private f_sca_Y As Single = 0
    Private f_sca_X As Single = 0

    Public Sub FitToScreen(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)

        Dim in_yNum As Integer = designHeight
        Dim is_xNum As Integer = designWidth

        Dim on_yNum As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Dim or_xNum As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width

        ' For example, a 768-high design on a 1080-high screen gives 1.40625, so an 8-point font
        ' becomes 11.25. A zero design size gives an infinite factor, not an exception.
        f_sca_Y = CSng(on_yNum) / CSng(in_yNum)
        f_sca_X = CSng(or_xNum) / CSng(is_xNum)

        ' Automatic scaling is turned off so that only the explicit factors below resize the form.
        frm.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        frm.Scale(New System.Drawing.SizeF(f_sca_X, f_sca_Y))

        For Each SonCtrl As Control In frm.Controls

            If SonCtrl.HasChildren Then

                ScaleControl(SonCtrl)

            Else

                SonCtrl.Font = New Font(SonCtrl.Font.FontFamily, SonCtrl.Font.Size * f_sca_Y, _
                        SonCtrl.Font.Style, SonCtrl.Font.Unit, CByte(0))

            End If

        Next

        frm.Font = New Font(frm.Font.FontFamily, frm.Font.Size * f_sca_Y, _
                               frm.Font.Style, frm.Font.Unit, CByte(0))

    End Sub

    Private Sub ScaleControl(ByVal ctrl As Control)

        If ctrl.HasChildren Then

            For Each SonCtrl As Control In ctrl.Controls

                If SonCtrl.HasChildren Then

                    ScaleControl(SonCtrl)

                Else

                    SonCtrl.Font = New Font(SonCtrl.Font.FontFamily, SonCtrl.Font.Size * f_sca_Y, _
                            SonCtrl.Font.Style, SonCtrl.Font.Unit, CByte(0))

                End If

            Next

            ' A container's own font is scaled after its children's fonts.
            ctrl.Font = New Font(ctrl.Font.FontFamily, ctrl.Font.Size * f_sca_Y, _
                                    ctrl.Font.Style, ctrl.Font.Unit, CByte(0))

        Else

            ctrl.Font = New Font(ctrl.Font.FontFamily, ctrl.Font.Size * f_sca_Y, _
                                    ctrl.Font.Style, ctrl.Font.Unit, CByte(0))

        End If

    End Sub

End Class
