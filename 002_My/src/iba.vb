Friend NotInheritable Class iba

End Class
