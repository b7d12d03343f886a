' Copies per-division breakdown values from the work table JISY07WK into the division-suffixed
' columns of the matching DIV 00 rows of JISY07031. A single SELECT joins the two tables on NENDO,
' TCD and HCD and narrows the result by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1 flag.
' Each joined row is then turned into one UPDATE, keyed by PKSEQ, while the reader is still open.
' The tb2 DIV value picks which two-digit column suffix receives the values.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '            ******************************************************************************
    '            ***     機能：実績内訳取り込みデータを更新する
    '            ***   引数：【IN】(Integer) gikbn1)　算定年度の全医療機関を更新するかのフラグ、1=同じ処理年度の申請を行った医療機関も更新する
    '            *** 戻り値：正常終了　：true 異常終了　：false

    Public Function J06031更13(ByVal gikbn1 As Integer) As Boolean   '2013年度内訳
        ' Declared outside the Try so that the Finally block can dispose it even when the query or
        ' an update throws.
        Dim dataReader As OdbcDataReader = Nothing
        ' Set to True only after every joined row has been processed.
        Dim ret As Boolean = False
        Dim strSQL As String
        ' Holds the WHERE part, which is built apart from the column list and appended to strSQL
        ' once it is complete.
        Dim sqlwk As String

                ' Every column is aliased with a tb1_ or tb2_ prefix so the reader can tell apart
                ' columns that both tables share, such as DIV.
                strSQL = "select "
                strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
                strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
                strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
                strSQL = strSQL & ",tb1.TCD as tb1_TCD"
                strSQL = strSQL & ",tb1.HCD as tb1_HCD"
                strSQL = strSQL & ",tb1.DIV as tb1_DIV"
                strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
                strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
                strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
                strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
                strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
                strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
                strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
                strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
                strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
                strSQL = strSQL & ",tb1.J100109 as tb1_J100109"
                strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
                strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
                strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
                strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
                strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
                strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
                strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
                strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
                strSQL = strSQL & ",tb1.J100209 as tb1_J100209"
                strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
                strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
                strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
                strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
                strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
                strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
                strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
                strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
                strSQL = strSQL & ",tb1.J100309 as tb1_J100309"
                strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
                strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
                strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
                strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
                strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
                strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
                strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
                strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
                strSQL = strSQL & ",tb1.J100409 as tb1_J100409"
                strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
                strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
                strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
                strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
                strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
                strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
                strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
                strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
                strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
                strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
                strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
                strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
                strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
                strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
                strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
                strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
                strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
                strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
                strSQL = strSQL & ",tb1.J104201 as tb1_J104201"
                strSQL = strSQL & ",tb1.J104202 as tb1_J104202"
                strSQL = strSQL & ",tb1.J104203 as tb1_J104203"
                strSQL = strSQL & ",tb1.J104204 as tb1_J104204"
                strSQL = strSQL & ",tb1.J104205 as tb1_J104205"
                strSQL = strSQL & ",tb1.J104206 as tb1_J104206"
                strSQL = strSQL & ",tb1.J104207 as tb1_J104207"
                strSQL = strSQL & ",tb1.J104208 as tb1_J104208"
                strSQL = strSQL & ",tb1.J104209 as tb1_J104209"
                strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
                strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
                strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
                strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
                strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
                strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
                strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
                strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
                strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
                strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
                strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
                strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
                strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
                strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
                strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
                strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
                strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
                strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
                strSQL = strSQL & ",tb1.J104701 as tb1_J104701"
                strSQL = strSQL & ",tb1.J104702 as tb1_J104702"
                strSQL = strSQL & ",tb1.J104703 as tb1_J104703"
                strSQL = strSQL & ",tb1.J104704 as tb1_J104704"
                strSQL = strSQL & ",tb1.J104705 as tb1_J104705"
                strSQL = strSQL & ",tb1.J104706 as tb1_J104706"
                strSQL = strSQL & ",tb1.J104707 as tb1_J104707"
                strSQL = strSQL & ",tb1.J104708 as tb1_J104708"
                strSQL = strSQL & ",tb1.J104709 as tb1_J104709"
                strSQL = strSQL & ",tb1.J104801 as tb1_J104801"
                strSQL = strSQL & ",tb1.J104802 as tb1_J104802"
                strSQL = strSQL & ",tb1.J104803 as tb1_J104803"
                strSQL = strSQL & ",tb1.J104804 as tb1_J104804"
                strSQL = strSQL & ",tb1.J104805 as tb1_J104805"
                strSQL = strSQL & ",tb1.J104806 as tb1_J104806"
                strSQL = strSQL & ",tb1.J104807 as tb1_J104807"
                strSQL = strSQL & ",tb1.J104808 as tb1_J104808"
                strSQL = strSQL & ",tb1.J104809 as tb1_J104809"

                ' One tb2 row holds the breakdown for one division (tb2.DIV), so a single tb1 row
                ' can be matched by several tb2 rows.
                strSQL = strSQL & ",tb2.DIV as tb2_DIV"
                strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
                strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
                strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
                strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
                strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
                strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
                strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
                strSQL = strSQL & ",tb2.J0045 as tb2_J0045"

                strSQL = strSQL & " from " & "JISY07031 as tb1"

                ' With an inner join, a tb1 row that has no tb2 row with the same NENDO, TCD and
                ' HCD is not returned, and this method leaves it unchanged.
                strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"

                ' The year is compared as a quoted string, while TCD and HCD are written in as
                ' bare numbers.
                sqlwk = "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
                sqlwk = sqlwk & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
                ' gikbn1 picks the scope. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1,
                ' every HCD under the same TCD whose 保険者マスタ row has SEL = 1 qualifies. With any
                ' other value neither branch holds, so no rows come back, nothing is updated and
                ' the method still returns True.
                sqlwk = sqlwk & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  " & " " & gikbn1.ToString & " = 0)" _
                    & " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ") " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1))"

                ' These repeat the join keys. tb1.DIV = 00 compares against the number 0, so only
                ' the DIV 0 row of tb1 is a target. tb2.DIV <= 9 keeps the suffix built from it
                ' below at "09" or less.
                sqlwk = sqlwk & " and  tb1.NENDO = tb2.NENDO" _
                    & "  and  tb1.TCD = tb2.TCD" _
                    & "  and  tb1.HCD = tb2.HCD" _
                    & "  and  tb1.DIV = " & "00 and tb2.DIV <= 9"

                ' strSQL now holds the full SELECT, and the same variable is reused for each
                ' UPDATE inside the loop.
                strSQL = strSQL & sqlwk

        Try

            ' The returned reader stays open for the whole loop, and each UPDATE below runs while
            ' it is still positioned on a row.
            dataReader = db.ExecuteSql2(strSQL)

            ' An empty result skips the loop entirely and still counts as success.
            If (dataReader.HasRows) Then

                Dim W12 As Decimal
                Dim W15 As Decimal
                Dim W16 As Decimal

                Dim Idiv As Integer

                ' Each joined row produces its own UPDATE. For example, a tb1 row matched by tb2
                ' rows with DIV 1 and DIV 3 is updated twice: once writing the *01 columns and
                ' once writing the *03 columns. If two tb2 rows share a DIV, the later UPDATE
                ' overwrites the earlier one.
                While (dataReader.Read())

                    ' The column value is converted implicitly to Decimal, so a DBNull here throws
                    ' and ends up in the Catch below.
                    W12 = dataReader("tb2_J0041")
                    ' Only J0044 goes through cm.Round with the arguments 4 and 0. J0041 and J0045
                    ' are stored exactly as read.
                    W15 = cm.Round(dataReader("tb2_J0044"), 4, 0)
                    W16 = dataReader("tb2_J0045")

                    '                　実績内訳データが登録されていなくても（tb2.J01～の区分が全て空白）、
                    '                　040、041、044、045　合計（小計）、区分８（総合計）は登録する

                    strSQL = "UPDATE JISY07031 SET "
                    ' The key columns and CHKKEY are set back to the values just read from the
                    ' same row. String values have single quotes doubled so they stay valid
                    ' literals, while numeric values are concatenated unquoted.
                    strSQL = strSQL & " NENDO = " & " '" & dataReader("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    strSQL = strSQL & "," & "TCD = " & " " & dataReader("tb1_TCD") & ""
                    strSQL = strSQL & "," & "HCD = " & " " & dataReader("tb1_HCD") & ""
                    strSQL = strSQL & "," & "DIV = " & " " & dataReader("tb1_DIV") & ""

                    strSQL = strSQL & "," & "CHKKEY = " & " '" & dataReader("tb1_CHKKEY").ToString().Replace("'", "''") & "'"

                    ' The J1042xx, J1047xx and J1048xx groups are likewise written back with the
                    ' values this row already holds, so this statement does not change them.
                    strSQL = strSQL & "," & "J104201 = " & " " & dataReader("tb1_J104201") & ""
                    strSQL = strSQL & "," & "J104202 = " & " " & dataReader("tb1_J104202") & ""
                    strSQL = strSQL & "," & "J104203 = " & " " & dataReader("tb1_J104203") & ""
                    strSQL = strSQL & "," & "J104204 = " & " " & dataReader("tb1_J104204") & ""
                    strSQL = strSQL & "," & "J104205 = " & " " & dataReader("tb1_J104205") & ""
                    strSQL = strSQL & "," & "J104206 = " & " " & dataReader("tb1_J104206") & ""
                    strSQL = strSQL & "," & "J104207 = " & " " & dataReader("tb1_J104207") & ""
                    strSQL = strSQL & "," & "J104208 = " & " " & dataReader("tb1_J104208") & ""
                    strSQL = strSQL & "," & "J104209 = " & " " & dataReader("tb1_J104209") & ""

                    strSQL = strSQL & "," & "J104701 = " & " " & dataReader("tb1_J104701") & ""
                    strSQL = strSQL & "," & "J104702 = " & " " & dataReader("tb1_J104702") & ""
                    strSQL = strSQL & "," & "J104703 = " & " " & dataReader("tb1_J104703") & ""
                    strSQL = strSQL & "," & "J104704 = " & " " & dataReader("tb1_J104704") & ""
                    strSQL = strSQL & "," & "J104705 = " & " " & dataReader("tb1_J104705") & ""
                    strSQL = strSQL & "," & "J104706 = " & " " & dataReader("tb1_J104706") & ""
                    strSQL = strSQL & "," & "J104707 = " & " " & dataReader("tb1_J104707") & ""
                    strSQL = strSQL & "," & "J104708 = " & " " & dataReader("tb1_J104708") & ""
                    strSQL = strSQL & "," & "J104709 = " & " " & dataReader("tb1_J104709") & ""

                    strSQL = strSQL & "," & "J104801 = " & " " & dataReader("tb1_J104801") & ""
                    strSQL = strSQL & "," & "J104802 = " & " " & dataReader("tb1_J104802") & ""
                    strSQL = strSQL & "," & "J104803 = " & " " & dataReader("tb1_J104803") & ""
                    strSQL = strSQL & "," & "J104804 = " & " " & dataReader("tb1_J104804") & ""
                    strSQL = strSQL & "," & "J104805 = " & " " & dataReader("tb1_J104805") & ""
                    strSQL = strSQL & "," & "J104806 = " & " " & dataReader("tb1_J104806") & ""
                    strSQL = strSQL & "," & "J104807 = " & " " & dataReader("tb1_J104807") & ""
                    strSQL = strSQL & "," & "J104808 = " & " " & dataReader("tb1_J104808") & ""
                    strSQL = strSQL & "," & "J104809 = " & " " & dataReader("tb1_J104809") & ""

                    ' The division number becomes the column suffix through the "d2" format. For
                    ' example, a DIV of 3 gives "03", so the targets are J100103, J100203,
                    ' J100303, J100403, J104003, J104103, J104403 and J104503.
                    Idiv = dataReader("tb2_DIV")

                    ' These four values and J0040 are written as quoted strings with embedded
                    ' quotes doubled, whatever the column's type.
                    strSQL = strSQL & "," & "J1001" & Idiv.ToString("d2") & "=" & "'" & dataReader("tb2_J0001").ToString().Replace("'", "''") & "'"
                    strSQL = strSQL & "," & "J1002" & Idiv.ToString("d2") & "=" & "'" & dataReader("tb2_J0002").ToString().Replace("'", "''") & "'"
                    strSQL = strSQL & "," & "J1003" & Idiv.ToString("d2") & "=" & "'" & dataReader("tb2_J0003").ToString().Replace("'", "''") & "'"
                    strSQL = strSQL & "," & "J1004" & Idiv.ToString("d2") & "=" & "'" & dataReader("tb2_J0004").ToString().Replace("'", "''") & "'"

                    strSQL = strSQL & "," & "J1040" & Idiv.ToString("d2") & "=" & "'" & dataReader("tb2_J0040").ToString().Replace("'", "''") & "'"

                    ' The three Decimal working values are concatenated as bare numbers with no
                    ' quoting.
                    strSQL = strSQL & "," & "J1041" & Idiv.ToString("d2") & "=" & "" & W12 & ""
                    strSQL = strSQL & "," & "J1044" & Idiv.ToString("d2") & "=" & "" & W15 & ""
                    strSQL = strSQL & "," & "J1045" & Idiv.ToString("d2") & "=" & "" & W16 & ""

                    ' PKSEQ pins the statement to exactly the tb1 row that was read, so rows for
                    ' other divisions or HCDs are not touched.
                    strSQL = strSQL & " where PKSEQ = " & "" & dataReader("tb1_PKSEQ") & ";"

                    ' Each UPDATE is executed on its own, one per joined row. A failure part-way
                    ' leaves earlier rows already updated, and the exception goes to the Catch.
                    db.ExecuteSql(strSQL)

                End While

            End If

            ' Reached only after the loop has finished. Exit Try passes through Finally before the
            ' Return below.
            ret = True
            Exit Try

        Catch ex As Exception
            ' Every failure is rethrown with the method name prepended to the message and the
            ' original exception kept as the inner exception. Callers therefore see an error as an
            ' exception, not as a False return.
            Throw New Exception("J06031更13 " & ex.Message, ex)
        Finally
            ' Runs on both the success path and the error path, so the reader is released before
            ' control leaves the method.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

        ' The result is True unless an exception has already left the method.
        Return ret

    End Function

End Class
