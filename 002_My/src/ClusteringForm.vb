''' <summary>
''' Declares a class that cannot be inherited, visible only within its assembly, with an empty body.
''' </summary>
Friend NotInheritable Class ClusteringForm

End Class
