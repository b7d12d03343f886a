' Declares the state and control references of an ASP.NET Web Forms page class derived from
' System.Web.UI.Page. Private fields hold per-request values: a user id, two Integer keys, two
' Date values, an output target, a menu string, three Integer and three String arguments, and a
' check key. Protected WithEvents fields give code access to the controls laid out in the page
' markup: many labels, the Text001 box and two rows of six text boxes, each box paired with a
' label of the same name ending in MK. The class is Partial, so the compiler merges these members
' with every other Partial declaration of the same class. Option Strict On covers the whole file,
' forbidding implicit narrowing conversions and late binding.
Option Strict On

Imports System.Data.SqlClient


Partial Public Class J090111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET creates a new page instance for each request, so these private fields start at their
    ''' defaults on every request and postback. A value needed on a later postback must be loaded
    ''' again or kept elsewhere, such as in ViewState or Session.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' With Option Strict On, filling this Integer from a TextBox needs an explicit conversion:
    ''' CInt("13") gives 13, while CInt("") throws InvalidCastException.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer        '都道府県キー
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '保険者番号
    ''' <summary>
    ''' Date is a value type, so this field and the one below read as Date.MinValue until they are
    ''' assigned, never Nothing.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date               '年月
    Private gﾈﾝﾄﾞ As Date                '年度
    Private gdiv As Integer       '出力先
    Private gmenu As String         'メニュー
    ''' <summary>
    ''' Until set, the three Integer arguments read as 0 and the three String arguments below read
    ''' as Nothing, so code cannot tell an unset Integer argument from one set to 0.
    ''' </summary>
    Private gikbn1 As Integer       ''JMP 引数１
    Private gikbn2 As Integer       ''JMP 引数２
    Private gikbn3 As Integer       ''JMP 引数3

    Private gskbn1 As String      '' 引数1   2017.10.18
    Private gskbn2 As String      '' 引数2   2017.10.18
    Private gskbn3 As String      '' 引数3   2017.10.18

    Private gchkkey As String       'チェックキー

#Region "共通宣言"
#End Region

    ''' <summary>
    ''' When ASP.NET builds the page from markup, it assigns each of these fields the control whose
    ''' ID matches the field name. WithEvents lets a method bind to that control's events with a
    ''' Handles clause. If a field is renamed without changing the markup ID, it is never assigned
    ''' and stays Nothing.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Labels J0111MK to J0116MK pair by name with text boxes J0111 to J0116 further down, in the
    ''' same order.
    ''' </summary>
    Protected WithEvents J0111MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0112MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0113MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0114MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0115MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0116MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' First row of six text boxes. Each one's label is found by adding MK to its name.
    ''' </summary>
    Protected WithEvents J0111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0114 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0115 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Labels J0121MK to J0126MK follow the same pairing with text boxes J0121 to J0126.
    ''' </summary>
    Protected WithEvents J0121MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0122MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0123MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0124MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0125MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0126MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Second row of six text boxes, declared in the same order as their MK labels above.
    ''' </summary>
    Protected WithEvents J0121 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0122 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0123 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0124 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0125 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0126 As Global.System.Web.UI.WebControls.TextBox

End Class
