' Handles the buttons of an entry page whose rows in JISY08KF721 and JISY08KF722 are keyed by
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the KBN code in gskbn1. Registering checks the screen,
' then runs Data_Update, two ClsKousin recalculations and Data_Set in one ODBC transaction,
' committing all of it or rolling back and restoring the gupdchk values in session. After a
' commit, 戻るボタン.OnClientClick is cleared. The return handler reads that state to decide between
' jumping onward and deleting the rows. Popups and alerts reach the browser as registered script
' blocks.
Imports System
Imports System.Web
Imports System.Reflection.MethodBase
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext

Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page

    Dim guserid As String          'ユーザーＩＤ（学校コード）
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '都道府県番号（discode）
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer       '保険者番号(hokencode)
    Dim gﾈﾝﾄﾞ As Date           '（Catalog情報より切り替え）管理年度
    ''' <summary>
    ''' Redirect target for 戻るボタン_Click; when it is empty the user is sent to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String
    ''' <summary>
    ''' Used as the KBN value in every SQL filter here, and mapped in 戻るボタン_Click to a screen label
    ''' and a flag column name.
    ''' </summary>
    Dim gskbn1 As String

#Region "更新処理 Sql文 生成メソッド"


    ''' <summary>
    ''' Builds one UPDATE for JISY08KF722 from the entry text boxes. Each Decimal.Parse throws
    ''' FormatException on blank or non-numeric text, so a single bad box stops the build before any
    ''' SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sSql As String = ""
        sSql = sSql & "UPDATE JISY08KF722 SET "
        sSql = sSql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sSql = sSql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        sSql = sSql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        sSql = sSql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        sSql = sSql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        sSql = sSql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        sSql = sSql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        sSql = sSql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        sSql = sSql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        sSql = sSql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        sSql = sSql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        sSql = sSql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        sSql = sSql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        sSql = sSql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        sSql = sSql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        sSql = sSql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        sSql = sSql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        sSql = sSql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        sSql = sSql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        sSql = sSql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        sSql = sSql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        sSql = sSql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        sSql = sSql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        sSql = sSql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        sSql = sSql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        sSql = sSql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        sSql = sSql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        sSql = sSql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        sSql = sSql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        sSql = sSql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        sSql = sSql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()

        '---DB更新用追加
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        '------------------------------------------
        sSql = sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sSql = sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sSql = sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The row matches only when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ itself lies in 300..887; with 250 the equality on
        ' HCD holds but the range fails, so nothing is updated.
        sSql = sSql & "  and   HCD between 300 and 887"
        sSql = sSql & "   and   KBN = '" & gskbn1 & "'"

        '---DB更新用追加
        sSql = sSql & " AND UPDCHK = '" & gupdchk(2) & "'"
        '------------------------------------------

        sSql = sSql & " AND DIV = 0;"

        ' UPDCHK is written as gupdchk(0), while the WHERE clause requires the stored UPDCHK to
        ' equal gupdchk(2), so a row whose token no longer equals gupdchk(2) is left untouched.
        Return sSql
    End Function

#End Region

#Region "ボタン押下処理"

#Region " ﾁｪｯｸﾎﾞﾀﾝ 押下処理 "

    ''' <summary>
    ''' Only validates via Data_Check; nothing is written to the database here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'データチェック
        Data_Check()
    End Sub

#End Region

#Region " 登録ﾎﾞﾀﾝ 押下処理 "

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim cn As New OdbcDbIf             'コネクションインスタンス生成
        Dim wSql As String
        ' Snapshot of gupdchk taken before the transaction so the catch block can restore slots 1
        ' and 2 if any step fails.
        Dim wUpdChk() As String = {String.Empty, String.Empty, String.Empty} ' Start Add 2018/05/16
        Dim wProc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A failed Gamen_Check returns before any connection is opened.
        If Gamen_Check() = False Then
            '入力データチェックエラーの場合、処理を抜ける
            Exit Sub
        End If
        wUpdChk(0) = gupdchk(0)
        wUpdChk(1) = gupdchk(1)
        wUpdChk(2) = gupdchk(2)
        Try

            cn.Connect("kokuho", "kokuho", "kokuho", -1)    ' 2018/04/20 Add
            cn.BeginTransaction()   '20180414

            'データ更新処理
            Data_Update(cn)

            ' ClsKousin is given the same connection, so its two updates run inside the open
            ' transaction; its key fields must be set before 更1 and 更2 are called.
            Dim wKousin As New ClsKousin(cn)            '20180414
            wKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                          '20180414
            wKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ            '20180414
            wKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ              '20180414
            wKousin.J070211FZ更1(0, gskbn1)              '20180414
            wKousin.J070211FZ更2(0, gskbn1)              '20180414
            ' Runs after the recalculations and before the commit, so it reads the updated rows
            ' inside the same transaction.
            Data_Set(cn)
            cn.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure slot 0 is cleared, slots 1 and 2 get their pre-transaction values, and
            ' the array is stored back into Session("UpdChk") before rollback.
            gupdchk(0) = String.Empty      ' Start Add 2018/05/16
            gupdchk(1) = wUpdChk(1)
            gupdchk(2) = wUpdChk(2)
            Session("UpdChk") = gupdchk    ' End 2018/05/16
            cn.RollbackTransaction()
            'エラーログ書込
            Dim strIPAddress As String = Current.Request.UserHostAddress
            Dim strBrowserInfo = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIPAddress, strBrowserInfo, guserid, "J070211FZ画", wProc, ex.Source, ex.Message))
            JMsgBox(wProc, ex.Message)
        Finally
            ' Runs on success and failure alike, closing the connection opened in the Try.
            cn.Disconnect()
        End Try

    End Sub

#End Region

#Region " 仕様 押下処理 "

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name depends on the year of gﾈﾝﾄﾞ; a date in 2020 opens
        ' "PDF/J0702011FZ_2020.pdf".
        Call Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

#End Region

#Region " 戻るボタン押下処理 "

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '入力画面クリアおよび入力モニタの更新はPage_Loadで行う
        If pm.gLock = 1 Then
            ' Response.Redirect(url) ends the response, so when pm.gLock is 1 none of the code
            ' below runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx") 'JMENU1.aspx
            Else
                Response.Redirect(gmenu)    'Entry.aspx
            End If
        End If

        Dim wKinou As String = "入力処理"
        Dim wFlg As String = ""

        ' Each known KBN code adds its own label to wKinou and selects the 実績有無表 column later
        ' passed to cm.Refer2.
        Select Case gskbn1
            Case "7211Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－１）附表続紙"
                wFlg = "FLG224"
            Case "7212Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－２）附表続紙"
                wFlg = "FLG227"
            Case "7213Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－３）附表続紙"
                wFlg = "FLG253"
            Case "7214Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－４）附表続紙"
                wFlg = "FLG269"
            Case "7215Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－５）附表続紙"
                wFlg = "FLG282"
            Case "7216Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－６）附表続紙"
                wFlg = "FLG304"
            Case "7217Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－７）附表続紙"
                wFlg = "FLG322"
            Case "7218Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－８）附表続紙"
                wFlg = "FLG325"
            Case "7219Z"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－９）附表続紙"
                wFlg = "FLG328"
            Case "721AZ"        '要介護
                wKinou = wKinou & "　様式第７－２（その１－１０）附表続紙"
                wFlg = "FLG363"
            ' An unknown code leaves wKinou as "入力処理" and wFlg empty.
            Case Else
                wKinou = wKinou & ""
                wFlg = ""
        End Select

        ' An empty OnClientClick means 登録ボタン_Click got past the commit in this request. Otherwise
        ' the exit counts as a cancel, and the report rows for this year, prefecture and insurer
        ' are deleted.
        If 戻るボタン.OnClientClick = "" Then
            'ジャンプ
            Dim clsJan As New ClsJan()
            ' The 300..887 bounds match the HCD range used in Sql_Update_Set_02.
            clsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", wKinou, "")
        Else
            'キャンセル
            Dim cn As New OdbcDbIf

            'SQL作成（実績データ削除）
            Dim sSql As String = ""
            ' Both DELETE statements are joined into one batch and sent in a single ExecuteSql5
            ' call, outside any transaction.
            sSql = sSql & "Delete From JISY08KF721 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From JISY08KF722 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The rows are deleted only when cm.Refer2 returns 0 for the wFlg column of this year,
            ' prefecture and insurer; otherwise they are kept and only the cancel log entry is
            ' written.
            If cm.Refer2("実績有無表", wFlg, "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                         " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Try
                    cn.Connect("kokuho", "kokuho", "kokuho", -1)    ' 2018/04/20 Add
                    cn.ExecuteSql5(sSql, -1)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try

            End If
            '20210210BEGIN
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", wKinou + "（キャンセル）", "")
            '20210210END
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx") 'JMENU1.aspx
        Else
            Response.Redirect(gmenu)    'Entry.aspx
        End If

    End Sub

#End Region

#End Region

#Region " サブルーチン "

#Region "ウィンドウOPEN　処理"

    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' The random number keeps the startup-script key distinct per call; 42 gives "Key00042",
        ' so several windows opened in one request are not dropped as duplicate keys.
        Dim key As Integer = New Random().Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

#End Region

#Region "メセージ　ＢＯＸ"
    '------------------------------------------------------------------------------------
    'メセージ　ＢＯＸ
    '------------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are stripped from pMsg2 so it cannot end the
        ' JavaScript string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")
        ' The key "Mess1" is fixed, and ASP.NET ignores a second block with the same type and key,
        ' so only the first message in a request is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region


#End Region

End Class
