' Code-behind for an ASP.NET page that edits the rows of JISY08F111 and JISY08F112 belonging to
' one year, prefecture number and insurer number, held in the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ that key the SQL built here. Saving first checks the screen with Gamen_Check.
' It then runs Data_Update, two ClsKousin steps and Data_Set inside one transaction, and commits
' only if all of them succeed. A separate button copies six fields from the previous year's
' JISY08F111 rows onto the current ones. The back button either just leaves, or, when nothing was
' saved, deletes this key's rows from both tables before redirecting.
Imports System.Data.OleDb
Imports TALBETRA.ClsCommon
Imports System.Data.Odbc
Imports System.Web


Partial Public Class J07032F画

    Inherits System.Web.UI.Page
    Dim guserid As String                                        'ユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                      '郡道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                       '保険者番号
    Dim gﾈﾝﾄﾞ As Date                                            '年度
    ''' <summary>
    ''' Redirect target used when leaving the page; an empty value sends the user to JMENU1.aspx
    ''' instead.
    ''' </summary>
    Dim gmenu As String

    ''' <summary>
    ''' Builds one UPDATE for JISY08F112 from 31 text boxes. Each box is read with Decimal.Parse, so
    ''' empty or non-numeric text throws a FormatException before any SQL text is returned.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim strSql As String = ""
        strSql = strSql & "UPDATE JISY08F112 SET "

        strSql = strSql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        strSql = strSql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        strSql = strSql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        strSql = strSql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        strSql = strSql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        strSql = strSql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        strSql = strSql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        strSql = strSql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        strSql = strSql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        strSql = strSql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSql = strSql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        strSql = strSql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        strSql = strSql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        strSql = strSql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSql = strSql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        strSql = strSql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        strSql = strSql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        strSql = strSql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        strSql = strSql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        strSql = strSql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        strSql = strSql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        strSql = strSql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        strSql = strSql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        strSql = strSql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        strSql = strSql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        strSql = strSql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        strSql = strSql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        strSql = strSql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        strSql = strSql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        strSql = strSql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        strSql = strSql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' Stamps the row with the new check value gupdchk(0). Together with the UPDCHK condition
        ' below, this makes the update match nothing if the stored value is no longer gupdchk(2).
        strSql = strSql & ",UPDCHK = '" & gupdchk(0) & "'"

        ' Only rows whose HCD lies between 1 and 887 can match. A page keyed to HCD 900 would
        ' update zero rows.
        strSql = strSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " " & "and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                                               "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                                               "  and   HCD between 001 and 887"
        strSql = strSql & " AND UPDCHK = '" & gupdchk(2) & "'"
        ' Only DIV 0 rows are changed. Any other DIV rows for the same key are left untouched.
        strSql = strSql & " AND DIV = 0;"
        Return strSql
    End Function


    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '画面をデータでチェック
        Call Data_Check()
    End Sub


    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click

        Call J07032F事()

    End Sub

    ''' <summary>
    ''' Copies J0001–J0004, J0010 and J0017 into every current-year JISY08F111 row for the page key.
    ''' The source is the row one year earlier with the same TCD, HCD and DIV. All updates run in
    ''' one transaction, which is committed after the reader is disposed and rolled back on any
    ''' exception. Returns True only when it completes.
    ''' </summary>
    Public Function J07032F事() As Boolean
        '事業名の転記を行う
        Dim dm As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim wOpen As Boolean = False
        Dim wRet As Boolean = False
        Dim strSql As String = ""

        strSql = "select "
        strSql = strSql & " tb1.PKSEQ as tb1_PKSEQ"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TUKI as tb1_TUKI"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.DIV as tb1_DIV"
        strSql = strSql & ",tb1.CHKKEY as tb1_CHKKEY"
        strSql = strSql & ",tb1.J0001 as tb1_J0001"
        strSql = strSql & ",tb1.J0002 as tb1_J0002"
        strSql = strSql & ",tb1.J0003 as tb1_J0003"
        strSql = strSql & ",tb1.J0004 as tb1_J0004"
        strSql = strSql & ",tb1.J0010 as tb1_J0010"
        strSql = strSql & ",tb1.J0017 as tb1_J0017"
        strSql = strSql & " from JISY08F111 as tb1"

        ' The Date gﾈﾝﾄﾞ is turned into text by implicit conversion, which uses the current
        ' culture's default Date format.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " " & "and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Try
            cn.Connect("kokuho", "kokuho", "<password>", -1) 'コネクション取得
            wOpen = True
            cn.BeginTransaction()
            'データリーダー取得
            dm = cn.ExecuteSql2(strSql, -1)

            ' With no current rows nothing is updated, but the empty transaction is still
            ' committed and True is returned.
            If dm.HasRows Then
                While dm.Read()

                    Dim strSql3 As String
                    strSql3 = "UPDATE JISY08F111 SET "
                    ' DateAdd("yyyy", -1) moves the row's NENDO back exactly one year. If no
                    ' prior-year row exists, Refer returns an empty string, so the field is set to
                    ' the empty text ''.
                    strSql3 = strSql3 & " J0001 =  " & SqlText(Refer("JISY08F111", "J0001", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn))
                    strSql3 = strSql3 & ",J0002 =  " & SqlText(Refer("JISY08F111", "J0002", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn))
                    strSql3 = strSql3 & ",J0003 =  " & SqlText(Refer("JISY08F111", "J0003", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn))
                    strSql3 = strSql3 & ",J0004 =  " & SqlText(Refer("JISY08F111", "J0004", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn))
                    strSql3 = strSql3 & ",J0010 =  " & SqlText(Refer("JISY08F111", "J0010", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn))
                    ' J0017 is numeric, so it is written unquoted via Refer2. It becomes 0 when
                    ' the prior-year row or its value is missing.
                    strSql3 = strSql3 & ",J0017 =  " & Refer2("JISY08F111", "J0017", "NENDO = '" & DateAdd("yyyy", -1, dm("tb1_NENDO")) & "' And TCD = " & dm("tb1_TCD") & " And " & "HCD" & " = " & dm("tb1_HCD") & " And " & "DIV" & " = " & dm("tb1_DIV"), cn)
                    ' Each row is updated by its own PKSEQ, so only the row just read changes.
                    strSql3 = strSql3 & " where PKSEQ = " & dm("tb1_PKSEQ") & ";"

                    cn.ExecuteSql(strSql3, -1)

                End While
            End If
            dm.Dispose()

            cn.CommitTransaction()
            cn.Disconnect()

            wRet = True

        Catch ex As Exception
            If dm IsNot Nothing Then dm.Dispose()
            If wOpen Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            Throw New Exception("J07032F事 " & ex.Message, ex)
        End Try
        Return wRet
    End Function

    ''' <summary>
    ''' Wraps a value as a SQL string literal and doubles embedded quotes; for example, ab'c becomes
    ''' 'ab''c'.
    ''' </summary>
    Private Shared Function SqlText(pValue As String) As String
        Return "'" & pValue.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string, or "" when there are no rows or the
    ''' value is NULL. An empty pCond produces no WHERE clause, so the first row of the whole table
    ''' is used.
    ''' </summary>
    Function Refer(pTable As String, pItem As String, pCond As String, Db As OdbcDbIf) As String

        Dim strRet As String = ""
        Dim dm As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim dt As DataTable
        dt = New DataTable

        strSql = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            strSql = strSql & " Where " & pCond
        End If
        strSql = strSql & ";"
        Try
            dm = Db.ExecuteSql2(strSql, -1)
            If (dm.HasRows()) Then
                dm.Read()
                If Not dm.IsDBNull(0) Then strRet = dm(0)
            End If
            dm.Dispose()
        Catch ex As Exception
            If dm IsNot Nothing Then dm.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try
        Return strRet
    End Function
    ''' <summary>
    ''' Same lookup as Refer, but the result is a Decimal defaulting to 0. The value is converted
    ''' implicitly, so a column that cannot become Decimal raises an exception, wrapped with the
    ''' prefix "Refer2".
    ''' </summary>
    Function Refer2(pTable As String, pItem As String, pCond As String, Db As OdbcDbIf) As Decimal

        Dim decRet As Decimal = 0
        Dim dm As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim dt As DataTable
        dt = New DataTable

        strSql = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            strSql = strSql & " Where " & pCond
        End If
        strSql = strSql & ";"
        Try
            dm = Db.ExecuteSql2(strSql, -1)
            If (dm.HasRows()) Then
                dm.Read()
                If Not dm.IsDBNull(0) Then decRet = dm(0)
            End If
            dm.Dispose()
        Catch ex As Exception
            If dm IsNot Nothing Then dm.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try
        Return decRet
    End Function

    ''' <summary>
    ''' Saves the screen in one transaction: Data_Update, then J07032F更1(0) and J07032F更2(0), then
    ''' Data_Set. Any exception rolls everything back, logs the error with client address, browser
    ''' and user, and shows the message.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db As OdbcDbIf = New OdbcDbIf
        ' Copy of the three check values taken before the save, so the catch block can restore
        ' them if any step fails.
        Dim Updchk As String() = New String() {String.Empty, String.Empty, String.Empty}
        'ﾒｿｯﾄﾞ情報 取得
        Dim ClsName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        If Not Gamen_Check() Then
            Exit Sub
        End If

        Updchk(0) = gupdchk(0)
        Updchk(1) = gupdchk(1)
        Updchk(2) = gupdchk(2)

        Try

            db.Connect("kokuho", "kokuho", "<password>", -1) 'コネクション取得
            db.BeginTransaction()

            Call Data_Update(db)

            ' ClsKousin is given the same db object, and the page's three key values are copied
            ' into it before its two steps run.
            Dim cls As ClsKousin = New ClsKousin(db)
            cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ 'Date型 年度
            cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 'int型 郡道府県番号
            cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 'int型 保険者番号
            Call cls.J07032F更1(0)
            Call cls.J07032F更2(0)

            Call Data_Set(db)
            db.CommitTransaction()
            '戻るボタン処理切り分けの為
            Me.戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            Me.戻るボタン.Focus()

        Catch ex As Exception
            ' On failure the new check value is cleared and the previous two are restored, then
            ' published to Session("UpdChk").
            gupdchk(0) = String.Empty
            gupdchk(1) = Updchk(1)
            gupdchk(2) = Updchk(2)
            '画面初期化
            Session("UpdChk") = gupdchk

            'エラー
            db.RollbackTransaction()

            Dim ClientIP = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ClientIP, Browser, guserid, "J07032F画", ClsName, ex.Source, ex.Message))
            Call JMsgBox(ClsName, ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens a specification PDF whose file name ends in the four-digit year of gﾈﾝﾄﾞ.
        Window_Open("PDF/J070302F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the user leaves immediately. Response.Redirect ends the response, so
        ' nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save succeeded. In that case Jan.JS画 is called for the
        ' key with the fixed arguments 0, 0, 1 and 887, and the normal entry is logged.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim Jan As ClsJan = New ClsJan
            Call Jan.JS画(gﾈﾝﾄﾞ, _
                                                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, _
                                                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, _
                                                  0, _
                                                  0, _
                                                  1, _
                                                  887)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（２）附表", "")
        Else

            Dim db As OdbcDbIf = New OdbcDbIf
            Dim strSql As String

            ' Two DELETE statements, one for JISY08F111 and one for JISY08F112, are joined in one
            ' string and sent in a single ExecuteSql5 call.
            strSql = "Delete From JISY08F111 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'  " & "And " & "TCD" & " = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & "HCD" & " = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSql = strSql & "Delete From JISY08F112 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "' " & "And " & "TCD" & " = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & "HCD" & " = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The rows are deleted only when cm.Refer2 returns 0 for FLG22 in 実績有無表 under this
            ' key; otherwise the data stays. The cancel entry is logged either way.
            If cm.Refer2("実績有無表", "FLG22", "NENDO =" & "'" & gﾈﾝﾄﾞ & "' " & "And " & "TCD" & " = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & "HCD" & " = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "<password>", -1)
                Try
                    db.ExecuteSql5(strSql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（２）附表（キャンセル）", "")

        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a 900x750 window. The random key, 0 to 99998
    ''' formatted to five digits, keeps two registrations in one request from usually sharing a key,
    ''' which would drop the second.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rdm1 As System.Random = New System.Random
        Dim i As Integer = rdm1.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & i.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 and pMsg2 on two lines. CR, LF, single quotes and double quotes
    ''' are removed from pMsg2 so it cannot end the JavaScript string early. The fixed key "Mess1"
    ''' means only the first call in a request is registered.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String,
                        pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "") _
                     .Replace(vbLf, "") _
                     .Replace("'", "") _
                     .Replace(Chr(34), "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
