''' <summary>
''' Sealed class limited to its assembly, with no members declared.
''' </summary>
Friend NotInheritable Class pictures_browser

End Class
