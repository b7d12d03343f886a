' Copies figures from the work table JISY07WK into matching JISY07032 rows, writing each into the
' column set picked by the work row's DIV. J06031更43 reads the join of the two tables for the
' current NENDO and TCD, then issues one UPDATE per joined row, keyed on tb1's PKSEQ. The gikbn1
' argument sets the scope: 0 limits it to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD
' whose 保険者マスタ row has SEL = 1. The reader from db.ExecuteSql2 stays open through the loop while
' db.ExecuteSql runs each update, and it is disposed in the Finally block.
Imports System.Web
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once the query and all updates finish, including when nothing matches; any
    ''' failure leaves by exception instead.
    ''' </summary>
    Public Function J06031更43(ByVal gikbn1 As Integer) As Boolean

        Dim oda As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sSQL As String
        Dim sSQL1 As String

        ' All tb1 J40 columns are selected, but only the J4042xx, J4047xx and J4048xx values are
        ' read back out of tb1 below.
        sSQL = "select "
        sSQL += " tb1.PKSEQ as tb1_PKSEQ"
        sSQL += ",tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TUKI as tb1_TUKI"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.DIV as tb1_DIV"
        sSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL += ",tb1.J400101 as tb1_J400101"
        sSQL += ",tb1.J400102 as tb1_J400102"
        sSQL += ",tb1.J400103 as tb1_J400103"
        sSQL += ",tb1.J400104 as tb1_J400104"
        sSQL += ",tb1.J400105 as tb1_J400105"
        sSQL += ",tb1.J400106 as tb1_J400106"
        sSQL += ",tb1.J400107 as tb1_J400107"
        sSQL += ",tb1.J400201 as tb1_J400201"
        sSQL += ",tb1.J400202 as tb1_J400202"
        sSQL += ",tb1.J400203 as tb1_J400203"
        sSQL += ",tb1.J400204 as tb1_J400204"
        sSQL += ",tb1.J400205 as tb1_J400205"
        sSQL += ",tb1.J400206 as tb1_J400206"
        sSQL += ",tb1.J400207 as tb1_J400207"
        sSQL += ",tb1.J400301 as tb1_J400301"
        sSQL += ",tb1.J400302 as tb1_J400302"
        sSQL += ",tb1.J400303 as tb1_J400303"
        sSQL += ",tb1.J400304 as tb1_J400304"
        sSQL += ",tb1.J400305 as tb1_J400305"
        sSQL += ",tb1.J400306 as tb1_J400306"
        sSQL += ",tb1.J400307 as tb1_J400307"
        sSQL += ",tb1.J400401 as tb1_J400401"
        sSQL += ",tb1.J400402 as tb1_J400402"
        sSQL += ",tb1.J400403 as tb1_J400403"
        sSQL += ",tb1.J400404 as tb1_J400404"
        sSQL += ",tb1.J400405 as tb1_J400405"
        sSQL += ",tb1.J400406 as tb1_J400406"
        sSQL += ",tb1.J400407 as tb1_J400407"
        sSQL += ",tb1.J404001 as tb1_J404001"
        sSQL += ",tb1.J404002 as tb1_J404002"
        sSQL += ",tb1.J404003 as tb1_J404003"
        sSQL += ",tb1.J404004 as tb1_J404004"
        sSQL += ",tb1.J404005 as tb1_J404005"
        sSQL += ",tb1.J404006 as tb1_J404006"
        sSQL += ",tb1.J404007 as tb1_J404007"
        sSQL += ",tb1.J404101 as tb1_J404101"
        sSQL += ",tb1.J404102 as tb1_J404102"
        sSQL += ",tb1.J404103 as tb1_J404103"
        sSQL += ",tb1.J404104 as tb1_J404104"
        sSQL += ",tb1.J404105 as tb1_J404105"
        sSQL += ",tb1.J404106 as tb1_J404106"
        sSQL += ",tb1.J404107 as tb1_J404107"
        sSQL += ",tb1.J404201 as tb1_J404201"
        sSQL += ",tb1.J404202 as tb1_J404202"
        sSQL += ",tb1.J404203 as tb1_J404203"
        sSQL += ",tb1.J404204 as tb1_J404204"
        sSQL += ",tb1.J404205 as tb1_J404205"
        sSQL += ",tb1.J404206 as tb1_J404206"
        sSQL += ",tb1.J404207 as tb1_J404207"
        sSQL += ",tb1.J404401 as tb1_J404401"
        sSQL += ",tb1.J404402 as tb1_J404402"
        sSQL += ",tb1.J404403 as tb1_J404403"
        sSQL += ",tb1.J404404 as tb1_J404404"
        sSQL += ",tb1.J404405 as tb1_J404405"
        sSQL += ",tb1.J404406 as tb1_J404406"
        sSQL += ",tb1.J404407 as tb1_J404407"
        sSQL += ",tb1.J404501 as tb1_J404501"
        sSQL += ",tb1.J404502 as tb1_J404502"
        sSQL += ",tb1.J404503 as tb1_J404503"
        sSQL += ",tb1.J404504 as tb1_J404504"
        sSQL += ",tb1.J404505 as tb1_J404505"
        sSQL += ",tb1.J404506 as tb1_J404506"
        sSQL += ",tb1.J404507 as tb1_J404507"
        sSQL += ",tb1.J404701 as tb1_J404701"
        sSQL += ",tb1.J404702 as tb1_J404702"
        sSQL += ",tb1.J404703 as tb1_J404703"
        sSQL += ",tb1.J404704 as tb1_J404704"
        sSQL += ",tb1.J404705 as tb1_J404705"
        sSQL += ",tb1.J404706 as tb1_J404706"
        sSQL += ",tb1.J404707 as tb1_J404707"
        sSQL += ",tb1.J404801 as tb1_J404801"
        sSQL += ",tb1.J404802 as tb1_J404802"
        sSQL += ",tb1.J404803 as tb1_J404803"
        sSQL += ",tb1.J404804 as tb1_J404804"
        sSQL += ",tb1.J404805 as tb1_J404805"
        sSQL += ",tb1.J404806 as tb1_J404806"
        sSQL += ",tb1.J404807 as tb1_J404807"
        sSQL += ",tb2.DIV as tb2_DIV"
        sSQL += ",tb2.J0001 as tb2_J0001"
        sSQL += ",tb2.J0002 as tb2_J0002"
        sSQL += ",tb2.J0003 as tb2_J0003"
        sSQL += ",tb2.J0004 as tb2_J0004"
        sSQL += ",tb2.J0040 as tb2_J0040"
        sSQL += ",tb2.J0041 as tb2_J0041"
        sSQL += ",tb2.J0044 as tb2_J0044"
        sSQL += ",tb2.J0045 as tb2_J0045"
        sSQL += " from JISY07032 as tb1"
        ' The join keys are repeated in the where clause, so both conditions restrict the same
        ' pairs.
        sSQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is compared as a literal inside the SQL, so a value other than 0 or 1 satisfies
        ' neither branch, the reader comes back empty, and the method still returns True. tb1 is
        ' restricted to DIV 0 and tb2 to DIV up to 7, matching the 01–07 suffixes selected above.
        sSQL += " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 00 and tb2.DIV <= 7"

        Try

            oda = db.ExecuteSql2(sSQL)

            ' With no rows the loop is skipped and only rtn is set.
            If oda.HasRows Then

                Dim iTOUKEI As Integer
                Dim dJON As Decimal
                Dim dKSU As Decimal
                Dim dKIN As Decimal

                While oda.Read

                    ' CDec throws on a database null, so a null in J0041, J0044 or J0045 stops the
                    ' loop and surfaces through the Catch.
                    dJON = CDec(oda("tb2_J0041"))
                    ' J0044 is the only one of the three numeric values passed through cm.Round
                    ' before it is written.
                    dKSU = cm.Round(CDec(oda("tb2_J0044")), 4, 0)
                    dKIN = CDec(oda("tb2_J0045"))

                    sSQL1 = "UPDATE JISY07032 SET "
                    ' Key columns and CHKKEY are written back with the values just read; string
                    ' values have single quotes doubled so they stay inside the literal, and a
                    ' null becomes ''.
                    sSQL1 += " NENDO =  '" & Replace(oda("tb1_NENDO") & "", "'", "''") & "'"
                    sSQL1 += ",TCD =  " & oda("tb1_TCD")
                    sSQL1 += ",HCD =  " & oda("tb1_HCD")
                    sSQL1 += ",DIV =  " & oda("tb1_DIV")
                    sSQL1 += ",CHKKEY =  '" & Replace(oda("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' These three column groups are rewritten unchanged from the same row; columns
                    ' outside them and outside the DIV slot below are left alone.
                    sSQL1 += ",J404201 =  " & oda("tb1_J404201")
                    sSQL1 += ",J404202 =  " & oda("tb1_J404202")
                    sSQL1 += ",J404203 =  " & oda("tb1_J404203")
                    sSQL1 += ",J404204 =  " & oda("tb1_J404204")
                    sSQL1 += ",J404205 =  " & oda("tb1_J404205")
                    sSQL1 += ",J404206 =  " & oda("tb1_J404206")
                    sSQL1 += ",J404207 =  " & oda("tb1_J404207")
                    sSQL1 += ",J404701 =  " & oda("tb1_J404701")
                    sSQL1 += ",J404702 =  " & oda("tb1_J404702")
                    sSQL1 += ",J404703 =  " & oda("tb1_J404703")
                    sSQL1 += ",J404704 =  " & oda("tb1_J404704")
                    sSQL1 += ",J404705 =  " & oda("tb1_J404705")
                    sSQL1 += ",J404706 =  " & oda("tb1_J404706")
                    sSQL1 += ",J404707 =  " & oda("tb1_J404707")
                    sSQL1 += ",J404801 =  " & oda("tb1_J404801")
                    sSQL1 += ",J404802 =  " & oda("tb1_J404802")
                    sSQL1 += ",J404803 =  " & oda("tb1_J404803")
                    sSQL1 += ",J404804 =  " & oda("tb1_J404804")
                    sSQL1 += ",J404805 =  " & oda("tb1_J404805")
                    sSQL1 += ",J404806 =  " & oda("tb1_J404806")
                    sSQL1 += ",J404807 =  " & oda("tb1_J404807")

                    ' tb2's DIV picks the two-digit suffix of the target columns: DIV 3 gives
                    ' "03", so the writes go to J400103, J400203, J400303, J400403, J404003,
                    ' J404103, J404403 and J404503.
                    iTOUKEI = CInt(oda("tb2_DIV"))

                    ' A tb1 row that joins several tb2 rows with different DIV values gets one
                    ' update per pair, each filling its own suffix, e.g. DIV 1 then DIV 3 fill the
                    ' 01 and 03 slots of the same PKSEQ.
                    sSQL1 += ",J4001" & iTOUKEI.ToString("d2") & "='" & Replace(oda("tb2_J0001") & "", "'", "''") & "'"
                    sSQL1 += ",J4002" & iTOUKEI.ToString("d2") & "='" & Replace(oda("tb2_J0002") & "", "'", "''") & "'"
                    sSQL1 += ",J4003" & iTOUKEI.ToString("d2") & "='" & Replace(oda("tb2_J0003") & "", "'", "''") & "'"
                    sSQL1 += ",J4004" & iTOUKEI.ToString("d2") & "='" & Replace(oda("tb2_J0004") & "", "'", "''") & "'"
                    sSQL1 += ",J4040" & iTOUKEI.ToString("d2") & "='" & Replace(oda("tb2_J0040") & "", "'", "''") & "'"

                    ' The three decimals are concatenated without quotes as numeric literals.
                    sSQL1 += ",J4041" & iTOUKEI.ToString("d2") & "=" & dJON
                    sSQL1 += ",J4044" & iTOUKEI.ToString("d2") & "=" & dKSU
                    sSQL1 += ",J4045" & iTOUKEI.ToString("d2") & "=" & dKIN

                    ' PKSEQ alone identifies the row to update.
                    sSQL1 += " where PKSEQ = " & oda("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sSQL1)

                End While
            End If

            ' Reached only after every row's update has run without throwing.
            rtn = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J06031更43 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If oda IsNot Nothing Then oda.Dispose()
        End Try

        Return rtn

    End Function

End Class
