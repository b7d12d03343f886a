' Copies per-division figures from the work table JISY07WK into the division-numbered columns of
' the DIV 00 rows of JISY07002. The year, prefecture number and insurer number come from the
' shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. J06001更43 reads the joined rows through
' db.ExecuteSql2, then builds one UPDATE per row keyed on PKSEQ and runs it through db.ExecuteSql.
' gikbn1 picks the target: 0 limits it to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every
' insurer of the prefecture whose 保険者マスタ SEL is 1. Failures are rethrown with the method name in
' front, and the reader is disposed either way.
Partial Public Class ClsKousin
#Region " V1.8 仕様追加   2015/08 "
    ''-------------------------------------------------------------------------------
    ''　保険者集計ファイル更新４３表以降
    ''--  V1.4
    Public Function J06001更43(ByVal gikbn1 As Integer) As Boolean
        ' False is only the starting value: on any error the method throws rather than returning
        ' it, so callers see either True or an exception.
        J06001更43 = False
        ' Declared outside Try so the Finally block can dispose it even when the query itself
        ' fails.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim p_sql As String
        Dim u_sql As String

        p_sql = "select "
        p_sql &= " tb1.PKSEQ as tb1_PKSEQ"
        p_sql &= ",tb1.NENDO as tb1_NENDO"
        p_sql &= ",tb1.TUKI as tb1_TUKI"
        p_sql &= ",tb1.TCD as tb1_TCD"
        p_sql &= ",tb1.HCD as tb1_HCD"
        p_sql &= ",tb1.DIV as tb1_DIV"
        p_sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        p_sql &= ",tb1.J400101 as tb1_J400101"
        p_sql &= ",tb1.J400102 as tb1_J400102"
        p_sql &= ",tb1.J400103 as tb1_J400103"
        p_sql &= ",tb1.J400104 as tb1_J400104"
        p_sql &= ",tb1.J400105 as tb1_J400105"
        p_sql &= ",tb1.J400106 as tb1_J400106"
        p_sql &= ",tb1.J400107 as tb1_J400107"
        p_sql &= ",tb1.J400108 as tb1_J400108"
        p_sql &= ",tb1.J400109 as tb1_J400109"
        p_sql &= ",tb1.J400201 as tb1_J400201"
        p_sql &= ",tb1.J400202 as tb1_J400202"
        p_sql &= ",tb1.J400203 as tb1_J400203"
        p_sql &= ",tb1.J400204 as tb1_J400204"
        p_sql &= ",tb1.J400205 as tb1_J400205"
        p_sql &= ",tb1.J400206 as tb1_J400206"
        p_sql &= ",tb1.J400207 as tb1_J400207"
        p_sql &= ",tb1.J400208 as tb1_J400208"
        p_sql &= ",tb1.J400209 as tb1_J400209"
        p_sql &= ",tb1.J400301 as tb1_J400301"
        p_sql &= ",tb1.J400302 as tb1_J400302"
        p_sql &= ",tb1.J400303 as tb1_J400303"
        p_sql &= ",tb1.J400304 as tb1_J400304"
        p_sql &= ",tb1.J400305 as tb1_J400305"
        p_sql &= ",tb1.J400306 as tb1_J400306"
        p_sql &= ",tb1.J400307 as tb1_J400307"
        p_sql &= ",tb1.J400308 as tb1_J400308"
        p_sql &= ",tb1.J400309 as tb1_J400309"
        p_sql &= ",tb1.J400401 as tb1_J400401"
        p_sql &= ",tb1.J400402 as tb1_J400402"
        p_sql &= ",tb1.J400403 as tb1_J400403"
        p_sql &= ",tb1.J400404 as tb1_J400404"
        p_sql &= ",tb1.J400405 as tb1_J400405"
        p_sql &= ",tb1.J400406 as tb1_J400406"
        p_sql &= ",tb1.J400407 as tb1_J400407"
        p_sql &= ",tb1.J400408 as tb1_J400408"
        p_sql &= ",tb1.J400409 as tb1_J400409"

        p_sql &= ",tb1.J404001 as tb1_J404001"
        p_sql &= ",tb1.J404002 as tb1_J404002"
        p_sql &= ",tb1.J404003 as tb1_J404003"
        p_sql &= ",tb1.J404004 as tb1_J404004"
        p_sql &= ",tb1.J404005 as tb1_J404005"
        p_sql &= ",tb1.J404006 as tb1_J404006"
        p_sql &= ",tb1.J404007 as tb1_J404007"
        p_sql &= ",tb1.J404008 as tb1_J404008"
        p_sql &= ",tb1.J404009 as tb1_J404009"

        p_sql &= ",tb1.J404101 as tb1_J404101"
        p_sql &= ",tb1.J404102 as tb1_J404102"
        p_sql &= ",tb1.J404103 as tb1_J404103"
        p_sql &= ",tb1.J404104 as tb1_J404104"
        p_sql &= ",tb1.J404105 as tb1_J404105"
        p_sql &= ",tb1.J404106 as tb1_J404106"
        p_sql &= ",tb1.J404107 as tb1_J404107"
        p_sql &= ",tb1.J404108 as tb1_J404108"
        p_sql &= ",tb1.J404109 as tb1_J404109"

        p_sql &= ",tb1.J404201 as tb1_J404201"
        p_sql &= ",tb1.J404202 as tb1_J404202"
        p_sql &= ",tb1.J404203 as tb1_J404203"
        p_sql &= ",tb1.J404204 as tb1_J404204"
        p_sql &= ",tb1.J404205 as tb1_J404205"
        p_sql &= ",tb1.J404206 as tb1_J404206"
        p_sql &= ",tb1.J404207 as tb1_J404207"
        p_sql &= ",tb1.J404208 as tb1_J404208"
        p_sql &= ",tb1.J404209 as tb1_J404209"

        p_sql &= ",tb1.J404401 as tb1_J404401"
        p_sql &= ",tb1.J404402 as tb1_J404402"
        p_sql &= ",tb1.J404403 as tb1_J404403"
        p_sql &= ",tb1.J404404 as tb1_J404404"
        p_sql &= ",tb1.J404405 as tb1_J404405"
        p_sql &= ",tb1.J404406 as tb1_J404406"
        p_sql &= ",tb1.J404407 as tb1_J404407"
        p_sql &= ",tb1.J404408 as tb1_J404408"
        p_sql &= ",tb1.J404409 as tb1_J404409"

        p_sql &= ",tb1.J404501 as tb1_J404501"
        p_sql &= ",tb1.J404502 as tb1_J404502"
        p_sql &= ",tb1.J404503 as tb1_J404503"
        p_sql &= ",tb1.J404504 as tb1_J404504"
        p_sql &= ",tb1.J404505 as tb1_J404505"
        p_sql &= ",tb1.J404506 as tb1_J404506"
        p_sql &= ",tb1.J404507 as tb1_J404507"
        p_sql &= ",tb1.J404508 as tb1_J404508"
        p_sql &= ",tb1.J404509 as tb1_J404509"

        p_sql &= ",tb1.J404701 as tb1_J404701"
        p_sql &= ",tb1.J404702 as tb1_J404702"
        p_sql &= ",tb1.J404703 as tb1_J404703"
        p_sql &= ",tb1.J404704 as tb1_J404704"
        p_sql &= ",tb1.J404705 as tb1_J404705"
        p_sql &= ",tb1.J404706 as tb1_J404706"
        p_sql &= ",tb1.J404707 as tb1_J404707"
        p_sql &= ",tb1.J404708 as tb1_J404708"
        p_sql &= ",tb1.J404709 as tb1_J404709"

        p_sql &= ",tb1.J404801 as tb1_J404801"
        p_sql &= ",tb1.J404802 as tb1_J404802"
        p_sql &= ",tb1.J404803 as tb1_J404803"
        p_sql &= ",tb1.J404804 as tb1_J404804"
        p_sql &= ",tb1.J404805 as tb1_J404805"
        p_sql &= ",tb1.J404806 as tb1_J404806"
        p_sql &= ",tb1.J404807 as tb1_J404807"
        p_sql &= ",tb1.J404808 as tb1_J404808"
        p_sql &= ",tb1.J404809 as tb1_J404809"
        p_sql &= ",tb2.DIV as tb2_DIV"
        p_sql &= ",tb2.J0001 as tb2_J0001"
        p_sql &= ",tb2.J0002 as tb2_J0002"
        p_sql &= ",tb2.J0003 as tb2_J0003"
        p_sql &= ",tb2.J0004 as tb2_J0004"
        p_sql &= ",tb2.J0040 as tb2_J0040"
        p_sql &= ",tb2.J0041 as tb2_J0041"
        p_sql &= ",tb2.J0044 as tb2_J0044"
        p_sql &= " from JISY07002 as tb1"
        ' Each DIV 00 row of JISY07002 pairs with every work row of the same year, prefecture and
        ' insurer. One target row therefore receives one UPDATE per work-table division.
        p_sql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is spliced into both branches so that only one branch can hold. With 0 the HCD
        ' equality decides, and with 1 the 保険者マスタ SEL lookup decides. Any other value matches no
        ' rows, and the method returns True having updated nothing. The year is quoted as text,
        ' while the prefecture and insurer numbers go in as bare numbers. tb2.DIV <= 9 caps the
        ' division at 9, in line with the 01 to 09 suffixes of the J40xxNN columns selected above.
        p_sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" _
            & " where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
            & "  and   " & gikbn1.ToString & "= 1))" _
            & " and  tb1.NENDO = tb2.NENDO" _
            & "  and  tb1.TCD = tb2.TCD" _
            & "  and  tb1.HCD = tb2.HCD" _
            & "  and  tb1.DIV = 00" _
            & "  and  tb2.DIV <= 9"
        Try
            dr = db.ExecuteSql2(p_sql)
            ' With no matching rows the loop is skipped and the method still returns True.
            If dr.HasRows = True Then
                While dr.Read
                    Dim mdiv As Integer
                    ' The work row's division chooses which column set is written. For example,
                    ' DIV 3 formats as "03", so J0001 goes to J400103, J0002 to J400203, and so
                    ' on.
                    mdiv = dr.Item("tb2_DIV")
                    u_sql = "UPDATE JISY07002 SET "
                    '入院
                    u_sql += " J4001" & mdiv.ToString("d2") & "='" & Replace(dr.Item("tb2_J0001").ToString, "'", "''") & "'"
                    ' Text values are quoted, with single quotes doubled so that a value
                    ' containing ' stays inside its SQL literal. J0041 and J0044 below are written
                    ' unquoted, as numbers.
                    u_sql += ",J4002" & mdiv.ToString("d2") & "='" & Replace(dr.Item("tb2_J0002").ToString, "'", "''") & "'"
                    u_sql += ",J4003" & mdiv.ToString("d2") & "='" & Replace(dr.Item("tb2_J0003").ToString, "'", "''") & "'"
                    u_sql += ",J4004" & mdiv.ToString("d2") & "='" & Replace(dr.Item("tb2_J0004").ToString, "'", "''") & "'"
                    u_sql += ",J4040" & mdiv.ToString("d2") & "='" & Replace(dr.Item("tb2_J0040").ToString, "'", "''") & "'"
                    u_sql += ",J4041" & mdiv.ToString("d2") & "=" & dr.Item("tb2_J0041")
                    u_sql += ",J4044" & mdiv.ToString("d2") & "=" & dr.Item("tb2_J0044")
                    ' J4045NN takes the product of J0041 and J0044, passed through cm.Round with
                    ' arguments 0 and 1. The format then drops any fraction digits and prints at
                    ' least one digit, so a result of 0 is written as 0 rather than as nothing.
                    u_sql = u_sql + ",J4045" + mdiv.ToString("d2") + "=" + String.Format("{0:###########0}", cm.Round(CDec(dr.Item("tb2_J0041") * dr.Item("tb2_J0044")), 0, 1))
                    ' PKSEQ identifies the single JISY07002 row being updated, and the trailing
                    ' semicolon ends the statement.
                    u_sql += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    ' Each row is sent as its own statement while the reader is still open, so the
                    ' updates happen one at a time in read order.
                    db.ExecuteSql(u_sql)
                End While
            End If
            J06001更43 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so the method name is added
            ' to the message without losing the original stack trace.
            Throw New Exception("J06001更43 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. dr stays Nothing when ExecuteSql2 throws before
            ' its result is assigned.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function
#End Region
End Class
