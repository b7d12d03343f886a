' Declares the server controls of a web form page (one form, one button, several text boxes and
' many labels) and a set of private per-request variables. The controls are Protected WithEvents,
' so ASP.NET assigns to each field the control in the page markup whose ID matches its name, and
' handlers can attach to their events with Handles clauses. The Dim fields at the end are private
' instance fields. A new page object is built for each request, so those fields start at their
' default values every time. Because the class is Partial, these declarations merge with any other
' Partial declaration of J070211画.
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO.Compression

Partial Public Class J070211画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET fills this field from the form element whose ID is form1, so renaming either the
    ''' field or the markup ID breaks the link and leaves the field as Nothing.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Being declared WithEvents, a method in this class can handle its Click event with a Handles
    ''' ButtonDefault.Click clause rather than adding the handler by hand.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' KBN and KBNZ are text boxes, so on postback their Text is restored from the submitted form
    ''' data before the page's Load event runs.
    ''' </summary>
    Protected WithEvents KBN As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents KBNZ As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text from this box reaches code as a String, so any numeric or date use of it needs an
    ''' explicit conversion that can fail on bad input.
    ''' </summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these eight text boxes exposes its input through Text. When the box is empty, Text
    ''' gives an empty string rather than Nothing, so emptiness checks should test for "".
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
    ''' The labels from here to the end of the control list only show text; with view state enabled,
    ''' a Label keeps its Text across postbacks, which the Dim fields below do not.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' A Dim at class level makes this and the following fields private to this class. They are not
    ''' kept between requests, so each must be set again on every request before use.
    ''' </summary>
    Dim guserid As String                       'ユーザID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                 '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                  '保健者番号
    ''' <summary>
    ''' A Date always holds a full day and time of day, so comparing this field or gﾈﾝﾄﾞ compares
    ''' whole dates, not only the year or month. Unset, both default to #1/1/0001#.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                          '年月
    Dim gﾈﾝﾄﾞ As Date                           '年度
    Dim gdiv As Integer                         '事業区分
    Dim gmenu As String                         'メニュー番号
    ''' <summary>
    ''' The three Integer fields default to 0 and the three String fields below default to Nothing,
    ''' so code that reads them before assignment must allow for those defaults.
    ''' </summary>
    Dim gikbn1 As Integer                       '遷移区分１
    Dim gikbn2 As Integer                       '遷移区分２
    Dim gikbn3 As Integer                       '遷移区分３
    Dim gskbn1 As String                        '選択区分１
    Dim gskbn2 As String                        '選択区分２
    Dim gskbn3 As String                        '選択区分３
    Dim gchkkey As String                       'チェックキー

End Class
