' Copies values from JISY08KF721 rows into slot columns of the matching JISYFINP1 rows, issuing
' one UPDATE per joined row. J070211FS5 reads JISYFINP1 rows for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It joins them on NENDO, TCD and HCD to JISY08KF721 rows whose KBN equals the
' given 区分 and whose DIV lies between 1 and 15. For each row, DIV selects the two-digit suffix of
' ten target columns, J1010nn through J1019nn, which receive J0010 through J0019. Option Strict
' Off lets the reader's Object values be compared with integers and joined into strings directly.
Option Strict Off
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Color
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every selected row has been written back, including when the query yields
    ''' no rows. A failure leaves through the Catch as a wrapped exception, so callers see either
    ''' True or an exception. g区分 is matched against tb2.KBN as a quoted string literal.
    ''' </summary>
    Public Function J070211FS5(ByVal g区分 As String) As Boolean
        ' Declared outside the Try so the Finally block can reach it; it stays Nothing if the
        ' SELECT fails before a reader is assigned, which is why Finally checks it before
        ' disposing.
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing

        ' Preset result; it is replaced by True only after the loop finishes without an exception.
        J070211FS5 = False

        ' The SELECT text is assembled piece by piece here and executed once; each UPDATE string
        ' is built separately per row inside the loop.
        Dim stSQL As String = ""

        'データ読込
        stSQL = "select "
        ' Every column is aliased with a tb1_ or tb2_ prefix so that NENDO, TCD and HCD, which
        ' exist in both joined tables, stay distinct in the reader. The loop reads tb1_NENDO,
        ' tb1_TCD and tb1_HCD back to form each UPDATE's WHERE clause, so these aliases must keep
        ' their names.
        stSQL &= " tb1.NENDO as tb1_NENDO"
        stSQL &= ",tb1.TCD as tb1_TCD"
        stSQL &= ",tb1.HCD as tb1_HCD"
        ' The slot columns follow a grid: J10, then a group number from 10 to 19, then a two-digit
        ' slot from 01 to 15. Group g, slot s is the column the loop fills from tb2.J00g when DIV
        ' is s. For example, J101412 is filled from J0014 when DIV is 12.
        stSQL &= ",tb1.J101001 as tb1_J101001"
        stSQL &= ",tb1.J101002 as tb1_J101002"
        stSQL &= ",tb1.J101003 as tb1_J101003"
        stSQL &= ",tb1.J101004 as tb1_J101004"
        stSQL &= ",tb1.J101005 as tb1_J101005"
        stSQL &= ",tb1.J101006 as tb1_J101006"
        stSQL &= ",tb1.J101007 as tb1_J101007"
        stSQL &= ",tb1.J101008 as tb1_J101008"
        stSQL &= ",tb1.J101009 as tb1_J101009"
        stSQL &= ",tb1.J101010 as tb1_J101010"
        stSQL &= ",tb1.J101011 as tb1_J101011"
        stSQL &= ",tb1.J101012 as tb1_J101012"
        stSQL &= ",tb1.J101013 as tb1_J101013"
        stSQL &= ",tb1.J101014 as tb1_J101014"
        stSQL &= ",tb1.J101015 as tb1_J101015"
        ' Group 11 starts here; from this group through group 19 the loop writes values unquoted,
        ' while group 10 above is written as quoted text.
        stSQL &= ",tb1.J101101 as tb1_J101101"
        stSQL &= ",tb1.J101102 as tb1_J101102"
        stSQL &= ",tb1.J101103 as tb1_J101103"
        stSQL &= ",tb1.J101104 as tb1_J101104"
        stSQL &= ",tb1.J101105 as tb1_J101105"
        stSQL &= ",tb1.J101106 as tb1_J101106"
        stSQL &= ",tb1.J101107 as tb1_J101107"
        stSQL &= ",tb1.J101108 as tb1_J101108"
        stSQL &= ",tb1.J101109 as tb1_J101109"
        stSQL &= ",tb1.J101110 as tb1_J101110"
        stSQL &= ",tb1.J101111 as tb1_J101111"
        stSQL &= ",tb1.J101112 as tb1_J101112"
        stSQL &= ",tb1.J101113 as tb1_J101113"
        stSQL &= ",tb1.J101114 as tb1_J101114"
        stSQL &= ",tb1.J101115 as tb1_J101115"
        ' Group 12, filled from J0012; slot 01 matches DIV 1 and slot 15 matches DIV 15, the same
        ' as every other group.
        stSQL &= ",tb1.J101201 as tb1_J101201"
        stSQL &= ",tb1.J101202 as tb1_J101202"
        stSQL &= ",tb1.J101203 as tb1_J101203"
        stSQL &= ",tb1.J101204 as tb1_J101204"
        stSQL &= ",tb1.J101205 as tb1_J101205"
        stSQL &= ",tb1.J101206 as tb1_J101206"
        stSQL &= ",tb1.J101207 as tb1_J101207"
        stSQL &= ",tb1.J101208 as tb1_J101208"
        stSQL &= ",tb1.J101209 as tb1_J101209"
        stSQL &= ",tb1.J101210 as tb1_J101210"
        stSQL &= ",tb1.J101211 as tb1_J101211"
        stSQL &= ",tb1.J101212 as tb1_J101212"
        stSQL &= ",tb1.J101213 as tb1_J101213"
        stSQL &= ",tb1.J101214 as tb1_J101214"
        stSQL &= ",tb1.J101215 as tb1_J101215"
        stSQL &= ",tb1.J101301 as tb1_J101301"
        stSQL &= ",tb1.J101302 as tb1_J101302"
        stSQL &= ",tb1.J101303 as tb1_J101303"
        stSQL &= ",tb1.J101304 as tb1_J101304"
        stSQL &= ",tb1.J101305 as tb1_J101305"
        stSQL &= ",tb1.J101306 as tb1_J101306"
        stSQL &= ",tb1.J101307 as tb1_J101307"
        stSQL &= ",tb1.J101308 as tb1_J101308"
        stSQL &= ",tb1.J101309 as tb1_J101309"
        stSQL &= ",tb1.J101310 as tb1_J101310"
        stSQL &= ",tb1.J101311 as tb1_J101311"
        stSQL &= ",tb1.J101312 as tb1_J101312"
        stSQL &= ",tb1.J101313 as tb1_J101313"
        stSQL &= ",tb1.J101314 as tb1_J101314"
        stSQL &= ",tb1.J101315 as tb1_J101315"
        stSQL &= ",tb1.J101401 as tb1_J101401"
        stSQL &= ",tb1.J101402 as tb1_J101402"
        stSQL &= ",tb1.J101403 as tb1_J101403"
        stSQL &= ",tb1.J101404 as tb1_J101404"
        stSQL &= ",tb1.J101405 as tb1_J101405"
        stSQL &= ",tb1.J101406 as tb1_J101406"
        stSQL &= ",tb1.J101407 as tb1_J101407"
        stSQL &= ",tb1.J101408 as tb1_J101408"
        stSQL &= ",tb1.J101409 as tb1_J101409"
        stSQL &= ",tb1.J101410 as tb1_J101410"
        stSQL &= ",tb1.J101411 as tb1_J101411"
        stSQL &= ",tb1.J101412 as tb1_J101412"
        stSQL &= ",tb1.J101413 as tb1_J101413"
        stSQL &= ",tb1.J101414 as tb1_J101414"
        stSQL &= ",tb1.J101415 as tb1_J101415"
        ' Group 15, filled from J0015 with the same slot numbering.
        stSQL &= ",tb1.J101501 as tb1_J101501"
        stSQL &= ",tb1.J101502 as tb1_J101502"
        stSQL &= ",tb1.J101503 as tb1_J101503"
        stSQL &= ",tb1.J101504 as tb1_J101504"
        stSQL &= ",tb1.J101505 as tb1_J101505"
        stSQL &= ",tb1.J101506 as tb1_J101506"
        stSQL &= ",tb1.J101507 as tb1_J101507"
        stSQL &= ",tb1.J101508 as tb1_J101508"
        stSQL &= ",tb1.J101509 as tb1_J101509"
        stSQL &= ",tb1.J101510 as tb1_J101510"
        stSQL &= ",tb1.J101511 as tb1_J101511"
        stSQL &= ",tb1.J101512 as tb1_J101512"
        stSQL &= ",tb1.J101513 as tb1_J101513"
        stSQL &= ",tb1.J101514 as tb1_J101514"
        stSQL &= ",tb1.J101515 as tb1_J101515"
        stSQL &= ",tb1.J101601 as tb1_J101601"
        stSQL &= ",tb1.J101602 as tb1_J101602"
        stSQL &= ",tb1.J101603 as tb1_J101603"
        stSQL &= ",tb1.J101604 as tb1_J101604"
        stSQL &= ",tb1.J101605 as tb1_J101605"
        stSQL &= ",tb1.J101606 as tb1_J101606"
        stSQL &= ",tb1.J101607 as tb1_J101607"
        stSQL &= ",tb1.J101608 as tb1_J101608"
        stSQL &= ",tb1.J101609 as tb1_J101609"
        stSQL &= ",tb1.J101610 as tb1_J101610"
        stSQL &= ",tb1.J101611 as tb1_J101611"
        stSQL &= ",tb1.J101612 as tb1_J101612"
        stSQL &= ",tb1.J101613 as tb1_J101613"
        stSQL &= ",tb1.J101614 as tb1_J101614"
        stSQL &= ",tb1.J101615 as tb1_J101615"
        stSQL &= ",tb1.J101701 as tb1_J101701"
        stSQL &= ",tb1.J101702 as tb1_J101702"
        stSQL &= ",tb1.J101703 as tb1_J101703"
        stSQL &= ",tb1.J101704 as tb1_J101704"
        stSQL &= ",tb1.J101705 as tb1_J101705"
        stSQL &= ",tb1.J101706 as tb1_J101706"
        stSQL &= ",tb1.J101707 as tb1_J101707"
        stSQL &= ",tb1.J101708 as tb1_J101708"
        stSQL &= ",tb1.J101709 as tb1_J101709"
        stSQL &= ",tb1.J101710 as tb1_J101710"
        stSQL &= ",tb1.J101711 as tb1_J101711"
        stSQL &= ",tb1.J101712 as tb1_J101712"
        stSQL &= ",tb1.J101713 as tb1_J101713"
        stSQL &= ",tb1.J101714 as tb1_J101714"
        stSQL &= ",tb1.J101715 as tb1_J101715"
        stSQL &= ",tb1.J101801 as tb1_J101801"
        stSQL &= ",tb1.J101802 as tb1_J101802"
        stSQL &= ",tb1.J101803 as tb1_J101803"
        stSQL &= ",tb1.J101804 as tb1_J101804"
        stSQL &= ",tb1.J101805 as tb1_J101805"
        stSQL &= ",tb1.J101806 as tb1_J101806"
        stSQL &= ",tb1.J101807 as tb1_J101807"
        stSQL &= ",tb1.J101808 as tb1_J101808"
        stSQL &= ",tb1.J101809 as tb1_J101809"
        stSQL &= ",tb1.J101810 as tb1_J101810"
        stSQL &= ",tb1.J101811 as tb1_J101811"
        stSQL &= ",tb1.J101812 as tb1_J101812"
        stSQL &= ",tb1.J101813 as tb1_J101813"
        stSQL &= ",tb1.J101814 as tb1_J101814"
        stSQL &= ",tb1.J101815 as tb1_J101815"
        ' Group 19, the last group, filled from J0019.
        stSQL &= ",tb1.J101901 as tb1_J101901"
        stSQL &= ",tb1.J101902 as tb1_J101902"
        stSQL &= ",tb1.J101903 as tb1_J101903"
        stSQL &= ",tb1.J101904 as tb1_J101904"
        stSQL &= ",tb1.J101905 as tb1_J101905"
        stSQL &= ",tb1.J101906 as tb1_J101906"
        stSQL &= ",tb1.J101907 as tb1_J101907"
        stSQL &= ",tb1.J101908 as tb1_J101908"
        stSQL &= ",tb1.J101909 as tb1_J101909"
        stSQL &= ",tb1.J101910 as tb1_J101910"
        stSQL &= ",tb1.J101911 as tb1_J101911"
        stSQL &= ",tb1.J101912 as tb1_J101912"
        stSQL &= ",tb1.J101913 as tb1_J101913"
        stSQL &= ",tb1.J101914 as tb1_J101914"
        stSQL &= ",tb1.J101915 as tb1_J101915"
        ' DIV selects the slot. The where clause keeps it between 1 and 15, so each row hits one
        ' of the fifteen If branches in every group below; a NULL DIV fails BETWEEN and never
        ' reaches those comparisons.
        stSQL &= ",tb2.DIV as tb2_DIV"
        ' J0010 feeds group 10 as quoted text. J0011 to J0019 feed groups 11 to 19 as their raw
        ' rendered text, so each of them must render as a literal SQL accepts without quotes, such
        ' as a number, or as empty when NULL.
        stSQL &= ",tb2.J0010 as tb2_J0010"
        stSQL &= ",tb2.J0011 as tb2_J0011"
        stSQL &= ",tb2.J0012 as tb2_J0012"
        stSQL &= ",tb2.J0013 as tb2_J0013"
        stSQL &= ",tb2.J0014 as tb2_J0014"
        stSQL &= ",tb2.J0015 as tb2_J0015"
        stSQL &= ",tb2.J0016 as tb2_J0016"
        stSQL &= ",tb2.J0017 as tb2_J0017"
        stSQL &= ",tb2.J0018 as tb2_J0018"
        stSQL &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP1 supplies the target key for each UPDATE; the loop always writes back into this
        ' same table.
        stSQL &= " from JISYFINP1 as tb1"
        ' The inner join drops JISYFINP1 rows that have no matching JISY08KF721 row. A JISYFINP1
        ' row that matches several JISY08KF721 rows with different DIV values appears once per
        ' match, so it receives one UPDATE per slot.
        stSQL &= " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Doubling each single quote keeps the text of g区分 inside the quoted literal. BETWEEN is
        ' inclusive, so DIV 1 and DIV 15 are both selected, matching the fifteen branches per
        ' group.
        stSQL &= " where tb2.DIV between 1 and 15 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' NENDO is compared as a quoted string, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended unquoted and so
        ' must render as a numeric literal. Ordering by DIV makes updates run from slot 1 upward.
        ' If two joined rows share a key and a DIV, the one processed later overwrites the earlier
        ' values, and SQL leaves their relative order unspecified.
        stSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The read and every per-row UPDATE run inside this Try, so an error in any of them ends
        ' the loop at that row. Updates already executed by earlier iterations are not undone by
        ' this method.
        Try

            ' The returned reader is walked row by row below and disposed in Finally whatever the
            ' outcome.
            dataReader = db.ExecuteSql2(stSQL, -1)
            ' With no rows, the loop is skipped entirely and the function still returns True.
            If dataReader.HasRows Then
                ' Each iteration builds and executes one UPDATE from the current row before
                ' advancing, so rows are written while the reader is still open.
                While dataReader.Read
                    '更新処理
                    Dim UpSQL As String
                    ' The statement first reassigns NENDO to its current value. This gives the SET
                    ' list a leading assignment, so every later one can begin with a comma. It
                    ' changes no data, because the WHERE clause requires the same NENDO.
                    UpSQL = "UPDATE JISYFINP1 SET "

                    '年度
                    UpSQL = UpSQL + " NENDO =  " + "'" + Replace(dataReader("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Exactly one of these fifteen tests succeeds per row, because the query
                    ' limited DIV to 1 through 15. Under Option Strict Off, the Object value from
                    ' the reader is compared with the integer at run time. For example, DIV 3
                    ' appends ",J101003 =  " followed by J0010 in quotes.
                    If dataReader("tb2_DIV") = 1 Then
                        ' J0010 is wrapped in quotes with embedded quotes doubled, so it is
                        ' written as text. A NULL J0010 renders as empty and becomes '' here, not
                        ' NULL, because this assignment lies before nullPos and is left out of the
                        ' NULL replacement.
                        UpSQL = UpSQL + ",J101001 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101002 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101003 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101004 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101005 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101006 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101007 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101008 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101009 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101010 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101011 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101012 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101013 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101014 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Slot 15 is the last branch; the query never returns other DIV values, so no
                    ' group is ever left without an assignment.
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101015 =  " + "'" + Replace(dataReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. After group 19, the text
                    ' from nullPos on gets one comma appended, every "=  ," becomes "=  NULL,",
                    ' and the trailing comma is trimmed. Everything before nullPos, including the
                    ' quoted J0010 assignment, stays as built. Example for DIV 2 with J0011 = 5,
                    ' J0012 NULL and J0019 = 8: ",J101102 =  5,J101202 =  ,...,J101902 =  8"
                    ' becomes ",J101102 =  5,J101202 =  NULL,...,J101902 =  8".
                    Dim nullPos As Integer = UpSQL.Length
                    ' Group 11. Values here and in the following groups are appended without
                    ' quotes, so a NULL source leaves "=  " with nothing after it until the
                    ' replacement step inserts NULL.
                    If dataReader("tb2_DIV") = 1 Then
                        ' The two spaces after = must match the "=  ," pattern used by the NULL
                        ' replacement. Changing the spacing here but not there would leave empty
                        ' assignments in the final statement.
                        UpSQL = UpSQL + ",J101101 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101102 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101103 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101104 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101105 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101106 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101107 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101108 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101109 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101110 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101111 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101112 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101113 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101114 =  " + dataReader("tb2_J0011").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101115 =  " + dataReader("tb2_J0011").ToString
                    End If

                    ' Group 12 follows the group 11 pattern: for DIV n it writes J0012 into J1012
                    ' followed by n as two digits, e.g. DIV 9 writes J101209.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101201 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101202 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101203 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101204 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101205 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101206 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101207 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101208 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101209 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101210 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101211 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101212 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101213 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101214 =  " + dataReader("tb2_J0012").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101215 =  " + dataReader("tb2_J0012").ToString
                    End If

                    ' Group 13 writes J0013 into J1013nn; like groups 11 and 12, an empty value
                    ' here is later turned into NULL.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101301 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101302 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101303 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101304 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101305 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101306 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101307 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101308 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101309 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101310 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101311 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101312 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101313 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101314 =  " + dataReader("tb2_J0013").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101315 =  " + dataReader("tb2_J0013").ToString
                    End If

                    ' Group 14 writes J0014 into J1014nn; DIV 12, for instance, sets J101412.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101401 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101402 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101403 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101404 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101405 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101406 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101407 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101408 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101409 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101410 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101411 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101412 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101413 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101414 =  " + dataReader("tb2_J0014").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101415 =  " + dataReader("tb2_J0014").ToString
                    End If

                    ' Group 15 writes J0015 into J1015nn by the same rule.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101501 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101502 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101503 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101504 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101505 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101506 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101507 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101508 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101509 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101510 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101511 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101512 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101513 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101514 =  " + dataReader("tb2_J0015").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101515 =  " + dataReader("tb2_J0015").ToString
                    End If

                    ' Group 16 writes J0016 into J1016nn by the same rule.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101601 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101602 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101603 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101604 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101605 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101606 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101607 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101608 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101609 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101610 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101611 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101612 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101613 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101614 =  " + dataReader("tb2_J0016").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101615 =  " + dataReader("tb2_J0016").ToString
                    End If

                    ' Group 17 writes J0017 into J1017nn by the same rule.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101701 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101702 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101703 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101704 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101705 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101706 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101707 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101708 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101709 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101710 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101711 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101712 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101713 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101714 =  " + dataReader("tb2_J0017").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101715 =  " + dataReader("tb2_J0017").ToString
                    End If

                    ' Group 18 writes J0018 into J1018nn by the same rule.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101801 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101802 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101803 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101804 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101805 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101806 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101807 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101808 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101809 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101810 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101811 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101812 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101813 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101814 =  " + dataReader("tb2_J0018").ToString
                    End If
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101815 =  " + dataReader("tb2_J0018").ToString
                    End If

                    ' Group 19 supplies the last assignment. Because a comma is appended before
                    ' the replacement, an empty J0019 at the very end of the string still matches
                    ' "=  ," and becomes NULL.
                    If dataReader("tb2_DIV") = 1 Then
                        UpSQL = UpSQL + ",J101901 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 2 Then
                        UpSQL = UpSQL + ",J101902 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 3 Then
                        UpSQL = UpSQL + ",J101903 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 4 Then
                        UpSQL = UpSQL + ",J101904 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 5 Then
                        UpSQL = UpSQL + ",J101905 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 6 Then
                        UpSQL = UpSQL + ",J101906 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 7 Then
                        UpSQL = UpSQL + ",J101907 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 8 Then
                        UpSQL = UpSQL + ",J101908 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 9 Then
                        UpSQL = UpSQL + ",J101909 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 10 Then
                        UpSQL = UpSQL + ",J101910 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 11 Then
                        UpSQL = UpSQL + ",J101911 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 12 Then
                        UpSQL = UpSQL + ",J101912 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 13 Then
                        UpSQL = UpSQL + ",J101913 =  " + dataReader("tb2_J0019").ToString
                    End If
                    If dataReader("tb2_DIV") = 14 Then
                        UpSQL = UpSQL + ",J101914 =  " + dataReader("tb2_J0019").ToString
                    End If
                    ' After this branch, the text from nullPos on holds nine assignments, one for
                    ' each of groups 11 to 19, all for the same slot.
                    If dataReader("tb2_DIV") = 15 Then
                        UpSQL = UpSQL + ",J101915 =  " + dataReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    UpSQL = UpSQL.Substring(0, nullPos) & (UpSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' By here the SET list holds NENDO, one quoted group 10 assignment and nine
                    ' unquoted ones. The WHERE clause reuses the row's own tb1 key, with NENDO
                    ' quoted and its quotes doubled the same way as in the SET list.
                    UpSQL = UpSQL + " where NENDO = '" + Replace(dataReader("tb1_NENDO").ToString, "'", "''") + "'"
                    ' TCD and HCD are appended unquoted, so their reader values must render as
                    ' numeric literals. With Option Strict Off, & forces string concatenation,
                    ' whereas + between a string and a numeric Object could attempt numeric
                    ' addition instead.
                    UpSQL = UpSQL & " and TCD = " & dataReader("tb1_TCD")
                    ' HCD completes the three-column key used in the SELECT's join, so the UPDATE
                    ' targets the same JISYFINP1 row that produced this reader row.
                    UpSQL = UpSQL & " and HCD = " & dataReader("tb1_HCD")
                    ' The semicolon terminates the statement, matching the SELECT built above.
                    UpSQL = UpSQL + ";"

                    ' Executed at once for each row, so when a later row with a higher DIV is
                    ' processed, the earlier slots of the same target row are already written.
                    db.ExecuteSql(UpSQL, -1)
                End While
            End If
            ' Reached only after the reader is exhausted, or skipped as empty, without any
            ' exception.
            J070211FS5 = True

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception, so a caller can tell a failure here apart from one elsewhere
            ' and still see its cause.
            Throw New Exception("J070211FS5 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; the Nothing check covers an exception thrown
            ' before the reader was assigned.
            If dataReader IsNot Nothing Then
                ' Disposing here ends the reader after the loop or an error, whichever comes
                ' first.
                dataReader.Dispose()
            End If
        End Try

    End Function

End Class
