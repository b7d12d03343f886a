' Code-behind for a web form that loads one record for the prefecture, insurer, year and division
' passed in the session's Param structure, and writes it back. Page_Load copies those values from
' pm into page fields and builds gchkkey. On the first request it also sets up read-only fields,
' select-on-focus, the heading and the prefecture and insurer names, then calls Data_Set. Data_Set
' hands the first row of its query to Gamen_Set. Data_Update runs the update SQL and, on success,
' stamps gupdchk and puts it back in the session. Each method has an overload that opens and
' closes its own connection and reports errors through JMsgBox, and one that uses a connection
' from the caller, passes errors to cm.LogWrite and rethrows.
Imports System.Data.Odbc
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports A = TALBETRA.J08031画
Partial Public Class J08031画
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------
    '共通宣言  
    '■ 変数定義

    Private guserid As String
    ''' <summary>
    ''' Copies of the Param values taken in Page_Load. The page object is new on every request, so
    ''' they are refilled each time and nothing carries over between postbacks.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load from the four-digit year, the six-digit year-month, the prefecture as
    ''' "d2", the insurer as "d3" and gdiv as "d2". With prefecture 5, insurer 12 and division 3 the
    ''' tail is "0501203", giving 17 characters in all.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Holds the session's Param structure cast for this request; Page_Load fills it before any of
    ''' the fields above are read.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Among these, J0001, J0013, J0018 and J0019 become read-only on first load. J0011, J0012 and
    ''' J0015 to J0017 stay open for input, and NENDO is hidden.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

    '----------------------------------------------------------------------
    '〇 Webフォーム起動時

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ''セッションの確認ができない場合の対応
        If Session("Param") Is Nothing Then
            ' With no Param in the session the user goes to the login page with mode=timeout.
            ' Response.Redirect ends the request, so the copying below runs only when a Param is
            ' present.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            '引き継ぎ情報
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '前画面からの引き継ぎパラメータを取得
        guserid = pm.guserid '引き継ぎ情報：ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '引き継ぎ情報：都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ '引き継ぎ情報：保健者ＮＯ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ '引き継ぎ情報：年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ '引き継ぎ情報：年度
        ' gdiv also feeds gchkkey below. gmenu and the ikbn and skbn values are copied across
        ' without change.
        gdiv = pm.gdiv
        gmenu = pm.gmenu '引き継ぎ情報：メニューNo
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '更新チェック
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' gupdchk is replaced only when the session already holds a String array under UpdChk.
        ' Data_Update writes elements 0 and 1 of that array and stores it back under the same key.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything inside runs only on the first request. ReadOnly and the added attributes are
        ' kept in view state, so postbacks keep them without setting them again.
        If Not IsPostBack Then
            ' The back button asks for confirmation because its text warns that the data has not
            ' been registered. When gLock is 1, the register and check buttons are hidden and the
            ' prompt is cleared, since no save is possible.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            If pm.gLock = 1 Then
                Me.登録ボタン.Visible = False
                Me.ﾁｪｯｸボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If
            Me.NENDO.Visible = False
            ' These fields are display-only. Fields left out of the list, such as J0011, J0012,
            ' J0015 to J0017 and J0031, are the ones the user can type into.
            Me.J0001.ReadOnly = True
            Me.J0013.ReadOnly = True
            Me.J0018.ReadOnly = True
            Me.J0019.ReadOnly = True
            Me.J0021.ReadOnly = True
            Me.J0022.ReadOnly = True
            Me.J0023.ReadOnly = True
            Me.J0025.ReadOnly = True
            Me.J0026.ReadOnly = True
            Me.J0027.ReadOnly = True
            Me.J0028.ReadOnly = True
            Me.J0029.ReadOnly = True
            Me.J0033.ReadOnly = True
            Me.J0038.ReadOnly = True
            Me.J0039.ReadOnly = True
            Me.J0041.ReadOnly = True
            Me.J0042.ReadOnly = True
            Me.J0043.ReadOnly = True
            Me.J0045.ReadOnly = True
            Me.J0046.ReadOnly = True
            Me.J0047.ReadOnly = True
            Me.J0048.ReadOnly = True
            Me.J0049.ReadOnly = True
            Me.J0053.ReadOnly = True
            Me.J0058.ReadOnly = True
            Me.J0059.ReadOnly = True
            Me.J0061.ReadOnly = True
            Me.J0062.ReadOnly = True
            Me.J0073.ReadOnly = True
            Me.J0078.ReadOnly = True
            Me.J0079.ReadOnly = True
            Me.J0081.ReadOnly = True
            Me.J0082.ReadOnly = True
            Me.J0083.ReadOnly = True
            Me.J0085.ReadOnly = True
            Me.J0086.ReadOnly = True
            Me.J0088.ReadOnly = True
            Me.J0089.ReadOnly = True
            Me.J0093.ReadOnly = True
            Me.J0098.ReadOnly = True
            Me.J0099.ReadOnly = True
            Me.J0101.ReadOnly = True
            Me.J0102.ReadOnly = True
            Me.J0103.ReadOnly = True
            Me.J0105.ReadOnly = True
            Me.J0106.ReadOnly = True
            Me.J0108.ReadOnly = True
            Me.J0109.ReadOnly = True
            Me.J0113.ReadOnly = True
            Me.J0118.ReadOnly = True
            Me.J0119.ReadOnly = True
            Me.J0121.ReadOnly = True
            Me.J0122.ReadOnly = True
            Me.J0133.ReadOnly = True
            Me.J0138.ReadOnly = True
            Me.J0139.ReadOnly = True
            Me.J0143.ReadOnly = True
            Me.J0148.ReadOnly = True
            Me.J0149.ReadOnly = True
            Me.J0151.ReadOnly = True
            Me.J0152.ReadOnly = True
            Me.J0163.ReadOnly = True
            Me.J0168.ReadOnly = True
            Me.J0169.ReadOnly = True
            Me.J0173.ReadOnly = True
            Me.J0178.ReadOnly = True
            Me.J0179.ReadOnly = True
            Me.J0181.ReadOnly = True
            Me.J0182.ReadOnly = True
            Me.J0191.ReadOnly = True
            Me.J0192.ReadOnly = True
            Me.J0193.ReadOnly = True

            ' Selecting the whole text on focus lets a typed value replace the old one instead of
            ' adding to it. The read-only fields get the same handler.
            Me.J0001.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0011.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0012.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0013.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0015.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0016.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0017.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0018.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0019.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0021.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0022.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0023.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0025.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0026.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0027.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0028.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0029.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0031.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0032.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0033.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0035.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0036.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0037.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0038.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0039.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0041.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0042.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0043.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0045.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0046.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0047.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0048.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0049.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0051.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0052.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0053.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0055.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0056.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0057.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0058.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0059.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0061.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0062.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0071.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0072.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0073.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0075.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0076.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0078.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0079.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0081.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0082.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0083.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0085.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0086.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0088.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0089.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0091.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0092.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0093.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0095.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0096.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0098.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0099.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0101.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0102.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0103.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0105.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0106.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0108.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0109.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0111.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0112.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0113.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0115.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0116.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0118.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0119.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0121.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0122.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0131.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0132.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0133.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0135.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0136.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0137.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0138.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0139.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0141.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0142.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0143.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0145.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0146.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0147.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0148.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0149.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0151.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0152.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0161.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0162.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0163.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0165.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0166.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0167.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0168.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0169.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0171.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0172.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0173.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0175.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0176.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0177.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0178.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0179.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0181.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0182.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0191.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0192.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加
            Me.J0193.Attributes.Add("onfocus", "this.select();")          '126 グリッド追加

            ' The year text is built from gﾈﾝﾄﾞ in yyyyMMdd form with 年度 appended. NENDO is then
            ' hidden again, so the 見出し heading is where the year shows.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" '２４ヴァージョンアップ
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　" & "国民健康保険組合療養給付費補助金対象給付費算出表"  '29源泉対応

            ' Pads the prefecture number to two digits, so 5 becomes "05". That text is then
            ' joined into the condition string "TCD = 05".
            Me.TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + Me.TCD.Text, "")

            ' Pads the insurer number to three digits, so 12 becomes "012". The condition then
            ' combines both codes as "HCD = 012 and TCD = 05".
            Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + Me.HCD.Text + " and TCD = " + Me.TCD.Text, "") '24追加

            'データセット
            Call Data_Set()
            ' Walks the page's top-level controls and their direct children and gives focus to a
            ' visible TextBox that is not read-only. Exit For leaves only the inner loop, so the
            ' scan goes on with the next container.
            For Each c In Page.Controls
                For Each ctrl In c.Controls
                    ' Comparing the full type name matches TextBox itself, not subclasses. c and
                    ' ctrl are typed as Object, so Visible, ReadOnly and Focus are resolved at run
                    ' time.
                    If ctrl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctrl.Visible = True And ctrl.ReadOnly = False Then
                            ctrl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Reads the record on a connection opened here. If the query returns nothing, the screen keeps
    ''' its current contents and the method still returns True. Errors are shown through JMsgBox and
    ''' return False, and the reader and connection are released in Finally on both paths.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim ret As Boolean = False

        'SQL作成（SELECT）
        strSQL = Sql_Select_Set()

        Try
            ' The same four arguments are used by the self-connecting Data_Update overload.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            '読み込み処理実行
            dr = db.ExecuteSql2(strSQL, -1)

            '２－２．該当データなしの場合、saveボタンを使用不可とし、そのまま表示する。
            If dr.HasRows = True Then
                'データがあった場合、データ分繰り返し、グリッドに表示する
                dr.Read()
                ' There is a single Read call, so at most the first row reaches Gamen_Set even if
                ' the query returns more.
                Gamen_Set(dr)
            End If

            ret = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the disconnect. The Nothing check covers the case
            ' where ExecuteSql2 threw before dr was set.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Same read on a connection owned by the caller: this overload neither connects nor
    ''' disconnects db. On failure it disposes the reader, passes the details to cm.LogWrite and
    ''' rethrows, leaving the caller to decide what to do with the connection.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing


        Dim strSQL As String = ""
        Dim ret As Boolean = False
        ' Reflection yields this method's own name, "Data_Set", for the log entry.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL作成（SELECT）
        strSQL = Sql_Select_Set()

        Try
            '読み込み処理実行
            dr = db.ExecuteSql2(strSQL, -1)

            '２－２．該当データなしの場合、saveボタンを使用不可とし、そのまま表示する。
            If dr.HasRows = True Then
                'データがあった場合、データ分繰り返し、グリッドに表示する
                dr.Read()
                Gamen_Set(dr)
            End If

            ' The reader is disposed here on success because this method never closes db.
            dr.Dispose()

            ret = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()

            ' The client address and the browser name plus version are gathered for the formatted
            ' message.
            Dim ipaddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddr, browser, guserid, "J08031画", MethodName, ex.Source, ex.Message))

            Throw ex

        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Writes the data inside a transaction on its own connection, after placing a new stamp in
    ''' gupdchk(0). A zero result from ExecuteSql5 raises an exception and rolls back. Only after a
    ''' commit is gupdchk(1) set to the stamp and the array stored in the session. Errors go to
    ''' JMsgBox and the result is False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf

        Dim trnFlag As Boolean = False
        Dim ret As Boolean = False

        Dim nowtime = System.DateTime.Now
        ' The date-time part is 19 characters and the millisecond count adds three padded digits.
        ' Cutting at 20 keeps only the leading digit of the millisecond count. With 7 ms the 20th
        ' character is "0"; with 450 ms it is "4". The string always has at least 20 characters,
        ' so Substring cannot fail.
        gupdchk(0) = nowtime.ToString("yyyy/MM/dd HH:mm:ss") & nowtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            'トランザクション開始
            trnFlag = True
            db.BeginTransaction()

            ' SQL文の編集
            strSQL = Sql_Update_Set_01()

            ' A zero return becomes an exception whose message tells the user that another user
            ' has processed the data and to go back to the menu.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            db.CommitTransaction()

            ' The connection is closed here on the success path, because the method has no Finally
            ' block.
            db.Disconnect()

            ' After a commit both elements hold the same stamp. A failed update leaves element 0
            ' with the new stamp and element 1 with its previous value.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True

        Catch ex As Exception
            If trnFlag Then
                'ロールバック
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return ret

    End Function

    ''' <summary>
    ''' Same update on the caller's connection, with no transaction calls here, so commit and
    ''' rollback belong to the caller. Stamping and the session store work as in the other overload;
    ''' a failure goes to cm.LogWrite with the client details and is rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""

        Dim ret As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' This is the same 20-character stamp as in the other overload: 19 characters of date-time
        ' plus the leading digit of the millisecond count padded to 3 digits.
        Dim nowtime = System.DateTime.Now
        gupdchk(0) = nowtime.ToString("yyyy/MM/dd HH:mm:ss") & nowtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' SQL文の編集
            strSQL = Sql_Update_Set_01()

            ' A zero return throws before gupdchk(1) and the session are touched, so both keep
            ' their earlier values.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True

        Catch ex As Exception

            ' Same message layout as in Data_Set: client address, browser, user ID, page name,
            ' method name, exception source and message.
            Dim ipaddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddr, browser, guserid, "J08031画", MethodName, ex.Source, ex.Message))

            ' Rethrowing hands the failure to the caller holding db, which can roll back and close
            ' the connection.
            Throw ex

        End Try

        Return ret

    End Function

End Class
