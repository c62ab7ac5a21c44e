''' <summary>
''' Declares a class that cannot be inherited and is visible only inside its assembly; it has no
''' members.
''' </summary>
Friend NotInheritable Class DetailsForm

End Class
