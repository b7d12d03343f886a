' Page code-behind for a form whose numeric text boxes are written back to one JISY0914 row; its
' buttons check the input, register it, open a calculation PDF, or return to the menu. Registering
' checks the screen first, then runs Data_Update, a ClsKousin update and Data_Set inside one ODBC
' transaction before committing. If any step throws, it rolls back, restores the gupdchk array in
' session, logs the error and shows an alert. The gupdchk array holds the row's concurrency token.
' Sql_Update_Set_01 writes element 0 into UPDCHK and matches the stored row against element 1. The
' back button either records a finished entry through ClsJan or, on the cancel path, may delete
' the row before redirecting.
Imports System.Data.Odbc
Imports System.IO.Compression
Imports System.Reflection

Partial Public Class J0804画
    Inherits System.Web.UI.Page

#Region "固有の処理"
    ''' <summary>
    ''' Builds one UPDATE statement by concatenating every text box after Decimal.Parse, so a blank
    ''' or non-numeric box throws FormatException before any SQL text is returned. With comma
    ''' grouping in the current culture, "1,234" parses to 1234 and is written as 1234; " 12.50 "
    ''' keeps its scale and is written as 12.50.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ As String
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ = "UPDATE JISY0914 SET "
        ' The first assignment has no leading comma and every later one starts with one. A column
        ' added here must follow that pattern or the SET list is malformed.
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        ' Column numbers are not contiguous. Columns absent from this list, such as J0014 or
        ' J0024, are left as stored by this statement.
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' Writes the new token from gupdchk(0) into UPDCHK, so the next save of this row must
        ' match that value.
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is year, prefecture number and insurer number. The extra range test means an
        ' insurer number outside 300 to 887, for example 250, matches no row and the statement
        ' changes nothing.
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                              & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                              & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                              & " and  HCD between 300 and 887"
        ' The stored UPDCHK must still equal gupdchk(1). If another session has already rewritten
        ' the token, zero rows match.
        iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ += " AND UPDCHK = '" & gupdchk(1) & "';"

        ' The returned text ends with a semicolon.
        Return iﾊﾞｯｸｱｯﾌﾟ_ｿｰｽ

    End Function

#End Region

    ''' <summary>
    ''' Only runs Data_Check; nothing is written to the database here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()

    End Sub

    ''' <summary>
    ''' Registers the screen's values. Every database step shares one connection and one
    ''' transaction, so the steps commit or roll back together.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim con As New OdbcDbIf
        ' Keeps a copy of all three tokens so the Catch block can put the session array back after
        ' a failure.
        Dim ary(2) As String
        Dim ProcName As String = MethodBase.GetCurrentMethod.Name
        '---前処理------------------------------------------------------------------
        If Gamen_Check() = False Then Exit Sub
        ary(0) = gupdchk(0)
        ary(1) = gupdchk(1)
        ary(2) = gupdchk(2)
        '----------------------------------------------------------------------------
        Try
            '---Connect--------------------------------------------------------------
            con.Connect("kokuho", "kokuho", "your_password", -1)
            ' The transaction starts before Data_Update, so the row update, the ClsKousin work and
            ' the redisplay are all undone together if any of them throws.
            con.BeginTransaction()
            Data_Update(con)

            '---更新----------------------------------------------------------------

            Dim KousinClass As New ClsKousin(con)
            ' ClsKousin receives the same year, prefecture and insurer key that the UPDATE uses.
            KousinClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            KousinClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            KousinClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Runs on the same connection, after Data_Update and inside the open transaction.
            KousinClass.J0804更(0)

            '---Display------------------------------------------------------------
            Data_Set(con)

            ' The commit comes only after Data_Set, so an error while redisplaying still rolls
            ' back the write. Clearing the back button's client handler then marks the entry as
            ' registered for 戻るボタン_Click.
            con.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' Shown only after a successful commit.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Element 0 is emptied rather than restored, while elements 1 and 2 get their saved
            ' values back. The array is then stored again in Session("UpdChk").
            gupdchk(0) = String.Empty
            gupdchk(1) = ary(1)
            gupdchk(2) = ary(2)
            Session("UpdChk") = gupdchk
            ' Rolls back before logging. The Finally block disconnects on both the success and
            ' failure paths.
            con.RollbackTransaction()
            Dim IpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line records client IP, browser name and version, user, page name, method
            ' name, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J0804画", ProcName, ex.Source, ex.Message))
            ' Shows the method name as the heading and the exception message as the text.
            JMsgBox(ProcName, ex.Message)
        Finally
            '---Disconnect------------------------------------------------------------------------------------------------
            con.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' The PDF path comes from the year part of gﾈﾝﾄﾞ, so a year yyyy opens PDF/J080400_yyyy.pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J080400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, the user goes straight back to the menu. Response.Redirect(String)
        ' ends the response, so the completion and cancel handling below are skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty client handler means registration succeeded in this page's life. In that case
        ' ClsJan.JS画 is called with the key, fixed values 1 and 0, and the range 300 to 887, and a
        ' completion log entry is written.
        If 戻るボタン.OnClientClick = "" Then
            Dim cla As New ClsJan
            cla.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, 0, 300, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式８－４", "")
        Else
            ' Cancel path: the row may be removed.
            Dim con As New OdbcDbIf
            ' This delete matches on year, prefecture and insurer only.
            Dim Sql_Delete_Where As String = "Delete From JISY0914 Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                                           & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when cm.Refer2 returns 0 for FLG59 in 実績有無表 under the same
            ' key. Otherwise the row stays and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG59", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                con.Connect("kokuho", "kokuho", "your_password", -1)
                ' Disconnect and Dispose run even if the delete throws. The exception is not
                ' caught here, though, so the redirect below is not reached in that case.
                Try
                    con.ExecuteSql5(Sql_Delete_Where, -1)
                Finally
                    con.Disconnect()
                    con.Dispose()
                End Try
            End If

            ' The cancel log entry is written whether or not the delete ran.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式８－４（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx; any other value is used as the redirect
        ' target.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new 900 by 750 window, using a startup script registered on the next page
    ''' render.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")

        Dim r As New Random
        ' r.Next(99999) gives 0 to 99998, formatted to five digits, for example 42 becomes
        ' Key00042. Separate calls in one request therefore usually register under different keys,
        ' while a repeated key would be ignored.
        Dim myKey As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & myKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert whose heading is pMsg1 and whose text is pMsg2.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removes CR, LF, single quotes and double quotes from pMsg2 only, so It's\r\nbad becomes
        ' Itsbad before it is placed inside alert('...').
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The VB string "\n" reaches JavaScript as an escape, which puts a line break between
        ' heading and text. The fixed key Mess1 means only the first message registered in a
        ' request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 + "\n" + pMsg2 & "'); </script>")

    End Sub
End Class
