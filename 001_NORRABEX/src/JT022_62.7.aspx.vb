' Saves one record spread over the tables JISKT22 and JISKT222 to JISKT225, keyed by year (NENDO),
' TCD and HCD, by building one UPDATE per table from the page's text boxes. Each UPDATE writes
' gupdchk(0) into UPDCHK and only matches a row whose stored UPDCHK equals that table's own slot,
' gupdchk(1) to gupdchk(5), so a row changed since it was read is left untouched. The register
' button runs Gamen_Check and Data_Update, then clears the back button's client script as a mark
' of success. The back button reads that mark: when it is set it keeps the rows, and otherwise it
' deletes the key's rows from all five tables before redirecting to the menu.
Imports System.Random

Partial Public Class JT022画62
    Inherits System.Web.UI.Page

#Region "更新用(1)コード生成処理"

    '*---------------------------------------------------------------------------------------
    '*  材料部分更新SQL文    2016/01/26
    '*---------------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String
        ' Every field goes through Decimal.Parse and ToString, so the value lands in the SQL
        ' unquoted as a plain number: " 1,250.5 " parses to 1250.5 and is written as 1250.5. Empty
        ' or non-numeric text throws FormatException, and a value too large for Decimal throws
        ' OverflowException, before any SQL is returned.
        Dim s As String

        s = "UPDATE JISKT22 SET "
        s = s & " J0091 =  " & Decimal.Parse(J091.Text).ToString
        s = s & ",J0092 =  " & Decimal.Parse(J092.Text).ToString
        s = s & ",J0094 =  " & Decimal.Parse(J094.Text).ToString
        s = s & ",J0095 =  " & Decimal.Parse(J095.Text).ToString
        s = s & ",J4061 =  " & Decimal.Parse(J4061.Text).ToString
        s = s & ",J0096 =  " & Decimal.Parse(J096.Text).ToString
        s = s & ",J4062 =  " & Decimal.Parse(J4062.Text).ToString
        s = s & ",J0098 =  " & Decimal.Parse(J098.Text).ToString
        s = s & ",J4063 =  " & Decimal.Parse(J4063.Text).ToString
        s = s & ",J0111 =  " & Decimal.Parse(J111.Text).ToString
        s = s & ",J0112 =  " & Decimal.Parse(J112.Text).ToString
        s = s & ",J0114 =  " & Decimal.Parse(J114.Text).ToString
        s = s & ",J0115 =  " & Decimal.Parse(J115.Text).ToString
        s = s & ",J4071 =  " & Decimal.Parse(J4071.Text).ToString
        s = s & ",J0116 =  " & Decimal.Parse(J116.Text).ToString
        s = s & ",J4072 =  " & Decimal.Parse(J4072.Text).ToString
        s = s & ",J0118 =  " & Decimal.Parse(J118.Text).ToString
        s = s & ",J4073 =  " & Decimal.Parse(J4073.Text).ToString
        s = s & ",J4161 =  " & Decimal.Parse(J4161.Text).ToString
        s = s & ",J4171 =  " & Decimal.Parse(J4171.Text).ToString
        ' UPDCHK is set to the new token gupdchk(0), while the WHERE clause below still demands
        ' the old token gupdchk(1). If another session has already replaced it, no row matches and
        ' this table is not updated.
        s = s & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, but TCD and HCD are appended unquoted as numbers.
        s = s & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        s = s & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s = s & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The trailing semicolon lets this statement be concatenated with others into one batch,
        ' in the same way the back handler joins its deletes.
        s = s & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return s

    End Function

    ''' <summary>
    ''' Same pattern for JISKT222, whose row is matched against the slot gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim s As String

        s = "UPDATE JISKT222 SET "
        s = s & " J0674 =  " & Decimal.Parse(J674.Text).ToString
        s = s & ",J0675 =  " & Decimal.Parse(J675.Text).ToString
        s = s & ",J0676 =  " & Decimal.Parse(J676.Text).ToString
        s = s & ",J0677 =  " & Decimal.Parse(J677.Text).ToString
        s = s & ",J4101 =  " & decimal.Parse(J4101.Text).tostring
        s = s & ",J0678 =  " & decimal.Parse(J678.Text).ToString
        s = s & ",J4102 =  " & Decimal.Parse(J4102.Text).ToString
        s = s & ",J0679 =  " & decimal.Parse(J679.Text).tostring
        s = s & ",J0694 =  " & Decimal.Parse(J694.Text).ToString
        s = s & ",J0695 =  " & Decimal.Parse(J695.Text).ToString
        s = s & ",J0696 =  " & Decimal.Parse(J696.Text).ToString
        s = s & ",J0697 =  " & Decimal.Parse(J697.Text).ToString
        s = s & ",J4111 =  " & Decimal.Parse(J4111.Text).ToString
        s = s & ",J0698 =  " & Decimal.Parse(J698.Text).ToString
        s = s & ",J4112 =  " & Decimal.Parse(J4112.Text).ToString
        s = s & ",J0699 =  " & Decimal.Parse(J699.Text).ToString
        s = s & ",UPDCHK = '" & gupdchk(0) & "'"
        s = s & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        s = s & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s = s & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s = s & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return s

    End Function


    ''' <summary>
    ''' Same pattern for JISKT223, matched against the slot gupdchk(3).
    ''' </summary>
    Private Function Sql_Update_Set_03() As String
        Dim s As String

        s = "UPDATE JISKT223 SET "
        s = s & " J0704 =  " & decimal.Parse(J704.Text).tostring
        s = s & ",J0705 =  " & decimal.Parse(J705.Text).tostring
        s = s & ",J0706 =  " & decimal.Parse(J706.Text).tostring
        s = s & ",J0707 =  " & Decimal.Parse(J707.Text).ToString
        s = s & ",J4121 =  " & decimal.Parse(J4121.Text).ToString
        s = s & ",J0708 =  " & decimal.Parse(J708.Text).ToString
        s = s & ",J4122 =  " & decimal.Parse(J4122.Text).ToString
        s = s & ",J0709 =  " & decimal.Parse(J709.Text).ToString
        s = s & ",J0724 =  " & decimal.Parse(J724.Text).ToString
        s = s & ",J0725 =  " & decimal.Parse(J725.Text).ToString
        s = s & ",J0726 =  " & decimal.Parse(J726.Text).ToString
        s = s & ",J0727 =  " & decimal.Parse(J727.Text).ToString
        s = s & ",J4131 =  " & decimal.Parse(J4131.Text).ToString
        s = s & ",J0728 =  " & decimal.Parse(J728.Text).ToString
        s = s & ",J4132 =  " & decimal.Parse(J4132.Text).ToString
        s = s & ",J0729 =  " & decimal.Parse(J729.Text).ToString
        s = s & ",UPDCHK = '" & gupdchk(0) & "'"
        s = s & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        s = s & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s = s & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s = s & " AND UPDCHK = '" & gupdchk(3) & "';"

        Return s

    End Function

    ''' <summary>
    ''' Same pattern for JISKT224, matched against the slot gupdchk(4).
    ''' </summary>
    Private Function Sql_Update_Set_04() As String
        Dim s As String

        s = "UPDATE JISKT224 SET "
        s = s & " J0734 =  " & decimal.Parse(J734.Text).tostring
        s = s & ",J0735 =  " & decimal.Parse(J735.Text).tostring
        s = s & ",J0736 =  " & decimal.Parse(J736.Text).tostring
        s = s & ",J0737 =  " & decimal.Parse(J737.Text).tostring
        s = s & ",J4141 =  " & decimal.Parse(J4141.Text).tostring
        s = s & ",J0738 =  " & decimal.Parse(J738.Text).tostring
        s = s & ",J4142 =  " & decimal.Parse(J4142.Text).tostring
        s = s & ",J0739 =  " & decimal.Parse(J739.Text).tostring
        s = s & ",J0754 =  " & decimal.Parse(J754.Text).tostring
        s = s & ",J0755 =  " & decimal.Parse(J755.Text).tostring
        s = s & ",J0756 =  " & decimal.Parse(J756.Text).tostring
        s = s & ",J0757 =  " & decimal.Parse(J757.Text).tostring
        s = s & ",J4151 =  " & decimal.Parse(J4151.Text).tostring
        s = s & ",J0758 =  " & decimal.Parse(J758.Text).tostring
        s = s & ",J4152 =  " & decimal.Parse(J4152.Text).tostring
        s = s & ",J0759 =  " & decimal.Parse(J759.Text).tostring
        s = s & ",UPDCHK = '" & gupdchk(0) & "'"
        s = s & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        s = s & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s = s & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s = s & " AND UPDCHK = '" & gupdchk(4) & "';"

        Return s

    End Function


    ''' <summary>
    ''' Same pattern for JISKT225, whose columns are all J40xx fields, matched against the slot
    ''' gupdchk(5).
    ''' </summary>
    Private Function Sql_Update_Set_05() As String
        Dim s As String

        s = "UPDATE JISKT225 SET "
        s = s & " J4081 =  " & decimal.Parse(J4081.Text).ToString
        s = s & ",J4082 =  " & decimal.Parse(J4082.Text).ToString
        s = s & ",J4083 =  " & decimal.Parse(J4083.Text).ToString
        s = s & ",J4084 =  " & decimal.Parse(J4084.Text).ToString
        s = s & ",J4085 =  " & decimal.Parse(J4085.Text).ToString
        s = s & ",J4086 =  " & decimal.Parse(J4086.Text).ToString
        s = s & ",J4087 =  " & decimal.Parse(J4087.Text).ToString
        s = s & ",J4088 =  " & decimal.Parse(J4088.Text).ToString
        s = s & ",J4091 =  " & decimal.Parse(J4091.Text).ToString
        s = s & ",J4092 =  " & decimal.Parse(J4092.Text).ToString
        s = s & ",J4093 =  " & decimal.Parse(J4093.Text).ToString
        s = s & ",J4094 =  " & decimal.Parse(J4094.Text).tostring
        s = s & ",J4095 =  " & decimal.Parse(J4095.Text).tostring
        s = s & ",J4096 =  " & decimal.Parse(J4096.Text).tostring
        s = s & ",J4097 =  " & decimal.Parse(J4097.Text).tostring
        s = s & ",J4098 =  " & decimal.Parse(J4098.Text).tostring
        s = s & ",UPDCHK = '" & gupdchk(0) & "'"
        s = s & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'"
        s = s & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s = s & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s = s & " AND UPDCHK = '" & gupdchk(5) & "';"

        Return s

    End Function


#End Region

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' A failed screen check stops here, so nothing is saved and the back button's client
        ' script stays as it was.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' The back button's client script is cleared only after Data_Update succeeds. Because the
        ' control persists that empty value across postbacks, a later click on the back button
        ' treats the record as saved.
        If Data_Update() = False Then Exit Sub
        戻るボタン.OnClientClick = ""
        ' This alert's text contains no quotes or line breaks, so JMsgBox leaves it unchanged.
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the calculation specification PDF in a separate browser window titled by the
        ' second argument.
        Call Window_Open("PDF/JT022画62.pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim sSql As String

        '***戻る時の処理を追加する***Start
        If pm.gLock = 1 Then
            ' When pm.gLock is 1, the user leaves at once; Response.Redirect ends the response, so
            ' the logging and deleting below never run.
            If gmenu = "" Then
                Response.Redirect("B2MENU61.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty client script means a save succeeded in this page's lifetime, so the rows are
        ' kept and the visit is logged normally.
        If 戻るボタン.OnClientClick = "" Then
            Dim oClsBan As New ClsBan()
            Call oClsBan.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（２）（実績報告）", "")

        Else
            ' No save happened, so the rows for this year and code pair are removed from all five
            ' tables in one batch.
            Dim WOdbcDb As New OdbcDbIf()
            sSql = "Delete From JISKT22 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From JISKT222 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From JISKT223 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From JISKT224 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From JISKT225 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete is executed only when pm.gB22 is 0; otherwise the rows stay, though the
            ' cancellation is still logged.
            If pm.gB22 = 0 Then
                WOdbcDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' Finally disconnects and disposes the connection even when ExecuteSql5 throws.
                Try
                    WOdbcDb.ExecuteSql5(sSql, -1)
                Finally
                    WOdbcDb.Disconnect()
                    WOdbcDb.Dispose()
                End Try
            End If

            ' The cancel path is logged with a distinct description so it can be told apart from a
            ' normal return.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（２）（実績報告）（キャンセル）", "")
        End If

        ' Both paths end here and return to gmenu, falling back to B2MENU61.aspx when gmenu is
        ' empty.
        If gmenu = "" Then
            Response.Redirect("B2MENU61.aspx")
        Else
            Response.Redirect(gmenu)
        End If
        Exit Sub
        '***戻る時の処理を追加する***End

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim gR As New Random
        ' Next(99999) returns 0 to 99998, and the key is padded to five digits, so 42 becomes
        ' "Key00042". Two calls in one request therefore register separate scripts unless they
        ' draw the same number.
        Dim s As Integer = gR.Next(99999)
        ' The script opens pName in a named window of fixed size 900 by 750 at the top-left
        ' corner, with scrollbars and resizing enabled.
        Page.ClientScript.RegisterStartupScript(Me.GetType, "Key" & s.ToString("00000"), "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removing CR, LF and both quote characters from pMsg2 keeps it from ending the JavaScript
        ' string literal early. pMsg1 is inserted without this treatment.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so within one request only the first JMsgBox call is
        ' registered and any later message is dropped.
        Page.ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
