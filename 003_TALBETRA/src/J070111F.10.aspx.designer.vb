Option Strict On
Option Explicit On


Partial Public Class J070111F画
End Class
