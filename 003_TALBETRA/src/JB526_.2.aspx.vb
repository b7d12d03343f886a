' Holds a web page's fields; Dim at class level makes each one private to the class.
Partial Public Class JB526画
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer   '部署
    Dim gmenu As String   '呼出元メニュー
    ''' <summary>
    ''' One As clause types all three as Integer.
    ''' </summary>
    Dim gikbn1, gikbn2, gikbn3 As Integer   ' 画面遷移区分
    Dim gskbn1 As String   ' 画面遷移制御区分
    Dim gskbn2 As String   ' 画面遷移制御区分
    Dim gskbn3 As String   ' 画面遷移制御区分
    Dim gchkkey As String  ' チェックされているキー
    Dim pm As ClsCommon.Param_Struct
End Class
