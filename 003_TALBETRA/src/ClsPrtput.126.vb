' Copies values from JISY09F11 into JISYFINP1 for one NENDO and TCD. A join on NENDO, TCD and HCD
' finds matching rows, and each joined row becomes its own UPDATE of the JISYFINP1 row with the
' same keys. The tb2 DIV value, 1 to 9, picks the column in each J101 group that receives the
' data: for DIV 3, J0010 goes to J101003 and J0019 goes to J101903. The filter values come from
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before J0801FS5 runs. Reads go through
' db.ExecuteSql2 and writes go through db.ExecuteSql.
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True whenever it returns normally, including when the join finds no rows. Any
    ''' failure in the select or in an UPDATE is rethrown, so callers learn of errors by exception
    ''' and not by a False result.
    ''' </summary>
    Public Function J0801FS5() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes one.
        Dim sqlReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        ' The select list is built by concatenation. Every later fragment starts with a comma, so
        ' only the first column follows the bare select keyword.
        Dim sql As String = "select "
        ' NENDO, TCD and HCD are the join keys. The loop reads them back as tb1_NENDO, tb1_TCD and
        ' tb1_HCD to target each UPDATE.
        sql &= " tb1.NENDO as tb1_NENDO"

        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"

        ' The tb1 J101 columns follow one pattern: J101, then a group number from 10 to 19, then a
        ' two-digit position from 01 to 15, giving 150 columns. The loop writes only positions 01
        ' to 09 of each group.
        sql &= ",tb1.J101001 as tb1_J101001"
        sql &= ",tb1.J101002 as tb1_J101002"
        sql &= ",tb1.J101003 as tb1_J101003"
        sql &= ",tb1.J101004 as tb1_J101004"
        sql &= ",tb1.J101005 as tb1_J101005"
        sql &= ",tb1.J101006 as tb1_J101006"
        sql &= ",tb1.J101007 as tb1_J101007"
        sql &= ",tb1.J101008 as tb1_J101008"
        sql &= ",tb1.J101009 as tb1_J101009"
        sql &= ",tb1.J101010 as tb1_J101010"
        sql &= ",tb1.J101011 as tb1_J101011"
        sql &= ",tb1.J101012 as tb1_J101012"
        sql &= ",tb1.J101013 as tb1_J101013"
        sql &= ",tb1.J101014 as tb1_J101014"
        sql &= ",tb1.J101015 as tb1_J101015"
        sql &= ",tb1.J101101 as tb1_J101101"
        sql &= ",tb1.J101102 as tb1_J101102"
        sql &= ",tb1.J101103 as tb1_J101103"
        sql &= ",tb1.J101104 as tb1_J101104"
        sql &= ",tb1.J101105 as tb1_J101105"
        sql &= ",tb1.J101106 as tb1_J101106"
        sql &= ",tb1.J101107 as tb1_J101107"
        sql &= ",tb1.J101108 as tb1_J101108"
        sql &= ",tb1.J101109 as tb1_J101109"
        sql &= ",tb1.J101110 as tb1_J101110"
        sql &= ",tb1.J101111 as tb1_J101111"
        sql &= ",tb1.J101112 as tb1_J101112"
        sql &= ",tb1.J101113 as tb1_J101113"
        sql &= ",tb1.J101114 as tb1_J101114"
        sql &= ",tb1.J101115 as tb1_J101115"
        sql &= ",tb1.J101201 as tb1_J101201"
        sql &= ",tb1.J101202 as tb1_J101202"
        sql &= ",tb1.J101203 as tb1_J101203"
        sql &= ",tb1.J101204 as tb1_J101204"
        sql &= ",tb1.J101205 as tb1_J101205"
        sql &= ",tb1.J101206 as tb1_J101206"
        sql &= ",tb1.J101207 as tb1_J101207"
        sql &= ",tb1.J101208 as tb1_J101208"
        sql &= ",tb1.J101209 as tb1_J101209"
        sql &= ",tb1.J101210 as tb1_J101210"
        sql &= ",tb1.J101211 as tb1_J101211"
        sql &= ",tb1.J101212 as tb1_J101212"
        sql &= ",tb1.J101213 as tb1_J101213"
        sql &= ",tb1.J101214 as tb1_J101214"
        sql &= ",tb1.J101215 as tb1_J101215"
        sql &= ",tb1.J101301 as tb1_J101301"
        sql &= ",tb1.J101302 as tb1_J101302"
        sql &= ",tb1.J101303 as tb1_J101303"
        sql &= ",tb1.J101304 as tb1_J101304"
        sql &= ",tb1.J101305 as tb1_J101305"
        sql &= ",tb1.J101306 as tb1_J101306"
        sql &= ",tb1.J101307 as tb1_J101307"
        sql &= ",tb1.J101308 as tb1_J101308"
        sql &= ",tb1.J101309 as tb1_J101309"
        sql &= ",tb1.J101310 as tb1_J101310"
        sql &= ",tb1.J101311 as tb1_J101311"
        sql &= ",tb1.J101312 as tb1_J101312"
        sql &= ",tb1.J101313 as tb1_J101313"
        sql &= ",tb1.J101314 as tb1_J101314"
        sql &= ",tb1.J101315 as tb1_J101315"
        sql &= ",tb1.J101401 as tb1_J101401"
        sql &= ",tb1.J101402 as tb1_J101402"
        sql &= ",tb1.J101403 as tb1_J101403"
        sql &= ",tb1.J101404 as tb1_J101404"
        sql &= ",tb1.J101405 as tb1_J101405"
        sql &= ",tb1.J101406 as tb1_J101406"
        sql &= ",tb1.J101407 as tb1_J101407"
        sql &= ",tb1.J101408 as tb1_J101408"
        sql &= ",tb1.J101409 as tb1_J101409"
        sql &= ",tb1.J101410 as tb1_J101410"
        sql &= ",tb1.J101411 as tb1_J101411"
        sql &= ",tb1.J101412 as tb1_J101412"
        sql &= ",tb1.J101413 as tb1_J101413"
        sql &= ",tb1.J101414 as tb1_J101414"
        sql &= ",tb1.J101415 as tb1_J101415"
        sql &= ",tb1.J101501 as tb1_J101501"
        sql &= ",tb1.J101502 as tb1_J101502"
        sql &= ",tb1.J101503 as tb1_J101503"
        sql &= ",tb1.J101504 as tb1_J101504"
        sql &= ",tb1.J101505 as tb1_J101505"
        sql &= ",tb1.J101506 as tb1_J101506"
        sql &= ",tb1.J101507 as tb1_J101507"
        sql &= ",tb1.J101508 as tb1_J101508"
        sql &= ",tb1.J101509 as tb1_J101509"
        sql &= ",tb1.J101510 as tb1_J101510"
        sql &= ",tb1.J101511 as tb1_J101511"
        sql &= ",tb1.J101512 as tb1_J101512"
        sql &= ",tb1.J101513 as tb1_J101513"
        sql &= ",tb1.J101514 as tb1_J101514"
        sql &= ",tb1.J101515 as tb1_J101515"
        sql &= ",tb1.J101601 as tb1_J101601"
        sql &= ",tb1.J101602 as tb1_J101602"
        sql &= ",tb1.J101603 as tb1_J101603"
        sql &= ",tb1.J101604 as tb1_J101604"
        sql &= ",tb1.J101605 as tb1_J101605"
        sql &= ",tb1.J101606 as tb1_J101606"
        sql &= ",tb1.J101607 as tb1_J101607"
        sql &= ",tb1.J101608 as tb1_J101608"
        sql &= ",tb1.J101609 as tb1_J101609"
        sql &= ",tb1.J101610 as tb1_J101610"
        sql &= ",tb1.J101611 as tb1_J101611"
        sql &= ",tb1.J101612 as tb1_J101612"
        sql &= ",tb1.J101613 as tb1_J101613"
        sql &= ",tb1.J101614 as tb1_J101614"
        sql &= ",tb1.J101615 as tb1_J101615"
        sql &= ",tb1.J101701 as tb1_J101701"
        sql &= ",tb1.J101702 as tb1_J101702"
        sql &= ",tb1.J101703 as tb1_J101703"
        sql &= ",tb1.J101704 as tb1_J101704"
        sql &= ",tb1.J101705 as tb1_J101705"
        sql &= ",tb1.J101706 as tb1_J101706"
        sql &= ",tb1.J101707 as tb1_J101707"
        sql &= ",tb1.J101708 as tb1_J101708"
        sql &= ",tb1.J101709 as tb1_J101709"
        sql &= ",tb1.J101710 as tb1_J101710"
        sql &= ",tb1.J101711 as tb1_J101711"
        sql &= ",tb1.J101712 as tb1_J101712"
        sql &= ",tb1.J101713 as tb1_J101713"
        sql &= ",tb1.J101714 as tb1_J101714"
        sql &= ",tb1.J101715 as tb1_J101715"
        sql &= ",tb1.J101801 as tb1_J101801"
        sql &= ",tb1.J101802 as tb1_J101802"
        sql &= ",tb1.J101803 as tb1_J101803"
        sql &= ",tb1.J101804 as tb1_J101804"
        sql &= ",tb1.J101805 as tb1_J101805"
        sql &= ",tb1.J101806 as tb1_J101806"
        sql &= ",tb1.J101807 as tb1_J101807"
        sql &= ",tb1.J101808 as tb1_J101808"
        sql &= ",tb1.J101809 as tb1_J101809"
        sql &= ",tb1.J101810 as tb1_J101810"
        sql &= ",tb1.J101811 as tb1_J101811"
        sql &= ",tb1.J101812 as tb1_J101812"
        sql &= ",tb1.J101813 as tb1_J101813"
        sql &= ",tb1.J101814 as tb1_J101814"
        sql &= ",tb1.J101815 as tb1_J101815"
        sql &= ",tb1.J101901 as tb1_J101901"
        sql &= ",tb1.J101902 as tb1_J101902"
        sql &= ",tb1.J101903 as tb1_J101903"
        sql &= ",tb1.J101904 as tb1_J101904"
        sql &= ",tb1.J101905 as tb1_J101905"
        sql &= ",tb1.J101906 as tb1_J101906"
        sql &= ",tb1.J101907 as tb1_J101907"
        sql &= ",tb1.J101908 as tb1_J101908"
        sql &= ",tb1.J101909 as tb1_J101909"
        sql &= ",tb1.J101910 as tb1_J101910"
        sql &= ",tb1.J101911 as tb1_J101911"
        sql &= ",tb1.J101912 as tb1_J101912"
        sql &= ",tb1.J101913 as tb1_J101913"
        sql &= ",tb1.J101914 as tb1_J101914"
        sql &= ",tb1.J101915 as tb1_J101915"
        ' DIV gives the target position, and J0010 to J0019 carry the ten values. These are the
        ' only tb2 columns the loop reads.
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0010 as tb2_J0010"
        sql &= ",tb2.J0011 as tb2_J0011"
        sql &= ",tb2.J0012 as tb2_J0012"
        sql &= ",tb2.J0013 as tb2_J0013"
        sql &= ",tb2.J0014 as tb2_J0014"
        sql &= ",tb2.J0015 as tb2_J0015"
        sql &= ",tb2.J0016 as tb2_J0016"
        sql &= ",tb2.J0017 as tb2_J0017"
        sql &= ",tb2.J0018 as tb2_J0018"
        sql &= ",tb2.J0019 as tb2_J0019"

        sql &= " from JISYFINP1 as tb1"
        ' The inner join keeps only JISYFINP1 rows that have a JISY09F11 row on all three keys.
        ' SQL equality never matches NULL, so the TCD and HCD later concatenated into the UPDATE
        ' are never NULL.
        sql &= " inner join JISY09F11 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With an integer DIV from 1 to 9, exactly one branch in each If group below matches. Each
        ' UPDATE then sets NENDO plus ten J columns.
        sql &= " where tb2.DIV between 1 and 9"
        ' gﾈﾝﾄﾞ is wrapped in quotes with its single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended as
        ' bare text, so its ToString must already be a valid SQL literal for TCD.
        sql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting by DIV runs the updates from DIV 1 upward. A JISYFINP1 key paired with several
        ' DIV values receives several UPDATEs, each touching only its own columns, so they do not
        ' overwrite one another unless two tb2 rows share both key and DIV.
        sql &= " order by tb2.DIV;"

        Try
            '読込み
            sqlReader = db.ExecuteSql2(sql, -1)
            ' Rebuilt from scratch for every joined row, so no assignments carry over from one row
            ' to the next.
            Dim strsql As String

            'データが取得できたかチェック
            If sqlReader.HasRows = True Then
                ' Read returns False after the last row, which ends the loop. Each pass handles
                ' exactly one joined row.
                Do Until sqlReader.Read() = False
                    strsql = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value so the SET list starts with a complete
                    ' assignment. Every following fragment can then begin with a comma without
                    ' leaving a stray leading one.
                    strsql += " NENDO =  " & "'" + Replace(sqlReader("tb1_NENDO").ToString, "'", "''") + "'"
                    ' The J0010 group is the only one written as a quoted string, with embedded
                    ' single quotes doubled. A NULL J0010 becomes an empty quoted string rather
                    ' than NULL, because it sits before nullPos. Example: DIV 3 with J0010 = O'K
                    ' appends ,J101003 =  'O''K'.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101001 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101002 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101003 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101004 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101005 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101006 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101007 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101008 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 9 is the highest position written, so J101010 through J101015 are never
                    ' set by this method.
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101009 =  " & "'" + Replace(sqlReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' Marks where the unquoted assignments begin. The NULL substitution after the
                    ' last group rewrites text only from this point on, leaving the NENDO and
                    ' quoted J0010 assignments untouched.
                    Dim nullPos As Integer = strsql.Length
                    ' From here each group repeats the same nine-way choice for one source column.
                    ' J0011 goes to J1011 plus the two-digit DIV, so DIV 1 writes J101101.
                    If sqlReader("tb2_DIV") = 1 Then
                        ' J0011 to J0019 are spliced in without quotes, so they must already read
                        ' as SQL literals. A null value turns into an empty string here, leaving
                        ' nothing after the equals sign; that assignment is given NULL before
                        ' the WHERE clause is added.
                        strsql += ",J101101 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101102 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101103 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101104 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101105 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101106 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101107 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101108 =  " & sqlReader("tb2_J0011").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101109 =  " & sqlReader("tb2_J0011").ToString
                    End If

                    ' J0012 fills the J1012 group, so DIV 4 writes J101204. Like the previous
                    ' group, it is spliced in without quotes.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101201 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101202 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101203 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101204 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101205 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101206 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101207 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101208 =  " & sqlReader("tb2_J0012").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101209 =  " & sqlReader("tb2_J0012").ToString
                    End If

                    ' J0013 fills the J1013 group, at the position given by DIV.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101301 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101302 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101303 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101304 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101305 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101306 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101307 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101308 =  " & sqlReader("tb2_J0013").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101309 =  " & sqlReader("tb2_J0013").ToString
                    End If

                    ' J0014 fills the J1014 group. An empty ToString here is later rewritten to
                    ' NULL; a non-empty one is used exactly as written.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101401 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101402 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101403 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101404 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101405 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101406 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101407 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101408 =  " & sqlReader("tb2_J0014").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101409 =  " & sqlReader("tb2_J0014").ToString
                    End If

                    ' J0015 fills the J1015 group, so DIV 5 writes J101505.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101501 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101502 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101503 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101504 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101505 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101506 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101507 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101508 =  " & sqlReader("tb2_J0015").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101509 =  " & sqlReader("tb2_J0015").ToString
                    End If

                    ' J0016 fills the J1016 group. The fragment shape ",column =  value", with two
                    ' spaces after the equals sign, is what the NULL replacement searches for, so
                    ' that spacing must stay the same in every group.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101601 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101602 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101603 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101604 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101605 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101606 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101607 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101608 =  " & sqlReader("tb2_J0016").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101609 =  " & sqlReader("tb2_J0016").ToString
                    End If

                    ' J0017 fills the J1017 group, and the column suffix equals DIV written as two
                    ' digits.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101701 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101702 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101703 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101704 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101705 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101706 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101707 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101708 =  " & sqlReader("tb2_J0017").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101709 =  " & sqlReader("tb2_J0017").ToString
                    End If

                    ' J0018 fills the J1018 group.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101801 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101802 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101803 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101804 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101805 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101806 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101807 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101808 =  " & sqlReader("tb2_J0018").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101809 =  " & sqlReader("tb2_J0018").ToString
                    End If

                    ' J0019 fills the J1019 group. After this block the statement holds eleven
                    ' assignments, ending with J1019 plus the DIV.
                    If sqlReader("tb2_DIV") = 1 Then
                        strsql += ",J101901 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 2 Then
                        strsql += ",J101902 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 3 Then
                        strsql += ",J101903 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 4 Then
                        strsql += ",J101904 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 5 Then
                        strsql += ",J101905 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 6 Then
                        strsql += ",J101906 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 7 Then
                        strsql += ",J101907 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 8 Then
                        strsql += ",J101908 =  " & sqlReader("tb2_J0019").ToString
                    End If
                    If sqlReader("tb2_DIV") = 9 Then
                        strsql += ",J101909 =  " & sqlReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strsql = strsql.Substring(0, nullPos) & (strsql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the keys of the current joined row, not the global
                    ' filters, so HCD narrows the update to one JISYFINP1 key. NENDO is
                    ' quote-escaped, while TCD and HCD are appended as their raw text.
                    strsql += " where NENDO = '" & Replace(sqlReader("tb1_NENDO").ToString, "'", "''") & "'" &
                        " and TCD = " & sqlReader("tb1_TCD") &
                        " and HCD = " & sqlReader("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built, while the select reader is still
                    ' positioned on the current row.
                    db.ExecuteSql(strsql, -1)
                Loop
            End If

            ' Reached only after every joined row has been updated without an exception.
            rtn = True

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so the failing step stays traceable. In this case rtn is never
            ' returned.
            Throw New Exception("J0801FS5 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 threw before the reader was assigned.
            If sqlReader IsNot Nothing Then sqlReader.Dispose()
        End Try
        Return rtn
    End Function


End Class
