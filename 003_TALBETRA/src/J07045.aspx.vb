' Code-behind for a page that edits one JISY0824 row, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register button runs Gamen_Check and then, inside one ODBC transaction on a
' single OdbcDbIf connection, calls Data_Update, ClsKousin.J07045更 and Data_Set, in that order,
' and commits only if all three succeed. Sql_Update_Set_01 builds the UPDATE text from the numeric
' text boxes and guards it with the UPDCHK pair held in gupdchk. The back button redirects to
' gmenu or JMENU1.aspx, and on the cancel path it may first delete the row. Window_Open and
' JMsgBox emit client script that opens a window or shows an alert.
Imports System.Data.Odbc

Partial Public Class J07045画
    Inherits System.Web.UI.Page

    Private guserid As String
    ''' <summary>
    ''' These key values go into every SQL string here, and they are copied into ClsKousin and
    ''' ClsJan.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Held as a Date. The SQL strings quote its default string form, and 仕様ボタン_Click formats only
    ''' its year.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target for the back button. When it is empty, JMENU1.aspx is used instead.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Builds one UPDATE statement. Each box goes through Decimal.Parse, so an empty or non-numeric
    ''' box throws before any SQL exists. Columns not listed here keep their stored values.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String

        Sql = "UPDATE JISY0824 SET "
        Sql = Sql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        Sql = Sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql = Sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql = Sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql = Sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql = Sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        Sql = Sql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        Sql = Sql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        Sql = Sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        Sql = Sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql = Sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql = Sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql = Sql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        Sql = Sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        Sql = Sql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        Sql = Sql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        Sql = Sql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        Sql = Sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql = Sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        Sql = Sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        Sql = Sql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        Sql = Sql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        Sql = Sql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        Sql = Sql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        Sql = Sql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        Sql = Sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql = Sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql = Sql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        Sql = Sql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        Sql = Sql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        Sql = Sql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        Sql = Sql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        Sql = Sql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        Sql = Sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql = Sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql = Sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql = Sql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        Sql = Sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        Sql = Sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        Sql = Sql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        Sql = Sql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        Sql = Sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql = Sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql = Sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql = Sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql = Sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql = Sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        Sql = Sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        Sql = Sql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        Sql = Sql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        Sql = Sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql = Sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql = Sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql = Sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        Sql = Sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        Sql = Sql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        Sql = Sql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        Sql = Sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql = Sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql = Sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql = Sql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        Sql = Sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        Sql = Sql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        Sql = Sql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        Sql = Sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql = Sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql = Sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql = Sql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        Sql = Sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        Sql = Sql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        Sql = Sql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        Sql = Sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql = Sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql = Sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql = Sql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        Sql = Sql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        Sql = Sql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        Sql = Sql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        Sql = Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql = Sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql = Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql = Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql = Sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql = Sql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        Sql = Sql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        Sql = Sql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        Sql = Sql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        Sql = Sql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        Sql = Sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql = Sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql = Sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        Sql = Sql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        Sql = Sql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        Sql = Sql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        Sql = Sql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        Sql = Sql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        Sql = Sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql = Sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql = Sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql = Sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql = Sql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql = Sql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        Sql = Sql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        Sql = Sql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        Sql = Sql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        Sql = Sql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        Sql = Sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql = Sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql = Sql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql = Sql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        Sql = Sql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        Sql = Sql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        Sql = Sql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        Sql = Sql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        Sql = Sql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql = Sql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql = Sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql = Sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql = Sql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' UPDCHK is written as gupdchk(0), while the WHERE clause requires the stored UPDCHK to
        ' equal gupdchk(1). For example, with (1)="A" and (0)="B", a row holding A becomes B. A
        ' second save with the same stale pair then matches no row.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must also fall between 1 and 299 (001 is read as the number 1). So a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of
        ' 300 matches nothing, even when TCD and NENDO match.
        Sql = Sql & "  where NENDO =  " & Chr(39) & gﾈﾝﾄﾞ & Chr(39) & "" & _
                      "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                      "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & _
                      " and  HCD between 001 and 299"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

    ''' <summary>
    ''' Only runs Data_Check. It opens no connection and writes nothing.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' 入力チェック処理
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Register flow: validate, then update, run ClsKousin, and run Data_Set in one transaction,
    ''' then commit. Any exception rolls back, logs, and alerts.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim dbDB As OdbcDbIf
        Dim Upd(2) As String
        Dim sSubNm As String

        dbDB = New OdbcDbIf
        Upd(0) = String.Empty
        Upd(1) = String.Empty
        Upd(2) = String.Empty

        ' The method name is captured once, for the error log entry and as the alert title.
        sSubNm = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 入力チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Snapshot of gupdchk taken before any write, so the Catch block can restore elements 1
        ' and 2 after a failure.
        Upd(0) = gupdchk(0)
        Upd(1) = gupdchk(1)
        Upd(2) = gupdchk(2)

        Try
            ' The three writes below share this connection and its transaction. A throw from any
            ' of them rolls back all of them.
            dbDB.Connect("kokuho", "kokuho", "kokuho", -1)
            dbDB.BeginTransaction()

            Data_Update(dbDB)

            ' ClsKousin is given the same dbDB, so its work joins the open transaction. The three
            ' keys must be copied in before J07045更(0) is called.
            Dim cminst1 As ClsKousin
            cminst1 = New ClsKousin(dbDB)
            cminst1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cminst1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cminst1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            Call cminst1.J07045更(0)

            Data_Set(dbDB)

            ' Clearing OnClientClick after the commit is what sends a later back click down the
            ' non-deleting branch of 戻るボタン_Click.
            dbDB.CommitTransaction()
            ' 戻る処理で前処理に戻らないようにする
            戻るボタン.OnClientClick = ""
            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            ' 現在のInput項目にフォーカスを設定する
            戻るボタン.Focus()
        Catch ex As Exception
            ' On failure, element 0 is emptied and elements 1 and 2 are put back from the
            ' snapshot. The array is then stored into Session("UpdChk") again.
            gupdchk(0) = String.Empty
            gupdchk(1) = Upd(1)
            gupdchk(2) = Upd(2)
            Session("UpdChk") = gupdchk

            ' Rollback happens before logging. The log entry records the client host, browser name
            ' and version, user, page, method, and exception source and message.
            dbDB.RollbackTransaction()
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userBrowserInfo As String = Request.Browser.Browser _
                & Request.Browser.Version

            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                  userHostAddress,
                                  userBrowserInfo,
                                  guserid,
                                  "J07045画",
                                  sSubNm,
                                  ex.Source,
                                  ex.Message))

            ' The alert uses the method name as its first line and the exception message as its
            ' second.
            Call JMsgBox(sSubNm, ex.Message)

        Finally
            ' Disconnect runs on both the success path and the failure path.
            dbDB.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a PDF named by the year of gﾈﾝﾄﾞ. A gﾈﾝﾄﾞ in year N gives PDF/J070405_N.pdf, shown in
    ''' a window titled 計算式表示.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        Dim Fname As String
        Fname = "PDF/J070405_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"
        Call Window_Open(Fname, "計算式表示")
    End Sub

    ''' <summary>
    ''' The back button has three exits. Each one ends in Response.Redirect, which stops the
    ''' request, so no code after a taken redirect runs.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        Dim dbDB As OdbcDbIf
        Dim strSQL As String

        'ランチャー対応 戻るボタン
        If pm.gLock = 1 Then
            ' When pm.gLock is 1, the page redirects at once and skips both the ClsJan call and
            ' the delete below.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        'ランチャー対応 戻るボタン
        If 戻るボタン.OnClientClick = "" Then
            ' An empty OnClientClick means a register succeeded on this page. Here ClsJan.JS画 is
            ' called with the keys and fixed arguments, and a normal-exit log line is written.
            Dim janclass As New ClsJan
            janclass.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（５）", "")
        Else
            ' Cancel path. The DELETE matches on NENDO, TCD and HCD only, without the 1–299 HCD
            ' range that the UPDATE applies.
            dbDB = New OdbcDbIf
            strSQL = "Delete From JISY0824 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 on 実績有無表 column FLG51 for the same key
            ' returns 0. Any other result keeps the row.
            If cm.Refer2("実績有無表", "FLG51", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
            & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' A connection is opened only when a delete will run. There is no transaction, and
                ' Finally disconnects and disposes even if ExecuteSql5 throws.
                dbDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbDB.ExecuteSql5(strSQL, -1)
                Finally
                    dbDB.Disconnect()
                    dbDB.Dispose()
                End Try
            End If
            ' The cancel log line differs from the normal one only by the （キャンセル） suffix on the
            ' label.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（５）（キャンセル）", "")
        End If

        'ランチャー対応 戻るボタン
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a 900×750 window that can scroll and resize.
    ''' The title defaults to 印刷画面.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim intR As Integer
        Dim strKey As String
        intR = New Random().Next(99999)

        ' A random number from 0 to 99998, padded to five digits, forms the key (for example, 42
        ' gives Key00042). RegisterStartupScript ignores a second script that uses the same type
        ' and key.
        strKey = "Key" & intR.ToString("00000")
        Call ClientScript.RegisterStartupScript(Me.GetType(), strKey, _
         "<script type='text/javascript'>" _
        & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" _
        & "</script>")

    End Sub

    ''' <summary>
    ''' Shows an alert whose first line is pMsg1 and whose second line is pMsg2. The fixed key Mess1
    ''' means only the first call in a response is registered.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed so the text fits
        ' inside the single-quoted alert literal. For example, can't + CRLF + save becomes
        ' cantsave.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        Call ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
                                                    "<script type='text/javascript'>" _
                                                    & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " _
                                                    & "</script>")

    End Sub

End Class
