' Declares the server controls and the per-request fields of an ASP.NET page class, kept in a
' Partial class so the page logic can live in another part of J07024画. Each control sits in a
' Protected WithEvents field, which lets a method in another part of the class bind to that
' control's events with a Handles clause. The page framework fills each field from the markup
' control with the same ID. The Dim fields are private to the class and belong to one page object,
' so their values do not survive from one request to the next.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J07024画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Server-side form: the button and text boxes must sit inside it in the markup, or they cannot
    ''' post back.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' The field name must match the control ID in the markup; if they differ, the framework does
    ''' not assign the field and it stays Nothing.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The Text property of a TextBox returns an empty string, not Nothing, when the user leaves it
    ''' blank, so any code that reads it as a number must handle that case.
    ''' </summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Labels like these only show text; their values are not read back as user input on postback.
    ''' </summary>
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Input text boxes declared WithEvents, so handlers in another part of the class can subscribe
    ''' to their events by name.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Display labels are declared separately from the text boxes, so renaming one does not touch
    ''' the other.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '変数
    Dim guserid As String            'ログインユーザーID
    ''' <summary>
    ''' Integer fields start at 0 until code assigns them, so a 0 here can mean "not yet set" as
    ''' well as a real value.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '保健者番号
    ''' <summary>
    ''' Date fields start at the minimum value of the Date type until assigned; code comparing them
    ''' should not treat that default as a real processing date.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date               '処理年月
    Dim gﾈﾝﾄﾞ As Date                '年度
    Dim gdiv As Integer              '事業区分
    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, so a call such as Length on it fails
    ''' until a value is assigned.
    ''' </summary>
    Dim gmenu As String              'メニュー制御
    ''' <summary>
    ''' These three Integer fields and the three String fields below start as 0 and Nothing
    ''' respectively on each new page object.
    ''' </summary>
    Dim gikbn1 As Integer            '（スキップ用）
    Dim gikbn2 As Integer            '（スキップ用）
    Dim gikbn3 As Integer            '（スキップ用）
    Dim gskbn1 As String             '（スキップ用）
    Dim gskbn2 As String             '（スキップ用）
    Dim gskbn3 As String             '（スキップ用）
    ''' <summary>
    ''' Starts as Nothing on each request, like the other String fields here.
    ''' </summary>
    Dim gchkkey As String
    '共通クラス
    ''' <summary>
    ''' cm, declared above, is Nothing until code in the same request creates it, because the page
    ''' object is new for each request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

End Class
