' Computes the prefecture-wide total row (HCD 999, DIV 01) of JBNC11 for the year and prefecture
' held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single grouped query sums the input columns over the
' qualifying branch rows of JISNC11. The code then fills five worksheets, each with the copied
' sums, a difference column per group and four worksheet totals. Worksheet 1 also folds in values
' that Refer2 returns from JBNC11A for the same total key. The delete and the insert are both sent
' through db only after every value has been built, so a failure while reading or computing leaves
' the existing total untouched.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math

Imports TALBETRA.ClsCom

Imports System.Text.RegularExpressions
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Microsoft.Win32
Imports System.Runtime.Remoting.Messaging

Partial Public Class ClsSumm

    ''' <summary>
    ''' Rebuilds the HCD 999 total row of JBNC11 for the year in gﾈﾝﾄﾞ and the prefecture in
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, from the branch rows of JISNC11. The steps run in order: sum the included
    ''' branches, delete the old total, then insert one row.
    ''' </summary>
    Function JBC11集1() As Boolean
        ' Declared outside the Try so that the Finally block can dispose the reader even when the
        ' query, a conversion or one of the statements throws.
        Dim dtA As OdbcDataReader = Nothing
        ' Set to True after either SQL path has run. Because the Catch rethrows, any normal return
        ' of this function is True, and failures arrive as exceptions instead.
        Dim Ret As Boolean = False
        Dim sql As String
        Dim sqlC As String
        Dim ss, chkkey As String
        ' Written to the DIV column of the new row and used together with fHCD in every Refer2
        ' filter. The JBNC11A lookup therefore reads the row with the same HCD 999 and DIV 01 key
        ' as the row being built.
        Dim fDIV As String = "01"       'PGM Branch 全国
        ' Used only inside the Refer2 filters. The insert writes its HCD with CStr(999), so
        ' changing this value does not change the inserted key.
        Dim fHCD As String = "999"      'PGM Branch 合計
        ' Built by plain concatenation: the four-digit year, six zeros, the prefecture padded to
        ' two digits, then "999" and "01". For prefecture 7 this is the year, "000000", "07" and
        ' "99901", 17 characters in all, ending in the HCD and DIV of the total row.
        chkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + "99901"
        ' Only built here as text. It is sent after the select has been read, so a select that
        ' fails leaves the old total in place.
        sqlC = "delete from JBNC11"
        ' The delete matches only year, prefecture and HCD 999. It therefore clears total rows of
        ' every DIV and TUKI. It runs after the sums have been read, and also when no branch
        ' qualifies: the old total is then gone and no new one is written.
        sqlC += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 999;"

        ' Each sum gets a tb1_ alias so that the reader can fetch it by name below. A column added
        ' to this list needs its own CDec read and its own place in the insert.
        sql = "select "
        sql += " NENDO as tb1_NENDO "
        sql += ",TCD   as tb1_TCD "
        ' Only the 1, 2 and 6 suffixes of each group are read. The 3-suffix columns of the target
        ' are recomputed in code, and the 32/36 groups have no 31 input.
        sql += ",sum(J1011) as tb1_J1011"
        sql += ",sum(J1012) as tb1_J1012"
        sql += ",sum(J1016) as tb1_J1016"
        sql += ",sum(J1021) as tb1_J1021"
        sql += ",sum(J1022) as tb1_J1022"
        sql += ",sum(J1026) as tb1_J1026"
        sql += ",sum(J1032) as tb1_J1032"
        sql += ",sum(J1036) as tb1_J1036"
        sql += ",sum(J1041) as tb1_J1041"
        sql += ",sum(J1042) as tb1_J1042"
        sql += ",sum(J1046) as tb1_J1046"
        sql += ",sum(J1051) as tb1_J1051"
        sql += ",sum(J1052) as tb1_J1052"
        sql += ",sum(J1056) as tb1_J1056"
        sql += ",sum(J1081) as tb1_J1081"
        sql += ",sum(J1082) as tb1_J1082"
        sql += ",sum(J1086) as tb1_J1086"
        sql += ",sum(J2011) as tb1_J2011"
        sql += ",sum(J2012) as tb1_J2012"
        sql += ",sum(J2016) as tb1_J2016"
        sql += ",sum(J2021) as tb1_J2021"
        sql += ",sum(J2022) as tb1_J2022"
        sql += ",sum(J2026) as tb1_J2026"
        sql += ",sum(J2032) as tb1_J2032"
        sql += ",sum(J2036) as tb1_J2036"
        sql += ",sum(J2061) as tb1_J2061"
        sql += ",sum(J2062) as tb1_J2062"
        sql += ",sum(J2066) as tb1_J2066"
        sql += ",sum(J2081) as tb1_J2081"
        sql += ",sum(J2082) as tb1_J2082"
        sql += ",sum(J2086) as tb1_J2086"
        sql += ",sum(J3011) as tb1_J3011"
        sql += ",sum(J3012) as tb1_J3012"
        sql += ",sum(J3016) as tb1_J3016"
        sql += ",sum(J3021) as tb1_J3021"
        sql += ",sum(J3022) as tb1_J3022"
        sql += ",sum(J3026) as tb1_J3026"
        sql += ",sum(J3032) as tb1_J3032"
        sql += ",sum(J3036) as tb1_J3036"
        sql += ",sum(J3061) as tb1_J3061"
        sql += ",sum(J3062) as tb1_J3062"
        sql += ",sum(J3066) as tb1_J3066"
        sql += ",sum(J3081) as tb1_J3081"
        sql += ",sum(J3082) as tb1_J3082"
        sql += ",sum(J3086) as tb1_J3086"
        sql += ",sum(J4011) as tb1_J4011"
        sql += ",sum(J4012) as tb1_J4012"
        sql += ",sum(J4016) as tb1_J4016"
        sql += ",sum(J4021) as tb1_J4021"
        sql += ",sum(J4022) as tb1_J4022"
        sql += ",sum(J4026) as tb1_J4026"
        sql += ",sum(J4032) as tb1_J4032"
        sql += ",sum(J4036) as tb1_J4036"
        sql += ",sum(J4061) as tb1_J4061"
        sql += ",sum(J4062) as tb1_J4062"
        sql += ",sum(J4066) as tb1_J4066"
        sql += ",sum(J4081) as tb1_J4081"
        sql += ",sum(J4082) as tb1_J4082"
        sql += ",sum(J4086) as tb1_J4086"
        sql += ",sum(J5011) as tb1_J5011"
        sql += ",sum(J5012) as tb1_J5012"
        sql += ",sum(J5016) as tb1_J5016"
        sql += ",sum(J5021) as tb1_J5021"
        sql += ",sum(J5022) as tb1_J5022"
        sql += ",sum(J5026) as tb1_J5026"
        sql += ",sum(J5032) as tb1_J5032"
        sql += ",sum(J5036) as tb1_J5036"
        sql += ",sum(J5061) as tb1_J5061"
        sql += ",sum(J5062) as tb1_J5062"
        sql += ",sum(J5066) as tb1_J5066"
        sql += ",sum(J5081) as tb1_J5081"
        sql += ",sum(J5082) as tb1_J5082"
        sql += ",sum(J5086) as tb1_J5086"
        sql += " from JISNC11 as tb1"
        ' HCD is compared numerically, so 001 means 1 and the total row 999 is never summed into
        ' itself. The correlated subquery keeps a branch only when its 報告マスタ row for the same TCD
        ' and HCD has J_ADD = 1, and a branch with no master row yields null and is dropped.
        ' Grouping by nendo and tcd under a single year and prefecture gives at most one row, and
        ' no row when no branch qualifies.
        sql += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"
        Try
            ' HasRows on the returned reader is the only switch between a full rebuild and a
            ' delete-only run.
            dtA = db.ExecuteSql2(sql)
            If dtA.HasRows = True Then
                ' One Read is enough because the grouping yields at most one row.
                dtA.Read()
                ' SUM over only null values gives null, and CDec throws on DBNull. Such a column
                ' stops the rebuild through the Catch before anything is deleted.
                Dim fJ1011 As Decimal = CDec(dtA("tb1_J1011"))
                Dim fJ1012 As Decimal = CDec(dtA("tb1_J1012"))
                Dim fJ1016 As Decimal = CDec(dtA("tb1_J1016"))
                Dim fJ1021 As Decimal = CDec(dtA("tb1_J1021"))
                Dim fJ1022 As Decimal = CDec(dtA("tb1_J1022"))
                Dim fJ1026 As Decimal = CDec(dtA("tb1_J1026"))
                Dim fJ1032 As Decimal = CDec(dtA("tb1_J1032"))
                Dim fJ1036 As Decimal = CDec(dtA("tb1_J1036"))
                Dim fJ1041 As Decimal = CDec(dtA("tb1_J1041"))
                Dim fJ1042 As Decimal = CDec(dtA("tb1_J1042"))
                Dim fJ1046 As Decimal = CDec(dtA("tb1_J1046"))
                Dim fJ1051 As Decimal = CDec(dtA("tb1_J1051"))
                Dim fJ1052 As Decimal = CDec(dtA("tb1_J1052"))
                Dim fJ1056 As Decimal = CDec(dtA("tb1_J1056"))

                Dim fJ1081 As Decimal = CDec(dtA("tb1_J1081"))
                Dim fJ1082 As Decimal = CDec(dtA("tb1_J1082"))
                Dim fJ1086 As Decimal = CDec(dtA("tb1_J1086"))
                Dim fJ2011 As Decimal = CDec(dtA("tb1_J2011"))
                Dim fJ2012 As Decimal = CDec(dtA("tb1_J2012"))
                Dim fJ2016 As Decimal = CDec(dtA("tb1_J2016"))
                Dim fJ2021 As Decimal = CDec(dtA("tb1_J2021"))
                Dim fJ2022 As Decimal = CDec(dtA("tb1_J2022"))
                Dim fJ2026 As Decimal = CDec(dtA("tb1_J2026"))
                Dim fJ2032 As Decimal = CDec(dtA("tb1_J2032"))
                Dim fJ2036 As Decimal = CDec(dtA("tb1_J2036"))

                Dim fJ2061 As Decimal = CDec(dtA("tb1_J2061"))
                Dim fJ2062 As Decimal = CDec(dtA("tb1_J2062"))
                Dim fJ2066 As Decimal = CDec(dtA("tb1_J2066"))
                Dim fJ2081 As Decimal = CDec(dtA("tb1_J2081"))
                Dim fJ2082 As Decimal = CDec(dtA("tb1_J2082"))
                Dim fJ2086 As Decimal = CDec(dtA("tb1_J2086"))
                Dim fJ3011 As Decimal = CDec(dtA("tb1_J3011"))
                Dim fJ3012 As Decimal = CDec(dtA("tb1_J3012"))
                Dim fJ3016 As Decimal = CDec(dtA("tb1_J3016"))
                Dim fJ3021 As Decimal = CDec(dtA("tb1_J3021"))
                Dim fJ3022 As Decimal = CDec(dtA("tb1_J3022"))
                Dim fJ3026 As Decimal = CDec(dtA("tb1_J3026"))
                Dim fJ3032 As Decimal = CDec(dtA("tb1_J3032"))
                Dim fJ3036 As Decimal = CDec(dtA("tb1_J3036"))

                Dim fJ3061 As Decimal = CDec(dtA("tb1_J3061"))
                Dim fJ3062 As Decimal = CDec(dtA("tb1_J3062"))
                Dim fJ3066 As Decimal = CDec(dtA("tb1_J3066"))
                Dim fJ3081 As Decimal = CDec(dtA("tb1_J3081"))
                Dim fJ3082 As Decimal = CDec(dtA("tb1_J3082"))
                Dim fJ3086 As Decimal = CDec(dtA("tb1_J3086"))
                Dim fJ4011 As Decimal = CDec(dtA("tb1_J4011"))
                Dim fJ4012 As Decimal = CDec(dtA("tb1_J4012"))
                Dim fJ4016 As Decimal = CDec(dtA("tb1_J4016"))
                Dim fJ4021 As Decimal = CDec(dtA("tb1_J4021"))
                Dim fJ4022 As Decimal = CDec(dtA("tb1_J4022"))
                Dim fJ4026 As Decimal = CDec(dtA("tb1_J4026"))
                Dim fJ4032 As Decimal = CDec(dtA("tb1_J4032"))
                Dim fJ4036 As Decimal = CDec(dtA("tb1_J4036"))

                Dim fJ4061 As Decimal = CDec(dtA("tb1_J4061"))
                Dim fJ4062 As Decimal = CDec(dtA("tb1_J4062"))
                Dim fJ4066 As Decimal = CDec(dtA("tb1_J4066"))
                Dim fJ4081 As Decimal = CDec(dtA("tb1_J4081"))
                Dim fJ4082 As Decimal = CDec(dtA("tb1_J4082"))
                Dim fJ4086 As Decimal = CDec(dtA("tb1_J4086"))
                Dim fJ5011 As Decimal = CDec(dtA("tb1_J5011"))
                Dim fJ5012 As Decimal = CDec(dtA("tb1_J5012"))
                Dim fJ5016 As Decimal = CDec(dtA("tb1_J5016"))
                Dim fJ5021 As Decimal = CDec(dtA("tb1_J5021"))
                Dim fJ5022 As Decimal = CDec(dtA("tb1_J5022"))
                Dim fJ5026 As Decimal = CDec(dtA("tb1_J5026"))
                Dim fJ5032 As Decimal = CDec(dtA("tb1_J5032"))
                Dim fJ5036 As Decimal = CDec(dtA("tb1_J5036"))

                Dim fJ5061 As Decimal = CDec(dtA("tb1_J5061"))
                Dim fJ5062 As Decimal = CDec(dtA("tb1_J5062"))
                Dim fJ5066 As Decimal = CDec(dtA("tb1_J5066"))
                Dim fJ5081 As Decimal = CDec(dtA("tb1_J5081"))
                Dim fJ5082 As Decimal = CDec(dtA("tb1_J5082"))
                Dim fJ5086 As Decimal = CDec(dtA("tb1_J5086"))

                '小合計値
                Dim fL1_01 As Decimal = fJ1011 - fJ1012 - fJ1016
                ' No J1031 input exists, so the difference for the 32/36 pair starts from zero:
                ' J1032 = 4 and J1036 = 1 give -5.
                Dim fL1_02 As Decimal = 0 - fJ1032 - fJ1036
                ' Same first-minus-second-minus-sixth rule that the insert writes to each xx3
                ' column: J1041 = 100, J1042 = 30 and J1046 = 10 give 60.
                Dim fL1_03 As Decimal = fJ1041 - fJ1042 - fJ1046
                Dim fL1_04 As Decimal = fJ1051 - fJ1052 - fJ1056

                'worksheet 1 ------- 
                Dim fG1_01 As Decimal = fJ1041 + fJ1051 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")
                Dim fG1_02 As Decimal = fJ1042 + fJ1052 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")
                ' Unlike its neighbours, this adds the two difference values rather than raw sums,
                ' plus the 03-suffix JBNC11A columns.
                Dim fG1_03 As Decimal = fL1_03 + fL1_04 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")
                Dim fG1_04 As Decimal = fJ1046 + fJ1056 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")
                ' The 81 group's difference feeds the third worksheet 1 total together with
                ' fL1_01, fL1_02 and fG1_03.
                Dim fL1_05 As Decimal = fJ1081 - fJ1082 - fJ1086

                'worksheet 2 ------- 
                Dim fL2_01 As Decimal = fJ2011 - fJ2012 - fJ2016
                ' Worksheets 2 to 5 share one layout: groups 11, 21, 32, 61 and 81, with no 41/51
                ' split and no JBNC11A part.
                Dim fL2_02 As Decimal = 0 - fJ2032 - fJ2036
                Dim fL2_03 As Decimal = fJ2061 - fJ2062 - fJ2066
                Dim fL2_04 As Decimal = fJ2081 - fJ2082 - fJ2086

                'worksheet 3 ------- 
                Dim fL3_01 As Decimal = fJ3011 - fJ3012 - fJ3016
                Dim fL3_02 As Decimal = 0 - fJ3032 - fJ3036
                Dim fL3_03 As Decimal = fJ3061 - fJ3062 - fJ3066
                Dim fL3_04 As Decimal = fJ3081 - fJ3082 - fJ3086

                'worksheet 4 ------- 
                Dim fL4_01 As Decimal = fJ4011 - fJ4012 - fJ4016
                Dim fL4_02 As Decimal = 0 - fJ4032 - fJ4036
                Dim fL4_03 As Decimal = fJ4061 - fJ4062 - fJ4066
                Dim fL4_04 As Decimal = fJ4081 - fJ4082 - fJ4086

                'worksheet 5 ------- 
                Dim fL5_01 As Decimal = fJ5011 - fJ5012 - fJ5016
                Dim fL5_02 As Decimal = 0 - fJ5032 - fJ5036
                Dim fL5_03 As Decimal = fJ5061 - fJ5062 - fJ5066
                Dim fL5_04 As Decimal = fJ5081 - fJ5082 - fJ5086

                ' Column list and value list are matched by position. A column added or moved in
                ' any worksheet block here needs the same change in that worksheet's value block
                ' below, or every later value lands in the wrong column.
                ss = "insert into JBNC11("
                ss += "  NENDO"
                ss += " ,TUKI"
                ss += " ,TCD"
                ss += " ,HCD"
                ss += " ,DIV"
                ss += " ,CHKKEY"
                'Worksheet 1
                ss += " ,JB1011"
                ss += " ,JB1012"
                ss += " ,JB1013"
                ss += " ,JB1016"
                ss += " ,JB1021"
                ss += " ,JB1022"
                ss += " ,JB1023"
                ss += " ,JB1026"
                ss += " ,JB1032"
                ss += " ,JB1033"
                ss += " ,JB1036"
                ss += " ,JB1041"
                ss += " ,JB1042"
                ss += " ,JB1043"
                ss += " ,JB1046"
                ss += " ,JB1051"
                ss += " ,JB1052"
                ss += " ,JB1053"
                ss += " ,JB1056"
                ' JB1061 to JB1066 receive fG1_01 to fG1_04. The select has no J1061 input for
                ' worksheet 1.
                ss += " ,JB1061"
                ss += " ,JB1062"
                ss += " ,JB1063"
                ss += " ,JB1066"
                ss += " ,JB1081"
                ss += " ,JB1082"
                ss += " ,JB1083"
                ss += " ,JB1086"
                ' The 91 to 96 columns of each worksheet hold the four worksheet totals appended
                ' at the end of that worksheet's value block.
                ss += " ,JB1091"
                ss += " ,JB1092"
                ss += " ,JB1093"
                ss += " ,JB1096"

                ' Worksheet 2 to 5 columns differ from worksheet 1: no 41 or 51 groups, while 61
                ' holds plain summed input.
                ss += " ,JB2011"
                ss += " ,JB2012"
                ss += " ,JB2013"
                ss += " ,JB2016"
                ss += " ,JB2021"
                ss += " ,JB2022"
                ss += " ,JB2023"
                ss += " ,JB2026"
                ss += " ,JB2032"
                ss += " ,JB2033"
                ss += " ,JB2036"
                ss += " ,JB2061"
                ss += " ,JB2062"
                ss += " ,JB2063"
                ss += " ,JB2066"
                ss += " ,JB2081"
                ss += " ,JB2082"
                ss += " ,JB2083"
                ss += " ,JB2086"
                ss += " ,JB2091"
                ss += " ,JB2092"
                ss += " ,JB2093"
                ss += " ,JB2096"
                ss += " ,JB3011"
                ss += " ,JB3012"
                ss += " ,JB3013"
                ss += " ,JB3016"
                ss += " ,JB3021"
                ss += " ,JB3022"
                ss += " ,JB3023"
                ss += " ,JB3026"
                ss += " ,JB3032"
                ss += " ,JB3033"
                ss += " ,JB3036"
                ss += " ,JB3061"
                ss += " ,JB3062"
                ss += " ,JB3063"
                ss += " ,JB3066"
                ss += " ,JB3081"
                ss += " ,JB3082"
                ss += " ,JB3083"
                ss += " ,JB3086"
                ss += " ,JB3091"
                ss += " ,JB3092"
                ss += " ,JB3093"
                ss += " ,JB3096"
                ss += " ,JB4011"
                ss += " ,JB4012"
                ss += " ,JB4013"
                ss += " ,JB4016"
                ss += " ,JB4021"
                ss += " ,JB4022"
                ss += " ,JB4023"
                ss += " ,JB4026"
                ss += " ,JB4032"
                ss += " ,JB4033"
                ss += " ,JB4036"
                ss += " ,JB4061"
                ss += " ,JB4062"
                ss += " ,JB4063"
                ss += " ,JB4066"
                ss += " ,JB4081"
                ss += " ,JB4082"
                ss += " ,JB4083"
                ss += " ,JB4086"
                ss += " ,JB4091"
                ss += " ,JB4092"
                ss += " ,JB4093"
                ss += " ,JB4096"
                ss += " ,JB5011"
                ss += " ,JB5012"
                ss += " ,JB5013"
                ss += " ,JB5016"
                ss += " ,JB5021"
                ss += " ,JB5022"
                ss += " ,JB5023"
                ss += " ,JB5026"
                ss += " ,JB5032"
                ss += " ,JB5033"
                ss += " ,JB5036"
                ss += " ,JB5061"
                ss += " ,JB5062"
                ss += " ,JB5063"
                ss += " ,JB5066"
                ss += " ,JB5081"
                ss += " ,JB5082"
                ss += " ,JB5083"
                ss += " ,JB5086"
                ss += " ,JB5091"
                ss += " ,JB5092"
                ss += " ,JB5093"
                ss += " ,JB5096"
                ss += ")"
                ss += " values("
                ss += " '" & dtA("tb1_NENDO") & "'"
                ' TUKI is written as SQL null, so the rebuilt total carries no month.
                ss += ",null"   ' TUKI
                ss += "," & dtA("tb1_TCD")
                ' 999 lies outside the 1 to 299 range summed above, so a later run never counts
                ' this row as a branch.
                ss += "," & CStr(999)
                ' Appended without quotes, unlike NENDO and CHKKEY.
                ss += "," & fDIV
                ss += ",'" & chkkey & "'"
                'Worksheet 1
                ss += "," & fJ1011.ToString
                ss += "," & fJ1012.ToString
                ' Each xx3 value is recomputed from the summed parts rather than summed from the
                ' branches: J1011 = 100, J1012 = 30 and J1016 = 10 give 60.
                ss += "," & (fJ1011 - fJ1012 - fJ1016).ToString
                ss += "," & fJ1016.ToString
                ss += "," & fJ1021.ToString
                ss += "," & fJ1022.ToString
                ss += "," & (fJ1021 - fJ1022 - fJ1026).ToString
                ss += "," & fJ1026.ToString
                ss += "," & fJ1032.ToString
                ' Starts from zero as in fL1_02, since no 1031 value exists.
                ss += "," & (0 - fJ1032 - fJ1036).ToString
                ss += "," & fJ1036.ToString
                ss += "," & fJ1041.ToString
                ss += "," & fJ1042.ToString
                ss += "," & (fJ1041 - fJ1042 - fJ1046).ToString
                ss += "," & fJ1046.ToString
                ss += "," & fJ1051.ToString
                ss += "," & fJ1052.ToString
                ss += "," & (fJ1051 - fJ1052 - fJ1056).ToString
                ss += "," & fJ1056.ToString
                ' These four values fill JB1061, JB1062, JB1063 and JB1066 in that order. Each
                ' uses the same expression as fG1_01 to fG1_04, with Refer2 called again.
                ss += "," & (fJ1041 + fJ1051 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")).ToString
                ss += "," & (fJ1042 + fJ1052 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")).ToString
                ss += "," & (fL1_03 + fL1_04 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")).ToString
                ss += "," & (fJ1046 + fJ1056 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & dtA("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtA("tb1_TCD") & " And " & "HCD" & " = " & fHCD & " And " & "DIV" & " = " & fDIV, "")).ToString
                ' The 81 group is copied like the 11 group, and its difference is again first
                ' minus second minus sixth.
                ss += "," & fJ1081.ToString
                ss += "," & fJ1082.ToString
                ss += "," & (fJ1081 - fJ1082 - fJ1086).ToString
                ss += "," & fJ1086.ToString
                ' First total is J1011 + fG1_01 + J1081. The 21 group takes no part in any total,
                ' and the 32 group has no first-column value to add. J1011 = 100, fG1_01 = 40 and
                ' J1081 = 5 give 145.
                ss += "," & (fJ1011 + fG1_01 + fJ1081).ToString
                ' Unlike the first total, this one includes the 32 group through J1032.
                ss += "," & (fJ1012 + fJ1032 + fG1_02 + fJ1082).ToString
                ' Sums the difference values of the 11, 32 and 81 groups with fG1_03, so the
                ' JBNC11A 03-suffix columns enter this total directly.
                ss += "," & (fL1_01 + fL1_02 + fG1_03 + fL1_05).ToString
                ' Adds the sixth-suffix values of the 11, 32 and 81 groups to fG1_04.
                ss += "," & (fJ1016 + fJ1036 + fG1_04 + fJ1086).ToString

                'Worksheet 2
                ss += "," & fJ2011.ToString
                ss += "," & fJ2012.ToString
                ' fL2_01 is the same difference that the worksheet 1 block writes inline.
                ss += "," & fL2_01.ToString
                ss += "," & fJ2016.ToString
                ss += "," & fJ2021.ToString
                ss += "," & fJ2022.ToString
                ss += "," & (fJ2021 - fJ2022 - fJ2026).ToString
                ss += "," & fJ2026.ToString
                ss += "," & fJ2032.ToString
                ss += "," & (0 - fJ2032 - fJ2036).ToString
                ss += "," & fJ2036.ToString
                ss += "," & fJ2061.ToString
                ss += "," & fJ2062.ToString
                ss += "," & (fJ2061 - fJ2062 - fJ2066).ToString
                ss += "," & fJ2066.ToString
                ss += "," & fJ2081.ToString
                ss += "," & fJ2082.ToString
                ss += "," & (fJ2081 - fJ2082 - fJ2086).ToString
                ss += "," & fJ2086.ToString
                ' First total is the 11, 61 and 81 sums, leaving out the 21 group as in worksheet
                ' 1: J2011 = 50, J2061 = 20 and J2081 = 5 give 75.
                ss += "," & (fJ2011 + fJ2061 + fJ2081).ToString
                ss += "," & (fJ2012 + fJ2032 + fJ2062 + fJ2082).ToString
                ' Every difference here is first minus second minus sixth, and the 32 difference
                ' starts at zero. This third total therefore always equals the first total minus
                ' the second minus the fourth: 75, 20 and 5 give 50.
                ss += "," & (fL2_01 + fL2_02 + fL2_03 + fL2_04).ToString
                ss += "," & (fJ2016 + fJ2036 + fJ2066 + fJ2086).ToString

                'Worksheet 3
                ss += "," & fJ3011.ToString
                ' Same layout and total rules as worksheet 2, using the 3xxx sums.
                ss += "," & fJ3012.ToString
                ss += "," & (fJ3011 - fJ3012 - fJ3016).ToString
                ss += "," & fJ3016.ToString
                ss += "," & fJ3021.ToString
                ss += "," & fJ3022.ToString
                ss += "," & (fJ3021 - fJ3022 - fJ3026).ToString
                ss += "," & fJ3026.ToString
                ss += "," & fJ3032.ToString
                ss += "," & (0 - fJ3032 - fJ3036).ToString
                ss += "," & fJ3036.ToString
                ss += "," & fJ3061.ToString
                ss += "," & fJ3062.ToString
                ss += "," & (fJ3061 - fJ3062 - fJ3066).ToString
                ss += "," & fJ3066.ToString
                ss += "," & fJ3081.ToString
                ss += "," & fJ3082.ToString
                ss += "," & (fJ3081 - fJ3082 - fJ3086).ToString
                ss += "," & fJ3086.ToString
                ' The same identity holds: the third total equals the first minus the second minus
                ' the fourth.
                ss += "," & (fJ3011 + fJ3061 + fJ3081).ToString
                ss += "," & (fJ3012 + fJ3032 + fJ3062 + fJ3082).ToString
                ss += "," & (fL3_01 + fL3_02 + fL3_03 + fL3_04).ToString
                ss += "," & (fJ3016 + fJ3036 + fJ3066 + fJ3086).ToString

                'Worksheet 4
                ss += "," & fJ4011.ToString
                ' Same layout and total rules as worksheet 2, using the 4xxx sums.
                ss += "," & fJ4012.ToString
                ss += "," & (fJ4011 - fJ4012 - fJ4016).ToString
                ss += "," & fJ4016.ToString
                ss += "," & fJ4021.ToString
                ss += "," & fJ4022.ToString
                ss += "," & (fJ4021 - fJ4022 - fJ4026).ToString
                ss += "," & fJ4026.ToString
                ss += "," & fJ4032.ToString
                ss += "," & (0 - fJ4032 - fJ4036).ToString
                ss += "," & fJ4036.ToString
                ss += "," & fJ4061.ToString
                ss += "," & fJ4062.ToString
                ss += "," & (fJ4061 - fJ4062 - fJ4066).ToString
                ss += "," & fJ4066.ToString
                ss += "," & fJ4081.ToString
                ss += "," & fJ4082.ToString
                ss += "," & (fJ4081 - fJ4082 - fJ4086).ToString
                ss += "," & fJ4086.ToString
                ' Totals follow the worksheet 2 pattern over the 11, 32, 61 and 81 groups.
                ss += "," & (fJ4011 + fJ4061 + fJ4081).ToString
                ss += "," & (fJ4012 + fJ4032 + fJ4062 + fJ4082).ToString
                ss += "," & (fL4_01 + fL4_02 + fL4_03 + fL4_04).ToString
                ss += "," & (fJ4016 + fJ4036 + fJ4066 + fJ4086).ToString

                'Worksheet 5
                ss += "," & fJ5011.ToString
                ' Same layout and total rules as worksheet 2, using the 5xxx sums.
                ss += "," & fJ5012.ToString
                ss += "," & (fJ5011 - fJ5012 - fJ5016).ToString
                ss += "," & fJ5016.ToString
                ss += "," & fJ5021.ToString
                ss += "," & fJ5022.ToString
                ss += "," & (fJ5021 - fJ5022 - fJ5026).ToString
                ss += "," & fJ5026.ToString
                ss += "," & fJ5032.ToString
                ss += "," & (0 - fJ5032 - fJ5036).ToString
                ss += "," & fJ5036.ToString
                ss += "," & fJ5061.ToString
                ss += "," & fJ5062.ToString
                ss += "," & (fJ5061 - fJ5062 - fJ5066).ToString
                ss += "," & fJ5066.ToString
                ss += "," & fJ5081.ToString
                ss += "," & fJ5082.ToString
                ss += "," & (fJ5081 - fJ5082 - fJ5086).ToString
                ss += "," & fJ5086.ToString
                ' Last totals. Their four values close the column list that ends with JB5096.
                ss += "," & (fJ5011 + fJ5061 + fJ5081).ToString
                ss += "," & (fJ5012 + fJ5032 + fJ5062 + fJ5082).ToString
                ss += "," & (fL5_01 + fL5_02 + fL5_03 + fL5_04).ToString
                ss += "," & (fJ5016 + fJ5036 + fJ5066 + fJ5086).ToString
                ' Closes the value list. The statement is complete only here, after every
                ' worksheet block has been appended.
                ss += ");"

                ' The delete is sent before the insert, so the old total for this key is removed
                ' before the new one is written. The two go as separate calls: if the insert
                ' throws, the delete has already run and the exception reaches the Catch.
                db.ExecuteSql(sqlC)
                db.ExecuteSql(ss)
            Else
                ' No qualifying branch: only the delete runs, and the function still reports
                ' success.
                db.ExecuteSql(sqlC)
            End If

            Ret = True
        Catch ex As Exception
            ' A failure from the query, a CDec, Refer2 or either statement is rethrown with the
            ' function name in front of the message and the original exception kept as the inner
            ' one.
            Throw New Exception("JBC11集1 " & ex.Message, ex)
        Finally
            ' Runs on every path, including after the rethrow, so the reader opened by ExecuteSql2
            ' is always disposed.
            If dtA IsNot Nothing Then dtA.Dispose()
        End Try

        ' Only reached without an exception, so the value returned here is True.
        Return Ret
    End Function

End Class
