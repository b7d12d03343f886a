' Recalculates each selected JISY01 row for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and
' writes the results back to that row. J01更1 reads the rows through an ODBC reader and builds one
' UPDATE per row, keyed by PKSEQ. Each UPDATE resets a block of columns to zero or empty. It fills
' other columns with values that Refer2 and Refer return from JISY10, JISY11 and JISY07001C, and
' with sums and differences worked out from those values and the row's own columns. The reader
' stays open while the UPDATEs run through db.ExecuteSql.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Partial Public Class ClsKousin

    Public Function J01更1(gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim RS001grd As OdbcDataReader = Nothing

        ' The result stays False only until the loop finishes; a failure leaves by the Catch, so
        ' the caller gets either True or an exception.
        J01更1 = False
        Dim StrSql00 As String
        StrSql00 = "select "
        StrSql00 = StrSql00 & " tb1.PKSEQ as tb1_PKSEQ"
        StrSql00 = StrSql00 & ",tb1.NENDO as tb1_NENDO"
        StrSql00 = StrSql00 & ",tb1.TUKI as tb1_TUKI"
        StrSql00 = StrSql00 & ",tb1.TCD as tb1_TCD"
        StrSql00 = StrSql00 & ",tb1.HCD as tb1_HCD"
        StrSql00 = StrSql00 & ",tb1.DIV as tb1_DIV"
        StrSql00 = StrSql00 & ",tb1.CHKKEY as tb1_CHKKEY"

        StrSql00 = StrSql00 & ",tb1.J0021 as tb1_J0021"
        StrSql00 = StrSql00 & ",tb1.J0031 as tb1_J0031"
        StrSql00 = StrSql00 & ",tb1.J0022 as tb1_J0022"
        StrSql00 = StrSql00 & ",tb1.J0032_A as tb1_J0032_A"
        StrSql00 = StrSql00 & ",tb1.J0023_A as tb1_J0023_A"
        StrSql00 = StrSql00 & ",tb1.J0024 as tb1_J0024"
        StrSql00 = StrSql00 & ",tb1.J0033_A as tb1_J0033_A"
        StrSql00 = StrSql00 & ",tb1.J0034 as tb1_J0034"
        StrSql00 = StrSql00 & ",tb1.J0035_A as tb1_J0035_A"
        StrSql00 = StrSql00 & ",tb1.J0036_A as tb1_J0036_A"
        StrSql00 = StrSql00 & ",tb1.J0101 as tb1_J0101"
        StrSql00 = StrSql00 & ",tb1.J0111 as tb1_J0111"
        StrSql00 = StrSql00 & ",tb1.J0131 as tb1_J0131"
        StrSql00 = StrSql00 & ",tb1.J0134 as tb1_J0134"
        StrSql00 = StrSql00 & ",tb1.J0132 as tb1_J0132"
        StrSql00 = StrSql00 & ",tb1.J0133 as tb1_J0133"
        StrSql00 = StrSql00 & ",tb1.J0136 as tb1_J0136"
        StrSql00 = StrSql00 & ",tb1.J0137 as tb1_J0137"
        StrSql00 = StrSql00 & ",tb1.J0138 as tb1_J0138"
        StrSql00 = StrSql00 & ",tb1.J0139 as tb1_J0139"
        StrSql00 = StrSql00 & ",tb1.J0041_A as tb1_J0041_A"
        StrSql00 = StrSql00 & ",tb1.J0042_A as tb1_J0042_A"
        StrSql00 = StrSql00 & ",tb1.J0043 as tb1_J0043"
        StrSql00 = StrSql00 & ",tb1.J0051 as tb1_J0051"
        StrSql00 = StrSql00 & ",tb1.J0052 as tb1_J0052"
        StrSql00 = StrSql00 & ",tb1.J0053 as tb1_J0053"
        StrSql00 = StrSql00 & ",tb1.J0054 as tb1_J0054"
        StrSql00 = StrSql00 & ",tb1.J0061 as tb1_J0061"
        StrSql00 = StrSql00 & ",tb1.J0062 as tb1_J0062"
        StrSql00 = StrSql00 & ",tb1.J0063 as tb1_J0063"
        StrSql00 = StrSql00 & ",tb1.J0064 as tb1_J0064"
        StrSql00 = StrSql00 & ",tb1.J0065 as tb1_J0065"
        StrSql00 = StrSql00 & ",tb1.J0066 as tb1_J0066"
        StrSql00 = StrSql00 & ",tb1.J0071 as tb1_J0071"
        StrSql00 = StrSql00 & ",tb1.J0072 as tb1_J0072"
        StrSql00 = StrSql00 & ",tb1.J0073 as tb1_J0073"
        StrSql00 = StrSql00 & ",tb1.J0074 as tb1_J0074"
        StrSql00 = StrSql00 & ",tb1.J0081 as tb1_J0081"
        StrSql00 = StrSql00 & ",tb1.J0082 as tb1_J0082"
        StrSql00 = StrSql00 & ",tb1.J0083 as tb1_J0083"
        StrSql00 = StrSql00 & ",tb1.J0084 as tb1_J0084"
        StrSql00 = StrSql00 & ",tb1.J0091 as tb1_J0091"
        StrSql00 = StrSql00 & ",tb1.J0092 as tb1_J0092"
        StrSql00 = StrSql00 & ",tb1.J0093 as tb1_J0093"
        StrSql00 = StrSql00 & ",tb1.J0094 as tb1_J0094"
        StrSql00 = StrSql00 & ",tb1.J0121 as tb1_J0121"
        StrSql00 = StrSql00 & ",tb1.J0122 as tb1_J0122"
        StrSql00 = StrSql00 & ",tb1.J0123 as tb1_J0123"
        StrSql00 = StrSql00 & ",tb1.J0124 as tb1_J0124"
        StrSql00 = StrSql00 & ",tb1.J0141 as tb1_J0141"
        StrSql00 = StrSql00 & ",tb1.J0142 as tb1_J0142"
        StrSql00 = StrSql00 & ",tb1.J0143 as tb1_J0143"
        StrSql00 = StrSql00 & ",tb1.J0144 as tb1_J0144"
        StrSql00 = StrSql00 & ",tb1.J0171 as tb1_J0171"
        StrSql00 = StrSql00 & ",tb1.J0172 as tb1_J0172"
        StrSql00 = StrSql00 & ",tb1.J0173 as tb1_J0173"
        StrSql00 = StrSql00 & ",tb1.J0174 as tb1_J0174"
        StrSql00 = StrSql00 & ",tb1.J0160 as tb1_J0160"
        StrSql00 = StrSql00 & ",tb1.J0901 as tb1_J0901"

        StrSql00 = StrSql00 & " from JISY01 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted as
        ' numbers.
        StrSql00 = StrSql00 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        StrSql00 = StrSql00 & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "

        ' gikbn1 picks the row filter. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches.
        ' With 1, every HCD whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 matches. Any
        ' other value makes both branches false, so nothing is selected and the function still
        ' returns True.
        StrSql00 = StrSql00 & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString & " = 0)"
        StrSql00 = StrSql00 & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Applied on top of either branch, so HCD values outside 1 to 299 are never updated.
        StrSql00 = StrSql00 & "  and  tb1.HCD between 001 and 299 "

        Try
            '実行
            RS001grd = db.ExecuteSql2(StrSql00)
            ' With no rows the loop is skipped and no UPDATE runs.
            If RS001grd.HasRows() Then        'データがあれば繰り返し
                While RS001grd.Read()

                    ' The prior-period figures come from JISY11 for the same NENDO, TCD and HCD as
                    ' the current row. The current-period figures are the row's own J0082, J0092,
                    ' J0122 and J0142. A DBNull in any of these columns fails the conversion to
                    ' Decimal and ends the run through the Catch.
                    Dim 現金集合前期 As Decimal = Refer2("JISY11", "J0062", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS001grd("tb1_TCD") & " And " & "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    Dim 現金集合当期 As Decimal = RS001grd("tb1_J0082")                                 'J0082～
                    Dim 現物集合前期 As Decimal = Refer2("JISY11", "J0112", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS001grd("tb1_TCD") & " And " & "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    Dim 現物集合当期 As Decimal = RS001grd("tb1_J0092")
                    Dim 現物費用未収前期 As Decimal = Refer2("JISY11", "J0132", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS001grd("tb1_TCD") & " And " & "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    Dim 現物費用未収当期 As Decimal = RS001grd("tb1_J0122")
                    Dim 同一未収金前期 As Decimal = Refer2("JISY11", "J0172", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS001grd("tb1_TCD") & " And " & "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    Dim 同一未収金当期 As Decimal = RS001grd("tb1_J0142")
                    ' J0171 and J0172 are read from the row before the UPDATE runs, and the UPDATE
                    ' does not change them. The J0173/J0174 pair below is therefore based on the
                    ' stored values.
                    Dim 前期繰越 As Decimal = RS001grd("tb1_J0171")
                    Dim 返還金 As Decimal = RS001grd("tb1_J0172")

                    ' 前期末 and 当期末 each add five parallel components, with the carry-over on the
                    ' prior side and the refund on the current side. For example, prior parts
                    ' 100+200+0+50+150 give 500, and current parts 80+170+0+50+50 give 350.
                    Dim 前期末 As Decimal = 現金集合前期 + 現物集合前期 + 同一未収金前期 + 現物費用未収前期 + 前期繰越
                    Dim 当期末 As Decimal = 現金集合当期 + 現物集合当期 + 同一未収金当期 + 現物費用未収当期 + 返還金

                    ' StrSql00 is reused, so the SELECT text is overwritten here. The reader
                    ' already holds its results, so this is harmless.
                    StrSql00 = "UPDATE JISY01 SET "
                    ' These columns are reset on every processed row. J0023_A, J0033_A and J0132
                    ' get an empty string rather than 0.
                    StrSql00 = StrSql00 & " J0021 =  " & 0
                    StrSql00 = StrSql00 & ",J0031 =  " & 0
                    StrSql00 = StrSql00 & ",J0022 =  " & 0
                    StrSql00 = StrSql00 & ",J0032_A =  " & 0
                    StrSql00 = StrSql00 & ",J0023_A =  ''"
                    StrSql00 = StrSql00 & ",J0024 =  " & 0
                    StrSql00 = StrSql00 & ",J0033_A =  ''"
                    StrSql00 = StrSql00 & ",J0034 =  " & 0
                    StrSql00 = StrSql00 & ",J0035_A =  " & 0
                    StrSql00 = StrSql00 & ",J0036_A =  " & 0
                    StrSql00 = StrSql00 & ",J0101 =  " & 0
                    StrSql00 = StrSql00 & ",J0111 =  " & 0
                    StrSql00 = StrSql00 & ",J0131 =  " & 0
                    StrSql00 = StrSql00 & ",J0134 =  " & 0
                    StrSql00 = StrSql00 & ",J0132 =  ''"
                    StrSql00 = StrSql00 & ",J0133 =  " & 0
                    StrSql00 = StrSql00 & ",J0136 =  " & 0
                    StrSql00 = StrSql00 & ",J0137 =  " & 0
                    StrSql00 = StrSql00 & ",J0138 =  " & 0
                    StrSql00 = StrSql00 & ",J0139 =  " & 0
                    StrSql00 = StrSql00 & ",J0041_A =  " & 0
                    StrSql00 = StrSql00 & ",J0042_A =  " & 0
                    StrSql00 = StrSql00 & ",J0043 =  " & 0
                    StrSql00 = StrSql00 & ",J0051 =  " & 0
                    StrSql00 = StrSql00 & ",J0052 =  " & 0
                    StrSql00 = StrSql00 & ",J0053 =  " & 0
                    StrSql00 = StrSql00 & ",J0054 =  " & 0


                    ' J0061 is the J0533 value for DIV 00 plus the J0533 value for DIV 01 from
                    ' JISY10. The DIV 00 value comes from Refer2 and the DIV 01 value from Refer.
                    StrSql00 = StrSql00 & ",J0061 =  " & _
                            Refer2("JISY10", "J0533", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD") & " And DIV = 00", "") + _
                            Refer("JISY10", "J0533", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD") & " And DIV = 01", "")

                    ' J0062 to J0064 each take a single column from JISY07001C, matched on the
                    ' row's NENDO, TCD and HCD.
                    StrSql00 = StrSql00 & ",J0062 =  " & _
                            Refer2("JISY07001C", "J5225", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    StrSql00 = StrSql00 & ",J0063 =  " & _
                            Refer2("JISY07001C", "J5264", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD"), "")
                    StrSql00 = StrSql00 & ",J0064 =  " & _
                            Refer2("JISY07001C", "J5214", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD"), "")

                    ' Built the same way as J0061, but from column J0071 of JISY10.
                    StrSql00 = StrSql00 & ",J0065 =  " & _
                            Refer2("JISY10", "J0071", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD") & " And DIV = 00", "") + _
                            Refer("JISY10", "J0071", "NENDO" & " = '" & RS001grd("tb1_NENDO") & "'" & " And " & _
                            "TCD" & " = " & RS001grd("tb1_TCD") & " And " & _
                            "HCD" & " = " & RS001grd("tb1_HCD") & " And DIV = 01", "")

                    ' J0071 and J0072 hold the two totals.
                    StrSql00 = StrSql00 & ",J0071 =  " & 前期末
                    StrSql00 = StrSql00 & ",J0072 =  " & 当期末
                    ' The signed difference is split into two non-negative columns, so at most one
                    ' of them is nonzero. With 前期末 500 and 当期末 350, J0073 becomes 150 and J0074
                    ' becomes 0. When the totals are equal, both columns are 0.
                    StrSql00 = StrSql00 & ",J0073 =  " & If(前期末 > 当期末, 前期末 - 当期末, 0)
                    StrSql00 = StrSql00 & ",J0074 =  " & If(当期末 > 前期末, 当期末 - 前期末, 0)

                    ' J0081, J0091, J0121 and J0141 receive the prior-period values. The matching
                    ' current-period columns J0082, J0092, J0122 and J0142 are left unchanged,
                    ' because they are the inputs. Each following pair splits that component's
                    ' change the same way as J0073/J0074.
                    StrSql00 = StrSql00 & ",J0081 =  " & 現金集合前期
                    StrSql00 = StrSql00 & ",J0083 =  " & If(現金集合前期 > 現金集合当期, 現金集合前期 - 現金集合当期, 0)
                    StrSql00 = StrSql00 & ",J0084 =  " & If(現金集合当期 > 現金集合前期, 現金集合当期 - 現金集合前期, 0)
                    StrSql00 = StrSql00 & ",J0091 =  " & 現物集合前期
                    StrSql00 = StrSql00 & ",J0093 =  " & If(現物集合前期 > 現物集合当期, 現物集合前期 - 現物集合当期, 0)
                    StrSql00 = StrSql00 & ",J0094 =  " & If(現物集合当期 > 現物集合前期, 現物集合当期 - 現物集合前期, 0)

                    StrSql00 = StrSql00 & ",J0121 =  " & 現物費用未収前期
                    StrSql00 = StrSql00 & ",J0123 =  " & If(現物費用未収前期 > 現物費用未収当期, 現物費用未収前期 - 現物費用未収当期, 0)
                    StrSql00 = StrSql00 & ",J0124 =  " & If(現物費用未収当期 > 現物費用未収前期, 現物費用未収当期 - 現物費用未収前期, 0)
                    StrSql00 = StrSql00 & ",J0141 =  " & 同一未収金前期
                    StrSql00 = StrSql00 & ",J0143 =  " & If(同一未収金前期 > 同一未収金当期, 同一未収金前期 - 同一未収金当期, 0)
                    StrSql00 = StrSql00 & ",J0144 =  " & If(同一未収金当期 > 同一未収金前期, 同一未収金当期 - 同一未収金前期, 0)

                    '前期末 - 当期繰越 2018 / 04 / 24
                    StrSql00 = StrSql00 & ",J0173 =  " & If(前期繰越 > 返還金, 前期繰越 - 返還金, 0)
                    StrSql00 = StrSql00 & ",J0174 =  " & If(返還金 > 前期繰越, 返還金 - 前期繰越, 0)

                    ' J0160 and J0901 are cleared on every pass, after the calculated columns.
                    StrSql00 = StrSql00 & ",J0160 =  " & 0
                    StrSql00 = StrSql00 & ",J0901 =  " & 0
                    ' PKSEQ from the reader row limits each UPDATE to exactly the row just read.
                    StrSql00 &= " where PKSEQ = " & RS001grd("tb1_PKSEQ") & ";"
                    ' Each UPDATE is sent on its own as the loop runs. An exception partway
                    ' through leaves the earlier rows already updated.
                    db.ExecuteSql(StrSql00)

                End While
            End If
            ' Set only after every selected row has been written.
            J01更1 = True

        Catch ex As Exception
            ' Rethrows with the method name in front of the message and keeps the original
            ' exception as InnerException, so callers never see a False result from a failure.
            Throw New Exception("J01更1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released either way.
            If RS001grd IsNot Nothing Then
                RS001grd.Dispose()
            End If
        End Try
        Return J01更1

    End Function

End Class
