''' <summary>
''' Sealed Friend class with an empty body and no members.
''' </summary>
Friend NotInheritable Class frmFinestra

End Class
