Partial Public Class J060122画
    Inherits System.Web.UI.Page

    '共通メソッド呼び出し

    ''' <summary>
    ''' ASP.NET creates a new page object for every request, so this field and every field below
    ''' start again at their defaults on each postback. A value set while handling one postback is
    ''' gone on the next unless it is stored in view state, in Session, or in a control.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct     '共通変数の定義

    'ログインユーザＩＤ
    Private guserid As String

    'グローバル変数
    ''' <summary>
    ''' Both Date fields read Date.MinValue, the first of January of year 1, until assigned. A Date
    ''' also carries a time of day, so comparing two of them with = compares the time as well as the
    ''' day.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date

    Private gdiv As Integer
    Private gmenu As String

    ''' <summary>
    ''' These three are Integer, while the matching gskbn fields below are String. An unset Integer
    ''' reads 0 and an unset String reads Nothing, so a test for "not yet set" differs between the
    ''' two sets. Comparing one set with the other also needs a conversion.
    ''' </summary>
    Private gikbn1 As Integer   '銘柄コード
    Private gikbn2 As Integer   '銘柄年
    Private gikbn3 As Integer   '銘柄回

    Private gskbn1 As String    '詳細コード
    Private gskbn2 As String    '詳細年
    Private gskbn3 As String    '詳細回

    ''' <summary>
    ''' Nothing until assigned. Joining it with &amp; treats Nothing as an empty string, but calling
    ''' a method on it, such as Trim or Length, throws NullReferenceException.
    ''' </summary>
    Private gchkkey As String   '参照ＣＳＶキー

End Class
