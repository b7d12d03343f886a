' Recomputes the stored group totals J1019, J2019, J3019, J4019 and J6019 in JISNC12 as the sum of
' seven component columns each. It selects the rows matching the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, filtered by the gikbn1 switch. It then reads them one at a time
' through db.ExecuteSql2 and writes each row's totals back with its own UPDATE through
' db.ExecuteSql.
Imports System.Data.SqlClient

Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 picks the scope. With 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every
    ''' HCD of the TCD whose 保険者マスタ row has SEL = 1 is taken. Any other value makes both branches
    ''' false, so no row is updated but True is still returned.
    ''' </summary>
    Function TALRORA12更(ByVal gikbn1 As Integer) As Boolean

        Dim reader As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        Dim strSQL As String
        strSQL = "select "

        ' Only PKSEQ and the seven components per group are read later; CHKKEY, J1042, J7014 and
        ' the stored totals are selected but unused.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J1014 as tb1_J1014"
        strSQL = strSQL & ",tb1.J1015 as tb1_J1015"
        strSQL = strSQL & ",tb1.J1016 as tb1_J1016"
        strSQL = strSQL & ",tb1.J1017 as tb1_J1017"
        strSQL = strSQL & ",tb1.J1018 as tb1_J1018"
        strSQL = strSQL & ",tb1.J1040 as tb1_J1040"
        strSQL = strSQL & ",tb1.J1041 as tb1_J1041"
        strSQL = strSQL & ",tb1.J1019 as tb1_J1019"
        strSQL = strSQL & ",tb1.J1042 as tb1_J1042"
        strSQL = strSQL & ",tb1.J2014 as tb1_J2014"
        strSQL = strSQL & ",tb1.J2015 as tb1_J2015"
        strSQL = strSQL & ",tb1.J2016 as tb1_J2016"
        strSQL = strSQL & ",tb1.J2017 as tb1_J2017"
        strSQL = strSQL & ",tb1.J2018 as tb1_J2018"
        strSQL = strSQL & ",tb1.J2040 as tb1_J2040"
        strSQL = strSQL & ",tb1.J2041 as tb1_J2041"
        strSQL = strSQL & ",tb1.J2019 as tb1_J2019"
        strSQL = strSQL & ",tb1.J3014 as tb1_J3014"
        strSQL = strSQL & ",tb1.J3015 as tb1_J3015"
        strSQL = strSQL & ",tb1.J3016 as tb1_J3016"
        strSQL = strSQL & ",tb1.J3017 as tb1_J3017"
        strSQL = strSQL & ",tb1.J3018 as tb1_J3018"
        strSQL = strSQL & ",tb1.J3040 as tb1_J3040"
        strSQL = strSQL & ",tb1.J3041 as tb1_J3041"
        strSQL = strSQL & ",tb1.J3019 as tb1_J3019"
        strSQL = strSQL & ",tb1.J4014 as tb1_J4014"
        strSQL = strSQL & ",tb1.J4015 as tb1_J4015"
        strSQL = strSQL & ",tb1.J4016 as tb1_J4016"
        strSQL = strSQL & ",tb1.J4017 as tb1_J4017"
        strSQL = strSQL & ",tb1.J4018 as tb1_J4018"
        strSQL = strSQL & ",tb1.J4040 as tb1_J4040"
        strSQL = strSQL & ",tb1.J4041 as tb1_J4041"
        strSQL = strSQL & ",tb1.J4019 as tb1_J4019"
        strSQL = strSQL & ",tb1.J6014 as tb1_J6014"
        strSQL = strSQL & ",tb1.J6015 as tb1_J6015"
        strSQL = strSQL & ",tb1.J6016 as tb1_J6016"
        strSQL = strSQL & ",tb1.J6017 as tb1_J6017"
        strSQL = strSQL & ",tb1.J6018 as tb1_J6018"
        strSQL = strSQL & ",tb1.J6040 as tb1_J6040"
        strSQL = strSQL & ",tb1.J6041 as tb1_J6041"
        strSQL = strSQL & ",tb1.J6019 as tb1_J6019"
        strSQL = strSQL & ",tb1.J7014 as tb1_J7014"

        strSQL = strSQL & " from JISNC12 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are inserted as bare numbers.
        ' The range literals 001 and 887 are numeric, so the range is 1 to 887. A row with no
        ' matching 保険者マスタ entry yields a null SEL, which never equals 1, so it is excluded when
        ' gikbn1 is 1.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((" & "tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0" & ") or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1" & " " & " and   " & gikbn1.ToString & "= 1" & "))" & " " & " and " & " tb1.HCD between 001 and 887 "

        Try
            reader = db.ExecuteSql2(strSQL)

            If reader.HasRows = True Then
                While reader.Read = True

                    ' Each column is converted to Decimal. A NULL column fails the conversion and
                    ' ends the loop, and rows already processed keep their new totals.
                    Dim J1014 As Decimal = reader("tb1_J1014")
                    Dim J1015 As Decimal = reader("tb1_J1015")
                    Dim J1016 As Decimal = reader("tb1_J1016")
                    Dim J1017 As Decimal = reader("tb1_J1017")
                    Dim J1018 As Decimal = reader("tb1_J1018")
                    Dim J1040 As Decimal = reader("tb1_J1040")
                    Dim J1041 As Decimal = reader("tb1_J1041")

                    Dim J2014 As Decimal = reader("tb1_J2014")
                    Dim J2015 As Decimal = reader("tb1_J2015")
                    Dim J2016 As Decimal = reader("tb1_J2016")
                    Dim J2017 As Decimal = reader("tb1_J2017")
                    Dim J2018 As Decimal = reader("tb1_J2018")
                    Dim J2040 As Decimal = reader("tb1_J2040")
                    Dim J2041 As Decimal = reader("tb1_J2041")

                    Dim J3014 As Decimal = reader("tb1_J3014")
                    Dim J3015 As Decimal = reader("tb1_J3015")
                    Dim J3016 As Decimal = reader("tb1_J3016")
                    Dim J3017 As Decimal = reader("tb1_J3017")
                    Dim J3018 As Decimal = reader("tb1_J3018")
                    Dim J3040 As Decimal = reader("tb1_J3040")
                    Dim J3041 As Decimal = reader("tb1_J3041")

                    Dim J4014 As Decimal = reader("tb1_J4014")
                    Dim J4015 As Decimal = reader("tb1_J4015")
                    Dim J4016 As Decimal = reader("tb1_J4016")
                    Dim J4017 As Decimal = reader("tb1_J4017")
                    Dim J4018 As Decimal = reader("tb1_J4018")
                    Dim J4040 As Decimal = reader("tb1_J4040")
                    Dim J4041 As Decimal = reader("tb1_J4041")

                    Dim J6014 As Decimal = reader("tb1_J6014")
                    Dim J6015 As Decimal = reader("tb1_J6015")
                    Dim J6016 As Decimal = reader("tb1_J6016")
                    Dim J6017 As Decimal = reader("tb1_J6017")
                    Dim J6018 As Decimal = reader("tb1_J6018")
                    Dim J6040 As Decimal = reader("tb1_J6040")
                    Dim J6041 As Decimal = reader("tb1_J6041")

                    ' Each total adds columns 14 to 18 plus 40 and 41. For example, J1014 to J1018
                    ' = 10, 20, 0, 5, 0 with J1040 = 3 and J1041 = 2 gives J1019 = 40. J1042 is
                    ' not part of the sum.
                    strSQL = "UPDATE JISNC12 SET "

                    strSQL = strSQL & " J1019 = " & " " & (J1014 + J1015 + J1016 + J1017 + J1018 + J1040 + J1041)
                    strSQL = strSQL & ",J2019 = " & " " & (J2014 + J2015 + J2016 + J2017 + J2018 + J2040 + J2041)
                    strSQL = strSQL & ",J3019 = " & " " & (J3014 + J3015 + J3016 + J3017 + J3018 + J3040 + J3041)
                    strSQL = strSQL & ",J4019 = " & " " & (J4014 + J4015 + J4016 + J4017 + J4018 + J4040 + J4041)
                    strSQL = strSQL & ",J6019 = " & " " & (J6014 + J6015 + J6016 + J6017 + J6018 + J6040 + J6041)

                    ' PKSEQ ties the UPDATE to the row just read, so each statement changes
                    ' exactly that row.
                    strSQL += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' Each row is written with a separate statement, and no transaction is opened
                    ' here. A failure midway leaves earlier rows updated and later ones unchanged.
                    db.ExecuteSql(strSQL)
                End While

            End If

            ' True is reached both after all rows are processed and when the select returned no
            ' rows.
            rtn = True

        Catch ex As Exception
            ' Any error is rethrown with the method name prefixed and the original kept as the
            ' inner exception, so False is never actually returned.
            Throw New Exception("TALRORA12更 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, because the read and update
            ' calls inside the Try can throw.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        Return rtn
    End Function

End Class
