' Holds a partial ASP.NET page's private fields for login, region, insurer, period and category
' values, which reset on each request because every request gets a new page instance.
Imports NORRABEX.ClsCommon

Partial Public Class JT022画61
    Inherits System.Web.UI.Page

    Dim guserid As String          'ﾛｸﾞｲﾝﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer ' 都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date             '年月単位
    Dim gﾈﾝﾄﾞ As Date              '年度単位
    Dim gdiv As Integer            '区分
    Dim gmenu As String
    ''' <summary>
    ''' Integer fields start at 0 and String fields at Nothing until assigned.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String            '画面内でのチェックエラーに使うキー

End Class
