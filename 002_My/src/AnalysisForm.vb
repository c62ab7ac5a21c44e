''' <summary>
''' Declares a class that cannot be inherited and has no members here.
''' </summary>
Friend NotInheritable Class AnalysisForm

End Class
