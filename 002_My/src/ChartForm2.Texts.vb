Partial Friend NotInheritable Class ChartForm2

    ' The hidden texts and SQL fragments of ChartForm2. The texts are not part of the project: each
    ' constant holds its own name, so different names stay different and no text is decoded.
    Private Const cn_kh As String = "cn_kh"
    Private Const cn_lp As String = "cn_lp"
    Private Const cn_lv As String = "cn_lv"
    Private Const cn_mc As String = "cn_mc"
    Private Const fr_ao As String = "fr_ao"
    Private Const fr_ap As String = "fr_ap"
    Private Const fr_ax As String = "fr_ax"
    Private Const fr_ay As String = "fr_ay"
    Private Const fr_az As String = "fr_az"
    Private Const fr_i As String = "fr_i"
    Private Const fr_jv As String = "fr_jv"
    Private Const fr_jw As String = "fr_jw"
    Private Const fr_krv As String = "fr_krv"
    Private Const fr_ll As String = "fr_ll"
    Private Const fr_mn As String = "fr_mn"
    Private Const fr_mp As String = "fr_mp"
    Private Const fr_mq As String = "fr_mq"
    Private Const fr_msn As String = "fr_msn"
    Private Const fr_mt As String = "fr_mt"
    Private Const fr_nu As String = "fr_nu"
    Private Const fr_v As String = "fr_v"

End Class
