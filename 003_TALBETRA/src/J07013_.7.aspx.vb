' Edits one JISY092 record of numeric fields, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
' lets the user check, save, open a formula PDF or leave. A save runs Gamen_Check first, then
' inside one transaction on a single connection runs Data_Update, a ClsKousin step and Data_Set,
' and commits only if all of them return without an exception. Sql_Update_Set_01 turns the text
' boxes and ten check boxes into an UPDATE that is guarded by the UPDCHK token pair held in
' gupdchk. Each check box unlocks one pair of fields for manual entry. The back button either logs
' a finished entry or cancels, and the cancel may delete the row; both paths then redirect to the
' menu.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07013画
    Inherits System.Web.UI.Page

    ''8888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888
    '　功能：　画面項目のデータをもとにUPDATE用のSQLを取得する関数
    '　戻値：　UPDATE文
    '8888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888888
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE for the whole form from the text boxes and the ten check boxes. Every
        ' box must hold a number, because Decimal.Parse throws on empty or non-numeric text, so
        ' Gamen_Check has to pass first. Parsing also normalises the text under the current
        ' culture; for example, "1,234" is written as 1234.
        Sql_Update_Set_01 = "UPDATE JISY092 SET "
        ' J0001 is the only SET item without a leading comma, and every later item begins with
        ' one. If items are removed or moved, the first one left must still have no comma.
        ' Otherwise the SET list would start with ",", or two items would run together without a
        ' separator.
        Sql_Update_Set_01 += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        Sql_Update_Set_01 += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        Sql_Update_Set_01 += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        Sql_Update_Set_01 += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        Sql_Update_Set_01 += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        Sql_Update_Set_01 += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        Sql_Update_Set_01 += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        Sql_Update_Set_01 += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        Sql_Update_Set_01 += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        Sql_Update_Set_01 += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        Sql_Update_Set_01 += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        Sql_Update_Set_01 += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        Sql_Update_Set_01 += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        Sql_Update_Set_01 += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        Sql_Update_Set_01 += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        Sql_Update_Set_01 += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        Sql_Update_Set_01 += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        Sql_Update_Set_01 += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        Sql_Update_Set_01 += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        Sql_Update_Set_01 += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        Sql_Update_Set_01 += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        Sql_Update_Set_01 += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        Sql_Update_Set_01 += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        Sql_Update_Set_01 += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        Sql_Update_Set_01 += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        Sql_Update_Set_01 += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        Sql_Update_Set_01 += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        Sql_Update_Set_01 += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        Sql_Update_Set_01 += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        Sql_Update_Set_01 += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        Sql_Update_Set_01 += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        Sql_Update_Set_01 += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        Sql_Update_Set_01 += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        Sql_Update_Set_01 += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        Sql_Update_Set_01 += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        Sql_Update_Set_01 += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        Sql_Update_Set_01 += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        Sql_Update_Set_01 += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        Sql_Update_Set_01 += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        Sql_Update_Set_01 += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        Sql_Update_Set_01 += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        Sql_Update_Set_01 += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        Sql_Update_Set_01 += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        ' J0121 and J0122 are separate columns even though they sit inside the J011x block. The
        ' dashed separators only group lines for reading, and the order of SET items does not
        ' change what the UPDATE writes. Every control named here must exist on the page, or the
        ' page does not compile.
        Sql_Update_Set_01 += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        Sql_Update_Set_01 += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        Sql_Update_Set_01 += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        Sql_Update_Set_01 += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        Sql_Update_Set_01 += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        Sql_Update_Set_01 += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        Sql_Update_Set_01 += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        Sql_Update_Set_01 += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        Sql_Update_Set_01 += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        Sql_Update_Set_01 += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        Sql_Update_Set_01 += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        Sql_Update_Set_01 += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        Sql_Update_Set_01 += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        Sql_Update_Set_01 += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        Sql_Update_Set_01 += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        Sql_Update_Set_01 += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        Sql_Update_Set_01 += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        Sql_Update_Set_01 += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        Sql_Update_Set_01 += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        Sql_Update_Set_01 += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        Sql_Update_Set_01 += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        Sql_Update_Set_01 += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        Sql_Update_Set_01 += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        '-----
        Sql_Update_Set_01 += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString
        '-----
        Sql_Update_Set_01 += ",入力フラグ01 = " + If(入力01.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ02 = " + If(入力02.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ03 = " + If(入力03.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ04 = " + If(入力04.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ05 = " + If(入力05.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ06 = " + If(入力06.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ07 = " + If(入力07.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ08 = " + If(入力08.Checked = True, "1", "0")
        Sql_Update_Set_01 += ",入力フラグ09 = " + If(入力09.Checked = True, "1", "0")
        ' UPDCHK is the only value in this SET list wrapped in single quotes, so it is written as
        ' text. The numbers and flags are written as bare literals.
        Sql_Update_Set_01 += ",入力フラグ10 = " + If(入力10.Checked = True, "1", "0")
        '-----
        Sql_Update_Set_01 += ",UPDCHK = '" + gupdchk(0) + "'"

        '----補助項目----
        Sql_Update_Set_01 += "  where NENDO =  '" + gﾈﾝﾄﾞ + "'  and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " and  HCD between 001 and 299"
        ' The row is written only while UPDCHK still holds gupdchk(1), and UPDCHK then takes
        ' gupdchk(0). With the HCD range above, where 001 reads as 1, no row is updated if its HCD
        ' is outside 1 to 299 or if another save has already changed its UPDCHK.
        Sql_Update_Set_01 += " AND UPDCHK = '" + gupdchk(1) + "';"
    End Function

    ''' <summary>
    ''' チェックボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'データチェック
        Call Data_Check()
    End Sub


    ''' <summary>
    ''' 登録ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' 
    ''登録-------------------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' cn is created before the screen check but is connected only inside Try. When the check
        ' fails, the method leaves with cn never connected and never disconnected.
        Dim cn As New OdbcDbIf
        Dim mRtn As Boolean
        ' UpdChk keeps copies of all three gupdchk entries taken after the screen check passes.
        ' The Catch can then restore entries 1 and 2 to these values, whatever the steps inside
        ' Try leave in gupdchk.
        Dim UpdChk As String() = {String.Empty, String.Empty, String.Empty}
        ' ExMsg holds this method's name and serves as the alert title and the log's method field.
        Dim ExMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '画面チェック
        mRtn = Gamen_Check()
        ' A failed screen check returns before any connection is opened or any token is touched.
        If mRtn = True Then
            '何もしない
        Else
            Exit Sub
        End If

        '---------------------------------------------------------------------------
        UpdChk(0) = gupdchk(0)
        UpdChk(1) = gupdchk(1)
        UpdChk(2) = gupdchk(2)
        ' Connect, BeginTransaction and every later step use the same cn, so Data_Update,
        ' ClsKousin and Data_Set all run in the one transaction. An exception at any point,
        ' including in Connect itself, goes to Catch. Nothing after it in the Try runs, so there
        ' is no commit and no success message.
        Try
            '---------------------------------------------------------------------------
            cn.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            cn.BeginTransaction()
            '---------------------------------------------------------------------------

            'データ更新
            Call Data_Update(cn)

            '---------------------------------------------------------------------------
            Dim ttt As New ClsKousin(cn)
            ' ttt is built on cn, so whatever J07013更 writes belongs to the open transaction and
            ' is rolled back with it. The three key values are copied over before the call, and
            ' they match the key in the UPDATE's WHERE.
            ttt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ttt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ttt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ttt.J07013更(0)
            '---------------------------------------------------------------------------
            'データ再表示
            Call Data_Set(cn)

            '　コミット
            cn.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' This message is registered only after CommitTransaction returns, so it appears only
            ' when the whole save went through. Clearing OnClientClick on 戻るボタン just before this
            ' is what sends the next press of that button down the finished-entry path of
            ' 戻るボタン_Click.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' On failure the new token is cleared, the old ones are restored, and the array is
            ' stored in Session("UpdChk"). This happens before RollbackTransaction, so the tokens
            ' are already restored even if the rollback itself throws.
            gupdchk(0) = String.Empty
            gupdchk(1) = UpdChk(1)
            gupdchk(2) = UpdChk(2)
            Session("UpdChk") = gupdchk
            cn.RollbackTransaction()
            Dim ipadr As String
            Dim browsr As String
            ' The log line combines the client address, the browser name and version joined with
            ' no separator (name "IE" and version "11" give "IE11"), the user id, the page name,
            ' ExMsg, and the exception's source and message. cm.ErrorLogMessageFormat sets the
            ' layout.
            ipadr = System.Web.HttpContext.Current.Request.UserHostAddress
            browsr = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, browsr, guserid, "J07013画", ExMsg, ex.Source, ex.Message))
            ' ExMsg becomes the first line of the alert and the exception message the second.
            ' JMsgBox strips quotes and line breaks from the second line only.
            Call JMsgBox(ExMsg, ex.Message)
        Finally
            ' Disconnect runs after the commit on success and after the rollback on failure. It
            ' runs on this path only once the Try has been entered.
            cn.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 計算式ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ: PDF/J070103_, then that year, then
        ' .pdf, relative to this page.
        Call Window_Open("PDF/J070103_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻るボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'Button1のメニューボタン押下時の処理
        If pm.gLock = 1 Then
            ' With pm.gLock equal to 1, the user is sent straight to the menu. Response.Redirect
            ' with only a URL ends the response, so the log, JS画 and delete below do not run on
            ' that path.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If
        '----------------------------------------------------------------
        If 戻るボタン.OnClientClick = "" Then
            ' 登録ボタン_Click clears OnClientClick after a commit, and that is what leads here. The
            ' last two arguments, 1 and 299, are the same bounds as the HCD range in
            ' Sql_Update_Set_01.
            Dim tClsJan As New ClsJan
            tClsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            'ログ登録
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（３）", "")
        Else
            ' This is the cancel path. It deletes the JISY092 row keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, but only when cm.Refer2 returns 0 for FLG202 of 実績有無表 under the
            ' same key. Unlike the UPDATE, this key has no HCD range and no UPDCHK condition.
            Dim CN As New OdbcDbIf
            Dim sWhere As String
            Dim sqlstr As String
            ''　JISY092　削除処理　入力選択項目からのデータであればデリートする
            sWhere = "NENDO ='" + gﾈﾝﾄﾞ + "' And "
            sWhere += "TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " And "
            sWhere += "HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            sqlstr = ""
            sqlstr += "Delete From JISY092 Where "
            sqlstr += "NENDO ='" + gﾈﾝﾄﾞ + "' And "
            sqlstr += "TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " And "
            sqlstr += "HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ";"
            '--------------------------------------------------------------------------
            Dim FLGCT As Decimal
            ' The Refer2 result is taken as a Decimal and compared with 0. Only a 0 result leads
            ' to the delete; any other value skips straight to the log.
            FLGCT = cm.Refer2("実績有無表", "FLG202", sWhere, "")
            If FLGCT = 0 Then
                ' The connection is opened only when the delete is going to run, so the non-zero
                ' path never connects.
                CN.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' The delete runs on its own connection, outside any transaction.
                Try
                    ' No Catch surrounds this block. If ExecuteSql5 throws, the Finally
                    ' disconnects and the exception leaves the method, so the cancel log entry and
                    ' the redirect below are both skipped.
                    CN.ExecuteSql5(sqlstr, -1)
                Finally
                    CN.Disconnect()
                    ' Dispose follows Disconnect on the same object, so CN is not used again after
                    ' this point.
                    CN.Dispose()
                End Try
            End If
            '--------------------------------------------------------------------------
            'ログ登録
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（３）（キャンセル）", "")
        End If

        ' Both paths end here, and an empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Each check box unlocks one pair of fields: 入力01 J0018/J0019, 02 J0038/J0039, 03 J0058/J0059,
    ''' 04 J0078/J0079, 05 J0098/J0099, 06 J0118/J0119, 07 J0138/J0139, 08 J0148/J0149, 09
    ''' J0168/J0169, 10 J0178/J0179. White #FFFFFF marks an editable field and #FFFFC0 a read-only
    ''' one.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
    入力01.CheckedChanged, 入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged,
        入力05.CheckedChanged, 入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged,
        入力09.CheckedChanged, 入力10.CheckedChanged

        '変更したオブジェクト
        Dim oname = sender.id
        ' sender is typed as Object, so reading id relies on late binding, and the file compiles
        ' only with Option Strict Off. oname is compared with each box's ID in turn. Every
        ' matching branch ends with Exit Sub, so at most one branch runs, and an ID that matches
        ' none changes nothing.
        If oname = "入力01" Then
            If 入力01.Checked = True Then
                ' While ReadOnly is True, ASP.NET does not load a posted value into the box, so
                ' its Text keeps what the server last set. Unticking never clears Text, so a
                ' figure typed while unlocked stays and is saved.
                J0018.ReadOnly = False
                J0018.Style.Add("background-color", "#FFFFFF")
                J0019.ReadOnly = False
                J0019.Style.Add("background-color", "#FFFFFF")
            Else
                ' ReadOnly and the inline style are kept in view state. The lock state set here
                ' therefore lasts across later postbacks without this handler running again.
                J0018.ReadOnly = True
                J0018.Style.Add("background-color", "#FFFFC0")
                J0019.ReadOnly = True
                J0019.Style.Add("background-color", "#FFFFC0")
            End If
            ' Focus goes to the first field of the pair both when locking and when unlocking.
            J0018.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力02" Then
            ' Each remaining branch repeats the 入力01 pattern for its own pair of fields: it
            ' unlocks or locks both, sets both colours, focuses the first field and exits.
            If 入力02.Checked = True Then
                J0038.ReadOnly = False
                J0038.Style.Add("background-color", "#FFFFFF")
                J0039.ReadOnly = False
                J0039.Style.Add("background-color", "#FFFFFF")
            Else
                J0038.ReadOnly = True
                J0038.Style.Add("background-color", "#FFFFC0")
                J0039.ReadOnly = True
                J0039.Style.Add("background-color", "#FFFFC0")
            End If
            J0038.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力03" Then
            If 入力03.Checked = True Then
                J0058.ReadOnly = False
                J0058.Style.Add("background-color", "#FFFFFF")
                J0059.ReadOnly = False
                J0059.Style.Add("background-color", "#FFFFFF")
            Else
                J0058.ReadOnly = True
                J0058.Style.Add("background-color", "#FFFFC0")
                J0059.ReadOnly = True
                J0059.Style.Add("background-color", "#FFFFC0")
            End If
            J0058.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力04" Then
            If 入力04.Checked = True Then
                J0078.ReadOnly = False
                J0078.Style.Add("background-color", "#FFFFFF")
                J0079.ReadOnly = False
                J0079.Style.Add("background-color", "#FFFFFF")
            Else
                J0078.ReadOnly = True
                J0078.Style.Add("background-color", "#FFFFC0")
                J0079.ReadOnly = True
                J0079.Style.Add("background-color", "#FFFFC0")
            End If
            J0078.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力05" Then
            If 入力05.Checked = True Then
                J0098.ReadOnly = False
                J0098.Style.Add("background-color", "#FFFFFF")
                J0099.ReadOnly = False
                J0099.Style.Add("background-color", "#FFFFFF")
            Else
                J0098.ReadOnly = True
                J0098.Style.Add("background-color", "#FFFFC0")
                J0099.ReadOnly = True
                J0099.Style.Add("background-color", "#FFFFC0")
            End If
            J0098.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力06" Then
            If 入力06.Checked = True Then
                J0118.ReadOnly = False
                J0118.Style.Add("background-color", "#FFFFFF")
                J0119.ReadOnly = False
                J0119.Style.Add("background-color", "#FFFFFF")
            Else
                J0118.ReadOnly = True
                J0118.Style.Add("background-color", "#FFFFC0")
                J0119.ReadOnly = True
                J0119.Style.Add("background-color", "#FFFFC0")
            End If
            J0118.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力07" Then
            If 入力07.Checked = True Then
                J0138.ReadOnly = False
                J0138.Style.Add("background-color", "#FFFFFF")
                J0139.ReadOnly = False
                J0139.Style.Add("background-color", "#FFFFFF")
            Else
                J0138.ReadOnly = True
                J0138.Style.Add("background-color", "#FFFFC0")
                J0139.ReadOnly = True
                J0139.Style.Add("background-color", "#FFFFC0")
            End If
            J0138.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力08" Then
            If 入力08.Checked = True Then
                J0148.ReadOnly = False
                J0148.Style.Add("background-color", "#FFFFFF")
                J0149.ReadOnly = False
                J0149.Style.Add("background-color", "#FFFFFF")
            Else
                J0148.ReadOnly = True
                J0148.Style.Add("background-color", "#FFFFC0")
                J0149.ReadOnly = True
                J0149.Style.Add("background-color", "#FFFFC0")
            End If
            J0148.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力09" Then
            If 入力09.Checked = True Then
                J0168.ReadOnly = False
                J0168.Style.Add("background-color", "#FFFFFF")
                J0169.ReadOnly = False
                J0169.Style.Add("background-color", "#FFFFFF")
            Else
                J0168.ReadOnly = True
                J0168.Style.Add("background-color", "#FFFFC0")
                J0169.ReadOnly = True
                J0169.Style.Add("background-color", "#FFFFC0")
            End If
            J0168.Focus()
            Exit Sub
        End If
        '-----
        If oname = "入力10" Then
            ' 入力10 is the last branch. Adding another check box would need its own branch here,
            ' its name in the Handles list, and a flag column in Sql_Update_Set_01.
            If 入力10.Checked = True Then
                J0178.ReadOnly = False
                J0178.Style.Add("background-color", "#FFFFFF")
                J0179.ReadOnly = False
                J0179.Style.Add("background-color", "#FFFFFF")
            Else
                J0178.ReadOnly = True
                J0178.Style.Add("background-color", "#FFFFC0")
                J0179.ReadOnly = True
                J0179.Style.Add("background-color", "#FFFFC0")
            End If
            J0178.Focus()
            Exit Sub
        End If
        '-----
    End Sub

    ''' <summary>
    ''' pTitle becomes the second argument of window.open, which is the browser's name for the
    ''' target window. Opening again with the same name reuses that window instead of making a new
    ''' one. Callers that pass no title get 印刷画面, and 仕様ボタン_Click passes its own.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim cKey As Integer
        Dim sckey As String
        Dim sScript As String
        '---クライアントスクリプト作成------
        cKey = New System.Random().Next(99999)
        ' Next(99999) returns a value from 0 to 99998. The value is padded to five digits, so 42
        ' becomes "Key00042". Different keys let more than one popup script be registered in the
        ' same response.
        sckey = "Key" + cKey.ToString("00000")
        ' pName and pTitle go into single-quoted JavaScript strings as they are, so callers must
        ' pass text without quotes or line breaks.
        sScript = "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ' A startup script is emitted near the end of the form, so the popup opens once the page
        ' has loaded in the browser.
        ClientScript.RegisterStartupScript(Me.GetType, sckey, sScript)
    End Sub

    ''' <summary>
    ''' "\n" is written into the JavaScript string as an escape sequence, so the alert shows pMsg1
    ''' and pMsg2 on two separate lines. RegisterClientScriptBlock places the script near the top of
    ''' the form, so the alert appears while the page is still loading.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both kinds of quote are removed so the text cannot end the alert string
        ' early; for example, "can't" shows as "cant". pMsg1 is not cleaned, so it must already be
        ' free of them.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and ClientScript keeps only the first block registered under a
        ' given type and key. Only one message therefore shows per response.
        Call ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

End Class
