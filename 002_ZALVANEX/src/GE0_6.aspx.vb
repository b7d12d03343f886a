' Declares the server controls of an ASP.NET page and the private fields that hold its working
' values. The page framework binds each Protected WithEvents field to the markup control whose ID
' matches the field name, and WithEvents lets Handles clauses attach event handlers to it. The
' private fields are plain instance state. A new page object is built for every request, so they
' start at their type defaults each time and last only for that one request.
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Data.Common

Partial Public Class GE0画6
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Field names here must stay identical to the control IDs in the .aspx markup; renaming only
    ''' one side leaves the field unassigned at run time, and any member access on it then throws
    ''' NullReferenceException.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO and TUKI, like the 処理 and 前月参照 boxes below, give their content only as a String
    ''' through Text, so any year, month or date taken from them needs explicit conversion before it
    ''' can go into the Integer or DateTime fields.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 処理年度 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 処理年 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 処理月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 前月参照年度 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 前月参照年月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The E-numbered boxes follow no contiguous sequence (E04, E08, E162, E20, E165 and so on), so
    ''' they cannot be reached by looping over consecutive numbers; each must be addressed by its
    ''' own field or by FindControl with its exact ID.
    ''' </summary>
    Protected WithEvents E04 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E08 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E162 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E20 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E165 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E156 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E183 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E29 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E30 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E41 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E42 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E43 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E177 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E136 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E44 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E184 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E45 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E46 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E47 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E48 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E49 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E50 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E51 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E52 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E137 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E54 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E55 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E56 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E57 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E58 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E138 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E60 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E61 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E62 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E63 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E64 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E139 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E66 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E67 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E68 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E69 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E70 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E71 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E72 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E73 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E74 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E75 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E76 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E77 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E78 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E79 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E80 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E81 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E82 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E83 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E84 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E85 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' These fields belong to one page instance, not to a user or session, so any value that must
    ''' survive a postback has to be kept elsewhere, for example in ViewState or Session.
    ''' </summary>
    Private guserid As String                           'ユーザＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                  '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                     '保険者番号
    ''' <summary>
    ''' This field and gﾈﾝﾄﾞ are DateTime, so before assignment they hold DateTime.MinValue rather
    ''' than Nothing, and an unset date can only be recognised by comparing with that value.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime                           '処理年月
    Private gﾈﾝﾄﾞ As DateTime                           '年度
    ''' <summary>
    ''' An unassigned Integer is 0, so gdiv reads as 0, the value its trailing comment marks 未処理,
    ''' until code sets it; only an explicit 1 gives the processed state.
    ''' </summary>
    Private gdiv As Integer                             '0:未処理,1:処理済
    Private gmenu As String                             '戻り先
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' gskbn1 to gskbn3 start as Nothing, while gikbn1 to gikbn3 start at 0, so calling a String
    ''' method on these before assignment throws.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' gchkkey is also a String that starts as Nothing until it is first assigned.
    ''' </summary>
    Private gchkkey As String
End Class
