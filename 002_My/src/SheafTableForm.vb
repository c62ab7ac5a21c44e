''' <summary>
''' Declares a sealed class with an empty body, visible only within its assembly.
''' </summary>
Friend NotInheritable Class SheafTableForm

End Class
