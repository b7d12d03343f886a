' Adds amounts from JISY0812A rows into the JB06012 rows with HCD 999 for the NENDO and TCD held
' in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then rewrites the derived sums on those rows. One outer query pairs
' each such JB06012 row with every JISY0812A row whose HCD is 1 to 299 and whose 報告マスタ entry has
' J_ADD = 1. For each pair, the JB06012 row is read again by PKSEQ, its new values are computed,
' and an UPDATE writes them back. The pair's J0021 value decides whether the amounts go into the
' first column group or the second. All reads and writes go through the shared db object.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc


Partial Public Class ClsSumm

#Region "JB62集35"
    ''' <summary>
    ''' Returns True once every pair has been processed; any failure is rethrown wrapped, so a
    ''' caller never actually receives False.
    ''' </summary>
    Public Function JB62集35() As Boolean
        Dim myDr As OdbcDataReader = Nothing
        Dim myDr2 As OdbcDataReader = Nothing
        JB62集35 = False
        Dim SQL As String
        SQL = "select "
        '------------------------------------------------------------------ JB62
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb2.J0021 as tb2_J0021"
        SQL = SQL & ",tb2.J0148 as tb2_J0148"
        SQL = SQL & ",tb2.J0149 as tb2_J0149"
        SQL = SQL & ",tb2.J0147 as tb2_J0147"
        SQL = SQL & ",tb2.J0138 as tb2_J0138"
        SQL = SQL & ",tb2.J0178 as tb2_J0178"
        SQL = SQL & ",tb2.J0179 as tb2_J0179"
        SQL = SQL & ",tb2.J0177 as tb2_J0177"
        SQL = SQL & ",tb2.J0168 as tb2_J0168"

        SQL = SQL & " from JB06012 as tb1"
        SQL = SQL & " inner join JISY0812A as tb2"
        SQL = SQL & " on tb1.NENDO =  tb2.NENDO"
        SQL = SQL & " and tb1.TCD =  tb2.TCD"
        SQL = SQL & " "
        ' NENDO is compared as a quoted string, while TCD is inserted as a bare number.
        SQL = SQL & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        SQL = SQL & " and  tb1.HCD = 999"
        SQL = SQL & " and  tb1.NENDO = tb2.NENDO "
        SQL = SQL & " and  tb1.TCD = tb2.TCD "
        ' Each HCD 999 row comes back once per qualifying tb2 row, so the same tb1_PKSEQ repeats
        ' across several outer rows.
        SQL = SQL & " and  tb2.HCD between 001 and 299 "
        SQL = SQL & " and  "
        ' Correlated lookup by TCD and HCD; a tb2 row with no 報告マスタ entry yields NULL, which never
        ' equals 1, so that row is dropped.
        SQL = SQL & " (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try
            myDr = db.ExecuteSql2(SQL)
            If myDr.HasRows() = True Then
                While myDr.Read() = True
                    ' The tb1 columns are fetched again by PKSEQ rather than taken from the outer
                    ' query, so when a PKSEQ repeats, each pass can start from the values the
                    ' previous pass's UPDATE wrote, and the amounts accumulate.
                    SQL = "select "
                    '------------------------------------------------------------------ JB62
                    SQL = SQL & " tb1.NENDO as tb1_NENDO"
                    SQL = SQL & ",tb1.TCD as tb1_TCD"
                    SQL = SQL & ",tb1.HCD as tb1_HCD"
                    SQL = SQL & ",tb1.DIV as tb1_DIV"
                    SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL = SQL & ",tb1.JB0014 as tb1_JB0014"
                    SQL = SQL & ",tb1.JB0015 as tb1_JB0015"
                    SQL = SQL & ",tb1.JB0016 as tb1_JB0016"
                    SQL = SQL & ",tb1.JB0017 as tb1_JB0017"
                    SQL = SQL & ",tb1.JB0018 as tb1_JB0018"
                    SQL = SQL & ",tb1.JB0021 as tb1_JB0021"
                    SQL = SQL & ",tb1.JB0022 as tb1_JB0022"
                    SQL = SQL & ",tb1.JB0024 as tb1_JB0024"
                    SQL = SQL & ",tb1.JB0025 as tb1_JB0025"
                    SQL = SQL & ",tb1.JB0026 as tb1_JB0026"
                    SQL = SQL & ",tb1.JB0027 as tb1_JB0027"
                    SQL = SQL & ",tb1.JB0028 as tb1_JB0028"
                    SQL = SQL & ",tb1.JB0031 as tb1_JB0031"
                    SQL = SQL & ",tb1.JB0032 as tb1_JB0032"
                    SQL = SQL & ",tb1.JB0034 as tb1_JB0034"
                    SQL = SQL & ",tb1.JB0035 as tb1_JB0035"
                    SQL = SQL & ",tb1.JB0036 as tb1_JB0036"
                    SQL = SQL & ",tb1.JB0037 as tb1_JB0037"
                    SQL = SQL & ",tb1.JB0038 as tb1_JB0038"
                    SQL = SQL & ",tb1.JB0041 as tb1_JB0041"
                    SQL = SQL & ",tb1.JB0051 as tb1_JB0051"
                    SQL = SQL & ",tb1.JB0061 as tb1_JB0061"
                    SQL = SQL & ",tb1.JB0073 as tb1_JB0073"
                    SQL = SQL & ",tb1.JB0074 as tb1_JB0074"
                    SQL = SQL & ",tb1.JB0075 as tb1_JB0075"
                    SQL = SQL & ",tb1.JB0076 as tb1_JB0076"
                    SQL = SQL & ",tb1.JB0077 as tb1_JB0077"
                    SQL = SQL & ",tb1.JB0078 as tb1_JB0078"
                    SQL = SQL & ",tb1.JB0081 as tb1_JB0081"
                    SQL = SQL & ",tb1.JB0083 as tb1_JB0083"
                    SQL = SQL & ",tb1.JB0084 as tb1_JB0084"
                    SQL = SQL & ",tb1.JB0085 as tb1_JB0085"
                    SQL = SQL & ",tb1.JB0086 as tb1_JB0086"
                    SQL = SQL & ",tb1.JB0087 as tb1_JB0087"
                    SQL = SQL & ",tb1.JB0088 as tb1_JB0088"
                    SQL = SQL & ",tb1.JB0091 as tb1_JB0091"
                    SQL = SQL & ",tb1.JB0093 as tb1_JB0093"
                    SQL = SQL & ",tb1.JB0094 as tb1_JB0094"
                    SQL = SQL & ",tb1.JB0095 as tb1_JB0095"
                    SQL = SQL & ",tb1.JB0096 as tb1_JB0096"
                    SQL = SQL & ",tb1.JB0097 as tb1_JB0097"
                    SQL = SQL & ",tb1.JB0098 as tb1_JB0098"

                    SQL = SQL & " from JB06012 as tb1"
                    SQL = SQL & " where PKSEQ = " & myDr("tb1_PKSEQ") & ";"

                    myDr2 = db.ExecuteSql2(SQL)

                    myDr2.Read()

                    ' J0021 picks the target group: zero adds into JB0014-16 and JB0073-75, and
                    ' nonzero adds into JB0022, JB0024-26, JB0081 and JB0083-85. Example: JB0014 =
                    ' 10, J0148 = 5, J0021 = 0 gives W1 = 15, while W11 stays equal to JB0024.
                    Dim wJ0121 As Decimal = myDr("tb2_J0021")
                    ' IIf evaluates both branches before choosing, so every field named in either
                    ' branch is read and added on each pass. With Option Strict Off, the additions
                    ' are late-bound on Object values, and the result is converted to Decimal.
                    Dim W1 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0014") + myDr("tb2_J0148"), myDr2("tb1_JB0014"))
                    Dim W2 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0015") + myDr("tb2_J0149"), myDr2("tb1_JB0015"))
                    Dim W3 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0016") + myDr("tb2_J0147"), myDr2("tb1_JB0016"))
                    Dim W4 As Decimal = W1
                    Dim W5 As Decimal = W2
                    ' JB0021 is never added to; it is copied through unchanged into JB0031.
                    Dim W9 As Decimal = myDr2("tb1_JB0021")
                    Dim W10 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0022") + myDr("tb2_J0138"), myDr2("tb1_JB0022"))
                    Dim W11 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0024") + myDr("tb2_J0148"), myDr2("tb1_JB0024"))
                    Dim W12 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0025") + myDr("tb2_J0149"), myDr2("tb1_JB0025"))
                    Dim W13 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0026") + myDr("tb2_J0147"), myDr2("tb1_JB0026"))
                    ' W14 equals the value written to JB0027, and W4 and W15 are plain copies used
                    ' by JB0037 and JB0038.
                    Dim W14 As Decimal = W10 + W11
                    Dim W15 As Decimal = W12
                    Dim W16 As Decimal = W3
                    Dim W17 As Decimal = W13
                    Dim W20 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0073") + myDr("tb2_J0178"), myDr2("tb1_JB0073"))
                    Dim W21 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0074") + myDr("tb2_J0179"), myDr2("tb1_JB0074"))
                    Dim W22 As Decimal = IIf(wJ0121 = 0, myDr2("tb1_JB0075") + myDr("tb2_J0177"), myDr2("tb1_JB0075"))
                    Dim W23 As Decimal = W20
                    Dim W24 As Decimal = W21
                    Dim W25 As Decimal = W22
                    Dim W26 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0081") + myDr("tb2_J0168"), myDr2("tb1_JB0081"))
                    Dim W27 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0083") + myDr("tb2_J0178"), myDr2("tb1_JB0083"))
                    Dim W28 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0084") + myDr("tb2_J0179"), myDr2("tb1_JB0084"))
                    Dim W29 As Decimal = IIf(wJ0121 <> 0, myDr2("tb1_JB0085") + myDr("tb2_J0177"), myDr2("tb1_JB0085"))
                    ' W30 equals the value written to JB0086 and feeds JB0096.
                    Dim W30 As Decimal = W26 + W27
                    Dim W31 As Decimal = W28
                    Dim W32 As Decimal = W29

                    ' The SET values for JB0014-16, JB0022-26, JB0073-75 and JB0081-85 repeat the
                    ' expressions behind W1-W3, W10-W13, W20-W22 and W26-W29, so they store the
                    ' same numbers. All values are concatenated into the statement as text.
                    SQL = "UPDATE JB06012 SET "
                    SQL = SQL & " JB0014 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0014") + myDr("tb2_J0148"), myDr2("tb1_JB0014"))
                    SQL = SQL & ",JB0015 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0015") + myDr("tb2_J0149"), myDr2("tb1_JB0015"))
                    SQL = SQL & ",JB0016 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0016") + myDr("tb2_J0147"), myDr2("tb1_JB0016"))
                    SQL = SQL & ",JB0017 =  " & W1
                    SQL = SQL & ",JB0018 =  " & W2
                    SQL = SQL & ",JB0022 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0022") + myDr("tb2_J0138"), myDr2("tb1_JB0022"))
                    SQL = SQL & ",JB0024 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0024") + myDr("tb2_J0148"), myDr2("tb1_JB0024"))
                    SQL = SQL & ",JB0025 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0025") + myDr("tb2_J0149"), myDr2("tb1_JB0025"))
                    SQL = SQL & ",JB0026 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0026") + myDr("tb2_J0147"), myDr2("tb1_JB0026"))
                    SQL = SQL & ",JB0027 =  " & W10 + W11
                    SQL = SQL & ",JB0028 =  " & W12
                    SQL = SQL & ",JB0031 =  " & W9
                    SQL = SQL & ",JB0032 =  " & W10
                    ' Cross-group sums: with W1 = 15 and W11 = 3, JB0034 becomes 18. JB0035 and
                    ' JB0036 pair W2 with W12 and W3 with W13 in the same way.
                    SQL = SQL & ",JB0034 =  " & W1 + W11
                    SQL = SQL & ",JB0035 =  " & W2 + W12
                    SQL = SQL & ",JB0036 =  " & W3 + W13
                    ' Expanding the aliases gives JB0037 = W1 + W10 + W11 and JB0038 = W2 + W12.
                    SQL = SQL & ",JB0037 =  " & W4 + W14
                    SQL = SQL & ",JB0038 =  " & W5 + W15
                    SQL = SQL & ",JB0041 =  " & W3
                    SQL = SQL & ",JB0051 =  " & W13
                    ' W16 + W17 expands to W3 + W13, the same value written to JB0036.
                    SQL = SQL & ",JB0061 =  " & W16 + W17
                    SQL = SQL & ",JB0073 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0073") + myDr("tb2_J0178"), myDr2("tb1_JB0073"))
                    SQL = SQL & ",JB0074 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0074") + myDr("tb2_J0179"), myDr2("tb1_JB0074"))
                    SQL = SQL & ",JB0075 =  " & IIf(wJ0121 = 0, myDr2("tb1_JB0075") + myDr("tb2_J0177"), myDr2("tb1_JB0075"))
                    SQL = SQL & ",JB0076 =  " & W20
                    SQL = SQL & ",JB0077 =  " & W21
                    SQL = SQL & ",JB0078 =  " & W22
                    SQL = SQL & ",JB0081 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0081") + myDr("tb2_J0168"), myDr2("tb1_JB0081"))
                    SQL = SQL & ",JB0083 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0083") + myDr("tb2_J0178"), myDr2("tb1_JB0083"))
                    SQL = SQL & ",JB0084 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0084") + myDr("tb2_J0179"), myDr2("tb1_JB0084"))
                    SQL = SQL & ",JB0085 =  " & IIf(wJ0121 <> 0, myDr2("tb1_JB0085") + myDr("tb2_J0177"), myDr2("tb1_JB0085"))
                    SQL = SQL & ",JB0086 =  " & W26 + W27
                    SQL = SQL & ",JB0087 =  " & W28
                    SQL = SQL & ",JB0088 =  " & W29
                    SQL = SQL & ",JB0091 =  " & W26
                    ' JB0093-95 pair W20-W22 with W27-W29, and JB0096 expands to W20 + W26 + W27,
                    ' mirroring JB0034-37.
                    SQL = SQL & ",JB0093 =  " & W20 + W27
                    SQL = SQL & ",JB0094 =  " & W21 + W28
                    SQL = SQL & ",JB0095 =  " & W22 + W29
                    SQL = SQL & ",JB0096 =  " & W23 + W30
                    SQL = SQL & ",JB0097 =  " & W24 + W31
                    SQL = SQL & ",JB0098 =  " & W25 + W32
                    ' The UPDATE targets only the row re-read at the top of this pass, keyed by
                    ' the outer reader's PKSEQ.
                    SQL = SQL & " where PKSEQ = " & myDr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(SQL)

                    ' Each pass's reader is closed before the next pass opens another one into the
                    ' same variable.
                    myDr2.Dispose()
                End While
            End If
            JB62集35 = True
            Exit Function
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("JB62集35 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; myDr2 may still refer to the reader already
            ' disposed on the last pass.
            If myDr2 IsNot Nothing Then myDr2.Dispose()
            If myDr IsNot Nothing Then myDr.Dispose()
        End Try

    End Function
#End Region

End Class
