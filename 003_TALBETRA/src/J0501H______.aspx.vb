''' <summary>
''' J0501H画
''' </summary>
''' <remarks>予算実績書票の処理</remarks>
Partial Public Class J0501H画
    Inherits System.Web.UI.Page

#Region "フィールド"
    'USERID
    ''' <summary>
    ''' A Date always carries a day and time as well as the year and month. Only the year and month
    ''' parts should be compared, or two values for the same month can differ. Until it is set, it
    ''' holds Date.MinValue, which is 1 January of year 1.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                '年月
    ''' <summary>
    ''' An Integer defaults to 0, so a request that never sets it reads 0.
    ''' </summary>
    Dim gdiv As Integer

    '印刷　2018/10/02 from ------------------
    Dim gikbn1 As Integer
    ''' <summary>
    ''' This is printing state. It defaults to 0 on each request unless it is set again.
    ''' </summary>
    Dim gikbn2 As Integer
    ''' <summary>
    ''' This is printing state. It defaults to 0 on each request unless it is set again.
    ''' </summary>
    Dim gikbn3 As Integer
    ''' <summary>
    ''' This is a String used for printing. It is Nothing until it is assigned, so compare it with =
    ''' or String.IsNullOrEmpty rather than calling members on it.
    ''' </summary>
    Dim gskbn1 As String
    ''' <summary>
    ''' This is a String used for printing. It is Nothing until it is assigned, so compare it with =
    ''' or String.IsNullOrEmpty rather than calling members on it.
    ''' </summary>
    Dim gskbn2 As String
    ''' <summary>
    ''' This is a String used for printing. It is Nothing until it is assigned, so compare it with =
    ''' or String.IsNullOrEmpty rather than calling members on it.
    ''' </summary>
    Dim gskbn3 As String
    '印刷　2018/10/02 to ------------------

    Dim gchkkey As String

#End Region

End Class
