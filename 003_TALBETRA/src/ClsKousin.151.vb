' Recomputes the summary columns of JISY06 for the current year and prefecture. One query selects
' the target rows. For each row, amounts are gathered from JISNC11, JISNB and JISNC2 through
' Refer2 and from the row's own total columns, then written back with one UPDATE keyed on PKSEQ.
' The row filter depends on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and on the
' gikbn1 argument, and all database work goes through the shared db object. Many written columns
' are a stored total minus looked-up parts, so results depend on those totals as they stand when
' the select runs, and nothing here undoes rows already updated if a later row fails.
Partial Public Class ClsKousin

    ''' <summary>
    ''' ②抽出：法別資料（法１～法７）データの更新する
    ''' </summary>
    Public Function J05更(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim cmd As System.Data.Odbc.OdbcDataReader = Nothing
        ' The result stays False until the whole loop has finished; on any failure the method
        ' throws instead of returning False.
        J05更 = False

        ' Every column is aliased with a tb1_ prefix because the loop reads values back by these
        ' alias names, so renaming an alias means changing each cmd("tb1_...") lookup below.
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"         '事業報告用一致キー
        strSQL += ",tb1.NENDO as tb1_NENDO"         '年度
        strSQL += ",tb1.TUKI as tb1_TUKI"           '月
        strSQL += ",tb1.TCD as tb1_TCD"             '都道府県コード
        strSQL += ",tb1.HCD as tb1_HCD"             '保険者コード
        strSQL += ",tb1.DIV as tb1_DIV"             '法区分
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"       '事業報告用一致キー
        strSQL += ",tb1.J0011 as tb1_J0011"         '前年度からの繰越額 計
        strSQL += ",tb1.J0012 as tb1_J0012"         'うち法別上乗せ相当分
        strSQL += ",tb1.J0013 as tb1_J0013"         '財政調整基金 前年度末残高
        strSQL += ",tb1.J0016 as tb1_J0016"         '特別の事情への対応 前年度からの繰越額
        strSQL += ",tb1.J0021 as tb1_J0021"         '単年度（歳入決算額） 計
        strSQL += ",tb1.J0022 as tb1_J0022"         'うち法別上乗せ(増嵩)に係る算定基礎
        strSQL += ",tb1.J0023 as tb1_J0023"         '財政調整基金交付額
        strSQL += ",tb1.J0026 as tb1_J0026"         '特別の事情への対応
        strSQL += ",tb1.J0032 as tb1_J0032"         'うち法別上乗せ相当分(財政安定化両)
        strSQL += ",tb1.J0042 as tb1_J0042"         'うち法別上乗せ相当分(後期)
        strSQL += ",tb1.J0051 as tb1_J0051"         '単年度（歳入決算額）
        strSQL += ",tb1.J0052 as tb1_J0052"         '  うち法別上乗せ相当分
        strSQL += ",tb1.J0053 as tb1_J0053"         '  財政調整基金交付額
        strSQL += ",tb1.J0056 as tb1_J0056"         '  特別の事情への対応
        strSQL += ",tb1.J0061 as tb1_J0061"         'うち法別上乗せ(増嵩)に係る算定基礎
        strSQL += ",tb1.J0062 as tb1_J0062"         '  上記に係る算定基礎（基準財政収入額等）
        strSQL += ",tb1.J0063 as tb1_J0063"         '  上記に係る算定基礎の７割
        strSQL += ",tb1.J0066 as tb1_J0066"         '特別の事情への対応に係る算定基礎
        strSQL += ",tb1.J0071 as tb1_J0071"         'Ⅰ　交付税算定額（一般分）
        strSQL += ",tb1.J0072 as tb1_J0072"         '  前年度算定額のうち今後不交付団体になった場合の減額と交付額に達するまでに充てられる額
        strSQL += ",tb1.J0073 as tb1_J0073"         '計    
        strSQL += ",tb1.J0076 as tb1_J0076"         'Ⅱ　後期分
        strSQL += ",tb1.J0081 as tb1_J0081"         'Ⅲ　財政安定化基金償還金分
        strSQL += ",tb1.J0082 as tb1_J0082"         '  前年度算定額のうち今後不交付団体になった場合の減額と交付額に達するまでに充てられる額
        strSQL += ",tb1.J0083 as tb1_J0083"         '計
        strSQL += ",tb1.J0086 as tb1_J0086"         'Ⅳ　地球温暖化対策分
        strSQL += ",tb1.J0091 as tb1_J0091"         'Ⅶ　後期高齢者医療制度準備分
        strSQL += ",tb1.J0092 as tb1_J0092"         '前年度繰越額
        strSQL += ",tb1.J0093 as tb1_J0093"         '計
        strSQL += ",tb1.J0096 as tb1_J0096"         'Ⅷ　出産育児一時金準備分
        strSQL += ",tb1.J0101 as tb1_J0101"         'Ⅸ　子どもの医療費負担適正化対策分
        strSQL += ",tb1.J0102 as tb1_J0102"         '前年度繰越額
        strSQL += ",tb1.J0103 as tb1_J0103"         '計
        strSQL += ",tb1.J0106 as tb1_J0106"         'Ⅹ　退職被保険者等医療給付費適正化対策分
        strSQL += ",tb1.J0111 as tb1_J0111"         'Ⅺ　収入未済額のうち翌年度へ繰り越した額   計
        strSQL += ",tb1.J0112 as tb1_J0112"         '  国民健康保険税分
        strSQL += ",tb1.J0113 as tb1_J0113"         '    うち法別上乗せ相当分
        strSQL += ",tb1.J0114 as tb1_J0114"         '    所得（低所得者）に係る保険税の軽減額
        strSQL += ",tb1.J0115 as tb1_J0115"         '    被用者保険等に係る保険税の軽減額
        strSQL += ",tb1.J0121 as tb1_J0121"         '    基準外繰入相当分
        strSQL += ",tb1.J0122 as tb1_J0122"         '      うち法別上乗せ相当分
        strSQL += ",tb1.J0123 as tb1_J0123"         '      うち低所得者数や総所税額等の状況により特に必要となる保険者努力支援制度分
        strSQL += ",tb1.J0124 as tb1_J0124"         '    繰上充用額
        strSQL += ",tb1.J0125 as tb1_J0125"         '    その他
        strSQL += ",tb1.J0132 as tb1_J0132"         '一般会計からの繰り入れ金のうち未払額
        strSQL += ",tb1.J0142 as tb1_J0142"         '後年度に償還する必要のある借入額
        strSQL += ",tb1.J0151 as tb1_J0151"         'Ⅻ　収納額  計
        strSQL += ",tb1.J0152 as tb1_J0152"         '  国民健康保険税分
        strSQL += ",tb1.J0153 as tb1_J0153"         '    うち法別上乗せ相当分
        strSQL += ",tb1.J0154 as tb1_J0154"         '    所得（低所得者）に係る保険税の軽減額
        strSQL += ",tb1.J0155 as tb1_J0155"         '    被用者保険等に係る保険税の軽減額
        strSQL += ",tb1.J0161 as tb1_J0161"         '    基準外繰入相当分
        strSQL += ",tb1.J0162 as tb1_J0162"         '      うち法別上乗せ相当分
        strSQL += ",tb1.J0163 as tb1_J0163"         '      うち低所得者数や総所税額等の状況により特に必要となる保険者努力支援制度分
        strSQL += ",tb1.J0164 as tb1_J0164"         '    繰上充用額
        strSQL += ",tb1.J0165 as tb1_J0165"         '    その他
        strSQL += ",tb1.J0171 as tb1_J0171"         '療養給付費等負担金　計
        strSQL += ",tb1.J0172 as tb1_J0172"         '  療養給付費負担金
        strSQL += ",tb1.J0173 as tb1_J0173"         '  後期高齢者支援金
        strSQL += ",tb1.J0174 as tb1_J0174"         '  前期高齢者交付金
        strSQL += ",tb1.J0175 as tb1_J0175"         '  償還金
        strSQL += ",tb1.J0181 as tb1_J0181"         '介護納付金　計
        strSQL += ",tb1.J0182 as tb1_J0182"         '  介護納付金
        strSQL += ",tb1.J0183 as tb1_J0183"         '  償還金
        strSQL += ",tb1.J0184 as tb1_J0184"         '特定健診等負担金　計
        strSQL += ",tb1.J0185 as tb1_J0185"         '  特定健診等負担金
        strSQL += ",tb1.J0191 as tb1_J0191"         'ⅩⅣ　保険給付費等交付金　計
        strSQL += ",tb1.J0192 as tb1_J0192"         '  高額医療負担金
        strSQL += ",tb1.J0193 as tb1_J0193"         '　  現年分療養給付費負担金
        strSQL += ",tb1.J0194 as tb1_J0194"         '  保険者支援制度（保険税軽減分）
        strSQL += ",tb1.J0195 as tb1_J0195"         '  保険者努力支援制度分
        strSQL += ",tb1.J0201 as tb1_J0201"         'ⅩⅥ　退職被保険者等療養給付費等交付金　計
        strSQL += ",tb1.J0202 as tb1_J0202"         '  退職被保険者等療養給付費負担金
        strSQL += ",tb1.J0203 as tb1_J0203"         '  退職被保険者等後期高齢者支援金
        strSQL += ",tb1.J0204 as tb1_J0204"         '  前期高齢者交付金（退職被保険者等分）
        strSQL += ",tb1.J0205 as tb1_J0205"         '  出産育児一時金等負担金
        ' Only JISY06 is read here; the insurer master appears solely inside the filter subquery,
        ' so no master columns reach the loop.
        strSQL += " from JISY06 as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so it selects the branch. With 0, the text
        ' "0 = 0" makes only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, it matches every insurer
        ' whose 保険者マスタ row has SEL = 1. Any other value makes both branches false, no rows are
        ' selected and the method still returns True. The HCD range 001 to 299 and DIV = 00 are
        ' numeric literals, so they compare as 1 to 299 and 0.
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
                & "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " " & "= 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 001 and 299 " _
                & " and  tb1.DIV = 00 "

        Try

            ' The reader stays open for the whole loop, and each row's UPDATE is sent through db
            ' while it is still being read.
            cmd = db.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and the method goes straight to returning
            ' True.
            If cmd.HasRows Then
                Do While cmd.Read

                    Dim IJ0011 As Decimal
                    ' Each lookup passes Refer2 a table, a column expression and a condition built
                    ' from this row's year, prefecture and insurer. NENDO is quoted as text, while
                    ' TCD and HCD go in unquoted as numbers. The result is converted to Decimal on
                    ' assignment.
                    IJ0011 = Refer2("JISNC11", "J1011", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0012 As Decimal
                    IJ0012 = Refer2("JISNB", "J0011", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0013 As Decimal
                    ' The column argument can be a sum such as J1013+J1033, so one lookup can
                    ' return the total of several source columns for the same row.
                    IJ0013 = Refer2("JISNC11", "J1013+J1033", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0016 As Decimal
                    IJ0016 = Refer2("JISNC11", "J1016+J1036", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0021 As Decimal
                    IJ0021 = Refer2("JISNC11", "J1061+J1081", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0022 As Decimal
                    IJ0022 = Refer2("JISNB", "J0021+J0041", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0023 As Decimal
                    IJ0023 = Refer2("JISNC11", "J1063+J1083", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0026 As Decimal
                    IJ0026 = Refer2("JISNC11", "J1066+J1086", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    ' Unlike the lookups, this value comes from the selected row's own J0071.
                    ' CType throws if the column is DBNull, and the exception handler rethrows
                    ' that with the method name.
                    Dim IJ0032 As Decimal = CType(cmd("tb1_J0071"), Decimal)

                    Dim IJ0042 As Decimal
                    IJ0042 = Refer2("JISNB", "J0013+J0014", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0052 As Decimal = CType(cmd("tb1_J0076"), Decimal)

                    Dim IJ0061 As Decimal = CType(cmd("tb1_J0081"), Decimal)

                    Dim IJ0062 As Decimal
                    IJ0062 = Refer2("JISNB", "J0023+J0024+J0043+J0044", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0066 As Decimal = CType(cmd("tb1_J0086"), Decimal)

                    Dim IJ0072 As Decimal = CType(cmd("tb1_J0091"), Decimal)

                    Dim IJ0073 As Decimal
                    IJ0073 = Refer2("JISNB", "J0015", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0076 As Decimal = CType(cmd("tb1_J0096"), Decimal)

                    Dim IJ0077 As Decimal = CType(cmd("tb1_J0101"), Decimal)

                    Dim IJ0083 As Decimal
                    IJ0083 = Refer2("JISNB", "J0025+J0045", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0086 As Decimal = CType(cmd("tb1_J0106"), Decimal)

                    Dim IJ0093 As Decimal
                    ' The JISNC2 values read from here on feed both the columns copied directly
                    ' into J0111 to J0125 and the remainders written to J0151 to J0165.
                    IJ0093 = Refer2("JISNC2", "J0031", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0094 As Decimal
                    IJ0094 = Refer2("JISNC2", "J0011", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0095 As Decimal
                    IJ0095 = Refer2("JISNC2", "J0033", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0096 As Decimal
                    IJ0096 = Refer2("JISNC2", "J0034", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0097 As Decimal
                    IJ0097 = Refer2("JISNC2", "J0035", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0101 As Decimal
                    IJ0101 = Refer2("JISNC2", "J0041", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0102 As Decimal
                    IJ0102 = Refer2("JISNC2", "J0021", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0104 As Decimal
                    IJ0104 = Refer2("JISNC2", "J0043", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0105 As Decimal
                    IJ0105 = Refer2("JISNC2", "J0044", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0106 As Decimal
                    IJ0106 = Refer2("JISNC2", "J0045", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    ' J0171 of the row is the total from which J0173 is later derived by
                    ' subtracting the JISNC2 J0013+J0014 lookup and the row's J0174 and J0175.
                    Dim IJ0114 As Decimal = CType(cmd("tb1_J0171"), Decimal)

                    Dim IJ0115 As Decimal
                    IJ0115 = Refer2("JISNC2", "J0013+J0014", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0116 As Decimal = CType(cmd("tb1_J0174"), Decimal)

                    Dim IJ0117 As Decimal = CType(cmd("tb1_J0175"), Decimal)

                    Dim IJ0118 As Decimal = CType(cmd("tb1_J0181"), Decimal)

                    Dim IJ0119 As Decimal
                    IJ0119 = Refer2("JISNC2", "J0023+J0024", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0120 As Decimal = CType(cmd("tb1_J0184"), Decimal)

                    Dim IJ0121 As Decimal = CType(cmd("tb1_J0185"), Decimal)

                    Dim IJ0122 As Decimal = CType(cmd("tb1_J0191"), Decimal)

                    Dim IJ0123 As Decimal
                    IJ0123 = Refer2("JISNC2", "J0015", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0126 As Decimal = CType(cmd("tb1_J0194"), Decimal)

                    Dim IJ0127 As Decimal = CType(cmd("tb1_J0195"), Decimal)

                    Dim IJ0128 As Decimal = CType(cmd("tb1_J0201"), Decimal)

                    Dim IJ0129 As Decimal
                    IJ0129 = Refer2("JISNC2", "J0025", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")

                    Dim IJ0131 As Decimal = CType(cmd("tb1_J0204"), Decimal)

                    Dim IJ0132 As Decimal = CType(cmd("tb1_J0205"), Decimal)

                    ' These repeat the expressions written to J0093, J0103, J0193 and J0203, so
                    ' J0053, J0063, J0153 and J0163 can subtract them. For example, IJ0072 = 500,
                    ' IJ0073 = 120 and IJ0076 = 80 give KJ0093 = 300, and with IJ0013 = 1000 the
                    ' row gets J0053 = 700.
                    Dim KJ0093 As Decimal = IJ0072 - IJ0073 - IJ0076
                    Dim KJ0103 As Decimal = IJ0077 - IJ0083 - IJ0086
                    Dim KJ0113 As Decimal = IJ0122 - IJ0123 - IJ0126 - IJ0127

                    Dim KJ0123 As Decimal = IJ0128 - IJ0129 - IJ0131 - IJ0132

                    ' Each value is appended as text. In VB, subtraction binds tighter than &, so
                    ' an expression such as IJ0011 - IJ0072 is evaluated as a number before it is
                    ' concatenated.
                    Dim strSQLu As String = "UPDATE JISY06 SET "

                    strSQLu += " J0011 =  " & IJ0011
                    strSQLu += ",J0012 =  " & IJ0012
                    strSQLu += ",J0013 =  " & IJ0013
                    strSQLu += ",J0016 =  " & IJ0016
                    strSQLu += ",J0021 =  " & IJ0021
                    strSQLu += ",J0022 =  " & IJ0022
                    strSQLu += ",J0023 =  " & IJ0023
                    strSQLu += ",J0026 =  " & IJ0026
                    ' J0032 and J0042 are looked up inline rather than held in a variable, because
                    ' no other column uses them.
                    strSQLu += ",J0032 =  " & Refer2("JISNB", "J0012", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")   '　【事業年報】
                    strSQLu += ",J0042 =  " & Refer2("JISNB", "J0022+J0042", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")   '　【事業年報】

                    ' J0051 to J0066 each take a lookup amount minus a value taken from the row.
                    ' For example, IJ0011 = 900 and IJ0072 = 500 write J0051 = 400.
                    strSQLu += ",J0051 =  " & IJ0011 - IJ0072
                    strSQLu += ",J0052 =  " & IJ0012 - IJ0073
                    strSQLu += ",J0053 =  " & IJ0013 - KJ0093
                    strSQLu += ",J0056 =  " & IJ0016 - IJ0076
                    strSQLu += ",J0061 =  " & IJ0021 - IJ0077
                    strSQLu += ",J0062 =  " & IJ0022 - IJ0083
                    strSQLu += ",J0063 =  " & IJ0023 - KJ0103
                    strSQLu += ",J0066 =  " & IJ0026 - IJ0086
                    strSQLu += ",J0072 =  " & IJ0042
                    ' Built entirely from the row as read. For example, J0071 = 1000, the JISNB
                    ' J0013+J0014 lookup = 300 and J0076 = 200 write J0073 = 500. J0071 and J0076
                    ' are not in the SET list, so the same inputs give the same result if the
                    ' method runs again.
                    strSQLu += ",J0073 =  " & IJ0032 - IJ0042 - IJ0052
                    strSQLu += ",J0082 =  " & IJ0062
                    strSQLu += ",J0083 =  " & IJ0061 - IJ0062 - IJ0066
                    ' J0092 receives the JISNB J0015 lookup held in IJ0073, and J0093 is the row's
                    ' J0091 minus that lookup and the row's J0096.
                    strSQLu += ",J0092 =  " & IJ0073
                    strSQLu += ",J0093 =  " & IJ0072 - IJ0073 - IJ0076
                    strSQLu += ",J0102 =  " & IJ0083
                    strSQLu += ",J0103 =  " & IJ0077 - IJ0083 - IJ0086
                    strSQLu += ",J0111 =  " & IJ0093
                    strSQLu += ",J0112 =  " & IJ0094
                    strSQLu += ",J0113 =  " & IJ0095
                    strSQLu += ",J0114 =  " & IJ0096
                    strSQLu += ",J0115 =  " & IJ0097
                    strSQLu += ",J0121 =  " & IJ0101
                    strSQLu += ",J0122 =  " & IJ0102
                    strSQLu += ",J0123 =  " & IJ0104
                    strSQLu += ",J0124 =  " & IJ0105
                    strSQLu += ",J0125 =  " & IJ0106
                    strSQLu += ",J0132 =  " & Refer2("JISNC2", "J0012", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")
                    strSQLu += ",J0142 =  " & Refer2("JISNC2", "J0022", "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD"), "")
                    ' J0151 to J0165 subtract amounts from the row's J0191 to J0205 group from the
                    ' JISNC2 amounts written just above.
                    strSQLu += ",J0151 =  " & IJ0093 - IJ0122
                    strSQLu += ",J0152 =  " & IJ0094 - IJ0123
                    strSQLu += ",J0153 =  " & IJ0095 - KJ0113
                    strSQLu += ",J0154 =  " & IJ0096 - IJ0126
                    strSQLu += ",J0155 =  " & IJ0097 - IJ0127
                    strSQLu += ",J0161 =  " & IJ0101 - IJ0128
                    strSQLu += ",J0162 =  " & IJ0102 - IJ0129
                    strSQLu += ",J0163 =  " & IJ0104 - KJ0123
                    strSQLu += ",J0164 =  " & IJ0105 - IJ0131
                    strSQLu += ",J0165 =  " & IJ0106 - IJ0132
                    strSQLu += ",J0172 =  " & IJ0115
                    ' For example, J0171 = 1000, the JISNC2 J0013+J0014 lookup = 600, J0174 = 150
                    ' and J0175 = 50 write J0173 = 200.
                    strSQLu += ",J0173 =  " & IJ0114 - IJ0115 - IJ0116 - IJ0117
                    strSQLu += ",J0182 =  " & IJ0119
                    strSQLu += ",J0183 =  " & IJ0118 - IJ0119 - IJ0120 - IJ0121
                    strSQLu += ",J0192 =  " & IJ0123
                    strSQLu += ",J0193 =  " & IJ0122 - IJ0123 - IJ0126 - IJ0127
                    strSQLu += ",J0202 =  " & IJ0129
                    strSQLu += ",J0203 =  " & IJ0128 - IJ0129 - IJ0131 - IJ0132

                    ' PKSEQ from the selected row targets exactly that row, so each loop pass
                    ' updates only the record it just read.
                    strSQLu += " where PKSEQ = " & cmd("tb1_PKSEQ") & ";"

                    ' One UPDATE is executed per selected row. A failure here stops the loop with
                    ' earlier rows already changed.
                    db.ExecuteSql(strSQLu)

                Loop
            End If
            ' Reached once every selected row has been updated, including when none matched.
            J05更 = True

        Catch ex As Exception
            ' Wraps any failure with the method name prefixed to the message and keeps the
            ' original exception as the inner exception.
            Throw New Exception("J05更 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function


End Class
