''' <summary>
''' Sealed class visible only inside its assembly, declaring no members.
''' </summary>
Friend NotInheritable Class ThresholdForm

End Class
