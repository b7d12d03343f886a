' Recalculates the carried-over and difference columns of JISY062 rows for one fiscal year and
' prefecture. J0502H更 selects the matching rows and reads them with an ODBC reader. For each row
' it rebuilds six amounts from JISKT223 and JISKT222 through Refer2, takes the remaining inputs
' from the row itself, and writes the results back with one UPDATE keyed on PKSEQ. The year,
' prefecture and insurer filters come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the insurer scope: 0 limits the update to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' and 1 takes every insurer whose 保険者マスタ.SEL is 1. The result is True once all rows are
    ''' processed, and any failure is raised as an exception instead of returning False.
    ''' </summary>
    Public Function J0502H更(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim bRet As Boolean = False
        Dim sSQL As String = ""
        Dim sql2 As String

        sSQL = "select "
        sSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        sSQL &= ",tb1.NENDO as tb1_NENDO"
        sSQL &= ",tb1.TUKI as tb1_TUKI"
        sSQL &= ",tb1.TCD as tb1_TCD"
        sSQL &= ",tb1.HCD as tb1_HCD"
        sSQL &= ",tb1.DIV as tb1_DIV"
        sSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL &= ",tb1.J0011 as tb1_J0011"
        sSQL &= ",tb1.J0012 as tb1_J0012"
        sSQL &= ",tb1.J0013 as tb1_J0013"
        sSQL &= ",tb1.J0016 as tb1_J0016"
        sSQL &= ",tb1.J0021 as tb1_J0021"
        sSQL &= ",tb1.J0022 as tb1_J0022"
        sSQL &= ",tb1.J0023 as tb1_J0023"
        sSQL &= ",tb1.J0026 as tb1_J0026"
        sSQL &= ",tb1.J0032 as tb1_J0032"
        sSQL &= ",tb1.J0042 as tb1_J0042"
        sSQL &= ",tb1.J0051 as tb1_J0051"
        sSQL &= ",tb1.J0052 as tb1_J0052"
        sSQL &= ",tb1.J0053 as tb1_J0053"
        sSQL &= ",tb1.J0056 as tb1_J0056"
        sSQL &= ",tb1.J0061 as tb1_J0061"
        sSQL &= ",tb1.J0062 as tb1_J0062"
        sSQL &= ",tb1.J0063 as tb1_J0063"
        sSQL &= ",tb1.J0066 as tb1_J0066"
        sSQL &= ",tb1.J0071 as tb1_J0071"
        sSQL &= ",tb1.J0072 as tb1_J0072"
        sSQL &= ",tb1.J0073 as tb1_J0073"
        sSQL &= ",tb1.J0076 as tb1_J0076"
        sSQL &= ",tb1.J0081 as tb1_J0081"
        sSQL &= ",tb1.J0082 as tb1_J0082"
        sSQL &= ",tb1.J0083 as tb1_J0083"
        sSQL &= ",tb1.J0086 as tb1_J0086"
        sSQL &= ",tb1.J0091 as tb1_J0091"
        sSQL &= ",tb1.J0092 as tb1_J0092"
        sSQL &= ",tb1.J0093 as tb1_J0093"
        sSQL &= ",tb1.J0096 as tb1_J0096"
        sSQL &= ",tb1.J0101 as tb1_J0101"
        sSQL &= ",tb1.J0102 as tb1_J0102"
        sSQL &= ",tb1.J0103 as tb1_J0103"
        sSQL &= ",tb1.J0106 as tb1_J0106"
        sSQL &= " from JISY062 as tb1"
        ' gikbn1 is pasted into both OR branches as a literal, so only one branch can be true.
        ' With gikbn1 = 0 the second branch reads "0= 1" and drops out, and with 1 the first reads
        ' "1 = 0". Any other value matches no rows. Both branches are still bounded to HCD 300–887
        ' and DIV 01.
        sSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" & _
                " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                "  and  tb1.HCD between 300 and 887  and  tb1.DIV = 01 "

        Try
            ' When no row matches, the loop is skipped, nothing is updated, and the function still
            ' returns True.
            rs = db.ExecuteSql2(sSQL)
            If rs.HasRows = True Then
                ' Each Refer2 pair adds the same expression taken from the current-year table
                ' JISKT223 and the prior-year table JISKT222, both filtered on this row's NENDO,
                ' TCD and HCD.
                Do While rs.Read()
                    '決算用マスタ検索
                    '現年度繰戻 + 過年度繰戻
                    Dim J0011 As Decimal = Refer2("JISKT223", "J1002", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3002", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    '収入未済額
                    Dim J0012 As Decimal = rs.Item("tb1_J0012")
                    ' Each operand is itself a two-column sum per table, so J0013 is the total of
                    ' four stored amounts (J1004+J1024 plus J3004+J3024).
                    Dim J0013 As Decimal = Refer2("JISKT223", "J1004+J1024", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3004+J3024", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim J0016 As Decimal = Refer2("JISKT223", "J1007+J1027", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3007+J3027", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    '繰越差引額
                    Dim J0021 As Decimal = Refer2("JISKT223", "J1052+J1072", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3052+J3072", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    ' J0012 and J0022 are not recalculated; their stored values only feed the
                    ' J0052 and J0062 differences below.
                    Dim J0022 As Decimal = rs.Item("tb1_J0022")
                    '繰越 継続
                    Dim J0023 As Decimal = Refer2("JISKT223", "J1054+J1074", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3054+J3074", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim J0026 As Decimal = Refer2("JISKT223", "J1057+J1077", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "") + _
                                           Refer2("JISKT222", "J3057+J3077", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")

                    ' The 07x–10x inputs are taken from the row as stored, and only their derived
                    ' columns are rewritten.
                    Dim J0071 As Decimal = rs.Item("tb1_J0071")
                    Dim J0072 As Decimal = rs.Item("tb1_J0072")
                    Dim J0076 As Decimal = rs.Item("tb1_J0076")

                    Dim J0081 As Decimal = rs.Item("tb1_J0081")
                    Dim J0082 As Decimal = rs.Item("tb1_J0082")
                    Dim J0086 As Decimal = rs.Item("tb1_J0086")

                    Dim J0091 As Decimal = rs.Item("tb1_J0091")
                    Dim J0092 As Decimal = rs.Item("tb1_J0092")
                    Dim J0096 As Decimal = rs.Item("tb1_J0096")

                    Dim J0101 As Decimal = rs.Item("tb1_J0101")
                    Dim J0102 As Decimal = rs.Item("tb1_J0102")
                    Dim J0106 As Decimal = rs.Item("tb1_J0106")

                    ' J0093 and J0103 are computed before the UPDATE is built because J0053 and
                    ' J0063 subtract the new values, not the old stored ones. For example, J0091 =
                    ' 100, J0092 = 30 and J0096 = 20 give J0093 = 50.
                    Dim J0093 As Decimal = J0091 - J0092 - J0096
                    Dim J0103 As Decimal = J0101 - J0102 - J0106

                    sql2 = "UPDATE JISY062 SET "
                    sql2 &= " J0011 =  " & J0011
                    sql2 &= ",J0013 =  " & J0013
                    sql2 &= ",J0016 =  " & J0016
                    sql2 &= ",J0021 =  " & J0021
                    sql2 &= ",J0023 =  " & J0023
                    sql2 &= ",J0026 =  " & J0026
                    ' Each 05x/06x column is a recalculated amount minus its 09x/10x counterpart.
                    ' For example, J0011 = 500 and J0091 = 100 store J0051 = 400.
                    sql2 &= ",J0051 =  " & J0011 - J0091
                    sql2 &= ",J0052 =  " & J0012 - J0092
                    sql2 &= ",J0053 =  " & J0013 - J0093
                    sql2 &= ",J0056 =  " & J0016 - J0096
                    sql2 &= ",J0061 =  " & J0021 - J0101
                    sql2 &= ",J0062 =  " & J0022 - J0102
                    sql2 &= ",J0063 =  " & J0023 - J0103
                    sql2 &= ",J0066 =  " & J0026 - J0106
                    ' J0073 and J0083 are rebuilt only from the row's own values, in the same x1 −
                    ' x2 − x6 pattern as J0093.
                    sql2 &= ",J0073 =  " & J0071 - J0072 - J0076
                    sql2 &= ",J0083 =  " & J0081 - J0082 - J0086
                    sql2 &= ",J0093 =  " & J0093
                    sql2 &= ",J0103 =  " & J0103

                    ' PKSEQ comes from the row being read, so each UPDATE touches exactly that one
                    ' row.
                    sql2 += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"
                    ' The UPDATE runs while the reader is still open over the same table, so db
                    ' must allow a second command during an active read.
                    db.ExecuteSql(sql2)

                Loop
            End If

            bRet = True

            Exit Try
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException. Updates already executed for earlier rows are not undone here.
            Throw New Exception("J0502H更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success, on the thrown exception, and when the loop never
            ' ran.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return bRet
    End Function
End Class
