' Copies the rows of JISY08F11C whose DIV is 31 to 45 into fixed slot columns of JISYFINP3, for
' the NENDO and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT joins the two tables on NENDO,
' TCD and HCD. For each joined row, the method builds and runs its own UPDATE, which writes one
' text value and eight amounts into the slot given by DIV. The db object runs both the query and
' the updates, and the two g values are read at call time, so all three must be set before the
' call. All SQL is built as literal text.
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsFinImg
Imports TALBETRA.ClsSysteiFsテーブル

Partial Public Class ClsPrtput



    ''' <summary>
    ''' データセット修正　令和2年度から　財産　表示順の修正
    ''' </summary>
    Public Function J07013FS7() As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader. If ExecuteSql2 throws, there is nothing to dispose.
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' Returns True once every matching row has been rewritten, including when nothing matches.
        ' Any failure is rethrown from the Catch, so a call that completes never returns False.
        J07013FS7 = False

        ' Each result row pairs one JISYFINP3 row with the JISY08F11C row that has the same NENDO,
        ' TCD and HCD. Of the tb1 columns, only NENDO, TCD and HCD are read back below.
        Dim strSQL As String = "select "
        ' Every column gets a tb1_ or tb2_ alias because both tables have NENDO, TCD and HCD. The
        ' loop reads fields by these alias names, so renaming an alias here means renaming every
        ' rs lookup that uses it.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' The J301 columns run from J301g01 to J301g15 for g = 0 to 5 and 7 to 9. That is nine
        ' groups of 15, 135 columns in all, exactly the set the UPDATE can write. Group 0 receives
        ' the quoted J0010 text; the other eight groups receive the unquoted amounts.
        strSQL &= ",tb1.J301001 as tb1_J301001"
        strSQL &= ",tb1.J301002 as tb1_J301002"
        strSQL &= ",tb1.J301003 as tb1_J301003"
        strSQL &= ",tb1.J301004 as tb1_J301004"
        strSQL &= ",tb1.J301005 as tb1_J301005"
        strSQL &= ",tb1.J301006 as tb1_J301006"
        strSQL &= ",tb1.J301007 as tb1_J301007"
        strSQL &= ",tb1.J301008 as tb1_J301008"
        strSQL &= ",tb1.J301009 as tb1_J301009"
        strSQL &= ",tb1.J301010 as tb1_J301010"
        strSQL &= ",tb1.J301011 as tb1_J301011"
        strSQL &= ",tb1.J301012 as tb1_J301012"
        strSQL &= ",tb1.J301013 as tb1_J301013"
        strSQL &= ",tb1.J301014 as tb1_J301014"
        strSQL &= ",tb1.J301015 as tb1_J301015"

        ' From here on, each group of 15 pairs with one source amount column, J0011 for this
        ' group. Inside every group the slot order 01 to 15 follows DIV 31 to 45.
        strSQL &= ",tb1.J301101 as tb1_J301101"
        strSQL &= ",tb1.J301102 as tb1_J301102"
        strSQL &= ",tb1.J301103 as tb1_J301103"
        strSQL &= ",tb1.J301104 as tb1_J301104"
        strSQL &= ",tb1.J301105 as tb1_J301105"
        strSQL &= ",tb1.J301106 as tb1_J301106"
        strSQL &= ",tb1.J301107 as tb1_J301107"
        strSQL &= ",tb1.J301108 as tb1_J301108"
        strSQL &= ",tb1.J301109 as tb1_J301109"
        strSQL &= ",tb1.J301110 as tb1_J301110"
        strSQL &= ",tb1.J301111 as tb1_J301111"
        strSQL &= ",tb1.J301112 as tb1_J301112"
        strSQL &= ",tb1.J301113 as tb1_J301113"
        strSQL &= ",tb1.J301114 as tb1_J301114"
        strSQL &= ",tb1.J301115 as tb1_J301115"

        strSQL &= ",tb1.J301201 as tb1_J301201"
        strSQL &= ",tb1.J301202 as tb1_J301202"
        strSQL &= ",tb1.J301203 as tb1_J301203"
        strSQL &= ",tb1.J301204 as tb1_J301204"
        strSQL &= ",tb1.J301205 as tb1_J301205"
        strSQL &= ",tb1.J301206 as tb1_J301206"
        strSQL &= ",tb1.J301207 as tb1_J301207"
        strSQL &= ",tb1.J301208 as tb1_J301208"
        strSQL &= ",tb1.J301209 as tb1_J301209"
        strSQL &= ",tb1.J301210 as tb1_J301210"
        strSQL &= ",tb1.J301211 as tb1_J301211"
        strSQL &= ",tb1.J301212 as tb1_J301212"
        strSQL &= ",tb1.J301213 as tb1_J301213"
        strSQL &= ",tb1.J301214 as tb1_J301214"
        strSQL &= ",tb1.J301215 as tb1_J301215"

        strSQL &= ",tb1.J301301 as tb1_J301301"
        strSQL &= ",tb1.J301302 as tb1_J301302"
        strSQL &= ",tb1.J301303 as tb1_J301303"
        strSQL &= ",tb1.J301304 as tb1_J301304"
        strSQL &= ",tb1.J301305 as tb1_J301305"
        strSQL &= ",tb1.J301306 as tb1_J301306"
        strSQL &= ",tb1.J301307 as tb1_J301307"
        strSQL &= ",tb1.J301308 as tb1_J301308"
        strSQL &= ",tb1.J301309 as tb1_J301309"
        strSQL &= ",tb1.J301310 as tb1_J301310"
        strSQL &= ",tb1.J301311 as tb1_J301311"
        strSQL &= ",tb1.J301312 as tb1_J301312"
        strSQL &= ",tb1.J301313 as tb1_J301313"
        strSQL &= ",tb1.J301314 as tb1_J301314"
        strSQL &= ",tb1.J301315 as tb1_J301315"

        strSQL &= ",tb1.J301401 as tb1_J301401"
        strSQL &= ",tb1.J301402 as tb1_J301402"
        strSQL &= ",tb1.J301403 as tb1_J301403"
        strSQL &= ",tb1.J301404 as tb1_J301404"
        strSQL &= ",tb1.J301405 as tb1_J301405"
        strSQL &= ",tb1.J301406 as tb1_J301406"
        strSQL &= ",tb1.J301407 as tb1_J301407"
        strSQL &= ",tb1.J301408 as tb1_J301408"
        strSQL &= ",tb1.J301409 as tb1_J301409"
        strSQL &= ",tb1.J301410 as tb1_J301410"
        strSQL &= ",tb1.J301411 as tb1_J301411"
        strSQL &= ",tb1.J301412 as tb1_J301412"
        strSQL &= ",tb1.J301413 as tb1_J301413"
        strSQL &= ",tb1.J301414 as tb1_J301414"
        strSQL &= ",tb1.J301415 as tb1_J301415"

        strSQL &= ",tb1.J301501 as tb1_J301501"
        strSQL &= ",tb1.J301502 as tb1_J301502"
        strSQL &= ",tb1.J301503 as tb1_J301503"
        strSQL &= ",tb1.J301504 as tb1_J301504"
        strSQL &= ",tb1.J301505 as tb1_J301505"
        strSQL &= ",tb1.J301506 as tb1_J301506"
        strSQL &= ",tb1.J301507 as tb1_J301507"
        strSQL &= ",tb1.J301508 as tb1_J301508"
        strSQL &= ",tb1.J301509 as tb1_J301509"
        strSQL &= ",tb1.J301510 as tb1_J301510"
        strSQL &= ",tb1.J301511 as tb1_J301511"
        strSQL &= ",tb1.J301512 as tb1_J301512"
        strSQL &= ",tb1.J301513 as tb1_J301513"
        strSQL &= ",tb1.J301514 as tb1_J301514"
        strSQL &= ",tb1.J301515 as tb1_J301515"

        strSQL &= ",tb1.J301701 as tb1_J301701"
        strSQL &= ",tb1.J301702 as tb1_J301702"
        strSQL &= ",tb1.J301703 as tb1_J301703"
        strSQL &= ",tb1.J301704 as tb1_J301704"
        strSQL &= ",tb1.J301705 as tb1_J301705"
        strSQL &= ",tb1.J301706 as tb1_J301706"
        strSQL &= ",tb1.J301707 as tb1_J301707"
        strSQL &= ",tb1.J301708 as tb1_J301708"
        strSQL &= ",tb1.J301709 as tb1_J301709"
        strSQL &= ",tb1.J301710 as tb1_J301710"
        strSQL &= ",tb1.J301711 as tb1_J301711"
        strSQL &= ",tb1.J301712 as tb1_J301712"
        strSQL &= ",tb1.J301713 as tb1_J301713"
        strSQL &= ",tb1.J301714 as tb1_J301714"
        strSQL &= ",tb1.J301715 as tb1_J301715"

        strSQL &= ",tb1.J301801 as tb1_J301801"
        strSQL &= ",tb1.J301802 as tb1_J301802"
        strSQL &= ",tb1.J301803 as tb1_J301803"
        strSQL &= ",tb1.J301804 as tb1_J301804"
        strSQL &= ",tb1.J301805 as tb1_J301805"
        strSQL &= ",tb1.J301806 as tb1_J301806"
        strSQL &= ",tb1.J301807 as tb1_J301807"
        strSQL &= ",tb1.J301808 as tb1_J301808"
        strSQL &= ",tb1.J301809 as tb1_J301809"
        strSQL &= ",tb1.J301810 as tb1_J301810"
        strSQL &= ",tb1.J301811 as tb1_J301811"
        strSQL &= ",tb1.J301812 as tb1_J301812"
        strSQL &= ",tb1.J301813 as tb1_J301813"
        strSQL &= ",tb1.J301814 as tb1_J301814"
        strSQL &= ",tb1.J301815 as tb1_J301815"

        strSQL &= ",tb1.J301901 as tb1_J301901"
        strSQL &= ",tb1.J301902 as tb1_J301902"
        strSQL &= ",tb1.J301903 as tb1_J301903"
        strSQL &= ",tb1.J301904 as tb1_J301904"
        strSQL &= ",tb1.J301905 as tb1_J301905"
        strSQL &= ",tb1.J301906 as tb1_J301906"
        strSQL &= ",tb1.J301907 as tb1_J301907"
        strSQL &= ",tb1.J301908 as tb1_J301908"
        strSQL &= ",tb1.J301909 as tb1_J301909"
        strSQL &= ",tb1.J301910 as tb1_J301910"
        strSQL &= ",tb1.J301911 as tb1_J301911"
        strSQL &= ",tb1.J301912 as tb1_J301912"
        strSQL &= ",tb1.J301913 as tb1_J301913"
        strSQL &= ",tb1.J301914 as tb1_J301914"
        strSQL &= ",tb1.J301915 as tb1_J301915"

        ' DIV selects the display slot. J0010 holds the item name and J0011 to J0019 hold its
        ' amounts for that slot.
        strSQL &= ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source column later wrapped in quotes. J0011 to J0019 are written as
        ' bare text, so they must read as numbers.
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        ' J0016 is not selected, so the reader has no tb2_J0016 field. Using it in the loop would
        ' first need a matching alias added here.
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"

        ' tb1 supplies the key values, and through the WHERE clause of each UPDATE it is also the
        ' table that gets rewritten.
        strSQL &= " from JISYFINP3 as tb1"
        ' Because this is an inner join, JISYFINP3 rows with no JISY08F11C row in the DIV range
        ' are left untouched.
        strSQL &= " inner join JISY08F11C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The 15 DIV values 31 to 45 map one-to-one onto the slot suffixes 01 to 15, which matches
        ' the 15 columns in each J301g group selected above.
        strSQL &= " where tb2.DIV between 31 and 45"
        ' Only the current NENDO and the current TCD are processed, across every HCD. NENDO is a
        ' text column, so its quotes are doubled; TCD is spliced in as a number. Rows are
        ' processed in ascending DIV order. If two source rows share a key and a DIV, the one read
        ' last overwrites the other.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' One Try covers both the query and every UPDATE. A failing UPDATE stops the loop at that
        ' row. UPDATEs already run for earlier rows are not undone here, so a rerun after a
        ' failure rewrites them with the same values.
        Try
            ' The reader stays open through the whole loop while db.ExecuteSql updates JISYFINP3,
            ' the table it reads from. No UPDATE changes NENDO, TCD or HCD, because NENDO is only
            ' set to itself. So the join keys that later rows depend on stay the same while the
            ' loop runs.
            rs = db.ExecuteSql2(strSQL, -1)
            ' If nothing matches, no UPDATE is run and the function still returns True.
            If rs.HasRows Then
                ' Rows arrive sorted by DIV, so all slot 01 updates run first, then slot 02, and
                ' so on. Each DIV writes its own set of columns, so this order does not change the
                ' end result when every key and DIV pair is distinct.
                While rs.Read
                    ' Each source row produces one UPDATE that fills one slot of one target row. A
                    ' target row with several DIVs is filled in over several statements.
                    Dim strｾｯﾄ As String = "UPDATE JISYFINP3 SET "

                    ' Assigning NENDO its own value changes nothing. It only gives the SET list a
                    ' first item, so every column clause below can begin with a comma even if no
                    ' DIV branch matches.
                    strｾｯﾄ += " NENDO =  " & "'" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'"
                    ' In each target column J301gnn, g is the last digit of the source column
                    ' J001g and nn is DIV - 30. For example, DIV 38 copies J0010 into J301008,
                    ' J0011 into J301108, and so on up to J0019 into J301908. J0010 is written as
                    ' quoted text with its quotes doubled; the amounts below are not quoted.
                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301001 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    ' These tests are separate If statements, not an ElseIf chain, so every one is
                    ' checked for every row. For a whole-number DIV, the WHERE range means exactly
                    ' one test in each group of fifteen is true, so each group adds exactly one
                    ' clause. Widening that range without adding tests here would give an UPDATE
                    ' that only sets NENDO to itself.
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301002 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301003 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301004 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301005 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301006 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301007 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301008 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301009 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301010 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301011 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301012 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301013 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301014 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301015 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"

                    ' Marks where the amount clauses begin. The NULL substitution below searches
                    ' only the text after this point, so the quoted NENDO and name values are
                    ' never touched. A name containing an equals sign, two spaces and a comma
                    ' keeps that text, and an empty name stays '' rather than becoming NULL.
                    Dim nullPos As Integer = strｾｯﾄ.Length
                    ' Amounts are spliced in unquoted through ToString, so each one must print as
                    ' a SQL numeric literal; a null one is given NULL.
                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301101 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301102 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301103 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301104 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301105 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301106 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301107 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301108 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301109 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301110 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301111 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301112 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301113 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301114 =  " & rs("tb2_J0011").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301115 =  " & rs("tb2_J0011").ToString

                    ' J0012 fills group 2 by the same DIV-to-slot rule. For DIV 31 the clause is
                    ' J301201 followed by the J0012 text.
                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301201 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301202 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301203 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301204 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301205 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301206 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301207 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301208 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301209 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301210 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301211 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301212 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301213 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301214 =  " & rs("tb2_J0012").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301215 =  " & rs("tb2_J0012").ToString

                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301301 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301302 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301303 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301304 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301305 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301306 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301307 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301308 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301309 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301310 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301311 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301312 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301313 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301314 =  " & rs("tb2_J0013").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301315 =  " & rs("tb2_J0013").ToString

                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301401 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301402 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301403 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301404 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301405 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301406 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301407 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301408 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301409 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301410 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301411 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301412 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301413 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301414 =  " & rs("tb2_J0014").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301415 =  " & rs("tb2_J0014").ToString

                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301501 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301502 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301503 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301504 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301505 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301506 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301507 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301508 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301509 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301510 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301511 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301512 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301513 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301514 =  " & rs("tb2_J0015").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301515 =  " & rs("tb2_J0015").ToString

                    ' This method never reads a J0016 column or writes a J3016nn column. Group 6
                    ' is skipped on both sides, so the J0017 values go to J3017nn.
                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301701 =  " & rs("tb2_J0017").ToString
                    ' J0017 lands in group 7. For DIV 45 that is J301715.
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301702 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301703 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301704 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301705 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301706 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301707 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301708 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301709 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301710 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301711 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301712 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301713 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301714 =  " & rs("tb2_J0017").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301715 =  " & rs("tb2_J0017").ToString

                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301801 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301802 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301803 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301804 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301805 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301806 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301807 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301808 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301809 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301810 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301811 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301812 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301813 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301814 =  " & rs("tb2_J0018").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301815 =  " & rs("tb2_J0018").ToString

                    ' After this last group, the SET list of every row holds ten assignments:
                    ' NENDO, the name and eight amounts, all for the one slot DIV - 30.
                    If rs("tb2_DIV") = 31 Then strｾｯﾄ += ",J301901 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 32 Then strｾｯﾄ += ",J301902 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 33 Then strｾｯﾄ += ",J301903 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 34 Then strｾｯﾄ += ",J301904 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 35 Then strｾｯﾄ += ",J301905 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 36 Then strｾｯﾄ += ",J301906 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 37 Then strｾｯﾄ += ",J301907 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 38 Then strｾｯﾄ += ",J301908 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 39 Then strｾｯﾄ += ",J301909 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 40 Then strｾｯﾄ += ",J301910 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 41 Then strｾｯﾄ += ",J301911 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 42 Then strｾｯﾄ += ",J301912 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 43 Then strｾｯﾄ += ",J301913 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 44 Then strｾｯﾄ += ",J301914 =  " & rs("tb2_J0019").ToString
                    If rs("tb2_DIV") = 45 Then strｾｯﾄ += ",J301915 =  " & rs("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strｾｯﾄ = strｾｯﾄ.Substring(0, nullPos) & (strｾｯﾄ.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The target is the same tb1 row the source was joined to, keyed by its own
                    ' NENDO, TCD and HCD. TCD and HCD go in unquoted as numbers.
                    strｾｯﾄ += " where NENDO = " & "'" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & rs("tb1_TCD") & " and HCD = " & rs("tb1_HCD") & ";"
                    ' Target columns are only ever overwritten from JISY08F11C and never read.
                    ' Running this again with unchanged source data therefore writes the same
                    ' values.
                    db.ExecuteSql(strｾｯﾄ, -1)

                End While
            End If

            ' Set only after the last UPDATE has run. Any exception skips it.
            J07013FS7 = True
        Catch ex As Exception
            ' The exception is rewrapped with the method name in front of its message, and the
            ' original is kept as InnerException.
            Throw New Exception("J07013FS7 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, after the Catch has built its new exception, so
            ' the reader is closed before the exception leaves the method. If the query itself
            ' threw, rs is still Nothing and nothing is disposed.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function

End Class
