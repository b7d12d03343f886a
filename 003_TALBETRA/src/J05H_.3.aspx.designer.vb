Option Strict On
Option Explicit On


Partial Public Class J05H画

End Class
