' Declares the server-side controls and per-request working fields of the J07043画 Web Forms page,
' which inherits System.Web.UI.Page. Because the class is Partial, these members merge with every
' other Partial declaration of J07043画 into one type, so methods in those declarations can use
' these controls and fields directly. The controls are a form, a button, text boxes and labels.
' Each is declared WithEvents so event handlers can attach to it with Handles clauses. The Dim
' fields after them are private to the class and hold values for one request only, because ASP.NET
' builds a new page instance for each request.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07043画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET assigns each of these Protected fields to the control whose ID equals the field name
    ''' when the page is built. If a field is renamed without also renaming the control ID, the
    ''' field stays Nothing, and its first use throws NullReferenceException.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' This is the only Button declared here. Being WithEvents, a handler written as Handles
    ''' ButtonDefault.Click runs during the postback the button triggers, after the page's Load
    ''' event.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0001 is a TextBox, so its Text is posted back from the browser and can be read in event
    ''' handlers. A Label's Text survives a postback only through view state.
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
    ''' These eight text boxes post their Text back as strings. Any numeric use needs a conversion
    ''' that copes with blank or non-numeric input.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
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

    ''' <summary>
    ''' guserid starts as Nothing. Like every field below it, it is reset on each request because
    ''' the page object is recreated, so its value must be loaded again whenever a request needs it.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer              '業者番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  '保険者番号
    ''' <summary>
    ''' Date fields default to Date.MinValue until assigned, so an unassigned gﾈﾝｹﾞﾂ or gﾈﾝﾄﾞ
    ''' compares as the earliest representable date instead of raising an error.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                           '診療年月
    Dim gﾈﾝﾄﾞ As Date                           'ログイン年度

    ''' <summary>
    ''' gdiv, like the other Integer fields, holds 0 until set, so 0 cannot be told apart from
    ''' "never assigned".
    ''' </summary>
    Dim gdiv As Integer                         '分割
    Dim gmenu As String                         'ﾒﾆｭｰ
    '2019/09/24 変更依頼（No73） ADD START
    Dim gikbn1 As Integer
    ''' <summary>
    ''' gikbn1 to gikbn3 default to 0, and gskbn1 to gskbn3 default to Nothing. Code that reads
    ''' these strings before they are set must therefore allow for Nothing.
    ''' </summary>
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String '変更依頼（No73） ADD END
    ''' <summary>
    ''' Like the other strings, gchkkey is Nothing until assigned. Calling a String method on it
    ''' before that throws NullReferenceException.
    ''' </summary>
    Dim gchkkey As String

    '2019/09/06 変更依頼（No73） ADD START
    '2019/09/06 変更依頼（No73） ADD END
End Class
