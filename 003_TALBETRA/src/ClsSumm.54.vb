' Rebuilds the JBNC11 total row with HCD 888 and DIV 02 for one NENDO and TCD, both taken from
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JBC11集2 sums 73 J columns of JISNC11 over the units with HCD 300 to
' 887 whose 報告マスタ entry has J_ADD = 1. It derives the balance and total columns from those sums in
' Decimal and adds four sums that Refer2 reads from JBNC11A. It then deletes any old 888 row and
' inserts the new one through db.ExecuteSql, in that order. The method keeps nothing between
' calls; it reads only gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, db and Refer2 from outside.
Imports System.Data.Odbc
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once the delete, and the insert if there is one, have run. Every failure is
    ''' rethrown from the Catch instead, so a caller never receives False.
    ''' </summary>
    Function JBC11集2() As Boolean
        ' Declared outside the Try so the Finally block can still dispose it when the query or a
        ' later step throws.
        Dim reader As OdbcDataReader = Nothing
        Dim fl As Boolean = False

        Dim sql As String
        Dim wsql As String
        Dim sql1 As String
        ' div and hcd are pasted unquoted into SQL text. hcd is used only in the Refer2 filters,
        ' while the delete and the insert write the literal 888, so changing hcd alone would read
        ' JBNC11A for a different unit than the row written.
        Dim div As String = "02"
        Dim hcd As String = "888"
        Dim chkkey As String
        ' Built from a four-character year, six zeros, the code padded to two digits (5 becomes
        ' "05") and "88802", which is 888 followed by the DIV 02. That gives 17 characters, e.g.
        ' year part "2020" and code 5 give "20200000000588802".
        chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88802"

        ' The delete runs after the sums have been read, just before the insert. When no unit
        ' qualifies, the old total is still removed and no new row is written, so the prefecture
        ' is left with no 888 row for the year.
        sql1 = "delete from JBNC11"
        ' The filter has no DIV condition, so an 888 row of any DIV for this NENDO and TCD is
        ' removed, not only the DIV 02 row.
        sql1 = sql1 & " where nendo = '" & gﾈﾝﾄﾞ & "'" & " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 888;"

        ' One SUM per J column. The tb1_ aliases are the names the reader uses further down, so
        ' renaming an alias here also means changing its reader line.
        sql = "select "
        sql = sql & " NENDO as tb1_NENDO "
        sql = sql & ",TCD   as tb1_TCD "
        ' In the names, the digit after J gives the group (1 to 5), the next two digits the row
        ' and the last digit the column. Group 1 has 17 sums: rows 01, 02, 04, 05 and 08 with
        ' columns 1, 2 and 6, and row 03 with only 2 and 6. Groups 2 to 5 have 14 each, with a row
        ' 06 in place of rows 04 and 05.
        sql = sql & ",sum(J1011) as tb1_J1011"
        sql = sql & ",sum(J1012) as tb1_J1012"
        sql = sql & ",sum(J1016) as tb1_J1016"
        sql = sql & ",sum(J1021) as tb1_J1021"
        sql = sql & ",sum(J1022) as tb1_J1022"
        sql = sql & ",sum(J1026) as tb1_J1026"
        sql = sql & ",sum(J1032) as tb1_J1032"
        sql = sql & ",sum(J1036) as tb1_J1036"
        sql = sql & ",sum(J1041) as tb1_J1041"
        sql = sql & ",sum(J1042) as tb1_J1042"
        sql = sql & ",sum(J1046) as tb1_J1046"
        sql = sql & ",sum(J1051) as tb1_J1051"
        sql = sql & ",sum(J1052) as tb1_J1052"
        sql = sql & ",sum(J1056) as tb1_J1056"
        sql = sql & ",sum(J1081) as tb1_J1081"
        sql = sql & ",sum(J1082) as tb1_J1082"
        sql = sql & ",sum(J1086) as tb1_J1086"
        sql = sql & ",sum(J2011) as tb1_J2011"
        sql = sql & ",sum(J2012) as tb1_J2012"
        sql = sql & ",sum(J2016) as tb1_J2016"
        sql = sql & ",sum(J2021) as tb1_J2021"
        sql = sql & ",sum(J2022) as tb1_J2022"
        sql = sql & ",sum(J2026) as tb1_J2026"
        sql = sql & ",sum(J2032) as tb1_J2032"
        sql = sql & ",sum(J2036) as tb1_J2036"
        sql = sql & ",sum(J2061) as tb1_J2061"
        sql = sql & ",sum(J2062) as tb1_J2062"
        sql = sql & ",sum(J2066) as tb1_J2066"
        sql = sql & ",sum(J2081) as tb1_J2081"
        sql = sql & ",sum(J2082) as tb1_J2082"
        sql = sql & ",sum(J2086) as tb1_J2086"
        sql = sql & ",sum(J3011) as tb1_J3011"
        sql = sql & ",sum(J3012) as tb1_J3012"
        sql = sql & ",sum(J3016) as tb1_J3016"
        sql = sql & ",sum(J3021) as tb1_J3021"
        sql = sql & ",sum(J3022) as tb1_J3022"
        sql = sql & ",sum(J3026) as tb1_J3026"
        sql = sql & ",sum(J3032) as tb1_J3032"
        sql = sql & ",sum(J3036) as tb1_J3036"
        sql = sql & ",sum(J3061) as tb1_J3061"
        sql = sql & ",sum(J3062) as tb1_J3062"
        sql = sql & ",sum(J3066) as tb1_J3066"
        sql = sql & ",sum(J3081) as tb1_J3081"
        sql = sql & ",sum(J3082) as tb1_J3082"
        sql = sql & ",sum(J3086) as tb1_J3086"
        sql = sql & ",sum(J4011) as tb1_J4011"
        sql = sql & ",sum(J4012) as tb1_J4012"
        sql = sql & ",sum(J4016) as tb1_J4016"
        sql = sql & ",sum(J4021) as tb1_J4021"
        sql = sql & ",sum(J4022) as tb1_J4022"
        sql = sql & ",sum(J4026) as tb1_J4026"
        sql = sql & ",sum(J4032) as tb1_J4032"
        sql = sql & ",sum(J4036) as tb1_J4036"
        sql = sql & ",sum(J4061) as tb1_J4061"
        sql = sql & ",sum(J4062) as tb1_J4062"
        sql = sql & ",sum(J4066) as tb1_J4066"
        sql = sql & ",sum(J4081) as tb1_J4081"
        sql = sql & ",sum(J4082) as tb1_J4082"
        sql = sql & ",sum(J4086) as tb1_J4086"
        sql = sql & ",sum(J5011) as tb1_J5011"
        sql = sql & ",sum(J5012) as tb1_J5012"
        sql = sql & ",sum(J5016) as tb1_J5016"
        sql = sql & ",sum(J5021) as tb1_J5021"
        sql = sql & ",sum(J5022) as tb1_J5022"
        sql = sql & ",sum(J5026) as tb1_J5026"
        sql = sql & ",sum(J5032) as tb1_J5032"
        sql = sql & ",sum(J5036) as tb1_J5036"
        sql = sql & ",sum(J5061) as tb1_J5061"
        sql = sql & ",sum(J5062) as tb1_J5062"
        sql = sql & ",sum(J5066) as tb1_J5066"
        sql = sql & ",sum(J5081) as tb1_J5081"
        sql = sql & ",sum(J5082) as tb1_J5082"
        sql = sql & ",sum(J5086) as tb1_J5086"
        sql = sql & " from JISNC11 as tb1"
        sql = sql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The range stops at 887, so the total row with HCD 888 is never part of its own sum.
        sql = sql & " and  tb1.HCD between 300 and 887"
        ' Correlated subquery: a unit counts only if its 報告マスタ entry for the same TCD and HCD has
        ' J_ADD equal to 1. A unit with no such entry compares NULL with 1, and the unit is left
        ' out.
        sql = sql & "  and   (select J_ADD from 報告マスタ where "
        sql = sql & " TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD)"
        sql = sql & "  = 1"


        ' The WHERE clause fixes both NENDO and TCD, and the grouping uses the same two columns,
        ' so the query yields at most one row.
        sql = sql & " group by nendo, tcd;"

        ' t1 to t73 take the sums in SELECT order: t1–t17 are group 1, t18–t31 group 2, t32–t45
        ' group 3, t46–t59 group 4 and t60–t73 group 5.
        Dim t1 As Decimal
        Dim t2 As Decimal
        Dim t3 As Decimal
        Dim t4 As Decimal
        Dim t5 As Decimal
        Dim t6 As Decimal
        Dim t7 As Decimal
        Dim t8 As Decimal
        Dim t9 As Decimal
        Dim t10 As Decimal
        Dim t11 As Decimal
        Dim t12 As Decimal
        Dim t13 As Decimal
        Dim t14 As Decimal
        Dim t15 As Decimal
        Dim t16 As Decimal
        Dim t17 As Decimal
        Dim t18 As Decimal
        Dim t19 As Decimal
        Dim t20 As Decimal
        Dim t21 As Decimal
        Dim t22 As Decimal
        Dim t23 As Decimal
        Dim t24 As Decimal
        Dim t25 As Decimal
        Dim t26 As Decimal
        Dim t27 As Decimal
        Dim t28 As Decimal
        Dim t29 As Decimal
        Dim t30 As Decimal
        Dim t31 As Decimal
        Dim t32 As Decimal
        Dim t33 As Decimal
        Dim t34 As Decimal
        Dim t35 As Decimal
        Dim t36 As Decimal
        Dim t37 As Decimal
        Dim t38 As Decimal
        Dim t39 As Decimal
        Dim t40 As Decimal
        Dim t41 As Decimal
        Dim t42 As Decimal
        Dim t43 As Decimal
        Dim t44 As Decimal
        Dim t45 As Decimal
        Dim t46 As Decimal
        Dim t47 As Decimal
        Dim t48 As Decimal
        Dim t49 As Decimal
        Dim t50 As Decimal
        Dim t51 As Decimal
        Dim t52 As Decimal
        Dim t53 As Decimal
        Dim t54 As Decimal
        Dim t55 As Decimal
        Dim t56 As Decimal
        Dim t57 As Decimal
        Dim t58 As Decimal
        Dim t59 As Decimal
        Dim t60 As Decimal
        Dim t61 As Decimal
        Dim t62 As Decimal
        Dim t63 As Decimal
        Dim t64 As Decimal
        Dim t65 As Decimal
        Dim t66 As Decimal
        Dim t67 As Decimal
        Dim t68 As Decimal
        Dim t69 As Decimal
        Dim t70 As Decimal
        Dim t71 As Decimal
        Dim t72 As Decimal
        Dim t73 As Decimal
        ' The jb…3 values are third columns computed as the first column minus the second minus
        ' the sixth. jb1061, jb1062 and jb1066 hold group 1's row 06, which is built from rows 04
        ' and 05 plus JBNC11A.
        Dim jb1013 As Decimal
        Dim jb1033 As Decimal
        Dim jb1043 As Decimal
        Dim jb1053 As Decimal
        Dim jb1061 As Decimal
        Dim jb1062 As Decimal
        Dim jb1063 As Decimal
        Dim jb1066 As Decimal
        Dim jb1083 As Decimal
        Dim jb2013 As Decimal
        Dim jb2033 As Decimal
        Dim jb2063 As Decimal
        Dim jb2083 As Decimal
        Dim jb3013 As Decimal
        Dim jb3033 As Decimal
        Dim jb3063 As Decimal
        Dim jb3083 As Decimal
        Dim jb4013 As Decimal
        Dim jb4033 As Decimal
        Dim jb4063 As Decimal
        Dim jb4083 As Decimal
        Dim jb5013 As Decimal
        Dim jb5033 As Decimal
        Dim jb5063 As Decimal
        Dim jb5083 As Decimal

        Try
            'SQL

            'データリーダー取得
            reader = db.ExecuteSql2(sql)

            ' When no unit qualifies there is no group and so no row, and only the delete in the
            ' Else branch runs.
            If reader.HasRows Then
                ' The result of Read is not checked. HasRows has already shown that a row exists,
                ' and the grouping allows no more than one.
                reader.Read()

                ' If every value summed for a column is NULL, SUM returns NULL and the reader
                ' yields DBNull. The conversion to Decimal then throws and control goes to the
                ' Catch before anything has been deleted.
                t1 = reader("tb1_J1011")
                t2 = reader("tb1_J1012")
                t3 = reader("tb1_J1016")
                t4 = reader("tb1_J1021")
                t5 = reader("tb1_J1022")
                t6 = reader("tb1_J1026")
                t7 = reader("tb1_J1032")
                t8 = reader("tb1_J1036")
                t9 = reader("tb1_J1041")
                t10 = reader("tb1_J1042")
                t11 = reader("tb1_J1046")
                t12 = reader("tb1_J1051")
                t13 = reader("tb1_J1052")
                t14 = reader("tb1_J1056")
                t15 = reader("tb1_J1081")
                t16 = reader("tb1_J1082")
                t17 = reader("tb1_J1086")

                t18 = reader("tb1_J2011")
                t19 = reader("tb1_J2012")
                t20 = reader("tb1_J2016")
                t21 = reader("tb1_J2021")
                t22 = reader("tb1_J2022")
                t23 = reader("tb1_J2026")
                t24 = reader("tb1_J2032")
                t25 = reader("tb1_J2036")
                t26 = reader("tb1_J2061")
                t27 = reader("tb1_J2062")
                t28 = reader("tb1_J2066")
                t29 = reader("tb1_J2081")
                t30 = reader("tb1_J2082")
                t31 = reader("tb1_J2086")
                t32 = reader("tb1_J3011")
                t33 = reader("tb1_J3012")
                t34 = reader("tb1_J3016")
                t35 = reader("tb1_J3021")
                t36 = reader("tb1_J3022")
                t37 = reader("tb1_J3026")
                t38 = reader("tb1_J3032")
                t39 = reader("tb1_J3036")
                t40 = reader("tb1_J3061")
                t41 = reader("tb1_J3062")
                t42 = reader("tb1_J3066")
                t43 = reader("tb1_J3081")
                t44 = reader("tb1_J3082")
                t45 = reader("tb1_J3086")

                t46 = reader("tb1_J4011")
                t47 = reader("tb1_J4012")
                t48 = reader("tb1_J4016")
                t49 = reader("tb1_J4021")
                t50 = reader("tb1_J4022")
                t51 = reader("tb1_J4026")
                t52 = reader("tb1_J4032")
                t53 = reader("tb1_J4036")
                t54 = reader("tb1_J4061")
                t55 = reader("tb1_J4062")
                t56 = reader("tb1_J4066")
                t57 = reader("tb1_J4081")
                t58 = reader("tb1_J4082")
                t59 = reader("tb1_J4086")
                t60 = reader("tb1_J5011")
                t61 = reader("tb1_J5012")
                t62 = reader("tb1_J5016")
                t63 = reader("tb1_J5021")
                t64 = reader("tb1_J5022")
                t65 = reader("tb1_J5026")
                t66 = reader("tb1_J5032")
                t67 = reader("tb1_J5036")
                t68 = reader("tb1_J5061")
                t69 = reader("tb1_J5062")
                t70 = reader("tb1_J5066")
                t71 = reader("tb1_J5081")
                t72 = reader("tb1_J5082")
                t73 = reader("tb1_J5086")


                ' Third column = first − second − sixth. For example, t1 = 100, t2 = 30 and t3 =
                ' 20 give jb1013 = 50.
                jb1013 = t1 - t2 - t3
                ' Row 03 has no first column, so its third column starts from 0. For example, t7 =
                ' 10 and t8 = 5 give −15.
                jb1033 = 0 - t7 - t8
                jb1043 = t9 - t10 - t11
                jb1053 = t12 - t13 - t14
                ' Group 1's row 06 is built, not read: rows 04 and 05 from JISNC11, plus the value
                ' Refer2 returns for four JBNC11A columns in the row with the same NENDO and TCD,
                ' HCD 888 and DIV 02.
                jb1061 = t9 + t12 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, "")
                jb1062 = t10 + t13 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, "")
                ' This adds the derived thirds of rows 04 and 05 to JBNC11A's third columns. It
                ' therefore equals jb1061 − jb1062 − jb1066 only when JBNC11A's columns keep the
                ' same first-minus-second-minus-sixth rule.
                jb1063 = jb1043 + jb1053 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, "")
                jb1066 = t11 + t14 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, "")
                jb1083 = t15 - t16 - t17
                ' Groups 2 to 5 apply the same rule to rows 01, 03, 06 and 08. Each group's row 02
                ' third column is computed inline in the insert and kept in no variable.
                jb2013 = t18 - t19 - t20
                jb2033 = 0 - t24 - t25
                jb2063 = t26 - t27 - t28
                jb2083 = t29 - t30 - t31
                jb3013 = t32 - t33 - t34
                jb3033 = 0 - t38 - t39
                jb3063 = t40 - t41 - t42
                jb3083 = t43 - t44 - t45
                jb4013 = t46 - t47 - t48
                jb4033 = 0 - t52 - t53
                jb4063 = t54 - t55 - t56
                jb4083 = t57 - t58 - t59
                jb5013 = t60 - t61 - t62
                jb5033 = 0 - t66 - t67
                jb5063 = t68 - t69 - t70
                jb5083 = t71 - t72 - t73

                ' The column list and the value list are built separately and must stay in the
                ' same order. Group 1 writes rows 01, 02, 03, 04, 05, 06, 08 and 09, and groups 2
                ' to 5 write rows 01, 02, 03, 06, 08 and 09. Each row has columns 1, 2, 3 and 6,
                ' except row 03, which has no 1: 129 columns in all.
                wsql = "insert into JBNC11("
                wsql = wsql & "  NENDO"
                wsql = wsql & " ,TUKI"
                wsql = wsql & " ,TCD"
                wsql = wsql & " ,HCD"
                wsql = wsql & " ,DIV"
                wsql = wsql & " ,CHKKEY"
                wsql = wsql & " ,JB1011"
                wsql = wsql & " ,JB1012"
                wsql = wsql & " ,JB1013"
                wsql = wsql & " ,JB1016"
                wsql = wsql & " ,JB1021"
                wsql = wsql & " ,JB1022"
                wsql = wsql & " ,JB1023"
                wsql = wsql & " ,JB1026"
                wsql = wsql & " ,JB1032"
                wsql = wsql & " ,JB1033"
                wsql = wsql & " ,JB1036"
                wsql = wsql & " ,JB1041"
                wsql = wsql & " ,JB1042"
                wsql = wsql & " ,JB1043"
                wsql = wsql & " ,JB1046"
                wsql = wsql & " ,JB1051"
                wsql = wsql & " ,JB1052"
                wsql = wsql & " ,JB1053"
                wsql = wsql & " ,JB1056"
                wsql = wsql & " ,JB1061"
                wsql = wsql & " ,JB1062"
                wsql = wsql & " ,JB1063"
                wsql = wsql & " ,JB1066"
                wsql = wsql & " ,JB1081"
                wsql = wsql & " ,JB1082"
                wsql = wsql & " ,JB1083"
                wsql = wsql & " ,JB1086"
                wsql = wsql & " ,JB1091"
                wsql = wsql & " ,JB1092"
                wsql = wsql & " ,JB1093"
                wsql = wsql & " ,JB1096"
                wsql = wsql & " ,JB2011"
                wsql = wsql & " ,JB2012"
                wsql = wsql & " ,JB2013"
                wsql = wsql & " ,JB2016"
                wsql = wsql & " ,JB2021"
                wsql = wsql & " ,JB2022"
                wsql = wsql & " ,JB2023"
                wsql = wsql & " ,JB2026"
                wsql = wsql & " ,JB2032"
                wsql = wsql & " ,JB2033"
                wsql = wsql & " ,JB2036"
                wsql = wsql & " ,JB2061"
                wsql = wsql & " ,JB2062"
                wsql = wsql & " ,JB2063"
                wsql = wsql & " ,JB2066"
                wsql = wsql & " ,JB2081"
                wsql = wsql & " ,JB2082"
                wsql = wsql & " ,JB2083"
                wsql = wsql & " ,JB2086"
                wsql = wsql & " ,JB2091"
                wsql = wsql & " ,JB2092"
                wsql = wsql & " ,JB2093"
                wsql = wsql & " ,JB2096"
                wsql = wsql & " ,JB3011"
                wsql = wsql & " ,JB3012"
                wsql = wsql & " ,JB3013"
                wsql = wsql & " ,JB3016"
                wsql = wsql & " ,JB3021"
                wsql = wsql & " ,JB3022"
                wsql = wsql & " ,JB3023"
                wsql = wsql & " ,JB3026"
                wsql = wsql & " ,JB3032"
                wsql = wsql & " ,JB3033"
                wsql = wsql & " ,JB3036"
                wsql = wsql & " ,JB3061"
                wsql = wsql & " ,JB3062"
                wsql = wsql & " ,JB3063"
                wsql = wsql & " ,JB3066"
                wsql = wsql & " ,JB3081"
                wsql = wsql & " ,JB3082"
                wsql = wsql & " ,JB3083"
                wsql = wsql & " ,JB3086"
                wsql = wsql & " ,JB3091"
                wsql = wsql & " ,JB3092"
                wsql = wsql & " ,JB3093"
                wsql = wsql & " ,JB3096"
                wsql = wsql & " ,JB4011"
                wsql = wsql & " ,JB4012"
                wsql = wsql & " ,JB4013"
                wsql = wsql & " ,JB4016"
                wsql = wsql & " ,JB4021"
                wsql = wsql & " ,JB4022"
                wsql = wsql & " ,JB4023"
                wsql = wsql & " ,JB4026"
                wsql = wsql & " ,JB4032"
                wsql = wsql & " ,JB4033"
                wsql = wsql & " ,JB4036"
                wsql = wsql & " ,JB4061"
                wsql = wsql & " ,JB4062"
                wsql = wsql & " ,JB4063"
                wsql = wsql & " ,JB4066"
                wsql = wsql & " ,JB4081"
                wsql = wsql & " ,JB4082"
                wsql = wsql & " ,JB4083"
                wsql = wsql & " ,JB4086"
                wsql = wsql & " ,JB4091"
                wsql = wsql & " ,JB4092"
                wsql = wsql & " ,JB4093"
                wsql = wsql & " ,JB4096"
                wsql = wsql & " ,JB5011"
                wsql = wsql & " ,JB5012"
                wsql = wsql & " ,JB5013"
                wsql = wsql & " ,JB5016"
                wsql = wsql & " ,JB5021"
                wsql = wsql & " ,JB5022"
                wsql = wsql & " ,JB5023"
                wsql = wsql & " ,JB5026"
                wsql = wsql & " ,JB5032"
                wsql = wsql & " ,JB5033"
                wsql = wsql & " ,JB5036"
                wsql = wsql & " ,JB5061"
                wsql = wsql & " ,JB5062"
                wsql = wsql & " ,JB5063"
                wsql = wsql & " ,JB5066"
                wsql = wsql & " ,JB5081"
                wsql = wsql & " ,JB5082"
                wsql = wsql & " ,JB5083"
                wsql = wsql & " ,JB5086"
                wsql = wsql & " ,JB5091"
                wsql = wsql & " ,JB5092"
                wsql = wsql & " ,JB5093"
                wsql = wsql & " ,JB5096"
                wsql = wsql & ")"
                wsql = wsql & " values("

                ' NENDO and TCD are copied back from the query result, which matched the filters
                ' built from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. NENDO is written quoted and TCD unquoted.
                wsql = wsql & " '" & reader("tb1_NENDO") & "'" '県調査年度()年度)
                wsql = wsql & ",null" '県表番号)
                wsql = wsql & "," & reader("tb1_TCD") '都道府県コード)
                ' 888 matches the delete's hcd = 888 and lies outside the 300 to 887 source range,
                ' so the next run deletes this row instead of summing it.
                wsql = wsql & "," & 888 '表番号?
                ' div goes in unquoted as 02, while chkkey on the next line goes in as quoted
                ' text.
                wsql = wsql & "," & div '種類
                wsql = wsql & ",'" & chkkey & "'" 'チェックキー
                ' Each third column below repeats the formula used for the jb variables, so a
                ' change to a formula has to be made in both places.
                wsql = wsql & "," & CStr(t1)
                wsql = wsql & "," & CStr(t2)
                wsql = wsql & "," & CStr(t1 - t2 - t3)
                wsql = wsql & "," & CStr(t3)
                wsql = wsql & "," & CStr(t4)
                wsql = wsql & "," & CStr(t5)
                wsql = wsql & "," & CStr(t4 - t5 - t6)
                wsql = wsql & "," & CStr(t6)
                wsql = wsql & "," & CStr(t7)
                wsql = wsql & "," & CStr(0 - t7 - t8)
                wsql = wsql & "," & CStr(t8)
                wsql = wsql & "," & CStr(t9)
                wsql = wsql & "," & CStr(t10)
                wsql = wsql & "," & CStr(t9 - t10 - t11)
                wsql = wsql & "," & CStr(t11)
                wsql = wsql & "," & CStr(t12)
                wsql = wsql & "," & CStr(t13)
                wsql = wsql & "," & CStr(t12 - t13 - t14)
                wsql = wsql & "," & CStr(t14)

                ' These four values call Refer2 again with the same filters as jb1061 to jb1066
                ' instead of reusing those variables. JB1091 to JB1096 use the variables, so both
                ' copies must change together or row 09 stops matching row 06.
                wsql = wsql & "," & CStr(t9 + t12 + Refer2("JBNC11A", "JB1101+JB1111+JB1121+JB1131", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, ""))
                wsql = wsql & "," & CStr(t10 + t13 + Refer2("JBNC11A", "JB1102+JB1112+JB1122+JB1132", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, ""))
                wsql = wsql & "," & CStr(jb1043 + jb1053 + Refer2("JBNC11A", "JB1103+JB1113+JB1123+JB1133", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, ""))
                wsql = wsql & "," & CStr(t11 + t14 + Refer2("JBNC11A", "JB1106+JB1116+JB1126+JB1136", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & hcd & " And " & "DIV" & " = " & div, ""))

                ' Row 08 of group 1, which goes into row 09 next to rows 01, 03 and 06.
                wsql = wsql & "," & CStr(t15)
                wsql = wsql & "," & CStr(t16)
                wsql = wsql & "," & CStr(t15 - t16 - t17)
                wsql = wsql & "," & CStr(t17)

                ' Row 09 sums rows 01, 03, 06 and 08, leaving out row 02 and the separate rows 04
                ' and 05, which are already inside 06. The first column has no row 03 term, e.g.
                ' t1 = 100, jb1061 = 40 and t15 = 10 give 150.
                wsql = wsql & "," & CStr(t1 + jb1061 + t15)
                wsql = wsql & "," & CStr(t2 + t7 + jb1062 + t16)
                ' Sums the row thirds. It equals JB1091 − JB1092 − JB1096 whenever each added
                ' third keeps the first-minus-second-minus-sixth rule.
                wsql = wsql & "," & CStr(jb1013 + jb1033 + jb1063 + jb1083)
                wsql = wsql & "," & CStr(t3 + t8 + jb1066 + t17)

                wsql = wsql & "," & CStr(t18)
                wsql = wsql & "," & CStr(t19)
                wsql = wsql & "," & CStr(t18 - t19 - t20)
                wsql = wsql & "," & CStr(t20)
                wsql = wsql & "," & CStr(t21)
                wsql = wsql & "," & CStr(t22)
                wsql = wsql & "," & CStr(t21 - t22 - t23)
                wsql = wsql & "," & CStr(t23)
                wsql = wsql & "," & CStr(t24)
                wsql = wsql & "," & CStr(0 - t24 - t25)
                wsql = wsql & "," & CStr(t25)
                wsql = wsql & "," & CStr(t26)
                wsql = wsql & "," & CStr(t27)
                wsql = wsql & "," & CStr(t26 - t27 - t28)
                wsql = wsql & "," & CStr(t28)
                wsql = wsql & "," & CStr(t29)
                wsql = wsql & "," & CStr(t30)
                wsql = wsql & "," & CStr(t29 - t30 - t31)
                wsql = wsql & "," & CStr(t31)

                ' Group 2's row 09 follows group 1's pattern, but its row 06 comes straight from
                ' JISNC11 with nothing added from JBNC11A.
                wsql = wsql & "," & CStr(t18 + t26 + t29)
                wsql = wsql & "," & CStr(t19 + t24 + t27 + t30)
                wsql = wsql & "," & CStr(jb2013 + jb2033 + jb2063 + jb2083)
                wsql = wsql & "," & CStr(t20 + t25 + t28 + t31)

                wsql = wsql & "," & CStr(t32)
                wsql = wsql & "," & CStr(t33)
                wsql = wsql & "," & CStr(t32 - t33 - t34)
                wsql = wsql & "," & CStr(t34)
                wsql = wsql & "," & CStr(t35)
                wsql = wsql & "," & CStr(t36)
                wsql = wsql & "," & CStr(t35 - t36 - t37)
                wsql = wsql & "," & CStr(t37)
                wsql = wsql & "," & CStr(t38)
                wsql = wsql & "," & CStr(0 - t38 - t39)
                wsql = wsql & "," & CStr(t39)
                wsql = wsql & "," & CStr(t40)
                wsql = wsql & "," & CStr(t41)
                wsql = wsql & "," & CStr(t40 - t41 - t42)
                wsql = wsql & "," & CStr(t42)
                wsql = wsql & "," & CStr(t43)
                wsql = wsql & "," & CStr(t44)
                wsql = wsql & "," & CStr(t43 - t44 - t45)
                wsql = wsql & "," & CStr(t45)

                ' Group 3 totals: rows 01, 06 and 08 for the first column, with row 03 added for
                ' the second and sixth.
                wsql = wsql & "," & CStr(t32 + t40 + t43)
                wsql = wsql & "," & CStr(t33 + t38 + t41 + t44)
                wsql = wsql & "," & CStr(jb3013 + jb3033 + jb3063 + jb3083)
                wsql = wsql & "," & CStr(t34 + t39 + t42 + t45)

                wsql = wsql & "," & CStr(t46)
                wsql = wsql & "," & CStr(t47)
                wsql = wsql & "," & CStr(t46 - t47 - t48)
                wsql = wsql & "," & CStr(t48)
                wsql = wsql & "," & CStr(t49)
                wsql = wsql & "," & CStr(t50)
                wsql = wsql & "," & CStr(t49 - t50 - t51)
                wsql = wsql & "," & CStr(t51)
                wsql = wsql & "," & CStr(t52)
                wsql = wsql & "," & CStr(0 - t52 - t53)
                wsql = wsql & "," & CStr(t53)
                wsql = wsql & "," & CStr(t54)
                wsql = wsql & "," & CStr(t55)
                wsql = wsql & "," & CStr(t54 - t55 - t56)
                wsql = wsql & "," & CStr(t56)
                wsql = wsql & "," & CStr(t57)
                wsql = wsql & "," & CStr(t58)
                wsql = wsql & "," & CStr(t57 - t58 - t59)
                wsql = wsql & "," & CStr(t59)

                ' Group 4 totals, built the same way as groups 2 and 3.
                wsql = wsql & "," & CStr(t46 + t54 + t57)
                wsql = wsql & "," & CStr(t47 + t52 + t55 + t58)
                wsql = wsql & "," & CStr(jb4013 + jb4033 + jb4063 + jb4083)
                wsql = wsql & "," & CStr(t48 + t53 + t56 + t59)

                wsql = wsql & "," & CStr(t60)
                wsql = wsql & "," & CStr(t61)
                wsql = wsql & "," & CStr(t60 - t61 - t62)
                wsql = wsql & "," & CStr(t62)
                wsql = wsql & "," & CStr(t63)
                wsql = wsql & "," & CStr(t64)
                wsql = wsql & "," & CStr(t63 - t64 - t65)
                wsql = wsql & "," & CStr(t65)
                wsql = wsql & "," & CStr(t66)
                wsql = wsql & "," & CStr(0 - t66 - t67)
                wsql = wsql & "," & CStr(t67)
                wsql = wsql & "," & CStr(t68)
                wsql = wsql & "," & CStr(t69)
                wsql = wsql & "," & CStr(t68 - t69 - t70)
                wsql = wsql & "," & CStr(t70)
                wsql = wsql & "," & CStr(t71)
                wsql = wsql & "," & CStr(t72)
                wsql = wsql & "," & CStr(t71 - t72 - t73)
                wsql = wsql & "," & CStr(t73)
                ' Group 5 totals close the value list. Its count must match the 123 JB columns
                ' named above.
                wsql = wsql & "," & CStr(t60 + t68 + t71)
                wsql = wsql & "," & CStr(t61 + t66 + t69 + t72)
                wsql = wsql & "," & CStr(jb5013 + jb5033 + jb5063 + jb5083)
                wsql = wsql & "," & CStr(t62 + t67 + t70 + t73)

                wsql = wsql & ");"

                'SQL
                'コマンドを実行_
                Call db.ExecuteSql(sql1)
                ' The insert is a separate call after the delete. If it throws, the old 888 row is
                ' already gone and the Catch rethrows, so this NENDO and TCD are left with no 888
                ' row.
                Call db.ExecuteSql(wsql)
            Else
                Call db.ExecuteSql(sql1)
            End If

            ' Reached only when the read, the conversions and each ExecuteSql call have all
            ' returned without throwing.
            fl = True

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so the caller can see which summary step failed.
            Throw New Exception("JBC11集2 " & ex.Message, ex)
        Finally
            ' Runs on both the normal and the throwing path, so the reader is disposed even when a
            ' conversion or an ExecuteSql call fails.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If

        End Try
        ' Always True at this point, since every failure leaves the method through the Throw.
        Return fl

    End Function

End Class
