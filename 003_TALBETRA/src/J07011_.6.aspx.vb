' Saves and edits one JISY081 record for an ASP.NET data-entry page, using an ODBC helper and page
' state held in fields such as gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the three-element token
' array gupdchk. Sql_Update_Set_01 turns every numeric text box and the ten 入力 checkboxes into a
' single UPDATE that only matches while the row's UPDCHK still equals gupdchk(1). 登録ボタン_Click runs
' Data_Update, ClsKousin.J07011更 and Data_Set inside one transaction, and restores the token state
' into Session on failure. The back button either logs and leaves, or deletes the record when its
' client-side click script is still set and FLG14 reads 0. The checkbox handler unlocks pairs of
' boxes, and Window_Open and JMsgBox emit client script.
Imports System.Data.Odbc

Partial Public Class J07011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Updateの文字列取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String

        ' Each box is parsed with Decimal.Parse and written back with ToString, so the SQL gets a
        ' normalized number. For example, " 12.50 " becomes 12.50, and under a culture whose group
        ' separator is a comma, "1,234" becomes 1234. An empty or non-numeric box throws
        ' FormatException, and no statement is returned.
        Dim strSql As String

        strSql = "UPDATE JISY081 SET "

        ' This is the only SET item without a leading comma, so it must stay first; every later
        ' item starts with "," and relies on something before it.
        strSql = strSql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        strSql = strSql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        strSql = strSql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        strSql = strSql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        strSql = strSql & ",J0014 =  " & Decimal.Parse(J0014.Text).ToString()
        strSql = strSql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        strSql = strSql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        strSql = strSql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        strSql = strSql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        strSql = strSql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        strSql = strSql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        strSql = strSql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        strSql = strSql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        strSql = strSql & ",J0024 =  " & Decimal.Parse(J0024.Text).ToString()
        strSql = strSql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        strSql = strSql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        strSql = strSql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        strSql = strSql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        strSql = strSql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        strSql = strSql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        strSql = strSql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        strSql = strSql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        strSql = strSql & ",J0034 =  " & Decimal.Parse(J0034.Text).ToString()
        strSql = strSql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        strSql = strSql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        strSql = strSql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        strSql = strSql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        strSql = strSql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        strSql = strSql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        strSql = strSql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        strSql = strSql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        strSql = strSql & ",J0044 =  " & Decimal.Parse(J0044.Text).ToString()
        strSql = strSql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        strSql = strSql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        strSql = strSql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        strSql = strSql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        strSql = strSql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        strSql = strSql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        strSql = strSql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        strSql = strSql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        strSql = strSql & ",J0054 =  " & Decimal.Parse(J0054.Text).ToString()
        strSql = strSql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        strSql = strSql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        strSql = strSql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        strSql = strSql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        strSql = strSql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        strSql = strSql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSql = strSql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSql = strSql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString()
        strSql = strSql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        strSql = strSql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        strSql = strSql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        strSql = strSql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        strSql = strSql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        strSql = strSql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        strSql = strSql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        strSql = strSql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        strSql = strSql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        strSql = strSql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        strSql = strSql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        strSql = strSql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        strSql = strSql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        strSql = strSql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        strSql = strSql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSql = strSql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSql = strSql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        strSql = strSql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        strSql = strSql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        strSql = strSql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        strSql = strSql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        strSql = strSql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        strSql = strSql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        strSql = strSql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        strSql = strSql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        strSql = strSql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        strSql = strSql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        strSql = strSql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        strSql = strSql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSql = strSql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSql = strSql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        strSql = strSql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        strSql = strSql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        strSql = strSql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        strSql = strSql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        strSql = strSql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSql = strSql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSql = strSql & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString()
        strSql = strSql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        strSql = strSql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        strSql = strSql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        strSql = strSql & ",J0134 =  " & Decimal.Parse(J0134.Text).ToString()
        strSql = strSql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        strSql = strSql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        strSql = strSql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        strSql = strSql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        strSql = strSql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        strSql = strSql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        strSql = strSql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        strSql = strSql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        strSql = strSql & ",J0144 =  " & Decimal.Parse(J0144.Text).ToString()
        strSql = strSql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        strSql = strSql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        strSql = strSql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        strSql = strSql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        strSql = strSql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        strSql = strSql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        strSql = strSql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        strSql = strSql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        strSql = strSql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        strSql = strSql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        strSql = strSql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        strSql = strSql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        strSql = strSql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        strSql = strSql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        strSql = strSql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        strSql = strSql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        strSql = strSql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        strSql = strSql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        strSql = strSql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        strSql = strSql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        strSql = strSql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        strSql = strSql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        strSql = strSql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        strSql = strSql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        strSql = strSql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        strSql = strSql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        strSql = strSql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        strSql = strSql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()
        ' The checkboxes are written as 1 or 0. The paired text boxes they lock are still parsed
        ' and written above whatever their read-only state.
        strSql = strSql & ",入力フラグ01 = " & If(入力01.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ02 = " & If(入力02.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ03 = " & If(入力03.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ04 = " & If(入力04.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ05 = " & If(入力05.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ06 = " & If(入力06.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ07 = " & If(入力07.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ08 = " & If(入力08.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ09 = " & If(入力09.Checked = True, 1, 0)
        strSql = strSql & ",入力フラグ10 = " & If(入力10.Checked = True, 1, 0)
        ' UPDCHK is set to the new token gupdchk(0), while the WHERE clause below matches on the
        ' old token gupdchk(1).
        strSql = strSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is quoted as text while TCD and HCD are inserted as bare numbers. The literal 001
        ' is read as the number 1, so only rows with HCD from 1 to 887 can match, even when the
        ' key fields agree.
        strSql = strSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 887"
        ' A row whose stored UPDCHK no longer equals gupdchk(1) is left untouched, and the
        ' statement then affects zero rows. What happens next is decided by the caller of this
        ' string.
        strSql = strSql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return strSql

    End Function

    ''' <summary>
    ''' Runs only the validation routine; nothing is opened or written here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    ''' <summary>
    ''' Saves the screen: validate, then update, recalculate and re-read in one transaction, and on
    ''' any exception roll back, restore tokens, log and alert.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        '---------------------------------
        '   データベース関連クラス
        '---------------------------------
        Dim dbClass As New OdbcDbIf
        '---------------------------------
        '    変数
        '---------------------------------
        Dim update_start_flg As String() = {String.Empty, String.Empty, String.Empty}
        '---------------------------------
        '   メソッド名取得
        '---------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 画面部の入力チェック
        If Gamen_Check() = True Then

            ' The tokens are copied before the transaction, because the steps below may change
            ' gupdchk and the catch block needs the values from before the attempt.
            update_start_flg(0) = gupdchk(0)
            update_start_flg(1) = gupdchk(1)
            update_start_flg(2) = gupdchk(2)

            Try
                With dbClass
                    ' Connection arguments are fixed, and the connection is closed in Finally on
                    ' both the success and the failure path.
                    .Connect("kokuho", "kokuho", "kokuho", -1)
                    ' One transaction spans Data_Update, J07011更 and Data_Set, so a failure in any
                    ' of them rolls back all three together.
                    .BeginTransaction()

                    ' データ更新
                    Data_Update(dbClass)

                    ' ClsKousin receives the same dbClass, so its work runs inside the open
                    ' transaction rather than on a separate connection.
                    Dim Kst2 As New ClsKousin(dbClass)

                    ' The three keys must be copied onto Kst2 before J07011更 is called.
                    Kst2.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    Kst2.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Kst2.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                    Kst2.J07011更(0)

                    ' データ再取得
                    Data_Set(dbClass)

                    ' Commit happens only after the re-read succeeds. Clearing OnClientClick
                    ' afterwards marks the record as saved, which sends 戻るボタン_Click down its
                    ' non-delete branch.
                    .CommitTransaction()

                    戻るボタン.OnClientClick = ""
                End With
                ' Shown only after the commit has gone through; a failure skips straight to Catch.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' On failure, element 0 is blanked while elements 1 and 2 return to their values
                ' from before the attempt. They are stored in Session("UpdChk") so the next
                ' postback starts from that state.
                gupdchk(0) = String.Empty
                gupdchk(1) = update_start_flg(1)
                gupdchk(2) = update_start_flg(2)

                Session("UpdChk") = gupdchk

                ' Rollback undoes everything done since BeginTransaction, including the ClsKousin
                ' work, before the error is logged.
                dbClass.RollbackTransaction()
                '例外が発生した時の処理
                Dim hostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' This is the browser name followed by its version, for example "Chrome" plus
                ' "120.0"; it is used only as a log field.
                Dim pcName As String = Request.Browser.Browser + Request.Browser.Version
                ' The log line combines client address, browser, user, page name, method,
                ' exception source and message, in the order cm.ErrorLogMessageFormat expects.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostName, pcName, guserid, "J07011画", methodName, ex.Source, ex.Message))
                JMsgBox(methodName, ex.Message)
            Finally
                ' Runs after both commit and rollback, so the connection is released whichever
                ' path was taken.
                dbClass.Disconnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the specification PDF in a new browser window through a startup script.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name embeds gﾈﾝﾄﾞ formatted with "yyyy", so each year looks for its own PDF
        ' under PDF/J070101_ followed by the four-digit year.
        Window_Open("PDF/J070101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the page. Depending on the lock flag and whether the record was saved, it first
    ''' regenerates data through ClsJan or deletes the record, and logs the exit.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, the page redirects at once. Response.Redirect ends the response by
        ' default, so the JS画 call, the delete and the logging below are skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then      '2020/03/09
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick, as left by a successful save, selects this branch; a non-empty
        ' one is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then

            Dim clsJanCreate As New ClsJan

            ' The final arguments 1 and 887 match the HCD range that the UPDATE is limited to.
            clsJanCreate.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            ' Logs a normal exit; the cancel branch writes the same entry with a cancel suffix
            ' instead.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）", "")

        Else

            ' This is the cancel path: the record may be removed before leaving.
            Dim dbClass As New OdbcDbIf
            Dim strDeleteSql As String

            ' The DELETE uses the same three keys as the UPDATE, but without the HCD range or the
            ' UPDCHK condition.
            strDeleteSql = "Delete From JISY081 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when Refer2 returns 0 for FLG14 of 実績有無表 under the same keys;
            ' any other value keeps the row.
            If cm.Refer2("実績有無表", "FLG14", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbClass.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Runs on its own connection with no transaction, so it takes effect
                    ' immediately.
                    dbClass.ExecuteSql5(strDeleteSql, -1)
                Finally
                    ' Disconnect and Dispose run even if the delete throws; the exception then
                    ' still propagates out of the handler.
                    dbClass.Disconnect()
                    dbClass.Dispose()
                End Try
            End If

            ' The cancel entry is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）（キャンセル）", "")

        End If

        ' Both branches end here. Which page comes next is decided only by gmenu, defaulting to
        ' JMENU1.aspx when it is empty.
        If gmenu = "" Then      '2020/03/09
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Handles all ten 入力 checkboxes. Each one unlocks or locks one fixed pair of text boxes and
    ''' then focuses the first box of that pair.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力01.CheckedChanged,
        入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged, 入力05.CheckedChanged,
        入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged,
        入力10.CheckedChanged

        ' sender is Object, so .id is resolved at run time against the raised checkbox's ID; the
        ' branches below compare it with the control names.
        Dim i = sender.id

        ' For 入力01 the pair is J0018 and J0019. The later branches follow the same pattern, moving
        ' to J0038/J0039, J0058/J0059 and so on up to J0178/J0179.
        If i = "入力01" Then
            If 入力01.Checked Then
                ' Checked makes the pair editable with a white background.
                J0018.ReadOnly = False
                J0018.Style.Add("background-color", "#FFFFFF")
                J0019.ReadOnly = False
                J0019.Style.Add("background-color", "#FFFFFF")
            Else
                ' Unchecked makes the pair read-only with a pale yellow background. An ASP.NET
                ' TextBox with ReadOnly set also ignores posted changes to its text on postback.
                J0018.ReadOnly = True
                J0018.Style.Add("background-color", "#FFFFC0")
                J0019.ReadOnly = True
                J0019.Style.Add("background-color", "#FFFFC0")
            End If

            ' Focus moves to the first box of the pair even when it has just become read-only.
            J0018.Focus()
        ElseIf i = "入力02" Then
            If 入力02.Checked Then
                J0038.ReadOnly = False
                J0038.Style.Add("background-color", "#FFFFFF")
                J0039.ReadOnly = False
                J0039.Style.Add("background-color", "#FFFFFF")
            Else
                J0038.ReadOnly = True
                J0038.Style.Add("background-color", "#FFFFC0")
                J0039.ReadOnly = True
                J0039.Style.Add("background-color", "#FFFFC0")
            End If

            J0038.Focus()
        ElseIf i = "入力03" Then
            If 入力03.Checked Then
                J0058.ReadOnly = False
                J0058.Style.Add("background-color", "#FFFFFF")
                J0059.ReadOnly = False
                J0059.Style.Add("background-color", "#FFFFFF")
            Else
                J0058.ReadOnly = True
                J0058.Style.Add("background-color", "#FFFFC0")
                J0059.ReadOnly = True
                J0059.Style.Add("background-color", "#FFFFC0")
            End If

            J0058.Focus()
        ElseIf i = "入力04" Then
            If 入力04.Checked Then
                J0078.ReadOnly = False
                J0078.Style.Add("background-color", "#FFFFFF")
                J0079.ReadOnly = False
                J0079.Style.Add("background-color", "#FFFFFF")
            Else
                J0078.ReadOnly = True
                J0078.Style.Add("background-color", "#FFFFC0")
                J0079.ReadOnly = True
                J0079.Style.Add("background-color", "#FFFFC0")
            End If

            J0078.Focus()
        ElseIf i = "入力05" Then
            If 入力05.Checked Then
                J0098.ReadOnly = False
                J0098.Style.Add("background-color", "#FFFFFF")
                J0099.ReadOnly = False
                J0099.Style.Add("background-color", "#FFFFFF")
            Else
                J0098.ReadOnly = True
                J0098.Style.Add("background-color", "#FFFFC0")
                J0099.ReadOnly = True
                J0099.Style.Add("background-color", "#FFFFC0")
            End If

            J0098.Focus()
        ElseIf i = "入力06" Then
            If 入力06.Checked Then
                J0118.ReadOnly = False
                J0118.Style.Add("background-color", "#FFFFFF")
                J0119.ReadOnly = False
                J0119.Style.Add("background-color", "#FFFFFF")
            Else
                J0118.ReadOnly = True
                J0118.Style.Add("background-color", "#FFFFC0")
                J0119.ReadOnly = True
                J0119.Style.Add("background-color", "#FFFFC0")
            End If

            J0118.Focus()
        ElseIf i = "入力07" Then
            If 入力07.Checked Then
                J0138.ReadOnly = False
                J0138.Style.Add("background-color", "#FFFFFF")
                J0139.ReadOnly = False
                J0139.Style.Add("background-color", "#FFFFFF")
            Else
                J0138.ReadOnly = True
                J0138.Style.Add("background-color", "#FFFFC0")
                J0139.ReadOnly = True
                J0139.Style.Add("background-color", "#FFFFC0")
            End If

            J0138.Focus()
        ElseIf i = "入力08" Then
            If 入力08.Checked Then
                J0148.ReadOnly = False
                J0148.Style.Add("background-color", "#FFFFFF")
                J0149.ReadOnly = False
                J0149.Style.Add("background-color", "#FFFFFF")
            Else
                J0148.ReadOnly = True
                J0148.Style.Add("background-color", "#FFFFC0")
                J0149.ReadOnly = True
                J0149.Style.Add("background-color", "#FFFFC0")
            End If

            J0148.Focus()
        ElseIf i = "入力09" Then
            If 入力09.Checked Then
                J0168.ReadOnly = False
                J0168.Style.Add("background-color", "#FFFFFF")
                J0169.ReadOnly = False
                J0169.Style.Add("background-color", "#FFFFFF")
            Else
                J0168.ReadOnly = True
                J0168.Style.Add("background-color", "#FFFFC0")
                J0169.ReadOnly = True
                J0169.Style.Add("background-color", "#FFFFC0")
            End If

            J0168.Focus()
        ElseIf i = "入力10" Then
            If 入力10.Checked Then
                J0178.ReadOnly = False
                J0178.Style.Add("background-color", "#FFFFFF")
                J0179.ReadOnly = False
                J0179.Style.Add("background-color", "#FFFFFF")
            Else
                J0178.ReadOnly = True
                J0178.Style.Add("background-color", "#FFFFC0")
                J0179.ReadOnly = True
                J0179.Style.Add("background-color", "#FFFFC0")
            End If

            J0178.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new browser window titled pTitle. The title
    ''' defaults to 印刷画面 when omitted.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String,
                          Optional ByVal pTitle As String = "印刷画面")

        Dim r As New Random

        ' The random key gives each registration its own script key, so several windows can be
        ' opened in one response. r.Next(99999) yields 0 to 99998, and 42 becomes "Key00042".
        Dim key As Integer = r.Next(99999)

        ' The window opens at the top-left corner, 900 by 750 pixels, with scrollbars and resizing
        ' enabled.
        Dim s As String = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & key.ToString("00000"), "<script type='text/javascript'>" & s & "</script>")

    End Sub

    ''' <summary>
    ''' Shows a browser alert with pMsg1 on the first line and pMsg2 on the second.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote characters are removed so pMsg2 fits inside
        ' the single-quoted alert literal. For example, "it's" followed by CR LF and "bad" becomes
        ' "itsbad".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")

        ' The key is always "Mess1", and ClientScript keeps only the first block registered with a
        ' given type and key. Only the first JMsgBox call in a response therefore reaches the
        ' browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
