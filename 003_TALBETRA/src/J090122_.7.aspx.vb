''' <summary>
''' Loads one JISY101 row for the session's fiscal year, prefecture code and insurer code into
''' read-only text boxes, and lets the user save it, check it or leave. Page_Load copies the session
''' Param structure into the g-fields that every SQL builder and helper reads. On the first request
''' it calls Data_Set, whose Gamen_Set also keeps the row's UPDCHK value in gupdchk and in session.
''' 登録ボタン_Click runs Data_Update, ClsKousin.J09012更 and a reload in one transaction, and the UPDATE
''' must match UPDCHK, so a row changed by another user since loading is rejected. ﾁｪｯｸボタン_Click
''' runs ClsCheck and marks fields with ERR, and 戻るボタン_Click either runs ClsJan.JS画 or deletes the
''' row before redirecting to the menu.
''' </summary>
Public Class J09012画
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
    ''' <summary>
    ''' Slot 0 holds the UPDCHK value about to be written and slot 1 the value last read or written,
    ''' which the UPDATE's WHERE clause must match. Slot 2 is only saved and restored by
    ''' 登録ボタン_Click. The array is stored in Session("UpdChk") so that it survives postbacks.
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon                                 ' 共通関数
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' フォームデータ設定
        If IsNothing(Session("Param")) Then
            ' Response.Redirect ends the response here, so the copies below run only when a Param
            ' structure is in session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")                               ' タイムアウト時
        Else
            pm = Session("Param")
        End If
        ' Instance fields do not survive between requests, so these are refilled from session on
        ' every request, postbacks included.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                              ' 都道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                                   ' 保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                                                  ' 年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                                                               ' 年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Example: year 2020, month 2021-03, prefecture 5, insurer 12 and div 1 give "2020" +
        ' "202103" + "05" + "012" + "01" = "20202021030501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' On postbacks this brings back the UPDCHK value read at first load, which
        ' Sql_Update_Set_01 compares against.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType((Session("UpdChk")), String())
        End If

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When gLock is 1 the data can be neither saved nor checked, and the back button
            ' leaves without a confirm prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False

            ' ASP.NET does not apply posted values to ReadOnly text boxes, so the values
            ' 登録ボタン_Click saves are the ones Gamen_Set put in view state, not edits made in the
            ' browser.
            J0211.ReadOnly = True
            J0221.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0311.ReadOnly = True
            J0321.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0511.ReadOnly = True
            J0521.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0051.ReadOnly = True
            J0061.ReadOnly = True
            J0071.ReadOnly = True

            ' Selecting the whole text on focus lets a typed value replace the shown one.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")

            J0311.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")

            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")

            J0511.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")

            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")

            J0051.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")

            Text002.Attributes.Add("onfocus", "this.select();")

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"
            ' Codes are zero-padded for display, so prefecture 5 becomes "05" and insurer 12
            ' becomes "012". The same text is then used in the name lookups' numeric conditions.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            ' The Boolean result is ignored. A failure has already been shown as an alert by
            ' Data_Set.
            Call Data_Set()
            'データが表示された状態でフォーカスをテキストボックスに設定
            For Each childControl In Me.Page.Controls
                ' Only the page's top-level controls and their direct children are searched.
                For Each child In childControl.Controls
                    ' AndAlso puts the type test first, so the late-bound ReadOnly is read only
                    ' from TextBox controls.
                    If child.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                    AndAlso (child.Visible = True _
                    And child.ReadOnly = False) Then
                        child.Focus()
                        Exit For
                    End If
                Next
            Next


        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection, runs Sql_Select_Set and fills the screen through Gamen_Set. It
    ''' returns True even when no row matched, and on any error it shows an alert and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim r As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim myDBA As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()
        Try
            myDBA.Connect("kokuho", "kokuho", "kokuho", -1)
            r = myDBA.ExecuteSql2(strSQL, -1)
            ' 一件づつデータセットする
            If r.HasRows Then

                ' Only the first row is used. When no row matches, the text boxes and gupdchk keep
                ' their previous values.
                r.Read()
                'データセットする

                Gamen_Set(r)
            End If

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed and the connection closed on both success and failure.
            If Not r Is Nothing Then r.Dispose()
            myDBA.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' This variant runs on a connection the caller owns, so it sees that connection's uncommitted
    ''' changes. 登録ボタン_Click uses it to reload the row it has just updated inside the same
    ''' transaction.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim r As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()
        Try
            r = db.ExecuteSql2(strSQL, -1)
            ' 一件づつデータセットする
            If r.HasRows Then
                r.Read()
                'データセットする

                Gamen_Set(r)
            End If
            ' The reader is disposed before returning, because the caller's transaction keeps
            ' using the same connection.
            r.Dispose()
            Data_Set = True
        Catch ex As Exception
            If r IsNot Nothing Then r.Dispose()
            Dim remoteAddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, userAgent, guserid, "J09012画", strFunctionName, ex.Source, ex.Message))
            ' Rethrowing instead of showing an alert lets the caller's Catch roll back the shared
            ' transaction.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' This variant owns a connection and transaction for a single UPDATE. A zero row count means
    ''' UPDCHK no longer matches, and the resulting exception causes a rollback and an alert.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim myDBA As New OdbcDbIf
        Dim blnAdded As Boolean = False
        Data_Update = False

        Dim dtUpdChk As Date = Date.Now
        ' The millisecond is zero-padded to 3 digits, and only the first 20 characters are kept. After the
        ' 19-character timestamp, a millisecond of 5 adds "0" and a millisecond of 123 adds only
        ' "1". The string always has at least 20 characters, so Substring cannot fail.
        gupdchk(0) = dtUpdChk.ToString("yyyy/MM/dd HH:mm:ss") & dtUpdChk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            myDBA.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set only after Connect succeeds, so rollback and disconnect are
            ' attempted only on an opened connection.
            blnAdded = True

            myDBA.BeginTransaction()
            strSQL = Sql_Update_Set_01()
            ' Sql_Update_Set_01 matches the row on UPDCHK = gupdchk(1). If another save has
            ' already replaced that value, no row is updated and the user is told to go back to
            ' the menu.
            If myDBA.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            myDBA.CommitTransaction()
            myDBA.Disconnect()

            ' The timestamp just written becomes the value to match, so a second save from the
            ' same page does not fail the UPDCHK match.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            If blnAdded = True Then
                myDBA.RollbackTransaction()
                myDBA.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same UPDATE and UPDCHK rules as the other overload, but on the caller's connection and
    ''' transaction. Errors are logged and rethrown instead of shown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtUpdChk As Date = Date.Now
        gupdchk(0) = dtUpdChk.ToString("yyyy/MM/dd HH:mm:ss") & dtUpdChk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' gupdchk is changed only after the UPDATE succeeds, so a thrown exception leaves slot
            ' 1 at the old value.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim remoteAddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, userAgent, guserid, "J09012画", strFunctionName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the error list with ClsCheck, marks each field that has a failed check and opens
    ''' the error print page. ck.Close runs in Finally, so it happens even if a step fails.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' チェッククラス初期処理
        Dim ck As New ClsCheck                                      ' チェッククラス
        ck.Open()

        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv
        Try
            ' Only these twelve markers are cleared here and set below, one per error code
            ' checked.
            J0051MK.Text = ""
            J0061MK.Text = ""
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0232MK.Text = ""
            J0233MK.Text = ""

            J0311MK.Text = ""
            J0321MK.Text = ""
            J0332MK.Text = ""
            J0333MK.Text = ""

            J0511MK.Text = ""
            J0521MK.Text = ""

            ' The order matters: the old error rows are removed before J09012CHK runs and HJERR作
            ' builds the list that the Exist calls read.
            ck.HJERR削()
            ck.HJERRW削()

            ck.J09012CHK(0)

            ck.HJERR作(12)

            ' Each marker is set when HJERR holds that error code with 正誤 equal to '×'.
            If ck.Exist(1, "EJ91202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
            End If


            If ck.Exist(1, "EJ91213", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91214", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91215", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0332MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91216", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0333MK.Text = "ERR"
            End If


            If ck.Exist(1, "EJ91221", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91222", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If

            If ck.Exist(1, "EJ91204", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0211MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91205", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91206", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0232MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ91207", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0233MK.Text = "ERR"
            End If

            ' gikbn1 is changed in the session copy of Param before JPRINT.aspx is opened, so the
            ' print page reads the updated value.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the SELECT for the one row keyed by year, prefecture, insurer and DIV 01. The column
    ''' aliases carry a tb1_ prefix, which Gamen_Set reads by name.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0211 as tb1_J0211"
        strSQL &= ",tb1.J0221 as tb1_J0221"
        strSQL &= ",tb1.J0231 as tb1_J0231"
        strSQL &= ",tb1.J0232 as tb1_J0232"
        strSQL &= ",tb1.J0233 as tb1_J0233"
        strSQL &= ",tb1.J0311 as tb1_J0311"
        strSQL &= ",tb1.J0321 as tb1_J0321"
        strSQL &= ",tb1.J0331 as tb1_J0331"
        strSQL &= ",tb1.J0332 as tb1_J0332"
        strSQL &= ",tb1.J0333 as tb1_J0333"
        strSQL &= ",tb1.J0511 as tb1_J0511"
        strSQL &= ",tb1.J0521 as tb1_J0521"
        strSQL &= ",tb1.J0531 as tb1_J0531"
        strSQL &= ",tb1.J0532 as tb1_J0532"
        strSQL &= ",tb1.J0533 as tb1_J0533"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0071 as tb1_J0071"

        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL &= " from JISY101 as tb1"
        ' gﾈﾝﾄﾞ is a Date concatenated into the text, so NENDO is compared with that Date's
        ' default string form.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL &= " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' An insurer code outside 300 to 887 matches no row, so the screen is not filled.
        strSQL &= " and " & " tb1.HCD between 300 and 887 "
        strSQL &= " and " & " tb1.DIV = 01"
        strSQL &= ";"
        Return strSQL
    End Function

    ''' <summary>
    ''' Copies each column into its text box and shows "0" for NULL. Amounts use thousands
    ''' separators and ratio columns use eight decimals. It also records the row's UPDCHK for the
    ''' save.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean
        ' Example: 1234567 is shown as "1,234,567" and 0 as "0". Decimal.Parse in
        ' Sql_Update_Set_01 accepts the separators when reading the value back.
        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        ' Example: 0.5 is shown as "0.50000000".
        J0232.Text = IIf(Not IsDBNull(Rd("tb1_J0232")), String.Format("{0:###0.00000000}", Rd("tb1_J0232")), "0")
        J0233.Text = IIf(Not IsDBNull(Rd("tb1_J0233")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0")
        J0311.Text = IIf(Not IsDBNull(Rd("tb1_J0311")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0")
        J0321.Text = IIf(Not IsDBNull(Rd("tb1_J0321")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0")
        J0331.Text = IIf(Not IsDBNull(Rd("tb1_J0331")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(Not IsDBNull(Rd("tb1_J0332")), String.Format("{0:###0.00000000}", Rd("tb1_J0332")), "0")
        J0333.Text = IIf(Not IsDBNull(Rd("tb1_J0333")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0")
        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0531.Text = IIf(Not IsDBNull(Rd("tb1_J0531")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0")
        J0532.Text = IIf(Not IsDBNull(Rd("tb1_J0532")), String.Format("{0:###0.00000000}", Rd("tb1_J0532")), "0")
        J0533.Text = IIf(Not IsDBNull(Rd("tb1_J0533")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")

        年度１.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月～"
        年度２.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月実績"

        '排他用更新チェック項目に読込時の値を保持
        gupdchk(0) = ""
        ' Slot 0 is cleared and slot 1 takes the stored UPDCHK, so the next UPDATE matches against
        ' exactly what was read.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function

    Private Function Gamen_Check() As Boolean
        Dim ｅFlg As Integer = 0
        Dim eObj As System.Web.UI.WebControls.TextBox = Nothing

        If ｅFlg <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            eObj.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes every text box value back as a number, sets UPDCHK to the new timestamp in
    ''' gupdchk(0), and matches the same key as Sql_Select_Set plus the UPDCHK read earlier.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String
        strSQL = "UPDATE JISY101 SET "
        ' A text that is not a number, such as an empty box, makes Decimal.Parse throw. The
        ' calling save then fails and is rolled back.
        strSQL &= " J0211 =  " & Decimal.Parse(J0211.Text).ToString
        strSQL &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        strSQL &= ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        strSQL &= ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        strSQL &= ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        strSQL &= ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        strSQL &= ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        strSQL &= ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        strSQL &= ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        strSQL &= ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        strSQL &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        strSQL &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        strSQL &= ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        strSQL &= ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        strSQL &= ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        strSQL &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        strSQL &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        strSQL &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString

        strSQL &= ",UPDCHK = '" & gupdchk(0) & "'"

        strSQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL &= " and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL &= " and " & " HCD between 300 and 887 "
        strSQL &= " and " & " DIV = 01"

        ' This condition implements the optimistic lock: an UPDCHK changed by another save means
        ' zero rows are updated.
        strSQL &= " AND UPDCHK = '" & gupdchk(1) & "'"

        strSQL &= ";"
        Return strSQL
    End Function


    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves, runs ClsKousin.J09012更 and reloads in one transaction. Every error path rolls back,
    ''' logs, shows an alert and restores gupdchk.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim myDBA As New OdbcDbIf
        Dim updchk As String() = New String() {String.Empty, String.Empty, String.Empty}
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        If Gamen_Check() = False Then Exit Sub

        '排他用更新チェック項目を退避
        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)

        Try
            myDBA.Connect("kokuho", "kokuho", "kokuho", -1)
            myDBA.BeginTransaction()

            ' Data_Update's Boolean result is not checked. It signals failure by throwing, which
            ' jumps to the Catch below.
            Call Data_Update(myDBA)

            Dim ck As New ClsKousin(myDBA)
            ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ck.J09012更(0)

            ' Reloading after J09012更 shows the values as stored and resets gupdchk(1) to the
            ' UPDCHK now in the row.
            Call Data_Set(myDBA)
            myDBA.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
        Catch ex As Exception
            '排他用更新チェック項目を復元
            gupdchk(0) = String.Empty
            ' Slot 1 goes back to the value read before this attempt, because the rolled-back
            ' UPDATE never stored the new timestamp.
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            Session("UpdChk") = gupdchk

            myDBA.RollbackTransaction()

            Dim remoteAddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteAddr, userAgent, guserid, "J09012画", strFunctionName, ex.Source, ex.Message))
            JMsgBox(strFunctionName, ex.Message)
        Finally
            myDBA.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Example: fiscal year 2020 opens "PDF/J090102_2020.pdf".
        Call Window_Open("PDF/J090102_" + gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' With gLock 1, Redirect ends the response, so neither the extraction nor the delete below
        ' runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' jan53c抽出処理
        If 戻るボタン.OnClientClick = "" Then
            ' OnClientClick is kept in view state, and 登録ボタン_Click clears it after a successful
            ' save, so this branch runs only after data was saved on this page.
            Dim ck As New ClsJan
            ck.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' ログ情報格納
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（２）", "")
        Else
            ' Without a save, the row is deleted, but only when the FLG83 lookup for this year,
            ' prefecture and insurer returns 0.
            Dim myDBA As New OdbcDbIf
            Dim strSQL As String
            strSQL = ""
            strSQL = "Delete From JISY101 " & _
                      "Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                        "And DIV = 01  " & _
                        "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & _
                        "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG83", "NENDO ='" & gﾈﾝﾄﾞ & "' " & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                myDBA.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    myDBA.ExecuteSql5(strSQL, -1)
                Finally
                    ' Disconnect and Dispose run even if the delete throws.
                    myDBA.Disconnect()
                    myDBA.Dispose()
                End Try
            End If
            ' ログ情報格納
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（２）（キャンセル）", "")
        End If
        ' Every path that was not already redirected by the gLock check ends here on the menu, or
        ' on gmenu when one was passed in.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window when the page renders. The random key lets several calls
    ''' register separate scripts, e.g. 42 gives "Key00042".
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim r As System.Random = New System.Random
        Dim v As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & v.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quote characters are removed so the text cannot end the single-quoted
        ' JavaScript string early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is always "Mess1", so only the first message registered in a response is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
