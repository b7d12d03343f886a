' Runs an input screen for one set of numeric figures stored in JISY08KF732, keyed by the fields
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1. The register button first validates, then opens
' one ODBC transaction. Inside it, the page writes the boxes back with an UPDCHK token check, runs
' the ClsKousin steps and reloads, then commits. The back button either logs and recalculates
' through ClsJan, or deletes the rows when nothing was registered, and then redirects. Messages
' and pop-up windows reach the browser only as registered client scripts.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math
Imports Support.Data
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class J070321F画
    Inherits System.Web.UI.Page

    Dim guserid As String ' ユーザーID
    ''' <summary>
    ''' Together with gﾈﾝﾄﾞ and gskbn1, these form the NENDO, TCD, HCD and KBN key used in every SQL
    ''' statement and helper call below.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝﾄﾞ As Date
    Dim gmenu As String         ' メニュー遷移値
    Dim gskbn1 As String         ' 集計対象区分１
    Dim pm As ClsCommon.Param_Struct

    ' データの更新
    Private Function Sql_Update_Set_02() As String
        ' Builds one UPDATE from all the entry boxes. Decimal.Parse throws on a blank or
        ' non-numeric box, so a bad entry fails here before any SQL is sent.
        Dim strsql As String
        strsql = ""
        strsql += "UPDATE JISY08KF732 SET "
        strsql += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        strsql += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        strsql += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        strsql += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        strsql += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        strsql += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        strsql += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        strsql += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        strsql += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        strsql += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strsql += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        strsql += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        strsql += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        strsql += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strsql += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        strsql += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        strsql += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        strsql += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        strsql += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        strsql += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        strsql += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        strsql += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        strsql += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        strsql += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        strsql += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        strsql += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        strsql += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        strsql += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        strsql += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        strsql += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        strsql += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' UPDCHK is rewritten to gupdchk(0) but matched against gupdchk(2) below, so the row
        ' changes only if its stored token still equals gupdchk(2). Otherwise zero rows are
        ' updated.
        strsql += ",UPDCHK = '" & gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ is a Date joined into text by implicit conversion under Option Strict Off, so its
        ' format follows the current culture. Rows whose HCD lies outside 300 to 887 are never
        ' touched.
        strsql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   HCD between 300 and 887 " _
                & "  and   KBN = '" & gskbn1 & "'"
        strsql += " AND UPDCHK = '" & gupdchk(2) & "'"
        ' Only DIV = 0 rows are updated; other DIV values are left alone.
        strsql += " AND DIV = 0;"
        Sql_Update_Set_02 = strsql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check button only validates the screen and does not open a connection.
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' 例外
        Dim odb As New OdbcDbIf
        ' Copies of the three token slots, so the Catch block can restore the pre-click values.
        Dim wUPDCHK() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim isRet As Boolean

        ' Nothing is written unless Gamen_Check returns True.
        isRet = Gamen_Check()
        If isRet = True Then
            wUPDCHK(0) = gupdchk(0)
            wUPDCHK(1) = gupdchk(1)
            wUPDCHK(2) = gupdchk(2)

            Try
                '==============================
                '接続オープン
                '==============================
                odb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' One transaction covers Data_Update, both ClsKousin steps and Data_Set, so a
                ' failure in any of them rolls all of them back.
                odb.BeginTransaction()
                '================================================================================
                '   データの更新
                '================================================================================
                Data_Update(odb)

                ' ClsKousin gets the same connection, so its work joins the open transaction. The
                ' key fields must be copied in before 更1 and 更2 run, in that order.
                Dim KS As New ClsKousin(odb)
                KS.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                KS.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                KS.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                KS.J070321F更1(0, gskbn1)
                KS.J070321F更2(0, gskbn1)

                'データセット
                Data_Set(odb)
                ' After the commit, the back button's client handler is cleared. 戻るボタン_Click reads
                ' that empty value as "data was registered" and recalculates instead of deleting.
                odb.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' Slot 0 is blanked while slots 1 and 2 return to their saved values. The array is
                ' stored back in Session("UpdChk") so a retry starts from the pre-click tokens.
                gupdchk(0) = String.Empty
                gupdchk(1) = wUPDCHK(1)
                gupdchk(2) = wUPDCHK(2)
                Session("UpdChk") = gupdchk
                odb.RollbackTransaction()
                ' The client address, browser name plus version, user, page and method go into the
                ' error log line.
                Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim strUserAgent As String = Request.Browser.Browser + Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                             strHostName, _
                             strUserAgent, _
                             guserid, _
                             "J070321F画", _
                             strMethodName, _
                             ex.Source, _
                             ex.Message))
                ' JMsgBox strips quotes and line breaks, so any exception text can be shown safely
                ' inside the alert.
                JMsgBox(strMethodName, ex.Message)
            Finally
                ' Disconnect runs whether the transaction committed or rolled back.
                odb.Disconnect()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, e.g. a 2021 date gives
    ''' PDF/J0703021F_2021.pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' 帳票プレビュー画面でＰＤＦファイルを表示する
        Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so when pm.gLock is 1 nothing below runs: no
        ' log and no delete.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        Dim s1 As String = "入力処理"
        Dim s2 As String = ""
        ' Maps the tally code to a log title and a flag column, e.g. "7324" gives the title suffix
        ' その２－４ and s2 = "FLG275". Any other code leaves both blank.
        Select Case gskbn1
            Case "7321"
                s1 = s1 & "　様式第７－３（その２－１）附表"
                s2 = "FLG237"
            Case "7322"
                s1 = s1 & "　様式第７－３（その２－２）附表"
                s2 = "FLG239"
            Case "7323"
                s1 = s1 & "　様式第７－３（その２－３）附表"
                s2 = "FLG259"
            Case "7324"
                s1 = s1 & "　様式第７－３（その２－４）附表"
                s2 = "FLG275"
            Case "7325"
                s1 = s1 & "　様式第７－３（その２－５）附表"
                s2 = "FLG288"
            Case "7326"
                s1 = s1 & "　様式第７－３（その２－６）附表"
                s2 = "FLG310"
            Case "7327"
                s1 = s1 & "　様式第７－３（その２－７）附表"
                s2 = "FLG342"
            Case "7328"
                s1 = s1 & "　様式第７－３（その２－８）附表"
                s2 = "FLG344"
            Case "7329"
                s1 = s1 & "　様式第７－３（その２－９）附表"
                s2 = "FLG346"
            Case "732A"
                s1 = s1 & "　様式第７－３（その２－１０）附表"
                s2 = "FLG369"
            Case Else
                s1 = s1 & ""
                s2 = ""
        End Select


        If 戻るボタン.OnClientClick = "" Then
            Dim clsJan As New ClsJan
            ' Recalculation uses the same HCD range, 300 to 887, that the update is limited to.
            clsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' 実績報告書更新ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", s1, "")

        Else
            Dim wDB As New OdbcDbIf
            ' Both DELETEs go in one semicolon-separated batch, clearing the matching rows of
            ' JISY08KF731 and JISY08KF732 together.
            Dim strSql As String = "Delete From JISY08KF731 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSql = strSql & "Delete From JISY08KF732 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are deleted only when Refer2 returns 0 for flag column s2 in 実績有無表 under
            ' the same NENDO, TCD and HCD.
            If cm.Refer2("実績有無表", s2, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                wDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    wDB.ExecuteSql5(strSql, -1)
                Finally
                    wDB.Disconnect()
                    ' Disconnect and Dispose run even if the batch throws; the cancel log below is
                    ' written only when no exception escapes.
                    wDB.Dispose()
                End Try
            End If
            ' 実績報告書更新ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", s1 & "（キャンセル）", "")
        End If
        ' Both branches end here, going back to gmenu or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ' ウィンドウオープン
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random five-digit key lets several windows be registered in one request, since a
        ' repeated type and key pair is registered only once.
        Dim r As Random = New Random()
        Dim n As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript( _
            Me.GetType(), _
            "Key" & n.ToString("00000"), _
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes," _
            & "left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ' メッセージボックス
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote marks are removed so the text cannot break out of the
        ' single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed, so only the first JMsgBox call in a request reaches the page.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
                                               "Mess1", _
                                               "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
