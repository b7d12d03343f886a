' Code-behind for a web page that edits one JISY08K7 row, keyed by the NENDO date, the TCD and HCD
' integers and the KBN code held in the page fields. The register button runs Gamen_Check first.
' If it passes, one ODBC transaction runs Data_Update, ClsKousin.J070311更 and Data_Set before
' committing. If anything fails, it rolls back and restores the gupdchk tokens in
' Session("UpdChk"). Sql_Update_Set_01 builds an UPDATE from the numeric text boxes, guarded by
' the UPDCHK token. The back button treats an empty 戻るボタン.OnClientClick as proof of a save: it
' either logs the save or, for an unsaved row, may delete it, and then redirects to gmenu.
Partial Public Class J070311画
    Inherits System.Web.UI.Page

    '共通クラス
    Dim guserid As String
    ''' <summary>
    ''' Integer key values spliced directly into the WHERE clauses of both the update and the
    ''' delete, as TCD and HCD respectively.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Concatenating this Date with &amp; converts it through the current culture's default date
    ''' format, so the NENDO literal in the SQL depends on server culture; only the PDF path uses an
    ''' explicit "yyyy" format.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target for the back button; an empty string sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String
    ''' <summary>
    ''' Section code written as KBN in the SQL and used by the back handler to pick the log text and
    ''' the 実績有無表 column; the handled values are "7311" to "7319" and "731A".
    ''' </summary>
    Dim gskbn1 As String '●2015Mod

    Dim pm As ClsCommon.Param_Struct


    ''' <summary>
    ''' Each Decimal.Parse throws FormatException on empty or non-numeric text, so the boxes must
    ''' already hold valid numbers; Decimal.ToString also follows the current culture, which decides
    ''' the decimal separator placed in the SQL text.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim s_Sql As String

        s_Sql = "UPDATE JISY08K7 SET "

        s_Sql = s_Sql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        s_Sql = s_Sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        s_Sql = s_Sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        s_Sql = s_Sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        s_Sql = s_Sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        s_Sql = s_Sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        s_Sql = s_Sql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        s_Sql = s_Sql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        s_Sql = s_Sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        s_Sql = s_Sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        s_Sql = s_Sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        s_Sql = s_Sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        s_Sql = s_Sql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        s_Sql = s_Sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        s_Sql = s_Sql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        s_Sql = s_Sql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        s_Sql = s_Sql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        s_Sql = s_Sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        s_Sql = s_Sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        s_Sql = s_Sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        s_Sql = s_Sql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        s_Sql = s_Sql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        s_Sql = s_Sql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        s_Sql = s_Sql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        s_Sql = s_Sql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        s_Sql = s_Sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        s_Sql = s_Sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        s_Sql = s_Sql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        s_Sql = s_Sql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        s_Sql = s_Sql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        s_Sql = s_Sql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        s_Sql = s_Sql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        s_Sql = s_Sql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        s_Sql = s_Sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        s_Sql = s_Sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        s_Sql = s_Sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        s_Sql = s_Sql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        s_Sql = s_Sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        s_Sql = s_Sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        s_Sql = s_Sql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        s_Sql = s_Sql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        s_Sql = s_Sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        s_Sql = s_Sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        s_Sql = s_Sql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        s_Sql = s_Sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        s_Sql = s_Sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        s_Sql = s_Sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        s_Sql = s_Sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        s_Sql = s_Sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        s_Sql = s_Sql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        s_Sql = s_Sql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        s_Sql = s_Sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        s_Sql = s_Sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        s_Sql = s_Sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        s_Sql = s_Sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        s_Sql = s_Sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        s_Sql = s_Sql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        s_Sql = s_Sql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        s_Sql = s_Sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        s_Sql = s_Sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        s_Sql = s_Sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        s_Sql = s_Sql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        s_Sql = s_Sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        s_Sql = s_Sql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        s_Sql = s_Sql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        s_Sql = s_Sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        s_Sql = s_Sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        s_Sql = s_Sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        s_Sql = s_Sql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        s_Sql = s_Sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        s_Sql = s_Sql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        s_Sql = s_Sql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        s_Sql = s_Sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        s_Sql = s_Sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        s_Sql = s_Sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        s_Sql = s_Sql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        s_Sql = s_Sql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        s_Sql = s_Sql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        s_Sql = s_Sql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        s_Sql = s_Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        s_Sql = s_Sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        s_Sql = s_Sql & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        s_Sql = s_Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        s_Sql = s_Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        s_Sql = s_Sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        s_Sql = s_Sql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        s_Sql = s_Sql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        s_Sql = s_Sql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        s_Sql = s_Sql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        s_Sql = s_Sql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        s_Sql = s_Sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        s_Sql = s_Sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        s_Sql = s_Sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        s_Sql = s_Sql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        s_Sql = s_Sql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        s_Sql = s_Sql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        s_Sql = s_Sql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        s_Sql = s_Sql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        s_Sql = s_Sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        s_Sql = s_Sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        s_Sql = s_Sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        s_Sql = s_Sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        s_Sql = s_Sql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        s_Sql = s_Sql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        s_Sql = s_Sql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        s_Sql = s_Sql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        s_Sql = s_Sql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        s_Sql = s_Sql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        s_Sql = s_Sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        s_Sql = s_Sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        s_Sql = s_Sql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        s_Sql = s_Sql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        s_Sql = s_Sql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        s_Sql = s_Sql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        s_Sql = s_Sql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        s_Sql = s_Sql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        s_Sql = s_Sql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        s_Sql = s_Sql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        s_Sql = s_Sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        s_Sql = s_Sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        s_Sql = s_Sql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' UPDCHK is set to gupdchk(0) only where the row still holds gupdchk(1): if the page
        ' loaded token "A" into gupdchk(1) and a fresh token "B" into gupdchk(0), the row changes
        ' from "A" to "B", and a second submit still carrying "A" matches no row.
        s_Sql = s_Sql & ",UPDCHK = '" & gupdchk(0) & "'"

        s_Sql = s_Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        s_Sql = s_Sql & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s_Sql = s_Sql & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The row is updated only when HCD lies in 300 to 887 inclusive, so a key with HCD 299 or
        ' 888 matches nothing; the back handler passes the same range to jan.JS画.
        s_Sql = s_Sql & " and  HCD between 300 and 887 "
        s_Sql = s_Sql & " and  KBN = '" & gskbn1 & "'"

        s_Sql = s_Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return s_Sql


    End Function


    ''' <summary>
    ''' Only runs Data_Check; nothing is written to the database from this button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'チェック処理ボタン押下時処理
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '登録ボタン押下時処理
        Dim jdbc As New OdbcDbIf
        ' Snapshot of the three update-check tokens taken before the transaction, so the Catch
        ' block can put back the values that were current before this save attempt.
        Dim BkupChk As String() = {String.Empty, String.Empty, String.Empty}
        Dim String_処理名 As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        If Gamen_Check() = False Then
            Exit Sub
        End If

        BkupChk(0) = gupdchk(0)
        BkupChk(1) = gupdchk(1)
        BkupChk(2) = gupdchk(2)

        Try
            jdbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The update, the ClsKousin call and the reload share this one transaction and
            ' connection, so an exception in any of them rolls back all three.
            jdbc.BeginTransaction()

            Call Data_Update(jdbc) '登録処理
            Dim ClsKousin As New ClsKousin(jdbc)
            ' ClsKousin receives the same three key values as the page before J070311更 is called
            ' with 0 and the section code.
            ClsKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ClsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ClsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ClsKousin.J070311更(0, gskbn1)
            ' Data_Set reuses the open connection and runs before the commit, so a failure while
            ' reloading also undoes the saved data.
            Call Data_Set(jdbc) '再表示

            jdbc.CommitTransaction()
            ' An empty OnClientClick is the marker 戻るボタン_Click tests later to take the logging
            ' path instead of the delete path.
            Me.戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' After a failure gupdchk(0) is cleared and entries 1 and 2 return to their pre-save
            ' values, then the array is stored back in Session("UpdChk") so the next attempt
            ' compares against the token from before the failed save.
            gupdchk(0) = String.Empty
            gupdchk(1) = BkupChk(1)
            gupdchk(2) = BkupChk(2)
            Session("UpdChk") = gupdchk

            jdbc.RollbackTransaction()

            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            ' Logs client address, browser name plus version, user id, the page name and the
            ' handler name taken by reflection, with the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browser, guserid, "J070311画", String_処理名, ex.Source, ex.Message))
            Call JMsgBox(String_処理名, ex.Message)
        Finally
            ' Runs on both the success and failure paths, so the connection is closed even after a
            ' rollback.
            jdbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' The file name is built from the year of gﾈﾝﾄﾞ: a date in 2015 opens "PDF/J0703011_2015.pdf"
    ''' in a window named 計算式表示.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        '仕様ボタン押下時処理

        Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub


    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '戻るボタン押下時処理

        Dim WK_LogMsg1 As String '処理名
        Dim WK_LogMsg2 As String 'チェック名

        WK_LogMsg2 = ""

        ' Response.Redirect(String) ends the response, so when pm.gLock is 1 nothing below runs:
        ' no logging, no delete.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        WK_LogMsg1 = "入力処理"
        ' Maps the section code to log text and to the column checked in 実績有無表; for example "7313"
        ' yields the (その１－３) suffix and FLG258, while any other code keeps WK_LogMsg1 as "入力処理"
        ' and WK_LogMsg2 empty.
        Select Case gskbn1
            Case "7311"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－１）"
                WK_LogMsg2 = "FLG234"
            Case "7312"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－２）"
                WK_LogMsg2 = "FLG236"
            Case "7313"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－３）"
                WK_LogMsg2 = "FLG258"
            Case "7314"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－４）"
                WK_LogMsg2 = "FLG274"
            Case "7315"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－５）"
                WK_LogMsg2 = "FLG287"
            Case "7316"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－６）"
                WK_LogMsg2 = "FLG309"
            Case "7317"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－７）"
                WK_LogMsg2 = "FLG337"
            Case "7318"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－８）"
                WK_LogMsg2 = "FLG339"
            Case "7319"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－９）"
                WK_LogMsg2 = "FLG341"
            Case "731A"
                WK_LogMsg1 = WK_LogMsg1 & "　様式第７－３（その１－１０）"
                WK_LogMsg2 = "FLG368"

            Case Else
                WK_LogMsg1 = If(WK_LogMsg1, "")
                WK_LogMsg2 = ""

        End Select
        ' Empty means a save succeeded earlier in this page's life, so the row is kept and the
        ' save is logged; otherwise the cancel path below runs.
        If Me.戻るボタン.OnClientClick = "" Then
            '実績対象施設に設定追加
            Dim jan As New ClsJan
            ' Passes the same year and codes with 0, 0 and the 300 to 887 HCD range used in the
            ' update's WHERE clause.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログイン情報とともにDBに書き込む 3/16
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", WK_LogMsg1, "")
        Else
            '実績報告状況テーブル更新前の場合は、実績対象施設から削除。
            Dim dbc As New OdbcDbIf
            Dim WK_Sql As String

            ' Unlike the update, this delete has no HCD range or UPDCHK condition; it matches on
            ' NENDO, KBN, TCD and HCD only.
            WK_Sql = "Delete From JISY08K7 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when this lookup returns 0; for an unknown section code the
            ' column argument is the empty WK_LogMsg2.
            If cm.Refer2("実績有無表", WK_LogMsg2, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbc.ExecuteSql5(WK_Sql, -1)
                Finally
                    ' Runs even if ExecuteSql5 throws, but such an exception still leaves the
                    ' handler, skipping the cancel log and the redirect below.
                    dbc.Disconnect()
                    dbc.Dispose()
                End Try
            End If
            'ログイン情報とともにDBに書き込む 3/16
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", WK_LogMsg1 & "（キャンセル）", "")

        End If

        ' Reached after either path; the same gmenu rule as the locked case decides the target.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' The random script key, 0 to 99998 formatted as five digits, lets several windows be opened
    ''' in one response, because RegisterStartupScript ignores a second script with the same type
    ''' and key.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim random As New System.Random
        Dim myKey As Integer = random.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & myKey.ToString("00000"), "<script type='text/javascript'>" & _
                                           "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                                           "</script>")

    End Sub


    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim myMsg As String

        ' Carriage returns, line feeds and both quote characters are removed so pMsg2 cannot break
        ' the single-quoted JavaScript string; pMsg1 is inserted unchanged, and "\n" becomes a
        ' line break inside the alert.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        myMsg = "<script type='text/javascript'>" & _
                "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & _
                "</script>"

        ' The fixed key "Mess1" means only the first message registered in a response is emitted;
        ' later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", myMsg)
    End Sub

End Class
