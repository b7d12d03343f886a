' Copies values from JISY08KF731 into matching JISYFINP3 rows for one g区分 value, one gﾈﾝﾄﾞ year
' and one gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ code. J070321FS7 first joins the two tables on NENDO, TCD and HCD and
' reads the pairs whose DIV is from 19 to 27, in ascending DIV order. For each pair it builds one
' UPDATE that writes tb2's J0010 to J0019 values (J0016 is not read) into the JISYFINP3 columns
' whose last two digits are DIV minus 18. It then runs that UPDATE through db.ExecuteSql before
' reading the next row. It relies on the class members db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ being set
' before the call. It returns True when it finishes, and reports a failure by throwing a wrapped
' exception rather than returning False.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Net.Mail
Imports System.Web.HttpContext
Imports System.Web.UI.WebControls

Imports System.IO.Compression

Partial Public Class ClsPrtput

#Region "JISYFINP3からの請求データを作成"
    ''' <summary>
    ''' JISYFINP3からの請求データを作成
    ''' </summary>
    Public Function J070321FS7(g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, even
        ' when ExecuteSql2 itself throws.
        Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The function result stays False only until the loop completes. Every failure path
        ' rethrows, so callers in practice see either True or an exception.
        J070321FS7 = False
        Dim strSqlW21 As String = "select "
        ' NENDO, TCD and HCD exist in both tables, so the tb1_ and tb2_ aliases keep them apart in
        ' the reader. These three tb1 keys are the only tb1 values read back, and they rebuild the
        ' UPDATE's WHERE clause.
        strSqlW21 = strSqlW21 & " tb1.NENDO as tb1_NENDO"
        strSqlW21 = strSqlW21 & ",tb1.TCD as tb1_TCD"
        strSqlW21 = strSqlW21 & ",tb1.HCD as tb1_HCD"
        ' The tb1 J301 columns use a group code followed by a slot number 01 to 15. Groups 10 to
        ' 15 and 17 to 19 appear here; the loop writes only slots 01 to 09 of each group.
        strSqlW21 = strSqlW21 & ",tb1.J301001 as tb1_J301001"
        strSqlW21 = strSqlW21 & ",tb1.J301002 as tb1_J301002"
        strSqlW21 = strSqlW21 & ",tb1.J301003 as tb1_J301003"
        strSqlW21 = strSqlW21 & ",tb1.J301004 as tb1_J301004"
        strSqlW21 = strSqlW21 & ",tb1.J301005 as tb1_J301005"
        strSqlW21 = strSqlW21 & ",tb1.J301006 as tb1_J301006"
        strSqlW21 = strSqlW21 & ",tb1.J301007 as tb1_J301007"
        strSqlW21 = strSqlW21 & ",tb1.J301008 as tb1_J301008"
        strSqlW21 = strSqlW21 & ",tb1.J301009 as tb1_J301009"
        strSqlW21 = strSqlW21 & ",tb1.J301010 as tb1_J301010"
        strSqlW21 = strSqlW21 & ",tb1.J301011 as tb1_J301011"
        strSqlW21 = strSqlW21 & ",tb1.J301012 as tb1_J301012"
        strSqlW21 = strSqlW21 & ",tb1.J301013 as tb1_J301013"
        strSqlW21 = strSqlW21 & ",tb1.J301014 as tb1_J301014"
        strSqlW21 = strSqlW21 & ",tb1.J301015 as tb1_J301015"
        strSqlW21 = strSqlW21 & ",tb1.J301101 as tb1_J301101"
        strSqlW21 = strSqlW21 & ",tb1.J301102 as tb1_J301102"
        strSqlW21 = strSqlW21 & ",tb1.J301103 as tb1_J301103"
        strSqlW21 = strSqlW21 & ",tb1.J301104 as tb1_J301104"
        strSqlW21 = strSqlW21 & ",tb1.J301105 as tb1_J301105"
        strSqlW21 = strSqlW21 & ",tb1.J301106 as tb1_J301106"
        strSqlW21 = strSqlW21 & ",tb1.J301107 as tb1_J301107"
        strSqlW21 = strSqlW21 & ",tb1.J301108 as tb1_J301108"
        strSqlW21 = strSqlW21 & ",tb1.J301109 as tb1_J301109"
        strSqlW21 = strSqlW21 & ",tb1.J301110 as tb1_J301110"
        strSqlW21 = strSqlW21 & ",tb1.J301111 as tb1_J301111"
        strSqlW21 = strSqlW21 & ",tb1.J301112 as tb1_J301112"
        strSqlW21 = strSqlW21 & ",tb1.J301113 as tb1_J301113"
        strSqlW21 = strSqlW21 & ",tb1.J301114 as tb1_J301114"
        strSqlW21 = strSqlW21 & ",tb1.J301115 as tb1_J301115"
        strSqlW21 = strSqlW21 & ",tb1.J301201 as tb1_J301201"
        strSqlW21 = strSqlW21 & ",tb1.J301202 as tb1_J301202"
        strSqlW21 = strSqlW21 & ",tb1.J301203 as tb1_J301203"
        strSqlW21 = strSqlW21 & ",tb1.J301204 as tb1_J301204"
        strSqlW21 = strSqlW21 & ",tb1.J301205 as tb1_J301205"
        strSqlW21 = strSqlW21 & ",tb1.J301206 as tb1_J301206"
        strSqlW21 = strSqlW21 & ",tb1.J301207 as tb1_J301207"
        strSqlW21 = strSqlW21 & ",tb1.J301208 as tb1_J301208"
        strSqlW21 = strSqlW21 & ",tb1.J301209 as tb1_J301209"
        strSqlW21 = strSqlW21 & ",tb1.J301210 as tb1_J301210"
        strSqlW21 = strSqlW21 & ",tb1.J301211 as tb1_J301211"
        strSqlW21 = strSqlW21 & ",tb1.J301212 as tb1_J301212"
        strSqlW21 = strSqlW21 & ",tb1.J301213 as tb1_J301213"
        strSqlW21 = strSqlW21 & ",tb1.J301214 as tb1_J301214"
        strSqlW21 = strSqlW21 & ",tb1.J301215 as tb1_J301215"
        strSqlW21 = strSqlW21 & ",tb1.J301301 as tb1_J301301"
        strSqlW21 = strSqlW21 & ",tb1.J301302 as tb1_J301302"
        strSqlW21 = strSqlW21 & ",tb1.J301303 as tb1_J301303"
        strSqlW21 = strSqlW21 & ",tb1.J301304 as tb1_J301304"
        strSqlW21 = strSqlW21 & ",tb1.J301305 as tb1_J301305"
        strSqlW21 = strSqlW21 & ",tb1.J301306 as tb1_J301306"
        strSqlW21 = strSqlW21 & ",tb1.J301307 as tb1_J301307"
        strSqlW21 = strSqlW21 & ",tb1.J301308 as tb1_J301308"
        strSqlW21 = strSqlW21 & ",tb1.J301309 as tb1_J301309"
        strSqlW21 = strSqlW21 & ",tb1.J301310 as tb1_J301310"
        strSqlW21 = strSqlW21 & ",tb1.J301311 as tb1_J301311"
        strSqlW21 = strSqlW21 & ",tb1.J301312 as tb1_J301312"
        strSqlW21 = strSqlW21 & ",tb1.J301313 as tb1_J301313"
        strSqlW21 = strSqlW21 & ",tb1.J301314 as tb1_J301314"
        strSqlW21 = strSqlW21 & ",tb1.J301315 as tb1_J301315"
        strSqlW21 = strSqlW21 & ",tb1.J301401 as tb1_J301401"
        strSqlW21 = strSqlW21 & ",tb1.J301402 as tb1_J301402"
        strSqlW21 = strSqlW21 & ",tb1.J301403 as tb1_J301403"
        strSqlW21 = strSqlW21 & ",tb1.J301404 as tb1_J301404"
        strSqlW21 = strSqlW21 & ",tb1.J301405 as tb1_J301405"
        strSqlW21 = strSqlW21 & ",tb1.J301406 as tb1_J301406"
        strSqlW21 = strSqlW21 & ",tb1.J301407 as tb1_J301407"
        strSqlW21 = strSqlW21 & ",tb1.J301408 as tb1_J301408"
        strSqlW21 = strSqlW21 & ",tb1.J301409 as tb1_J301409"
        strSqlW21 = strSqlW21 & ",tb1.J301410 as tb1_J301410"
        strSqlW21 = strSqlW21 & ",tb1.J301411 as tb1_J301411"
        strSqlW21 = strSqlW21 & ",tb1.J301412 as tb1_J301412"
        strSqlW21 = strSqlW21 & ",tb1.J301413 as tb1_J301413"
        strSqlW21 = strSqlW21 & ",tb1.J301414 as tb1_J301414"
        strSqlW21 = strSqlW21 & ",tb1.J301415 as tb1_J301415"
        strSqlW21 = strSqlW21 & ",tb1.J301501 as tb1_J301501"
        strSqlW21 = strSqlW21 & ",tb1.J301502 as tb1_J301502"
        strSqlW21 = strSqlW21 & ",tb1.J301503 as tb1_J301503"
        strSqlW21 = strSqlW21 & ",tb1.J301504 as tb1_J301504"
        strSqlW21 = strSqlW21 & ",tb1.J301505 as tb1_J301505"
        strSqlW21 = strSqlW21 & ",tb1.J301506 as tb1_J301506"
        strSqlW21 = strSqlW21 & ",tb1.J301507 as tb1_J301507"
        strSqlW21 = strSqlW21 & ",tb1.J301508 as tb1_J301508"
        strSqlW21 = strSqlW21 & ",tb1.J301509 as tb1_J301509"
        strSqlW21 = strSqlW21 & ",tb1.J301510 as tb1_J301510"
        strSqlW21 = strSqlW21 & ",tb1.J301511 as tb1_J301511"
        strSqlW21 = strSqlW21 & ",tb1.J301512 as tb1_J301512"
        strSqlW21 = strSqlW21 & ",tb1.J301513 as tb1_J301513"
        strSqlW21 = strSqlW21 & ",tb1.J301514 as tb1_J301514"
        strSqlW21 = strSqlW21 & ",tb1.J301515 as tb1_J301515"
        strSqlW21 = strSqlW21 & ",tb1.J301701 as tb1_J301701"
        strSqlW21 = strSqlW21 & ",tb1.J301702 as tb1_J301702"
        strSqlW21 = strSqlW21 & ",tb1.J301703 as tb1_J301703"
        strSqlW21 = strSqlW21 & ",tb1.J301704 as tb1_J301704"
        strSqlW21 = strSqlW21 & ",tb1.J301705 as tb1_J301705"
        strSqlW21 = strSqlW21 & ",tb1.J301706 as tb1_J301706"
        strSqlW21 = strSqlW21 & ",tb1.J301707 as tb1_J301707"
        strSqlW21 = strSqlW21 & ",tb1.J301708 as tb1_J301708"
        strSqlW21 = strSqlW21 & ",tb1.J301709 as tb1_J301709"
        strSqlW21 = strSqlW21 & ",tb1.J301710 as tb1_J301710"
        strSqlW21 = strSqlW21 & ",tb1.J301711 as tb1_J301711"
        strSqlW21 = strSqlW21 & ",tb1.J301712 as tb1_J301712"
        strSqlW21 = strSqlW21 & ",tb1.J301713 as tb1_J301713"
        strSqlW21 = strSqlW21 & ",tb1.J301714 as tb1_J301714"
        strSqlW21 = strSqlW21 & ",tb1.J301715 as tb1_J301715"
        strSqlW21 = strSqlW21 & ",tb1.J301801 as tb1_J301801"
        strSqlW21 = strSqlW21 & ",tb1.J301802 as tb1_J301802"
        strSqlW21 = strSqlW21 & ",tb1.J301803 as tb1_J301803"
        strSqlW21 = strSqlW21 & ",tb1.J301804 as tb1_J301804"
        strSqlW21 = strSqlW21 & ",tb1.J301805 as tb1_J301805"
        strSqlW21 = strSqlW21 & ",tb1.J301806 as tb1_J301806"
        strSqlW21 = strSqlW21 & ",tb1.J301807 as tb1_J301807"
        strSqlW21 = strSqlW21 & ",tb1.J301808 as tb1_J301808"
        strSqlW21 = strSqlW21 & ",tb1.J301809 as tb1_J301809"
        strSqlW21 = strSqlW21 & ",tb1.J301810 as tb1_J301810"
        strSqlW21 = strSqlW21 & ",tb1.J301811 as tb1_J301811"
        strSqlW21 = strSqlW21 & ",tb1.J301812 as tb1_J301812"
        strSqlW21 = strSqlW21 & ",tb1.J301813 as tb1_J301813"
        strSqlW21 = strSqlW21 & ",tb1.J301814 as tb1_J301814"
        strSqlW21 = strSqlW21 & ",tb1.J301815 as tb1_J301815"
        strSqlW21 = strSqlW21 & ",tb1.J301901 as tb1_J301901"
        strSqlW21 = strSqlW21 & ",tb1.J301902 as tb1_J301902"
        strSqlW21 = strSqlW21 & ",tb1.J301903 as tb1_J301903"
        strSqlW21 = strSqlW21 & ",tb1.J301904 as tb1_J301904"
        strSqlW21 = strSqlW21 & ",tb1.J301905 as tb1_J301905"
        strSqlW21 = strSqlW21 & ",tb1.J301906 as tb1_J301906"
        strSqlW21 = strSqlW21 & ",tb1.J301907 as tb1_J301907"
        strSqlW21 = strSqlW21 & ",tb1.J301908 as tb1_J301908"
        strSqlW21 = strSqlW21 & ",tb1.J301909 as tb1_J301909"
        strSqlW21 = strSqlW21 & ",tb1.J301910 as tb1_J301910"
        strSqlW21 = strSqlW21 & ",tb1.J301911 as tb1_J301911"
        strSqlW21 = strSqlW21 & ",tb1.J301912 as tb1_J301912"
        strSqlW21 = strSqlW21 & ",tb1.J301913 as tb1_J301913"
        strSqlW21 = strSqlW21 & ",tb1.J301914 as tb1_J301914"
        strSqlW21 = strSqlW21 & ",tb1.J301915 as tb1_J301915"

        ' DIV picks which slot column receives the values. J0010 to J0015 and J0017 to J0019
        ' supply the values for the matching J3010 to J3015 and J3017 to J3019 groups.
        strSqlW21 = strSqlW21 & ",tb2.DIV as tb2_DIV"
        strSqlW21 = strSqlW21 & ",tb2.J0010 as tb2_J0010"
        strSqlW21 = strSqlW21 & ",tb2.J0011 as tb2_J0011"
        strSqlW21 = strSqlW21 & ",tb2.J0012 as tb2_J0012"
        strSqlW21 = strSqlW21 & ",tb2.J0013 as tb2_J0013"
        strSqlW21 = strSqlW21 & ",tb2.J0014 as tb2_J0014"
        strSqlW21 = strSqlW21 & ",tb2.J0015 as tb2_J0015"
        strSqlW21 = strSqlW21 & ",tb2.J0017 as tb2_J0017"
        strSqlW21 = strSqlW21 & ",tb2.J0018 as tb2_J0018"
        strSqlW21 = strSqlW21 & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is the table both read and rewritten. Each of its rows can pair with several
        ' JISY08KF731 rows that share the same three keys, one per DIV value.
        strSqlW21 = strSqlW21 & " from JISYFINP3 as tb1"
        ' Because of the inner join, JISYFINP3 rows with no matching tb2 row in the DIV range are
        ' never touched. Their slot columns keep whatever they held before.
        strSqlW21 = strSqlW21 & " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 19 to 27 is inclusive and covers exactly the nine DIV values the If chains
        ' test, so every row read sets one column in each group. Doubling apostrophes keeps g区分
        ' inside its literal: A'B becomes 'A''B'.
        strSqlW21 = strSqlW21 & " where tb2.DIV between 19 and 27 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ goes in as quoted text and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as an unquoted numeric literal. Ordering
        ' by DIV means one key's slots are updated from 01 upward. Two tb2 rows with the same key
        ' and DIV both write the same slot, and the one read last wins.
        strSqlW21 = strSqlW21 & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        ' The SELECT text is complete before the Try, so only the query, the reads and the updates
        ' are covered by the error wrapping.
        Try
            ''SQL文のDataReader取得
            dr1 = db.ExecuteSql2(strSqlW21, -1)
            '参照データがある時
            If dr1.HasRows Then
                '取得データの行数繰り返し
                While dr1.Read
                    ' The UPDATE text is rebuilt from scratch for every row read, so nothing from
                    ' a previous row's assignments carries over.
                    Dim sql2 As String = "UPDATE JISYFINP3 SET "
                    ' Assigning NENDO its own value changes nothing in the row. It gives the SET
                    ' list a fixed first item, so every later assignment can start with a comma.
                    sql2 += " NENDO =  " & "'" + Replace(dr1("tb1_NENDO").ToString(), "'", "''") + "'"

                    ' Exactly one of each nine-way chain matches, because the DIV filter limits
                    ' DIV to 19 through 27. The slot is DIV minus 18: DIV 23 selects J301005 here,
                    ' then J301105, J301205 and so on in the later groups.
                    If dr1("tb2_DIV") = 19 Then
                        ' J0010 is the only value written as quoted text, with apostrophes
                        ' doubled. A NULL J0010 therefore becomes an empty string, not NULL,
                        ' because the NULL substitution below starts after this point.
                        sql2 += ",J301001 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301002 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301003 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301004 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301005 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301006 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301007 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301008 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301009 =  " & "'" + Replace(dr1("tb2_J0010").ToString(), "'", "''") + "'"
                    End If

                    ' Records where the numeric assignments begin, so the NULL substitution after
                    ' the chains edits only them. A comma is appended first so the final
                    ' assignment matches too, then removed. Example: ",J301101 =  ,J301201 =  5"
                    ' becomes ",J301101 =  NULL,J301201 =  5".
                    Dim nullPos As Integer = sql2.Length
                    If dr1("tb2_DIV") = 19 Then
                        ' Numeric values are appended without quotes, exactly as ToString renders
                        ' them. A DBNull value renders as nothing, leaving "=  " followed directly
                        ' by a comma or the end of the text, which the substitution then turns
                        ' into NULL.
                        sql2 += ",J301101 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301102 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301103 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301104 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301105 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301106 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301107 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301108 =  " & dr1("tb2_J0011").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301109 =  " & dr1("tb2_J0011").ToString()
                    End If

                    ' Same slot rule for the J3012 group, which takes J0012: DIV 19 writes J301201
                    ' and DIV 27 writes J301209.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301201 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301202 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301203 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301204 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301205 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301206 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301207 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301208 =  " & dr1("tb2_J0012").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301209 =  " & dr1("tb2_J0012").ToString()
                    End If

                    ' The J3013 group takes J0013. Its slot follows the same DIV minus 18 rule, so
                    ' DIV 21 writes J301303.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301301 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301302 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301303 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301304 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301305 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301306 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301307 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301308 =  " & dr1("tb2_J0013").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301309 =  " & dr1("tb2_J0013").ToString()
                    End If

                    ' The J3014 group takes J0014, slot DIV minus 18. For example, DIV 25 writes
                    ' J301407.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301401 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301402 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301403 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301404 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301405 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301406 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301407 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301408 =  " & dr1("tb2_J0014").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301409 =  " & dr1("tb2_J0014").ToString()
                    End If

                    ' The J3015 group takes J0015, slot DIV minus 18. It is the last group in the
                    ' sequence before the numbering jumps to 17.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301501 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301502 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301503 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301504 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301505 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301506 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301507 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301508 =  " & dr1("tb2_J0015").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301509 =  " & dr1("tb2_J0015").ToString()
                    End If

                    ' The J3017 group takes J0017. No J3016 group is written, since J0016 is
                    ' neither selected nor assigned.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301701 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301702 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301703 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301704 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301705 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301706 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301707 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301708 =  " & dr1("tb2_J0017").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301709 =  " & dr1("tb2_J0017").ToString()
                    End If

                    ' The J3018 group takes J0018, slot DIV minus 18. For example, DIV 26 writes
                    ' J301808.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301801 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301802 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301803 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301804 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301805 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301806 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301807 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301808 =  " & dr1("tb2_J0018").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301809 =  " & dr1("tb2_J0018").ToString()
                    End If

                    ' The J3019 group takes J0019. It is the last assignment appended, so the
                    ' trailing comma added during NULL substitution is what lets an empty value
                    ' here be caught.
                    If dr1("tb2_DIV") = 19 Then
                        sql2 += ",J301901 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 20 Then
                        sql2 += ",J301902 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 21 Then
                        sql2 += ",J301903 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 22 Then
                        sql2 += ",J301904 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 23 Then
                        sql2 += ",J301905 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 24 Then
                        sql2 += ",J301906 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 25 Then
                        sql2 += ",J301907 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 26 Then
                        sql2 += ",J301908 =  " & dr1("tb2_J0019").ToString()
                    End If
                    If dr1("tb2_DIV") = 27 Then
                        sql2 += ",J301909 =  " & dr1("tb2_J0019").ToString()
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql2 = sql2.Substring(0, nullPos) & (sql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the keys of the JISYFINP3 row that produced this
                    ' pair, so each UPDATE targets the rows sharing those keys. NENDO is quoted
                    ' with apostrophes doubled, while TCD and HCD are inserted unquoted as
                    ' numbers.
                    sql2 += " where NENDO = '" & Replace(dr1("tb1_NENDO").ToString(), "'", "''") & "'" & " and TCD = " & dr1("tb1_TCD") & " and HCD = " & dr1("tb1_HCD") & ";"

                    'UPDATE用SQL文実行
                    db.ExecuteSql(sql2, -1)
                End While
            End If

            ' This point is also reached when the query returns no rows, so finding nothing to
            ' copy still counts as success.
            J070321FS7 = True
            ' Leaves the function with True before the Catch. The Finally block still runs and
            ' disposes the reader.
            Exit Function
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. UPDATEs already executed earlier in the loop were each run as
            ' soon as they were built.
            Throw New Exception("J070321FS7 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The null check covers the case where ExecuteSql2
            ' threw before a reader was assigned.
            If dr1 IsNot Nothing Then dr1.Dispose()
        End Try
    End Function
#End Region

End Class
