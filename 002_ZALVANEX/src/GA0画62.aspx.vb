''' <summary>事業月報Ａ表（2018/04～2026/03）の県計・市計・組計（HCD 0/999/888）の入力画面</summary>
Public Class GA0画62
    Inherits GA0画61
End Class
