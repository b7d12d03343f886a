' Clears the detail figures of selected JISY07011 records with DIV 03 for the year and prefecture
' held in the class's shared fields. One SELECT gathers the target rows. For each row, an UPDATE
' keyed by PKSEQ writes back the row's own key values and resets every J-column: the J2001–J2004
' and J2040 groups become empty strings, and the J2041, J2044, J2045, J2341, J2345, J2641 and
' J2645 groups become zero. The gikbn1 argument chooses between one insurer and every insurer
' flagged in 保険者マスタ. All database work goes through the class's db object, and failures come back
' as exceptions tagged with the method name.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "柔整請求府県別一覧表更新"
    ''' <summary>
    ''' 柔整請求府県別一覧表更新
    ''' </summary>
    Public Function J060111更22(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it. If ExecuteSql2 throws
        ' before assigning it, it is still Nothing, and the check there skips the disposal.
        Dim dr As OdbcDataReader = Nothing
        ' sSql is built once and selects the rows. sSql2 is rebuilt from scratch for every row the
        ' reader returns.
        Dim sSql As String = ""
        Dim sSql2 As String = ""
        ' Becomes True only after the loop finishes, and errors are rethrown rather than returned.
        ' A caller therefore gets True from every normal return, including when no row matches.
        Dim Ret As Boolean = False

        ' Each column is aliased with a tb1_ prefix, and the loop reads fields by these aliases.
        ' Renaming an alias here means changing the matching dr(...) lookup below.
        sSql = "select "
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J200101 as tb1_J200101"
        sSql += ",tb1.J200102 as tb1_J200102"
        sSql += ",tb1.J200103 as tb1_J200103"
        sSql += ",tb1.J200104 as tb1_J200104"
        sSql += ",tb1.J200105 as tb1_J200105"
        sSql += ",tb1.J200106 as tb1_J200106"
        sSql += ",tb1.J200107 as tb1_J200107"
        sSql += ",tb1.J200108 as tb1_J200108"
        sSql += ",tb1.J200109 as tb1_J200109"
        sSql += ",tb1.J200201 as tb1_J200201"
        sSql += ",tb1.J200202 as tb1_J200202"
        sSql += ",tb1.J200203 as tb1_J200203"
        sSql += ",tb1.J200204 as tb1_J200204"
        sSql += ",tb1.J200205 as tb1_J200205"
        sSql += ",tb1.J200206 as tb1_J200206"
        sSql += ",tb1.J200207 as tb1_J200207"
        sSql += ",tb1.J200208 as tb1_J200208"
        sSql += ",tb1.J200209 as tb1_J200209"
        sSql += ",tb1.J200301 as tb1_J200301"
        sSql += ",tb1.J200302 as tb1_J200302"
        sSql += ",tb1.J200303 as tb1_J200303"
        sSql += ",tb1.J200304 as tb1_J200304"
        sSql += ",tb1.J200305 as tb1_J200305"
        sSql += ",tb1.J200306 as tb1_J200306"
        sSql += ",tb1.J200307 as tb1_J200307"
        sSql += ",tb1.J200308 as tb1_J200308"
        sSql += ",tb1.J200309 as tb1_J200309"
        sSql += ",tb1.J200401 as tb1_J200401"
        sSql += ",tb1.J200402 as tb1_J200402"
        sSql += ",tb1.J200403 as tb1_J200403"
        sSql += ",tb1.J200404 as tb1_J200404"
        sSql += ",tb1.J200405 as tb1_J200405"
        sSql += ",tb1.J200406 as tb1_J200406"
        sSql += ",tb1.J200407 as tb1_J200407"
        sSql += ",tb1.J200408 as tb1_J200408"
        sSql += ",tb1.J200409 as tb1_J200409"
        sSql += ",tb1.J204001 as tb1_J204001"
        sSql += ",tb1.J204002 as tb1_J204002"
        sSql += ",tb1.J204003 as tb1_J204003"
        sSql += ",tb1.J204004 as tb1_J204004"
        sSql += ",tb1.J204005 as tb1_J204005"
        sSql += ",tb1.J204006 as tb1_J204006"
        sSql += ",tb1.J204007 as tb1_J204007"
        sSql += ",tb1.J204008 as tb1_J204008"
        sSql += ",tb1.J204009 as tb1_J204009"
        sSql += ",tb1.J204101 as tb1_J204101"
        sSql += ",tb1.J204102 as tb1_J204102"
        sSql += ",tb1.J204103 as tb1_J204103"
        sSql += ",tb1.J204104 as tb1_J204104"
        sSql += ",tb1.J204105 as tb1_J204105"
        sSql += ",tb1.J204106 as tb1_J204106"
        sSql += ",tb1.J204107 as tb1_J204107"
        sSql += ",tb1.J204108 as tb1_J204108"
        sSql += ",tb1.J204109 as tb1_J204109"
        sSql += ",tb1.J204401 as tb1_J204401"
        sSql += ",tb1.J204402 as tb1_J204402"
        sSql += ",tb1.J204403 as tb1_J204403"
        sSql += ",tb1.J204404 as tb1_J204404"
        sSql += ",tb1.J204405 as tb1_J204405"
        sSql += ",tb1.J204406 as tb1_J204406"
        sSql += ",tb1.J204407 as tb1_J204407"
        sSql += ",tb1.J204408 as tb1_J204408"
        sSql += ",tb1.J204409 as tb1_J204409"
        sSql += ",tb1.J204501 as tb1_J204501"
        sSql += ",tb1.J204502 as tb1_J204502"
        sSql += ",tb1.J204503 as tb1_J204503"
        sSql += ",tb1.J204504 as tb1_J204504"
        sSql += ",tb1.J204505 as tb1_J204505"
        sSql += ",tb1.J204506 as tb1_J204506"
        sSql += ",tb1.J204507 as tb1_J204507"
        sSql += ",tb1.J204508 as tb1_J204508"
        sSql += ",tb1.J204509 as tb1_J204509"
        sSql += ",tb1.J234101 as tb1_J234101"
        sSql += ",tb1.J234102 as tb1_J234102"
        sSql += ",tb1.J234103 as tb1_J234103"
        sSql += ",tb1.J234104 as tb1_J234104"
        sSql += ",tb1.J234105 as tb1_J234105"
        sSql += ",tb1.J234106 as tb1_J234106"
        sSql += ",tb1.J234107 as tb1_J234107"
        sSql += ",tb1.J234108 as tb1_J234108"
        sSql += ",tb1.J234109 as tb1_J234109"
        sSql += ",tb1.J234501 as tb1_J234501"
        sSql += ",tb1.J234502 as tb1_J234502"
        sSql += ",tb1.J234503 as tb1_J234503"
        sSql += ",tb1.J234504 as tb1_J234504"
        sSql += ",tb1.J234505 as tb1_J234505"
        sSql += ",tb1.J234506 as tb1_J234506"
        sSql += ",tb1.J234507 as tb1_J234507"
        sSql += ",tb1.J234508 as tb1_J234508"
        sSql += ",tb1.J234509 as tb1_J234509"
        sSql += ",tb1.J264101 as tb1_J264101"
        sSql += ",tb1.J264102 as tb1_J264102"
        sSql += ",tb1.J264103 as tb1_J264103"
        sSql += ",tb1.J264104 as tb1_J264104"
        sSql += ",tb1.J264105 as tb1_J264105"
        sSql += ",tb1.J264106 as tb1_J264106"
        sSql += ",tb1.J264107 as tb1_J264107"
        sSql += ",tb1.J264108 as tb1_J264108"
        sSql += ",tb1.J264109 as tb1_J264109"
        sSql += ",tb1.J264501 as tb1_J264501"
        sSql += ",tb1.J264502 as tb1_J264502"
        sSql += ",tb1.J264503 as tb1_J264503"
        sSql += ",tb1.J264504 as tb1_J264504"
        sSql += ",tb1.J264505 as tb1_J264505"
        sSql += ",tb1.J264506 as tb1_J264506"
        sSql += ",tb1.J264507 as tb1_J264507"
        sSql += ",tb1.J264508 as tb1_J264508"
        sSql += ",tb1.J264509 as tb1_J264509"
        ' The year is compared as a quoted string, while the prefecture and insurer numbers are
        ' inserted unquoted. Those two values are therefore expected to form valid numeric
        ' literals.
        sSql += " from JISY07011 as tb1"
        ' The gikbn1 value is written into the SQL as a literal comparison, which switches off one
        ' branch. With gikbn1 = 0 the text reads "0 = 0" and "0= 1", so only the row whose HCD
        ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1 it reads "1 = 0" and "1= 1", so any HCD
        ' qualifies when its 保険者マスタ entry for the same TCD has SEL = 1. If that entry is absent,
        ' the subquery yields NULL and the row is left out. Any other gikbn1 makes both branches
        ' false, so nothing is selected and the method still returns True.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString & "= 1))" & "  and " & " tb1.DIV = 03 "

        ' SQL文の実行
        Try
            ' The reader stays open for the whole loop, and each row's update is issued while
            ' later rows are still being read.
            dr = db.ExecuteSql2(sSql)

            ' When no row matches, the loop is skipped entirely and the method goes straight to
            ' reporting success.
            If dr.HasRows = True Then
                While dr.Read()
                    ' NENDO, TCD, HCD and DIV are reassigned their current values, so an updated
                    ' row still satisfies the selection filter. The effective change is the reset
                    ' of the J-columns.
                    sSql2 = "UPDATE JISY07011 SET "
                    ' Text values are wrapped in single quotes with any embedded quote doubled, so
                    ' they stay inside the literal. For example, a CHKKEY of A'B is written as
                    ' 'A''B'.
                    sSql2 += " NENDO =  " & "'" & Replace(dr("tb1_NENDO").ToString(), "'", "''") & "'"
                    ' TCD, HCD and DIV are appended unquoted, in the form the reader's value takes
                    ' when converted to text.
                    sSql2 += ",TCD =  " & dr("tb1_TCD")
                    sSql2 += ",HCD =  " & dr("tb1_HCD")
                    sSql2 += ",DIV =  " & dr("tb1_DIV")
                    sSql2 += ",CHKKEY =  " & "'" & Replace(dr("tb1_CHKKEY").ToString(), "'", "''") & "'"
                    ' The J2001, J2002, J2003 and J2004 groups and the J2040 group, nine columns
                    ' each, are set to an empty string rather than zero. Moving a column between
                    ' this block and the numeric block below means switching its literal as well.
                    sSql2 += ",J200101 =  " & "''"
                    sSql2 += ",J200102 =  " & "''"
                    sSql2 += ",J200103 =  " & "''"
                    sSql2 += ",J200104 =  " & "''"
                    sSql2 += ",J200105 =  " & "''"
                    sSql2 += ",J200106 =  " & "''"
                    sSql2 += ",J200107 =  " & "''"
                    sSql2 += ",J200108 =  " & "''"
                    sSql2 += ",J200109 =  " & "''"
                    sSql2 += ",J200201 =  " & "''"
                    sSql2 += ",J200202 =  " & "''"
                    sSql2 += ",J200203 =  " & "''"
                    sSql2 += ",J200204 =  " & "''"
                    sSql2 += ",J200205 =  " & "''"
                    sSql2 += ",J200206 =  " & "''"
                    sSql2 += ",J200207 =  " & "''"
                    sSql2 += ",J200208 =  " & "''"
                    sSql2 += ",J200209 =  " & "''"
                    sSql2 += ",J200301 =  " & "''"
                    sSql2 += ",J200302 =  " & "''"
                    sSql2 += ",J200303 =  " & "''"
                    sSql2 += ",J200304 =  " & "''"
                    sSql2 += ",J200305 =  " & "''"
                    sSql2 += ",J200306 =  " & "''"
                    sSql2 += ",J200307 =  " & "''"
                    sSql2 += ",J200308 =  " & "''"
                    sSql2 += ",J200309 =  " & "''"
                    sSql2 += ",J200401 =  " & "''"
                    sSql2 += ",J200402 =  " & "''"
                    sSql2 += ",J200403 =  " & "''"
                    sSql2 += ",J200404 =  " & "''"
                    sSql2 += ",J200405 =  " & "''"
                    sSql2 += ",J200406 =  " & "''"
                    sSql2 += ",J200407 =  " & "''"
                    sSql2 += ",J200408 =  " & "''"
                    sSql2 += ",J200409 =  " & "''"
                    sSql2 += ",J204001 =  " & "''"
                    sSql2 += ",J204002 =  " & "''"
                    sSql2 += ",J204003 =  " & "''"
                    sSql2 += ",J204004 =  " & "''"
                    sSql2 += ",J204005 =  " & "''"
                    sSql2 += ",J204006 =  " & "''"
                    sSql2 += ",J204007 =  " & "''"
                    sSql2 += ",J204008 =  " & "''"
                    sSql2 += ",J204009 =  " & "''"
                    ' From here on, each group is set to the number 0. The & operator turns the
                    ' integer into the text "0" inside the statement.
                    sSql2 += ",J204101 =  " & 0
                    sSql2 += ",J204102 =  " & 0
                    sSql2 += ",J204103 =  " & 0
                    sSql2 += ",J204104 =  " & 0
                    sSql2 += ",J204105 =  " & 0
                    sSql2 += ",J204106 =  " & 0
                    sSql2 += ",J204107 =  " & 0
                    sSql2 += ",J204108 =  " & 0
                    sSql2 += ",J204109 =  " & 0
                    sSql2 += ",J204401 =  " & 0
                    sSql2 += ",J204402 =  " & 0
                    sSql2 += ",J204403 =  " & 0
                    sSql2 += ",J204404 =  " & 0
                    sSql2 += ",J204405 =  " & 0
                    sSql2 += ",J204406 =  " & 0
                    sSql2 += ",J204407 =  " & 0
                    sSql2 += ",J204408 =  " & 0
                    sSql2 += ",J204409 =  " & 0
                    sSql2 += ",J204501 =  " & 0
                    sSql2 += ",J204502 =  " & 0
                    sSql2 += ",J204503 =  " & 0
                    sSql2 += ",J204504 =  " & 0
                    sSql2 += ",J204505 =  " & 0
                    sSql2 += ",J204506 =  " & 0
                    sSql2 += ",J204507 =  " & 0
                    sSql2 += ",J204508 =  " & 0
                    sSql2 += ",J204509 =  " & 0
                    ' The J2341 and J2345 groups are reset the same way as the J204 groups above.
                    sSql2 += ",J234101 =  " & 0
                    sSql2 += ",J234102 =  " & 0
                    sSql2 += ",J234103 =  " & 0
                    sSql2 += ",J234104 =  " & 0
                    sSql2 += ",J234105 =  " & 0
                    sSql2 += ",J234106 =  " & 0
                    sSql2 += ",J234107 =  " & 0
                    sSql2 += ",J234108 =  " & 0
                    sSql2 += ",J234109 =  " & 0
                    sSql2 += ",J234501 =  " & 0
                    sSql2 += ",J234502 =  " & 0
                    sSql2 += ",J234503 =  " & 0
                    sSql2 += ",J234504 =  " & 0
                    sSql2 += ",J234505 =  " & 0
                    sSql2 += ",J234506 =  " & 0
                    sSql2 += ",J234507 =  " & 0
                    sSql2 += ",J234508 =  " & 0
                    sSql2 += ",J234509 =  " & 0
                    ' The J2641 and J2645 groups close the list. A column added to the SELECT
                    ' would also need a line here to be reset.
                    sSql2 += ",J264101 =  " & 0
                    sSql2 += ",J264102 =  " & 0
                    sSql2 += ",J264103 =  " & 0
                    sSql2 += ",J264104 =  " & 0
                    sSql2 += ",J264105 =  " & 0
                    sSql2 += ",J264106 =  " & 0
                    sSql2 += ",J264107 =  " & 0
                    sSql2 += ",J264108 =  " & 0
                    sSql2 += ",J264109 =  " & 0
                    sSql2 += ",J264501 =  " & 0
                    sSql2 += ",J264502 =  " & 0
                    sSql2 += ",J264503 =  " & 0
                    sSql2 += ",J264504 =  " & 0
                    sSql2 += ",J264505 =  " & 0
                    sSql2 += ",J264506 =  " & 0
                    sSql2 += ",J264507 =  " & 0
                    sSql2 += ",J264508 =  " & 0
                    sSql2 += ",J264509 =  " & 0
                    ' The PKSEQ read from the same row pins the update to exactly that record. The
                    ' trailing semicolon ends the statement.
                    sSql2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each row is written by its own statement. If one row fails, the loop stops,
                    ' and this method does not revert the rows already updated before it.
                    db.ExecuteSql(sSql2)
                End While
            End If

            ' Reached only after every selected row has been updated without an exception.
            Ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can tell which update routine failed and why.
            Throw New Exception("J060111更22 " & ex.Message, ex)
        Finally
            ' Runs on both the success and failure paths, so the reader is closed even when an
            ' update throws midway through the loop.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return Ret

    End Function
#End Region

End Class
