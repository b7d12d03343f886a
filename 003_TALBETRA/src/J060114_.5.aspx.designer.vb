Option Strict On
Option Explicit On


Partial Public Class J060114画

End Class
