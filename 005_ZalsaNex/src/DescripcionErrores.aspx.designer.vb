Option Strict On
Option Explicit On


Partial Public Class DescripcionErrores

End Class
