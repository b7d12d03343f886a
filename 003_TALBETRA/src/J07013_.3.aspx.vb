' Partial Web Forms page part declaring row update-check strings and a common helper object.
Imports System.Data.SqlClient


Partial Public Class J07013画
    Inherits System.Web.UI.Page


#Region " 変数定義 "

    'SQL文・DataAdapter・DataReader 用
    Private gupdchk(8) As String          '行毎の更新チェック用
    Private cm As New ClsCommon '共通クラス

#End Region

    ''' <summary>
    ''' Field initializers, including cm, still run when this empty constructor executes.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
