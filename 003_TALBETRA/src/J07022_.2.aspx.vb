' Declares the server controls and page-level fields of an ASP.NET page. ASP.NET fills each
' Protected control field from the page markup by matching the field name to a control ID. The
' private fields below hold a date, integer kinds and text kinds for the page's code to set and
' read. Option Explicit On requires every variable to be declared. Option Strict Off allows late
' binding and implicit narrowing conversions, such as assigning a String to an Int32 field without
' an explicit conversion.
Option Explicit On
Option Strict Off

Imports System.Data.SqlClient

Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page's server-side form. Postbacks from the button and other input controls go through
    ''' it, and without it ASP.NET will not render those controls.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Because this field is declared WithEvents, a method can bind to it with a Handles
    ''' ButtonDefault.Click clause. If the field were removed or renamed, that clause would no
    ''' longer compile.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The J00xxMK labels are matched to markup IDs by name, like the numbered LabelN fields. If a
    ''' field is renamed without changing the matching ID in the markup, it stays Nothing, and any
    ''' use of its Text then throws a NullReferenceException.
    ''' </summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0017MK As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' This J002x group, like the J001x group above, has gaps in its numbering. The fields that
    ''' exist must still line up one to one with control IDs in the markup.
    ''' </summary>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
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

#Region "グローバル変数"
    '================
    'グローバル変数
    '================
    ''' <summary>
    ''' Until assigned, both dates hold Date.MinValue, 1 January of year 1, which still passes as a
    ''' valid Date. An equality test on the whole Date also compares month and day, so two dates in
    ''' the same year are unequal when their days differ.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                       '年月
    ''' <summary>
    ''' ASP.NET creates a new page instance for each request, so these fields start fresh every
    ''' time. A value set during one request is gone by the next postback unless the page's code
    ''' stores it somewhere and restores it. Int32 fields such as this one start at 0.
    ''' </summary>
    Private gdiv As Int32                        '２号画面へ渡すパラメタ
    ''' <summary>
    ''' The three Int32 kind fields also start at 0. Code cannot tell an unassigned field from an
    ''' assigned 0 unless it tracks that separately.
    ''' </summary>
    Private gikbn1 As Int32                      '機器区分１
    Private gikbn2 As Int32                      '機器区分２
    Private gikbn3 As Int32                      '機器区分３
    ''' <summary>
    ''' String fields start as Nothing, so a member call such as Trim or Length on one throws until
    ''' it is assigned.
    ''' </summary>
    Private gskbn1 As String                     '点検区分１
    Private gskbn2 As String                     '点検区分２
    Private gskbn3 As String                     '点検区分３
    ''' <summary>
    ''' Like the other String fields, this starts as Nothing on every request and has to be assigned
    ''' before any member of it is used.
    ''' </summary>
    Private gchkkey As String                    'ﾊﾟﾗﾒﾀﾁｪｯｸ用GETkey

    'クラス

#End Region

End Class
