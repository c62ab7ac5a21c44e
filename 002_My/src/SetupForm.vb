''' <summary>
''' Declares a sealed class, visible only within its assembly, with an empty body.
''' </summary>
Friend NotInheritable Class SetupForm

End Class
