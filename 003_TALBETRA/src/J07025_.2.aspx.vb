' Web page class with page-level fields; gupdchk(8) holds nine strings, indexed 0 through 8.
Imports System.Data.OleDb
Imports System.Text.Encoding
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class J07025画
    Inherits System.Web.UI.Page

    'グローバル変数の定義
    Dim gupdchk(8) As String    '更新チェック用変数
    Dim cm As New ClsCommon     '共通クラス関数用

End Class
