' Copies detail values from JISY08KF721 into matching slot columns of JISYFINP4 for one kind, year
' and prefecture. J070211FS8 runs one joined SELECT through db.ExecuteSql2 and reads it with an
' OdbcDataReader from System.Data.Odbc. For each joined row it builds one UPDATE that names only
' the columns for that row's DIV, and sends it through db.ExecuteSql. The year and prefecture come
' from the shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so they must already hold the intended values
' when the call starts. Errors are rethrown with the method name added, and the reader is disposed
' in every case.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the detail values of categories 46 to 60 for kind g区分 into the matching slot columns
    ''' of JISYFINP4, for the current year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It runs one UPDATE
    ''' per joined detail row. A tb1 row with several categories therefore gets several updates, and
    ''' each one touches only the columns of its own category.
    ''' </summary>
    Public Function J070211FS8(ByVal g区分 As String) As Boolean
        ' dw1 is declared before the Try and starts as Nothing so that the Finally block can reach
        ' it and can tell whether the query ever produced a reader. It is the only reader opened
        ' here. Each UPDATE goes through a separate ExecuteSql call and never replaces it.
        Dim dw1 As OdbcDataReader = Nothing
        ' Any failure leaves through the rethrow in the Catch block. A normal return is therefore
        ' always True, and False is only the value seen before the query runs.
        J070211FS8 = False

        'SQL文の実行 TABLE:JISYFINP4
        Dim KATAI As String
        ' The query joins each result row to its detail rows. Only tb1_NENDO, tb1_TCD, tb1_HCD,
        ' tb2_DIV and the tb2 J00xx fields are read back below, so an alias renamed here must also
        ' be renamed where dw1.Item reads it.
        KATAI = "select "

        ' The first select item has no leading comma because the text so far ends in "select ",
        ' and every later item starts with one. Moving another line above this one, or adding a
        ' comma here, would give a missing or doubled comma. Each alias is the table alias, an
        ' underscore and the column name, so same-named columns of tb1 and tb2 stay apart in the
        ' reader.
        KATAI += " tb1.NENDO as tb1_NENDO"
        ' TCD is the column filtered against gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ further down. Together with NENDO and
        ' HCD, it forms the three-part key that the join matches on and that each generated UPDATE
        ' uses in its WHERE clause.
        KATAI += ",tb1.TCD as tb1_TCD"
        ' HCD is not filtered in the query, so every HCD value for the chosen year and prefecture
        ' is processed. Each HCD value is carried into the WHERE clause of its own updates.
        KATAI += ",tb1.HCD as tb1_HCD"

        ' Result columns are named J401, then a one-digit group, then a two-digit slot from 01 to
        ' 15. The groups are 0 to 5 and 7 to 9; there is no group 6.
        KATAI += ",tb1.J401001 as tb1_J401001"
        KATAI += ",tb1.J401002 as tb1_J401002"
        KATAI += ",tb1.J401003 as tb1_J401003"
        KATAI += ",tb1.J401004 as tb1_J401004"
        KATAI += ",tb1.J401005 as tb1_J401005"
        KATAI += ",tb1.J401006 as tb1_J401006"
        KATAI += ",tb1.J401007 as tb1_J401007"
        KATAI += ",tb1.J401008 as tb1_J401008"
        KATAI += ",tb1.J401009 as tb1_J401009"
        KATAI += ",tb1.J401010 as tb1_J401010"
        KATAI += ",tb1.J401011 as tb1_J401011"
        KATAI += ",tb1.J401012 as tb1_J401012"
        KATAI += ",tb1.J401013 as tb1_J401013"
        KATAI += ",tb1.J401014 as tb1_J401014"
        KATAI += ",tb1.J401015 as tb1_J401015"
        ' Group 1 begins here. Each group block repeats slots 01 to 15, so the nine groups give
        ' 135 tb1 columns in this list. Adding a group would take fifteen lines here and fifteen
        ' matching branches in the loop.
        KATAI += ",tb1.J401101 as tb1_J401101"
        KATAI += ",tb1.J401102 as tb1_J401102"
        KATAI += ",tb1.J401103 as tb1_J401103"
        KATAI += ",tb1.J401104 as tb1_J401104"
        KATAI += ",tb1.J401105 as tb1_J401105"
        KATAI += ",tb1.J401106 as tb1_J401106"
        KATAI += ",tb1.J401107 as tb1_J401107"
        KATAI += ",tb1.J401108 as tb1_J401108"
        KATAI += ",tb1.J401109 as tb1_J401109"
        KATAI += ",tb1.J401110 as tb1_J401110"
        KATAI += ",tb1.J401111 as tb1_J401111"
        KATAI += ",tb1.J401112 as tb1_J401112"
        KATAI += ",tb1.J401113 as tb1_J401113"
        KATAI += ",tb1.J401114 as tb1_J401114"
        KATAI += ",tb1.J401115 as tb1_J401115"
        KATAI += ",tb1.J401201 as tb1_J401201"
        KATAI += ",tb1.J401202 as tb1_J401202"
        KATAI += ",tb1.J401203 as tb1_J401203"
        KATAI += ",tb1.J401204 as tb1_J401204"
        KATAI += ",tb1.J401205 as tb1_J401205"
        KATAI += ",tb1.J401206 as tb1_J401206"
        KATAI += ",tb1.J401207 as tb1_J401207"
        KATAI += ",tb1.J401208 as tb1_J401208"
        KATAI += ",tb1.J401209 as tb1_J401209"
        KATAI += ",tb1.J401210 as tb1_J401210"
        KATAI += ",tb1.J401211 as tb1_J401211"
        KATAI += ",tb1.J401212 as tb1_J401212"
        KATAI += ",tb1.J401213 as tb1_J401213"
        KATAI += ",tb1.J401214 as tb1_J401214"
        KATAI += ",tb1.J401215 as tb1_J401215"
        KATAI += ",tb1.J401301 as tb1_J401301"
        KATAI += ",tb1.J401302 as tb1_J401302"
        KATAI += ",tb1.J401303 as tb1_J401303"
        KATAI += ",tb1.J401304 as tb1_J401304"
        KATAI += ",tb1.J401305 as tb1_J401305"
        KATAI += ",tb1.J401306 as tb1_J401306"
        KATAI += ",tb1.J401307 as tb1_J401307"
        KATAI += ",tb1.J401308 as tb1_J401308"
        KATAI += ",tb1.J401309 as tb1_J401309"
        KATAI += ",tb1.J401310 as tb1_J401310"
        KATAI += ",tb1.J401311 as tb1_J401311"
        KATAI += ",tb1.J401312 as tb1_J401312"
        KATAI += ",tb1.J401313 as tb1_J401313"
        KATAI += ",tb1.J401314 as tb1_J401314"
        KATAI += ",tb1.J401315 as tb1_J401315"
        KATAI += ",tb1.J401401 as tb1_J401401"
        KATAI += ",tb1.J401402 as tb1_J401402"
        KATAI += ",tb1.J401403 as tb1_J401403"
        KATAI += ",tb1.J401404 as tb1_J401404"
        KATAI += ",tb1.J401405 as tb1_J401405"
        KATAI += ",tb1.J401406 as tb1_J401406"
        KATAI += ",tb1.J401407 as tb1_J401407"
        KATAI += ",tb1.J401408 as tb1_J401408"
        KATAI += ",tb1.J401409 as tb1_J401409"
        KATAI += ",tb1.J401410 as tb1_J401410"
        KATAI += ",tb1.J401411 as tb1_J401411"
        KATAI += ",tb1.J401412 as tb1_J401412"
        KATAI += ",tb1.J401413 as tb1_J401413"
        KATAI += ",tb1.J401414 as tb1_J401414"
        KATAI += ",tb1.J401415 as tb1_J401415"
        KATAI += ",tb1.J401501 as tb1_J401501"
        KATAI += ",tb1.J401502 as tb1_J401502"
        KATAI += ",tb1.J401503 as tb1_J401503"
        KATAI += ",tb1.J401504 as tb1_J401504"
        KATAI += ",tb1.J401505 as tb1_J401505"
        KATAI += ",tb1.J401506 as tb1_J401506"
        KATAI += ",tb1.J401507 as tb1_J401507"
        KATAI += ",tb1.J401508 as tb1_J401508"
        KATAI += ",tb1.J401509 as tb1_J401509"
        KATAI += ",tb1.J401510 as tb1_J401510"
        KATAI += ",tb1.J401511 as tb1_J401511"
        KATAI += ",tb1.J401512 as tb1_J401512"
        KATAI += ",tb1.J401513 as tb1_J401513"
        KATAI += ",tb1.J401514 as tb1_J401514"
        KATAI += ",tb1.J401515 as tb1_J401515"
        KATAI += ",tb1.J401701 as tb1_J401701"
        KATAI += ",tb1.J401702 as tb1_J401702"
        KATAI += ",tb1.J401703 as tb1_J401703"
        KATAI += ",tb1.J401704 as tb1_J401704"
        KATAI += ",tb1.J401705 as tb1_J401705"
        KATAI += ",tb1.J401706 as tb1_J401706"
        KATAI += ",tb1.J401707 as tb1_J401707"
        KATAI += ",tb1.J401708 as tb1_J401708"
        KATAI += ",tb1.J401709 as tb1_J401709"
        KATAI += ",tb1.J401710 as tb1_J401710"
        KATAI += ",tb1.J401711 as tb1_J401711"
        KATAI += ",tb1.J401712 as tb1_J401712"
        KATAI += ",tb1.J401713 as tb1_J401713"
        KATAI += ",tb1.J401714 as tb1_J401714"
        KATAI += ",tb1.J401715 as tb1_J401715"
        KATAI += ",tb1.J401801 as tb1_J401801"
        KATAI += ",tb1.J401802 as tb1_J401802"
        KATAI += ",tb1.J401803 as tb1_J401803"
        KATAI += ",tb1.J401804 as tb1_J401804"
        KATAI += ",tb1.J401805 as tb1_J401805"
        KATAI += ",tb1.J401806 as tb1_J401806"
        KATAI += ",tb1.J401807 as tb1_J401807"
        KATAI += ",tb1.J401808 as tb1_J401808"
        KATAI += ",tb1.J401809 as tb1_J401809"
        KATAI += ",tb1.J401810 as tb1_J401810"
        KATAI += ",tb1.J401811 as tb1_J401811"
        KATAI += ",tb1.J401812 as tb1_J401812"
        KATAI += ",tb1.J401813 as tb1_J401813"
        KATAI += ",tb1.J401814 as tb1_J401814"
        KATAI += ",tb1.J401815 as tb1_J401815"

        ' Group 9 closes the tb1 list. The tb2 items that follow are appended directly after it,
        ' so they must keep their leading commas.
        KATAI += ",tb1.J401901 as tb1_J401901"
        KATAI += ",tb1.J401902 as tb1_J401902"
        KATAI += ",tb1.J401903 as tb1_J401903"
        KATAI += ",tb1.J401904 as tb1_J401904"
        KATAI += ",tb1.J401905 as tb1_J401905"
        KATAI += ",tb1.J401906 as tb1_J401906"
        KATAI += ",tb1.J401907 as tb1_J401907"
        KATAI += ",tb1.J401908 as tb1_J401908"
        KATAI += ",tb1.J401909 as tb1_J401909"
        KATAI += ",tb1.J401910 as tb1_J401910"
        KATAI += ",tb1.J401911 as tb1_J401911"
        KATAI += ",tb1.J401912 as tb1_J401912"
        KATAI += ",tb1.J401913 as tb1_J401913"
        KATAI += ",tb1.J401914 as tb1_J401914"
        KATAI += ",tb1.J401915 as tb1_J401915"

        'JISY08KF721
        KATAI += ",tb2.DIV as tb2_DIV"
        ' Detail field J001g feeds result group g. J0016 is neither selected nor written, which
        ' matches the absent group 6.
        KATAI += ",tb2.J0010 as tb2_J0010"
        ' Each tb2 field is read once per row under its alias. Its value is written to exactly one
        ' of the fifteen slot columns of its group, and the row's DIV decides which one.
        KATAI += ",tb2.J0011 as tb2_J0011"
        KATAI += ",tb2.J0012 as tb2_J0012"
        KATAI += ",tb2.J0013 as tb2_J0013"
        KATAI += ",tb2.J0014 as tb2_J0014"
        KATAI += ",tb2.J0015 as tb2_J0015"
        KATAI += ",tb2.J0017 as tb2_J0017"
        KATAI += ",tb2.J0018 as tb2_J0018"
        KATAI += ",tb2.J0019 as tb2_J0019"

        ' The from clause starts with a space so that it does not fuse with the last selected
        ' alias. The join, where and order by fragments below also start with a space for the same
        ' reason.
        KATAI += " from JISYFINP4 as tb1"

        ' Because this is an inner join, a result row with no detail row in range is not updated.
        ' A detail row with no matching result row produces no update at all.
        KATAI += " inner join JISY08KF721 as tb2"
        ' All three key columns take part in the join. With fewer of them, a detail row would be
        ' paired with result rows of other TCD or HCD values, and the loop would then write its
        ' values into those rows as well.
        KATAI += " on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV 46 to 60 are selected, which is exactly the range of the branches below. The
        ' kind is embedded as a quoted literal with single quotes doubled, so a quote inside g区分
        ' stays part of the value.
        KATAI += " where tb2.DIV between 46 and 60 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The year is compared as quoted text and the prefecture as a bare number, so the
        ' prefecture value must render as a numeric literal.
        KATAI += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Updates are issued in ascending DIV order. If two joined rows share a DIV and the same
        ' key, the one read later overwrites the earlier values.
        KATAI += " order by tb2.DIV;"
        ' Both the SELECT and every UPDATE run inside this Try. A failure in any of them therefore
        ' goes to the Catch, and the loop stops at the row that failed.
        Try
            ' ExecuteSql2 hands back the reader that the loop consumes forward only. Every field
            ' of a row is taken from dw1.Item while that row is current, before the next Read
            ' moves past it.
            dw1 = db.ExecuteSql2(KATAI, -1)
            ' With no matching rows, nothing is updated and the method still returns True.
            If dw1.HasRows() = True Then
                ' Read moves to the next joined row and returns False after the last one, which
                ' ends the loop. Rows arrive sorted by DIV, so for a single key the slots are
                ' written from 01 upward.
                While dw1.Read()
                    ' The statement is rebuilt from scratch for every row, so no assignment
                    ' carries over from the previous category.
                    Dim KATAI1 As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value. This leaves the data unchanged, but it gives
                    ' the SET list a first item so that every category assignment below can begin
                    ' with a comma. If this item were removed, the statement would start with ",
                    ' J40...".
                    KATAI1 += " NENDO =  " & "'" + Replace(dw1.Item("tb1_NENDO").ToString(), "'", "''") + "'"

                    ' The slot equals DIV minus 45, so DIV 46 writes slot 01 and DIV 60 writes
                    ' slot 15. For example, DIV 50 sends J0013 to J401305, since 50 - 45 = 5. The
                    ' comparison is on the late-bound field value, and only one branch per group
                    ' can match a row. Group 0 is the only group written as a quoted string, with
                    ' embedded quotes doubled.
                    If dw1.Item("tb2_DIV") = 46 Then
                        ' For DIV 46 only this branch of group 0 fires. A J0010 value of A'B
                        ' becomes the literal 'A''B'. A NULL J0010 gives '' because its ToString
                        ' text is empty, so group 0 is written as an empty string and never as the
                        ' NULL literal.
                        KATAI1 += ",J401001 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        ' DIV 47 gives slot 2 because 47 - 45 = 2, so the column is J401002. The
                        ' branches are separate If blocks rather than ElseIf, so each one is
                        ' tested even after an earlier one matched. Only one matches because each
                        ' compares against a different DIV.
                        KATAI1 += ",J401002 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401003 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401004 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401005 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401006 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401007 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401008 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401009 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401010 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401011 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401012 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401013 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401014 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        ' DIV 60 writes slot 15 and is the largest value the where clause lets
                        ' through, so no branch beyond 60 is needed in any group.
                        KATAI1 += ",J401015 =  " & "'" + Replace(dw1.Item("tb2_J0010").ToString(), "'", "''") + "'"
                    End If

                    ' nullPos is the text length after group 0, so the substitution after group 9
                    ' works only on the unquoted part. That part gets a comma appended, each "=
                    ' ," becomes "=  NULL,", and TrimEnd drops the trailing comma. For example,
                    ' ",J401105 =  ,J401205 =  7" becomes ",J401105 =  NULL,J401205 =  7". The
                    ' NENDO item and group 0 lie before nullPos and are never rewritten. The two
                    ' spaces after each "=" must stay, or the match fails.
                    Dim nullPos As Integer = KATAI1.Length
                    ' From here on, groups 1 to 5 and 7 to 9 insert the field's text form without
                    ' quotes. The value's ToString output becomes the SQL literal as is.
                    If dw1.Item("tb2_DIV") = 46 Then
                        ' For DIV 46 this writes J0011 into J401101. A value whose text is 12 is
                        ' inserted as 12. A NULL leaves ",J401101 =  " with nothing after the two
                        ' spaces, and the later substitution turns that into NULL.
                        KATAI1 += ",J401101 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401102 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401103 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401104 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401105 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401106 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401107 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401108 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401109 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401110 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401111 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401112 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401113 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401114 =  " & dw1.Item("tb2_J0011").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401115 =  " & dw1.Item("tb2_J0011").ToString()
                    End If

                    ' Group 2 takes J0012. DIV 47 picks J401202. No other J4012xx column appears
                    ' in that row's statement, so the other fourteen columns of group 2 keep their
                    ' stored values.
                    If dw1.Item("tb2_DIV") = 46 Then
                        KATAI1 += ",J401201 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401202 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401203 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401204 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401205 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401206 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401207 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401208 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401209 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401210 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401211 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401212 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401213 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401214 =  " & dw1.Item("tb2_J0012").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401215 =  " & dw1.Item("tb2_J0012").ToString()
                    End If

                    ' Group 3 takes J0013. Every branch in one pass tests the same DIV, so all
                    ' groups in a statement use the same slot and the columns set differ only in
                    ' their group digit. For DIV 48 the group 3 column is J401303.
                    If dw1.Item("tb2_DIV") = 46 Then
                        KATAI1 += ",J401301 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401302 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401303 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401304 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401305 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401306 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401307 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401308 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401309 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401310 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401311 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401312 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401313 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401314 =  " & dw1.Item("tb2_J0013").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401315 =  " & dw1.Item("tb2_J0013").ToString()
                    End If

                    ' Group 4 takes J0014. For DIV 53, 53 - 45 = 8, so the value lands in J401408.
                    If dw1.Item("tb2_DIV") = 46 Then
                        KATAI1 += ",J401401 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401402 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401403 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401404 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401405 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401406 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401407 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401408 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401409 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401410 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401411 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401412 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401413 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401414 =  " & dw1.Item("tb2_J0014").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401415 =  " & dw1.Item("tb2_J0014").ToString()
                    End If

                    ' Group 5 takes J0015. For DIV 58, 58 - 45 = 13, so the column is J401513.
                    If dw1.Item("tb2_DIV") = 46 Then
                        KATAI1 += ",J401501 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401502 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401503 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401504 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401505 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401506 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401507 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401508 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401509 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401510 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401511 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401512 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401513 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401514 =  " & dw1.Item("tb2_J0015").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401515 =  " & dw1.Item("tb2_J0015").ToString()
                    End If

                    ' Group 7 follows group 5 directly. Field J0017 goes to the J4017xx columns,
                    ' keeping the group digit equal to the field's last digit.
                    If dw1.Item("tb2_DIV") = 46 Then
                        ' For DIV 46, group 7 writes J0017 to J401701. Group digit 6 is skipped
                        ' throughout, so this method never sets any J4016xx column, whatever DIV
                        ' arrives.
                        KATAI1 += ",J401701 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401702 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401703 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401704 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401705 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401706 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401707 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401708 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401709 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401710 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401711 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401712 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401713 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401714 =  " & dw1.Item("tb2_J0017").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401715 =  " & dw1.Item("tb2_J0017").ToString()
                    End If

                    If dw1.Item("tb2_DIV") = 46 Then
                        ' Group 8 takes J0018. With DIV 56 the slot is 11, since 56 - 45 = 11, and
                        ' the column is J401811.
                        KATAI1 += ",J401801 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401802 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401803 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401804 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401805 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401806 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401807 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401808 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401809 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401810 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401811 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401812 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401813 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401814 =  " & dw1.Item("tb2_J0018").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        KATAI1 += ",J401815 =  " & dw1.Item("tb2_J0018").ToString()
                    End If

                    If dw1.Item("tb2_DIV") = 46 Then
                        ' Group 9 is the last group, and DIV 46 writes J401901 here. If J0019 is
                        ' NULL, this is the final item, and its empty value is followed only by
                        ' the comma appended during substitution. That appended comma is how the
                        ' last item also becomes NULL.
                        KATAI1 += ",J401901 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 47 Then
                        KATAI1 += ",J401902 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 48 Then
                        KATAI1 += ",J401903 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 49 Then
                        KATAI1 += ",J401904 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 50 Then
                        KATAI1 += ",J401905 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 51 Then
                        KATAI1 += ",J401906 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 52 Then
                        KATAI1 += ",J401907 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 53 Then
                        KATAI1 += ",J401908 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 54 Then
                        KATAI1 += ",J401909 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 55 Then
                        KATAI1 += ",J401910 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 56 Then
                        KATAI1 += ",J401911 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 57 Then
                        KATAI1 += ",J401912 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 58 Then
                        KATAI1 += ",J401913 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 59 Then
                        KATAI1 += ",J401914 =  " & dw1.Item("tb2_J0019").ToString()
                    End If
                    If dw1.Item("tb2_DIV") = 60 Then
                        ' With DIV 60, the statement now sets J401015, J401115, J401215, J401315,
                        ' J401415, J401515, J401715, J401815 and J401915, nine columns plus NENDO
                        ' and nothing else.
                        KATAI1 += ",J401915 =  " & dw1.Item("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    KATAI1 = KATAI1.Substring(0, nullPos) & (KATAI1.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the key of the tb1 row joined to this detail row, so
                    ' the update hits the same row the join matched. NENDO is quoted with embedded
                    ' quotes doubled, while TCD and HCD are inserted bare and must render as
                    ' numeric literals.
                    KATAI1 += " where NENDO = '" & Replace(dw1.Item("tb1_NENDO").ToString(), "'", "''") & "'"
                    ' dw1.Item returns the field as an Object, and & turns it into text. The inner
                    ' join's equality test never pairs a NULL TCD or HCD, so these keys always
                    ' carry a value here.
                    KATAI1 += " and TCD = " & dw1.Item("tb1_TCD")
                    ' With NENDO n, TCD 13, HCD 7 and DIV 50, the finished text reads UPDATE
                    ' JISYFINP4 SET  NENDO =  'n',J401005 =  '...',J401105 =  ... and so on
                    ' through J401905, then where NENDO = 'n' and TCD = 13 and HCD = 7; with the
                    ' semicolon ending the statement.
                    KATAI1 += " and HCD = " & dw1.Item("tb1_HCD") & ";"
                    ' Each row's update is sent on its own as soon as it is built. If a later row
                    ' fails, updates already sent for earlier rows have already been issued.
                    db.ExecuteSql(KATAI1, -1)
                End While
            End If
            ' This point is reached both after all rows are processed and when the query returns
            ' no rows.
            J070211FS8 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Callers see the failure as an exception, never as a False result.
            Throw New Exception("J070211FS8 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop ends normally or by an exception. The check
            ' covers a failure inside ExecuteSql2 itself, where dw1 would still be Nothing.
            If dw1 IsNot Nothing Then
                ' Dispose closes the reader. It runs only after the last ExecuteSql call, so the
                ' reader stays open while all the updates are sent.
                dw1.Dispose()
            End If
        End Try
    End Function
End Class
