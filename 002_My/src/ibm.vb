Friend NotInheritable Class ibm

End Class
