Partial Public Class J07015画
    Inherits System.Web.UI.Page

    '共通ｸﾗｽ

    'ユーザーID保持

    'Load時点の負担者番号（変更を検知する）

    'キー項目保持域

    'アクセス制限キー保持

    '入力内容チェック用

    '操作チェック用（コントロールの上で最後にした操作の内容を格納）

End Class
