''' <summary>
''' Non-inheritable class, visible within its assembly, declaring no members.
''' </summary>
Friend NotInheritable Class frmMessaggiSplash

End Class
