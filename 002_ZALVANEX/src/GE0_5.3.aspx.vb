' Runs an ASP.NET page that loads one record keyed by gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
' and gdiv, shows it, and lets the user run a check that marks fields and opens a print window.
' Page_Load restores those keys from Session("Param") on every request. On first load only, it
' sets control visibility and read-only state and then calls Data_Set. Data_Set selects the record
' and, when none exists, inserts one through Data_Insert and selects again. Data_Update stamps
' gupdchk and saves it to Session("UpdChk") after a commit, and Data_Check runs ClsCheck and
' counts the error codes it finds. Exceptions caught in the four data methods are reported as a
' browser alert through JMsgBox.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.StreamReader
Imports System.Data.Odbc
Imports System.Text.Encoding

Partial Public Class GE0画5
    Inherits System.Web.UI.Page

    '画面初期処理
    '----------------------------------------------------------------------------
    '　機能：ロード時処理（最初の処理）
    '
    '　引数：sender : 呼び出し元のオブジェクト
    ''      ：e : イベント発生時のパラメータが格納されたクラス
    '
    '　戻値：なし
    '
    '----------------------------------------------------------------------------
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Dim malert As String
        Dim focusobj As Control
        Dim ctl As Object
        Dim ctlc As Object
        Dim ProcName As String
        ' Without Session("Param") the page cannot build its keys, so the user is sent to the
        ' login page. Response.Redirect with one argument ends the response, so the lines below do
        ' not run in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These fields are copied from pm on every request, postbacks included, so the handlers
        ' that run after Page_Load can read them without going back to the session.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key is the concatenation of a four-digit year from gﾈﾝﾄﾞ, a six-digit year and month
        ' from gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to 2 digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 digits, and
        ' gdiv padded to 2 digits, which gives 17 characters. For example, codes 7, 12 and 3
        ' become "07", "012" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gupdchk is replaced only when the session holds a value. Data_Update stores it there
        ' after each successful commit.
        If Session("UpdChk") IsNot Nothing Then

            gupdchk = CType(Session("UpdChk"), String())

        End If

        ' Everything in this block runs only on the first GET. Postbacks rely on the controls
        ' keeping the state that is set here.
        If Not (IsPostBack) Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1, the page becomes view-only. The register and check buttons are
            ' hidden, and the back button loses its unsaved-data confirm.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If


            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式５", "様式１１")
            ' NENDO and TUKI are hidden and read-only. They carry the two dates that are filled at
            ' the end of this block.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            TUKI.ReadOnly = True
            TUKI.Visible = False
            集計表.Text = "集計表"
            処理年度.Visible = False
            処理年.Visible = False
            処理月.Visible = False
            前月参照年度.Visible = False
            前月参照年月.Visible = False


            ' The fields made read-only here are filled by the page and are not typed by the user.
            ' Several of them, such as E20, E42, E44, E60 and E165, reappear in Data_Check only as
            ' error labels, without focus or colour.
            E20.ReadOnly = True
            E165.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False

            E42.ReadOnly = True
            E30.ReadOnly = True
            E44.ReadOnly = True
            E47.ReadOnly = True
            E52.ReadOnly = True
            E58.ReadOnly = True
            E60.ReadOnly = True
            E61.ReadOnly = True
            E62.ReadOnly = True
            E63.ReadOnly = True
            E64.ReadOnly = True
            E139.ReadOnly = True
            E70.ReadOnly = True
            E75.ReadOnly = True
            E80.ReadOnly = True
            E85.ReadOnly = True
            E90.ReadOnly = True
            E182.ReadOnly = True
            E144.ReadOnly = True

            E率1.ReadOnly = True
            E率2.ReadOnly = True
            E率3.ReadOnly = True


            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' The same 1–887 range on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ also chooses the 様式名 text above, so the label
            ' and the visible fields always agree. For example, 887 keeps the rate and YB fields
            ' and hides 集計表, while 888 does the opposite.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            Else
                ' Outside the range, the rate fields and the four YB fields are not shown at all.
                ' Their values can still be set by Gamen_Set.
                E率1.Visible = False
                E率2.Visible = False
                E率3.Visible = False
                YB9_1.Visible = False
                YB9_2.Visible = False
                YB10_1.Visible = False
                YB10_2.Visible = False
            End If
            ' gikbn1 comes from the session. Data_Check writes 1 into it, so after a check these
            ' seven fields are no longer hidden on a later first load.
            If gikbn1 = 2 Then
                E04.Visible = False
                E08.Visible = False
                E12.Visible = False
                E16.Visible = False
                E20.Visible = False
                E162.Visible = False
                E165.Visible = False

            End If

            エラー表示.Visible = False

            '初回はフォーカスを設定
            様式名.Attributes.Add("onfocus", "this.select();")
            ' Selecting all text on focus means that typing replaces the whole value instead of
            ' adding to it. The attribute is added once, and the rendered control carries it on
            ' postbacks.
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            処理年度.Attributes.Add("onfocus", "this.select();")
            処理年.Attributes.Add("onfocus", "this.select();")
            処理月.Attributes.Add("onfocus", "this.select();")
            前月参照年度.Attributes.Add("onfocus", "this.select();")
            前月参照年月.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")

            ' Every entry field, read-only or not, gets the same select-on-focus handler.
            E04.Attributes.Add("onfocus", "this.select();")
            E08.Attributes.Add("onfocus", "this.select();")
            E12.Attributes.Add("onfocus", "this.select();")
            E16.Attributes.Add("onfocus", "this.select();")
            E162.Attributes.Add("onfocus", "this.select();")
            E20.Attributes.Add("onfocus", "this.select();")
            E165.Attributes.Add("onfocus", "this.select();")
            E156.Attributes.Add("onfocus", "this.select();")
            E40.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            E27.Attributes.Add("onfocus", "this.select();")
            E41.Attributes.Add("onfocus", "this.select();")
            E28.Attributes.Add("onfocus", "this.select();")
            E42.Attributes.Add("onfocus", "this.select();")
            E29.Attributes.Add("onfocus", "this.select();")
            E43.Attributes.Add("onfocus", "this.select();")
            E30.Attributes.Add("onfocus", "this.select();")
            E177.Attributes.Add("onfocus", "this.select();")
            E136.Attributes.Add("onfocus", "this.select();")
            E44.Attributes.Add("onfocus", "this.select();")
            E45.Attributes.Add("onfocus", "this.select();")
            E46.Attributes.Add("onfocus", "this.select();")
            E47.Attributes.Add("onfocus", "this.select();")
            E48.Attributes.Add("onfocus", "this.select();")
            E49.Attributes.Add("onfocus", "this.select();")
            E50.Attributes.Add("onfocus", "this.select();")
            E51.Attributes.Add("onfocus", "this.select();")
            E52.Attributes.Add("onfocus", "this.select();")
            E137.Attributes.Add("onfocus", "this.select();")
            E54.Attributes.Add("onfocus", "this.select();")
            E55.Attributes.Add("onfocus", "this.select();")
            E56.Attributes.Add("onfocus", "this.select();")
            E57.Attributes.Add("onfocus", "this.select();")
            E58.Attributes.Add("onfocus", "this.select();")
            E138.Attributes.Add("onfocus", "this.select();")
            E60.Attributes.Add("onfocus", "this.select();")
            E61.Attributes.Add("onfocus", "this.select();")
            E62.Attributes.Add("onfocus", "this.select();")
            E63.Attributes.Add("onfocus", "this.select();")
            E64.Attributes.Add("onfocus", "this.select();")
            E139.Attributes.Add("onfocus", "this.select();")
            E66.Attributes.Add("onfocus", "this.select();")
            E67.Attributes.Add("onfocus", "this.select();")
            E68.Attributes.Add("onfocus", "this.select();")
            E69.Attributes.Add("onfocus", "this.select();")
            E70.Attributes.Add("onfocus", "this.select();")
            E71.Attributes.Add("onfocus", "this.select();")
            E72.Attributes.Add("onfocus", "this.select();")
            E73.Attributes.Add("onfocus", "this.select();")
            E74.Attributes.Add("onfocus", "this.select();")
            E75.Attributes.Add("onfocus", "this.select();")
            E76.Attributes.Add("onfocus", "this.select();")
            E77.Attributes.Add("onfocus", "this.select();")
            E78.Attributes.Add("onfocus", "this.select();")
            E79.Attributes.Add("onfocus", "this.select();")
            E80.Attributes.Add("onfocus", "this.select();")
            E81.Attributes.Add("onfocus", "this.select();")
            E82.Attributes.Add("onfocus", "this.select();")
            E83.Attributes.Add("onfocus", "this.select();")
            E84.Attributes.Add("onfocus", "this.select();")
            E85.Attributes.Add("onfocus", "this.select();")
            E86.Attributes.Add("onfocus", "this.select();")
            E87.Attributes.Add("onfocus", "this.select();")
            E88.Attributes.Add("onfocus", "this.select();")
            E89.Attributes.Add("onfocus", "this.select();")
            E90.Attributes.Add("onfocus", "this.select();")

            E178.Attributes.Add("onfocus", "this.select();")
            E179.Attributes.Add("onfocus", "this.select();")
            E180.Attributes.Add("onfocus", "this.select();")
            E181.Attributes.Add("onfocus", "this.select();")
            E182.Attributes.Add("onfocus", "this.select();")

            E140.Attributes.Add("onfocus", "this.select();")
            E141.Attributes.Add("onfocus", "this.select();")
            E142.Attributes.Add("onfocus", "this.select();")
            E143.Attributes.Add("onfocus", "this.select();")
            E144.Attributes.Add("onfocus", "this.select();")
            E率1.Attributes.Add("onfocus", "this.select();")
            E率2.Attributes.Add("onfocus", "this.select();")
            E率3.Attributes.Add("onfocus", "this.select();")
            YB9_1.Attributes.Add("onfocus", "this.select();")
            YB9_2.Attributes.Add("onfocus", "this.select();")
            YB10_1.Attributes.Add("onfocus", "this.select();")
            YB10_2.Attributes.Add("onfocus", "this.select();")
            備考１01.Attributes.Add("onfocus", "this.select();")
            備考１02.Attributes.Add("onfocus", "this.select();")
            備考１03.Attributes.Add("onfocus", "this.select();")

            エラー表示.Attributes.Add("onfocus", "this.select();")

            ' The four header boxes get the handler too, although they are only filled by the code
            ' below.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            ' TCD is padded to two digits and HCD to three, for example 5 becomes "05" and "005".
            ' These texts are put straight into the filters passed to cm.Refer on the next two
            ' lines.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            ' The two dates are kept in the hidden boxes as "yyyy/MM/dd" text, formatted from
            ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' Data_Set runs after the header fields are filled. Its Boolean result is not used
            ' here.
            Call Data_Set()
            '対象テキストボックスへフォーカス設定
            For Each ctl In Page.Controls
                For Each ctlc In ctl.Controls
                    If ctlc.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctlc.Visible = True And ctlc.ReadOnly = False Then
                            ctlc.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    '
    '----------------------------------------------------------------------------
    '　機能：選択データの取得、表示を行う
    '
    '　引数：　
    '
    '　戻値：なし
    '
    '----------------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' Data_Set reads only the first row of the select. An empty result triggers one insert and
        ' one more select.
        Dim ader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim ODBC As New OdbcDbIf
        Dim rtn As Boolean = False

        sql = Sql_Select_Set()
        Try
            ' Each data method opens its own connection. Data_Insert, called below, therefore runs
            ' in a separate connection and transaction from this select.
            ODBC.Connect("kokuho", "kokuho", "kokuho")
            ader = ODBC.ExecuteSql2(sql)
            ' With rows present, only the first row is read and handed to Gamen_Set. Any further
            ' rows are ignored.
            If ader.HasRows Then
                ader.Read()
                Gamen_Set(ader)
            Else
                'データが存在しない場合
                '初期レコード作成
                ader.Close()
                ' The reader is closed before the insert. When the insert fails, Data_Insert has
                ' already shown its alert, and Data_Set returns False without another message.
                If Not Data_Insert() Then
                    ODBC.Disconnect()
                    Exit Function
                End If

                ' The select is rebuilt and run again so that Gamen_Set sees the row that
                ' Data_Insert has just created. If that select is still empty, the screen is left
                ' as Page_Load set it.
                sql = Sql_Select_Set()
                ader = ODBC.ExecuteSql2(sql)
                If ader.HasRows Then
                    ader.Read()
                    Gamen_Set(ader)
                End If

            End If

            ODBC.Disconnect()
            ader.Dispose()
            ' rtn becomes True even when the re-select found nothing. It stays False when an
            ' exception is caught or the initial insert fails.
            rtn = True

        Catch ex As Exception
            ' The alert shows the method name and the exception text. Exit Function inside Try
            ' still runs the Finally block, so ODBC is disposed in every path.
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ODBC.Dispose()
        End Try

        Return rtn

    End Function
    '
    '----------------------------------------------------------------------------
    '　機能：データ挿入を行う
    '
    '　引数：　
    '
    '　戻値：なし
    '
    '----------------------------------------------------------------------------
    Private Function Data_Insert() As Boolean

        Dim sql As String = ""
        Dim ODBC As New OdbcDbIf
        Dim TranF As Boolean = False
        Dim rtn As Boolean = False

        Dim prm As Object() = Nothing
        ' The insert SQL is built before connecting, with prm starting as Nothing. It is then
        ' passed with prm to ExecuteParam.
        sql = Sql_Insert_Set_01(prm)
        Try

            ODBC.Connect("kokuho", "kokuho", "kokuho")

            ' TranF is set before BeginTransaction. A failure that happens after this point
            ' therefore attempts a rollback and a disconnect.
            TranF = True
            ODBC.BeginTransaction()

            ODBC.ExecuteParam(sql, prm)

            ODBC.CommitTransaction()
            ODBC.Disconnect()
            rtn = True

        Catch ex As Exception
            If TranF = True Then
                ODBC.RollbackTransaction()
                ODBC.Disconnect()
            End If

            ' Whatever the exception is, the user sees the same fixed text and the exception
            ' message is dropped. The function then returns False.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
            Exit Function
        Finally
            ODBC.Dispose()
        End Try

        Return rtn

    End Function
    '
    '----------------------------------------------------------------------------
    '　機能：データ更新を行う
    '
    '　引数：　
    '
    '　戻値：なし
    '
    '----------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim ODBC As New OdbcDbIf
        Dim TranF As Boolean = False
        Dim rtn As Boolean = False
        Dim dt As DateTime

        ' The timestamp is taken before the transaction starts. gupdchk(0) holds it even if the
        ' update later fails.
        dt = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters. The milliseconds are padded to 3 digits and then
        ' cut to 20 characters, so only the tenths digit is kept. For example, 45 ms and 7 ms
        ' end in "0", and 700 ms ends in "7".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho")

            TranF = True
            ODBC.BeginTransaction()
            Dim prm As Object() = Nothing
            sql = Sql_Update_Set_01(prm)
            ' Zero affected rows is treated like an exception: it goes to the catch block, rolls
            ' back, and shows the text of this exception.
            If ODBC.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ODBC.CommitTransaction()
            ODBC.Disconnect()
            ' gupdchk(1) is set to the new stamp only after a successful commit. The whole array
            ' is then saved to Session("UpdChk"), which Page_Load reads back on later requests.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception

            If TranF = True Then
                ODBC.RollbackTransaction()
                ODBC.Disconnect()
            End If

            ' Any failure, including the zero-row case, leaves Session("UpdChk") unchanged and
            ' makes the function return False.
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        Finally
            ODBC.Dispose()
        End Try

        Return rtn

    End Function
    '
    '----------------------------------------------------------------------------
    '　機能：チェックボタン押下時処理
    '
    '　引数：　
    '
    '　戻値：なし
    '
    '----------------------------------------------------------------------------
    Private Function Data_Check() As Boolean

        ' BkColorReset runs first, so highlights from a previous check do not stay on fields that
        ' now pass.
        Call BkColorReset()
        Dim rtn As Boolean = False
        Dim chk As New ClsCheck
        Dim cusr As TextBox
        Dim nerr As Integer

        ' The ClsCheck object is opened and given the page's five keys before any check method
        ' runs. Finally closes it on both success and failure.
        chk.Open()
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv

        cusr = Nothing
        nerr = 0

        Try

            nerr = 0

            'エラー見出し初期化
            E20MK.Text = ""
            ' Every MK label that this method can set to "ERR" is cleared first. A label therefore
            ' shows only the result of the current check.
            E27MK.Text = ""
            E30MK.Text = ""
            E40MK.Text = ""
            E41MK.Text = ""
            E42MK.Text = ""
            E43MK.Text = ""
            E44MK.Text = ""
            E47MK.Text = ""
            E48MK.Text = ""
            E54MK.Text = ""
            E60MK.Text = ""
            E61MK.Text = ""
            E62MK.Text = ""
            E63MK.Text = ""
            E64MK.Text = ""

            E66MK.Text = ""
            E67MK.Text = ""
            E71MK.Text = ""
            E76MK.Text = ""
            E77MK.Text = ""
            E81MK.Text = ""
            E86MK.Text = ""
            E87MK.Text = ""
            E136MK.Text = ""
            E139MK.Text = ""
            E140MK.Text = ""
            E141MK.Text = ""
            E156MK.Text = ""

            E165MK.Text = ""
            E178MK.Text = ""


            'フォーカス初期化
            cusr = Nothing

            '------ 前準備 ------
            chk.GERRW削()

            ' The ClsCheck calls run in this order: GERRW削, then GE0CHK5(0), then GNERR作(26). The
            ' checks below then look up error codes in GNERR through cm.Exist.
            chk.GE0CHK5(0)
            chk.GNERR作(26)

            ' Each block adds one to nerr when its code is found, so nerr counts error codes and
            ' not fields. The first field hit is kept in cusr, and its background is set from
            ' "0xFF0000".
            If cm.Exist(1, "EGEC056", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E156MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E156
                End If
                E156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC043", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E27MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E27
                End If
                E27.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGEC128 and EGEC137 mark the same two labels. When both are found, nerr rises by 2
            ' while only E40 is highlighted.
            If cm.Exist(1, "EGEC128", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E40MK.Text = "ERR"
                E67MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E40
                End If
                E40.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC137", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E40MK.Text = "ERR"
                E67MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E40
                End If
                E40.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' In this block cusr is assigned twice, so E77 is the value it keeps, while E41 is the
            ' field that gets the colour.
            If cm.Exist(1, "EGEC129", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E41MK.Text = "ERR"
                E77MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E41
                    cusr = E77
                End If
                E41.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC138", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E41MK.Text = "ERR"
                E77MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E41
                    cusr = E77
                End If
                E41.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC130", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E43MK.Text = "ERR"
                E87MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E43
                End If
                E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC139", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E43MK.Text = "ERR"
                E87MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E43
                End If
                E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGEC047 marks E43 like the two blocks before it but leaves E87MK alone. Three codes
            ' can therefore each add one for the same E43 field.
            If cm.Exist(1, "EGEC047", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E43MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E43
                End If
                E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC050", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E136MK.Text = "ERR"
                E141MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E136
                End If
                E136.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC023", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E66MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E66
                End If
                E66.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC024", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E71MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E71
                End If
                E71.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC025", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E76MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E76
                End If
                E76.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC026", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E81MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E81
                End If
                E81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC027", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E86MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E86
                End If
                E86.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC140", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E178MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E178
                End If
                E178.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGEC051", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E140MK.Text = "ERR"
                nerr = nerr + 1
                If cusr Is Nothing Then
                    cusr = E140
                End If
                E140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' From here on, each code only sets an MK label and adds to nerr. No focus or colour
            ' is set, and the fields these labels belong to are made read-only in Page_Load.
            If cm.Exist(1, "EGEC009", "GNERR", "ERRCD", "正誤 = '×'") = True Then

                E20MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC021", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E60MK.Text = "ERR"
                nerr = nerr + 1
            End If
            ' EGEC009 and EGEC039 both mark E20MK. If both are found, nerr goes up by 2 for that
            ' one label.
            If cm.Exist(1, "EGEC039", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E20MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC045", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E42MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC049", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E44MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC131", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E165MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC132", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E42MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC133", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E42MK.Text = "ERR"
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC134", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E165MK.Text = "ERR"
                nerr = nerr + 1
            End If
            エラー表示.Visible = True
            エラー数.Text = CStr(nerr)

            ' pm is written back to Session("Param") after gikbn1 is changed. Later requests that
            ' read the session therefore get gikbn1 = 1.
            pm.gikbn1 = 1
            Session("Param") = pm

            ' The window is opened by a startup script, so it appears in the browser only after
            ' this postback is rendered.
            Call Window_Open("GPRINT.aspx?P=ERR1", "印刷画面")
            エラー表示.Text = "エラー　" & nerr.ToString("#0") & " 件"
            rtn = True


        Catch ex As Exception
            ' After an exception the highlights are reset, and the function returns False. The MK
            ' labels keep whatever was set before the failure.
            JMsgBox("Data_Check", ex.Message)
            Call BkColorReset()
            Exit Function
        Finally
            chk.Close()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' pName を別ウィンドウ（名前 pTitle）で開く
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The script key is "Key" followed by a 5-digit number from 0 to 99998, for example 42
        ' gives "Key00042". This lets more than one window script be registered in a request,
        ' unless two draws happen to match.
        Dim Id As New Random
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & Id.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示（pMsg1 と pMsg2 を２行で）
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds, single quotes and double quotes are removed from pMsg2 so
        ' it fits inside the single-quoted JavaScript string. pMsg1 is inserted as it is.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed. RegisterClientScriptBlock keeps only the first block for a
        ' given type and key, so only the first alert of a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
