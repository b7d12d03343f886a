Option Strict On
Option Explicit On


Partial Public Class JB522画

End Class
