''' <summary>
''' Declares a sealed class, visible only within its assembly, whose body adds no members.
''' </summary>
Friend NotInheritable Class FORM_CORPUS

End Class
