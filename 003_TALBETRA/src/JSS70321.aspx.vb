' Page that edits the JISY08K7 data selected by year, TCD, HCD and form code through a grid of
' numeric text boxes, then returns to a menu. Registration first checks the screen. It then opens
' one ODBC transaction and calls Data_Update, ClsKousin.J070321更 and Data_Set in that order,
' committing only if all three succeed. An UPDCHK token pair held in gupdchk lets the UPDATE match
' only rows still carrying the token read earlier; the pair is reset in Session when the
' transaction fails. The return button either calls ClsJan.JS画 or, while its client-side click
' script is still set, deletes the data when the 実績有無表 flag for the form is zero.
Partial Public Class J070321画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' User id written into the error log and into the 実績報告 log entries.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Matched against column TCD in the UPDATE and DELETE, and passed to ClsKousin and ClsJan.JS画.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Matched against column HCD in the UPDATE and DELETE, and passed to ClsKousin and ClsJan.JS画.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Year key, concatenated into SQL in DateTime's default string form under the current culture;
    ''' its four-digit year also picks the specification PDF.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime
    ''' <summary>
    ''' Return target URL; an empty string sends the user to JMENU1.aspx instead.
    ''' </summary>
    Private gmenu As String
    ''' <summary>
    ''' Form code: matched against KBN in SQL, passed to J070321更, and mapped to the screen title
    ''' and flag column on return.
    ''' </summary>
    Private gskbn1 As String
    ''' <summary>
    ''' Only its gLock field is read here; a value of 1 makes the return button redirect at once.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents KBN As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Each J-numbered text box feeds the column of the same name in Sql_Update_Set_01 and must
    ''' hold text that Decimal.Parse accepts.
    ''' </summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

#Region "更新系"
    ''' <summary>
    ''' Builds one UPDATE statement for JISY08K7 from the J-numbered boxes, with the numbers inlined
    ''' as SQL literals. Decimal.Parse throws FormatException on blank or non-numeric text, so any
    ''' empty box aborts building the statement. Grouping and surrounding spaces are accepted: under
    ''' a culture using comma grouping, " 1,200 " is written as 1200.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim text As String

        text = "UPDATE JISY08K7 SET "
        text &= " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        text &= ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        text &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        text &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        text &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        text &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        text &= ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        text &= ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        text &= ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        text &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        text &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        text &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        text &= ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        text &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        text &= ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        text &= ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        text &= ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        text &= ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        text &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        text &= ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        text &= ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        text &= ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        text &= ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        text &= ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        text &= ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        text &= ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        text &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        text &= ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        text &= ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        text &= ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        text &= ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        text &= ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        text &= ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        text &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        text &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        text &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        text &= ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        text &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        text &= ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        text &= ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        text &= ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        text &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        text &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        text &= ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        text &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        text &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        text &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        text &= ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        text &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        text &= ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        text &= ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        text &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        text &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        text &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        text &= ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        text &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        text &= ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        text &= ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        text &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        text &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        text &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        text &= ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        text &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        text &= ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        text &= ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        text &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        text &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        text &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        text &= ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        text &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        text &= ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        text &= ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        text &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        text &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        text &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        text &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        text &= ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        text &= ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        text &= ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        text &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        text &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        text &= ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        text &= ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        text &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        text &= ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        text &= ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        text &= ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        text &= ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        text &= ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        text &= ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        text &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        text &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        text &= ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        text &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        text &= ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        text &= ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        text &= ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        text &= ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        text &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        text &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        text &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        text &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        text &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        text &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        text &= ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        text &= ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        text &= ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        text &= ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        text &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        text &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        text &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        text &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        text &= ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        text &= ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        text &= ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        text &= ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        text &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        text &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        text &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        text &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        text &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' The new token comes from gupdchk(0), while the WHERE clause requires the stored token to
        ' equal gupdchk(1). If another session changed UPDCHK in the meantime, no row matches and
        ' nothing is overwritten. Prefixing with "" turns Nothing into an empty string, and
        ' doubling quotes keeps the value inside the SQL literal.
        text &= ",UPDCHK = '" & ("" & gupdchk(0)).Replace("'", "''") & "'"
        ' NENDO is compared with the DateTime's default text form, so the match depends on the
        ' current culture's date format.
        text &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        text &= "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        text &= "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Restricts HCD to the same 300–887 range that the return button passes to ClsJan.JS画; for
        ' an HCD outside it the UPDATE changes no row.
        text &= " and  HCD between 300 and 887 "
        text &= " and  KBN = '" & ("" & gskbn1).Replace("'", "''") & "'"
        text &= " AND UPDCHK = '" & ("" & gupdchk(1)).Replace("'", "''") & "';"

        Return text
    End Function
#End Region
#Region "イベント系"

    ''' <summary>
    ''' Runs Data_Check only; nothing is written to the database here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'データチェックを呼出す
        Call Data_Check()

    End Sub
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim odbc As OdbcDbIf = New OdbcDbIf
        ' Copy of the three update tokens taken before the transaction, so a failure can put slots
        ' 1 and 2 back.
        Dim gUpdChk_hold() As String = {String.Empty, String.Empty, String.Empty}
        ' Method name, used as the alert title and in the error log.
        Dim FuncNm As String = Reflection.MethodBase.GetCurrentMethod().Name

        ' Returns before any connection is opened when the screen checks fail.
        If Gamen_Check() = False Then
            'エラーの時
            Return
        End If

        gUpdChk_hold(0) = gupdchk(0)
        gUpdChk_hold(1) = gupdchk(1)
        gUpdChk_hold(2) = gupdchk(2)

        Try
            ' Commit and rollback below cover everything done through this odbc instance,
            ' including the ClsKousin call that receives it.
            odbc.Connect("kokuho", "kokuho", "<password>", -1)
            odbc.BeginTransaction()
            'データ登録
            Call Data_Update(odbc)
            ' Runs J070321更 with 0 and the form code inside the same transaction, after the page's
            ' year, TCD and HCD are copied onto the new ClsKousin instance.
            Call (New ClsKousin(odbc) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}).J070321更(0, gskbn1)
            'データセットを呼出す
            Call Data_Set(odbc)
            ' The commit comes only after Data_Set also succeeds. Clearing OnClientClick next
            ' makes a later return take the plain path instead of the delete.
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            '更新キーに退避値をセットする
            gupdchk(0) = String.Empty
            ' Slot 0 is emptied, slots 1 and 2 get back their values from before the attempt, and
            ' the array is stored in Session under UpdChk.
            gupdchk(1) = gUpdChk_hold(1)
            gupdchk(2) = gUpdChk_hold(2)
            Session("UpdChk") = gupdchk

            ' Undoes Data_Update and J070321更 together.
            odbc.RollbackTransaction()
            Dim userhost As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim userbraowser As String = Request.Browser.Browser & Request.Browser.Version
            ' Logs the client address, browser name and version, user, page and method names, and
            ' the exception source and message through cm.ErrorLogMessageFormat.
            cm.LogWrite(
                    String.Format(cm.ErrorLogMessageFormat,
                                  userhost, userbraowser, guserid, "J070321画", FuncNm, ex.Source, ex.Message))
            JMsgBox(FuncNm, ex.Message)
        Finally
            '切断
            odbc.Disconnect()

        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' Opens the PDF named after the four-digit year of gﾈﾝﾄﾞ, under the PDF folder, in a
        ' window titled 計算式表示.
        Call Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
    ''' <summary>
    ''' Queues a window.open call that runs when the page loads. RegisterStartupScript ignores a
    ''' second script with the same type and key, so the key carries a random number from 0 to 99998
    ''' padded to five digits; for example, 42 gives Key00042. Several calls in one request
    ''' therefore register separate scripts unless two draws coincide.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random
        Dim rndkey As Integer
        rndkey = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rndkey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. CR, LF and both quote characters are
    ''' removed from pMsg2 so the text stays inside the JavaScript string; pMsg1 is inserted as
    ''' given. Because the key Mess1 is fixed, only the first message registered in a request is
    ''' emitted.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    '******************************************************************************
    '  「戻る」ボタンクリック処理
    '******************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' With gLock 1 the page redirects before any logging or deletion; Response.Redirect(url)
        ' ends the response, so the code below does not run in that case.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' menu01 becomes the log description, and LOGKEY names the flag column checked before an
        ' auto-cancel delete.
        Dim menu01 As String = "入力処理"
        Dim LOGKEY As String = ""

        '画面名取得"
        Select Case gskbn1
            ' Each form code appends its own title and flag column; for example, 7323 gives a
            ' title ending in （その２－３） and LOGKEY FLG260. Any unlisted code keeps the bare title
            ' and an empty LOGKEY.
            Case "7321"
                menu01 += "　様式第７－３（その２－１）"
                LOGKEY = "FLG238"
            Case "7322"
                menu01 += "　様式第７－３（その２－２）"
                LOGKEY = "FLG240"
            Case "7323"
                menu01 += "　様式第７－３（その２－３）"
                LOGKEY = "FLG260"
            Case "7324"
                menu01 += "　様式第７－３（その２－４）"
                LOGKEY = "FLG276"
            Case "7325"
                menu01 += "　様式第７－３（その２－５）"
                LOGKEY = "FLG289"
            Case "7326"
                menu01 += "　様式第７－３（その２－６）"
                LOGKEY = "FLG311"
            Case "7327"
                menu01 += "　様式第７－３（その２－７）"
                LOGKEY = "FLG343"
            Case "7328"
                menu01 += "　様式第７－３（その２－８）"
                LOGKEY = "FLG345"
            Case "7329"
                menu01 += "　様式第７－３（その２－９）"
                LOGKEY = "FLG347"
            Case "732A"
                menu01 += "　様式第７－３（その２－１０）"
                LOGKEY = "FLG370"
            Case Else
                menu01 = menu01 & ""
                LOGKEY = ""
        End Select

        '先頭グリッドの位置へ
        If 戻るボタン.OnClientClick = "" Then 'シェル起動後、キャンセルを押した場合はJに移動
            ' Reached when OnClientClick is empty, which a successful registration sets. The data
            ' is kept, and JS画 receives the year, TCD, HCD, two zeros and the 300–887 HCD range.
            Dim clj As New ClsJan()

            Call clj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, Me.HNM.Text, "実績報告", menu01, "")
        Else
            'オートキャンセル処理
            Dim odbc As OdbcDbIf = New OdbcDbIf
            ' Removes every JISY08K7 row for this year, form code, TCD and HCD.
            Dim sqlstr As String = "Delete From JISY08K7 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & ("" & gskbn1).Replace("'", "''") & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when cm.Refer2 returns 0 for column LOGKEY of 実績有無表, filtered
            ' by year, TCD and HCD. Any other result leaves the rows in place; the cancel is
            ' logged either way.
            If cm.Refer2("実績有無表", LOGKEY, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The delete runs outside any transaction. The connection is closed and disposed
                ' even when ExecuteSql5 throws, and the exception still propagates.
                odbc.Connect("kokuho", "kokuho", "<password>", -1)
                Try
                    Call odbc.ExecuteSql5(sqlstr, -1)
                Finally
                    Call odbc.Disconnect()
                    Call odbc.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, Me.HNM.Text, "実績報告", menu01 & "（キャンセル）", "")
        End If

        ' Final redirect after either path, with the same fallback to JMENU1.aspx as the gLock
        ' case.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
#End Region

End Class
