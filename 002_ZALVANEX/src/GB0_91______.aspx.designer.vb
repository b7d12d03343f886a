Option Strict On
Option Explicit On


Partial Public Class GB0画91
    Inherits Global.System.Web.UI.Page

    '注意: 以下のプレースホルダー宣言は Web フォーム デザイナーで必要です。

End Class
