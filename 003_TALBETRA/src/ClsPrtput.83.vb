' Updates rows of JISYFINP2 for one NENDO and TCD from the per-division values stored in
' JISY08F31C. One SELECT joins the two tables on NENDO, TCD and HCD and returns the joined rows
' sorted by DIV. For each row read, J07033FS6 builds one UPDATE whose target columns are chosen by
' that row's DIV, and runs it through db.ExecuteSql straight away. The method reads gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db from outside itself, so they must hold the intended year, code and a
' usable db object before the call. Every UPDATE string passes through a NULL rewrite before its
' WHERE clause is appended, and any error reaches the caller as a wrapped exception rather than as
' a False result.
Option Strict Off
Option Explicit On
Imports TALBETRA.Globals
Imports TALBETRA.ClsCom
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "SUBROUTINE J07033FS6"
    ''' <summary>
    ''' 国保５年度データを加工する
    ''' </summary>
    ''' <remarks>国保財政用データ作成
    ''' 5年度データを修正する</remarks>
    Public Function J07033FS6() As Boolean
        ' Copies divisions 10 to 18 of JISY08F31C into JISYFINP2 for the fiscal year in
        ' gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It returns True whenever it
        ' returns at all, because every failure is rethrown. When no rows match, nothing is
        ' updated and the result is still True.
        Dim READER As OdbcDataReader = Nothing
        ' okflg becomes True only after the read loop has finished or has been skipped because
        ' there were no rows. An exception jumps past that assignment and leaves the method
        ' through the rethrow.
        Dim okflg As Boolean = False
        ' W_Sql holds the single SELECT, built once. W_SqlU is rebuilt from scratch for every
        ' joined row, so no text carries over from one UPDATE to the next.
        Dim W_Sql, W_SqlU As String
        ' The SELECT list names ten groups of tb1 columns, J2010xx through J2019xx, with fifteen
        ' suffixes xx from 01 to 15 in each group: 150 columns in all. Only tb1_NENDO, tb1_TCD and
        ' tb1_HCD are read back below.
        W_Sql = "select "
        ' Each column gets an alias with a tb1_ or tb2_ prefix because both tables have NENDO, TCD
        ' and HCD. The reader looks values up by these aliases, so an alias can only change
        ' together with the READER(...) lookups that use it.
        W_Sql += " tb1.NENDO as tb1_NENDO"
        W_Sql += ",tb1.TCD as tb1_TCD"
        W_Sql += ",tb1.HCD as tb1_HCD"
        ' Column names follow the pattern J20GGxx, with GG from 10 to 19 and xx from 01 to 15. The
        ' UPDATE below writes only the suffixes 01 to 09, so suffixes 10 to 15 of each group are
        ' never assigned by this method.
        W_Sql += ",tb1.J201001 as tb1_J201001"
        W_Sql += ",tb1.J201002 as tb1_J201002"
        W_Sql += ",tb1.J201003 as tb1_J201003"
        W_Sql += ",tb1.J201004 as tb1_J201004"
        W_Sql += ",tb1.J201005 as tb1_J201005"
        W_Sql += ",tb1.J201006 as tb1_J201006"
        W_Sql += ",tb1.J201007 as tb1_J201007"
        W_Sql += ",tb1.J201008 as tb1_J201008"
        W_Sql += ",tb1.J201009 as tb1_J201009"
        W_Sql += ",tb1.J201010 as tb1_J201010"
        W_Sql += ",tb1.J201011 as tb1_J201011"
        W_Sql += ",tb1.J201012 as tb1_J201012"
        W_Sql += ",tb1.J201013 as tb1_J201013"
        W_Sql += ",tb1.J201014 as tb1_J201014"
        W_Sql += ",tb1.J201015 as tb1_J201015"
        W_Sql += ",tb1.J201101 as tb1_J201101"
        W_Sql += ",tb1.J201102 as tb1_J201102"
        W_Sql += ",tb1.J201103 as tb1_J201103"
        W_Sql += ",tb1.J201104 as tb1_J201104"
        W_Sql += ",tb1.J201105 as tb1_J201105"
        W_Sql += ",tb1.J201106 as tb1_J201106"
        W_Sql += ",tb1.J201107 as tb1_J201107"
        W_Sql += ",tb1.J201108 as tb1_J201108"
        W_Sql += ",tb1.J201109 as tb1_J201109"
        W_Sql += ",tb1.J201110 as tb1_J201110"
        W_Sql += ",tb1.J201111 as tb1_J201111"
        W_Sql += ",tb1.J201112 as tb1_J201112"
        W_Sql += ",tb1.J201113 as tb1_J201113"
        W_Sql += ",tb1.J201114 as tb1_J201114"
        W_Sql += ",tb1.J201115 as tb1_J201115"
        W_Sql += ",tb1.J201201 as tb1_J201201"
        W_Sql += ",tb1.J201202 as tb1_J201202"
        W_Sql += ",tb1.J201203 as tb1_J201203"
        W_Sql += ",tb1.J201204 as tb1_J201204"
        W_Sql += ",tb1.J201205 as tb1_J201205"
        W_Sql += ",tb1.J201206 as tb1_J201206"
        W_Sql += ",tb1.J201207 as tb1_J201207"
        W_Sql += ",tb1.J201208 as tb1_J201208"
        W_Sql += ",tb1.J201209 as tb1_J201209"
        W_Sql += ",tb1.J201210 as tb1_J201210"
        W_Sql += ",tb1.J201211 as tb1_J201211"
        W_Sql += ",tb1.J201212 as tb1_J201212"
        W_Sql += ",tb1.J201213 as tb1_J201213"
        W_Sql += ",tb1.J201214 as tb1_J201214"
        W_Sql += ",tb1.J201215 as tb1_J201215"
        W_Sql += ",tb1.J201301 as tb1_J201301"
        W_Sql += ",tb1.J201302 as tb1_J201302"
        W_Sql += ",tb1.J201303 as tb1_J201303"
        W_Sql += ",tb1.J201304 as tb1_J201304"
        W_Sql += ",tb1.J201305 as tb1_J201305"
        W_Sql += ",tb1.J201306 as tb1_J201306"
        W_Sql += ",tb1.J201307 as tb1_J201307"
        W_Sql += ",tb1.J201308 as tb1_J201308"
        W_Sql += ",tb1.J201309 as tb1_J201309"
        W_Sql += ",tb1.J201310 as tb1_J201310"
        W_Sql += ",tb1.J201311 as tb1_J201311"
        W_Sql += ",tb1.J201312 as tb1_J201312"
        W_Sql += ",tb1.J201313 as tb1_J201313"
        W_Sql += ",tb1.J201314 as tb1_J201314"
        W_Sql += ",tb1.J201315 as tb1_J201315"
        W_Sql += ",tb1.J201401 as tb1_J201401"
        W_Sql += ",tb1.J201402 as tb1_J201402"
        W_Sql += ",tb1.J201403 as tb1_J201403"
        W_Sql += ",tb1.J201404 as tb1_J201404"
        W_Sql += ",tb1.J201405 as tb1_J201405"
        W_Sql += ",tb1.J201406 as tb1_J201406"
        W_Sql += ",tb1.J201407 as tb1_J201407"
        W_Sql += ",tb1.J201408 as tb1_J201408"
        W_Sql += ",tb1.J201409 as tb1_J201409"
        W_Sql += ",tb1.J201410 as tb1_J201410"
        W_Sql += ",tb1.J201411 as tb1_J201411"
        W_Sql += ",tb1.J201412 as tb1_J201412"
        W_Sql += ",tb1.J201413 as tb1_J201413"
        W_Sql += ",tb1.J201414 as tb1_J201414"
        W_Sql += ",tb1.J201415 as tb1_J201415"
        W_Sql += ",tb1.J201501 as tb1_J201501"
        W_Sql += ",tb1.J201502 as tb1_J201502"
        W_Sql += ",tb1.J201503 as tb1_J201503"
        W_Sql += ",tb1.J201504 as tb1_J201504"
        W_Sql += ",tb1.J201505 as tb1_J201505"
        W_Sql += ",tb1.J201506 as tb1_J201506"
        W_Sql += ",tb1.J201507 as tb1_J201507"
        W_Sql += ",tb1.J201508 as tb1_J201508"
        W_Sql += ",tb1.J201509 as tb1_J201509"
        W_Sql += ",tb1.J201510 as tb1_J201510"
        W_Sql += ",tb1.J201511 as tb1_J201511"
        W_Sql += ",tb1.J201512 as tb1_J201512"
        W_Sql += ",tb1.J201513 as tb1_J201513"
        W_Sql += ",tb1.J201514 as tb1_J201514"
        W_Sql += ",tb1.J201515 as tb1_J201515"
        W_Sql += ",tb1.J201601 as tb1_J201601"
        W_Sql += ",tb1.J201602 as tb1_J201602"
        W_Sql += ",tb1.J201603 as tb1_J201603"
        W_Sql += ",tb1.J201604 as tb1_J201604"
        W_Sql += ",tb1.J201605 as tb1_J201605"
        W_Sql += ",tb1.J201606 as tb1_J201606"
        W_Sql += ",tb1.J201607 as tb1_J201607"
        W_Sql += ",tb1.J201608 as tb1_J201608"
        W_Sql += ",tb1.J201609 as tb1_J201609"
        W_Sql += ",tb1.J201610 as tb1_J201610"
        W_Sql += ",tb1.J201611 as tb1_J201611"
        W_Sql += ",tb1.J201612 as tb1_J201612"
        W_Sql += ",tb1.J201613 as tb1_J201613"
        W_Sql += ",tb1.J201614 as tb1_J201614"
        W_Sql += ",tb1.J201615 as tb1_J201615"
        W_Sql += ",tb1.J201701 as tb1_J201701"
        W_Sql += ",tb1.J201702 as tb1_J201702"
        W_Sql += ",tb1.J201703 as tb1_J201703"
        W_Sql += ",tb1.J201704 as tb1_J201704"
        W_Sql += ",tb1.J201705 as tb1_J201705"
        W_Sql += ",tb1.J201706 as tb1_J201706"
        W_Sql += ",tb1.J201707 as tb1_J201707"
        W_Sql += ",tb1.J201708 as tb1_J201708"
        W_Sql += ",tb1.J201709 as tb1_J201709"
        W_Sql += ",tb1.J201710 as tb1_J201710"
        W_Sql += ",tb1.J201711 as tb1_J201711"
        W_Sql += ",tb1.J201712 as tb1_J201712"
        W_Sql += ",tb1.J201713 as tb1_J201713"
        W_Sql += ",tb1.J201714 as tb1_J201714"
        W_Sql += ",tb1.J201715 as tb1_J201715"
        W_Sql += ",tb1.J201801 as tb1_J201801"
        W_Sql += ",tb1.J201802 as tb1_J201802"
        W_Sql += ",tb1.J201803 as tb1_J201803"
        W_Sql += ",tb1.J201804 as tb1_J201804"
        W_Sql += ",tb1.J201805 as tb1_J201805"
        W_Sql += ",tb1.J201806 as tb1_J201806"
        W_Sql += ",tb1.J201807 as tb1_J201807"
        W_Sql += ",tb1.J201808 as tb1_J201808"
        W_Sql += ",tb1.J201809 as tb1_J201809"
        W_Sql += ",tb1.J201810 as tb1_J201810"
        W_Sql += ",tb1.J201811 as tb1_J201811"
        W_Sql += ",tb1.J201812 as tb1_J201812"
        W_Sql += ",tb1.J201813 as tb1_J201813"
        W_Sql += ",tb1.J201814 as tb1_J201814"
        W_Sql += ",tb1.J201815 as tb1_J201815"
        W_Sql += ",tb1.J201901 as tb1_J201901"
        W_Sql += ",tb1.J201902 as tb1_J201902"
        W_Sql += ",tb1.J201903 as tb1_J201903"
        W_Sql += ",tb1.J201904 as tb1_J201904"
        W_Sql += ",tb1.J201905 as tb1_J201905"
        W_Sql += ",tb1.J201906 as tb1_J201906"
        W_Sql += ",tb1.J201907 as tb1_J201907"
        W_Sql += ",tb1.J201908 as tb1_J201908"
        W_Sql += ",tb1.J201909 as tb1_J201909"
        W_Sql += ",tb1.J201910 as tb1_J201910"
        W_Sql += ",tb1.J201911 as tb1_J201911"
        W_Sql += ",tb1.J201912 as tb1_J201912"
        W_Sql += ",tb1.J201913 as tb1_J201913"
        W_Sql += ",tb1.J201914 as tb1_J201914"
        W_Sql += ",tb1.J201915 as tb1_J201915"

        ' Each joined row brings one DIV and ten source values, J0010 to J0019. J0010 feeds group
        ' J2010, J0011 feeds group J2011, and so on up to J0019, which feeds group J2019.
        W_Sql += ",tb2.DIV as tb2_DIV"
        W_Sql += ",tb2.J0010 as tb2_J0010"
        W_Sql += ",tb2.J0011 as tb2_J0011"
        W_Sql += ",tb2.J0012 as tb2_J0012"
        W_Sql += ",tb2.J0013 as tb2_J0013"
        W_Sql += ",tb2.J0014 as tb2_J0014"
        W_Sql += ",tb2.J0015 as tb2_J0015"
        W_Sql += ",tb2.J0016 as tb2_J0016"
        W_Sql += ",tb2.J0017 as tb2_J0017"
        W_Sql += ",tb2.J0018 as tb2_J0018"
        W_Sql += ",tb2.J0019 as tb2_J0019"

        ' JISYFINP2 is the table being updated, and JISY08F31C supplies the values.
        W_Sql += " from JISYFINP2 as tb1"
        ' The inner join leaves out any JISYFINP2 row with no matching JISY08F31C row, so that row
        ' is not touched. Because equality never matches NULL, every tb1 key that is read later is
        ' non-null.
        W_Sql += " inner join JISY08F31C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 10 to 18 gives exactly the nine values tested by the nine If branches in each
        ' column group below. So every row read matches exactly one branch per group.
        W_Sql += " where tb2.DIV between 10 and 18"
        ' NENDO is quoted, with any single quote doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is spliced in unquoted,
        ' so its ToString must be a numeric literal for the statement to parse. ORDER BY DIV
        ' decides the order of the updates only by DIV. If JISY08F31C holds two rows with the same
        ' key and DIV, both UPDATEs run and the one read later keeps its values, and this ORDER BY
        ' does not fix which one that is.
        W_Sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader returned here is disposed in the Finally block. If ExecuteSql2 returned
            ' Nothing, the HasRows call would raise a NullReferenceException, which the Catch
            ' wraps like any other error.
            READER = db.ExecuteSql2(W_Sql, -1)
            ' With no matching rows the loop is skipped, no UPDATE runs, and execution goes
            ' straight on to set okflg.
            If READER.HasRows Then
                ' The loop runs for as long as Read returns True. Each pass handles one joined
                ' row, that is one JISYFINP2 key paired with one DIV, and issues exactly one
                ' UPDATE.
                Do Until READER.Read() <> True
                    W_SqlU = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to the value it already has, since the WHERE clause matches
                    ' that same value. This gives the SET list a first item, so every later
                    ' assignment can simply begin with a comma.
                    W_SqlU += " NENDO =  " & "'" + Replace(READER("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Comparing READER("tb2_DIV"), an Object, with an Integer compiles only
                    ' because Option Strict is Off, which makes the comparison late-bound. The
                    ' column suffix is DIV minus 9, written as two digits: DIV 10 gives 01 and DIV
                    ' 18 gives 09.
                    If READER("tb2_DIV") = 10 Then
                        ' J0010 is the one source value written as a quoted literal. A NULL J0010
                        ' therefore becomes '' rather than NULL, because this assignment lies
                        ' before nullPos and the NULL rewrite does not reach it.
                        W_SqlU += ",J201001 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201002 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201003 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201004 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201005 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201006 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201007 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201008 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201009 =  " & "'" + Replace(READER("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the quoted text ends. The NULL rewrite applies only to
                    ' the text after this point, so a quoted NENDO or J0010 value that happens to
                    ' contain "=  ," is never changed.
                    Dim nullPos As Integer = W_SqlU.Length
                    ' J0011 to J0019 are spliced in unquoted. Each value's ToString must therefore
                    ' yield a SQL numeric literal; an empty one (a null) is given NULL before the WHERE.
                    If READER("tb2_DIV") = 10 Then
                        ' Group J2011 is filled from J0011. DIV selects one column out of J201101
                        ' to J201109.
                        W_SqlU += ",J201101 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201102 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201103 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201104 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201105 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201106 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201107 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201108 =  " & READER("tb2_J0011").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201109 =  " & READER("tb2_J0011").ToString
                    End If

                    ' Groups J2012 to J2019 repeat the same nine-way pattern, each filled from its
                    ' own source column, J0012 to J0019. Adding a DIV value means adding a branch
                    ' to all ten groups and widening the BETWEEN range.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201201 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201202 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201203 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201204 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201205 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201206 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201207 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201208 =  " & READER("tb2_J0012").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201209 =  " & READER("tb2_J0012").ToString
                    End If

                    ' Group J2013 is filled from J0013.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201301 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201302 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201303 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201304 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201305 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201306 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201307 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201308 =  " & READER("tb2_J0013").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201309 =  " & READER("tb2_J0013").ToString
                    End If

                    ' Group J2014 is filled from J0014.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201401 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201402 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201403 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201404 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201405 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201406 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201407 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201408 =  " & READER("tb2_J0014").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201409 =  " & READER("tb2_J0014").ToString
                    End If

                    ' Group J2015 is filled from J0015.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201501 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201502 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201503 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201504 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201505 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201506 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201507 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201508 =  " & READER("tb2_J0015").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201509 =  " & READER("tb2_J0015").ToString
                    End If

                    ' Group J2016 is filled from J0016.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201601 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201602 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201603 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201604 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201605 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201606 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201607 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201608 =  " & READER("tb2_J0016").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201609 =  " & READER("tb2_J0016").ToString
                    End If

                    ' Group J2017 is filled from J0017.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201701 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201702 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201703 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201704 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201705 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201706 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201707 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201708 =  " & READER("tb2_J0017").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201709 =  " & READER("tb2_J0017").ToString
                    End If

                    ' Group J2018 is filled from J0018.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201801 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201802 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201803 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201804 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201805 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201806 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201807 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201808 =  " & READER("tb2_J0018").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201809 =  " & READER("tb2_J0018").ToString
                    End If

                    ' Example: a row with DIV 13 sets NENDO, then J201004 from J0010, then
                    ' J201104, J201204 and so on up to J201904 from J0011 to J0019. That makes
                    ' eleven assignments in every UPDATE.
                    If READER("tb2_DIV") = 10 Then
                        W_SqlU += ",J201901 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 11 Then
                        W_SqlU += ",J201902 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 12 Then
                        W_SqlU += ",J201903 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 13 Then
                        W_SqlU += ",J201904 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 14 Then
                        W_SqlU += ",J201905 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 15 Then
                        W_SqlU += ",J201906 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 16 Then
                        W_SqlU += ",J201907 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 17 Then
                        W_SqlU += ",J201908 =  " & READER("tb2_J0019").ToString
                    End If
                    If READER("tb2_DIV") = 18 Then
                        W_SqlU += ",J201909 =  " & READER("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    W_SqlU = W_SqlU.Substring(0, nullPos) & (W_SqlU.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the one JISYFINP2 row that produced this joined
                    ' row. TCD and HCD are concatenated unquoted, so their text must be valid
                    ' numeric SQL; both are non-null because of the join.
                    W_SqlU += " where NENDO = '" & Replace(READER("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & READER("tb1_TCD") & " and HCD = " & READER("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built, one call per joined row. If a later
                    ' call fails, nothing in this method undoes the updates that have already run.
                    db.ExecuteSql(W_SqlU, -1)
                Loop
            End If
            ' This line is reached after every row has been processed, or straight away when there
            ' were no rows.
            okflg = True
        Catch ex As Exception

            ' The new message starts with the method name, and the original exception is kept as
            ' InnerException. The caller therefore gets an exception, never a False return.
            Throw New Exception("J07033FS6 " & ex.Message, ex)
        Finally
            ' READER is still Nothing if ExecuteSql2 threw before assigning it, so the check
            ' prevents a second error inside the Finally block.
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try

        ' Assigning to the function name sets the value that is returned at End Function.
        J07033FS6 = okflg

    End Function
#End Region


End Class
