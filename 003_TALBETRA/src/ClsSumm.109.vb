' Adds per-code amounts from JISY081 and JISY091 into the HCD 888 row of JB06012 and then
' recomputes that row's derived total columns. One query lists every qualifying pair of tb2 and
' tb3 rows for the current NENDO and TCD, with the target row's PKSEQ. For each pair, the target
' row is re-read by PKSEQ and one UPDATE writes back the sums and totals. The target row is
' re-read before each update, so the additions build up across the loop.
Imports System.Data.Odbc
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every qualifying pair has been added in. When no pair qualifies, it
    ''' returns True and changes nothing.
    ''' </summary>
    Public Function JB62集6() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing

        ' This False is never seen by a caller, because any exception inside the Try is rethrown
        ' by the Catch.
        JB62集6 = False
        Dim sql As String = "select "
        ' Each result row carries one tb2/tb3 pair of increments together with the PKSEQ of the
        ' row that receives them.
        sql += " tb1.PKSEQ as tb1_PKSEQ"

        sql += ",tb2.J0021 as tb2_J0021"
        sql += ",tb2.J0148 as tb2_J0148"
        sql += ",tb2.J0149 as tb2_J0149"
        sql += ",tb2.J0147 as tb2_J0147"
        sql += ",tb2.J0134 as tb2_J0134"
        sql += ",tb2.J0138 as tb2_J0138"
        sql += ",tb2.J0178 as tb2_J0178"
        sql += ",tb2.J0179 as tb2_J0179"
        sql += ",tb2.J0177 as tb2_J0177"
        sql += ",tb2.J0168 as tb2_J0168"
        sql += ",tb3.J0021 as tb3_J0021"
        sql += ",tb3.J0148 as tb3_J0148"
        sql += ",tb3.J0149 as tb3_J0149"
        sql += ",tb3.J0147 as tb3_J0147"
        sql += ",tb3.J0134 as tb3_J0134"
        sql += ",tb3.J0138 as tb3_J0138"
        sql += ",tb3.J0178 as tb3_J0178"
        sql += ",tb3.J0179 as tb3_J0179"
        sql += ",tb3.J0177 as tb3_J0177"
        sql += ",tb3.J0168 as tb3_J0168"
        sql += " from JB06012 as tb1"
        sql += " inner join JISY081 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        sql += " inner join JISY091 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' NENDO is compared as quoted text and TCD as an unquoted number. tb1 is pinned to HCD
        ' 888, while tb2 and tb3 must share one HCD from 300 to 887 whose 報告マスタ J_ADD is 1. For
        ' example, if HCD 300 and 305 both qualify, the query returns two rows for the same PKSEQ,
        ' and each row is added once.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
            & " and  tb1.HCD = 888" _
            & " and  tb1.NENDO = tb2.NENDO " _
            & " and  tb1.TCD = tb2.TCD " _
            & " and  tb1.NENDO = tb3.NENDO " _
            & " and  tb1.TCD = tb3.TCD " _
            & " and  tb2.HCD between 300 and 887 " _
            & " and  tb2.HCD = tb3.HCD " _
            & " and   (select J_ADD from 報告マスタ where " _
            & " TCD = tb2.TCD " _
            & " and  HCD = tb2.HCD)" _
            & "  = 1"

        Try

            dr = db.ExecuteSql2(sql)
            ' With no rows the loop is skipped and the function still reports success.
            If dr.HasRows Then
                Do While dr.Read
                    ' The target row is fetched again on every pass. The previous pass's UPDATE
                    ' has already changed it, and values read earlier would drop those additions.
                    sql = "select "
                    sql += " tb1.NENDO as tb1_NENDO"
                    sql += ",tb1.TCD as tb1_TCD"
                    sql += ",tb1.HCD as tb1_HCD"
                    sql += ",tb1.DIV as tb1_DIV"
                    sql += ",tb1.CHKKEY as tb1_CHKKEY"
                    sql += ",tb1.JB0014 as tb1_JB0014"
                    sql += ",tb1.JB0015 as tb1_JB0015"
                    sql += ",tb1.JB0016 as tb1_JB0016"
                    sql += ",tb1.JB0017 as tb1_JB0017"
                    sql += ",tb1.JB0018 as tb1_JB0018"
                    sql += ",tb1.JB0021 as tb1_JB0021"
                    sql += ",tb1.JB0022 as tb1_JB0022"
                    sql += ",tb1.JB0024 as tb1_JB0024"
                    sql += ",tb1.JB0025 as tb1_JB0025"
                    sql += ",tb1.JB0026 as tb1_JB0026"
                    sql += ",tb1.JB0027 as tb1_JB0027"
                    sql += ",tb1.JB0028 as tb1_JB0028"
                    sql += ",tb1.JB0031 as tb1_JB0031"
                    sql += ",tb1.JB0032 as tb1_JB0032"
                    sql += ",tb1.JB0034 as tb1_JB0034"
                    sql += ",tb1.JB0035 as tb1_JB0035"
                    sql += ",tb1.JB0036 as tb1_JB0036"
                    sql += ",tb1.JB0037 as tb1_JB0037"
                    sql += ",tb1.JB0038 as tb1_JB0038"
                    sql += ",tb1.JB0041 as tb1_JB0041"
                    sql += ",tb1.JB0051 as tb1_JB0051"
                    sql += ",tb1.JB0061 as tb1_JB0061"
                    sql += ",tb1.JB0073 as tb1_JB0073"
                    sql += ",tb1.JB0074 as tb1_JB0074"
                    sql += ",tb1.JB0075 as tb1_JB0075"
                    sql += ",tb1.JB0076 as tb1_JB0076"
                    sql += ",tb1.JB0077 as tb1_JB0077"
                    sql += ",tb1.JB0078 as tb1_JB0078"
                    sql += ",tb1.JB0081 as tb1_JB0081"
                    sql += ",tb1.JB0083 as tb1_JB0083"
                    sql += ",tb1.JB0084 as tb1_JB0084"
                    sql += ",tb1.JB0085 as tb1_JB0085"
                    sql += ",tb1.JB0086 as tb1_JB0086"
                    sql += ",tb1.JB0087 as tb1_JB0087"
                    sql += ",tb1.JB0088 as tb1_JB0088"
                    sql += ",tb1.JB0091 as tb1_JB0091"
                    sql += ",tb1.JB0093 as tb1_JB0093"
                    sql += ",tb1.JB0094 as tb1_JB0094"
                    sql += ",tb1.JB0095 as tb1_JB0095"
                    sql += ",tb1.JB0096 as tb1_JB0096"
                    sql += ",tb1.JB0097 as tb1_JB0097"
                    sql += ",tb1.JB0098 as tb1_JB0098"
                    sql += " from JB06012 as tb1"
                    sql += " where PKSEQ = " & dr!tb1_PKSEQ & ";"

                    dr2 = db.ExecuteSql2(sql)
                    ' The PKSEQ filter selects a single row, so only the first Read is used.
                    dr2.Read()

                    ' A zero sum of the two J0021 values sends this pair's amounts into the first
                    ' group (JB0014–16, JB0073–75). Any other sum sends them into the second group
                    ' (JB0021–26, JB0081–85). Each pair feeds only one group.
                    Dim wJ0021 As Decimal = dr!tb2_J0021 + dr!tb3_J0021
                    ' IIf evaluates both branches before choosing, so the sum on the unused side
                    ' is still computed. Example: JB0014 = 10, J0148 = 2 and 3, wJ0021 = 0 gives
                    ' 10 + 2 + 3 = 15. With wJ0021 = 4 it stays 10.
                    Dim w1JB0014 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0014 + dr!tb2_J0148 + dr!tb3_J0148, dr2!tb1_JB0014) ' JB0014
                    Dim w1JB0015 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0015 + dr!tb2_J0149 + dr!tb3_J0149, dr2!tb1_JB0015) ' JB0015
                    Dim w1JB0016 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0016 + dr!tb2_J0147 + dr!tb3_J0147, dr2!tb1_JB0016) ' JB0016
                    ' The derived columns are recomputed from the freshly added group values
                    ' rather than accumulated. Their stored values are replaced on every pass.
                    Dim w1JB0017 As Decimal = w1JB0014 ' JB0017
                    Dim w1JB0018 As Decimal = w1JB0015 'JB0018
                    Dim w2JB0021 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0021 + dr!tb2_J0134 + dr!tb3_J0134, dr2!tb1_JB0021) ' JB0021
                    Dim w2JB0022 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0022 + dr!tb2_J0138 + dr!tb3_J0138, dr2!tb1_JB0022) ' JB0022
                    Dim w2JB0024 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0024 + dr!tb2_J0148 + dr!tb3_J0148, dr2!tb1_JB0024) ' JB0024
                    Dim w2JB0025 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0025 + dr!tb2_J0149 + dr!tb3_J0149, dr2!tb1_JB0025) ' JB0025
                    Dim w2JB0026 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0026 + dr!tb2_J0147 + dr!tb3_J0147, dr2!tb1_JB0026) ' JB0026
                    ' With JB0022 = 7 and JB0024 = 5 after the additions, JB0027 becomes 12.
                    Dim w2JB0027 As Decimal = w2JB0022 + w2JB0024 'JB0027
                    Dim w2JB0028 As Decimal = w2JB0025 'JB0028
                    Dim w4JB0041 As Decimal = w1JB0016 'JB0041
                    Dim w4JB0051 As Decimal = w2JB0026 'JB0051
                    Dim w3JB0073 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0073 + dr!tb2_J0178 + dr!tb3_J0178, dr2!tb1_JB0073) ' JB0073
                    Dim w3JB0074 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0074 + dr!tb2_J0179 + dr!tb3_J0179, dr2!tb1_JB0074) ' JB0074
                    Dim w3JB0075 As Decimal = IIf(wJ0021 = 0, dr2!tb1_JB0075 + dr!tb2_J0177 + dr!tb3_J0177, dr2!tb1_JB0075) ' JB0075
                    Dim w3JB0076 As Decimal = w3JB0073 'JB0076
                    Dim w3JB0077 As Decimal = w3JB0074 'JB0077
                    Dim w3JB0078 As Decimal = w3JB0075 'JB0078
                    Dim w3JB0081 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0081 + dr!tb2_J0168 + dr!tb3_J0168, dr2!tb1_JB0081) ' JB0081
                    Dim w3JB0083 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0083 + dr!tb2_J0178 + dr!tb3_J0178, dr2!tb1_JB0083) ' JB0083
                    Dim w3JB0084 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0084 + dr!tb2_J0179 + dr!tb3_J0179, dr2!tb1_JB0084) ' JB0084
                    Dim w3JB0085 As Decimal = IIf(wJ0021 <> 0, dr2!tb1_JB0085 + dr!tb2_J0177 + dr!tb3_J0177, dr2!tb1_JB0085) ' JB0085
                    Dim w3JB0086 As Decimal = w3JB0081 + w3JB0083 'JB0086
                    Dim w3JB0087 As Decimal = w3JB0084 'JB0087
                    Dim w3JB0088 As Decimal = w3JB0085 'JB0088
                    ' The SET expressions for the accumulated columns repeat the IIf formulas of
                    ' the matching w variables and yield the same values. A change to one copy
                    ' must be made to the other.
                    sql = "UPDATE JB06012 SET "
                    sql += " JB0014 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0014 + dr!tb2_J0148 + dr!tb3_J0148, dr2!tb1_JB0014)
                    sql += ",JB0015 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0015 + dr!tb2_J0149 + dr!tb3_J0149, dr2!tb1_JB0015)
                    sql += ",JB0016 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0016 + dr!tb2_J0147 + dr!tb3_J0147, dr2!tb1_JB0016)
                    sql += ",JB0017 =  " & w1JB0014
                    sql += ",JB0018 =  " & w1JB0015
                    sql += ",JB0021 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0021 + dr!tb2_J0134 + dr!tb3_J0134, dr2!tb1_JB0021)
                    sql += ",JB0022 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0022 + dr!tb2_J0138 + dr!tb3_J0138, dr2!tb1_JB0022)
                    sql += ",JB0024 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0024 + dr!tb2_J0148 + dr!tb3_J0148, dr2!tb1_JB0024)
                    sql += ",JB0025 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0025 + dr!tb2_J0149 + dr!tb3_J0149, dr2!tb1_JB0025)
                    sql += ",JB0026 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0026 + dr!tb2_J0147 + dr!tb3_J0147, dr2!tb1_JB0026)
                    ' In Visual Basic, + binds tighter than &, so the two values are added before
                    ' the result is appended to the text.
                    sql += ",JB0027 =  " & w2JB0022 + w2JB0024
                    sql += ",JB0028 =  " & w2JB0025
                    sql += ",JB0031 =  " & w2JB0021
                    sql += ",JB0032 =  " & w2JB0022
                    ' JB0034 to JB0038 combine each first-group column with its second-group
                    ' partner. For example, JB0034 = 15 + 5 = 20 with the figures above.
                    sql += ",JB0034 =  " & w1JB0014 + w2JB0024
                    sql += ",JB0035 =  " & w1JB0015 + w2JB0025
                    sql += ",JB0036 =  " & w1JB0016 + w2JB0026
                    sql += ",JB0037 =  " & w1JB0017 + w2JB0027
                    sql += ",JB0038 =  " & w1JB0018 + w2JB0028
                    sql += ",JB0041 =  " & w1JB0016
                    sql += ",JB0051 =  " & w2JB0026
                    ' JB0061 totals JB0041 and JB0051, which copy JB0016 and JB0026.
                    sql += ",JB0061 =  " & w4JB0041 + w4JB0051
                    sql += ",JB0073 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0073 + dr!tb2_J0178 + dr!tb3_J0178, dr2!tb1_JB0073)
                    sql += ",JB0074 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0074 + dr!tb2_J0179 + dr!tb3_J0179, dr2!tb1_JB0074)
                    sql += ",JB0075 =  " & IIf(wJ0021 = 0, dr2!tb1_JB0075 + dr!tb2_J0177 + dr!tb3_J0177, dr2!tb1_JB0075)
                    sql += ",JB0076 =  " & w3JB0073
                    sql += ",JB0077 =  " & w3JB0074
                    sql += ",JB0078 =  " & w3JB0075
                    sql += ",JB0081 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0081 + dr!tb2_J0168 + dr!tb3_J0168, dr2!tb1_JB0081)
                    sql += ",JB0083 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0083 + dr!tb2_J0178 + dr!tb3_J0178, dr2!tb1_JB0083)
                    sql += ",JB0084 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0084 + dr!tb2_J0179 + dr!tb3_J0179, dr2!tb1_JB0084)
                    sql += ",JB0085 =  " & IIf(wJ0021 <> 0, dr2!tb1_JB0085 + dr!tb2_J0177 + dr!tb3_J0177, dr2!tb1_JB0085)
                    sql += ",JB0086 =  " & w3JB0081 + w3JB0083
                    sql += ",JB0087 =  " & w3JB0084
                    sql += ",JB0088 =  " & w3JB0085
                    ' JB0091 repeats JB0081. JB0093 to JB0098 combine the JB0073–78 block with the
                    ' JB0083–88 block, the same way JB0034–38 do for the first columns.
                    sql += ",JB0091 =  " & w3JB0081
                    sql += ",JB0093 =  " & w3JB0073 + w3JB0083
                    sql += ",JB0094 =  " & w3JB0074 + w3JB0084
                    sql += ",JB0095 =  " & w3JB0075 + w3JB0085
                    sql += ",JB0096 =  " & w3JB0076 + w3JB0086
                    sql += ",JB0097 =  " & w3JB0077 + w3JB0087
                    sql += ",JB0098 =  " & w3JB0078 + w3JB0088
                    ' The WHERE clause uses the same PKSEQ as the re-read, so only the row just
                    ' read is rewritten.
                    sql += " where PKSEQ = " & dr!tb1_PKSEQ & ";"

                    ' The update runs while the outer reader is still open, and it must finish
                    ' before the next pass re-reads the row.
                    db.ExecuteSql(sql)
                    ' Releasing the inner reader here lets the next pass assign a new one. The
                    ' Finally only covers the reader from the last pass.
                    dr2.Dispose()
                Loop
            End If
            ' Success is recorded only after every pair has been written.
            JB62集6 = True

        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JB62集6 " & ex.Message, ex)
        Finally
            ' Both readers are released whether the loop ends normally or by an exception.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then dr.Dispose()

        End Try

    End Function
End Class
