Partial Friend NotInheritable Class MainForm13

    ' The hidden labels, file names and column names of MainForm13. The texts are not part of the
    ' project: each constant holds its own name, so different names stay different and no text is
    ' decoded.
    Private Const TITLE_COLOR As String = "TITLE_COLOR"
    Private Const ACTIVE_COLOR As String = "ACTIVE_COLOR"
    Private Const OBJ_COLOR As String = "OBJ_COLOR"
    Private Const DEFAULT_LANGUAGE As String = "DEFAULT_LANGUAGE"
    Private Const ALL_TAGS As String = "ALL_TAGS"
    Private Const TAG_COLUMN As String = "TAG_COLUMN"
    Private Const ITEM_COLUMN As String = "ITEM_COLUMN"
    Private Const ITEM_COLUMN_NAME As String = "ITEM_COLUMN_NAME"
    Private Const TAGHEADER_LABEL As String = "TAGHEADER_LABEL"
    Private Const FILE_STOPLIST As String = "FILE_STOPLIST"
    Private Const FILETYPE_STOPLIST As String = "FILETYPE_STOPLIST"
    Private Const STAMPFORWORDCLOUDS As String = "STAMPFORWORDCLOUDS"
    Private Const OUTPUT_NEW_MEMO As String = "OUTPUT_NEW_MEMO"
    Private Const TXTFILE_SAVING As String = "TXTFILE_SAVING"
    Private Const heartmark As String = "heartmark"

    ' LNG returns its key's own digits for the same reason.
    Private Function LNG(ByVal key As Integer) As String
        Return key.ToString()
    End Function

End Class
