' Shows and saves one row of table JISK042B as a page of sixteen amount text boxes, keyed by year,
' prefecture code and insurer code taken from the session parameter. On first load Page_Load reads
' the row through Data_Set and Gamen_Set, which format the amounts and keep the row's UPDCHK stamp
' in gupdchk and in the session. On registration Gamen_Check normalises the three editable boxes.
' One transaction then runs Data_Update, a ClsKousin call and a re-read, so the stamp check, the
' write and the refreshed stamp succeed or roll back together. The back button runs follow-up work
' after a registration or may delete the row on cancel, then returns to the menu.
Imports System.Data.Odbc

Public Class JK45B画
    Inherits System.Web.UI.Page

    'パラメタークラス
    Dim pm As ClsCommon.Param_Struct = Nothing
    '共通関数クラス
    Dim cm As New ClsCommon

    Dim guserid As String        'ログインユーザ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer            '1:新規・更新可   2:新規のみ
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String          'キーのチェック
    ''' <summary>
    ''' Optimistic-lock stamps kept across postbacks in Session("UpdChk"). Element 0 is the new
    ''' UPDCHK value being written and is empty when none is pending. Element 1 is the value last
    ''' read from or written to the row. The array has nine elements, indices 0 to 8, which the
    ''' nine-element copies in 登録ボタン_Click rely on.
    ''' </summary>
    Dim gupdchk(8) As String
    '---------------------------------------------------------------------------------
    '   画面初期処理
    '---------------------------------------------------------------------------------
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Without the session parameter the user is sent to the login page with mode=timeout;
        ' Response.Redirect ends the response here, so the pm fields below are not read as
        ' Nothing.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid        'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ         'DB用
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ          'DB用
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Joins the zero-padded key parts into one string; for year 2023, month 2023-04,
        ' prefecture 13, insurer 5 and division 1 it gives "2023" & "202304" & "13" & "005" & "01"
        ' = "20232023041300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Page fields start empty on every request, so the stamps saved by Gamen_Set or
        ' Data_Update are restored from the session here before any click handler uses them.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The back button's confirm prompt set below also marks an unsaved visit: 登録ボタン_Click
        ' clears it after a successful save, and 戻るボタン_Click tests whether it is empty to choose
        ' between its registered and cancelled branches.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A locked record hides the register button and drops the prompt, so the page is
            ' view-only; 戻るボタン_Click also redirects at once in this case.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False  '項目無

            ' The boxes made read-only here are filled only from the database; the editable ones
            ' are J0091, J0061 and J0121, exactly the boxes Gamen_Check validates.
            J0011.ReadOnly = True   '総収入 
            J0012.ReadOnly = True
            J0071.ReadOnly = True   '競争土地を取得しなかった場合における土地に係る国民健康保険税の額
            J0072.ReadOnly = True
            J0051.ReadOnly = True   '土地を取得しなかった場合における土地に係る国民健康保険税の額
            J0052.ReadOnly = True
            J0111.ReadOnly = True   '収納した額
            J0112.ReadOnly = True
            J0031.ReadOnly = True   '利子所得   
            J0032.ReadOnly = True
            J0092.ReadOnly = True   '雑所得    

            J0062.ReadOnly = True   '抵当審昨のある年    
            J0122.ReadOnly = True '枚数

            ' Selecting the whole text on focus lets a typed value replace a formatted amount such
            ' as "1,234" instead of being appended to it.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")

            ' NENDO is filled but kept hidden; the heading uses GetWarekiR on the same year date
            ' given as yyyyMMdd text.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合調整補助金実績額調書"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Loads the stored amounts and the UPDCHK stamp; when no row matches, the boxes keep
            ' their markup text and gupdchk stays as restored from the session.
            Call Data_Set()
            '-- フォーカス設定 ------------------------------------------------------------
            For Each ctr As Object In Me.Page.Controls
                For Each obj As Object In ctr.Controls
                    ' AndAlso keeps the late-bound Visible and ReadOnly lookups from running on
                    ' controls that are not TextBoxes and may lack those members.
                    If obj.GetType.ToString() = "System.Web.UI.WebControls.TextBox" AndAlso
                (obj.Visible = True And obj.ReadOnly = False) Then
                        obj.Focus()
                        Exit For
                    End If
                Next
            Next
            '------------------------------------------------------------------------------
        End If
    End Sub

    '------------------------------------------------------------------------------
    '   ﾃﾞｰﾀｾｯﾄ（Accessの場合）
    '------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Opens its own connection for the first-load read. The result is True once the query ran,
        ' even when no row came back, and False after an error, which is shown as an alert instead
        ' of thrown.
        Dim Rd As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim dbKokuho As New OdbcDbIf
        Data_Set = False

        SqlStr = Sql_Select_Set()

        Try
            dbKokuho.Connect("kokuho", "kokuho", "kokuho", -1)
            Rd = dbKokuho.ExecuteSql2(SqlStr, -1)

            ' Only the first returned row is read into the boxes.
            If Rd.HasRows = True Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' Finally also runs after the Exit Function in the Catch, so the reader and connection
            ' are released on every path.
            If Not Rd Is Nothing Then Rd.Dispose()
            dbKokuho.Disconnect()
        End Try
    End Function

    '---------------------------------------------------------------------------------
    '   [ 戻り値 ]   True:正常終了
    '               False:異常終了
    '---------------------------------------------------------------------------------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Overload used inside the registration transaction. It reuses the caller's connection and
        ' re-reads the row after the update, so gupdchk(1) and the session hold the new stamp. It
        ' rethrows after logging so the caller rolls back.
        Dim Rd As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim rtn As Boolean = False
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        SqlStr = Sql_Select_Set()

        Try

            Rd = db.ExecuteSql2(SqlStr, -1)

            If Rd.HasRows = True Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Rd.Dispose()

            rtn = True

        Catch ex As Exception
            ' With no Finally here, the reader is disposed before the rethrow leaves the method.
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browser, guserid, "JK45B画", mn, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Writes the boxes under a stamp check: Sql_Update_Set_01 matches the row only while UPDCHK
    ''' still equals gupdchk(1), and sets it to gupdchk(0). A zero result from ExecuteSql5 is
    ''' treated as another user having changed the row first, and the thrown message makes the
    ''' caller roll back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim SqlStr As String = ""
        Dim rtn As Boolean = False
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新チェック用の値追加
        Dim dt As Date = Date.Now
        ' gupdchk(0) becomes the new UPDCHK stamp. The 19-character time text is followed by the
        ' millisecond value padded to 3 digits and cut to 20 characters, so 345 ms leaves only the
        ' digit 3, the tenths.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            SqlStr = Sql_Update_Set_01()
            If db.ExecuteSql5(SqlStr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' After success the written stamp becomes the expected one, so a second registration
            ' from the same page matches the row it just wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True

        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browser, guserid, "JK45B画", mn, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function
    '------------------------------------------------------------------------------
    '   SQL キー部（Select文）
    '------------------------------------------------------------------------------
    '   入力なし
    '   戻り値      SQL文
    '------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' Builds the read query for the screen's key, aliasing every column with a tb1_ prefix
        ' that Gamen_Set reads back. The extra HCD range 300 to 887 means insurer codes outside it
        ' never match, leaving the boxes unfilled. The year is a Date joined with &, so its text
        ' follows VB's Date-to-String conversion.
        Dim SqlStr As String = ""

        SqlStr = "select "
        SqlStr = SqlStr & " tb1.NENDO as tb1_NENDO"
        SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
        SqlStr = SqlStr & ",tb1.HCD as tb1_HCD"
        SqlStr = SqlStr & ",tb1.J0011 as tb1_J0011"
        SqlStr = SqlStr & ",tb1.J0012 as tb1_J0012"
        SqlStr = SqlStr & ",tb1.J0071 as tb1_J0071"
        SqlStr = SqlStr & ",tb1.J0072 as tb1_J0072"
        SqlStr = SqlStr & ",tb1.J0051 as tb1_J0051"
        SqlStr = SqlStr & ",tb1.J0052 as tb1_J0052"
        SqlStr = SqlStr & ",tb1.J0111 as tb1_J0111"
        SqlStr = SqlStr & ",tb1.J0112 as tb1_J0112"
        SqlStr = SqlStr & ",tb1.J0031 as tb1_J0031"
        SqlStr = SqlStr & ",tb1.J0032 as tb1_J0032"
        SqlStr = SqlStr & ",tb1.J0091 as tb1_J0091"
        SqlStr = SqlStr & ",tb1.J0092 as tb1_J0092"
        SqlStr = SqlStr & ",tb1.J0061 as tb1_J0061"
        SqlStr = SqlStr & ",tb1.J0062 as tb1_J0062"
        SqlStr = SqlStr & ",tb1.J0121 as tb1_J0121"
        SqlStr = SqlStr & ",tb1.J0122 as tb1_J0122"
        SqlStr = SqlStr & ",tb1.UPDCHK as tb1_UPDCHK"
        SqlStr = SqlStr & " from JISK042B as tb1"

        SqlStr = SqlStr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                           "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                           "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                            " and  tb1.HCD between 300 and 887"

        SqlStr = SqlStr & ";"

        Return (SqlStr)
    End Function
    '------------------------------------------------------------------------------
    'データセット
    '------------------------------------------------------------------------------
    '   入力  Rd :   データリーダー
    '   戻り値      True or Falase
    '------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Each amount is shown with thousands separators and a NULL column shows "0"; the final 0
        ' in the pattern keeps zero visible, e.g. 1234567 gives "1,234,567" and 0 gives "0".
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, _
                                    String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        ' A fresh read clears any pending new stamp and records the row's current UPDCHK as the
        ' one the next update must match.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

    ''' <summary>
    ''' Checks only the three editable boxes. Each value is first turned half-width with StrConv, so
    ''' "１２３４" becomes "1234", then parsed; a valid value is reformatted to "1,234", while an
    ''' invalid one such as "abc" is replaced by 0. All three are checked, but only the first
    ''' failing box gets focus and one alert is shown.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim flg As Boolean = False
        Dim erow As System.Web.UI.WebControls.TextBox = Nothing

        J0091.Text = StrConv(J0091.Text, vbNarrow, 0)
        ' TryParse gets Nothing as a throwaway result; its default number style accepts thousands
        ' separators, so a redisplayed "1,234" passes again.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If flg = False Then
                flg = True
                erow = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        J0061.Text = StrConv(J0061.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0061.Text, Nothing) Then
            J0061.Text = 0
            If flg = False Then
                flg = True
                erow = J0061
            End If
        Else
            J0061.Text = String.Format("{0:###,###,###,##0}", CDec(J0061.Text))
        End If

        J0121.Text = StrConv(J0121.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0121.Text, Nothing) Then
            J0121.Text = 0
            If flg = False Then
                flg = True
                erow = J0121
            End If
        Else
            J0121.Text = String.Format("{0:###,###,###,##0}", CDec(J0121.Text))
        End If

        ' False makes 登録ボタン_Click skip all database work; the zeros put in place of bad input stay
        ' visible for the user to review.
        If flg = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            erow.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    '------------------------------------------------------------------------------
    'SQL 更新文　国民健康保険財政調整事業費補助金交付申請書総括表
    '------------------------------------------------------------------------------
    '       入力  
    '       戻り値      SQL文
    '------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String
        ' Decimal.Parse accepts the comma-grouped text left by Gamen_Set and Gamen_Check, and
        ' ToString writes plain digits, so "1,234,567" goes into the SQL as 1234567.
        Dim SqlStr As String = ""

        SqlStr = "UPDATE JISK042B SET "
        SqlStr = SqlStr & " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        SqlStr = SqlStr & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        SqlStr = SqlStr & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        SqlStr = SqlStr & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        SqlStr = SqlStr & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        SqlStr = SqlStr & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        SqlStr = SqlStr & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        SqlStr = SqlStr & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        SqlStr = SqlStr & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        SqlStr = SqlStr & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        SqlStr = SqlStr & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        SqlStr = SqlStr & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        SqlStr = SqlStr & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        SqlStr = SqlStr & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        SqlStr = SqlStr & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        SqlStr = SqlStr & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()

        ' UPDCHK receives the stamp built in Data_Update, so the next reader sees a new value.
        SqlStr = SqlStr & ",UPDCHK = '" & gupdchk(0) & "'"

        SqlStr = SqlStr & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                  "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                  "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                   " and  HCD between 300 and 887"
        ' Requiring the stamp this page last read means a save made by another session in between
        ' leaves nothing to match.
        SqlStr = SqlStr & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return (SqlStr)
    End Function
    '---------------------------------------------------------------------------------
    '   登録処理
    '---------------------------------------------------------------------------------
    '   引数：   sender / e
    '             sender e As System.EventArgs
    '---------------------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim dbKokuho As New OdbcDbIf
        Dim backupservice As ClsKousin
        Dim updchk_bk(8) As String  '更新チェックのバックアップ
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then
            ' Keeps a copy of all nine stamp elements before Data_Update changes them, so a failed
            ' transaction can put back the stamp the row still holds.
            Array.Copy(gupdchk, updchk_bk, 9)
            Try
                dbKokuho.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The update, the ClsKousin step and the re-read share one transaction on
                ' dbKokuho; an exception in any of them reaches the Catch and rolls all of them
                ' back.
                dbKokuho.BeginTransaction()
                Call Data_Update(dbKokuho)

                ' ClsKousin gets the same connection and transaction plus this screen's year,
                ' prefecture and insurer.
                backupservice = New ClsKousin(dbKokuho) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                                                             .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                                             .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
                backupservice.JK45B更(0)
                ' Reads the row again on the same connection, so the boxes and gupdchk reflect
                ' what this transaction wrote.
                Call Data_Set(dbKokuho)

                ' The back prompt is cleared only after the commit; 戻るボタン_Click reads the empty
                ' prompt as a completed registration.
                dbKokuho.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' Restoring the backup and clearing element 0 returns the stamps to what the row
                ' still holds after rollback, so the user can retry the registration.
                Array.Copy(updchk_bk, gupdchk, 9)
                gupdchk(0) = String.Empty
                Session("UpdChk") = gupdchk
                dbKokuho.RollbackTransaction()

                Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress()
                Dim browser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browser, guserid, "JK45B画", mn, ex.Source, ex.Message))

                JMsgBox(mn, ex.Message)
            Finally
                ' Disconnect runs after both commit and rollback.
                dbKokuho.Disconnect()
            End Try

        End If
    End Sub
    '------------------------------------------------
    '   仕様ボタン処理
    '------------------------------------------------
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' For year 2023 this opens "PDF/JK40500B_2023.pdf" in a window named 計算式表示.
        Call Window_Open("PDF/JK40500B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    '------------------------------------------------------------------------------------
    '   戻るボタン処理　（メニュー画面へ戻る）
    '------------------------------------------------------------------------------------
    '   引数：   sender / e
    '             sender e As System.EventArgs
    '------------------------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' The back button's client-side prompt decides the branch below: it is empty after a
        ' registration and still set on an unsaved visit.
        Dim jf As ClsJan
        Dim db As OdbcDbIf
        Dim sql As String

        ' A locked record redirects at once; Response.Redirect ends the response, so neither
        ' branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then
            jf = New ClsJan
            ' Runs ClsJan's JS画 for this key with the constants 1 and 0 and the insurer range 300
            ' to 887 used in the queries, then logs the finished entry.
            Call jf.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, 0, 300, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　交付要綱様式第４－５（別紙）", "")
        Else
            db = New OdbcDbIf
            ' Cancelling deletes this key's JISK042B row only when cm.Refer2 returns 0 for FLG40
            ' of 実績有無表; unlike the queries above, this delete has no HCD range condition.
            sql = "Delete From JISK042B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG40", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Try without Catch: a failed delete still closes the connection, but the
                ' exception skips the cancel log and the redirect.
                Try
                    db.ExecuteSql5(sql, -1)

                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　交付要綱様式第４－５（別紙）（キャンセル）", "")
        End If

        ' gmenu from the session parameter names the return page; an empty value falls back to
        ' JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    '------------------------------------------------------------------------------
    'ウィンドウオープン処理
    '------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, _
                    Optional ByVal pTitle As String = "印刷画面")

        Dim sScript As String
        Dim sKey As String
        Dim randomno As Integer

        ' A random key keeps each script from clashing with one registered earlier under the same
        ' type and key, which ClientScript would drop; Next(99999) gives 0 to 99998, padded e.g.
        ' 42 to "Key00042".
        Dim objRnd As New Random()
        randomno = objRnd.Next(99999)  'バグ対応 IEにキャッシュが残ってしまうためRandamを付加する
        sKey = "Key" & randomno.ToString("00000")

        sScript = "<script type='text/javascript'>"
        ' pTitle is the window name, so a later open with the same title reuses that browser
        ' window.
        sScript = sScript & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        sScript = sScript & "</script>"
        '--- スクリプト実行(サーバー側より javascriptのwindow openを実行する)---------------
        ClientScript.RegisterStartupScript(Me.GetType(), sKey, sScript)

    End Sub
    '------------------------------------------------------------------------------
    'メッセージボックス表示処理
    '------------------------------------------------------------------------------
    '   pMsg1       :   タイトル
    '   pMsg2       :   メッセージ内容
    '------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim sScript As String

        ' Removing line breaks and both quote kinds keeps the message from ending the JavaScript
        ' string early; pMsg1 is inserted as is, and a literal \n separates title and text.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        'メッセージボックス表示
        sScript = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The key is fixed, and ClientScript ignores a second block with the same type and key, so
        ' only the first JMsgBox call in a request shows an alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", sScript)

    End Sub

End Class
