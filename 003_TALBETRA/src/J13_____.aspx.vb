' Declares the page-level fields of a Web Forms page. They hold its working values: login ID,
' prefecture and insurer numbers, processing month and fiscal year, the previous screen, a check
' key and a parameter structure; ASP.NET creates a new page instance per request, so these reset
' each request.
Option Strict On
Option Explicit On

Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    '共通に使う値を格納
    Dim guserid As String                 'ログインID
    ''' <summary>
    ''' Integer fields start at 0 and Date fields at Date.MinValue until assigned.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                    '処理年月
    Dim gﾈﾝﾄﾞ As Date                     '年度（７月～翌年６月）
    '
    Dim gdiv As Integer                   '画面用　ｷｬｯｼｭ（積上げ表）
    '
    Dim gmenu As String                   '起動前の画面
    Dim gikbn1 As Integer                 '7/23
    Dim gikbn2 As Integer                 '7/23
    Dim gikbn3 As Integer                 '7/23
    Dim gskbn1 As String                  '7/23
    Dim gskbn2 As String                  '7/23
    Dim gskbn3 As String                  '7/23
    '**************************************************
    Dim gchkkey As String                 'ﾁｪｯｸｷｰ

    Dim pm As ClsCommon.Param_Struct      '5/13 /15ADD
End Class
