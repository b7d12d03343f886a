' For the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, copies each division's values from work
' table JISY07WK into the DIV 09 row of JISY07011 that shares its NENDO, TCD and HCD. Each work
' row's DIV chooses which two-digit-suffixed set of JISY07011 columns it fills. Three of those
' columns are products computed from the work values as they are copied. The single select opens
' one reader through db, and each joined row leads to its own UPDATE keyed by PKSEQ. The HCDs
' covered depend on the gikbn1 switch together with the globals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 保険者マスタ.SEL.
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 selects the insurer scope: 0 for the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 for every HCD that
    ''' 保険者マスタ flags with SEL = 1.
    ''' </summary>
    Public Function J060113更13(ByVal gikbn1 As Integer) As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' Callers only ever get True or an exception. Any failure leaves through the rethrow in
        ' the Catch, so this False is never returned.
        J060113更13 = False
        Dim strSQL As String = ""

        ' Reads the key and CHKKEY columns of the target row, plus the tb2 values to be copied.
        ' The tb1 division columns are selected alongside them.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J100101 as tb1_J100101"
        strSQL += ",tb1.J100102 as tb1_J100102"
        strSQL += ",tb1.J100103 as tb1_J100103"
        strSQL += ",tb1.J100104 as tb1_J100104"
        strSQL += ",tb1.J100105 as tb1_J100105"
        strSQL += ",tb1.J100106 as tb1_J100106"
        strSQL += ",tb1.J100107 as tb1_J100107"
        strSQL += ",tb1.J100108 as tb1_J100108"
        strSQL += ",tb1.J100109 as tb1_J100109"
        strSQL += ",tb1.J100201 as tb1_J100201"
        strSQL += ",tb1.J100202 as tb1_J100202"
        strSQL += ",tb1.J100203 as tb1_J100203"
        strSQL += ",tb1.J100204 as tb1_J100204"
        strSQL += ",tb1.J100205 as tb1_J100205"
        strSQL += ",tb1.J100206 as tb1_J100206"
        strSQL += ",tb1.J100207 as tb1_J100207"
        strSQL += ",tb1.J100208 as tb1_J100208"
        strSQL += ",tb1.J100209 as tb1_J100209"
        strSQL += ",tb1.J100301 as tb1_J100301"
        strSQL += ",tb1.J100302 as tb1_J100302"
        strSQL += ",tb1.J100303 as tb1_J100303"
        strSQL += ",tb1.J100304 as tb1_J100304"
        strSQL += ",tb1.J100305 as tb1_J100305"
        strSQL += ",tb1.J100306 as tb1_J100306"
        strSQL += ",tb1.J100307 as tb1_J100307"
        strSQL += ",tb1.J100308 as tb1_J100308"
        strSQL += ",tb1.J100309 as tb1_J100309"
        strSQL += ",tb1.J100401 as tb1_J100401"
        strSQL += ",tb1.J100402 as tb1_J100402"
        strSQL += ",tb1.J100403 as tb1_J100403"
        strSQL += ",tb1.J100404 as tb1_J100404"
        strSQL += ",tb1.J100405 as tb1_J100405"
        strSQL += ",tb1.J100406 as tb1_J100406"
        strSQL += ",tb1.J100407 as tb1_J100407"
        strSQL += ",tb1.J100408 as tb1_J100408"
        strSQL += ",tb1.J100409 as tb1_J100409"
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"
        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"
        strSQL += ",tb1.J104501 as tb1_J104501"
        strSQL += ",tb1.J104502 as tb1_J104502"
        strSQL += ",tb1.J104503 as tb1_J104503"
        strSQL += ",tb1.J104504 as tb1_J104504"
        strSQL += ",tb1.J104505 as tb1_J104505"
        strSQL += ",tb1.J104506 as tb1_J104506"
        strSQL += ",tb1.J104507 as tb1_J104507"
        strSQL += ",tb1.J104508 as tb1_J104508"
        strSQL += ",tb1.J104509 as tb1_J104509"
        strSQL += ",tb1.J134101 as tb1_J134101"
        strSQL += ",tb1.J134102 as tb1_J134102"
        strSQL += ",tb1.J134103 as tb1_J134103"
        strSQL += ",tb1.J134104 as tb1_J134104"
        strSQL += ",tb1.J134105 as tb1_J134105"
        strSQL += ",tb1.J134106 as tb1_J134106"
        strSQL += ",tb1.J134107 as tb1_J134107"
        strSQL += ",tb1.J134108 as tb1_J134108"
        strSQL += ",tb1.J134109 as tb1_J134109"
        strSQL += ",tb1.J134501 as tb1_J134501"
        strSQL += ",tb1.J134502 as tb1_J134502"
        strSQL += ",tb1.J134503 as tb1_J134503"
        strSQL += ",tb1.J134504 as tb1_J134504"
        strSQL += ",tb1.J134505 as tb1_J134505"
        strSQL += ",tb1.J134506 as tb1_J134506"
        strSQL += ",tb1.J134507 as tb1_J134507"
        strSQL += ",tb1.J134508 as tb1_J134508"
        strSQL += ",tb1.J134509 as tb1_J134509"
        strSQL += ",tb1.J164101 as tb1_J164101"
        strSQL += ",tb1.J164102 as tb1_J164102"
        strSQL += ",tb1.J164103 as tb1_J164103"
        strSQL += ",tb1.J164104 as tb1_J164104"
        strSQL += ",tb1.J164105 as tb1_J164105"
        strSQL += ",tb1.J164106 as tb1_J164106"
        strSQL += ",tb1.J164107 as tb1_J164107"
        strSQL += ",tb1.J164108 as tb1_J164108"
        strSQL += ",tb1.J164109 as tb1_J164109"
        strSQL += ",tb1.J164501 as tb1_J164501"
        strSQL += ",tb1.J164502 as tb1_J164502"
        strSQL += ",tb1.J164503 as tb1_J164503"
        strSQL += ",tb1.J164504 as tb1_J164504"
        strSQL += ",tb1.J164505 as tb1_J164505"
        strSQL += ",tb1.J164506 as tb1_J164506"
        strSQL += ",tb1.J164507 as tb1_J164507"
        strSQL += ",tb1.J164508 as tb1_J164508"
        strSQL += ",tb1.J164509 as tb1_J164509"

        ' tb2.DIV names the division suffix. The J00xx values are the data written into that
        ' suffix's columns.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"
        strSQL += ",tb2.J0341 as tb2_J0341"
        strSQL += ",tb2.J0641 as tb2_J0641"
        strSQL += " from JISY07011 as tb1"
        strSQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The same gikbn1 value appears in both OR branches, so only one branch can hold. With 0,
        ' only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every HCD of this TCD whose 保険者マスタ row has SEL
        ' = 1 matches. Any other value matches nothing, so no rows are updated and the function
        ' still returns True. tb1.DIV = 09 picks the aggregate target row, and each tb2 row with
        ' DIV up to 9 is one division merged into it.
        strSQL += " " _
                & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                & " and  tb1.NENDO = tb2.NENDO " _
                & " and  tb1.TCD = tb2.TCD " _
                & " and  tb1.HCD = tb2.HCD " _
                & " and  tb1.DIV = 09" _
                & " and tb2.DIV <= 9"

        Try
            rs = db.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and the function still succeeds.
            If rs.HasRows Then
                Dim workJ0041 As Decimal
                Dim workJ0044 As Decimal
                Dim work3 As Decimal
                Dim work6 As Decimal

                While rs.Read

                    ' The J0041, J0341 and J0641 amounts are stored unchanged. They are also
                    ' multiplied below by the rounded rate.
                    workJ0041 = rs("tb2_J0041")
                    ' The rate is rounded to 4 places once, up front. The J1044xx column and the
                    ' three products then all use the same value.
                    workJ0044 = cm.Round(rs("tb2_J0044"), 4, 0)
                    work3 = rs("tb2_J0341")
                    work6 = rs("tb2_J0641")

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from this row, so they do not change. Only the suffixed division columns
                    ' actually change.
                    strSQL = "UPDATE JISY07011 SET "
                    strSQL += (" NENDO =  '" & rs("tb1_NENDO") & "'")
                    strSQL += (",TCD =  " & rs("tb1_TCD") & "")
                    strSQL += (",HCD =  " & rs("tb1_HCD") & "")
                    strSQL += (",DIV =  " & rs("tb1_DIV") & "")
                    strSQL += (",CHKKEY =  '" & rs("tb1_CHKKEY") & "'")

                    Dim w_div As Integer
                    ' The suffix comes from the work row's DIV, formatted with "d2". For example,
                    ' DIV 3 gives "03", so J1001 becomes J100103 and the row's data lands in the
                    ' third division's columns.
                    w_div = rs("tb2_DIV")
                    ' Embedded apostrophes are doubled so each text value stays inside its SQL
                    ' string literal.
                    strSQL += (",J1001" & w_div.ToString("d2") & "='" & rs("tb2_J0001").ToString().Replace("'", "''") & "'")
                    strSQL += (",J1002" & w_div.ToString("d2") & "='" & rs("tb2_J0002").ToString().Replace("'", "''") & "'")
                    strSQL += (",J1003" & w_div.ToString("d2") & "='" & rs("tb2_J0003").ToString().Replace("'", "''") & "'")
                    strSQL += (",J1004" & w_div.ToString("d2") & "='" & rs("tb2_J0004").ToString().Replace("'", "''") & "'")
                    strSQL += (",J1040" & w_div.ToString("d2") & "='" & rs("tb2_J0040").ToString().Replace("'", "''") & "'")

                    strSQL += (",J1041" & w_div.ToString("d2") & "=" & workJ0041)
                    strSQL += (",J1044" & w_div.ToString("d2") & "=" & workJ0044)
                    ' J1045xx is amount times rate, rounded by cm.Round with 0 places and mode 1.
                    ' For example, 1200 × 0.1234 = 148.08 is the value handed to cm.Round.
                    strSQL += (",J1045" & w_div.ToString("d2") & "=" & cm.Round(workJ0041 * workJ0044, 0, 1))

                    strSQL += (",J1341" & w_div.ToString("d2") & "=" & work3)
                    ' The J1345xx and J1645xx products repeat the J1045xx calculation, using J0341
                    ' and J0641 in place of J0041.
                    strSQL += (",J1345" & w_div.ToString("d2") & "=" & cm.Round(work3 * workJ0044, 0, 1))

                    strSQL += (",J1641" & w_div.ToString("d2") & "=" & work6)
                    strSQL += (",J1645" & w_div.ToString("d2") & "=" & cm.Round(work6 * workJ0044, 0, 1))

                    ' PKSEQ pins the UPDATE to the exact DIV 09 row read. Without it, the
                    ' statement would touch every row of the table.
                    strSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    ' Each work row causes one UPDATE, issued while the select reader is still
                    ' open. Several work rows with different DIVs fill different suffixes of the
                    ' same target row.
                    db.ExecuteSql(strSQL)

                End While
            End If

            ' True is set only after every joined row has been written.
            J060113更13 = True

        Catch loopEx As System.Exception
            ' The function name is prefixed to the message so the failing step can be identified.
            ' The original exception is kept as the inner exception.
            Throw New Exception("J060113更13 " & loopEx.Message, loopEx)
        Finally
            ' The reader is closed whether the loop finishes or throws.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function

End Class
