''' <summary>
''' Declares the class with no members of its own in this body.
''' </summary>
Friend NotInheritable Class PageSelectionForm

End Class
