' Holds the server-side fields of a web form page: ASP.NET assigns each control field to the
' element in the page markup whose ID matches its name. WithEvents lets handlers in this class
' attach to those controls through Handles clauses. Besides the controls, the class keeps plain
' per-instance fields for the login user, numbers, dates, a mode value, menu and grouping values,
' a check key and a shared parameter structure. Because a new page object serves every request,
' none of these plain fields carries a value from one request to the next; each starts at its
' type's default until the request assigns it.
Partial Public Class J07013画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' TextBox, Button and CheckBox controls must sit inside this server-side form, or ASP.NET
    ''' raises an error when the page renders, so it has to enclose every input control declared
    ''' below.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' A click submits the form back to the same page, where any handler bound to this field
    ''' through WithEvents runs after the page has loaded the posted values.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A Label posts no value back; any text set on it in code survives a postback only through
    ''' view state, not through the submitted form.
    ''' </summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' On postback the Text property is filled from the submitted form data before Load, so code
    ''' sees what the user typed rather than the value last rendered.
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
    ''' These Label fields, like the others, only display text and contribute nothing to the posted
    ''' form.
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
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' As with the TextBox fields above, each of these returns the user's edited Text on postback,
    ''' and reads of it see the posted value.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Checked is taken from the posted form; a browser sends nothing for an unchecked box, and the
    ''' control reads that absence as False.
    ''' </summary>
    Protected WithEvents 入力01 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' These Label fields show whatever text is assigned during the request; setting one has no
    ''' effect on the submitted data.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    'ログインユーザーID（セッション）
    Dim guserid As String

    '改集番号
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    '保険者集約番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer

    'ファイル年月
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' A Date field with no initializer starts at #1/1/0001# in each request, so comparisons
    ''' against it before assignment see that minimum date.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date

    '参照：1　更新:2  追加:3　削除:9　
    Dim gdiv As Integer

    'メニュー参照
    Dim gmenu As String

    '項目グループ1〜3　１.資格　２.給付　３.限度額
    Dim gikbn1 As Integer
    ''' <summary>
    ''' An Integer starts at 0 in each request, which lies outside the 1 to 3 range listed above
    ''' until code sets it.
    ''' </summary>
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    '索引共通区分1〜3　
    Dim gskbn1 As String
    ''' <summary>
    ''' A String field starts as Nothing in each request, so calling a method on it before it is
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Dim gskbn2 As String
    Dim gskbn3 As String

    'チェックキー項目
    Dim gchkkey As String

    '集約表更新チェック用

    '共通クラス
    ''' <summary>
    ''' This field has no initializer and is recreated with every page object, so it starts from its
    ''' type's default value on each request. Any setting it must carry has to be assigned again
    ''' during that request before use.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

End Class
