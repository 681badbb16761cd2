Partial Class Form2

End Class
