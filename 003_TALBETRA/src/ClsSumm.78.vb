' Recomputes summary figures for one gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gdiv from joined detail rows read
' over ODBC, and stores them in two tables. JB52集E streams the SELECT result once and routes each
' row's amounts by its J0020/J0019 pair into fifteen groups of running Decimal sums. When the
' stream ends, it derives the group totals and the cross-group totals. It then sends two UPDATE
' statements in a single call, both aimed at the row whose CHKKEY equals a key built from those
' three values. Those values and the db helper must therefore be ready before the call.
Imports System.Data.Odbc
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsSumm

    '********************************************************************************
    '　機能：JB52集Eの更新
    '　引数：なし
    '　戻値：True-正常終了、False-エラー終了
    '********************************************************************************
    Public Function JB52集E() As Boolean

        ' This rebuilds the summary columns for one prefecture and year from the detail rows. It
        ' fills fifteen categories of ten slots each in JB05001 and JB050012, then writes the
        ' cross-category totals to JB050012. dt is declared outside the Try so that Finally can
        ' dispose it.
        Dim dt As OdbcDataReader = Nothing
        ' The result flag is declared outside the Try so that the Return after End Try can read
        ' it. Finally only disposes the reader and leaves this flag alone, so its value is set
        ' only inside the Try body.
        Dim rtn As Boolean = False

        ' The SELECT text is assembled piece by piece. gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are spliced into
        ' it as text rather than passed as ODBC parameters, so the statement the driver receives
        ' depends on how those values convert to strings.
        Dim W_SQL1 As String
        ' This holds both UPDATE statements, which run together in one ExecuteSql call.
        Dim W_SQL2 As String

        ' Each category owns ten numbers above a base ending in 0, for example 1031 to 1040.
        ' Base+1 is the category total, +2 sums J4021, +3 sums J4031, and +5, +6 and +7 sum the
        ' J4041xx amounts coded "15", "13" and "11". Base+9 sums J4215. There is no base+4, and
        ' base+8 and base+10 are never added to in this method, so they stay 0 and their columns
        ' are written as 0 on every run that finds rows.
        Dim WJB1031 As Decimal = 0
        ' Slots 1032 to 1040 belong to the group with J0020 = 1 and J0019 = 0. WJB1031 is not
        ' touched inside the loop; it is assembled from these slots afterwards.
        Dim WJB1032 As Decimal = 0
        ' WJB1033 receives J4031 from every row of the first group. For two such rows with J4031
        ' of 50 and 70, it ends at 120.
        Dim WJB1033 As Decimal = 0
        ' WJB1035, WJB1036 and WJB1037 can each grow by up to seven amounts from a single row,
        ' because each of the seven code columns is checked on its own.
        Dim WJB1035 As Decimal = 0
        ' This bucket and the one below start at 0 and, like every accumulator here, are never
        ' reset inside the loop, so they carry the sum over all matching rows of the query.
        Dim WJB1036 As Decimal = 0
        Dim WJB1037 As Decimal = 0
        Dim WJB1038 As Decimal = 0
        Dim WJB1039 As Decimal = 0
        Dim WJB1040 As Decimal = 0
        ' Each group's numbers are the previous group's plus ten. Slot n of the J0020 = 2, J0019 =
        ' 0 group is therefore 1040 + n; for example, its J4031 sum is WJB1043.
        Dim WJB1041 As Decimal = 0
        Dim WJB1042 As Decimal = 0
        Dim WJB1043 As Decimal = 0
        Dim WJB1045 As Decimal = 0
        Dim WJB1046 As Decimal = 0
        Dim WJB1047 As Decimal = 0
        Dim WJB1048 As Decimal = 0
        Dim WJB1049 As Decimal = 0
        Dim WJB1050 As Decimal = 0
        ' The J0020 = 2, J0019 = 3 group starts at 1051. Its J4021 sum is WJB1052 and its J4215
        ' sum is WJB1059.
        Dim WJB1051 As Decimal = 0
        Dim WJB1052 As Decimal = 0
        Dim WJB1053 As Decimal = 0
        Dim WJB1055 As Decimal = 0
        Dim WJB1056 As Decimal = 0
        Dim WJB1057 As Decimal = 0
        Dim WJB1058 As Decimal = 0
        Dim WJB1059 As Decimal = 0
        Dim WJB1060 As Decimal = 0
        ' The J0020 = 2, J0019 = 5 group starts at 1061. Amounts coded "15" land in WJB1065.
        Dim WJB1061 As Decimal = 0
        Dim WJB1062 As Decimal = 0
        Dim WJB1063 As Decimal = 0
        Dim WJB1065 As Decimal = 0
        Dim WJB1066 As Decimal = 0
        Dim WJB1067 As Decimal = 0
        Dim WJB1068 As Decimal = 0
        Dim WJB1069 As Decimal = 0
        Dim WJB1070 As Decimal = 0
        ' The J0020 = 2, J0019 = 8 group starts at 1071. Amounts coded "13" land in WJB1076.
        Dim WJB1071 As Decimal = 0
        Dim WJB1072 As Decimal = 0
        Dim WJB1073 As Decimal = 0
        Dim WJB1075 As Decimal = 0
        Dim WJB1076 As Decimal = 0
        Dim WJB1077 As Decimal = 0
        Dim WJB1078 As Decimal = 0
        Dim WJB1079 As Decimal = 0
        Dim WJB1080 As Decimal = 0
        ' The J0020 = 3, J0019 = 0 group starts at 1081. Amounts coded "11" land in WJB1087.
        Dim WJB1081 As Decimal = 0
        Dim WJB1082 As Decimal = 0
        Dim WJB1083 As Decimal = 0
        Dim WJB1085 As Decimal = 0
        Dim WJB1086 As Decimal = 0
        Dim WJB1087 As Decimal = 0
        Dim WJB1088 As Decimal = 0
        Dim WJB1089 As Decimal = 0
        Dim WJB1090 As Decimal = 0
        ' The J0020 = 3, J0019 = 3 group starts at 1091. Its J4031 sum is WJB1093.
        Dim WJB1091 As Decimal = 0
        Dim WJB1092 As Decimal = 0
        Dim WJB1093 As Decimal = 0
        Dim WJB1095 As Decimal = 0
        Dim WJB1096 As Decimal = 0
        Dim WJB1097 As Decimal = 0
        Dim WJB1098 As Decimal = 0
        Dim WJB1099 As Decimal = 0
        Dim WJB1100 As Decimal = 0
        ' The J0020 = 3, J0019 = 5 group uses 1101 to 1110, and its J4215 amounts land in WJB1109.
        Dim WJB1101 As Decimal = 0
        Dim WJB1102 As Decimal = 0
        Dim WJB1103 As Decimal = 0
        Dim WJB1105 As Decimal = 0
        Dim WJB1106 As Decimal = 0
        Dim WJB1107 As Decimal = 0
        Dim WJB1108 As Decimal = 0
        Dim WJB1109 As Decimal = 0
        Dim WJB1110 As Decimal = 0
        ' The J0020 = 3, J0019 = 8 group starts at 1111. Its J4021 sum is WJB1112 and its "11"
        ' bucket is WJB1117.
        Dim WJB1111 As Decimal = 0
        Dim WJB1112 As Decimal = 0
        Dim WJB1113 As Decimal = 0
        Dim WJB1115 As Decimal = 0
        Dim WJB1116 As Decimal = 0
        Dim WJB1117 As Decimal = 0
        Dim WJB1118 As Decimal = 0
        Dim WJB1119 As Decimal = 0
        Dim WJB1120 As Decimal = 0
        ' The J0020 = 3, J0019 = 10 group starts at 1121. Its "13" bucket is WJB1126.
        Dim WJB1121 As Decimal = 0
        Dim WJB1122 As Decimal = 0
        Dim WJB1123 As Decimal = 0
        Dim WJB1125 As Decimal = 0
        Dim WJB1126 As Decimal = 0
        Dim WJB1127 As Decimal = 0
        Dim WJB1128 As Decimal = 0
        Dim WJB1129 As Decimal = 0
        Dim WJB1130 As Decimal = 0
        ' The J0020 = 3, J0019 = 13 group starts at 1131. Its "15" bucket is WJB1135.
        Dim WJB1131 As Decimal = 0
        Dim WJB1132 As Decimal = 0
        Dim WJB1133 As Decimal = 0
        Dim WJB1135 As Decimal = 0
        Dim WJB1136 As Decimal = 0
        Dim WJB1137 As Decimal = 0
        Dim WJB1138 As Decimal = 0
        Dim WJB1139 As Decimal = 0
        Dim WJB1140 As Decimal = 0
        ' The J0020 = 3, J0019 = 15 group starts at 1141. Its J4031 sum is WJB1143.
        Dim WJB1141 As Decimal = 0
        Dim WJB1142 As Decimal = 0
        Dim WJB1143 As Decimal = 0
        Dim WJB1145 As Decimal = 0
        Dim WJB1146 As Decimal = 0
        Dim WJB1147 As Decimal = 0
        Dim WJB1148 As Decimal = 0
        Dim WJB1149 As Decimal = 0
        Dim WJB1150 As Decimal = 0
        ' The J0020 = 3, J0019 = 18 group starts at 1151. Its J4215 sum is WJB1159.
        Dim WJB1151 As Decimal = 0
        Dim WJB1152 As Decimal = 0
        Dim WJB1153 As Decimal = 0
        Dim WJB1155 As Decimal = 0
        Dim WJB1156 As Decimal = 0
        Dim WJB1157 As Decimal = 0
        Dim WJB1158 As Decimal = 0
        Dim WJB1159 As Decimal = 0
        Dim WJB1160 As Decimal = 0
        ' The J0020 = 3, J0019 = 20 group starts at 1161. Its J4021 sum is WJB1162.
        Dim WJB1161 As Decimal = 0
        Dim WJB1162 As Decimal = 0
        Dim WJB1163 As Decimal = 0
        Dim WJB1165 As Decimal = 0
        Dim WJB1166 As Decimal = 0
        Dim WJB1167 As Decimal = 0
        Dim WJB1168 As Decimal = 0
        Dim WJB1169 As Decimal = 0
        Dim WJB1170 As Decimal = 0
        ' The J0020 = 3, J0019 = 23 group starts at 1171 and runs to WJB1180, the last per-group
        ' slot.
        Dim WJB1171 As Decimal = 0
        Dim WJB1172 As Decimal = 0
        Dim WJB1173 As Decimal = 0
        Dim WJB1175 As Decimal = 0
        Dim WJB1176 As Decimal = 0
        Dim WJB1177 As Decimal = 0
        Dim WJB1178 As Decimal = 0
        Dim WJB1179 As Decimal = 0
        Dim WJB1180 As Decimal = 0
        ' These are the cross-category totals. 1281 adds the fifteen category totals, and each of
        ' 1282 to 1290 adds the same slot across all fifteen categories. For example, 1285 adds
        ' 1035, 1045, and so on up to 1175. Addition is linear, so 1281 also equals 1282 + 1283 +
        ' 1285 + 1286 + 1287 + 1288 + 1290, with 1289 left out. 1288 and 1290 add only slots that
        ' stay 0, so they are 0 as well.
        Dim WJB1281 As Decimal = 0
        ' WJB1282 adds the fifteen J4021 sums. If only the first two groups have data, with 1000
        ' and 2000, it comes to 3000.
        Dim WJB1282 As Decimal = 0
        ' WJB1283 is the same cross-group sum for the J4031 slots, base+3 of each group.
        Dim WJB1283 As Decimal = 0
        Dim WJB1285 As Decimal = 0
        ' WJB1286 collects every amount coded "13" in any group. Since each group routes "13" to
        ' its own base+6, the fifteen base+6 slots together hold all of them.
        Dim WJB1286 As Decimal = 0
        ' WJB1287 does the same for code "11", adding the fifteen base+7 slots.
        Dim WJB1287 As Decimal = 0
        Dim WJB1288 As Decimal = 0
        Dim WJB1289 As Decimal = 0
        Dim WJB1290 As Decimal = 0

        ' This builds the row key for both UPDATEs from five parts: the four-digit year, six
        ' zeros, the two-digit prefecture number, three zeros and the two-digit gdiv. For year
        ' 2030, prefecture 7 and gdiv 1, the key is "20300000000700001", which is 17 characters.
        ' gchkkey is not a local, so this also replaces the value any other code later reads from
        ' it.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "000" & gdiv.ToString("d2")

        '★集計部用データ取得（再集計）
        W_SQL1 = "Select"
        ' tb1.* supplies every amount and code column read in the loop. Only the two
        ' classification columns come from tb2.
        W_SQL1 = W_SQL1 & " tb1.*"
        ' J0019 and J0020 come from JISY07031, the joined row. Every detail row with the same
        ' NENDO, TCD, HCD and DIV therefore falls into the same group.
        W_SQL1 = W_SQL1 & ",tb2.J0019"
        ' The loop looks these two up by name, as dt("J0020") and dt("J0019"). Renaming or
        ' aliasing them here must be matched in all fifteen If tests.
        W_SQL1 = W_SQL1 & ",tb2.J0020"
        ' The NENDO, TCD, HCD and DIV filters below all test columns of this table. The joined
        ' table is narrowed only through the join condition.
        W_SQL1 = W_SQL1 & " From JISY07032 As tb1"
        ' With an Inner Join, a detail row that has no JISY07031 row with the same four values is
        ' dropped, so its amounts reach no total.
        W_SQL1 = W_SQL1 & " Inner Join JISY07031 As tb2"
        ' The join matches on all four columns NENDO, TCD, HCD and DIV. If tb2 held more than one
        ' row for the same four values, each tb1 row would be read once per match, and its amounts
        ' would be added that many times.
        W_SQL1 = W_SQL1 & " On tb1.NENDO = tb2.NENDO And tb1.TCD = tb2.TCD And tb1.HCD = tb2.HCD And tb1.DIV = tb2.DIV"
        ' The NENDO filter uses gﾈﾝﾄﾞ converted to text by default, while gchkkey uses
        ' ToString("yyyy"). Changing the type or format of gﾈﾝﾄﾞ therefore affects the rows read
        ' and the row updated in different ways.
        W_SQL1 = W_SQL1 & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' The prefecture number goes in without quotes, so it is compared as a number. With 7, the
        ' clause reads tb1.TCD =7, while the key built above writes the same value as 07.
        W_SQL1 = W_SQL1 & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Between is inclusive, so HCD 300 and HCD 887 are both read.
        W_SQL1 = W_SQL1 & "   And tb1.HCD Between 300 And 887"
        ' Only DIV 0 detail rows are read, whatever gdiv holds. gdiv affects only the key of the
        ' rows that are written.
        W_SQL1 = W_SQL1 & "   And tb1.DIV = 00"

        ' A row is kept only when its 報告マスタ entry has J_ADD = 1. A missing entry yields NULL and
        ' drops the row. In SQL a scalar subquery may return at most one row, so two entries for
        ' the same TCD and HCD make the query fail, and the error surfaces from ExecuteSql2.
        W_SQL1 = W_SQL1 & "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"

        ' The order has no effect on the totals, because Decimal addition of these amounts gives
        ' the same result in any order.
        W_SQL1 = W_SQL1 & " Order By tb1.HCD"
        ' The finished SELECT ends in Order By tb1.HCD; and is handed to ExecuteSql2 as one
        ' string.
        W_SQL1 = W_SQL1 & ";"

        ' Reading, converting, summing and writing all sit in one Try, so a failure at any of
        ' these stages reaches the same Catch.
        Try

            ' The reader stays open until Finally, so it is disposed whether the loop finishes or
            ' throws.
            dt = db.ExecuteSql2(W_SQL1)
            ' When no rows match, nothing is written. Both summary tables keep their earlier
            ' values instead of being zeroed, and the method still returns True.
            If dt.HasRows Then
                ' Read moves to the next joined row and returns False after the last one. Each
                ' pass sees one row, in ascending HCD order because the Order By gives no
                ' direction.
                While dt.Read

                    ' Each row is tested against all fifteen J0020/J0019 pairs. The pairs are
                    ' distinct, so a row adds to at most one category, and a row with any other
                    ' pair adds to none. VB's And evaluates both sides, so J0019 is read even when
                    ' J0020 already fails. The comparisons are late-bound on Object values, so a
                    ' NULL in J0020 or J0019 makes them throw. That ends the run before either
                    ' UPDATE is built.
                    If dt("J0020") = 1 And dt("J0019") = 0 Then
                        ' J4021 and J4031 are added for every row in the category, with no code
                        ' check. A NULL here, or in any other summed column, makes the late-bound
                        ' addition throw, and no UPDATE runs.
                        WJB1032 = WJB1032 + dt("J4021") '平成25年度決算額(42)
                        ' For a (1, 0) row with J4021 = 400 and J4031 = 60, WJB1032 rises by 400
                        ' and WJB1033 by 60 before any code column is examined.
                        WJB1033 = WJB1033 + dt("J4031") '決算(50)
                        ' Each code column J400401 to J400407 chooses the bucket for the amount
                        ' column with the same two-digit suffix, J404101 to J404107. Code "15"
                        ' goes to base+5, "13" to base+6 and "11" to base+7. Any other code drops
                        ' that amount from every total. Example: codes "15", "11" and "99" with
                        ' amounts 100, 40 and 7 add 100 to 1035 and 40 to 1037, and nothing for
                        ' the 7.
                        Select Case dt("J400401")
                            ' If the code column is numeric, late binding converts "15" to a
                            ' number for the comparison, so a stored 15 matches. If the column is
                            ' text, the match is on the exact characters, so "015" does not match.
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404101")   '決算(51)-1
                            ' Case labels are tried in order and the first match ends the Select.
                            ' Since the three labels differ, an amount is never split or counted
                            ' twice within one code column.
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404101")   '決算(51)-1
                            ' Code "11" sends the amount to the base+7 slot. Together with "15"
                            ' and "13", these are the only three codes that move an amount
                            ' anywhere.
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404101")   '決算(51)-1
                        End Select
                        ' The seven Select statements are independent of one another. A row coded
                        ' "15" on both J400401 and J400402 therefore adds both J404101 and J404102
                        ' to WJB1035.
                        Select Case dt("J400402")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404102")   '決算(51)-2
                        End Select
                        ' Code and amount columns are paired by their last two digits. J400403
                        ' chooses the bucket for J404103 only, never for any other amount column.
                        Select Case dt("J400403")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404103")   '決算(51)-3
                        End Select
                        ' If J400404 is NULL, Select Case compares DBNull with "15". Under late
                        ' binding that throws, so a missing code ends the run instead of just
                        ' skipping the amount.
                        Select Case dt("J400404")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404104")   '決算(51)-4
                        End Select
                        ' An amount column is read only inside a matching Case. A code outside
                        ' "15", "13" and "11" leaves J404105 unread, so a NULL amount next to an
                        ' unmatched code causes no error.
                        Select Case dt("J400405")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404105")   '決算(51)-5
                        End Select
                        ' J404106 is read at most once per row, when J400406 matches a Case, so
                        ' each coded amount adds at most once.
                        Select Case dt("J400406")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404106")   '決算(51)-6
                        End Select
                        ' Only the suffixes 01 to 07 are examined. Any other J4004xx or J4041xx
                        ' column that tb1.* returns is ignored.
                        Select Case dt("J400407")
                            Case "15"
                                WJB1035 = WJB1035 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1036 = WJB1036 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1037 = WJB1037 + dt("J404107")   '決算(51)-7
                        End Select
                        ' J4215 goes into base+9, which the category total leaves out. It reaches
                        ' the grand totals only through 1289.
                        WJB1039 = WJB1039 + dt("J4215") '決算(63)
                    End If
                    ' The pair (2, 0) fills 1041 to 1050, using the same slot layout as the first
                    ' block.
                    If dt("J0020") = 2 And dt("J0019") = 0 Then
                        ' A (2, 0) row with J4021 = 500, J4031 = 50 and code "13" with J404101 =
                        ' 80 adds 500 to WJB1042, 50 to WJB1043 and 80 to WJB1046. WJB1041 later
                        ' gains 630 from it.
                        WJB1042 = WJB1042 + dt("J4021") '平成25年度決算額(42)
                        WJB1043 = WJB1043 + dt("J4031") '決算(50)
                        ' This group uses the same seven-column routing, with buckets WJB1045 for
                        ' "15", WJB1046 for "13" and WJB1047 for "11".
                        Select Case dt("J400401")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1045 = WJB1045 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1046 = WJB1046 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1047 = WJB1047 + dt("J404107")   '決算(51)-7
                        End Select
                        ' Two (2, 0) rows with J4215 of 300 and 150 leave WJB1049 at 450, and they
                        ' add nothing to WJB1041.
                        WJB1049 = WJB1049 + dt("J4215") '決算(63)

                    End If
                    ' The pair (2, 3) fills 1051 to 1060. Its total leaves out 1059 in the same
                    ' way.
                    If dt("J0020") = 2 And dt("J0019") = 3 Then

                        ' Two (2, 3) rows with J4021 of 1200 and -200 leave WJB1052 at 1000. A
                        ' negative amount is added like any other, so it lowers the sum.
                        WJB1052 = WJB1052 + dt("J4021") '平成25年度決算額(42)
                        WJB1053 = WJB1053 + dt("J4031") '決算(50)
                        ' A row coded "13" in all seven columns puts all seven of its amounts into
                        ' WJB1056.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1055 = WJB1055 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1056 = WJB1056 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1057 = WJB1057 + dt("J404107")   '決算(51)-7
                        End Select
                        ' J4215 is read for every (2, 3) row. The J404101 to J404107 amounts, by
                        ' contrast, are read only when their code matches.
                        WJB1059 = WJB1059 + dt("J4215") '決算(63)

                    End If
                    ' The pair (2, 5) fills 1061 to 1070.
                    If dt("J0020") = 2 And dt("J0019") = 5 Then

                        ' Two (2, 5) rows with J4021 of 10.5 and 0.25 give WJB1062 = 10.75.
                        ' Decimal addition keeps every fractional digit, so this method does no
                        ' rounding of its own.
                        WJB1062 = WJB1062 + dt("J4021") '平成25年度決算額(42)
                        WJB1063 = WJB1063 + dt("J4031") '決算(50)
                        ' Example for this group: code "11" with J404101 = 12 adds 12 to WJB1067
                        ' and nothing to WJB1065 or WJB1066.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1065 = WJB1065 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1066 = WJB1066 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1067 = WJB1067 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1069 holds the (2, 5) group's J4215 sum and is written to JB1069 by
                        ' the first UPDATE.
                        WJB1069 = WJB1069 + dt("J4215") '決算(63)

                    End If
                    ' The pair (2, 8) fills 1071 to 1080.
                    If dt("J0020") = 2 And dt("J0019") = 8 Then

                        ' A (2, 8) row whose J4021 and J4031 are both 0 still counts as a match.
                        ' It adds 0 to them, and its coded amounts are routed as usual.
                        WJB1072 = WJB1072 + dt("J4021") '平成25年度決算額(42)
                        WJB1073 = WJB1073 + dt("J4031") '決算(50)
                        ' A code such as "12" matches no Case here, so the paired amount is
                        ' neither read nor added to WJB1075, WJB1076 or WJB1077.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1075 = WJB1075 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1076 = WJB1076 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1077 = WJB1077 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1079 gathers the (2, 8) group's J4215 amounts. It is the fifth of the
                        ' fifteen terms in WJB1289.
                        WJB1079 = WJB1079 + dt("J4215") '決算(63)

                    End If
                    ' The pair (3, 0) fills 1081 to 1090. J0019 = 0 is used with J0020 values 1, 2
                    ' and 3, and each of these is a separate category.
                    If dt("J0020") = 3 And dt("J0019") = 0 Then
                        ' J4021 = 900 on a (3, 0) row goes to WJB1082, not WJB1032. J0019 is 0 in
                        ' both groups, but J0020 is 3 here.
                        WJB1082 = WJB1082 + dt("J4021") '平成25年度決算額(42)
                        WJB1083 = WJB1083 + dt("J4031") '決算(50)
                        ' If J0020 comes back as text, late binding converts it to a number for
                        ' the = 3 test in the If above. Then "3" and "03" both match, and
                        ' non-numeric text throws before this Select is reached.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1085 = WJB1085 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1086 = WJB1086 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1087 = WJB1087 + dt("J404107")   '決算(51)-7
                        End Select
                        ' The (3, 0) group's J4215 sum is written to column JB1089 of JB05001.
                        WJB1089 = WJB1089 + dt("J4215") '決算(63)

                    End If
                    ' The pair (3, 3) fills 1091 to 1100.
                    If dt("J0020") = 3 And dt("J0019") = 3 Then
                        ' A (3, 3) row with J4031 = 75 adds 75 to WJB1093. After the loop, that 75
                        ' appears in both WJB1091 and WJB1283.
                        WJB1092 = WJB1092 + dt("J4021") '平成25年度決算額(42)
                        WJB1093 = WJB1093 + dt("J4031") '決算(50)
                        ' The buckets for this group are WJB1095, WJB1096 and WJB1097, in the same
                        ' "15", "13", "11" order.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1095 = WJB1095 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1096 = WJB1096 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1097 = WJB1097 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1099, the (3, 3) J4215 sum, is added into WJB1289 together with the
                        ' base+9 slots of the other fourteen groups.
                        WJB1099 = WJB1099 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 5) fills 1101 to 1110. This is the last category written to
                    ' JB05001.
                    If dt("J0020") = 3 And dt("J0019") = 5 Then
                        ' Three (3, 5) rows with J4021 of 100, 200 and 300 leave WJB1102 at 600,
                        ' and WJB1282 includes that 600.
                        WJB1102 = WJB1102 + dt("J4021") '平成25年度決算額(42)
                        WJB1103 = WJB1103 + dt("J4031") '決算(50)
                        ' Routing for (3, 5) fills WJB1105, WJB1106 and WJB1107, which the first
                        ' UPDATE writes to JB1105, JB1106 and JB1107.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1105 = WJB1105 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1106 = WJB1106 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1107 = WJB1107 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1109 is the last J4215 slot that the JB05001 statement writes.
                        WJB1109 = WJB1109 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 8) fills 1111 to 1120. This is the first category written to
                    ' JB050012.
                    If dt("J0020") = 3 And dt("J0019") = 8 Then
                        ' If the driver returns J4021 as an integer type, Decimal plus Integer
                        ' stays Decimal. If it returns Double, the addition is done in Double and
                        ' the result is converted back to Decimal on assignment.
                        WJB1112 = WJB1112 + dt("J4021") '平成25年度決算額(42)
                        WJB1113 = WJB1113 + dt("J4031") '決算(50)
                        ' The (3, 8) buckets WJB1115, WJB1116 and WJB1117 are written only by the
                        ' JB050012 statement.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1115 = WJB1115 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1116 = WJB1116 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1117 = WJB1117 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1119 is the first J4215 slot that the JB050012 statement writes. That
                        ' same statement also writes WJB1289.
                        WJB1119 = WJB1119 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 10) fills 1121 to 1130. J0019 = 10 appears only with J0020 = 3,
                    ' so a row with J0020 = 2 and J0019 = 10 adds nothing.
                    If dt("J0020") = 3 And dt("J0019") = 10 Then
                        ' A (3, 10) row with J4021 = 40 and J4031 = 4 adds 44 to what WJB1121 will
                        ' hold, plus any coded amounts routed below.
                        WJB1122 = WJB1122 + dt("J4021") '平成25年度決算額(42)
                        WJB1123 = WJB1123 + dt("J4031") '決算(50)
                        ' The (3, 10) buckets are WJB1125, WJB1126 and WJB1127.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1125 = WJB1125 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1126 = WJB1126 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1127 = WJB1127 + dt("J404107")   '決算(51)-7
                        End Select
                        ' The (3, 10) group's J4215 sum ends up in column JB1129.
                        WJB1129 = WJB1129 + dt("J4215") '決算(63)
                    End If

                    ' The pair (3, 13) fills 1131 to 1140.
                    If dt("J0020") = 3 And dt("J0019") = 13 Then
                        ' If an amount column comes back as text, late binding converts it to a
                        ' number for the addition. "250" then adds 250, and non-numeric text
                        ' throws.
                        WJB1132 = WJB1132 + dt("J4021") '平成25年度決算額(42)
                        WJB1133 = WJB1133 + dt("J4031") '決算(50)
                        ' The (3, 13) routing fills WJB1135, WJB1136 and WJB1137.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1135 = WJB1135 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1136 = WJB1136 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1137 = WJB1137 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1139 holds the (3, 13) group's J4215 sum.
                        WJB1139 = WJB1139 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 15) fills 1141 to 1150.
                    If dt("J0020") = 3 And dt("J0019") = 15 Then
                        ' A single (3, 15) row with J4021 = 3000 and nothing else raises each of
                        ' WJB1142, WJB1141, WJB1282 and WJB1281 by 3000.
                        WJB1142 = WJB1142 + dt("J4021") '平成25年度決算額(42)
                        WJB1143 = WJB1143 + dt("J4031") '決算(50)
                        ' The (3, 15) buckets are WJB1145, WJB1146 and WJB1147.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1145 = WJB1145 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1146 = WJB1146 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1147 = WJB1147 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1149 holds the (3, 15) group's J4215 sum.
                        WJB1149 = WJB1149 + dt("J4215") '決算(63)
                    End If

                    ' The pair (3, 18) fills 1151 to 1160.
                    If dt("J0020") = 3 And dt("J0019") = 18 Then
                        ' Sums keep growing across every matching row. Twelve (3, 18) rows with
                        ' J4031 = 5 each leave WJB1153 at 60.
                        WJB1152 = WJB1152 + dt("J4021") '平成25年度決算額(42)
                        WJB1153 = WJB1153 + dt("J4031") '決算(50)
                        ' The (3, 18) buckets are WJB1155, WJB1156 and WJB1157.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1155 = WJB1155 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1156 = WJB1156 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1157 = WJB1157 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1159 holds the (3, 18) group's J4215 sum.
                        WJB1159 = WJB1159 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 20) fills 1161 to 1170.
                    If dt("J0020") = 3 And dt("J0019") = 20 Then
                        ' Decimal addition throws OverflowException when a sum leaves Decimal's
                        ' range. Such a sum would end the run through the Catch and write nothing.
                        WJB1162 = WJB1162 + dt("J4021") '平成25年度決算額(42)
                        WJB1163 = WJB1163 + dt("J4031") '決算(50)
                        ' The (3, 20) buckets are WJB1165, WJB1166 and WJB1167.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1165 = WJB1165 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1166 = WJB1166 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1167 = WJB1167 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1169 holds the (3, 20) group's J4215 sum.
                        WJB1169 = WJB1169 + dt("J4215") '決算(63)
                    End If
                    ' The pair (3, 23) fills 1171 to 1180, the last block. It is the fifteenth
                    ' term in each grand total.
                    If dt("J0020") = 3 And dt("J0019") = 23 Then
                        ' One (3, 23) row with J4021 = 700 and J4031 = 30 gives WJB1172 = 700 and
                        ' WJB1173 = 30. WJB1171 later gets 730 plus any coded amounts.
                        WJB1172 = WJB1172 + dt("J4021") '平成25年度決算額(42)
                        WJB1173 = WJB1173 + dt("J4031") '決算(50)
                        ' The (3, 23) buckets WJB1175, WJB1176 and WJB1177 are the last terms in
                        ' WJB1285, WJB1286 and WJB1287.
                        Select Case dt("J400401")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404101")   '決算(51)-1
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404101")   '決算(51)-1
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404101")   '決算(51)-1
                        End Select
                        Select Case dt("J400402")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404102")   '決算(51)-2
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404102")   '決算(51)-2
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404102")   '決算(51)-2
                        End Select
                        Select Case dt("J400403")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404103")   '決算(51)-3
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404103")   '決算(51)-3
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404103")   '決算(51)-3
                        End Select
                        Select Case dt("J400404")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404104")   '決算(51)-4
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404104")   '決算(51)-4
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404104")   '決算(51)-4
                        End Select
                        Select Case dt("J400405")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404105")   '決算(51)-5
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404105")   '決算(51)-5
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404105")   '決算(51)-5
                        End Select
                        Select Case dt("J400406")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404106")   '決算(51)-6
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404106")   '決算(51)-6
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404106")   '決算(51)-6
                        End Select
                        Select Case dt("J400407")
                            Case "15"
                                WJB1175 = WJB1175 + dt("J404107")   '決算(51)-7
                            Case "13"
                                WJB1176 = WJB1176 + dt("J404107")   '決算(51)-7
                            Case "11"
                                WJB1177 = WJB1177 + dt("J404107")   '決算(51)-7
                        End Select
                        ' WJB1179 is the final J4215 slot. Its column, JB1179, is written just
                        ' before the base+10 column JB1180.
                        WJB1179 = WJB1179 + dt("J4215") '決算(63)
                    End If

                End While
                'JB1031
                WJB1031 = WJB1032 + WJB1033 + WJB1035 + WJB1036 + WJB1037 + WJB1038 + WJB1040
                'JB1041
                WJB1041 = WJB1042 + WJB1043 + WJB1045 + WJB1046 + WJB1047 + WJB1048 + WJB1050
                'JB1051
                WJB1051 = WJB1052 + WJB1053 + WJB1055 + WJB1056 + WJB1057 + WJB1058 + WJB1060
                'JB1061
                WJB1061 = WJB1062 + WJB1063 + WJB1065 + WJB1066 + WJB1067 + WJB1068 + WJB1070
                'JB1071
                WJB1071 = WJB1072 + WJB1073 + WJB1075 + WJB1076 + WJB1077 + WJB1078 + WJB1080
                'JB1081
                WJB1081 = WJB1082 + WJB1083 + WJB1085 + WJB1086 + WJB1087 + WJB1088 + WJB1090
                'JB1091
                WJB1091 = WJB1092 + WJB1093 + WJB1095 + WJB1096 + WJB1097 + WJB1098 + WJB1100
                'JB1101
                WJB1101 = WJB1102 + WJB1103 + WJB1105 + WJB1106 + WJB1107 + WJB1108 + WJB1110
                'JB1111
                WJB1111 = WJB1112 + WJB1113 + WJB1115 + WJB1116 + WJB1117 + WJB1118 + WJB1120
                'JB1121
                WJB1121 = WJB1122 + WJB1123 + WJB1125 + WJB1126 + WJB1127 + WJB1128 + WJB1130
                'JB1131
                WJB1131 = WJB1132 + WJB1133 + WJB1135 + WJB1136 + WJB1137 + WJB1138 + WJB1140
                'JB1141
                WJB1141 = WJB1142 + WJB1143 + WJB1145 + WJB1146 + WJB1147 + WJB1148 + WJB1150
                'JB1151
                WJB1151 = WJB1152 + WJB1153 + WJB1155 + WJB1156 + WJB1157 + WJB1158 + WJB1160
                'JB1161
                WJB1161 = WJB1162 + WJB1163 + WJB1165 + WJB1166 + WJB1167 + WJB1168 + WJB1170
                'JB1171
                WJB1171 = WJB1172 + WJB1173 + WJB1175 + WJB1176 + WJB1177 + WJB1178 + WJB1180
                'JB1281
                WJB1281 = WJB1031 + WJB1041 + WJB1051 + WJB1061 + WJB1071 + WJB1081 + WJB1091 + WJB1101 + WJB1111 + WJB1121 + WJB1131 + WJB1141 + WJB1151 + WJB1161 + WJB1171
                'JB1282
                WJB1282 = WJB1032 + WJB1042 + WJB1052 + WJB1062 + WJB1072 + WJB1082 + WJB1092 + WJB1102 + WJB1112 + WJB1122 + WJB1132 + WJB1142 + WJB1152 + WJB1162 + WJB1172
                'JB1283
                WJB1283 = WJB1033 + WJB1043 + WJB1053 + WJB1063 + WJB1073 + WJB1083 + WJB1093 + WJB1103 + WJB1113 + WJB1123 + WJB1133 + WJB1143 + WJB1153 + WJB1163 + WJB1173
                'JB1285
                WJB1285 = WJB1035 + WJB1045 + WJB1055 + WJB1065 + WJB1075 + WJB1085 + WJB1095 + WJB1105 + WJB1115 + WJB1125 + WJB1135 + WJB1145 + WJB1155 + WJB1165 + WJB1175
                'JB1286
                WJB1286 = WJB1036 + WJB1046 + WJB1056 + WJB1066 + WJB1076 + WJB1086 + WJB1096 + WJB1106 + WJB1116 + WJB1126 + WJB1136 + WJB1146 + WJB1156 + WJB1166 + WJB1176
                'JB1287
                WJB1287 = WJB1037 + WJB1047 + WJB1057 + WJB1067 + WJB1077 + WJB1087 + WJB1097 + WJB1107 + WJB1117 + WJB1127 + WJB1137 + WJB1147 + WJB1157 + WJB1167 + WJB1177
                'JB1288
                WJB1288 = WJB1038 + WJB1048 + WJB1058 + WJB1068 + WJB1078 + WJB1088 + WJB1098 + WJB1108 + WJB1118 + WJB1128 + WJB1138 + WJB1148 + WJB1158 + WJB1168 + WJB1178
                'JB1289
                WJB1289 = WJB1039 + WJB1049 + WJB1059 + WJB1069 + WJB1079 + WJB1089 + WJB1099 + WJB1109 + WJB1119 + WJB1129 + WJB1139 + WJB1149 + WJB1159 + WJB1169 + WJB1179
                'JB1290
                WJB1290 = WJB1040 + WJB1050 + WJB1060 + WJB1070 + WJB1080 + WJB1090 + WJB1100 + WJB1110 + WJB1120 + WJB1130 + WJB1140 + WJB1150 + WJB1160 + WJB1170 + WJB1180

                ' Each category total computed above adds base+2, +3, +5, +6, +7, +8 and +10, but
                ' never +9. Example: J4021 1000, J4031 200, coded amounts 30, 20 and 10, and J4215
                ' 500 give a total of 1260, and the 500 stays out. The first eight categories,
                ' 1031 to 1110, are written to JB05001.
                W_SQL2 = "Update JB05001 Set"
                ' The first assignment starts with a space and every later one with a comma.
                ' Reordering the list must keep that pattern, or the SET clause will not parse.
                W_SQL2 = W_SQL2 & " JB1031 =" & WJB1031
                W_SQL2 = W_SQL2 & ",JB1032 =" & WJB1032
                W_SQL2 = W_SQL2 & ",JB1033 =" & WJB1033
                W_SQL2 = W_SQL2 & ",JB1035 =" & WJB1035
                W_SQL2 = W_SQL2 & ",JB1036 =" & WJB1036
                W_SQL2 = W_SQL2 & ",JB1037 =" & WJB1037
                W_SQL2 = W_SQL2 & ",JB1038 =" & WJB1038
                W_SQL2 = W_SQL2 & ",JB1039 =" & WJB1039
                W_SQL2 = W_SQL2 & ",JB1040 =" & WJB1040
                ' Every value is computed before the text is built, so the order of the SET items
                ' does not affect any result.
                W_SQL2 = W_SQL2 & ",JB1041 =" & WJB1041
                W_SQL2 = W_SQL2 & ",JB1042 =" & WJB1042
                W_SQL2 = W_SQL2 & ",JB1043 =" & WJB1043
                W_SQL2 = W_SQL2 & ",JB1045 =" & WJB1045
                W_SQL2 = W_SQL2 & ",JB1046 =" & WJB1046
                W_SQL2 = W_SQL2 & ",JB1047 =" & WJB1047
                W_SQL2 = W_SQL2 & ",JB1048 =" & WJB1048
                W_SQL2 = W_SQL2 & ",JB1049 =" & WJB1049
                W_SQL2 = W_SQL2 & ",JB1050 =" & WJB1050
                ' Each Decimal is turned into text by the & operator, using the current culture. A
                ' negative sum such as -75 is written as "=-75", which SQL reads as minus 75.
                W_SQL2 = W_SQL2 & ",JB1051 =" & WJB1051
                W_SQL2 = W_SQL2 & ",JB1052 =" & WJB1052
                W_SQL2 = W_SQL2 & ",JB1053 =" & WJB1053
                W_SQL2 = W_SQL2 & ",JB1055 =" & WJB1055
                W_SQL2 = W_SQL2 & ",JB1056 =" & WJB1056
                W_SQL2 = W_SQL2 & ",JB1057 =" & WJB1057
                W_SQL2 = W_SQL2 & ",JB1058 =" & WJB1058
                W_SQL2 = W_SQL2 & ",JB1059 =" & WJB1059
                W_SQL2 = W_SQL2 & ",JB1060 =" & WJB1060
                W_SQL2 = W_SQL2 & ",JB1061 =" & WJB1061
                W_SQL2 = W_SQL2 & ",JB1062 =" & WJB1062
                W_SQL2 = W_SQL2 & ",JB1063 =" & WJB1063
                W_SQL2 = W_SQL2 & ",JB1065 =" & WJB1065
                W_SQL2 = W_SQL2 & ",JB1066 =" & WJB1066
                W_SQL2 = W_SQL2 & ",JB1067 =" & WJB1067
                W_SQL2 = W_SQL2 & ",JB1068 =" & WJB1068
                W_SQL2 = W_SQL2 & ",JB1069 =" & WJB1069
                W_SQL2 = W_SQL2 & ",JB1070 =" & WJB1070
                ' Decimal keeps its scale, so a sum of 1.50 and 2.50 is written as 4.00 rather
                ' than 4.
                W_SQL2 = W_SQL2 & ",JB1071 =" & WJB1071
                W_SQL2 = W_SQL2 & ",JB1072 =" & WJB1072
                W_SQL2 = W_SQL2 & ",JB1073 =" & WJB1073
                W_SQL2 = W_SQL2 & ",JB1075 =" & WJB1075
                W_SQL2 = W_SQL2 & ",JB1076 =" & WJB1076
                W_SQL2 = W_SQL2 & ",JB1077 =" & WJB1077
                W_SQL2 = W_SQL2 & ",JB1078 =" & WJB1078
                W_SQL2 = W_SQL2 & ",JB1079 =" & WJB1079
                W_SQL2 = W_SQL2 & ",JB1080 =" & WJB1080
                ' The (3, 0) group begins its columns here in the first UPDATE, right after
                ' JB1080.
                W_SQL2 = W_SQL2 & ",JB1081 =" & WJB1081
                W_SQL2 = W_SQL2 & ",JB1082 =" & WJB1082
                W_SQL2 = W_SQL2 & ",JB1083 =" & WJB1083
                W_SQL2 = W_SQL2 & ",JB1085 =" & WJB1085
                W_SQL2 = W_SQL2 & ",JB1086 =" & WJB1086
                W_SQL2 = W_SQL2 & ",JB1087 =" & WJB1087
                W_SQL2 = W_SQL2 & ",JB1088 =" & WJB1088
                W_SQL2 = W_SQL2 & ",JB1089 =" & WJB1089
                W_SQL2 = W_SQL2 & ",JB1090 =" & WJB1090
                W_SQL2 = W_SQL2 & ",JB1091 =" & WJB1091
                W_SQL2 = W_SQL2 & ",JB1092 =" & WJB1092
                W_SQL2 = W_SQL2 & ",JB1093 =" & WJB1093
                W_SQL2 = W_SQL2 & ",JB1095 =" & WJB1095
                W_SQL2 = W_SQL2 & ",JB1096 =" & WJB1096
                W_SQL2 = W_SQL2 & ",JB1097 =" & WJB1097
                W_SQL2 = W_SQL2 & ",JB1098 =" & WJB1098
                W_SQL2 = W_SQL2 & ",JB1099 =" & WJB1099
                W_SQL2 = W_SQL2 & ",JB1100 =" & WJB1100
                ' The (3, 5) group is the last group in this statement, so its columns run from
                ' here to the Where clause.
                W_SQL2 = W_SQL2 & ",JB1101 =" & WJB1101
                W_SQL2 = W_SQL2 & ",JB1102 =" & WJB1102
                W_SQL2 = W_SQL2 & ",JB1103 =" & WJB1103
                W_SQL2 = W_SQL2 & ",JB1105 =" & WJB1105
                W_SQL2 = W_SQL2 & ",JB1106 =" & WJB1106
                W_SQL2 = W_SQL2 & ",JB1107 =" & WJB1107
                W_SQL2 = W_SQL2 & ",JB1108 =" & WJB1108
                W_SQL2 = W_SQL2 & ",JB1109 =" & WJB1109
                ' This last SET item has no comma after it, so the Where clause built next follows
                ' it directly.
                W_SQL2 = W_SQL2 & ",JB1110 =" & WJB1110
                ' Both statements use the same gchkkey. An UPDATE that matches no row changes
                ' nothing and raises no SQL error, and the result of ExecuteSql is not checked
                ' here.
                W_SQL2 = W_SQL2 & " Where CHKKEY ='" & gchkkey & "'"
                ' Nothing is inserted between this ";" and the text of the next statement, so the
                ' command reads "…';Update JB050012 Set…".
                W_SQL2 = W_SQL2 & ";"

                ' The ";" at the end of the first statement separates it from this one, and both
                ' go out as a single command text. JB050012 takes the remaining seven categories,
                ' 1111 to 1180, and every grand total from 1281 to 1290.
                W_SQL2 = W_SQL2 & "Update JB050012 Set"
                ' As in the first statement, only this first assignment lacks a leading comma.
                W_SQL2 = W_SQL2 & " JB1111 =" & WJB1111
                W_SQL2 = W_SQL2 & ",JB1112 =" & WJB1112
                W_SQL2 = W_SQL2 & ",JB1113 =" & WJB1113
                W_SQL2 = W_SQL2 & ",JB1115 =" & WJB1115
                W_SQL2 = W_SQL2 & ",JB1116 =" & WJB1116
                W_SQL2 = W_SQL2 & ",JB1117 =" & WJB1117
                W_SQL2 = W_SQL2 & ",JB1118 =" & WJB1118
                W_SQL2 = W_SQL2 & ",JB1119 =" & WJB1119
                W_SQL2 = W_SQL2 & ",JB1120 =" & WJB1120
                ' The (3, 10) group's columns follow, one group after another, in ascending
                ' number.
                W_SQL2 = W_SQL2 & ",JB1121 =" & WJB1121
                W_SQL2 = W_SQL2 & ",JB1122 =" & WJB1122
                W_SQL2 = W_SQL2 & ",JB1123 =" & WJB1123
                W_SQL2 = W_SQL2 & ",JB1125 =" & WJB1125
                W_SQL2 = W_SQL2 & ",JB1126 =" & WJB1126
                W_SQL2 = W_SQL2 & ",JB1127 =" & WJB1127
                W_SQL2 = W_SQL2 & ",JB1128 =" & WJB1128
                W_SQL2 = W_SQL2 & ",JB1129 =" & WJB1129
                W_SQL2 = W_SQL2 & ",JB1130 =" & WJB1130
                W_SQL2 = W_SQL2 & ",JB1131 =" & WJB1131
                W_SQL2 = W_SQL2 & ",JB1132 =" & WJB1132
                W_SQL2 = W_SQL2 & ",JB1133 =" & WJB1133
                W_SQL2 = W_SQL2 & ",JB1135 =" & WJB1135
                W_SQL2 = W_SQL2 & ",JB1136 =" & WJB1136
                W_SQL2 = W_SQL2 & ",JB1137 =" & WJB1137
                W_SQL2 = W_SQL2 & ",JB1138 =" & WJB1138
                W_SQL2 = W_SQL2 & ",JB1139 =" & WJB1139
                W_SQL2 = W_SQL2 & ",JB1140 =" & WJB1140
                W_SQL2 = W_SQL2 & ",JB1141 =" & WJB1141
                W_SQL2 = W_SQL2 & ",JB1142 =" & WJB1142
                W_SQL2 = W_SQL2 & ",JB1143 =" & WJB1143
                W_SQL2 = W_SQL2 & ",JB1145 =" & WJB1145
                W_SQL2 = W_SQL2 & ",JB1146 =" & WJB1146
                W_SQL2 = W_SQL2 & ",JB1147 =" & WJB1147
                W_SQL2 = W_SQL2 & ",JB1148 =" & WJB1148
                W_SQL2 = W_SQL2 & ",JB1149 =" & WJB1149
                W_SQL2 = W_SQL2 & ",JB1150 =" & WJB1150
                W_SQL2 = W_SQL2 & ",JB1151 =" & WJB1151
                W_SQL2 = W_SQL2 & ",JB1152 =" & WJB1152
                W_SQL2 = W_SQL2 & ",JB1153 =" & WJB1153
                W_SQL2 = W_SQL2 & ",JB1155 =" & WJB1155
                W_SQL2 = W_SQL2 & ",JB1156 =" & WJB1156
                W_SQL2 = W_SQL2 & ",JB1157 =" & WJB1157
                W_SQL2 = W_SQL2 & ",JB1158 =" & WJB1158
                W_SQL2 = W_SQL2 & ",JB1159 =" & WJB1159
                W_SQL2 = W_SQL2 & ",JB1160 =" & WJB1160
                W_SQL2 = W_SQL2 & ",JB1161 =" & WJB1161
                W_SQL2 = W_SQL2 & ",JB1162 =" & WJB1162
                W_SQL2 = W_SQL2 & ",JB1163 =" & WJB1163
                W_SQL2 = W_SQL2 & ",JB1165 =" & WJB1165
                W_SQL2 = W_SQL2 & ",JB1166 =" & WJB1166
                W_SQL2 = W_SQL2 & ",JB1167 =" & WJB1167
                W_SQL2 = W_SQL2 & ",JB1168 =" & WJB1168
                W_SQL2 = W_SQL2 & ",JB1169 =" & WJB1169
                W_SQL2 = W_SQL2 & ",JB1170 =" & WJB1170
                ' JB1171 to JB1180, from the last group, close the per-group part of this
                ' statement.
                W_SQL2 = W_SQL2 & ",JB1171 =" & WJB1171
                W_SQL2 = W_SQL2 & ",JB1172 =" & WJB1172
                W_SQL2 = W_SQL2 & ",JB1173 =" & WJB1173
                W_SQL2 = W_SQL2 & ",JB1175 =" & WJB1175
                W_SQL2 = W_SQL2 & ",JB1176 =" & WJB1176
                W_SQL2 = W_SQL2 & ",JB1177 =" & WJB1177
                W_SQL2 = W_SQL2 & ",JB1178 =" & WJB1178
                W_SQL2 = W_SQL2 & ",JB1179 =" & WJB1179
                W_SQL2 = W_SQL2 & ",JB1180 =" & WJB1180
                ' The cross-group totals follow in the same SET list, so they are written to the
                ' same CHKKEY row as the last seven groups.
                W_SQL2 = W_SQL2 & ",JB1281 =" & WJB1281
                W_SQL2 = W_SQL2 & ",JB1282 =" & WJB1282
                W_SQL2 = W_SQL2 & ",JB1283 =" & WJB1283
                ' JB1285 gathers every "15" amount. JB1284 is absent, matching the missing base+4
                ' slot in every group.
                W_SQL2 = W_SQL2 & ",JB1285 =" & WJB1285
                W_SQL2 = W_SQL2 & ",JB1286 =" & WJB1286
                W_SQL2 = W_SQL2 & ",JB1287 =" & WJB1287
                W_SQL2 = W_SQL2 & ",JB1288 =" & WJB1288
                W_SQL2 = W_SQL2 & ",JB1289 =" & WJB1289
                ' JB1290 is the last column in the SET list, so it has no comma after it.
                W_SQL2 = W_SQL2 & ",JB1290 =" & WJB1290
                ' This Where clause repeats the first statement's key, so both tables are updated
                ' for the same key value.
                W_SQL2 = W_SQL2 & " Where CHKKEY ='" & gchkkey & "'"
                ' The whole command, now ending in ";", is handed to ExecuteSql in the next step.
                W_SQL2 = W_SQL2 & ";"

                ' Both UPDATEs run only after the reader has been read to the end, so an exception
                ' while reading or summing writes nothing.
                db.ExecuteSql(W_SQL2)

            End If

            ' This is reached on both the rows-found path and the no-rows path.
            rtn = True

        Catch ex As Exception
            ' The method name is added in front of the message, and the original exception is kept
            ' as InnerException. Callers see an exception, never a False result.
            Throw New Exception("JB52集E " + ex.Message, ex)
        Finally

            ' dt stays Nothing when ExecuteSql2 throws before returning a reader.
            If dt IsNot Nothing Then
                ' Dispose closes the reader after the Try ends normally or after the Catch has
                ' built its wrapped exception. The reader is therefore released before that
                ' exception leaves the method.
                dt.Dispose()
            End If

        End Try

        ' This is always True at this point, because every failing path leaves through the
        ' rethrow. The initial False never reaches the caller.
        Return rtn

    End Function


End Class
