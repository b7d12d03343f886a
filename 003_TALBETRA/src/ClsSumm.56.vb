' JBC11集3 sums the JISNC11 rows for the NENDO in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and writes
' the result as one JBNC11 row keyed HCD 0 and DIV 03. Only rows with HCD 001 to 887 count, and
' only where the matching 報告マスタ entry has J_ADD = 1. Each summed block is copied out along with a
' derived column and a per-group total, and the group-1 JB1061 to JB1066 block also adds values
' that Refer2 fetches from JBNC11A under the same key. All SQL goes through the shared db object:
' a read via ExecuteSql2, then a delete and an insert via ExecuteSql, in that order, so the new
' row replaces any earlier one. With no qualifying rows only the delete runs, and any error is
' rethrown with the method name in front, so a normal return is always True.
Imports System
Imports System.Data.OleDb
Imports System.Data.Odbc

Imports System.Web

Partial Public Class ClsSumm
    '***************************************************************************************************
    '*(例)　人員給与表(JBC11)　推計                                                        2012.10.04 *
    '*　　 　ＪＢＣ１１集計３　　　　　　　　 　　　　　　　　　　　　　　　　　　                 *
    '***************************************************************************************************
    Public Function JBC11集3() As Boolean
        '//==========================================================================日経連データ[集計3] 人員数
        Dim odRead As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strSQL2 As String
        Dim strSQL3 As String
        ' DIV is spliced into every statement unquoted, so the database reads 03 as the number 3;
        ' the delete, the Refer2 criteria and the insert all take it from here, which is what lets
        ' the delete hit exactly the row the insert writes.
        Dim strDIV As String = "03"
        ' Used only in the Refer2 criteria; the delete writes its own literal 000 and the insert
        ' writes 0, and all three read as HCD zero once the database takes them as unquoted
        ' numbers.
        Dim strHCD As String = "000"
        Dim JBC11_DATE As String
        Dim rtnCode As Boolean = False

        ' CHKKEY value: gﾈﾝﾄﾞ formatted with "yyyy", then six zeros, then the TCD padded by "d2"
        ' to at least two digits (7 gives 07, 13 stays 13), then 00003; for TCD 7 everything after
        ' the formatted part is 0000000700003.
        JBC11_DATE = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"

        ' Built here but run only later, just before the insert; its key (NENDO, TCD, HCD 000, DIV
        ' 03) is the same one the insert writes, so a second run replaces the summary row instead
        ' of adding another.
        strSQL3 = "delete from JBNC11"
        strSQL3 += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " and hcd = 000 and div = " & strDIV & ";"

        ' データ取得
        strSQL = "select "
        ' NENDO and TCD come back from the grouped result, and the insert and every Refer2
        ' criterion use these returned values rather than the globals.
        strSQL += " NENDO as tb1_NENDO "
        strSQL += ",TCD   as tb1_TCD "
        ' Each J column is summed over the qualifying rows and aliased tb1_ plus its name; the
        ' reads below look each sum up by that alias, so renaming one side alone makes Item throw
        ' on the missing name.
        strSQL += ",sum(J1011) as tb1_J1011"
        strSQL += ",sum(J1012) as tb1_J1012"
        strSQL += ",sum(J1016) as tb1_J1016"
        strSQL += ",sum(J1021) as tb1_J1021"
        strSQL += ",sum(J1022) as tb1_J1022"
        strSQL += ",sum(J1026) as tb1_J1026"
        ' Every group reads x011, x012 and x016 triples and a x032/x036 pair; no x031 column is
        ' summed, which is why the derived 03x value further down starts from zero.
        strSQL += ",sum(J1032) as tb1_J1032"
        strSQL += ",sum(J1036) as tb1_J1036"
        strSQL += ",sum(J1041) as tb1_J1041"
        strSQL += ",sum(J1042) as tb1_J1042"
        strSQL += ",sum(J1046) as tb1_J1046"
        strSQL += ",sum(J1051) as tb1_J1051"
        strSQL += ",sum(J1052) as tb1_J1052"
        strSQL += ",sum(J1056) as tb1_J1056"
        strSQL += ",sum(J1081) as tb1_J1081"
        strSQL += ",sum(J1082) as tb1_J1082"
        strSQL += ",sum(J1086) as tb1_J1086"
        strSQL += ",sum(J2011) as tb1_J2011"
        strSQL += ",sum(J2012) as tb1_J2012"
        strSQL += ",sum(J2016) as tb1_J2016"
        strSQL += ",sum(J2021) as tb1_J2021"
        strSQL += ",sum(J2022) as tb1_J2022"
        strSQL += ",sum(J2026) as tb1_J2026"
        strSQL += ",sum(J2032) as tb1_J2032"
        strSQL += ",sum(J2036) as tb1_J2036"
        ' From group 2 on, the x061 to x066 sums are read directly, whereas group 1 reads two
        ' separate blocks, 104x and 105x, and builds its 106x output from them plus JBNC11A.
        strSQL += ",sum(J2061) as tb1_J2061"
        strSQL += ",sum(J2062) as tb1_J2062"
        strSQL += ",sum(J2066) as tb1_J2066"
        strSQL += ",sum(J2081) as tb1_J2081"
        strSQL += ",sum(J2082) as tb1_J2082"
        strSQL += ",sum(J2086) as tb1_J2086"
        strSQL += ",sum(J3011) as tb1_J3011"
        strSQL += ",sum(J3012) as tb1_J3012"
        strSQL += ",sum(J3016) as tb1_J3016"
        strSQL += ",sum(J3021) as tb1_J3021"
        strSQL += ",sum(J3022) as tb1_J3022"
        strSQL += ",sum(J3026) as tb1_J3026"
        strSQL += ",sum(J3032) as tb1_J3032"
        strSQL += ",sum(J3036) as tb1_J3036"
        strSQL += ",sum(J3061) as tb1_J3061"
        strSQL += ",sum(J3062) as tb1_J3062"
        strSQL += ",sum(J3066) as tb1_J3066"
        strSQL += ",sum(J3081) as tb1_J3081"
        strSQL += ",sum(J3082) as tb1_J3082"
        strSQL += ",sum(J3086) as tb1_J3086"
        strSQL += ",sum(J4011) as tb1_J4011"
        strSQL += ",sum(J4012) as tb1_J4012"
        strSQL += ",sum(J4016) as tb1_J4016"
        strSQL += ",sum(J4021) as tb1_J4021"
        strSQL += ",sum(J4022) as tb1_J4022"
        strSQL += ",sum(J4026) as tb1_J4026"
        strSQL += ",sum(J4032) as tb1_J4032"
        strSQL += ",sum(J4036) as tb1_J4036"
        strSQL += ",sum(J4061) as tb1_J4061"
        strSQL += ",sum(J4062) as tb1_J4062"
        strSQL += ",sum(J4066) as tb1_J4066"
        strSQL += ",sum(J4081) as tb1_J4081"
        strSQL += ",sum(J4082) as tb1_J4082"
        strSQL += ",sum(J4086) as tb1_J4086"
        strSQL += ",sum(J5011) as tb1_J5011"
        strSQL += ",sum(J5012) as tb1_J5012"
        strSQL += ",sum(J5016) as tb1_J5016"
        strSQL += ",sum(J5021) as tb1_J5021"
        strSQL += ",sum(J5022) as tb1_J5022"
        strSQL += ",sum(J5026) as tb1_J5026"
        strSQL += ",sum(J5032) as tb1_J5032"
        strSQL += ",sum(J5036) as tb1_J5036"
        strSQL += ",sum(J5061) as tb1_J5061"
        strSQL += ",sum(J5062) as tb1_J5062"
        strSQL += ",sum(J5066) as tb1_J5066"
        strSQL += ",sum(J5081) as tb1_J5081"
        strSQL += ",sum(J5082) as tb1_J5082"
        strSQL += ",sum(J5086) as tb1_J5086"
        ' Both ends of the HCD range are inclusive. The scalar subquery keeps a row only when its
        ' 報告マスタ entry for the same TCD and HCD has J_ADD = 1; an HCD with no entry yields NULL and
        ' is dropped. Since NENDO and TCD are fixed by the filter, grouping by them gives at most
        ' one row.
        strSQL += " from JISNC11 as tb1"
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                  " and  tb1.HCD between 001 and 887" &
                  "  and   (select J_ADD from 報告マスタ where" &
                  "  TCD = tb1.TCD" &
                  "  and  HCD = tb1.HCD" &
                  ")  = 1" &
                  " group by nendo, tcd;"

        Try
            ' The delete runs after the sums have been read, just before the insert, and also
            ' when no company rows are found: with no matching returns, the old summary row is
            ' removed and none is written. A failure while reading the sums leaves it in place.
            odRead = db.ExecuteSql2(strSQL)

            ' A grouped query with no input rows returns no groups, so HasRows is False when
            ' nothing passes the filter; otherwise the single row is read once, as the grouping
            ' allows no second row.
            If odRead.HasRows = True Then
                odRead.Read()

                ' 計算
                ' 人員
                ' 男
                Dim JBC11_1011 As Decimal = odRead.Item("tb1_J1011")                   '	高校卒
                Dim JBC11_1012 As Decimal = odRead.Item("tb1_J1012")                   ' 	高校卒以外
                Dim JBC11_1016 As Decimal = odRead.Item("tb1_J1016")                   '	計

                Dim JBC11_1021 As Decimal = odRead.Item("tb1_J1021")                   '	高校卒
                Dim JBC11_1022 As Decimal = odRead.Item("tb1_J1022")                   ' 	高校卒以外
                Dim JBC11_1026 As Decimal = odRead.Item("tb1_J1026")                   '	計

                Dim JBC11_1032 As Decimal = odRead.Item("tb1_J1032")                   '	高校卒以外
                Dim JBC11_1036 As Decimal = odRead.Item("tb1_J1036")

                Dim JBC11_1041 As Decimal = odRead.Item("tb1_J1041")                   '    30未満
                Dim JBC11_1042 As Decimal = odRead.Item("tb1_J1042")                   '    30～39歳
                Dim JBC11_1046 As Decimal = odRead.Item("tb1_J1046")                   '    計

                Dim JBC11_1051 As Decimal = odRead.Item("tb1_J1051")                   '    30未満
                Dim JBC11_1052 As Decimal = odRead.Item("tb1_J1052")                   '    30～39歳
                Dim JBC11_1056 As Decimal = odRead.Item("tb1_J1056")                   '    計

                Dim JBC11_1081 As Decimal = odRead.Item("tb1_J1081")                   '    40歳～
                Dim JBC11_1082 As Decimal = odRead.Item("tb1_J1082")                   '    40歳～
                Dim JBC11_1086 As Decimal = odRead.Item("tb1_J1086")                   '    40歳～


                ' 女
                Dim JBC11_2011 As Decimal = odRead.Item("tb1_J2011")                   '	高校卒
                Dim JBC11_2012 As Decimal = odRead.Item("tb1_J2012")                   ' 	高校卒以外
                Dim JBC11_2016 As Decimal = odRead.Item("tb1_J2016")                   '	計

                Dim JBC11_2021 As Decimal = odRead.Item("tb1_J2021")                   '	高校卒
                Dim JBC11_2022 As Decimal = odRead.Item("tb1_J2022")                   ' 	高校卒以外
                Dim JBC11_2026 As Decimal = odRead.Item("tb1_J2026")                   '	計

                Dim JBC11_2032 As Decimal = odRead.Item("tb1_J2032")                   '	高校卒以外
                Dim JBC11_2036 As Decimal = odRead.Item("tb1_J2036")

                Dim JBC11_2061 As Decimal = odRead.Item("tb1_J2061")                   '    30未満
                Dim JBC11_2062 As Decimal = odRead.Item("tb1_J2062")                   '    30～39歳
                Dim JBC11_2066 As Decimal = odRead.Item("tb1_J2066")                   '    計

                Dim JBC11_2081 As Decimal = odRead.Item("tb1_J2081")                   '    40歳～
                Dim JBC11_2082 As Decimal = odRead.Item("tb1_J2082")                   '    40歳～
                Dim JBC11_2086 As Decimal = odRead.Item("tb1_J2086")                   '    40歳～

                ' 人員
                ' 男
                Dim JBC11_3011 As Decimal = odRead.Item("tb1_J3011")
                Dim JBC11_3012 As Decimal = odRead.Item("tb1_J3012")
                Dim JBC11_3016 As Decimal = odRead.Item("tb1_J3016")

                Dim JBC11_3021 As Decimal = odRead.Item("tb1_J3021")                   '	高校卒
                Dim JBC11_3022 As Decimal = odRead.Item("tb1_J3022")                   ' 	高校卒以外
                Dim JBC11_3026 As Decimal = odRead.Item("tb1_J3026")                   '	計

                Dim JBC11_3032 As Decimal = odRead.Item("tb1_J3032")                   '	高校卒以外
                Dim JBC11_3036 As Decimal = odRead.Item("tb1_J3036")

                Dim JBC11_3061 As Decimal = odRead.Item("tb1_J3061")                   '    30未満
                Dim JBC11_3062 As Decimal = odRead.Item("tb1_J3062")                   '    30～39歳
                Dim JBC11_3066 As Decimal = odRead.Item("tb1_J3066")                   '    計

                Dim JBC11_3081 As Decimal = odRead.Item("tb1_J3081")                   '    40歳～
                Dim JBC11_3082 As Decimal = odRead.Item("tb1_J3082")                   '    40歳～
                Dim JBC11_3086 As Decimal = odRead.Item("tb1_J3086")                   '    40歳～


                ' 女
                Dim JBC11_4011 As Decimal = odRead.Item("tb1_J4011")                   '	高校卒
                Dim JBC11_4012 As Decimal = odRead.Item("tb1_J4012")                   ' 	高校卒以外
                Dim JBC11_4016 As Decimal = odRead.Item("tb1_J4016")                   '	計

                Dim JBC11_4021 As Decimal = odRead.Item("tb1_J4021")                   '	高校卒
                Dim JBC11_4022 As Decimal = odRead.Item("tb1_J4022")                   ' 	高校卒以外
                Dim JBC11_4026 As Decimal = odRead.Item("tb1_J4026")                   '	計

                Dim JBC11_4032 As Decimal = odRead.Item("tb1_J4032")                   '	高校卒以外
                Dim JBC11_4036 As Decimal = odRead.Item("tb1_J4036")

                Dim JBC11_4061 As Decimal = odRead.Item("tb1_J4061")                   '    30未満
                Dim JBC11_4062 As Decimal = odRead.Item("tb1_J4062")                   '    30～39歳
                Dim JBC11_4066 As Decimal = odRead.Item("tb1_J4066")                   '    計

                Dim JBC11_4081 As Decimal = odRead.Item("tb1_J4081")                   '    40歳～
                Dim JBC11_4082 As Decimal = odRead.Item("tb1_J4082")                   '    40歳～
                Dim JBC11_4086 As Decimal = odRead.Item("tb1_J4086")                   '    40歳～

                ' 人員
                ' 男
                Dim JBC11_5011 As Decimal = odRead.Item("tb1_J5011")                   '	高校卒
                Dim JBC11_5012 As Decimal = odRead.Item("tb1_J5012")                   ' 	高校卒以外
                Dim JBC11_5016 As Decimal = odRead.Item("tb1_J5016")                   '	計

                Dim JBC11_5021 As Decimal = odRead.Item("tb1_J5021")                   '	高校卒
                Dim JBC11_5022 As Decimal = odRead.Item("tb1_J5022")                   ' 	高校卒以外
                Dim JBC11_5026 As Decimal = odRead.Item("tb1_J5026")                   '	計

                Dim JBC11_5032 As Decimal = odRead.Item("tb1_J5032")                   '	高校卒以外
                Dim JBC11_5036 As Decimal = odRead.Item("tb1_J5036")

                Dim JBC11_5061 As Decimal = odRead.Item("tb1_J5061")                   '    30未満
                Dim JBC11_5062 As Decimal = odRead.Item("tb1_J5062")                   '    30～39歳
                Dim JBC11_5066 As Decimal = odRead.Item("tb1_J5066")                   '    計

                Dim JBC11_5081 As Decimal = odRead.Item("tb1_J5081")                   '    40歳～
                Dim JBC11_5082 As Decimal = odRead.Item("tb1_J5082")                   '    40歳～
                Dim JBC11_5086 As Decimal = odRead.Item("tb1_J5086")                   '    40歳～


                ' 計算
                Dim is1101 As Decimal = JBC11_1011 - JBC11_1012 - JBC11_1016
                ' With no J1031 sum the derivation starts from 0: J1032 = 4 and J1036 = 10 give 0
                ' - 4 - 10 = -14, the value also written to JB1033.
                Dim is1111 As Decimal = 0 - JBC11_1032 - JBC11_1036
                ' is1121 and is1131 are the group-1 104x and 105x derivations; they feed only
                ' is1113x and so reach the output only through JB1063 and JB1093.
                Dim is1121 As Decimal = JBC11_1041 - JBC11_1042 - JBC11_1046
                Dim is1131 As Decimal = JBC11_1051 - JBC11_1052 - JBC11_1056
                ' Adds the J1041 and J1051 sums to what Refer2 returns when given JBNC11A, the
                ' expression JB1101+JB1111+JB1121+JB1131 and criteria for the same NENDO and TCD
                ' with HCD 000 and DIV 03; the result goes into the JB1091 total.
                Dim is1101x As Decimal = JBC11_1041 + JBC11_1051 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                ' is1112, is1113x and is1116x follow the same pattern for the second, derived and
                ' total columns, feeding JB1092, JB1093 and JB1096; is1113x starts from the
                ' derived is1121 + is1131 rather than raw sums.
                Dim is1112 As Decimal = JBC11_1042 + JBC11_1052 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                Dim is1113x As Decimal = is1121 + is1131 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                Dim is1116x As Decimal = JBC11_1046 + JBC11_1056 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")

                ' The group-1 108x derivation, used only inside the JB1093 total.
                Dim is1086 As Decimal = JBC11_1081 - JBC11_1082 - JBC11_1086

                ' Groups 2 to 5 each get four derivations, from the 01x, 03x, 06x and 08x sums;
                ' the 02x block is not among them, matching the totals, which also leave 02x out.
                Dim is2101 As Decimal = JBC11_2011 - JBC11_2012 - JBC11_2016
                Dim is2111 As Decimal = 0 - JBC11_2032 - JBC11_2036
                Dim is2121 As Decimal = JBC11_2061 - JBC11_2062 - JBC11_2066
                Dim is2131 As Decimal = JBC11_2081 - JBC11_2082 - JBC11_2086

                Dim is3101 As Decimal = JBC11_3011 - JBC11_3012 - JBC11_3016
                Dim is3111 As Decimal = 0 - JBC11_3032 - JBC11_3036
                Dim is3121 As Decimal = JBC11_3061 - JBC11_3062 - JBC11_3066
                Dim is3131 As Decimal = JBC11_3081 - JBC11_3082 - JBC11_3086

                Dim is4101 As Decimal = JBC11_4011 - JBC11_4012 - JBC11_4016
                Dim is4111 As Decimal = 0 - JBC11_4032 - JBC11_4036
                Dim is4121 As Decimal = JBC11_4061 - JBC11_4062 - JBC11_4066
                Dim is4131 As Decimal = JBC11_4081 - JBC11_4082 - JBC11_4086

                Dim is5101 As Decimal = JBC11_5011 - JBC11_5012 - JBC11_5016
                Dim is5111 As Decimal = 0 - JBC11_5032 - JBC11_5036
                Dim is5121 As Decimal = JBC11_5061 - JBC11_5062 - JBC11_5066
                Dim is5131 As Decimal = JBC11_5081 - JBC11_5082 - JBC11_5086


                ' The column list and the value list must stay in the same order and count, 129
                ' each: six key columns, 31 for group 1 and 23 for each of groups 2 to 5. Adding
                ' or moving a column on one side only shifts every later value into the wrong
                ' column.
                strSQL2 = "insert into JBNC11("
                strSQL2 += "  NENDO"
                strSQL2 += " ,TUKI"
                strSQL2 += " ,TCD"
                strSQL2 += " ,HCD"
                strSQL2 += " ,DIV"
                strSQL2 += " ,CHKKEY"

                strSQL2 += " ,JB1011"
                strSQL2 += " ,JB1012"
                strSQL2 += " ,JB1013"
                strSQL2 += " ,JB1016"

                strSQL2 += " ,JB1021"
                strSQL2 += " ,JB1022"
                strSQL2 += " ,JB1023"
                strSQL2 += " ,JB1026"

                ' No x031 column is written in any group, so each 03x block has three columns
                ' instead of four.
                strSQL2 += " ,JB1032"
                strSQL2 += " ,JB1033"
                strSQL2 += " ,JB1036"

                strSQL2 += " ,JB1041"
                strSQL2 += " ,JB1042"
                strSQL2 += " ,JB1043"
                strSQL2 += " ,JB1046"

                strSQL2 += " ,JB1051"
                strSQL2 += " ,JB1052"
                strSQL2 += " ,JB1053"
                strSQL2 += " ,JB1056"

                ' JB1061 to JB1066 have no J106x source; they are filled from the 104x and 105x
                ' sums plus the JBNC11A lookups.
                strSQL2 += " ,JB1061"
                strSQL2 += " ,JB1062"
                strSQL2 += " ,JB1063"
                strSQL2 += " ,JB1066"

                strSQL2 += " ,JB1081"
                strSQL2 += " ,JB1082"
                strSQL2 += " ,JB1083"
                strSQL2 += " ,JB1086"

                ' x091 to x096 hold the per-group totals built at the end of each group's values.
                strSQL2 += " ,JB1091"
                strSQL2 += " ,JB1092"
                strSQL2 += " ,JB1093"
                strSQL2 += " ,JB1096"

                strSQL2 += " ,JB2011"
                strSQL2 += " ,JB2012"
                strSQL2 += " ,JB2013"
                strSQL2 += " ,JB2016"

                strSQL2 += " ,JB2021"
                strSQL2 += " ,JB2022"
                strSQL2 += " ,JB2023"
                strSQL2 += " ,JB2026"

                strSQL2 += " ,JB2032"
                strSQL2 += " ,JB2033"
                strSQL2 += " ,JB2036"

                strSQL2 += " ,JB2061"
                strSQL2 += " ,JB2062"
                strSQL2 += " ,JB2063"
                strSQL2 += " ,JB2066"

                strSQL2 += " ,JB2081"
                strSQL2 += " ,JB2082"
                strSQL2 += " ,JB2083"
                strSQL2 += " ,JB2086"

                strSQL2 += " ,JB2091"
                strSQL2 += " ,JB2092"
                strSQL2 += " ,JB2093"
                strSQL2 += " ,JB2096"

                strSQL2 += " ,JB3011"
                strSQL2 += " ,JB3012"
                strSQL2 += " ,JB3013"
                strSQL2 += " ,JB3016"

                strSQL2 += " ,JB3021"
                strSQL2 += " ,JB3022"
                strSQL2 += " ,JB3023"
                strSQL2 += " ,JB3026"

                strSQL2 += " ,JB3032"
                strSQL2 += " ,JB3033"
                strSQL2 += " ,JB3036"

                strSQL2 += " ,JB3061"
                strSQL2 += " ,JB3062"
                strSQL2 += " ,JB3063"
                strSQL2 += " ,JB3066"

                strSQL2 += " ,JB3081"
                strSQL2 += " ,JB3082"
                strSQL2 += " ,JB3083"
                strSQL2 += " ,JB3086"

                strSQL2 += " ,JB3091"
                strSQL2 += " ,JB3092"
                strSQL2 += " ,JB3093"
                strSQL2 += " ,JB3096"


                strSQL2 += " ,JB4011"
                strSQL2 += " ,JB4012"
                strSQL2 += " ,JB4013"
                strSQL2 += " ,JB4016"

                strSQL2 += " ,JB4021"
                strSQL2 += " ,JB4022"
                strSQL2 += " ,JB4023"
                strSQL2 += " ,JB4026"

                strSQL2 += " ,JB4032"
                strSQL2 += " ,JB4033"
                strSQL2 += " ,JB4036"

                strSQL2 += " ,JB4061"
                strSQL2 += " ,JB4062"
                strSQL2 += " ,JB4063"
                strSQL2 += " ,JB4066"

                strSQL2 += " ,JB4081"
                strSQL2 += " ,JB4082"
                strSQL2 += " ,JB4083"
                strSQL2 += " ,JB4086"

                strSQL2 += " ,JB4091"
                strSQL2 += " ,JB4092"
                strSQL2 += " ,JB4093"
                strSQL2 += " ,JB4096"

                strSQL2 += " ,JB5011"
                strSQL2 += " ,JB5012"
                strSQL2 += " ,JB5013"
                strSQL2 += " ,JB5016"

                strSQL2 += " ,JB5021"
                strSQL2 += " ,JB5022"
                strSQL2 += " ,JB5023"
                strSQL2 += " ,JB5026"

                strSQL2 += " ,JB5032"
                strSQL2 += " ,JB5033"
                strSQL2 += " ,JB5036"

                strSQL2 += " ,JB5061"
                strSQL2 += " ,JB5062"
                strSQL2 += " ,JB5063"
                strSQL2 += " ,JB5066"

                strSQL2 += " ,JB5081"
                strSQL2 += " ,JB5082"
                strSQL2 += " ,JB5083"
                strSQL2 += " ,JB5086"

                strSQL2 += " ,JB5091"
                strSQL2 += " ,JB5092"
                strSQL2 += " ,JB5093"
                strSQL2 += " ,JB5096"

                strSQL2 += ")"

                strSQL2 += " values("
                ' NENDO goes back quoted as it was read, and TUKI is always written as SQL null.
                strSQL2 += " '" & odRead.Item("tb1_NENDO") & "'"
                strSQL2 += ",null"

                strSQL2 += "," & odRead.Item("tb1_TCD")
                ' HCD 0 together with DIV 03 marks this as the summary row that the delete
                ' statement targets.
                strSQL2 += "," & 0
                strSQL2 += "," & strDIV
                ' CHKKEY is the only value quoted besides NENDO; it is the string built before the
                ' queries.
                strSQL2 += ",'" & JBC11_DATE & "'"

                strSQL2 += "," & JBC11_1011
                strSQL2 += "," & JBC11_1012
                ' In VB, & binds looser than + and -, so the arithmetic finishes first and the
                ' whole result follows the comma; the same holds for every computed value below.
                strSQL2 += "," & JBC11_1011 - JBC11_1012 - JBC11_1016
                strSQL2 += "," & JBC11_1016

                strSQL2 += "," & JBC11_1021
                strSQL2 += "," & JBC11_1022
                strSQL2 += "," & JBC11_1021 - JBC11_1022 - JBC11_1026
                strSQL2 += "," & JBC11_1026

                strSQL2 += "," & JBC11_1032
                ' Recomputes is1111 inline, so JB1033 gets the same -14 as in the example for
                ' J1032 = 4 and J1036 = 10.
                strSQL2 += "," & 0 - JBC11_1032 - JBC11_1036
                strSQL2 += "," & JBC11_1036

                strSQL2 += "," & JBC11_1041
                strSQL2 += "," & JBC11_1042
                strSQL2 += "," & JBC11_1041 - JBC11_1042 - JBC11_1046
                strSQL2 += "," & JBC11_1046

                strSQL2 += "," & JBC11_1051
                strSQL2 += "," & JBC11_1052
                strSQL2 += "," & JBC11_1051 - JBC11_1052 - JBC11_1056
                strSQL2 += "," & JBC11_1056

                ' Repeats the Refer2 lookup behind is1101x with the same arguments, so JB1061
                ' holds the same sum that is1101x carries into JB1091.
                strSQL2 += "," & JBC11_1041 + JBC11_1051 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                strSQL2 += "," & JBC11_1042 + JBC11_1052 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                ' JB1063 uses the derived is1121 and is1131; with is1121 = -5, is1131 = -3 and a
                ' Refer2 value of 20 it writes 12.
                strSQL2 += "," & is1121 + is1131 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")
                strSQL2 += "," & JBC11_1046 + JBC11_1056 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & odRead.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odRead.Item("tb1_TCD") & " And " & "HCD" & " = " & strHCD & " And " & "DIV" & " = " & strDIV, "")

                strSQL2 += "," & JBC11_1081
                strSQL2 += "," & JBC11_1082
                strSQL2 += "," & JBC11_1081 - JBC11_1082 - JBC11_1086
                strSQL2 += "," & JBC11_1086

                ' JB1091 = J1011 + is1101x + J1081; no 03x figure appears because J1031 is never
                ' read, while JB1092 and JB1096 do add J1032 and J1036.
                strSQL2 += "," & JBC11_1011 + is1101x + JBC11_1081
                strSQL2 += "," & JBC11_1012 + JBC11_1032 + is1112 + JBC11_1082
                ' JB1093 sums the group-1 derivations of the 101x, 103x, Refer2-adjusted 106x and
                ' 108x blocks; the 102x block stays out of every total.
                strSQL2 += "," & is1101 + is1111 + is1113x + is1086
                strSQL2 += "," & JBC11_1016 + JBC11_1036 + is1116x + JBC11_1086

                strSQL2 += "," & JBC11_2011
                strSQL2 += "," & JBC11_2012
                strSQL2 += "," & JBC11_2011 - JBC11_2012 - JBC11_2016
                strSQL2 += "," & JBC11_2016

                strSQL2 += "," & JBC11_2021
                strSQL2 += "," & JBC11_2022
                strSQL2 += "," & JBC11_2021 - JBC11_2022 - JBC11_2026
                strSQL2 += "," & JBC11_2026

                strSQL2 += "," & JBC11_2032
                strSQL2 += "," & 0 - JBC11_2032 - JBC11_2036
                strSQL2 += "," & JBC11_2036

                strSQL2 += "," & JBC11_2061
                strSQL2 += "," & JBC11_2062
                strSQL2 += "," & JBC11_2061 - JBC11_2062 - JBC11_2066
                strSQL2 += "," & JBC11_2066

                strSQL2 += "," & JBC11_2081
                strSQL2 += "," & JBC11_2082
                strSQL2 += "," & JBC11_2081 - JBC11_2082 - JBC11_2086
                strSQL2 += "," & JBC11_2086

                ' Totals for groups 2 to 5 add the 01x, 06x and 08x blocks, plus 03x in the
                ' second, derived and total columns; with J2011 = 12, J2061 = 5 and J2081 = 3,
                ' JB2091 is 20.
                strSQL2 += "," & JBC11_2011 + JBC11_2061 + JBC11_2081
                strSQL2 += "," & JBC11_2012 + JBC11_2032 + JBC11_2062 + JBC11_2082

                strSQL2 += "," & is2101 + is2111 + is2121 + is2131

                strSQL2 += "," & JBC11_2016 + JBC11_2036 + JBC11_2066 + JBC11_2086

                strSQL2 += "," & JBC11_3011
                strSQL2 += "," & JBC11_3012
                strSQL2 += "," & JBC11_3011 - JBC11_3012 - JBC11_3016
                strSQL2 += "," & JBC11_3016

                strSQL2 += "," & JBC11_3021
                strSQL2 += "," & JBC11_3022
                strSQL2 += "," & JBC11_3021 - JBC11_3022 - JBC11_3026
                strSQL2 += "," & JBC11_3026

                strSQL2 += "," & JBC11_3032
                strSQL2 += "," & 0 - JBC11_3032 - JBC11_3036
                strSQL2 += "," & JBC11_3036

                strSQL2 += "," & JBC11_3061
                strSQL2 += "," & JBC11_3062
                strSQL2 += "," & JBC11_3061 - JBC11_3062 - JBC11_3066
                strSQL2 += "," & JBC11_3066

                strSQL2 += "," & JBC11_3081
                strSQL2 += "," & JBC11_3082
                strSQL2 += "," & JBC11_3081 - JBC11_3082 - JBC11_3086
                strSQL2 += "," & JBC11_3086

                ' Group 3 totals follow the same pattern from the J3xxx sums, with the derived
                ' total taken from is3101 to is3131.
                strSQL2 += "," & JBC11_3011 + JBC11_3061 + JBC11_3081
                strSQL2 += "," & JBC11_3012 + JBC11_3032 + JBC11_3062 + JBC11_3082
                strSQL2 += "," & is3101 + is3111 + is3121 + is3131
                strSQL2 += "," & JBC11_3016 + JBC11_3036 + JBC11_3066 + JBC11_3086

                strSQL2 += "," & JBC11_4011
                strSQL2 += "," & JBC11_4012
                strSQL2 += "," & JBC11_4011 - JBC11_4012 - JBC11_4016
                strSQL2 += "," & JBC11_4016

                strSQL2 += "," & JBC11_4021
                strSQL2 += "," & JBC11_4022
                strSQL2 += "," & JBC11_4021 - JBC11_4022 - JBC11_4026
                strSQL2 += "," & JBC11_4026

                strSQL2 += "," & JBC11_4032
                strSQL2 += "," & 0 - JBC11_4032 - JBC11_4036
                strSQL2 += "," & JBC11_4036

                strSQL2 += "," & JBC11_4061
                strSQL2 += "," & JBC11_4062
                strSQL2 += "," & JBC11_4061 - JBC11_4062 - JBC11_4066
                strSQL2 += "," & JBC11_4066

                strSQL2 += "," & JBC11_4081
                strSQL2 += "," & JBC11_4082
                strSQL2 += "," & JBC11_4081 - JBC11_4082 - JBC11_4086
                strSQL2 += "," & JBC11_4086

                ' Group 4 totals mirror group 3, reading the J4xxx sums and is4101 to is4131.
                strSQL2 += "," & JBC11_4011 + JBC11_4061 + JBC11_4081
                strSQL2 += "," & JBC11_4012 + JBC11_4032 + JBC11_4062 + JBC11_4082
                strSQL2 += "," & is4101 + is4111 + is4121 + is4131
                strSQL2 += "," & JBC11_4016 + JBC11_4036 + JBC11_4066 + JBC11_4086

                strSQL2 += "," & JBC11_5011
                strSQL2 += "," & JBC11_5012
                strSQL2 += "," & JBC11_5011 - JBC11_5012 - JBC11_5016
                strSQL2 += "," & JBC11_5016

                strSQL2 += "," & JBC11_5021
                strSQL2 += "," & JBC11_5022
                strSQL2 += "," & JBC11_5021 - JBC11_5022 - JBC11_5026
                strSQL2 += "," & JBC11_5026

                strSQL2 += "," & JBC11_5032
                strSQL2 += "," & 0 - JBC11_5032 - JBC11_5036
                strSQL2 += "," & JBC11_5036

                strSQL2 += "," & JBC11_5061
                strSQL2 += "," & JBC11_5062
                strSQL2 += "," & JBC11_5061 - JBC11_5062 - JBC11_5066
                strSQL2 += "," & JBC11_5066

                strSQL2 += "," & JBC11_5081
                strSQL2 += "," & JBC11_5082
                strSQL2 += "," & JBC11_5081 - JBC11_5082 - JBC11_5086
                strSQL2 += "," & JBC11_5086

                ' Group 5 totals close the value list in the same pattern, from the J5xxx sums and
                ' is5101 to is5131.
                strSQL2 += "," & JBC11_5011 + JBC11_5061 + JBC11_5081
                strSQL2 += "," & JBC11_5012 + JBC11_5032 + JBC11_5062 + JBC11_5082
                strSQL2 += "," & is5101 + is5111 + is5121 + is5131
                strSQL2 += "," & JBC11_5016 + JBC11_5036 + JBC11_5066 + JBC11_5086

                ' No trailing comma precedes the closing parenthesis because every value above
                ' adds its own leading comma.
                strSQL2 += ");"

                ' The delete and insert run as two separate calls after all values are read and
                ' the insert text is built; if the insert fails after the delete succeeds, the key
                ' is left with no summary row.
                db.ExecuteSql(strSQL3)
                db.ExecuteSql(strSQL2)
            Else
                db.ExecuteSql(strSQL3)
            End If
            rtnCode = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original as InnerException,
            ' so callers can tell which summary step failed.
            Throw New Exception("JBC11集3 " & ex.Message, ex)

        Finally
            ' odRead stays Nothing when ExecuteSql2 throws before returning, hence the check;
            ' otherwise the reader is disposed on every path, including the rethrow.
            If odRead IsNot Nothing Then
                odRead.Dispose()
            End If
        End Try
        Return rtnCode
    End Function

End Class
