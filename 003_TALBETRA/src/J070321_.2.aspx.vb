' Declares, for an ASP.NET page, the server controls the code-behind can reach (one HTML form, a
' button and many labels) plus private fields for a processing month and several integer and
' string settings. ASP.NET fills the control fields from the page markup by matching each field
' name to a control ID. The private fields belong to one page object, and a new page object is
' built for each request. Option Explicit forces every variable to be declared, and importing
' HttpContext lets its shared members, such as Current, be named unqualified.
Option Explicit On

Imports System.Web.HttpContext
Partial Public Class J070321画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Protected WithEvents lets handlers in this class attach through Handles clauses, and the
    ''' field name must equal the control ID in the markup or ASP.NET leaves it unassigned.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Renaming this button means changing its ID in the markup and any Handles clause that names
    ''' it together.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Labels named J00nnMK are bound by ID the same way as the numbered Label fields, so
    ''' renumbering one in the markup means renaming it here too.
    ''' </summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' As a Date it holds Date.MinValue until code assigns it, and its value is lost when the
    ''' request ends unless stored elsewhere.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date            '処理日付 年月（年月入力（西暦下2桁＋月）２→８変換）
    ''' <summary>
    ''' Starts at 0 on each request, since nothing here assigns it.
    ''' </summary>
    Private gdiv As Integer           '施設とサービスの分離
    ''' <summary>
    ''' Dim inside a class makes these fields Private, the same as gdiv, and each starts at 0.
    ''' </summary>
    Dim gikbn1 As Integer 'オリジナルの1:法人 2:直営 3:複数の印刷の違いをした際の印刷範囲
    Dim gikbn2 As Integer 'オリジナルの1:法人 2:直営 3:複数の印刷の違いをした際の印刷範囲
    Dim gikbn3 As Integer 'オリジナルの1:法人 2:直営 3:複数の印刷の違いをした際の印刷範囲
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so code reading them before
    ''' assignment must allow for Nothing.
    ''' </summary>
    Dim gskbn2 As String 'オリジナルの帳票出力先区分
    Dim gskbn3 As String 'オリジナルの帳票出力先区分
    ''' <summary>
    ''' Like gskbn2 and gskbn3, it starts as Nothing for every new page object.
    ''' </summary>
    Dim gchkkey As String 'チェックキー

End Class
