Partial Public Class DsPasos
End Class
