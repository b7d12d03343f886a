' Recalculates derived amount columns for a set of paired JISNC11 and JISNC11A rows and writes
' them back. TALRORA11更 builds one SELECT that joins the two tables on NENDO, TCD and HCD. The
' query is filtered by the values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the gikbn1 switch.
' For each joined row it reads the input amounts as Decimal, derives difference and total columns
' in memory, and sends one UPDATE per table through db, keyed by that table's PKSEQ. The filter
' values must be set before the call, and the updates are sent inside the read loop while the
' reader is still open.
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every selected row has been recalculated; on any failure it throws
    ''' instead, so False is never returned. gikbn1 picks the scope: 0 limits the run to the single
    ''' HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers every HCD of the TCD whose 保険者マスタ row has SEL = 1. Any
    ''' other value matches no rows, so nothing is updated and True is still returned.
    ''' </summary>
    Public Function TALRORA11更(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the query or a
        ' later update throws.
        Dim myReader As OdbcDataReader = Nothing
        ' Becomes True only after the whole loop finishes without an exception.
        Dim flag As Boolean = False
        Dim sSql As String = ""

        ' Every column gets a tb1_ or tb2_ alias because both tables share names such as PKSEQ and
        ' the J1xxx columns. The loop reads values only by these aliases, so renaming an alias
        ' here needs the matching change in the myReader(...) lookups further down.
        sSql = "select "
        sSql &= " tb1.PKSEQ as tb1_PKSEQ"
        ' Both primary keys are carried so each joined row can update its own JISNC11 record and
        ' its own JISNC11A record separately.
        sSql &= ",tb2.PKSEQ as tb2_PKSEQ"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TUKI as tb1_TUKI"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.DIV as tb1_DIV"
        sSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sSql &= ",tb1.J1011 as tb1_J1011"
        sSql &= ",tb1.J1012 as tb1_J1012"
        sSql &= ",tb1.J1013 as tb1_J1013"
        sSql &= ",tb1.J1016 as tb1_J1016"
        sSql &= ",tb1.J1021 as tb1_J1021"
        sSql &= ",tb1.J1022 as tb1_J1022"
        sSql &= ",tb1.J1023 as tb1_J1023"
        sSql &= ",tb1.J1026 as tb1_J1026"
        sSql &= ",tb1.J1032 as tb1_J1032"
        sSql &= ",tb1.J1033 as tb1_J1033"
        sSql &= ",tb1.J1036 as tb1_J1036"
        sSql &= ",tb1.J1041 as tb1_J1041"
        sSql &= ",tb1.J1042 as tb1_J1042"
        sSql &= ",tb1.J1043 as tb1_J1043"
        sSql &= ",tb1.J1046 as tb1_J1046"
        sSql &= ",tb1.J1051 as tb1_J1051"
        sSql &= ",tb1.J1052 as tb1_J1052"
        sSql &= ",tb1.J1053 as tb1_J1053"
        sSql &= ",tb1.J1056 as tb1_J1056"
        sSql &= ",tb1.J1061 as tb1_J1061"
        sSql &= ",tb1.J1062 as tb1_J1062"
        sSql &= ",tb1.J1063 as tb1_J1063"
        sSql &= ",tb1.J1066 as tb1_J1066"
        sSql &= ",tb1.J1081 as tb1_J1081"
        sSql &= ",tb1.J1082 as tb1_J1082"
        sSql &= ",tb1.J1083 as tb1_J1083"
        sSql &= ",tb1.J1086 as tb1_J1086"
        sSql &= ",tb1.J1091 as tb1_J1091"
        sSql &= ",tb1.J1092 as tb1_J1092"
        sSql &= ",tb1.J1093 as tb1_J1093"
        sSql &= ",tb1.J1096 as tb1_J1096"
        sSql &= ",tb1.J2011 as tb1_J2011"
        sSql &= ",tb1.J2012 as tb1_J2012"
        sSql &= ",tb1.J2013 as tb1_J2013"
        sSql &= ",tb1.J2016 as tb1_J2016"
        sSql &= ",tb1.J2021 as tb1_J2021"
        sSql &= ",tb1.J2022 as tb1_J2022"
        sSql &= ",tb1.J2023 as tb1_J2023"
        sSql &= ",tb1.J2026 as tb1_J2026"
        sSql &= ",tb1.J2032 as tb1_J2032"
        sSql &= ",tb1.J2033 as tb1_J2033"
        sSql &= ",tb1.J2036 as tb1_J2036"
        sSql &= ",tb1.J2061 as tb1_J2061"
        sSql &= ",tb1.J2062 as tb1_J2062"
        sSql &= ",tb1.J2063 as tb1_J2063"
        sSql &= ",tb1.J2066 as tb1_J2066"
        sSql &= ",tb1.J2081 as tb1_J2081"
        sSql &= ",tb1.J2082 as tb1_J2082"
        sSql &= ",tb1.J2083 as tb1_J2083"
        sSql &= ",tb1.J2086 as tb1_J2086"
        sSql &= ",tb1.J2091 as tb1_J2091"
        sSql &= ",tb1.J2092 as tb1_J2092"
        sSql &= ",tb1.J2093 as tb1_J2093"
        sSql &= ",tb1.J2096 as tb1_J2096"
        sSql &= ",tb1.J3011 as tb1_J3011"
        sSql &= ",tb1.J3012 as tb1_J3012"
        sSql &= ",tb1.J3013 as tb1_J3013"
        sSql &= ",tb1.J3016 as tb1_J3016"
        sSql &= ",tb1.J3021 as tb1_J3021"
        sSql &= ",tb1.J3022 as tb1_J3022"
        sSql &= ",tb1.J3023 as tb1_J3023"
        sSql &= ",tb1.J3026 as tb1_J3026"
        sSql &= ",tb1.J3032 as tb1_J3032"
        sSql &= ",tb1.J3033 as tb1_J3033"
        sSql &= ",tb1.J3036 as tb1_J3036"
        sSql &= ",tb1.J3061 as tb1_J3061"
        sSql &= ",tb1.J3062 as tb1_J3062"
        sSql &= ",tb1.J3063 as tb1_J3063"
        sSql &= ",tb1.J3066 as tb1_J3066"
        sSql &= ",tb1.J3081 as tb1_J3081"
        sSql &= ",tb1.J3082 as tb1_J3082"
        sSql &= ",tb1.J3083 as tb1_J3083"
        sSql &= ",tb1.J3086 as tb1_J3086"
        sSql &= ",tb1.J3091 as tb1_J3091"
        sSql &= ",tb1.J3092 as tb1_J3092"
        sSql &= ",tb1.J3093 as tb1_J3093"
        sSql &= ",tb1.J3096 as tb1_J3096"
        sSql &= ",tb1.J5011 as tb1_J5011"
        sSql &= ",tb1.J5012 as tb1_J5012"
        sSql &= ",tb1.J5013 as tb1_J5013"
        sSql &= ",tb1.J5016 as tb1_J5016"
        sSql &= ",tb1.J5021 as tb1_J5021"
        sSql &= ",tb1.J5022 as tb1_J5022"
        sSql &= ",tb1.J5023 as tb1_J5023"
        sSql &= ",tb1.J5026 as tb1_J5026"
        sSql &= ",tb1.J5032 as tb1_J5032"
        sSql &= ",tb1.J5033 as tb1_J5033"
        sSql &= ",tb1.J5036 as tb1_J5036"
        sSql &= ",tb1.J5061 as tb1_J5061"
        sSql &= ",tb1.J5062 as tb1_J5062"
        sSql &= ",tb1.J5063 as tb1_J5063"
        sSql &= ",tb1.J5066 as tb1_J5066"
        sSql &= ",tb1.J5081 as tb1_J5081"
        sSql &= ",tb1.J5082 as tb1_J5082"
        sSql &= ",tb1.J5083 as tb1_J5083"
        sSql &= ",tb1.J5086 as tb1_J5086"
        sSql &= ",tb1.J5091 as tb1_J5091"
        sSql &= ",tb1.J5092 as tb1_J5092"
        sSql &= ",tb1.J5093 as tb1_J5093"
        sSql &= ",tb1.J5096 as tb1_J5096"
        sSql &= ",tb1.J4011 as tb1_J4011"
        sSql &= ",tb1.J4012 as tb1_J4012"
        sSql &= ",tb1.J4013 as tb1_J4013"
        sSql &= ",tb1.J4016 as tb1_J4016"
        sSql &= ",tb1.J4021 as tb1_J4021"
        sSql &= ",tb1.J4022 as tb1_J4022"
        sSql &= ",tb1.J4023 as tb1_J4023"
        sSql &= ",tb1.J4026 as tb1_J4026"
        sSql &= ",tb1.J4032 as tb1_J4032"
        sSql &= ",tb1.J4033 as tb1_J4033"
        sSql &= ",tb1.J4036 as tb1_J4036"
        sSql &= ",tb1.J4061 as tb1_J4061"
        sSql &= ",tb1.J4062 as tb1_J4062"
        sSql &= ",tb1.J4063 as tb1_J4063"
        sSql &= ",tb1.J4066 as tb1_J4066"
        sSql &= ",tb1.J4081 as tb1_J4081"
        sSql &= ",tb1.J4082 as tb1_J4082"
        sSql &= ",tb1.J4083 as tb1_J4083"
        sSql &= ",tb1.J4086 as tb1_J4086"
        sSql &= ",tb1.J4091 as tb1_J4091"
        sSql &= ",tb1.J4092 as tb1_J4092"
        sSql &= ",tb1.J4093 as tb1_J4093"
        sSql &= ",tb1.J4096 as tb1_J4096"
        ' From here the columns come from JISNC11A: rows J110x to J113x and the J6 and J7 groups.
        ' The J6 and J7 values are written back only by the second UPDATE.
        sSql &= ",tb2.J1101 as tb2_J1101"
        sSql &= ",tb2.J1102 as tb2_J1102"
        sSql &= ",tb2.J1103 as tb2_J1103"
        sSql &= ",tb2.J1106 as tb2_J1106"
        sSql &= ",tb2.J1111 as tb2_J1111"
        sSql &= ",tb2.J1112 as tb2_J1112"
        sSql &= ",tb2.J1113 as tb2_J1113"
        sSql &= ",tb2.J1116 as tb2_J1116"
        sSql &= ",tb2.J1121 as tb2_J1121"
        sSql &= ",tb2.J1122 as tb2_J1122"
        sSql &= ",tb2.J1123 as tb2_J1123"
        sSql &= ",tb2.J1126 as tb2_J1126"
        sSql &= ",tb2.J1131 as tb2_J1131"
        sSql &= ",tb2.J1132 as tb2_J1132"
        sSql &= ",tb2.J1133 as tb2_J1133"
        sSql &= ",tb2.J1136 as tb2_J1136"
        sSql &= ",tb2.J6011 as tb2_J6011"
        sSql &= ",tb2.J6012 as tb2_J6012"
        sSql &= ",tb2.J6013 as tb2_J6013"
        sSql &= ",tb2.J6016 as tb2_J6016"
        sSql &= ",tb2.J6021 as tb2_J6021"
        sSql &= ",tb2.J6022 as tb2_J6022"
        sSql &= ",tb2.J6023 as tb2_J6023"
        sSql &= ",tb2.J6026 as tb2_J6026"
        sSql &= ",tb2.J6032 as tb2_J6032"
        sSql &= ",tb2.J6033 as tb2_J6033"
        sSql &= ",tb2.J6036 as tb2_J6036"
        sSql &= ",tb2.J6061 as tb2_J6061"
        sSql &= ",tb2.J6062 as tb2_J6062"
        sSql &= ",tb2.J6063 as tb2_J6063"
        sSql &= ",tb2.J6066 as tb2_J6066"
        sSql &= ",tb2.J6081 as tb2_J6081"
        sSql &= ",tb2.J6082 as tb2_J6082"
        sSql &= ",tb2.J6083 as tb2_J6083"
        sSql &= ",tb2.J6086 as tb2_J6086"
        sSql &= ",tb2.J6091 as tb2_J6091"
        sSql &= ",tb2.J6092 as tb2_J6092"
        sSql &= ",tb2.J6093 as tb2_J6093"
        sSql &= ",tb2.J6096 as tb2_J6096"
        sSql &= ",tb2.J7011 as tb2_J7011"
        sSql &= ",tb2.J7012 as tb2_J7012"
        sSql &= ",tb2.J7013 as tb2_J7013"
        sSql &= ",tb2.J7016 as tb2_J7016"
        sSql &= ",tb2.J7021 as tb2_J7021"
        sSql &= ",tb2.J7022 as tb2_J7022"
        sSql &= ",tb2.J7023 as tb2_J7023"
        sSql &= ",tb2.J7026 as tb2_J7026"
        sSql &= ",tb2.J7032 as tb2_J7032"
        sSql &= ",tb2.J7033 as tb2_J7033"
        sSql &= ",tb2.J7036 as tb2_J7036"
        sSql &= ",tb2.J7061 as tb2_J7061"
        sSql &= ",tb2.J7062 as tb2_J7062"
        sSql &= ",tb2.J7063 as tb2_J7063"
        sSql &= ",tb2.J7066 as tb2_J7066"
        sSql &= ",tb2.J7081 as tb2_J7081"
        sSql &= ",tb2.J7082 as tb2_J7082"
        sSql &= ",tb2.J7083 as tb2_J7083"
        sSql &= ",tb2.J7086 as tb2_J7086"
        sSql &= ",tb2.J7091 as tb2_J7091"
        sSql &= ",tb2.J7092 as tb2_J7092"
        sSql &= ",tb2.J7093 as tb2_J7093"
        sSql &= ",tb2.J7096 as tb2_J7096"

        ' JISNC11 is tb1 and JISNC11A is tb2, both in the query and in the alias prefixes read by
        ' the loop.
        sSql &= " from JISNC11 as tb1"
        ' This is an inner join, so a JISNC11 row with no JISNC11A row for the same NENDO, TCD and
        ' HCD is not selected and is not recalculated.
        sSql &= " inner join JISNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The filter values are concatenated into the SQL text: NENDO is compared as a quoted
        ' string, while TCD and HCD are compared as unquoted numbers. gikbn1 is written as a
        ' literal, so the database picks the OR branch. With 0 the text reads (tb1.HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0) or (... and 0= 1). With 1 only the subquery branch can hold. The
        ' scalar subquery must return at most one row per TCD and HCD. If no master row exists it
        ' yields NULL, and the row is excluded. HCD is also limited to 1 through 887 inclusive.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and " & "  " & gikbn1.ToString() & "= 1))  and " & " tb1.HCD between 001 and 887 and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD"

        Try
            ' ExecuteSql2 returns an open data reader; the updates below go through db.ExecuteSql
            ' while this reader is still being read.
            myReader = db.ExecuteSql2(sSql)

            ' When nothing matches, the loop is skipped and the method still reports success.
            If myReader.HasRows = True Then
                While myReader.Read
                    ' Each value is converted from the reader's Object to Decimal. A NULL in any
                    ' of these columns cannot convert and raises an exception. That exception ends
                    ' the run, and the rows already updated stay updated.
                    Dim cJ1011 As Decimal = myReader("tb1_J1011")
                    Dim cJ1012 As Decimal = myReader("tb1_J1012")
                    Dim cJ1016 As Decimal = myReader("tb1_J1016")
                    Dim cJ1021 As Decimal = myReader("tb1_J1021")
                    Dim cJ1022 As Decimal = myReader("tb1_J1022")
                    Dim cJ1026 As Decimal = myReader("tb1_J1026")
                    Dim cJ1032 As Decimal = myReader("tb1_J1032")
                    Dim cJ1036 As Decimal = myReader("tb1_J1036")
                    Dim cJ1041 As Decimal = myReader("tb1_J1041")
                    Dim cJ1042 As Decimal = myReader("tb1_J1042")
                    Dim cJ1046 As Decimal = myReader("tb1_J1046")

                    ' JISNC11A rows J110x to J113x feed the combined J106x totals, together with
                    ' J104x and J105x from JISNC11.
                    Dim cJ1101 As Decimal = myReader("tb2_J1101")
                    Dim cJ1102 As Decimal = myReader("tb2_J1102")
                    Dim cJ1106 As Decimal = myReader("tb2_J1106")
                    Dim cJ1111 As Decimal = myReader("tb2_J1111")
                    Dim cJ1112 As Decimal = myReader("tb2_J1112")
                    Dim cJ1116 As Decimal = myReader("tb2_J1116")
                    Dim cJ1121 As Decimal = myReader("tb2_J1121")
                    Dim cJ1122 As Decimal = myReader("tb2_J1122")
                    Dim cJ1126 As Decimal = myReader("tb2_J1126")
                    Dim cJ1131 As Decimal = myReader("tb2_J1131")
                    Dim cJ1132 As Decimal = myReader("tb2_J1132")
                    Dim cJ1136 As Decimal = myReader("tb2_J1136")

                    ' J105x is read apart from the other J10xx inputs but goes into the same J106x
                    ' sums as J104x.
                    Dim cJ1051 As Decimal = myReader("tb1_J1051")
                    Dim cJ1052 As Decimal = myReader("tb1_J1052")
                    Dim cJ1056 As Decimal = myReader("tb1_J1056")

                    ' Row J108x is the last term of each J109x total and gets its own difference
                    ' J1083.
                    Dim cJ1081 As Decimal = myReader("tb1_J1081")
                    Dim cJ1082 As Decimal = myReader("tb1_J1082")
                    Dim cJ1086 As Decimal = myReader("tb1_J1086")

                    ' J6 and J7, like J2, J3, J5 and J4, read the same fourteen inputs: suffixes
                    ' 11, 12, 16, 21, 22, 26, 32, 36, 61, 62, 66, 81, 82 and 86. They are derived
                    ' with the same formulas, with only the group digit changing.
                    Dim cJ6011 As Decimal = myReader("tb2_J6011")
                    Dim cJ6012 As Decimal = myReader("tb2_J6012")
                    Dim cJ6016 As Decimal = myReader("tb2_J6016")
                    Dim cJ6021 As Decimal = myReader("tb2_J6021")
                    Dim cJ6022 As Decimal = myReader("tb2_J6022")
                    Dim cJ6026 As Decimal = myReader("tb2_J6026")
                    Dim cJ6032 As Decimal = myReader("tb2_J6032")
                    Dim cJ6036 As Decimal = myReader("tb2_J6036")
                    Dim cJ6061 As Decimal = myReader("tb2_J6061")
                    Dim cJ6062 As Decimal = myReader("tb2_J6062")
                    Dim cJ6066 As Decimal = myReader("tb2_J6066")
                    Dim cJ6081 As Decimal = myReader("tb2_J6081")
                    Dim cJ6082 As Decimal = myReader("tb2_J6082")
                    Dim cJ6086 As Decimal = myReader("tb2_J6086")

                    ' J2 inputs, all from JISNC11 and written back to JISNC11.
                    Dim cJ2011 As Decimal = myReader("tb1_J2011")
                    Dim cJ2012 As Decimal = myReader("tb1_J2012")
                    Dim cJ2016 As Decimal = myReader("tb1_J2016")
                    Dim cJ2021 As Decimal = myReader("tb1_J2021")
                    Dim cJ2022 As Decimal = myReader("tb1_J2022")
                    Dim cJ2026 As Decimal = myReader("tb1_J2026")
                    Dim cJ2032 As Decimal = myReader("tb1_J2032")
                    Dim cJ2036 As Decimal = myReader("tb1_J2036")
                    Dim cJ2061 As Decimal = myReader("tb1_J2061")
                    Dim cJ2062 As Decimal = myReader("tb1_J2062")
                    Dim cJ2066 As Decimal = myReader("tb1_J2066")
                    Dim cJ2081 As Decimal = myReader("tb1_J2081")
                    Dim cJ2082 As Decimal = myReader("tb1_J2082")
                    Dim cJ2086 As Decimal = myReader("tb1_J2086")

                    ' J7 inputs, written back to JISNC11A together with J6.
                    Dim cJ7011 As Decimal = myReader("tb2_J7011")
                    Dim cJ7012 As Decimal = myReader("tb2_J7012")
                    Dim cJ7016 As Decimal = myReader("tb2_J7016")
                    Dim cJ7021 As Decimal = myReader("tb2_J7021")
                    Dim cJ7022 As Decimal = myReader("tb2_J7022")
                    Dim cJ7026 As Decimal = myReader("tb2_J7026")
                    Dim cJ7032 As Decimal = myReader("tb2_J7032")
                    Dim cJ7036 As Decimal = myReader("tb2_J7036")
                    Dim cJ7061 As Decimal = myReader("tb2_J7061")
                    Dim cJ7062 As Decimal = myReader("tb2_J7062")
                    Dim cJ7066 As Decimal = myReader("tb2_J7066")
                    Dim cJ7081 As Decimal = myReader("tb2_J7081")
                    Dim cJ7082 As Decimal = myReader("tb2_J7082")
                    Dim cJ7086 As Decimal = myReader("tb2_J7086")

                    ' J3 inputs, from JISNC11.
                    Dim cJ3011 As Decimal = myReader("tb1_J3011")
                    Dim cJ3012 As Decimal = myReader("tb1_J3012")
                    Dim cJ3016 As Decimal = myReader("tb1_J3016")
                    Dim cJ3021 As Decimal = myReader("tb1_J3021")
                    Dim cJ3022 As Decimal = myReader("tb1_J3022")
                    Dim cJ3026 As Decimal = myReader("tb1_J3026")
                    Dim cJ3032 As Decimal = myReader("tb1_J3032")
                    Dim cJ3036 As Decimal = myReader("tb1_J3036")
                    Dim cJ3061 As Decimal = myReader("tb1_J3061")
                    Dim cJ3062 As Decimal = myReader("tb1_J3062")
                    Dim cJ3066 As Decimal = myReader("tb1_J3066")
                    Dim cJ3081 As Decimal = myReader("tb1_J3081")
                    Dim cJ3082 As Decimal = myReader("tb1_J3082")
                    Dim cJ3086 As Decimal = myReader("tb1_J3086")

                    ' J5 inputs. Each group is computed only from its own columns, so the order J5
                    ' before J4 does not affect the results.
                    Dim cJ5011 As Decimal = myReader("tb1_J5011")
                    Dim cJ5012 As Decimal = myReader("tb1_J5012")
                    Dim cJ5016 As Decimal = myReader("tb1_J5016")
                    Dim cJ5021 As Decimal = myReader("tb1_J5021")
                    Dim cJ5022 As Decimal = myReader("tb1_J5022")
                    Dim cJ5026 As Decimal = myReader("tb1_J5026")
                    Dim cJ5032 As Decimal = myReader("tb1_J5032")
                    Dim cJ5036 As Decimal = myReader("tb1_J5036")
                    Dim cJ5061 As Decimal = myReader("tb1_J5061")
                    Dim cJ5062 As Decimal = myReader("tb1_J5062")
                    Dim cJ5066 As Decimal = myReader("tb1_J5066")
                    Dim cJ5081 As Decimal = myReader("tb1_J5081")
                    Dim cJ5082 As Decimal = myReader("tb1_J5082")
                    Dim cJ5086 As Decimal = myReader("tb1_J5086")

                    ' J4 inputs, the last group read from JISNC11.
                    Dim cJ4011 As Decimal = myReader("tb1_J4011")
                    Dim cJ4012 As Decimal = myReader("tb1_J4012")
                    Dim cJ4016 As Decimal = myReader("tb1_J4016")
                    Dim cJ4021 As Decimal = myReader("tb1_J4021")
                    Dim cJ4022 As Decimal = myReader("tb1_J4022")
                    Dim cJ4026 As Decimal = myReader("tb1_J4026")
                    Dim cJ4032 As Decimal = myReader("tb1_J4032")
                    Dim cJ4036 As Decimal = myReader("tb1_J4036")
                    Dim cJ4061 As Decimal = myReader("tb1_J4061")
                    Dim cJ4062 As Decimal = myReader("tb1_J4062")
                    Dim cJ4066 As Decimal = myReader("tb1_J4066")
                    Dim cJ4081 As Decimal = myReader("tb1_J4081")
                    Dim cJ4082 As Decimal = myReader("tb1_J4082")
                    Dim cJ4086 As Decimal = myReader("tb1_J4086")

                    '計算--

                    'J1013
                    Dim cJ1013 As Decimal = cJ1011 - cJ1012 - cJ1016
                    'J1033
                    Dim cJ1033 As Decimal = 0 - cJ1032 - cJ1036
                    'J1043
                    Dim cJ1043 As Decimal = cJ1041 - cJ1042 - cJ1046
                    'J1103
                    Dim cJ1103 As Decimal = cJ1101 - cJ1102 - cJ1106
                    'J1113
                    Dim cJ1113 As Decimal = cJ1111 - cJ1112 - cJ1116
                    'J1123
                    Dim cJ1123 As Decimal = cJ1121 - cJ1122 - cJ1126
                    'J1133
                    Dim cJ1133 As Decimal = cJ1131 - cJ1132 - cJ1136

                    'J1053
                    Dim cJ1053 As Decimal = cJ1051 - cJ1052 - cJ1056

                    'J1061
                    Dim c1063_1 As Decimal = cJ1041 + cJ1101 + cJ1111 + cJ1121 + cJ1131 + cJ1051
                    'J1062
                    Dim c1063_2 As Decimal = cJ1042 + cJ1102 + cJ1112 + cJ1122 + cJ1132 + cJ1052
                    'J1063
                    Dim c1063_3 As Decimal = cJ1043 + cJ1103 + cJ1113 + cJ1123 + cJ1133 + cJ1053
                    'J1066
                    Dim cJ1066 As Decimal = cJ1046 + cJ1106 + cJ1116 + cJ1126 + cJ1136 + cJ1056
                    'J1083
                    Dim cJ1083 As Decimal = cJ1081 - cJ1082 - cJ1086
                    'J6013
                    Dim cJ6013 As Decimal = cJ6011 - cJ6012 - cJ6016
                    'J6033
                    Dim cJ6033 As Decimal = 0 - cJ6032 - cJ6036
                    'J6063
                    Dim cJ6063 As Decimal = cJ6061 - cJ6062 - cJ6066
                    'J6083
                    Dim cJ6083 As Decimal = cJ6081 - cJ6082 - cJ6086
                    'J2013
                    Dim cJ2013 As Decimal = cJ2011 - cJ2012 - cJ2016
                    'J2033
                    Dim cJ2033 As Decimal = 0 - cJ2032 - cJ2036
                    'J2063
                    Dim cJ2063 As Decimal = cJ2061 - cJ2062 - cJ2066
                    'J2083
                    Dim cJ2083 As Decimal = cJ2081 - cJ2082 - cJ2086
                    'J7013
                    Dim cJ7013 As Decimal = cJ7011 - cJ7012 - cJ7016
                    'J7033
                    Dim cJ7033 As Decimal = 0 - cJ7032 - cJ7036
                    'J7063
                    Dim cJ7063 As Decimal = cJ7061 - cJ7062 - cJ7066
                    'J7083
                    Dim cJ7083 As Decimal = cJ7081 - cJ7082 - cJ7086
                    'J3013
                    Dim cJ3013 As Decimal = cJ3011 - cJ3012 - cJ3016
                    'J3033
                    Dim cJ3033 As Decimal = 0 - cJ3032 - cJ3036
                    'J3063
                    Dim cJ3063 As Decimal = cJ3061 - cJ3062 - cJ3066
                    'J3083
                    Dim cJ3083 As Decimal = cJ3081 - cJ3082 - cJ3086
                    'J5013
                    Dim cJ5013 As Decimal = cJ5011 - cJ5012 - cJ5016
                    'J5033
                    Dim cJ5033 As Decimal = 0 - cJ5032 - cJ5036
                    'J5063
                    Dim cJ5063 As Decimal = cJ5061 - cJ5062 - cJ5066
                    'J5083
                    Dim cJ5083 As Decimal = cJ5081 - cJ5082 - cJ5086
                    'J4013
                    Dim cJ4013 As Decimal = cJ4011 - cJ4012 - cJ4016
                    'J4033
                    Dim cJ4033 As Decimal = 0 - cJ4032 - cJ4036
                    'J4063
                    Dim cJ4063 As Decimal = cJ4061 - cJ4062 - cJ4066
                    'J4083
                    Dim cJ4083 As Decimal = cJ4081 - cJ4082 - cJ4086


                    ' Writes the derived JISNC11 values. Each row with a column 1 input gets 3 = 1
                    ' - 2 - 6. Row 03 has no column 1 input, so it gets 3 = -2 - 6. Row 09 totals
                    ' the others. Example: J1011 = 100, J1012 = 30 and J1016 = 10 give J1013 = 60,
                    ' while J1032 = 20 and J1036 = 5 give J1033 = -25.
                    sSql = "UPDATE JISNC11 SET "
                    sSql &= " J1013 =  " & cJ1013
                    ' In VB, & binds more loosely than + and -, so the Decimal arithmetic runs
                    ' first and only its result is appended. For example, J1021 = 50, J1022 = 20
                    ' and J1026 = 5 write 25. The same applies to every unparenthesized sum below.
                    sSql &= ",J1023 =  " & cJ1021 - cJ1022 - cJ1026
                    ' A negative result is appended with its minus sign, as in J1033 =  -25, which
                    ' the database reads as a negative literal.
                    sSql &= ",J1033 =  " & cJ1033
                    sSql &= ",J1043 =  " & cJ1043
                    sSql &= ",J1053 =  " & cJ1053
                    ' J1061, J1062 and J1063 are overwritten with column-wise sums over rows 04
                    ' and 05 and JISNC11A rows 10 to 13, and J1066 sums column 6 the same way.
                    ' Because J1063 adds the already derived column 3 values, it equals J1061 -
                    ' J1062 - J1066.
                    sSql &= ",J1061 =  " & c1063_1
                    sSql &= ",J1062 =  " & c1063_2
                    sSql &= ",J1063 =  " & c1063_3
                    sSql &= ",J1066 =  " & cJ1066
                    sSql &= ",J1083 =  " & cJ1083
                    ' Column 1 of the J1 total adds rows 01, 06 and 08. Row 03 enters only columns
                    ' 2, 3 and 6, and row 02 enters none of the J109x totals. Example: J1011 =
                    ' 100, a computed J1061 of 40 and J1081 = 10 give J1091 = 150.
                    sSql &= ",J1091 =  " & cJ1011 + c1063_1 + cJ1081
                    sSql &= ",J1092 =  " & cJ1012 + cJ1032 + c1063_2 + cJ1082
                    ' Built from the derived J1013, J1033, J1063 and J1083, so J1093 always equals
                    ' J1091 - J1092 - J1096 for the same inputs.
                    sSql &= ",J1093 =  " & cJ1013 + cJ1033 + c1063_3 + cJ1083
                    sSql &= ",J1096 =  " & cJ1016 + cJ1036 + cJ1066 + cJ1086
                    ' J2 has no rows 04, 05 or 10 to 13. Its row 06 difference comes straight from
                    ' its own columns, so J2091 adds only rows 01, 06 and 08.
                    sSql &= ",J2013 =  " & cJ2013
                    sSql &= ",J2023 =  " & cJ2021 - cJ2022 - cJ2026
                    sSql &= ",J2033 =  " & cJ2033
                    sSql &= ",J2063 =  " & cJ2063
                    sSql &= ",J2083 =  " & cJ2083
                    sSql &= ",J2091 =  " & cJ2011 + cJ2061 + cJ2081
                    sSql &= ",J2092 =  " & cJ2012 + cJ2032 + cJ2062 + cJ2082
                    sSql &= ",J2093 =  " & cJ2013 + cJ2033 + cJ2063 + cJ2083
                    sSql &= ",J2096 =  " & cJ2016 + cJ2036 + cJ2066 + cJ2086
                    ' J3 repeats the J2 formulas on its own columns.
                    sSql &= ",J3013 =  " & cJ3013
                    sSql &= ",J3023 =  " & cJ3021 - cJ3022 - cJ3026
                    sSql &= ",J3033 =  " & cJ3033
                    sSql &= ",J3063 =  " & cJ3063
                    sSql &= ",J3083 =  " & cJ3083
                    sSql &= ",J3091 =  " & cJ3011 + cJ3061 + cJ3081
                    sSql &= ",J3092 =  " & cJ3012 + cJ3032 + cJ3062 + cJ3082
                    sSql &= ",J3093 =  " & cJ3013 + cJ3033 + cJ3063 + cJ3083
                    sSql &= ",J3096 =  " & cJ3016 + cJ3036 + cJ3066 + cJ3086
                    ' J5 repeats the J2 formulas on its own columns.
                    sSql &= ",J5013 =  " & cJ5013
                    sSql &= ",J5023 =  " & cJ5021 - cJ5022 - cJ5026
                    sSql &= ",J5033 =  " & cJ5033
                    sSql &= ",J5063 =  " & cJ5063
                    sSql &= ",J5083 =  " & cJ5083
                    sSql &= ",J5091 =  " & cJ5011 + cJ5061 + cJ5081
                    sSql &= ",J5092 =  " & cJ5012 + cJ5032 + cJ5062 + cJ5082
                    sSql &= ",J5093 =  " & cJ5013 + cJ5033 + cJ5063 + cJ5083
                    sSql &= ",J5096 =  " & cJ5016 + cJ5036 + cJ5066 + cJ5086
                    ' J4 repeats the J2 formulas on its own columns.
                    sSql &= ",J4013 =  " & cJ4013
                    sSql &= ",J4023 =  " & cJ4021 - cJ4022 - cJ4026
                    sSql &= ",J4033 =  " & cJ4033
                    sSql &= ",J4063 =  " & cJ4063
                    sSql &= ",J4083 =  " & cJ4083
                    sSql &= ",J4091 =  " & cJ4011 + cJ4061 + cJ4081
                    sSql &= ",J4092 =  " & cJ4012 + cJ4032 + cJ4062 + cJ4082
                    sSql &= ",J4093 =  " & cJ4013 + cJ4033 + cJ4063 + cJ4083
                    sSql &= ",J4096 =  " & cJ4016 + cJ4036 + cJ4066 + cJ4086

                    ' Keyed by JISNC11's own PKSEQ. If several JISNC11A rows join one JISNC11 row,
                    ' this record is rewritten once per match. The values taken from JISNC11A
                    ' (J1061 to J1066 and J1091 to J1096) then end up reflecting whichever match
                    ' was read last.
                    sSql += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    ' Each statement is sent on its own and this method opens no transaction. An
                    ' exception partway through leaves the earlier rows rewritten unless db itself
                    ' wraps the run.
                    db.ExecuteSql(sSql)


                    ' Writes the derived JISNC11A values: the differences for rows 10 to 13 of J1,
                    ' and the J6 and J7 groups, which follow the J2 pattern.
                    sSql = "UPDATE JISNC11A SET "
                    ' These four differences are also part of the J1063 sum written to JISNC11
                    ' above.
                    sSql &= " J1103 =  " & cJ1103
                    sSql &= ",J1113 =  " & cJ1113
                    sSql &= ",J1123 =  " & cJ1123
                    sSql &= ",J1133 =  " & cJ1133
                    sSql &= ",J6013 =  " & cJ6013
                    sSql &= ",J6023 =  " & cJ6021 - cJ6022 - cJ6026
                    sSql &= ",J6033 =  " & cJ6033
                    sSql &= ",J6063 =  " & cJ6063
                    sSql &= ",J6083 =  " & cJ6083
                    sSql &= ",J6091 =  " & cJ6011 + cJ6061 + cJ6081
                    ' These parentheses, and the ones at J7091 and J7092, do not change the
                    ' result, since & already applies after the addition.
                    sSql &= ",J6092 =  " & (cJ6012 + cJ6032 + cJ6062 + cJ6082)
                    sSql &= ",J6093 =  " & cJ6013 + cJ6033 + cJ6063 + cJ6083
                    sSql &= ",J6096 =  " & cJ6016 + cJ6036 + cJ6066 + cJ6086
                    sSql &= ",J7013 =  " & cJ7013
                    sSql &= ",J7023 =  " & cJ7021 - cJ7022 - cJ7026
                    sSql &= ",J7033 =  " & cJ7033
                    sSql &= ",J7063 =  " & cJ7063
                    sSql &= ",J7083 =  " & cJ7083
                    sSql &= ",J7091 =  " & (cJ7011 + cJ7061 + cJ7081)
                    sSql &= ",J7092 =  " & (cJ7012 + cJ7032 + cJ7062 + cJ7082)
                    sSql &= ",J7093 =  " & cJ7013 + cJ7033 + cJ7063 + cJ7083
                    sSql &= ",J7096 =  " & cJ7016 + cJ7036 + cJ7066 + cJ7086

                    ' Keyed by JISNC11A's PKSEQ, so each joined row updates the JISNC11A record it
                    ' was read from.
                    sSql += " where PKSEQ = " & myReader("tb2_PKSEQ") & ";"
                    ' Runs only after the JISNC11 update for the same joined row has succeeded,
                    ' because an exception there skips straight to Catch.
                    db.ExecuteSql(sSql)

                End While
            End If

            ' Reached only when the query and every update have succeeded.
            flag = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The caller receives this exception instead of a False result.
            Throw New Exception("TALRORA11更 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure; myReader is still Nothing only if ExecuteSql2 itself
            ' threw.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' The value is always True here, because every failure path throws before this point.
        Return flag

    End Function
End Class
