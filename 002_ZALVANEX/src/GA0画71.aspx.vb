''' <summary>事業月報Ａ表（2026/04 から、保険者）の入力画面：GA0画5 の画面（様式は年月と HCD で決まる）</summary>
Public Class GA0画71
    Inherits GA0画5
End Class
