' Declares the server controls and the private working fields of an ASP.NET Web Forms page class.
' Because the class is Partial, these members merge at compile time with every other Partial
' J06002画 declaration, so event handlers declared there can use these names directly. The controls
' are Protected WithEvents fields that the page framework assigns from markup elements whose IDs
' match. WithEvents is what lets handler methods subscribe to them with a Handles clause. A new
' page object is built for each request, so the Dim fields start at their type defaults every time
' unless code loads them again. The project modules imported first let their shared members be
' called without qualification.
Imports TALBETRA.ClsComFnc                 '共通関数
Imports TALBETRA.ClsSqlFnc                 'SQL関数モジュール
Imports TALBETRA.ClsCommon

Imports System.Data.SqlClient
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports System.Drawing.Printing 'コンピュータ上のプリンタ関連の情報をこの名前空間から取得
Imports System.Transactions

Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These are Protected rather than Private so that the class generated from the .aspx markup,
    ''' which derives from this one, can bind each control by its ID. Renaming a field without
    ''' changing the matching markup ID leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Because 転記 is declared WithEvents, a method in this class can attach to its Click event with
    ''' Handles 転記.Click. Assigning a different Button instance to the field moves that subscription
    ''' to the new object.
    ''' </summary>
    Protected WithEvents 転記 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so any Integer or Date field filled from these text boxes
    ''' needs an explicit conversion. That conversion can fail on blank or non-numeric input.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label2007 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0015MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 記入例2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2002 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J1212, J1217 and J1218 are text boxes like J0011, J0012, J0015, J0019 and J0022. The same
    ''' string-to-number conversion rule applies to them.
    ''' </summary>
    Protected WithEvents J1212 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1217 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J1218 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    'ユーザー名やコントロールの値を保持
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0 on each request, so a 0 here cannot be told apart from a value
    ''' that was never set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields that are never assigned hold Date.MinValue, which is midnight on 1 January of
    ''' year 1. Any comparison or formatting sees that value if loading is skipped.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    ''' <summary>
    ''' String fields default to Nothing, not to an empty string. Calling Length or Trim on one
    ''' before it is assigned throws NullReferenceException, while the VB = operator treats Nothing
    ''' as equal to "".
    ''' </summary>
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integer fields and gskbn1 to gskbn3 are String fields, declared as two
    ''' parallel numbered sets. Code that fills them by number has to keep the two sets aligned.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Like every Dim field here, gchkkey is private to this class and is not carried between
    ''' postbacks. Keeping it across requests would need ViewState, Session or a hidden field.
    ''' </summary>
    Dim gchkkey As String


End Class
