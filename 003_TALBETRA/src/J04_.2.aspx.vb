' Declares the server-side fields of the ASP.NET Web Forms page J04画 and the private state its
' code keeps during a request. The page framework fills each Protected WithEvents field with the
' control of the same ID in the page markup, and WithEvents lets handlers attach with Handles
' clauses. The controls form a heading, three numbered groups of text boxes with their labels,
' four buttons and the labels TCD, TNM, HCD and HNM. The private fields after them hold values
' shared by the page's methods for the current request only. The Imports line lets SqlClient types
' be named without qualification.
Imports System.Data.SqlClient

Partial Public Class J04画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' form1 is the server form, and controls that post back, such as the buttons here, must sit
    ''' inside it in the markup to raise their events.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The first group runs from J001001 to J001901: the digit after J001 steps from 0 to 9, and
    ''' the last two digits name the group, 01 here. If a field has no control with a matching ID in
    ''' the markup, it stays Nothing and fails with a NullReferenceException when first used. A
    ''' rename must therefore be made both here and in the markup.
    ''' </summary>
    Protected WithEvents J001001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001201 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001301 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001601 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001701 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001801 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001901 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' 見えない１01 ends group 01, as 見えない１02 ends group 02. The ID contains a full-width digit, so the
    ''' markup ID must use that exact character, not an ASCII 1.
    ''' </summary>
    Protected WithEvents 見えない１01 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The second group, J001002 to J001902, follows the same ten-box numbering as the first.
    ''' </summary>
    Protected WithEvents J001002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001202 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001302 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001602 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001702 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001802 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001902 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 見えない１02 As Global.System.Web.UI.WebControls.TextBox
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
    ''' <summary>
    ''' Group 03 holds six boxes, J001003 to J001503, and has no 見えない１ box.
    ''' </summary>
    Protected WithEvents J001003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001203 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001303 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J001503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these buttons posts the page back. Its Click handler is wired with Handles on the
    ''' field name, which needs the field to stay WithEvents and keep its name.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' These four are Labels, so the browser never posts their text back. By default, view state is
    ''' what keeps a value set in code across a postback.
    ''' </summary>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label480 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label481 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' ASP.NET creates a new page instance for every request, so these fields start at their
    ''' defaults on every postback: Nothing for String and 0 for Integer. A value set during one
    ''' request is gone on the next unless code stores it and restores it.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Until they are assigned, both Date fields hold Date.MinValue, so code that reads them early
    ''' gets that value, not an error.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' The three Integer fields gikbn1 to gikbn3 start at 0, and the three String fields gskbn1 to
    ''' gskbn3 below start as Nothing.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Being an instance field, gchkkey is also Nothing at the start of each request. A value that
    ''' must be compared after a postback has to be carried through view state, session or a posted
    ''' field.
    ''' </summary>
    Private gchkkey As String ' ﾃﾞｰﾀ更新ﾁｪｯｸ用

    ''' <summary>
    ''' Declared with Dim at class level, pm is Private, like the g fields above, and is reset with
    ''' the page on each request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

End Class
