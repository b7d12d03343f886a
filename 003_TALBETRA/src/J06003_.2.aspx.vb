' Declares the server-side state of one ASP.NET Web Forms page: the form, a button, labels, and
' text boxes that the page framework binds by control ID, plus private page-level fields. Because
' the control fields are declared WithEvents, any method in the class can attach to their events
' through a Handles clause instead of wiring handlers by hand. The Dim fields hold values for the
' current request only, since ASP.NET builds a new page object on every request and postback.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Services.Protocols

Partial Public Class J06003画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The form must enclose the button and text boxes, because a postback only submits the
    ''' controls placed inside it.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' A click posts the form back, and the Click event fires after Load, so a handler sees the
    ''' text box values as the user submitted them.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Label text set in code after the page starts tracking view state is round-tripped in view
    ''' state, so it stays shown across postbacks even when not reassigned.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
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
    ''' <summary>
    ''' TextBox.Text is always a String, and an empty box gives an empty string, so any numeric use
    ''' needs explicit conversion that accounts for blanks.
    ''' </summary>
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The text boxes from here on form a grid: the 1040, 1041, 1044 and 1045 prefixes mark the
    ''' column and the last two digits mark the row, for example J104102 is column 1041, row 02.
    ''' </summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104404 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104504 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104005 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104405 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104505 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Row 06 begins here and follows the same ID scheme as rows 01 to 05.
    ''' </summary>
    Protected WithEvents J104006 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104406 As Global.System.Web.UI.WebControls.TextBox

    '変数宣言
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0 and Date fields at Date.MinValue until assigned. Since the page
    ''' object is recreated per request, anything set here is lost on postback unless it is stored
    ''' again, for example in view state or session.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' The gikbn and gskbn fields pair up by their trailing number. Integers default to 0 while the
    ''' Strings default to Nothing, not an empty string, so string comparisons should allow for
    ''' Nothing.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Like the other String fields, gchkkey is Nothing until the code assigns it.
    ''' </summary>
    Dim gchkkey As String

    Dim pm As ClsCommon.Param_Struct

End Class
