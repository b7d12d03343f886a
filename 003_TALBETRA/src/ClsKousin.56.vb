' Copies values from the JISY07WK work table into the DIV 12 rows of JISY07012 for one year and
' TCD, choosing the target columns by each work row's DIV. One select joins the two tables on
' NENDO, TCD and HCD, and each joined row then drives one UPDATE keyed by PKSEQ. A JISY07012 row
' matched by several work rows is therefore updated once per work row, each time in a different
' column group. The year, TCD and HCD come from the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before the call.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks which HCD rows are touched (see the where clause). Returns True once the loop
    ''' finishes, including when nothing matches; any failure is rethrown, so False is never
    ''' returned normally.
    ''' </summary>
    Public Function J060114更43(gikbn1 As Integer) As Boolean
        Dim odbcDR As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sql As String
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J400101 as tb1_J400101"
        sql += ",tb1.J400102 as tb1_J400102"
        sql += ",tb1.J400103 as tb1_J400103"
        sql += ",tb1.J400104 as tb1_J400104"
        sql += ",tb1.J400105 as tb1_J400105"
        sql += ",tb1.J400106 as tb1_J400106"
        sql += ",tb1.J400107 as tb1_J400107"
        sql += ",tb1.J400201 as tb1_J400201"
        sql += ",tb1.J400202 as tb1_J400202"
        sql += ",tb1.J400203 as tb1_J400203"
        sql += ",tb1.J400204 as tb1_J400204"
        sql += ",tb1.J400205 as tb1_J400205"
        sql += ",tb1.J400206 as tb1_J400206"
        sql += ",tb1.J400207 as tb1_J400207"
        sql += ",tb1.J400301 as tb1_J400301"
        sql += ",tb1.J400302 as tb1_J400302"
        sql += ",tb1.J400303 as tb1_J400303"
        sql += ",tb1.J400304 as tb1_J400304"
        sql += ",tb1.J400305 as tb1_J400305"
        sql += ",tb1.J400306 as tb1_J400306"
        sql += ",tb1.J400307 as tb1_J400307"
        sql += ",tb1.J400401 as tb1_J400401"
        sql += ",tb1.J400402 as tb1_J400402"
        sql += ",tb1.J400403 as tb1_J400403"
        sql += ",tb1.J400404 as tb1_J400404"
        sql += ",tb1.J400405 as tb1_J400405"
        sql += ",tb1.J400406 as tb1_J400406"
        sql += ",tb1.J400407 as tb1_J400407"
        sql += ",tb1.J404001 as tb1_J404001"
        sql += ",tb1.J404002 as tb1_J404002"
        sql += ",tb1.J404003 as tb1_J404003"
        sql += ",tb1.J404004 as tb1_J404004"
        sql += ",tb1.J404005 as tb1_J404005"
        sql += ",tb1.J404006 as tb1_J404006"
        sql += ",tb1.J404007 as tb1_J404007"
        sql += ",tb1.J404101 as tb1_J404101"
        sql += ",tb1.J404102 as tb1_J404102"
        sql += ",tb1.J404103 as tb1_J404103"
        sql += ",tb1.J404104 as tb1_J404104"
        sql += ",tb1.J404105 as tb1_J404105"
        sql += ",tb1.J404106 as tb1_J404106"
        sql += ",tb1.J404107 as tb1_J404107"
        sql += ",tb1.J404401 as tb1_J404401"
        sql += ",tb1.J404402 as tb1_J404402"
        sql += ",tb1.J404403 as tb1_J404403"
        sql += ",tb1.J404404 as tb1_J404404"
        sql += ",tb1.J404405 as tb1_J404405"
        sql += ",tb1.J404406 as tb1_J404406"
        sql += ",tb1.J404407 as tb1_J404407"
        sql += ",tb1.J404501 as tb1_J404501"
        sql += ",tb1.J404502 as tb1_J404502"
        sql += ",tb1.J404503 as tb1_J404503"
        sql += ",tb1.J404504 as tb1_J404504"
        sql += ",tb1.J404505 as tb1_J404505"
        sql += ",tb1.J404506 as tb1_J404506"
        sql += ",tb1.J404507 as tb1_J404507"
        sql += ",tb1.J434101 as tb1_J434101"
        sql += ",tb1.J434102 as tb1_J434102"
        sql += ",tb1.J434103 as tb1_J434103"
        sql += ",tb1.J434104 as tb1_J434104"
        sql += ",tb1.J434105 as tb1_J434105"
        sql += ",tb1.J434106 as tb1_J434106"
        sql += ",tb1.J434107 as tb1_J434107"
        sql += ",tb1.J434501 as tb1_J434501"
        sql += ",tb1.J434502 as tb1_J434502"
        sql += ",tb1.J434503 as tb1_J434503"
        sql += ",tb1.J434504 as tb1_J434504"
        sql += ",tb1.J434505 as tb1_J434505"
        sql += ",tb1.J434506 as tb1_J434506"
        sql += ",tb1.J434507 as tb1_J434507"
        sql += ",tb1.J464101 as tb1_J464101"
        sql += ",tb1.J464102 as tb1_J464102"
        sql += ",tb1.J464103 as tb1_J464103"
        sql += ",tb1.J464104 as tb1_J464104"
        sql += ",tb1.J464105 as tb1_J464105"
        sql += ",tb1.J464106 as tb1_J464106"
        sql += ",tb1.J464107 as tb1_J464107"
        sql += ",tb1.J464501 as tb1_J464501"
        sql += ",tb1.J464502 as tb1_J464502"
        sql += ",tb1.J464503 as tb1_J464503"
        sql += ",tb1.J464504 as tb1_J464504"
        sql += ",tb1.J464505 as tb1_J464505"
        sql += ",tb1.J464506 as tb1_J464506"
        sql += ",tb1.J464507 as tb1_J464507"

        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"
        sql += ",tb2.J0341 as tb2_J0341"
        sql += ",tb2.J0641 as tb2_J0641"

        sql += " from JISY07012 as tb1"
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With gikbn1 = 0 only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies; with gikbn1 = 1 every HCD
        ' whose 保険者マスタ row for the same TCD has SEL = 1 qualifies. Any other gikbn1 value makes
        ' both branches false, so no rows are read and the method returns True without updating
        ' anything. The year is inserted as a quoted string, while TCD and HCD are inserted
        ' unquoted.
        sql += " " _
               & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
               & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
               & "  and   " & gikbn1.ToString() & " = 0)" _
               & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
               & " and  HCD = tb1.HCD)  = 1 " _
               & " and   " & gikbn1.ToString() & "= 1))" _
               & " and  tb1.NENDO = tb2.NENDO" _
               & " " _
               & " and  tb1.TCD = tb2.TCD" _
               & "  and  tb1.HCD = tb2.HCD" _
               & "  and  tb1.DIV = 12" _
               & " and tb2.DIV <= 7"

        Try
            odbcDR = db.ExecuteSql2(sql)
            ' When the join yields no rows the loop is skipped and rtn still becomes True.
            If odbcDR.HasRows Then
                Do While (odbcDR.Read())

                    Dim wJ0041 As Decimal = odbcDR("tb2_J0041")
                    ' wJ0044 is passed through cm.Round(…, 4, 0) once here. That result is both
                    ' stored and used as the multiplier in every product below.
                    Dim wJ0044 As Decimal = cm.Round(odbcDR("tb2_J0044"), 4, 0)
                    Dim wJ0341 As Decimal = odbcDR("tb2_J0341")
                    Dim wJ0641 As Decimal = odbcDR("tb2_J0641")

                    sql = "UPDATE JISY07012 SET "
                    ' The key columns are set to the values just read from the same row, so they
                    ' stay unchanged; only the suffixed columns below carry new data.
                    sql += " NENDO =  '" & odbcDR("tb1_NENDO") & "'"
                    sql += ",TCD =  " & odbcDR("tb1_TCD")
                    sql += ",HCD =  " & odbcDR("tb1_HCD")
                    sql += ",DIV =  " & odbcDR("tb1_DIV")
                    sql += ",CHKKEY =  '" & odbcDR("tb1_CHKKEY") & "'"

                    ' The work row's DIV becomes a two-digit column suffix. For example, DIV 3
                    ' gives "03", so J0001 lands in J400103 and J0041 in J404103. The tb2.DIV <= 7
                    ' filter caps the suffix at 07, the highest group in the select list.
                    Dim wDiv As Integer = odbcDR("tb2_DIV")
                    ' Text values are embedded as literals with each single quote doubled, so a
                    ' value O'X is written as 'O''X'.
                    sql += ",J4001" & wDiv.ToString("d2") & "='" & odbcDR("tb2_J0001").ToString().Replace("'", "''") & "'"
                    sql += ",J4002" & wDiv.ToString("d2") & "='" & odbcDR("tb2_J0002").ToString().Replace("'", "''") & "'"
                    sql += ",J4003" & wDiv.ToString("d2") & "='" & odbcDR("tb2_J0003").ToString().Replace("'", "''") & "'"
                    sql += ",J4004" & wDiv.ToString("d2") & "='" & odbcDR("tb2_J0004").ToString().Replace("'", "''") & "'"
                    sql += ",J4040" & wDiv.ToString("d2") & "='" & odbcDR("tb2_J0040").ToString().Replace("'", "''") & "'"
                    sql += ",J4041" & wDiv.ToString("d2") & "=" & wJ0041
                    sql += ",J4044" & wDiv.ToString("d2") & "=" & wJ0044
                    ' Each *45 column is the base amount times wJ0044, passed through cm.Round(…,
                    ' 0, 1). For example, 10 × 1.2345 gives 12.345 before that call. J4345 and
                    ' J4645 below repeat this with J0341 and J0641.
                    sql += ",J4045" & wDiv.ToString("d2") & "=" & cm.Round(wJ0041 * wJ0044, 0, 1)
                    sql += ",J4341" & wDiv.ToString("d2") & "=" & wJ0341
                    sql += ",J4345" & wDiv.ToString("d2") & "=" & cm.Round(wJ0341 * wJ0044, 0, 1)
                    sql += ",J4641" & wDiv.ToString("d2") & "=" & wJ0641
                    sql += ",J4645" & wDiv.ToString("d2") & "=" & cm.Round(wJ0641 * wJ0044, 0, 1)

                    ' PKSEQ confines each UPDATE to the one JISY07012 row that produced this
                    ' joined record.
                    sql += " where PKSEQ = " & odbcDR("tb1_PKSEQ") & ";"

                    ' The update runs while the reader is still open, one statement per joined
                    ' row.
                    db.ExecuteSql(sql)

                Loop
            End If

            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060114更43 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the rethrow path.
            If odbcDR IsNot Nothing Then odbcDR.Dispose()
        End Try
        Return rtn

    End Function

End Class
