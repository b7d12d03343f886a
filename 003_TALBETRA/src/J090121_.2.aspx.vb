' Holds private state fields for an ASP.NET Web Forms page, each declared here without an initial
' value.
#Region "Imports"
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.AspNet.Identity.EntityFramework
Imports System.Data.SqlClient
#End Region

Partial Public Class J090121画
    Inherits System.Web.UI.Page

#Region "変数"
    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so these fields start empty again on
    ''' every postback.
    ''' </summary>
    Private guserid As String

    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Until assigned, both Date fields hold Date.MinValue and the Integer fields hold zero.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer

    Private gmenu As String
    Private gikbn1 As Integer   '遷移元情報
    Private gikbn2 As Integer   '遷移元情報
    Private gikbn3 As Integer   '遷移元情報
    Private gskbn1 As String   '遷移元情報
    Private gskbn2 As String   '遷移元情報
    Private gskbn3 As String   '遷移元情報

    Private gchkkey As String


#End Region
End Class
