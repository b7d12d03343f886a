' Clears the stored answers of selected JISY07011 records while keeping their key columns. The
' method reads the matching records through db.ExecuteSql2 and then sends one UPDATE per record
' through db.ExecuteSql. Each UPDATE sets the text answer columns to empty strings and the numeric
' answer columns to 0. The rows are chosen by the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the fixed DIV 06 and the gikbn1 argument, so these values and the db object must
' be ready before the call. The reader stays open while the updates run and is disposed only in
' the Finally block.
Option Explicit On
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.Common

Partial Public Class ClsKousin

    '**********************************************************************
    '処 理 名：更新処理①
    '関 数 名：J060112更22
    '**********************************************************************
    Public Function J060112更22(ByVal gikbn1 As Integer) As Boolean
        ' The reader stays Nothing if ExecuteSql2 throws before returning, which is why the
        ' Finally block tests it before disposing.
        Dim r As OdbcDataReader = Nothing
        ' The same variable holds the SELECT first, and then on each loop pass a new UPDATE that
        ' starts again from "UPDATE JISY07011 SET ". So no text from an earlier record carries
        ' over.
        Dim strSql As String

        ' Stays False only until the end of the Try. Any failure is rethrown, so callers see True
        ' or an exception, never False.
        J060112更22 = False
        ' Every column gets a tb1_ alias, and the loop looks values up by these alias names, such
        ' as r("tb1_PKSEQ"). Renaming an alias here therefore means changing the matching lookup
        ' too. The WHERE clause added next compares NENDO as quoted text and TCD and HCD as bare
        ' numbers. If 保険者マスタ has no row for a record, the subquery yields NULL, which is not equal
        ' to 1, so that record is left out.
        strSql = _
            "select " & _
            " tb1.PKSEQ as tb1_PKSEQ" & _
            ",tb1.NENDO as tb1_NENDO" & _
            ",tb1.TUKI as tb1_TUKI" & _
            ",tb1.TCD as tb1_TCD" & _
            ",tb1.HCD as tb1_HCD" & _
            ",tb1.DIV as tb1_DIV" & _
            ",tb1.CHKKEY as tb1_CHKKEY" & _
            ",tb1.J200101 as tb1_J200101" & _
            ",tb1.J200102 as tb1_J200102" & _
            ",tb1.J200103 as tb1_J200103" & _
            ",tb1.J200104 as tb1_J200104" & _
            ",tb1.J200105 as tb1_J200105" & _
            ",tb1.J200106 as tb1_J200106" & _
            ",tb1.J200107 as tb1_J200107" & _
            ",tb1.J200108 as tb1_J200108" & _
            ",tb1.J200109 as tb1_J200109" & _
            ",tb1.J200201 as tb1_J200201" & _
            ",tb1.J200202 as tb1_J200202" & _
            ",tb1.J200203 as tb1_J200203" & _
            ",tb1.J200204 as tb1_J200204" & _
            ",tb1.J200205 as tb1_J200205" & _
            ",tb1.J200206 as tb1_J200206" & _
            ",tb1.J200207 as tb1_J200207" & _
            ",tb1.J200208 as tb1_J200208" & _
            ",tb1.J200209 as tb1_J200209" & _
            ",tb1.J200301 as tb1_J200301" & _
            ",tb1.J200302 as tb1_J200302" & _
            ",tb1.J200303 as tb1_J200303" & _
            ",tb1.J200304 as tb1_J200304" & _
            ",tb1.J200305 as tb1_J200305" & _
            ",tb1.J200306 as tb1_J200306" & _
            ",tb1.J200307 as tb1_J200307" & _
            ",tb1.J200308 as tb1_J200308" & _
            ",tb1.J200309 as tb1_J200309" & _
            ",tb1.J200401 as tb1_J200401" & _
            ",tb1.J200402 as tb1_J200402" & _
            ",tb1.J200403 as tb1_J200403" & _
            ",tb1.J200404 as tb1_J200404" & _
            ",tb1.J200405 as tb1_J200405" & _
            ",tb1.J200406 as tb1_J200406" & _
            ",tb1.J200407 as tb1_J200407" & _
            ",tb1.J200408 as tb1_J200408" & _
            ",tb1.J200409 as tb1_J200409" & _
            ",tb1.J204001 as tb1_J204001" & _
            ",tb1.J204002 as tb1_J204002" & _
            ",tb1.J204003 as tb1_J204003" & _
            ",tb1.J204004 as tb1_J204004" & _
            ",tb1.J204005 as tb1_J204005" & _
            ",tb1.J204006 as tb1_J204006" & _
            ",tb1.J204007 as tb1_J204007" & _
            ",tb1.J204008 as tb1_J204008" & _
            ",tb1.J204009 as tb1_J204009" & _
            ",tb1.J204101 as tb1_J204101" & _
            ",tb1.J204102 as tb1_J204102" & _
            ",tb1.J204103 as tb1_J204103" & _
            ",tb1.J204104 as tb1_J204104" & _
            ",tb1.J204105 as tb1_J204105" & _
            ",tb1.J204106 as tb1_J204106" & _
            ",tb1.J204107 as tb1_J204107" & _
            ",tb1.J204108 as tb1_J204108" & _
            ",tb1.J204109 as tb1_J204109" & _
            ",tb1.J204401 as tb1_J204401" & _
            ",tb1.J204402 as tb1_J204402" & _
            ",tb1.J204403 as tb1_J204403" & _
            ",tb1.J204404 as tb1_J204404" & _
            ",tb1.J204405 as tb1_J204405" & _
            ",tb1.J204406 as tb1_J204406" & _
            ",tb1.J204407 as tb1_J204407" & _
            ",tb1.J204408 as tb1_J204408" & _
            ",tb1.J204409 as tb1_J204409" & _
            ",tb1.J204501 as tb1_J204501" & _
            ",tb1.J204502 as tb1_J204502" & _
            ",tb1.J204503 as tb1_J204503" & _
            ",tb1.J204504 as tb1_J204504" & _
            ",tb1.J204505 as tb1_J204505" & _
            ",tb1.J204506 as tb1_J204506" & _
            ",tb1.J204507 as tb1_J204507" & _
            ",tb1.J204508 as tb1_J204508" & _
            ",tb1.J204509 as tb1_J204509" & _
            ",tb1.J234101 as tb1_J234101" & _
            ",tb1.J234102 as tb1_J234102" & _
            ",tb1.J234103 as tb1_J234103" & _
            ",tb1.J234104 as tb1_J234104" & _
            ",tb1.J234105 as tb1_J234105" & _
            ",tb1.J234106 as tb1_J234106" & _
            ",tb1.J234107 as tb1_J234107" & _
            ",tb1.J234108 as tb1_J234108" & _
            ",tb1.J234109 as tb1_J234109" & _
            ",tb1.J234501 as tb1_J234501" & _
            ",tb1.J234502 as tb1_J234502" & _
            ",tb1.J234503 as tb1_J234503" & _
            ",tb1.J234504 as tb1_J234504" & _
            ",tb1.J234505 as tb1_J234505" & _
            ",tb1.J234506 as tb1_J234506" & _
            ",tb1.J234507 as tb1_J234507" & _
            ",tb1.J234508 as tb1_J234508" & _
            ",tb1.J234509 as tb1_J234509" & _
            ",tb1.J264101 as tb1_J264101" & _
            ",tb1.J264102 as tb1_J264102" & _
            ",tb1.J264103 as tb1_J264103" & _
            ",tb1.J264104 as tb1_J264104" & _
            ",tb1.J264105 as tb1_J264105" & _
            ",tb1.J264106 as tb1_J264106" & _
            ",tb1.J264107 as tb1_J264107" & _
            ",tb1.J264108 as tb1_J264108" & _
            ",tb1.J264109 as tb1_J264109" & _
            ",tb1.J264501 as tb1_J264501" & _
            ",tb1.J264502 as tb1_J264502" & _
            ",tb1.J264503 as tb1_J264503" & _
            ",tb1.J264504 as tb1_J264504" & _
            ",tb1.J264505 as tb1_J264505" & _
            ",tb1.J264506 as tb1_J264506" & _
            ",tb1.J264507 as tb1_J264507" & _
            ",tb1.J264508 as tb1_J264508" & _
            ",tb1.J264509 as tb1_J264509" & _
            " from JISY07011 as tb1"

        ' gikbn1 chooses the provider set. Example: gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 123 give (HCD =
        ' 123 and 0 = 0) or (... and 0 = 1), so only provider 123 qualifies. With gikbn1 = 1 the
        ' first branch is always false, and every HCD whose 保険者マスタ row has SEL = 1 qualifies. Any
        ' other gikbn1 value matches nothing.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1" & "))" & "  and " & " tb1.DIV = " & "06 "

        ' An exception from the query, from reading a record or from any single UPDATE leaves the
        ' loop at once and goes to the Catch, so records after the failing one receive no UPDATE
        ' from this call.
        Try
            ' This one reader serves both the HasRows test and the Read loop that follows.
            r = db.ExecuteSql2(strSql)

            ' No matching rows is not an error. Nothing is changed and the function still returns
            ' True.
            If r.HasRows Then
                ' Read moves to the next record and returns False once the last one has been
                ' passed. For example, three matching records give three passes and three UPDATE
                ' statements.
                Do Until r.Read = False
                    ' One UPDATE is built and sent per record read, keyed by that record's PKSEQ.
                    strSql = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so they keep
                    ' their values. TUKI is not in the SET list and is also left as it was.
                    strSql = strSql & " NENDO = " & " '" & r("tb1_NENDO") & "'"
                    ' TCD, HCD and DIV go in without quotes, as numbers, while NENDO and CHKKEY
                    ' are quoted as text.
                    strSql = strSql & ",TCD =  " & r("tb1_TCD")
                    ' Like TCD, this value is pasted into the SQL exactly as the reader returned
                    ' it.
                    strSql = strSql & ",HCD =  " & r("tb1_HCD")
                    ' DIV is written back unchanged. The SELECT only returns rows whose DIV equals
                    ' 06, so in practice this puts back the same value.
                    strSql = strSql & ",DIV =  " & r("tb1_DIV")
                    ' The CHKKEY value goes between single quotes, so the text read from the
                    ' record becomes a string literal in the UPDATE.
                    strSql = strSql & ",CHKKEY = " & " '" & r("tb1_CHKKEY") & "'"

                    ' Text answers J200101 through J204009 are set to the empty string, not to
                    ' NULL.
                    strSql = strSql & ",J200101 = " & " ''"
                    strSql = strSql & ",J200102 = " & " ''"
                    strSql = strSql & ",J200103 = " & " ''"
                    strSql = strSql & ",J200104 = " & " ''"
                    strSql = strSql & ",J200105 = " & " ''"
                    strSql = strSql & ",J200106 = " & " ''"
                    strSql = strSql & ",J200107 = " & " ''"
                    strSql = strSql & ",J200108 = " & " ''"
                    strSql = strSql & ",J200109 = " & " ''"

                    ' The SET list goes through the same groups of nine columns, suffixes 01 to
                    ' 09, in the same group order as the SELECT. Only the key columns and PKSEQ
                    ' use values read from the record.
                    strSql = strSql & ",J200201 = " & " ''"
                    strSql = strSql & ",J200202 = " & " ''"
                    strSql = strSql & ",J200203 = " & " ''"
                    strSql = strSql & ",J200204 = " & " ''"
                    strSql = strSql & ",J200205 = " & " ''"
                    strSql = strSql & ",J200206 = " & " ''"
                    strSql = strSql & ",J200207 = " & " ''"
                    strSql = strSql & ",J200208 = " & " ''"
                    strSql = strSql & ",J200209 = " & " ''"

                    strSql = strSql & ",J200301 = " & " ''"
                    strSql = strSql & ",J200302 = " & " ''"
                    strSql = strSql & ",J200303 = " & " ''"
                    strSql = strSql & ",J200304 = " & " ''"
                    strSql = strSql & ",J200305 = " & " ''"
                    strSql = strSql & ",J200306 = " & " ''"
                    strSql = strSql & ",J200307 = " & " ''"
                    strSql = strSql & ",J200308 = " & " ''"
                    strSql = strSql & ",J200309 = " & " ''"

                    strSql = strSql & ",J200401 = " & " ''"
                    strSql = strSql & ",J200402 = " & " ''"
                    strSql = strSql & ",J200403 = " & " ''"
                    strSql = strSql & ",J200404 = " & " ''"
                    strSql = strSql & ",J200405 = " & " ''"
                    strSql = strSql & ",J200406 = " & " ''"
                    strSql = strSql & ",J200407 = " & " ''"
                    strSql = strSql & ",J200408 = " & " ''"
                    strSql = strSql & ",J200409 = " & " ''"

                    ' The J2040 group is the last one written as an empty string. The J2041 group
                    ' just below starts the columns written as 0.
                    strSql = strSql & ",J204001 = " & " ''"
                    strSql = strSql & ",J204002 = " & " ''"
                    strSql = strSql & ",J204003 = " & " ''"
                    strSql = strSql & ",J204004 = " & " ''"
                    strSql = strSql & ",J204005 = " & " ''"
                    strSql = strSql & ",J204006 = " & " ''"
                    strSql = strSql & ",J204007 = " & " ''"
                    strSql = strSql & ",J204008 = " & " ''"
                    strSql = strSql & ",J204009 = " & " ''"

                    ' From here on the numeric answers, J204101 through J264509, are set to 0.
                    strSql = strSql & ",J204101 =  " & 0
                    ' The Integer 0 is turned into the text 0 and appended without quotes, so
                    ' these columns get a numeric literal and not a string.
                    strSql = strSql & ",J204102 =  " & 0
                    strSql = strSql & ",J204103 =  " & 0
                    strSql = strSql & ",J204104 =  " & 0
                    strSql = strSql & ",J204105 =  " & 0
                    strSql = strSql & ",J204106 =  " & 0
                    strSql = strSql & ",J204107 =  " & 0
                    strSql = strSql & ",J204108 =  " & 0
                    strSql = strSql & ",J204109 =  " & 0

                    ' The J2044 and J2045 groups follow the same nine-column pattern and are also
                    ' set to 0.
                    strSql = strSql & ",J204401 =  " & 0
                    strSql = strSql & ",J204402 =  " & 0
                    strSql = strSql & ",J204403 =  " & 0
                    strSql = strSql & ",J204404 =  " & 0
                    strSql = strSql & ",J204405 =  " & 0
                    strSql = strSql & ",J204406 =  " & 0
                    strSql = strSql & ",J204407 =  " & 0
                    strSql = strSql & ",J204408 =  " & 0
                    strSql = strSql & ",J204409 =  " & 0

                    strSql = strSql & ",J204501 =  " & 0
                    strSql = strSql & ",J204502 =  " & 0
                    strSql = strSql & ",J204503 =  " & 0
                    strSql = strSql & ",J204504 =  " & 0
                    strSql = strSql & ",J204505 =  " & 0
                    strSql = strSql & ",J204506 =  " & 0
                    strSql = strSql & ",J204507 =  " & 0
                    strSql = strSql & ",J204508 =  " & 0
                    strSql = strSql & ",J204509 =  " & 0

                    ' The J234 groups repeat the 41 and 45 column patterns of the J204 numeric
                    ' groups, and each column is likewise set to 0.
                    strSql = strSql & ",J234101 =  " & 0
                    strSql = strSql & ",J234102 =  " & 0
                    strSql = strSql & ",J234103 =  " & 0
                    strSql = strSql & ",J234104 =  " & 0
                    strSql = strSql & ",J234105 =  " & 0
                    strSql = strSql & ",J234106 =  " & 0
                    strSql = strSql & ",J234107 =  " & 0
                    strSql = strSql & ",J234108 =  " & 0
                    strSql = strSql & ",J234109 =  " & 0

                    strSql = strSql & ",J234501 =  " & 0
                    strSql = strSql & ",J234502 =  " & 0
                    strSql = strSql & ",J234503 =  " & 0
                    strSql = strSql & ",J234504 =  " & 0
                    strSql = strSql & ",J234505 =  " & 0
                    strSql = strSql & ",J234506 =  " & 0
                    strSql = strSql & ",J234507 =  " & 0
                    strSql = strSql & ",J234508 =  " & 0
                    strSql = strSql & ",J234509 =  " & 0

                    ' The J264 groups close the SET list with the same two nine-column patterns.
                    strSql = strSql & ",J264101 =  " & 0
                    strSql = strSql & ",J264102 =  " & 0
                    strSql = strSql & ",J264103 =  " & 0
                    strSql = strSql & ",J264104 =  " & 0
                    strSql = strSql & ",J264105 =  " & 0
                    strSql = strSql & ",J264106 =  " & 0
                    strSql = strSql & ",J264107 =  " & 0
                    strSql = strSql & ",J264108 =  " & 0
                    strSql = strSql & ",J264109 =  " & 0

                    strSql = strSql & ",J264501 =  " & 0
                    strSql = strSql & ",J264502 =  " & 0
                    strSql = strSql & ",J264503 =  " & 0
                    strSql = strSql & ",J264504 =  " & 0
                    strSql = strSql & ",J264505 =  " & 0
                    strSql = strSql & ",J264506 =  " & 0
                    strSql = strSql & ",J264507 =  " & 0
                    strSql = strSql & ",J264508 =  " & 0
                    ' This last assignment has no comma after it, because the WHERE clause is
                    ' appended right after it to finish the statement.
                    strSql = strSql & ",J264509 =  " & 0
                    ' PKSEQ alone picks the row, which is the record the reader just returned.
                    strSql = strSql & " where PKSEQ = " & r("tb1_PKSEQ") & ";"

                    ' This call happens once per record, inside the loop, while the reader opened
                    ' at the start is still positioned on that record.
                    db.ExecuteSql(strSql)
                Loop
            End If
            ' The result becomes True only after the loop has finished. That covers both the case
            ' where every record was updated and the case where no record matched.
            J060112更22 = True
        Catch ex As Exception
            ' Prefixes the function name so the caller can tell which update step failed, and
            ' keeps the original exception as InnerException.
            Throw New Exception("J060112更22 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when the Catch
            ' has rethrown.
            If r IsNot Nothing Then r.Dispose()
        End Try

    End Function

End Class
