Option Strict On
Option Explicit On


Partial Public Class JB526画

End Class
