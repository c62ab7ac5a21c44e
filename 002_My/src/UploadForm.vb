''' <summary>
''' Non-inheritable, assembly-only class whose body declares no members.
''' </summary>
Friend NotInheritable Class UploadForm

End Class
