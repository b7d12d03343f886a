' Web page class that holds private page state as fields: the login user ID, prefecture and
' insurer codes, a year-month and a fiscal-year date, and the transition type with its menu value.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf

''' <summary>
''' J070411 画面クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class J070411画
    Inherits System.Web.UI.Page

    ''ログインユーザーID用
    Private guserid As String
    ''道府県コード用
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''保険者コード用
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''年月・年度
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Held as a Date like the year-month field above, though it names a fiscal year.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''遷移タイプ
    Private gdiv As Integer
    Private gmenu As String

    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String

    ''更新チェック用

    ''部品クラス群
End Class
