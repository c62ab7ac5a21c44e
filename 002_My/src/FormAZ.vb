''' <summary>
''' Declares a sealed class, visible only inside the assembly, with an empty body.
''' </summary>
Friend NotInheritable Class FormAZ

End Class
