' Copies the division rows of JISY08F21B into the matching JISYFINP2 rows, keyed by NENDO, TCD and
' HCD, for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One join query reads each JISYFINP2
' key together with every JISY08F21B row whose DIV is 10 to 18. For each row read, a separate
' UPDATE is built by string concatenation and run through db.ExecuteSql. DIV picks the column
' suffix: DIV 10 maps to suffix 01 and DIV 18 to 09, so the ten source values J0010 to J0019 land
' in J2010xx to J2019xx. The class's db object both opens the reader and runs the updates, and the
' reader is disposed whether the loop ends normally or fails.
Option Strict Off

Imports System.Web
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has produced and run its UPDATE, and also when the query
    ''' returns no rows. Any database or conversion failure is rethrown rather than reported as
    ''' False, so callers see either True or an exception.
    ''' </summary>
    Public Function J07026FS6() As Boolean
        '
        '処理年度変更処理
        '
        Dim strSQL, WRK_SQL As String
        ' The reader stays Nothing until ExecuteSql2 returns, so the Finally block can tell
        ' whether there is anything to dispose.
        Dim udtReader2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' The result stays False until the whole loop has finished, and it is set to True only
        ' after the last update has run.
        J07026FS6 = False

        '前年度の教員・児童数等(DIV:10～18)のデータを今年度に移行
        strSQL = "select "
        ' The loop reads tb1_NENDO, tb1_TCD and tb1_HCD to build each UPDATE's WHERE clause, so
        ' these three key aliases must stay in the select list.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J201001 as tb1_J201001"
        strSQL &= ",tb1.J201002 as tb1_J201002"
        strSQL &= ",tb1.J201003 as tb1_J201003"
        strSQL &= ",tb1.J201004 as tb1_J201004"
        strSQL &= ",tb1.J201005 as tb1_J201005"
        strSQL &= ",tb1.J201006 as tb1_J201006"
        strSQL &= ",tb1.J201007 as tb1_J201007"
        strSQL &= ",tb1.J201008 as tb1_J201008"
        strSQL &= ",tb1.J201009 as tb1_J201009"
        strSQL &= ",tb1.J201010 as tb1_J201010"
        strSQL &= ",tb1.J201011 as tb1_J201011"
        strSQL &= ",tb1.J201012 as tb1_J201012"
        strSQL &= ",tb1.J201013 as tb1_J201013"
        strSQL &= ",tb1.J201014 as tb1_J201014"
        strSQL &= ",tb1.J201015 as tb1_J201015"
        strSQL &= ",tb1.J201101 as tb1_J201101"
        strSQL &= ",tb1.J201102 as tb1_J201102"
        strSQL &= ",tb1.J201103 as tb1_J201103"
        strSQL &= ",tb1.J201104 as tb1_J201104"
        strSQL &= ",tb1.J201105 as tb1_J201105"
        strSQL &= ",tb1.J201106 as tb1_J201106"
        strSQL &= ",tb1.J201107 as tb1_J201107"
        strSQL &= ",tb1.J201108 as tb1_J201108"
        strSQL &= ",tb1.J201109 as tb1_J201109"
        strSQL &= ",tb1.J201110 as tb1_J201110"
        strSQL &= ",tb1.J201111 as tb1_J201111"
        strSQL &= ",tb1.J201112 as tb1_J201112"
        strSQL &= ",tb1.J201113 as tb1_J201113"
        strSQL &= ",tb1.J201114 as tb1_J201114"
        strSQL &= ",tb1.J201115 as tb1_J201115"
        strSQL &= ",tb1.J201201 as tb1_J201201"
        strSQL &= ",tb1.J201202 as tb1_J201202"
        strSQL &= ",tb1.J201203 as tb1_J201203"
        strSQL &= ",tb1.J201204 as tb1_J201204"
        strSQL &= ",tb1.J201205 as tb1_J201205"
        strSQL &= ",tb1.J201206 as tb1_J201206"
        strSQL &= ",tb1.J201207 as tb1_J201207"
        strSQL &= ",tb1.J201208 as tb1_J201208"
        strSQL &= ",tb1.J201209 as tb1_J201209"
        strSQL &= ",tb1.J201210 as tb1_J201210"
        strSQL &= ",tb1.J201211 as tb1_J201211"
        strSQL &= ",tb1.J201212 as tb1_J201212"
        strSQL &= ",tb1.J201213 as tb1_J201213"
        strSQL &= ",tb1.J201214 as tb1_J201214"
        strSQL &= ",tb1.J201215 as tb1_J201215"
        strSQL &= ",tb1.J201301 as tb1_J201301"
        strSQL &= ",tb1.J201302 as tb1_J201302"
        strSQL &= ",tb1.J201303 as tb1_J201303"
        strSQL &= ",tb1.J201304 as tb1_J201304"
        strSQL &= ",tb1.J201305 as tb1_J201305"
        strSQL &= ",tb1.J201306 as tb1_J201306"
        strSQL &= ",tb1.J201307 as tb1_J201307"
        strSQL &= ",tb1.J201308 as tb1_J201308"
        strSQL &= ",tb1.J201309 as tb1_J201309"
        strSQL &= ",tb1.J201310 as tb1_J201310"
        strSQL &= ",tb1.J201311 as tb1_J201311"
        strSQL &= ",tb1.J201312 as tb1_J201312"
        strSQL &= ",tb1.J201313 as tb1_J201313"
        strSQL &= ",tb1.J201314 as tb1_J201314"
        strSQL &= ",tb1.J201315 as tb1_J201315"
        strSQL &= ",tb1.J201401 as tb1_J201401"
        strSQL &= ",tb1.J201402 as tb1_J201402"
        strSQL &= ",tb1.J201403 as tb1_J201403"
        strSQL &= ",tb1.J201404 as tb1_J201404"
        strSQL &= ",tb1.J201405 as tb1_J201405"
        strSQL &= ",tb1.J201406 as tb1_J201406"
        strSQL &= ",tb1.J201407 as tb1_J201407"
        strSQL &= ",tb1.J201408 as tb1_J201408"
        strSQL &= ",tb1.J201409 as tb1_J201409"
        strSQL &= ",tb1.J201410 as tb1_J201410"
        strSQL &= ",tb1.J201411 as tb1_J201411"
        strSQL &= ",tb1.J201412 as tb1_J201412"
        strSQL &= ",tb1.J201413 as tb1_J201413"
        strSQL &= ",tb1.J201414 as tb1_J201414"
        strSQL &= ",tb1.J201415 as tb1_J201415"
        strSQL &= ",tb1.J201501 as tb1_J201501"
        strSQL &= ",tb1.J201502 as tb1_J201502"
        strSQL &= ",tb1.J201503 as tb1_J201503"
        strSQL &= ",tb1.J201504 as tb1_J201504"
        strSQL &= ",tb1.J201505 as tb1_J201505"
        strSQL &= ",tb1.J201506 as tb1_J201506"
        strSQL &= ",tb1.J201507 as tb1_J201507"
        strSQL &= ",tb1.J201508 as tb1_J201508"
        strSQL &= ",tb1.J201509 as tb1_J201509"
        strSQL &= ",tb1.J201510 as tb1_J201510"
        strSQL &= ",tb1.J201511 as tb1_J201511"
        strSQL &= ",tb1.J201512 as tb1_J201512"
        strSQL &= ",tb1.J201513 as tb1_J201513"
        strSQL &= ",tb1.J201514 as tb1_J201514"
        strSQL &= ",tb1.J201515 as tb1_J201515"
        strSQL &= ",tb1.J201601 as tb1_J201601"
        strSQL &= ",tb1.J201602 as tb1_J201602"
        strSQL &= ",tb1.J201603 as tb1_J201603"
        strSQL &= ",tb1.J201604 as tb1_J201604"
        strSQL &= ",tb1.J201605 as tb1_J201605"
        strSQL &= ",tb1.J201606 as tb1_J201606"
        strSQL &= ",tb1.J201607 as tb1_J201607"
        strSQL &= ",tb1.J201608 as tb1_J201608"
        strSQL &= ",tb1.J201609 as tb1_J201609"
        strSQL &= ",tb1.J201610 as tb1_J201610"
        strSQL &= ",tb1.J201611 as tb1_J201611"
        strSQL &= ",tb1.J201612 as tb1_J201612"
        strSQL &= ",tb1.J201613 as tb1_J201613"
        strSQL &= ",tb1.J201614 as tb1_J201614"
        strSQL &= ",tb1.J201615 as tb1_J201615"
        strSQL &= ",tb1.J201701 as tb1_J201701"
        strSQL &= ",tb1.J201702 as tb1_J201702"
        strSQL &= ",tb1.J201703 as tb1_J201703"
        strSQL &= ",tb1.J201704 as tb1_J201704"
        strSQL &= ",tb1.J201705 as tb1_J201705"
        strSQL &= ",tb1.J201706 as tb1_J201706"
        strSQL &= ",tb1.J201707 as tb1_J201707"
        strSQL &= ",tb1.J201708 as tb1_J201708"
        strSQL &= ",tb1.J201709 as tb1_J201709"
        strSQL &= ",tb1.J201710 as tb1_J201710"
        strSQL &= ",tb1.J201711 as tb1_J201711"
        strSQL &= ",tb1.J201712 as tb1_J201712"
        strSQL &= ",tb1.J201713 as tb1_J201713"
        strSQL &= ",tb1.J201714 as tb1_J201714"
        strSQL &= ",tb1.J201715 as tb1_J201715"
        strSQL &= ",tb1.J201801 as tb1_J201801"
        strSQL &= ",tb1.J201802 as tb1_J201802"
        strSQL &= ",tb1.J201803 as tb1_J201803"
        strSQL &= ",tb1.J201804 as tb1_J201804"
        strSQL &= ",tb1.J201805 as tb1_J201805"
        strSQL &= ",tb1.J201806 as tb1_J201806"
        strSQL &= ",tb1.J201807 as tb1_J201807"
        strSQL &= ",tb1.J201808 as tb1_J201808"
        strSQL &= ",tb1.J201809 as tb1_J201809"
        strSQL &= ",tb1.J201810 as tb1_J201810"
        strSQL &= ",tb1.J201811 as tb1_J201811"
        strSQL &= ",tb1.J201812 as tb1_J201812"
        strSQL &= ",tb1.J201813 as tb1_J201813"
        strSQL &= ",tb1.J201814 as tb1_J201814"
        strSQL &= ",tb1.J201815 as tb1_J201815"
        strSQL &= ",tb1.J201901 as tb1_J201901"
        strSQL &= ",tb1.J201902 as tb1_J201902"
        strSQL &= ",tb1.J201903 as tb1_J201903"
        strSQL &= ",tb1.J201904 as tb1_J201904"
        strSQL &= ",tb1.J201905 as tb1_J201905"
        strSQL &= ",tb1.J201906 as tb1_J201906"
        strSQL &= ",tb1.J201907 as tb1_J201907"
        strSQL &= ",tb1.J201908 as tb1_J201908"
        strSQL &= ",tb1.J201909 as tb1_J201909"
        strSQL &= ",tb1.J201910 as tb1_J201910"
        strSQL &= ",tb1.J201911 as tb1_J201911"
        strSQL &= ",tb1.J201912 as tb1_J201912"
        strSQL &= ",tb1.J201913 as tb1_J201913"
        strSQL &= ",tb1.J201914 as tb1_J201914"
        strSQL &= ",tb1.J201915 as tb1_J201915"
        ' DIV is the selector for the whole loop, and J0010 to J0019 are the ten values copied for
        ' that division; renaming these aliases means changing every udtReader2(...) lookup below.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0016 as tb2_J0016"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 is both the source of the keys here and the table the loop updates, so the
        ' rows that get written are exactly the rows this query finds.
        strSQL &= " from JISYFINP2 as tb1"
        ' The inner join keeps only the JISYFINP2 rows that have a division row with the same
        ' year, TCD and HCD; a key without any JISY08F21B row is left unchanged.
        strSQL &= " inner join JISY08F21B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range filter also drops rows whose DIV is NULL, so the comparisons in the loop only
        ' ever see values from 10 to 18.
        strSQL &= " where tb2.DIV between 10 and 18"
        ' The year is inserted as a quoted literal and the code as an unquoted number taken from
        ' ToString. Ordering by DIV fixes the order in which the updates for one key run; each DIV
        ' writes its own columns, so the order only matters when two rows share both a key and a
        ' DIV, in which case the one read later wins.
        strSQL &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 hands back an open reader over the joined rows, and the loop runs its
            ' updates while that reader is still being read.
            udtReader2 = db.ExecuteSql2(strSQL, -1)
            ' With no joined rows the loop is skipped entirely and the function still reports
            ' success.
            If udtReader2.HasRows Then
                While udtReader2.Read
                    ' Each joined row starts a fresh statement, so one UPDATE changes at most the
                    ' ten columns chosen by that row's DIV.
                    WRK_SQL = "UPDATE " & "JISYFINP2" & " SET "
                    ' Setting NENDO to its own value guarantees the SET list already holds one
                    ' assignment, so every later fragment can start with a comma without a special
                    ' case for the first one.
                    WRK_SQL += " NENDO =  " & "'" + udtReader2("tb1_NENDO") + "'"

                    ' The nine checks in each group are mutually exclusive, so exactly one of them
                    ' appends a fragment. For example, DIV 13 adds only J201004, because the
                    ' suffix is DIV minus 9 written as two digits.
                    If udtReader2("tb2_DIV") = 10 Then
                        ' J0010 is the only source value written as a quoted text literal.
                        ' Doubling each single quote keeps a value such as O'Neil inside one
                        ' literal, written as 'O''Neil', instead of ending the string early.
                        WRK_SQL += ",J201001 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' DIV 11 gives suffix 02; the same mapping from DIV to suffix repeats
                    ' unchanged in all ten groups, and a new division would need a branch added in
                    ' every group.
                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL += ",J201002 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL += ",J201003 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL += ",J201004 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL += ",J201005 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL += ",J201006 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL += ",J201007 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL += ",J201008 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL += ",J201009 =  " & "'" + udtReader2("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' The position is taken right after the quoted J0010 fragment, so the NULL
                    ' rewrite below only scans the unquoted fragments. An empty J0010 therefore
                    ' stays as '' rather than becoming NULL.
                    Dim nullPos As Integer = WRK_SQL.Length
                    ' From here on, values are appended without quotes and go into the SQL as
                    ' numeric literals. A DBNull value renders as empty text, which would leave a
                    ' bare "=  " in the statement until the rewrite below fixes it.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201101 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201102 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201103 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201104 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201105 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201106 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201107 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201108 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201109 =  " & udtReader2("tb2_J0011").ToString
                    End If

                    ' The J0012 group fills the J2012xx columns with the same suffix rule as the
                    ' others; with DIV 10 it writes J201201.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201201 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201202 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201203 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201204 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201205 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201206 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201207 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201208 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201209 =  " & udtReader2("tb2_J0012").ToString
                    End If

                    ' The J0013 group writes J2013xx; with DIV 18 it writes J201309, the last
                    ' suffix in the range.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201301 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201302 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201303 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201304 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201305 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201306 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201307 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201308 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201309 =  " & udtReader2("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J2014xx, and the same pattern continues through J0019.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201401 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201402 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201403 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201404 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201405 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201406 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201407 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201408 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201409 =  " & udtReader2("tb2_J0014").ToString
                    End If

                    ' The J0015 group writes J2015xx; with DIV 15 it writes J201506.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201501 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201502 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201503 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201504 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201505 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201506 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201507 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201508 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201509 =  " & udtReader2("tb2_J0015").ToString
                    End If

                    ' The J0016 group writes J2016xx; its fragments use the same "=  " spacing as
                    ' the others, which the NULL rewrite relies on.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201601 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201602 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201603 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201604 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201605 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201606 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201607 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201608 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201609 =  " & udtReader2("tb2_J0016").ToString
                    End If

                    ' The J0017 group writes J2017xx; as in every group, only the branch matching
                    ' the row's DIV appends anything.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201701 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201702 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201703 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201704 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201705 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201706 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201707 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201708 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201709 =  " & udtReader2("tb2_J0017").ToString
                    End If

                    ' The J0018 group writes J2018xx; with DIV 12 it writes J201803.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201801 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201802 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201803 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201804 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201805 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201806 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201807 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201808 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201809 =  " & udtReader2("tb2_J0018").ToString
                    End If

                    ' The J0019 group is the last fragment added, so its assignment has no comma
                    ' after it until the rewrite appends one.
                    If udtReader2("tb2_DIV") = 10 Then
                        WRK_SQL = WRK_SQL & ",J201901 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 11 Then
                        WRK_SQL = WRK_SQL & ",J201902 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 12 Then
                        WRK_SQL = WRK_SQL & ",J201903 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 13 Then
                        WRK_SQL = WRK_SQL & ",J201904 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 14 Then
                        WRK_SQL = WRK_SQL & ",J201905 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 15 Then
                        WRK_SQL = WRK_SQL & ",J201906 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 16 Then
                        WRK_SQL = WRK_SQL & ",J201907 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 17 Then
                        WRK_SQL = WRK_SQL & ",J201908 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    If udtReader2("tb2_DIV") = 18 Then
                        WRK_SQL = WRK_SQL & ",J201909 =  " & udtReader2("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    WRK_SQL = WRK_SQL.Substring(0, nullPos) & (WRK_SQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the key values read from JISYFINP2 itself, with the
                    ' year quoted and TCD and HCD unquoted, so each statement targets the joined
                    ' row it came from.
                    WRK_SQL = WRK_SQL & " where NENDO = " & "'" & udtReader2("tb1_NENDO") & "'" & _
                             " and TCD = " & udtReader2("tb1_TCD") & _
                             " and HCD = " & udtReader2("tb1_HCD") & ";"

                    ' Each UPDATE runs on its own as soon as it is built, so an exception partway
                    ' through leaves the earlier rows already updated.
                    db.ExecuteSql(WRK_SQL, -1)

                End While

            End If
            ' This is reached only after the reader is exhausted without an exception, which
            ' covers both a full pass and an empty result.
            J07026FS6 = True

        Catch ex As Exception
            ' The new exception prefixes the function name to the message and keeps the original
            ' exception as its inner exception, so the database error stays available to the
            ' caller.
            Throw New Exception("J07026FS6 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the error path; the Nothing
            ' check covers a failure inside ExecuteSql2, before any reader exists.
            If udtReader2 IsNot Nothing Then
                udtReader2.Dispose()
            End If
        End Try

    End Function

End Class
