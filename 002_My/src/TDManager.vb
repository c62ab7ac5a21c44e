''' <summary>
''' Progress window of the text-data load. The caller writes its texts, hides the parts it does
''' not need and closes it when the load ends.
''' </summary>
Friend Class TDManager

    Public Function GetRepeatButton() As System.Windows.Forms.Button
        Return RepeatButton
    End Function

    Public Function GetHeaderButton() As System.Windows.Forms.Button
        Return HeaderButton
    End Function

    Public Function GetNumbersButton() As System.Windows.Forms.Button
        Return NumbersButton
    End Function

    Public Function GetArticlesButton() As System.Windows.Forms.Button
        Return ArticlesButton
    End Function

    Public Function GetDeleteButton() As System.Windows.Forms.Button
        Return DeleteButton
    End Function

    Public Function GetResetButton() As System.Windows.Forms.Button
        Return ResetButton
    End Function

    Public Function GetEndButton() As System.Windows.Forms.Button
        Return EndButton
    End Function

    Public Function GetModifyButton() As System.Windows.Forms.Button
        Return ModifyButton
    End Function

End Class
