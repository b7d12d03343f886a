' Holds the server-control fields and per-request state for a Web Forms page. ASP.NET fills each
' Protected field when the markup declares a server control with the same ID. Declaring them
' WithEvents lets handlers elsewhere in the partial class attach through Handles clauses. The Dim
' fields below are ordinary instance fields and are not kept in ViewState or Session, so every
' postback starts them at their defaults until code sets them again.
Imports System.Web.UI

Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Controls whose values must post back to the page have to be inside this server form.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text box values always arrive as strings, so any numeric or date use of them needs parsing
    ''' that copes with blank or malformed input.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 診療月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each field name must match its control ID exactly; if a rename touches only one side, the
    ''' field stays Nothing and the first access throws NullReferenceException.
    ''' </summary>
    Protected WithEvents C36MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C561MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' These input boxes are declared field by field rather than held in a collection, so code that
    ''' reads or fills them has to name each one, and any box added to the markup also needs a new
    ''' field here.
    ''' </summary>
    Protected WithEvents C031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C034 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C559 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C035 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C560 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C036 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C561 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C48MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C564MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C044 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C045 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C046 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C562 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C047 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C563 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C048 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C564 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Assigning a different control to a WithEvents field moves any Handles bindings to the new
    ''' object and detaches them from the old one.
    ''' </summary>
    Protected WithEvents C572MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' C565 is the last input box declared here; the labels between groups only display text and
    ''' are not read back on postback.
    ''' </summary>
    Protected WithEvents C565 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' A class-level Dim is Private, and a fresh Page object is built for each request, so this
    ''' value must be set again on every request before use.
    ''' </summary>
    Dim guserid As String                           'ログインＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                  '都道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '保険者
    ''' <summary>
    ''' A Date field starts at Date.MinValue (#1/1/0001#) until assigned, so any comparison or
    ''' formatting done before it is set works on that value.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date       '処理年月
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' An Integer field starts at 0 and a String field starts at Nothing, so code that tests these
    ''' before they are assigned sees those defaults.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' These three Integer fields and the three String fields after them start at 0 and Nothing on
    ''' each request.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Like the other String fields, this one is Nothing on every new request until code assigns
    ''' it.
    ''' </summary>
    Dim gchkkey As String

    ''' <summary>
    ''' As with the other fields, this value lasts only for the current request and is not carried
    ''' across postbacks.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

End Class
