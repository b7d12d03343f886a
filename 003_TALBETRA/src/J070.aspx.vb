' Code-behind for an input page that edits one JISY0812A row, keyed by NENDO, TCD and HCD taken
' from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register button runs Data_Update,
' ClsKousin.J07022更 and Data_Set inside one ODBC transaction and commits them together. On any
' exception it rolls back, restores the gupdchk update-check tokens in Session and logs the error.
' Sql_Update_Set_01 turns the numeric text boxes into an UPDATE guarded by a pair of UPDCHK
' tokens. The back button treats an empty 戻るボタン.OnClientClick as "registered"; otherwise leaving
' counts as a cancel and may delete the row.
Imports System.Data.Odbc

Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ' 変数定義
    Dim guserid As String
    ''' <summary>
    ''' Supplies the TCD key value; it is written into the SQL WHERE clauses here as a bare number,
    ''' not a quoted string.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Supplies the HCD key value; the update only matches rows whose HCD also lies between 1 and
    ''' 887.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used both as the NENDO key, compared as the text CStr produces from the Date, and as the
    ''' year for the specification PDF name.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target for leaving the page; an empty string means JMENU1.aspx is used instead.
    ''' </summary>
    Dim gmenu As String

    ''' <summary>
    ''' Only its gLock field is read here: a value of 1 makes the back button redirect at once,
    ''' skipping the cancel and logging steps.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0015 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0016 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0017 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0018 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0019 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' 履歴データ作成用更新SQL文生成処理
    ''' </summary>
    ''' <returns>生成されたSQL文</returns>
    ''' <remarks>更新項目を元にSQL文を生成しそれを返す</remarks>
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE statement for the current key. Every column value comes from a text
        ' box of the same name, so adding a column means adding both a control and a line here.
        Dim sSQL As String = "UPDATE JISY0812A SET "
        ' Decimal.Parse throws a FormatException on empty or non-numeric text, so no SQL is
        ' produced in that case. The default Number style accepts thousands separators and keeps
        ' scale, so "1,234" becomes 1234 and "12.50" stays "12.50".
        sSQL += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        sSQL += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sSQL += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sSQL += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        sSQL += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        sSQL += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sSQL += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        sSQL += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        sSQL += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        sSQL += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sSQL += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sSQL += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        sSQL += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        sSQL += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sSQL += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        sSQL += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        sSQL += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        sSQL += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sSQL += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sSQL += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        sSQL += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        sSQL += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        sSQL += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        sSQL += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        sSQL += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        sSQL += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        sSQL += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sSQL += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        sSQL += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        sSQL += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        sSQL += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        sSQL += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        sSQL += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        sSQL += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sSQL += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sSQL += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        sSQL += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        sSQL += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sSQL += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sSQL += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        sSQL += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        sSQL += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sSQL += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sSQL += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        sSQL += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sSQL += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sSQL += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sSQL += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sSQL += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        sSQL += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        sSQL += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        sSQL += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sSQL += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sSQL += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        sSQL += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        sSQL += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        sSQL += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        sSQL += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        sSQL += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sSQL += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sSQL += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        sSQL += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        sSQL += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        sSQL += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        sSQL += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        sSQL += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sSQL += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sSQL += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        sSQL += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        sSQL += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        sSQL += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        sSQL += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        sSQL += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sSQL += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sSQL += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        sSQL += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sSQL += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        sSQL += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        sSQL += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        sSQL += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sSQL += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        sSQL += ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        sSQL += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        sSQL += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sSQL += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        sSQL += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        sSQL += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        sSQL += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        sSQL += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        sSQL += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        sSQL += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        sSQL += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sSQL += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        sSQL += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        sSQL += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        sSQL += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        sSQL += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        sSQL += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        sSQL += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sSQL += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sSQL += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sSQL += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sSQL += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        sSQL += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sSQL += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        sSQL += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        sSQL += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        sSQL += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        sSQL += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sSQL += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sSQL += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        sSQL += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sSQL += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        sSQL += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        sSQL += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        sSQL += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        sSQL += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sSQL += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        sSQL += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sSQL += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        ' Each value is emitted unquoted, so the SQL relies on Decimal.ToString producing a plain
        ' numeric literal under the current culture.
        sSQL += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' 更新チェック
        sSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        ' Where
        sSQL += "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and  HCD between 001 and 887"
        ' Optimistic check: the row matches only while its UPDCHK still equals gupdchk(1), and the
        ' SET clause above replaces it with gupdchk(0). If another session changed UPDCHK first,
        ' the statement updates zero rows.
        sSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        ' The statement ends in a semicolon and holds exactly one UPDATE.
        Return sSQL
    End Function

    ''' <summary>
    ''' 「チェック」ボタン押下処理
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' 「登録」ボタン押下処理
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' One connection object carries the whole transaction; it is passed to Data_Update,
        ' ClsKousin and Data_Set so that all their writes commit or roll back together.
        Dim da As OdbcDbIf = New OdbcDbIf()

        Dim UpdChk_Org() As String = {String.Empty, String.Empty, String.Empty}
        ' Holds this method's name, which serves as both the alert title and the method field of
        ' the error log line.
        Dim T As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Nothing is connected or written unless Gamen_Check returns True.
        If Gamen_Check() = True Then
            ' Copies the three tokens before any write, so the Catch block can put back the values
            ' this request started with.
            UpdChk_Org(0) = gupdchk(0)
            UpdChk_Org(1) = gupdchk(1)
            UpdChk_Org(2) = gupdchk(2)

            Try
                da.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
                da.BeginTransaction()
                ' 排他制御クリア
                ' UPDCHK項目を更新チェック用変数にセット
                Call Data_Update(da)
                ' ClsKousin gets the same connection and the same three key values as this page,
                ' so its update runs on the same row inside the open transaction.
                Dim cln As ClsKousin = New ClsKousin(da) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                }
                ' ===> V2.0.0 G関連追加に対しての対応
                cln.J07022更(0)
                ' Data_Set runs after ClsKousin and before the commit, so a failure in it also
                ' undoes the earlier updates.
                Call Data_Set(da)
                da.CommitTransaction()
                ''ポップアップ化に伴い追加
                戻るボタン.OnClientClick = ""
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' Clears the new-value token and restores the other two from the copies, then
                ' stores the array back in Session("UpdChk") so the next attempt starts from the
                ' pre-request state.
                gupdchk(0) = String.Empty
                gupdchk(1) = UpdChk_Org(1)
                gupdchk(2) = UpdChk_Org(2)
                Session("UpdChk") = gupdchk

                ' Rollback runs in every failure path, including when the failure came from
                ' Connect or BeginTransaction.
                da.RollbackTransaction()

                Dim strUser As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim strUserAgent As String = Request.Browser.Browser & Request.Browser.Version
                ' The log line records the client address, the browser name plus version, the user
                ' id, the page name, the method name, and the exception's source and message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUser, strUserAgent, guserid, "J07022画", T, ex.Source, ex.Message))

                ' ex.Message goes through JMsgBox, which removes quotes and line breaks before
                ' showing it.
                Call JMsgBox(T, ex.Message)

            Finally
                ' Runs on success and on failure, after the commit or the rollback.
                da.Disconnect()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' 「計算仕様」ボタン押下処理
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ, giving "PDF/J070202_yyyy.pdf" as a
        ' path relative to the page.
        Dim pdf As String = "PDF/J070202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"
        Call Window_Open(pdf, "計算式表示")
    End Sub

    ''' <summary>
    ''' 「戻る」ボタン押下処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(String) ends the response, so when gLock is 1 none of the code below
        ' runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then Response.Redirect("JMENU1.aspx") Else Response.Redirect(gmenu)
        End If
        'ポップアップ化に伴い追加
        If 戻るボタン.OnClientClick = "" Then
            Dim cjan As ClsJan = New ClsJan
            ' Passes the three key values plus the constants 0, 0, 1 and 887; 887 matches the
            ' upper HCD bound used in the update.
            Call cjan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（２）", "")
        Else
            Dim odbc As New OdbcDbIf
            Dim strSql As String
            ' Builds a DELETE for the same NENDO, TCD and HCD key that the update targets.
            strSql = "Delete From JISY0812A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 returns 0 for FLG58 in 実績有無表 for the same
            ' key. Any other result keeps the row, but the cancel is still logged.
            If cm.Refer2("実績有無表", "FLG58", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                odbc.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
                ' Disconnect and Dispose run even if ExecuteSql5 throws. The exception itself
                ' still propagates, so the redirect below is skipped.
                Try
                    odbc.ExecuteSql5(strSql, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            ' Logs the cancel whether or not a delete was run.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（２）（キャンセル）", "")
        End If
        ' Both branches end here, going to gmenu or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' 　　Script内から別Windowを開く
    ''' </summary>
    ''' <param name="pName">
    '''     Window名
    ''' </param>
    ''' <param name="pTitle">
    '''     印刷画面
    ''' </param>
    ''' ----------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim pKey As Integer
        Dim pJS As String

        ' Next(99999) returns 0 to 99998, formatted to five digits (for example, 42 becomes
        ' "Key00042"). RegisterStartupScript ignores a second script with the same type and key,
        ' so distinct keys let several windows open in one response.
        pKey = New Random().Next(99999)
        ' pTitle becomes window.open's target name, so opening again with the same name reuses
        ' that browser window. The features string sets a 900×750 scrollable, resizable window at
        ' the top-left corner.
        pJS = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & pKey.ToString("00000"), pJS)
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' 　　メッセージBOX表示
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">メッセージ</param>
    ''' ----------------------------------------------------------------------------
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim MsgBox As String

        ' The message sits inside a single-quoted JavaScript string, so CR, LF, single and double
        ' quotes are removed to keep the literal intact; "Can't open" becomes "Cant open".
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace(Chr(39), "").Replace(Chr(34), "")
        ' The escaped \n inside the literal puts the title and the message on separate lines of
        ' the alert.
        MsgBox = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The key is fixed as "Mess1", so within one response only the first registered message
        ' block is emitted and later ones with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", MsgBox)
    End Sub
End Class
