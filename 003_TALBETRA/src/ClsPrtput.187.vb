' Copies per-division figures from JISY08KF731 into the matching columns of JISYFINP1, sending one
' UPDATE for each joined row. J070311FS5 reads every JISY08KF731 row of the given 区分 whose DIV is
' 1 to 9. It joins each one to the JISYFINP1 row with the same NENDO, TCD and HCD, limited to the
' year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which the class must hold before the call. For
' each row read, DIV supplies the last two digits of the target column names, so the ten source
' values J0010 to J0019 land in ten columns of that one JISYFINP1 row. All SQL is built by string
' concatenation and run through the class's db object, and any failure is rethrown with the method
' name in front.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    '**************************************************************************
    '*　機能：区分別の交付実績を JISYFINP1 へ反映する
    '*　引数：(In)     g区分        －  区分
    '*　戻値：True：正常終了
    '**************************************************************************
    Public Function J070311FS5(ByVal g区分 As String) As Boolean
        ' Reader for the joined SELECT. It starts as Nothing so the Finally block can tell whether
        ' ExecuteSql2 ever returned one before disposing it.
        Dim rs As OdbcDataReader = Nothing
        ' Becomes True only after every row has been written. The failure path throws instead of
        ' returning, so a caller sees either True or an exception, never False.
        Dim rtn As Boolean = False
        ' Holds the SELECT text first and is then reused for each UPDATE inside the loop.
        Dim sql As String

        ' Every column gets a tb1_ or tb2_ alias so rs(...) can look fields up by name even though
        ' both tables share NENDO, TCD and HCD.
        sql = "select "
        ' The loop reads tb1_NENDO, tb1_TCD and tb1_HCD to rebuild the key of the row it updates.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J101001 as tb1_J101001"
        sql = sql & ",tb1.J101002 as tb1_J101002"
        sql = sql & ",tb1.J101003 as tb1_J101003"
        sql = sql & ",tb1.J101004 as tb1_J101004"
        sql = sql & ",tb1.J101005 as tb1_J101005"
        sql = sql & ",tb1.J101006 as tb1_J101006"
        sql = sql & ",tb1.J101007 as tb1_J101007"
        sql = sql & ",tb1.J101008 as tb1_J101008"
        sql = sql & ",tb1.J101009 as tb1_J101009"
        sql = sql & ",tb1.J101010 as tb1_J101010"
        sql = sql & ",tb1.J101011 as tb1_J101011"
        sql = sql & ",tb1.J101012 as tb1_J101012"
        sql = sql & ",tb1.J101013 as tb1_J101013"
        sql = sql & ",tb1.J101014 as tb1_J101014"
        sql = sql & ",tb1.J101015 as tb1_J101015"
        sql = sql & ",tb1.J101101 as tb1_J101101"
        sql = sql & ",tb1.J101102 as tb1_J101102"
        sql = sql & ",tb1.J101103 as tb1_J101103"
        sql = sql & ",tb1.J101104 as tb1_J101104"
        sql = sql & ",tb1.J101105 as tb1_J101105"
        sql = sql & ",tb1.J101106 as tb1_J101106"
        sql = sql & ",tb1.J101107 as tb1_J101107"
        sql = sql & ",tb1.J101108 as tb1_J101108"
        sql = sql & ",tb1.J101109 as tb1_J101109"
        sql = sql & ",tb1.J101110 as tb1_J101110"
        sql = sql & ",tb1.J101111 as tb1_J101111"
        sql = sql & ",tb1.J101112 as tb1_J101112"
        sql = sql & ",tb1.J101113 as tb1_J101113"
        sql = sql & ",tb1.J101114 as tb1_J101114"
        sql = sql & ",tb1.J101115 as tb1_J101115"
        sql = sql & ",tb1.J101201 as tb1_J101201"
        sql = sql & ",tb1.J101202 as tb1_J101202"
        sql = sql & ",tb1.J101203 as tb1_J101203"
        sql = sql & ",tb1.J101204 as tb1_J101204"
        sql = sql & ",tb1.J101205 as tb1_J101205"
        sql = sql & ",tb1.J101206 as tb1_J101206"
        sql = sql & ",tb1.J101207 as tb1_J101207"
        sql = sql & ",tb1.J101208 as tb1_J101208"
        sql = sql & ",tb1.J101209 as tb1_J101209"
        sql = sql & ",tb1.J101210 as tb1_J101210"
        sql = sql & ",tb1.J101211 as tb1_J101211"
        sql = sql & ",tb1.J101212 as tb1_J101212"
        sql = sql & ",tb1.J101213 as tb1_J101213"
        sql = sql & ",tb1.J101214 as tb1_J101214"
        sql = sql & ",tb1.J101215 as tb1_J101215"
        sql = sql & ",tb1.J101301 as tb1_J101301"
        sql = sql & ",tb1.J101302 as tb1_J101302"
        sql = sql & ",tb1.J101303 as tb1_J101303"
        sql = sql & ",tb1.J101304 as tb1_J101304"
        sql = sql & ",tb1.J101305 as tb1_J101305"
        sql = sql & ",tb1.J101306 as tb1_J101306"
        sql = sql & ",tb1.J101307 as tb1_J101307"
        sql = sql & ",tb1.J101308 as tb1_J101308"
        sql = sql & ",tb1.J101309 as tb1_J101309"
        sql = sql & ",tb1.J101310 as tb1_J101310"
        sql = sql & ",tb1.J101311 as tb1_J101311"
        sql = sql & ",tb1.J101312 as tb1_J101312"
        sql = sql & ",tb1.J101313 as tb1_J101313"
        sql = sql & ",tb1.J101314 as tb1_J101314"
        sql = sql & ",tb1.J101315 as tb1_J101315"
        sql = sql & ",tb1.J101401 as tb1_J101401"
        sql = sql & ",tb1.J101402 as tb1_J101402"
        sql = sql & ",tb1.J101403 as tb1_J101403"
        sql = sql & ",tb1.J101404 as tb1_J101404"
        sql = sql & ",tb1.J101405 as tb1_J101405"
        sql = sql & ",tb1.J101406 as tb1_J101406"
        sql = sql & ",tb1.J101407 as tb1_J101407"
        sql = sql & ",tb1.J101408 as tb1_J101408"
        sql = sql & ",tb1.J101409 as tb1_J101409"
        sql = sql & ",tb1.J101410 as tb1_J101410"
        sql = sql & ",tb1.J101411 as tb1_J101411"
        sql = sql & ",tb1.J101412 as tb1_J101412"
        sql = sql & ",tb1.J101413 as tb1_J101413"
        sql = sql & ",tb1.J101414 as tb1_J101414"
        sql = sql & ",tb1.J101415 as tb1_J101415"
        sql = sql & ",tb1.J101501 as tb1_J101501"
        sql = sql & ",tb1.J101502 as tb1_J101502"
        sql = sql & ",tb1.J101503 as tb1_J101503"
        sql = sql & ",tb1.J101504 as tb1_J101504"
        sql = sql & ",tb1.J101505 as tb1_J101505"
        sql = sql & ",tb1.J101506 as tb1_J101506"
        sql = sql & ",tb1.J101507 as tb1_J101507"
        sql = sql & ",tb1.J101508 as tb1_J101508"
        sql = sql & ",tb1.J101509 as tb1_J101509"
        sql = sql & ",tb1.J101510 as tb1_J101510"
        sql = sql & ",tb1.J101511 as tb1_J101511"
        sql = sql & ",tb1.J101512 as tb1_J101512"
        sql = sql & ",tb1.J101513 as tb1_J101513"
        sql = sql & ",tb1.J101514 as tb1_J101514"
        sql = sql & ",tb1.J101515 as tb1_J101515"
        sql = sql & ",tb1.J101601 as tb1_J101601"
        sql = sql & ",tb1.J101602 as tb1_J101602"
        sql = sql & ",tb1.J101603 as tb1_J101603"
        sql = sql & ",tb1.J101604 as tb1_J101604"
        sql = sql & ",tb1.J101605 as tb1_J101605"
        sql = sql & ",tb1.J101606 as tb1_J101606"
        sql = sql & ",tb1.J101607 as tb1_J101607"
        sql = sql & ",tb1.J101608 as tb1_J101608"
        sql = sql & ",tb1.J101609 as tb1_J101609"
        sql = sql & ",tb1.J101610 as tb1_J101610"
        sql = sql & ",tb1.J101611 as tb1_J101611"
        sql = sql & ",tb1.J101612 as tb1_J101612"
        sql = sql & ",tb1.J101613 as tb1_J101613"
        sql = sql & ",tb1.J101614 as tb1_J101614"
        sql = sql & ",tb1.J101615 as tb1_J101615"
        sql = sql & ",tb1.J101701 as tb1_J101701"
        sql = sql & ",tb1.J101702 as tb1_J101702"
        sql = sql & ",tb1.J101703 as tb1_J101703"
        sql = sql & ",tb1.J101704 as tb1_J101704"
        sql = sql & ",tb1.J101705 as tb1_J101705"
        sql = sql & ",tb1.J101706 as tb1_J101706"
        sql = sql & ",tb1.J101707 as tb1_J101707"
        sql = sql & ",tb1.J101708 as tb1_J101708"
        sql = sql & ",tb1.J101709 as tb1_J101709"
        sql = sql & ",tb1.J101710 as tb1_J101710"
        sql = sql & ",tb1.J101711 as tb1_J101711"
        sql = sql & ",tb1.J101712 as tb1_J101712"
        sql = sql & ",tb1.J101713 as tb1_J101713"
        sql = sql & ",tb1.J101714 as tb1_J101714"
        sql = sql & ",tb1.J101715 as tb1_J101715"
        sql = sql & ",tb1.J101801 as tb1_J101801"
        sql = sql & ",tb1.J101802 as tb1_J101802"
        sql = sql & ",tb1.J101803 as tb1_J101803"
        sql = sql & ",tb1.J101804 as tb1_J101804"
        sql = sql & ",tb1.J101805 as tb1_J101805"
        sql = sql & ",tb1.J101806 as tb1_J101806"
        sql = sql & ",tb1.J101807 as tb1_J101807"
        sql = sql & ",tb1.J101808 as tb1_J101808"
        sql = sql & ",tb1.J101809 as tb1_J101809"
        sql = sql & ",tb1.J101810 as tb1_J101810"
        sql = sql & ",tb1.J101811 as tb1_J101811"
        sql = sql & ",tb1.J101812 as tb1_J101812"
        sql = sql & ",tb1.J101813 as tb1_J101813"
        sql = sql & ",tb1.J101814 as tb1_J101814"
        sql = sql & ",tb1.J101815 as tb1_J101815"
        sql = sql & ",tb1.J101901 as tb1_J101901"
        sql = sql & ",tb1.J101902 as tb1_J101902"
        sql = sql & ",tb1.J101903 as tb1_J101903"
        sql = sql & ",tb1.J101904 as tb1_J101904"
        sql = sql & ",tb1.J101905 as tb1_J101905"
        sql = sql & ",tb1.J101906 as tb1_J101906"
        sql = sql & ",tb1.J101907 as tb1_J101907"
        sql = sql & ",tb1.J101908 as tb1_J101908"
        sql = sql & ",tb1.J101909 as tb1_J101909"
        sql = sql & ",tb1.J101910 as tb1_J101910"
        sql = sql & ",tb1.J101911 as tb1_J101911"
        sql = sql & ",tb1.J101912 as tb1_J101912"
        sql = sql & ",tb1.J101913 as tb1_J101913"
        sql = sql & ",tb1.J101914 as tb1_J101914"
        sql = sql & ",tb1.J101915 as tb1_J101915"
        ' tb2_DIV chooses the target columns. For DIV d, J0010 goes to J10100d and each J001k goes
        ' to J101k0d; for example, DIV 4 sends J0010 to J101004, J0013 to J101304 and J0019 to
        ' J101904.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0010 as tb2_J0010"
        sql = sql & ",tb2.J0011 as tb2_J0011"
        sql = sql & ",tb2.J0012 as tb2_J0012"
        sql = sql & ",tb2.J0013 as tb2_J0013"
        sql = sql & ",tb2.J0014 as tb2_J0014"
        sql = sql & ",tb2.J0015 as tb2_J0015"
        sql = sql & ",tb2.J0016 as tb2_J0016"
        sql = sql & ",tb2.J0017 as tb2_J0017"
        sql = sql & ",tb2.J0018 as tb2_J0018"
        sql = sql & ",tb2.J0019 as tb2_J0019"
        ' Because this is an inner join, a JISY08KF731 row with no JISYFINP1 row of the same
        ' NENDO, TCD and HCD is never read, so it produces no UPDATE.
        sql = sql & " from JISYFINP1 as tb1"
        sql = sql & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to the nine values the loop maps to columns, so exactly one If block in each
        ' group below matches every row.
        sql = sql & " where tb2.DIV between 1 and 9"
        ' Single quotes in the 区分 argument are doubled so the value stays inside its SQL string
        ' literal.
        sql = sql & " and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' The year comes from the class member gﾈﾝﾄﾞ and is compared as a quoted string.
        sql = sql & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'"
        ' The code from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written without quotes, so TCD is compared as a number.
        sql = sql & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Rows are processed from DIV 1 up to 9. When two rows share a key and a DIV, they write
        ' the same columns, and whichever is read later wins.
        sql = sql & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 returns the reader for the SELECT. The UPDATEs below are sent through
            ' ExecuteSql while this reader is still being read.
            rs = db.ExecuteSql2(sql, -1)
            ' When nothing matches, no UPDATE is sent and the method still returns True.
            If rs.HasRows = True Then
                ' Each row read yields one UPDATE against the JISYFINP1 row it was joined to.
                While rs.Read()
                    ' The statement is rebuilt from scratch for every row, replacing the SELECT
                    ' text held in sql.
                    sql = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value so the SET list always has a first item, which
                    ' lets every later assignment start with a comma.
                    sql = sql + " NENDO =  " + "'" + Replace(rs("tb1_NENDO").ToString(), "'", "''") + "'"

                    ' J0010 is the only value written inside quotes, with its quotes doubled. For
                    ' example, DIV 2 with J0010 = 7 appends ",J101002 =  '7'".
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101001 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101002 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101003 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101004 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101005 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101006 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101007 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101008 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101009 =  " + "'" + Replace(rs("tb2_J0010").ToString(), "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin, so the NULL rewrite
                    ' further down touches only J0011 to J0019. A null J0010 sits before this
                    ' position and stays a pair of quotes rather than becoming NULL.
                    Dim nullPos As Integer = sql.Length
                    ' J0011 to J0019 are pasted in unquoted through ToString, so each must render
                    ' as an SQL numeric literal. A null value renders as an empty string, and
                    ' that assignment is given NULL before the WHERE clause is added.
                    If rs("tb2_DIV") = 1 Then
                        ' J0011 goes to J10110d. Each group below follows the same pattern with
                        ' the next source column, so a row gets nine unquoted assignments in a
                        ' fixed order.
                        sql = sql + ",J101101 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101102 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101103 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101104 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101105 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101106 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101107 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101108 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101109 =  " + rs("tb2_J0011").ToString
                    End If


                    ' J0012 goes to J10120d; for example, DIV 9 writes J101209.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101201 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101202 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101203 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101204 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101205 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101206 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101207 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101208 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101209 =  " + rs("tb2_J0012").ToString
                    End If


                    ' J0013 goes to J10130d; for example, DIV 1 with J0013 = 15 appends ",J101301
                    ' =  15".
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101301 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101302 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101303 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101304 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101305 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101306 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101307 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101308 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101309 =  " + rs("tb2_J0013").ToString
                    End If


                    ' Every If in these groups compares the reader's DIV value, an Object, with an
                    ' Integer. That comparison is resolved at run time, so the match works whether
                    ' the driver returns DIV as a number or as a numeric string.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101401 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101402 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101403 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101404 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101405 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101406 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101407 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101408 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101409 =  " + rs("tb2_J0014").ToString
                    End If


                    ' J0015 goes to J10150d; for example, DIV 5 writes J101505.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101501 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101502 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101503 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101504 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101505 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101506 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101507 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101508 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101509 =  " + rs("tb2_J0015").ToString
                    End If

                    ' J0016 goes to J10160d; for example, DIV 6 writes J101606.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101601 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101602 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101603 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101604 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101605 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101606 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101607 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101608 =  " + rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101609 =  " + rs("tb2_J0016").ToString
                    End If

                    ' J0017 goes to J10170d; for example, DIV 7 writes J101707.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101701 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101702 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101703 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101704 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101705 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101706 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101707 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101708 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101709 =  " + rs("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J10180d; for example, DIV 8 writes J101808.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101801 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101802 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101803 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101804 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101805 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101806 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101807 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101808 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101809 =  " + rs("tb2_J0018").ToString
                    End If

                    ' J0019 goes to J10190d. This is the last assignment, so for DIV 3 the SET
                    ' list now ends with ",J101903 =  " followed by J0019's text.
                    If rs("tb2_DIV") = 1 Then
                        sql = sql + ",J101901 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sql = sql + ",J101902 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sql = sql + ",J101903 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sql = sql + ",J101904 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sql = sql + ",J101905 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sql = sql + ",J101906 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sql = sql + ",J101907 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sql = sql + ",J101908 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sql = sql + ",J101909 =  " + rs("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql = sql.Substring(0, nullPos) & (sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' By this point the unquoted part has been given a trailing comma, every "=
                    ' ," has been turned into "=  NULL,", and the added comma has been trimmed. So
                    ' ",J101105 =  ,J101205 =  3" becomes ",J101105 =  NULL,J101205 =  3", and an
                    ' empty last value ends as "=  NULL". The WHERE key takes NENDO from the row
                    ' read, with its quotes doubled.
                    sql = sql + " where NENDO = '" & Replace(rs("tb1_NENDO").ToString(), "'", "''") & "'"
                    ' TCD is appended unquoted from the row read, so it is matched as a number.
                    ' The SELECT already made it equal to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
                    sql = sql + " and TCD = " & rs("tb1_TCD")
                    ' NENDO, TCD and HCD are the same three keys the join used, so the UPDATE
                    ' targets the JISYFINP1 row this result row came from.
                    sql = sql + " and HCD = " & rs("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as it is built. An exception here leaves the loop
                    ' for the Catch, so later rows are not written.
                    db.ExecuteSql(sql, -1)

                End While

            End If
            ' Reached after the last row, or immediately when the join found nothing.
            rtn = True
            Return rtn

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as the
            ' inner exception, so callers can see which step failed without losing the original
            ' stack.
            Throw New Exception("J070311FS5 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. It is still Nothing only when
            ' ExecuteSql2 threw before returning.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
End Class
