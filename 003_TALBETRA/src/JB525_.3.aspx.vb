' ASP.NET page whose fields reset on each request, since each request builds a new page instance.
Partial Public Class JB525画
    Inherits System.Web.UI.Page

#Region "クラス内変数"
    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String '更新前チェック用
    Dim cm As New ClsCommon      ' 共通クラス
    Dim pm As New ClsCommon.Param_Struct ' 共通クラス
#End Region


End Class
