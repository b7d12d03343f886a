' Holds page-wide state for this web page as private fields: a login ID, numeric and date keys, a
' menu number, three numbered input-judgment divisions with matching error-message strings, and a
' check key.
Imports System.Data.SqlClient
Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''クラス内共通変数定義
    Dim guserid As String                 ''ログインＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer              '' --道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  '' --保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                        '' --年月
    Dim gﾈﾝﾄﾞ As Date                         '' --年度
    Dim gdiv As Integer                   '' --区分
    Dim gmenu As String                   '' --メニュー番号
    ''' <summary>
    ''' The three Integer divisions pair with the three message strings below by their leading
    ''' number; fields not yet assigned read as 0 or Nothing.
    ''' </summary>
    Dim gikbn1 As Integer                 ''1-総括票入力判定区分(CG026.要求)
    Dim gikbn2 As Integer                 ''2-費用額集計票入力判定区分(CG005.要求)
    Dim gikbn3 As Integer                 ''3-審査報酬額集計票入力判定区分(CG005.要求)
    Dim gskbn1 As String                  ''1-総括票エラーメッセージＩ/Ｆ項目
    Dim gskbn2 As String                  ''2-費用額集計票エラーメッセージＩ/Ｆ項目
    Dim gskbn3 As String                  ''3-審査報酬額集計票エラーメッセージＩ/Ｆ項目
    Dim gchkkey As String                 '' --チェックキー

End Class
