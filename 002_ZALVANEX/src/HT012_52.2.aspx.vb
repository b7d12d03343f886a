' Declares part of an ASP.NET page class with two fields: a nine-element string array indexed zero
' through eight, and a ClsCommon instance created with each page object.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    ''*******************************************************************
    ''　機能：チェック完了画面
    ''　引数：なし
    ''　戻値：なし
    ''*******************************************************************
    Dim gupdchk(8) As String                 ' 20160803

    Dim cm As New ClsCommon             '共通クラス

End Class
