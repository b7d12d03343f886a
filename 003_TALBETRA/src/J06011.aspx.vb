' Declares the server controls and working fields of an ASP.NET Web Forms page that derives from
' System.Web.UI.Page, with no methods or handlers here. The Protected WithEvents fields receive
' the page's controls by matching ID. The Dim fields hold state that lasts only as long as one
' page instance, which ASP.NET creates per request. The two Imports bring the ADO.NET SQL Server
' client and the WebForms report viewer namespaces into scope.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class J06011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These control fields must be Protected rather than Private: ASP.NET builds a class from the
    ''' markup that derives from this one and assigns each control to the field whose name equals
    ''' the control's ID. If a field is renamed without changing the markup ID, that field stays
    ''' Nothing.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents is what lets a method in this class handle ButtonDefault.Click through a Handles
    ''' clause. Replacing the field's object at run time also moves that handler to the new button.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text002 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Text007 is a TextBox while Text002 to Text005 are Labels, so Text007 is the only one of them
    ''' whose value the user can edit and post back.
    ''' </summary>
    Protected WithEvents Text007 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text003 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text005 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The J104 TextBoxes form a grid of four column codes, 040, 041, 044 and 045, each with row
    ''' suffixes 01 to 05, giving twenty inputs. For example, J104403 is column 044, row 03.
    ''' </summary>
    Protected WithEvents J104001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104404 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104504 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104005 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104405 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104505 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' A class-level Dim declares a Private instance field. Because each request gets a new page
    ''' object, nothing assigned to these fields survives a postback unless it is saved elsewhere
    ''' and read back.
    ''' </summary>
    Dim guserid As String                              'ログインユーザーID
    ''' <summary>
    ''' Integer fields start at 0, so a 0 here looks the same as a value that was never set.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                     '道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                       '保健所番号
    ''' <summary>
    ''' Both this field and gﾈﾝﾄﾞ are Date and start at Date.MinValue until assigned. Which parts of
    ''' each value matter depends on the code that reads them.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                                 '処理年月
    Dim gﾈﾝﾄﾞ As Date                                  '処理年度
    ''' <summary>
    ''' Like gikbn1 to gikbn3, gdiv is an Integer and starts at 0.
    ''' </summary>
    Dim gdiv As Integer                                '更新区分
    Dim gmenu As String                                'メニュー引数
    Dim gikbn1 As Integer                              '移行区分1
    Dim gikbn2 As Integer                              '移行区分2
    Dim gikbn3 As Integer                              '移行区分3
    ''' <summary>
    ''' The String fields gskbn1 to gskbn3, gmenu, guserid and gchkkey start as Nothing, not as a
    ''' zero-length string. Calling a method on one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim gskbn1 As String                               '集計区分1
    Dim gskbn2 As String                               '集計区分2
    Dim gskbn3 As String                               '集計区分3
    Dim gchkkey As String                              '処理キー
End Class
