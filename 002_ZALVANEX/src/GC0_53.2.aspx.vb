' Declares the code-behind half of an ASP.NET Web Forms page: protected WithEvents fields for the
' form, one button, labels and text boxes, plus private fields for values the page's logic reads
' and writes. The page framework fills each control field from the markup element whose ID matches
' its name, so renaming either side breaks that link. The text boxes are year and month inputs
' plus numbered C-series inputs, and several numbers also appear on labels ending in MK. The
' private fields belong to a page instance that is rebuilt on every request, so their values do
' not survive a postback unless they are restored.
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.IO.StringReader

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets handlers attach with a Handles clause; the field stays Nothing if no markup
    ''' element carries the ID form1.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Any click handler for this button is found through a Handles ButtonDefault clause, so
    ''' renaming the field also means renaming that clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO and TUKI hold text, so any numeric or date use of their contents needs a conversion
    ''' that can fail on empty or non-numeric input.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 診療月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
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
    ''' The numbered C-series text boxes run C075 to C089 and C107 to C109; the gaps in the
    ''' numbering are simply not declared here.
    ''' </summary>
    Protected WithEvents C075 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C076 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C077 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C078 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C079 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C080 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C081 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C082 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C083 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' The MK labels carry the number of a matching C-series field, such as C84MK beside C084,
    ''' while C110MK and C111MK have no text box of the same number declared here.
    ''' </summary>
    Protected WithEvents C84MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C85MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C86MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C084 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C085 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C086 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C87MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C88MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C087 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C088 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C089 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C107MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C108MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C109MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C107 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C108 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents C109 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C110MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents C111MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

#Region "変数宣言"
    ''' <summary>
    ''' Class-level Dim makes this field Private; as a String it starts as Nothing until something
    ''' assigns it.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer fields start at 0 on each new page instance.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue, 1 January of year 1, so an unassigned value is a valid
    ''' date rather than an error.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' The default of 0 matches none of the three listed codes, so code that branches on this value
    ''' sees an unset mode as none of them.
    ''' </summary>
    Dim gdiv As Integer        ' 1:登録、 2:更新 3:削除

    Dim gmenu As String       ' 呼出し元メニュー画面ID

    ''' <summary>
    ''' In VB.NET the As clause applies to every name in the list, so all three fields are Integer
    ''' and start at 0.
    ''' </summary>
    Dim gikbn1, gikbn2, gikbn3 As Integer    ' 医科区分
    ''' <summary>
    ''' By the same rule all three are String and start as Nothing, not as an empty string.
    ''' </summary>
    Dim gskbn1, gskbn2, gskbn3 As String    ' 介護区分

    Dim gchkkey As String  ''チェックキー内容

#End Region

End Class
