' Declares the server controls and per-request fields of the JBC13画 web page as one part of a
' partial class. ASP.NET fills each Protected WithEvents field from the markup control whose ID
' matches the field name, so the name and the ID must stay identical. ASP.NET builds a fresh page
' object for every request, so the private fields below start at their type defaults each time.
' Any value needed across postbacks must be reloaded or kept elsewhere. Importing ClsCommon lets
' this class call that type's shared members without qualifying them.
Imports TALBETRA.ClsCommon

Partial Public Class JBC13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page's server-side form; the text boxes and button below must sit inside it in the
    ''' markup, or ASP.NET raises an error when rendering them.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method in this class subscribe to the button's Click with a Handles
    ''' clause; removing WithEvents makes any such clause fail to compile.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO gives back raw user text as a String, so any code reading it must convert and check
    ''' the value itself, including the empty case.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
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
    ''' <summary>
    ''' The JB10 text boxes are declared as eight rows (JB101x to JB108x) of three columns (suffix 1
    ''' to 3), with each row's labels declared around it; keep new fields in this pattern so the
    ''' grid stays readable.
    ''' </summary>
    Protected WithEvents JB1011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1041 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1051 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1052 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1053 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1061 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1062 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1063 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1071 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1072 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1073 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1081 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1082 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1083 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' guserid starts as Nothing, and the two Integer fields below start at 0 until code in the
    ''' current request assigns them.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Both Date fields start as Nothing, which for Date is the type's minimum value rather than a
    ''' null reference, so an unset date can only be detected by comparing with Date.MinValue or
    ''' Nothing.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv starts at 0 and gmenu at Nothing on every request.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String

    ''' <summary>
    ''' The three Integer fields share their numbered suffixes with the three String fields gskbn1
    ''' to gskbn3 below; the Integers start at 0 and the Strings at Nothing.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' Like every field here, gchkkey is lost when the request ends unless code stores it in
    ''' ViewState or Session and reloads it on the next postback.
    ''' </summary>
    Private gchkkey As String

End Class
