' Loads one row of JISY01公 for the session's fiscal year and prefecture (HCD 999) into numeric
' text boxes, lets the user edit six of them, and writes every column back with a concurrency
' check on UPDCHK. Page_Load copies the session's Param_Struct into fields and, on first display
' only, fills the boxes through Data_Set, Sql_Select_Set and Gamen_Set. The save button runs
' Gamen_Check, then, in one transaction, Data_Update, the ClsKousin calculations and a re-read
' through Data_Set(db), and commits only if all of them succeed. The gupdchk array, kept in
' Session("UpdChk"), carries the UPDCHK token across postbacks. The back button runs an
' aggregation only after a save has cleared its confirm prompt, then logs and redirects.
Imports System.Data.Odbc

Public Class J01公画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session's Param_Struct on every request, because page fields do not survive
    ''' between postbacks.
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
    ''' Concurrency tokens. Index 0 holds the UPDCHK value being written, and index 1 holds the
    ''' value last read from the row, which the UPDATE's WHERE clause must still match. The array is
    ''' stored in Session("UpdChk") so both survive postbacks.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the session copy. If the session has expired, this default is never
    ''' used, because the redirect ends the request.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ログイン状態のチェック
        If Session("Param") Is Nothing Then
            'ログインページヘ
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every later field assignment depends on this session value, so this branch must run
            ' before anything reads pm.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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

        ' Joins the four-digit year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, a two-digit prefecture, a
        ' three-digit insurer and a two-digit gdiv. For example, prefecture 1, insurer 999 and
        ' gdiv 3 give "01", "999" and "03" after the date parts, 17 characters in total.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' On postbacks the session copy replaces the blank default, so the UPDCHK value read on
        ' first display is still known when the save runs.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        If Not IsPostBack Then

            '終了ﾎﾞﾀﾝ押下時の画面遷移先URL設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' gLock = 1 makes the page view-only. The save button is hidden and the exit confirm
            ' is cleared, so leaving takes the redirect at the top of 戻るボタン_Click.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These boxes show stored or calculated values and are read-only. Only J0082, J0092,
            ' J0122, J0142, J0171 and J0172 stay editable, and these six are exactly the ones
            ' Gamen_Check validates.
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0064.ReadOnly = True
            J0065.ReadOnly = True
            J0066.ReadOnly = True
            J0071.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0074.ReadOnly = True
            J0081.ReadOnly = True
            J0083.ReadOnly = True
            J0084.ReadOnly = True
            J0091.ReadOnly = True
            J0093.ReadOnly = True
            J0094.ReadOnly = True
            J0141.ReadOnly = True
            J0143.ReadOnly = True
            J0144.ReadOnly = True
            J0121.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True
            J0173.ReadOnly = True
            J0174.ReadOnly = True

            HCD.Visible = False

            ' Selecting the whole text on focus means a typed number replaces the formatted value
            ' instead of being inserted into "1,234".
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0074.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0084.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0094.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")

            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' Two-digit code, for example prefecture 1 shows as "01". The same text is reused as
            ' the TCD condition of the master lookup below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' When no row exists, the boxes keep their markup values and gupdchk(1) is not
            ' refreshed, so a later UPDATE can match no row and fail as a conflict.
            Data_Set()

            Dim pControl As Object

            'データのあるコントロールに初期フォーカスをセットする
            For Each pControl In Page.Controls
                ' Walks only two levels of the control tree. Exit For leaves the inner loop at the
                ' first visible, editable TextBox in each container.
                For Each wc In pControl.Controls
                    If wc.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (wc.Visible = True And wc.ReadOnly = False) Then
                        wc.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Used for first display only. It opens and closes its own connection, shows any error as an
    ''' alert instead of throwing, and returns False in that case, so the page still renders.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim hReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            'データベースオープン（トランザクション開始）
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            hReader = db.ExecuteSql2(strSQL, -1)
            ' HasRows guards the single Read. With no matching row nothing is copied to the
            ' screen, yet the method still reports True.
            If hReader.HasRows = True Then
                'データがある時
                hReader.Read()

                Call Gamen_Set(hReader)

            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' Runs on both success and failure, so the reader and the connection are released even
            ' when the query throws.
            If Not hReader Is Nothing Then hReader.Dispose()
            db.Disconnect()
        End Try

        Return Data_Set
    End Function

    ''' <summary>
    ''' Overload for use inside the save transaction. It uses the caller's connection and rethrows
    ''' after logging, so the caller's catch can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim hReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Data_Set = False

        Dim ﾒｿｯﾄﾞ As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try
            'SQL実行
            hReader = db.ExecuteSql2(strSQL, -1)
            If hReader.HasRows = True Then
                'データがある時
                hReader.Read()

                Call Gamen_Set(hReader)

            End If
            ' Disposed inside the try on success, so no open reader is left on the shared
            ' connection when the caller commits.
            hReader.Dispose()

            Data_Set = True

        Catch ex As Exception
            If hReader IsNot Nothing Then hReader.Dispose()
            Dim IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IPAddress, Browser, guserid, "J01公画", ﾒｿｯﾄﾞ, ex.Source, ex.Message))
            ' Rethrowing is what makes 登録ボタン_Click roll back the update and the calculations.
            Throw ex
        End Try

        Return Data_Set
    End Function

    ''' <summary>
    ''' Writes every box back under the UPDCHK check. The caller must have run Gamen_Check, must own
    ''' the transaction and must handle the exception this method throws on conflict.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim ﾒｿｯﾄﾞ As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim setTime As DateTime = DateTime.Now
        ' The token is the 19-character timestamp plus the first digit of the padded milliseconds. For
        ' example, 7 ms adds "0" and 734 ms adds "7". The millisecond part always has at least one
        ' digit, so Substring(0, 20) cannot run short.
        gupdchk(0) = setTime.ToString("yyyy/MM/dd HH:mm:ss") & setTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            strSQL = Sql_Update_Set_01()
            ' A zero result means no row still carries the UPDCHK value read earlier, because
            ' another save has changed it, so the whole transaction is abandoned.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The read token moves up to the value just written, so the session matches the
            ' database if another save follows without a re-read.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            'マスタ更新した場合のみ
            Data_Update = True

        Catch ex As Exception
            Dim IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IPAddress, Browser, guserid, "J01公画", ﾒｿｯﾄﾞ, ex.Source, ex.Message))
            Throw ex
        End Try

        Return Data_Update
    End Function

    ''' <summary>
    ''' Builds the SELECT for the single row keyed by fiscal year, prefecture code and the fixed HCD
    ''' 999. It also returns UPDCHK so Gamen_Set can record the concurrency baseline.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        '項目
        strSQL += " tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO as tb1_NENDO"

        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0142 as tb1_J0142"

        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0064 as tb1_J0064"
        strSQL += ",tb1.J0065 as tb1_J0065"
        strSQL += ",tb1.J0066 as tb1_J0066"

        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0074 as tb1_J0074"

        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0084 as tb1_J0084"

        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0094 as tb1_J0094"

        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0144 as tb1_J0144"

        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0124 as tb1_J0124"

        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0174 as tb1_J0174"


        '更新チェック
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"

        'テーブル
        strSQL += " from JISY01公 as tb1"

        '条件
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        strSQL += ";"

        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' Expects a reader already positioned on a row. Each value is shown with thousands separators
    ''' and a NULL is shown as "0".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The final "0" placeholder keeps a zero value as "0" instead of blank. For example,
        ' 1234567 becomes "1,234,567".
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0064.Text = IIf(Not IsDBNull(Rd("tb1_J0064")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0064")), "0")
        J0065.Text = IIf(Not IsDBNull(Rd("tb1_J0065")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0065")), "0")
        J0066.Text = IIf(Not IsDBNull(Rd("tb1_J0066")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0066")), "0")

        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0074.Text = IIf(Not IsDBNull(Rd("tb1_J0074")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0074")), "0")

        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0084.Text = IIf(Not IsDBNull(Rd("tb1_J0084")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0084")), "0")

        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0094.Text = IIf(Not IsDBNull(Rd("tb1_J0094")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0094")), "0")

        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0143")), "0")
        J0144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0144")), "0")

        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0124.Text = IIf(Not IsDBNull(Rd("tb1_J0124")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0124")), "0")

        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0174.Text = IIf(Not IsDBNull(Rd("tb1_J0174")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0174")), "0")

        NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

        ' Clearing index 0 and storing the row's UPDCHK in index 1 sets the baseline that
        ' Sql_Update_Set_01 will require in its WHERE clause.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True

    End Function

    ''' <summary>
    ''' Full-width input is narrowed before Decimal.TryParse, so "１２３４" is accepted and shown as "1,234".
    ''' Every field is checked and non-numeric text is replaced with 0, but focus goes to the first
    ''' bad field. A False result stops the save before anything is written.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' chk_flg records that some field failed, and pControl keeps the first failing field, so
        ' later failures neither move the focus nor repeat the alert.
        Dim chk_flg As Boolean = False
        Dim pControl As System.Web.UI.WebControls.TextBox = Nothing

        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts group separators, so a value already shown as "1,234" passes
        ' again on a second save.
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            ' Assigning the number 0 to Text stores the string "0", so the rejected field shows
            ' zero when the page returns.
            J0082.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0082.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0092.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0142.Text))
        End If

        J0122.Text = StrConv(J0122.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0122.Text, Nothing) Then
            J0122.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0122
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0122.Text))
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0171.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If chk_flg = False Then
                chk_flg = True
                pControl = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0172.Text))
        End If

        ' Only one alert is raised for all failures together, and focus goes to the first bad box
        ' in the order checked here.
        If chk_flg = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            pControl.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Every box is parsed with Decimal.Parse, which accepts the comma-formatted text, so "1,234"
    ''' is written as 1234. Read-only boxes are not checked by Gamen_Check. If one cannot be parsed,
    ''' the FormatException reaches the save handler's catch and rolls back.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim strSQL As String = "UPDATE JISY01公 SET "

        strSQL += " J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSQL += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSQL += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString()
        strSQL += ",J0064 =  " & Decimal.Parse(J0064.Text).ToString()
        strSQL += ",J0065 =  " & Decimal.Parse(J0065.Text).ToString()
        strSQL += ",J0066 =  " & Decimal.Parse(J0066.Text).ToString()

        strSQL += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        strSQL += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        strSQL += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        strSQL += ",J0074 =  " & Decimal.Parse(J0074.Text).ToString()

        strSQL += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        strSQL += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        strSQL += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        strSQL += ",J0084 =  " & Decimal.Parse(J0084.Text).ToString()

        strSQL += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSQL += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSQL += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        strSQL += ",J0094 =  " & Decimal.Parse(J0094.Text).ToString()

        strSQL += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        strSQL += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        strSQL += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        strSQL += ",J0144 =  " & Decimal.Parse(J0144.Text).ToString()

        strSQL += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSQL += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSQL += ",J0123 =  " & Decimal.Parse(J0123.Text).ToString()
        strSQL += ",J0124 =  " & Decimal.Parse(J0124.Text).ToString()

        strSQL += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        strSQL += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        strSQL += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        strSQL += ",J0174 =  " & Decimal.Parse(J0174.Text).ToString()

        ' Stores the new token while the WHERE clause below still requires the old one from
        ' gupdchk(1). The row changes only if no other save has changed it since it was read.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"


        '条件
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  HCD = 999"
        ' Matching on the old UPDCHK is what lets Data_Update find zero affected rows when a
        ' concurrent save has already replaced the token.
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = strSQL

    End Function

    ''' <summary>
    ''' Validation happens before any connection opens, so a rejected input never starts a
    ''' transaction.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim updchkbuff(8) As String
        Dim ﾒｿｯﾄﾞ As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新前にチェック
        If Gamen_Check() = False Then Exit Sub

        ' Snapshot of all nine tokens, taken so the catch can undo the token changes made by
        ' Data_Update and Data_Set(db) when the database work is rolled back.
        Array.Copy(gupdchk, updchkbuff, 9)

        Try
            'データベースオープン（トランザクション開始）
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Everything from the update to the re-read runs in this one transaction, so a failure
            ' in the ClsKousin calls also undoes the row update.
            db.BeginTransaction()

            'データベース更新　権限確認済みにも書込み
            Data_Update(db)

            '共通計算サブルーチン実行
            Dim o As New ClsKousin(db)
            ' The calculation object receives the same year, prefecture and insurer keys that this
            ' page used.
            o.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            o.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            o.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Call o.J01公集2()
            Call o.JK41公集2()
            Call o.JK41B公集2()
            'データベース表示も書込み後
            Data_Set(db)
            ' Committing after the re-read means the boxes and gupdchk(1) already show the saved
            ' state when the alert appears.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
            ' Leaves before the Finally's Disconnect and after the commit. The cleared client
            ' prompt tells 戻るボタン_Click that a save succeeded.
            Exit Sub

        Catch ex As Exception
            Array.Copy(updchkbuff, gupdchk, 9)   '更新チェックの関係でデータセットされる前に更新チェックの値を前の値を戻しておく
            ' A blank index 0 marks that no write is pending. Index 1 again holds the token that
            ' the unchanged database row still carries, so the user can retry.
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk

            ' Rollback follows the token restore, so the session and the database are back in
            ' agreement before the error is logged and shown.
            db.RollbackTransaction()

            Dim IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IPAddress, Browser, guserid, "J01公画", ﾒｿｯﾄﾞ, ex.Source, ex.Message))

            ' The exception message becomes the alert text, so the conflict message from
            ' Data_Update reaches the user as written.
            JMsgBox(ﾒｿｯﾄﾞ, ex.Message)

        Finally
            db.Disconnect()

        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' Opens the specification PDF named by the four-digit year of gﾈﾝﾄﾞ in a new window.
        Call Window_Open("PDF/J010000T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' In view-only mode Response.Redirect ends the request here, so neither aggregation nor
        ' logging runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Dim w_hcd_txt As String = ""
        ' Labels used only in the log entry. Other insurer numbers give an empty label.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then w_hcd_txt = "都道府県計"
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then w_hcd_txt = "市町村計"
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then w_hcd_txt = "組合計"

        ' An empty OnClientClick, kept in view state, means a save succeeded during this visit, so
        ' the aggregation runs. Otherwise the visit is logged as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            'JSK画集計処理
            Dim o As New ClsJan
            Call o.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            'ログデータ書込み
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, w_hcd_txt, "実績報告", "入力処理　様式１（公）", "")
        Else
            'ログデータ書込み
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, w_hcd_txt, "実績報告", "入力処理　様式１（公）（キャンセル）", "")
        End If

        ' The menu URL from the session takes priority, and JMENU3.aspx is used when none is set.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim random As New System.Random()
        ' Random.Next(99999) returns 0 to 99998. A differing key lets more than one window script
        ' be registered, since a repeated key would be skipped.
        Dim str_Key As Integer = random.Next(99999)

        ' The script runs when the returned page loads, opening pName in a sized, scrollable and
        ' resizable window named by pTitle.
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & str_Key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Line breaks and both quote characters are removed so the text cannot end the
        ' single-quoted JavaScript string or the script line.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key "Mess1" means only the first message registered in a response is shown,
        ' because later registrations under that key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
