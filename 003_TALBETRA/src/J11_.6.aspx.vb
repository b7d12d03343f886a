' Runs an ASP.NET page that edits one JISY12 row, chosen by year, prefecture number and insurer
' number with DIV 00, through many numeric input boxes. Gamen_Check normalizes and reformats a
' subset of those boxes and blocks the save on any bad value. The register button runs
' Data_Update, the ClsKousin J11更 step and Data_Set on one ODBC connection inside one transaction.
' Sql_Update_Set_01 builds an UPDATE guarded by the UPDCHK values held in gupdchk. A successful
' save clears the back button's OnClientClick, and the back button reads that to choose between a
' finishing step and a cancel step that may delete the row. Window_Open and JMsgBox emit client
' script for pop-up windows and alerts.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports TALBETRA.ClsCommon

Partial Public Class J11画
    Inherits System.Web.UI.Page



    ''' <summary>
    ''' Returns True only when every listed box holds a value Decimal.TryParse accepts after
    ''' full-width characters are narrowed. Each box is rewritten in place: valid ones are
    ''' reformatted and invalid ones are reset to 0. Boxes after a failure are still processed, so
    ''' the whole screen is normalized in one pass.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Dim msg As String = ""
        Dim abort As Boolean = False

        ' Stays Nothing unless abort is set, so the Focus call at the end is reached only when a
        ' control has been assigned.
        Dim errCtl As WebControls.TextBox = Nothing

        '縦計項目　単項目チェック--------ここから
        J0234.Text = StrConv(J0234.Text, VbStrConv.Narrow, 0) 'データチェック
        ' StrConv with Narrow turns full-width digits and punctuation into ASCII first, so
        ' "１２３４．５" becomes "1234.5" before parsing. TryParse also accepts group separators, so
        ' text this method formatted earlier, such as 1,234.50000, passes again.
        If Decimal.TryParse(J0234.Text, Nothing) <> True Then
            ' An empty or non-numeric entry is overwritten with 0 so the box holds a parseable
            ' value, while abort still blocks the save.
            J0234.Text = 0
            ' Only the first failure records errCtl; later failures leave it pointing at the
            ' earlier box, so focus goes to the first bad box in the order below.
            If Not abort Then
                abort = True
                errCtl = J0234
            End If
        Else
            ' Valid values get group separators and exactly five decimals, so 1234.5 becomes
            ' 1,234.50000; every box down to J0240 uses this same pattern.
            J0234.Text = String.Format("{0:#,###,##0.00000}", CDec(J0234.Text))
        End If

        J0235.Text = StrConv(J0235.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0235.Text, Nothing) <> True Then
            J0235.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0235
            End If
        Else
            J0235.Text = String.Format("{0:#,###,##0.00000}", CDec(J0235.Text))
        End If

        J0224.Text = StrConv(J0224.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0224.Text, Nothing) <> True Then
            J0224.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0224
            End If
        Else
            J0224.Text = String.Format("{0:#,###,##0.00000}", CDec(J0224.Text))
        End If

        J0229.Text = StrConv(J0229.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0229.Text, Nothing) <> True Then
            J0229.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0229
            End If
        Else
            J0229.Text = String.Format("{0:#,###,##0.00000}", CDec(J0229.Text))
        End If

        J0230.Text = StrConv(J0230.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0230.Text, Nothing) <> True Then
            J0230.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0230
            End If
        Else
            J0230.Text = String.Format("{0:#,###,##0.00000}", CDec(J0230.Text))
        End If

        J0233.Text = StrConv(J0233.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0233.Text, Nothing) <> True Then
            J0233.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0233
            End If
        Else
            J0233.Text = String.Format("{0:#,###,##0.00000}", CDec(J0233.Text))
        End If

        J0236.Text = StrConv(J0236.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0236.Text, Nothing) <> True Then
            J0236.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0236
            End If
        Else
            J0236.Text = String.Format("{0:#,###,##0.00000}", CDec(J0236.Text))
        End If

        J0237.Text = StrConv(J0237.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0237.Text, Nothing) <> True Then
            J0237.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0237
            End If
        Else
            J0237.Text = String.Format("{0:#,###,##0.00000}", CDec(J0237.Text))
        End If

        J0238.Text = StrConv(J0238.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0238.Text, Nothing) <> True Then
            J0238.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0238
            End If
        Else
            J0238.Text = String.Format("{0:#,###,##0.00000}", CDec(J0238.Text))
        End If


        J0807.Text = StrConv(J0807.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0807.Text, Nothing) <> True Then
            J0807.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0807
            End If
        Else
            J0807.Text = String.Format("{0:#,###,##0.00000}", CDec(J0807.Text))
        End If


        J0226.Text = StrConv(J0226.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0226.Text, Nothing) <> True Then
            J0226.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0226
            End If
        Else
            J0226.Text = String.Format("{0:#,###,##0.00000}", CDec(J0226.Text))
        End If

        J0228.Text = StrConv(J0228.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0228.Text, Nothing) <> True Then
            J0228.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0228
            End If
        Else
            J0228.Text = String.Format("{0:#,###,##0.00000}", CDec(J0228.Text))
        End If

        J0239.Text = StrConv(J0239.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0239.Text, Nothing) <> True Then
            J0239.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0239
            End If
        Else
            J0239.Text = String.Format("{0:#,###,##0.00000}", CDec(J0239.Text))
        End If

        J0801.Text = StrConv(J0801.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0801.Text, Nothing) <> True Then
            J0801.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0801
            End If
        Else
            J0801.Text = String.Format("{0:#,###,##0.00000}", CDec(J0801.Text))
        End If
        J0804.Text = StrConv(J0804.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0804.Text, Nothing) <> True Then
            J0804.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0804
            End If
        Else
            J0804.Text = String.Format("{0:#,###,##0.00000}", CDec(J0804.Text))
        End If

        J0240.Text = StrConv(J0240.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0240.Text, Nothing) <> True Then
            J0240.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0240
            End If
        Else
            J0240.Text = String.Format("{0:#,###,##0.00000}", CDec(J0240.Text))
        End If

        J0064.Text = StrConv(J0064.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0064.Text, Nothing) <> True Then
            J0064.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0064
            End If
        Else
            ' J0064 is shown as a whole number with separators, and the format rounds any
            ' fraction, so 1234567.6 is shown as 1,234,568.
            J0064.Text = String.Format("{0:###,###,###,##0}", CDec(J0064.Text))
        End If

        J0073.Text = StrConv(J0073.Text, VbStrConv.Narrow, 0) 'データチェック
        If Decimal.TryParse(J0073.Text, Nothing) <> True Then
            J0073.Text = 0
            If Not abort Then
                abort = True
                errCtl = J0073
            End If
        Else
            ' J0073 is shown with no separators or decimals, so 12.4 is shown as 12.
            J0073.Text = String.Format("{0:#0}", CDec(J0073.Text))
        End If

        ' Every box has been checked before this test, so one alert covers all bad entries and
        ' focus lands on the first of them.
        If abort Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errCtl.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function
    '***************************************************************************
    '　機能：Update文のSET区設定処理
    '　引数：なし
    '　戻値：Update文のSET区
    '***************************************************************************
    Private Function Sql_Update_Set_01() As String
        ' Each box is parsed with Decimal.Parse and written back with ToString, which drops the
        ' group separators Gamen_Check added, so 1,234.50000 goes into the SQL as 1234.50000. A
        ' box without numeric text makes Decimal.Parse throw before any SQL is returned.
        Dim sql As String

        sql = "UPDATE JISY12 SET "
        sql = sql & " J0902 =  " & Decimal.Parse(J0902.Text).ToString
        sql = sql & ",J0906 =  " & Decimal.Parse(J0906.Text).ToString
        sql = sql & ",J0901 =  " & Decimal.Parse(J0901.Text).ToString

        sql = sql & ",J0910 =  " & Decimal.Parse(J0910.Text).ToString
        sql = sql & ",J0912 =  " & Decimal.Parse(J0912.Text).ToString
        sql = sql & ",J0913 =  " & Decimal.Parse(J0913.Text).ToString
        sql = sql & ",J0914 =  " & Decimal.Parse(J0914.Text).ToString
        sql = sql & ",J0915 =  " & Decimal.Parse(J0915.Text).ToString
        sql = sql & ",J0916 =  " & Decimal.Parse(J0916.Text).ToString
        sql = sql & ",J0919 =  " & Decimal.Parse(J0919.Text).ToString

        sql = sql & ",J0903 =  " & Decimal.Parse(J0903.Text).ToString
        sql = sql & ",J0905 =  " & Decimal.Parse(J0905.Text).ToString
        sql = sql & ",J0917 =  " & Decimal.Parse(J0917.Text).ToString

        sql = sql & ",J0907 =  " & Decimal.Parse(J0907.Text).ToString
        sql = sql & ",J0911 =  " & Decimal.Parse(J0911.Text).ToString
        sql = sql & ",J0918 =  " & Decimal.Parse(J0918.Text).ToString

        sql = sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString

        sql = sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sql = sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString

        sql = sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sql = sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sql = sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString


        ' The boxes from here through J0240, plus J0064 and J0073 below, are the ones Gamen_Check
        ' normalizes; all the other boxes are read as they stand.
        sql = sql & ",J0234 =  " & Decimal.Parse(J0234.Text).ToString
        sql = sql & ",J0235 =  " & Decimal.Parse(J0235.Text).ToString
        sql = sql & ",J0224 =  " & Decimal.Parse(J0224.Text).ToString
        sql = sql & ",J0229 =  " & Decimal.Parse(J0229.Text).ToString
        sql = sql & ",J0230 =  " & Decimal.Parse(J0230.Text).ToString
        sql = sql & ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        sql = sql & ",J0236 =  " & Decimal.Parse(J0236.Text).ToString
        sql = sql & ",J0237 =  " & Decimal.Parse(J0237.Text).ToString
        sql = sql & ",J0238 =  " & Decimal.Parse(J0238.Text).ToString
        sql = sql & ",J0807 =  " & Decimal.Parse(J0807.Text).ToString
        sql = sql & ",J0226 =  " & Decimal.Parse(J0226.Text).ToString
        sql = sql & ",J0228 =  " & Decimal.Parse(J0228.Text).ToString
        sql = sql & ",J0239 =  " & Decimal.Parse(J0239.Text).ToString
        sql = sql & ",J0801 =  " & Decimal.Parse(J0801.Text).ToString
        sql = sql & ",J0804 =  " & Decimal.Parse(J0804.Text).ToString
        sql = sql & ",J0240 =  " & Decimal.Parse(J0240.Text).ToString
        sql = sql & ",J0371 =  " & Decimal.Parse(J0371.Text).ToString
        sql = sql & ",J0376 =  " & Decimal.Parse(J0376.Text).ToString
        sql = sql & ",J0377 =  " & Decimal.Parse(J0377.Text).ToString
        sql = sql & ",J0372 =  " & Decimal.Parse(J0372.Text).ToString
        sql = sql & ",J0361 =  " & Decimal.Parse(J0361.Text).ToString
        sql = sql & ",J0362 =  " & Decimal.Parse(J0362.Text).ToString
        sql = sql & ",J0351 =  " & Decimal.Parse(J0351.Text).ToString
        sql = sql & ",J0352 =  " & Decimal.Parse(J0352.Text).ToString
        sql = sql & ",J0341 =  " & Decimal.Parse(J0341.Text).ToString
        sql = sql & ",J0342 =  " & Decimal.Parse(J0342.Text).ToString
        sql = sql & ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        sql = sql & ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        sql = sql & ",J0291 =  " & Decimal.Parse(J0291.Text).ToString
        sql = sql & ",J0292 =  " & Decimal.Parse(J0292.Text).ToString
        sql = sql & ",J0281 =  " & Decimal.Parse(J0281.Text).ToString
        sql = sql & ",J0282 =  " & Decimal.Parse(J0282.Text).ToString
        sql = sql & ",J0271 =  " & Decimal.Parse(J0271.Text).ToString
        sql = sql & ",J0272 =  " & Decimal.Parse(J0272.Text).ToString
        sql = sql & ",J0261 =  " & Decimal.Parse(J0261.Text).ToString
        sql = sql & ",J0262 =  " & Decimal.Parse(J0262.Text).ToString
        sql = sql & ",J0251 =  " & Decimal.Parse(J0251.Text).ToString
        sql = sql & ",J0252 =  " & Decimal.Parse(J0252.Text).ToString
        sql = sql & ",J0241 =  " & Decimal.Parse(J0241.Text).ToString
        sql = sql & ",J0242 =  " & Decimal.Parse(J0242.Text).ToString

        sql = sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sql = sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sql = sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sql = sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sql = sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sql = sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sql = sql & ",J0601 =  " & Decimal.Parse(J0601.Text).ToString
        sql = sql & ",J0606 =  " & Decimal.Parse(J0606.Text).ToString
        sql = sql & ",J0607 =  " & Decimal.Parse(J0607.Text).ToString
        sql = sql & ",J0602 =  " & Decimal.Parse(J0602.Text).ToString
        sql = sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sql = sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sql = sql & ",J0065 =  " & Decimal.Parse(J0065.Text).ToString
        sql = sql & ",J0064 =  " & Decimal.Parse(J0064.Text).ToString
        sql = sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sql = sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sql = sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString

        sql = sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sql = sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sql = sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sql = sql & ",J0084 =  " & Decimal.Parse(J0084.Text).ToString
        sql = sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString

        ' The row receives gupdchk(0) as its new UPDCHK, while the WHERE clause below requires the
        ' stored value to equal gupdchk(1). The statement therefore matches no row whenever the
        ' stored UPDCHK differs from gupdchk(1).
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"

        ' Because of the HCD range filter, an insurer number outside 300 to 887 also yields an
        ' UPDATE that touches no row, even when the other keys match.
        Sql_Update_Set_01 = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ _
                               & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                               & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                               & " and  HCD between 300 and 887 " _
                               & " and  DIV = 00" _
                               & " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    ''' <summary>
    ''' Unlike the register button, this runs Data_Check with no Gamen_Check pass and no connection
    ''' or transaction opened here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
    ''' <summary>
    ''' Saves the screen: validation first, then Data_Update, the ClsKousin J11更 step and Data_Set,
    ''' all on one connection in one transaction so they commit or roll back together.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim dbcon As New OdbcDbIf

        ' Declared with upper bound 8, so it holds nine entries, matching the nine copied to and
        ' from gupdchk.
        Dim UPDCHK_BAK(8) As String
        ' Captured for the error log line and the alert title.
        Dim procName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'チェック
        If Gamen_Check() = False Then
            ' A failed check has already shown its alert and set focus, so no connection is opened
            ' and nothing is written.
            Exit Sub
        End If

        ' gupdchk must have at least nine entries. The copy is taken before Try, so the catch
        ' block can put these values back after a failed attempt.
        Array.Copy(gupdchk, UPDCHK_BAK, 9)

        Try
            dbcon.Connect("kokuho", "kokuho", "kokuho", -1)
            dbcon.BeginTransaction()

            Data_Update(dbcon)

            ' ClsKousin is given the same dbcon, so its work falls inside the open transaction.
            ' The year, prefecture and insurer keys are copied from this page before J11更 runs.
            Dim obj As New ClsKousin(dbcon)
            obj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            obj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            obj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            obj.J11更(0)

            Data_Set(dbcon)

            ' OnClientClick is cleared only after a successful commit, and the back button treats
            ' an empty value as a completed save. As an ASP.NET button property it is kept in view
            ' state, so the change survives to the next postback.
            dbcon.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' Restores gupdchk to the values saved before the attempt, then empties entry 0 and
            ' stores the array in session under UpdChk.
            Array.Copy(UPDCHK_BAK, gupdchk, 9)

            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk

            ' Rollback undoes Data_Update, the ClsKousin step and Data_Set together, since all of
            ' them ran in this transaction.
            dbcon.RollbackTransaction()

            Dim hostname As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line records the client address, browser name and version, user, page and
            ' method names, and the exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostname, browser, guserid, "J11画", procName, ex.Source, ex.Message))
            JMsgBox(procName, ex.Message)
        Finally
            ' Runs on both paths, so the connection is closed whether the save committed or rolled
            ' back.
            dbcon.Disconnect()
        End Try


    End Sub
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The PDF file name carries the four-digit year of gﾈﾝﾄﾞ, so each year opens its own file.
        Window_Open("PDF/J110000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' With gLock equal to 1 the page leaves at once. Response.Redirect with one argument ends
        ' the response, so neither the logging nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx") '遷移先のURLを指定
            Else
                Response.Redirect(gmenu) '遷移先のURLを指定
            End If
        End If
        ' An empty OnClientClick means a save was committed from this page; any other value takes
        ' the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            ' The keys are passed with two zeros and the same 300 to 887 range that bounds the
            ' UPDATE.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ,
                        CStr(HNM.Text), "実績報告", "入力処理　様式１１（１）", "")
        Else
            Dim dbcon As New OdbcDbIf

            Dim cmd As String
            ' Targets the DIV 00 row for these keys with no HCD range or UPDCHK condition, unlike
            ' the UPDATE.
            cmd = "Delete From JISY12 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00 ;"

            ' The delete runs only when the FLG32 lookup in 実績有無表 for the same year, prefecture
            ' and insurer returns 0. Otherwise the row is kept and only the cancel is logged.
            If cm.Refer2("実績有無表", "FLG32", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                dbcon.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The delete uses its own connection with no transaction. Finally closes and
                    ' disposes that connection even if the statement fails, and any exception
                    ' still propagates.
                    dbcon.ExecuteSql5(cmd, -1)
                Finally
                    dbcon.Disconnect()

                    dbcon.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ,
            CStr(HNM.Text), "実績報告", "入力処理　様式１１（１）（キャンセル）", "")
        End If

        ' Falls back to JMENU1.aspx when gmenu holds no return page.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx") '遷移先のURLを指定
            Exit Sub
        End If
        Response.Redirect(gmenu) '遷移先のURLを指定
    End Sub
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' A random key from 0 to 99998 keeps repeated calls in one request from sharing a key,
        ' because RegisterStartupScript ignores a second script under a type and key that are
        ' already registered. For example, 42 gives the key Key00042.
        Dim uid As Integer = rnd.Next(99999)
        ' The startup script runs as the page loads and opens pName in a scrollable, resizable 900
        ' by 750 window at the top-left corner, using pTitle as the window name.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & uid.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Quotes and line breaks are removed from pMsg2 because the message is placed inside a
    ''' single-quoted JavaScript string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージに使用できない文字を置換します。
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key Mess1 is fixed, only the first JMsgBox call in a request produces an
        ' alert. The backslash-n in the literal becomes a line break in JavaScript, which puts
        ' pMsg1 above pMsg2.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
