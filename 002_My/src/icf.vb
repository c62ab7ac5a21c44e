Friend NotInheritable Class icf

End Class
