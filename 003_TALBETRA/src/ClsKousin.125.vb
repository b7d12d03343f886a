' Recomputes derived totals on JISY07002 rows with DIV 03 for the current year and prefecture, and
' writes them back one row at a time. The single method selects the matching rows and, for each
' one, pulls two figures from JISY0933 and one pair from JISY07001 through Refer2. It adds these
' to sums of the row's own J3041xx and J3045xx columns, then issues one UPDATE keyed on PKSEQ. It
' depends on members shared across the partial class: the db object, Refer2 and the globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the row filter: 0 limits the run to the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' takes every HCD whose 保険者マスタ SEL is 1. Any other value matches no row, so nothing is updated
    ''' and the result is still True. Callers get either True or an exception, because every failure
    ''' is rethrown.
    ''' </summary>
    Public Function J06004更52(gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        J06004更52 = False

        ' The loop reads the reader by the tb1_ aliases built here, so a renamed alias must be
        ' changed in the matching rs("tb1_...") lookups too.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J3021 as tb1_J3021"
        sql = sql & ",tb1.J3031 as tb1_J3031"
        sql = sql & ",tb1.J300101 as tb1_J300101"
        sql = sql & ",tb1.J300102 as tb1_J300102"
        sql = sql & ",tb1.J300103 as tb1_J300103"
        sql = sql & ",tb1.J300104 as tb1_J300104"
        sql = sql & ",tb1.J300105 as tb1_J300105"
        sql = sql & ",tb1.J300106 as tb1_J300106"
        sql = sql & ",tb1.J300107 as tb1_J300107"
        sql = sql & ",tb1.J300108 as tb1_J300108"
        sql = sql & ",tb1.J300109 as tb1_J300109"
        sql = sql & ",tb1.J300201 as tb1_J300201"
        sql = sql & ",tb1.J300202 as tb1_J300202"
        sql = sql & ",tb1.J300203 as tb1_J300203"
        sql = sql & ",tb1.J300204 as tb1_J300204"
        sql = sql & ",tb1.J300205 as tb1_J300205"
        sql = sql & ",tb1.J300206 as tb1_J300206"
        sql = sql & ",tb1.J300207 as tb1_J300207"
        sql = sql & ",tb1.J300208 as tb1_J300208"
        sql = sql & ",tb1.J300209 as tb1_J300209"
        sql = sql & ",tb1.J300301 as tb1_J300301"
        sql = sql & ",tb1.J300302 as tb1_J300302"
        sql = sql & ",tb1.J300303 as tb1_J300303"
        sql = sql & ",tb1.J300304 as tb1_J300304"
        sql = sql & ",tb1.J300305 as tb1_J300305"
        sql = sql & ",tb1.J300306 as tb1_J300306"
        sql = sql & ",tb1.J300307 as tb1_J300307"
        sql = sql & ",tb1.J300308 as tb1_J300308"
        sql = sql & ",tb1.J300309 as tb1_J300309"
        sql = sql & ",tb1.J300401 as tb1_J300401"
        sql = sql & ",tb1.J300402 as tb1_J300402"
        sql = sql & ",tb1.J300403 as tb1_J300403"
        sql = sql & ",tb1.J300404 as tb1_J300404"
        sql = sql & ",tb1.J300405 as tb1_J300405"
        sql = sql & ",tb1.J300406 as tb1_J300406"
        sql = sql & ",tb1.J300407 as tb1_J300407"
        sql = sql & ",tb1.J300408 as tb1_J300408"
        sql = sql & ",tb1.J300409 as tb1_J300409"
        sql = sql & ",tb1.J304001 as tb1_J304001"
        sql = sql & ",tb1.J304002 as tb1_J304002"
        sql = sql & ",tb1.J304003 as tb1_J304003"
        sql = sql & ",tb1.J304004 as tb1_J304004"
        sql = sql & ",tb1.J304005 as tb1_J304005"
        sql = sql & ",tb1.J304006 as tb1_J304006"
        sql = sql & ",tb1.J304007 as tb1_J304007"
        sql = sql & ",tb1.J304008 as tb1_J304008"
        sql = sql & ",tb1.J304009 as tb1_J304009"
        sql = sql & ",tb1.J304101 as tb1_J304101"
        sql = sql & ",tb1.J304102 as tb1_J304102"
        sql = sql & ",tb1.J304103 as tb1_J304103"
        sql = sql & ",tb1.J304104 as tb1_J304104"
        sql = sql & ",tb1.J304105 as tb1_J304105"
        sql = sql & ",tb1.J304106 as tb1_J304106"
        sql = sql & ",tb1.J304107 as tb1_J304107"
        sql = sql & ",tb1.J304108 as tb1_J304108"
        sql = sql & ",tb1.J304109 as tb1_J304109"
        sql = sql & ",tb1.J304401 as tb1_J304401"
        sql = sql & ",tb1.J304402 as tb1_J304402"
        sql = sql & ",tb1.J304403 as tb1_J304403"
        sql = sql & ",tb1.J304404 as tb1_J304404"
        sql = sql & ",tb1.J304405 as tb1_J304405"
        sql = sql & ",tb1.J304406 as tb1_J304406"
        sql = sql & ",tb1.J304407 as tb1_J304407"
        sql = sql & ",tb1.J304408 as tb1_J304408"
        sql = sql & ",tb1.J304409 as tb1_J304409"
        sql = sql & ",tb1.J304501 as tb1_J304501"
        sql = sql & ",tb1.J304502 as tb1_J304502"
        sql = sql & ",tb1.J304503 as tb1_J304503"
        sql = sql & ",tb1.J304504 as tb1_J304504"
        sql = sql & ",tb1.J304505 as tb1_J304505"
        sql = sql & ",tb1.J304506 as tb1_J304506"
        sql = sql & ",tb1.J304507 as tb1_J304507"
        sql = sql & ",tb1.J304508 as tb1_J304508"
        sql = sql & ",tb1.J304509 as tb1_J304509"
        sql = sql & ",tb1.J3201 as tb1_J3201"
        sql = sql & ",tb1.J3205 as tb1_J3205"
        sql = sql & ",tb1.J3211 as tb1_J3211"
        sql = sql & ",tb1.J3215 as tb1_J3215"
        sql = sql & ",tb1.J5211 as tb1_J5211"
        sql = sql & ",tb1.J5215 as tb1_J5215"
        sql = sql & ",tb1.J2191 as tb1_J2191"
        sql = sql & ",tb1.J3191 as tb1_J3191"
        sql = sql & ",tb1.J5191 as tb1_J5191"

        sql = sql & " from JISY07002 as tb1"
        ' gikbn1 is pasted in as a literal, so the database itself evaluates "0 = 0" or "1 = 1" to
        ' choose a branch. For example, with gikbn1 = 1 the first branch becomes "... and 1 = 0",
        ' which is false, and a row passes only if its 保険者マスタ SEL subquery returns 1. Both
        ' branches are further limited to HCD 1 through 299 and DIV 3.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 " & " and " & " tb1.DIV = 03 "
        Try
            rs = db.ExecuteSql2(sql)
            ' With no matching rows, the loop is skipped and the method still reports success.
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim tb1_NENDO As Date = rs("tb1_NENDO")
                    ' J1 nets three column pairs of the JISY0933 row with the same NENDO, TCD and
                    ' HCD, each pair being the xx1 column minus the xx5 column. For example,
                    ' J0011=10, J0015=2, J0071=5, J0075=1, J0171=0 and J0175=0 give J1 = 12.
                    Dim J1 As Decimal = Refer2("JISY0933", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO" & " = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    ' J2 nets five such pairs from the same JISY0933 row in the same way.
                    Dim J2 As Decimal = Refer2("JISY0933", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO" & " = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    ' These conversions from the reader's Object values throw if a column holds
                    ' DBNull. The Catch then ends the whole run, and updates already issued for
                    ' earlier rows are not undone here.
                    Dim tb1_J300101 As String = rs("tb1_J300101")
                    Dim tb1_J300102 As String = rs("tb1_J300102")
                    Dim tb1_J300103 As String = rs("tb1_J300103")
                    Dim tb1_J300104 As String = rs("tb1_J300104")
                    Dim tb1_J300105 As String = rs("tb1_J300105")
                    Dim tb1_J300106 As String = rs("tb1_J300106")
                    Dim tb1_J300107 As String = rs("tb1_J300107")
                    Dim tb1_J300108 As String = rs("tb1_J300108")
                    Dim tb1_J300109 As String = rs("tb1_J300109")
                    Dim tb1_J304101 As Decimal = rs("tb1_J304101")
                    Dim tb1_J304102 As Decimal = rs("tb1_J304102")
                    Dim tb1_J304103 As Decimal = rs("tb1_J304103")
                    Dim tb1_J304104 As Decimal = rs("tb1_J304104")
                    Dim tb1_J304105 As Decimal = rs("tb1_J304105")
                    Dim tb1_J304106 As Decimal = rs("tb1_J304106")
                    Dim tb1_J304107 As Decimal = rs("tb1_J304107")
                    Dim tb1_J304108 As Decimal = rs("tb1_J304108")
                    Dim tb1_J304109 As Decimal = rs("tb1_J304109")
                    Dim tb1_J304401 As Decimal = rs("tb1_J304401")
                    Dim tb1_J304402 As Decimal = rs("tb1_J304402")
                    Dim tb1_J304403 As Decimal = rs("tb1_J304403")
                    Dim tb1_J304404 As Decimal = rs("tb1_J304404")
                    Dim tb1_J304405 As Decimal = rs("tb1_J304405")
                    Dim tb1_J304406 As Decimal = rs("tb1_J304406")
                    Dim tb1_J304407 As Decimal = rs("tb1_J304407")
                    Dim tb1_J304408 As Decimal = rs("tb1_J304408")
                    Dim tb1_J304409 As Decimal = rs("tb1_J304409")
                    Dim tb1_J304501 As Decimal = rs("tb1_J304501")
                    Dim tb1_J304502 As Decimal = rs("tb1_J304502")
                    Dim tb1_J304503 As Decimal = rs("tb1_J304503")
                    Dim tb1_J304504 As Decimal = rs("tb1_J304504")
                    Dim tb1_J304505 As Decimal = rs("tb1_J304505")
                    Dim tb1_J304506 As Decimal = rs("tb1_J304506")
                    Dim tb1_J304507 As Decimal = rs("tb1_J304507")
                    Dim tb1_J304508 As Decimal = rs("tb1_J304508")
                    Dim tb1_J304509 As Decimal = rs("tb1_J304509")
                    ' J3201 and J3205 are plain sums of the nine numbered J3041xx and J3045xx
                    ' columns. For example, J304101=10, J304102=20 and the other seven at 0 give
                    ' J3201 = 30.
                    Dim tb1_J3201 As Decimal = tb1_J304101 + tb1_J304102 + tb1_J304103 + tb1_J304104 + tb1_J304105 + tb1_J304106 + tb1_J304107 + tb1_J304108 + tb1_J304109
                    Dim tb1_J3205 As Decimal = tb1_J304501 + tb1_J304502 + tb1_J304503 + tb1_J304504 + tb1_J304505 + tb1_J304506 + tb1_J304507 + tb1_J304508 + tb1_J304509
                    ' Continuing those numbers, J1=12, J2=8 and J3201=30 give J3211 = 50. J3215 is
                    ' built the same way from J3205.
                    Dim tb1_J3211 As Decimal = J1 + J2 + tb1_J3201
                    Dim tb1_J3215 As Decimal = J1 + J2 + tb1_J3205
                    Dim J13 As Decimal = rs("tb1_J2191")
                    Dim J23 As Decimal = rs("tb1_J3191")
                    ' The sql variable is reused for the update; the select text is no longer
                    ' needed once the reader is open.
                    sql = "UPDATE " & "JISY07002 SET "
                    sql = sql & " J3021 =  " & J1
                    sql = sql & ",J3031 =  " & J2
                    sql = sql & ",J3201 =  " & tb1_J3201
                    sql = sql & ",J3205 =  " & tb1_J3205
                    sql = sql & ",J3211 =  " & tb1_J3211
                    sql = sql & ",J3215 =  " & tb1_J3215
                    ' Because + binds tighter than &, the JISY07001 J2211 value for the same key
                    ' and DIV 03 is added to J3211 before it is appended. For example, J2211=100
                    ' and J3211=50 write "J5211 = 150". J5215 pairs J2215 with J3215 in the same
                    ' way.
                    sql = sql & ",J5211 =  " & Refer2("JISY07001", "J2211", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "") + tb1_J3211
                    sql = sql & ",J5215 =  " & Refer2("JISY07001", "J2215", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "") + tb1_J3215
                    ' The same precedence makes J13 + J23 a numeric sum: J2191=4 and J3191=6 write
                    ' "J5191 = 10".
                    sql = sql & ",J5191 =  " & J13 + J23
                    ' PKSEQ ties each UPDATE to exactly the row just read, so no other row with
                    ' the same NENDO, TCD and HCD is touched.
                    sql = sql + " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    ' One statement is issued per row inside the loop, so the number of updates
                    ' equals the number of rows selected.
                    db.ExecuteSql(sql)
                Loop
            End If
            ' Reached only after every selected row has been updated without error.
            J06004更52 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("J06004更52 " & ex.Message, ex)
        Finally
            ' rs is still Nothing if ExecuteSql2 threw, which is why it is checked before Dispose.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
    End Function
End Class
