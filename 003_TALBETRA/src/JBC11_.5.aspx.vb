' Page code-behind for an entry screen that writes edited figures back to two tables, JBNC11 and
' JBNC11A, keyed by NENDO, TCD and HCD. Two builder functions turn the numeric text boxes into
' UPDATE statements guarded by an UPDCHK token, so a row only changes if its stored token still
' equals the one held in gupdchk. The register button validates with Gamen_Check and runs
' Data_Update. On success it clears the back button's OnClientClick, and the back button reads
' that cleared value to choose whether to run ClsJan.JSK画 and which log text to write before
' redirecting. Small helpers emit client script for pop-up windows and alert messages.
Imports System.Data.SqlClient
Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one UPDATE for JBNC11 from the page's text boxes. Every value is written into the SQL
    ''' text itself, so the returned string is a complete statement.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim wSql As String = "UPDATE JBNC11 SET "
        'ﾊﾞｯｸｱｯﾌﾟを事前に行っている
        wSql += " JB1011 =  " + Decimal.Parse(JB1011.Text).ToString
        wSql += ",JB1012 =  " + Decimal.Parse(JB1012.Text).ToString
        wSql += ",JB1013 =  " + Decimal.Parse(JB1013.Text).ToString
        wSql += ",JB1016 =  " + Decimal.Parse(JB1016.Text).ToString
        wSql += ",JB1021 =  " + Decimal.Parse(JB1021.Text).ToString
        wSql += ",JB1022 =  " + Decimal.Parse(JB1022.Text).ToString
        wSql += ",JB1023 =  " + Decimal.Parse(JB1023.Text).ToString
        wSql += ",JB1026 =  " + Decimal.Parse(JB1026.Text).ToString
        wSql += ",JB1032 =  " + Decimal.Parse(JB1032.Text).ToString
        wSql += ",JB1033 =  " + Decimal.Parse(JB1033.Text).ToString
        wSql += ",JB1036 =  " + Decimal.Parse(JB1036.Text).ToString
        wSql += ",JB1041 =  " + Decimal.Parse(JB1041.Text).ToString
        wSql += ",JB1042 =  " + Decimal.Parse(JB1042.Text).ToString
        wSql += ",JB1043 =  " + Decimal.Parse(JB1043.Text).ToString
        wSql += ",JB1046 =  " + Decimal.Parse(JB1046.Text).ToString
        wSql += ",JB1051 =  " + Decimal.Parse(JB1051.Text).ToString
        wSql += ",JB1052 =  " + Decimal.Parse(JB1052.Text).ToString
        wSql += ",JB1053 =  " + Decimal.Parse(JB1053.Text).ToString
        wSql += ",JB1056 =  " + Decimal.Parse(JB1056.Text).ToString
        wSql += ",JB1061 =  " + Decimal.Parse(JB1061.Text).ToString
        wSql += ",JB1062 =  " + Decimal.Parse(JB1062.Text).ToString
        wSql += ",JB1063 =  " + Decimal.Parse(JB1063.Text).ToString
        wSql += ",JB1066 =  " + Decimal.Parse(JB1066.Text).ToString
        wSql += ",JB1081 =  " + Decimal.Parse(JB1081.Text).ToString
        wSql += ",JB1082 =  " + Decimal.Parse(JB1082.Text).ToString
        wSql += ",JB1083 =  " + Decimal.Parse(JB1083.Text).ToString
        wSql += ",JB1086 =  " + Decimal.Parse(JB1086.Text).ToString
        wSql += ",JB1091 =  " + Decimal.Parse(JB1091.Text).ToString
        wSql += ",JB1092 =  " + Decimal.Parse(JB1092.Text).ToString
        wSql += ",JB1093 =  " + Decimal.Parse(JB1093.Text).ToString
        wSql += ",JB1096 =  " + Decimal.Parse(JB1096.Text).ToString
        wSql += ",JB2011 =  " + Decimal.Parse(JB2011.Text).ToString
        wSql += ",JB2012 =  " + Decimal.Parse(JB2012.Text).ToString
        wSql += ",JB2013 =  " + Decimal.Parse(JB2013.Text).ToString
        wSql += ",JB2016 =  " + Decimal.Parse(JB2016.Text).ToString
        wSql += ",JB2021 =  " + Decimal.Parse(JB2021.Text).ToString
        wSql += ",JB2022 =  " + Decimal.Parse(JB2022.Text).ToString
        wSql += ",JB2023 =  " + Decimal.Parse(JB2023.Text).ToString
        wSql += ",JB2026 =  " + Decimal.Parse(JB2026.Text).ToString
        wSql += ",JB2032 =  " + Decimal.Parse(JB2032.Text).ToString
        wSql += ",JB2033 =  " + Decimal.Parse(JB2033.Text).ToString
        wSql += ",JB2036 =  " + Decimal.Parse(JB2036.Text).ToString
        wSql += ",JB2061 =  " + Decimal.Parse(JB2061.Text).ToString
        wSql += ",JB2062 =  " + Decimal.Parse(JB2062.Text).ToString
        wSql += ",JB2063 =  " + Decimal.Parse(JB2063.Text).ToString
        wSql += ",JB2066 =  " + Decimal.Parse(JB2066.Text).ToString
        wSql += ",JB2081 =  " + Decimal.Parse(JB2081.Text).ToString
        wSql += ",JB2082 =  " + Decimal.Parse(JB2082.Text).ToString
        wSql += ",JB2083 =  " + Decimal.Parse(JB2083.Text).ToString
        wSql += ",JB2086 =  " + Decimal.Parse(JB2086.Text).ToString
        wSql += ",JB2091 =  " + Decimal.Parse(JB2091.Text).ToString
        wSql += ",JB2092 =  " + Decimal.Parse(JB2092.Text).ToString
        wSql += ",JB2093 =  " + Decimal.Parse(JB2093.Text).ToString
        wSql += ",JB2096 =  " + Decimal.Parse(JB2096.Text).ToString
        wSql += ",JB3011 =  " + Decimal.Parse(JB3011.Text).ToString
        wSql += ",JB3012 =  " + Decimal.Parse(JB3012.Text).ToString
        wSql += ",JB3013 =  " + Decimal.Parse(JB3013.Text).ToString
        wSql += ",JB3016 =  " + Decimal.Parse(JB3016.Text).ToString
        wSql += ",JB3021 =  " + Decimal.Parse(JB3021.Text).ToString
        wSql += ",JB3022 =  " + Decimal.Parse(JB3022.Text).ToString
        wSql += ",JB3023 =  " + Decimal.Parse(JB3023.Text).ToString
        wSql += ",JB3026 =  " + Decimal.Parse(JB3026.Text).ToString
        wSql += ",JB3032 =  " + Decimal.Parse(JB3032.Text).ToString
        wSql += ",JB3033 =  " + Decimal.Parse(JB3033.Text).ToString
        wSql += ",JB3036 =  " + Decimal.Parse(JB3036.Text).ToString
        wSql += ",JB3061 =  " + Decimal.Parse(JB3061.Text).ToString
        wSql += ",JB3062 =  " + Decimal.Parse(JB3062.Text).ToString
        wSql += ",JB3063 =  " + Decimal.Parse(JB3063.Text).ToString
        wSql += ",JB3066 =  " + Decimal.Parse(JB3066.Text).ToString
        wSql += ",JB3081 =  " + Decimal.Parse(JB3081.Text).ToString
        wSql += ",JB3082 =  " + Decimal.Parse(JB3082.Text).ToString
        wSql += ",JB3083 =  " + Decimal.Parse(JB3083.Text).ToString
        wSql += ",JB3086 =  " + Decimal.Parse(JB3086.Text).ToString
        wSql += ",JB3091 =  " + Decimal.Parse(JB3091.Text).ToString
        wSql += ",JB3092 =  " + Decimal.Parse(JB3092.Text).ToString
        wSql += ",JB3093 =  " + Decimal.Parse(JB3093.Text).ToString
        wSql += ",JB3096 =  " + Decimal.Parse(JB3096.Text).ToString
        wSql += ",JB5011 =  " + Decimal.Parse(JB5011.Text).ToString
        wSql += ",JB5012 =  " + Decimal.Parse(JB5012.Text).ToString
        wSql += ",JB5013 =  " + Decimal.Parse(JB5013.Text).ToString
        wSql += ",JB5016 =  " + Decimal.Parse(JB5016.Text).ToString
        wSql += ",JB5021 =  " + Decimal.Parse(JB5021.Text).ToString
        wSql += ",JB5022 =  " + Decimal.Parse(JB5022.Text).ToString
        wSql += ",JB5023 =  " + Decimal.Parse(JB5023.Text).ToString
        wSql += ",JB5026 =  " + Decimal.Parse(JB5026.Text).ToString
        wSql += ",JB5032 =  " + Decimal.Parse(JB5032.Text).ToString
        wSql += ",JB5033 =  " + Decimal.Parse(JB5033.Text).ToString
        wSql += ",JB5036 =  " + Decimal.Parse(JB5036.Text).ToString
        wSql += ",JB5061 =  " + Decimal.Parse(JB5061.Text).ToString
        wSql += ",JB5062 =  " + Decimal.Parse(JB5062.Text).ToString
        wSql += ",JB5063 =  " + Decimal.Parse(JB5063.Text).ToString
        wSql += ",JB5066 =  " + Decimal.Parse(JB5066.Text).ToString
        wSql += ",JB5081 =  " + Decimal.Parse(JB5081.Text).ToString
        wSql += ",JB5082 =  " + Decimal.Parse(JB5082.Text).ToString
        wSql += ",JB5083 =  " + Decimal.Parse(JB5083.Text).ToString
        wSql += ",JB5086 =  " + Decimal.Parse(JB5086.Text).ToString
        wSql += ",JB5091 =  " + Decimal.Parse(JB5091.Text).ToString
        wSql += ",JB5092 =  " + Decimal.Parse(JB5092.Text).ToString
        wSql += ",JB5093 =  " + Decimal.Parse(JB5093.Text).ToString
        wSql += ",JB5096 =  " + Decimal.Parse(JB5096.Text).ToString
        wSql += ",JB4011 =  " + Decimal.Parse(JB4011.Text).ToString
        wSql += ",JB4012 =  " + Decimal.Parse(JB4012.Text).ToString
        wSql += ",JB4013 =  " + Decimal.Parse(JB4013.Text).ToString
        wSql += ",JB4016 =  " + Decimal.Parse(JB4016.Text).ToString
        wSql += ",JB4021 =  " + Decimal.Parse(JB4021.Text).ToString
        wSql += ",JB4022 =  " + Decimal.Parse(JB4022.Text).ToString
        wSql += ",JB4023 =  " + Decimal.Parse(JB4023.Text).ToString
        wSql += ",JB4026 =  " + Decimal.Parse(JB4026.Text).ToString
        wSql += ",JB4032 =  " + Decimal.Parse(JB4032.Text).ToString
        wSql += ",JB4033 =  " + Decimal.Parse(JB4033.Text).ToString
        wSql += ",JB4036 =  " + Decimal.Parse(JB4036.Text).ToString
        wSql += ",JB4061 =  " + Decimal.Parse(JB4061.Text).ToString
        wSql += ",JB4062 =  " + Decimal.Parse(JB4062.Text).ToString
        wSql += ",JB4063 =  " + Decimal.Parse(JB4063.Text).ToString
        wSql += ",JB4066 =  " + Decimal.Parse(JB4066.Text).ToString
        wSql += ",JB4081 =  " + Decimal.Parse(JB4081.Text).ToString
        wSql += ",JB4082 =  " + Decimal.Parse(JB4082.Text).ToString
        wSql += ",JB4083 =  " + Decimal.Parse(JB4083.Text).ToString
        wSql += ",JB4086 =  " + Decimal.Parse(JB4086.Text).ToString
        wSql += ",JB4091 =  " + Decimal.Parse(JB4091.Text).ToString
        wSql += ",JB4092 =  " + Decimal.Parse(JB4092.Text).ToString
        wSql += ",JB4093 =  " + Decimal.Parse(JB4093.Text).ToString
        wSql += ",JB4096 =  " + Decimal.Parse(JB4096.Text).ToString
        ' TCD is written from the page's TCD box, while the WHERE clause matches TCD on
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so a different value in the box changes the row's TCD key.
        wSql += ",TCD =  " + Decimal.Parse(TCD.Text).ToString
        ' UPDCHK is set to gupdchk(0), the new token. The WHERE clause below requires the stored
        ' token to equal gupdchk(1), so a row whose token has changed since it was read is left
        ' untouched.
        wSql += ",UPDCHK = '" + gupdchk(0) + "'"
        ' NENDO is compared as a quoted string built by CStr from gﾈﾝﾄﾞ, while TCD and HCD are
        ' compared as bare numbers.
        wSql += "  where NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' When the token does not match, the UPDATE affects zero rows without raising an error, so
        ' a conflict only shows up in the affected row count seen by whatever executes the
        ' statement.
        wSql += " AND UPDCHK = '" + gupdchk(1) + "';"

        Return wSql
    End Function
    ''' <summary>
    ''' Same pattern for JBNC11A, covering the JB11xx, JB6xxx and JB7xxx boxes. It sets the same new
    ''' token gupdchk(0) but checks against gupdchk(2), so each table is matched against its own
    ''' expected token.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim wSql As String = "UPDATE JBNC11A SET "
        'ﾊﾞｯｸｱｯﾌﾟを事前に行っている
        wSql += " JB1101 =  " + Decimal.Parse(JB1101.Text).ToString
        wSql += ",JB1102 =  " + Decimal.Parse(JB1102.Text).ToString
        wSql += ",JB1103 =  " + Decimal.Parse(JB1103.Text).ToString
        wSql += ",JB1106 =  " + Decimal.Parse(JB1106.Text).ToString
        wSql += ",JB1111 =  " + Decimal.Parse(JB1111.Text).ToString
        wSql += ",JB1112 =  " + Decimal.Parse(JB1112.Text).ToString
        wSql += ",JB1113 =  " + Decimal.Parse(JB1113.Text).ToString
        wSql += ",JB1116 =  " + Decimal.Parse(JB1116.Text).ToString
        wSql += ",JB1121 =  " + Decimal.Parse(JB1121.Text).ToString
        wSql += ",JB1122 =  " + Decimal.Parse(JB1122.Text).ToString
        wSql += ",JB1123 =  " + Decimal.Parse(JB1123.Text).ToString
        wSql += ",JB1126 =  " + Decimal.Parse(JB1126.Text).ToString
        wSql += ",JB1131 =  " + Decimal.Parse(JB1131.Text).ToString
        wSql += ",JB1132 =  " + Decimal.Parse(JB1132.Text).ToString
        wSql += ",JB1133 =  " + Decimal.Parse(JB1133.Text).ToString
        wSql += ",JB1136 =  " + Decimal.Parse(JB1136.Text).ToString
        wSql += ",JB6011 =  " + Decimal.Parse(JB6011.Text).ToString
        wSql += ",JB6012 =  " + Decimal.Parse(JB6012.Text).ToString
        wSql += ",JB6013 =  " + Decimal.Parse(JB6013.Text).ToString
        wSql += ",JB6016 =  " + Decimal.Parse(JB6016.Text).ToString
        wSql += ",JB6021 =  " + Decimal.Parse(JB6021.Text).ToString
        wSql += ",JB6022 =  " + Decimal.Parse(JB6022.Text).ToString
        wSql += ",JB6023 =  " + Decimal.Parse(JB6023.Text).ToString
        wSql += ",JB6026 =  " + Decimal.Parse(JB6026.Text).ToString
        wSql += ",JB6032 =  " + Decimal.Parse(JB6032.Text).ToString
        wSql += ",JB6033 =  " + Decimal.Parse(JB6033.Text).ToString
        wSql += ",JB6036 =  " + Decimal.Parse(JB6036.Text).ToString
        wSql += ",JB6061 =  " + Decimal.Parse(JB6061.Text).ToString
        wSql += ",JB6062 =  " + Decimal.Parse(JB6062.Text).ToString
        wSql += ",JB6063 =  " + Decimal.Parse(JB6063.Text).ToString
        wSql += ",JB6066 =  " + Decimal.Parse(JB6066.Text).ToString
        wSql += ",JB6081 =  " + Decimal.Parse(JB6081.Text).ToString
        wSql += ",JB6082 =  " + Decimal.Parse(JB6082.Text).ToString
        wSql += ",JB6083 =  " + Decimal.Parse(JB6083.Text).ToString
        wSql += ",JB6086 =  " + Decimal.Parse(JB6086.Text).ToString
        wSql += ",JB6091 =  " + Decimal.Parse(JB6091.Text).ToString
        wSql += ",JB6092 =  " + Decimal.Parse(JB6092.Text).ToString
        wSql += ",JB6093 =  " + Decimal.Parse(JB6093.Text).ToString
        wSql += ",JB6096 =  " + Decimal.Parse(JB6096.Text).ToString
        wSql += ",JB7011 =  " + Decimal.Parse(JB7011.Text).ToString
        wSql += ",JB7012 =  " + Decimal.Parse(JB7012.Text).ToString
        wSql += ",JB7013 =  " + Decimal.Parse(JB7013.Text).ToString
        wSql += ",JB7016 =  " + Decimal.Parse(JB7016.Text).ToString
        wSql += ",JB7021 =  " + Decimal.Parse(JB7021.Text).ToString
        wSql += ",JB7022 =  " + Decimal.Parse(JB7022.Text).ToString
        wSql += ",JB7023 =  " + Decimal.Parse(JB7023.Text).ToString
        wSql += ",JB7026 =  " + Decimal.Parse(JB7026.Text).ToString
        wSql += ",JB7032 =  " + Decimal.Parse(JB7032.Text).ToString
        wSql += ",JB7033 =  " + Decimal.Parse(JB7033.Text).ToString
        wSql += ",JB7036 =  " + Decimal.Parse(JB7036.Text).ToString
        wSql += ",JB7061 =  " + Decimal.Parse(JB7061.Text).ToString
        wSql += ",JB7062 =  " + Decimal.Parse(JB7062.Text).ToString
        wSql += ",JB7063 =  " + Decimal.Parse(JB7063.Text).ToString
        wSql += ",JB7066 =  " + Decimal.Parse(JB7066.Text).ToString
        wSql += ",JB7081 =  " + Decimal.Parse(JB7081.Text).ToString
        wSql += ",JB7082 =  " + Decimal.Parse(JB7082.Text).ToString
        wSql += ",JB7083 =  " + Decimal.Parse(JB7083.Text).ToString
        wSql += ",JB7086 =  " + Decimal.Parse(JB7086.Text).ToString
        wSql += ",JB7091 =  " + Decimal.Parse(JB7091.Text).ToString
        wSql += ",JB7092 =  " + Decimal.Parse(JB7092.Text).ToString
        wSql += ",JB7093 =  " + Decimal.Parse(JB7093.Text).ToString
        wSql += ",JB7096 =  " + Decimal.Parse(JB7096.Text).ToString
        wSql += ",UPDCHK = '" + gupdchk(0) + "'"
        wSql += "  where NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Because both builders write gupdchk(0), the two tables end up holding the same token
        ' value once both statements succeed, even if they started with different ones.
        wSql += " AND UPDCHK = '" + gupdchk(2) + "';"

        Return wSql
    End Function



    ''' <summary>
    ''' Saves the screen only when Gamen_Check passes. If the check fails or Data_Update returns
    ''' False, nothing on the page changes, so the back button keeps its OnClientClick and the exit
    ''' is later logged as a cancellation.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = True Then
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' The message goes through JMsgBox, which registers a fixed-key script block, so it
            ' appears once when the page renders.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the calculation-spec PDF in a pop-up. The file name is built from the four-digit year
    ''' of gﾈﾝﾄﾞ, so a year with no matching PDF under the PDF folder shows a missing page in the
    ''' new window.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/JBC0001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the screen. It picks the log label from the insurer number, records either a
    ''' completion or a cancellation, and redirects to gmenu, or to JMENU3.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' With pm.gLock equal to 1 the user goes straight back. Response.Redirect with one
        ' argument ends the response, so in that case no log entry is written and JSK画 is not
        ' called.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The label stays empty unless the number is one of three totals codes: 0 gives 都道府県計, 999
        ' gives 市町村計 and 888 gives 組合計. An ordinary insurer number such as 123 logs an empty name.
        Dim wHCDName As String = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            wHCDName = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            wHCDName = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            wHCDName = "組合計"
        End If
        ' An empty OnClientClick means 登録ボタン_Click saved successfully during this page's lifetime.
        ' Only then is JSK画 run for the year and prefecture and the plain entry log written.
        If 戻るボタン.OnClientClick = "" Then
            Dim CJan1 As New ClsJan
            Call CJan1.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), wHCDName, "実績報告", "入力処理　年報Ｃ（１）", "")
        Else
            ' Any other value means no successful save happened, so the same log is written with
            ' the キャンセル suffix.
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), wHCDName, "実績報告", "入力処理　年報Ｃ（１）（キャンセル）", "")
        End If
        ' This redirect ends request processing, so nothing placed after it in the method would
        ' run.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    ''' <summary>
    ''' Queues a window.open call that runs when the page loads. pTitle becomes the target window
    ''' name, so opening again with the same title reuses that window instead of creating another.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' Random.Next(99999) returns 0 to 99998, formatted to five digits, e.g. 42 becomes
        ' Key00042. A distinct key lets several windows be queued in one response, since
        ' ClientScript ignores a script registered again under the same type and key.
        Dim value As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(
            Me.GetType(), "Key" + value.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as two lines of a browser alert when the page next renders.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both quote characters are removed from pMsg2 so the text cannot end the
        ' single-quoted JavaScript literal early; for example, it's becomes its.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The key Mess1 is fixed, so only the first message registered during a request is emitted
        ' and later calls in the same request are ignored. The \n in the VB string reaches
        ' JavaScript as an escape and splits the alert into two lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1",
        "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
