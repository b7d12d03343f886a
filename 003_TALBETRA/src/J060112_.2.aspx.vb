' Declares an ASP.NET Web Forms page holding a common-class instance, its parameter structure, and
' fields for the user ID, control values and a check key.
Partial Public Class J060112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine slots, each preset to an empty string rather than Nothing.
    ''' </summary>
    Private gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Private cm As New ClsCommon

    '共通クラス構造体定義
    Private pm As ClsCommon.Param_Struct

    Public Sub New()
    End Sub

    'ユーザー名やコントロールの値を保持
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
