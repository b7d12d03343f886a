' Copies yearly figures from JISY01公 into the HCD 999 rows of JISK04公 and JISK04B公 for the year in
' gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each function runs one joined select to find the target
' rows with their source columns. Then, for each row, it re-reads the target row by PKSEQ and
' issues an UPDATE built by string concatenation through the shared db object. JK41公集2 also stores
' four sums of the copied columns, while JK41B公集2 mixes joined values with values returned by
' Refer2. Both rely on gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ being set before the call, and JK41B公集2 also
' relies on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been updated; any failure is rethrown instead of
    ''' returning False, so callers see either True or an exception.
    ''' </summary>
    Public Function JK41公集2() As Boolean
        Dim dr As Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As Data.Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String = ""

        ' The inner join pairs each JISK04公 row with the JISY01公 row of the same NENDO, TCD and
        ' HCD, so only HCD 999 rows that have a source row are touched; an empty result changes
        ' nothing and still returns True.
        SQL = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb2.J0081 as tb2_J0081"
        SQL += ",tb2.J0082 as tb2_J0082"
        SQL += ",tb2.J0083 as tb2_J0083"
        SQL += ",tb2.J0084 as tb2_J0084"
        SQL += ",tb2.J0141 as tb2_J0141"
        SQL += ",tb2.J0142 as tb2_J0142"
        SQL += ",tb2.J0143 as tb2_J0143"
        SQL += ",tb2.J0144 as tb2_J0144"
        SQL += ",tb2.J0121 as tb2_J0121"
        SQL += ",tb2.J0122 as tb2_J0122"
        SQL += ",tb2.J0123 as tb2_J0123"
        SQL += ",tb2.J0124 as tb2_J0124"
        SQL += ",tb2.J0171 as tb2_J0171"
        SQL += ",tb2.J0172 as tb2_J0172"
        SQL += ",tb2.J0173 as tb2_J0173"
        SQL += ",tb2.J0174 as tb2_J0174"
        SQL += " from JISK04公 as tb1"
        SQL += " inner join JISY01公 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers, so
        ' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are pasted into the text unchanged.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL += "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD"

        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                ' The outer reader dr stays open for the whole loop; each iteration opens dr2 and
                ' runs an UPDATE through db while dr is still being read.
                Do While dr.Read = True
                    SQL = "select "
                    SQL += " tb1.NENDO as tb1_NENDO"
                    SQL += ",tb1.TUKI as tb1_TUKI"
                    SQL += ",tb1.TCD as tb1_TCD"
                    SQL += ",tb1.HCD as tb1_HCD"
                    SQL += ",tb1.DIV as tb1_DIV"
                    SQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL += ",tb1.J0002 as tb1_J0002"
                    SQL += ",tb1.J0003 as tb1_J0003"
                    SQL += ",tb1.J0004 as tb1_J0004"
                    SQL += ",tb1.J0011 as tb1_J0011"
                    SQL += ",tb1.J0012 as tb1_J0012"
                    SQL += ",tb1.J0013 as tb1_J0013"
                    SQL += ",tb1.J0014 as tb1_J0014"
                    SQL += ",tb1.J0021 as tb1_J0021"
                    SQL += ",tb1.J0022 as tb1_J0022"
                    SQL += ",tb1.J0023 as tb1_J0023"
                    SQL += ",tb1.J0024 as tb1_J0024"
                    SQL += ",tb1.J0031 as tb1_J0031"
                    SQL += ",tb1.J0032 as tb1_J0032"
                    SQL += ",tb1.J0033 as tb1_J0033"
                    SQL += ",tb1.J0034 as tb1_J0034"
                    SQL += ",tb1.J0101 as tb1_J0101"
                    SQL += ",tb1.J0102 as tb1_J0102"
                    SQL += ",tb1.J0103 as tb1_J0103"
                    SQL += ",tb1.J0104 as tb1_J0104"
                    SQL += ",tb1.J0111 as tb1_J0111"
                    SQL += ",tb1.J0112 as tb1_J0112"
                    SQL += ",tb1.J0113 as tb1_J0113"
                    SQL += ",tb1.J0114 as tb1_J0114"
                    SQL += ",tb1.J0151 as tb1_J0151"
                    SQL += ",tb1.J0152 as tb1_J0152"
                    SQL += ",tb1.J0153 as tb1_J0153"
                    SQL += ",tb1.J0154 as tb1_J0154"
                    SQL += ",tb1.SEL as tb1_SEL"
                    SQL += ",tb1.CDATE as tb1_CDATE"
                    SQL += " from JISK04公 as tb1"
                    ' PKSEQ picks out one row, so both this select and the UPDATE below touch only
                    ' the row the outer reader is on.
                    SQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    dr2 = db.ExecuteSql2(SQL)
                    dr2.Read()
                    ' Each source value is converted from Object to Decimal here; a NULL column
                    ' cannot convert, so it throws into the Catch before this row's UPDATE runs,
                    ' while rows from earlier iterations stay updated.
                    Dim tb2_J0081 As Decimal = dr("tb2_J0081")
                    Dim tb2_J0082 As Decimal = dr("tb2_J0082")
                    Dim tb2_J0083 As Decimal = dr("tb2_J0083")
                    Dim tb2_J0084 As Decimal = dr("tb2_J0084")
                    Dim tb2_J0141 As Decimal = dr("tb2_J0141")
                    Dim tb2_J0142 As Decimal = dr("tb2_J0142")
                    Dim tb2_J0143 As Decimal = dr("tb2_J0143")
                    Dim tb2_J0144 As Decimal = dr("tb2_J0144")
                    Dim tb2_J0121 As Decimal = dr("tb2_J0121")
                    Dim tb2_J0122 As Decimal = dr("tb2_J0122")
                    Dim tb2_J0123 As Decimal = dr("tb2_J0123")
                    Dim tb2_J0124 As Decimal = dr("tb2_J0124")
                    Dim tb2_J0171 As Decimal = dr("tb2_J0171")
                    Dim tb2_J0172 As Decimal = dr("tb2_J0172")
                    Dim tb2_J0173 As Decimal = dr("tb2_J0173")
                    Dim tb2_J0174 As Decimal = dr("tb2_J0174")
                    SQL = "UPDATE JISK04公 SET "
                    ' VB evaluates + before &, so the four Decimals are summed before being
                    ' appended; for example, J0081=10, J0141=20, J0121=5 and J0171=1 give "J0011 =
                    ' 36". J0012 to J0014 follow the same pattern with the second, third and
                    ' fourth column of each group.
                    SQL += " J0011 =  " & tb2_J0081 + tb2_J0141 + tb2_J0121 + tb2_J0171
                    SQL += ",J0012 =  " & tb2_J0082 + tb2_J0142 + tb2_J0122 + tb2_J0172
                    SQL += ",J0013 =  " & tb2_J0083 + tb2_J0143 + tb2_J0123 + tb2_J0173
                    SQL += ",J0014 =  " & tb2_J0084 + tb2_J0144 + tb2_J0124 + tb2_J0174
                    ' The other sixteen columns copy source values unchanged, in groups of four:
                    ' J002x from J008x, J003x from J014x, J010x from J012x and J011x from J017x,
                    ' so after the update J0011 equals J0021+J0031+J0101+J0111.
                    SQL += ",J0021 =  " & tb2_J0081
                    SQL += ",J0022 =  " & tb2_J0082
                    SQL += ",J0023 =  " & tb2_J0083
                    SQL += ",J0024 =  " & tb2_J0084
                    SQL += ",J0031 =  " & tb2_J0141
                    SQL += ",J0032 =  " & tb2_J0142
                    SQL += ",J0033 =  " & tb2_J0143
                    SQL += ",J0034 =  " & tb2_J0144
                    SQL += ",J0101 =  " & tb2_J0121
                    SQL += ",J0102 =  " & tb2_J0122
                    SQL += ",J0103 =  " & tb2_J0123
                    SQL += ",J0104 =  " & tb2_J0124
                    SQL += ",J0111 =  " & tb2_J0171
                    SQL += ",J0112 =  " & tb2_J0172
                    SQL += ",J0113 =  " & tb2_J0173
                    SQL += ",J0114 =  " & tb2_J0174
                    SQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' dr2 is disposed before the UPDATE runs, so only the outer reader is still
                    ' open when db.ExecuteSql is called.
                    dr2.Dispose()
                    db.ExecuteSql(SQL)
                Loop
            End If
            ret = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException; no transaction is opened here, so rows updated before the failure
            ' keep their new values.
            Throw New Exception("JK41公集2 " & ex.Message, ex)
        Finally
            ' Disposes whichever readers were opened, also on the exception path; dr2 may already
            ' have been disposed inside the loop.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same flow as JK41公集2, but targets JISK04B公; the new values come partly from the joined
    ''' JISY01公 row and partly from Refer2.
    ''' </summary>
    Public Function JK41B公集2() As Boolean
        Dim dr As Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As Data.Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String = ""

        SQL = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb2.J0061 as tb2_J0061"
        SQL += ",tb2.J0065 as tb2_J0065"
        SQL += ",tb2.J0081 as tb2_J0081"
        SQL += ",tb2.J0063 as tb2_J0063"
        SQL += ",tb2.J0141 as tb2_J0141"
        SQL += ",tb2.J0064 as tb2_J0064"
        SQL += ",tb2.J0121 as tb2_J0121"
        SQL += ",tb2.J0066 as tb2_J0066"
        SQL += ",tb2.J0171 as tb2_J0171"
        SQL += " from JISK04B公 as tb1"
        SQL += " inner join JISY01公 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Uses the same year, TCD and HCD 999 filter as JK41公集2, and the join to JISY01公 again
        ' limits the rows to those with a source row.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL += "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD"

        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read = True
                    SQL = "select "
                    SQL += " tb1.NENDO as tb1_NENDO"
                    SQL += ",tb1.TUKI as tb1_TUKI"
                    SQL += ",tb1.TCD as tb1_TCD"
                    SQL += ",tb1.HCD as tb1_HCD"
                    SQL += ",tb1.DIV as tb1_DIV"
                    SQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL += ",tb1.J0011 as tb1_J0011"
                    SQL += ",tb1.J0012 as tb1_J0012"
                    SQL += ",tb1.J0021 as tb1_J0021"
                    SQL += ",tb1.J0071 as tb1_J0071"
                    SQL += ",tb1.J0072 as tb1_J0072"
                    SQL += ",tb1.J0081 as tb1_J0081"
                    SQL += ",tb1.J0082 as tb1_J0082"
                    SQL += ",tb1.J0061 as tb1_J0061"
                    SQL += ",tb1.J0062 as tb1_J0062"
                    SQL += ",tb1.J0091 as tb1_J0091"
                    SQL += ",tb1.J0092 as tb1_J0092"
                    SQL += ",tb1.SEL as tb1_SEL"
                    SQL += ",tb1.CDATE as tb1_CDATE"
                    SQL += " from JISK04B公 as tb1"
                    SQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    dr2 = db.ExecuteSql2(SQL)

                    dr2.Read()
                    SQL = "UPDATE JISK04B公 SET "
                    ' + binds tighter than &, so J0061 and J0065 are combined before
                    ' concatenation; with numeric columns this stores their sum, for example 40
                    ' and 2 give "J0011 =  42".
                    SQL += " J0011 =  " & dr("tb2_J0061") + dr("tb2_J0065")
                    SQL += ",J0012 =  " & dr("tb2_J0081")
                    ' J0021, J0071 and J0072 take whatever text Refer2 returns for the given
                    ' table, column and condition. These conditions use HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ rather
                    ' than the 999 of the outer select, and the JISY10公 lookup is further limited
                    ' to DIV = 00.
                    SQL += ",J0021 =  " & Refer2("JISY10公", "J0082", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "")
                    SQL += ",J0071 =  " & Refer2("JISY07001C公", "J5313", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    SQL += ",J0072 =  " & Refer2("JISY07001C公", "J5303", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    ' The remaining columns each copy one joined JISY01公 value: J0081 from J0063,
                    ' J0082 from J0141, J0061 from J0064, J0062 from J0121, J0091 from J0066 and
                    ' J0092 from J0171.
                    SQL += ",J0081 =  " & dr("tb2_J0063")
                    SQL += ",J0082 =  " & dr("tb2_J0141")
                    SQL += ",J0061 =  " & dr("tb2_J0064")
                    SQL += ",J0062 =  " & dr("tb2_J0121")
                    SQL += ",J0091 =  " & dr("tb2_J0066")
                    SQL += ",J0092 =  " & dr("tb2_J0171")
                    SQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    dr2.Dispose()
                    ' Runs the UPDATE once per matched row, after dr2 has been disposed and while
                    ' the outer reader is still positioned on that row.
                    db.ExecuteSql(SQL)
                Loop
            End If
            ret = True
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as
            ' InnerException, matching JK41公集2.
            Throw New Exception("JK41B公集2 " & ex.Message, ex)
        Finally
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Reached only when the loop finishes without an exception, so the result here is always
        ' True.
        Return ret
    End Function

End Class
