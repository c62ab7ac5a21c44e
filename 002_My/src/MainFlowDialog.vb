''' <summary>
''' Sealed Friend class that declares no members, fields or behaviour of its own.
''' </summary>
Friend NotInheritable Class MainFlowDialog

End Class
