' Recomputes derived columns of the tables JISY102 and JISY21 for the rows picked out by the
' shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with the gikbn1 argument. Each
' function selects the matching rows through db.ExecuteSql2 and reads them one at a time. For each
' row it works out new totals and ratios in Decimal, then writes them back with an UPDATE keyed on
' PKSEQ through db.ExecuteSql. J09022更 takes most of its inputs from other tables through Refer2,
' while J21更 works only from columns of the row it rewrites. Both depend on the shared values
' being set before the call, and both rethrow any failure wrapped with the function name.
Partial Public Class ClsKousin

#Region "J09022更"
    ''' <summary>
    ''' Returns True once every selected row has been rewritten, and also when no row matches. False
    ''' is never returned, because every error is rethrown from the Catch.
    ''' </summary>
    Public Function J09022更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever produced a
        ' reader before it disposes of it.
        Dim reader As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String

        ' Columns are aliased with a tb1_ prefix, and the loop reads them back by those aliases,
        ' so renaming an alias here means changing the matching reader(...) lookup too.
        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0211 as tb1_J0211"
        SQL = SQL & ",tb1.J0221 as tb1_J0221"
        SQL = SQL & ",tb1.J0231 as tb1_J0231"
        SQL = SQL & ",tb1.J0232 as tb1_J0232"
        SQL = SQL & ",tb1.J0233 as tb1_J0233"
        SQL = SQL & ",tb1.J0311 as tb1_J0311"
        SQL = SQL & ",tb1.J0321 as tb1_J0321"
        SQL = SQL & ",tb1.J0331 as tb1_J0331"
        SQL = SQL & ",tb1.J0332 as tb1_J0332"
        SQL = SQL & ",tb1.J0333 as tb1_J0333"
        SQL = SQL & ",tb1.J0511 as tb1_J0511"
        SQL = SQL & ",tb1.J0521 as tb1_J0521"
        SQL = SQL & ",tb1.J0531 as tb1_J0531"
        SQL = SQL & ",tb1.J0532 as tb1_J0532"
        SQL = SQL & ",tb1.J0533 as tb1_J0533"
        SQL = SQL & ",tb1.J0611 as tb1_J0611"
        SQL = SQL & ",tb1.J0621 as tb1_J0621"
        SQL = SQL & ",tb1.J0631 as tb1_J0631"
        SQL = SQL & ",tb1.J0632 as tb1_J0632"
        SQL = SQL & ",tb1.J0633 as tb1_J0633"
        SQL = SQL & " from JISY102 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are written as bare numbers from
        ' ToString.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With gikbn1 = 1,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored and every HCD whose 保険者マスタ row has SEL = 1 qualifies. Any other
        ' gikbn1 value makes both branches false and selects nothing.
        SQL = SQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        SQL = SQL & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        SQL = SQL & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' The inclusive range 300 to 887 applies in both modes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside it
        ' selects nothing even when gikbn1 is 0.
        SQL = SQL & " and  tb1.HCD between 300 and 887 "
        ' The same DIV = 01 condition is repeated in the Refer2 lookups on JISY07021 and
        ' JISY07022, but not in those on JISY0912A and JISY08B.
        SQL = SQL & " and  tb1.DIV = 01 "

        Try

            ' The reader stays open while each row's UPDATE is sent, so reading and updating
            ' interleave row by row.
            reader = db.ExecuteSql2(SQL)
            ' With no rows the loop is skipped, and the function still reaches ret = True.
            If reader.HasRows Then
                '更新処理
                While reader.Read
                    '選択された支部の管掌全体の被保険者数成績 被保険者数計を取得
                    Dim wﾃ_J2215 As Decimal = Refer2("JISY07021", "J2215", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")
                    '選択された支部の管掌全体の被保険者数成績 一般
                    Dim wﾃ_J2191 As Decimal = Refer2("JISY07022", "J2191", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")
                    '中小企業主委託分計
                    Dim wﾃ_J0192 As Decimal = Refer2("JISY0912A", "J0192", _
                      "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    '選択された支部の管掌全体の被扶養者数成績 一般
                    Dim wﾃ_J3215 As Decimal = Refer2("JISY07022", "J3215", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")
                    '選択された支部の管掌全体の被扶養者数成績 一般
                    Dim wﾃ_J3191 As Decimal = Refer2("JISY07022", "J3191", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")

                    '中小企業主委託分計
                    Dim wﾃ_J0194 As Decimal = Refer2("JISY08B", "J0192", _
                      "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    '中小企業主委託分一般
                    Dim wﾃ_J5215 As Decimal = Refer2("JISY07022", "J5215", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")
                    '中小企業主委託分一般
                    Dim wﾃ_J5191 As Decimal = Refer2("JISY07022", "J5191", _
                      "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 01", "")
                    '被保険者数/一般被保険者割合
                    Dim wﾃ_J0611 As Decimal = reader("tb1_J0611")
                    '平均保険料額/一般
                    Dim wﾃ_J0621 As Decimal = reader("tb1_J0621")
                    '被扶養者数/一般
                    Dim wﾃ_J0633 As Decimal = reader("tb1_J0633")

                    ' wﾃ_J0531 sums J5215 and J5191 from JISY07022. wﾃ_J0331 adds J0192 from
                    ' JISY0912A to J0192 from JISY08B, which is held in wﾃ_J0194. wﾃ_J0331 is not
                    ' what goes into column J0331; it is stored in J0533 and used as the numerator
                    ' for J0532.
                    Dim wﾃ_J0531 As Decimal = wﾃ_J5215 + wﾃ_J5191
                    Dim wﾃ_J0331 As Decimal = wﾃ_J0192 + wﾃ_J0194
                    ' The row's own J0611 and J0621 are summed to give the divisor for J0632.
                    Dim wﾃ_J0631 As Decimal = wﾃ_J0611 + wﾃ_J0621

                    SQL = "UPDATE JISY102 SET "
                    SQL = SQL & " J0211 =  " & wﾃ_J2215
                    SQL = SQL & ",J0221 =  " & wﾃ_J2191
                    ' Arithmetic + binds tighter than &, so the two Decimals are added before
                    ' being appended. For example, J2215 = 120 and J2191 = 80 write J0231 = 200.
                    SQL = SQL & ",J0231 =  " & wﾃ_J2215 + wﾃ_J2191
                    ' J0232 is J0193 from JISY0912A passed through cm.Round with 8 and 0. This
                    ' lookup has no DIV condition.
                    SQL = SQL & ",J0232 =  " & cm.Round(Refer2("JISY0912A", "J0193", _
                      "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), ""), 8, 0)
                    ' J0233 gets J0192 from JISY0912A, the same value that also feeds wﾃ_J0331.
                    SQL = SQL & ",J0233 =  " & wﾃ_J0192
                    SQL = SQL & ",J0311 =  " & wﾃ_J3215
                    SQL = SQL & ",J0321 =  " & wﾃ_J3191
                    ' Column J0331 gets J3215 + J3191, not the local wﾃ_J0331.
                    SQL = SQL & ",J0331 =  " & wﾃ_J3215 + wﾃ_J3191
                    ' J0332 mirrors J0232 but reads J0193 from JISY08B.
                    SQL = SQL & ",J0332 =  " & cm.Round(Refer2("JISY08B", "J0193", _
                      "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), ""), 8, 0)
                    ' wﾃ_J0194 actually holds J0192 read from JISY08B.
                    SQL = SQL & ",J0333 =  " & wﾃ_J0194
                    SQL = SQL & ",J0511 =  " & wﾃ_J5215
                    SQL = SQL & ",J0521 =  " & wﾃ_J5191
                    SQL = SQL & ",J0531 =  " & wﾃ_J0531
                    ' The If operator evaluates only the chosen branch, so the Decimal division
                    ' never runs when the divisor is 0, and 0 is written instead. Example:
                    ' wﾃ_J0331 = 30 and wﾃ_J0531 = 120 give 0.25, which is then passed to cm.Round
                    ' with 8 and 0.
                    SQL = SQL & ",J0532 =  " & If(wﾃ_J0531 = 0, 0, cm.Round(wﾃ_J0331 / wﾃ_J0531, 8, 0))
                    SQL = SQL & ",J0533 =  " & wﾃ_J0331
                    SQL = SQL & ",J0631 =  " & wﾃ_J0631
                    ' This uses the same zero guard as J0532. Example: J0633 = 45 over J0611 +
                    ' J0621 = 150 gives 0.3 before cm.Round.
                    SQL = SQL & ",J0632 =  " & If(wﾃ_J0631 = 0, 0, cm.Round(wﾃ_J0633 / wﾃ_J0631, 8, 0))
                    ' The WHERE on PKSEQ ties this statement to the row just read.
                    SQL = SQL + " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' If one row's update fails, control jumps to the Catch and the remaining rows
                    ' are left unprocessed.
                    db.ExecuteSql(SQL)

                End While

            End If

            ret = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the function name.
            Throw New Exception("J09022更 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure, so the reader is released either way.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        Return ret
    End Function
#End Region


#Region "J21更"
    ''' <summary>
    ''' Uses the same row selection and gikbn1 modes as J09022更, but on JISY21. It returns True on
    ''' completion and rethrows on any error.
    ''' </summary>
    Public Function J21更(ByVal gikbn1 As Integer) As Boolean
        Dim reader As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String
        ' Only the tb1_ aliases are read back in the loop, so any rename must be mirrored there.
        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0901 as tb1_J0901"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0902 as tb1_J0902"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0903 as tb1_J0903"
        SQL = SQL & ",tb1.J0084 as tb1_J0084"
        SQL = SQL & ",tb1.J0034 as tb1_J0034"
        SQL = SQL & ",tb1.J0904 as tb1_J0904"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0044 as tb1_J0044"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0054 as tb1_J0054"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0063 as tb1_J0063"
        SQL = SQL & ",tb1.J0064 as tb1_J0064"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0074 as tb1_J0074"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0066 as tb1_J0066"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0906 as tb1_J0906"
        SQL = SQL & " from JISY21 as tb1"
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        SQL = SQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        SQL = SQL & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        SQL = SQL & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' There is no DIV condition here, so every DIV of each matching row is recomputed.
        SQL = SQL & " and  tb1.HCD between 300 and 887 "
        Try

            reader = db.ExecuteSql2(SQL)
            ' For each of J0031, J0032, J0033, J0034 and J0036, a flag column (J0901, J0902,
            ' J0903, J0904, J0906) equal to 1 keeps the stored amount. Any other flag value
            ' replaces the amount with J0011 + J0012 + J0013 + J0014 + J0016 times the matching
            ' rate (J0081, J0082, J0083, J0084, J0086), passed to cm.Round with 0 and 0. Example:
            ' a sum of 1000 and a rate of 0.3 give 300 before cm.Round.
            If reader.HasRows Then
                '更新処理
                While reader.Read

                    '運営全体の療養の給付費 負担割 本人十六歳以上
                    Dim wﾃ_J0011 As Decimal = reader("tb1_J0011")
                    '運営全体の療養の給付費 負担割 本人十六歳未満
                    Dim wﾃ_J0012 As Decimal = reader("tb1_J0012")
                    '運営全体の療養の給付費 負担割 被扶養者
                    Dim wﾃ_J0013 As Decimal = reader("tb1_J0013")
                    '運営全体の療養の給付費 負担割 家族六歳～七〇歳
                    Dim wﾃ_J0014 As Decimal = reader("tb1_J0014")
                    '運営全体の療養の給付費 負担割 家族六歳～七〇歳特例
                    Dim wﾃ_J0016 As Decimal = reader("tb1_J0016")
                    '運営全体の療養の給付費 負担割 食事
                    Dim wﾃ_J0081 As Decimal = reader("tb1_J0081")
                    '一部負担_一般_自己負担額
                    Dim wﾃ_J0031 As Decimal = If(reader("tb1_J0901") = 1, reader("tb1_J0031"), cm.Round((wﾃ_J0011 + wﾃ_J0012 + wﾃ_J0014 + wﾃ_J0013 + wﾃ_J0016) * wﾃ_J0081, 0, 0))
                    '運営全体の療養の給付費 負担割 食事(定額(指定以外))
                    Dim wﾃ_J0082 As Decimal = reader("tb1_J0082")
                    '一部負担_食事／生活(定額(指定以外))_自己負担額
                    Dim wﾃ_J0032 As Decimal = If(reader("tb1_J0902") = 1, reader("tb1_J0032"), cm.Round((wﾃ_J0011 + wﾃ_J0012 + wﾃ_J0014 + wﾃ_J0013 + wﾃ_J0016) * wﾃ_J0082, 0, 0))
                    '運営全体の療養の給付費 負担割 食事(定額(指定))
                    Dim wﾃ_J0083 As Decimal = reader("tb1_J0083")
                    '一部負担_食事／生活(定額(指定))_自己負担額
                    Dim wﾃ_J0033 As Decimal = If(reader("tb1_J0903") = 1, reader("tb1_J0033"), cm.Round((wﾃ_J0011 + wﾃ_J0012 + wﾃ_J0014 + wﾃ_J0013 + wﾃ_J0016) * wﾃ_J0083, 0, 0))
                    '運営全体の療養の給付費 負担割 食事(標準負担額減額)
                    Dim wﾃ_J0084 As Decimal = reader("tb1_J0084")
                    '一部負担_食事／生活(標準負担額減額)_自己負担額
                    Dim wﾃ_J0034 As Decimal = If(reader("tb1_J0904") = 1, reader("tb1_J0034"), cm.Round((wﾃ_J0011 + wﾃ_J0012 + wﾃ_J0014 + wﾃ_J0013 + wﾃ_J0016) * wﾃ_J0084, 0, 0))
                    '運営全体の療養の給付費 負担割 食事(生活)
                    Dim wﾃ_J0086 As Decimal = reader("tb1_J0086")
                    '一部負担_一般(生活)_自己負担額
                    Dim wﾃ_J0036 As Decimal = If(reader("tb1_J0906") = 1, reader("tb1_J0036"), cm.Round((wﾃ_J0011 + wﾃ_J0012 + wﾃ_J0014 + wﾃ_J0013 + wﾃ_J0016) * wﾃ_J0086, 0, 0))

                    '運営全体の療養の給付費 三位一体 本人十六歳以上
                    Dim wﾃ_J0041 As Decimal = reader("tb1_J0041")
                    '運営全体の療養の給付費 三位一体 本人十六歳未満
                    Dim wﾃ_J0042 As Decimal = reader("tb1_J0042")
                    '運営全体の療養の給付費 三位一体 被扶養者
                    Dim wﾃ_J0043 As Decimal = reader("tb1_J0043")
                    '運営全体の療養の給付費 三位一体 家族六歳～七〇歳
                    Dim wﾃ_J0044 As Decimal = reader("tb1_J0044")
                    '運営全体の療養の給付費 三位一体 食事
                    Dim wﾃ_J0046 As Decimal = reader("tb1_J0046")

                    '運営全体の療養の給付費 その他の収入 本人十六歳以上
                    Dim wﾃ_J0061 As Decimal = reader("tb1_J0061")
                    '運営全体の療養の給付費 その他の収入 本人十六歳未満
                    Dim wﾃ_J0062 As Decimal = reader("tb1_J0062")
                    '運営全体の療養の給付費 その他の収入 被扶養者
                    Dim wﾃ_J0063 As Decimal = reader("tb1_J0063")
                    '運営全体の療養の給付費 その他の収入 家族六歳～七〇歳
                    Dim wﾃ_J0064 As Decimal = reader("tb1_J0064")
                    '運営全体の療養の給付費 その他の収入 食事
                    Dim wﾃ_J0066 As Decimal = reader("tb1_J0066")


                    '運営全体の療養の給付費 支給費 本人十六歳以上
                    Dim wﾃ_J0051 As Decimal = wﾃ_J0031 + wﾃ_J0041
                    '運営全体の療養の給付費 支給費 本人十六歳未満
                    Dim wﾃ_J0052 As Decimal = wﾃ_J0032 + wﾃ_J0042
                    '運営全体の療養の給付費 支給費 被扶養者
                    Dim wﾃ_J0053 As Decimal = wﾃ_J0033 + wﾃ_J0043
                    '運営全体の療養の給付費 支給費 家族六歳～七〇歳
                    Dim wﾃ_J0054 As Decimal = wﾃ_J0034 + wﾃ_J0044
                    '運営全体の療養の給付費 支給費 食事
                    Dim wﾃ_J0056 As Decimal = wﾃ_J0036 + wﾃ_J0046

                    SQL = "UPDATE JISY21 SET "
                    ' The chosen amounts are written back, so a flagged row keeps its own value
                    ' while an unflagged row now stores the computed one.
                    SQL = SQL & " J0031 =  " & wﾃ_J0031
                    SQL = SQL & ",J0032 =  " & wﾃ_J0032
                    SQL = SQL & ",J0033 =  " & wﾃ_J0033
                    SQL = SQL & ",J0034 =  " & wﾃ_J0034
                    SQL = SQL & ",J0036 =  " & wﾃ_J0036
                    ' Each total is the chosen amount plus the matching J0041–J0044 or J0046
                    ' column, for example J0051 = J0031 + J0041.
                    SQL = SQL & ",J0051 =  " & wﾃ_J0051
                    SQL = SQL & ",J0052 =  " & wﾃ_J0052
                    SQL = SQL & ",J0053 =  " & wﾃ_J0053
                    SQL = SQL & ",J0054 =  " & wﾃ_J0054
                    SQL = SQL & ",J0056 =  " & wﾃ_J0056
                    ' Each of J0071–J0074 and J0076 stores only a positive excess of the J006x
                    ' column over the total just computed, otherwise 0, so it is never negative.
                    ' Example: J0061 = 500 and J0051 = 320 give 180, while J0061 = 300 gives 0.
                    SQL = SQL & ",J0071 =  " & If(wﾃ_J0061 > wﾃ_J0051, wﾃ_J0061 - wﾃ_J0051, 0)
                    SQL = SQL & ",J0072 =  " & If(wﾃ_J0062 > wﾃ_J0052, wﾃ_J0062 - wﾃ_J0052, 0)
                    SQL = SQL & ",J0073 =  " & If(wﾃ_J0063 > wﾃ_J0053, wﾃ_J0063 - wﾃ_J0053, 0)
                    SQL = SQL & ",J0074 =  " & If(wﾃ_J0064 > wﾃ_J0054, wﾃ_J0064 - wﾃ_J0054, 0)
                    SQL = SQL & ",J0076 =  " & If(wﾃ_J0066 > wﾃ_J0056, wﾃ_J0066 - wﾃ_J0056, 0)
                    ' PKSEQ limits the update to the row currently under the reader.
                    SQL = SQL + " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' This is sent while the reader is still open, one statement per row.
                    db.ExecuteSql(SQL)

                End While

            End If

            ' This is reached only after every row has been processed, and also when none matched.
            ret = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the function name.
            Throw New Exception("J21更 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        Return ret
    End Function
#End Region


End Class
