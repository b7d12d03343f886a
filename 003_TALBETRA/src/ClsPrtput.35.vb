' Copies per-DIV values from JISY08F21F into the matching JISYFINP1 row for the year in gﾈﾝﾄﾞ and
' the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, issuing one UPDATE per joined row. J07021FZS5 joins the two tables on
' NENDO, TCD and HCD, keeps DIV 1 to 15, and walks the reader in DIV order. For each row it
' spreads the ten fields J0010 to J0019 into the ten JISYFINP1 columns whose last two digits equal
' that DIV. J0010 is quoted through QuoteSqlText, the other nine go in unquoted, and empty
' unquoted values are rewritten as NULL before the WHERE clause is attached. The method returns
' True once the loop ends; any failure is rethrown, wrapped with the method name.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 【事業報告書】授業改善経費から変更
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07021FZS5() As Boolean

        ' Stays False until the loop has finished. The Catch always rethrows, so a caller only
        ' ever sees True or an exception, never a False result.
        Dim sret As Boolean = False
        ' Holds only the SELECT text. Each row's UPDATE is built in its own string, sqlu, inside
        ' the loop.
        Dim sql As String = ""
        ' Declared outside the Try so the Finally block can dispose it even when a row update
        ' throws. It stays Nothing if ExecuteSql2 itself fails, and the Finally check allows for
        ' that.
        Dim rd As OdbcDataReader = Nothing

        '--------------------------------------------------------------------
        'ＳＱＬ文の生成
        '--------------------------------------------------------------------

        sql = "select "
        ' The three key columns are read back from every row to build that row's WHERE clause. The
        ' aliases tb1_NENDO, tb1_TCD and tb1_HCD must therefore stay exactly as written.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"

        ' Column names follow the pattern J101, then one digit from 0 to 9, then a two-digit DIV
        ' from 01 to 15, giving 150 columns. For example, J101407 is the slot fed by J0014 for DIV
        ' 7. The SET assignments below use the same names.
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

        ' DIV picks the two-digit suffix that receives this row's values. J0010 to J0019 are the
        ' ten values copied, with J001k landing in J101k plus the DIV, so J0013 with DIV 12 goes
        ' to J101312.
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

        ' JISYFINP1 is both read here and updated in the loop, keyed by the same three columns
        ' used in the join.
        sql &= " from JISYFINP1 as tb1"
        ' The inner join keeps only key combinations present in both tables, so a JISYFINP1 row
        ' without a JISY08F21F partner is never touched. Several JISY08F21F rows with different
        ' DIV values can match one JISYFINP1 row, and each produces a separate UPDATE of it.
        sql &= " inner join JISY08F21F as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' DIV values outside 1 to 15 have no target columns, so they are filtered out here. A
        ' whole-number DIV that reaches the loop therefore matches one If test in each of the ten
        ' blocks.
        sql &= " where tb2.DIV between 1 and 15"
        ' The year is embedded as a quoted literal through QuoteSqlText, which doubles any single
        ' quote inside it.
        sql &= " and tb1.NENDO = " & QuoteSqlText(gﾈﾝﾄﾞ)
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed unquoted, so its text has to read as a value the database can
        ' compare with TCD. The matched TCD is written unquoted again in each UPDATE's WHERE
        ' clause.
        sql &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Ordering by DIV runs the updates from DIV 1 upward. When a key has at most one row per
        ' DIV, each DIV touches its own ten columns, so the order affects only which statement
        ' runs first, not the final column values.
        sql &= " order by tb2.DIV;"

        ' Everything that can fail, from running the query to each UPDATE, sits inside this Try so
        ' the Catch can tag the error with the method name.
        Try
            ' The OdbcDataReader returned here stays open for the whole loop while each row's
            ' UPDATE text is handed to db.ExecuteSql.
            rd = db.ExecuteSql2(sql, -1)

            ' With no matching rows the loop is skipped and the method still returns True, so an
            ' empty result is not treated as an error.
            If rd.HasRows = True Then

                ' One iteration per joined row. Each iteration builds and runs exactly one UPDATE
                ' for that row's key and DIV.
                Do While rd.Read

                    ' A fresh statement is built for every row, so no assignment from the previous
                    ' DIV carries over into this one.
                    Dim sqlu As String = "UPDATE JISYFINP1 SET "

                    ' NENDO is set to the value the matched row already holds, which gives the SET
                    ' list a first entry. Every later assignment can then begin with a comma
                    ' without checking whether it is the first.
                    sqlu += " NENDO =  " & QuoteSqlText(rd("tb1_NENDO"))

                    ' J0010 is the only field quoted. QuoteSqlText turns a DBNull into an empty
                    ' quoted literal, so a missing J0010 is stored as empty text rather than NULL.
                    ' For DIV 3 this block adds ,J101003 = followed by the quoted text.
                    If rd("tb2_DIV") = 1 Then
                        sqlu += ",J101001 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu += ",J101002 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu += ",J101003 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu += ",J101004 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu += ",J101005 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu += ",J101006 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu += ",J101007 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu += ",J101008 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu += ",J101009 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu += ",J101010 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu += ",J101011 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu += ",J101012 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu += ",J101013 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu += ",J101014 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu += ",J101015 =  " & QuoteSqlText(rd("tb2_J0010"))
                    End If

                    ' nullPos marks where the unquoted assignments begin. Only text after it is
                    ' scanned for empty values, so the NENDO assignment and the quoted J0010
                    ' literal are never altered, even if their text happens to contain the search
                    ' pattern.
                    Dim nullPos As Integer = sqlu.Length
                    ' J0011 to J0019 are appended unquoted via ToString, so each value must be a
                    ' number. A DBNull renders as empty text, leaving nothing after "="; such an
                    ' assignment is given NULL before the WHERE clause is added.
                    If rd("tb2_DIV") = 1 Then
                        ' The J0011 block and the eight that follow share one shape: one source
                        ' field, one column per DIV, J001k going to J101k plus the two-digit DIV.
                        ' DIV 10 with J0011 = 25 appends ,J101110 =  25. The two spaces after the
                        ' equals sign are part of the pattern the NULL pass searches for, so an
                        ' assignment written with other spacing would keep its empty value.
                        sqlu &= ",J101101 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101102 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101103 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101104 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101105 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101106 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101107 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101108 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101109 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101110 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101111 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101112 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101113 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101114 =  " & rd("tb2_J0011").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101115 =  " & rd("tb2_J0011").ToString
                    End If

                    ' J0012 feeds the J1012 columns. For example, DIV 15 writes J101215, the
                    ' highest suffix the DIV filter allows.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101201 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101202 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101203 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101204 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101205 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101206 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101207 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101208 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101209 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101210 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101211 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101212 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101213 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101214 =  " & rd("tb2_J0012").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101215 =  " & rd("tb2_J0012").ToString
                    End If

                    ' J0013 feeds the J1013 columns. For a DIV from 1 to 15 only one If fires in
                    ' each block, so the finished SET list holds NENDO plus exactly ten
                    ' assignments.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101301 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101302 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101303 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101304 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101305 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101306 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101307 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101308 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101309 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101310 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101311 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101312 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101313 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101314 =  " & rd("tb2_J0013").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101315 =  " & rd("tb2_J0013").ToString
                    End If


                    ' J0014 feeds the J1014 columns. The value is written as whatever text
                    ' ToString produces, with no quoting or formatting applied.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101401 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101402 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101403 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101404 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101405 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101406 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101407 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101408 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101409 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101410 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101411 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101412 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101413 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101414 =  " & rd("tb2_J0014").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101415 =  " & rd("tb2_J0014").ToString
                    End If

                    ' J0015 feeds the J1015 columns. DIV is read from the reader again in every
                    ' If, which adds up to 150 reads per row across the ten blocks.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101501 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101502 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101503 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101504 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101505 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101506 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101507 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101508 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101509 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101510 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101511 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101512 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101513 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101514 =  " & rd("tb2_J0015").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101515 =  " & rd("tb2_J0015").ToString
                    End If

                    ' J0016 feeds the J1016 columns. A DBNull here renders as nothing after the
                    ' equals sign, and the pass after the J0019 block repairs that.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101601 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101602 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101603 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101604 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101605 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101606 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101607 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101608 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101609 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101610 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101611 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101612 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101613 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101614 =  " & rd("tb2_J0016").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101615 =  " & rd("tb2_J0016").ToString
                    End If

                    ' J0017 feeds the J1017 columns. For DIV 1 the column is J101701; the leading
                    ' zero of the DIV is part of the column name.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101701 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101702 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101703 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101704 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101705 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101706 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101707 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101708 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101709 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101710 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101711 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101712 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101713 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101714 =  " & rd("tb2_J0017").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101715 =  " & rd("tb2_J0017").ToString
                    End If

                    ' J0018 feeds the J1018 columns, following the same digit-plus-DIV naming as
                    ' the blocks before it.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101801 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101802 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101803 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101804 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101805 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101806 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101807 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101808 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101809 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101810 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101811 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101812 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101813 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101814 =  " & rd("tb2_J0018").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101815 =  " & rd("tb2_J0018").ToString
                    End If


                    ' J0019 is the last assignment. If its value is empty, the string ends with =
                    ' and no comma, which is why a comma is appended before the search that
                    ' follows.
                    If rd("tb2_DIV") = 1 Then
                        sqlu &= ",J101901 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 2 Then
                        sqlu &= ",J101902 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 3 Then
                        sqlu &= ",J101903 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 4 Then
                        sqlu &= ",J101904 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 5 Then
                        sqlu &= ",J101905 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 6 Then
                        sqlu &= ",J101906 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 7 Then
                        sqlu &= ",J101907 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 8 Then
                        sqlu &= ",J101908 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 9 Then
                        sqlu &= ",J101909 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 10 Then
                        sqlu &= ",J101910 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 11 Then
                        sqlu &= ",J101911 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 12 Then
                        sqlu &= ",J101912 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 13 Then
                        sqlu &= ",J101913 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 14 Then
                        sqlu &= ",J101914 =  " & rd("tb2_J0019").ToString
                    End If
                    If rd("tb2_DIV") = 15 Then
                        sqlu &= ",J101915 =  " & rd("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlu = sqlu.Substring(0, nullPos) & (sqlu.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' TCD and HCD are written unquoted from the row, while NENDO is quoted again.
                    ' The WHERE clause is appended only after the NULL pass, so the temporary
                    ' comma is trimmed from the end of the SET list instead of ending up before
                    ' WHERE. Every JISYFINP1 row carrying these three key values receives the
                    ' update.
                    sqlu += " where NENDO = " & QuoteSqlText(rd("tb1_NENDO")) & " and TCD = " & rd("tb1_TCD") & " and HCD = " & rd("tb1_HCD") & ";"

                    ' The statement runs while the reader is still on the current row, and the
                    ' next Read happens only after this call returns. A failure here stops the
                    ' remaining rows, and updates already sent are not undone by this method.
                    db.ExecuteSql(sqlu, -1)

                Loop
            End If


            ' Reached only when every row has been updated without an exception, including the
            ' case where there were no rows at all.
            sret = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so callers see both where the failure happened and why.
            Throw New Exception("J07021FZS5 " & ex.Message, ex)
        Finally
            ' Disposing closes the reader whether the method finishes or throws. The Nothing check
            ' covers a failure before ExecuteSql2 returned.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try

        ' Always True at this point, since the only path that would keep it False goes through the
        ' Catch, which throws instead.
        Return sret

    End Function

    ''' <summary>
    ''' Wraps any value as a single-quoted SQL text literal. Convert.ToString yields an empty string
    ''' for Nothing and DBNull, and each embedded single quote is doubled, so ab'c becomes 'ab''c'.
    ''' It is Shared because it uses no instance state.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As Object) As String
        ' Quotes are doubled before the outer quotes are added; doing it the other way round would
        ' double the enclosing quotes as well.
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

End Class
