' Copies values from JISY08F211 into the matching JISYFINP1 rows for the NENDO held in gﾈﾝﾄﾞ and
' the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08032FS5 first runs one joined SELECT over both tables through
' db.ExecuteSql2. It then walks the reader and sends one UPDATE per joined row through
' db.ExecuteSql. Each tb2 row carries a DIV from 1 to 7, and that number decides which ten
' JISYFINP1 columns the row's J0010 to J0019 values land in. The result is True once every row has
' been handled, and any failure is rethrown with the method name in front of its message.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True when the whole pass finishes, including when the join finds no rows at all. It
    ''' never returns False normally, because every failure leaves through the rethrow in the Catch
    ''' block. The pass relies on gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ having been set before the call, since
    ''' both go straight into the WHERE clause.
    ''' </summary>
    Public Function J08032FS5() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it tries to dispose it.
        Dim dr As OdbcDataReader = Nothing
        Dim sSQL As String
        ' Assigning to the function name sets the value returned if the function ends before
        ' reaching the True assignment.
        J08032FS5 = False

        'データ取得
        sSQL = "select "
        ' Every tb1 column gets an alias prefixed with tb1_, and every tb2 column gets one
        ' prefixed with tb2_. The reader is indexed by these aliases, so the two tables can be
        ' told apart even though they share NENDO, TCD and HCD. Of the tb1 columns, the loop below
        ' reads only tb1_NENDO, tb1_TCD and tb1_HCD.
        sSQL &= " tb1.NENDO as tb1_NENDO"
        sSQL &= ",tb1.TCD as tb1_TCD"
        sSQL &= ",tb1.HCD as tb1_HCD"
        sSQL &= ",tb1.J101001 as tb1_J101001"
        sSQL &= ",tb1.J101002 as tb1_J101002"
        sSQL &= ",tb1.J101003 as tb1_J101003"
        sSQL &= ",tb1.J101004 as tb1_J101004"
        sSQL &= ",tb1.J101005 as tb1_J101005"
        sSQL &= ",tb1.J101006 as tb1_J101006"
        sSQL &= ",tb1.J101007 as tb1_J101007"
        sSQL &= ",tb1.J101008 as tb1_J101008"
        sSQL &= ",tb1.J101009 as tb1_J101009"
        sSQL &= ",tb1.J101010 as tb1_J101010"
        sSQL &= ",tb1.J101011 as tb1_J101011"
        sSQL &= ",tb1.J101012 as tb1_J101012"
        sSQL &= ",tb1.J101013 as tb1_J101013"
        sSQL &= ",tb1.J101014 as tb1_J101014"
        sSQL &= ",tb1.J101015 as tb1_J101015"
        ' The tb1 column names follow the pattern J10, then a digit from 0 to 9, then a two-digit
        ' slot from 01 to 15. The UPDATE below writes only slots 01 to 07, one slot per DIV value.
        sSQL &= ",tb1.J101101 as tb1_J101101"
        sSQL &= ",tb1.J101102 as tb1_J101102"
        sSQL &= ",tb1.J101103 as tb1_J101103"
        sSQL &= ",tb1.J101104 as tb1_J101104"
        sSQL &= ",tb1.J101105 as tb1_J101105"
        sSQL &= ",tb1.J101106 as tb1_J101106"
        sSQL &= ",tb1.J101107 as tb1_J101107"
        sSQL &= ",tb1.J101108 as tb1_J101108"
        sSQL &= ",tb1.J101109 as tb1_J101109"
        sSQL &= ",tb1.J101110 as tb1_J101110"
        sSQL &= ",tb1.J101111 as tb1_J101111"
        sSQL &= ",tb1.J101112 as tb1_J101112"
        sSQL &= ",tb1.J101113 as tb1_J101113"
        sSQL &= ",tb1.J101114 as tb1_J101114"
        sSQL &= ",tb1.J101115 as tb1_J101115"
        sSQL &= ",tb1.J101201 as tb1_J101201"
        sSQL &= ",tb1.J101202 as tb1_J101202"
        sSQL &= ",tb1.J101203 as tb1_J101203"
        sSQL &= ",tb1.J101204 as tb1_J101204"
        sSQL &= ",tb1.J101205 as tb1_J101205"
        sSQL &= ",tb1.J101206 as tb1_J101206"
        sSQL &= ",tb1.J101207 as tb1_J101207"
        sSQL &= ",tb1.J101208 as tb1_J101208"
        sSQL &= ",tb1.J101209 as tb1_J101209"
        sSQL &= ",tb1.J101210 as tb1_J101210"
        sSQL &= ",tb1.J101211 as tb1_J101211"
        sSQL &= ",tb1.J101212 as tb1_J101212"
        sSQL &= ",tb1.J101213 as tb1_J101213"
        sSQL &= ",tb1.J101214 as tb1_J101214"
        sSQL &= ",tb1.J101215 as tb1_J101215"
        sSQL &= ",tb1.J101301 as tb1_J101301"
        sSQL &= ",tb1.J101302 as tb1_J101302"
        sSQL &= ",tb1.J101303 as tb1_J101303"
        sSQL &= ",tb1.J101304 as tb1_J101304"
        sSQL &= ",tb1.J101305 as tb1_J101305"
        sSQL &= ",tb1.J101306 as tb1_J101306"
        sSQL &= ",tb1.J101307 as tb1_J101307"
        sSQL &= ",tb1.J101308 as tb1_J101308"
        sSQL &= ",tb1.J101309 as tb1_J101309"
        sSQL &= ",tb1.J101310 as tb1_J101310"
        sSQL &= ",tb1.J101311 as tb1_J101311"
        sSQL &= ",tb1.J101312 as tb1_J101312"
        sSQL &= ",tb1.J101313 as tb1_J101313"
        sSQL &= ",tb1.J101314 as tb1_J101314"
        sSQL &= ",tb1.J101315 as tb1_J101315"
        sSQL &= ",tb1.J101401 as tb1_J101401"
        sSQL &= ",tb1.J101402 as tb1_J101402"
        sSQL &= ",tb1.J101403 as tb1_J101403"
        sSQL &= ",tb1.J101404 as tb1_J101404"
        sSQL &= ",tb1.J101405 as tb1_J101405"
        sSQL &= ",tb1.J101406 as tb1_J101406"
        sSQL &= ",tb1.J101407 as tb1_J101407"
        sSQL &= ",tb1.J101408 as tb1_J101408"
        sSQL &= ",tb1.J101409 as tb1_J101409"
        sSQL &= ",tb1.J101410 as tb1_J101410"
        sSQL &= ",tb1.J101411 as tb1_J101411"
        sSQL &= ",tb1.J101412 as tb1_J101412"
        sSQL &= ",tb1.J101413 as tb1_J101413"
        sSQL &= ",tb1.J101414 as tb1_J101414"
        sSQL &= ",tb1.J101415 as tb1_J101415"
        sSQL &= ",tb1.J101501 as tb1_J101501"
        sSQL &= ",tb1.J101502 as tb1_J101502"
        sSQL &= ",tb1.J101503 as tb1_J101503"
        sSQL &= ",tb1.J101504 as tb1_J101504"
        sSQL &= ",tb1.J101505 as tb1_J101505"
        sSQL &= ",tb1.J101506 as tb1_J101506"
        sSQL &= ",tb1.J101507 as tb1_J101507"
        sSQL &= ",tb1.J101508 as tb1_J101508"
        sSQL &= ",tb1.J101509 as tb1_J101509"
        sSQL &= ",tb1.J101510 as tb1_J101510"
        sSQL &= ",tb1.J101511 as tb1_J101511"
        sSQL &= ",tb1.J101512 as tb1_J101512"
        sSQL &= ",tb1.J101513 as tb1_J101513"
        sSQL &= ",tb1.J101514 as tb1_J101514"
        sSQL &= ",tb1.J101515 as tb1_J101515"
        sSQL &= ",tb1.J101601 as tb1_J101601"
        sSQL &= ",tb1.J101602 as tb1_J101602"
        sSQL &= ",tb1.J101603 as tb1_J101603"
        sSQL &= ",tb1.J101604 as tb1_J101604"
        sSQL &= ",tb1.J101605 as tb1_J101605"
        sSQL &= ",tb1.J101606 as tb1_J101606"
        sSQL &= ",tb1.J101607 as tb1_J101607"
        sSQL &= ",tb1.J101608 as tb1_J101608"
        sSQL &= ",tb1.J101609 as tb1_J101609"
        sSQL &= ",tb1.J101610 as tb1_J101610"
        sSQL &= ",tb1.J101611 as tb1_J101611"
        sSQL &= ",tb1.J101612 as tb1_J101612"
        sSQL &= ",tb1.J101613 as tb1_J101613"
        sSQL &= ",tb1.J101614 as tb1_J101614"
        sSQL &= ",tb1.J101615 as tb1_J101615"
        sSQL &= ",tb1.J101701 as tb1_J101701"
        sSQL &= ",tb1.J101702 as tb1_J101702"
        sSQL &= ",tb1.J101703 as tb1_J101703"
        sSQL &= ",tb1.J101704 as tb1_J101704"
        sSQL &= ",tb1.J101705 as tb1_J101705"
        sSQL &= ",tb1.J101706 as tb1_J101706"
        sSQL &= ",tb1.J101707 as tb1_J101707"
        sSQL &= ",tb1.J101708 as tb1_J101708"
        sSQL &= ",tb1.J101709 as tb1_J101709"
        sSQL &= ",tb1.J101710 as tb1_J101710"
        sSQL &= ",tb1.J101711 as tb1_J101711"
        sSQL &= ",tb1.J101712 as tb1_J101712"
        sSQL &= ",tb1.J101713 as tb1_J101713"
        sSQL &= ",tb1.J101714 as tb1_J101714"
        sSQL &= ",tb1.J101715 as tb1_J101715"
        sSQL &= ",tb1.J101801 as tb1_J101801"
        sSQL &= ",tb1.J101802 as tb1_J101802"
        sSQL &= ",tb1.J101803 as tb1_J101803"
        sSQL &= ",tb1.J101804 as tb1_J101804"
        sSQL &= ",tb1.J101805 as tb1_J101805"
        sSQL &= ",tb1.J101806 as tb1_J101806"
        sSQL &= ",tb1.J101807 as tb1_J101807"
        sSQL &= ",tb1.J101808 as tb1_J101808"
        sSQL &= ",tb1.J101809 as tb1_J101809"
        sSQL &= ",tb1.J101810 as tb1_J101810"
        sSQL &= ",tb1.J101811 as tb1_J101811"
        sSQL &= ",tb1.J101812 as tb1_J101812"
        sSQL &= ",tb1.J101813 as tb1_J101813"
        sSQL &= ",tb1.J101814 as tb1_J101814"
        sSQL &= ",tb1.J101815 as tb1_J101815"
        sSQL &= ",tb1.J101901 as tb1_J101901"
        sSQL &= ",tb1.J101902 as tb1_J101902"
        sSQL &= ",tb1.J101903 as tb1_J101903"
        sSQL &= ",tb1.J101904 as tb1_J101904"
        sSQL &= ",tb1.J101905 as tb1_J101905"
        sSQL &= ",tb1.J101906 as tb1_J101906"
        sSQL &= ",tb1.J101907 as tb1_J101907"
        sSQL &= ",tb1.J101908 as tb1_J101908"
        sSQL &= ",tb1.J101909 as tb1_J101909"
        sSQL &= ",tb1.J101910 as tb1_J101910"
        sSQL &= ",tb1.J101911 as tb1_J101911"
        sSQL &= ",tb1.J101912 as tb1_J101912"
        sSQL &= ",tb1.J101913 as tb1_J101913"
        sSQL &= ",tb1.J101914 as tb1_J101914"
        sSQL &= ",tb1.J101915 as tb1_J101915"
        ' DIV picks the column slot in the UPDATE. J0010 is the text value, and J0011 to J0019 are
        ' written unquoted, as numbers or as NULL.
        sSQL &= ",tb2.DIV as tb2_DIV"
        sSQL &= ",tb2.J0010 as tb2_J0010"
        sSQL &= ",tb2.J0011 as tb2_J0011"
        sSQL &= ",tb2.J0012 as tb2_J0012"
        sSQL &= ",tb2.J0013 as tb2_J0013"
        sSQL &= ",tb2.J0014 as tb2_J0014"
        sSQL &= ",tb2.J0015 as tb2_J0015"
        sSQL &= ",tb2.J0016 as tb2_J0016"
        sSQL &= ",tb2.J0017 as tb2_J0017"
        sSQL &= ",tb2.J0018 as tb2_J0018"
        sSQL &= ",tb2.J0019 as tb2_J0019"
        sSQL &= " from JISYFINP1 as tb1"
        ' Joining on all three keys, NENDO, TCD and HCD, matches each tb1 row with only its own
        ' tb2 rows. One JISYFINP1 row can therefore appear up to seven times, once for each DIV.
        sSQL &= " inner join JISY08F211 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"


        ' Only DIV 1 to 7 has a target column in the loop below. Filtering here means every row
        ' read produces at least one column assignment.
        sSQL &= " where tb2.DIV between 1 and 7"
        ' gﾈﾝﾄﾞ is placed inside quotes as text, while the TCD value goes in unquoted through
        ' ToString(). Sorting by DIV makes the updates for one HCD run in slot order. If two tb2
        ' rows share both the keys and the DIV, the one read later overwrites the earlier one's
        ' columns.
        sSQL = sSQL & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        Try
            dr = db.ExecuteSql2(sSQL, -1)
            ' An empty result skips the loop, and the function still reports success.
            If dr.HasRows Then
                ' Each joined row becomes its own UPDATE statement, which is built and executed
                ' before the next row is read.
                While dr.Read

                    Dim sUpdateSql As String = "UPDATE JISYFINP1 " & "SET "
                    ' NENDO is set to its own value so the SET list always has a first item. Every
                    ' assignment after it can then begin with a comma without leaving a stray one.
                    sUpdateSql += " NENDO =  " & "'" + dr("tb1_NENDO") + "'"

                    ' Exactly one of these seven tests matches, because DIV is limited to 1 to 7.
                    ' For example, DIV = 3 writes J0010 into J101003. J0010 is the only value put
                    ' in quotes, and any apostrophe in it is doubled so the SQL string literal
                    ' stays intact.
                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks where the numeric assignments begin. The NULL rewrite further down
                    ' then touches only the part after the quoted text value. An empty text value
                    ' stays '' rather than becoming NULL.
                    Dim nullPos As Integer = sUpdateSql.Length
                    ' The numeric copies repeat the same DIV mapping. J0011 goes to J1011 followed
                    ' by the two-digit DIV, so DIV = 3 writes J101103. The values are put in
                    ' as-is, without quotes or escaping.
                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101101 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101102 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101103 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101104 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101105 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101106 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101107 =  " & dr("tb2_J0011").ToString()
                    End If

                    ' For this and each later group, the middle digit of the target column follows
                    ' the source column. J0012 goes to J1012xx, on through J0019 going to J1019xx,
                    ' where xx is the DIV.
                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101201 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101202 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101203 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101204 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101205 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101206 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101207 =  " & dr("tb2_J0012").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101301 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101302 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101303 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101304 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101305 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101306 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101307 =  " & dr("tb2_J0013").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101401 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101402 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101403 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101404 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101405 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101406 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101407 =  " & dr("tb2_J0014").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101501 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101502 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101503 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101504 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101505 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101506 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101507 =  " & dr("tb2_J0015").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101601 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101602 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101603 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101604 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101605 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101606 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101607 =  " & dr("tb2_J0016").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101701 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101702 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101703 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101704 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101705 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101706 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101707 =  " & dr("tb2_J0017").ToString()
                    End If

                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101801 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101802 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101803 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101804 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101805 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101806 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101807 =  " & dr("tb2_J0018").ToString()
                    End If

                    ' After this group, a DIV = 3 row has built nine numeric assignments, J101103
                    ' through J101903, following its text assignment.
                    If dr("tb2_DIV") = 1 Then
                        sUpdateSql += ",J101901 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        sUpdateSql += ",J101902 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        sUpdateSql += ",J101903 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        sUpdateSql += ",J101904 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        sUpdateSql += ",J101905 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        sUpdateSql += ",J101906 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        sUpdateSql += ",J101907 =  " & dr("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sUpdateSql = sUpdateSql.Substring(0, nullPos) & (sUpdateSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values of the current row, so each
                    ' statement changes only the JISYFINP1 row that produced it. NENDO is quoted
                    ' and TCD and HCD are not, matching how the SELECT compared them.
                    sUpdateSql += " where NENDO = '" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each update is sent as soon as it is built, while the reader is still
                    ' positioned on the current row. A failure here stops the loop, and any
                    ' updates already executed are not undone by this method.
                    db.ExecuteSql(sUpdateSql, -1)


                End While

            End If
            ' Reached only after every joined row has had its UPDATE executed.
            J08032FS5 = True
            ' Exit Function inside Try still runs the Finally block, so the reader is disposed
            ' before the method returns.
            Exit Function

        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception. A caller can then see where the failure came from and still reach
            ' the full original error.
            Throw New Exception("J08032FS5 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is released even when a SELECT
            ' or UPDATE throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
