' Declares the server controls of one ASP.NET Web Forms page and the private fields its page logic
' shares while it handles a request. Each control field is Protected WithEvents. ASP.NET assigns
' it the control whose ID matches in the page markup, and handlers can attach to its events with
' Handles clauses. These fields stay Nothing until the page's control tree is built, so code
' should reach them from Init or Load onward. The Dim fields below live on the page instance, and
' ASP.NET creates a new instance for every request, so their values do not survive a postback
' unless code sets them again.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls


Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' HtmlForm is the server-side form. ASP.NET raises an error at render time if a Button or
    ''' TextBox declared here is placed outside it.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO, TUKI and 診療月 are TextBoxes, so their Text arrives as a string on postback and has to
    ''' be converted before it can go into the Date fields gﾈﾝｹﾞﾂ or gﾈﾝﾄﾞ. A blank or malformed
    ''' entry would fail a strict conversion.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 診療月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The F-numbered TextBoxes follow a pattern: adding one to a number in this group gives the
    ''' matching field in the next group, and adding two gives the one in the group after that. For
    ''' example F65 → F66 → F67, and F97 → F98 → F99.
    ''' </summary>
    Protected WithEvents F65 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F71 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F77 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F83 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F90 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F97 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F66 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F72 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F78 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F84 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F91 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F98 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F67 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F73 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F79 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F85 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F92 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F99 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Each MK Label carries the number that follows the third TextBox group, e.g. F67 → F68MK and
    ''' F99 → F100MK. Labels are not input controls, so the browser never posts their Text back.
    ''' ASP.NET keeps that Text across postbacks only through view state.
    ''' </summary>
    Protected WithEvents F68MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F74MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F80MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F86MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F93MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F100MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label248 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label249 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label250 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' F522, F530 and F538 step by eight. The TextBoxes F523, F531 and F539 declared further down
    ''' are each one higher than these.
    ''' </summary>
    Protected WithEvents F522 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F530 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F538 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' F523MK, F531MK and F539MK share their numbers with the TextBoxes F523, F531 and F539. Code
    ''' must include the MK suffix to reach the Label rather than the TextBox of the same number.
    ''' </summary>
    Protected WithEvents F523MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F531MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F539MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents F523 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F531 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents F539 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 備考１01 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 備考１02 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label266 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 備考１03 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Each of these Buttons posts the form back by default. A click therefore reruns the page
    ''' lifecycle, Load included, before its Click handler runs, so Load code that resets fields or
    ''' controls also runs ahead of every button.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' エラー表示 is a TextBox rather than a Label, so its Text travels with the form on every postback.
    ''' </summary>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Class-level Dim fields are Private and start at their type defaults on every request. A
    ''' String starts as Nothing, an Integer as 0, and a Date as Date.MinValue (1/1/0001), so code
    ''' that reads these fields before assigning them sees those values.
    ''' </summary>
    Dim guserid As String                     'ログインユーザー
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are Integer, so a code stored here loses any leading zeros.
    ''' For example "01" becomes 1 and has to be padded again before it is shown or compared as a
    ''' string.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           'ログインユーザー
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer               'ログインユーザー
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ hold full Date values. A year-month still needs a day, and a year alone
    ''' also needs a month and a day, and comparisons against these fields include those parts too.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                        '診療年月
    Dim gﾈﾝﾄﾞ As Date                         '診療年
    ''' <summary>
    ''' gdiv starts at 0, which is neither of the listed values 2 and 6. A branch on gdiv only
    ''' reaches one of those cases after code assigns it.
    ''' </summary>
    Dim gdiv As Integer                       '   2:集計   6:主治研修人材
    Dim gmenu As String                       '   メニュー番号
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integer while gskbn1 to gskbn3 are String. Their unset states therefore
    ''' differ: 0 for the first three and Nothing for the last three.
    ''' </summary>
    Dim gikbn1 As Integer                     '（加減算区分）
    Dim gikbn2 As Integer                     '（加減算区分）
    Dim gikbn3 As Integer                     '（加減算区分）
    Dim gskbn1 As String                      '（自他科受診区分）
    Dim gskbn2 As String                      '（自他科受診区分）
    Dim gskbn3 As String                      '（自他科受診区分）
    ''' <summary>
    ''' gchkkey starts as Nothing, so calling a String method on it before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim gchkkey As String                     '検索キー

End Class
