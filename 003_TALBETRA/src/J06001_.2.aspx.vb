' Holds the server controls and the per-request state of a web form page that inherits from Page.
' The Protected control fields give this code-behind typed access to the Labels, TextBoxes and
' Button declared in the page markup. The Private fields further down carry a helper object, a
' parameter value and scalar values that the other parts of this partial class can share during
' one request. ASP.NET builds a new page object for each request, so every field here starts over
' at its initial value on each postback.
Imports System.Data.SqlClient

Partial Public Class J06001画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each field below binds by name to the control with the same ID in the page markup, so
    ''' renaming either side alone leaves the field Nothing at run time. WithEvents lets handlers
    ''' attach with a Handles clause. The Global prefix makes System resolve from the root
    ''' namespace, even if the TALBETRA namespace ever holds a member named System.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例2 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Some Labels take the ID of a TextBox and add the suffix MK, as J0011MK with J0011, J0015MK
    ''' with J0015 and J0022MK with J0022. Keep both IDs in step when renaming either one.
    ''' </summary>
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text typed into a TextBox returns on postback through the posted form and view state. It
    ''' does not depend on any field of this object surviving between requests.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label2007 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0015MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' In the J104 group the MK Label drops the two-digit tail of its TextBox: J1042MK goes with
    ''' J104201, J1047MK with J104701 and J1048MK with J104801. J104001, J104101, J104401 and
    ''' J104501 have no MK Label among these fields.
    ''' </summary>
    Protected WithEvents J1042MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1047MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1048MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104201 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104701 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104801 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1052MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1057MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1058MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' In VB an upper bound of 8 gives nine String slots, indexed 0 through 8, each Nothing until
    ''' assigned. The array belongs to one page instance, so its contents are lost by the next
    ''' request.
    ''' </summary>
    Dim gupdchk(8) As String                                 '追加・20190226

    ''' <summary>
    ''' Dim at class level makes this field Private, unlike the Protected control fields. It is
    ''' created when the page object is constructed, before any page event runs, so every handler
    ''' can use it.
    ''' </summary>
    Dim cm As New ClsCommon()
    ''' <summary>
    ''' A fresh ClsCommon.Param_Struct is made for each page instance, alongside cm.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    'ユーザー名やコントロールの値を保持
    Dim guserid As String
    ''' <summary>
    ''' The Integer fields start at 0 and the String fields start at Nothing until code assigns
    ''' them. A 0 here therefore looks the same as a value that was never set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date is a value type, so gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ start at Date.MinValue, not Nothing. An unset
    ''' value reads as Date.MinValue.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integers, while gskbn1 to gskbn3 with the same numbers are Strings.
    ''' Each numbered pair keeps its values in different types, and converting between them needs an
    ''' explicit conversion.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Like the other Strings, this field starts as Nothing. Like every field here, it lasts only
    ''' for the current request unless code stores it somewhere else.
    ''' </summary>
    Dim gchkkey As String

End Class
