Partial Public Class dsDividend
End Class
