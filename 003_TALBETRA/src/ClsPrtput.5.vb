' Copies figures from JISY08F121 rows into matching JISYFINP3 rows for the year in gﾈﾝﾄﾞ and the
' TCD value in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07011FS7 first joins the two tables on NENDO, TCD and HCD and
' keeps only DIV values 31 to 45. For each joined row it then builds and runs one UPDATE that
' fills the nine JISYFINP3 columns for that DIV's slot. Empty numeric values become NULL. Both
' globals and the shared db object must be set up before the call. Failures are raised again as a
' new exception that carries the method name, and the reader is disposed on every path.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, and False only when no exception
    ''' occurred, which cannot happen here. On any error it throws instead of returning. A join with
    ''' no rows still returns True and changes nothing. Each row is committed by its own ExecuteSql
    ''' call, so an error partway leaves the earlier rows already updated.
    ''' </summary>
    Public Function J07011FS7() As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2
        ' throws before it is assigned.
        Dim RS1 As OdbcDataReader = Nothing
        ' The function's return variable starts as False and is set to True only after the loop
        ' finishes without an exception.
        J07011FS7 = False
        ' The SELECT list gives every column an alias with a tb1_ or tb2_ prefix. The reader below
        ' looks up values by these aliases, so renaming one here means changing the matching
        ' RS1("...") lookup as well.
        Dim strsql As String = "select "
        ' NENDO, TCD and HCD are the join keys, and the UPDATE's WHERE clause reuses them to find
        ' the target row.
        strsql = strsql + " tb1.NENDO as tb1_NENDO"
        strsql = strsql + ",tb1.TCD as tb1_TCD"
        strsql = strsql + ",tb1.HCD as tb1_HCD"
        ' tb1 column names follow the form J30 + a two-digit group + a two-digit slot. For
        ' example, J301001 is group 10, slot 01. Slots 01 to 15 line up with DIV 31 to 45.
        strsql = strsql + ",tb1.J301001 as tb1_J301001"
        strsql = strsql + ",tb1.J301002 as tb1_J301002"
        strsql = strsql + ",tb1.J301003 as tb1_J301003"
        strsql = strsql + ",tb1.J301004 as tb1_J301004"
        strsql = strsql + ",tb1.J301005 as tb1_J301005"
        strsql = strsql + ",tb1.J301006 as tb1_J301006"
        strsql = strsql + ",tb1.J301007 as tb1_J301007"
        strsql = strsql + ",tb1.J301008 as tb1_J301008"
        strsql = strsql + ",tb1.J301009 as tb1_J301009"
        strsql = strsql + ",tb1.J301010 as tb1_J301010"
        strsql = strsql + ",tb1.J301011 as tb1_J301011"
        strsql = strsql + ",tb1.J301012 as tb1_J301012"
        strsql = strsql + ",tb1.J301013 as tb1_J301013"
        strsql = strsql + ",tb1.J301014 as tb1_J301014"
        strsql = strsql + ",tb1.J301015 as tb1_J301015"
        strsql = strsql + ",tb1.J301101 as tb1_J301101"
        strsql = strsql + ",tb1.J301102 as tb1_J301102"
        strsql = strsql + ",tb1.J301103 as tb1_J301103"
        strsql = strsql + ",tb1.J301104 as tb1_J301104"
        strsql = strsql + ",tb1.J301105 as tb1_J301105"
        strsql = strsql + ",tb1.J301106 as tb1_J301106"
        strsql = strsql + ",tb1.J301107 as tb1_J301107"
        strsql = strsql + ",tb1.J301108 as tb1_J301108"
        strsql = strsql + ",tb1.J301109 as tb1_J301109"
        strsql = strsql + ",tb1.J301110 as tb1_J301110"
        strsql = strsql + ",tb1.J301111 as tb1_J301111"
        strsql = strsql + ",tb1.J301112 as tb1_J301112"
        strsql = strsql + ",tb1.J301113 as tb1_J301113"
        strsql = strsql + ",tb1.J301114 as tb1_J301114"
        strsql = strsql + ",tb1.J301115 as tb1_J301115"
        strsql = strsql + ",tb1.J301201 as tb1_J301201"
        strsql = strsql + ",tb1.J301202 as tb1_J301202"
        strsql = strsql + ",tb1.J301203 as tb1_J301203"
        strsql = strsql + ",tb1.J301204 as tb1_J301204"
        strsql = strsql + ",tb1.J301205 as tb1_J301205"
        strsql = strsql + ",tb1.J301206 as tb1_J301206"
        strsql = strsql + ",tb1.J301207 as tb1_J301207"
        strsql = strsql + ",tb1.J301208 as tb1_J301208"
        strsql = strsql + ",tb1.J301209 as tb1_J301209"
        strsql = strsql + ",tb1.J301210 as tb1_J301210"
        strsql = strsql + ",tb1.J301211 as tb1_J301211"
        strsql = strsql + ",tb1.J301212 as tb1_J301212"
        strsql = strsql + ",tb1.J301213 as tb1_J301213"
        strsql = strsql + ",tb1.J301214 as tb1_J301214"
        strsql = strsql + ",tb1.J301215 as tb1_J301215"
        strsql = strsql + ",tb1.J301301 as tb1_J301301"
        strsql = strsql + ",tb1.J301302 as tb1_J301302"
        strsql = strsql + ",tb1.J301303 as tb1_J301303"
        strsql = strsql + ",tb1.J301304 as tb1_J301304"
        strsql = strsql + ",tb1.J301305 as tb1_J301305"
        strsql = strsql + ",tb1.J301306 as tb1_J301306"
        strsql = strsql + ",tb1.J301307 as tb1_J301307"
        strsql = strsql + ",tb1.J301308 as tb1_J301308"
        strsql = strsql + ",tb1.J301309 as tb1_J301309"
        strsql = strsql + ",tb1.J301310 as tb1_J301310"
        strsql = strsql + ",tb1.J301311 as tb1_J301311"
        strsql = strsql + ",tb1.J301312 as tb1_J301312"
        strsql = strsql + ",tb1.J301313 as tb1_J301313"
        strsql = strsql + ",tb1.J301314 as tb1_J301314"
        strsql = strsql + ",tb1.J301315 as tb1_J301315"
        strsql = strsql + ",tb1.J301401 as tb1_J301401"
        strsql = strsql + ",tb1.J301402 as tb1_J301402"
        strsql = strsql + ",tb1.J301403 as tb1_J301403"
        strsql = strsql + ",tb1.J301404 as tb1_J301404"
        strsql = strsql + ",tb1.J301405 as tb1_J301405"
        strsql = strsql + ",tb1.J301406 as tb1_J301406"
        strsql = strsql + ",tb1.J301407 as tb1_J301407"
        strsql = strsql + ",tb1.J301408 as tb1_J301408"
        strsql = strsql + ",tb1.J301409 as tb1_J301409"
        strsql = strsql + ",tb1.J301410 as tb1_J301410"
        strsql = strsql + ",tb1.J301411 as tb1_J301411"
        strsql = strsql + ",tb1.J301412 as tb1_J301412"
        strsql = strsql + ",tb1.J301413 as tb1_J301413"
        strsql = strsql + ",tb1.J301414 as tb1_J301414"
        strsql = strsql + ",tb1.J301415 as tb1_J301415"
        strsql = strsql + ",tb1.J301501 as tb1_J301501"
        strsql = strsql + ",tb1.J301502 as tb1_J301502"
        strsql = strsql + ",tb1.J301503 as tb1_J301503"
        strsql = strsql + ",tb1.J301504 as tb1_J301504"
        strsql = strsql + ",tb1.J301505 as tb1_J301505"
        strsql = strsql + ",tb1.J301506 as tb1_J301506"
        strsql = strsql + ",tb1.J301507 as tb1_J301507"
        strsql = strsql + ",tb1.J301508 as tb1_J301508"
        strsql = strsql + ",tb1.J301509 as tb1_J301509"
        strsql = strsql + ",tb1.J301510 as tb1_J301510"
        strsql = strsql + ",tb1.J301511 as tb1_J301511"
        strsql = strsql + ",tb1.J301512 as tb1_J301512"
        strsql = strsql + ",tb1.J301513 as tb1_J301513"
        strsql = strsql + ",tb1.J301514 as tb1_J301514"
        strsql = strsql + ",tb1.J301515 as tb1_J301515"
        strsql = strsql + ",tb1.J301701 as tb1_J301701"
        strsql = strsql + ",tb1.J301702 as tb1_J301702"
        strsql = strsql + ",tb1.J301703 as tb1_J301703"
        strsql = strsql + ",tb1.J301704 as tb1_J301704"
        strsql = strsql + ",tb1.J301705 as tb1_J301705"
        strsql = strsql + ",tb1.J301706 as tb1_J301706"
        strsql = strsql + ",tb1.J301707 as tb1_J301707"
        strsql = strsql + ",tb1.J301708 as tb1_J301708"
        strsql = strsql + ",tb1.J301709 as tb1_J301709"
        strsql = strsql + ",tb1.J301710 as tb1_J301710"
        strsql = strsql + ",tb1.J301711 as tb1_J301711"
        strsql = strsql + ",tb1.J301712 as tb1_J301712"
        strsql = strsql + ",tb1.J301713 as tb1_J301713"
        strsql = strsql + ",tb1.J301714 as tb1_J301714"
        strsql = strsql + ",tb1.J301715 as tb1_J301715"
        strsql = strsql + ",tb1.J301801 as tb1_J301801"
        strsql = strsql + ",tb1.J301802 as tb1_J301802"
        strsql = strsql + ",tb1.J301803 as tb1_J301803"
        strsql = strsql + ",tb1.J301804 as tb1_J301804"
        strsql = strsql + ",tb1.J301805 as tb1_J301805"
        strsql = strsql + ",tb1.J301806 as tb1_J301806"
        strsql = strsql + ",tb1.J301807 as tb1_J301807"
        strsql = strsql + ",tb1.J301808 as tb1_J301808"
        strsql = strsql + ",tb1.J301809 as tb1_J301809"
        strsql = strsql + ",tb1.J301810 as tb1_J301810"
        strsql = strsql + ",tb1.J301811 as tb1_J301811"
        strsql = strsql + ",tb1.J301812 as tb1_J301812"
        strsql = strsql + ",tb1.J301813 as tb1_J301813"
        strsql = strsql + ",tb1.J301814 as tb1_J301814"
        strsql = strsql + ",tb1.J301815 as tb1_J301815"
        strsql = strsql + ",tb1.J301901 as tb1_J301901"
        strsql = strsql + ",tb1.J301902 as tb1_J301902"
        strsql = strsql + ",tb1.J301903 as tb1_J301903"
        strsql = strsql + ",tb1.J301904 as tb1_J301904"
        strsql = strsql + ",tb1.J301905 as tb1_J301905"
        strsql = strsql + ",tb1.J301906 as tb1_J301906"
        strsql = strsql + ",tb1.J301907 as tb1_J301907"
        strsql = strsql + ",tb1.J301908 as tb1_J301908"
        strsql = strsql + ",tb1.J301909 as tb1_J301909"
        strsql = strsql + ",tb1.J301910 as tb1_J301910"
        strsql = strsql + ",tb1.J301911 as tb1_J301911"
        strsql = strsql + ",tb1.J301912 as tb1_J301912"
        strsql = strsql + ",tb1.J301913 as tb1_J301913"
        strsql = strsql + ",tb1.J301914 as tb1_J301914"
        strsql = strsql + ",tb1.J301915 as tb1_J301915"
        ' DIV selects the slot. J0010 to J0015 and J0017 to J0019 are the nine source values
        ' copied into groups 10 to 15 and 17 to 19. There is no J0016 source, so no group 16 is
        ' written.
        strsql = strsql + ",tb2.DIV as tb2_DIV"
        strsql = strsql + ",tb2.J0010 as tb2_J0010"
        strsql = strsql + ",tb2.J0011 as tb2_J0011"
        strsql = strsql + ",tb2.J0012 as tb2_J0012"
        strsql = strsql + ",tb2.J0013 as tb2_J0013"
        strsql = strsql + ",tb2.J0014 as tb2_J0014"
        strsql = strsql + ",tb2.J0015 as tb2_J0015"
        strsql = strsql + ",tb2.J0017 as tb2_J0017"
        strsql = strsql + ",tb2.J0018 as tb2_J0018"
        strsql = strsql + ",tb2.J0019 as tb2_J0019"
        ' Rows without a match in JISY08F121 are dropped by the inner join and are never updated.
        strsql = strsql + " from JISYFINP3 as tb1"
        ' All three keys must match, so each source row updates exactly the JISYFINP3 row that
        ' shares its NENDO, TCD and HCD.
        strsql = strsql + " inner join JISY08F121 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range limits DIV to the 15 values handled below, so every row read matches exactly
        ' one of the If lines in each group.
        strsql = strsql + " where tb2.DIV between 31 and 45"
        ' The year is quoted and has single quotes doubled. The TCD value is placed unquoted, so
        ' it must render as a numeric literal. Ordering by DIV means that when one key has several
        ' DIV rows, its slots are written in ascending order.
        strsql = strsql + " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The -1 argument is passed straight through to the db helper. The reader returned
            ' here is read row by row while the updates for each row run.
            RS1 = db.ExecuteSql2(strsql, -1)
            ' With no joined rows the loop is skipped, and the function still reaches the success
            ' assignment.
            If RS1.HasRows Then
                ' Each pass produces and runs one UPDATE for the current joined row only.
                While RS1.Read
                    ' A fresh statement is built on each pass, so values from a previous row never
                    ' carry over.
                    Dim strsql2 As String = "UPDATE JISYFINP3 SET "
                    ' Setting NENDO to its own value has no effect on the row. It does give the
                    ' SET list a first item, so every assignment added after it can start with a
                    ' comma.
                    strsql2 += " NENDO =  " & "'" + Replace(RS1("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Only the J3010xx column for the current DIV gets J0010, written as a quoted
                    ' string with quotes doubled. For example, DIV 33 gives ",J301003 =  '...'".
                    ' Because it is quoted, an empty value stays '' rather than becoming NULL.
                    If RS1("tb2_DIV") = 31 Then strsql2 += ",J301001 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 32 Then strsql2 += ",J301002 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 33 Then strsql2 += ",J301003 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 34 Then strsql2 += ",J301004 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 35 Then strsql2 += ",J301005 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 36 Then strsql2 += ",J301006 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 37 Then strsql2 += ",J301007 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 38 Then strsql2 += ",J301008 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 39 Then strsql2 += ",J301009 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 40 Then strsql2 += ",J301010 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 41 Then strsql2 += ",J301011 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 42 Then strsql2 += ",J301012 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 43 Then strsql2 += ",J301013 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 44 Then strsql2 += ",J301014 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"
                    If RS1("tb2_DIV") = 45 Then strsql2 += ",J301015 =  " & "'" + Replace(RS1("tb2_J0010").ToString, "'", "''") + "'"

                    ' Records where the unquoted numeric assignments begin. The NULL rewrite after
                    ' the groups touches only text from this point on, so the quoted J3010xx value
                    ' before it is never altered, even if it contains "=  ,".
                    Dim nullPos As Integer = strsql2.Length
                    ' Numeric values are appended without quotes using ToString. A DBNull renders
                    ' as an empty string, which leaves a dangling "=  " until the NULL rewrite
                    ' fills it in. For DIV 31, J0011 goes to J301101.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301101 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301102 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301103 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301104 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301105 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301106 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301107 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301108 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301109 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301110 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301111 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301112 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301113 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301114 =  " + RS1("tb2_J0011").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301115 =  " + RS1("tb2_J0011").ToString

                    ' Same slot rule for J0012 into group 12. For example, DIV 40 writes J301210.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301201 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301202 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301203 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301204 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301205 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301206 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301207 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301208 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301209 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301210 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301211 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301212 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301213 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301214 =  " + RS1("tb2_J0012").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301215 =  " + RS1("tb2_J0012").ToString

                    ' J0013 goes into group 13. For DIV 45 the target is J301315, the last slot.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301301 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301302 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301303 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301304 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301305 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301306 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301307 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301308 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301309 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301310 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301311 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301312 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301313 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301314 =  " + RS1("tb2_J0013").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301315 =  " + RS1("tb2_J0013").ToString

                    ' J0014 goes into group 14, again with one assignment per row chosen by DIV.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301401 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301402 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301403 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301404 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301405 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301406 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301407 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301408 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301409 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301410 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301411 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301412 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301413 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301414 =  " + RS1("tb2_J0014").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301415 =  " + RS1("tb2_J0014").ToString

                    ' J0015 goes into group 15. After this group, the numbering skips straight to
                    ' 17.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301501 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301502 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301503 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301504 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301505 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301506 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301507 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301508 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301509 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301510 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301511 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301512 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301513 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301514 =  " + RS1("tb2_J0015").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301515 =  " + RS1("tb2_J0015").ToString

                    ' J0017 goes into group 17. For example, DIV 36 writes J301706.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301701 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301702 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301703 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301704 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301705 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301706 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301707 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301708 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301709 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301710 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301711 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301712 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301713 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301714 =  " + RS1("tb2_J0017").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301715 =  " + RS1("tb2_J0017").ToString

                    ' J0018 goes into group 18 using the same DIV-to-slot mapping.
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301801 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301802 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301803 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301804 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301805 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301806 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301807 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301808 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301809 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301810 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301811 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301812 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301813 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301814 =  " + RS1("tb2_J0018").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301815 =  " + RS1("tb2_J0018").ToString

                    ' J0019 goes into group 19. This is the last assignment, so a NULL value here
                    ' leaves the string ending in "=  ". The rewrite handles that case by first
                    ' appending a comma, then trimming it off. For example, ",J301901 =  " becomes
                    ' ",J301901 =  NULL".
                    If RS1("tb2_DIV") = 31 Then strsql2 = strsql2 + ",J301901 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 32 Then strsql2 = strsql2 + ",J301902 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 33 Then strsql2 = strsql2 + ",J301903 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 34 Then strsql2 = strsql2 + ",J301904 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 35 Then strsql2 = strsql2 + ",J301905 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 36 Then strsql2 = strsql2 + ",J301906 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 37 Then strsql2 = strsql2 + ",J301907 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 38 Then strsql2 = strsql2 + ",J301908 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 39 Then strsql2 = strsql2 + ",J301909 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 40 Then strsql2 = strsql2 + ",J301910 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 41 Then strsql2 = strsql2 + ",J301911 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 42 Then strsql2 = strsql2 + ",J301912 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 43 Then strsql2 = strsql2 + ",J301913 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 44 Then strsql2 = strsql2 + ",J301914 =  " + RS1("tb2_J0019").ToString
                    If RS1("tb2_DIV") = 45 Then strsql2 = strsql2 + ",J301915 =  " + RS1("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strsql2 = strsql2.Substring(0, nullPos) & (strsql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key values come from tb1 of the joined row. NENDO is quoted and escaped,
                    ' while TCD and HCD are inserted as they render, so they must be numeric for
                    ' the statement to parse.
                    strsql2 += " where NENDO = '" & Replace(RS1("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & RS1("tb1_TCD") & " and HCD = " & RS1("tb1_HCD") & ";"
                    ' Each UPDATE runs right away, inside the read loop. There is no enclosing
                    ' transaction in this method, so updates already run stay applied if a later
                    ' row fails.
                    db.ExecuteSql(strsql2, -1)

                End While

            End If
            ' Reached only after every row has been processed or when there were none. Any
            ' exception skips this line, so the function never returns True after a failure.
            J07011FS7 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so callers can tell which step failed.
            Throw New Exception("J07011FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. The null check covers the case
            ' where ExecuteSql2 threw before RS1 was assigned.
            If RS1 IsNot Nothing Then RS1.Dispose()
        End Try
    End Function

End Class
