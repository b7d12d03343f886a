' Declares fields for an ASP.NET page class; ASP.NET builds a new page object for each request, so
' these values do not survive postbacks by themselves.
Imports System.Data.SqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing.Printing
Public Partial Class J07025画
    Inherits System.Web.UI.Page

#Region " 変数定義 "

    '共通クラス
    Dim pm As ClsCommon.Param_Struct   'パラメータ構造体

    'ログインしたﾕｰｻﾞｰIDを格納
    Dim guserid As String
    'ネットワークの中で00北海道,01東北...各事業所を一意に決めるコード
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    '事業所の中で建設,興業等を一意に決めるコード
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer

    ''' <summary>
    ''' One As clause makes both fields Date.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer 'データ区分
    Dim gmenu As String 'メニュー

    ''' <summary>
    ''' All three fields are Integer.
    ''' </summary>
    Dim gikbn1, gikbn2, gikbn3 As Integer '異動区分
    ''' <summary>
    ''' All three fields are String.
    ''' </summary>
    Dim gskbn1, gskbn2, gskbn3 As String '申請区分

    '更新チェック
    Dim gchkkey As String

#End Region


End Class
