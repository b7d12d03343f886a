Imports System.Data.SqlClient
Imports TALBETRA.utility
Imports System.Web.UI.WebControls
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports System.Web.Security.AntiXss
Imports System.Web.Services.Description
Imports System.Numerics

Partial Public Class J07023画 '自己査定内容

    Inherits System.Web.UI.Page

#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
#Enable Warning BC42105 ' 関数にすべてのコード パスで値が返されるわけではありません。
End Class
