' Holds the server-side declarations of a Web Forms page. It has protected control fields, which
' the page runtime binds to controls in the page markup by matching ID, and private fields for the
' page's working state. WithEvents on each control field lets a method attach to that control's
' events with a Handles clause. Because the class is Partial, these members merge with any other
' Partial declarations of the same class into one compiled type. Renaming a control field without
' also renaming the markup control's ID breaks that binding.
Partial Public Class TALRORA11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page can show only one server-side form at a time, and controls that post back must sit
    ''' inside it for their values to reach the server.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' With WithEvents, a handler declared as Handles ButtonDefault.Click runs on postback when
    ''' this button submits the form.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J1011MK, J1012MK and J1032MK share their stems with the textboxes J1011, J1012 and J1032.
    ''' Code that pairs a label with its textbox by name depends on that shared stem.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each numbered textbox group ends in the suffixes 1, 2, 3 and 6. For example, J1011, J1012,
    ''' J1013 and J1016 belong to one group. Loops that build IDs from a stem and a suffix must skip
    ''' 4 and 5, which have no fields.
    ''' </summary>
    Protected WithEvents J1011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1026 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1032MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The J103 group has only three textboxes, J1032, J1033 and J1036, with no suffix 1. A loop
    ''' that assumes every group starts at suffix 1 would look up a control that isn't declared.
    ''' </summary>
    Protected WithEvents J1032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1036 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1041 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1046 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The stems jump from J104 to J110. Iterating stems as a continuous numeric range from 101 to
    ''' 111 would reach IDs such as J1051 that have no field.
    ''' </summary>
    Protected WithEvents J1101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' ASP.NET creates a new page instance for every request, including postbacks. So these private
    ''' fields start at their defaults each time: Nothing for String and 0 for Integer. Any value
    ''' needed across requests must be restored from another store on each request.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' DateTime is a value type, so these two fields hold DateTime.MinValue until assigned rather
    ''' than Nothing. A check for "not yet set" must compare against that value.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' The Integer fields gikbn1 to gikbn3 and the String fields gskbn1 to gskbn3 come in parallel
    ''' triples. Read before assignment, the integers give 0 and the strings give Nothing.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

End Class
