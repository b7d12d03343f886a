' Code-behind for a data-entry page keyed by the fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which are concatenated into every SQL string built here and so must be set before any handler
' runs. The register button validates input, then runs Data_Update, two ClsKousin steps and
' Data_Set inside one transaction on a single OdbcDbIf object. It also puts the gupdchk tokens
' back if that fails. Another button copies text columns of JISY08F221 from the previous year's
' rows into the current ones. The back button either logs and calls ClsJan or deletes the page's
' rows when nothing was saved. Small helpers read single values and emit client-side script.
Imports System.Data
Imports System.Data.Odbc
Imports System.Math
Imports System.Reflection

Partial Public Class J07021F画
    Inherits System.Web.UI.Page

    '共通クラス
    Private guserid As String   'ログインしたuserid
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer   '保険者コード
    ''' <summary>
    ''' Concatenated into SQL through VB's implicit Date-to-String conversion, so the quoted
    ''' literal's format follows the current culture.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date   '年度
    Private gmenu As String       '戻り先メニュー

    ''' <summary>
    ''' Builds, but does not run, an UPDATE of the DIV = 0 row of JISY08F222 for the page's key from
    ''' the text boxes. Each Decimal.Parse throws on blank or non-numeric text, so input must
    ''' already be validated. With the default number style, "1,234" parses to 1234 and is written
    ''' as 1234.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String


        Dim sqlstr As String

        sqlstr = ""
        sqlstr += "UPDATE JISY08F222 SET "


        sqlstr += " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sqlstr += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        sqlstr += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        sqlstr += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        sqlstr += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        sqlstr += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        sqlstr += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        sqlstr += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        sqlstr += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        sqlstr += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        sqlstr += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        sqlstr += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        sqlstr += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        sqlstr += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        sqlstr += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        sqlstr += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        sqlstr += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        sqlstr += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        sqlstr += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        sqlstr += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        sqlstr += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        sqlstr += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        sqlstr += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        sqlstr += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        sqlstr += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        sqlstr += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        sqlstr += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        sqlstr += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        sqlstr += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        sqlstr += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        sqlstr += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        ' Writes gupdchk(0) as the new token, while the WHERE below requires the stored token to
        ' still equal gupdchk(2). If another save has changed it, zero rows match.
        sqlstr += ",UPDCHK = '" & gupdchk(0) & "'"

        ' The literal 001 is the number 1, so a row is touched only when HCD lies between 1 and
        ' 887 inclusive. Outside that range the statement matches nothing.
        sqlstr += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " & _
        " and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
        "  and   HCD between 001 and 887"

        sqlstr += " AND UPDCHK = '" & gupdchk(2) & "'"

        sqlstr += " AND DIV = 0;"

        Return sqlstr
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 事業名転記_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 事業名転記.Click
        Call J07021F事()
    End Sub
    ''' <summary>
    ''' For each current-year JISY08F221 row of this key, copies J0001 to J0004, J0010 and J0017
    ''' from the row one year earlier with the same TCD, HCD and DIV. A NENDO in year N is paired
    ''' with the same day in year N-1. Returns True only after every row is updated and committed.
    ''' Otherwise it rolls back and shows an alert.
    ''' </summary>
    Function J07021F事() As Boolean

        Dim MdbRead As OdbcDataReader = Nothing
        Dim MDB As New OdbcDbIf
        Dim Flg_MdbOpen As Boolean = False

        Dim Ret As Boolean = False

        Dim sqlstr As String

        sqlstr = "select "
        sqlstr += " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr += ",tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TUKI as tb1_TUKI"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.DIV as tb1_DIV"
        sqlstr += ",tb1.CHKKEY as tb1_CHKKEY"
        sqlstr += ",tb1.J0001 as tb1_J0001"
        sqlstr += ",tb1.J0002 as tb1_J0002"
        sqlstr += ",tb1.J0003 as tb1_J0003"
        sqlstr += ",tb1.J0004 as tb1_J0004"
        sqlstr += ",tb1.J0010 as tb1_J0010"
        sqlstr += ",tb1.J0017 as tb1_J0017"

        sqlstr += " from JISY08F221 as tb1"

        sqlstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
         & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
         & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Try
            'トランザクション開始
            MDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Set only after Connect returns, so the Catch rolls back and disconnects only when a
            ' connection was actually made.
            Flg_MdbOpen = True
            MDB.BeginTransaction()

            ' The reader stays open while Refer and ExecuteSql run on the same MDB for each row,
            ' all inside the one transaction.
            MdbRead = MDB.ExecuteSql2(sqlstr, -1)

            Dim pksql As String

            If MdbRead.HasRows = True Then

                While (MdbRead.Read() = True)

                    pksql = "UPDATE JISY08F221 SET "
                    ' Refer yields "" when there is no prior-year row or the value is null, so the
                    ' column then becomes ''. SqlText doubles quotes, turning ab'c into ab''c
                    ' before it is wrapped in quotes.
                    pksql += " J0001 =  '" & SqlText(Refer("JISY08F221", "J0001",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)) & "'"
                    pksql += ",J0002 =  '" & SqlText(Refer("JISY08F221", "J0002",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)) & "'"
                    pksql += ",J0003 =  '" & SqlText(Refer("JISY08F221", "J0003",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)) & "'"
                    pksql += ",J0004 =  '" & SqlText(Refer("JISY08F221", "J0004",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)) & "'"
                    pksql += ",J0010 =  '" & SqlText(Refer("JISY08F221", "J0010",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)) & "'"
                    ' J0017 goes in unquoted. With no earlier row or a null, 0 is written.
                    Dim prevJ0017 As String = Refer("JISY08F221", "J0017",
                                                   "NENDO = '" & CDate(DateAdd("yyyy", -1, MdbRead("tb1_NENDO"))) & "'" _
                                                   & " And " & "TCD" & " = " & MdbRead("tb1_TCD") _
                                                   & " And " & "HCD" & " = " & MdbRead("tb1_HCD") _
                                                   & " And " & "DIV" & " = " & MdbRead("tb1_DIV"), MDB)
                    pksql += ",J0017 =  " & If(prevJ0017 = "", "0", prevJ0017)

                    ' PKSEQ pins the update to exactly the row the reader is on.
                    pksql += " where PKSEQ = " _
                     & MdbRead("tb1_PKSEQ") & ";"

                    MDB.ExecuteSql(pksql, -1)

                End While
            End If
            ' The reader is disposed before the commit, and the Catch disposes it again only when
            ' it was created.
            MdbRead.Dispose()

            'コミット
            MDB.CommitTransaction()
            MDB.Disconnect()

            Ret = True

        Catch ex As Exception
            If MdbRead IsNot Nothing Then MdbRead.Dispose()

            'ロールバック
            If Flg_MdbOpen = True Then
                MDB.RollbackTransaction()
                MDB.Disconnect()
            End If

            ' The function name becomes the first line of the browser alert, with the exception
            ' text as the second.
            Call JMsgBox("J07021F事 ", ex.Message)

        End Try

        '復帰
        Return Ret


    End Function

    ''' <summary>
    ''' 指定テーブルの内容を参照する
    ''' </summary>
    ''' <param name="pTable">テーブル名</param>
    ''' <param name="pItem">項目名</param>
    ''' <param name="pCond">条件</param>
    ''' <returns>検索結果</returns>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As String

        Dim Ret As String = ""
        Dim SqlRead As OdbcDataReader = Nothing
        Dim sqlstr As String

        Dim dt_p As New DataTable

        ' With an empty pCond no WHERE is added and the whole table is read. Only the first column
        ' of the first returned row is used, and it is converted to String implicitly, so a
        ' numeric 12.5 comes back as "12.5". Errors are rethrown prefixed with "Refer ", so the
        ' caller's Catch rolls back.
        sqlstr = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sqlstr = sqlstr & " Where " & pCond
        End If
        sqlstr = sqlstr & ";"
        Try

            'データリード()
            SqlRead = Db.ExecuteSql2(sqlstr, -1)

            If SqlRead.HasRows = True Then
                SqlRead.Read()
                If Not SqlRead.IsDBNull(0) Then
                    Ret = SqlRead(0)
                End If
            End If
            SqlRead.Dispose()

        Catch ex As Exception
            If SqlRead IsNot Nothing Then SqlRead.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try
        Return Ret

    End Function

    ''' <summary>
    ''' Same query shape as Refer but returns a Decimal. When no row matches, the result stays 0.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As Decimal

        Dim Ret As Decimal = 0
        Dim SqlRead As OdbcDataReader = Nothing
        Dim sqlstr As String

        Dim dt_p As New DataTable

        sqlstr = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sqlstr = sqlstr & " Where " & pCond
        End If
        sqlstr = sqlstr & ";"
        Try

            'データリード()
            SqlRead = Db.ExecuteSql2(sqlstr, -1)

            If SqlRead.HasRows = True Then
                SqlRead.Read()
                Ret = SqlRead(0)
            End If
            SqlRead.Dispose()

        Catch ex As Exception
            If SqlRead IsNot Nothing Then SqlRead.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try
        Return Ret

    End Function

    ''' <summary>
    ''' Saves run only when Gamen_Check returns True. A copy of the three gupdchk entries is taken
    ''' first so a failed attempt can put them back.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        Dim MDB As New OdbcDbIf
        Dim svupdchk As String() = {String.Empty, String.Empty, String.Empty}
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then

            svupdchk(0) = gupdchk(0)
            svupdchk(1) = gupdchk(1)
            svupdchk(2) = gupdchk(2)

            Try
                'トランザクション開始
                MDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                MDB.BeginTransaction()

                ' The order is Data_Update, then the two ClsKousin steps, then Data_Set, all
                ' before the single commit, so a failure in any of them rolls back every one.
                Call Data_Update(MDB)

                ' ClsKousin is handed the same MDB object plus the three key fields, so its calls
                ' go through this connection.
                Dim kousin As New ClsKousin(MDB) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
                kousin.J07021F更1(0)
                kousin.J07021F更2(0)

                Call Data_Set(MDB)

                'コミット
                MDB.CommitTransaction()

                戻るボタン.OnClientClick = ""

                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception

                ' The new token is cleared and entries 1 and 2 are set back to their values from
                ' before the attempt, in case the calls above changed them. The array is then
                ' stored into Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = svupdchk(1)
                gupdchk(2) = svupdchk(2)
                Session("UpdChk") = gupdchk

                'ロールバック
                MDB.RollbackTransaction()

                Dim ipAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browserName As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browserName, guserid, "J07021F画", methodName, ex.Source, ex.Message))

                Call JMsgBox(methodName, ex.Message)

            Finally
                ' Disconnect runs whether the save committed or rolled back.
                MDB.Disconnect()
            End Try
        End If

    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name takes the four-digit year of gﾈﾝﾄﾞ, giving PDF/J070201F_ followed by that
        ' year and .pdf.
        Call Window_Open("PDF/J070201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page redirects at once. Response.Redirect(String) ends the
        ' response, so nothing below runs in that case.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save succeeded on this page. Otherwise the cancel path
        ' runs and may delete the key's rows from both tables.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            ' Passes the key fields with the constants 0, 0, 1 and 887. The 887 matches the HCD
            ' upper bound in the update.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－２（１）附表", "")
        Else
            Dim MDB As New OdbcDbIf
            Dim sqlstr As String = "Delete From JISY08F221 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Both DELETE statements go in one string, each ending in a semicolon, and are sent in
            ' a single ExecuteSql5 call.
            sqlstr += "Delete From JISY08F222 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 returns 0 for FLG11 of this key in 実績有無表.
            If cm.Refer2("実績有無表", "FLG11", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connect sits outside the Try, so if it throws, Disconnect and Dispose are not
                ' reached.
                MDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    MDB.ExecuteSql5(sqlstr, -1)
                Finally
                    MDB.Disconnect()
                    MDB.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－２（１）附表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window through a startup script. The key uses a
    ''' random number from 0 to 99998, padded to five digits (42 gives Key00042). Because ASP.NET
    ''' ignores a second startup script registered with the same type and key, distinct keys let
    ''' several windows be opened in one response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim r As New System.Random
        Dim InsertKey As Integer = r.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & InsertKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed from pMsg2 so the
        ' text cannot end the JavaScript string early. pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed as Mess1, so if several messages are raised in one request, only the
        ' first registered alert is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    ''' <summary>
    ''' Returns "" for Nothing, and otherwise doubles every single quote so the value can sit inside
    ''' a quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal pValue As String) As String
        If pValue Is Nothing Then
            Return ""
        End If
        Return pValue.Replace("'", "''")
    End Function

End Class
