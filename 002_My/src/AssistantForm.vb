''' <summary>
''' An assembly-only class that cannot be inherited and declares no members.
''' </summary>
Friend NotInheritable Class AssistantForm

End Class
