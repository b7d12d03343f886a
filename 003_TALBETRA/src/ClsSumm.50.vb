' Rebuilds one aggregate JBNB record, under office code 888, for the current year and prefecture
' from the JISNB figures of offices 300 to 887 whose master row has J_ADD = 1. A single grouped
' SELECT sums forty columns, ten groups of four, into locals. The old 888 row is then deleted, and
' a new one is inserted that holds each group's four sums plus a fifth derived value. The Option
' Strict Off setting is what lets the reader's Object values convert to Decimal implicitly and
' lets the numbers be concatenated into the SQL text.
Option Strict Off

Partial Public Class ClsSumm


    '集２（国保）
    Function JBB0集2() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Only set to True after all SQL has run. Every failure is rethrown, so a normal return
        ' always yields True.
        Dim rtn As Boolean = False

        Dim sql As String
        Dim sqlW As String

        ' Goes into the DIV column and forms the last two characters of CHKKEY.
        Dim ﾌﾟﾚﾌｨｯｸｽ As String = "02"
        ' Built from a four-digit year, six zeros, the prefecture code padded to two digits and
        ' "88802". For prefecture 5 it ends in "0588802", where "888" matches the HCD written
        ' below and "02" matches the prefix.
        Dim CHKKEY As String

        ' Hold the summed source columns J0011 to J0104. The last digit 1 to 4 is the position
        ' within a group of four, and the digits before it number the group from 1 to 10.
        Dim J0011 As Decimal, J0012 As Decimal, J0013 As Decimal, J0014 As Decimal
        Dim J0021 As Decimal, J0022 As Decimal, J0023 As Decimal, J0024 As Decimal
        Dim J0031 As Decimal, J0032 As Decimal, J0033 As Decimal, J0034 As Decimal
        Dim J0041 As Decimal, J0042 As Decimal, J0043 As Decimal, J0044 As Decimal
        Dim J0051 As Decimal, J0052 As Decimal, J0053 As Decimal, J0054 As Decimal
        Dim J0061 As Decimal, J0062 As Decimal, J0063 As Decimal, J0064 As Decimal
        Dim J0071 As Decimal, J0072 As Decimal, J0073 As Decimal, J0074 As Decimal
        Dim J0081 As Decimal, J0082 As Decimal, J0083 As Decimal, J0084 As Decimal
        Dim J0091 As Decimal, J0092 As Decimal, J0093 As Decimal, J0094 As Decimal
        Dim J0101 As Decimal, J0102 As Decimal, J0103 As Decimal, J0104 As Decimal
        '---------------------------------------------------------------------------------
        CHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88802"
        'JBB0集2()で出力された事業所レコードが残るので888のデータを削除
        sql = "delete from JBNB"
        ' The old 888 total is deleted once the sums have been read, so running this again
        ' replaces that record instead of adding a second one.
        sql &= " where nendo = '" & gﾈﾝﾄﾞ & "'" _
                & " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " and hcd = 888;"

        ' With NENDO and TCD fixed by the WHERE clause and both grouped on, the query returns at
        ' most one row.
        sqlW = "select "
        sqlW &= " NENDO as tb1_NENDO "
        sqlW &= ",TCD   as tb1_TCD "
        sqlW &= ",sum(J0011) as tb1_J0011"
        sqlW &= ",sum(J0012) as tb1_J0012"
        sqlW &= ",sum(J0013) as tb1_J0013"
        sqlW &= ",sum(J0014) as tb1_J0014"
        sqlW &= ",sum(J0021) as tb1_J0021"
        sqlW &= ",sum(J0022) as tb1_J0022"
        sqlW &= ",sum(J0023) as tb1_J0023"
        sqlW &= ",sum(J0024) as tb1_J0024"
        sqlW &= ",sum(J0031) as tb1_J0031"
        sqlW &= ",sum(J0032) as tb1_J0032"
        sqlW &= ",sum(J0033) as tb1_J0033"
        sqlW &= ",sum(J0034) as tb1_J0034"
        sqlW &= ",sum(J0041) as tb1_J0041"
        sqlW &= ",sum(J0042) as tb1_J0042"
        sqlW &= ",sum(J0043) as tb1_J0043"
        sqlW &= ",sum(J0044) as tb1_J0044"
        sqlW &= ",sum(J0051) as tb1_J0051"
        sqlW &= ",sum(J0052) as tb1_J0052"
        sqlW &= ",sum(J0053) as tb1_J0053"
        sqlW &= ",sum(J0054) as tb1_J0054"
        sqlW &= ",sum(J0061) as tb1_J0061"
        sqlW &= ",sum(J0062) as tb1_J0062"
        sqlW &= ",sum(J0063) as tb1_J0063"
        sqlW &= ",sum(J0064) as tb1_J0064"
        sqlW &= ",sum(J0071) as tb1_J0071"
        sqlW &= ",sum(J0072) as tb1_J0072"
        sqlW &= ",sum(J0073) as tb1_J0073"
        sqlW &= ",sum(J0074) as tb1_J0074"
        sqlW &= ",sum(J0081) as tb1_J0081"
        sqlW &= ",sum(J0082) as tb1_J0082"
        sqlW &= ",sum(J0083) as tb1_J0083"
        sqlW &= ",sum(J0084) as tb1_J0084"
        sqlW &= ",sum(J0091) as tb1_J0091"
        sqlW &= ",sum(J0092) as tb1_J0092"
        sqlW &= ",sum(J0093) as tb1_J0093"
        sqlW &= ",sum(J0094) as tb1_J0094"
        sqlW &= ",sum(J0101) as tb1_J0101"
        sqlW &= ",sum(J0102) as tb1_J0102"
        sqlW &= ",sum(J0103) as tb1_J0103"
        sqlW &= ",sum(J0104) as tb1_J0104"
        sqlW &= " from JISNB as tb1"
        ' The office range stops below 888, the code the total is written under. The scalar
        ' subquery keeps only offices whose 報告マスタ row has J_ADD = 1, so an office with no master
        ' row compares as null and is left out.
        sqlW &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " and  tb1.HCD between 300 and 887 " _
                & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & " group by nendo, tcd;"

        Try
            ' The reader stays open until Finally, and the insert below still reads NENDO and TCD
            ' from its current row.
            dr = db.ExecuteSql2(sqlW)

            ' If no office qualifies, no row comes back. The 888 record is then still deleted and
            ' the call still succeeds.
            If dr.HasRows Then
                ' One Read is enough because the grouping can yield no more than one row.
                dr.Read()

                'データの展開
                J0011 = dr("tb1_J0011") : J0012 = dr("tb1_J0012") : J0013 = dr("tb1_J0013") : J0014 = dr("tb1_J0014")
                ' If a column is null in every matching row, its sum comes back as DBNull. The
                ' implicit conversion to Decimal then throws, and the Catch below wraps the error.
                J0021 = dr("tb1_J0021") : J0022 = dr("tb1_J0022") : J0023 = dr("tb1_J0023") : J0024 = dr("tb1_J0024")
                J0031 = dr("tb1_J0031") : J0032 = dr("tb1_J0032") : J0033 = dr("tb1_J0033") : J0034 = dr("tb1_J0034")
                J0041 = dr("tb1_J0041") : J0042 = dr("tb1_J0042") : J0043 = dr("tb1_J0043") : J0044 = dr("tb1_J0044")
                J0051 = dr("tb1_J0051") : J0052 = dr("tb1_J0052") : J0053 = dr("tb1_J0053") : J0054 = dr("tb1_J0054")
                J0061 = dr("tb1_J0061") : J0062 = dr("tb1_J0062") : J0063 = dr("tb1_J0063") : J0064 = dr("tb1_J0064")
                J0071 = dr("tb1_J0071") : J0072 = dr("tb1_J0072") : J0073 = dr("tb1_J0073") : J0074 = dr("tb1_J0074")
                J0081 = dr("tb1_J0081") : J0082 = dr("tb1_J0082") : J0083 = dr("tb1_J0083") : J0084 = dr("tb1_J0084")
                J0091 = dr("tb1_J0091") : J0092 = dr("tb1_J0092") : J0093 = dr("tb1_J0093") : J0094 = dr("tb1_J0094")
                J0101 = dr("tb1_J0101") : J0102 = dr("tb1_J0102") : J0103 = dr("tb1_J0103") : J0104 = dr("tb1_J0104")

                ' Runs only after all forty sums are in locals, so the delete cannot affect the
                ' figures just read.
                db.ExecuteSql(sql)
                'INSERT
                sql = "insert into JBNB("
                ' Five columns are written for each group, the four sums plus the derived fifth,
                ' giving fifty data columns after the six key columns.
                sql &= "  NENDO"
                sql &= " ,TUKI"
                sql &= " ,TCD"
                sql &= " ,HCD"
                sql &= " ,DIV"
                sql &= " ,CHKKEY"
                'データ部分
                sql &= " ,JB0011"
                sql &= " ,JB0012"
                sql &= " ,JB0013"
                sql &= " ,JB0014"
                sql &= " ,JB0015"
                sql &= " ,JB0021"
                sql &= " ,JB0022"
                sql &= " ,JB0023"
                sql &= " ,JB0024"
                sql &= " ,JB0025"
                sql &= " ,JB0031"
                sql &= " ,JB0032"
                sql &= " ,JB0033"
                sql &= " ,JB0034"
                sql &= " ,JB0035"
                sql &= " ,JB0041"
                sql &= " ,JB0042"
                sql &= " ,JB0043"
                sql &= " ,JB0044"
                sql &= " ,JB0045"
                sql &= " ,JB0051"
                sql &= " ,JB0052"
                sql &= " ,JB0053"
                sql &= " ,JB0054"
                sql &= " ,JB0055"
                sql &= " ,JB0061"
                sql &= " ,JB0062"
                sql &= " ,JB0063"
                sql &= " ,JB0064"
                sql &= " ,JB0065"
                sql &= " ,JB0071"
                sql &= " ,JB0072"
                sql &= " ,JB0073"
                sql &= " ,JB0074"
                sql &= " ,JB0075"
                sql &= " ,JB0081"
                sql &= " ,JB0082"
                sql &= " ,JB0083"
                sql &= " ,JB0084"
                sql &= " ,JB0085"
                sql &= " ,JB0091"
                sql &= " ,JB0092"
                sql &= " ,JB0093"
                sql &= " ,JB0094"
                sql &= " ,JB0095"
                sql &= " ,JB0101"
                sql &= " ,JB0102"
                sql &= " ,JB0103"
                sql &= " ,JB0104"
                sql &= " ,JB0105"
                sql &= ")"
                sql &= " values("
                ' NENDO and TCD are copied from the aggregate row rather than from the globals,
                ' although the WHERE clause makes them equal.
                sql += " '" & dr("tb1_NENDO") & "'"
                sql &= ",null"
                sql += "," & dr("tb1_TCD")
                ' Marks the row as the prefecture total that the delete at the top removes.
                sql &= "," & 888
                ' Concatenated without quotes, so the database receives the numeric literal 02.
                sql &= "," & ﾌﾟﾚﾌｨｯｸｽ
                sql &= ",'" & CHKKEY & "'"
                sql &= "," & J0011
                sql &= "," & J0012
                sql &= "," & J0013
                sql &= "," & J0014
                ' Fifth value is first minus second plus third plus fourth. With sums 100, 30, 20
                ' and 10 it is 100 - 30 + 20 + 10 = 100.
                sql &= "," & (J0011 - J0012 + J0013 + J0014)
                sql &= "," & J0021
                sql &= "," & J0022
                sql &= "," & J0023
                sql &= "," & J0024
                sql &= "," & (J0021 - J0022 + J0023 + J0024)
                sql &= "," & J0031
                sql &= "," & J0032
                sql &= "," & J0033
                sql &= "," & J0034
                sql &= "," & (J0031 - J0032 + J0033 + J0034)
                sql &= "," & J0041
                sql &= "," & J0042
                sql &= "," & J0043
                sql &= "," & J0044
                sql &= "," & (J0041 - J0042 + J0043 + J0044)
                sql &= "," & J0051
                sql &= "," & J0052
                sql &= "," & J0053
                sql &= "," & J0054
                sql &= "," & (J0051 - J0052 + J0053 + J0054)
                sql &= "," & J0061
                sql &= "," & J0062
                sql &= "," & J0063
                sql &= "," & J0064
                sql &= "," & (J0061 - J0062 + J0063 + J0064)
                sql &= "," & J0071
                sql &= "," & J0072
                sql &= "," & J0073
                sql &= "," & J0074
                sql &= "," & (J0071 - J0072 + J0073 + J0074)
                sql &= "," & J0081
                sql &= "," & J0082
                sql &= "," & J0083
                sql &= "," & J0084
                sql &= "," & (J0081 - J0082 + J0083 + J0084)
                sql &= "," & J0091
                sql &= "," & J0092
                sql &= "," & J0093
                sql &= "," & J0094
                sql &= "," & (J0091 - J0092 + J0093 + J0094)
                sql &= "," & J0101
                sql &= "," & J0102
                sql &= "," & J0103
                sql &= "," & J0104
                ' The tenth group closes the list, so the value count matches the fifty-six
                ' columns named above.
                sql &= "," & (J0101 - J0102 + J0103 + J0104)
                sql &= ");"
                ' The delete and this insert are separate calls. If the insert fails, the old 888
                ' row is already gone.
                db.ExecuteSql(sql)
            Else
                ' The variable still holds the DELETE text here, because it is only overwritten
                ' with the INSERT inside the other branch.
                db.ExecuteSql(sql)
            End If

            rtn = True
        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as the
            ' inner one, so callers see the SQL or conversion error.
            Throw New Exception("JBB0集2 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is closed even when the SELECT
            ' result was empty or an exception occurred.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only on success, since the Catch always throws.
        Return rtn
    End Function

End Class
