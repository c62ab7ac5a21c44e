Partial Friend Class OptionsDialog2

    ' The hidden labels and SQL texts of OptionsDialog2. The texts are not part of the project: each
    ' constant holds its own name, so different names stay different and no text is decoded.
    Private Const LAN_ME_3_2_6 As String = "LAN_ME_3_2_6"
    Private Const LAN_ME_3_2_12 As String = "LAN_ME_3_2_12"
    Private Const LAN_ME_3_2_30 As String = "LAN_ME_3_2_30"
    Private Const LAN_ME_3_2_54 As String = "LAN_ME_3_2_54"
    Private Const LAN_ME_3_7_3 As String = "LAN_ME_3_7_3"
    Private Const LAN_ME_3_7_9 As String = "LAN_ME_3_7_9"
    Private Const LAN_ME_3_7_33 As String = "LAN_ME_3_7_33"
    Private Const LAN_ME_3_7_36 As String = "LAN_ME_3_7_36"
    Private Const LAN_ME_3_7_37 As String = "LAN_ME_3_7_37"
    Private Const LAN_ME_3_7_68 As String = "LAN_ME_3_7_68"
    Private Const LAN_ME_3_7_69 As String = "LAN_ME_3_7_69"
    Private Const LAN_Word_16 As String = "LAN_Word_16"
    Private Const LAN_Word_31 As String = "LAN_Word_31"
    Private Const LAN_Word_137 As String = "LAN_Word_137"
    Private Const LAN_Word_138 As String = "LAN_Word_138"
    Private Const LAN_Word_139 As String = "LAN_Word_139"
    Private Const LAN_Word_140 As String = "LAN_Word_140"
    Private Const LAN_Word_161 As String = "LAN_Word_161"
    Private Const LAN_Word_162 As String = "LAN_Word_162"
    Private Const LAN_Word_167 As String = "LAN_Word_167"
    Private Const LAN_Word_169 As String = "LAN_Word_169"
    Private Const LAN_Word_180 As String = "LAN_Word_180"
    Private Const LAN_Word_182 As String = "LAN_Word_182"
    Private Const LAN_Word_197 As String = "LAN_Word_197"

End Class
