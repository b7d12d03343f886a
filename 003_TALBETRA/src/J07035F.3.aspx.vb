' Handles the buttons of an entry screen for the JISY08F32A figures. Registering requires
' Gamen_Check to pass, then runs Data_Update, the two ClsKousin updates and Data_Set in one ODBC
' transaction, and commits only if all of them succeed. A successful registration clears
' 戻るボタン.OnClientClick, and the back button reads that later to choose between only releasing the
' lock and deleting the JISY08F31A and JISY08F32A rows. gupdchk carries UPDCHK values across
' postbacks through Session("UpdChk"), and Sql_Update_Set_02 uses them as a row-version check.
Imports Microsoft.VisualBasic
Imports System.Web

Partial Public Class J07035F画
    Inherits System.Web.UI.Page

    Dim guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Return URL for the back button; when it is empty, navigation falls back to JMENU1.aspx.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Its gLock field decides whether 戻るボタン_Click redirects before doing any lock or data
    ''' handling.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Builds one UPDATE for the NENDO/TCD/HCD row with DIV = 0, taking each column from its text
    ''' box. The row changes only if its UPDCHK still equals gupdchk(2), and it then gets
    ''' gupdchk(0). If UPDCHK differs, the statement matches zero rows.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim sql As String = ""
        sql = sql & "UPDATE JISY08F32A SET "
        ' Decimal.Parse throws FormatException on a blank or non-numeric box before any SQL
        ' exists; parsing and then ToString normalises the entry, so "0012.50" becomes "12.50".
        sql = sql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sql = sql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        sql = sql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        sql = sql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        sql = sql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        sql = sql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        sql = sql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        sql = sql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        sql = sql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        sql = sql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        sql = sql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        sql = sql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        sql = sql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        sql = sql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        sql = sql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        sql = sql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        sql = sql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        sql = sql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        sql = sql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        sql = sql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        sql = sql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        sql = sql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        sql = sql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        sql = sql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        sql = sql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        sql = sql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        sql = sql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        sql = sql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        sql = sql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        sql = sql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        sql = sql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The extra HCD range means a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 999 matches no row, so only codes 1 to 299
        ' can be updated. The Date goes in through VB's default string conversion.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                 & "  and   HCD between 001 and 299"
        sql = sql & " AND UPDCHK = '" & gupdchk(2) & "'"
        sql = sql & " AND DIV = 0;"

        Return sql

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        ' Copies of gupdchk entries 0–2 are taken before the transaction, so the failure path can
        ' restore entries 1 and 2.
        Dim save_updchk(2) As String
        Dim ProcName As String = Reflection.MethodInfo.GetCurrentMethod().Name

        If Gamen_Check() = True Then

            '登録時の排他制御チェック回避
            save_updchk(0) = gupdchk(0)
            save_updchk(1) = gupdchk(1)
            save_updchk(2) = gupdchk(2)

            Try
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)

                '表示しているデータを登録する。
                '登録処理
                odbc.BeginTransaction()

                ' Data_Update comes first and Data_Set last, with the ClsKousin updates between
                ' them on the same connection, so the whole sequence commits or rolls back as one.
                Call Data_Update(odbc)

                Dim upd As New ClsKousin(odbc)

                upd.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                upd.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                upd.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                '１号該当情報　更新
                upd.J07035F更1(0)

                '２号該当情報　更新
                upd.J07035F更2(0)

                Call Data_Set(odbc)

                ' After the commit, the empty OnClientClick set next is the marker that
                ' 戻るボタン_Click checks to take the lock-release branch rather than the delete
                ' branch.
                odbc.CommitTransaction()
                '閉じる必要なし
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")

                '戻るボタンへフォーカス設定
                戻るボタン.Focus()

            Catch ex As Exception

                ' On failure, entry 0 is blanked and entries 1 and 2 get their pre-attempt values.
                ' The array is then written back to Session("UpdChk") before the rollback.
                gupdchk(0) = String.Empty
                gupdchk(1) = save_updchk(1)
                gupdchk(2) = save_updchk(2)
                Session("UpdChk") = gupdchk

                odbc.RollbackTransaction()

                Dim IpAdress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAdress, Browser, guserid, "J07035F画", ProcName, ex.Source, ex.Message))
                JMsgBox(ProcName, ex.Message)
            Finally
                odbc.Disconnect()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' For a gﾈﾝﾄﾞ in year Y, the opened path is PDF/J070305F_Y.pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        '仕様リンク設定
        Call Window_Open("PDF/J070305F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' When pm.gLock is 1, the page redirects at once. Response.Redirect(url) ends the response, so
    ''' none of the later steps run.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        If pm.gLock = 1 Then

            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        '閉じる必要なし
        If 戻るボタン.OnClientClick = "" Then
            Dim jn As New ClsJan
            'ロックのみ解除
            jn.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（５）附表", "")

        Else
            '実績データの作成
            Dim odbc As New OdbcDbIf
            Dim sql As String

            ' The two DELETE statements go in one batch. They run only when cm.Refer2 returns 0
            ' for FLG65 of 実績有無表; otherwise the rows stay.
            sql = "Delete From JISY08F31A Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY08F32A Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                 & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '集計済かチェック
            If cm.Refer2("実績有無表", "FLG65", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection is closed and disposed even if the batch throws, but the
                ' exception still leaves the handler.
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odbc.ExecuteSql5(sql, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If

            ' The cancel is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（５）附表（キャンセル）", "")

        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' The script key is random so that several windows can be registered in one request. For
    ''' example, Next returning 42 gives "Key00042"; ClientScript ignores a key that repeats.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim rndm As New Random()
        Dim sKey As Integer = rndm.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & sKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Line breaks and both quote kinds are removed from pMsg2 so it cannot end the single-quoted
    ''' literal early. The fixed key "Mess1" means only the first call in a request produces an
    ''' alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
