' Rebuilds one prefecture-wide summary row in JBNG from the insurer rows in JISNG for the current
' year. Everything it uses comes from shared state: gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv and
' the db helper, and it sets gchkkey before any SQL runs. The order of work is fixed. First it
' deletes the matching JBNG rows, then it sums the JISNG amount columns over the selected
' insurers, then it inserts one row with HCD 999. That row carries the raw sums, a derived total
' for each column group, and grand totals across several groups.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin


    ''' <summary>
    ''' Returns True when the delete (and the insert, if there was data) has run. On any failure it
    ''' throws instead, so a caller never actually receives False.
    ''' </summary>
    Public Function JBG公集1() As Boolean
        Dim rs As OdbcDataReader = Nothing
        JBG公集1 = False

        ' The key joins gﾈﾝﾄﾞ in the yyyy pattern, six zeros, and zero-padded TCD, HCD and
        ' division. For example, year 2023 with TCD 13, HCD 5 and div 1 gives "20230000001300501".
        ' The key uses gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ even though the inserted row's HCD is 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim sql As String
        Dim sql2 As String
        sql = "delete from JBNG"
        ' NENDO is compared as quoted text, while TCD and HCD are bare numbers. The delete runs
        ' before the select, so a rerun replaces the old row instead of adding a second one, as
        ' long as HCD matches the inserted row.
        sql = sql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

        ' NENDO and TCD are each filtered to a single value and then grouped, so the select yields
        ' at most one row.
        sql2 = "select "
        sql2 = sql2 & " NENDO as tb1_NENDO "
        sql2 = sql2 & ",TCD   as tb1_TCD "

        ' The tb1_ aliases are the names that rs.Item reads back below. Renaming one column here
        ' means changing the matching read as well.
        sql2 = sql2 & ",sum(J0011) as tb1_J0011"
        sql2 = sql2 & ",sum(J0012) as tb1_J0012"
        sql2 = sql2 & ",sum(J0013) as tb1_J0013"
        sql2 = sql2 & ",sum(J0014) as tb1_J0014"
        sql2 = sql2 & ",sum(J0021) as tb1_J0021"
        sql2 = sql2 & ",sum(J0022) as tb1_J0022"
        sql2 = sql2 & ",sum(J0023) as tb1_J0023"
        sql2 = sql2 & ",sum(J0024) as tb1_J0024"
        sql2 = sql2 & ",sum(J0031) as tb1_J0031"
        sql2 = sql2 & ",sum(J0032) as tb1_J0032"
        sql2 = sql2 & ",sum(J0033) as tb1_J0033"
        sql2 = sql2 & ",sum(J0034) as tb1_J0034"
        sql2 = sql2 & ",sum(J0041) as tb1_J0041"
        sql2 = sql2 & ",sum(J0042) as tb1_J0042"
        sql2 = sql2 & ",sum(J0043) as tb1_J0043"
        sql2 = sql2 & ",sum(J0044) as tb1_J0044"
        sql2 = sql2 & ",sum(J0051) as tb1_J0051"
        sql2 = sql2 & ",sum(J0052) as tb1_J0052"
        sql2 = sql2 & ",sum(J0053) as tb1_J0053"
        sql2 = sql2 & ",sum(J0054) as tb1_J0054"
        sql2 = sql2 & ",sum(J0061) as tb1_J0061"
        sql2 = sql2 & ",sum(J0062) as tb1_J0062"
        sql2 = sql2 & ",sum(J0063) as tb1_J0063"
        sql2 = sql2 & ",sum(J0064) as tb1_J0064"
        sql2 = sql2 & ",sum(J0071) as tb1_J0071"
        sql2 = sql2 & ",sum(J0072) as tb1_J0072"
        sql2 = sql2 & ",sum(J0075) as tb1_J0075"
        sql2 = sql2 & ",sum(J0131) as tb1_J0131"
        sql2 = sql2 & ",sum(J0132) as tb1_J0132"
        sql2 = sql2 & ",sum(J0135) as tb1_J0135"
        sql2 = sql2 & ",sum(J0082) as tb1_J0082"
        sql2 = sql2 & ",sum(J0085) as tb1_J0085"
        sql2 = sql2 & ",sum(J0091) as tb1_J0091"
        sql2 = sql2 & ",sum(J0092) as tb1_J0092"
        sql2 = sql2 & ",sum(J0095) as tb1_J0095"
        sql2 = sql2 & ",sum(J0121) as tb1_J0121"
        sql2 = sql2 & ",sum(J0122) as tb1_J0122"
        sql2 = sql2 & ",sum(J0125) as tb1_J0125"
        sql2 = sql2 & ",sum(J0101) as tb1_J0101"
        sql2 = sql2 & ",sum(J0102) as tb1_J0102"
        sql2 = sql2 & ",sum(J0105) as tb1_J0105"

        sql2 = sql2 & " from JISNG as tb1"
        ' Only insurers with HCD from 1 to 299 are included, and only those whose 報告マスタ row for
        ' the same TCD and HCD has J_ADD = 1. The scalar subquery expects exactly one 報告マスタ row
        ' per TCD and HCD.
        sql2 = sql2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
             "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
             "  and  tb1.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
             " and tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
             "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
             " and  tb1.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
             " group by nendo, tcd;"
        Try

            ' The delete runs even when no JISNG rows qualify afterwards. In that case the summary
            ' row is simply removed and nothing replaces it.
            db.ExecuteSql(sql)

            rs = db.ExecuteSql2(sql2)

            ' With no qualifying rows nothing is inserted, yet the function still returns True. A
            ' single Read is enough because the grouping leaves at most one row.
            If rs.HasRows Then
                rs.Read()
                Dim j0011 As Decimal
                Dim j0012 As Decimal
                Dim j0013 As Decimal
                Dim j0014 As Decimal

                Dim j0021 As Decimal
                Dim j0022 As Decimal
                Dim j0023 As Decimal
                Dim j0024 As Decimal

                Dim j0031 As Decimal
                Dim j0032 As Decimal
                Dim j0033 As Decimal
                Dim j0034 As Decimal

                Dim j0041 As Decimal
                Dim j0042 As Decimal
                Dim j0043 As Decimal
                Dim j0044 As Decimal

                Dim j0051 As Decimal
                Dim j0052 As Decimal
                Dim j0053 As Decimal
                Dim j0054 As Decimal

                Dim j0061 As Decimal
                Dim j0062 As Decimal
                Dim j0063 As Decimal
                Dim j0064 As Decimal

                Dim j0071 As Decimal
                Dim j0072 As Decimal
                Dim j0075 As Decimal

                Dim j0131 As Decimal
                Dim j0132 As Decimal
                Dim j0135 As Decimal

                Dim j0082 As Decimal
                Dim j0085 As Decimal

                Dim j0091 As Decimal
                Dim j0092 As Decimal
                Dim j0095 As Decimal

                Dim j0121 As Decimal
                Dim j0122 As Decimal
                Dim j0125 As Decimal

                Dim j0101 As Decimal
                Dim j0102 As Decimal
                Dim j0105 As Decimal

                ' Option Strict Off converts each sum to Decimal implicitly. A column whose values
                ' are all NULL sums to NULL, and converting DBNull to Decimal throws, which ends
                ' up in the Catch.
                j0011 = rs.Item("tb1_J0011")
                j0012 = rs.Item("tb1_J0012")
                j0013 = rs.Item("tb1_J0013")
                j0014 = rs.Item("tb1_J0014")

                j0021 = rs.Item("tb1_J0021")
                j0022 = rs.Item("tb1_J0022")
                j0023 = rs.Item("tb1_J0023")
                j0024 = rs.Item("tb1_J0024")

                j0031 = rs.Item("tb1_J0031")
                j0032 = rs.Item("tb1_J0032")
                j0033 = rs.Item("tb1_J0033")
                j0034 = rs.Item("tb1_J0034")

                j0041 = rs.Item("tb1_J0041")
                j0042 = rs.Item("tb1_J0042")
                j0043 = rs.Item("tb1_J0043")
                j0044 = rs.Item("tb1_J0044")

                j0051 = rs.Item("tb1_J0051")
                j0052 = rs.Item("tb1_J0052")
                j0053 = rs.Item("tb1_J0053")
                j0054 = rs.Item("tb1_J0054")

                j0061 = rs.Item("tb1_J0061")
                j0062 = rs.Item("tb1_J0062")
                j0063 = rs.Item("tb1_J0063")
                j0064 = rs.Item("tb1_J0064")


                j0071 = rs.Item("tb1_J0071")
                j0072 = rs.Item("tb1_J0072")
                j0075 = rs.Item("tb1_J0075")

                j0131 = rs.Item("tb1_J0131")
                j0132 = rs.Item("tb1_J0132")
                j0135 = rs.Item("tb1_J0135")

                j0082 = rs.Item("tb1_J0082")
                j0085 = rs.Item("tb1_J0085")

                j0091 = rs.Item("tb1_J0091")
                j0092 = rs.Item("tb1_J0092")
                j0095 = rs.Item("tb1_J0095")

                j0121 = rs.Item("tb1_J0121")
                j0122 = rs.Item("tb1_J0122")
                j0125 = rs.Item("tb1_J0125")

                j0101 = rs.Item("tb1_J0101")
                j0102 = rs.Item("tb1_J0102")
                j0105 = rs.Item("tb1_J0105")


                Dim lj0073 As Decimal
                Dim lj0083 As Decimal
                Dim lj0093 As Decimal
                Dim lj0103 As Decimal

                ' These four partial results feed only the JB0113 grand total. For example,
                ' J0071=100, J0072=30 and J0075=10 give 60.
                lj0073 = j0071 - j0072 - j0075
                ' There is no J0081 column, so this group starts from zero. J0082=5 and J0085=2
                ' give -7.
                lj0083 = -j0082 - j0085
                lj0093 = j0091 - j0092 - j0095
                lj0103 = j0101 - j0102 - j0105


                ' The values list below must follow this exact column order. Groups 1 through 6
                ' each have five columns, the next groups have four or three, and the list ends
                ' with the JB0111–JB0115 totals.
                sql = "insert into JBNG("
                sql = sql & "  NENDO"
                sql = sql & " ,TUKI"
                sql = sql & " ,TCD"
                sql = sql & " ,HCD"
                sql = sql & " ,DIV"
                sql = sql & " ,CHKKEY"

                sql = sql & " ,JB0011"
                sql = sql & " ,JB0012"
                sql = sql & " ,JB0013"
                sql = sql & " ,JB0014"
                sql = sql & " ,JB0015"

                sql = sql & " ,JB0021"
                sql = sql & " ,JB0022"
                sql = sql & " ,JB0023"
                sql = sql & " ,JB0024"
                sql = sql & " ,JB0025"

                sql = sql & " ,JB0031"
                sql = sql & " ,JB0032"
                sql = sql & " ,JB0033"
                sql = sql & " ,JB0034"
                sql = sql & " ,JB0035"

                sql = sql & " ,JB0041"
                sql = sql & " ,JB0042"
                sql = sql & " ,JB0043"
                sql = sql & " ,JB0044"
                sql = sql & " ,JB0045"

                sql = sql & " ,JB0051"
                sql = sql & " ,JB0052"
                sql = sql & " ,JB0053"
                sql = sql & " ,JB0054"
                sql = sql & " ,JB0055"

                sql = sql & " ,JB0061"
                sql = sql & " ,JB0062"
                sql = sql & " ,JB0063"
                sql = sql & " ,JB0064"
                sql = sql & " ,JB0065"

                sql = sql & " ,JB0071"
                sql = sql & " ,JB0072"
                sql = sql & " ,JB0073"
                sql = sql & " ,JB0075"

                sql = sql & " ,JB0131"
                sql = sql & " ,JB0132"
                sql = sql & " ,JB0133"
                sql = sql & " ,JB0135"

                sql = sql & " ,JB0082"
                sql = sql & " ,JB0083"
                sql = sql & " ,JB0085"

                sql = sql & " ,JB0091"
                sql = sql & " ,JB0092"
                sql = sql & " ,JB0093"
                sql = sql & " ,JB0095"

                sql = sql & " ,JB0121"
                sql = sql & " ,JB0122"
                sql = sql & " ,JB0123"
                sql = sql & " ,JB0125"

                sql = sql & " ,JB0101"
                sql = sql & " ,JB0102"
                sql = sql & " ,JB0103"
                sql = sql & " ,JB0105"

                sql = sql & " ,JB0111"
                sql = sql & " ,JB0112"
                sql = sql & " ,JB0113"
                sql = sql & " ,JB0115"

                sql = sql & ")"
                sql = sql & " values("
                sql += " '" & rs.Item("tb1_NENDO") & "'"
                ' TUKI is left null, which marks the row as a whole-year total rather than a
                ' single month.
                sql = sql & ",null"
                sql += "," & rs.Item("tb1_TCD")
                ' HCD is fixed at 999 so the aggregate row is kept apart from the individual
                ' insurer rows, which lie in 1–299.
                sql = sql & "," & 999
                sql = sql & "," & gdiv
                sql = sql & ",'" & gchkkey & "'"
                ' The Decimal values are concatenated as text straight into the statement.
                sql = sql & "," & j0011
                sql = sql & "," & j0012
                sql = sql & "," & j0013
                sql = sql & "," & j0014
                ' Each four-column group gets a fifth column equal to the first minus the second
                ' plus the third plus the fourth. For example, 100, 20, 5 and 3 give 88.
                sql = sql & "," & (j0011 - j0012 + j0013 + j0014)
                sql = sql & "," & j0021
                sql = sql & "," & j0022
                sql = sql & "," & j0023
                sql = sql & "," & j0024
                sql = sql & "," & (j0021 - j0022 + j0023 + j0024)
                sql = sql & "," & j0031
                sql = sql & "," & j0032
                sql = sql & "," & j0033
                sql = sql & "," & j0034
                sql = sql & "," & (j0031 - j0032 + j0033 + j0034)
                sql = sql & "," & j0041
                sql = sql & "," & j0042
                sql = sql & "," & j0043
                sql = sql & "," & j0044
                sql = sql & "," & (j0041 - j0042 + j0043 + j0044)
                sql = sql & "," & j0051
                sql = sql & "," & j0052
                sql = sql & "," & j0053
                sql = sql & "," & j0054
                sql = sql & "," & (j0051 - j0052 + j0053 + j0054)
                sql = sql & "," & j0061
                sql = sql & "," & j0062
                sql = sql & "," & j0063
                sql = sql & "," & j0064
                sql = sql & "," & (j0061 - j0062 + j0063 + j0064)
                sql = sql & "," & j0071
                sql = sql & "," & j0072
                ' JB0073 comes before JB0075 here, matching the column list. Its value is the same
                ' expression as lj0073.
                sql = sql & "," & (j0071 - j0072 - j0075)
                sql = sql & "," & j0075
                sql = sql & "," & j0131
                sql = sql & "," & j0132
                ' This group follows the same pattern, but its derived JB0133 is not part of the
                ' grand totals.
                sql = sql & "," & (j0131 - j0132 - j0135)
                sql = sql & "," & j0135
                sql = sql & "," & j0082
                ' This is JB0083, the same as lj0083, placed between JB0082 and JB0085.
                sql = sql & "," & (-j0082 - j0085)
                sql = sql & "," & j0085
                sql = sql & "," & j0091
                sql = sql & "," & j0092
                sql = sql & "," & (j0091 - j0092 - j0095)
                sql = sql & "," & j0095
                sql = sql & "," & j0121
                sql = sql & "," & j0122
                ' JB0123 uses the same formula. The 121 group, like the 131 group, is left out of
                ' the JB0111–JB0115 totals.
                sql = sql & "," & (j0121 - j0122 - j0125)
                sql = sql & "," & j0125
                sql = sql & "," & j0101
                sql = sql & "," & j0102
                sql = sql & "," & (j0101 - j0102 - j0105)
                sql = sql & "," & j0105
                ' JB0111 adds the first columns of groups 71, 91 and 101 only, because group 8 has
                ' no first column. For example, 100, 50 and 20 give 170.
                sql = sql & "," & (j0071 + j0091 + j0101)
                ' JB0112 adds the second columns of groups 7, 8, 9 and 10, including J0082.
                sql = sql & "," & (j0072 + j0082 + j0092 + j0102)
                ' JB0113 is the sum of the four partial results. Expanding them shows it always
                ' equals JB0111 minus JB0112 minus JB0115.
                sql = sql & "," & (lj0073 + lj0083 + lj0093 + lj0103)
                ' JB0115 adds the fifth-position columns of the same four groups.
                sql = sql & "," & (j0075 + j0085 + j0095 + j0105)
                sql = sql & ");"

                db.ExecuteSql(sql)

            End If


            ' This is reached whether or not a row was inserted.
            JBG公集1 = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception so its stack is preserved.
            Throw New Exception("JBG公集1 " & ex.Message, ex)
        Finally


            ' rs is still Nothing if the delete or the select failed before a reader was returned,
            ' hence the check. Otherwise the reader is disposed on both the success and the
            ' failure path.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

    End Function

End Class
