' Declares the server controls and per-request fields for one ASP.NET page, as one part of a
' partial class. ASP.NET binds each Protected WithEvents field to the markup control that has the
' same ID, so a rename must be made in both places. WithEvents also lets handlers in the other
' part attach through Handles clauses. A new page instance is built for every request, so the
' Private fields below only carry values between that part's methods within a single request.
Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 事前MSG As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 留意 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ヘルプ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 事業名設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The UpdatePanel depends on ScriptManager1 being present on the page, and postbacks from
    ''' controls inside the panel refresh only that region rather than the whole page.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾁｪｯｸ日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 印刷日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lbl報告 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The six radio buttons are separate fields rather than an array, so code that reads the
    ''' selection has to test each Checked property in turn.
    ''' </summary>
    Protected WithEvents 処理1 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理2 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理3 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理4 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理5 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理6 As Global.System.Web.UI.WebControls.RadioButton
    ''' <summary>
    ''' 状況1 to 状況4 and 矢1 to 矢3 are likewise numbered individually, so any code that walks them
    ''' needs an explicit list of the fields.
    ''' </summary>
    Protected WithEvents 状況1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況3 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況4 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢3 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Buttons are declared in groups with the suffixes F and FZ and with no suffix for each
    ''' number, except 070216, which only has the F and FZ forms here.
    ''' </summary>
    Protected WithEvents 様070211F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070211FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070211 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070216F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070216FZ As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' At the start of every request these fields are Nothing, zero or DateTime.MinValue, so a
    ''' method that reads them has to run after whatever fills them in that request.
    ''' </summary>
    Private guserid As String                 'userid
    ' 2016 0426 "ID"を独立したWEB IDに変更する
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '保険者番号
    ''' <summary>
    ''' Until these two DateTime fields are assigned they hold DateTime.MinValue, which a date check
    ''' must be able to tell apart from a real value.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime                '年月
    Private gﾈﾝﾄﾞ As DateTime                 '年度
    Private gdiv As Integer                  '引渡し情報

    Private gken As String                    '検収用のパラメータ
    Private ggap As String                    '請求者とユーザーの差集計用のパラメータ
    Private gopt1 As String                   '捺印
    Private gopt2 As String                   '使用言語コード
    Private gopt3 As String                   '対象者

    Private gmenu As String        '使用する様式の種類
    Private gmenu1 As String       '使用する様式の種類      2017/04/10
    Private gmenu2 As String       '使用する様式の種類      2017/04/10
    Private gmenu3 As String       '使用する様式の種類      2017/04/10

    '***** DB登録用（履歴用）の識別コード *****
    Private gikbn1 As Integer
    ''' <summary>
    ''' The numbered identifier fields are Integers while the matching kind fields below are
    ''' Strings, so the two groups default to zero and Nothing respectively.
    ''' </summary>
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    '***** DB登録用（履歴用）の識別（種類）コード *****
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String        '集団・共同選択キー

    '***** 様式設定の表示チェック用の配列 *****
    '***** 様式設定の時に状況欄の表示に使用する配列で有るフラグ *****

    '***** ｸﾗｽの構造体からの変数の定義 *****
    Private pm As ClsCommon.Param_Struct      'パラメタ

    ' 2016 0608 使うクラスの参照を追加

    Private Mn As ClsCommon.MenuF             ' 構造体からの変数の定義

    '***** ゼロ表示モードかどうかのフラグ *****


    '***** HCD（保険者一覧表の行番号）の範囲（使用する傾向が多い番号で記入） *****
    '***** 修正の場合は、最小値と最大値を記入 ***** 
    Const StHcd全 As Integer = 1             '開始は1（選択した全ての保険者）
    ''' <summary>
    ''' Taken inclusively from StHcd全, this range covers 887 row numbers.
    ''' </summary>
    Const EdHcd全 As Integer = 887           '終了はMAXコード + 200（全てかつ空白行含む）

    Const StHcd市 As Integer = 1             '開始は1（選択した全ての保険者）
    ''' <summary>
    ''' The 市 range runs from 1 to 299 inclusive, which is 299 rows and far fewer than the full
    ''' range.
    ''' </summary>
    Const EdHcd市 As Integer = 299           '終了はMAXコード + 1（全てかつ空白行含む）

    ''' <summary>
    ''' EdHcd組 has the same value as EdHcd全, but no start constant of its own is declared alongside
    ''' it.
    ''' </summary>
    Const EdHcd組 As Integer = 887           '終了はMAXコード + 200（全てかつ空白行含む）

    '***** 選択した保険者の範囲の構造体からの定義 ***** 
    Private Psel As ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Because this is a Const, its value of 253 is compiled into every use and does not follow the
    ''' list by itself, so it has to be edited whenever the number of listed forms changes.
    ''' </summary>
    Const 選択数 As Integer = 253            '現在253帳票（JMENU1_K721画面に表示する様式のリスト）
End Class
