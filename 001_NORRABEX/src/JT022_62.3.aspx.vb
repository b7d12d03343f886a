' Declares per-page fields: a string array, a ClsCommon instance and a Param_Struct.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class JT022画62
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indices 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    'クラス set
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct    'パラメーター Service 受け渡し用構造体の定義
End Class
