' Declares the server controls and per-request fields of an ASP.NET page class that is marked
' Partial, so its other declarations merge into this one type. Each control field is Protected and
' WithEvents, so Handles clauses in the class can bind to that control's events. The page runtime
' fills each field from the markup control whose ID matches its name. The remaining fields hold
' state for one page instance, and ASP.NET builds a new instance on every request. Option Strict
' Off allows late binding and implicit narrowing conversions everywhere in this file.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Web.UI.Page

Partial Public Class J060113画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET assigns this field and every control field below only if the markup has a control
    ''' with exactly the same ID; a renamed ID leaves its field Nothing.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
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
    ''' J1021, J1321 and J1621 differ only in their second and third digits, and J1031, J1331 and
    ''' J1631 follow the same scheme.
    ''' </summary>
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1321 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1621 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1331 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1631 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' These eight text boxes and the eight declared with suffix 02 form matching sets whose names
    ''' differ only in their last two digits, so a change to one set usually needs the same change
    ''' to the other.
    ''' </summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J134101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J134501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J164101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J164501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J134102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J134502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J164102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J164502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

#Region " 変数宣言 "
    ''' <summary>
    ''' Nine slots, indexes 0 through 8, each starting as an empty string rather than Nothing, so
    ''' comparing or concatenating a slot never meets a null reference.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' A new ClsCommon instance is created with each page instance, so it lasts for one request
    ''' only.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Created along with the page, so any values placed in it are gone when the next request
    ''' builds a new page.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

#End Region

    ''' <summary>
    ''' The empty public parameterless constructor does the same work as the default one and keeps
    ''' the class constructible by the page framework.
    ''' </summary>
    Public Sub New()
    End Sub

    'ユーザー名やコントロールの値を保持
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at zero until assigned, so zero cannot be told apart from a value that
    ''' was never set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields start at Date's minimum value, not Nothing, until assigned.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' These three Integer fields and the three String fields after them come in parallel sets
    ''' numbered 1 to 3.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, unlike the gupdchk slots.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
