' Edits one HENKT02 row, picked by fiscal-year date, prefecture code and insurer code, through a
' page of numeric text boxes. Page_Load copies the keys from the session Param into fields, and on
' the first request Data_Set reads the row through Sql_Select_Set and Gamen_Set. Registering runs
' Gamen_Check and then Data_Update, which writes the row only if its UPDCHK token still matches
' the one read, with the token pair carried between requests in Session("UpdChk"). The check
' button runs ClsCheck routines and opens an error print window. The back button either logs the
' registration or deletes the row, then returns to the menu.
Imports System.Web.UI

Public Class HT02画7 : Inherits System.Web.UI.Page
    ''' <summary>
    ''' Key and option values copied from the session Param on every request, since a new page
    ''' instance starts with them empty.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Concurrency token pair shared through Session("UpdChk"): index 1 is the UPDCHK value last
    ''' read from or written to the row, and index 0 is the new value being written. Only these two
    ''' slots are used here.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session object in Page_Load. Data_Check writes it back to the session after
    ''' changing gikbn1.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct()

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'セッションがタイムアウトしていたためログインページに戻す
        If Session("Param") Is Nothing Then
            ' Redirect with one argument ends the response, so the code below never runs without a
            ' session Param.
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
        ' Joins fixed-width parts: the fiscal year, year and month, a 2-digit prefecture, a
        ' 3-digit insurer and a 2-digit division. For a year 2023, month June 2023, prefecture 13,
        ' insurer 5 and division 1 it gives "2023" "202306" "13" "005" "01", which is
        ' "20232023061300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        '更新チェック用
        If Not Session("UpdChk") Is Nothing Then
            ' Restores the token pair saved by an earlier request. Without it, Data_Update on a
            ' postback would have no UPDCHK to match.
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' Runs only on the first request. After that, the control settings and texts live in
        ' ViewState, including the back button's confirm script, which the back handler reads.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked record hides both the register and check buttons and drops the confirm
            ' prompt. The back handler then redirects at once without logging or deleting.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            'フォームのロード時の処理をここに記述
            '非表示項目を設定する
            DIV.ReadOnly = True : DIV.Visible = False

            '非表示項目を設定する
            月S.Visible = False
            '非表示項目を設定する
            STUKI.ReadOnly = True : STUKI.Visible = False
            '非表示項目を設定する
            ETUKI.ReadOnly = True : ETUKI.Visible = False
            '読み取り専用の設定する


            H065.ReadOnly = True
            エラー数.ReadOnly = True : エラー数.Visible = False
            ' The total fields are read-only because Gamen_Check always recomputes them from their
            ' four component fields.
            H075.ReadOnly = True
            H085.ReadOnly = True
            H145.ReadOnly = True
            H095.ReadOnly = True
            '非表示項目を設定する
            エラー表示.ReadOnly = True : エラー表示.Visible = False

            エラー表示.Visible = False
            ' The onfocus script selects the whole value when a field gets focus, so typing
            ' replaces it.
            DIV.Attributes.Add("onfocus", "this.select();")
            月S.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            H004.Attributes.Add("onfocus", "this.select();")
            H014.Attributes.Add("onfocus", "this.select();")
            H101.Attributes.Add("onfocus", "this.select();")
            H105.Attributes.Add("onfocus", "this.select();")
            H102.Attributes.Add("onfocus", "this.select();")
            H103.Attributes.Add("onfocus", "this.select();")
            H294.Attributes.Add("onfocus", "this.select();")
            H005.Attributes.Add("onfocus", "this.select();")
            H015.Attributes.Add("onfocus", "this.select();")
            H121.Attributes.Add("onfocus", "this.select();")
            H122.Attributes.Add("onfocus", "this.select();")
            H123.Attributes.Add("onfocus", "this.select();")
            H124.Attributes.Add("onfocus", "this.select();")
            H295.Attributes.Add("onfocus", "this.select();")
            H061.Attributes.Add("onfocus", "this.select();")
            H062.Attributes.Add("onfocus", "this.select();")
            H063.Attributes.Add("onfocus", "this.select();")
            H064.Attributes.Add("onfocus", "this.select();")
            H065.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            H071.Attributes.Add("onfocus", "this.select();")
            H072.Attributes.Add("onfocus", "this.select();")
            H073.Attributes.Add("onfocus", "this.select();")
            H074.Attributes.Add("onfocus", "this.select();")
            H075.Attributes.Add("onfocus", "this.select();")
            H081.Attributes.Add("onfocus", "this.select();")
            H082.Attributes.Add("onfocus", "this.select();")
            H083.Attributes.Add("onfocus", "this.select();")
            H084.Attributes.Add("onfocus", "this.select();")
            H085.Attributes.Add("onfocus", "this.select();")
            H141.Attributes.Add("onfocus", "this.select();")
            H142.Attributes.Add("onfocus", "this.select();")
            H143.Attributes.Add("onfocus", "this.select();")
            H144.Attributes.Add("onfocus", "this.select();")
            H145.Attributes.Add("onfocus", "this.select();")
            H091.Attributes.Add("onfocus", "this.select();")
            H092.Attributes.Add("onfocus", "this.select();")
            H093.Attributes.Add("onfocus", "this.select();")
            H094.Attributes.Add("onfocus", "this.select();")
            H095.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")

            '年度設定
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' Formats the codes with leading zeros: prefecture 5 shows as "05" and insurer 7 as
            ' "007". These texts are then put into the lookup filters.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Called with a master table name, a column and a filter built from the padded code.
            ' The result is shown as the prefecture name.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Loads the stored row. If no row exists, the fields keep their markup values and no
            ' token is stored.
            Data_Set()
            ' Late-bound loop over two levels of the control tree. The type test compares exact
            ' type names, so only plain TextBox controls qualify. Exit For leaves only the inner
            ' loop, so the search carries on in the next top-level container.
            For Each CT1 In Me.Page.Controls
                For Each CT2 In CT1.Controls
                    If CT2.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (CT2.Visible = True And CT2.ReadOnly = False) Then
                        CT2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True after a successful read even when no row matched. It returns False only when an
    ''' exception was caught and shown through JMsgBox, and Page_Load does not look at the result.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As Odbc.OdbcDataReader = Nothing
        '******************************************************************************
        '機能：画面初期表示を行う
        'ﾊﾟﾗﾒｰﾀ: 
        '戻り値: True=正常　False=エラー
        '******************************************************************************
        Dim SQLCmd As String = ""
        Dim odbc As New OdbcDbIf
        Dim connFlg As Boolean = False
        ' The function result starts as False, so any exception leaves it False.
        Data_Set = False

        'SQL文の編集
        SQLCmd = Sql_Select_Set()

        Try
            'データベース接続
            odbc.Connect("kokuho", "kokuho", "<password>", -1)
            connFlg = True
            ' The query filters on the three key values, so at most the first returned row is
            ' used.
            Rd = odbc.ExecuteSql2(SQLCmd, -1)
            If Rd.HasRows Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If
            Data_Set = True
        Catch oExcept As Exception
            Call JMsgBox("Data_Set", oExcept.Message)
        Finally
            ' Disconnect runs only after Connect has succeeded, so a failed Connect does not also
            ' fail here.
            If connFlg = True Then
                odbc.Disconnect()
            End If
            ' Rd stays Nothing if ExecuteSql2 throws, hence this null check before disposal.
            If Not Rd Is Nothing Then
                Rd.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Optimistic write. The UPDATE matches the row only while its UPDCHK still equals the value
    ''' this page read, and it stamps a new timestamp token in the same statement. If another
    ''' session has written first, no row is affected, the transaction is rolled back and the user
    ''' is told to go back to the menu.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim SQLCmd As String = ""
        Dim odbc As New OdbcDbIf
        Dim transFlg As Boolean = False
        Dim rtn As Integer
        Data_Update = False
        'データ更新チェック
        Dim dtNtime As DateTime = DateTime.Now
        ' The token is the 19-character timestamp followed by the millisecond count padded to 3
        ' digits, cut to 20 characters, so the tenths of a second are kept. Millisecond 457 adds
        ' "4" and millisecond 7 adds "0". The text is always at least 20 characters long, so
        ' Substring cannot run short.
        gupdchk(0) = dtNtime.ToString("yyyy/MM/dd HH:mm:ss") & dtNtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' The connection is opened and the transaction started inside the Try, so a failure in
        ' either still reaches the message path.
        Try
            odbc.Connect("kokuho", "kokuho", "<password>", -1)
            ' The flag is set before BeginTransaction. Any failure after Connect therefore goes
            ' through rollback and disconnect.
            transFlg = True
            odbc.BeginTransaction()

            SQLCmd = Sql_Update_Set_01()
            rtn = odbc.ExecuteSql5(SQLCmd, -1)
            ' Zero affected rows means the stored UPDCHK no longer equals index 1, or the row is
            ' gone. Throwing sends control to the rollback and message in the Catch.
            If rtn = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            odbc.CommitTransaction()
            odbc.Disconnect()

            ' Only after commit does the new token become the expected one. A second registration
            ' from this page then matches the value just written.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch oExcept As Exception
            ' The rollback and disconnect run only after Connect has succeeded, and the error text
            ' is shown through JMsgBox.
            If transFlg = True Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", oExcept.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs the ClsCheck routines for the current keys and then asks which of six error codes have
    ''' a row marked '×'. Each hit sets its marker label to "ERR" and adds one to the count, so the
    ''' count ranges from 0 to 6. The first hit, in code order, picks the field that gets focus.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim Cnt As Integer
        Dim cc As New ClsCheck
        ' The ClsCheck object is opened before its key fields are set. The Finally closes it
        ' whether or not a check throws.
        cc.Open()
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv

        Dim ctl1 As System.Web.UI.WebControls.TextBox
        Try
            '初期化
            Cnt = 0
            ' All marker labels are cleared first, so markers from an earlier check do not stay
            ' when that error is gone. H34MK and H44MK are only ever cleared in this method.
            H14MK.Text = ""
            H24MK.Text = ""
            H34MK.Text = ""
            H44MK.Text = ""
            H54MK.Text = ""
            H61MK.Text = ""
            H71MK.Text = ""
            H91MK.Text = ""
            ctl1 = Nothing

            'エラーデータ削除
            cc.HJERRW削()
            ' These three calls run in this order before the Exist queries below read the HJERR
            ' rows.
            cc.HT02CHK4(0)
            cc.HJERR作(8)
            ' If codes EHB2001 and EHB2006 both match, H14MK and H61MK show "ERR", the count is 2
            ' and focus goes to H004, the first match.
            If cc.Exist(1, "EHB2001", "HJERR", "ERRCD", "正誤 = '×' ") Then H14MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H004
            If cc.Exist(1, "EHB2002", "HJERR", "ERRCD", "正誤 = '×' ") Then H24MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H014
            If cc.Exist(1, "EHB2005", "HJERR", "ERRCD", "正誤 = '×' ") Then H54MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H294
            If cc.Exist(1, "EHB2006", "HJERR", "ERRCD", "正誤 = '×' ") Then H61MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H061
            If cc.Exist(1, "EHB2007", "HJERR", "ERRCD", "正誤 = '×' ") Then H71MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H071
            If cc.Exist(1, "EHB2008", "HJERR", "ERRCD", "正誤 = '×' ") Then H91MK.Text = "ERR" : Cnt += 1 : If ctl1 Is Nothing Then ctl1 = H091

            エラー表示.Visible = True
            エラー数.Text = Cnt
            ' With no errors ctl1 stays Nothing and focus is left as it was.
            If Not ctl1 Is Nothing Then
                ctl1.Focus()
            End If
            ' The changed flag is stored back into the session Param before the print window
            ' script is registered. Later requests in this session therefore see gikbn1 = 1.
            pm.gikbn1 = 1
            Session("Param") = pm
            Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = "エラー　" & Cnt.ToString("#0") & " 件"

            Data_Check = True
        Catch oExcept As Exception
            Call JMsgBox("Data_Check", oExcept.Message)
        Finally
            cc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Every column is aliased with a "tb1_" prefix, and Gamen_Set reads the columns by those
    ''' aliases. A new column needs a matching change in both places. UPDCHK is read along with the
    ''' data for the concurrency check.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL += " tb1.DIV as tb1_DIV"
        strSQL += ",tb1.STUKI as tb1_STUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.ETUKI as tb1_ETUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.H0004 as tb1_H0004"
        strSQL += ",tb1.H0014 as tb1_H0014"
        strSQL += ",tb1.H0294 as tb1_H0294"
        strSQL += ",tb1.H0061 as tb1_H0061"
        strSQL += ",tb1.H0062 as tb1_H0062"
        strSQL += ",tb1.H0063 as tb1_H0063"
        strSQL += ",tb1.H0071 as tb1_H0071"
        strSQL += ",tb1.H0072 as tb1_H0072"
        strSQL += ",tb1.H0073 as tb1_H0073"
        strSQL += ",tb1.H0081 as tb1_H0081"
        strSQL += ",tb1.H0082 as tb1_H0082"
        strSQL += ",tb1.H0083 as tb1_H0083"
        strSQL += ",tb1.H0091 as tb1_H0091"
        strSQL += ",tb1.H0092 as tb1_H0092"
        strSQL += ",tb1.H0093 as tb1_H0093"
        strSQL += ",tb1.H0064 as tb1_H0064"
        strSQL += ",tb1.H0074 as tb1_H0074"
        strSQL += ",tb1.H0084 as tb1_H0084"
        strSQL += ",tb1.H0094 as tb1_H0094"
        strSQL += ",tb1.H0101 as tb1_H0101"
        strSQL += ",tb1.H0102 as tb1_H0102"
        strSQL += ",tb1.H0103 as tb1_H0103"
        strSQL += ",tb1.H0005 as tb1_H0005"
        strSQL += ",tb1.H0015 as tb1_H0015"
        strSQL += ",tb1.H0295 as tb1_H0295"
        strSQL += ",tb1.H0105 as tb1_H0105"
        strSQL += ",tb1.H0121 as tb1_H0121"
        strSQL += ",tb1.H0122 as tb1_H0122"
        strSQL += ",tb1.H0123 as tb1_H0123"
        strSQL += ",tb1.H0124 as tb1_H0124"
        strSQL += ",tb1.H0141 as tb1_H0141"
        strSQL += ",tb1.H0142 as tb1_H0142"
        strSQL += ",tb1.H0143 as tb1_H0143"
        strSQL += ",tb1.H0144 as tb1_H0144"
        strSQL += ",tb1.H0065 as tb1_H0065"
        strSQL += ",tb1.H0075 as tb1_H0075"
        strSQL += ",tb1.H0085 as tb1_H0085"
        strSQL += ",tb1.H0145 as tb1_H0145"
        strSQL += ",tb1.H0095 as tb1_H0095"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from HENKT02 as tb1"
        ' The Date is turned into text by Visual Basic's default date conversion, which depends on
        ' the current culture. The UPDATE and the DELETE use the same conversion, so all three
        ' statements address the same NENDO value.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += ";"
        Return strSQL
    End Function

    ''' <summary>
    ''' Shows the read values in the text boxes. A NULL amount becomes "0". Other amounts get
    ''' thousands separators with no decimals, so 1234567 shows "1,234,567" and 0 shows "0". It also
    ''' builds the period label and records the row's UPDCHK as the expected token.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean
        '******************************************************************************
        '機能：画面にデータをセットする
        'ﾊﾟﾗﾒｰﾀ: 
        '戻り値: True=正常　False=エラー
        '******************************************************************************
        H004.Text = IIf(Not IsDBNull(Rd("tb1_H0004")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0004")), "0")
        H014.Text = IIf(Not IsDBNull(Rd("tb1_H0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0014")), "0")
        H101.Text = IIf(Not IsDBNull(Rd("tb1_H0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0101")), "0")
        H105.Text = IIf(Not IsDBNull(Rd("tb1_H0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0105")), "0")
        H102.Text = IIf(Not IsDBNull(Rd("tb1_H0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0102")), "0")
        H103.Text = IIf(Not IsDBNull(Rd("tb1_H0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0103")), "0")
        H294.Text = IIf(Not IsDBNull(Rd("tb1_H0294")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0294")), "0")
        H005.Text = IIf(Not IsDBNull(Rd("tb1_H0005")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0005")), "0")
        H015.Text = IIf(Not IsDBNull(Rd("tb1_H0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0015")), "0")
        H121.Text = IIf(Not IsDBNull(Rd("tb1_H0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0121")), "0")
        H122.Text = IIf(Not IsDBNull(Rd("tb1_H0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0122")), "0")
        H123.Text = IIf(Not IsDBNull(Rd("tb1_H0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0123")), "0")
        H124.Text = IIf(Not IsDBNull(Rd("tb1_H0124")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0124")), "0")
        H295.Text = IIf(Not IsDBNull(Rd("tb1_H0295")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0295")), "0")
        H061.Text = IIf(Not IsDBNull(Rd("tb1_H0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0061")), "0")
        H062.Text = IIf(Not IsDBNull(Rd("tb1_H0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0062")), "0")
        H063.Text = IIf(Not IsDBNull(Rd("tb1_H0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0063")), "0")
        H064.Text = IIf(Not IsDBNull(Rd("tb1_H0064")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0064")), "0")
        H065.Text = IIf(Not IsDBNull(Rd("tb1_H0065")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0065")), "0")
        H071.Text = IIf(Not IsDBNull(Rd("tb1_H0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0071")), "0")
        H072.Text = IIf(Not IsDBNull(Rd("tb1_H0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0072")), "0")
        H073.Text = IIf(Not IsDBNull(Rd("tb1_H0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0073")), "0")
        H074.Text = IIf(Not IsDBNull(Rd("tb1_H0074")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0074")), "0")
        H075.Text = IIf(Not IsDBNull(Rd("tb1_H0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0075")), "0")
        H081.Text = IIf(Not IsDBNull(Rd("tb1_H0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0081")), "0")
        H082.Text = IIf(Not IsDBNull(Rd("tb1_H0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0082")), "0")
        H083.Text = IIf(Not IsDBNull(Rd("tb1_H0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0083")), "0")
        H084.Text = IIf(Not IsDBNull(Rd("tb1_H0084")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0084")), "0")
        H085.Text = IIf(Not IsDBNull(Rd("tb1_H0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0085")), "0")
        H141.Text = IIf(Not IsDBNull(Rd("tb1_H0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0141")), "0")
        H142.Text = IIf(Not IsDBNull(Rd("tb1_H0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0142")), "0")
        H143.Text = IIf(Not IsDBNull(Rd("tb1_H0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0143")), "0")
        H144.Text = IIf(Not IsDBNull(Rd("tb1_H0144")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0144")), "0")
        H145.Text = IIf(Not IsDBNull(Rd("tb1_H0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0145")), "0")
        H091.Text = IIf(Not IsDBNull(Rd("tb1_H0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0091")), "0")
        H092.Text = IIf(Not IsDBNull(Rd("tb1_H0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0092")), "0")
        H093.Text = IIf(Not IsDBNull(Rd("tb1_H0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0093")), "0")
        H094.Text = IIf(Not IsDBNull(Rd("tb1_H0094")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0094")), "0")
        H095.Text = IIf(Not IsDBNull(Rd("tb1_H0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0095")), "0")
        ' The start and end months go into hidden text boxes as yyyy/MM/dd, and a NULL date
        ' becomes an empty string. They are parsed back just below to build the visible range
        ' label.
        STUKI.Text = IIf(Not IsDBNull(Rd("tb1_STUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")
        ETUKI.Text = IIf(Not IsDBNull(Rd("tb1_ETUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")
        ' The year label is converted to Japanese era text and then hidden. The range label below
        ' is what the user sees.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        NENDO.Visible = False
        ' The range label is built only when both months are present. Each date becomes era text
        ' followed by "年MM月分", and the two are joined by "～" inside full-width parentheses.
        If STUKI.Text <> "" And ETUKI.Text <> "" Then
            年月範囲1.Text = "（" & cm.GetWareki(DateTime.Parse(STUKI.Text).ToString("yyyyMMdd")) & DateTime.Parse(STUKI.Text).ToString("年MM月分") & "　～　"
            年月範囲1.Text &= cm.GetWareki(DateTime.Parse(ETUKI.Text).ToString("yyyyMMdd")) & DateTime.Parse(ETUKI.Text).ToString("年MM月分") & "）"
        End If
        ' The names are looked up again here, this time from the texts set in Page_Load, with the
        ' same key values.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        ' Index 0 is cleared until Data_Update creates a new token. A NULL UPDCHK cannot be
        ' converted to String, so the exception goes to Data_Set's Catch and the message is shown.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

    ''' <summary>
    ''' Normalises every editable amount in place, then recomputes the five read-only totals. Every
    ''' field is checked even after a failure, so all bad entries become 0 in one pass. It returns
    ''' False and focuses the first bad field when any entry failed, and the caller then skips the
    ''' update.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '******************************************************************************
        '機能：画面が入力規則に沿って入力されたか判定を行う関数
        'ﾊﾟﾗﾒｰﾀ: 
        '戻り値: True=正常　False=エラー
        '******************************************************************************
        Gamen_Check = False
        ' errFlg records whether any field failed. ctl1 keeps only the first failing field,
        ' because later failures see errFlg already True.
        Dim errFlg As Boolean = False
        Dim ctl1 As System.Web.UI.WebControls.TextBox = Nothing

        '入力チェック１(数値項目)
        H004.Text = StrConv(H004.Text, VbStrConv.Narrow)
        ' Full-width characters are first narrowed so Decimal.TryParse can accept full-width digits. A
        ' non-numeric entry is replaced by 0 so later parsing and totals still work. A valid entry
        ' is rewritten with thousands separators and no decimals, e.g. 1234567.6 becomes
        ' "1,234,568". Sql_Update_Set_01 parses this text, so fractions are rounded before they
        ' reach the database.
        If Decimal.TryParse(H004.Text, Nothing) = False Then
            H004.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H004
            End If
        Else
            H004.Text = String.Format("{0:###,###,###,##0}", CDec(H004.Text))
        End If
        H014.Text = StrConv(H014.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H014.Text, Nothing) = False Then
            H014.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H014
            End If
        Else
            H014.Text = String.Format("{0:###,###,###,##0}", CDec(H014.Text))
        End If
        H101.Text = StrConv(H101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H101.Text, Nothing) = False Then
            H101.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H101
            End If
        Else
            H101.Text = String.Format("{0:###,###,###,##0}", CDec(H101.Text))
        End If
        H105.Text = StrConv(H105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H105.Text, Nothing) = False Then
            H105.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H105
            End If
        Else
            H105.Text = String.Format("{0:###,###,###,##0}", CDec(H105.Text))
        End If
        H102.Text = StrConv(H102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H102.Text, Nothing) = False Then
            H102.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H102
            End If
        Else
            H102.Text = String.Format("{0:###,###,###,##0}", CDec(H102.Text))
        End If
        H103.Text = StrConv(H103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H103.Text, Nothing) = False Then
            H103.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H103
            End If
        Else
            H103.Text = String.Format("{0:###,###,###,##0}", CDec(H103.Text))
        End If
        H294.Text = StrConv(H294.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H294.Text, Nothing) = False Then
            H294.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H294
            End If
        Else
            H294.Text = String.Format("{0:###,###,###,##0}", CDec(H294.Text))
        End If
        H005.Text = StrConv(H005.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H005.Text, Nothing) = False Then
            H005.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H005
            End If
        Else
            H005.Text = String.Format("{0:###,###,###,##0}", CDec(H005.Text))
        End If
        H015.Text = StrConv(H015.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H015.Text, Nothing) = False Then
            H015.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H015
            End If
        Else
            H015.Text = String.Format("{0:###,###,###,##0}", CDec(H015.Text))
        End If
        H121.Text = StrConv(H121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H121.Text, Nothing) = False Then
            H121.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H121
            End If
        Else
            H121.Text = String.Format("{0:###,###,###,##0}", CDec(H121.Text))
        End If
        H122.Text = StrConv(H122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H122.Text, Nothing) = False Then
            H122.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H122
            End If
        Else
            H122.Text = String.Format("{0:###,###,###,##0}", CDec(H122.Text))
        End If
        H123.Text = StrConv(H123.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H123.Text, Nothing) = False Then
            H123.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H123
            End If
        Else
            H123.Text = String.Format("{0:###,###,###,##0}", CDec(H123.Text))
        End If
        H124.Text = StrConv(H124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H124.Text, Nothing) = False Then
            H124.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H124
            End If
        Else
            H124.Text = String.Format("{0:###,###,###,##0}", CDec(H124.Text))
        End If
        H295.Text = StrConv(H295.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H295.Text, Nothing) = False Then
            H295.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H295
            End If
        Else
            H295.Text = String.Format("{0:###,###,###,##0}", CDec(H295.Text))
        End If
        H061.Text = StrConv(H061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H061.Text, Nothing) = False Then
            H061.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H061
            End If
        Else
            H061.Text = String.Format("{0:###,###,###,##0}", CDec(H061.Text))
        End If
        H062.Text = StrConv(H062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H062.Text, Nothing) = False Then
            H062.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H062
            End If
        Else
            H062.Text = String.Format("{0:###,###,###,##0}", CDec(H062.Text))
        End If
        H063.Text = StrConv(H063.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H063.Text, Nothing) = False Then
            H063.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H063
            End If
        Else
            H063.Text = String.Format("{0:###,###,###,##0}", CDec(H063.Text))
        End If
        H064.Text = StrConv(H064.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H064.Text, Nothing) = False Then
            H064.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H064
            End If
        Else
            H064.Text = String.Format("{0:###,###,###,##0}", CDec(H064.Text))
        End If
        H071.Text = StrConv(H071.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H071.Text, Nothing) = False Then
            H071.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H071
            End If
        Else
            H071.Text = String.Format("{0:###,###,###,##0}", CDec(H071.Text))
        End If
        H072.Text = StrConv(H072.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H072.Text, Nothing) = False Then
            H072.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H072
            End If
        Else
            H072.Text = String.Format("{0:###,###,###,##0}", CDec(H072.Text))
        End If
        H073.Text = StrConv(H073.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H073.Text, Nothing) = False Then
            H073.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H073
            End If
        Else
            H073.Text = String.Format("{0:###,###,###,##0}", CDec(H073.Text))
        End If
        H074.Text = StrConv(H074.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H074.Text, Nothing) = False Then
            H074.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H074
            End If
        Else
            H074.Text = String.Format("{0:###,###,###,##0}", CDec(H074.Text))
        End If
        H081.Text = StrConv(H081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H081.Text, Nothing) = False Then
            H081.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H081
            End If
        Else
            H081.Text = String.Format("{0:###,###,###,##0}", CDec(H081.Text))
        End If
        H082.Text = StrConv(H082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H082.Text, Nothing) = False Then
            H082.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H082
            End If
        Else
            H082.Text = String.Format("{0:###,###,###,##0}", CDec(H082.Text))
        End If
        H083.Text = StrConv(H083.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H083.Text, Nothing) = False Then
            H083.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H083
            End If
        Else
            H083.Text = String.Format("{0:###,###,###,##0}", CDec(H083.Text))
        End If
        H084.Text = StrConv(H084.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H084.Text, Nothing) = False Then
            H084.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H084
            End If
        Else
            H084.Text = String.Format("{0:###,###,###,##0}", CDec(H084.Text))
        End If
        H141.Text = StrConv(H141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H141.Text, Nothing) = False Then
            H141.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H141
            End If
        Else
            H141.Text = String.Format("{0:###,###,###,##0}", CDec(H141.Text))
        End If
        H142.Text = StrConv(H142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H142.Text, Nothing) = False Then
            H142.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H142
            End If
        Else
            H142.Text = String.Format("{0:###,###,###,##0}", CDec(H142.Text))
        End If
        H143.Text = StrConv(H143.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H143.Text, Nothing) = False Then
            H143.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H143
            End If
        Else
            H143.Text = String.Format("{0:###,###,###,##0}", CDec(H143.Text))
        End If
        H144.Text = StrConv(H144.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H144.Text, Nothing) = False Then
            H144.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H144
            End If
        Else
            H144.Text = String.Format("{0:###,###,###,##0}", CDec(H144.Text))
        End If
        H091.Text = StrConv(H091.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H091.Text, Nothing) = False Then
            H091.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H091
            End If
        Else
            H091.Text = String.Format("{0:###,###,###,##0}", CDec(H091.Text))
        End If
        H092.Text = StrConv(H092.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H092.Text, Nothing) = False Then
            H092.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H092
            End If
        Else
            H092.Text = String.Format("{0:###,###,###,##0}", CDec(H092.Text))
        End If
        H093.Text = StrConv(H093.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H093.Text, Nothing) = False Then
            H093.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H093
            End If
        Else
            H093.Text = String.Format("{0:###,###,###,##0}", CDec(H093.Text))
        End If
        H094.Text = StrConv(H094.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H094.Text, Nothing) = False Then
            H094.Text = 0
            If errFlg = False Then
                errFlg = True
                ctl1 = H094
            End If
        Else
            H094.Text = String.Format("{0:###,###,###,##0}", CDec(H094.Text))
        End If

        '計算項目
        H065.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H061.Text) - Decimal.Parse(H062.Text) + Decimal.Parse(H063.Text) + Decimal.Parse(H064.Text))
        ' Each total is its first field minus its second plus its third and fourth. With 1,000,
        ' 200, 50 and 0 the result is 1,000 − 200 + 50 + 0 = 850, shown as "850". Decimal.Parse
        ' accepts the comma-formatted texts, and bad entries were already set to 0, so these lines
        ' cannot fail to parse.
        H075.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H071.Text) - Decimal.Parse(H072.Text) + Decimal.Parse(H073.Text) + Decimal.Parse(H074.Text))
        H085.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H081.Text) - Decimal.Parse(H082.Text) + Decimal.Parse(H083.Text) + Decimal.Parse(H084.Text))
        H145.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H141.Text) - Decimal.Parse(H142.Text) + Decimal.Parse(H143.Text) + Decimal.Parse(H144.Text))
        H095.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H091.Text) - Decimal.Parse(H092.Text) + Decimal.Parse(H093.Text) + Decimal.Parse(H094.Text))

        ' The totals and cleaned texts are written back even on failure, so the user sees the
        ' zeros that replaced the bad entries.
        If errFlg = True Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ctl1.Focus()
            Gamen_Check = False
            Exit Function
        End If

        Gamen_Check = True
    End Function

    ''' <summary>
    ''' Decimal.Parse strips the separators that Gamen_Check added, so "1,234,568" is written as
    ''' 1234568. SET stamps UPDCHK with the new token, and WHERE requires the old one. This pairing
    ''' is what lets Data_Update detect a write by another session.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = "UPDATE HENKT02 SET "
        strSQL += " H0004 =  " & Decimal.Parse(H004.Text).ToString
        strSQL += ",H0014 =  " & Decimal.Parse(H014.Text).ToString
        strSQL += ",H0101 =  " & Decimal.Parse(H101.Text).ToString
        strSQL += ",H0105 =  " & Decimal.Parse(H105.Text).ToString
        strSQL += ",H0102 =  " & Decimal.Parse(H102.Text).ToString
        strSQL += ",H0103 =  " & Decimal.Parse(H103.Text).ToString
        strSQL += ",H0294 =  " & Decimal.Parse(H294.Text).ToString
        strSQL += ",H0005 =  " & Decimal.Parse(H005.Text).ToString
        strSQL += ",H0015 =  " & Decimal.Parse(H015.Text).ToString
        strSQL += ",H0121 =  " & Decimal.Parse(H121.Text).ToString
        strSQL += ",H0122 =  " & Decimal.Parse(H122.Text).ToString
        strSQL += ",H0123 =  " & Decimal.Parse(H123.Text).ToString
        strSQL += ",H0124 =  " & Decimal.Parse(H124.Text).ToString
        strSQL += ",H0295 =  " & Decimal.Parse(H295.Text).ToString
        strSQL += ",H0061 =  " & Decimal.Parse(H061.Text).ToString
        strSQL += ",H0062 =  " & Decimal.Parse(H062.Text).ToString
        strSQL += ",H0063 =  " & Decimal.Parse(H063.Text).ToString
        strSQL += ",H0064 =  " & Decimal.Parse(H064.Text).ToString
        strSQL += ",H0065 =  " & Decimal.Parse(H065.Text).ToString
        strSQL += ",H0071 =  " & Decimal.Parse(H071.Text).ToString
        strSQL += ",H0072 =  " & Decimal.Parse(H072.Text).ToString
        strSQL += ",H0073 =  " & Decimal.Parse(H073.Text).ToString
        strSQL += ",H0074 =  " & Decimal.Parse(H074.Text).ToString
        strSQL += ",H0075 =  " & Decimal.Parse(H075.Text).ToString
        strSQL += ",H0081 =  " & Decimal.Parse(H081.Text).ToString
        strSQL += ",H0082 =  " & Decimal.Parse(H082.Text).ToString
        strSQL += ",H0083 =  " & Decimal.Parse(H083.Text).ToString
        strSQL += ",H0084 =  " & Decimal.Parse(H084.Text).ToString
        strSQL += ",H0085 =  " & Decimal.Parse(H085.Text).ToString
        strSQL += ",H0141 =  " & Decimal.Parse(H141.Text).ToString
        strSQL += ",H0142 =  " & Decimal.Parse(H142.Text).ToString
        strSQL += ",H0143 =  " & Decimal.Parse(H143.Text).ToString
        strSQL += ",H0144 =  " & Decimal.Parse(H144.Text).ToString
        strSQL += ",H0145 =  " & Decimal.Parse(H145.Text).ToString
        strSQL += ",H0091 =  " & Decimal.Parse(H091.Text).ToString
        strSQL += ",H0092 =  " & Decimal.Parse(H092.Text).ToString
        strSQL += ",H0093 =  " & Decimal.Parse(H093.Text).ToString
        strSQL += ",H0094 =  " & Decimal.Parse(H094.Text).ToString
        strSQL += ",H0095 =  " & Decimal.Parse(H095.Text).ToString
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += " and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' If gupdchk(1) was never set because no row was read, the WHERE clause still carries a
        ' value and can match no row. Data_Update then reports a zero count.
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"
        Return strSQL
    End Function

    ''' <summary>
    ''' The check reads stored data through ClsCheck, not the screen values, so unsaved edits are
    ''' not part of it.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '登録データチェック
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Validation runs first, and a failure stops before any database work. Only a successful
    ''' update clears the back button's confirm script, and that cleared script is how the back
    ''' handler later knows data was registered.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' On a failed update, Data_Update has already shown its message, and the confirm prompt
        ' stays in place.
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        ' The alert is registered as a client script block, so it appears when the returned page
        ' loads.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    ''' <summary>
    ''' The PDF is opened in a new browser window through a startup script. The page itself does not
    ''' post anywhere else.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/HT02画6.pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Chooses its branch from state kept across postbacks. A locked record leaves at once. An
    ''' empty confirm script, after registration or on a lock, runs ClsBan and writes a completion
    ''' log. Otherwise the row for the three keys is deleted when gB2 is 0, and a cancel log is
    ''' written. Each path ends by redirecting to the stored menu page or to B2MENU11.aspx.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock = 1 Then
            If gmenu = "" Then
                ' The single-argument Redirect ends the response, so a locked record never reaches
                ' the logging or delete code below.
                Response.Redirect("B2MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        Dim SQLCmd As String
        If Me.戻るボタン.OnClientClick = "" Then
            Dim wBan As New ClsBan
            ' Called with the fiscal year, the prefecture and insurer codes and fixed numeric
            ' arguments, only on the registered path.
            wBan.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（変更申請）", "")
        Else
            Dim odbc As New OdbcDbIf
            SQLCmd = "Delete From HENKT02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when gB2 is 0. The cancel log below is written either way.
            If pm.gB2 = 0 Then
                'データベース接続
                odbc.Connect("kokuho", "kokuho", "<password>", -1)
                Try
                    odbc.ExecuteSql5(SQLCmd, -1)
                    'データベース切断
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（変更申請）（キャンセル）", "")
        End If
        ' An empty menu value falls back to B2MENU11.aspx.
        If gmenu = "" Then
            Response.Redirect("B2MENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Emits a window.open call as a startup script, so the window opens when the returned page
    ''' loads. A random key from 0 to 99998, padded to five digits, lets more than one window be
    ''' registered in the same response. Two windows would collide only if both draws gave the same
    ''' number, because a repeated type and key pair is ignored.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim scriptString As String
        Dim r As New Random()
        Dim rKey As New Integer
        rKey = r.Next(99999)
        scriptString = "<script type='text/javascript'>"
        ' pName and pTitle are placed directly inside single-quoted JavaScript strings, so they
        ' must not contain a single quote.
        scriptString += "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        scriptString += "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rKey.ToString("00000"), scriptString)
    End Sub

    ''' <summary>
    ''' Shows a browser alert with a title line and a message line. Every call uses the same key, so
    ''' only the first message registered in a response is emitted.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim MsgStr As String
        ' Carriage returns, line feeds and both quote characters are removed from the message, so
        ' exception text cannot end the JavaScript string literal early. The title is inserted
        ' unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        MsgStr = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", MsgStr)
    End Sub
End Class
