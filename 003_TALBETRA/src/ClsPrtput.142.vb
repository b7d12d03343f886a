' Copies per-division values from JISY09F21A into matching JISYFINP1 rows for the year and TCD
' held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08022FS5 reads the inner join of the two tables on NENDO, TCD
' and HCD, limited to DIV 1 through 7, through db.ExecuteSql2. For each joined row it then builds
' one UPDATE and runs it through db.ExecuteSql. The row's DIV picks a column slot: source columns
' J0010 through J0019 land in JISYFINP1 columns J1010 through J1019 followed by the two-digit DIV,
' so DIV 3 writes J101003, J101103 and so on up to J101903. Option Strict Off is what lets the
' Object returned by PRDR.Item be compared directly with integer literals in those DIV tests.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Imports System.Data.Odbc
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been turned into an UPDATE and run. Any failure in
    ''' building, reading or executing is rethrown with the method name prefixed, so a caller never
    ''' receives False from this method. An empty join result runs no updates and still returns
    ''' True. Each UPDATE is issued while PRDR is still open and positioned on the row that produced
    ''' it, so the db object must allow a command to run while a reader is open.
    ''' </summary>
    Public Function J08022FS5() As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader even when
        ' ExecuteSql2 or the loop throws.
        Dim PRDR As OdbcDataReader = Nothing
        ' Stays False unless the Try block runs to its last statement.
        Dim rtn As Boolean = False

        'ＳＱＬ作成
        Dim wSQL As String = "select "
        ' Each column is aliased with a tb1_ or tb2_ prefix, and the loop reads values only by
        ' those aliases, so renaming an alias here means renaming it in the PRDR.Item calls below
        ' as well.
        wSQL += " tb1.NENDO as tb1_NENDO"
        wSQL += ",tb1.TCD as tb1_TCD"
        wSQL += ",tb1.HCD as tb1_HCD"
        wSQL += ",tb1.J101001 as tb1_J101001"
        wSQL += ",tb1.J101002 as tb1_J101002"
        wSQL += ",tb1.J101003 as tb1_J101003"
        wSQL += ",tb1.J101004 as tb1_J101004"
        wSQL += ",tb1.J101005 as tb1_J101005"
        wSQL += ",tb1.J101006 as tb1_J101006"
        wSQL += ",tb1.J101007 as tb1_J101007"
        wSQL += ",tb1.J101008 as tb1_J101008"
        wSQL += ",tb1.J101009 as tb1_J101009"
        wSQL += ",tb1.J101010 as tb1_J101010"
        wSQL += ",tb1.J101011 as tb1_J101011"
        wSQL += ",tb1.J101012 as tb1_J101012"
        wSQL += ",tb1.J101013 as tb1_J101013"
        wSQL += ",tb1.J101014 as tb1_J101014"
        wSQL += ",tb1.J101015 as tb1_J101015"
        wSQL += ",tb1.J101101 as tb1_J101101"
        wSQL += ",tb1.J101102 as tb1_J101102"
        wSQL += ",tb1.J101103 as tb1_J101103"
        wSQL += ",tb1.J101104 as tb1_J101104"
        wSQL += ",tb1.J101105 as tb1_J101105"
        wSQL += ",tb1.J101106 as tb1_J101106"
        wSQL += ",tb1.J101107 as tb1_J101107"
        wSQL += ",tb1.J101108 as tb1_J101108"
        wSQL += ",tb1.J101109 as tb1_J101109"
        wSQL += ",tb1.J101110 as tb1_J101110"
        wSQL += ",tb1.J101111 as tb1_J101111"
        wSQL += ",tb1.J101112 as tb1_J101112"
        wSQL += ",tb1.J101113 as tb1_J101113"
        wSQL += ",tb1.J101114 as tb1_J101114"
        wSQL += ",tb1.J101115 as tb1_J101115"
        wSQL += ",tb1.J101201 as tb1_J101201"
        wSQL += ",tb1.J101202 as tb1_J101202"
        wSQL += ",tb1.J101203 as tb1_J101203"
        wSQL += ",tb1.J101204 as tb1_J101204"
        wSQL += ",tb1.J101205 as tb1_J101205"
        wSQL += ",tb1.J101206 as tb1_J101206"
        wSQL += ",tb1.J101207 as tb1_J101207"
        wSQL += ",tb1.J101208 as tb1_J101208"
        wSQL += ",tb1.J101209 as tb1_J101209"
        wSQL += ",tb1.J101210 as tb1_J101210"
        wSQL += ",tb1.J101211 as tb1_J101211"
        wSQL += ",tb1.J101212 as tb1_J101212"
        wSQL += ",tb1.J101213 as tb1_J101213"
        wSQL += ",tb1.J101214 as tb1_J101214"
        wSQL += ",tb1.J101215 as tb1_J101215"
        wSQL += ",tb1.J101301 as tb1_J101301"
        wSQL += ",tb1.J101302 as tb1_J101302"
        wSQL += ",tb1.J101303 as tb1_J101303"
        wSQL += ",tb1.J101304 as tb1_J101304"
        wSQL += ",tb1.J101305 as tb1_J101305"
        wSQL += ",tb1.J101306 as tb1_J101306"
        wSQL += ",tb1.J101307 as tb1_J101307"
        wSQL += ",tb1.J101308 as tb1_J101308"
        wSQL += ",tb1.J101309 as tb1_J101309"
        wSQL += ",tb1.J101310 as tb1_J101310"
        wSQL += ",tb1.J101311 as tb1_J101311"
        wSQL += ",tb1.J101312 as tb1_J101312"
        wSQL += ",tb1.J101313 as tb1_J101313"
        wSQL += ",tb1.J101314 as tb1_J101314"
        wSQL += ",tb1.J101315 as tb1_J101315"
        wSQL += ",tb1.J101401 as tb1_J101401"
        wSQL += ",tb1.J101402 as tb1_J101402"
        wSQL += ",tb1.J101403 as tb1_J101403"
        wSQL += ",tb1.J101404 as tb1_J101404"
        wSQL += ",tb1.J101405 as tb1_J101405"
        wSQL += ",tb1.J101406 as tb1_J101406"
        wSQL += ",tb1.J101407 as tb1_J101407"
        wSQL += ",tb1.J101408 as tb1_J101408"
        wSQL += ",tb1.J101409 as tb1_J101409"
        wSQL += ",tb1.J101410 as tb1_J101410"
        wSQL += ",tb1.J101411 as tb1_J101411"
        wSQL += ",tb1.J101412 as tb1_J101412"
        wSQL += ",tb1.J101413 as tb1_J101413"
        wSQL += ",tb1.J101414 as tb1_J101414"
        wSQL += ",tb1.J101415 as tb1_J101415"
        wSQL += ",tb1.J101501 as tb1_J101501"
        wSQL += ",tb1.J101502 as tb1_J101502"
        wSQL += ",tb1.J101503 as tb1_J101503"
        wSQL += ",tb1.J101504 as tb1_J101504"
        wSQL += ",tb1.J101505 as tb1_J101505"
        wSQL += ",tb1.J101506 as tb1_J101506"
        wSQL += ",tb1.J101507 as tb1_J101507"
        wSQL += ",tb1.J101508 as tb1_J101508"
        wSQL += ",tb1.J101509 as tb1_J101509"
        wSQL += ",tb1.J101510 as tb1_J101510"
        wSQL += ",tb1.J101511 as tb1_J101511"
        wSQL += ",tb1.J101512 as tb1_J101512"
        wSQL += ",tb1.J101513 as tb1_J101513"
        wSQL += ",tb1.J101514 as tb1_J101514"
        wSQL += ",tb1.J101515 as tb1_J101515"
        wSQL += ",tb1.J101601 as tb1_J101601"
        wSQL += ",tb1.J101602 as tb1_J101602"
        wSQL += ",tb1.J101603 as tb1_J101603"
        wSQL += ",tb1.J101604 as tb1_J101604"
        wSQL += ",tb1.J101605 as tb1_J101605"
        wSQL += ",tb1.J101606 as tb1_J101606"
        wSQL += ",tb1.J101607 as tb1_J101607"
        wSQL += ",tb1.J101608 as tb1_J101608"
        wSQL += ",tb1.J101609 as tb1_J101609"
        wSQL += ",tb1.J101610 as tb1_J101610"
        wSQL += ",tb1.J101611 as tb1_J101611"
        wSQL += ",tb1.J101612 as tb1_J101612"
        wSQL += ",tb1.J101613 as tb1_J101613"
        wSQL += ",tb1.J101614 as tb1_J101614"
        wSQL += ",tb1.J101615 as tb1_J101615"
        wSQL += ",tb1.J101701 as tb1_J101701"
        wSQL += ",tb1.J101702 as tb1_J101702"
        wSQL += ",tb1.J101703 as tb1_J101703"
        wSQL += ",tb1.J101704 as tb1_J101704"
        wSQL += ",tb1.J101705 as tb1_J101705"
        wSQL += ",tb1.J101706 as tb1_J101706"
        wSQL += ",tb1.J101707 as tb1_J101707"
        wSQL += ",tb1.J101708 as tb1_J101708"
        wSQL += ",tb1.J101709 as tb1_J101709"
        wSQL += ",tb1.J101710 as tb1_J101710"
        wSQL += ",tb1.J101711 as tb1_J101711"
        wSQL += ",tb1.J101712 as tb1_J101712"
        wSQL += ",tb1.J101713 as tb1_J101713"
        wSQL += ",tb1.J101714 as tb1_J101714"
        wSQL += ",tb1.J101715 as tb1_J101715"
        wSQL += ",tb1.J101801 as tb1_J101801"
        wSQL += ",tb1.J101802 as tb1_J101802"
        wSQL += ",tb1.J101803 as tb1_J101803"
        wSQL += ",tb1.J101804 as tb1_J101804"
        wSQL += ",tb1.J101805 as tb1_J101805"
        wSQL += ",tb1.J101806 as tb1_J101806"
        wSQL += ",tb1.J101807 as tb1_J101807"
        wSQL += ",tb1.J101808 as tb1_J101808"
        wSQL += ",tb1.J101809 as tb1_J101809"
        wSQL += ",tb1.J101810 as tb1_J101810"
        wSQL += ",tb1.J101811 as tb1_J101811"
        wSQL += ",tb1.J101812 as tb1_J101812"
        wSQL += ",tb1.J101813 as tb1_J101813"
        wSQL += ",tb1.J101814 as tb1_J101814"
        wSQL += ",tb1.J101815 as tb1_J101815"
        wSQL += ",tb1.J101901 as tb1_J101901"
        wSQL += ",tb1.J101902 as tb1_J101902"
        wSQL += ",tb1.J101903 as tb1_J101903"
        wSQL += ",tb1.J101904 as tb1_J101904"
        wSQL += ",tb1.J101905 as tb1_J101905"
        wSQL += ",tb1.J101906 as tb1_J101906"
        wSQL += ",tb1.J101907 as tb1_J101907"
        wSQL += ",tb1.J101908 as tb1_J101908"
        wSQL += ",tb1.J101909 as tb1_J101909"
        wSQL += ",tb1.J101910 as tb1_J101910"
        wSQL += ",tb1.J101911 as tb1_J101911"
        wSQL += ",tb1.J101912 as tb1_J101912"
        wSQL += ",tb1.J101913 as tb1_J101913"
        wSQL += ",tb1.J101914 as tb1_J101914"
        wSQL += ",tb1.J101915 as tb1_J101915"
        ' DIV selects the target slot, and J0010 to J0019 carry the ten values copied into that
        ' slot; J0010 is written as quoted text and J0011 onward as bare literals.
        wSQL += ",tb2.DIV as tb2_DIV"
        wSQL += ",tb2.J0010 as tb2_J0010"
        wSQL += ",tb2.J0011 as tb2_J0011"
        wSQL += ",tb2.J0012 as tb2_J0012"
        wSQL += ",tb2.J0013 as tb2_J0013"
        wSQL += ",tb2.J0014 as tb2_J0014"
        wSQL += ",tb2.J0015 as tb2_J0015"
        wSQL += ",tb2.J0016 as tb2_J0016"
        wSQL += ",tb2.J0017 as tb2_J0017"
        wSQL += ",tb2.J0018 as tb2_J0018"
        wSQL += ",tb2.J0019 as tb2_J0019"
        wSQL += " from JISYFINP1 as tb1"
        ' Because this is an inner join, a JISYFINP1 row with no JISY09F21A counterpart for the
        ' same NENDO, TCD and HCD yields no reader row and is left unchanged, while one JISYFINP1
        ' row can appear several times, once per matching DIV.
        wSQL += " inner join JISY09F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With DIV kept to 1 through 7, an integral DIV matches exactly one of the seven If tests
        ' in each group below, so every UPDATE sets one column per group and never an empty slot
        ' list.
        wSQL += " where tb2.DIV between 1 and 7"
        ' NENDO is compared as a quoted string built with CStr and TCD as an unquoted literal from
        ' ToString, so only the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are touched. Ordering by DIV runs
        ' slot 01 first; if two joined rows share a key and a DIV, the one read later leaves its
        ' values in the table.
        wSQL += " and tb1.NENDO = '" & CStr(gﾈﾝﾄﾞ) & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' All database work sits inside one Try, so a failure on any row stops the loop at that
        ' row; updates already executed for earlier rows are not undone by this method.
        Try

            'ＳＱＬ実行
            PRDR = db.ExecuteSql2(wSQL, -1)

            'データが取得出来る間繰り返し
            If PRDR.HasRows = True Then
                ' One UPDATE per joined row: the same JISYFINP1 row is updated once for each DIV
                ' it matches, each time writing a different slot, so the slots written by earlier
                ' rows are left alone by later ones.
                While PRDR.Read
                    ' Rebuilt from scratch for every reader row, so no assignment carries over
                    ' from the previous DIV.
                    Dim sql As String

                    'ＳＱＬ作成
                    sql = "UPDATE JISYFINP1 SET "
                    ' Assigning NENDO its own value changes nothing but gives the SET list a first
                    ' item, so every following assignment can start with a comma without a
                    ' leading-comma check. Single quotes are doubled so a quote inside the value
                    ' stays inside the string literal.
                    sql += " NENDO =  " & "'" + PRDR.Item("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' Text slot: J0010 goes to J1010 plus the DIV digits, quoted and escaped like
                    ' NENDO; for example DIV 5 with J0010 of O'K appends ,J101005 =  'O''K'.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101001 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101002 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101003 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101004 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101005 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101006 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101007 =  " & "'" + PRDR.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the text assignment ends and the numeric ones begin, so
                    ' the NULL rewrite after the last group touches only the numeric part. For DIV
                    ' 2 with J0011 null and J0012 of 4, the tail ,J101102 =  ,J101202 =  4 gets a
                    ' comma appended, becomes ,J101102 =  NULL,J101202 =  4, and loses the
                    ' trailing comma again. An empty J0010 lies before nullPos and stays as ''.
                    Dim nullPos As Integer = sql.Length
                    If PRDR.Item("tb2_DIV") = 1 Then
                        ' The numeric groups J0011 to J0019 are concatenated without quotes, so
                        ' the database reads each as a literal. Its text comes from the value's
                        ' ToString, which follows the current culture for decimal values, and
                        ' DBNull gives an empty string that the NULL rewrite fills in.
                        sql += ",J101101 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101102 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101103 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101104 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101105 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101106 =  " & PRDR.Item("tb2_J0011").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101107 =  " & PRDR.Item("tb2_J0011").ToString
                    End If

                    ' J0012 goes to J1012 plus the DIV digits in the same unquoted form; the
                    ' double space after the equals sign must stay, because the NULL rewrite
                    ' searches for exactly that spacing.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101201 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101202 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101203 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101204 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101205 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101206 =  " & PRDR.Item("tb2_J0012").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101207 =  " & PRDR.Item("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J1013 plus the DIV digits; like every numeric group, exactly
                    ' one of these seven tests fires for an integral DIV.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101301 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101302 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101303 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101304 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101305 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101306 =  " & PRDR.Item("tb2_J0013").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101307 =  " & PRDR.Item("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J1014 plus the DIV digits, written unquoted.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101401 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101402 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101403 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101404 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101405 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101406 =  " & PRDR.Item("tb2_J0014").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101407 =  " & PRDR.Item("tb2_J0014").ToString
                    End If

                    ' J0015 goes to J1015 plus the DIV digits. Adding a group means adding seven
                    ' tests with the same spacing, placed after nullPos so that its nulls are
                    ' rewritten too.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101501 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101502 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101503 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101504 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101505 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101506 =  " & PRDR.Item("tb2_J0015").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101507 =  " & PRDR.Item("tb2_J0015").ToString
                    End If

                    ' J0016 goes to J1016 plus the DIV digits.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101601 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101602 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101603 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101604 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101605 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101606 =  " & PRDR.Item("tb2_J0016").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101607 =  " & PRDR.Item("tb2_J0016").ToString
                    End If

                    ' J0017 goes to J1017 plus the DIV digits.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101701 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101702 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101703 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101704 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101705 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101706 =  " & PRDR.Item("tb2_J0017").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101707 =  " & PRDR.Item("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J1018 plus the DIV digits; a null here is followed by the
                    ' J0019 assignment's comma, so it matches the NULL pattern directly.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101801 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101802 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101803 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101804 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101805 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101806 =  " & PRDR.Item("tb2_J0018").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101807 =  " & PRDR.Item("tb2_J0018").ToString
                    End If

                    ' Last group: J0019 goes to J1019 plus the DIV digits. Nothing follows it,
                    ' which is why the rewrite appends a comma before searching: a null here ends
                    ' as =  , and still becomes =  NULL before the comma is trimmed.
                    If PRDR.Item("tb2_DIV") = 1 Then
                        sql += ",J101901 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 2 Then
                        sql += ",J101902 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 3 Then
                        sql += ",J101903 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 4 Then
                        sql += ",J101904 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 5 Then
                        sql += ",J101905 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 6 Then
                        sql += ",J101906 =  " & PRDR.Item("tb2_J0019").ToString
                    End If
                    If PRDR.Item("tb2_DIV") = 7 Then
                        sql += ",J101907 =  " & PRDR.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql = sql.Substring(0, nullPos) & (sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the JISYFINP1 row the reader row came from, with
                    ' NENDO quoted and escaped and TCD and HCD concatenated bare from their Object
                    ' values. Because SET writes back the same NENDO, the key matched here is
                    ' unchanged by the update itself.
                    sql += " where NENDO = " & "'" & PRDR.Item("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & PRDR.Item("tb1_TCD") & " and HCD = " & PRDR.Item("tb1_HCD") & ";"

                    'ＵＰＤＡＴＥ実行
                    db.ExecuteSql(sql, -1)


                End While
            End If
            ' Reached after the last row has been updated, or straight away when HasRows is False.
            rtn = True
        Catch ex As Exception
            ' The caught exception is kept as the inner exception and its message is prefixed with
            ' the method name, so callers can tell where it failed. Because this throws, control
            ' never reaches the Return with rtn still False.
            Throw New Exception("J08022FS5 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure; the Nothing check covers an
            ' exception raised before ExecuteSql2 returned a reader.
            If PRDR IsNot Nothing Then
                PRDR.Dispose()
            End If
        End Try
        ' Always True when reached, because every failure path leaves through the Catch.
        Return rtn
    End Function

End Class
