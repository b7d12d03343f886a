' Resets a fixed block of columns in table JISY07011 for the rows of one year, one TCD and DIV 09.
' Those rows are chosen either by a single HCD or by every HCD flagged in 保険者マスタ. J060113更12 first
' opens a reader on a select of the target rows through db.ExecuteSql2. Then, row by row, it
' builds an UPDATE keyed by PKSEQ and runs it through db.ExecuteSql. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read when the select is built, so they must hold the intended values before the
' call.
Partial Public Class ClsKousin


#Region "J060113更12"
    'J060113更12
    Public Function J060113更12(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained; if
        ' ExecuteSql2 or the cast throws, there is nothing to dispose.
        Dim dt As Odbc.OdbcDataReader = Nothing
        ' Stays False unless every row has been updated; because the Catch rethrows, the caller
        ' only ever sees True or an exception.
        Dim RtnSts As Boolean = False
        Dim strSQL As String
        ' Rebuilt from scratch for every row read, because the first line inside the loop assigns
        ' to it rather than appending.
        Dim strSQL2 As String

        strSQL = "select "

        ' Each column is aliased with a tb1_ prefix, and the loop reads fields by those alias
        ' names, so renaming an alias here means changing the matching dt("...") lookup below. The
        ' update takes only tb1_PKSEQ, tb1_NENDO, tb1_TCD, tb1_HCD, tb1_DIV and tb1_CHKKEY from
        ' the reader.
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J100101 as tb1_J100101"
        strSQL += ",tb1.J100102 as tb1_J100102"
        strSQL += ",tb1.J100103 as tb1_J100103"
        strSQL += ",tb1.J100104 as tb1_J100104"
        strSQL += ",tb1.J100105 as tb1_J100105"
        strSQL += ",tb1.J100106 as tb1_J100106"
        strSQL += ",tb1.J100107 as tb1_J100107"
        strSQL += ",tb1.J100108 as tb1_J100108"
        strSQL += ",tb1.J100109 as tb1_J100109"
        strSQL += ",tb1.J100201 as tb1_J100201"
        strSQL += ",tb1.J100202 as tb1_J100202"
        strSQL += ",tb1.J100203 as tb1_J100203"
        strSQL += ",tb1.J100204 as tb1_J100204"
        strSQL += ",tb1.J100205 as tb1_J100205"
        strSQL += ",tb1.J100206 as tb1_J100206"
        strSQL += ",tb1.J100207 as tb1_J100207"
        strSQL += ",tb1.J100208 as tb1_J100208"
        strSQL += ",tb1.J100209 as tb1_J100209"
        strSQL += ",tb1.J100301 as tb1_J100301"
        strSQL += ",tb1.J100302 as tb1_J100302"
        strSQL += ",tb1.J100303 as tb1_J100303"
        strSQL += ",tb1.J100304 as tb1_J100304"
        strSQL += ",tb1.J100305 as tb1_J100305"
        strSQL += ",tb1.J100306 as tb1_J100306"
        strSQL += ",tb1.J100307 as tb1_J100307"
        strSQL += ",tb1.J100308 as tb1_J100308"
        strSQL += ",tb1.J100309 as tb1_J100309"
        strSQL += ",tb1.J100401 as tb1_J100401"
        strSQL += ",tb1.J100402 as tb1_J100402"
        strSQL += ",tb1.J100403 as tb1_J100403"
        strSQL += ",tb1.J100404 as tb1_J100404"
        strSQL += ",tb1.J100405 as tb1_J100405"
        strSQL += ",tb1.J100406 as tb1_J100406"
        strSQL += ",tb1.J100407 as tb1_J100407"
        strSQL += ",tb1.J100408 as tb1_J100408"
        strSQL += ",tb1.J100409 as tb1_J100409"
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"
        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"
        strSQL += ",tb1.J104501 as tb1_J104501"
        strSQL += ",tb1.J104502 as tb1_J104502"
        strSQL += ",tb1.J104503 as tb1_J104503"
        strSQL += ",tb1.J104504 as tb1_J104504"
        strSQL += ",tb1.J104505 as tb1_J104505"
        strSQL += ",tb1.J104506 as tb1_J104506"
        strSQL += ",tb1.J104507 as tb1_J104507"
        strSQL += ",tb1.J104508 as tb1_J104508"
        strSQL += ",tb1.J104509 as tb1_J104509"
        strSQL += ",tb1.J134101 as tb1_J134101"
        strSQL += ",tb1.J134102 as tb1_J134102"
        strSQL += ",tb1.J134103 as tb1_J134103"
        strSQL += ",tb1.J134104 as tb1_J134104"
        strSQL += ",tb1.J134105 as tb1_J134105"
        strSQL += ",tb1.J134106 as tb1_J134106"
        strSQL += ",tb1.J134107 as tb1_J134107"
        strSQL += ",tb1.J134108 as tb1_J134108"
        strSQL += ",tb1.J134109 as tb1_J134109"
        strSQL += ",tb1.J134501 as tb1_J134501"
        strSQL += ",tb1.J134502 as tb1_J134502"
        strSQL += ",tb1.J134503 as tb1_J134503"
        strSQL += ",tb1.J134504 as tb1_J134504"
        strSQL += ",tb1.J134505 as tb1_J134505"
        strSQL += ",tb1.J134506 as tb1_J134506"
        strSQL += ",tb1.J134507 as tb1_J134507"
        strSQL += ",tb1.J134508 as tb1_J134508"
        strSQL += ",tb1.J134509 as tb1_J134509"
        strSQL += ",tb1.J164101 as tb1_J164101"
        strSQL += ",tb1.J164102 as tb1_J164102"
        strSQL += ",tb1.J164103 as tb1_J164103"
        strSQL += ",tb1.J164104 as tb1_J164104"
        strSQL += ",tb1.J164105 as tb1_J164105"
        strSQL += ",tb1.J164106 as tb1_J164106"
        strSQL += ",tb1.J164107 as tb1_J164107"
        strSQL += ",tb1.J164108 as tb1_J164108"
        strSQL += ",tb1.J164109 as tb1_J164109"
        strSQL += ",tb1.J164501 as tb1_J164501"
        strSQL += ",tb1.J164502 as tb1_J164502"
        strSQL += ",tb1.J164503 as tb1_J164503"
        strSQL += ",tb1.J164504 as tb1_J164504"
        strSQL += ",tb1.J164505 as tb1_J164505"
        strSQL += ",tb1.J164506 as tb1_J164506"
        strSQL += ",tb1.J164507 as tb1_J164507"
        strSQL += ",tb1.J164508 as tb1_J164508"
        strSQL += ",tb1.J164509 as tb1_J164509"
        ' The alias tb1 also lets the subquery in the where clause refer to the outer row's TCD
        ' and HCD, so that subquery is evaluated per candidate row.
        strSQL += " from JISY07011 as tb1"

        ' gikbn1 is pasted in as a literal, so each branch reduces to a constant test on the
        ' database side. With gikbn1 = 0 the first branch becomes "0 = 0", and only rows whose HCD
        ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With gikbn1 = 1 the second becomes "1= 1", and every HCD in
        ' the same TCD whose 保険者マスタ row has SEL = 1 qualifies. Any other value, say 2, makes both
        ' branches false, so no rows come back and the method still returns True. A missing 保険者マスタ
        ' row yields NULL, which never equals 1, so that row is left out.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
        & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" _
        & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & "  and   " _
        & gikbn1.ToString() & "= 1))" _
        & "  and  tb1.DIV = " & "09 "

        Try
            ' ExecuteSql2 returns Object. The CType cast assumes it is an OdbcDataReader and
            ' throws otherwise, and the Catch wraps that like any other failure.
            Dim dv As Object = db.ExecuteSql2(strSQL)
            dt = CType(dv, Odbc.OdbcDataReader)
            ' With no rows the loop is skipped entirely and RtnSts is still set to True, so an
            ' empty selection counts as success.
            If dt.HasRows = True Then
                Do While dt.Read

                    ' The SET list first writes NENDO, TCD, HCD, DIV and CHKKEY back with the
                    ' values just read from the same row, so those fields keep their values and
                    ' only the J columns change.
                    strSQL2 = "UPDATE JISY07011 SET "
                    ' Single quotes inside NENDO and CHKKEY are doubled so each value stays one
                    ' string literal. TCD, HCD and DIV are written as bare, unquoted values.
                    strSQL2 += " NENDO = " & " '" & Replace(dt("tb1_NENDO").ToString(), "'", "''") & "'"
                    strSQL2 += ",TCD = " & " " & dt("tb1_TCD")
                    strSQL2 += ",HCD = " & " " & dt("tb1_HCD")
                    strSQL2 += ",DIV = " & " " & dt("tb1_DIV")
                    strSQL2 += ",CHKKEY = " & " '" & Replace(dt("tb1_CHKKEY").ToString(), "'", "''") & "'"
                    ' The 45 columns in groups J1001 to J1004 and J1040, each with suffixes 01 to
                    ' 09, are set to the empty string.
                    strSQL2 += ",J100101 = " & " ''"
                    strSQL2 += ",J100102 = " & " ''"
                    strSQL2 += ",J100103 = " & " ''"
                    strSQL2 += ",J100104 = " & " ''"
                    strSQL2 += ",J100105 = " & " ''"
                    strSQL2 += ",J100106 = " & " ''"
                    strSQL2 += ",J100107 = " & " ''"
                    strSQL2 += ",J100108 = " & " ''"
                    strSQL2 += ",J100109 = " & " ''"
                    strSQL2 += ",J100201 = " & " ''"
                    strSQL2 += ",J100202 = " & " ''"
                    strSQL2 += ",J100203 = " & " ''"
                    strSQL2 += ",J100204 = " & " ''"
                    strSQL2 += ",J100205 = " & " ''"
                    strSQL2 += ",J100206 = " & " ''"
                    strSQL2 += ",J100207 = " & " ''"
                    strSQL2 += ",J100208 = " & " ''"
                    strSQL2 += ",J100209 = " & " ''"
                    strSQL2 += ",J100301 = " & " ''"
                    strSQL2 += ",J100302 = " & " ''"
                    strSQL2 += ",J100303 = " & " ''"
                    strSQL2 += ",J100304 = " & " ''"
                    strSQL2 += ",J100305 = " & " ''"
                    strSQL2 += ",J100306 = " & " ''"
                    strSQL2 += ",J100307 = " & " ''"
                    strSQL2 += ",J100308 = " & " ''"
                    strSQL2 += ",J100309 = " & " ''"
                    strSQL2 += ",J100401 = " & " ''"
                    strSQL2 += ",J100402 = " & " ''"
                    strSQL2 += ",J100403 = " & " ''"
                    strSQL2 += ",J100404 = " & " ''"
                    strSQL2 += ",J100405 = " & " ''"
                    strSQL2 += ",J100406 = " & " ''"
                    strSQL2 += ",J100407 = " & " ''"
                    strSQL2 += ",J100408 = " & " ''"
                    strSQL2 += ",J100409 = " & " ''"
                    strSQL2 += ",J104001 = " & " ''"
                    strSQL2 += ",J104002 = " & " ''"
                    strSQL2 += ",J104003 = " & " ''"
                    strSQL2 += ",J104004 = " & " ''"
                    strSQL2 += ",J104005 = " & " ''"
                    strSQL2 += ",J104006 = " & " ''"
                    strSQL2 += ",J104007 = " & " ''"
                    strSQL2 += ",J104008 = " & " ''"
                    strSQL2 += ",J104009 = " & " ''"
                    ' From here, the 63 columns in groups J1041, J1044, J1045, J1341, J1345, J1641
                    ' and J1645, each with suffixes 01 to 09, are set to the number 0. A column
                    ' added to either list must go in the right block, since the two blocks write
                    ' different kinds of value.
                    strSQL2 += ",J104101 = " & " " & 0
                    strSQL2 += ",J104102 = " & " " & 0
                    strSQL2 += ",J104103 = " & " " & 0
                    strSQL2 += ",J104104 = " & " " & 0
                    strSQL2 += ",J104105 = " & " " & 0
                    strSQL2 += ",J104106 = " & " " & 0
                    strSQL2 += ",J104107 = " & " " & 0
                    strSQL2 += ",J104108 = " & " " & 0
                    strSQL2 += ",J104109 = " & " " & 0
                    strSQL2 += ",J104401 = " & " " & 0
                    strSQL2 += ",J104402 = " & " " & 0
                    strSQL2 += ",J104403 = " & " " & 0
                    strSQL2 += ",J104404 = " & " " & 0
                    strSQL2 += ",J104405 = " & " " & 0
                    strSQL2 += ",J104406 = " & " " & 0
                    strSQL2 += ",J104407 = " & " " & 0
                    strSQL2 += ",J104408 = " & " " & 0
                    strSQL2 += ",J104409 = " & " " & 0
                    strSQL2 += ",J104501 = " & " " & 0
                    strSQL2 += ",J104502 = " & " " & 0
                    strSQL2 += ",J104503 = " & " " & 0
                    strSQL2 += ",J104504 = " & " " & 0
                    strSQL2 += ",J104505 = " & " " & 0
                    strSQL2 += ",J104506 = " & " " & 0
                    strSQL2 += ",J104507 = " & " " & 0
                    strSQL2 += ",J104508 = " & " " & 0
                    strSQL2 += ",J104509 = " & " " & 0
                    strSQL2 += ",J134101 = " & " " & 0
                    strSQL2 += ",J134102 = " & " " & 0
                    strSQL2 += ",J134103 = " & " " & 0
                    strSQL2 += ",J134104 = " & " " & 0
                    strSQL2 += ",J134105 = " & " " & 0
                    strSQL2 += ",J134106 = " & " " & 0
                    strSQL2 += ",J134107 = " & " " & 0
                    strSQL2 += ",J134108 = " & " " & 0
                    strSQL2 += ",J134109 = " & " " & 0
                    strSQL2 += ",J134501 = " & " " & 0
                    strSQL2 += ",J134502 = " & " " & 0
                    strSQL2 += ",J134503 = " & " " & 0
                    strSQL2 += ",J134504 = " & " " & 0
                    strSQL2 += ",J134505 = " & " " & 0
                    strSQL2 += ",J134506 = " & " " & 0
                    strSQL2 += ",J134507 = " & " " & 0
                    strSQL2 += ",J134508 = " & " " & 0
                    strSQL2 += ",J134509 = " & " " & 0
                    strSQL2 += ",J164101 = " & " " & 0
                    strSQL2 += ",J164102 = " & " " & 0
                    strSQL2 += ",J164103 = " & " " & 0
                    strSQL2 += ",J164104 = " & " " & 0
                    strSQL2 += ",J164105 = " & " " & 0
                    strSQL2 += ",J164106 = " & " " & 0
                    strSQL2 += ",J164107 = " & " " & 0
                    strSQL2 += ",J164108 = " & " " & 0
                    strSQL2 += ",J164109 = " & " " & 0
                    strSQL2 += ",J164501 = " & " " & 0
                    strSQL2 += ",J164502 = " & " " & 0
                    strSQL2 += ",J164503 = " & " " & 0
                    strSQL2 += ",J164504 = " & " " & 0
                    strSQL2 += ",J164505 = " & " " & 0
                    strSQL2 += ",J164506 = " & " " & 0
                    strSQL2 += ",J164507 = " & " " & 0
                    strSQL2 += ",J164508 = " & " " & 0
                    strSQL2 += ",J164509 = " & " " & 0
                    ' PKSEQ alone picks the target, so each UPDATE touches the rows whose PKSEQ
                    ' matches the row just read. The trailing semicolon is part of the text handed
                    ' to ExecuteSql.
                    strSQL2 = strSQL2 & " where PKSEQ = " & dt("tb1_PKSEQ") & ";"

                    ' Each update is sent while the reader dt is still open on the current row. An
                    ' exception here stops the loop, and this method does not undo updates already
                    ' sent for earlier rows.
                    db.ExecuteSql(strSQL2)
                Loop
            End If

            ' Reached only after every selected row has had its update sent.
            RtnSts = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can see which step failed and why.
            Throw New Exception("J060113更12 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure alike, releasing the reader. The Nothing test covers
            ' a failure before the reader was assigned.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If

        End Try

        ' Always True at this point, because every failure leaves through the throw in the Catch.
        Return RtnSts

    End Function
#End Region
End Class
