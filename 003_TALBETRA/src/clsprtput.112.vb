' Copies per-position figures from JISY08F41C into JISYFINP3 for one year (gﾈﾝﾄﾞ) and one TCD
' value (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). J07043FS7 runs one joined SELECT over both tables on the matching NENDO,
' TCD and HCD keys, limited to DIV values 19 to 27. For each returned row it builds one UPDATE by
' string concatenation and runs it through the shared db object while the reader stays open. The
' row's DIV picks which of nine column positions receives the values. QuoteSqlLiteral quotes the
' year and the first value group, while the other values are written bare as numbers.
Imports System
Imports System.Web

Imports System.Data.Odbc

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 【事業データ抽出】事業所基本情報→施設種類別給与データ
    ''' </summary>
    Public Function J07043FS7() As Boolean

        ' Declared outside the Try so that the Finally block can dispose it, including when
        ' ExecuteSql2 throws before a reader is assigned.
        Dim paReader As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        ' Stays False until the loop completes. Every failure is rethrown, so the only value the
        ' caller ever receives is True.
        Dim ret As Boolean = False

        ' Every selected column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD and
        ' HCD. The loop reads values by these alias names, so renaming an alias here means
        ' changing the matching paReader key as well. The tb1 columns follow the pattern J30 plus
        ' a two-digit group plus a two-digit position.
        sqlstr = "select "
        sqlstr += " tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.J301001 as tb1_J301001"
        sqlstr += ",tb1.J301002 as tb1_J301002"
        sqlstr += ",tb1.J301003 as tb1_J301003"
        sqlstr += ",tb1.J301004 as tb1_J301004"
        sqlstr += ",tb1.J301005 as tb1_J301005"
        sqlstr += ",tb1.J301006 as tb1_J301006"
        sqlstr += ",tb1.J301007 as tb1_J301007"
        sqlstr += ",tb1.J301008 as tb1_J301008"
        sqlstr += ",tb1.J301009 as tb1_J301009"
        sqlstr += ",tb1.J301010 as tb1_J301010"
        sqlstr += ",tb1.J301011 as tb1_J301011"
        sqlstr += ",tb1.J301012 as tb1_J301012"
        sqlstr += ",tb1.J301013 as tb1_J301013"
        sqlstr += ",tb1.J301014 as tb1_J301014"
        sqlstr += ",tb1.J301015 as tb1_J301015"
        sqlstr += ",tb1.J301101 as tb1_J301101"
        sqlstr += ",tb1.J301102 as tb1_J301102"
        sqlstr += ",tb1.J301103 as tb1_J301103"
        sqlstr += ",tb1.J301104 as tb1_J301104"
        sqlstr += ",tb1.J301105 as tb1_J301105"
        sqlstr += ",tb1.J301106 as tb1_J301106"
        sqlstr += ",tb1.J301107 as tb1_J301107"
        sqlstr += ",tb1.J301108 as tb1_J301108"
        sqlstr += ",tb1.J301109 as tb1_J301109"
        sqlstr += ",tb1.J301110 as tb1_J301110"
        sqlstr += ",tb1.J301111 as tb1_J301111"
        sqlstr += ",tb1.J301112 as tb1_J301112"
        sqlstr += ",tb1.J301113 as tb1_J301113"
        sqlstr += ",tb1.J301114 as tb1_J301114"
        sqlstr += ",tb1.J301115 as tb1_J301115"
        sqlstr += ",tb1.J301201 as tb1_J301201"
        sqlstr += ",tb1.J301202 as tb1_J301202"
        sqlstr += ",tb1.J301203 as tb1_J301203"
        sqlstr += ",tb1.J301204 as tb1_J301204"
        sqlstr += ",tb1.J301205 as tb1_J301205"
        sqlstr += ",tb1.J301206 as tb1_J301206"
        sqlstr += ",tb1.J301207 as tb1_J301207"
        sqlstr += ",tb1.J301208 as tb1_J301208"
        sqlstr += ",tb1.J301209 as tb1_J301209"
        sqlstr += ",tb1.J301210 as tb1_J301210"
        sqlstr += ",tb1.J301211 as tb1_J301211"
        sqlstr += ",tb1.J301212 as tb1_J301212"
        sqlstr += ",tb1.J301213 as tb1_J301213"
        sqlstr += ",tb1.J301214 as tb1_J301214"
        sqlstr += ",tb1.J301215 as tb1_J301215"
        sqlstr += ",tb1.J301301 as tb1_J301301"
        sqlstr += ",tb1.J301302 as tb1_J301302"
        sqlstr += ",tb1.J301303 as tb1_J301303"
        sqlstr += ",tb1.J301304 as tb1_J301304"
        sqlstr += ",tb1.J301305 as tb1_J301305"
        sqlstr += ",tb1.J301306 as tb1_J301306"
        sqlstr += ",tb1.J301307 as tb1_J301307"
        sqlstr += ",tb1.J301308 as tb1_J301308"
        sqlstr += ",tb1.J301309 as tb1_J301309"
        sqlstr += ",tb1.J301310 as tb1_J301310"
        sqlstr += ",tb1.J301311 as tb1_J301311"
        sqlstr += ",tb1.J301312 as tb1_J301312"
        sqlstr += ",tb1.J301313 as tb1_J301313"
        sqlstr += ",tb1.J301314 as tb1_J301314"
        sqlstr += ",tb1.J301315 as tb1_J301315"
        sqlstr += ",tb1.J301401 as tb1_J301401"
        sqlstr += ",tb1.J301402 as tb1_J301402"
        sqlstr += ",tb1.J301403 as tb1_J301403"
        sqlstr += ",tb1.J301404 as tb1_J301404"
        sqlstr += ",tb1.J301405 as tb1_J301405"
        sqlstr += ",tb1.J301406 as tb1_J301406"
        sqlstr += ",tb1.J301407 as tb1_J301407"
        sqlstr += ",tb1.J301408 as tb1_J301408"
        sqlstr += ",tb1.J301409 as tb1_J301409"
        sqlstr += ",tb1.J301410 as tb1_J301410"
        sqlstr += ",tb1.J301411 as tb1_J301411"
        sqlstr += ",tb1.J301412 as tb1_J301412"
        sqlstr += ",tb1.J301413 as tb1_J301413"
        sqlstr += ",tb1.J301414 as tb1_J301414"
        sqlstr += ",tb1.J301415 as tb1_J301415"
        sqlstr += ",tb1.J301501 as tb1_J301501"
        sqlstr += ",tb1.J301502 as tb1_J301502"
        sqlstr += ",tb1.J301503 as tb1_J301503"
        sqlstr += ",tb1.J301504 as tb1_J301504"
        sqlstr += ",tb1.J301505 as tb1_J301505"
        sqlstr += ",tb1.J301506 as tb1_J301506"
        sqlstr += ",tb1.J301507 as tb1_J301507"
        sqlstr += ",tb1.J301508 as tb1_J301508"
        sqlstr += ",tb1.J301509 as tb1_J301509"
        sqlstr += ",tb1.J301510 as tb1_J301510"
        sqlstr += ",tb1.J301511 as tb1_J301511"
        sqlstr += ",tb1.J301512 as tb1_J301512"
        sqlstr += ",tb1.J301513 as tb1_J301513"
        sqlstr += ",tb1.J301514 as tb1_J301514"
        sqlstr += ",tb1.J301515 as tb1_J301515"
        sqlstr += ",tb1.J301701 as tb1_J301701"
        sqlstr += ",tb1.J301702 as tb1_J301702"
        sqlstr += ",tb1.J301703 as tb1_J301703"
        sqlstr += ",tb1.J301704 as tb1_J301704"
        sqlstr += ",tb1.J301705 as tb1_J301705"
        sqlstr += ",tb1.J301706 as tb1_J301706"
        sqlstr += ",tb1.J301707 as tb1_J301707"
        sqlstr += ",tb1.J301708 as tb1_J301708"
        sqlstr += ",tb1.J301709 as tb1_J301709"
        sqlstr += ",tb1.J301710 as tb1_J301710"
        sqlstr += ",tb1.J301711 as tb1_J301711"
        sqlstr += ",tb1.J301712 as tb1_J301712"
        sqlstr += ",tb1.J301713 as tb1_J301713"
        sqlstr += ",tb1.J301714 as tb1_J301714"
        sqlstr += ",tb1.J301715 as tb1_J301715"
        sqlstr += ",tb1.J301801 as tb1_J301801"
        sqlstr += ",tb1.J301802 as tb1_J301802"
        sqlstr += ",tb1.J301803 as tb1_J301803"
        sqlstr += ",tb1.J301804 as tb1_J301804"
        sqlstr += ",tb1.J301805 as tb1_J301805"
        sqlstr += ",tb1.J301806 as tb1_J301806"
        sqlstr += ",tb1.J301807 as tb1_J301807"
        sqlstr += ",tb1.J301808 as tb1_J301808"
        sqlstr += ",tb1.J301809 as tb1_J301809"
        sqlstr += ",tb1.J301810 as tb1_J301810"
        sqlstr += ",tb1.J301811 as tb1_J301811"
        sqlstr += ",tb1.J301812 as tb1_J301812"
        sqlstr += ",tb1.J301813 as tb1_J301813"
        sqlstr += ",tb1.J301814 as tb1_J301814"
        sqlstr += ",tb1.J301815 as tb1_J301815"
        sqlstr += ",tb1.J301901 as tb1_J301901"
        sqlstr += ",tb1.J301902 as tb1_J301902"
        sqlstr += ",tb1.J301903 as tb1_J301903"
        sqlstr += ",tb1.J301904 as tb1_J301904"
        sqlstr += ",tb1.J301905 as tb1_J301905"
        sqlstr += ",tb1.J301906 as tb1_J301906"
        sqlstr += ",tb1.J301907 as tb1_J301907"
        sqlstr += ",tb1.J301908 as tb1_J301908"
        sqlstr += ",tb1.J301909 as tb1_J301909"
        sqlstr += ",tb1.J301910 as tb1_J301910"
        sqlstr += ",tb1.J301911 as tb1_J301911"
        sqlstr += ",tb1.J301912 as tb1_J301912"
        sqlstr += ",tb1.J301913 as tb1_J301913"
        sqlstr += ",tb1.J301914 as tb1_J301914"
        sqlstr += ",tb1.J301915 as tb1_J301915"
        ' DIV decides which position column of JISYFINP3 is written. The J00xx columns listed
        ' after it are the values that get copied. Source column J00ab always lands in the tb1
        ' group J30ab.
        sqlstr += ",tb2.DIV as tb2_DIV"
        sqlstr += ",tb2.J0010 as tb2_J0010"
        sqlstr += ",tb2.J0011 as tb2_J0011"
        sqlstr += ",tb2.J0012 as tb2_J0012"
        sqlstr += ",tb2.J0013 as tb2_J0013"
        sqlstr += ",tb2.J0014 as tb2_J0014"
        sqlstr += ",tb2.J0015 as tb2_J0015"
        sqlstr += ",tb2.J0017 as tb2_J0017"
        sqlstr += ",tb2.J0018 as tb2_J0018"
        sqlstr += ",tb2.J0019 as tb2_J0019"
        ' The inner join returns only JISYFINP3 rows that have a JISY08F41C row with the same
        ' NENDO, TCD and HCD. Rows without such a partner are never selected, so they are never
        ' updated.
        sqlstr += " from JISYFINP3 as tb1"
        sqlstr += " inner join JISY08F41C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive and never matches a NULL DIV, so each returned row carries one of
        ' the nine values the loop handles. If this range is widened, rows outside 19 to 27 would
        ' produce an UPDATE that only reassigns NENDO.
        sqlstr += " where tb2.DIV between 19 and 27"
        ' The year is quoted as a string literal. The TCD value is appended bare through ToString,
        ' so it must render as a numeric literal for the statement to parse.
        sqlstr += " and tb1.NENDO = " & QuoteSqlLiteral(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Ordering by DIV makes the updates run position by position. Among rows with the same
        ' DIV, the execution order is not fixed by this clause.
        sqlstr += " order by tb2.DIV;"

        ' The Try covers the SELECT, the row loop and every UPDATE. Any failure from these steps
        ' ends up in the single Catch below.
        Try
            'データリーダー取得
            paReader = db.ExecuteSql2(sqlstr, -1)

            ' With no matching rows, nothing is updated and the method still reports success.
            If paReader.HasRows Then

                ' Each Read advances to one joined row, and that row yields exactly one UPDATE
                ' statement. The reader stays open while db.ExecuteSql runs each update.
                While paReader.Read

                    ' The statement is rebuilt from scratch for each row, so assignments from an
                    ' earlier DIV never carry into the next statement.
                    Dim upstr As String = "UPDATE JISYFINP3 SET "

                    ' Assigning NENDO its own value gives the SET list a first entry, so every
                    ' following assignment can begin with a comma. The value comes from the same
                    ' row that the WHERE clause later matches, so the year itself is left as it
                    ' was.
                    upstr += " NENDO =  " & QuoteSqlLiteral(paReader("tb1_NENDO"))    '年度

                    '------------------------------------------------------------
                    '2018/12/10 追加 -------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' This first group copies J0010 through QuoteSqlLiteral. A DBNull here
                        ' therefore becomes an empty string literal '' rather than SQL NULL.
                        ' Because this group sits before nullPos, the NULL substitution further
                        ' down never reaches it.
                        upstr += ",J301001 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        ' For an integral DIV in 19 to 27, exactly one branch per group fires. The
                        ' position is DIV minus 18 written with two digits, so DIV 20 writes
                        ' position 02.
                        upstr += ",J301002 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        ' DIV 21 gives position 03, so J0010 lands in J301003.
                        upstr += ",J301003 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        ' DIV 22 gives position 04, so J0010 lands in J301004.
                        upstr += ",J301004 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        ' DIV 23 gives position 05, so J0010 lands in J301005.
                        upstr += ",J301005 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        ' DIV 24 gives position 06, so J0010 lands in J301006.
                        upstr += ",J301006 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '教諭１
                    If paReader("tb2_DIV") = 25 Then
                        ' DIV 25 gives position 07, so J0010 lands in J301007.
                        upstr += ",J301007 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '教諭２
                    If paReader("tb2_DIV") = 26 Then
                        ' DIV 26 gives position 08, so J0010 lands in J301008.
                        upstr += ",J301008 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    '教諭３
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 is the top of the filtered range and gives the last position
                        ' written, 09.
                        upstr += ",J301009 =  " & QuoteSqlLiteral(paReader("tb2_J0010"))
                    End If
                    ' Marks where the quoted text ends and the bare numeric assignments begin.
                    ' Later, only the text after this point gets a trailing comma, and each "=  ,"
                    ' in it becomes "=  NULL,". For example, with DIV 20, a DBNull J0011 and a
                    ' J0012 of 5000, the tail ",J301102 =  ,J301202 =  5000" becomes ",J301102 =
                    ' NULL,J301202 =  5000". The comma added for the substitution is then trimmed
                    ' off. Splitting here keeps quoted J0010 text that happens to contain "=  ,"
                    ' from being altered. The match depends on the exact two spaces after each
                    ' "=".
                    Dim nullPos As Integer = upstr.Length
                    '------------------------------------------------------------
                    '2018/12/10 追加 -------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' From this block on, values are appended with ToString and no quotes.
                        ' Each one must therefore render as a valid SQL numeric literal. A DBNull
                        ' renders as an empty string, which leaves the assignment without a value;
                        ' it is given NULL before the WHERE clause is added.
                        upstr += ",J301101 =  " & paReader("tb2_J0011").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        ' J0011 goes to group J3011. DIV 20 writes J301102. Like every bare value
                        ' from here on, it is appended unquoted after nullPos.
                        upstr += ",J301102 =  " & paReader("tb2_J0011").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        ' DIV 21 writes J0011 into J301103.
                        upstr += ",J301103 =  " & paReader("tb2_J0011").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        ' DIV 22 writes J0011 into J301104.
                        upstr += ",J301104 =  " & paReader("tb2_J0011").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        ' DIV 23 writes J0011 into J301105.
                        upstr += ",J301105 =  " & paReader("tb2_J0011").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        ' DIV 24 writes J0011 into J301106.
                        upstr += ",J301106 =  " & paReader("tb2_J0011").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        ' DIV 25 writes J0011 into J301107.
                        upstr += ",J301107 =  " & paReader("tb2_J0011").ToString
                    End If
                    '教諭2
                    If paReader("tb2_DIV") = 26 Then
                        ' DIV 26 writes J0011 into J301108.
                        upstr += ",J301108 =  " & paReader("tb2_J0011").ToString
                    End If
                    '教諭3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0011 into J301109, which ends this group.
                        upstr += ",J301109 =  " & paReader("tb2_J0011").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0012 goes to group J3012. DIV 19 writes J301201, and the following
                        ' branches step the position up with DIV.
                        upstr += ",J301201 =  " & paReader("tb2_J0012").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301202 =  " & paReader("tb2_J0012").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301203 =  " & paReader("tb2_J0012").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301204 =  " & paReader("tb2_J0012").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301205 =  " & paReader("tb2_J0012").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301206 =  " & paReader("tb2_J0012").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        ' DIV 25 writes J0012 into J301207.
                        upstr += ",J301207 =  " & paReader("tb2_J0012").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301208 =  " & paReader("tb2_J0012").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0012 into J301209, which ends this group.
                        upstr += ",J301209 =  " & paReader("tb2_J0012").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0013 goes to group J3013. For example, DIV 23 gives position 05 and
                        ' writes J301305.
                        upstr += ",J301301 =  " & paReader("tb2_J0013").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301302 =  " & paReader("tb2_J0013").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301303 =  " & paReader("tb2_J0013").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301304 =  " & paReader("tb2_J0013").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301305 =  " & paReader("tb2_J0013").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301306 =  " & paReader("tb2_J0013").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301307 =  " & paReader("tb2_J0013").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301308 =  " & paReader("tb2_J0013").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0013 into J301309.
                        upstr += ",J301309 =  " & paReader("tb2_J0013").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0014 goes to group J3014. DIV 19 writes J301401, and DIV 27 writes
                        ' J301409.
                        upstr += ",J301401 =  " & paReader("tb2_J0014").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301402 =  " & paReader("tb2_J0014").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301403 =  " & paReader("tb2_J0014").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301404 =  " & paReader("tb2_J0014").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301405 =  " & paReader("tb2_J0014").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301406 =  " & paReader("tb2_J0014").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301407 =  " & paReader("tb2_J0014").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301408 =  " & paReader("tb2_J0014").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0014 into J301409, which ends this group.
                        upstr += ",J301409 =  " & paReader("tb2_J0014").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0015 goes to group J3015, using the same DIV-to-position rule as the
                        ' groups above.
                        upstr += ",J301501 =  " & paReader("tb2_J0015").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301502 =  " & paReader("tb2_J0015").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301503 =  " & paReader("tb2_J0015").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301504 =  " & paReader("tb2_J0015").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301505 =  " & paReader("tb2_J0015").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301506 =  " & paReader("tb2_J0015").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301507 =  " & paReader("tb2_J0015").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301508 =  " & paReader("tb2_J0015").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0015 into J301509.
                        upstr += ",J301509 =  " & paReader("tb2_J0015").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0017 goes to group J3017. With DIV 22 the value lands in J301704.
                        upstr += ",J301701 =  " & paReader("tb2_J0017").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301702 =  " & paReader("tb2_J0017").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301703 =  " & paReader("tb2_J0017").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301704 =  " & paReader("tb2_J0017").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301705 =  " & paReader("tb2_J0017").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301706 =  " & paReader("tb2_J0017").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301707 =  " & paReader("tb2_J0017").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301708 =  " & paReader("tb2_J0017").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0017 into J301709.
                        upstr += ",J301709 =  " & paReader("tb2_J0017").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0018 goes to group J3018. With DIV 26 the value lands in J301808.
                        upstr += ",J301801 =  " & paReader("tb2_J0018").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301802 =  " & paReader("tb2_J0018").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301803 =  " & paReader("tb2_J0018").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301804 =  " & paReader("tb2_J0018").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301805 =  " & paReader("tb2_J0018").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301806 =  " & paReader("tb2_J0018").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301807 =  " & paReader("tb2_J0018").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301808 =  " & paReader("tb2_J0018").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' DIV 27 writes J0018 into J301809.
                        upstr += ",J301809 =  " & paReader("tb2_J0018").ToString
                    End If
                    '------------------------------------------------------------
                    '------------------------------------------------------------
                    '校長
                    If paReader("tb2_DIV") = 19 Then
                        ' J0019 goes to group J3019, the last group appended before the NULL
                        ' substitution and the WHERE clause.
                        upstr += ",J301901 =  " & paReader("tb2_J0019").ToString
                    End If
                    '教頭
                    If paReader("tb2_DIV") = 20 Then
                        upstr += ",J301902 =  " & paReader("tb2_J0019").ToString
                    End If
                    '主幹教諭１
                    If paReader("tb2_DIV") = 21 Then
                        upstr += ",J301903 =  " & paReader("tb2_J0019").ToString
                    End If
                    '主幹教諭２
                    If paReader("tb2_DIV") = 22 Then
                        upstr += ",J301904 =  " & paReader("tb2_J0019").ToString
                    End If
                    '指導教諭１
                    If paReader("tb2_DIV") = 23 Then
                        upstr += ",J301905 =  " & paReader("tb2_J0019").ToString
                    End If
                    '指導教諭２
                    If paReader("tb2_DIV") = 24 Then
                        upstr += ",J301906 =  " & paReader("tb2_J0019").ToString
                    End If
                    '教論1
                    If paReader("tb2_DIV") = 25 Then
                        upstr += ",J301907 =  " & paReader("tb2_J0019").ToString
                    End If
                    '教論2
                    If paReader("tb2_DIV") = 26 Then
                        upstr += ",J301908 =  " & paReader("tb2_J0019").ToString
                    End If
                    '教論3
                    If paReader("tb2_DIV") = 27 Then
                        ' After this group, a row has contributed the NENDO assignment plus one
                        ' column in each of the nine groups, all at the same position.
                        upstr += ",J301909 =  " & paReader("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    upstr = upstr.Substring(0, nullPos) & (upstr.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '------------------------------------------------------------
                    upstr += " where NENDO = " & QuoteSqlLiteral(paReader("tb1_NENDO")) &         '年度
                        " and TCD = " & paReader("tb1_TCD") &       '都道府県番号
                        " and HCD = " & paReader("tb1_HCD") & ";"         '法人コード
                    ' The UPDATE hits every JISYFINP3 row whose NENDO, TCD and HCD equal those of
                    ' the source row. Rows with different DIVs for the same key write different
                    ' positions, so they accumulate in one row. Two source rows with the same key
                    ' and DIV write the same columns, and the one executed last wins.
                    db.ExecuteSql(upstr, -1)

                End While

            End If

            ' Reached only when every row was read and every UPDATE ran without throwing,
            ' including the case of zero rows.
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception so its stack trace and type survive.
            Throw New Exception("J07043FS7 " + ex.Message, ex)

        Finally
            ' The Finally block runs on success and on failure. The Nothing check covers an
            ' ExecuteSql2 call that threw before returning a reader.
            If paReader IsNot Nothing Then
                paReader.Dispose()
            End If

        End Try

        ' Because the Catch always rethrows, this line only ever returns True.
        Return ret

    End Function

    ''' <summary>
    ''' Turns any value into a single-quoted SQL string literal by doubling each embedded single
    ''' quote. Convert.ToString gives an empty string for Nothing and for DBNull, so both become ''.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(ByVal value As Object) As String
        ' For example, ab'c becomes 'ab''c', and a number such as 5 becomes '5'.
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function


End Class
