' Copies values from JISY08KF711 into the matching JISYFINP1 rows for one KBN, the year in gﾈﾝﾄﾞ
' and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single select joins the two tables on NENDO, TCD and HCD and
' returns the joined rows ordered by DIV. For each row, a separate UPDATE is built whose target
' column names end in that row's DIV as two digits, and it is sent through db.ExecuteSql while the
' select's reader is still being read. The statement text is put together by concatenation: text
' values are quoted with single quotes doubled, numeric values are inserted bare, and empty
' numeric values are rewritten to NULL before the WHERE clause is appended. Any failure is
' rethrown with the method name prefixed, and the reader is disposed on every path.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies one JISY08KF711 row's values into JISYFINP1 for every joined row with the given KBN,
    ''' the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Callers never receive False: the method
    ''' either returns True or throws. An empty result still returns True.
    ''' </summary>
    Public Function J070111FS5(ByVal g区分 As String) As Boolean
        ' Declared outside the Try block because a variable declared inside it would be out of
        ' scope in the Finally block, where the reader is disposed.
        Dim MyReader2 As OdbcDataReader = Nothing
        ' Assigning to the function name sets the value returned at End Function without leaving
        ' the method. It changes only after every UPDATE has been sent.
        J070111FS5 = False
        ' Holds the one select statement. It is built once and executed once, before any UPDATE is
        ' issued.
        Dim sSql As String
        ' Rebuilt from the UPDATE keyword for each joined row, so no fragment carries over from
        ' the previous row's statement.
        Dim sSql2 As String

        ' Every later fragment begins with a comma or a space. That leading separator is what
        ' keeps adjacent pieces apart, so a new fragment added without it would fuse with the
        ' previous token and break the statement.
        sSql = "select "
        ' Every select column gets a tb1_ or tb2_ alias because NENDO, TCD and HCD exist in both
        ' tables. The loop looks columns up by these alias strings, so renaming an alias here must
        ' be matched in every MyReader2(...) lookup below.
        sSql += " tb1.NENDO as tb1_NENDO"                     '年度
        ' Read back as tb1_TCD only for the UPDATE's WHERE clause, where it is inserted without
        ' quotes.
        sSql += ",tb1.TCD as tb1_TCD"
        ' Like TCD, HCD is used only in the UPDATE's WHERE clause and is written there unquoted.
        sSql += ",tb1.HCD as tb1_HCD"
        ' J101001 to J101015 are the same fifteen columns the J0010 branches can overwrite, one
        ' for each DIV value from 1 to 15.
        sSql += ",tb1.J101001 as tb1_J101001"
        sSql += ",tb1.J101002 as tb1_J101002"
        sSql += ",tb1.J101003 as tb1_J101003"
        sSql += ",tb1.J101004 as tb1_J101004"
        sSql += ",tb1.J101005 as tb1_J101005"
        sSql += ",tb1.J101006 as tb1_J101006"
        sSql += ",tb1.J101007 as tb1_J101007"
        sSql += ",tb1.J101008 as tb1_J101008"
        sSql += ",tb1.J101009 as tb1_J101009"
        sSql += ",tb1.J101010 as tb1_J101010"
        sSql += ",tb1.J101011 as tb1_J101011"
        sSql += ",tb1.J101012 as tb1_J101012"
        sSql += ",tb1.J101013 as tb1_J101013"
        sSql += ",tb1.J101014 as tb1_J101014"
        sSql += ",tb1.J101015 as tb1_J101015"
        ' J101101 to J101115 are the columns J0011 can land in. Which one is picked depends on
        ' DIV, for example J101104 for DIV 4.
        sSql += ",tb1.J101101 as tb1_J101101"
        sSql += ",tb1.J101102 as tb1_J101102"
        sSql += ",tb1.J101103 as tb1_J101103"
        sSql += ",tb1.J101104 as tb1_J101104"
        sSql += ",tb1.J101105 as tb1_J101105"
        sSql += ",tb1.J101106 as tb1_J101106"
        sSql += ",tb1.J101107 as tb1_J101107"
        sSql += ",tb1.J101108 as tb1_J101108"
        sSql += ",tb1.J101109 as tb1_J101109"
        sSql += ",tb1.J101110 as tb1_J101110"
        sSql += ",tb1.J101111 as tb1_J101111"
        sSql += ",tb1.J101112 as tb1_J101112"
        sSql += ",tb1.J101113 as tb1_J101113"
        sSql += ",tb1.J101114 as tb1_J101114"
        sSql += ",tb1.J101115 as tb1_J101115"
        sSql += ",tb1.J101201 as tb1_J101201"
        sSql += ",tb1.J101202 as tb1_J101202"
        sSql += ",tb1.J101203 as tb1_J101203"
        sSql += ",tb1.J101204 as tb1_J101204"
        sSql += ",tb1.J101205 as tb1_J101205"
        sSql += ",tb1.J101206 as tb1_J101206"
        sSql += ",tb1.J101207 as tb1_J101207"
        sSql += ",tb1.J101208 as tb1_J101208"
        sSql += ",tb1.J101209 as tb1_J101209"
        sSql += ",tb1.J101210 as tb1_J101210"
        sSql += ",tb1.J101211 as tb1_J101211"
        sSql += ",tb1.J101212 as tb1_J101212"
        sSql += ",tb1.J101213 as tb1_J101213"
        sSql += ",tb1.J101214 as tb1_J101214"
        sSql += ",tb1.J101215 as tb1_J101215"
        sSql += ",tb1.J101301 as tb1_J101301"
        sSql += ",tb1.J101302 as tb1_J101302"
        sSql += ",tb1.J101303 as tb1_J101303"
        sSql += ",tb1.J101304 as tb1_J101304"
        sSql += ",tb1.J101305 as tb1_J101305"
        sSql += ",tb1.J101306 as tb1_J101306"
        sSql += ",tb1.J101307 as tb1_J101307"
        sSql += ",tb1.J101308 as tb1_J101308"
        sSql += ",tb1.J101309 as tb1_J101309"
        sSql += ",tb1.J101310 as tb1_J101310"
        sSql += ",tb1.J101311 as tb1_J101311"
        sSql += ",tb1.J101312 as tb1_J101312"
        sSql += ",tb1.J101313 as tb1_J101313"
        sSql += ",tb1.J101314 as tb1_J101314"
        sSql += ",tb1.J101315 as tb1_J101315"
        sSql += ",tb1.J101401 as tb1_J101401"
        sSql += ",tb1.J101402 as tb1_J101402"
        sSql += ",tb1.J101403 as tb1_J101403"
        sSql += ",tb1.J101404 as tb1_J101404"
        sSql += ",tb1.J101405 as tb1_J101405"
        sSql += ",tb1.J101406 as tb1_J101406"
        sSql += ",tb1.J101407 as tb1_J101407"
        sSql += ",tb1.J101408 as tb1_J101408"
        sSql += ",tb1.J101409 as tb1_J101409"
        sSql += ",tb1.J101410 as tb1_J101410"
        sSql += ",tb1.J101411 as tb1_J101411"
        sSql += ",tb1.J101412 as tb1_J101412"
        sSql += ",tb1.J101413 as tb1_J101413"
        sSql += ",tb1.J101414 as tb1_J101414"
        sSql += ",tb1.J101415 as tb1_J101415"
        sSql += ",tb1.J101501 as tb1_J101501"
        sSql += ",tb1.J101502 as tb1_J101502"
        sSql += ",tb1.J101503 as tb1_J101503"
        sSql += ",tb1.J101504 as tb1_J101504"
        sSql += ",tb1.J101505 as tb1_J101505"
        sSql += ",tb1.J101506 as tb1_J101506"
        sSql += ",tb1.J101507 as tb1_J101507"
        sSql += ",tb1.J101508 as tb1_J101508"
        sSql += ",tb1.J101509 as tb1_J101509"
        sSql += ",tb1.J101510 as tb1_J101510"
        sSql += ",tb1.J101511 as tb1_J101511"
        sSql += ",tb1.J101512 as tb1_J101512"
        sSql += ",tb1.J101513 as tb1_J101513"
        sSql += ",tb1.J101514 as tb1_J101514"
        sSql += ",tb1.J101515 as tb1_J101515"
        sSql += ",tb1.J101601 as tb1_J101601"
        sSql += ",tb1.J101602 as tb1_J101602"
        sSql += ",tb1.J101603 as tb1_J101603"
        sSql += ",tb1.J101604 as tb1_J101604"
        sSql += ",tb1.J101605 as tb1_J101605"
        sSql += ",tb1.J101606 as tb1_J101606"
        sSql += ",tb1.J101607 as tb1_J101607"
        sSql += ",tb1.J101608 as tb1_J101608"
        sSql += ",tb1.J101609 as tb1_J101609"
        sSql += ",tb1.J101610 as tb1_J101610"
        sSql += ",tb1.J101611 as tb1_J101611"
        sSql += ",tb1.J101612 as tb1_J101612"
        sSql += ",tb1.J101613 as tb1_J101613"
        sSql += ",tb1.J101614 as tb1_J101614"
        sSql += ",tb1.J101615 as tb1_J101615"
        sSql += ",tb1.J101701 as tb1_J101701"
        sSql += ",tb1.J101702 as tb1_J101702"
        sSql += ",tb1.J101703 as tb1_J101703"
        sSql += ",tb1.J101704 as tb1_J101704"
        sSql += ",tb1.J101705 as tb1_J101705"
        sSql += ",tb1.J101706 as tb1_J101706"
        sSql += ",tb1.J101707 as tb1_J101707"
        sSql += ",tb1.J101708 as tb1_J101708"
        sSql += ",tb1.J101709 as tb1_J101709"
        sSql += ",tb1.J101710 as tb1_J101710"
        sSql += ",tb1.J101711 as tb1_J101711"
        sSql += ",tb1.J101712 as tb1_J101712"
        sSql += ",tb1.J101713 as tb1_J101713"
        sSql += ",tb1.J101714 as tb1_J101714"
        sSql += ",tb1.J101715 as tb1_J101715"
        sSql += ",tb1.J101801 as tb1_J101801"
        sSql += ",tb1.J101802 as tb1_J101802"
        sSql += ",tb1.J101803 as tb1_J101803"
        sSql += ",tb1.J101804 as tb1_J101804"
        sSql += ",tb1.J101805 as tb1_J101805"
        sSql += ",tb1.J101806 as tb1_J101806"
        sSql += ",tb1.J101807 as tb1_J101807"
        sSql += ",tb1.J101808 as tb1_J101808"
        sSql += ",tb1.J101809 as tb1_J101809"
        sSql += ",tb1.J101810 as tb1_J101810"
        sSql += ",tb1.J101811 as tb1_J101811"
        sSql += ",tb1.J101812 as tb1_J101812"
        sSql += ",tb1.J101813 as tb1_J101813"
        sSql += ",tb1.J101814 as tb1_J101814"
        sSql += ",tb1.J101815 as tb1_J101815"
        sSql += ",tb1.J101901 as tb1_J101901"
        sSql += ",tb1.J101902 as tb1_J101902"
        sSql += ",tb1.J101903 as tb1_J101903"
        sSql += ",tb1.J101904 as tb1_J101904"
        sSql += ",tb1.J101905 as tb1_J101905"
        sSql += ",tb1.J101906 as tb1_J101906"
        sSql += ",tb1.J101907 as tb1_J101907"
        sSql += ",tb1.J101908 as tb1_J101908"
        sSql += ",tb1.J101909 as tb1_J101909"
        sSql += ",tb1.J101910 as tb1_J101910"
        sSql += ",tb1.J101911 as tb1_J101911"
        sSql += ",tb1.J101912 as tb1_J101912"
        sSql += ",tb1.J101913 as tb1_J101913"
        sSql += ",tb1.J101914 as tb1_J101914"
        sSql += ",tb1.J101915 as tb1_J101915"
        ' The J116 group follows the same fifteen-column pattern and mirrors the possible targets
        ' of J0161.
        sSql += ",tb1.J116101 as tb1_J116101"
        sSql += ",tb1.J116102 as tb1_J116102"
        sSql += ",tb1.J116103 as tb1_J116103"
        sSql += ",tb1.J116104 as tb1_J116104"
        sSql += ",tb1.J116105 as tb1_J116105"
        sSql += ",tb1.J116106 as tb1_J116106"
        sSql += ",tb1.J116107 as tb1_J116107"
        sSql += ",tb1.J116108 as tb1_J116108"
        sSql += ",tb1.J116109 as tb1_J116109"
        sSql += ",tb1.J116110 as tb1_J116110"
        sSql += ",tb1.J116111 as tb1_J116111"
        sSql += ",tb1.J116112 as tb1_J116112"
        sSql += ",tb1.J116113 as tb1_J116113"
        sSql += ",tb1.J116114 as tb1_J116114"
        ' Last tb1 column. The following tb2 fragment starts with its own comma, so this one needs
        ' no trailing separator.
        sSql += ",tb1.J116115 as tb1_J116115"
        ' Only these tb2 columns feed the update. J0010 to J0019 and J0161 are the source values,
        ' and DIV decides which two-digit suffix of the target columns receives them. Of the tb1
        ' columns, only NENDO, TCD and HCD are read back below.
        sSql += ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source value that the loop wraps in quotes. The DIV selected just
        ' before it is compared with the integers 1 to 15 in every branch of the loop.
        sSql += ",tb2.J0010 as tb2_J0010"
        ' From J0011 onward, every source value is inserted into the UPDATE as a bare literal,
        ' with no quotes.
        sSql += ",tb2.J0011 as tb2_J0011"
        sSql += ",tb2.J0012 as tb2_J0012"
        sSql += ",tb2.J0013 as tb2_J0013"
        sSql += ",tb2.J0014 as tb2_J0014"
        sSql += ",tb2.J0015 as tb2_J0015"
        sSql += ",tb2.J0016 as tb2_J0016"
        sSql += ",tb2.J0017 as tb2_J0017"
        sSql += ",tb2.J0018 as tb2_J0018"
        sSql += ",tb2.J0019 as tb2_J0019"
        ' J0161 breaks the J0010 to J0019 sequence and feeds the separate J116 target group.
        sSql += ",tb2.J0161 as tb2_J0161"
        ' The leading space keeps FROM from fusing with the last alias.
        sSql += " from JISYFINP1 as tb1"

        ' Inner join, so a JISYFINP1 record with no JISY08KF711 row for the same NENDO, TCD and
        ' HCD is never updated. A record with several matching rows, one per DIV, is updated once
        ' per row.
        sSql += " inner join JISY08KF711 as tb2 on"
        ' These three join keys are the same three columns the UPDATE's WHERE clause uses. Each
        ' statement therefore targets the JISYFINP1 row that this joined row came from, and also
        ' any other rows that share those values.
        sSql += " tb1.NENDO =  tb2.NENDO and"
        ' A JISY08KF711 row whose keys match no JISYFINP1 row for the chosen year and TCD drops
        ' out here and writes nothing.
        sSql += " tb1.TCD =  tb2.TCD and"
        sSql += " tb1.HCD =  tb2.HCD"

        ' All filters share this one WHERE. The DIV and KBN conditions apply to tb2, and the year
        ' and TCD conditions apply to tb1.
        sSql += " where"
        ' The 1 to 15 range has to match the fifteen If branches per column group below. A DIV
        ' outside it would match no branch, and the statement would only set NENDO to itself. The
        ' KBN value is embedded as a quoted literal with single quotes doubled.
        sSql += " tb2.DIV between 1 and 15 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' NENDO is compared as a quoted string and TCD as an unquoted number, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' must render as a plain numeric literal.
        sSql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Updates run in ascending DIV order. Different DIVs write disjoint columns, so the order
        ' only matters when two joined rows share the key and the DIV. Both then write the same
        ' columns, and the one read later wins.
        sSql += " order by tb2.DIV;"

        ' Everything from running the select to the last UPDATE sits inside the Try, so a failure
        ' at any step ends in the same rethrow and the same reader cleanup.
        Try
            ' This reader stays open for the whole loop, and every UPDATE below is sent while it
            ' is positioned on a row.
            MyReader2 = db.ExecuteSql2(sSql, -1)
            ' With no rows the loop is skipped and the method still reports success.
            If MyReader2.HasRows Then
                ' Read moves to the next joined row and returns False after the last one. The loop
                ' keeps no counter, so the number of UPDATEs equals the number of joined rows.
                While MyReader2.Read()
                    'データセット
                    sSql2 = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to the value it was matched on, so nothing changes. This gives
                    ' SET a first assignment, which lets every later assignment begin with a
                    ' comma. Removing it leaves "SET ,..." and the statement fails.
                    sSql2 += " NENDO =  " & "'" + Replace(MyReader2("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Worked example for DIV = 7: J0010 goes to J101007, J0011 to J101107, and so
                    ' on up to J0019 to J101907, and J0161 goes to J116107. The target name is the
                    ' source's last digit group placed after J101 or J116, followed by DIV as two
                    ' digits. Exactly one branch per group fires, so each statement sets eleven
                    ' columns besides NENDO. Only the J1010xx group is written as a quoted text
                    ' literal with single quotes doubled.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101001 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    ' These are separate If statements rather than ElseIf, so all fifteen tests
                    ' run in every group even after one has matched. With eleven groups, that is
                    ' 165 comparisons per row.
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101002 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    ' MyReader2(...) returns Object, so each = comparison is resolved at run time
                    ' by late binding. These lines compile only with Option Strict Off.
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101003 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101004 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101005 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101006 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101007 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101008 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101009 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101010 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101011 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101012 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101013 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101014 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    ' Last J0010 branch. For DIV 15 the quoted value lands in J101015, the highest
                    ' suffix the select's DIV range allows.
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101015 =  " & "'" + Replace(MyReader2("tb2_J0010").ToString, "'", "''") + "'"
                    ' nullPos is taken after the quoted J1010xx assignment, so the NULL rewrite
                    ' below scans only the bare numeric part. An empty J0010 therefore stays as
                    ' the quoted empty string '' and does not become NULL.
                    Dim nullPos As Integer = sSql2.Length
                    ' From this group on, values are appended unquoted as numeric literals. A
                    ' DBNull renders as an empty string, and that assignment is given NULL
                    ' before the WHERE clause is added. A value whose ToString uses a decimal
                    ' comma would break the literal.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101101 =  " & MyReader2("tb2_J0011").ToString
                    ' For DIV 2 with J0011 equal to 40, this appends ",J101102 =  40". The two
                    ' spaces after the equals sign matter, because the NULL rewrite searches for
                    ' exactly "=  ,". A fragment written with one space would leave an empty value
                    ' unrepaired.
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101102 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101103 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101104 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101105 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101106 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101107 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101108 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101109 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101110 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101111 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101112 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101113 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101114 =  " & MyReader2("tb2_J0011").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101115 =  " & MyReader2("tb2_J0011").ToString
                    ' J0012 group. For DIV 9 the value goes to J101209, and the other fourteen
                    ' branches add nothing.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101201 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101202 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101203 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101204 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101205 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101206 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101207 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101208 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101209 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101210 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101211 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101212 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101213 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101214 =  " & MyReader2("tb2_J0012").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101215 =  " & MyReader2("tb2_J0012").ToString
                    ' J0013 group. Each group tests DIV afresh, so the DIV that matched in the
                    ' earlier groups matches here too and adds exactly one assignment.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101301 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101302 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101303 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101304 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101305 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101306 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101307 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101308 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101309 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101310 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101311 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101312 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101313 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101314 =  " & MyReader2("tb2_J0013").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101315 =  " & MyReader2("tb2_J0013").ToString
                    ' J0014 group. DIV 1 writes J101401, and a DBNull here leaves ",J101401 =  "
                    ' for the NULL rewrite to complete.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101401 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101402 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101403 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101404 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101405 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101406 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101407 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101408 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101409 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101410 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101411 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101412 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101413 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101414 =  " & MyReader2("tb2_J0014").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101415 =  " & MyReader2("tb2_J0014").ToString
                    ' Fragments are appended in group order, so the SET list always runs J1010xx,
                    ' J1011xx through J1019xx, and then J1161xx, each with the row's DIV as
                    ' suffix.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101501 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101502 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101503 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101504 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101505 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101506 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101507 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101508 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101509 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101510 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101511 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101512 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101513 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101514 =  " & MyReader2("tb2_J0015").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101515 =  " & MyReader2("tb2_J0015").ToString
                    ' J0016 group. For DIV 10 this writes J101610. The two-digit suffix comes from
                    ' the literal column names in each branch, not from formatting DIV, so DIV 3
                    ' maps to J101603 only because that name is spelled out.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101601 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101602 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101603 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101604 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101605 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101606 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101607 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101608 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101609 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101610 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101611 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101612 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101613 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101614 =  " & MyReader2("tb2_J0016").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101615 =  " & MyReader2("tb2_J0016").ToString
                    ' J0017 group. A negative value such as -3 is appended as "=  -3", which is
                    ' still a valid bare numeric literal.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101701 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101702 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101703 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101704 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101705 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101706 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101707 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101708 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101709 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101710 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101711 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101712 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101713 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101714 =  " & MyReader2("tb2_J0017").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101715 =  " & MyReader2("tb2_J0017").ToString
                    ' J0018 group. DIV 14 writes J101814, and no other J1018xx column changes in
                    ' that statement.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101801 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101802 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101803 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101804 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101805 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101806 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101807 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101808 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101809 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101810 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101811 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101812 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101813 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101814 =  " & MyReader2("tb2_J0018").ToString
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101815 =  " & MyReader2("tb2_J0018").ToString
                    ' J0019 group, the last of the J101 groups. DIV 5 sends the value to J101905.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J101901 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J101902 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J101903 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J101904 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J101905 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J101906 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J101907 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J101908 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J101909 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J101910 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J101911 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J101912 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J101913 =  " & MyReader2("tb2_J0019").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J101914 =  " & MyReader2("tb2_J0019").ToString
                    ' After this line the J101 part of the SET list is complete, and only the J116
                    ' assignment remains to be added.
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J101915 =  " & MyReader2("tb2_J0019").ToString
                    ' J0161 maps to the J116 group, not J101. The suffix rule is the same, so DIV
                    ' 12 writes J116112.
                    If MyReader2("tb2_DIV") = 1 Then sSql2 += ",J116101 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 2 Then sSql2 += ",J116102 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 3 Then sSql2 += ",J116103 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 4 Then sSql2 += ",J116104 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 5 Then sSql2 += ",J116105 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 6 Then sSql2 += ",J116106 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 7 Then sSql2 += ",J116107 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 8 Then sSql2 += ",J116108 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 9 Then sSql2 += ",J116109 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 10 Then sSql2 += ",J116110 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 11 Then sSql2 += ",J116111 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 12 Then sSql2 += ",J116112 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 13 Then sSql2 += ",J116113 =  " & MyReader2("tb2_J0161").ToString
                    If MyReader2("tb2_DIV") = 14 Then sSql2 += ",J116114 =  " & MyReader2("tb2_J0161").ToString
                    ' This is the last assignment appended, so it has no comma after it. The
                    ' rewrite on the next line adds one before replacing. For a DBNull here with
                    ' DIV 15, ",J116115 =  " becomes ",J116115 =  ," and then ",J116115 =  NULL,",
                    ' and TrimEnd strips the final comma.
                    If MyReader2("tb2_DIV") = 15 Then sSql2 += ",J116115 =  " & MyReader2("tb2_J0161").ToString
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSql2 = sSql2.Substring(0, nullPos) & (sSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    'Where
                    sSql2 += " where" & _
                                          "" & " NENDO = '" & Replace(MyReader2("tb1_NENDO").ToString, "'", "''") & "'" & _
                                          "" & " and TCD = " & MyReader2("tb1_TCD") & _
                                          "" & " and HCD = " & MyReader2("tb1_HCD") & _
                                          "" & ";"

                    ' One UPDATE per joined row, run while the select reader is still open. This
                    ' method opens no transaction and issues no rollback. If a later statement
                    ' throws, the earlier ones have already been sent through db.ExecuteSql.
                    db.ExecuteSql(sSql2, -1)
                End While
            End If

            ' Reached only after every joined row has been written.
            J070111FS5 = True
        Catch ex As Exception
            ' Prefixes the method name so the failing routine shows in the message. The original
            ' exception stays as InnerException.
            Throw New Exception("J070111FS5 " & ex.Message, ex)
        Finally
            ' Runs on every path. MyReader2 is still Nothing if ExecuteSql2 threw before
            ' returning, which is why the check is needed.
            If MyReader2 IsNot Nothing Then
                ' Dispose releases the reader whether the loop finished or the Catch rethrew, so a
                ' failed run does not leave it open.
                MyReader2.Dispose()
            End If
        End Try

    End Function

End Class
