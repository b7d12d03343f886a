' Declares one part of an ASP.NET page class: the server controls its markup renders and the
' private fields that hold page state. Most controls fall into groups sharing a J00 code prefix. A
' text box such as J0011 is declared next to a label with the same name plus MK, and numbered
' labels fill the rest of the layout. The private fields hold the login user, the prefecture and
' insurer numbers, two search dates, the caller, the screen to return to, six classification slots
' and a check flag. ASP.NET builds a new Page instance for each request, so these fields start at
' their defaults on every request until code sets them again.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCommon
Imports System.Math

Partial Public Class J0501画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets a method in any part of this partial class handle a control's events through
    ''' a Handles clause. Each field name must match a control ID in the markup so that ASP.NET can
    ''' assign the control to it.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text001 is the only text box whose name does not follow the J00 pattern.
    ''' </summary>
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A label named J00nnMK goes with the text box named J00nn. Groups 1, 2 and 5 use the suffixes
    ''' 1, 2, 3 and 6, for example J0011, J0012, J0013 and J0016, while groups 3 and 4 use only
    ''' suffix 2.
    ''' </summary>
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0016MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0026 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0032MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0042MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0051MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0052MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0053MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0056MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0051 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0052 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0053 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0056 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0061MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0062MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0063MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0066MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Like the other String fields here, this one is Nothing until it is assigned, so code that
    ''' reads it first must handle Nothing.
    ''' </summary>
    Private guserid As String              'ログインユーザーID

    ''' <summary>
    ''' Integer fields default to 0, so until these are assigned, code reading them cannot tell an
    ''' unset number from a real 0.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  '道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer  '保険者番号

    ''' <summary>
    ''' Both fields default to Date.MinValue until assigned. Each holds a full Date value, so any
    ''' comparison on them also compares the day and time parts, not just the year or month.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date     '検索用年月（開始年月）
    Private gﾈﾝﾄﾞ As Date     '検索用年度

    ''' <summary>
    ''' An Integer code for the caller that is 0 until set. Any branching on it treats an unset
    ''' value as caller 0.
    ''' </summary>
    Private gdiv As Integer    '呼び元

    Private gmenu As String     'ページング用（戻り先の画面)

    ''' <summary>
    ''' There are three Integer slots and three String slots with matching numbers. The Integers
    ''' start at 0 and the Strings start as Nothing.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' The flag is a String rather than a Boolean, so it can hold any text value, and it is Nothing
    ''' until assigned.
    ''' </summary>
    Private gchkkey As String       'チェックフラグ

End Class
