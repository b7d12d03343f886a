' Code-behind for a Web Forms entry page that checks a set of numeric text boxes, saves the page's
' data inside one ODBC transaction, and handles leaving the page. The register button runs
' Gamen_Check first and opens the connection only when every checked box parsed. It then calls
' Data_Update, ClsKousin.J05更 and Data_Set, in that order, on the same connection before
' committing. The values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ select the JISY06 row in every
' statement, and the gupdchk array carries the update-check stamps between requests. A successful
' registration clears the back button's OnClientClick, and the back handler reads that property to
' choose between the saved path and the cancel path, which may delete the row.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J05画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalises and validates twenty amount boxes in a fixed order, rewriting each box in place
    ''' so the user sees the corrected text. It returns True only when every box parsed. Otherwise
    ''' it shows one alert, focuses the first box that failed and returns False, leaving each bad
    ''' box set to 0.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' The function name doubles as the return value, so the result stays False unless the
        ' final check succeeds.
        Gamen_Check = False


        ' bRet turns True at the first failure and stays True. FocusTbox keeps that first failing
        ' box, because later failures skip the assignment.
        Dim bRet As Boolean = False
        Dim FocusTbox As TextBox = Nothing

        '項番０７１
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        ' StrConv with Narrow on the previous line turns full-width digits and signs into
        ' half-width ones so that TryParse can read them. TryParse with its default number style
        ' accepts group separators, so a value already shown as 1,234 from an earlier postback
        ' passes again.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            ' An unparseable entry, including an empty box, is replaced with 0, so a later
            ' Decimal.Parse of this box cannot fail.
            J0071.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0071
            End If
        Else
            ' Valid input is redisplayed with group separators and no decimal places. For example,
            ' 1234567 becomes 1,234,567, and 0 stays 0 because the last placeholder is a zero. A
            ' fractional value is shown rounded to a whole number.
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '項番０７６
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '項番０８１
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0081.Text, Nothing) Then
            J0081.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If
        '項番０８６
        J0086.Text = StrConv(J0086.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0086.Text, Nothing) Then
            J0086.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0086
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If
        '項番０９１
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '項番０９６
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '項番１０１
        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        '項番１０６
        J0106.Text = StrConv(J0106.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0106.Text, Nothing) Then
            J0106.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0106
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If
        '項番１７１
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        ' The same convert, check and reformat steps repeat for each remaining box, and the order
        ' of these blocks decides which failing box receives focus.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        '項番１７４
        J0174.Text = StrConv(J0174.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0174.Text, Nothing) Then
            J0174.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0174
            End If
        Else
            J0174.Text = String.Format("{0:###,###,###,##0}", CDec(J0174.Text))
        End If
        '項番１７５
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        '項番１８１
        J0181.Text = StrConv(J0181.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0181.Text, Nothing) Then
            J0181.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0181
            End If
        Else
            J0181.Text = String.Format("{0:###,###,###,##0}", CDec(J0181.Text))
        End If
        '項番１８４
        J0184.Text = StrConv(J0184.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0184.Text, Nothing) Then
            J0184.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0184
            End If
        Else
            J0184.Text = String.Format("{0:###,###,###,##0}", CDec(J0184.Text))
        End If
        '項番１８５
        J0185.Text = StrConv(J0185.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0185.Text, Nothing) Then
            J0185.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0185
            End If
        Else
            J0185.Text = String.Format("{0:###,###,###,##0}", CDec(J0185.Text))
        End If
        '項番１９１
        J0191.Text = StrConv(J0191.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0191.Text, Nothing) Then
            J0191.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0191
            End If
        Else
            J0191.Text = String.Format("{0:###,###,###,##0}", CDec(J0191.Text))
        End If
        '項番１９４
        J0194.Text = StrConv(J0194.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0194.Text, Nothing) Then
            J0194.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0194
            End If
        Else
            J0194.Text = String.Format("{0:###,###,###,##0}", CDec(J0194.Text))
        End If
        '項番１９５
        J0195.Text = StrConv(J0195.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0195.Text, Nothing) Then
            J0195.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0195
            End If
        Else
            J0195.Text = String.Format("{0:###,###,###,##0}", CDec(J0195.Text))
        End If
        '項番２０１
        J0201.Text = StrConv(J0201.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0201.Text, Nothing) Then
            J0201.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0201
            End If
        Else
            J0201.Text = String.Format("{0:###,###,###,##0}", CDec(J0201.Text))
        End If
        '項番２０４
        J0204.Text = StrConv(J0204.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0204.Text, Nothing) Then
            J0204.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0204
            End If
        Else
            J0204.Text = String.Format("{0:###,###,###,##0}", CDec(J0204.Text))
        End If
        '項番２０５
        J0205.Text = StrConv(J0205.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0205.Text, Nothing) Then
            J0205.Text = 0
            If bRet = False Then
                bRet = True
                FocusTbox = J0205
            End If
        Else
            J0205.Text = String.Format("{0:###,###,###,##0}", CDec(J0205.Text))
        End If

        ' Only one alert is raised however many boxes failed, and focus goes to the first failing
        ' box in the order above.
        If bRet = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusTbox.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If


    End Function

    ''' <summary>
    ''' Builds a single UPDATE statement for JISY06 from the page's amount boxes. Decimal.Parse
    ''' followed by ToString strips the group separators that Gamen_Check added, so 1,234 is written
    ''' as 1234. Any box whose text does not parse makes Decimal.Parse throw before the statement is
    ''' returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim StrSQL As String = "UPDATE JISY06 SET "
        StrSQL = StrSQL & " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        StrSQL = StrSQL & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        StrSQL = StrSQL & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        StrSQL = StrSQL & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        StrSQL = StrSQL & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        StrSQL = StrSQL & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        StrSQL = StrSQL & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        StrSQL = StrSQL & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        StrSQL = StrSQL & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        StrSQL = StrSQL & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        StrSQL = StrSQL & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        StrSQL = StrSQL & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        StrSQL = StrSQL & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        StrSQL = StrSQL & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        StrSQL = StrSQL & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        StrSQL = StrSQL & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        StrSQL = StrSQL & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        StrSQL = StrSQL & ",J0066 =  " & Decimal.Parse(J0066.Text).ToString
        StrSQL = StrSQL & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        StrSQL = StrSQL & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        StrSQL = StrSQL & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        StrSQL = StrSQL & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        StrSQL = StrSQL & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        StrSQL = StrSQL & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        StrSQL = StrSQL & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        StrSQL = StrSQL & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        StrSQL = StrSQL & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        StrSQL = StrSQL & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        StrSQL = StrSQL & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        StrSQL = StrSQL & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        StrSQL = StrSQL & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        StrSQL = StrSQL & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        StrSQL = StrSQL & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        StrSQL = StrSQL & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        StrSQL = StrSQL & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        StrSQL = StrSQL & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        StrSQL = StrSQL & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        StrSQL = StrSQL & ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        StrSQL = StrSQL & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        StrSQL = StrSQL & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        StrSQL = StrSQL & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        StrSQL = StrSQL & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        StrSQL = StrSQL & ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        StrSQL = StrSQL & ",J0125 =  " & Decimal.Parse(J0125.Text).ToString
        StrSQL = StrSQL & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        StrSQL = StrSQL & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        StrSQL = StrSQL & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        StrSQL = StrSQL & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        StrSQL = StrSQL & ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        StrSQL = StrSQL & ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        StrSQL = StrSQL & ",J0155 =  " & Decimal.Parse(J0155.Text).ToString
        StrSQL = StrSQL & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        StrSQL = StrSQL & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        StrSQL = StrSQL & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        StrSQL = StrSQL & ",J0164 =  " & Decimal.Parse(J0164.Text).ToString
        StrSQL = StrSQL & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        StrSQL = StrSQL & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        StrSQL = StrSQL & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        StrSQL = StrSQL & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        StrSQL = StrSQL & ",J0174 =  " & Decimal.Parse(J0174.Text).ToString
        StrSQL = StrSQL & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        StrSQL = StrSQL & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        StrSQL = StrSQL & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        StrSQL = StrSQL & ",J0183 =  " & Decimal.Parse(J0183.Text).ToString
        StrSQL = StrSQL & ",J0184 =  " & Decimal.Parse(J0184.Text).ToString
        StrSQL = StrSQL & ",J0185 =  " & Decimal.Parse(J0185.Text).ToString
        StrSQL = StrSQL & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        StrSQL = StrSQL & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        StrSQL = StrSQL & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        StrSQL = StrSQL & ",J0194 =  " & Decimal.Parse(J0194.Text).ToString
        StrSQL = StrSQL & ",J0195 =  " & Decimal.Parse(J0195.Text).ToString
        StrSQL = StrSQL & ",J0201 =  " & Decimal.Parse(J0201.Text).ToString
        StrSQL = StrSQL & ",J0202 =  " & Decimal.Parse(J0202.Text).ToString
        StrSQL = StrSQL & ",J0203 =  " & Decimal.Parse(J0203.Text).ToString
        StrSQL = StrSQL & ",J0204 =  " & Decimal.Parse(J0204.Text).ToString
        StrSQL = StrSQL & ",J0205 =  " & Decimal.Parse(J0205.Text).ToString
        ' The row is stamped with the new check value gupdchk(0). The WHERE clause below requires
        ' the stored UPDCHK to still equal gupdchk(1), so the statement changes nothing if another
        ' save changed the stamp first.
        StrSQL = StrSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key combines year, TCD and HCD, and further limits HCD to 1 through 299 and DIV to
        ' 0, so a row outside those ranges is never updated.
        StrSQL = StrSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 299 " & " and  DIV = 00"
        StrSQL = StrSQL & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return StrSQL
    End Function

    ''' <summary>
    ''' Runs Data_Check only, and nothing is saved from this button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the page. Validation runs before any connection is made, so a failed check leaves the
    ''' database untouched and only shows the alert from Gamen_Check.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim Odbc As OdbcDbIf = New OdbcDbIf
        Dim BaseGupdchk() As String = {String.Empty, String.Empty, String.Empty}
        ' MeS holds this handler's own name, which is used as the alert title and in the error
        ' log.
        Dim MeS As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        If Gamen_Check() = True Then

            ' The three update-check stamps are copied before the transaction so that the catch
            ' block can restore the values that were current before this attempt.
            BaseGupdchk(0) = gupdchk(0)
            BaseGupdchk(1) = gupdchk(1)
            BaseGupdchk(2) = gupdchk(2)

            Try

                '更新できるか確認
                Odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

                'トランザクションスタート
                Odbc.BeginTransaction()

                'データUPDATE
                Data_Update(Odbc)
                ' ClsKousin receives the same open connection, so its work joins the transaction
                ' started above and is rolled back with it. The three key values must be copied in
                ' before J05更 is called.
                Dim pK As New ClsKousin(Odbc)
                pK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pK.J05更(0)
                Data_Set(Odbc)

                'トランザクションコミット
                Odbc.CommitTransaction()
                戻るボタン.OnClientClick = ""
                ' Clearing the back button's OnClientClick just before this marks the page as
                ' saved, and the back handler checks for that empty value to skip the cancel-time
                ' delete.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception

                '更新チェック用にグローバル項目に前回の情報を設定
                gupdchk(0) = String.Empty
                ' The new stamp is discarded and the previous ones are restored. They are then
                ' written back to Session under UpdChk, so the next attempt compares against the
                ' stamps that were in force before this failed save.
                gupdchk(1) = BaseGupdchk(1)
                gupdchk(2) = BaseGupdchk(2)
                Session("UpdChk") = gupdchk

                ' Rolling back undoes Data_Update, the ClsKousin step and Data_Set together.
                Odbc.RollbackTransaction()

                ' The error log line records the client address, browser name plus version, user
                ' id, page, method, exception source and message. The same message is then shown
                ' in an alert.
                Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
                Dim DeviceKind As String = Request.Browser.Browser + Request.Browser.Version

                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, DeviceKind, guserid, "J05画", MeS, ex.Source, ex.Message))
                JMsgBox(MeS, ex.Message)

            Finally
                ' Disconnect runs on both success and failure.
                Odbc.Disconnect()
            End Try

        End If


    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The specification PDF is chosen by the four-digit year of gﾈﾝﾄﾞ, formatted with yyyy,
        ' and opened in a new window named by the second argument.
        Window_Open("PDF/J050000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page for gmenu, or for JMENU1.aspx when gmenu is empty. Before leaving, it either
    ''' records the saved data or, on the cancel path, may delete the JISY06 row.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim pJan As ClsJan

        ' When pm.gLock is 1 the page redirects at once. Response.Redirect with one argument ends
        ' the response, so neither the logging nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a registration succeeded, so the saved path calls
        ' ClsJan.JS画 and logs a normal exit.
        If 戻るボタン.OnClientClick = "" Then
            pJan = New ClsJan
            pJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５", "")
        Else
            Dim Odbc As New OdbcDbIf
            Dim StrSql As String = ""
            ' The cancel path targets the row with DIV 0 for the current year, TCD and HCD,
            ' without the HCD range that the update uses.
            StrSql = "Delete From JISY06 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 0 " & " And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ";"
            ' The delete runs only when FLG07 for the same year, TCD and HCD in 実績有無表 is 0, and
            ' any other value keeps the row.
            Dim wFLG07 As Decimal = cm.Refer2("実績有無表", "FLG07", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), "")

            If wFLG07 = 0 Then      '０の場合にデータ抹消
                Odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' Try begins after Connect, so the Finally disconnects and disposes only once a
                ' connection has been opened.
                Try
                    Odbc.ExecuteSql5(StrSql, -1)
                Finally
                    Odbc.Disconnect()
                    Odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５（キャンセル）", "")
        End If
        ' Both paths end in the same redirect, which also ends processing of this request.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a sized, scrollable, resizable window. pTitle
    ''' is passed as the window name, so opening again with the same title reuses that window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim m_key As New Random
        ' Random.Next(99999) gives 0 through 99998, padded to five digits. A fresh key lets more
        ' than one window script be registered, because a second registration with an existing
        ' type and key is ignored.
        Dim wkey As Integer = m_key.Next(99999)   'キーを変える
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wkey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert whose first line is pMsg1 and whose second line is pMsg2, joined by the \n
    ''' escape inside the script string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Line breaks and both quote characters are removed from pMsg2, because any of them would
        ' end or break the single-quoted script string, for example an exception message
        ' containing an apostrophe.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The block key Mess1 is fixed, so only the first alert registered in a request is
        ' rendered, and later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub


End Class
