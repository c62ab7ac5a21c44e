''' <summary>
''' Declares a sealed, assembly-visible class; its body here defines no fields or methods.
''' </summary>
Friend NotInheritable Class FORM_IMMISSIONE

End Class
