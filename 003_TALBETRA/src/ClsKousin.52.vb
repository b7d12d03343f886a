' Resets the statistics figures of JISY07011 for the year, prefecture and insurer held in class
' fields. One SELECT gathers the matching rows. Then one UPDATE per row is built and run through
' db, keyed on PKSEQ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and db must be set before the call,
' because the method reads them but takes no arguments for them. Any error is rethrown with the
' method name in front of the message, so callers tell success from failure by whether an
' exception arrives.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin
    '----- 2016/02/05

    ''' <summary>
    ''' Blanks the DIV 12 rows of JISY07011 for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, for one insurer or for the
    ''' insurers flagged in 保険者マスタ, as chosen by gikbn1.
    ''' </summary>
    Public Function J060114更22(ByVal gikbn1 As Integer) As Boolean
        ' The reader starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever
        ' returned one, for example when the SELECT itself throws.
        Dim dR As Odbc.OdbcDataReader = Nothing
        ' flg starts False, and the only assignment that changes it is the last statement of the
        ' Try block.
        Dim flg As Boolean = False
        ' sql holds the SELECT text, which is built once. Each row's UPDATE is built in sql2
        ' instead, so the query text is never overwritten while its reader is open.
        Dim sql As String

        ' The UPDATE below keeps its own column list. A J column added here is not cleared unless
        ' it is added there too.
        sql = "select "
        ' The tb1_ aliases are the names the loop passes to dR(...), so renaming an alias here
        ' means changing the matching dR lookup too. The loop reads tb1_PKSEQ for the WHERE clause
        ' and tb1_NENDO, tb1_TCD, tb1_HCD, tb1_DIV and tb1_CHKKEY for the SET list.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO is compared and written back as quoted text in both statements, while TCD, HCD and
        ' DIV are placed unquoted as numbers.
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        ' TUKI is selected but does not appear in the UPDATE's SET list, so each updated row keeps
        ' its TUKI value unchanged.
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns fall into nine groups of nine, numbered 01 to 09. The UPDATE clears the
        ' same set in the same order, text groups first and numeric groups second.
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        ' J2040 is the last group that the UPDATE clears to empty text. From J2041 on, the groups
        ' are cleared to 0.
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        ' The J2341/J2345 and J2641/J2645 pairs follow the same pattern as J2041/J2045: nine
        ' columns each, all cleared to 0.
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234108 as tb1_J234108"
        sql = sql & ",tb1.J234109 as tb1_J234109"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J234508 as tb1_J234508"
        sql = sql & ",tb1.J234509 as tb1_J234509"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264108 as tb1_J264108"
        sql = sql & ",tb1.J264109 as tb1_J264109"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & ",tb1.J264508 as tb1_J264508"
        ' This is the last selected column. The FROM clause follows directly, with a leading space
        ' so the two fragments do not run together.
        sql = sql & ",tb1.J264509 as tb1_J264509"

        ' The alias tb1 is needed because the correlated subquery in the WHERE clause refers to
        ' tb1.TCD and tb1.HCD to find the master row for each candidate.
        sql = sql & " from JISY07011 as tb1"
        ' gikbn1 chooses the mode inside the SQL itself. With 0, only the row whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every HCD whose 保険者マスタ row has SEL = 1 matches. Any other
        ' value matches nothing. For example, gikbn1 = 0, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5
        ' give TCD = 13 and ((HCD = 5 and 0 = 0) or (... and 0= 1)) and DIV = 12, so the SEL
        ' branch is always false.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" & " " & _
                    " and " & " tb1.TCD = " & " " & _
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                      " and " & " ((tb1.HCD = " & " " & _
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & _
                            " and " & "  " & _
                            gikbn1.ToString() & _
                            " = 0)" & _
                            " " & "or" & " " & _
                            "( (select SEL from 保険者マスタ where " & _
                                " TCD = tb1.TCD" & _
                                " and " & _
                                " HCD" & _
                                " = tb1.HCD)" & _
                                "  " & "=" & " " & _
                                "1  " & "and" & _
                                "   " & gikbn1.ToString() & _
                              "= 1)" & _
                            ")" & _
                        " and " & " tb1.DIV" & _
                            " = 12 "

        'DIV 1.共同 2.歯科 3.訪問 11.請求書 12.統計資料
        Try
            ' The reader returned here is walked row by row, and each row's UPDATE is issued
            ' before the next Read. If ExecuteSql2 throws, dR stays Nothing and Finally skips the
            ' Dispose.
            dR = db.ExecuteSql2(sql)
            ' sql2 is declared once but reassigned at the top of each loop pass. No text carries
            ' over from one row's statement to the next.
            Dim sql2 As String
            ' With no matching rows, nothing is updated and the method still returns True.
            If dR.HasRows Then
                ' Read returns False after the last row, which ends the loop. With three matching
                ' rows, three UPDATE statements are executed.
                Do While dR.Read
                    ' Assigning instead of appending restarts the statement for this row. The
                    ' double space that follows SET is harmless to the SQL.
                    sql2 = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back from the row just read, not
                    ' from the fields, so the record keeps its keys and only the J columns change.
                    sql2 = sql2 & " NENDO =  '" & dR("tb1_NENDO") & "'"
                    ' TCD, HCD and DIV are concatenated without quotes, so the SQL receives them
                    ' as numeric literals in the same form the reader returned them.
                    sql2 = sql2 & ",TCD =  " & dR("tb1_TCD")
                    sql2 = sql2 & ",HCD =  " & dR("tb1_HCD")
                    sql2 = sql2 & ",DIV =  " & dR("tb1_DIV")
                    ' CHKKEY is the last key written back. Every J clause after it starts with a
                    ' comma to continue the same SET list.
                    sql2 = sql2 & ",CHKKEY =  '" & dR("tb1_CHKKEY") & "'"

                    ' The J2001 to J2004 and J2040 groups are cleared to empty text.
                    sql2 = sql2 & ",J200101 =  ''"
                    ' Every text column in these groups gets the same literal, two single quotes
                    ' with nothing between them, which is an empty string in SQL.
                    sql2 = sql2 & ",J200102 =  ''"
                    sql2 = sql2 & ",J200103 =  ''"
                    sql2 = sql2 & ",J200104 =  ''"
                    sql2 = sql2 & ",J200105 =  ''"
                    sql2 = sql2 & ",J200106 =  ''"
                    sql2 = sql2 & ",J200107 =  ''"
                    sql2 = sql2 & ",J200108 =  ''"
                    sql2 = sql2 & ",J200109 =  ''"
                    sql2 = sql2 & ",J200201 =  ''"
                    sql2 = sql2 & ",J200202 =  ''"
                    sql2 = sql2 & ",J200203 =  ''"
                    sql2 = sql2 & ",J200204 =  ''"
                    sql2 = sql2 & ",J200205 =  ''"
                    sql2 = sql2 & ",J200206 =  ''"
                    sql2 = sql2 & ",J200207 =  ''"
                    sql2 = sql2 & ",J200208 =  ''"
                    sql2 = sql2 & ",J200209 =  ''"
                    sql2 = sql2 & ",J200301 =  ''"
                    sql2 = sql2 & ",J200302 =  ''"
                    sql2 = sql2 & ",J200303 =  ''"
                    sql2 = sql2 & ",J200304 =  ''"
                    sql2 = sql2 & ",J200305 =  ''"
                    sql2 = sql2 & ",J200306 =  ''"
                    sql2 = sql2 & ",J200307 =  ''"
                    sql2 = sql2 & ",J200308 =  ''"
                    sql2 = sql2 & ",J200309 =  ''"
                    sql2 = sql2 & ",J200401 =  ''"
                    sql2 = sql2 & ",J200402 =  ''"
                    sql2 = sql2 & ",J200403 =  ''"
                    sql2 = sql2 & ",J200404 =  ''"
                    sql2 = sql2 & ",J200405 =  ''"
                    sql2 = sql2 & ",J200406 =  ''"
                    sql2 = sql2 & ",J200407 =  ''"
                    sql2 = sql2 & ",J200408 =  ''"
                    sql2 = sql2 & ",J200409 =  ''"
                    ' The J2040 group is reset with empty text like the J2001 to J2004 groups,
                    ' unlike the numeric J2041 group that follows.
                    sql2 = sql2 & ",J204001 =  ''"
                    sql2 = sql2 & ",J204002 =  ''"
                    sql2 = sql2 & ",J204003 =  ''"
                    sql2 = sql2 & ",J204004 =  ''"
                    sql2 = sql2 & ",J204005 =  ''"
                    sql2 = sql2 & ",J204006 =  ''"
                    sql2 = sql2 & ",J204007 =  ''"
                    sql2 = sql2 & ",J204008 =  ''"
                    ' This is the last text column. Changing a column between the text and numeric
                    ' lists changes whether it receives '' or 0.
                    sql2 = sql2 & ",J204009 =  ''"

                    ' The J2041, J2044, J2045, J2341, J2345, J2641 and J2645 groups are cleared to
                    ' 0, not to empty text.
                    sql2 = sql2 & ",J204101 =  " & 0
                    ' The & operator turns the integer 0 into the text "0", so this fragment
                    ' becomes ",J204102 =  0" with no quotes around the value.
                    sql2 = sql2 & ",J204102 =  " & 0
                    sql2 = sql2 & ",J204103 =  " & 0
                    sql2 = sql2 & ",J204104 =  " & 0
                    sql2 = sql2 & ",J204105 =  " & 0
                    sql2 = sql2 & ",J204106 =  " & 0
                    sql2 = sql2 & ",J204107 =  " & 0
                    sql2 = sql2 & ",J204108 =  " & 0
                    sql2 = sql2 & ",J204109 =  " & 0
                    ' The J2044 group is cleared to 0 in the same way as J2041, one clause per
                    ' column, numbered 01 to 09.
                    sql2 = sql2 & ",J204401 =  " & 0
                    sql2 = sql2 & ",J204402 =  " & 0
                    sql2 = sql2 & ",J204403 =  " & 0
                    sql2 = sql2 & ",J204404 =  " & 0
                    sql2 = sql2 & ",J204405 =  " & 0
                    sql2 = sql2 & ",J204406 =  " & 0
                    sql2 = sql2 & ",J204407 =  " & 0
                    sql2 = sql2 & ",J204408 =  " & 0
                    sql2 = sql2 & ",J204409 =  " & 0
                    ' The J2045 group is also cleared to 0. Together with J2041 and J2044, it
                    ' completes the numeric J204x groups.
                    sql2 = sql2 & ",J204501 =  " & 0
                    sql2 = sql2 & ",J204502 =  " & 0
                    sql2 = sql2 & ",J204503 =  " & 0
                    sql2 = sql2 & ",J204504 =  " & 0
                    sql2 = sql2 & ",J204505 =  " & 0
                    sql2 = sql2 & ",J204506 =  " & 0
                    sql2 = sql2 & ",J204507 =  " & 0
                    sql2 = sql2 & ",J204508 =  " & 0
                    sql2 = sql2 & ",J204509 =  " & 0
                    ' The J2341 and J2345 groups repeat the zero reset for the 234 series of
                    ' columns.
                    sql2 = sql2 & ",J234101 =  " & 0
                    sql2 = sql2 & ",J234102 =  " & 0
                    sql2 = sql2 & ",J234103 =  " & 0
                    sql2 = sql2 & ",J234104 =  " & 0
                    sql2 = sql2 & ",J234105 =  " & 0
                    sql2 = sql2 & ",J234106 =  " & 0
                    sql2 = sql2 & ",J234107 =  " & 0
                    sql2 = sql2 & ",J234108 =  " & 0
                    sql2 = sql2 & ",J234109 =  " & 0
                    sql2 = sql2 & ",J234501 =  " & 0
                    sql2 = sql2 & ",J234502 =  " & 0
                    sql2 = sql2 & ",J234503 =  " & 0
                    sql2 = sql2 & ",J234504 =  " & 0
                    sql2 = sql2 & ",J234505 =  " & 0
                    sql2 = sql2 & ",J234506 =  " & 0
                    sql2 = sql2 & ",J234507 =  " & 0
                    sql2 = sql2 & ",J234508 =  " & 0
                    sql2 = sql2 & ",J234509 =  " & 0
                    ' The J2641 and J2645 groups repeat the same reset for the 264 series.
                    sql2 = sql2 & ",J264101 =  " & 0
                    sql2 = sql2 & ",J264102 =  " & 0
                    sql2 = sql2 & ",J264103 =  " & 0
                    sql2 = sql2 & ",J264104 =  " & 0
                    sql2 = sql2 & ",J264105 =  " & 0
                    sql2 = sql2 & ",J264106 =  " & 0
                    sql2 = sql2 & ",J264107 =  " & 0
                    sql2 = sql2 & ",J264108 =  " & 0
                    sql2 = sql2 & ",J264109 =  " & 0
                    sql2 = sql2 & ",J264501 =  " & 0
                    sql2 = sql2 & ",J264502 =  " & 0
                    sql2 = sql2 & ",J264503 =  " & 0
                    sql2 = sql2 & ",J264504 =  " & 0
                    sql2 = sql2 & ",J264505 =  " & 0
                    sql2 = sql2 & ",J264506 =  " & 0
                    sql2 = sql2 & ",J264507 =  " & 0
                    sql2 = sql2 & ",J264508 =  " & 0
                    ' This is the last SET clause, and it has no trailing comma. The WHERE clause
                    ' is appended directly after it with a leading space.
                    sql2 = sql2 & ",J264509 =  " & 0

                    ' Each row gets its own UPDATE keyed on PKSEQ. This method opens no
                    ' transaction, so if one UPDATE throws, the rows before it stay cleared and
                    ' the rest are left as they were.
                    sql2 = sql2 & " where PKSEQ = " & dR("tb1_PKSEQ") & ";"
                    ' The UPDATE runs while the reader is still positioned on this row. For
                    ' example, tb1_PKSEQ = 42 produces a statement ending in "where PKSEQ = 42;",
                    ' which touches only that record.
                    db.ExecuteSql(sql2)

                Loop
            End If
            ' flg is set only after every row has been updated.
            flg = True
        Catch ex As Exception
            ' Throw で例外を返す
            Throw New Exception("J060114更22 " & ex.Message, ex)
        Finally
            ' dR.Close　を必ず実行
            If dR IsNot Nothing Then
                ' This runs on success and on failure, so the reader is released even when an
                ' UPDATE throws.
                dR.Dispose()
            End If
        End Try

        ' Whenever this returns, the value is True. Any failure is rethrown, so False never
        ' reaches a caller.
        Return flg
    End Function
End Class
