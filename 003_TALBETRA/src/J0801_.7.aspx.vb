' Code-behind for a data-entry page that saves one JISY091 row, keyed by gﾈﾝﾄﾞ, TCD and HCD, from
' numeric text boxes and ten flag check boxes. The save handler validates the screen, then runs
' Data_Update, ClsKousin.J0801更 and Data_Set inside one ODBC transaction. It commits and clears
' 戻るボタン.OnClientClick, or on failure rolls back, restores the gupdchk tokens and logs. The back
' handler uses that cleared property to choose between keeping the row and deleting it as a
' cancel, then redirects to the menu. Check-box handlers unlock paired fields, and two helpers
' emit client script for pop-up windows and alerts.
Imports System.Reflection
Imports TALBETRA.cm
Imports TALBETRA.pm

Partial Public Class J0801画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one UPDATE statement for JISY091 by concatenating the values read from the page
    ''' controls. UPDCHK is used as a version token: the row is matched only while it still holds
    ''' gupdchk(1), and the statement writes gupdchk(0) into it.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim retStr As String

        retStr = "UPDATE JISY091 SET "

        ' Each text box goes through decimal.Parse, so only numeric text reaches the SQL. Empty or
        ' non-numeric text throws FormatException before any SQL is built. Thousands separators
        ' are accepted, so "1,000" is written as 1000.
        retStr += " J0001 =  " & decimal.Parse(J0001.Text).ToString
        retStr += ",J0011 =  " & decimal.Parse(J0011.Text).ToString
        retStr += ",J0012 =  " & decimal.Parse(J0012.Text).ToString
        retStr += ",J0013 =  " & decimal.Parse(J0013.Text).ToString
        retStr += ",J0015 =  " & decimal.Parse(J0015.Text).ToString
        retStr += ",J0016 =  " & decimal.Parse(J0016.Text).ToString
        retStr += ",J0017 =  " & decimal.Parse(J0017.Text).ToString
        retStr += ",J0018 =  " & decimal.Parse(J0018.Text).ToString
        retStr += ",J0019 =  " & decimal.Parse(J0019.Text).ToString
        retStr += ",J0021 =  " & decimal.Parse(J0021.Text).ToString
        retStr += ",J0022 =  " & decimal.Parse(J0022.Text).ToString
        retStr += ",J0023 =  " & decimal.Parse(J0023.Text).ToString
        retStr += ",J0025 =  " & decimal.Parse(J0025.Text).ToString
        retStr += ",J0026 =  " & decimal.Parse(J0026.Text).ToString
        retStr += ",J0027 =  " & decimal.Parse(J0027.Text).ToString
        retStr += ",J0028 =  " & decimal.Parse(J0028.Text).ToString
        retStr += ",J0029 =  " & decimal.Parse(J0029.Text).ToString
        retStr += ",J0031 =  " & decimal.Parse(J0031.Text).ToString
        retStr += ",J0032 =  " & decimal.Parse(J0032.Text).ToString
        retStr += ",J0033 =  " & decimal.Parse(J0033.Text).ToString
        retStr += ",J0035 =  " & decimal.Parse(J0035.Text).ToString
        retStr += ",J0036 =  " & decimal.Parse(J0036.Text).ToString
        retStr += ",J0037 =  " & decimal.Parse(J0037.Text).ToString
        retStr += ",J0038 =  " & decimal.Parse(J0038.Text).ToString
        retStr += ",J0039 =  " & decimal.Parse(J0039.Text).ToString
        retStr += ",J0041 =  " & decimal.Parse(J0041.Text).ToString
        retStr += ",J0042 =  " & decimal.Parse(J0042.Text).ToString
        retStr += ",J0043 =  " & decimal.Parse(J0043.Text).ToString
        retStr += ",J0045 =  " & decimal.Parse(J0045.Text).ToString
        retStr += ",J0046 =  " & decimal.Parse(J0046.Text).ToString
        retStr += ",J0047 =  " & decimal.Parse(J0047.Text).ToString
        retStr += ",J0048 =  " & decimal.Parse(J0048.Text).ToString
        retStr += ",J0049 =  " & decimal.Parse(J0049.Text).ToString
        retStr += ",J0051 =  " & decimal.Parse(J0051.Text).ToString
        retStr += ",J0052 =  " & decimal.Parse(J0052.Text).ToString
        retStr += ",J0053 =  " & decimal.Parse(J0053.Text).ToString
        retStr += ",J0055 =  " & decimal.Parse(J0055.Text).ToString
        retStr += ",J0056 =  " & decimal.Parse(J0056.Text).ToString
        retStr += ",J0057 =  " & decimal.Parse(J0057.Text).ToString
        retStr += ",J0058 =  " & decimal.Parse(J0058.Text).ToString
        retStr += ",J0059 =  " & decimal.Parse(J0059.Text).ToString
        retStr += ",J0061 =  " & decimal.Parse(J0061.Text).ToString
        retStr += ",J0062 =  " & decimal.Parse(J0062.Text).ToString
        retStr += ",J0071 =  " & decimal.Parse(J0071.Text).ToString
        retStr += ",J0072 =  " & decimal.Parse(J0072.Text).ToString
        retStr += ",J0073 =  " & decimal.Parse(J0073.Text).ToString
        retStr += ",J0075 =  " & decimal.Parse(J0075.Text).ToString
        retStr += ",J0076 =  " & decimal.Parse(J0076.Text).ToString
        retStr += ",J0078 =  " & decimal.Parse(J0078.Text).ToString
        retStr += ",J0079 =  " & decimal.Parse(J0079.Text).ToString
        retStr += ",J0081 =  " & decimal.Parse(J0081.Text).ToString
        retStr += ",J0082 =  " & decimal.Parse(J0082.Text).ToString
        retStr += ",J0083 =  " & decimal.Parse(J0083.Text).ToString
        retStr += ",J0085 =  " & decimal.Parse(J0085.Text).ToString
        retStr += ",J0086 =  " & decimal.Parse(J0086.Text).ToString
        retStr += ",J0088 =  " & decimal.Parse(J0088.Text).ToString
        retStr += ",J0089 =  " & decimal.Parse(J0089.Text).ToString
        retStr += ",J0091 =  " & decimal.Parse(J0091.Text).ToString
        retStr += ",J0092 =  " & decimal.Parse(J0092.Text).ToString
        retStr += ",J0093 =  " & decimal.Parse(J0093.Text).ToString
        retStr += ",J0095 =  " & decimal.Parse(J0095.Text).ToString
        retStr += ",J0096 =  " & decimal.Parse(J0096.Text).ToString
        retStr += ",J0098 =  " & decimal.Parse(J0098.Text).ToString
        retStr += ",J0099 =  " & decimal.Parse(J0099.Text).ToString
        retStr += ",J0101 =  " & decimal.Parse(J0101.Text).ToString
        retStr += ",J0102 =  " & decimal.Parse(J0102.Text).ToString
        retStr += ",J0103 =  " & decimal.Parse(J0103.Text).ToString
        retStr += ",J0105 =  " & decimal.Parse(J0105.Text).ToString
        retStr += ",J0106 =  " & decimal.Parse(J0106.Text).ToString
        retStr += ",J0108 =  " & decimal.Parse(J0108.Text).ToString
        retStr += ",J0109 =  " & decimal.Parse(J0109.Text).ToString
        retStr += ",J0111 =  " & decimal.Parse(J0111.Text).ToString
        retStr += ",J0112 =  " & decimal.Parse(J0112.Text).ToString
        retStr += ",J0113 =  " & decimal.Parse(J0113.Text).ToString
        retStr += ",J0115 =  " & decimal.Parse(J0115.Text).ToString
        retStr += ",J0116 =  " & decimal.Parse(J0116.Text).ToString
        retStr += ",J0118 =  " & decimal.Parse(J0118.Text).ToString
        retStr += ",J0119 =  " & decimal.Parse(J0119.Text).ToString
        retStr += ",J0121 =  " & decimal.Parse(J0121.Text).ToString
        retStr += ",J0122 =  " & decimal.Parse(J0122.Text).ToString
        retStr += ",J0131 =  " & decimal.Parse(J0131.Text).ToString
        retStr += ",J0132 =  " & decimal.Parse(J0132.Text).ToString
        retStr += ",J0133 =  " & decimal.Parse(J0133.Text).ToString
        retStr += ",J0135 =  " & decimal.Parse(J0135.Text).ToString
        retStr += ",J0136 =  " & decimal.Parse(J0136.Text).ToString
        retStr += ",J0137 =  " & decimal.Parse(J0137.Text).ToString
        retStr += ",J0138 =  " & decimal.Parse(J0138.Text).ToString
        retStr += ",J0139 =  " & decimal.Parse(J0139.Text).ToString
        retStr += ",J0141 =  " & decimal.Parse(J0141.Text).ToString
        retStr += ",J0142 =  " & decimal.Parse(J0142.Text).ToString
        retStr += ",J0143 =  " & decimal.Parse(J0143.Text).ToString
        retStr += ",J0145 =  " & decimal.Parse(J0145.Text).ToString
        retStr += ",J0146 =  " & decimal.Parse(J0146.Text).ToString
        retStr += ",J0147 =  " & decimal.Parse(J0147.Text).ToString
        retStr += ",J0148 =  " & decimal.Parse(J0148.Text).ToString
        retStr += ",J0149 =  " & decimal.Parse(J0149.Text).ToString
        retStr += ",J0151 =  " & decimal.Parse(J0151.Text).ToString
        retStr += ",J0152 =  " & decimal.Parse(J0152.Text).ToString
        retStr += ",J0161 =  " & decimal.Parse(J0161.Text).ToString
        retStr += ",J0162 =  " & decimal.Parse(J0162.Text).ToString
        retStr += ",J0163 =  " & decimal.Parse(J0163.Text).ToString
        retStr += ",J0165 =  " & decimal.Parse(J0165.Text).ToString
        retStr += ",J0166 =  " & decimal.Parse(J0166.Text).ToString
        retStr += ",J0167 =  " & decimal.Parse(J0167.Text).ToString
        retStr += ",J0168 =  " & decimal.Parse(J0168.Text).ToString
        retStr += ",J0169 =  " & decimal.Parse(J0169.Text).ToString
        retStr += ",J0171 =  " & decimal.Parse(J0171.Text).ToString
        retStr += ",J0172 =  " & decimal.Parse(J0172.Text).ToString
        retStr += ",J0173 =  " & decimal.Parse(J0173.Text).ToString
        retStr += ",J0175 =  " & decimal.Parse(J0175.Text).ToString
        retStr += ",J0176 =  " & decimal.Parse(J0176.Text).ToString
        retStr += ",J0177 =  " & decimal.Parse(J0177.Text).ToString
        retStr += ",J0178 =  " & decimal.Parse(J0178.Text).ToString
        retStr += ",J0179 =  " & decimal.Parse(J0179.Text).ToString
        retStr += ",J0181 =  " & decimal.Parse(J0181.Text).ToString
        retStr += ",J0182 =  " & decimal.Parse(J0182.Text).ToString
        retStr += ",J0191 =  " & decimal.Parse(J0191.Text).ToString
        retStr += ",J0192 =  " & decimal.Parse(J0192.Text).ToString
        retStr += ",J0193 =  " & decimal.Parse(J0193.Text).ToString

        ' Each check box becomes 1 when ticked and 0 otherwise. These are the same ten boxes whose
        ' state 入力_CheckedChanged uses to unlock field pairs.
        retStr += ",入力フラグ01 = " & If(入力01.Checked, 1, 0)
        retStr += ",入力フラグ02 = " & If(入力02.Checked, 1, 0)
        retStr += ",入力フラグ03 = " & If(入力03.Checked, 1, 0)
        retStr += ",入力フラグ04 = " & If(入力04.Checked, 1, 0)
        retStr += ",入力フラグ05 = " & If(入力05.Checked, 1, 0)
        retStr += ",入力フラグ06 = " & If(入力06.Checked, 1, 0)
        retStr += ",入力フラグ07 = " & If(入力07.Checked, 1, 0)
        retStr += ",入力フラグ08 = " & If(入力08.Checked, 1, 0)
        retStr += ",入力フラグ09 = " & If(入力09.Checked, 1, 0)
        retStr += ",入力フラグ10 = " & If(入力10.Checked, 1, 0)


        ' The new token is written with the update. Later saves must then present this value as
        ' their expected token.
        retStr += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The HCD range is part of the match. A record whose HCD lies outside 300 to 887, for
        ' example 100, is left untouched by this statement.
        retStr += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887"
        ' If another save has already replaced UPDCHK, this condition matches no row and nothing
        ' is changed.
        retStr += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return retStr
    End Function
    ''' <summary>
    ''' Runs the data check alone, with no database write or transaction.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
    ''' <summary>
    ''' Saves the screen: validate, then update, recalculate and reload inside one transaction, and
    ''' commit only if every step succeeds.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        ' Keeps copies of the three gupdchk tokens so the catch block can put them back after a
        ' failed save.
        Dim upddata() As String = {String.Empty, String.Empty, String.Empty}
        Dim pFncNm = MethodBase.GetCurrentMethod().Name

        ' Stops before any connection is opened when the screen check fails.
        If Gamen_Check() = False Then Exit Sub


        upddata(0) = gupdchk(0)
        upddata(1) = gupdchk(1)
        upddata(2) = gupdchk(2)

        Try

            ' The connect call is inside the Try, so a failed connection also goes through the
            ' rollback, logging and Disconnect path.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            odbc.BeginTransaction()

            ' The row update runs first, so the steps that follow work on data that already holds
            ' the entered values.
            Call Data_Update(odbc)

            ' Clearing 戻るボタン.OnClientClick after the commit marks the record as saved. Leaving through
            ' 戻るボタン then takes the kept path instead of the cancel delete.
            Dim cls As New ClsKousin(odbc) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            ' Runs the ClsKousin step for this year, TCD and HCD on the same connection, so its
            ' work joins the open transaction.
            cls.J0801更(0)

            ' Reloads the screen from the database before the commit, within the same transaction.
            Call Data_Set(odbc)

            ' The commit comes before 戻るボタン.OnClientClick is cleared, so a failed save leaves that
            ' property set.
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' Clears gupdchk(0) and puts back gupdchk(1) and gupdchk(2) from the copies taken
            ' before the save. A retry then starts from the state that existed before this
            ' attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = upddata(1)
            gupdchk(2) = upddata(2)
            ' Writes the restored token array back to the session, so the next request sees it.
            Session("UpdChk") = gupdchk

            odbc.RollbackTransaction()

            ' Logs the client address, browser name and version, user, page, method and exception
            ' text, then shows the exception message as an alert.
            Dim ipadd As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brows As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, ipadd, brows, guserid, "J0801画", pFncNm, ex.Source, ex.Message))
            JMsgBox(pFncNm, ex.Message)
        Finally
            ' Runs after both success and failure, so the connection is released either way.
            odbc.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the specification PDF for the year part of gﾈﾝﾄﾞ; a gﾈﾝﾄﾞ in year Y opens
    ''' PDF/J080100_Y.pdf in a window titled 計算式表示.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Call Window_Open("PDF/J080100_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page. If the row was saved here, it runs ClsJan.JS画 and logs a normal exit.
    ''' Otherwise it deletes the row, subject to the 実績有無表 check, and logs a cancel. Both paths end
    ''' with a redirect to the menu.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so when gLock is 1 the page leaves at once
        ' without the JS画 call, the delete or any log entry.
        If pm.gLock = 1 Then

            ' An empty gmenu falls back to JMENU1.aspx, the same rule used at the end of this
            ' method.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' An empty OnClientClick means the commit in 登録ボタン_Click has succeeded.
        If 戻るボタン.OnClientClick = "" Then

            Dim cls As New ClsJan
            ' Passes the year, TCD and HCD with the same HCD range of 300 to 887 used by the
            ' update's WHERE clause.
            Call cls.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－１", "")


        Else


            Dim odbc As New OdbcDbIf

            ' The delete matches on year, TCD and HCD only, without the UPDCHK token or the HCD
            ' range.
            Dim sql As String = "Delete From JISY091 " & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            'いづれかの旧テーブルにデータが無ければ削除
            If Refer2("実績有無表", "FLG21", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connects only when the delete will run. This delete is a single statement with
                ' no transaction.
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)

                Try
                    ' The Finally disconnects and disposes the connection even when the delete
                    ' throws. The exception still propagates, so the log and redirect below are
                    ' skipped.
                    odbc.ExecuteSql5(sql, -1)

                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If

            ' The cancel is logged whether or not the delete ran.
            Call Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－１（キャンセル）", "")

        End If


        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for all ten check boxes. Each box unlocks one pair of fields: 01 J0018/J0019,
    ''' 02 J0038/J0039, and so on up to 10 J0178/J0179.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力01.CheckedChanged, 入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged, 入力05.CheckedChanged, _
        入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力10.CheckedChanged


        ' Matches the sender's control ID late-bound. An ID not listed falls through and changes
        ' nothing.
        Select Case sender.id
            Case "入力01"

                ' Ticked makes both fields editable with a white background; unticked makes them
                ' read-only with a pale-yellow background.
                If 入力01.Checked = True Then
                    J0018.ReadOnly = False
                    J0018.Style.Add("background-color", "#FFFFFF")
                    J0019.ReadOnly = False
                    J0019.Style.Add("background-color", "#FFFFFF")
                Else
                    J0018.ReadOnly = True
                    J0018.Style.Add("background-color", "#FFFFC0")
                    J0019.ReadOnly = True
                    J0019.Style.Add("background-color", "#FFFFC0")
                End If
                ' Focus goes to the first field of the pair whether the box was ticked or cleared.
                J0018.Focus()
            Case "入力02"
                If 入力02.Checked = True Then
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
            Case "入力03"
                If 入力03.Checked = True Then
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
            Case "入力04"
                If 入力04.Checked = True Then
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
            Case "入力05"
                If 入力05.Checked = True Then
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
            Case "入力06"
                If 入力06.Checked = True Then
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
            Case "入力07"
                If 入力07.Checked = True Then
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
            Case "入力08"
                If 入力08.Checked = True Then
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
            Case "入力09"
                If 入力09.Checked = True Then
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
            Case "入力10"
                If 入力10.Checked = True Then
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
        End Select

    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window by registering a startup script that calls window.open.
    ''' pTitle becomes the window name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim str_script As String
        Dim rnd As New Random
        ' A random key from 0 to 99998, formatted to five digits as in Key00042, gives each call
        ' its own key. RegisterStartupScript skips a second script registered under the same type
        ' and key, so a fixed key would drop later calls.
        Dim key As Integer = rnd.Next(99999)

        ' The window opens at the top-left corner, sized 900 by 750, with scrollbars and resizing
        ' allowed.
        str_script = "<script type='text/javascript'>" _
                   & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" _
                   & "</script>"

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & key.ToString("00000"), str_script)

    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines in a browser alert, registered as a script block for this
    ''' response.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim str_script As String

        ' pMsg2 is placed inside a single-quoted JavaScript string, so line breaks and quote marks
        ' are removed to keep the script valid.
        pMsg2 = pMsg2.Replace(vbCr, "")     'データベースのメッセージ中に改行が含まれている場合はキャンセル
        pMsg2 = pMsg2.Replace(vbLf, "")     'データベースのメッセージ中に改行が含まれている場合はキャンセル
        pMsg2 = pMsg2.Replace("'", "")      'データベースのメッセージ中に'マークが含まれている場合はキャンセル
        pMsg2 = pMsg2.Replace("""", "")     'データベースのメッセージ中に”マークが含まれている場合はキャンセル

        ' The VB string holds a backslash followed by n, which JavaScript reads as a newline, so
        ' the title and the message appear on separate lines.
        str_script = "<script type='text/javascript'>" _
                   & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " _
                   & "</script>"

        ' The key is always Mess1, so only the first JMsgBox call in a request shows. Later calls
        ' in the same request are ignored by RegisterClientScriptBlock.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", str_script)

    End Sub

End Class
