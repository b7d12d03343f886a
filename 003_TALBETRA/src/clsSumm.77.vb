' Rolls JISY07032 detail amounts up into decimal totals and stores them with a pair of Update
' statements. Control runs one way: the key and the Select text are built, each joined row is
' routed by its J0020/J0019 pair, subtotals per block and grand totals across blocks are derived,
' and a single string holding both statements goes to db.ExecuteSql. The method reads the shared
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gdiv, overwrites the shared gchkkey, and uses db for both the read and
' the write. Option Strict Off lets the reader's Object values be compared and added without
' casts.
Option Strict Off

Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Math
Imports System.Text.Encoding


Partial Public Class ClsSumm

    '2017/08/31 Add Start
    Public Function JB52集D() As Boolean
        ' Sums the rows read for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into fifteen blocks and writes them to
        ' JB05001 and JB050012 under gchkkey. The reader starts as Nothing so the Finally block
        ' can tell whether one was ever obtained.
        Dim dr As OdbcDataReader = Nothing
        '呼び出し元に返す値
        Dim rtn As Boolean = False

        ' Holds only the Select. It and gchkkey are built before the Try, so an exception while
        ' formatting them is not wrapped with the method name.
        Dim sql As String
        ' Holds both Update statements. It is filled only inside the HasRows branch, after the
        ' reader loop has finished, so a run with no rows never builds it.
        Dim w_SQL As String

        ' Each of the fifteen blocks owns ten numbers from a base of 1031, 1041, ... up to 1171.
        ' Every variable matches the JB column with the same number. Within a block, offset 0 is
        ' the subtotal, 1 is J3021, 2 is J3031, 4, 5 and 6 are the amounts coded 23, 21 and 19,
        ' and 8 is J3215. All start at 0 on every call and are only ever added to, so nothing
        ' carries over from an earlier run.
        Dim w_JB1031 As Decimal = 0
        ' Running J3021 sum for block one across every matching row. The late-bound += stores its
        ' result back into this Decimal, so if the reader returns Decimal values their decimal
        ' places survive: 10.50 plus 1.50 leaves 12.00, and that text is what the Update later
        ' writes.
        Dim w_JB1032 As Decimal = 0
        Dim w_JB1033 As Decimal = 0
        Dim w_JB1035 As Decimal = 0
        Dim w_JB1036 As Decimal = 0
        Dim w_JB1037 As Decimal = 0
        Dim w_JB1038 As Decimal = 0
        Dim w_JB1039 As Decimal = 0
        Dim w_JB1040 As Decimal = 0
        ' Block two begins here. Each block spans its base to base + 9 but has no variable at base
        ' + 3, so 1034, 1044 and so on do not exist, and neither Update sets a column at that
        ' position.
        Dim w_JB1041 As Decimal = 0
        Dim w_JB1042 As Decimal = 0
        Dim w_JB1043 As Decimal = 0
        Dim w_JB1045 As Decimal = 0
        Dim w_JB1046 As Decimal = 0
        Dim w_JB1047 As Decimal = 0
        Dim w_JB1048 As Decimal = 0
        Dim w_JB1049 As Decimal = 0
        Dim w_JB1050 As Decimal = 0
        ' Block three. A block's base is not derived from its J0020/J0019 pair; the link exists
        ' only in the If tests of the loop. Renumbering or adding a block therefore means changing
        ' its declarations, its If branch, its subtotal line, its terms in each grand total and
        ' its Set lines together.
        Dim w_JB1051 As Decimal = 0
        Dim w_JB1052 As Decimal = 0
        Dim w_JB1053 As Decimal = 0
        Dim w_JB1055 As Decimal = 0
        Dim w_JB1056 As Decimal = 0
        Dim w_JB1057 As Decimal = 0
        Dim w_JB1058 As Decimal = 0
        Dim w_JB1059 As Decimal = 0
        Dim w_JB1060 As Decimal = 0
        Dim w_JB1061 As Decimal = 0
        Dim w_JB1062 As Decimal = 0
        Dim w_JB1063 As Decimal = 0
        Dim w_JB1065 As Decimal = 0
        Dim w_JB1066 As Decimal = 0
        Dim w_JB1067 As Decimal = 0
        Dim w_JB1068 As Decimal = 0
        Dim w_JB1069 As Decimal = 0
        Dim w_JB1070 As Decimal = 0
        Dim w_JB1071 As Decimal = 0
        Dim w_JB1072 As Decimal = 0
        Dim w_JB1073 As Decimal = 0
        Dim w_JB1075 As Decimal = 0
        Dim w_JB1076 As Decimal = 0
        Dim w_JB1077 As Decimal = 0
        Dim w_JB1078 As Decimal = 0
        Dim w_JB1079 As Decimal = 0
        Dim w_JB1080 As Decimal = 0
        Dim w_JB1081 As Decimal = 0
        Dim w_JB1082 As Decimal = 0
        Dim w_JB1083 As Decimal = 0
        Dim w_JB1085 As Decimal = 0
        Dim w_JB1086 As Decimal = 0
        Dim w_JB1087 As Decimal = 0
        Dim w_JB1088 As Decimal = 0
        Dim w_JB1089 As Decimal = 0
        Dim w_JB1090 As Decimal = 0
        Dim w_JB1091 As Decimal = 0
        Dim w_JB1092 As Decimal = 0
        Dim w_JB1093 As Decimal = 0
        Dim w_JB1095 As Decimal = 0
        Dim w_JB1096 As Decimal = 0
        Dim w_JB1097 As Decimal = 0
        Dim w_JB1098 As Decimal = 0
        Dim w_JB1099 As Decimal = 0
        Dim w_JB1100 As Decimal = 0
        Dim w_JB1101 As Decimal = 0
        Dim w_JB1102 As Decimal = 0
        Dim w_JB1103 As Decimal = 0
        Dim w_JB1105 As Decimal = 0
        Dim w_JB1106 As Decimal = 0
        Dim w_JB1107 As Decimal = 0
        Dim w_JB1108 As Decimal = 0
        Dim w_JB1109 As Decimal = 0
        Dim w_JB1110 As Decimal = 0
        Dim w_JB1111 As Decimal = 0
        Dim w_JB1112 As Decimal = 0
        Dim w_JB1113 As Decimal = 0
        ' Block nine's code-23 sum. Its value goes only to JB050012, both as JB1115 and as part of
        ' JB1285.
        Dim w_JB1115 As Decimal = 0
        Dim w_JB1116 As Decimal = 0
        Dim w_JB1117 As Decimal = 0
        Dim w_JB1118 As Decimal = 0
        Dim w_JB1119 As Decimal = 0
        Dim w_JB1120 As Decimal = 0
        Dim w_JB1121 As Decimal = 0
        Dim w_JB1122 As Decimal = 0
        Dim w_JB1123 As Decimal = 0
        Dim w_JB1125 As Decimal = 0
        Dim w_JB1126 As Decimal = 0
        Dim w_JB1127 As Decimal = 0
        Dim w_JB1128 As Decimal = 0
        Dim w_JB1129 As Decimal = 0
        Dim w_JB1130 As Decimal = 0
        Dim w_JB1131 As Decimal = 0
        Dim w_JB1132 As Decimal = 0
        Dim w_JB1133 As Decimal = 0
        Dim w_JB1135 As Decimal = 0
        Dim w_JB1136 As Decimal = 0
        Dim w_JB1137 As Decimal = 0
        Dim w_JB1138 As Decimal = 0
        Dim w_JB1139 As Decimal = 0
        Dim w_JB1140 As Decimal = 0
        Dim w_JB1141 As Decimal = 0
        Dim w_JB1142 As Decimal = 0
        Dim w_JB1143 As Decimal = 0
        Dim w_JB1145 As Decimal = 0
        Dim w_JB1146 As Decimal = 0
        Dim w_JB1147 As Decimal = 0
        Dim w_JB1148 As Decimal = 0
        Dim w_JB1149 As Decimal = 0
        Dim w_JB1150 As Decimal = 0
        Dim w_JB1151 As Decimal = 0
        Dim w_JB1152 As Decimal = 0
        Dim w_JB1153 As Decimal = 0
        Dim w_JB1155 As Decimal = 0
        Dim w_JB1156 As Decimal = 0
        Dim w_JB1157 As Decimal = 0
        Dim w_JB1158 As Decimal = 0
        Dim w_JB1159 As Decimal = 0
        Dim w_JB1160 As Decimal = 0
        Dim w_JB1161 As Decimal = 0
        Dim w_JB1162 As Decimal = 0
        Dim w_JB1163 As Decimal = 0
        Dim w_JB1165 As Decimal = 0
        Dim w_JB1166 As Decimal = 0
        Dim w_JB1167 As Decimal = 0
        Dim w_JB1168 As Decimal = 0
        Dim w_JB1169 As Decimal = 0
        Dim w_JB1170 As Decimal = 0
        ' Block fifteen's subtotal is assigned once after the loop from the other offsets of its
        ' own block, replacing its starting 0.
        Dim w_JB1171 As Decimal = 0
        Dim w_JB1172 As Decimal = 0
        Dim w_JB1173 As Decimal = 0
        Dim w_JB1175 As Decimal = 0
        Dim w_JB1176 As Decimal = 0
        Dim w_JB1177 As Decimal = 0
        Dim w_JB1178 As Decimal = 0
        Dim w_JB1179 As Decimal = 0
        Dim w_JB1180 As Decimal = 0
        ' Grand totals reuse the block offsets from a base of 1281. Each one sums its offset over
        ' all fifteen blocks.
        Dim w_JB1281 As Decimal = 0
        ' Grand totals skip 1284 just as each block skips base + 3, so 1281 + k holds offset k
        ' summed over the fifteen blocks.
        Dim w_JB1282 As Decimal = 0
        Dim w_JB1283 As Decimal = 0
        Dim w_JB1285 As Decimal = 0
        Dim w_JB1286 As Decimal = 0
        Dim w_JB1287 As Decimal = 0
        Dim w_JB1288 As Decimal = 0
        Dim w_JB1289 As Decimal = 0
        Dim w_JB1290 As Decimal = 0

        ' gchkkey is made of these parts in order: gﾈﾝﾄﾞ formatted as "yyyy", six zeros,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, three zeros, and gdiv padded to two digits. That is
        ' 17 characters; for example, 5 and 1 become "05" and "01". "d2" only pads and never cuts,
        ' so a value of 100 or more makes the key longer. Both Updates find their row by this key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "000" & gdiv.ToString("d2")

        ' Each appended piece begins with a space or a comma, which keeps keywords apart once the
        ' pieces are joined; a new clause needs the same leading space or it runs into the token
        ' before it.
        sql = "Select"
        ' J0019 and J0020 come from JISY07031 and decide the block. Every amount and code column
        ' read below comes from tb1.*.
        sql += " tb1.*"
        ' J0019 and J0020 are selected without renaming, so the loop reads them by these bare
        ' names.
        sql += ",tb2.J0019"
        ' No other JISY07031 column is selected; only this pair decides where a row's amounts go.
        sql += ",tb2.J0020"
        ' The aliases tb1 and tb2 are also used by the subquery in the Where clause through
        ' tb1.TCD and tb1.HCD, so renaming an alias means changing it there as well.
        sql += " From JISY07032 As tb1"
        sql += " Inner Join JISY07031 As tb2"
        ' Inner join on all four keys. A JISY07032 row without a matching JISY07031 row is
        ' dropped. Each additional JISY07031 match repeats the row, so its amounts are added once
        ' per match.
        sql += " On tb1.NENDO = tb2.NENDO And tb1.TCD = tb2.TCD And tb1.HCD = tb2.HCD And tb1.DIV = tb2.DIV"
        ' gﾈﾝﾄﾞ is put in quotes and turned into text by the & operator's default conversion, not
        ' by the "yyyy" format used for gchkkey, so the value matched against NENDO is not
        ' necessarily the same text as the first part of the key.
        sql += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' TCD is compared unquoted, as a number.
        sql += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Between is inclusive, so HCD 300 and 887 are both read.
        sql += "   And tb1.HCD Between 300 And 887"
        ' Only DIV 1 rows are read; SQL reads the literal 01 as the number 1.
        sql += "   And tb1.DIV = 01"
        ' The scalar subquery must find at most one 報告マスタ row per TCD and HCD. A second match is a
        ' cardinality error in standard SQL and fails the whole read. When no row exists, the
        ' comparison is against NULL, which is not true, so that HCD is left out just as if J_ADD
        ' were not 1.
        sql += "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        ' Row order changes no total, since each row is only added.
        sql += " Order By tb1.HCD"
        ' The semicolon closes the only statement in this text, so the read runs as a single
        ' Select.
        sql += ";"

        ' The read, the loop and both Updates all sit inside this Try, so the Finally disposes the
        ' reader whichever of them throws.
        Try

            '上記のデータを取得
            dr = db.ExecuteSql2(sql)
            ' With no matching rows, nothing is summed and neither Update runs. Whatever JB05001
            ' and JB050012 already hold for gchkkey stays as it was rather than being reset to
            ' zero, and the method still returns True.
            If dr.HasRows = True Then
                ' Every row is tested against all fifteen pairs in turn.
                Do While dr.Read
                    ' The fifteen J0020/J0019 pairs tested in this loop are all different. A row
                    ' therefore feeds at most one block, and a row with any other pair is read but
                    ' adds nothing. This pair fills the block based at 1031. With Option Strict
                    ' Off, every test and addition here is late-bound. A DBNull in J0020 or J0019
                    ' on any row throws, because And evaluates both sides. A DBNull in an amount
                    ' or code column that a matching row actually reads also throws. Either way
                    ' the run ends in the Catch below, before any Update.
                    If dr("J0020") = 1 And dr("J0019") = 0 Then
                        ' The += is late-bound: the reader's Object is added to the Decimal and
                        ' the sum converted back. A value that does not convert to a number, such
                        ' as text with letters, throws and ends the run in the Catch before any
                        ' Update.
                        w_JB1032 += dr("J3021")
                        ' With two matching rows holding J3031 of 150 and 50, w_JB1033 ends at
                        ' 200; rows of other pairs leave it alone.
                        w_JB1033 += dr("J3031")

                        ' Each row has seven slots, J300401 to J300407. The code in each slot
                        ' picks which accumulator receives the amount in the same-numbered column,
                        ' J304101 to J304107. Code 23 goes to offset 4, 21 to offset 5 and 19 to
                        ' offset 6. Any other code falls through every Case, and that amount is
                        ' counted nowhere. Slots are independent, so repeated codes add up. For
                        ' example, 23 with 100 in slot 1, 21 with 30 in slot 2 and 23 with 50 in
                        ' slot 3 add 150 to w_JB1035 and 30 to w_JB1036. The match is late-bound,
                        ' so a numeric 23 equals "23", but the text "023" does not.
                        Select Case dr("J300401")
                            ' Case clauses are tried top to bottom and only the first match runs,
                            ' but the three codes differ, so their order changes nothing.
                            Case "23"
                                w_JB1035 += dr("J304101")
                            Case "21"
                                w_JB1036 += dr("J304101")
                            ' Code 19 goes to base + 6, which is one of the parts of the block's
                            ' subtotal, so these amounts also raise w_JB1031.
                            Case "19"
                                w_JB1037 += dr("J304101")
                        End Select
                        ' Slot 2 reads code J300402 and amount J304102. The digits that end the
                        ' code column must match those that end the amount column, so editing a
                        ' slot means changing both names together.
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1035 += dr("J304102")
                            Case "21"
                                w_JB1036 += dr("J304102")
                            Case "19"
                                w_JB1037 += dr("J304102")
                        End Select
                        ' Only the code picks the target; a slot whose code is 23 but whose amount
                        ' is 0 still runs its Case and adds 0.
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1035 += dr("J304103")
                            Case "21"
                                w_JB1036 += dr("J304103")
                            Case "19"
                                w_JB1037 += dr("J304103")
                        End Select
                        ' Slots 4 to 7 follow the same pattern. A row whose seven slot codes are
                        ' all outside 23, 21 and 19 still adds its J3021, J3031 and J3215 to the
                        ' block.
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1035 += dr("J304104")
                            Case "21"
                                w_JB1036 += dr("J304104")
                            Case "19"
                                w_JB1037 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1035 += dr("J304105")
                            Case "21"
                                w_JB1036 += dr("J304105")
                            Case "19"
                                w_JB1037 += dr("J304105")
                        End Select
                        ' Slot 6 of a matching row feeds this block only; the same slot of a row
                        ' for another pair feeds that pair's block.
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1035 += dr("J304106")
                            Case "21"
                                w_JB1036 += dr("J304106")
                            Case "19"
                                w_JB1037 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1035 += dr("J304107")
                            Case "21"
                                w_JB1036 += dr("J304107")
                            Case "19"
                                w_JB1037 += dr("J304107")
                        End Select
                        ' J3215 goes to offset 8, which the subtotal does not include.
                        w_JB1039 += dr("J3215")
                    End If

                    ' J0020 = 2 and J0019 = 0 fill the block based at 1041: J3021 to 1042, J3031
                    ' to 1043, coded amounts to 1045 to 1047, J3215 to 1049.
                    If dr("J0020") = 2 And dr("J0019") = 0 Then
                        ' For a row with J0020 = 2 and J0019 = 0, J3021 of 500 raises w_JB1042 by
                        ' 500; the block-one test failed on J0020, so w_JB1032 is untouched.
                        w_JB1042 += dr("J3021")
                        ' J3031 is added even when none of the slot codes match, so this sum
                        ' covers every row of the pair.
                        w_JB1043 += dr("J3031")

                        Select Case dr("J300401")
                            Case "23"
                                w_JB1045 += dr("J304101")
                            Case "21"
                                w_JB1046 += dr("J304101")
                            Case "19"
                                w_JB1047 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1045 += dr("J304102")
                            Case "21"
                                w_JB1046 += dr("J304102")
                            Case "19"
                                w_JB1047 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1045 += dr("J304103")
                            Case "21"
                                w_JB1046 += dr("J304103")
                            Case "19"
                                w_JB1047 += dr("J304103")
                        End Select
                        ' Example for block two: slot 4 with code 19 and 70 adds 70 to w_JB1047,
                        ' while slot 5 with code 22 and 90 adds nothing to any accumulator.
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1045 += dr("J304104")
                            Case "21"
                                w_JB1046 += dr("J304104")
                            Case "19"
                                w_JB1047 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1045 += dr("J304105")
                            Case "21"
                                w_JB1046 += dr("J304105")
                            Case "19"
                                w_JB1047 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1045 += dr("J304106")
                            Case "21"
                                w_JB1046 += dr("J304106")
                            Case "19"
                                w_JB1047 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1045 += dr("J304107")
                            Case "21"
                                w_JB1046 += dr("J304107")
                            Case "19"
                                w_JB1047 += dr("J304107")
                        End Select
                        ' w_JB1049 reaches the database twice: as JB1049 in JB05001 and, through
                        ' w_JB1289, as part of JB1289 in JB050012.
                        w_JB1049 += dr("J3215")
                    End If

                    ' J0020 = 2 and J0019 = 3 fill the block based at 1051.
                    If dr("J0020") = 2 And dr("J0019") = 3 Then
                        ' J0019 = 3 also appears with J0020 = 3 in block seven; only J0020 tells
                        ' the two apart, 2 here and 3 there.
                        w_JB1052 += dr("J3021")
                        w_JB1053 += dr("J3031")

                        ' If all seven slot codes of a row are 21, all seven amounts land in
                        ' w_JB1056 and the block's code-23 and code-19 sums get nothing from that
                        ' row.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1055 += dr("J304101")
                            Case "21"
                                w_JB1056 += dr("J304101")
                            Case "19"
                                w_JB1057 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1055 += dr("J304102")
                            Case "21"
                                w_JB1056 += dr("J304102")
                            Case "19"
                                w_JB1057 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1055 += dr("J304103")
                            Case "21"
                                w_JB1056 += dr("J304103")
                            Case "19"
                                w_JB1057 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1055 += dr("J304104")
                            Case "21"
                                w_JB1056 += dr("J304104")
                            Case "19"
                                w_JB1057 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1055 += dr("J304105")
                            Case "21"
                                w_JB1056 += dr("J304105")
                            Case "19"
                                w_JB1057 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1055 += dr("J304106")
                            Case "21"
                                w_JB1056 += dr("J304106")
                            Case "19"
                                w_JB1057 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1055 += dr("J304107")
                            Case "21"
                                w_JB1056 += dr("J304107")
                            Case "19"
                                w_JB1057 += dr("J304107")
                        End Select
                        w_JB1059 += dr("J3215")
                    End If

                    ' J0020 = 2 and J0019 = 5 fill the block based at 1061.
                    If dr("J0020") = 2 And dr("J0019") = 5 Then
                        ' J0019 = 5 with J0020 = 2 fills this block; the same J0019 with J0020 = 3
                        ' goes to the block based at 1101 instead.
                        w_JB1062 += dr("J3021")
                        w_JB1063 += dr("J3031")

                        Select Case dr("J300401")
                            Case "23"
                                w_JB1065 += dr("J304101")
                            Case "21"
                                w_JB1066 += dr("J304101")
                            Case "19"
                                w_JB1067 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1065 += dr("J304102")
                            Case "21"
                                w_JB1066 += dr("J304102")
                            Case "19"
                                w_JB1067 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1065 += dr("J304103")
                            Case "21"
                                w_JB1066 += dr("J304103")
                            Case "19"
                                w_JB1067 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1065 += dr("J304104")
                            Case "21"
                                w_JB1066 += dr("J304104")
                            Case "19"
                                w_JB1067 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1065 += dr("J304105")
                            Case "21"
                                w_JB1066 += dr("J304105")
                            Case "19"
                                w_JB1067 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1065 += dr("J304106")
                            Case "21"
                                w_JB1066 += dr("J304106")
                            Case "19"
                                w_JB1067 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1065 += dr("J304107")
                            Case "21"
                                w_JB1066 += dr("J304107")
                            Case "19"
                                w_JB1067 += dr("J304107")
                        End Select
                        w_JB1069 += dr("J3215")
                    End If

                    ' J0020 = 2 and J0019 = 8 fill the block based at 1071.
                    If dr("J0020") = 2 And dr("J0019") = 8 Then
                        ' J0019 = 8 here lands in JB05001, while J0019 = 8 with J0020 = 3 lands in
                        ' the block based at 1111, which only JB050012 receives.
                        w_JB1072 += dr("J3021")
                        w_JB1073 += dr("J3031")

                        ' Slot routing for block five targets w_JB1075 to w_JB1077, which the
                        ' first Update writes as JB1075 to JB1077.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1075 += dr("J304101")
                            Case "21"
                                w_JB1076 += dr("J304101")
                            Case "19"
                                w_JB1077 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1075 += dr("J304102")
                            Case "21"
                                w_JB1076 += dr("J304102")
                            Case "19"
                                w_JB1077 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1075 += dr("J304103")
                            Case "21"
                                w_JB1076 += dr("J304103")
                            Case "19"
                                w_JB1077 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1075 += dr("J304104")
                            Case "21"
                                w_JB1076 += dr("J304104")
                            Case "19"
                                w_JB1077 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1075 += dr("J304105")
                            Case "21"
                                w_JB1076 += dr("J304105")
                            Case "19"
                                w_JB1077 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1075 += dr("J304106")
                            Case "21"
                                w_JB1076 += dr("J304106")
                            Case "19"
                                w_JB1077 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1075 += dr("J304107")
                            Case "21"
                                w_JB1076 += dr("J304107")
                            Case "19"
                                w_JB1077 += dr("J304107")
                        End Select
                        w_JB1079 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 0 fill the block based at 1081.
                    If dr("J0020") = 3 And dr("J0019") = 0 Then
                        ' The ten blocks from here on all test J0020 = 3, with J0019 values 0, 3,
                        ' 5, 8, 10, 13, 15, 18, 20 and 23. A row with J0020 = 3 and any other
                        ' J0019, such as 1, passes no test and adds nothing.
                        w_JB1082 += dr("J3021")
                        w_JB1083 += dr("J3031")

                        ' For block six, code 21 with 300 in slot 1 and code 21 with -100 in slot
                        ' 2 leave w_JB1086 200 higher, since a negative amount is added like any
                        ' other.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1085 += dr("J304101")
                            Case "21"
                                w_JB1086 += dr("J304101")
                            Case "19"
                                w_JB1087 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1085 += dr("J304102")
                            Case "21"
                                w_JB1086 += dr("J304102")
                            Case "19"
                                w_JB1087 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1085 += dr("J304103")
                            Case "21"
                                w_JB1086 += dr("J304103")
                            Case "19"
                                w_JB1087 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1085 += dr("J304104")
                            Case "21"
                                w_JB1086 += dr("J304104")
                            Case "19"
                                w_JB1087 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1085 += dr("J304105")
                            Case "21"
                                w_JB1086 += dr("J304105")
                            Case "19"
                                w_JB1087 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1085 += dr("J304106")
                            Case "21"
                                w_JB1086 += dr("J304106")
                            Case "19"
                                w_JB1087 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1085 += dr("J304107")
                            Case "21"
                                w_JB1086 += dr("J304107")
                            Case "19"
                                w_JB1087 += dr("J304107")
                        End Select
                        w_JB1089 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 3 fill the block based at 1091.
                    If dr("J0020") = 3 And dr("J0019") = 3 Then
                        ' Because And evaluates both sides and every If runs for every row, each
                        ' row's J0020 and J0019 are looked up thirty times in all across the
                        ' fifteen tests, whether or not an earlier test matched.
                        w_JB1092 += dr("J3021")
                        w_JB1093 += dr("J3031")

                        Select Case dr("J300401")
                            Case "23"
                                w_JB1095 += dr("J304101")
                            Case "21"
                                w_JB1096 += dr("J304101")
                            Case "19"
                                w_JB1097 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1095 += dr("J304102")
                            Case "21"
                                w_JB1096 += dr("J304102")
                            Case "19"
                                w_JB1097 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1095 += dr("J304103")
                            Case "21"
                                w_JB1096 += dr("J304103")
                            Case "19"
                                w_JB1097 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1095 += dr("J304104")
                            Case "21"
                                w_JB1096 += dr("J304104")
                            Case "19"
                                w_JB1097 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1095 += dr("J304105")
                            Case "21"
                                w_JB1096 += dr("J304105")
                            Case "19"
                                w_JB1097 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1095 += dr("J304106")
                            Case "21"
                                w_JB1096 += dr("J304106")
                            Case "19"
                                w_JB1097 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1095 += dr("J304107")
                            Case "21"
                                w_JB1096 += dr("J304107")
                            Case "19"
                                w_JB1097 += dr("J304107")
                        End Select
                        ' w_JB1099 is written as JB1099 to JB05001 and is also added into
                        ' w_JB1289.
                        w_JB1099 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 5 fill the block based at 1101, the last block written
                    ' to JB05001.
                    If dr("J0020") = 3 And dr("J0019") = 5 Then
                        w_JB1102 += dr("J3021")
                        w_JB1103 += dr("J3031")

                        ' Rows of this pair change only columns JB1101 to JB1110 in JB05001, plus
                        ' the grand totals in JB050012.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1105 += dr("J304101")
                            Case "21"
                                w_JB1106 += dr("J304101")
                            Case "19"
                                w_JB1107 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1105 += dr("J304102")
                            Case "21"
                                w_JB1106 += dr("J304102")
                            Case "19"
                                w_JB1107 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1105 += dr("J304103")
                            Case "21"
                                w_JB1106 += dr("J304103")
                            Case "19"
                                w_JB1107 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1105 += dr("J304104")
                            Case "21"
                                w_JB1106 += dr("J304104")
                            Case "19"
                                w_JB1107 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1105 += dr("J304105")
                            Case "21"
                                w_JB1106 += dr("J304105")
                            Case "19"
                                w_JB1107 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1105 += dr("J304106")
                            Case "21"
                                w_JB1106 += dr("J304106")
                            Case "19"
                                w_JB1107 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1105 += dr("J304107")
                            Case "21"
                                w_JB1106 += dr("J304107")
                            Case "19"
                                w_JB1107 += dr("J304107")
                        End Select
                        w_JB1109 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 8 fill the block based at 1111, the first block
                    ' written to JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 8 Then
                        ' From this block on, a row's amounts reach only JB050012, in their
                        ' block's columns and in the grand totals; JB05001 is not changed by them.
                        w_JB1112 += dr("J3021")
                        w_JB1113 += dr("J3031")

                        ' The Cases compare with the texts "23", "21" and "19"; a code returned as
                        ' the number 21.0 still equals "21", because the text is converted to a
                        ' number for the comparison.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1115 += dr("J304101")
                            Case "21"
                                w_JB1116 += dr("J304101")
                            Case "19"
                                w_JB1117 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1115 += dr("J304102")
                            Case "21"
                                w_JB1116 += dr("J304102")
                            Case "19"
                                w_JB1117 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1115 += dr("J304103")
                            Case "21"
                                w_JB1116 += dr("J304103")
                            Case "19"
                                w_JB1117 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1115 += dr("J304104")
                            Case "21"
                                w_JB1116 += dr("J304104")
                            Case "19"
                                w_JB1117 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1115 += dr("J304105")
                            Case "21"
                                w_JB1116 += dr("J304105")
                            Case "19"
                                w_JB1117 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1115 += dr("J304106")
                            Case "21"
                                w_JB1116 += dr("J304106")
                            Case "19"
                                w_JB1117 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1115 += dr("J304107")
                            Case "21"
                                w_JB1116 += dr("J304107")
                            Case "19"
                                w_JB1117 += dr("J304107")
                        End Select
                        w_JB1119 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 10 fill the block based at 1121.
                    If dr("J0020") = 3 And dr("J0019") = 10 Then
                        ' J0019 = 10 is compared as a number; if the column comes back as the text
                        ' "10", the late-bound test converts it and still matches.
                        w_JB1122 += dr("J3021")
                        w_JB1123 += dr("J3031")

                        ' Block ten's codes feed w_JB1125 to w_JB1127, which the second Update
                        ' writes as JB1125 to JB1127.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1125 += dr("J304101")
                            Case "21"
                                w_JB1126 += dr("J304101")
                            Case "19"
                                w_JB1127 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1125 += dr("J304102")
                            Case "21"
                                w_JB1126 += dr("J304102")
                            Case "19"
                                w_JB1127 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1125 += dr("J304103")
                            Case "21"
                                w_JB1126 += dr("J304103")
                            Case "19"
                                w_JB1127 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1125 += dr("J304104")
                            Case "21"
                                w_JB1126 += dr("J304104")
                            Case "19"
                                w_JB1127 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1125 += dr("J304105")
                            Case "21"
                                w_JB1126 += dr("J304105")
                            Case "19"
                                w_JB1127 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1125 += dr("J304106")
                            Case "21"
                                w_JB1126 += dr("J304106")
                            Case "19"
                                w_JB1127 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1125 += dr("J304107")
                            Case "21"
                                w_JB1126 += dr("J304107")
                            Case "19"
                                w_JB1127 += dr("J304107")
                        End Select
                        w_JB1129 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 13 fill the block based at 1131.
                    If dr("J0020") = 3 And dr("J0019") = 13 Then
                        ' Worked example: a row with J0020 = 3, J0019 = 13, J3021 of 800, J3031 of
                        ' 0 and code 19 with 60 in slot 2 adds 800 to w_JB1132 and 60 to w_JB1137.
                        ' If it is the block's only row, w_JB1131 becomes 860 after the loop and
                        ' w_JB1281 gains 860.
                        w_JB1132 += dr("J3021")
                        w_JB1133 += dr("J3031")

                        Select Case dr("J300401")
                            Case "23"
                                w_JB1135 += dr("J304101")
                            Case "21"
                                w_JB1136 += dr("J304101")
                            Case "19"
                                w_JB1137 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1135 += dr("J304102")
                            Case "21"
                                w_JB1136 += dr("J304102")
                            Case "19"
                                w_JB1137 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1135 += dr("J304103")
                            Case "21"
                                w_JB1136 += dr("J304103")
                            Case "19"
                                w_JB1137 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1135 += dr("J304104")
                            Case "21"
                                w_JB1136 += dr("J304104")
                            Case "19"
                                w_JB1137 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1135 += dr("J304105")
                            Case "21"
                                w_JB1136 += dr("J304105")
                            Case "19"
                                w_JB1137 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1135 += dr("J304106")
                            Case "21"
                                w_JB1136 += dr("J304106")
                            Case "19"
                                w_JB1137 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1135 += dr("J304107")
                            Case "21"
                                w_JB1136 += dr("J304107")
                            Case "19"
                                w_JB1137 += dr("J304107")
                        End Select
                        ' With the row above and a J3215 of 25, w_JB1139 is 25 while w_JB1131
                        ' stays 860, since the J3215 sum is kept apart from the subtotal.
                        w_JB1139 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 15 fill the block based at 1141.
                    If dr("J0020") = 3 And dr("J0019") = 15 Then
                        w_JB1142 += dr("J3021")
                        w_JB1143 += dr("J3031")

                        ' Slot 1 of block twelve; its code accumulators are w_JB1145 to w_JB1147,
                        ' written as JB1145 to JB1147 in JB050012.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1145 += dr("J304101")
                            Case "21"
                                w_JB1146 += dr("J304101")
                            Case "19"
                                w_JB1147 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1145 += dr("J304102")
                            Case "21"
                                w_JB1146 += dr("J304102")
                            Case "19"
                                w_JB1147 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1145 += dr("J304103")
                            Case "21"
                                w_JB1146 += dr("J304103")
                            Case "19"
                                w_JB1147 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1145 += dr("J304104")
                            Case "21"
                                w_JB1146 += dr("J304104")
                            Case "19"
                                w_JB1147 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1145 += dr("J304105")
                            Case "21"
                                w_JB1146 += dr("J304105")
                            Case "19"
                                w_JB1147 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1145 += dr("J304106")
                            Case "21"
                                w_JB1146 += dr("J304106")
                            Case "19"
                                w_JB1147 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1145 += dr("J304107")
                            Case "21"
                                w_JB1146 += dr("J304107")
                            Case "19"
                                w_JB1147 += dr("J304107")
                        End Select
                        w_JB1149 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 18 fill the block based at 1151.
                    If dr("J0020") = 3 And dr("J0019") = 18 Then
                        ' J0019 = 18 is tested only together with J0020 = 3; a row with J0019 = 18
                        ' and J0020 of 1 or 2 matches no block and adds nothing.
                        w_JB1152 += dr("J3021")
                        w_JB1153 += dr("J3031")

                        ' Seven Select Case statements run per matching row, one per slot, so each
                        ' row is checked against the three codes up to seven times.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1155 += dr("J304101")
                            Case "21"
                                w_JB1156 += dr("J304101")
                            Case "19"
                                w_JB1157 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1155 += dr("J304102")
                            Case "21"
                                w_JB1156 += dr("J304102")
                            Case "19"
                                w_JB1157 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1155 += dr("J304103")
                            Case "21"
                                w_JB1156 += dr("J304103")
                            Case "19"
                                w_JB1157 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1155 += dr("J304104")
                            Case "21"
                                w_JB1156 += dr("J304104")
                            Case "19"
                                w_JB1157 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1155 += dr("J304105")
                            Case "21"
                                w_JB1156 += dr("J304105")
                            Case "19"
                                w_JB1157 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1155 += dr("J304106")
                            Case "21"
                                w_JB1156 += dr("J304106")
                            Case "19"
                                w_JB1157 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1155 += dr("J304107")
                            Case "21"
                                w_JB1156 += dr("J304107")
                            Case "19"
                                w_JB1157 += dr("J304107")
                        End Select
                        w_JB1159 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 20 fill the block based at 1161.
                    If dr("J0020") = 3 And dr("J0019") = 20 Then
                        ' J0019 = 20 fills block fourteen; rows of this pair touch w_JB1162 to
                        ' w_JB1169 only.
                        w_JB1162 += dr("J3021")
                        w_JB1163 += dr("J3031")

                        ' Slot 1 of block fourteen; a code outside the three Case texts, such as
                        ' 22, adds nothing.
                        Select Case dr("J300401")
                            Case "23"
                                w_JB1165 += dr("J304101")
                            Case "21"
                                w_JB1166 += dr("J304101")
                            Case "19"
                                w_JB1167 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1165 += dr("J304102")
                            Case "21"
                                w_JB1166 += dr("J304102")
                            Case "19"
                                w_JB1167 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1165 += dr("J304103")
                            Case "21"
                                w_JB1166 += dr("J304103")
                            Case "19"
                                w_JB1167 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1165 += dr("J304104")
                            Case "21"
                                w_JB1166 += dr("J304104")
                            Case "19"
                                w_JB1167 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1165 += dr("J304105")
                            Case "21"
                                w_JB1166 += dr("J304105")
                            Case "19"
                                w_JB1167 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1165 += dr("J304106")
                            Case "21"
                                w_JB1166 += dr("J304106")
                            Case "19"
                                w_JB1167 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1165 += dr("J304107")
                            Case "21"
                                w_JB1166 += dr("J304107")
                            Case "19"
                                w_JB1167 += dr("J304107")
                        End Select
                        w_JB1169 += dr("J3215")
                    End If

                    ' J0020 = 3 and J0019 = 23 fill the block based at 1171, the last of the
                    ' fifteen.
                    If dr("J0020") = 3 And dr("J0019") = 23 Then
                        ' This pair's J0019 of 23 is unrelated to the slot code "23": the If tests
                        ' J0019 and the Cases test the slot codes, so rows here can feed any of
                        ' w_JB1175, w_JB1176 and w_JB1177.
                        w_JB1172 += dr("J3021")
                        w_JB1173 += dr("J3031")

                        Select Case dr("J300401")
                            Case "23"
                                w_JB1175 += dr("J304101")
                            Case "21"
                                w_JB1176 += dr("J304101")
                            Case "19"
                                w_JB1177 += dr("J304101")
                        End Select
                        Select Case dr("J300402")
                            Case "23"
                                w_JB1175 += dr("J304102")
                            Case "21"
                                w_JB1176 += dr("J304102")
                            Case "19"
                                w_JB1177 += dr("J304102")
                        End Select
                        Select Case dr("J300403")
                            Case "23"
                                w_JB1175 += dr("J304103")
                            Case "21"
                                w_JB1176 += dr("J304103")
                            Case "19"
                                w_JB1177 += dr("J304103")
                        End Select
                        Select Case dr("J300404")
                            Case "23"
                                w_JB1175 += dr("J304104")
                            Case "21"
                                w_JB1176 += dr("J304104")
                            Case "19"
                                w_JB1177 += dr("J304104")
                        End Select
                        Select Case dr("J300405")
                            Case "23"
                                w_JB1175 += dr("J304105")
                            Case "21"
                                w_JB1176 += dr("J304105")
                            Case "19"
                                w_JB1177 += dr("J304105")
                        End Select
                        Select Case dr("J300406")
                            Case "23"
                                w_JB1175 += dr("J304106")
                            Case "21"
                                w_JB1176 += dr("J304106")
                            Case "19"
                                w_JB1177 += dr("J304106")
                        End Select
                        Select Case dr("J300407")
                            Case "23"
                                w_JB1175 += dr("J304107")
                            Case "21"
                                w_JB1176 += dr("J304107")
                            Case "19"
                                w_JB1177 += dr("J304107")
                        End Select
                        ' Last statement of the routing. The loop then reads the next row, and
                        ' once Read returns False control moves on to the subtotal lines.
                        w_JB1179 += dr("J3215")
                    End If

                Loop
                '合算を今回追加分に足しこみ
                '①事業活動収入計
                w_JB1031 = w_JB1032 + w_JB1033 + w_JB1035 + w_JB1036 + w_JB1037 + w_JB1038 + w_JB1040
                '②事業活動収入計
                w_JB1041 = w_JB1042 + w_JB1043 + w_JB1045 + w_JB1046 + w_JB1047 + w_JB1048 + w_JB1050
                '③事業活動収入計
                w_JB1051 = w_JB1052 + w_JB1053 + w_JB1055 + w_JB1056 + w_JB1057 + w_JB1058 + w_JB1060
                '④事業活動収入計
                w_JB1061 = w_JB1062 + w_JB1063 + w_JB1065 + w_JB1066 + w_JB1067 + w_JB1068 + w_JB1070
                '⑤事業活動収入計
                w_JB1071 = w_JB1072 + w_JB1073 + w_JB1075 + w_JB1076 + w_JB1077 + w_JB1078 + w_JB1080
                '⑥事業活動収入計
                w_JB1081 = w_JB1082 + w_JB1083 + w_JB1085 + w_JB1086 + w_JB1087 + w_JB1088 + w_JB1090
                '⑦事業活動収入計
                w_JB1091 = w_JB1092 + w_JB1093 + w_JB1095 + w_JB1096 + w_JB1097 + w_JB1098 + w_JB1100
                '⑧事業活動収入計
                w_JB1101 = w_JB1102 + w_JB1103 + w_JB1105 + w_JB1106 + w_JB1107 + w_JB1108 + w_JB1110
                '⑨事業活動収入計
                w_JB1111 = w_JB1112 + w_JB1113 + w_JB1115 + w_JB1116 + w_JB1117 + w_JB1118 + w_JB1120
                '⑩事業活動収入計
                w_JB1121 = w_JB1122 + w_JB1123 + w_JB1125 + w_JB1126 + w_JB1127 + w_JB1128 + w_JB1130
                '⑪事業活動収入計
                w_JB1131 = w_JB1132 + w_JB1133 + w_JB1135 + w_JB1136 + w_JB1137 + w_JB1138 + w_JB1140
                '⑫事業活動収入計
                w_JB1141 = w_JB1142 + w_JB1143 + w_JB1145 + w_JB1146 + w_JB1147 + w_JB1148 + w_JB1150
                '⑬事業活動収入計
                w_JB1151 = w_JB1152 + w_JB1153 + w_JB1155 + w_JB1156 + w_JB1157 + w_JB1158 + w_JB1160
                '⑭事業活動収入計
                w_JB1161 = w_JB1162 + w_JB1163 + w_JB1165 + w_JB1166 + w_JB1167 + w_JB1168 + w_JB1170
                '⑮事業活動収入計
                w_JB1171 = w_JB1172 + w_JB1173 + w_JB1175 + w_JB1176 + w_JB1177 + w_JB1178 + w_JB1180

                ' Each grand total adds the same offset from all fifteen blocks, stepping by ten.
                ' For example, w_JB1282 = w_JB1032 + w_JB1042 + ... + w_JB1172. The subtotal lines
                ' just above add offsets 1, 2, 4, 5, 6, 7 and 9 of their own block. So a block
                ' with a J3021 sum of 1,000, a J3031 sum of 200 and coded sums of 300, 40 and 5
                ' gets a subtotal of 1,545. It follows that w_JB1281 always equals w_JB1282 +
                ' w_JB1283 + w_JB1285 + w_JB1286 + w_JB1287 + w_JB1288 + w_JB1290. If a subtotal's
                ' parts change, this line and those sums have to change together.
                w_JB1281 = w_JB1031 + w_JB1041 + w_JB1051 + w_JB1061 + w_JB1071 + w_JB1081 + w_JB1091 + w_JB1101 + w_JB1111 + w_JB1121 + w_JB1131 + w_JB1141 + w_JB1151 + w_JB1161 + w_JB1171
                ' With 1,000 of J3021 in block one, 400 in block nine and nothing elsewhere,
                ' w_JB1282 is 1,400, written as JB1282 to JB050012 even though the 1,000 came from
                ' a block stored in JB05001.
                w_JB1282 = w_JB1032 + w_JB1042 + w_JB1052 + w_JB1062 + w_JB1072 + w_JB1082 + w_JB1092 + w_JB1102 + w_JB1112 + w_JB1122 + w_JB1132 + w_JB1142 + w_JB1152 + w_JB1162 + w_JB1172
                ' Same pattern for J3031, stepping from w_JB1033 to w_JB1173 by ten.
                w_JB1283 = w_JB1033 + w_JB1043 + w_JB1053 + w_JB1063 + w_JB1073 + w_JB1083 + w_JB1093 + w_JB1103 + w_JB1113 + w_JB1123 + w_JB1133 + w_JB1143 + w_JB1153 + w_JB1163 + w_JB1173
                ' Every code-23 amount routed by any pair is counted here exactly once, as part of
                ' its block's base + 4 sum.
                w_JB1285 = w_JB1035 + w_JB1045 + w_JB1055 + w_JB1065 + w_JB1075 + w_JB1085 + w_JB1095 + w_JB1105 + w_JB1115 + w_JB1125 + w_JB1135 + w_JB1145 + w_JB1155 + w_JB1165 + w_JB1175
                ' Code-21 amounts from all fifteen blocks, stepping from w_JB1036 to w_JB1176 by
                ' ten.
                w_JB1286 = w_JB1036 + w_JB1046 + w_JB1056 + w_JB1066 + w_JB1076 + w_JB1086 + w_JB1096 + w_JB1106 + w_JB1116 + w_JB1126 + w_JB1136 + w_JB1146 + w_JB1156 + w_JB1166 + w_JB1176
                ' Code-19 amounts from every block; with 5 in block one and 15 in block fifteen
                ' and none elsewhere, w_JB1287 is 20.
                w_JB1287 = w_JB1037 + w_JB1047 + w_JB1057 + w_JB1067 + w_JB1077 + w_JB1087 + w_JB1097 + w_JB1107 + w_JB1117 + w_JB1127 + w_JB1137 + w_JB1147 + w_JB1157 + w_JB1167 + w_JB1177
                w_JB1288 = w_JB1038 + w_JB1048 + w_JB1058 + w_JB1068 + w_JB1078 + w_JB1088 + w_JB1098 + w_JB1108 + w_JB1118 + w_JB1128 + w_JB1138 + w_JB1148 + w_JB1158 + w_JB1168 + w_JB1178
                ' J3215 sums are totalled only here; no subtotal includes them.
                w_JB1289 = w_JB1039 + w_JB1049 + w_JB1059 + w_JB1069 + w_JB1079 + w_JB1089 + w_JB1099 + w_JB1109 + w_JB1119 + w_JB1129 + w_JB1139 + w_JB1149 + w_JB1159 + w_JB1169 + w_JB1179
                w_JB1290 = w_JB1040 + w_JB1050 + w_JB1060 + w_JB1070 + w_JB1080 + w_JB1090 + w_JB1100 + w_JB1110 + w_JB1120 + w_JB1130 + w_JB1140 + w_JB1150 + w_JB1160 + w_JB1170 + w_JB1180

                '更新SQL部
                w_SQL = "Update JB05001 Set"
                ' The first eight blocks, 1031 to 1110, are written to JB05001. Moving a column to
                ' the other table means moving its line into the second Update.
                w_SQL += " JB1031 =" & w_JB1031
                ' Each item is the column name, a space, an equals sign and the value as text. A
                ' negative total such as -250 gives JB1032 =-250, which SQL reads as a negative
                ' number.
                w_SQL += ",JB1032 =" & w_JB1032
                ' The & operator converts each Decimal with the current culture, so when a total
                ' has a fraction the text carries that culture's decimal separator.
                w_SQL += ",JB1033 =" & w_JB1033
                w_SQL += ",JB1035 =" & w_JB1035
                w_SQL += ",JB1036 =" & w_JB1036
                w_SQL += ",JB1037 =" & w_JB1037
                w_SQL += ",JB1038 =" & w_JB1038
                w_SQL += ",JB1039 =" & w_JB1039
                w_SQL += ",JB1040 =" & w_JB1040
                ' Block two's columns follow block one's; the Set list keeps the declaration
                ' order, so a missing column shows up as a gap in the numbers.
                w_SQL += ",JB1041 =" & w_JB1041
                w_SQL += ",JB1042 =" & w_JB1042
                w_SQL += ",JB1043 =" & w_JB1043
                w_SQL += ",JB1045 =" & w_JB1045
                w_SQL += ",JB1046 =" & w_JB1046
                w_SQL += ",JB1047 =" & w_JB1047
                w_SQL += ",JB1048 =" & w_JB1048
                w_SQL += ",JB1049 =" & w_JB1049
                w_SQL += ",JB1050 =" & w_JB1050
                w_SQL += ",JB1051 =" & w_JB1051
                w_SQL += ",JB1052 =" & w_JB1052
                w_SQL += ",JB1053 =" & w_JB1053
                w_SQL += ",JB1055 =" & w_JB1055
                w_SQL += ",JB1056 =" & w_JB1056
                w_SQL += ",JB1057 =" & w_JB1057
                w_SQL += ",JB1058 =" & w_JB1058
                w_SQL += ",JB1059 =" & w_JB1059
                w_SQL += ",JB1060 =" & w_JB1060
                w_SQL += ",JB1061 =" & w_JB1061
                w_SQL += ",JB1062 =" & w_JB1062
                w_SQL += ",JB1063 =" & w_JB1063
                w_SQL += ",JB1065 =" & w_JB1065
                w_SQL += ",JB1066 =" & w_JB1066
                w_SQL += ",JB1067 =" & w_JB1067
                w_SQL += ",JB1068 =" & w_JB1068
                w_SQL += ",JB1069 =" & w_JB1069
                w_SQL += ",JB1070 =" & w_JB1070
                w_SQL += ",JB1071 =" & w_JB1071
                w_SQL += ",JB1072 =" & w_JB1072
                w_SQL += ",JB1073 =" & w_JB1073
                w_SQL += ",JB1075 =" & w_JB1075
                w_SQL += ",JB1076 =" & w_JB1076
                w_SQL += ",JB1077 =" & w_JB1077
                w_SQL += ",JB1078 =" & w_JB1078
                w_SQL += ",JB1079 =" & w_JB1079
                w_SQL += ",JB1080 =" & w_JB1080
                w_SQL += ",JB1081 =" & w_JB1081
                w_SQL += ",JB1082 =" & w_JB1082
                w_SQL += ",JB1083 =" & w_JB1083
                w_SQL += ",JB1085 =" & w_JB1085
                w_SQL += ",JB1086 =" & w_JB1086
                w_SQL += ",JB1087 =" & w_JB1087
                w_SQL += ",JB1088 =" & w_JB1088
                w_SQL += ",JB1089 =" & w_JB1089
                w_SQL += ",JB1090 =" & w_JB1090
                w_SQL += ",JB1091 =" & w_JB1091
                w_SQL += ",JB1092 =" & w_JB1092
                w_SQL += ",JB1093 =" & w_JB1093
                w_SQL += ",JB1095 =" & w_JB1095
                w_SQL += ",JB1096 =" & w_JB1096
                w_SQL += ",JB1097 =" & w_JB1097
                w_SQL += ",JB1098 =" & w_JB1098
                w_SQL += ",JB1099 =" & w_JB1099
                w_SQL += ",JB1100 =" & w_JB1100
                w_SQL += ",JB1101 =" & w_JB1101
                w_SQL += ",JB1102 =" & w_JB1102
                w_SQL += ",JB1103 =" & w_JB1103
                w_SQL += ",JB1105 =" & w_JB1105
                w_SQL += ",JB1106 =" & w_JB1106
                w_SQL += ",JB1107 =" & w_JB1107
                w_SQL += ",JB1108 =" & w_JB1108
                w_SQL += ",JB1109 =" & w_JB1109
                ' Last Set item of JB05001; no comma follows because the Where clause comes next
                ' with a leading space.
                w_SQL += ",JB1110 =" & w_JB1110
                ' Both Updates select by the same CHKKEY. This routine does not check how many
                ' rows either one changed, so a missing key row leaves the return value True.
                w_SQL += " Where CHKKEY ='" & gchkkey & "'"
                ' The semicolon joins the two Updates into one string, sent to the database in a
                ' single ExecuteSql call.
                w_SQL += ";"
                ' JB050012 takes blocks nine to fifteen, 1111 to 1180, and the grand totals 1281
                ' to 1290.
                w_SQL += "Update JB050012 Set"
                ' The first Set item starts with a space and the rest with a comma. Moving columns
                ' between the two Updates must leave each list with exactly one item without a
                ' comma, at its start.
                w_SQL += " JB1111 =" & w_JB1111
                w_SQL += ",JB1112 =" & w_JB1112
                w_SQL += ",JB1113 =" & w_JB1113
                w_SQL += ",JB1115 =" & w_JB1115
                w_SQL += ",JB1116 =" & w_JB1116
                w_SQL += ",JB1117 =" & w_JB1117
                w_SQL += ",JB1118 =" & w_JB1118
                w_SQL += ",JB1119 =" & w_JB1119
                w_SQL += ",JB1120 =" & w_JB1120
                ' Block ten's columns; as in every block of this list, the subtotal JB1121 comes
                ' before the offsets it sums.
                w_SQL += ",JB1121 =" & w_JB1121
                w_SQL += ",JB1122 =" & w_JB1122
                w_SQL += ",JB1123 =" & w_JB1123
                w_SQL += ",JB1125 =" & w_JB1125
                w_SQL += ",JB1126 =" & w_JB1126
                w_SQL += ",JB1127 =" & w_JB1127
                w_SQL += ",JB1128 =" & w_JB1128
                w_SQL += ",JB1129 =" & w_JB1129
                w_SQL += ",JB1130 =" & w_JB1130
                w_SQL += ",JB1131 =" & w_JB1131
                w_SQL += ",JB1132 =" & w_JB1132
                w_SQL += ",JB1133 =" & w_JB1133
                w_SQL += ",JB1135 =" & w_JB1135
                w_SQL += ",JB1136 =" & w_JB1136
                w_SQL += ",JB1137 =" & w_JB1137
                w_SQL += ",JB1138 =" & w_JB1138
                w_SQL += ",JB1139 =" & w_JB1139
                w_SQL += ",JB1140 =" & w_JB1140
                w_SQL += ",JB1141 =" & w_JB1141
                w_SQL += ",JB1142 =" & w_JB1142
                w_SQL += ",JB1143 =" & w_JB1143
                w_SQL += ",JB1145 =" & w_JB1145
                w_SQL += ",JB1146 =" & w_JB1146
                w_SQL += ",JB1147 =" & w_JB1147
                w_SQL += ",JB1148 =" & w_JB1148
                w_SQL += ",JB1149 =" & w_JB1149
                w_SQL += ",JB1150 =" & w_JB1150
                w_SQL += ",JB1151 =" & w_JB1151
                w_SQL += ",JB1152 =" & w_JB1152
                w_SQL += ",JB1153 =" & w_JB1153
                w_SQL += ",JB1155 =" & w_JB1155
                w_SQL += ",JB1156 =" & w_JB1156
                w_SQL += ",JB1157 =" & w_JB1157
                w_SQL += ",JB1158 =" & w_JB1158
                w_SQL += ",JB1159 =" & w_JB1159
                w_SQL += ",JB1160 =" & w_JB1160
                w_SQL += ",JB1161 =" & w_JB1161
                w_SQL += ",JB1162 =" & w_JB1162
                w_SQL += ",JB1163 =" & w_JB1163
                w_SQL += ",JB1165 =" & w_JB1165
                w_SQL += ",JB1166 =" & w_JB1166
                w_SQL += ",JB1167 =" & w_JB1167
                w_SQL += ",JB1168 =" & w_JB1168
                w_SQL += ",JB1169 =" & w_JB1169
                w_SQL += ",JB1170 =" & w_JB1170
                w_SQL += ",JB1171 =" & w_JB1171
                w_SQL += ",JB1172 =" & w_JB1172
                w_SQL += ",JB1173 =" & w_JB1173
                w_SQL += ",JB1175 =" & w_JB1175
                w_SQL += ",JB1176 =" & w_JB1176
                w_SQL += ",JB1177 =" & w_JB1177
                w_SQL += ",JB1178 =" & w_JB1178
                w_SQL += ",JB1179 =" & w_JB1179
                ' Block fifteen ends here, and the grand totals follow in the same Set list.
                w_SQL += ",JB1180 =" & w_JB1180
                ' Grand totals are stored only in JB050012, yet half of what they add is written
                ' to JB05001. The two tables agree only when both Updates in this string have run.
                w_SQL += ",JB1281 =" & w_JB1281
                ' JB1282 to JB1290 repeat the 1281 + offset layout; there is no JB1284, matching
                ' the absent w_JB1284.
                w_SQL += ",JB1282 =" & w_JB1282
                w_SQL += ",JB1283 =" & w_JB1283
                w_SQL += ",JB1285 =" & w_JB1285
                w_SQL += ",JB1286 =" & w_JB1286
                w_SQL += ",JB1287 =" & w_JB1287
                w_SQL += ",JB1288 =" & w_JB1288
                w_SQL += ",JB1289 =" & w_JB1289
                w_SQL += ",JB1290 =" & w_JB1290
                ' Same quoted gchkkey as the first Where, so the two statements address the same
                ' key in their own tables.
                w_SQL += " Where CHKKEY ='" & gchkkey & "'"
                ' Ends the second statement; the string now holds exactly two Updates, each closed
                ' by a semicolon.
                w_SQL += ";"

                '更新
                db.ExecuteSql(w_SQL)

            End If
            ' This line is reached only when nothing threw, with or without rows. Whenever the
            ' method returns, it returns True.
            rtn = True
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original as the inner exception.
            ' Both Updates come after the loop, so a failure while reading or summing leaves both
            ' tables untouched.
            Throw New Exception("JB52集D " & ex.Message, ex)

        Finally
            ' The reader stays open until here, which is after the Update has run. It is also
            ' disposed when the query or the loop throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' When this line runs, the Finally has already disposed the reader.
        Return rtn
    End Function
    '2017/08/31 Add End
End Class
