' Declares one part of a partial ASP.NET page class: its server controls and the state it keeps
' for a single request, all shared with the class's other parts. Labels show header and heading
' text, one button and a long row of text boxes carry the editable figures, and private fields
' hold the user, prefecture and insurer numbers, period, display settings and update key. Because
' Option Strict On rejects implicit narrowing conversions and late binding, text taken from these
' boxes must be converted explicitly before it is used as a number or date.
Option Strict On

Imports System.Data.SqlClient

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each protected field below must keep the same name as its control ID in the page markup,
    ''' because ASP.NET assigns each markup control to the field whose name matches that ID.
    ''' Renaming only one side leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method handle this button's Click event through a Handles clause, with no
    ''' manual wiring.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Labels only render their Text, so values written into these are output and are not posted
    ''' back as user input.
    ''' </summary>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' From here on each text box posts its Text back on every submit. The value arrives as a
    ''' string, possibly empty, and needs an explicit conversion under Option Strict before any
    ''' arithmetic.
    ''' </summary>
    Protected WithEvents 前月 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' When adding or removing one of the B-numbered boxes, change the field and the markup ID
    ''' together so the two stay matched.
    ''' </summary>
    Protected WithEvents B174 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B220 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B175 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B479 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B23 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B24 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B25 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B205 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B222 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B28 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B328 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B30 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B223 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B494 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B224 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B207 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B299 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B215 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B37 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B39 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B226 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B231 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B235 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B236 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B237 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B329 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B241 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B243 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B330 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B244 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B186 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B190 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B191 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B192 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B331 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B195 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B228 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B332 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B229 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B480 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B481 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B495 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B496 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B497 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B498 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B499 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B500 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B487 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B36 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B38 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B71 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B72 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B73 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B74 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B75 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B246 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B152 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B154 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B77 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B78 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B79 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B80 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B84 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B85 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents B248 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' ASP.NET builds a new page object for every request, so these instance fields start empty
    ''' each time. They last for one request only unless the page restores them, for example from
    ''' the query string, session or view state.
    ''' </summary>
    Private guserid As String               ' ﾕｰｻﾞｰID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      ' 都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer         ' 保険者番号
    ''' <summary>
    ''' The field is a full DateTime even though it holds a year-month, so comparisons and equality
    ''' also take in the day and time parts.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime              ' 年月
    ''' <summary>
    ''' The fiscal year is likewise a DateTime, so the year has to be read from it rather than used
    ''' as a plain number.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime               ' 年度
    ''' <summary>
    ''' This is an Integer, not a Boolean, so it can hold more than two values. Check which values
    ''' the code compares it against before relying on it as a yes/no flag.
    ''' </summary>
    Private gdiv As Integer                 ' 都道府県か？
    Private gmenu As String                 ' 直リンク対応（戻り先）

    '0 --- 明細出力指定
    Private gikbn1 As Integer               ' 一般診療（外来）　表示順
    Private gikbn2 As Integer               ' 一般診療（入院）  表示順
    Private gikbn3 As Integer               ' 歯科診療　        表示順

    ''' <summary>
    ''' These String fields, and the update key below, are Nothing until they are assigned. Code
    ''' that reads them must therefore allow for Nothing as well as an empty string.
    ''' </summary>
    Private gskbn1 As String                ' 一般診療（外来）　種類
    Private gskbn2 As String                ' 一般診療（入院）  種類
    Private gskbn3 As String                ' 歯科診療　        種類

    Private gchkkey As String               ' 更新キー項目

    Private pm As ClsCommon.Param_Struct
End Class
