' Copies the figures of one category from JISY08KF711 into the numbered slot columns of JISYFINP4,
' for a single year and TCD. J070111FS8 runs one SELECT that joins the two tables on NENDO, TCD
' and HCD. It then walks the reader and, for each joined row, builds and runs an UPDATE that
' writes nine values into the slot chosen by that row's DIV. The year and TCD come from
' class-level members, and all database access goes through the class's db object. Each UPDATE
' runs while the SELECT reader is still open, and the reader is disposed in Finally whatever the
' outcome.
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms   ' 20210421 AspNet5期項目 Webフォーム対応

Partial Public Class ClsPrtput


    '2021/06/18 緊急 「事務1」の一括印刷
    Public Function J070111FS8(ByVal g区分 As String) As Boolean

        ' For the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, this copies each JISY08KF711 row of
        ' category g区分 with DIV 46 to 60 into its slot columns on the JISYFINP4 row with the same
        ' NENDO, TCD and HCD. Rows are only updated, never inserted, and the inner join drops any
        ' JISY08KF711 row that has no JISYFINP4 row, so the target rows must already exist.
        Dim myReader As OdbcDataReader = Nothing
        ' Any exception is rethrown by the Catch, so the caller gets either True or an exception.
        ' False is never returned.
        J070111FS8 = False

        ' Every column is aliased with its table prefix because both tables have NENDO, TCD and
        ' HCD. The loop reads values only through these tb1_ and tb2_ aliases.
        Dim strsql As String = "select "

        '2021/06/03 複数ページ作成用
        strsql &= " tb1.NENDO as tb1_NENDO"
        ' NENDO is aliased on the line above, and TCD and HCD here. The loop builds the WHERE of
        ' each UPDATE from these three aliased keys, so the UPDATE targets the same key that
        ' matched in the join. NENDO goes into that WHERE quoted, while TCD and HCD are appended
        ' without quotes, so their values must read as numeric literals.
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        ' The fifteen J4010xx columns are slots 01 to 15 of the first group, the only group
        ' written as quoted text. Each slot number is DIV minus 45, so this column, slot 01, pairs
        ' with DIV 46.
        strsql &= ",tb1.J401001 as tb1_J401001"
        strsql &= ",tb1.J401002 as tb1_J401002"
        strsql &= ",tb1.J401003 as tb1_J401003"
        strsql &= ",tb1.J401004 as tb1_J401004"
        strsql &= ",tb1.J401005 as tb1_J401005"
        strsql &= ",tb1.J401006 as tb1_J401006"
        strsql &= ",tb1.J401007 as tb1_J401007"
        strsql &= ",tb1.J401008 as tb1_J401008"
        strsql &= ",tb1.J401009 as tb1_J401009"
        strsql &= ",tb1.J401010 as tb1_J401010"
        strsql &= ",tb1.J401011 as tb1_J401011"
        strsql &= ",tb1.J401012 as tb1_J401012"
        strsql &= ",tb1.J401013 as tb1_J401013"
        strsql &= ",tb1.J401014 as tb1_J401014"
        strsql &= ",tb1.J401015 as tb1_J401015"

        ' J4011xx through J4019xx follow the same fifteen-slot pattern, one block of columns per
        ' group digit. The loop fills them from J0011 through J0019 in turn.
        strsql &= ",tb1.J401101 as tb1_J401101"
        strsql &= ",tb1.J401102 as tb1_J401102"
        strsql &= ",tb1.J401103 as tb1_J401103"
        strsql &= ",tb1.J401104 as tb1_J401104"
        strsql &= ",tb1.J401105 as tb1_J401105"
        strsql &= ",tb1.J401106 as tb1_J401106"
        strsql &= ",tb1.J401107 as tb1_J401107"
        strsql &= ",tb1.J401108 as tb1_J401108"
        strsql &= ",tb1.J401109 as tb1_J401109"
        strsql &= ",tb1.J401110 as tb1_J401110"
        strsql &= ",tb1.J401111 as tb1_J401111"
        strsql &= ",tb1.J401112 as tb1_J401112"
        strsql &= ",tb1.J401113 as tb1_J401113"
        strsql &= ",tb1.J401114 as tb1_J401114"
        strsql &= ",tb1.J401115 as tb1_J401115"

        strsql &= ",tb1.J401201 as tb1_J401201"
        strsql &= ",tb1.J401202 as tb1_J401202"
        strsql &= ",tb1.J401203 as tb1_J401203"
        strsql &= ",tb1.J401204 as tb1_J401204"
        strsql &= ",tb1.J401205 as tb1_J401205"
        strsql &= ",tb1.J401206 as tb1_J401206"
        strsql &= ",tb1.J401207 as tb1_J401207"
        strsql &= ",tb1.J401208 as tb1_J401208"
        strsql &= ",tb1.J401209 as tb1_J401209"
        strsql &= ",tb1.J401210 as tb1_J401210"
        strsql &= ",tb1.J401211 as tb1_J401211"
        strsql &= ",tb1.J401212 as tb1_J401212"
        strsql &= ",tb1.J401213 as tb1_J401213"
        strsql &= ",tb1.J401214 as tb1_J401214"
        strsql &= ",tb1.J401215 as tb1_J401215"

        strsql &= ",tb1.J401301 as tb1_J401301"
        strsql &= ",tb1.J401302 as tb1_J401302"
        strsql &= ",tb1.J401303 as tb1_J401303"
        strsql &= ",tb1.J401304 as tb1_J401304"
        strsql &= ",tb1.J401305 as tb1_J401305"
        strsql &= ",tb1.J401306 as tb1_J401306"
        strsql &= ",tb1.J401307 as tb1_J401307"
        strsql &= ",tb1.J401308 as tb1_J401308"
        strsql &= ",tb1.J401309 as tb1_J401309"
        strsql &= ",tb1.J401310 as tb1_J401310"
        strsql &= ",tb1.J401311 as tb1_J401311"
        strsql &= ",tb1.J401312 as tb1_J401312"
        strsql &= ",tb1.J401313 as tb1_J401313"
        strsql &= ",tb1.J401314 as tb1_J401314"
        strsql &= ",tb1.J401315 as tb1_J401315"

        strsql &= ",tb1.J401401 as tb1_J401401"
        strsql &= ",tb1.J401402 as tb1_J401402"
        strsql &= ",tb1.J401403 as tb1_J401403"
        strsql &= ",tb1.J401404 as tb1_J401404"
        strsql &= ",tb1.J401405 as tb1_J401405"
        strsql &= ",tb1.J401406 as tb1_J401406"
        strsql &= ",tb1.J401407 as tb1_J401407"
        strsql &= ",tb1.J401408 as tb1_J401408"
        strsql &= ",tb1.J401409 as tb1_J401409"
        strsql &= ",tb1.J401410 as tb1_J401410"
        strsql &= ",tb1.J401411 as tb1_J401411"
        strsql &= ",tb1.J401412 as tb1_J401412"
        strsql &= ",tb1.J401413 as tb1_J401413"
        strsql &= ",tb1.J401414 as tb1_J401414"
        strsql &= ",tb1.J401415 as tb1_J401415"

        strsql &= ",tb1.J401501 as tb1_J401501"
        strsql &= ",tb1.J401502 as tb1_J401502"
        strsql &= ",tb1.J401503 as tb1_J401503"
        strsql &= ",tb1.J401504 as tb1_J401504"
        strsql &= ",tb1.J401505 as tb1_J401505"
        strsql &= ",tb1.J401506 as tb1_J401506"
        strsql &= ",tb1.J401507 as tb1_J401507"
        strsql &= ",tb1.J401508 as tb1_J401508"
        strsql &= ",tb1.J401509 as tb1_J401509"
        strsql &= ",tb1.J401510 as tb1_J401510"
        strsql &= ",tb1.J401511 as tb1_J401511"
        strsql &= ",tb1.J401512 as tb1_J401512"
        strsql &= ",tb1.J401513 as tb1_J401513"
        strsql &= ",tb1.J401514 as tb1_J401514"
        strsql &= ",tb1.J401515 as tb1_J401515"

        strsql &= ",tb1.J401701 as tb1_J401701"
        strsql &= ",tb1.J401702 as tb1_J401702"
        strsql &= ",tb1.J401703 as tb1_J401703"
        strsql &= ",tb1.J401704 as tb1_J401704"
        strsql &= ",tb1.J401705 as tb1_J401705"
        strsql &= ",tb1.J401706 as tb1_J401706"
        strsql &= ",tb1.J401707 as tb1_J401707"
        strsql &= ",tb1.J401708 as tb1_J401708"
        strsql &= ",tb1.J401709 as tb1_J401709"
        strsql &= ",tb1.J401710 as tb1_J401710"
        strsql &= ",tb1.J401711 as tb1_J401711"
        strsql &= ",tb1.J401712 as tb1_J401712"
        strsql &= ",tb1.J401713 as tb1_J401713"
        strsql &= ",tb1.J401714 as tb1_J401714"
        strsql &= ",tb1.J401715 as tb1_J401715"

        strsql &= ",tb1.J401801 as tb1_J401801"
        strsql &= ",tb1.J401802 as tb1_J401802"
        strsql &= ",tb1.J401803 as tb1_J401803"
        strsql &= ",tb1.J401804 as tb1_J401804"
        strsql &= ",tb1.J401805 as tb1_J401805"
        strsql &= ",tb1.J401806 as tb1_J401806"
        strsql &= ",tb1.J401807 as tb1_J401807"
        strsql &= ",tb1.J401808 as tb1_J401808"
        strsql &= ",tb1.J401809 as tb1_J401809"
        strsql &= ",tb1.J401810 as tb1_J401810"
        strsql &= ",tb1.J401811 as tb1_J401811"
        strsql &= ",tb1.J401812 as tb1_J401812"
        strsql &= ",tb1.J401813 as tb1_J401813"
        strsql &= ",tb1.J401814 as tb1_J401814"
        strsql &= ",tb1.J401815 as tb1_J401815"

        strsql &= ",tb1.J401901 as tb1_J401901"
        strsql &= ",tb1.J401902 as tb1_J401902"
        strsql &= ",tb1.J401903 as tb1_J401903"
        strsql &= ",tb1.J401904 as tb1_J401904"
        strsql &= ",tb1.J401905 as tb1_J401905"
        strsql &= ",tb1.J401906 as tb1_J401906"
        strsql &= ",tb1.J401907 as tb1_J401907"
        strsql &= ",tb1.J401908 as tb1_J401908"
        strsql &= ",tb1.J401909 as tb1_J401909"
        strsql &= ",tb1.J401910 as tb1_J401910"
        strsql &= ",tb1.J401911 as tb1_J401911"
        strsql &= ",tb1.J401912 as tb1_J401912"
        strsql &= ",tb1.J401913 as tb1_J401913"
        strsql &= ",tb1.J401914 as tb1_J401914"
        strsql &= ",tb1.J401915 as tb1_J401915"


        ' Each JISY08KF711 row holds one value per group for a single division, while one
        ' JISYFINP4 row holds fifteen divisions side by side. The loop turns rows into columns:
        ' fifteen source rows with DIV 46 to 60 for one key fill all 15 × 9 = 135 slot columns of
        ' one target row.
        strsql &= ",tb2.DIV as tb2_DIV"
        strsql &= ",tb2.J0010 as tb2_J0010"
        strsql &= ",tb2.J0011 as tb2_J0011"
        strsql &= ",tb2.J0012 as tb2_J0012"
        strsql &= ",tb2.J0013 as tb2_J0013"
        strsql &= ",tb2.J0014 as tb2_J0014"
        strsql &= ",tb2.J0015 as tb2_J0015"
        strsql &= ",tb2.J0017 as tb2_J0017"
        strsql &= ",tb2.J0018 as tb2_J0018"
        strsql &= ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table written to and tb2 the table read from. The filters below put NENDO and
        ' TCD on tb1 and DIV and KBN on tb2. Because the join requires equal keys, the NENDO and
        ' TCD filters on tb1 also restrict which tb2 rows take part.
        strsql &= " from JISYFINP4" & " as tb1"
        ' Several JISY08KF711 rows can share one key with different DIVs, and each becomes its own
        ' joined row. For example, DIVs 46 and 47 under the same HCD give two UPDATEs of the same
        ' target row. The first fills slot 01 of every group and the second fills slot 02, and
        ' neither touches the other's columns, because SET names only the current slot.
        strsql &= " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The range 46 to 60 matches the fifteen If blocks per group below. A DIV outside it would
        ' match no block, and its UPDATE would only set NENDO to itself. Doubling the single
        ' quotes in g区分 keeps an embedded quote inside the literal.
        strsql &= " where tb2.DIV between 46 and 60 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' ORDER BY DIV only fixes the order of the writes. Different DIVs write different columns,
        ' so the order matters only if the same key and DIV appear twice under one KBN. In that
        ' case the row read last wins, and this ORDER BY does not decide which row that is. The
        ' year and TCD come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, not from arguments, so both must hold
        ' the wanted values before the call. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted without quotes, so its
        ' ToString must be a plain numeric literal.
        strsql &= " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The query and every per-row UPDATE run inside this Try, so a failure in any of them goes
        ' to the Catch. This method does no rollback, so UPDATEs issued before a failing one are
        ' not undone here.
        Try
            ' The returned reader stays open through the whole loop, because each row is read just
            ' before its UPDATE is built. It is closed only in Finally.
            myReader = db.ExecuteSql2(strsql, -1)

            ' When nothing matches, no row is written and the function still returns True.
            If myReader.HasRows = True Then
                ' Read moves to the next joined row and returns False after the last one. Each
                ' row, in DIV order, therefore produces exactly one UPDATE, and the loop body
                ' never runs with no current row.
                Do Until myReader.Read = False
                    ' NENDO is assigned its own value first so that SET always has a leading
                    ' assignment. Every column added after it can then start with a comma.
                    Dim strUpd = "UPDATE JISYFINP4 SET "

                    '2020/10/08 基礎情報28月13日（日）対応 Insert→UPDATE
                    strUpd += " NENDO =  " & "'" + Replace(myReader.Item("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Each row fills one slot in every group. The slot is DIV − 45, written as two
                    ' digits after the group digits. For example, DIV 50 gives slot 05, so J401005
                    ' gets J0010, J401105 gets J0011, and so on up to J401905 from J0019. Only one
                    ' If per group can match a row, so each UPDATE sets exactly nine columns
                    ' besides NENDO.
                    If myReader.Item("tb2_DIV") = 46 Then
                        ' J0010 is wrapped in quotes with any embedded quote doubled, so J4010xx
                        ' receives it as a text literal.
                        strUpd += ",J401001 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' The fifteen tests in a group compare the same DIV with 46 to 60 in turn, so
                    ' at most one of them appends anything. Item returns an Object, and comparing
                    ' it with an integer literal is resolved at run time on every test.
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401002 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401003 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401004 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401005 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401006 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401007 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401008 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401009 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401010 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401011 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401012 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401013 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401014 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401015 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If


                    ' nullPos marks where the unquoted numeric assignments begin, after NENDO and
                    ' the quoted J4010 one, so the NULL rewrite after the last group looks only at
                    ' the tail. A NULL J0010 becomes '' and stays an empty text, because
                    ' DBNull.ToString gives an empty string and the quotes hide it from the
                    ' pattern. For example, with DIV 50 and J0011 NULL, the tail starts ",J401105
                    ' =  ,J401205 =  3", and the rewrite turns it into ",J401105 =  NULL,J401205 =
                    ' 3". The match needs exactly two spaces after each "=", so the assignments
                    ' below must keep that spacing.
                    Dim nullPos As Integer = strUpd.Length
                    ' J0011 fills the J4011 group with the same slot rule. For example, DIV 46
                    ' gives 46 − 45 = 1 and writes J401101.
                    If myReader.Item("tb2_DIV") = 46 Then
                        ' From J0011 on, the values are appended without quotes, so these columns
                        ' take numeric literals. Only the J4010 group above is written as quoted
                        ' text.
                        strUpd += ",J401101 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401102 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401103 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401104 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401105 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401106 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401107 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401108 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401109 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401110 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401111 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401112 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401113 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401114 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401115 =  " & myReader.Item("tb2_J0011").ToString
                    End If

                    ' J0012 fills J4012xx. DIV 58 gives 58 − 45 = 13, so the value lands in
                    ' J401213.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401201 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401202 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401203 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401204 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401205 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401206 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401207 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401208 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401209 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401210 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401211 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401212 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401213 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401214 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401215 =  " & myReader.Item("tb2_J0012").ToString
                    End If

                    ' J0013 fills J4013xx. DIV 60, the top of the range, gives slot 15 and writes
                    ' J401315.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401301 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401302 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401303 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401304 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401305 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401306 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401307 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401308 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401309 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401310 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401311 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401312 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401313 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401314 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401315 =  " & myReader.Item("tb2_J0013").ToString
                    End If

                    ' J0014 fills J4014xx. DIV 53 gives slot 08 and writes J401408.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401401 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401402 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401403 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401404 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401405 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401406 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401407 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401408 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401409 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401410 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401411 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401412 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401413 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401414 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401415 =  " & myReader.Item("tb2_J0014").ToString
                    End If

                    ' J0015 fills J4015xx, the last group before the step to group 7. DIV 47 gives
                    ' slot 02 and writes J401502.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401501 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401502 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401503 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401504 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401505 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401506 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401507 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401508 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401509 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401510 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401511 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401512 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401513 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401514 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401515 =  " & myReader.Item("tb2_J0015").ToString
                    End If

                    ' The groups run 0 to 5 and then 7 to 9, and neither the source nor the target
                    ' has a group 6. Adding a group means adding its tb2 column to the SELECT and
                    ' its fifteen slot blocks here together.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401701 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401702 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401703 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401704 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401705 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401706 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401707 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401708 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401709 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401710 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401711 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401712 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401713 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401714 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401715 =  " & myReader.Item("tb2_J0017").ToString
                    End If

                    ' J0018 fills J4018xx. DIV 55 gives slot 10 and writes J401810.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401801 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401802 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401803 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401804 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401805 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401806 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401807 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401808 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401809 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401810 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401811 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401812 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401813 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401814 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401815 =  " & myReader.Item("tb2_J0018").ToString
                    End If

                    ' J0019 fills J4019xx, the last group, so its assignment ends the SET list.
                    ' When J0019 is NULL the list ends with "=  " and no comma after it. The
                    ' rewrite that follows therefore appends a comma before matching and trims the
                    ' trailing commas afterwards, which also lets this final empty value become
                    ' NULL.
                    If myReader.Item("tb2_DIV") = 46 Then
                        strUpd += ",J401901 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 47 Then
                        strUpd += ",J401902 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 48 Then
                        strUpd += ",J401903 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 49 Then
                        strUpd += ",J401904 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 50 Then
                        strUpd += ",J401905 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 51 Then
                        strUpd += ",J401906 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 52 Then
                        strUpd += ",J401907 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 53 Then
                        strUpd += ",J401908 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 54 Then
                        strUpd += ",J401909 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 55 Then
                        strUpd += ",J401910 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 56 Then
                        strUpd += ",J401911 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 57 Then
                        strUpd += ",J401912 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 58 Then
                        strUpd += ",J401913 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 59 Then
                        strUpd += ",J401914 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    ' After this block the string holds NENDO plus one assignment per group. The
                    ' NULL rewrite, the WHERE on the row's own NENDO, TCD and HCD, and the
                    ' execution of the UPDATE all follow before Read moves on.
                    If myReader.Item("tb2_DIV") = 60 Then
                        strUpd += ",J401915 =  " & myReader.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUpd = strUpd.Substring(0, nullPos) & (strUpd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' データセット 
                    strUpd += " where NENDO = " & "'" & Replace(myReader.Item("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & myReader.Item("tb1_TCD") & " and HCD = " & myReader.Item("tb1_HCD") & ";"

                    ' One UPDATE is run per DIV row, inside the read loop, while the reader is
                    ' still open.
                    db.ExecuteSql(strUpd, -1)  '2020/10/08 基礎情報28月13日（日）対応 Insert→UPDATE

                Loop

            End If

            ' Reached both after the last row and when the query returned no rows. Every UPDATE
            ' has been issued by then, so True means each of them ran without raising an
            ' exception.
            J070111FS8 = True
            ' Leaving from inside Try still runs Finally, so the reader is disposed on success as
            ' well.
            Exit Function

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. This lets the caller tell which print step failed.
            Throw New Exception("J070111FS8 " + ex.Message, ex)
        Finally
            ' myReader is still Nothing if ExecuteSql2 threw, which is why it is checked first.
            ' Finally runs after the Catch has built its new exception, so the reader is disposed
            ' before that exception leaves the method.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

    End Function

End Class
