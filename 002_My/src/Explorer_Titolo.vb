''' <summary>
''' Declares a class with no members that is visible only in this assembly and cannot be inherited.
''' </summary>
Friend NotInheritable Class Explorer_Titolo

End Class
