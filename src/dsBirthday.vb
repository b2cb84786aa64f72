Partial Class dsBirthday
End Class
