' Declares the server controls of an ASP.NET Web Forms page, along with a few page-level fields,
' and has no methods of its own. Each control is a protected WithEvents field. The page framework
' fills each one, while building the control tree, from the control in the markup whose ID
' matches, so a field must keep the exact name of the ID it maps to. WithEvents lets methods of
' the class wire events, such as the button click, through a Handles clause. The common-class
' instance, its parameter value and the string array live on the page object, so they are created
' anew for every request, including each postback.
Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Server controls must sit inside a server-side form for their posted values to be read back
    ''' on postback.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Declared WithEvents so a click handler can bind to it by name. If the field is renamed
    ''' without changing the markup ID, it stays Nothing at run time and the handler never fires.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The Text property is always a string, so any numeric use needs conversion by the code
    ''' reading it. An empty box gives an empty string rather than Nothing.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Labels post no value back to the server. Text that code sets on one request comes back on
    ''' the next only through view state, which is on by default.
    ''' </summary>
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
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text box IDs are JB, a three-digit group and a last digit. Most groups declare last digits
    ''' 1, 2, 3 and 6. Group 103 declares no 1, and group 112 declares only 1. Code that builds IDs
    ''' from this pattern must not assume every combination has a field.
    ''' </summary>
    Protected WithEvents JB1011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1026 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1036 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1041 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1046 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A control whose ID has no declaration here can still be reached with FindControl, but not
    ''' through a typed field.
    ''' </summary>
    Protected WithEvents JB1121 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' In Visual Basic the bound 8 is the upper index, so the array holds nine strings, indices 0
    ''' to 8, each Nothing until assigned. As an instance field it is rebuilt on every request, so
    ''' values set before a postback are gone afterwards unless kept in view state or session.
    ''' </summary>
    Dim gupdchk(8) As String

    '共通クラスのインスタンス作成
    Dim cm As New ClsCommon
    'プロパティ構造体の宣言
    Dim pm As New ClsCommon.Param_Struct

End Class
