Option Strict On
Option Explicit On


Partial Public Class J01画2
    
End Class
