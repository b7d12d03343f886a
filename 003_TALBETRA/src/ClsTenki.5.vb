' Reads JISNB rows for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then writes
' adjusted values back one row at a time. For each row it looks up five switch values with Refer2
' and issues one UPDATE keyed by PKSEQ through db. New values are computed only from the row as
' the reader returned it, so within one call no update feeds into another. Errors are rethrown
' with the function name prefixed, and the reader is disposed in every case.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.ClsDcl
Imports System.IO.Compression

Partial Public Class ClsTenki

    '*************************************************************************************************
    '*			［転６］　所属数及び健診等対象者数を更新する
    '*************************************************************************************************
    Public Function JNB0転6(gikbn1 As Integer) As Boolean  'gikbn1 = 0:組合 , 1:船保



        ' Stays open while the per-row UPDATEs run, so the Finally block must dispose it on both
        ' success and failure.
        Dim rs As Data.Odbc.OdbcDataReader = Nothing
        ' The Catch always rethrows, so the function either returns True or throws; False is never
        ' actually returned.
        Dim WRET As Boolean = False


        ' Only PKSEQ, NENDO, TCD, HCD and the J columns used in the five adjustment pairs below
        ' are read back from this list.
        Dim SQL As String = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0014 as tb1_J0014"
        SQL += ",tb1.J0054 as tb1_J0054"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0015 as tb1_J0015"
        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0022 as tb1_J0022"
        SQL += ",tb1.J0024 as tb1_J0024"
        SQL += ",tb1.J0064 as tb1_J0064"
        SQL += ",tb1.J0023 as tb1_J0023"
        SQL += ",tb1.J0025 as tb1_J0025"
        SQL += ",tb1.J0031 as tb1_J0031"
        SQL += ",tb1.J0032 as tb1_J0032"
        SQL += ",tb1.J0034 as tb1_J0034"
        SQL += ",tb1.J0074 as tb1_J0074"
        SQL += ",tb1.J0033 as tb1_J0033"
        SQL += ",tb1.J0035 as tb1_J0035"
        SQL += ",tb1.J0041 as tb1_J0041"
        SQL += ",tb1.J0042 as tb1_J0042"
        SQL += ",tb1.J0044 as tb1_J0044"
        SQL += ",tb1.J0084 as tb1_J0084"
        SQL += ",tb1.J0043 as tb1_J0043"
        SQL += ",tb1.J0045 as tb1_J0045"
        SQL += ",tb1.J0051 as tb1_J0051"
        SQL += ",tb1.J0052 as tb1_J0052"
        SQL += ",tb1.J0053 as tb1_J0053"
        SQL += ",tb1.J0055 as tb1_J0055"
        SQL += ",tb1.J0061 as tb1_J0061"
        SQL += ",tb1.J0062 as tb1_J0062"
        SQL += ",tb1.J0063 as tb1_J0063"
        SQL += ",tb1.J0065 as tb1_J0065"
        SQL += ",tb1.J0071 as tb1_J0071"
        SQL += ",tb1.J0072 as tb1_J0072"
        SQL += ",tb1.J0073 as tb1_J0073"
        SQL += ",tb1.J0075 as tb1_J0075"
        SQL += ",tb1.J0081 as tb1_J0081"
        SQL += ",tb1.J0082 as tb1_J0082"
        SQL += ",tb1.J0083 as tb1_J0083"
        SQL += ",tb1.J0085 as tb1_J0085"
        SQL += ",tb1.J0091 as tb1_J0091"
        SQL += ",tb1.J0092 as tb1_J0092"
        SQL += ",tb1.J0094 as tb1_J0094"
        SQL += ",tb1.J0104 as tb1_J0104"
        SQL += ",tb1.J0093 as tb1_J0093"
        SQL += ",tb1.J0095 as tb1_J0095"
        SQL += ",tb1.J0101 as tb1_J0101"
        SQL += ",tb1.J0102 as tb1_J0102"
        SQL += ",tb1.J0103 as tb1_J0103"
        SQL += ",tb1.J0105 as tb1_J0105"
        SQL += " from JISNB as tb1"
        SQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        SQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' With gikbn1 = 0, only the current insurer's row matches; with 1, any insurer whose
        ' 保険者マスタ SEL is 1 matches. Any other gikbn1 value matches nothing, so no rows are updated
        ' and True is returned.
        SQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString() & "= 1))"

        ' This HCD range applies in both modes, so the current insurer's row is skipped if its
        ' number falls outside 300 to 887.
        SQL += "  and  tb1.HCD between 300 and 887 "


        Try

            rs = db.ExecuteSql2(SQL, -1)


            If rs.HasRows Then


                While rs.Read

                    ' The five Refer2 lookups use the row's own NENDO, TCD and HCD. A result of 0
                    ' selects the first branch of the matching pair below.
                    Dim gM101b_0112 As Decimal = Refer2("NENB0", "N0B117", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    Dim gM101b_0122 As Decimal = Refer2("NENB0", "N0B127", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    Dim gM101b_0132 As Decimal = Refer2("NENB0", "N0B137", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    Dim gM101b_0152 As Decimal = Refer2("NENB0", "N0B162", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    ' Unlike the other four, this lookup reads NENB02 and drives the J0092/J0094
                    ' pair.
                    Dim gM101b_0122_4 As Decimal = Refer2("NENB02", "N0B281", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")

                    Dim SQL_UPDATE As String = "UPDATE JISNB SET "

                    ' Each pair follows one rule. If the lookup is 0, the second column is moved
                    ' out of the first and then zeroed. Otherwise, if the second is positive, the
                    ' third column (e.g. J0054) is subtracted from both. If neither applies, both
                    ' stay unchanged. Example: J0012=10, J0014=3, J0054=1; with the lookup at 0
                    ' the result is J0012=7, J0014=0, and with it nonzero the result is J0012=9,
                    ' J0014=2.
                    SQL_UPDATE += " J0012 =  " & If(gM101b_0112 = 0, rs("tb1_J0012") - rs("tb1_J0014"), If(rs("tb1_J0014") > 0, rs("tb1_J0012") - rs("tb1_J0054"), rs("tb1_J0012")))

                    SQL_UPDATE += ",J0014 =  " & If(gM101b_0112 = 0, 0, If(rs("tb1_J0014") > 0, rs("tb1_J0014") - rs("tb1_J0054"), rs("tb1_J0014")))

                    SQL_UPDATE += ",J0022 =  " & If(gM101b_0122 = 0, rs("tb1_J0022") - rs("tb1_J0024"), If(rs("tb1_J0024") > 0, rs("tb1_J0022") - rs("tb1_J0064"), rs("tb1_J0022")))

                    SQL_UPDATE += ",J0024 =  " & If(gM101b_0122 = 0, 0, If(rs("tb1_J0024") > 0, rs("tb1_J0024") - rs("tb1_J0064"), rs("tb1_J0024")))

                    SQL_UPDATE += ",J0032 =  " & If(gM101b_0132 = 0, rs("tb1_J0032") - rs("tb1_J0034"), If(rs("tb1_J0034") > 0, rs("tb1_J0032") - rs("tb1_J0074"), rs("tb1_J0032")))

                    SQL_UPDATE += ",J0034 =  " & If(gM101b_0132 = 0, 0, If(rs("tb1_J0034") > 0, rs("tb1_J0034") - rs("tb1_J0074"), rs("tb1_J0034")))

                    SQL_UPDATE += ",J0042 =  " & If(gM101b_0152 = 0, rs("tb1_J0042") - rs("tb1_J0044"), If(rs("tb1_J0044") > 0, rs("tb1_J0042") - rs("tb1_J0084"), rs("tb1_J0042")))

                    SQL_UPDATE += ",J0044 =  " & If(gM101b_0152 = 0, 0, If(rs("tb1_J0044") > 0, rs("tb1_J0044") - rs("tb1_J0084"), rs("tb1_J0044")))

                    SQL_UPDATE += ",J0092 =  " & If(gM101b_0122_4 = 0, rs("tb1_J0092") - rs("tb1_J0094"), If(rs("tb1_J0094") > 0, rs("tb1_J0092") - rs("tb1_J0104"), rs("tb1_J0092")))

                    SQL_UPDATE += ",J0094 =  " & If(gM101b_0122_4 = 0, 0, If(rs("tb1_J0094") > 0, rs("tb1_J0094") - rs("tb1_J0104"), rs("tb1_J0094")))

                    ' PKSEQ identifies the single row being rewritten, so each UPDATE touches only
                    ' the row just read.
                    SQL_UPDATE += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL_UPDATE, -1)


                End While

            End If

            WRET = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, so callers can see both the
            ' function name and the underlying cause.
            Throw New Exception("JNB0転6 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try


        Return WRET

    End Function


End Class
