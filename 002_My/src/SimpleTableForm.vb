''' <summary>
''' Declares a sealed, assembly-only class whose body holds no members or code.
''' </summary>
Friend NotInheritable Class SimpleTableForm

End Class
