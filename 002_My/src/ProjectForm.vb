''' <summary>
''' Declares an empty class that is visible only within its assembly and cannot be inherited.
''' </summary>
Friend NotInheritable Class ProjectForm

End Class
