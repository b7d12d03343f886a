' Declares the server-side half of an ASP.NET Web Forms page: the controls it renders and the
' private values its logic carries between steps. Option Strict and Option Explicit are on, so
' every field must be declared, and conversions between the String, Integer and Date fields below
' must be written out explicitly. Most controls are labels. Besides the form and one button, the
' only input controls declared are four text boxes: J0001, J0013, J0018 and J0019. The private
' fields hold the user, region, insurer, period, processing branch, previous-screen code and
' per-exam category values, plus one shared parameter structure.
Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J08032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each WithEvents field is paired by name with the control of the same ID in the page markup,
    ''' so a field and its control ID must be renamed together. WithEvents also lets event handlers
    ''' attach to these controls through Handles clauses.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' This label shares its stem with the J0001 text box. Of the other labels ending in MK, only
    ''' J0013MK also has a text box with the same stem.
    ''' </summary>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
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
    ''' J0013, J0018 and J0019 are the remaining text boxes. No label shares the stem of J0018 or
    ''' J0019.
    ''' </summary>
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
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

    Private guserid As String                      'ﾕｰｻﾞｰID

    ''' <summary>
    ''' These numbers are held as Integer, so a code with leading zeros loses them: 01 becomes 1,
    ''' and it needs padding if it is turned back into a code string.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer             '道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                 '保健者番号
    ''' <summary>
    ''' Both the year-month and fiscal-year values are typed Date, so each also carries a day and a
    ''' time. Code comparing them must compare only the parts it means: two values in the same month
    ''' but on different days are not equal as Dates.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date                          '年月
    Private gﾈﾝﾄﾞ As Date                           '年度
    Private gdiv As Integer                         '処理分岐

    ''' <summary>
    ''' This is a String rather than a number because the listed codes contain hyphens and leading
    ''' zeros. For example, 02-1 and 02-2 differ only after the hyphen, and 00 would collapse to 0
    ''' as an Integer.
    ''' </summary>
    Private gmenu As String                        '前画面  00・・・G00画（事業所一覧画）
                                                    '        01・・・G10_1画（受診券発行画）
                                                    '        02-1・・・J05_1画（健診機関情報入力画）
                                                    '        03-1・・・J08_1画（結果管理一覧画）
                                                    '        02-2・・・J05_2画（一括機関情報入力画）
                                                    '        03-2・・・J08_2画（結果管理一覧画）
                                                    '        02-3・・・J05_3画（都度機関情報入力画）
                                                    '        03-3・・・J08_3画（結果管理一覧画）

    Private gikbn1 As Integer                      '医師健診受診区分
    Private gikbn2 As Integer                      '歯科健診受診区分
    Private gikbn3 As Integer                      '歯口健診受診区分
    ''' <summary>
    ''' The receipt categories above are Integer, while these no-judgement categories are String.
    ''' Under Option Strict, the two sets cannot be compared or assigned to each other without an
    ''' explicit conversion.
    ''' </summary>
    Private gskbn1 As String                       '医師健診判定不要区分
    Private gskbn2 As String                       '歯科検診判定不要区分
    Private gskbn3 As String                       '歯口健診判定不要区分

    Private gchkkey As String                      'ｷｰ項目入力チェック

    '****更新前チェック用変数 2013/04/26 ADD START***
    '****更新前チェック用変数 2013/04/26 ADD END***

    Dim pm As ClsCommon.Param_Struct

End Class
