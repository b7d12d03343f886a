' Clears a fixed set of J2 columns in table JISY07011 for rows of one year and prefecture whose
' DIV is 10. The single function selects the matching rows, then, while reading them, sends one
' UPDATE per row keyed on PKSEQ. Each UPDATE writes the key columns back with the values just
' read, blanks five groups of text columns and sets seven groups of numeric columns to 0. Which
' rows match depends on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, read when the
' query text is built, and on the gikbn1 argument. The query goes through db.ExecuteSql2 and each
' update through db.ExecuteSql.
Option Explicit On

Partial Public Class ClsKousin

#Region "JISY07001―M01 保険者情報"
    '保険者情報
    '-------------------------------------------------------------------------------
    '　機能：更新処理(保険者情報)
    '　戻値：True-更新成功、False-更新失敗
    '-------------------------------------------------------------------------------
    Public Function J060113Z更22(gikbn1 As Integer) As Boolean

        ' dr is declared and set to Nothing outside the Try so that the Finally block can test it,
        ' even when ExecuteSql2 throws before anything is assigned.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The result stays False until every matched row has been updated.
        J060113Z更22 = False

        'SQL文の編集
        Dim strSQL As String
        ' Every selected column gets a tb1_ alias, and the loop reads values only by these
        ' aliases, so renaming an alias also means changing the matching dr("...") lookup.
        strSQL = "select "

        ' PKSEQ is the only value the where clause of each UPDATE uses to find its row.
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        ' CHKKEY is later written back between quotes as text, while TCD, HCD and DIV go back as
        ' bare numbers.
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J2 columns come in twelve groups of nine, suffixes 01 to 09. The UPDATE below lists
        ' the same groups in the same order.
        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"

        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"
        strSQL += ",tb1.J200208 as tb1_J200208"
        strSQL += ",tb1.J200209 as tb1_J200209"

        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"
        strSQL += ",tb1.J200308 as tb1_J200308"
        strSQL += ",tb1.J200309 as tb1_J200309"

        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"
        strSQL += ",tb1.J200408 as tb1_J200408"
        strSQL += ",tb1.J200409 as tb1_J200409"

        ' J2040xx is the last group that the UPDATE blanks as text. Every group listed after it is
        ' reset to 0.
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"

        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"

        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"

        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"

        strSQL += ",tb1.J234101 as tb1_J234101"
        strSQL += ",tb1.J234102 as tb1_J234102"
        strSQL += ",tb1.J234103 as tb1_J234103"
        strSQL += ",tb1.J234104 as tb1_J234104"
        strSQL += ",tb1.J234105 as tb1_J234105"
        strSQL += ",tb1.J234106 as tb1_J234106"
        strSQL += ",tb1.J234107 as tb1_J234107"
        strSQL += ",tb1.J234108 as tb1_J234108"
        strSQL += ",tb1.J234109 as tb1_J234109"

        strSQL += ",tb1.J234501 as tb1_J234501"
        strSQL += ",tb1.J234502 as tb1_J234502"
        strSQL += ",tb1.J234503 as tb1_J234503"
        strSQL += ",tb1.J234504 as tb1_J234504"
        strSQL += ",tb1.J234505 as tb1_J234505"
        strSQL += ",tb1.J234506 as tb1_J234506"
        strSQL += ",tb1.J234507 as tb1_J234507"
        strSQL += ",tb1.J234508 as tb1_J234508"
        strSQL += ",tb1.J234509 as tb1_J234509"

        strSQL += ",tb1.J264101 as tb1_J264101"
        strSQL += ",tb1.J264102 as tb1_J264102"
        strSQL += ",tb1.J264103 as tb1_J264103"
        strSQL += ",tb1.J264104 as tb1_J264104"
        strSQL += ",tb1.J264105 as tb1_J264105"
        strSQL += ",tb1.J264106 as tb1_J264106"
        strSQL += ",tb1.J264107 as tb1_J264107"
        strSQL += ",tb1.J264108 as tb1_J264108"
        strSQL += ",tb1.J264109 as tb1_J264109"

        strSQL += ",tb1.J264501 as tb1_J264501"
        strSQL += ",tb1.J264502 as tb1_J264502"
        strSQL += ",tb1.J264503 as tb1_J264503"
        strSQL += ",tb1.J264504 as tb1_J264504"
        strSQL += ",tb1.J264505 as tb1_J264505"
        strSQL += ",tb1.J264506 as tb1_J264506"
        strSQL += ",tb1.J264507 as tb1_J264507"
        strSQL += ",tb1.J264508 as tb1_J264508"
        strSQL += ",tb1.J264509 as tb1_J264509"

        ' The alias tb1 is also used by the correlated subquery in the where clause, so it has to
        ' stay as it is. For example, with gikbn1 = 0 the text contains "and  0 = 0)", which is
        ' true, and "and  0= 1)", which is false, so only the HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ branch can match.
        strSQL += " from JISY07011 as tb1"
        ' gikbn1 chooses the scope. With 0, only rows of insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, every
        ' insurer whose SEL in 保険者マスタ is 1 for the same TCD and HCD matches. Any other value makes
        ' both branches false, so nothing is cleared and the function still returns True.
        strSQL += "  where " & _
            "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & _
            " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & " and  " & gikbn1.ToString & "= 1)" & ")" _
            & " " & " and " & " tb1.DIV = 10 "

        ' This method begins no transaction. If one UPDATE in the loop fails, rows already updated
        ' before it are not rolled back here.
        Try
            ' The late-bound result is cast to an OdbcDataReader. Anything else returned raises an
            ' exception, which is rethrown below.
            dr = CType(db.ExecuteSql2(strSQL), Odbc.OdbcDataReader)
            ' strUpd is assigned fresh at the top of every loop pass, so no text from the previous
            ' row's statement carries over.
            Dim strUpd As String

            ' An empty result is not an error. No UPDATE runs and True is returned.
            If dr.HasRows = True Then
                ' Updates are issued while this reader is still open on the same db object.
                While dr.Read()

                    ' Each matched row gets its own UPDATE keyed on PKSEQ, so every statement
                    ' touches exactly one record.
                    strUpd = "UPDATE JISY07011 SET "
                    'UPDATE文の設定
                    strUpd += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    ' The key columns are set to the values just read from the same row, so they
                    ' keep their values and only the J2 columns change. For example, a row read
                    ' with TCD 13 gets "TCD =  13" back.
                    strUpd += ",TCD =  " & dr("tb1_TCD")
                    ' HCD is written back from the row itself. With gikbn1 = 1, each matched
                    ' insurer keeps its own code, not gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                    strUpd += ",HCD =  " & dr("tb1_HCD")
                    ' DIV is always written back as 10, because the select matches only rows with
                    ' DIV = 10.
                    strUpd += ",DIV =  " & dr("tb1_DIV")
                    ' CHKKEY is wrapped in single quotes like NENDO, so it goes into the statement
                    ' as a text literal.
                    strUpd += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"

                    ' J2001xx through J2040xx are text columns and are blanked with an empty
                    ' string.
                    strUpd += ",J200101 =  ''"
                    ' The blanked text groups follow the SELECT order: J2001, J2002, J2003, J2004,
                    ' then J2040.
                    strUpd += ",J200102 =  ''"
                    strUpd += ",J200103 =  ''"
                    strUpd += ",J200104 =  ''"
                    strUpd += ",J200105 =  ''"
                    strUpd += ",J200106 =  ''"
                    strUpd += ",J200107 =  ''"
                    strUpd += ",J200108 =  ''"
                    strUpd += ",J200109 =  ''"

                    strUpd += ",J200201 =  ''"
                    strUpd += ",J200202 =  ''"
                    strUpd += ",J200203 =  ''"
                    strUpd += ",J200204 =  ''"
                    strUpd += ",J200205 =  ''"
                    strUpd += ",J200206 =  ''"
                    strUpd += ",J200207 =  ''"
                    strUpd += ",J200208 =  ''"
                    strUpd += ",J200209 =  ''"

                    strUpd += ",J200301 =  ''"
                    strUpd += ",J200302 =  ''"
                    strUpd += ",J200303 =  ''"
                    strUpd += ",J200304 =  ''"
                    strUpd += ",J200305 =  ''"
                    strUpd += ",J200306 =  ''"
                    strUpd += ",J200307 =  ''"
                    strUpd += ",J200308 =  ''"
                    strUpd += ",J200309 =  ''"

                    strUpd += ",J200401 =  ''"
                    strUpd += ",J200402 =  ''"
                    strUpd += ",J200403 =  ''"
                    strUpd += ",J200404 =  ''"
                    strUpd += ",J200405 =  ''"
                    strUpd += ",J200406 =  ''"
                    strUpd += ",J200407 =  ''"
                    strUpd += ",J200408 =  ''"
                    strUpd += ",J200409 =  ''"

                    ' This is the last text group. A column moved between the text and numeric
                    ' groups must change from '' to 0, or the reverse, to match its column type.
                    strUpd += ",J204001 =  ''"
                    strUpd += ",J204002 =  ''"
                    strUpd += ",J204003 =  ''"
                    strUpd += ",J204004 =  ''"
                    strUpd += ",J204005 =  ''"
                    strUpd += ",J204006 =  ''"
                    strUpd += ",J204007 =  ''"
                    strUpd += ",J204008 =  ''"
                    strUpd += ",J204009 =  ''"

                    ' From J2041xx onward the columns are numeric and are set to 0 instead of
                    ' blank.
                    strUpd += ",J204101 =  " & 0
                    ' The & operator turns the integer 0 into the text "0", so each numeric
                    ' assignment reads like ",J204102 =  0" with no quotes.
                    strUpd += ",J204102 =  " & 0
                    strUpd += ",J204103 =  " & 0
                    strUpd += ",J204104 =  " & 0
                    strUpd += ",J204105 =  " & 0
                    strUpd += ",J204106 =  " & 0
                    strUpd += ",J204107 =  " & 0
                    strUpd += ",J204108 =  " & 0
                    strUpd += ",J204109 =  " & 0

                    ' The J204 prefix has three numeric groups (41, 44 and 45). The J234 and J264
                    ' prefixes below have only 41 and 45.
                    strUpd += ",J204401 =  " & 0
                    strUpd += ",J204402 =  " & 0
                    strUpd += ",J204403 =  " & 0
                    strUpd += ",J204404 =  " & 0
                    strUpd += ",J204405 =  " & 0
                    strUpd += ",J204406 =  " & 0
                    strUpd += ",J204407 =  " & 0
                    strUpd += ",J204408 =  " & 0
                    strUpd += ",J204409 =  " & 0

                    strUpd += ",J204501 =  " & 0
                    strUpd += ",J204502 =  " & 0
                    strUpd += ",J204503 =  " & 0
                    strUpd += ",J204504 =  " & 0
                    strUpd += ",J204505 =  " & 0
                    strUpd += ",J204506 =  " & 0
                    strUpd += ",J204507 =  " & 0
                    strUpd += ",J204508 =  " & 0
                    strUpd += ",J204509 =  " & 0

                    ' The J234 groups are reset the same way as the J204 ones, nine columns per
                    ' group.
                    strUpd += ",J234101 =  " & 0
                    strUpd += ",J234102 =  " & 0
                    strUpd += ",J234103 =  " & 0
                    strUpd += ",J234104 =  " & 0
                    strUpd += ",J234105 =  " & 0
                    strUpd += ",J234106 =  " & 0
                    strUpd += ",J234107 =  " & 0
                    strUpd += ",J234108 =  " & 0
                    strUpd += ",J234109 =  " & 0

                    strUpd += ",J234501 =  " & 0
                    strUpd += ",J234502 =  " & 0
                    strUpd += ",J234503 =  " & 0
                    strUpd += ",J234504 =  " & 0
                    strUpd += ",J234505 =  " & 0
                    strUpd += ",J234506 =  " & 0
                    strUpd += ",J234507 =  " & 0
                    strUpd += ",J234508 =  " & 0
                    strUpd += ",J234509 =  " & 0

                    ' The J264 groups come last in both the SELECT list and the UPDATE, so their
                    ' order matches across the two statements.
                    strUpd += ",J264101 =  " & 0
                    strUpd += ",J264102 =  " & 0
                    strUpd += ",J264103 =  " & 0
                    strUpd += ",J264104 =  " & 0
                    strUpd += ",J264105 =  " & 0
                    strUpd += ",J264106 =  " & 0
                    strUpd += ",J264107 =  " & 0
                    strUpd += ",J264108 =  " & 0
                    strUpd += ",J264109 =  " & 0

                    strUpd += ",J264501 =  " & 0
                    strUpd += ",J264502 =  " & 0
                    strUpd += ",J264503 =  " & 0
                    strUpd += ",J264504 =  " & 0
                    strUpd += ",J264505 =  " & 0
                    strUpd += ",J264506 =  " & 0
                    strUpd += ",J264507 =  " & 0
                    strUpd += ",J264508 =  " & 0
                    ' This is the last SET item and has no trailing comma. The where clause is
                    ' appended right after it with a leading space, so any new column needs its
                    ' own leading comma, as the others have.
                    strUpd += ",J264509 =  " & 0

                    'where文設定
                    strUpd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    'UPDATE文の実行
                    db.ExecuteSql(strUpd)

                End While

            End If

            ' True means every matched row was updated, including the case of zero rows.
            J060113Z更22 = True
        Catch ex As Exception
            ' Failures are thrown, not returned as False. The message is prefixed with the method
            ' name and the original exception is kept as the inner exception.
            Throw New Exception("J060113Z更22 " & ex.Message, ex)
        Finally
            ' The reader is disposed even when a query or update throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

#End Region

End Class
