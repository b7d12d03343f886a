Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    ''ユーザーID
    ''都道府県番号
    ''保険者番号
    ''年月
    ''年度
    ''div
    ''menu
    ''費用区分1
    ''費用区分2
    Private gikbn2 As Integer
    ''費用区分3
    Private gikbn3 As Integer
    ''整理項目区分1
    Private gskbn1 As String
    ''整理項目区分2
    Private gskbn2 As String
    ''整理項目区分3
    Private gskbn3 As String
    ''キー 
    Private gchkkey As String
    '' 更新チェック
    ''クラス定義
    ''クラス定義

End Class
