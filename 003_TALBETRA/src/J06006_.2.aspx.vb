' Declares the server controls of a web form page and the private fields holding its working
' state, as one part of a partial class that the page's other parts share. The controls are a
' form, a default button, many labels, and text boxes. Most of the text boxes follow a J104
' prefix, then a column digit of 0, 1, 4 or 5, then a row number from 01 to 05. The fields hold a
' user id, two integer codes, two dates, a pattern number, a menu name, and two sets of three
' setting flags. Any code in the class can read or change them between requests' events.
Partial Public Class J06006画       '2016/06/06 修正(全Form)

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control is declared WithEvents so methods in the class can bind to its events with
    ''' Handles clauses. ASP.NET fills these fields by matching each name to a control ID in the
    ''' page markup, so renaming one side without the other leaves the field Nothing.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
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
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J1021 and J1031 stand alone, unlike the five-row grid of text boxes that follows.
    ''' </summary>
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
    ''' Row 01 of the grid. Each row has four text boxes whose names differ only in the column digit
    ''' after J104, such as J104001, J104101, J104401 and J104501. Each row is followed by four
    ''' labels.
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
    Protected WithEvents J104003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J104004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104404 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104504 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Row 05 is the last grid row, and after it come five labels, Label73 through Label77, instead
    ''' of four.
    ''' </summary>
    Protected WithEvents J104005 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104405 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J104505 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label

#Region " メンバー定義 "
    ''共通クラス 
    Private guserid As String                 '内部コード
    ''' <summary>
    ''' Stored as Integer, so a code written with leading zeros, such as 01, is held as 1. Any
    ''' display that needs the zeros must pad it again.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '保健者番号
    ''' <summary>
    ''' Both range fields are full Date values, so a month or a year is held together with a day and
    ''' a time of day. Comparisons between them see those parts too.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                     '処理対象範囲(年月)
    Private gﾈﾝﾄﾞ As Date                      '処理対象範囲(年度)
    ''' <summary>
    ''' Holds a plain Integer with no range check at declaration. Code that branches on it decides
    ''' which values are valid.
    ''' </summary>
    Private gdiv As Integer                     'パターン

    Private gmenu As String                     'メニュー名

    '初期値(設定有無)
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    '現在値(設定有無)
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' A String that stays Nothing until assigned. Code reading it before assignment must allow for
    ''' that.
    ''' </summary>
    Private gchkkey As String

    '共通クラス

    'パラメータ取得クラス

#End Region
End Class
