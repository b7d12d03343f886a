' Copies eleven source values from JISY08KF711 rows into JISYFINP2 for one NENDO and one TCD,
' taken from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and for the classification passed in. One SELECT joins the
' two tables, and an ODBC reader walks the result in DIV order. Each joined row yields one UPDATE
' string, which is sent through db.ExecuteSql while the reader stays open. The row's DIV alone
' decides which numbered column of each target group is written, so fifteen DIV rows for one key
' fill fifteen slots. Finally releases the reader on every exit; success returns True and failure
' arrives as a wrapped exception.
Imports System.Web
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput
    ''' <summary>JISYFINP2更新</summary>
    Public Function J070111FS6(ByVal g区分 As String) As Boolean
        ' For the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, this copies J0010 to J0019 and J0161 from each
        ' JISY08KF711 row with KBN equal to g区分 and DIV between 16 and 30. The values go into the
        ' DIV-numbered slot of the JISYFINP2 row that has the same NENDO, TCD and HCD.
        Dim returnValue As Boolean = False
        ' strSql is built by plain appending, one select item per statement. Every item after the
        ' first starts with its own comma, so a new item must carry a leading comma and sit after
        ' the NENDO item. Otherwise the list gains a stray separator or loses one.
        Dim strSql As String
        ' The reader is declared outside the Try so the Finally block can see it and dispose it.
        Dim OdbcDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The text opens with "select " and a trailing space. Each later piece also begins with a
        ' space: the first item and the from, join, where and and pieces. This keeps concatenation
        ' from running two words together, so keep the leading space on any piece added to this
        ' statement.
        strSql = "select "
        ' Each selected column is aliased with a tb1_ or tb2_ prefix. The loop reads values only
        ' through those aliases, so renaming an alias means changing every reader lookup that uses
        ' it.
        strSql &= " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD and tb1_HCD, together with tb1_NENDO, are read back in the loop to build each
        ' UPDATE's where clause. TCD and HCD go into that clause without quotes, so their text
        ' form has to stand on its own as a literal in SQL.
        strSql &= ",tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        ' The tb1 items form ten groups of fifteen, J2010 through J2019, each numbered 01 to 15.
        ' The two-digit suffix is the slot that a DIV value selects. J201001 pairs with DIV 16 and
        ' J201015 with DIV 30, the same mapping the update blocks use.
        strSql &= ",tb1.J201001 as tb1_J201001"
        strSql &= ",tb1.J201002 as tb1_J201002"
        strSql &= ",tb1.J201003 as tb1_J201003"
        strSql &= ",tb1.J201004 as tb1_J201004"
        strSql &= ",tb1.J201005 as tb1_J201005"
        strSql &= ",tb1.J201006 as tb1_J201006"
        strSql &= ",tb1.J201007 as tb1_J201007"
        strSql &= ",tb1.J201008 as tb1_J201008"
        strSql &= ",tb1.J201009 as tb1_J201009"
        strSql &= ",tb1.J201010 as tb1_J201010"
        strSql &= ",tb1.J201011 as tb1_J201011"
        strSql &= ",tb1.J201012 as tb1_J201012"
        strSql &= ",tb1.J201013 as tb1_J201013"
        strSql &= ",tb1.J201014 as tb1_J201014"
        strSql &= ",tb1.J201015 as tb1_J201015"
        ' The J2011 group begins here. Its suffixes follow the same 01 to 15 order as every other
        ' group, and it is the target of the first unquoted block in the loop, which copies J0011.
        strSql &= ",tb1.J201101 as tb1_J201101"
        strSql &= ",tb1.J201102 as tb1_J201102"
        strSql &= ",tb1.J201103 as tb1_J201103"
        strSql &= ",tb1.J201104 as tb1_J201104"
        strSql &= ",tb1.J201105 as tb1_J201105"
        strSql &= ",tb1.J201106 as tb1_J201106"
        strSql &= ",tb1.J201107 as tb1_J201107"
        strSql &= ",tb1.J201108 as tb1_J201108"
        strSql &= ",tb1.J201109 as tb1_J201109"
        strSql &= ",tb1.J201110 as tb1_J201110"
        strSql &= ",tb1.J201111 as tb1_J201111"
        strSql &= ",tb1.J201112 as tb1_J201112"
        strSql &= ",tb1.J201113 as tb1_J201113"
        strSql &= ",tb1.J201114 as tb1_J201114"
        strSql &= ",tb1.J201115 as tb1_J201115"
        ' J2012 group. Each group of fifteen selected here has a matching block of fifteen If
        ' tests in the loop. Adding or dropping a slot means changing both places so the suffix
        ' numbering stays aligned with DIV.
        strSql &= ",tb1.J201201 as tb1_J201201"
        strSql &= ",tb1.J201202 as tb1_J201202"
        strSql &= ",tb1.J201203 as tb1_J201203"
        strSql &= ",tb1.J201204 as tb1_J201204"
        strSql &= ",tb1.J201205 as tb1_J201205"
        strSql &= ",tb1.J201206 as tb1_J201206"
        strSql &= ",tb1.J201207 as tb1_J201207"
        strSql &= ",tb1.J201208 as tb1_J201208"
        strSql &= ",tb1.J201209 as tb1_J201209"
        strSql &= ",tb1.J201210 as tb1_J201210"
        strSql &= ",tb1.J201211 as tb1_J201211"
        strSql &= ",tb1.J201212 as tb1_J201212"
        strSql &= ",tb1.J201213 as tb1_J201213"
        strSql &= ",tb1.J201214 as tb1_J201214"
        strSql &= ",tb1.J201215 as tb1_J201215"
        strSql &= ",tb1.J201301 as tb1_J201301"
        strSql &= ",tb1.J201302 as tb1_J201302"
        strSql &= ",tb1.J201303 as tb1_J201303"
        strSql &= ",tb1.J201304 as tb1_J201304"
        strSql &= ",tb1.J201305 as tb1_J201305"
        strSql &= ",tb1.J201306 as tb1_J201306"
        strSql &= ",tb1.J201307 as tb1_J201307"
        strSql &= ",tb1.J201308 as tb1_J201308"
        strSql &= ",tb1.J201309 as tb1_J201309"
        strSql &= ",tb1.J201310 as tb1_J201310"
        strSql &= ",tb1.J201311 as tb1_J201311"
        strSql &= ",tb1.J201312 as tb1_J201312"
        strSql &= ",tb1.J201313 as tb1_J201313"
        strSql &= ",tb1.J201314 as tb1_J201314"
        strSql &= ",tb1.J201315 as tb1_J201315"
        strSql &= ",tb1.J201401 as tb1_J201401"
        strSql &= ",tb1.J201402 as tb1_J201402"
        strSql &= ",tb1.J201403 as tb1_J201403"
        strSql &= ",tb1.J201404 as tb1_J201404"
        strSql &= ",tb1.J201405 as tb1_J201405"
        strSql &= ",tb1.J201406 as tb1_J201406"
        strSql &= ",tb1.J201407 as tb1_J201407"
        strSql &= ",tb1.J201408 as tb1_J201408"
        strSql &= ",tb1.J201409 as tb1_J201409"
        strSql &= ",tb1.J201410 as tb1_J201410"
        strSql &= ",tb1.J201411 as tb1_J201411"
        strSql &= ",tb1.J201412 as tb1_J201412"
        strSql &= ",tb1.J201413 as tb1_J201413"
        strSql &= ",tb1.J201414 as tb1_J201414"
        strSql &= ",tb1.J201415 as tb1_J201415"
        strSql &= ",tb1.J201501 as tb1_J201501"
        strSql &= ",tb1.J201502 as tb1_J201502"
        strSql &= ",tb1.J201503 as tb1_J201503"
        strSql &= ",tb1.J201504 as tb1_J201504"
        strSql &= ",tb1.J201505 as tb1_J201505"
        strSql &= ",tb1.J201506 as tb1_J201506"
        strSql &= ",tb1.J201507 as tb1_J201507"
        strSql &= ",tb1.J201508 as tb1_J201508"
        strSql &= ",tb1.J201509 as tb1_J201509"
        strSql &= ",tb1.J201510 as tb1_J201510"
        strSql &= ",tb1.J201511 as tb1_J201511"
        strSql &= ",tb1.J201512 as tb1_J201512"
        strSql &= ",tb1.J201513 as tb1_J201513"
        strSql &= ",tb1.J201514 as tb1_J201514"
        strSql &= ",tb1.J201515 as tb1_J201515"
        ' J2016 group, filled in the loop from J0016 by the same DIV minus 15 rule.
        strSql &= ",tb1.J201601 as tb1_J201601"
        strSql &= ",tb1.J201602 as tb1_J201602"
        strSql &= ",tb1.J201603 as tb1_J201603"
        strSql &= ",tb1.J201604 as tb1_J201604"
        strSql &= ",tb1.J201605 as tb1_J201605"
        strSql &= ",tb1.J201606 as tb1_J201606"
        strSql &= ",tb1.J201607 as tb1_J201607"
        strSql &= ",tb1.J201608 as tb1_J201608"
        strSql &= ",tb1.J201609 as tb1_J201609"
        strSql &= ",tb1.J201610 as tb1_J201610"
        strSql &= ",tb1.J201611 as tb1_J201611"
        strSql &= ",tb1.J201612 as tb1_J201612"
        strSql &= ",tb1.J201613 as tb1_J201613"
        strSql &= ",tb1.J201614 as tb1_J201614"
        strSql &= ",tb1.J201615 as tb1_J201615"
        strSql &= ",tb1.J201701 as tb1_J201701"
        strSql &= ",tb1.J201702 as tb1_J201702"
        strSql &= ",tb1.J201703 as tb1_J201703"
        strSql &= ",tb1.J201704 as tb1_J201704"
        strSql &= ",tb1.J201705 as tb1_J201705"
        strSql &= ",tb1.J201706 as tb1_J201706"
        strSql &= ",tb1.J201707 as tb1_J201707"
        strSql &= ",tb1.J201708 as tb1_J201708"
        strSql &= ",tb1.J201709 as tb1_J201709"
        strSql &= ",tb1.J201710 as tb1_J201710"
        strSql &= ",tb1.J201711 as tb1_J201711"
        strSql &= ",tb1.J201712 as tb1_J201712"
        strSql &= ",tb1.J201713 as tb1_J201713"
        strSql &= ",tb1.J201714 as tb1_J201714"
        strSql &= ",tb1.J201715 as tb1_J201715"
        strSql &= ",tb1.J201801 as tb1_J201801"
        strSql &= ",tb1.J201802 as tb1_J201802"
        strSql &= ",tb1.J201803 as tb1_J201803"
        strSql &= ",tb1.J201804 as tb1_J201804"
        strSql &= ",tb1.J201805 as tb1_J201805"
        strSql &= ",tb1.J201806 as tb1_J201806"
        strSql &= ",tb1.J201807 as tb1_J201807"
        strSql &= ",tb1.J201808 as tb1_J201808"
        strSql &= ",tb1.J201809 as tb1_J201809"
        strSql &= ",tb1.J201810 as tb1_J201810"
        strSql &= ",tb1.J201811 as tb1_J201811"
        strSql &= ",tb1.J201812 as tb1_J201812"
        strSql &= ",tb1.J201813 as tb1_J201813"
        strSql &= ",tb1.J201814 as tb1_J201814"
        strSql &= ",tb1.J201815 as tb1_J201815"
        ' J2019 is the last of the ten J201x groups. After its fifteen items the select moves on
        ' to the J2161 group.
        strSql &= ",tb1.J201901 as tb1_J201901"
        strSql &= ",tb1.J201902 as tb1_J201902"
        strSql &= ",tb1.J201903 as tb1_J201903"
        strSql &= ",tb1.J201904 as tb1_J201904"
        strSql &= ",tb1.J201905 as tb1_J201905"
        strSql &= ",tb1.J201906 as tb1_J201906"
        strSql &= ",tb1.J201907 as tb1_J201907"
        strSql &= ",tb1.J201908 as tb1_J201908"
        strSql &= ",tb1.J201909 as tb1_J201909"
        strSql &= ",tb1.J201910 as tb1_J201910"
        strSql &= ",tb1.J201911 as tb1_J201911"
        strSql &= ",tb1.J201912 as tb1_J201912"
        strSql &= ",tb1.J201913 as tb1_J201913"
        strSql &= ",tb1.J201914 as tb1_J201914"
        ' J201915 is the highest slot of the J2019 group. It is written only for a row whose DIV
        ' is 30.
        strSql &= ",tb1.J201915 as tb1_J201915"
        ' The J2161xx group is fed from tb2.J0161. Its name breaks the J2010 to J2019 sequence, so
        ' it has its own select items and its own block at the end of the loop.
        strSql &= ",tb1.J216101 as tb1_J216101"
        ' J216101 to J216115 use the same suffix rule, so J216101 belongs to DIV 16 and J216115 to
        ' DIV 30.
        strSql &= ",tb1.J216102 as tb1_J216102"
        strSql &= ",tb1.J216103 as tb1_J216103"
        strSql &= ",tb1.J216104 as tb1_J216104"
        strSql &= ",tb1.J216105 as tb1_J216105"
        strSql &= ",tb1.J216106 as tb1_J216106"
        strSql &= ",tb1.J216107 as tb1_J216107"
        strSql &= ",tb1.J216108 as tb1_J216108"
        strSql &= ",tb1.J216109 as tb1_J216109"
        strSql &= ",tb1.J216110 as tb1_J216110"
        strSql &= ",tb1.J216111 as tb1_J216111"
        strSql &= ",tb1.J216112 as tb1_J216112"
        strSql &= ",tb1.J216113 as tb1_J216113"
        strSql &= ",tb1.J216114 as tb1_J216114"
        strSql &= ",tb1.J216115 as tb1_J216115"
        ' DIV decides which slot a row writes to. The tb2 columns after it are the source values
        ' copied into that slot.
        strSql &= ",tb2.DIV as tb2_DIV"
        ' Each joined row carries one value per source column. Filling all fifteen slots of a
        ' group for one key therefore takes fifteen JISY08KF711 rows, with DIV 16 through 30. A
        ' key with fewer DIV rows gets only those slots written, and its other slots are left as
        ' they were.
        strSql &= ",tb2.J0010 as tb2_J0010"
        strSql &= ",tb2.J0011 as tb2_J0011"
        strSql &= ",tb2.J0012 as tb2_J0012"
        strSql &= ",tb2.J0013 as tb2_J0013"
        strSql &= ",tb2.J0014 as tb2_J0014"
        strSql &= ",tb2.J0015 as tb2_J0015"
        strSql &= ",tb2.J0016 as tb2_J0016"
        strSql &= ",tb2.J0017 as tb2_J0017"
        strSql &= ",tb2.J0018 as tb2_J0018"
        strSql &= ",tb2.J0019 as tb2_J0019"
        ' J0161 is the eleventh source value. Only the final block of the loop reads it, and it
        ' lands in the J2161 group.
        strSql &= ",tb2.J0161 as tb2_J0161"
        ' tb1 is read here and is also the table the loop updates. This select supplies the NENDO,
        ' TCD and HCD that each UPDATE uses to find its own row again.
        strSql &= " from JISYFINP2 as tb1"
        ' A tb2 row joins to the tb1 row with the same NENDO, TCD and HCD. A tb1 row with no tb2
        ' row in the DIV range and classification gets no update and keeps its current values.
        strSql &= " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV is limited to 16 through 30, the range the blocks below handle. A DIV outside the
        ' blocks would produce an update that only reassigns NENDO. KBN must equal the caller's
        ' classification, and quotes in g区分 are doubled before it is placed in the text.
        strSql &= " where tb2.DIV between 16 and 30 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Rows are ordered by DIV. Several tb2 rows for the same tb1 row each produce their own
        ' update to a different slot, and these run in ascending DIV order. Two rows with the same
        ' NENDO, TCD, HCD and DIV target the same columns, and whichever is read later wins; the
        ' query does not fix which one that is. gﾈﾝﾄﾞ is compared as quoted text, while
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted unquoted as its text form.
        strSql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' The query, every reader lookup and every update sit inside this Try, so the Catch
        ' wrapping and the Finally disposal cover all of them.
        Try
            ' The reader stays open until the Finally block. Every update in the loop therefore
            ' runs while the reader is still open and positioned on the current row.
            OdbcDataReader2 = db.ExecuteSql2(strSql, -1)

            ' When no rows match, nothing is updated and the method still returns True. An empty
            ' result is treated the same as a completed update.
            If OdbcDataReader2.HasRows = True Then
                ' Each joined row produces one UPDATE that is built and run before the next row is
                ' read.
                While OdbcDataReader2.Read
                    ' The statement text is rebuilt from scratch for every row, so no assignment
                    ' carries over from the previous row.
                    Dim w更新前 As String = "UPDATE JISYFINP2 SET "
                    ' NENDO is assigned its own value so the SET list is never empty. It also lets
                    ' every column piece below begin with a comma. Without it, the statement would
                    ' start "SET ," whenever a piece is added.
                    w更新前 += " NENDO =  " _
                        & "'" & Replace(OdbcDataReader2("tb1_NENDO").ToString(), "'", "''") & "'"

                    ' DIV picks the slot, and the column suffix is DIV minus 15. DIV 16 writes the
                    ' ..01 columns and DIV 30 writes the ..15 columns. For example, DIV 20 writes
                    ' J201005, J201105, J201205 and so on through J201905, plus J216105. The query
                    ' returns only DIV 16 to 30, so exactly one test in each block of fifteen
                    ' matches. Each statement therefore sets NENDO plus eleven data columns.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        ' J0010 is the only source written as quoted text, with single quotes
                        ' doubled. Every other group is placed in the statement without quotes.
                        w更新前 += ",J201001 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' The tests are separate If statements, not ElseIf or Select Case, so all
                    ' fifteen are evaluated for every row. Only one can be true because a row has
                    ' a single DIV value. That keeps each statement to one assignment per group.
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        ' For DIV 17 the suffix is 17 minus 15, which is 2, so J0010 goes to
                        ' J201002.
                        w更新前 += ",J201002 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201003 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' Each test looks up tb2_DIV again by its alias. The reader stays on the same
                    ' row for all of these lookups, so every test in one pass sees the same DIV
                    ' value.
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201004 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' A NULL J0010 turns into an empty string through ToString and is written as
                    ' an empty quoted literal. These quoted pieces come before nullPos, so the
                    ' later NULL substitution never reaches them. J0010 therefore never receives
                    ' the NULL literal.
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201005 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' DIV 21 gives suffix 06. The same row then writes J201106 through J201906 and
                    ' J216106 in the blocks that follow.
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201006 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' DIV 22 gives suffix 07, so this row writes J201007 here, and J201107 through
                    ' J201907 plus J216107 in the later blocks.
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201007 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201008 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201009 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201010 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201011 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201012 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201013 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201014 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If
                    ' 30 is the top of the range the query allows. 30 minus 15 is 15, the last
                    ' suffix in every group.
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201015 =  " & "'" & Replace(OdbcDataReader2("tb2_J0010").ToString(), "'", "''") & "'"
                    End If

                    ' nullPos records the statement's length after NENDO and the quoted J0010
                    ' piece, before any unquoted piece is added. The NULL substitution later works
                    ' only on the text from this position onward, which keeps NENDO and J0010 out
                    ' of its reach.
                    Dim nullPos As Integer = w更新前.Length
                    ' Each block of fifteen copies one source column into one target group by the
                    ' DIV minus 15 rule. J0011 goes to J2011xx, J0012 to J2012xx, and so on up to
                    ' J0019 to J2019xx, with J0161 going to J2161xx. A new source column needs
                    ' three things: a select item with a tb2_ alias, a block like this one, and
                    ' the matching target columns.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        ' This value goes into the statement as its plain text form with no
                        ' quotes, so the database reads it as a number rather than a string.
                        w更新前 += ",J201101 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    ' Unquoted pieces are built as " = " followed by " ", which leaves exactly two
                    ' spaces after the equals sign. The NULL substitution searches for the equals
                    ' sign, two spaces and a comma. An empty value is matched only while this
                    ' exact spacing is kept.
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201102 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201103 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201104 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    ' DIV 20 in the J0011 block gives J201105. No other test in this block can
                    ' also match the same row.
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201105 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201106 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201107 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201108 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201109 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201110 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201111 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201112 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201113 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201114 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201115 = " & " " & OdbcDataReader2("tb2_J0011").ToString()
                    End If

                    ' Example for the J0012 block with DIV 16 and J0012 NULL. The piece is
                    ' ",J201201 =  " with nothing after the spaces, and the next piece begins
                    ' ",J201301". The joined text holds "=  ," and becomes ",J201201 =
                    ' NULL,J201301".
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201201 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201202 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201203 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201204 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201205 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201206 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201207 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201208 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201209 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201210 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201211 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201212 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201213 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201214 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201215 = " & " " & OdbcDataReader2("tb2_J0012").ToString()
                    End If


                    ' J0013 block into J2013. Values are inserted exactly as ToString renders
                    ' them, so the rendered text has to be something the database accepts as a
                    ' literal for the target column.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201301 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201302 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201303 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201304 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201305 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201306 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201307 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201308 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201309 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201310 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201311 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201312 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201313 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201314 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201315 = " & " " & OdbcDataReader2("tb2_J0013").ToString()
                    End If
                    ' J0014 block. It differs from the blocks around it only in the source alias
                    ' and the target group name. A change to the piece format has to be made in
                    ' every unquoted block to stay in step with the NULL substitution.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201401 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201402 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201403 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201404 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201405 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201406 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201407 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201408 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201409 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201410 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201411 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201412 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201413 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201414 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201415 = " & " " & OdbcDataReader2("tb2_J0014").ToString()
                    End If
                    ' J0015 block into J2015. For DIV 25 the suffix is 10, so J0015 goes to
                    ' J201510.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201501 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201502 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201503 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201504 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201505 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201506 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201507 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201508 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201509 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201510 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201511 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201512 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201513 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201514 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201515 = " & " " & OdbcDataReader2("tb2_J0015").ToString()
                    End If

                    ' J0016 block into J2016. A row with DIV 28 writes J201613 here.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201601 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201602 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201603 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201604 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201605 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201606 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201607 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201608 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201609 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201610 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201611 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201612 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201613 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201614 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201615 = " & " " & OdbcDataReader2("tb2_J0016").ToString()
                    End If
                    ' J0017 block into J2017. With DIV 19 the suffix is 04, so J0017 goes to
                    ' J201704.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201701 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201702 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201703 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201704 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201705 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201706 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201707 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201708 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201709 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201710 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201711 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201712 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201713 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201714 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201715 = " & " " & OdbcDataReader2("tb2_J0017").ToString()
                    End If
                    ' J0018 block into J2018. Like every block, it adds at most one piece per row.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201801 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201802 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201803 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201804 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201805 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201806 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201807 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201808 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201809 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201810 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201811 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201812 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201813 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201814 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201815 = " & " " & OdbcDataReader2("tb2_J0018").ToString()
                    End If
                    ' J0019 block into J2019, the last of the ten J201x groups. The J0161 block
                    ' follows it.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J201901 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J201902 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J201903 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J201904 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J201905 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J201906 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J201907 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J201908 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J201909 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J201910 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J201911 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J201912 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J201913 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J201914 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        w更新前 += ",J201915 = " & " " & OdbcDataReader2("tb2_J0019").ToString()
                    End If
                    ' This is the last group. J0161 is written unquoted into J216101 through
                    ' J216115 by the same DIV minus 15 rule.
                    If OdbcDataReader2("tb2_DIV") = 16 Then
                        w更新前 += ",J216101 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 17 Then
                        w更新前 += ",J216102 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 18 Then
                        w更新前 += ",J216103 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 19 Then
                        w更新前 += ",J216104 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    ' DIV 20 writes J216105, matching the J201x05 slots set earlier in this same
                    ' statement.
                    If OdbcDataReader2("tb2_DIV") = 20 Then
                        w更新前 += ",J216105 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 21 Then
                        w更新前 += ",J216106 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 22 Then
                        w更新前 += ",J216107 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 23 Then
                        w更新前 += ",J216108 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 24 Then
                        w更新前 += ",J216109 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 25 Then
                        w更新前 += ",J216110 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 26 Then
                        w更新前 += ",J216111 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 27 Then
                        w更新前 += ",J216112 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 28 Then
                        w更新前 += ",J216113 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    If OdbcDataReader2("tb2_DIV") = 29 Then
                        w更新前 += ",J216114 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    ' With DIV 30 this is the final piece of the statement. If J0161 is NULL, the
                    ' text ends in "=  " with nothing after it. That is why the next line appends
                    ' a comma before substituting and trims it off again afterwards.
                    If OdbcDataReader2("tb2_DIV") = 30 Then
                        ' Example for DIV 16 with NENDO A, J0010 x, J0013 NULL and every other
                        ' source 1. After the substitution the SET text reads NENDO =  'A',J201001
                        ' =  'x',J201101 =  1,J201201 =  1,J201301 =  NULL, and then the remaining
                        ' groups through J216101 =  1. The where clause then adds the key.
                        w更新前 += ",J216115 = " & " " & OdbcDataReader2("tb2_J0161").ToString()
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    w更新前 = w更新前.Substring(0, nullPos) & (w更新前.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The update targets the one tb1 row named by the join keys read from this
                    ' same joined row. NENDO is quoted with quotes doubled. TCD and HCD are
                    ' inserted unquoted as their text form.
                    w更新前 += " where NENDO = " _
                            & "'" & Replace(OdbcDataReader2("tb1_NENDO").ToString(), "'", "''") & "'" _
                            & " and TCD = " & OdbcDataReader2("tb1_TCD") _
                            & " and HCD = " & OdbcDataReader2("tb1_HCD") & ";"
                    ' Updates run one at a time as each row is read, not as a batch. If one fails,
                    ' the exception leaves the loop, and this method does not undo the updates
                    ' already executed earlier in the call.
                    db.ExecuteSql(w更新前, -1)
                End While
            End If
            ' This point is reached only after every row's update ran without an exception. The
            ' method never returns False: the only other exit is the rethrow below, so failure
            ' always reaches the caller as an exception.
            returnValue = True
            ' Returning from inside Try still runs Finally before control reaches the caller, so
            ' the reader is disposed before True is seen.
            Return returnValue
        Catch ex As Exception
            ' Failures from the query, a reader lookup or any update are all wrapped here. The
            ' method name is prefixed to the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J070111FS6 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the exception path. It is
            ' Nothing only if the query call threw before assigning it.
            If OdbcDataReader2 IsNot Nothing Then
                ' Disposing the reader closes it. The method does not use the reader again after
                ' this point.
                OdbcDataReader2.Dispose()
            End If
        End Try
    End Function
End Class
