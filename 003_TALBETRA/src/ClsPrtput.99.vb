' Copies per-DIV values from JISY08F31B into the matching rows of JISYFINP1 for one NENDO and TCD,
' taken from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07036FS5 reads the inner join of the two tables on NENDO,
' TCD and HCD through db.ExecuteSql2. For each joined row it builds one UPDATE text and runs it
' through db.ExecuteSql while the reader is still open. A row's DIV picks the last two digits of
' each target column, and the source column J0010 to J0019 picks the digit before them, so one
' joined row fills ten columns of one JISYFINP1 row. Both statements are built by concatenating
' strings, with single quotes doubled inside quoted text.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.Strings

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs the whole copy in one pass and returns True on every normal exit, including when the
    ''' join yields no rows. Any failure is rethrown as an exception whose message starts with the
    ''' method name, so a caller never receives False from this method.
    ''' </summary>
    Public Function J07036FS5() As Boolean

        Dim sql As String
        ' Starts as Nothing, before the Try, so the Finally block can tell whether ExecuteSql2
        ' ever handed back a reader before it disposes of one.
        Dim rd As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after every joined row has had its UPDATE sent. When something throws
        ' it stays False, but the Catch rethrows instead of letting it be returned.
        Dim rtn As Boolean = False

        ' Selects the NENDO, TCD and HCD keys, the tb1 columns J1010xx to J1019xx for suffixes 01
        ' to 15, and DIV with J0010 to J0019 from tb2. Each column is aliased with its table
        ' prefix, so the reader can tell apart tb1 and tb2 columns that share a name, such as
        ' NENDO.
        sql = "select "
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
        ' DIV decides which two-digit suffix of tb1 columns a joined row writes to. J0010 to J0019
        ' are the ten values it writes, one per digit 0 to 9 in the fourth place of the target
        ' name.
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
        sql = sql & " from JISYFINP1 as tb1"
        ' The inner join keeps only JISYFINP1 rows that have a JISY08F31B row with equal NENDO,
        ' TCD and HCD. Equality never matches NULL, so the three tb1 keys read back later for the
        ' WHERE clause are never DBNull.
        sql = sql & " inner join JISY08F31B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Rows whose DIV is NULL or lies outside 1 to 9 never reach the loop.
        sql = sql & " where tb2.DIV between 1 and 9"
        ' The year filter is passed as quoted text with single quotes doubled, so a value such as
        ' ab'c becomes 'ab''c'. The TCD filter is placed without quotes, so the ToString of
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must read as a literal the database accepts as is. Ordering by DIV makes
        ' the updates run for DIV 1 first and DIV 9 last.
        sql = sql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop while each UPDATE goes through
            ' db.ExecuteSql. It is released only in the Finally block.
            rd = db.ExecuteSql2(sql, -1)

            ' With no joined rows the loop is skipped, and the method still ends with rtn set to
            ' True.
            If rd.HasRows Then
                ' Each joined row yields exactly one UPDATE, aimed at the JISYFINP1 row with the
                ' same NENDO, TCD and HCD. A JISYFINP1 row that joins to several DIV values is
                ' therefore updated once per DIV.
                While rd.Read()

                    ' The SET list always begins with NENDO assigned its own value. That leaves
                    ' the key unchanged but guarantees a first item, so every later item can start
                    ' with a comma whatever DIV turns out to be.
                    Dim StrSQL As String = "UPDATE JISYFINP1 SET "


                    'update値
                    StrSQL += " NENDO =  " & "'" + Replace(rd("tb1_NENDO").ToString, "'", "''") + "'"
                    ' J0010 is the one source value written as quoted text, with quotes doubled.
                    ' Its ToString is used, so a DBNull becomes an empty quoted string. For DIV 3
                    ' this group writes J0010 into J101003. Each test compares the Object from rd
                    ' with an Integer through late binding, so a DIV matching none of 1 to 9
                    ' exactly adds nothing, and the UPDATE then only rewrites NENDO.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101001 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101002 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101003 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101004 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101005 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101006 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101007 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101008 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101009 =  " & "'" + Replace(rd("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' From J0011 on, the values are inserted without quotes, so each value's
                    ' ToString text must be a valid SQL literal for its column. A DBNull is
                    ' written as NULL.
                    If rd("tb2_DIV") = 1 Then
                        ' The target is J1011 followed by DIV as two digits, so DIV 7 sets J101107
                        ' from J0011.
                        StrSQL += ",J101101 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101102 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101103 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101104 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101105 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101106 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101107 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101108 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101109 =  " & ToSqlLiteral(rd("tb2_J0011"))
                    End If

                    ' Same pattern for J0012. The fourth digit of the target column is the last
                    ' digit of the source column name, so J0012 always lands in J1012dd, for
                    ' example J101204 for DIV 4.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101201 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101202 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101203 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101204 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101205 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101206 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101207 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101208 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101209 =  " & ToSqlLiteral(rd("tb2_J0012"))
                    End If

                    ' J0013 goes to J1013dd. For DIV 9 that is J101309.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101301 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101302 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101303 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101304 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101305 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101306 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101307 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101308 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101309 =  " & ToSqlLiteral(rd("tb2_J0013"))
                    End If

                    ' J0014 goes to J1014dd, so DIV 1 sets J101401. As in the other groups, the
                    ' nine conditions exclude one another, so at most one item is added here per
                    ' row.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101401 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101402 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101403 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101404 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101405 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101406 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101407 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101408 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101409 =  " & ToSqlLiteral(rd("tb2_J0014"))
                    End If

                    ' J0015 fills J1015dd, so DIV 5 writes J101505.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101501 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101502 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101503 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101504 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101505 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101506 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101507 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101508 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101509 =  " & ToSqlLiteral(rd("tb2_J0015"))
                    End If

                    ' J0016 fills J1016dd, so DIV 6 writes J101606.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101601 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101602 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101603 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101604 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101605 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101606 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101607 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101608 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101609 =  " & ToSqlLiteral(rd("tb2_J0016"))
                    End If

                    ' J0017 fills J1017dd, so DIV 2 writes J101702.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101701 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101702 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101703 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101704 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101705 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101706 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101707 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101708 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101709 =  " & ToSqlLiteral(rd("tb2_J0017"))
                    End If

                    ' J0018 fills J1018dd, so DIV 8 writes J101808.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101801 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101802 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101803 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101804 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101805 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101806 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101807 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101808 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101809 =  " & ToSqlLiteral(rd("tb2_J0018"))
                    End If

                    ' J0019 fills J1019dd and is the last group. After it, a row whose DIV matched
                    ' has added ten items after NENDO, one from each of J0010 to J0019.
                    If rd("tb2_DIV") = 1 Then
                        StrSQL += ",J101901 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        StrSQL += ",J101902 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        StrSQL += ",J101903 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        StrSQL += ",J101904 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        StrSQL += ",J101905 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        StrSQL += ",J101906 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        StrSQL += ",J101907 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        StrSQL += ",J101908 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        StrSQL += ",J101909 =  " & ToSqlLiteral(rd("tb2_J0019"))
                    End If

                    ' The WHERE clause quotes and escapes NENDO like its SET item, but puts TCD
                    ' and HCD in without quotes, so their text must be literals the database takes
                    ' as is. For DIV 3 the finished text reads UPDATE JISYFINP1 SET NENDO =
                    ' 'y',J101003 = 'v',J101103 = …,J101903 = … where NENDO = 'y' and TCD = t and
                    ' HCD = h;
                    StrSQL += " where NENDO = " & "'" & Replace(rd("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & rd("tb1_TCD") & " and HCD = " & rd("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built. If two joined rows carry the same
                    ' keys and the same DIV, the one read later overwrites the same ten columns.
                    ' Nothing in this method undoes updates already run when a later one fails.
                    db.ExecuteSql(StrSQL, -1)

                End While
            End If

            ' Reached only after every joined row has been processed without an exception.
            rtn = True

        Catch ex As Exception
            ' Wraps any failure, including one from a single UPDATE partway through the loop, by
            ' putting the method name in front of the message and keeping the original as the
            ' inner exception.
            Throw New Exception("J07036FS5 " & ex.Message, ex)
        Finally

            ' Disposes of the reader on both success and failure. The Nothing check covers a
            ' failure that happens before ExecuteSql2 has returned.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try

        ' Only reached with rtn set to True, because the Catch always throws.
        Return rtn

    End Function
End Class
