Partial Class PageFlow

End Class
