Partial Class ArcEmployees
End Class
