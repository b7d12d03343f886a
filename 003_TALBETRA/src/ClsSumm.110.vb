' Adds the amounts from each qualifying pair of JISY0812 (tb2) and JISY0912 (tb3) rows into the
' JB06012 summary row with HCD 888 for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then
' recomputes that row's derived total columns. An outer reader yields one row for each pairing of
' a summary row with an HCD from 300 to 887 whose 報告マスタ J_ADD is 1. For each of these, an inner
' reader fetches the summary row's current JB columns by PKSEQ, and one UPDATE writes the new
' values back. Whether tb2.J0021 + tb3.J0021 is zero decides which column groups receive the
' amounts. db and both globals must be set before the call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every outer row has been processed, including when nothing matches. Any
    ''' failure is raised as a new exception instead of returning False.
    ''' </summary>
    Public Function JB62集7() As Boolean
        ' rs is the outer join reader and rs2 the per-row reader; both start as Nothing so the
        ' Finally block can tell whether each was ever opened.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs2 As Odbc.OdbcDataReader = Nothing

        JB62集7 = False
        Dim strSQLUpdate As String
        Dim strSQL As String

        '----------------------------------------------------------
        ' 該当データが存在するのは、(JISY0812.HCD -> JISY0912.HCD -> 報告マスタ.JADD)
        '----------------------------------------------------------
        strSQL = "select "
        ' PKSEQ is the only summary-row column taken from the outer query; its current JB values
        ' are read separately on each pass.
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"

        ' These nine amounts are read from both detail tables under tb2_ and tb3_ aliases, so
        ' every amount below is the sum of the two tables' values for one HCD.
        strSQL += ",tb2.J0021 as tb2_J0021"
        strSQL += ",tb2.J0148 as tb2_J0148"
        strSQL += ",tb2.J0149 as tb2_J0149"
        strSQL += ",tb2.J0147 as tb2_J0147"
        strSQL += ",tb2.J0138 as tb2_J0138"
        strSQL += ",tb2.J0178 as tb2_J0178"
        strSQL += ",tb2.J0179 as tb2_J0179"
        strSQL += ",tb2.J0177 as tb2_J0177"
        strSQL += ",tb2.J0168 as tb2_J0168"

        strSQL += ",tb3.J0021 as tb3_J0021"
        strSQL += ",tb3.J0148 as tb3_J0148"
        strSQL += ",tb3.J0149 as tb3_J0149"
        strSQL += ",tb3.J0147 as tb3_J0147"
        strSQL += ",tb3.J0138 as tb3_J0138"
        strSQL += ",tb3.J0178 as tb3_J0178"
        strSQL += ",tb3.J0179 as tb3_J0179"
        strSQL += ",tb3.J0177 as tb3_J0177"
        strSQL += ",tb3.J0168 as tb3_J0168"

        ' tb2 and tb3 are both joined to the summary row on NENDO and TCD, and the WHERE clause
        ' ties them to each other through the same HCD.
        strSQL += " from JB06012 as tb1"
        strSQL += " inner join JISY0812 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL += " inner join JISY0912 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"

        ' The year is spliced in as a quoted string and the TCD as a bare number. The J_ADD
        ' subquery is a scalar comparison, so each TCD/HCD pair must have at most one 報告マスタ row,
        ' or the query fails.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 888 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.NENDO = tb3.NENDO  and  tb1.TCD = tb3.TCD  and  tb2.HCD between 300 and 887  and  tb2.HCD = tb3.HCD  and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try
            ' ExecuteSql2 returns an open reader that stays in use while the loop issues its own
            ' queries and updates through the same db object.
            rs = db.ExecuteSql2(strSQL)

            ' With no rows, no update runs and the method still reports success.
            If rs.HasRows = True Then

                While (rs.Read())

                    ' The column list covers every JB column the UPDATE reads or rewrites,
                    ' including JB0021, which is only copied.
                    strSQL = "select "
                    strSQL += " tb1.NENDO as tb1_NENDO"
                    strSQL += ",tb1.TCD as tb1_TCD"
                    strSQL += ",tb1.HCD as tb1_HCD"
                    strSQL += ",tb1.DIV as tb1_DIV"
                    strSQL += ",tb1.CHKKEY as tb1_CHKKEY"

                    strSQL += ",tb1.JB0014 as tb1_JB0014"
                    strSQL += ",tb1.JB0015 as tb1_JB0015"
                    strSQL += ",tb1.JB0016 as tb1_JB0016"
                    strSQL += ",tb1.JB0017 as tb1_JB0017"
                    strSQL += ",tb1.JB0018 as tb1_JB0018"
                    strSQL += ",tb1.JB0021 as tb1_JB0021"
                    strSQL += ",tb1.JB0022 as tb1_JB0022"
                    strSQL += ",tb1.JB0024 as tb1_JB0024"
                    strSQL += ",tb1.JB0025 as tb1_JB0025"
                    strSQL += ",tb1.JB0026 as tb1_JB0026"
                    strSQL += ",tb1.JB0027 as tb1_JB0027"
                    strSQL += ",tb1.JB0028 as tb1_JB0028"
                    strSQL += ",tb1.JB0031 as tb1_JB0031"
                    strSQL += ",tb1.JB0032 as tb1_JB0032"
                    strSQL += ",tb1.JB0034 as tb1_JB0034"
                    strSQL += ",tb1.JB0035 as tb1_JB0035"
                    strSQL += ",tb1.JB0036 as tb1_JB0036"
                    strSQL += ",tb1.JB0037 as tb1_JB0037"
                    strSQL += ",tb1.JB0038 as tb1_JB0038"
                    strSQL += ",tb1.JB0041 as tb1_JB0041"
                    strSQL += ",tb1.JB0051 as tb1_JB0051"
                    strSQL += ",tb1.JB0061 as tb1_JB0061"
                    strSQL += ",tb1.JB0073 as tb1_JB0073"
                    strSQL += ",tb1.JB0074 as tb1_JB0074"
                    strSQL += ",tb1.JB0075 as tb1_JB0075"
                    strSQL += ",tb1.JB0076 as tb1_JB0076"
                    strSQL += ",tb1.JB0077 as tb1_JB0077"
                    strSQL += ",tb1.JB0078 as tb1_JB0078"
                    strSQL += ",tb1.JB0081 as tb1_JB0081"
                    strSQL += ",tb1.JB0083 as tb1_JB0083"
                    strSQL += ",tb1.JB0084 as tb1_JB0084"
                    strSQL += ",tb1.JB0085 as tb1_JB0085"
                    strSQL += ",tb1.JB0086 as tb1_JB0086"
                    strSQL += ",tb1.JB0087 as tb1_JB0087"
                    strSQL += ",tb1.JB0088 as tb1_JB0088"
                    strSQL += ",tb1.JB0091 as tb1_JB0091"
                    strSQL += ",tb1.JB0093 as tb1_JB0093"
                    strSQL += ",tb1.JB0094 as tb1_JB0094"
                    strSQL += ",tb1.JB0095 as tb1_JB0095"
                    strSQL += ",tb1.JB0096 as tb1_JB0096"
                    strSQL += ",tb1.JB0097 as tb1_JB0097"
                    strSQL += ",tb1.JB0098 as tb1_JB0098"

                    strSQL += " from JB06012 as tb1"
                    ' A PKSEQ repeats once for each qualifying HCD. Re-reading it on every pass
                    ' lets each pass start from whatever is stored at that moment, so the amounts
                    ' of several HCDs add up one pass after another.
                    strSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    ' The reader opened here is closed at the end of the pass, before the next
                    ' outer row opens a new one.
                    rs2 = db.ExecuteSql2(strSQL)

                    ' PKSEQ selects a single row, so one Read positions rs2 on it.
                    rs2.Read()

                    ' The reader values are Objects and are added through late binding, which
                    ' Option Strict Off permits. A zero total routes the amounts to JB0014–16 and
                    ' JB0073–75; any other total routes them to JB0022, JB0024–26, JB0081 and
                    ' JB0083–85.
                    Dim dec地域改善計 As Decimal = rs("tb2_J0021") + rs("tb3_J0021")

                    '----------------------------------------------------------
                    ' 地域改善計
                    '----------------------------------------------------------
                    '＊工事別地域資料 敷地者 補助金額 計Ａ
                    Dim dec地域改善事業がある場合_敷地者_補助金額_計Ａ As Decimal = IIf(dec地域改善計 = 0, rs2("tb1_JB0014") + rs("tb2_J0148") + rs("tb3_J0148"), rs2("tb1_JB0014"))
                    '＊工事別地域資料 委託者 補助金額 計Ａ
                    Dim dec地域改善事業がある場合_委託者_補助金額_計Ａ As Decimal = IIf(dec地域改善計 = 0, rs2("tb1_JB0015") + rs("tb2_J0149") + rs("tb3_J0149"), rs2("tb1_JB0015"))
                    '＊工事別地域資料 事業施行者 補助金額 計Ａ
                    Dim dec地域改善事業がある場合_事業施行者_補助金額_計Ａ As Decimal = IIf(dec地域改善計 = 0, rs2("tb1_JB0016") + rs("tb2_J0147") + rs("tb3_J0147"), rs2("tb1_JB0016"))

                    '＊工事別地域資料 敷地者 補助金額 計Ｂ
                    Dim dec地域改善事業がない場合_敷地者_補助金額_計Ｂ As Decimal = dec地域改善事業がある場合_敷地者_補助金額_計Ａ
                    '＊工事別地域資料 委託者 補助金額 計Ｂ
                    Dim dec地域改善事業がない場合_委託者_補助金額_計Ｂ As Decimal = dec地域改善事業がある場合_委託者_補助金額_計Ａ

                    ' No pass changes JB0021; its value is only carried into JB0031.
                    Dim dec変更前全事業費多い事務_地域改善 As Decimal = rs2("tb1_JB0021")
                    '＊工事別多い事務 事業費 計
                    Dim dec多い事務_事業費_計 As Decimal
                    ' J0138 and J0168 are added only when the total is non-zero. With a zero total
                    ' they have no target column and are dropped for that HCD.
                    dec多い事務_事業費_計 = IIf(dec地域改善計 <> 0, rs2("tb1_JB0022") + rs("tb2_J0138") + rs("tb3_J0138"), rs2("tb1_JB0022"))

                    '＊工事別多い事務 補助金ー敷地者
                    Dim dec多い事務_補助金ー敷地者 As Decimal
                    dec多い事務_補助金ー敷地者 = IIf(dec地域改善計 <> 0, rs2("tb1_JB0024") + rs("tb2_J0148") + rs("tb3_J0148"), rs2("tb1_JB0024"))

                    '＊工事別多い事務 補助金ー事業費
                    Dim dec多い事務_補助金_事業費 As Decimal
                    dec多い事務_補助金_事業費 = IIf(dec地域改善計 <> 0, rs2("tb1_JB0025") + rs("tb2_J0149") + rs("tb3_J0149"), rs2("tb1_JB0025"))

                    '＊工事別多い事務 事業施行者 計
                    Dim dec多い事務_事業施行者_計 As Decimal
                    dec多い事務_事業施行者_計 = IIf(dec地域改善計 <> 0, rs2("tb1_JB0026") + rs("tb2_J0147") + rs("tb3_J0147"), rs2("tb1_JB0026"))

                    ' 計Ａ is the new JB0022 plus the new JB0024, and 計Ｂ is the new JB0025. Both
                    ' feed the JB0037 and JB0038 totals.
                    Dim dec多い事務_補助金_計Ａ As Decimal
                    dec多い事務_補助金_計Ａ = dec多い事務_事業費_計 + dec多い事務_補助金ー敷地者
                    Dim dec多い事務_補助金_計Ｂ As Decimal
                    dec多い事務_補助金_計Ｂ = dec多い事務_補助金_事業費
                    ' These copies make the JB0061 total equal to the new JB0016 plus the new
                    ' JB0026, the same sum written to JB0036.
                    Dim dec事業施行者当時全事業費多い事務_地域改善 As Decimal
                    dec事業施行者当時全事業費多い事務_地域改善 = dec地域改善事業がある場合_事業施行者_補助金額_計Ａ
                    Dim dec多い事務_うち委託者 As Decimal
                    dec多い事務_うち委託者 = dec多い事務_事業施行者_計


                    '＊工事別特公法 事業費 計
                    Dim dec特公法_事業費 As Decimal
                    ' With a zero total, J0178, J0179 and J0177 go to JB0073–75. Otherwise the
                    ' same three amounts go to JB0083–85 below.
                    dec特公法_事業費 = IIf(dec地域改善計 = 0, rs2("tb1_JB0073") + rs("tb2_J0178") + rs("tb3_J0178"), rs2("tb1_JB0073"))
                    '＊工事別特公法 補助金ー敷地者
                    Dim dec特公法_補助金_敷地者 As Decimal
                    dec特公法_補助金_敷地者 = IIf(dec地域改善計 = 0, rs2("tb1_JB0074") + rs("tb2_J0179") + rs("tb3_J0179"), rs2("tb1_JB0074"))
                    '＊工事別特公法 補助金ー事業費
                    Dim dec特公法_補助金_事業費 As Decimal
                    dec特公法_補助金_事業費 = IIf(dec地域改善計 = 0, rs2("tb1_JB0075") + rs("tb2_J0177") + rs("tb3_J0177"), rs2("tb1_JB0075"))
                    ' The ＡＢ values are just the new JB0073–75, which become the first addends of
                    ' JB0096–98.
                    Dim dec事業施行者負担_補助金_ＡＢ As Decimal
                    dec事業施行者負担_補助金_ＡＢ = dec特公法_事業費
                    Dim dec事業施行者負担_敷地者_ＡＢ As Decimal
                    dec事業施行者負担_敷地者_ＡＢ = dec特公法_補助金_敷地者
                    Dim dec事業施行者負担_事業所_ＡＢ As Decimal
                    dec事業施行者負担_事業所_ＡＢ = dec特公法_補助金_事業費
                    '＊工事別特公法 事業施行者補助金 計
                    Dim dec特公法_事業施行者補助金_計 As Decimal
                    ' JB0081 grows only in the non-zero case, through J0168.
                    dec特公法_事業施行者補助金_計 = IIf(dec地域改善計 <> 0, rs2("tb1_JB0081") + rs("tb2_J0168") + rs("tb3_J0168"), rs2("tb1_JB0081"))
                    '＊工事別特公法 補助金 計 Ａ
                    Dim dec特公法_補助金_計_ＡＡ As Decimal
                    dec特公法_補助金_計_ＡＡ = IIf(dec地域改善計 <> 0, rs2("tb1_JB0083") + rs("tb2_J0178") + rs("tb3_J0178"), rs2("tb1_JB0083"))
                    '＊工事別特公法 敷地者 ＡＡ
                    Dim dec特公法_敷地者_ＡＡ As Decimal
                    dec特公法_敷地者_ＡＡ = IIf(dec地域改善計 <> 0, rs2("tb1_JB0084") + rs("tb2_J0179") + rs("tb3_J0179"), rs2("tb1_JB0084"))
                    '＊工事別特公法 事業所 ＡＡ
                    Dim dec特公法_事業所_ＡＡ As Decimal
                    dec特公法_事業所_ＡＡ = IIf(dec地域改善計 <> 0, rs2("tb1_JB0085") + rs("tb2_J0177") + rs("tb3_J0177"), rs2("tb1_JB0085"))
                    '＊工事別特公法 補助金 計 Ｂ
                    Dim dec特公法_補助金_計_ＢＢ As Decimal
                    ' ＢＢ for 補助金 is JB0081 plus JB0083, so JB0096 ends up as JB0073 + JB0081 +
                    ' JB0083.
                    dec特公法_補助金_計_ＢＢ = dec特公法_事業施行者補助金_計 + dec特公法_補助金_計_ＡＡ
                    '＊工事別特公法 敷地者 ＢＢ
                    Dim dec特公法_敷地者_ＢＢ As Decimal
                    dec特公法_敷地者_ＢＢ = dec特公法_敷地者_ＡＡ
                    '＊工事別特公法 事業所 ＢＢ 
                    Dim dec特公法_事業所_ＢＢ As Decimal
                    dec特公法_事業所_ＢＢ = dec特公法_事業所_ＡＡ


                    ' Every assigned value is a freshly computed number from this pass, so the row
                    ' is left consistent with its own base columns after each HCD.
                    strSQLUpdate = "UPDATE JB06012 SET "

                    ' These IIf calls repeat the expressions behind the 計Ａ locals and give the
                    ' same values. IIf evaluates both arms, so every named column is read in
                    ' either case. Example: JB0014 = 100 and J0148 = 20 in tb2 and 5 in tb3. With
                    ' a zero total, JB0014 becomes 125 and JB0024 is unchanged; with a total of 3,
                    ' JB0014 stays 100 and JB0024 grows by 25.
                    strSQLUpdate += " JB0014 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0014") + rs("tb2_J0148") + rs("tb3_J0148"), rs2("tb1_JB0014"))
                    strSQLUpdate += ",JB0015 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0015") + rs("tb2_J0149") + rs("tb3_J0149"), rs2("tb1_JB0015"))
                    strSQLUpdate += ",JB0016 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0016") + rs("tb2_J0147") + rs("tb3_J0147"), rs2("tb1_JB0016"))

                    ' JB0017 and JB0018 mirror the new JB0014 and JB0015.
                    strSQLUpdate &= ",JB0017 =  " & dec地域改善事業がある場合_敷地者_補助金額_計Ａ
                    strSQLUpdate &= ",JB0018 =  " & dec地域改善事業がある場合_委託者_補助金額_計Ａ


                    ' These four columns hold the running sums for the non-zero case.
                    strSQLUpdate += ",JB0022 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0022") + rs("tb2_J0138") + rs("tb3_J0138"), rs2("tb1_JB0022"))
                    strSQLUpdate += ",JB0024 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0024") + rs("tb2_J0148") + rs("tb3_J0148"), rs2("tb1_JB0024"))
                    strSQLUpdate += ",JB0025 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0025") + rs("tb2_J0149") + rs("tb3_J0149"), rs2("tb1_JB0025"))
                    strSQLUpdate += ",JB0026 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0026") + rs("tb2_J0147") + rs("tb3_J0147"), rs2("tb1_JB0026"))

                    '--地域計

                    strSQLUpdate &= ",JB0027 =  " & dec多い事務_事業費_計 + dec多い事務_補助金ー敷地者
                    ' JB0027 was set just above to JB0022 + JB0024; JB0028 repeats JB0025.
                    strSQLUpdate &= ",JB0028 =  " & dec多い事務_補助金_事業費

                    ' JB0031 is rewritten with the unchanged JB0021, and JB0032 mirrors the new
                    ' JB0022.
                    strSQLUpdate &= ",JB0031 =  " & dec変更前全事業費多い事務_地域改善
                    strSQLUpdate &= ",JB0032 =  " & dec多い事務_事業費_計

                    ' JB0034–36 pair each zero-case column with its non-zero-case counterpart,
                    ' e.g. JB0014 + JB0024. A pass changes only one side of each pair, but the
                    ' totals always reflect both.
                    strSQLUpdate &= ",JB0034 =  " & dec地域改善事業がある場合_敷地者_補助金額_計Ａ + dec多い事務_補助金ー敷地者
                    strSQLUpdate &= ",JB0035 =  " & dec地域改善事業がある場合_委託者_補助金額_計Ａ + dec多い事務_補助金_事業費
                    strSQLUpdate &= ",JB0036 =  " & dec地域改善事業がある場合_事業施行者_補助金額_計Ａ + dec多い事務_事業施行者_計
                    ' JB0037 = JB0014 + JB0022 + JB0024, and JB0038 = JB0015 + JB0025.
                    strSQLUpdate &= ",JB0037 =  " & dec地域改善事業がない場合_敷地者_補助金額_計Ｂ + dec多い事務_補助金_計Ａ
                    strSQLUpdate &= ",JB0038 =  " & dec地域改善事業がない場合_委託者_補助金額_計Ｂ + dec多い事務_補助金_計Ｂ

                    ' JB0041 mirrors the new JB0016, JB0051 the new JB0026, and JB0061 their sum.
                    strSQLUpdate &= ",JB0041 =  " & dec地域改善事業がある場合_事業施行者_補助金額_計Ａ
                    strSQLUpdate &= ",JB0051 =  " & dec多い事務_事業施行者_計
                    strSQLUpdate &= ",JB0061 =  " & dec事業施行者当時全事業費多い事務_地域改善 + dec多い事務_うち委託者


                    ' These are the running sums for the zero case of the second column group.
                    strSQLUpdate += ",JB0073 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0073") + rs("tb2_J0178") + rs("tb3_J0178"), rs2("tb1_JB0073"))
                    strSQLUpdate += ",JB0074 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0074") + rs("tb2_J0179") + rs("tb3_J0179"), rs2("tb1_JB0074"))
                    strSQLUpdate += ",JB0075 =  " & IIf(dec地域改善計 = 0, rs2("tb1_JB0075") + rs("tb2_J0177") + rs("tb3_J0177"), rs2("tb1_JB0075"))

                    ' JB0076–78 mirror the new JB0073–75.
                    strSQLUpdate &= ",JB0076 =  " & dec特公法_事業費
                    strSQLUpdate &= ",JB0077 =  " & dec特公法_補助金_敷地者
                    strSQLUpdate &= ",JB0078 =  " & dec特公法_補助金_事業費

                    ' These are the running sums for the non-zero case of the second column group.
                    strSQLUpdate += ",JB0081 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0081") + rs("tb2_J0168") + rs("tb3_J0168"), rs2("tb1_JB0081"))
                    strSQLUpdate += ",JB0083 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0083") + rs("tb2_J0178") + rs("tb3_J0178"), rs2("tb1_JB0083"))
                    strSQLUpdate += ",JB0084 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0084") + rs("tb2_J0179") + rs("tb3_J0179"), rs2("tb1_JB0084"))
                    strSQLUpdate += ",JB0085 =  " & IIf(dec地域改善計 <> 0, rs2("tb1_JB0085") + rs("tb2_J0177") + rs("tb3_J0177"), rs2("tb1_JB0085"))

                    ' JB0086 = JB0081 + JB0083, while JB0087 and JB0088 mirror JB0084 and JB0085.
                    strSQLUpdate &= ",JB0086 =  " & dec特公法_事業施行者補助金_計 + dec特公法_補助金_計_ＡＡ
                    strSQLUpdate &= ",JB0087 =  " & dec特公法_敷地者_ＡＡ
                    strSQLUpdate &= ",JB0088 =  " & dec特公法_事業所_ＡＡ

                    ' JB0091 mirrors the new JB0081.
                    strSQLUpdate &= ",JB0091 =  " & dec特公法_事業施行者補助金_計

                    ' JB0093–95 pair each zero-case column with its non-zero counterpart: JB0073 +
                    ' JB0083, JB0074 + JB0084 and JB0075 + JB0085.
                    strSQLUpdate &= ",JB0093 =  " & dec特公法_事業費 + dec特公法_補助金_計_ＡＡ
                    strSQLUpdate &= ",JB0094 =  " & dec特公法_補助金_敷地者 + dec特公法_敷地者_ＡＡ
                    strSQLUpdate &= ",JB0095 =  " & dec特公法_補助金_事業費 + dec特公法_事業所_ＡＡ

                    ' JB0096 adds JB0081 on top of the JB0093 pair, while JB0097 and JB0098 equal
                    ' JB0094 and JB0095.
                    strSQLUpdate &= ",JB0096 =  " & dec事業施行者負担_補助金_ＡＢ + dec特公法_補助金_計_ＢＢ
                    strSQLUpdate &= ",JB0097 =  " & dec事業施行者負担_敷地者_ＡＢ + dec特公法_敷地者_ＢＢ
                    strSQLUpdate &= ",JB0098 =  " & dec事業施行者負担_事業所_ＡＢ + dec特公法_事業所_ＢＢ

                    ' The update targets the same single row that rs2 was read from.
                    strSQLUpdate += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    ' The update runs before the next outer row is read, so a later pass on the
                    ' same PKSEQ reads it back and builds on it.
                    db.ExecuteSql(strSQLUpdate)

                    ' Closing rs2 here keeps only one inner reader open at a time.
                    rs2.Dispose()

                End While


            End If

            ' Success is set only after every outer row has been updated.
            JB62集7 = True

            Exit Function

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. Updates already executed for earlier rows are not undone here.
            Throw New Exception("JB62集7 " & ex.Message, ex)
        Finally
            ' The inner reader is closed at the end of each pass, and again here in case a pass
            ' did not finish.
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
    End Function

End Class
