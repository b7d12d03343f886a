' Recalculates summary columns of JISY102 rows for the year and prefecture code held in the shared
' fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J09021更 first selects the target rows. For each row it pulls
' figures from the JISY0702x and JISY091x tables through Refer2 and combines them with values
' already stored in that row. It then writes the results back with one UPDATE per row through
' db.ExecuteSql. All SQL is built by concatenating values straight into the text, so the shared
' fields and the values read back must already be in a form the database accepts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses which insurer rows are processed: 0 limits the run to the single insurer in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer flagged SEL = 1 in 保険者マスタ. Returns True once all
    ''' selected rows are updated.
    ''' </summary>
    Public Function J09021更(ByVal gikbn1 As Integer) As Boolean
        Dim OdbcDr As OdbcDataReader = Nothing '取得レコード
        Dim sql As String '文字列操作用
        Dim SQL2 As String
        ' The result stays False unless the loop completes, but every exception is rethrown, so
        ' callers never actually receive False.
        J09021更 = False

        ' Every group column J01xx to J06xx is selected, but the update reads only PKSEQ, the key
        ' fields, and J0611, J0621 and J0633 from the row.
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0211 as tb1_J0211"
        sql = sql & ",tb1.J0221 as tb1_J0221"
        sql = sql & ",tb1.J0231 as tb1_J0231"
        sql = sql & ",tb1.J0232 as tb1_J0232"
        sql = sql & ",tb1.J0233 as tb1_J0233"
        sql = sql & ",tb1.J0311 as tb1_J0311"
        sql = sql & ",tb1.J0321 as tb1_J0321"
        sql = sql & ",tb1.J0331 as tb1_J0331"
        sql = sql & ",tb1.J0332 as tb1_J0332"
        sql = sql & ",tb1.J0333 as tb1_J0333"
        sql = sql & ",tb1.J0411 as tb1_J0411"
        sql = sql & ",tb1.J0421 as tb1_J0421"
        sql = sql & ",tb1.J0431 as tb1_J0431"
        sql = sql & ",tb1.J0432 as tb1_J0432"
        sql = sql & ",tb1.J0433 as tb1_J0433"
        sql = sql & ",tb1.J0511 as tb1_J0511"
        sql = sql & ",tb1.J0521 as tb1_J0521"
        sql = sql & ",tb1.J0531 as tb1_J0531"
        sql = sql & ",tb1.J0532 as tb1_J0532"
        sql = sql & ",tb1.J0533 as tb1_J0533"
        sql = sql & ",tb1.J0611 as tb1_J0611"
        sql = sql & ",tb1.J0621 as tb1_J0621"
        sql = sql & ",tb1.J0631 as tb1_J0631"
        sql = sql & ",tb1.J0632 as tb1_J0632"
        sql = sql & ",tb1.J0633 as tb1_J0633"
        sql = sql & " from JISY102 as tb1"

        ' gikbn1 is pasted in as a literal, so at most one branch of the OR can hold. With 0 the
        ' filter becomes "HCD = <insurer> and 0 = 0", and with 1 it becomes "(SEL subquery) = 1
        ' and 1 = 1". Any other value matches nothing, so the loop is skipped and the function
        ' still returns True. An insurer with no 保険者マスタ row gives a NULL subquery and is excluded.
        ' Both modes also limit HCD to 300–887 and DIV to 00.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                  & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                  & " and   " & gikbn1.ToString & " = 0)" _
                  & " or ( (select SEL from 保険者マスタ where " _
                  & " TCD = tb1.TCD " _
                  & " and " _
                  & " HCD = tb1.HCD) " _
                  & " = 1 " _
                  & " and   " & gikbn1.ToString & "= 1)) " _
                  & " and  tb1.HCD between 300 and 887 " _
                  & " and  tb1.DIV = 00 " _
                  & ""

        Try
            OdbcDr = db.ExecuteSql2(sql)
            ' An empty result is not an error: no UPDATE runs and the function returns True.
            If OdbcDr.HasRows Then
                While OdbcDr.Read
                    ' Each Refer2 call reads one column from another table for the same NENDO, TCD
                    ' and HCD as the current row. The JISY0702x lookups also require DIV = 00,
                    ' while the JISY091x lookups have no DIV condition. Groups 1–5 use column
                    ' prefixes J1–J5, and groups 1–4 map to JISY091, JISY0912, JISY0913 and
                    ' JISY0914.
                    Dim fc1ﾎｹﾝﾘｶﾞｲ_GK = Refer2("JISY07021", "J1215", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc1eﾎｹﾝ_CNT_GK = Refer2("JISY07022", "J1191", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc1ｶﾞｲｼｬｺｳｾｲ_GK = Refer2("JISY091", "J0192", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), "")
                    Dim fc2ﾎｹﾝﾘｶﾞｲ_GK = Refer2("JISY07021", "J2215", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc2eﾎｹﾝ_CNT_GK = Refer2("JISY07022", "J2191", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc2ｶﾞｲｼｬｺｳｾｲ_GK = Refer2("JISY0912", "J0192", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), "")
                    Dim fc3ﾎｹﾝﾘｶﾞｲ_GK = Refer2("JISY07022", "J3215", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc3eﾎｹﾝ_CNT_GK = Refer2("JISY07022", "J3191", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc3ｶﾞｲｼｬｺｳｾｲ_GK = Refer2("JISY0913", "J0192", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), "")
                    Dim fc4ﾎｹﾝﾘｶﾞｲ_GK = Refer2("JISY07022", "J4215", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc4eﾎｹﾝ_CNT_GK = Refer2("JISY07022", "J4191", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc4ｶﾞｲｼｬｺｳｾｲ_GK = Refer2("JISY0914", "J0192", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), "")
                    Dim fc5ﾎｹﾝﾘｶﾞｲ_GK = Refer2("JISY07022", "J5215", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    Dim fc5eﾎｹﾝ_CNT_GK = Refer2("JISY07022", "J5191", "NENDO = '" & OdbcDr("tb1_NENDO") & "' And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    ' Group 0 is not looked up. It comes from fields already stored in this
                    ' JISY102 row, so those three columns must be filled before this runs; they
                    ' are not rewritten here.
                    Dim fc0ﾎｹﾝﾘｶﾞｲ_GK = CDec(OdbcDr("tb1_J0611"))
                    Dim fc0eﾎｹﾝ_CNT_GK = CDec(OdbcDr("tb1_J0621"))
                    Dim fc0κｶﾞｲｼｬｺｳｾｲ_GK = CDec(OdbcDr("tb1_J0633"))

                    ' Unlike the totals for groups 1–4, group 5's total is kept in a variable
                    ' because it is also the divisor for J0532.
                    Dim fc5ﾎｹﾝﾘｶﾞｲ_CNT_GK = fc5ﾎｹﾝﾘｶﾞｲ_GK + fc5eﾎｹﾝ_CNT_GK
                    ' Group 5's third figure is not read from any table; it is the sum of groups
                    ' 1–4. For example, 10 + 20 + 5 + 15 gives 50.
                    Dim fc5ｶﾞｲｼｬｺｳｾｲ_GK = fc1ｶﾞｲｼｬｺｳｾｲ_GK + fc2ｶﾞｲｼｬｺｳｾｲ_GK + fc3ｶﾞｲｼｬｺｳｾｲ_GK + fc4ｶﾞｲｼｬｺｳｾｲ_GK
                    Dim fc0ﾎｹﾝﾘｶﾞｲ_CNT_GK = fc0ﾎｹﾝﾘｶﾞｲ_GK + fc0eﾎｹﾝ_CNT_GK

                    ' The UPDATE rewrites groups 1–5 in full but only J0631 and J0632 of group 6.
                    ' In each group, column xx31 is the sum of xx11 and xx21.
                    SQL2 = "UPDATE JISY102 SET "
                    SQL2 = SQL2 & " J0111 =  " & fc1ﾎｹﾝﾘｶﾞｲ_GK
                    SQL2 = SQL2 & ",J0121 =  " & fc1eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0131 =  " & fc1ﾎｹﾝﾘｶﾞｲ_GK + fc1eﾎｹﾝ_CNT_GK
                    ' For groups 1–4 the ratio column is not computed from the totals. It is
                    ' copied from the J0193 column of the matching 091 table after cm.Round(value,
                    ' 8, 0).
                    SQL2 = SQL2 & ",J0132 =  " & cm.Round(Refer2("JISY091", "J0193", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), ""), 8, 0)
                    SQL2 = SQL2 & ",J0133 =  " & fc1ｶﾞｲｼｬｺｳｾｲ_GK
                    SQL2 = SQL2 & ",J0211 =  " & fc2ﾎｹﾝﾘｶﾞｲ_GK
                    SQL2 = SQL2 & ",J0221 =  " & fc2eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0231 =  " & fc2ﾎｹﾝﾘｶﾞｲ_GK + fc2eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0232 =  " & cm.Round(Refer2("JISY0912", "J0193", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), ""), 8, 0)
                    SQL2 = SQL2 & ",J0233 =  " & fc2ｶﾞｲｼｬｺｳｾｲ_GK
                    SQL2 = SQL2 & ",J0311 =  " & fc3ﾎｹﾝﾘｶﾞｲ_GK
                    SQL2 = SQL2 & ",J0321 =  " & fc3eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0331 =  " & fc3ﾎｹﾝﾘｶﾞｲ_GK + fc3eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0332 =  " & cm.Round(Refer2("JISY0913", "J0193", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), ""), 8, 0)
                    SQL2 = SQL2 & ",J0333 =  " & fc3ｶﾞｲｼｬｺｳｾｲ_GK
                    SQL2 = SQL2 & ",J0411 =  " & fc4ﾎｹﾝﾘｶﾞｲ_GK
                    SQL2 = SQL2 & ",J0421 =  " & fc4eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0431 =  " & fc4ﾎｹﾝﾘｶﾞｲ_GK + fc4eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0432 =  " & cm.Round(Refer2("JISY0914", "J0193", "NENDO = '" & OdbcDr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & OdbcDr("tb1_TCD") & " And " & "HCD" & " = " & OdbcDr("tb1_HCD"), ""), 8, 0)
                    SQL2 = SQL2 & ",J0433 =  " & fc4ｶﾞｲｼｬｺｳｾｲ_GK
                    SQL2 = SQL2 & ",J0511 =  " & fc5ﾎｹﾝﾘｶﾞｲ_GK
                    SQL2 = SQL2 & ",J0521 =  " & fc5eﾎｹﾝ_CNT_GK
                    SQL2 = SQL2 & ",J0531 =  " & fc5ﾎｹﾝﾘｶﾞｲ_CNT_GK
                    ' Group 5's ratio is computed. With J0533 = 50 and J0531 = 200, the value 0.25
                    ' is passed through cm.Round(…, 8, 0). A zero total writes 0 instead of
                    ' dividing by zero.
                    SQL2 = SQL2 & ",J0532 =  " & If(fc5ﾎｹﾝﾘｶﾞｲ_CNT_GK = 0, 0, cm.Round(fc5ｶﾞｲｼｬｺｳｾｲ_GK / fc5ﾎｹﾝﾘｶﾞｲ_CNT_GK, 8, 0))
                    SQL2 = SQL2 & ",J0533 =  " & fc5ｶﾞｲｼｬｺｳｾｲ_GK
                    ' Group 6's total is J0611 + J0621 from the row, for example 120 + 30 = 150.
                    ' J0632 is then J0633 divided by that total, with the same zero guard.
                    SQL2 = SQL2 & ",J0631 =  " & fc0ﾎｹﾝﾘｶﾞｲ_CNT_GK
                    SQL2 = SQL2 & ",J0632 =  " & If(fc0ﾎｹﾝﾘｶﾞｲ_CNT_GK = 0, 0, cm.Round(fc0κｶﾞｲｼｬｺｳｾｲ_GK / fc0ﾎｹﾝﾘｶﾞｲ_CNT_GK, 8, 0))
                    ' PKSEQ picks the single row being rewritten. The reader stays open while each
                    ' UPDATE runs on db.
                    SQL2 = SQL2 & " where PKSEQ = " & OdbcDr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL2)
                End While
            End If
            J09021更 = True
            Exit Function
        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception so the failing step can still be traced.
            Throw New Exception("J09021更 " + ex.Message, ex)
        Finally
            ' Finally runs on both the Exit Function path and the rethrow, so the reader is
            ' released either way. It is Nothing only if ExecuteSql2 threw before returning.
            If OdbcDr IsNot Nothing Then
                OdbcDr.Dispose()
            End If
        End Try

    End Function
End Class
