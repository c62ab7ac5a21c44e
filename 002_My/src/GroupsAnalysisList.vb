''' <summary>
''' Declares a sealed, assembly-visible class whose body holds no members or code.
''' </summary>
Friend NotInheritable Class GroupsAnalysisList

End Class
