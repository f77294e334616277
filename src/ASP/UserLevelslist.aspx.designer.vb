Namespace ASP
Partial Public Class UserLevelslist
End Class
End Namespace
