' Backs the CSV output selection screen for monthly and annual business reports: the first load
' copies the session parameter block into fields and hidden fields, then fills the setting
' dropdown and a four-block by 22-row grid of item names from csv_tblnm and csv_tblitem.
' GAMEN_DISP does all grid paging, writing each slot through ITEM_DSP and keeping the first and
' last dseq of the current page in TOP_NO and LAST_NO. The Session keys 項目保持, 項目定義 and DWNLOAD
' carry state across Server.Transfer round trips to 実行中.aspx and GCSVCRT.aspx, and Button3_Click
' acts on them by the value left in 処理. A separate group, CSV_CHK_ITEM, CSV_ITEM_GET, CSV_ITEM_UMU
' and CSV_ITEM_ADD, compares the columns of the tables each setting names with the items stored in
' csv_tblitem and inserts rows for columns not yet listed.
Imports System.IO
Imports System.Data.Odbc

Public Class CSV選択画面

    Inherits System.Web.UI.Page

    Private guserid As String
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
    Private gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Shared helper object used for the master lookups (Refer) and for writing the log entry after
    ''' a delete.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Parameter block restored from Session("Param") on the first load; every g-prefixed field is
    ''' copied from it.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Private SKIP_FLG As Boolean = False

    '項目名
    Structure tag項目名
        Dim 表示位置 As Long

        Public Sub init()
            表示位置 = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Holds the dropdown index while the user is on GCSVCRT.aspx; it is stored in Session("項目定義")
    ''' by 修正_Click and read back in Button3_Click under 再表示.
    ''' </summary>
    Private 項目定義 As tag項目名

    '項目保持
    Structure tag項目保持
        Dim 設定名位置 As Long
        Dim 開始年月 As String
        Dim 終了年月 As String

        Public Sub init()
            設定名位置 = 0
            開始年月 = ""
            終了年月 = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Holds the selected setting index and the entered range while 実行中.aspx runs; 出力開始_Click
    ''' stores it in Session("項目保持") and the next first load restores it and removes the key.
    ''' </summary>
    Private 項目保持 As tag項目保持

    ''' <summary>
    ''' All setup runs only on the first GET; postbacks rely on the hidden fields and view state
    ''' written here, so values the handlers need, such as 月年, SEQ and MENU, must be set in this
    ''' branch.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim POS1 As Integer = 0
        Dim POS2 As Integer = 0

        If IsPostBack = False Then

            ' Response.Redirect ends the response by default, so the field copies below run only
            ' when a parameter block exists.
            If Session("Param") Is Nothing Then
                'セッションが取得できない時はログインに戻る
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = Session("Param")
            End If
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
            ' Fixed-width key built from the fiscal year (4 digits), the processing month as
            ' yyyyMM (6), the prefecture (2), the insurer (3) and the division (2), 17 characters
            ' in all; for example prefecture 7, insurer 12 and division 3 give the tail "07",
            ' "012", "03".
            gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

            '画面に情報を保持

            MENU.Value = pm.gmenu                   'メニュー画面
            userid.Value = guserid                  'ユーザＩＤ
            NENDO.Value = gﾈﾝﾄﾞ
            TUKI.Value = gﾈﾝｹﾞﾂ
            '保険者名称の設定
            保険者名.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            bodyid.Style("background-color") = "#F0F8F1"     'BODY 背景色セット（作業中はグレーに）
            運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")
            '事業月報か事業年報かの判別
            If gikbn1 = 1 Then
                月年.Value = "G"
                lblTITLE.Text = "事業月報　ＣＳＶ出力"
                処理年月.Text = "処理年月"
                開始年月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                終了年月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
            Else
                月年.Value = "N"
                lblTITLE.Text = "事業年報　ＣＳＶ出力"
                処理年月.Text = "処理年度"
                開始年月.Text = gﾈﾝﾄﾞ.ToString("yyyy")
                終了年月.Text = gﾈﾝﾄﾞ.ToString("yyyy")
            End If

            ' The 88 name boxes G_NM101 to G_NM422 (block digit followed by a two-digit row) are
            ' display only; they are filled by ITEM_DSP.
            For POS1 = 1 To 4
                For POS2 = 1 To 22
                    CType(Me.Page.FindControl("G_NM" & POS1 & POS2.ToString("00")), Web.UI.WebControls.TextBox).ReadOnly = True
                Next
            Next

            TCD_INI.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD_INI.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00").ToUpper
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

            ' 運用 holds the operating mode read from 運用環境; in any mode but 1 the insurer number
            ' sent to 実行中.aspx becomes 0.
            If 運用.Value <> 1 Then
                HCD_INI.Value = 0                           '試行運用は保険者番号を抑止する
            End If

            開始年月.Attributes.Add("onfocus", "this.select();")
            終了年月.Attributes.Add("onfocus", "this.select();")
            開始年月.Focus()

            ' The paging state must be reset before the first GAMEN_DISP(0); with SEQ still empty
            ' that call also fills the 設定名 list and picks its first setting.
            NOW_PAGE.Value = "1"                    '初期化
            LAST_NO.Value = ""                      '初期化
            GAMEN_DISP(0)                           '表示項目設定

            出力開始.OnClientClick = "return confirm('実行してもよろしいですか？');"
            削除.OnClientClick = "return confirm('削除してもよろしいですか？');"

            ' Session("項目名") is discarded on every first load so no earlier value is carried into
            ' this screen.
            If Not Session("項目名") Is Nothing Then
                Session.Remove("項目名")
            End If
            'startup.aspx 以外からの時は再表示を求める
            If Not Session("項目定義") Is Nothing Then
                処理.Value = "再表示"
            End If
            ' Checked after 項目定義, so when both keys exist 処理 ends as CSVダウン and the pending
            ' download wins over redisplay.
            If Not Session("DWNLOAD") Is Nothing Then
                処理.Value = "CSVダウン"
            End If

            '項目定義情報がある時は復元する
            If Not Session("項目保持") Is Nothing Then
                項目保持 = Session("項目保持")
                ' This must follow the GAMEN_DISP(0) call above, because the saved index only has
                ' meaning once the dropdown has been refilled.
                If Val(項目保持.設定名位置) > -1 Then
                    設定名.SelectedIndex = 項目保持.設定名位置
                End If
                開始年月.Text = 項目保持.開始年月
                終了年月.Text = 項目保持.終了年月
                ' SEQ is taken from the restored item so the second GAMEN_DISP(0) shows the items
                ' of the restored setting rather than the first one.
                If 設定名.SelectedIndex > -1 Then
                    SEQ.Value = 設定名.Items.Item(設定名.SelectedIndex).Value
                End If
                GAMEN_DISP(0)
                Session.Remove("項目保持")

            End If
        Else


        End If


    End Sub


    ''' <summary>
    ''' Acts as a dispatcher: what it does depends on the action name left in the hidden field 処理
    ''' (ダウンロード, 再表示 or CSVダウン), and 処理 is always cleared at the end so the action does not run
    ''' again on the next postback.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' The hidden name and path are cleared before use so a later postback cannot send the same
        ' file again.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim RDOWNNAME As String = DWNAME.Value
            Dim RDOWNPATH As String = DWPATH.Value
            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The file is sent only when the posted path equals the one recorded in
                ' Session("CSV選択画面_DWPATH"); otherwise Exit Try skips the transfer with no
                ' message.
                If Not String.Equals(RDOWNPATH, CType(Session.Item("CSV選択画面_DWPATH"), String)) Then Exit Try

                'ファイルの存在確認
                If (File.Exists(RDOWNPATH) = False) Then
                    MSG_STR.Value = "ダウンロードファイルが見つかりませんでした。"
                    MSG_KBN.Value = "1"
                    Exit Sub
                End If
                ' The buffered page output is cleared, the file is streamed as an attachment with
                ' a URL-encoded name, and SuppressContent keeps the page's own markup from being
                ' appended after the file bytes.
                With HttpContext.Current.Response
                    'Responseをクリアする
                    .Clear()
                    '後続処理があったとしても無視する
                    .Buffer = True
                    'タイプを指定する
                    .ContentType = "application/octet-stream"
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    'ファイルのダウンロードを促す
                    .AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(RDOWNNAME))
                    'ファイルを転送する
                    .TransmitFile(RDOWNPATH)
                    '現在緩衝している全てのレスポンスを送信する
                    .Flush()
                    'Responseを終了する
                    .SuppressContent = True
                End With
            Catch ex As System.Threading.ThreadAbortException
                'Response.Endしたことによって発生する例外を捕捉する
            Catch ex As Exception
                MSG_STR.Value = "エラー " & ex.Message
                MSG_KBN.Value = "1"
            End Try

        End If

        ' Reached when the user returns from GCSVCRT.aspx. The first GAMEN_DISP(0) uses whatever
        ' SEQ was posted back; the second runs after SEQ is set from the restored index so the
        ' grid matches the reselected setting.
        If 処理.Value = "再表示" Then
            If Not Session("項目定義") Is Nothing Then
                項目定義 = Session("項目定義")
                設定名.SelectedIndex = 項目定義.表示位置
                GAMEN_DISP(0)
                SEQ.Value = 設定名.Items.Item(項目定義.表示位置).Value
                GAMEN_DISP(0)
                Session.Remove("項目定義")

            End If

        End If
        ' The file name and path for this branch come from the cls共有 record held in
        ' Session("DWNLOAD"), not from the hidden fields, and the key is removed after sending.
        If 処理.Value = "CSVダウン" Then
            If Not Session("DWNLOAD") Is Nothing Then
                Dim wCls As New cls共有
                wCls.DWNFILE = Session("DWNLOAD")
                With HttpContext.Current.Response
                    'Responseをクリアする
                    .Clear()
                    '後続処理があったとしても無視する
                    .Buffer = True
                    'タイプを指定する
                    .ContentType = "application/octet-stream"
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    'ファイルのダウンロードを促す
                    .AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(wCls.DWNFILE.DWNNAME))
                    'ファイルを転送する
                    .TransmitFile(wCls.DWNFILE.DWNPATH)
                    '現在緩衝している全てのレスポンスを送信する
                    .Flush()
                    'Responseを終了する
                    .SuppressContent = True
                End With

                Session.Remove("DWNLOAD")
            End If

        End If
        処理.Value = ""
    End Sub
    ''' <summary>
    ''' Stores the current selection in the session, validates the range through CSV_OUT and, on
    ''' success, hands the request to 実行中.aspx with all arguments packed into the single query value
    ''' P.
    ''' </summary>
    Protected Sub 出力開始_Click(sender As Object, e As EventArgs) Handles 出力開始.Click
        Dim DB As New OdbcDbIf

        Try
            ' With no setting in the dropdown there is nothing to output, so nothing is saved.
            If 設定名.Items.Count < 1 Then
                Exit Sub
            End If
            項目保持.init()

            項目保持.設定名位置 = 0
            If 設定名.Items.Count >= 1 Then
                項目保持.設定名位置 = 設定名.SelectedIndex
            End If
            項目保持.開始年月 = 開始年月.Text
            項目保持.終了年月 = 終了年月.Text

            ' Saved before validation, so the range is restored on the next first load whether or
            ' not the output starts.
            Session.Add("項目保持", 項目保持)

            If CSV_OUT() Then
                Dim sKey As String = ""
                sKey = ""
                sKey &= "実行中.aspx"
                sKey &= "?P=O1"
                sKey &= "," & 運用.Value                     '運用
                sKey &= "," & HCD_INI.Value                 '保険者番号
                sKey &= "," & 保険者名.Value                '保険者名
                ' "/01" is appended in both modes, so a monthly YYYY/MM becomes YYYY/MM/01 and an
                ' annual YYYY becomes YYYY/01.
                sKey &= "," & 開始年月.Text & "/01"         '開始年月
                sKey &= "," & 終了年月.Text & "/01"         '終了年月
                sKey &= "," & SEQ.Value         '設定SEQ
                sKey &= "," & 設定名.SelectedItem.Text         '設定名

                ' P holds comma-separated values in a fixed order: O1, operating mode, insurer
                ' number, insurer name, start, end, setting SEQ and setting title; the receiving
                ' page depends on this order.
                Server.Transfer(sKey, False)

            End If

            Exit Sub
        Catch ex As System.Exception
            MSG_STR.Value = "エラー " & ex.Message
            MSG_KBN.Value = "1"
        Finally
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Shows the previous 88 items of the selected setting; paging state lives in NOW_PAGE, TOP_NO
    ''' and LAST_NO.
    ''' </summary>
    Protected Sub 前頁_Click(sender As Object, e As EventArgs) Handles 前頁.Click
        Try
            GAMEN_DISP(2)
            Exit Try
        Catch ex As System.Exception
            MSG_STR.Value = "エラー " & ex.Message
            MSG_KBN.Value = "1"
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Shows the next 88 items, starting after the dseq stored in LAST_NO.
    ''' </summary>
    Protected Sub 次頁_Click(sender As Object, e As EventArgs) Handles 次頁.Click
        Try
            GAMEN_DISP(1)
            Exit Try
        Catch ex As System.Exception
            MSG_STR.Value = "エラー " & ex.Message
            MSG_KBN.Value = "1"
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Returns to the menu page whose address was stored in MENU on the first load.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Dim DB As New OdbcDbIf
        Try
            Exit Try
        Catch ex As System.Exception
            MSG_STR.Value = "終了 " & ex.Message
            MSG_KBN.Value = "1"
        Finally
        End Try
        Server.Transfer(MENU.Value)
    End Sub

    ''' <summary>
    ''' Checks the entered range and returns True only when both ends are filled, in order and form
    ''' valid dates; each failure sets the message, moves focus to the field at fault and returns
    ''' False.
    ''' </summary>
    Private Function CSV_OUT() As Boolean
        Dim DB As New OdbcDbIf
        Dim TKEY() As String = New String(30) {}

        Dim zYM As String
        Dim sFYM As String = ""
        Dim sTYM As String = ""

        ' The result defaults to True, so the function ends with True when every check passes.
        CSV_OUT = True

        Try

            zYM = ""
            '月報かどうか判別
            If 月年.Value = "G" Then
                zYM = "年月"
                sFYM = 開始年月.Text & "/01"
                sTYM = 終了年月.Text & "/01"
            Else
                ' Annual input is a bare year, so "/01/01" turns YYYY into a full date for IsDate.
                sFYM = 開始年月.Text & "/01/01"
                sTYM = 終了年月.Text & "/01/01"
            End If
            'パラメータチェック
            If 開始年月.Text = "" Then
                MSG_STR.Value = "処理" & zYM & "が未入力です。"
                MSG_KBN.Value = "1"
                開始年月.Focus()
                Return False
            End If
            If 終了年月.Text = "" Then
                MSG_STR.Value = "処理" & zYM & "が未入力です。"
                MSG_KBN.Value = "1"
                終了年月.Focus()
                Return False
            End If
            ' Compared as text, which orders values of the same zero-padded form such as yyyy/MM
            ' chronologically.
            If 開始年月.Text > 終了年月.Text Then
                MSG_STR.Value = zYM & "エラー" & vbCrLf & vbCrLf & "処理" & zYM & "の範囲に誤りがあります。"
                MSG_KBN.Value = "1"
                開始年月.Focus()
                Return False
            End If
            If Not IsDate(sFYM) Then
                MSG_STR.Value = "開始" & zYM & "に誤りがあります。"
                MSG_KBN.Value = "1"
                開始年月.Focus()
                Return False
            End If
            If Not IsDate(sTYM) Then
                MSG_STR.Value = "終了" & zYM & "に誤りがあります。"
                MSG_KBN.Value = "1"
                終了年月.Focus()
                Return False
            End If

            Exit Try
        Catch ex As System.Exception
            Throw New Exception("CSV_OUT " & ex.Message, ex)
        Finally

        End Try

        Exit Function
    End Function


    ''' <summary>
    ''' Counts the whole months from baseDay to day, returning 0 when day is earlier than baseDay.
    ''' </summary>
    Private Function GetElapsedMonths(ByVal baseDay As Date, ByVal day As Date) As Integer

        If day < baseDay Then
            Return 0
        End If

        '経過月を計算する
        Dim result As Integer = (day.Year - baseDay.Year) * 12 + (day.Month - baseDay.Month)

        ' When the day of the month has reached the base day, the raw month difference is
        ' complete: from the 15th of month 1 to the 20th of month 3 gives 2.
        If baseDay.Day <= day.Day Then
            Return result
        End If

        '基準日から見た比較対象日の「日」が小さい場合、月末なら経過月とする
        If day.Day = DateTime.DaysInMonth(day.Year, day.Month) AndAlso _
        day.Day <= baseDay.Day Then
            ' A last day of the month counts as a full month, so from the 31st of month 1 to the
            ' 28th of a 28-day month 2 gives 1, while from the 15th of month 1 to the 10th of
            ' month 3 falls through and gives 2 - 1 = 1.
            Return result
        End If

        '経過月は完全ではないため「1」を減じる
        Return result - 1

    End Function


    ''' <summary>
    ''' Whole years are whole months divided by 12 with integer division, so 23 elapsed months give
    ''' 1.
    ''' </summary>
    Private Function GetElapsedYears(ByVal baseDay As Date, ByVal day As Date) _
    As Integer

        Dim result As Integer = GetElapsedMonths(baseDay, day)
        Return result \ 12

    End Function

    ''' <summary>
    ''' ZENGO selects the action: 0 fills the first page (and reloads the dropdown when SEQ is
    ''' empty), 1 shows the page after LAST_NO, and 2 moves back. Each page shows up to 88 items in
    ''' blocks S = 1..4 of rows X = 1..22, and the connection is closed in Finally on every path.
    ''' </summary>
    Private Function GAMEN_DISP(ZENGO As Integer) As Boolean

        Dim wCount As Integer = 0
        Dim sql As String = ""
        Dim kind As String = ""
        GAMEN_DISP = False
        kind = 月年.Value
        Dim DB As New OdbcDbIf
        Dim R As OdbcDataReader = Nothing

        Dim lstItem As New Web.UI.WebControls.ListItem
        Dim S As Integer
        Dim X As Integer
        Dim TNMFLG As Integer = 0
        Dim HNMFLG As Integer = 0

        Try
            DB.Connect("kokuho", "kokuho", "kokuho", -1)
            If ZENGO = 0 Then           '初期表示項目名の設定

                ' An empty SEQ means no setting is chosen yet, so the dropdown is rebuilt for the
                ' current kind and the first row's seq becomes SEQ.
                If SEQ.Value = "" Then
                    sql = ""
                    sql += "SELECT NM.*"
                    sql += "  FROM csv_tblnm   AS NM"
                    sql += " WHERE NM.kind = '" & kind.Replace("'", "''") & "'"
                    sql += " ORDER BY NM.seq"
                    R = DB.ExecuteSql2(sql, -1)
                    wCount = 0
                    設定名.Items.Clear()
                    If R.HasRows Then
                        Do Until R.Read = False
                            If wCount = 0 Then
                                SEQ.Value = R("seq")
                            End If
                            lstItem = New Web.UI.WebControls.ListItem
                            lstItem.Text = R("title")
                            lstItem.Value = R("seq")
                            設定名.Items.Add(lstItem)
                            設定名.Items.Item(設定名.Items.Count - 1).Value = R("seq")
                            wCount = wCount + 1
                        Loop
                    End If
                    R.Dispose()
                    ' With no settings for this kind the grid is left as it is and Finally closes
                    ' the connection.
                    If wCount = 0 Then          '1件も該当がない時は表示件数はゼロ件
                        Exit Try
                    End If
                End If

                ' Only items marked use = 1 and sel = 1 are listed, in dseq order; the LEFT JOIN
                ' adds each column's display numbers and name from 項目名 by table and column name.
                sql = ""
                sql += "SELECT IT.*,KM.項目番号１,KM.項目番号２,KM.項目名"
                sql += "  FROM csv_tblitem AS IT"
                sql += "      LEFT JOIN 項目名 AS KM"
                sql += "             ON(IT.tbl_nm = KM.テーブル名 AND IT.itm_nm = KM.項目番号１)"
                sql += " WHERE IT.kind = '" & kind.Replace("'", "''") & "'"
                sql += "   AND IT.seq  = " & Integer.Parse(SEQ.Value)
                sql += "   AND IT.use  = 1"
                sql += "   AND IT.sel  = 1"
                sql += " ORDER BY dseq"
                R = DB.ExecuteSql2(sql, -1)

                If R.HasRows Then
                    NOW_PAGE.Value = "1"
                    LAST_NO.Value = ""
                    LAST_SRT.Value = ""
                    S = 1
                    X = 0
                    TOP_NO.Value = 0
                    LAST_NO.Value = ""
                    TNMFLG = 0
                    HNMFLG = 0
                    Do Until R.Read = False
                        ' Only the first row whose 項目番号１ is tnm and the first whose 項目番号１ is hnm
                        ' are shown; later duplicates are skipped and take no slot.
                        If TNMFLG = 1 And R("項目番号１") = "tnm" Then
                            Continue Do
                        End If
                        If HNMFLG = 1 And R("項目番号１") = "hnm" Then
                            Continue Do
                        End If
                        If R("項目番号１") = "tnm" Then
                            TNMFLG = 1
                        End If
                        If R("項目番号１") = "hnm" Then
                            HNMFLG = 1
                        End If
                        ' The first shown row's dseq is kept in TOP_NO so the previous-page query
                        ' can read the rows before it.
                        If S = 1 And X = 0 Then
                            If IsDBNull(R("dseq")) = False Then
                                TOP_NO.Value = CStr(R("dseq"))
                            End If
                        End If

                        ' After row 22 the slot moves to the next block, so the 23rd item goes to
                        ' block 2, row 1.
                        If X >= 22 Then
                            X = 0
                            S = S + 1
                        End If
                        X = X + 1
                        ITEM_DSP(S, X, R)
                        ' When slot 4-22 is filled the page is full; LAST_NO records that row's
                        ' dseq for the next page. LAST_NO stays empty when the rows run out first,
                        ' which marks the last page.
                        If S >= 4 And X >= 22 Then
                            If IsDBNull(R("dseq")) = False Then
                                LAST_NO.Value = R("dseq").ToString
                            End If
                            Exit Do
                        End If
                    Loop
                    '残りの表示欄をクリアする
                    Do While S <= 4 And X <= 22
                        ' Clears every slot after the last filled one; with 30 items (S = 2, X =
                        ' 8) it empties rows 9 to 22 of block 2 and all of blocks 3 and 4. A full
                        ' page steps to S = 5 and clears nothing.
                        X = X + 1
                        If X > 22 Then
                            S = S + 1
                            X = 1
                        End If
                        If S <= 4 And X <= 22 Then
                            CType(Me.Page.FindControl("G_NM" & S & X.ToString("00")), Web.UI.WebControls.TextBox).Text = ""
                            CType(Me.Page.FindControl("NO" & S & X.ToString("00")), Web.UI.WebControls.HiddenField).Value = ""
                        End If
                    Loop
                End If

                R.Dispose()
            End If

            ' Going back reads the rows before TOP_NO in descending dseq, counting only the ones
            ' that would be shown.
            If ZENGO = 2 Then           '前頁表示
                'LAST_NO=1の為、画面制御のみで対応
                If NOW_PAGE.Value = "1" Then
                    Return True
                End If
                sql = ""
                sql += "SELECT IT.*,KM.項目番号１,KM.項目番号２,KM.項目名"
                sql += "  FROM csv_tblitem AS IT"
                sql += "      LEFT JOIN 項目名 AS KM"
                sql += "             ON(IT.tbl_nm = KM.テーブル名 AND IT.itm_nm = KM.項目番号１)"
                sql += " WHERE IT.kind  = '" & kind.Replace("'", "''") & "'"
                sql += "   AND IT.seq   = " & Integer.Parse(SEQ.Value)
                sql += "   AND IT.use   = 1"
                sql += "   AND IT.sel   = 1"
                ' The upper bound is the first dseq of the current page, so only earlier items are
                ' read.
                sql += "   AND IT.dseq < " & Integer.Parse(TOP_NO.Value)
                sql += " ORDER BY dseq desc"
                R = DB.ExecuteSql2(sql, -1)
                TNMFLG = 0
                HNMFLG = 0

                If R.HasRows Then
                    ' The page number drops by 2 because the page is then redrawn through the
                    ' next-page branch below, which adds 1 back.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) - 2).ToString
                    S = 0
                    Do Until R.Read = False
                        If TNMFLG = 1 And R("項目番号１") = "tnm" Then
                            Continue Do
                        End If
                        If HNMFLG = 1 And R("項目番号１") = "hnm" Then
                            Continue Do
                        End If
                        If R("項目番号１") = "tnm" Then
                            TNMFLG = 1
                        End If
                        If R("項目番号１") = "hnm" Then
                            HNMFLG = 1
                        End If
                        S = S + 1
                        ' The 88th earlier shown row is the start of the previous page; LAST_NO is
                        ' set just below its dseq and ZENGO becomes 1, so the next-page branch
                        ' fetches dseq > LAST_NO starting from that row. For example, with 88
                        ' shown rows between dseq 90 and 177 and TOP_NO = 178, the 88th is dseq
                        ' 90, LAST_NO becomes 89 and the page is drawn from 90.
                        If S = 88 Then
                            LAST_NO.Value = R("dseq") - 1
                            ZENGO = 1
                            Exit Do
                        End If
                    Loop
                Else
                End If

                R.Dispose()

            End If

            If ZENGO = 1 Then           '次頁表示
                ' An empty LAST_NO means the current page already holds the last item, so nothing
                ' is redrawn.
                If LAST_NO.Value = "" Then
                    Return False
                End If

                sql = ""
                sql += "SELECT IT.*,KM.項目番号１,KM.項目番号２,KM.項目名"
                sql += "  FROM csv_tblitem AS IT"
                sql += "      LEFT JOIN 項目名 AS KM"
                sql += "             ON(IT.tbl_nm = KM.テーブル名 AND IT.itm_nm = KM.項目番号１)"
                sql += " WHERE IT.kind   = '" & kind.Replace("'", "''") & "'"
                sql += "   AND IT.seq    = " & Integer.Parse(SEQ.Value)
                sql += "   AND IT.use    = 1"
                sql += "   AND IT.sel    = 1"
                ' Rows resume just after the last dseq of the current page or the value set by the
                ' previous-page branch.
                sql += "   AND IT.dseq > " & Integer.Parse(LAST_NO.Value)
                sql += " ORDER BY IT.seq,IT.dseq"

                R = DB.ExecuteSql2(sql, -1)
                TNMFLG = 0
                HNMFLG = 0

                If R.HasRows Then
                    ' The page number rises only when there are rows to show.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) + 1).ToString
                    LAST_NO.Value = ""
                    LAST_SRT.Value = ""
                    S = 1
                    X = 0
                    Do Until R.Read = False
                        If TNMFLG = 1 And R("項目番号１") = "tnm" Then
                            Continue Do
                        End If
                        If HNMFLG = 1 And R("項目番号１") = "hnm" Then
                            Continue Do
                        End If
                        If R("項目番号１") = "tnm" Then
                            TNMFLG = 1
                        End If
                        If R("項目番号１") = "hnm" Then
                            HNMFLG = 1
                        End If

                        ' The first row drawn becomes the new TOP_NO for a later move back.
                        If S = 1 And X = 0 Then
                            TOP_NO.Value = R("dseq")
                        End If

                        If X >= 22 Then
                            X = 0
                            S = S + 1
                        End If
                        X = X + 1
                        ITEM_DSP(S, X, R)

                        If S >= 4 And X >= 22 Then
                            LAST_NO.Value = R("dseq").ToString
                            Exit Do
                        End If
                    Loop
                    '残りの表示欄をクリアする
                    Do While S <= 4 And X <= 22
                        X = X + 1
                        If X > 22 Then
                            S = S + 1
                            X = 1
                        End If
                        If S <= 4 And X <= 22 Then
                            CType(Me.Page.FindControl("G_NM" & S & X.ToString("00")), Web.UI.WebControls.TextBox).Text = ""
                            CType(Me.Page.FindControl("NO" & S & X.ToString("00")), Web.UI.WebControls.HiddenField).Value = ""
                        End If
                    Loop
                End If

                R.Dispose()

            End If

            Exit Try
        Catch EX As Exception
            Throw New Exception("ITEM_DSP " & EX.Message, EX)
        Finally
            DB.Disconnect()
        End Try

        Exit Function
    End Function

    ''' <summary>
    ''' X is the block (1 to 4) and Y is the row (1 to 22); both controls are found by building
    ''' their IDs, for example block 2, row 5 gives NO205 and G_NM205.
    ''' </summary>
    Private Function ITEM_DSP(X As Integer, Y As Integer, rd As OdbcDataReader) As Boolean
        ITEM_DSP = False
        Try
            CType(Me.Page.FindControl("NO" & X & Y.ToString("00")), Web.UI.WebControls.HiddenField).Value = rd("itm_no")
            ' 項目番号２ is trimmed, padded or cut to 7 characters with LSet and converted to
            ' full-width so the labels line up before the colon and 項目名.
            CType(Me.Page.FindControl("G_NM" & X & Y.ToString("00")), Web.UI.WebControls.TextBox).Text = StrConv(LSet(Trim(rd("項目番号２")), 7), VbStrConv.Wide, 0) & ":" & rd("項目名")

            ITEM_DSP = True
        Catch EX As Exception
            Throw New Exception("ITEM_DSP " & EX.Message, EX)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Choosing another setting puts its seq in SEQ and redraws the first page of its items.
    ''' </summary>
    Protected Sub 様式_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 設定名.SelectedIndexChanged
        Dim intIndex As Integer = 0
        If 設定名.Items.Count < 1 Then
            Exit Sub
        End If
        intIndex = 設定名.SelectedIndex
        SEQ.Value = 設定名.Items.Item(intIndex).Value
        GAMEN_DISP(0)
    End Sub
    ''' <summary>
    ''' Stores the dropdown index for the return trip and opens GCSVCRT.aspx for the selected
    ''' setting.
    ''' </summary>
    Protected Sub 修正_Click(sender As Object, e As EventArgs) Handles 修正.Click
        Dim sKey As String = ""
        If 設定名.Items.Count < 1 Then
            Exit Sub
        End If
        項目定義.init()

        項目定義.表示位置 = 設定名.SelectedIndex

        If Not Session("項目定義") Is Nothing Then
            Session.Remove("項目定義")
        End If
        Session.Add("項目定義", 項目定義)

        sKey = ""
        ' The value of P is the action, the kind G and the setting seq, separated by commas.
        sKey &= "GCSVCRT.aspx?P=修正"
        sKey &= ",G"
        sKey &= "," & SEQ.Value

        Server.Transfer(sKey, False)

    End Sub
    Protected Sub 新規_Click(sender As Object, e As EventArgs) Handles 新規.Click
        Dim sKey As String = ""
        sKey = ""
        ' For a new setting P carries the action and the kind G with the seq slot left empty.
        sKey &= "GCSVCRT.aspx?P=新規"
        sKey &= ",G"
        sKey &= ","

        Server.Transfer(sKey, False)
    End Sub

    ''' <summary>
    ''' Removes the selected setting from both csv_tblnm and csv_tblitem for the current kind, logs
    ''' it, then reloads the dropdown and grid.
    ''' </summary>
    Protected Sub 削除_Click(sender As Object, e As EventArgs) Handles 削除.Click
        Dim DB As New OdbcDbIf
        Dim CONECT As Boolean = False
        Dim sql As String = ""
        Dim wSEQ As Integer = 0
        Dim sTITLE As String

        If 設定名.Items.Count < 1 Then
            Exit Sub
        End If

        Try
            ' The title is read before deletion because it is needed for the log entry.
            sTITLE = 設定名.Items.Item(設定名.SelectedIndex).Text
            DB.Connect("kokuho", "kokuho", "kokuho", -1)
            CONECT = True
            wSEQ = Int32.Parse(SEQ.Value)
            sql = ""
            'データの削除
            sql += "DELETE FROM csv_tblnm"
            sql += " WHERE kind = '" & 月年.Value.Replace("'", "''") & "'"
            sql += "   AND seq = " & wSEQ
            DB.ExecuteSql5(sql, -1)

            sql = ""
            'データの削除
            sql += "DELETE FROM csv_tblitem"
            sql += " WHERE kind = '" & 月年.Value.Replace("'", "''") & "'"
            sql += "   AND seq = " & wSEQ
            DB.ExecuteSql5(sql, -1)
            'ログファイルに追加
            cm.Log_Put(userid.Value, NENDO.Value, TUKI.Value, 保険者名.Value, "事業月報", "月報ＣＳＶ削除:" & sTITLE, "")

            ' Clearing SEQ makes GAMEN_DISP(0) rebuild the dropdown and select the first remaining
            ' setting.
            SEQ.Value = ""
            GAMEN_DISP(0)

            MSG_STR.Value = "削除しました。"
            MSG_KBN.Value = "1"
            Exit Try
        Catch ex As System.Exception
            MSG_STR.Value = "削除 " & ex.Message
            MSG_KBN.Value = "1"
        Finally
            If CONECT Then
                DB.Disconnect()
            End If

        End Try
    End Sub
    ''' <summary>
    ''' KBN 1 limits the check to kind G and KBN 2 to kind N; any other value checks every setting.
    ''' Returns True when the comparison (and any insert) completes; any exception is swallowed and
    ''' the result stays False.
    ''' </summary>
    Private Function CSV_CHK_ITEM(KBN As Integer) As Boolean
        CSV_CHK_ITEM = False
        Dim DB As New OdbcDbIf
        Dim rd As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim conect As Boolean = False
        Dim NM_SEQ As Integer = 0
        Dim KIND As String = ""
        ' TBL, SUMI, TBL_ITEM and TBL_ITEM_CHK share the first index: slot m holds one table name,
        ' its column names and, per column, 1 when csv_tblitem already lists it. The arrays hold
        ' up to 51 tables and 501 columns each.
        Dim TBL(50) As String               'テーブル設定
        Dim SUMI(50) As String               'セット済み
        Dim TBL_ITEM(50, 500) As String     'テーブル列名
        Dim TBL_ITEM_CHK(50, 500) As Integer   'テーブル列名

        Try
            DB.Connect("kokuho", "kokuho", "kokuho", -1)
            conect = True

            SQL = "SELECT * FROM csv_tblnm"
            If KBN = 1 Then
                SQL = SQL & " WHERE KIND ='G'"
            End If
            If KBN = 2 Then
                SQL = SQL & " WHERE KIND ='N'"
            End If

            rd = DB.ExecuteSql2(SQL, -1)
            If rd.HasRows Then
                Do Until rd.Read = False
                    KIND = rd("KIND")
                    NM_SEQ = rd("SEQ")
                    'テーブル項目の取得
                    Dim TABLE As String = ""
                    ' Each setting row names up to 30 tables in columns table01 to table30; empty
                    ' or null entries are skipped and names are lower-cased before use.
                    For j As Integer = 1 To 30
                        If IsDBNull(rd("table" & j.ToString("00"))) = False Then
                            If rd("table" & j.ToString("00")) <> "" Then
                                TABLE = rd("table" & j.ToString("00")).ToString.ToLower
                                If TABLE <> "保険者マスタ" Then         '保険者マスタは CSV設定項目は対象外とする
                                    Call CSV_ITEM_GET(DB, TABLE, TBL, TBL_ITEM, SUMI)
                                End If
                            End If
                        End If
                    Next
                Loop
            End If

            rd.Close()
            rd = Nothing
            ' Runs after every setting has been scanned, so the column lists are complete before
            ' they are marked against csv_tblitem.
            Call CSV_ITEM_UMU(DB, TBL, TBL_ITEM, TBL_ITEM_CHK)

            Dim CMOD As Boolean = False
            '項目の差異を判別する
            For m As Integer = 0 To TBL.Length - 1
                If TBL(m) = "" Then
                    Exit For
                End If
                For n As Integer = 0 To TBL_ITEM.GetLength(1) - 1
                    If TBL_ITEM(m, n) = "" Then
                        Exit For
                    End If
                    ' A 0 in the check array marks a column that no csv_tblitem row names; one
                    ' such column, other than pkseq, is enough to run CSV_ITEM_ADD.
                    If TBL_ITEM_CHK(m, n) = 0 Then                  '差がある時
                        Select Case TBL_ITEM(m, n)

                            Case "pkseq"
                                Continue For

                            Case Else

                        End Select
                        CMOD = True
                        Exit For
                    End If
                Next
            Next
            If CMOD Then
                Call CSV_ITEM_ADD(DB, KBN, TBL, TBL_ITEM, TBL_ITEM_CHK)
            End If

            CSV_CHK_ITEM = True
            Exit Try
        Catch ex As Exception
            Exit Try
        Finally
            If rd IsNot Nothing Then
                rd.Close()
            End If
            If conect Then
                DB.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Re-reads the settings of the same kind and, for each table a setting names, appends one
    ''' csv_tblitem row per unmarked column of that table, numbering the rows after the current
    ''' highest itm_no and dseq of that setting and table.
    ''' </summary>
    Private Function CSV_ITEM_ADD(DB As OdbcDbIf, KBN As Integer, TBL() As String, TBL_ITM(,) As String, CHK(,) As Integer) As Boolean
        CSV_ITEM_ADD = False
        Dim rd As OdbcDataReader = Nothing
        Dim rdm As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim GYMOD As String = ""

        Try
            SQL = "SELECT * FROM csv_tblnm"
            If KBN = 1 Then
                SQL = SQL & " WHERE KIND ='G'"
                GYMOD = "G"
            End If
            If KBN = 2 Then
                SQL = SQL & " WHERE KIND ='N'"
                GYMOD = "N"
            End If

            rd = DB.ExecuteSql2(SQL, -1)
            If rd.HasRows Then
                Do Until rd.Read = False

                    Dim pKIND As String = rd("KIND")
                    Dim pSEQ As Integer = rd("SEQ")
                    Dim TABLE As String = ""
                    Dim ITM_NO As Integer = 0
                    Dim dSEQ As Integer = 0

                    'テーブル項目の取得
                    For j As Integer = 1 To 30
                        ' The check array is per table, not per setting, so a missing column is
                        ' added to every setting of this kind that names its table.
                        If IsDBNull(rd("table" & j.ToString("00"))) = False Then
                            If rd("table" & j.ToString("00")) <> "" Then
                                TABLE = rd("table" & j.ToString("00")).ToString.ToLower

                                SQL = ""
                                ' MAX returns one row even when nothing matches; a null result
                                ' starts the numbering at 0, so the first inserted item gets
                                ' itm_no 1.
                                SQL += "SELECT MAX(itm_no) AS MX"
                                SQL += " FROM csv_tblitem"
                                SQL += " WHERE KIND = '" & GYMOD & "'"
                                SQL += "   AND SEQ  = " & pSEQ
                                SQL += "   AND tbl_nm = '" & TABLE.Replace("'", "''") & "'"
                                rdm = DB.ExecuteSql2(SQL, -1)
                                If rdm.HasRows Then
                                    rdm.Read()
                                    If IsDBNull(rdm("MX")) Then
                                        ITM_NO = 0
                                    Else
                                        ITM_NO = rdm("MX")
                                    End If
                                End If
                                rdm.Close()
                                rdm = Nothing

                                SQL = ""
                                SQL += "SELECT MAX(dseq) AS DMX"
                                SQL += " FROM csv_tblitem"
                                SQL += " WHERE KIND = '" & GYMOD & "'"
                                SQL += "   AND SEQ  = " & pSEQ
                                SQL += "   AND tbl_nm = '" & TABLE.Replace("'", "''") & "'"
                                rdm = DB.ExecuteSql2(SQL, -1)
                                If rdm.HasRows Then
                                    rdm.Read()
                                    If IsDBNull(rdm("DMX")) Then
                                        dSEQ = 0
                                    Else
                                        dSEQ = rdm("DMX")
                                    End If
                                End If
                                rdm.Close()
                                rdm = Nothing

                                ' Finds the table's slot; Exit For after the inner loop stops at
                                ' the first slot with the same name.
                                For m As Integer = 0 To TBL.Length - 1
                                    If TBL(m) = "" Then
                                        Exit For
                                    End If
                                    If TBL(m) = TABLE Then
                                        For n As Integer = 0 To TBL_ITM.GetLength(1) - 1
                                            If TBL_ITM(m, n) = "" Then
                                                Exit For
                                            End If
                                            If CHK(m, n) = 0 Then                  '差がある時
                                                Select Case TBL_ITM(m, n)
                                                    Case "pkseq"
                                                        Continue For
                                                    Case Else
                                                End Select
                                                ' Both counters rise together per insert: with MAX
                                                ' itm_no 40 and MAX dseq 55, two missing columns get
                                                ' 41/56 and 42/57.
                                                ITM_NO = ITM_NO + 1
                                                dSEQ = dSEQ + 1
                                                SQL = ""
                                                SQL += "INSERT INTO csv_tblitem ("
                                                SQL += "kind"
                                                SQL += ",seq"
                                                SQL += ",itm_no"
                                                SQL += ",tbl_nm"
                                                SQL += ",itm_nm"
                                                SQL += ",itm_dsp"
                                                SQL += ",use"
                                                SQL += ",sel"
                                                SQL += ",srt"
                                                SQL += ",dseq"
                                                SQL += ",isrt"
                                                SQL += ") VALUES ("
                                                SQL += "'" & pKIND.Replace("'", "''") & "'"                             'kind
                                                SQL += "," & pSEQ                                                       'seq
                                                SQL += "," & ITM_NO                                                     'itmno
                                                SQL += ",'" & TABLE.Replace("'", "''") & "'"                            'tblnm
                                                SQL += ",'" & TBL_ITM(m, n).Replace("'", "''") & "'"                    'ITMNM
                                                ' The display name is the column name in upper case
                                                ' with G0 and N0 replaced by #, for example g0123
                                                ' becomes #123.
                                                SQL += ",'" & TBL_ITM(m, n).ToUpper.Replace("G0", "#").Replace("N0", "#").Replace("'", "''") & "'"       'ITMDSP
                                                SQL += ",1"                                                             'USE
                                                SQL += ",1"                                                             'SEL
                                                SQL += ",0"                                                             'SRT
                                                SQL += "," & dSEQ                                                       'DSEQ
                                                SQL += ",0"                                                             'ISRT
                                                SQL += ")"
                                                DB.ExecuteSql5(SQL, -1)

                                            End If

                                        Next
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Next

                Loop
            End If

            rd.Close()
            rd = Nothing

            CSV_ITEM_ADD = True
            Exit Try
        Catch ex As Exception
            Throw New Exception("CSV_ITEM_ADD " & ex.Message, ex)
        Finally
            If rdm IsNot Nothing Then
                rdm.Close()
            End If
            If rd IsNot Nothing Then
                rd.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Adds one table's columns to the first free slot of TBL and TBL_ITEM, marking the table in
    ''' SUMI; a table already in SUMI is left alone. SUMI is passed ByVal but is an array, so the
    ''' caller sees the mark.
    ''' </summary>
    Private Function CSV_ITEM_GET(DB As OdbcDbIf, TBL_NM As String, ByRef TBL() As String, ByRef TBL_ITEM(,) As String, SUMI() As String) As Boolean

        CSV_ITEM_GET = False

        Dim COL As New DataTable
        Dim CNT As Integer = 0

        Try
            ' SUMI is filled from the front, so the first empty entry ends the search.
            For i = 0 To SUMI.Length - 1
                If SUMI(i) = TBL_NM Then
                    CSV_ITEM_GET = True
                    Exit Function
                End If
                If SUMI(i) = "" Then            '空欄スタート
                    Exit For
                End If
            Next
            For i = 0 To TBL.Length - 1
                If TBL(i) = TBL_NM.ToLower Then
                    Exit For
                End If
                If TBL(i) = "" Then
                    TBL(i) = TBL_NM.ToLower
                    SUMI(i) = TBL_NM.ToLower
                    Dim wTBL As String = TBL_NM.ToLower
                    ' The column list comes from DB.GetSchema; each row gives COLUMN_NAME and
                    ' TYPE_NAME.
                    COL = DB.GetSchema(wTBL)
                    For j = 0 To COL.Rows.Count - 1
                        Dim strCOLUMN_NAME As String = COL.Rows(j)("COLUMN_NAME").ToString.ToLower
                        ' Key and control columns (nendo, tuki, tcd, hcd, pkseq, updchk, div,
                        ' chkkey) are left out, so they are never offered as CSV items.
                        Select Case strCOLUMN_NAME
                            Case "nendo"
                                Continue For
                            Case "tuki"
                                Continue For
                            Case "tcd"
                                Continue For
                            Case "hcd", "pkseq"
                                Continue For
                            Case "updchk"
                                Continue For
                            Case "div"
                                Continue For
                            Case "chkkey"
                                Continue For

                            Case Else
                        End Select
                        Dim strDATA_TYPE As String = COL.Rows(j)("TYPE_NAME")
                        Dim strDSP As String = COL.Rows(j)("COLUMN_NAME").ToString
                        TBL_ITEM(i, CNT) = strDSP
                        CNT = CNT + 1
                    Next
                    Exit For
                End If
            Next
            COL = Nothing

            CSV_ITEM_GET = True

        Catch ex As Exception
            Exit Try
        End Try
    End Function


    ''' <summary>
    ''' Sets CHK(m, n) to 1 for each column of TBL(m) that appears as itm_nm in any csv_tblitem row
    ''' for that table, whatever its kind or seq. Errors end the marking with the result still
    ''' False.
    ''' </summary>
    Private Function CSV_ITEM_UMU(DB As OdbcDbIf, TBL() As String, TBL_ITEM(,) As String, ByRef CHK(,) As Integer) As Boolean
        CSV_ITEM_UMU = False
        Dim SQL As String = ""
        Dim rd As OdbcDataReader = Nothing
        Dim SUMI As Integer = 0
        Dim BCHK(50) As String               'テーブル設定
        Try

            For m As Integer = 0 To TBL.Length - 1
                If TBL(m) = "" Then
                    Exit For
                End If
                SUMI = 0
                ' BCHK keeps the table names already queried so each table is read only once.
                For j As Integer = 0 To BCHK.Length - 1
                    If BCHK(j) = TBL(m) Then
                        SUMI = 1
                        Exit For
                    End If
                    If BCHK(j) = "" Then
                        BCHK(j) = TBL(m)
                        Exit For
                    End If
                Next
                If SUMI = 1 Then
                    Continue For
                End If

                SQL = ""
                SQL += "SELECT itm_nm"
                SQL += "  FROM csv_tblitem"
                SQL += " WHERE tbl_nm = '" & TBL(m).Replace("'", "''") & "'"
                SQL += "  GROUP BY itm_nm"
                rd = DB.ExecuteSql2(SQL, -1)

                If rd.HasRows Then
                    Do Until rd.Read = False
                        ' The column list of a slot ends at its first empty entry.
                        For n As Integer = 0 To 500
                            If TBL_ITEM(m, n) = "" Then
                                Exit For
                            End If
                            If TBL_ITEM(m, n) = rd("itm_nm") Then
                                CHK(m, n) = 1
                                Exit For
                            End If
                        Next
                    Loop
                End If
                rd.Close()
            Next

            CSV_ITEM_UMU = True
        Catch ex As Exception
        End Try
    End Function


End Class
