' Declares the server controls and page-level fields of an ASP.NET Web Forms page that inherits
' System.Web.UI.Page. Because the class is Partial, these declarations merge at compile time with
' any other partial part of JB524画, where handlers and logic can use them directly. The controls
' are a form, a button, a NENDO text box, a 見出し label, many other labels and groups of JB10xx text
' boxes. The fields in the 変数宣言 region hold state for one page instance only, because a new page
' object is created for each request, postbacks included.
Partial Public Class JB524画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets methods in other parts of this class attach to these controls' events with
    ''' Handles clauses. Each field is bound to the control in the markup whose ID equals the field
    ''' name, so renaming one side without the other breaks that link.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Its Click event can be handled elsewhere in this class with Handles ButtonDefault.Click,
    ''' because the field is declared WithEvents.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A TextBox's Text is always a String, so any numeric or date use of this value needs an
    ''' explicit conversion that can fail on empty or malformed input.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents label1000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The JB text boxes form groups by tens digit: 1011 to 1019, 1021 to 1029, up to 1051 to 1058.
    ''' No group declares an ID ending in 4, and the last group stops at 1058, so an ID built by
    ''' pattern, such as JB1054 or JB1059, matches no declared field.
    ''' </summary>
    Protected WithEvents JB1011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1019 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Labels declared between groups, such as this one, Label64 and Label84, sit in declaration
    ''' order just before the next text box group.
    ''' </summary>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1025 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1026 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1027 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1028 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1029 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1035 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1036 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1037 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1038 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1039 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1041 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1045 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1046 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1047 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1048 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1049 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents JB1051 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1052 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1053 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1055 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1056 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1057 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1058 As Global.System.Web.UI.WebControls.TextBox


#Region "変数宣言"

    ''' <summary>
    ''' Class-level Dim fields are Private. A String field starts as Nothing until some code assigns
    ''' it.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0, so a stored 0 cannot be told apart from a field that was never
    ''' set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue until assigned, which a later comparison must allow for.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Like the other Integer fields, this one starts at 0 on every request, because nothing in
    ''' this class saves it between postbacks.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    ''' <summary>
    ''' These String fields start as Nothing on each new page instance.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' This field is reset to Nothing whenever a new page object is created, because nothing in
    ''' this class stores it in view state or session state.
    ''' </summary>
    Dim gchkkey As String



#End Region



End Class
