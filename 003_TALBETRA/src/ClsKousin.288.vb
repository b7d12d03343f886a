' For the fiscal year and prefecture held in shared fields, joins each JISY07022 row of DIV 00
' with the JISY07WK row that has the same NENDO, TCD and HCD. It then copies that work row's
' values into the JISY07022 column group chosen by the work row's DIV. gikbn1 picks the scope:
' either one insurer, or every insurer flagged in 保険者マスタ. Each matched row gets its own UPDATE
' through db.ExecuteSql while the reader from db.ExecuteSql2 is still open.
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

    Function J06021更43(gikbn1 As Integer) As Boolean

        Dim dr1 As Odbc.OdbcDataReader = Nothing

        Dim strSQL As String
        Dim strUpdSQL As String

        ' Set to True only after the loop finishes, so a query that matches nothing also ends in
        ' True.
        J06021更43 = False

        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J400101 as tb1_J400101"
        strSQL &= ",tb1.J400102 as tb1_J400102"
        strSQL &= ",tb1.J400103 as tb1_J400103"
        strSQL &= ",tb1.J400104 as tb1_J400104"
        strSQL &= ",tb1.J400105 as tb1_J400105"
        strSQL &= ",tb1.J400106 as tb1_J400106"
        strSQL &= ",tb1.J400107 as tb1_J400107"
        strSQL &= ",tb1.J400201 as tb1_J400201"
        strSQL &= ",tb1.J400202 as tb1_J400202"
        strSQL &= ",tb1.J400203 as tb1_J400203"
        strSQL &= ",tb1.J400204 as tb1_J400204"
        strSQL &= ",tb1.J400205 as tb1_J400205"
        strSQL &= ",tb1.J400206 as tb1_J400206"
        strSQL &= ",tb1.J400207 as tb1_J400207"
        strSQL &= ",tb1.J400301 as tb1_J400301"
        strSQL &= ",tb1.J400302 as tb1_J400302"
        strSQL &= ",tb1.J400303 as tb1_J400303"
        strSQL &= ",tb1.J400304 as tb1_J400304"
        strSQL &= ",tb1.J400305 as tb1_J400305"
        strSQL &= ",tb1.J400306 as tb1_J400306"
        strSQL &= ",tb1.J400307 as tb1_J400307"
        strSQL &= ",tb1.J400401 as tb1_J400401"
        strSQL &= ",tb1.J400402 as tb1_J400402"
        strSQL &= ",tb1.J400403 as tb1_J400403"
        strSQL &= ",tb1.J400404 as tb1_J400404"
        strSQL &= ",tb1.J400405 as tb1_J400405"
        strSQL &= ",tb1.J400406 as tb1_J400406"
        strSQL &= ",tb1.J400407 as tb1_J400407"
        strSQL &= ",tb1.J404001 as tb1_J404001"
        strSQL &= ",tb1.J404002 as tb1_J404002"
        strSQL &= ",tb1.J404003 as tb1_J404003"
        strSQL &= ",tb1.J404004 as tb1_J404004"
        strSQL &= ",tb1.J404005 as tb1_J404005"
        strSQL &= ",tb1.J404006 as tb1_J404006"
        strSQL &= ",tb1.J404007 as tb1_J404007"
        strSQL &= ",tb1.J404101 as tb1_J404101"
        strSQL &= ",tb1.J404102 as tb1_J404102"
        strSQL &= ",tb1.J404103 as tb1_J404103"
        strSQL &= ",tb1.J404104 as tb1_J404104"
        strSQL &= ",tb1.J404105 as tb1_J404105"
        strSQL &= ",tb1.J404106 as tb1_J404106"
        strSQL &= ",tb1.J404107 as tb1_J404107"
        strSQL &= ",tb1.J404401 as tb1_J404401"
        strSQL &= ",tb1.J404402 as tb1_J404402"
        strSQL &= ",tb1.J404403 as tb1_J404403"
        strSQL &= ",tb1.J404404 as tb1_J404404"
        strSQL &= ",tb1.J404405 as tb1_J404405"
        strSQL &= ",tb1.J404406 as tb1_J404406"
        strSQL &= ",tb1.J404407 as tb1_J404407"
        strSQL &= ",tb1.J404501 as tb1_J404501"
        strSQL &= ",tb1.J404502 as tb1_J404502"
        strSQL &= ",tb1.J404503 as tb1_J404503"
        strSQL &= ",tb1.J404504 as tb1_J404504"
        strSQL &= ",tb1.J404505 as tb1_J404505"
        strSQL &= ",tb1.J404506 as tb1_J404506"
        strSQL &= ",tb1.J404507 as tb1_J404507"
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0001 as tb2_J0001"
        strSQL &= ",tb2.J0002 as tb2_J0002"
        strSQL &= ",tb2.J0003 as tb2_J0003"
        strSQL &= ",tb2.J0004 as tb2_J0004"
        strSQL &= ",tb2.J0040 as tb2_J0040"
        strSQL &= ",tb2.J0041 as tb2_J0041"
        strSQL &= ",tb2.J0044 as tb2_J0044"

        strSQL &= " from JISY07022 as tb1"
        strSQL &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"


        ' gikbn1 = 0 limits the match to the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 takes every
        ' HCD whose 保険者マスタ row has SEL = 1. Any other value makes both branches false, so no rows
        ' are read and nothing is updated. tb2.DIV is capped at 7, in line with the 01 to 07
        ' column suffixes selected above.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
              & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
              & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
              & " and   " & gikbn1.ToString & " = 0)" _
              & " or ( (select SEL from 保険者マスタ where " _
              & " TCD = tb1.TCD " _
              & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
              & " and  tb1.NENDO = tb2.NENDO " _
              & " and  tb1.TCD = tb2.TCD " _
              & " and  tb1.HCD = tb2.HCD" _
              & " and  tb1.DIV = 00" _
              & " and tb2.DIV <= 7"

        Try

            dr1 = db.ExecuteSql2(strSQL)

            If dr1.HasRows = True Then

                While dr1.Read

                    Dim amounts As Decimal = dr1.Item("tb2_J0041")     '予算額
                    ' The rate is rounded once here, and that rounded value is both stored and
                    ' used for the J4045 product, so the two stay consistent.
                    Dim rate As Decimal = cm.Round(dr1.Item("tb2_J0044"), 4, 0)  '補助率

                    strUpdSQL = "UPDATE JISY07022 SET "
                    ' Key and check columns are written back with the values just read, so they
                    ' are left unchanged. String values have single quotes doubled to keep each
                    ' literal intact.
                    strUpdSQL += " NENDO =  '" & Replace("" & dr1.Item("tb1_NENDO"), "'", "''") & "'"
                    strUpdSQL += ",TCD =  " & dr1.Item("tb1_TCD")
                    strUpdSQL += ",HCD =  " & dr1.Item("tb1_HCD")
                    strUpdSQL += ",DIV =  " & dr1.Item("tb1_DIV")
                    strUpdSQL += ",CHKKEY =  '" & Replace("" & dr1.Item("tb1_CHKKEY"), "'", "''") & "'"

                    ' The work row's DIV selects the target columns. For example, divNo 3 formats
                    ' with d2 as 03, so J0001 goes to J400103, J0041 to J404103, J0044 to J404403
                    ' and the product to J404503.
                    Dim divNo As Integer = dr1.Item("tb2_DIV")

                    strUpdSQL += ",J4001" & divNo.ToString("d2") & "='" & Replace("" & dr1.Item("tb2_J0001"), "'", "''") & "'"
                    strUpdSQL += ",J4002" & divNo.ToString("d2") & "='" & Replace("" & dr1.Item("tb2_J0002"), "'", "''") & "'"
                    strUpdSQL += ",J4003" & divNo.ToString("d2") & "='" & Replace("" & dr1.Item("tb2_J0003"), "'", "''") & "'"
                    strUpdSQL += ",J4004" & divNo.ToString("d2") & "='" & Replace("" & dr1.Item("tb2_J0004"), "'", "''") & "'"
                    strUpdSQL += ",J4040" & divNo.ToString("d2") & "='" & Replace("" & dr1.Item("tb2_J0040"), "'", "''") & "'"
                    strUpdSQL &= ",J4041" & divNo.ToString("d2") & "=" & amounts
                    strUpdSQL &= ",J4044" & divNo.ToString("d2") & "=" & rate
                    ' J4045 is derived rather than copied: it is the amount times the rounded
                    ' rate, passed through cm.Round. For example, amount 1000 with rate 0.75 gives
                    ' 750 before rounding.
                    strUpdSQL &= ",J4045" & divNo.ToString("d2") & "=" & cm.Round(amounts * rate, 0, 1)

                    ' Targets the JISY07022 row that was read, by its PKSEQ.
                    strUpdSQL += " where PKSEQ = " & dr1.Item("tb1_PKSEQ") & ";"

                    ' Runs while dr1 is still open on the same db object, so rows are updated one
                    ' by one inside the read loop.
                    db.ExecuteSql(strUpdSQL)

                End While

            End If

            J06021更43 = True

        Catch ex As Exception

            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("J06021更43 " & ex.Message, ex)

        Finally

            ' The reader is disposed on both success and failure. It is still Nothing if
            ' ExecuteSql2 threw, hence the check.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If

        End Try

    End Function

End Class
