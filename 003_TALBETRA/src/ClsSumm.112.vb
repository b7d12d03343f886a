' Rolls detail figures into the summary row of table JB06012 whose HCD is 888, for the year in
' gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One query pairs that summary row with each HCD from 300 to
' 887 found in both JISY0813 and JISY0913 and flagged with J_ADD = 1 in 報告マスタ. For each pair, the
' summary row is read again by PKSEQ, the detail amounts are added into one of two column groups,
' the running totals are recomputed, and the row is written back. The row is reread on every pass,
' so each pass builds on the previous update. Option Strict Off is needed here because reader
' values are added as Object and resolved at run time.
Option Strict Off
Option Explicit On

Partial Public Class ClsSumm
    Public Function JB62集8() As Boolean
        ' Both readers start as Nothing, so the Finally block can dispose only the ones that were
        ' actually opened.
        Dim strdbr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim vdbr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String
        Dim strUpdSQL As String
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb2.J0021 as tb2_J0021"
        strSQL = strSQL & ",tb2.J0148 as tb2_J0148"
        strSQL = strSQL & ",tb2.J0149 as tb2_J0149"
        strSQL = strSQL & ",tb2.J0147 as tb2_J0147"
        strSQL = strSQL & ",tb2.J0138 as tb2_J0138"
        strSQL = strSQL & ",tb2.J0178 as tb2_J0178"
        strSQL = strSQL & ",tb2.J0179 as tb2_J0179"
        strSQL = strSQL & ",tb2.J0177 as tb2_J0177"
        strSQL = strSQL & ",tb2.J0168 as tb2_J0168"
        strSQL = strSQL & ",tb3.J0021 as tb3_J0021"
        strSQL = strSQL & ",tb3.J0148 as tb3_J0148"
        strSQL = strSQL & ",tb3.J0149 as tb3_J0149"
        strSQL = strSQL & ",tb3.J0147 as tb3_J0147"
        strSQL = strSQL & ",tb3.J0138 as tb3_J0138"
        strSQL = strSQL & ",tb3.J0178 as tb3_J0178"
        strSQL = strSQL & ",tb3.J0179 as tb3_J0179"
        strSQL = strSQL & ",tb3.J0177 as tb3_J0177"
        strSQL = strSQL & ",tb3.J0168 as tb3_J0168"
        strSQL = strSQL & " from JB06012 as tb1"
        ' JISY0813 (tb2) and JISY0913 (tb3) join on year and code only, so one 888 row produces
        ' one result row per matching detail HCD.
        strSQL = strSQL & " inner join JISY0813 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL = strSQL & " inner join JISY0913 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD 888 selects the summary row that receives the additions, and the range below limits
        ' the sources to HCDs 300–887. The summary row itself can never be added into itself.
        strSQL = strSQL & " and  tb1.HCD = 888 "
        strSQL = strSQL & " and  tb1.NENDO = tb2.NENDO "
        strSQL = strSQL & " and  tb1.TCD = tb2.TCD "
        strSQL = strSQL & " and  tb1.NENDO = tb3.NENDO "
        strSQL = strSQL & " and  tb1.TCD = tb3.TCD "
        strSQL = strSQL & " and  tb2.HCD between 300 and 887 "
        ' The tb2 and tb3 figures must come from the same HCD, so each result row carries both
        ' tables' values for a single detail code.
        strSQL = strSQL & " and  tb2.HCD = tb3.HCD "
        ' The correlated subquery keeps only HCDs whose master flag J_ADD equals 1, so unflagged
        ' codes are never summed.
        strSQL = strSQL & " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"
        Try
            strdbr = db.ExecuteSql2(strSQL)
            ' When nothing matches, the loop is skipped, nothing is updated, and the method still
            ' returns True.
            If strdbr.HasRows = True Then
                While strdbr.Read
                    'Pキーでreaderを使いまわす。
                    strSQL = "select "
                    strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
                    strSQL = strSQL & ",tb1.TCD as tb1_TCD"
                    strSQL = strSQL & ",tb1.HCD as tb1_HCD"
                    strSQL = strSQL & ",tb1.DIV as tb1_DIV"
                    strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL = strSQL & ",tb1.JB0014 as tb1_JB0014"
                    strSQL = strSQL & ",tb1.JB0015 as tb1_JB0015"
                    strSQL = strSQL & ",tb1.JB0016 as tb1_JB0016"
                    strSQL = strSQL & ",tb1.JB0017 as tb1_JB0017"
                    strSQL = strSQL & ",tb1.JB0018 as tb1_JB0018"
                    strSQL = strSQL & ",tb1.JB0021 as tb1_JB0021"
                    strSQL = strSQL & ",tb1.JB0022 as tb1_JB0022"
                    strSQL = strSQL & ",tb1.JB0024 as tb1_JB0024"
                    strSQL = strSQL & ",tb1.JB0025 as tb1_JB0025"
                    strSQL = strSQL & ",tb1.JB0026 as tb1_JB0026"
                    strSQL = strSQL & ",tb1.JB0027 as tb1_JB0027"
                    strSQL = strSQL & ",tb1.JB0028 as tb1_JB0028"
                    strSQL = strSQL & ",tb1.JB0031 as tb1_JB0031"
                    strSQL = strSQL & ",tb1.JB0032 as tb1_JB0032"
                    strSQL = strSQL & ",tb1.JB0034 as tb1_JB0034"
                    strSQL = strSQL & ",tb1.JB0035 as tb1_JB0035"
                    strSQL = strSQL & ",tb1.JB0036 as tb1_JB0036"
                    strSQL = strSQL & ",tb1.JB0037 as tb1_JB0037"
                    strSQL = strSQL & ",tb1.JB0038 as tb1_JB0038"
                    strSQL = strSQL & ",tb1.JB0041 as tb1_JB0041"
                    strSQL = strSQL & ",tb1.JB0051 as tb1_JB0051"
                    strSQL = strSQL & ",tb1.JB0061 as tb1_JB0061"
                    strSQL = strSQL & ",tb1.JB0073 as tb1_JB0073"
                    strSQL = strSQL & ",tb1.JB0074 as tb1_JB0074"
                    strSQL = strSQL & ",tb1.JB0075 as tb1_JB0075"
                    strSQL = strSQL & ",tb1.JB0076 as tb1_JB0076"
                    strSQL = strSQL & ",tb1.JB0077 as tb1_JB0077"
                    strSQL = strSQL & ",tb1.JB0078 as tb1_JB0078"
                    strSQL = strSQL & ",tb1.JB0081 as tb1_JB0081"
                    strSQL = strSQL & ",tb1.JB0083 as tb1_JB0083"
                    strSQL = strSQL & ",tb1.JB0084 as tb1_JB0084"
                    strSQL = strSQL & ",tb1.JB0085 as tb1_JB0085"
                    strSQL = strSQL & ",tb1.JB0086 as tb1_JB0086"
                    strSQL = strSQL & ",tb1.JB0087 as tb1_JB0087"
                    strSQL = strSQL & ",tb1.JB0088 as tb1_JB0088"
                    strSQL = strSQL & ",tb1.JB0091 as tb1_JB0091"
                    strSQL = strSQL & ",tb1.JB0093 as tb1_JB0093"
                    strSQL = strSQL & ",tb1.JB0094 as tb1_JB0094"
                    strSQL = strSQL & ",tb1.JB0095 as tb1_JB0095"
                    strSQL = strSQL & ",tb1.JB0096 as tb1_JB0096"
                    strSQL = strSQL & ",tb1.JB0097 as tb1_JB0097"
                    strSQL = strSQL & ",tb1.JB0098 as tb1_JB0098"
                    strSQL = strSQL & " from JB06012 as tb1"
                    ' The summary row is fetched fresh by its key on each pass instead of being
                    ' read from the outer row. Without this, a later HCD would overwrite the
                    ' totals written by an earlier one instead of adding to them.
                    strSQL = strSQL & " where PKSEQ = " & strdbr("tb1_PKSEQ") & ";"
                    vdbr = db.ExecuteSql2(strSQL)
                    ' Read is called without checking its result, which relies on the PKSEQ taken
                    ' from the outer query still existing.
                    vdbr.Read()

                    ' CNT decides which column group gets the amounts. A zero combined J0021 sends
                    ' them to JB0014–16 and JB0073–75, and anything else sends them to JB0022–26
                    ' and JB0081–85. For example, tb2 J0021 = 0 and tb3 J0021 = 0 gives CNT = 0.
                    Dim CNT As Decimal = CDec(strdbr("tb2_J0021") + strdbr("tb3_J0021"))
                    ' IIf evaluates both branches before choosing, so both the summed value and
                    ' the unchanged value are read every time. Example with CNT = 0: JB0014 = 10,
                    ' tb2 J0148 = 3 and tb3 J0148 = 2 give 15.
                    Dim JB0014 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0014") + strdbr("tb2_J0148") + strdbr("tb3_J0148"), vdbr("tb1_JB0014")))
                    Dim JB0015 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0015") + strdbr("tb2_J0149") + strdbr("tb3_J0149"), vdbr("tb1_JB0015")))
                    Dim JB0016 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0016") + strdbr("tb2_J0147") + strdbr("tb3_J0147"), vdbr("tb1_JB0016")))
                    ' JB0017 and JB0018 mirror JB0014 and JB0015 after the addition.
                    Dim JB0017 As Decimal = JB0014
                    Dim JB0018 As Decimal = JB0015
                    ' JB0021 is never added to. It is carried over only to be copied into JB0031.
                    Dim JB0021 As Decimal = CDec(vdbr("tb1_JB0021"))
                    ' This group is the opposite branch to the one above. For any given row,
                    ' exactly one of the two groups changes and the other keeps its stored value.
                    Dim JB0022a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0022") + strdbr("tb2_J0138") + strdbr("tb3_J0138"), vdbr("tb1_JB0022")))
                    Dim JB0024a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0024") + strdbr("tb2_J0148") + strdbr("tb3_J0148"), vdbr("tb1_JB0024")))
                    Dim JB0025a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0025") + strdbr("tb2_J0149") + strdbr("tb3_J0149"), vdbr("tb1_JB0025")))
                    Dim JB0026a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0026") + strdbr("tb2_J0147") + strdbr("tb3_J0147"), vdbr("tb1_JB0026")))
                    ' JB0027 combines the J0138-based and J0148-based amounts. JB0028, JB0041 and
                    ' JB0051 just take over single values from above.
                    Dim JB0027 As Decimal = CDec(JB0022a + JB0024a)
                    Dim JB0028 As Decimal = CDec(JB0025a)
                    Dim JB0041 As Decimal = CDec(JB0016)
                    Dim JB0051 As Decimal = CDec(JB0026a)
                    ' JB0073–75 follow the same CNT = 0 rule as JB0014–16, using columns J0178,
                    ' J0179 and J0177.
                    Dim JB0073 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0073") + strdbr("tb2_J0178") + strdbr("tb3_J0178"), vdbr("tb1_JB0073")))
                    Dim JB0074 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0074") + strdbr("tb2_J0179") + strdbr("tb3_J0179"), vdbr("tb1_JB0074")))
                    Dim JB0075 As Decimal = CDec(IIf(CNT = 0, vdbr("tb1_JB0075") + strdbr("tb2_J0177") + strdbr("tb3_J0177"), vdbr("tb1_JB0075")))
                    Dim JB0076 As Decimal = CDec(JB0073)
                    Dim JB0077 As Decimal = CDec(JB0074)
                    Dim JB0078 As Decimal = CDec(JB0075)
                    ' JB0081–85 are the CNT <> 0 counterparts, with J0168 playing the same role
                    ' that J0138 plays for JB0022.
                    Dim JB0081a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0081") + strdbr("tb2_J0168") + strdbr("tb3_J0168"), vdbr("tb1_JB0081")))
                    Dim JB0083a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0083") + strdbr("tb2_J0178") + strdbr("tb3_J0178"), vdbr("tb1_JB0083")))
                    Dim JB0084a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0084") + strdbr("tb2_J0179") + strdbr("tb3_J0179"), vdbr("tb1_JB0084")))
                    Dim JB0085a As Decimal = CDec(IIf(CNT <> 0, vdbr("tb1_JB0085") + strdbr("tb2_J0177") + strdbr("tb3_J0177"), vdbr("tb1_JB0085")))
                    ' JB0086 = JB0081a + JB0083a is the counterpart of JB0027, and JB0087 and
                    ' JB0088 mirror JB0028.
                    Dim JB0086 As Decimal = CDec(JB0081a + JB0083a)
                    Dim JB0087 As Decimal = CDec(JB0084a)
                    Dim JB0088 As Decimal = CDec(JB0085a)

                    ' The UPDATE repeats the IIf expressions instead of using the locals, so any
                    ' change to a formula must be made in both places to keep the variables and
                    ' the SQL consistent.
                    strUpdSQL = "UPDATE JB06012 SET "
                    strUpdSQL = strUpdSQL & " JB0014 =  " & IIf(CNT = 0, vdbr("tb1_JB0014") + strdbr("tb2_J0148") + strdbr("tb3_J0148"), vdbr("tb1_JB0014"))
                    strUpdSQL = strUpdSQL & ",JB0015 =  " & IIf(CNT = 0, vdbr("tb1_JB0015") + strdbr("tb2_J0149") + strdbr("tb3_J0149"), vdbr("tb1_JB0015"))
                    strUpdSQL = strUpdSQL & ",JB0016 =  " & IIf(CNT = 0, vdbr("tb1_JB0016") + strdbr("tb2_J0147") + strdbr("tb3_J0147"), vdbr("tb1_JB0016"))
                    strUpdSQL = strUpdSQL & ",JB0017 =  " & JB0014
                    strUpdSQL = strUpdSQL & ",JB0018 =  " & JB0015
                    strUpdSQL = strUpdSQL & ",JB0022 =  " & IIf(CNT <> 0, vdbr("tb1_JB0022") + strdbr("tb2_J0138") + strdbr("tb3_J0138"), vdbr("tb1_JB0022"))
                    strUpdSQL = strUpdSQL & ",JB0024 =  " & IIf(CNT <> 0, vdbr("tb1_JB0024") + strdbr("tb2_J0148") + strdbr("tb3_J0148"), vdbr("tb1_JB0024"))
                    strUpdSQL = strUpdSQL & ",JB0025 =  " & IIf(CNT <> 0, vdbr("tb1_JB0025") + strdbr("tb2_J0149") + strdbr("tb3_J0149"), vdbr("tb1_JB0025"))
                    strUpdSQL = strUpdSQL & ",JB0026 =  " & IIf(CNT <> 0, vdbr("tb1_JB0026") + strdbr("tb2_J0147") + strdbr("tb3_J0147"), vdbr("tb1_JB0026"))
                    strUpdSQL = strUpdSQL & ",JB0027 =  " & JB0022a + JB0024a
                    strUpdSQL = strUpdSQL & ",JB0028 =  " & JB0025a
                    ' JB0031 and JB0032 copy JB0021 and the adjusted JB0022.
                    strUpdSQL = strUpdSQL & ",JB0031 =  " & JB0021
                    strUpdSQL = strUpdSQL & ",JB0032 =  " & JB0022a
                    ' The 34–38 columns add each first-group value to its second-group
                    ' counterpart. Continuing the example with JB0024 at 4 and CNT = 0, JB0034 =
                    ' 15 + 4 = 19.
                    strUpdSQL = strUpdSQL & ",JB0034 =  " & JB0014 + JB0024a
                    strUpdSQL = strUpdSQL & ",JB0035 =  " & JB0015 + JB0025a
                    strUpdSQL = strUpdSQL & ",JB0036 =  " & JB0016 + JB0026a
                    strUpdSQL = strUpdSQL & ",JB0037 =  " & JB0017 + JB0027
                    strUpdSQL = strUpdSQL & ",JB0038 =  " & JB0018 + JB0028
                    strUpdSQL = strUpdSQL & ",JB0041 =  " & JB0016
                    strUpdSQL = strUpdSQL & ",JB0051 =  " & JB0026a
                    ' JB0061 = JB0016 + JB0026a, which is the same sum written to JB0036.
                    strUpdSQL = strUpdSQL & ",JB0061 =  " & JB0041 + JB0051
                    strUpdSQL = strUpdSQL & ",JB0073 =  " & IIf(CNT = 0, vdbr("tb1_JB0073") + strdbr("tb2_J0178") + strdbr("tb3_J0178"), vdbr("tb1_JB0073"))
                    strUpdSQL = strUpdSQL & ",JB0074 =  " & IIf(CNT = 0, vdbr("tb1_JB0074") + strdbr("tb2_J0179") + strdbr("tb3_J0179"), vdbr("tb1_JB0074"))
                    strUpdSQL = strUpdSQL & ",JB0075 =  " & IIf(CNT = 0, vdbr("tb1_JB0075") + strdbr("tb2_J0177") + strdbr("tb3_J0177"), vdbr("tb1_JB0075"))
                    strUpdSQL = strUpdSQL & ",JB0076 =  " & JB0073
                    strUpdSQL = strUpdSQL & ",JB0077 =  " & JB0074
                    strUpdSQL = strUpdSQL & ",JB0078 =  " & JB0075
                    strUpdSQL = strUpdSQL & ",JB0081 =  " & IIf(CNT <> 0, vdbr("tb1_JB0081") + strdbr("tb2_J0168") + strdbr("tb3_J0168"), vdbr("tb1_JB0081"))
                    strUpdSQL = strUpdSQL & ",JB0083 =  " & IIf(CNT <> 0, vdbr("tb1_JB0083") + strdbr("tb2_J0178") + strdbr("tb3_J0178"), vdbr("tb1_JB0083"))
                    strUpdSQL = strUpdSQL & ",JB0084 =  " & IIf(CNT <> 0, vdbr("tb1_JB0084") + strdbr("tb2_J0179") + strdbr("tb3_J0179"), vdbr("tb1_JB0084"))
                    strUpdSQL = strUpdSQL & ",JB0085 =  " & IIf(CNT <> 0, vdbr("tb1_JB0085") + strdbr("tb2_J0177") + strdbr("tb3_J0177"), vdbr("tb1_JB0085"))
                    strUpdSQL = strUpdSQL & ",JB0086 =  " & JB0081a + JB0083a
                    strUpdSQL = strUpdSQL & ",JB0087 =  " & JB0084a
                    strUpdSQL = strUpdSQL & ",JB0088 =  " & JB0085a
                    strUpdSQL = strUpdSQL & ",JB0091 =  " & JB0081a
                    ' The 93–98 columns total the two groups for the second set, mirroring the
                    ' 34–38 columns.
                    strUpdSQL = strUpdSQL & ",JB0093 =  " & JB0073 + JB0083a
                    strUpdSQL = strUpdSQL & ",JB0094 =  " & JB0074 + JB0084a
                    strUpdSQL = strUpdSQL & ",JB0095 =  " & JB0075 + JB0085a
                    strUpdSQL = strUpdSQL & ",JB0096 =  " & JB0076 + JB0086
                    strUpdSQL = strUpdSQL & ",JB0097 =  " & JB0077 + JB0087
                    strUpdSQL = strUpdSQL & ",JB0098 =  " & JB0078 + JB0088
                    ' The update targets the same PKSEQ that was reread, so the next pass sees
                    ' these values.
                    strUpdSQL = strUpdSQL & " where PKSEQ = " & strdbr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strUpdSQL)
                    ' The per-pass reader is released before the next query reuses the variable.
                    ' Only a reader left open by an exception is disposed in Finally.
                    vdbr.Dispose()
                End While
            End If
            ' This is reached only after every row is processed. Any failure is rethrown, so the
            ' method returns True or throws and never returns False.
            ret = True
            '終了処理
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB62集8 " & ex.Message, ex)
        Finally
            If vdbr IsNot Nothing Then vdbr.Dispose()
            If strdbr IsNot Nothing Then strdbr.Dispose()
        End Try
        Return ret
    End Function
End Class
