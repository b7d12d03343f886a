''' <summary>事業月報Ａ表（2026/04 から）の県計・市計・組計（HCD 0/999/888）の入力画面</summary>
Public Class GA0画72
    Inherits GA0画71
End Class
