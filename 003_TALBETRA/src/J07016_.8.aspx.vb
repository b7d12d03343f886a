' Handles an ASP.NET input page that writes its numeric text boxes and ten input check boxes to
' one JISY083 row, keyed by NENDO, TCD and HCD. The register button first runs Gamen_Check. It
' then runs Data_Update, a ClsKousin step and Data_Set inside one ODBC transaction, and commits
' only if all three succeed; on failure it restores the gupdchk values. A successful save clears
' the back button's OnClientClick, and the back button reads that empty value to choose between a
' normal exit and a cancel that may delete the row. Each check box unlocks or locks a pair of text
' boxes, and its state is saved as a 0/1 flag. Messages and pop-up windows appear by registering
' JavaScript on the page.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07016画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Builds the full UPDATE statement for JISY083 as one string. It sets every numeric column
    ''' from the text box of the same name and each 入力フラグ column from its check box, then limits the
    ''' row by year, TCD, HCD and the stored UPDCHK value.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY083 SET "

        ' Each value passes through Decimal.Parse and back to text, so only a number reaches the
        ' SQL; empty or non-numeric text throws FormatException and no statement is returned.
        ' Parse accepts group separators, so "1,000" becomes 1000 under a culture that uses the
        ' comma. The first column has no leading comma, and each following line starts with one.
        Sql_Update_Set_01 = Sql_Update_Set_01 + " J0001 =  " + Decimal.Parse(J0001.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0011 =  " + Decimal.Parse(J0011.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0012 =  " + Decimal.Parse(J0012.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0013 =  " + Decimal.Parse(J0013.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0014 =  " + Decimal.Parse(J0014.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0015 =  " + Decimal.Parse(J0015.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0016 =  " + Decimal.Parse(J0016.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0017 =  " + Decimal.Parse(J0017.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0018 =  " + Decimal.Parse(J0018.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0019 =  " + Decimal.Parse(J0019.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0021 =  " + Decimal.Parse(J0021.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0022 =  " + Decimal.Parse(J0022.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0023 =  " + Decimal.Parse(J0023.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0024 =  " + Decimal.Parse(J0024.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0025 =  " + Decimal.Parse(J0025.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0026 =  " + Decimal.Parse(J0026.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0027 =  " + Decimal.Parse(J0027.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0028 =  " + Decimal.Parse(J0028.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0029 =  " + Decimal.Parse(J0029.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0031 =  " + Decimal.Parse(J0031.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0032 =  " + Decimal.Parse(J0032.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0033 =  " + Decimal.Parse(J0033.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0034 =  " + Decimal.Parse(J0034.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0035 =  " + Decimal.Parse(J0035.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0036 =  " + Decimal.Parse(J0036.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0037 =  " + Decimal.Parse(J0037.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0038 =  " + Decimal.Parse(J0038.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0039 =  " + Decimal.Parse(J0039.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0041 =  " + Decimal.Parse(J0041.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0042 =  " + Decimal.Parse(J0042.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0043 =  " + Decimal.Parse(J0043.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0044 =  " + Decimal.Parse(J0044.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0045 =  " + Decimal.Parse(J0045.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0046 =  " + Decimal.Parse(J0046.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0047 =  " + Decimal.Parse(J0047.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0048 =  " + Decimal.Parse(J0048.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0049 =  " + Decimal.Parse(J0049.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0051 =  " + Decimal.Parse(J0051.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0052 =  " + Decimal.Parse(J0052.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0053 =  " + Decimal.Parse(J0053.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0054 =  " + Decimal.Parse(J0054.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0055 =  " + Decimal.Parse(J0055.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0056 =  " + Decimal.Parse(J0056.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0057 =  " + Decimal.Parse(J0057.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0058 =  " + Decimal.Parse(J0058.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0059 =  " + Decimal.Parse(J0059.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0061 =  " + Decimal.Parse(J0061.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0062 =  " + Decimal.Parse(J0062.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0071 =  " + Decimal.Parse(J0071.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0072 =  " + Decimal.Parse(J0072.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0073 =  " + Decimal.Parse(J0073.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0075 =  " + Decimal.Parse(J0075.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0076 =  " + Decimal.Parse(J0076.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0078 =  " + Decimal.Parse(J0078.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0079 =  " + Decimal.Parse(J0079.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0081 =  " + Decimal.Parse(J0081.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0082 =  " + Decimal.Parse(J0082.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0083 =  " + Decimal.Parse(J0083.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0085 =  " + Decimal.Parse(J0085.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0086 =  " + Decimal.Parse(J0086.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0088 =  " + Decimal.Parse(J0088.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0089 =  " + Decimal.Parse(J0089.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0091 =  " + Decimal.Parse(J0091.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0092 =  " + Decimal.Parse(J0092.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0093 =  " + Decimal.Parse(J0093.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0095 =  " + Decimal.Parse(J0095.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0096 =  " + Decimal.Parse(J0096.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0098 =  " + Decimal.Parse(J0098.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0099 =  " + Decimal.Parse(J0099.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0101 =  " + Decimal.Parse(J0101.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0102 =  " + Decimal.Parse(J0102.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0103 =  " + Decimal.Parse(J0103.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0105 =  " + Decimal.Parse(J0105.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0106 =  " + Decimal.Parse(J0106.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0108 =  " + Decimal.Parse(J0108.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0109 =  " + Decimal.Parse(J0109.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0111 =  " + Decimal.Parse(J0111.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0112 =  " + Decimal.Parse(J0112.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0113 =  " + Decimal.Parse(J0113.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0115 =  " + Decimal.Parse(J0115.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0116 =  " + Decimal.Parse(J0116.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0118 =  " + Decimal.Parse(J0118.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0119 =  " + Decimal.Parse(J0119.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0121 =  " + Decimal.Parse(J0121.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0122 =  " + Decimal.Parse(J0122.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0131 =  " + Decimal.Parse(J0131.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0132 =  " + Decimal.Parse(J0132.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0133 =  " + Decimal.Parse(J0133.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0134 =  " + Decimal.Parse(J0134.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0135 =  " + Decimal.Parse(J0135.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0136 =  " + Decimal.Parse(J0136.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0137 =  " + Decimal.Parse(J0137.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0138 =  " + Decimal.Parse(J0138.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0139 =  " + Decimal.Parse(J0139.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0141 =  " + Decimal.Parse(J0141.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0142 =  " + Decimal.Parse(J0142.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0143 =  " + Decimal.Parse(J0143.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0144 =  " + Decimal.Parse(J0144.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0145 =  " + Decimal.Parse(J0145.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0146 =  " + Decimal.Parse(J0146.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0147 =  " + Decimal.Parse(J0147.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0148 =  " + Decimal.Parse(J0148.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0149 =  " + Decimal.Parse(J0149.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0151 =  " + Decimal.Parse(J0151.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0152 =  " + Decimal.Parse(J0152.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0161 =  " + Decimal.Parse(J0161.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0162 =  " + Decimal.Parse(J0162.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0163 =  " + Decimal.Parse(J0163.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0165 =  " + Decimal.Parse(J0165.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0166 =  " + Decimal.Parse(J0166.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0167 =  " + Decimal.Parse(J0167.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0168 =  " + Decimal.Parse(J0168.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0169 =  " + Decimal.Parse(J0169.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0171 =  " + Decimal.Parse(J0171.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0172 =  " + Decimal.Parse(J0172.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0173 =  " + Decimal.Parse(J0173.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0175 =  " + Decimal.Parse(J0175.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0176 =  " + Decimal.Parse(J0176.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0177 =  " + Decimal.Parse(J0177.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0178 =  " + Decimal.Parse(J0178.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0179 =  " + Decimal.Parse(J0179.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0181 =  " + Decimal.Parse(J0181.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0182 =  " + Decimal.Parse(J0182.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0191 =  " + Decimal.Parse(J0191.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0192 =  " + Decimal.Parse(J0192.Text).ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",J0193 =  " + Decimal.Parse(J0193.Text).ToString()

        ' A check box becomes 1 when checked and 0 otherwise, matching the state set in
        ' 入力_CheckedChanged. For example, 入力03 checked writes 入力フラグ03 = 1, and its boxes J0058 and
        ' J0059 are editable.
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ01 = " & If(入力01.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ02 = " & If(入力02.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ03 = " & If(入力03.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ04 = " & If(入力04.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ05 = " & If(入力05.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ06 = " & If(入力06.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ07 = " & If(入力07.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ08 = " & If(入力08.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ09 = " & If(入力09.Checked = True, 1, 0)
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",入力フラグ10 = " & If(入力10.Checked = True, 1, 0)
        ' UPDCHK is set to gupdchk(0), while the WHERE clause requires the stored value to equal
        ' gupdchk(1). The statement therefore matches no row once UPDCHK has changed since these
        ' values were taken.
        Sql_Update_Set_01 = Sql_Update_Set_01 + ",UPDCHK = '" + gupdchk(0) + "'"
        ' NENDO is quoted as text, while TCD and HCD are written unquoted as numbers.
        Sql_Update_Set_01 = Sql_Update_Set_01 + "  where NENDO =  '" + gﾈﾝﾄﾞ + "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 + "  and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        Sql_Update_Set_01 = Sql_Update_Set_01 + "  and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' 001 and 299 are numeric literals, so an HCD of 0 or 300 matches nothing even when the
        ' other keys agree.
        Sql_Update_Set_01 = Sql_Update_Set_01 + " and  HCD between 001 and 299"
        Sql_Update_Set_01 = Sql_Update_Set_01 + " AND UPDCHK = '" + gupdchk(1) + "';"
        Return Sql_Update_Set_01
    End Function


    ''' <summary>
    ''' Runs Data_Check only; this button writes nothing to the database.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    '登録ボタン処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim udb As New OdbcDbIf()
        ' Holds copies of the three gupdchk slots so they can be put back if the transaction
        ' fails.
        Dim BefUpdChk As String() = New String() {String.Empty, String.Empty, String.Empty}
        ' The running method's name, 登録ボタン_Click, titles the error message and the log entry.
        Dim myBxName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When Gamen_Check returns False the handler stops before connecting, so nothing is saved.
        If Gamen_Check() = False Then Exit Sub

        ' The slots are copied one by one rather than by assigning the array. Assigning the array
        ' would share it, so later changes to gupdchk would also reach the copies.
        BefUpdChk(0) = gupdchk(0) : BefUpdChk(1) = gupdchk(1) : BefUpdChk(2) = gupdchk(2)
        Try
            udb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' Data_Update, the ClsKousin step and Data_Set all run on this connection inside one
            ' transaction, so a failure in any of them rolls back the others.
            udb.BeginTransaction()
            Data_Update(udb)

            ' ClsKousin receives the same open udb and the current year, TCD and HCD before
            ' J07016更(0) runs, so its work joins the transaction.
            Dim CgetKS As New ClsKousin(udb)
            CgetKS.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            CgetKS.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            CgetKS.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            CgetKS.J07016更(0)

            ' Data_Set reloads the screen before the commit, still inside the transaction.
            Data_Set(udb)   '表示データセット
            ' 戻るボタン.OnClientClick is cleared only after a successful commit. 戻るボタン_Click reads the
            ' empty value as saved and skips its delete path.
            udb.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' Slot 0 is cleared, and slots 1 and 2 return to their values from before this
            ' attempt. The array is stored back in Session("UpdChk") so the next request sees the
            ' restored state.
            gupdchk(0) = String.Empty
            gupdchk(1) = BefUpdChk(1)
            gupdchk(2) = BefUpdChk(2)
            Session("UpdChk") = gupdchk
            ' The rollback undoes whatever Data_Update, ClsKousin and Data_Set had written.
            udb.RollbackTransaction()
            ' Logs the client address, the browser name with version, the user, the page name, the
            ' method name, and the exception's source and message.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HttpContext.Current.Request.UserHostAddress, Request.Browser.Browser + Request.Browser.Version, guserid, "J07016画", myBxName, ex.Source, ex.Message))
            ' The exception text is shown to the user; JMsgBox removes quotes and line breaks from
            ' it first.
            JMsgBox(myBxName, ex.Message)
        Finally
            ' Disconnect runs on success and on failure alike.
            udb.Disconnect()
        End Try
    End Sub

    '計算式表示ボタン処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the specification PDF in a window titled 計算式表示. The file name takes gﾈﾝﾄﾞ
        ' formatted as yyyy, so each year needs its own J070106_ file under PDF/.
        Window_Open("PDF/J070106_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    '戻るボタン処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the page leaves at once. Response.Redirect with one argument ends the
        ' response, so neither the normal exit nor the delete below runs.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to JMENU1.aspx; the same choice is made again at the end
            ' of the handler.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means 登録ボタン_Click committed during this page's life, so the
        ' normal exit runs. Otherwise the entry is treated as cancelled.
        If 戻るボタン.OnClientClick = "" Then
            Dim ABCクラス As New ClsJan
            ' ClsJan.JS画 receives the year, TCD and HCD plus the fixed values 0, 0, 1 and 299. The
            ' last value matches the upper HCD bound used in the UPDATE.
            ABCクラス.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（６）", "")
        Else
            Dim udb As New OdbcDbIf()

            ' The delete targets the JISY083 row with the same year, TCD and HCD keys that the
            ' UPDATE uses.
            Dim DelSql As String = "Delete From JISY083 Where NENDO ='" + gﾈﾝﾄﾞ +
                               "' And TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() +
                               " And HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + ";"

            ' The row is deleted only when cm.Refer2 returns 0 for FLG16 of 実績有無表 under the same
            ' keys; any other result keeps the row.
            If cm.Refer2("実績有無表", "FLG16", "NENDO ='" + gﾈﾝﾄﾞ +
                               "' And TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() +
                               " And HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString(), "") = 0 Then

                ' There is no Catch here. An error in the delete propagates after the connection
                ' is closed, so the cancel log entry and the redirect below are not reached.
                Try
                    udb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                    ' This delete runs on its own connection with no transaction around it.
                    udb.ExecuteSql5(DelSql, -1)
                Finally
                    udb.Disconnect()
                    udb.Dispose()
                End Try

            End If
            ' The cancel entry is logged whether or not a row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（６）（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '入力チェックボックスクリック時の処理（変更時）
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力01.CheckedChanged, 入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged, 入力05.CheckedChanged, 入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力10.CheckedChanged

        ' sender.id is read late-bound. Each case toggles the pair of text boxes that belongs to
        ' one check box; for example, 入力05 controls J0098 and J0099, and any other id matches no
        ' case and changes nothing.
        Select Case sender.id
            Case "入力01"
                ' Checked makes both boxes editable with the #FFFFFF background; unchecked makes
                ' them read-only with #FFFFC0. A read-only TextBox does not take posted text, so
                ' the server keeps its current value for Sql_Update_Set_01.
                If 入力01.Checked Then
                    J0018.ReadOnly = False : J0018.Style.Add("background-color", "#FFFFFF")
                    J0019.ReadOnly = False : J0019.Style.Add("background-color", "#FFFFFF")
                Else
                    J0018.ReadOnly = True : J0018.Style.Add("background-color", "#FFFFC0")
                    J0019.ReadOnly = True : J0019.Style.Add("background-color", "#FFFFC0")
                End If
                ' Focus moves to the first box of the pair in both states.
                J0018.Focus()
            Case "入力02"
                If 入力02.Checked Then
                    J0038.ReadOnly = False : J0038.Style.Add("background-color", "#FFFFFF")
                    J0039.ReadOnly = False : J0039.Style.Add("background-color", "#FFFFFF")
                Else
                    J0038.ReadOnly = True : J0038.Style.Add("background-color", "#FFFFC0")
                    J0039.ReadOnly = True : J0039.Style.Add("background-color", "#FFFFC0")
                End If
                J0038.Focus()
            Case "入力03"
                If 入力03.Checked Then
                    J0058.ReadOnly = False : J0058.Style.Add("background-color", "#FFFFFF")
                    J0059.ReadOnly = False : J0059.Style.Add("background-color", "#FFFFFF")
                Else
                    J0058.ReadOnly = True : J0058.Style.Add("background-color", "#FFFFC0")
                    J0059.ReadOnly = True : J0059.Style.Add("background-color", "#FFFFC0")
                End If
                J0058.Focus()
            Case "入力04"
                If 入力04.Checked Then
                    J0078.ReadOnly = False : J0078.Style.Add("background-color", "#FFFFFF")
                    J0079.ReadOnly = False : J0079.Style.Add("background-color", "#FFFFFF")
                Else
                    J0078.ReadOnly = True : J0078.Style.Add("background-color", "#FFFFC0")
                    J0079.ReadOnly = True : J0079.Style.Add("background-color", "#FFFFC0")
                End If
                J0078.Focus()
            Case "入力05"
                If 入力05.Checked Then
                    J0098.ReadOnly = False : J0098.Style.Add("background-color", "#FFFFFF")
                    J0099.ReadOnly = False : J0099.Style.Add("background-color", "#FFFFFF")
                Else
                    J0098.ReadOnly = True : J0098.Style.Add("background-color", "#FFFFC0")
                    J0099.ReadOnly = True : J0099.Style.Add("background-color", "#FFFFC0")
                End If
                J0098.Focus()
            Case "入力06"
                If 入力06.Checked Then
                    J0118.ReadOnly = False : J0118.Style.Add("background-color", "#FFFFFF")
                    J0119.ReadOnly = False : J0119.Style.Add("background-color", "#FFFFFF")
                Else
                    J0118.ReadOnly = True : J0118.Style.Add("background-color", "#FFFFC0")
                    J0119.ReadOnly = True : J0119.Style.Add("background-color", "#FFFFC0")
                End If
                J0118.Focus()
            Case "入力07"
                If 入力07.Checked Then
                    J0138.ReadOnly = False : J0138.Style.Add("background-color", "#FFFFFF")
                    J0139.ReadOnly = False : J0139.Style.Add("background-color", "#FFFFFF")
                Else
                    J0138.ReadOnly = True : J0138.Style.Add("background-color", "#FFFFC0")
                    J0139.ReadOnly = True : J0139.Style.Add("background-color", "#FFFFC0")
                End If
                J0138.Focus()
            Case "入力08"
                If 入力08.Checked Then
                    J0148.ReadOnly = False : J0148.Style.Add("background-color", "#FFFFFF")
                    J0149.ReadOnly = False : J0149.Style.Add("background-color", "#FFFFFF")
                Else
                    J0148.ReadOnly = True : J0148.Style.Add("background-color", "#FFFFC0")
                    J0149.ReadOnly = True : J0149.Style.Add("background-color", "#FFFFC0")
                End If
                J0148.Focus()
            Case "入力09"
                If 入力09.Checked Then
                    J0168.ReadOnly = False : J0168.Style.Add("background-color", "#FFFFFF")
                    J0169.ReadOnly = False : J0169.Style.Add("background-color", "#FFFFFF")
                Else
                    J0168.ReadOnly = True : J0168.Style.Add("background-color", "#FFFFC0")
                    J0169.ReadOnly = True : J0169.Style.Add("background-color", "#FFFFC0")
                End If
                J0168.Focus()
            Case "入力10"
                If 入力10.Checked Then
                    J0178.ReadOnly = False : J0178.Style.Add("background-color", "#FFFFFF")
                    J0179.ReadOnly = False : J0179.Style.Add("background-color", "#FFFFFF")
                Else
                    J0178.ReadOnly = True : J0178.Style.Add("background-color", "#FFFFC0")
                    J0179.ReadOnly = True : J0179.Style.Add("background-color", "#FFFFC0")
                End If
                J0178.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window by registering a startup script. pTitle is the window
    ''' name, so a second call with the same title reuses that window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim Rnd As New Random
        ' Random.Next(99999) gives a value from 0 to 99998, formatted to five digits; for example,
        ' 42 becomes Key00042. A fresh key lets several scripts register in one request, because a
        ' repeated key is ignored.
        Dim Int = Rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType, "Key" + Int.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Line breaks and both kinds of quote mark are removed so the text stays inside the
        ' single-quoted JavaScript literal. For example, It's becomes Its.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key Mess1 is fixed, so only the first JMsgBox call in a request is emitted; later
        ' calls with the same key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
