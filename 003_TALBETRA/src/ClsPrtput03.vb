' Copies values from JISY09F21 into JISYFINP3 for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08021FS7 joins the two tables on NENDO, TCD and HCD and keeps only JISY09F21
' rows whose DIV is 31 to 39. Each joined row becomes one UPDATE of the matching JISYFINP3 row.
' DIV picks the column suffix (31 → 01, 39 → 09), and J0010 to J0015 and J0017 to J0019 go into
' the J3010xx to J3015xx and J3017xx to J3019xx columns of that suffix. The query runs through
' db.ExecuteSql2, which returns a reader, and each UPDATE runs through db.ExecuteSql while that
' reader is still open.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "データ加工"

    ''' <summary>
    ''' データ加工　J08021FS7	特別会計_基金状況編_元年度以前期間.基金別明細書_基金増減状況_実績額、計画額を二行目にコピー保存
    ''' </summary>
    Public Function J08021FS7() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim tb As OdbcDataReader = Nothing
        ' Result flag; it is set to True only after every joined row has been written.
        Dim fg As Boolean = False
        ' Holds the SELECT text as it is built up piece by piece.
        Dim st As String = ""

        '○基金状況編 模様替え　（特別会計）　★データ加工処理★
        '　＠特別会計_基金状況編_入力_基金状況_基金.基金別明細書_基金増減状況_実績額、計画額を二行目にコピー保存
        '　　目的　：2行目への数値一括コピーは出来ないため、DIV２～９まですべてコピー処理する。
        '	クエリ元：（WK）_特別会計_基金状況編__入力_基金状況_基金.基金別明細書_基金増減状況_実績額、計画額を二行目にコピー保
        '	　SQL（PgUp02A02A）
        '	　スプレッド（基本なし）
        '	　一覧（PgUp02A）
        '	　画面Web（PgUp02A02A）
        st = "select "

        ' Each tb1 column is aliased with a tb1_ prefix, and the loop reads values back by these
        ' aliases (tb1_NENDO, tb1_TCD, tb1_HCD). The J301xxx columns come in groups with suffixes
        ' 01 to 15.
        st &= " tb1.NENDO as tb1_NENDO"
        st &= ",tb1.TCD as tb1_TCD"
        st &= ",tb1.HCD as tb1_HCD"
        st &= ",tb1.J301001 as tb1_J301001"
        st &= ",tb1.J301002 as tb1_J301002"
        st &= ",tb1.J301003 as tb1_J301003"
        st &= ",tb1.J301004 as tb1_J301004"
        st &= ",tb1.J301005 as tb1_J301005"
        st &= ",tb1.J301006 as tb1_J301006"
        st &= ",tb1.J301007 as tb1_J301007"
        st &= ",tb1.J301008 as tb1_J301008"
        st &= ",tb1.J301009 as tb1_J301009"
        st &= ",tb1.J301010 as tb1_J301010"
        st &= ",tb1.J301011 as tb1_J301011"
        st &= ",tb1.J301012 as tb1_J301012"
        st &= ",tb1.J301013 as tb1_J301013"
        st &= ",tb1.J301014 as tb1_J301014"
        st &= ",tb1.J301015 as tb1_J301015"
        st &= ",tb1.J301101 as tb1_J301101"
        st &= ",tb1.J301102 as tb1_J301102"
        st &= ",tb1.J301103 as tb1_J301103"
        st &= ",tb1.J301104 as tb1_J301104"
        st &= ",tb1.J301105 as tb1_J301105"
        st &= ",tb1.J301106 as tb1_J301106"
        st &= ",tb1.J301107 as tb1_J301107"
        st &= ",tb1.J301108 as tb1_J301108"
        st &= ",tb1.J301109 as tb1_J301109"
        st &= ",tb1.J301110 as tb1_J301110"
        st &= ",tb1.J301111 as tb1_J301111"
        st &= ",tb1.J301112 as tb1_J301112"
        st &= ",tb1.J301113 as tb1_J301113"
        st &= ",tb1.J301114 as tb1_J301114"
        st &= ",tb1.J301115 as tb1_J301115"
        st &= ",tb1.J301201 as tb1_J301201"
        st &= ",tb1.J301202 as tb1_J301202"
        st &= ",tb1.J301203 as tb1_J301203"
        st &= ",tb1.J301204 as tb1_J301204"
        st &= ",tb1.J301205 as tb1_J301205"
        st &= ",tb1.J301206 as tb1_J301206"
        st &= ",tb1.J301207 as tb1_J301207"
        st &= ",tb1.J301208 as tb1_J301208"
        st &= ",tb1.J301209 as tb1_J301209"
        st &= ",tb1.J301210 as tb1_J301210"
        st &= ",tb1.J301211 as tb1_J301211"
        st &= ",tb1.J301212 as tb1_J301212"
        st &= ",tb1.J301213 as tb1_J301213"
        st &= ",tb1.J301214 as tb1_J301214"
        st &= ",tb1.J301215 as tb1_J301215"
        st &= ",tb1.J301301 as tb1_J301301"
        st &= ",tb1.J301302 as tb1_J301302"
        st &= ",tb1.J301303 as tb1_J301303"
        st &= ",tb1.J301304 as tb1_J301304"
        st &= ",tb1.J301305 as tb1_J301305"
        st &= ",tb1.J301306 as tb1_J301306"
        st &= ",tb1.J301307 as tb1_J301307"
        st &= ",tb1.J301308 as tb1_J301308"
        st &= ",tb1.J301309 as tb1_J301309"
        st &= ",tb1.J301310 as tb1_J301310"
        st &= ",tb1.J301311 as tb1_J301311"
        st &= ",tb1.J301312 as tb1_J301312"
        st &= ",tb1.J301313 as tb1_J301313"
        st &= ",tb1.J301314 as tb1_J301314"
        st &= ",tb1.J301315 as tb1_J301315"
        st &= ",tb1.J301401 as tb1_J301401"
        st &= ",tb1.J301402 as tb1_J301402"
        st &= ",tb1.J301403 as tb1_J301403"
        st &= ",tb1.J301404 as tb1_J301404"
        st &= ",tb1.J301405 as tb1_J301405"
        st &= ",tb1.J301406 as tb1_J301406"
        st &= ",tb1.J301407 as tb1_J301407"
        st &= ",tb1.J301408 as tb1_J301408"
        st &= ",tb1.J301409 as tb1_J301409"
        st &= ",tb1.J301410 as tb1_J301410"
        st &= ",tb1.J301411 as tb1_J301411"
        st &= ",tb1.J301412 as tb1_J301412"
        st &= ",tb1.J301413 as tb1_J301413"
        st &= ",tb1.J301414 as tb1_J301414"
        st &= ",tb1.J301415 as tb1_J301415"
        st &= ",tb1.J301501 as tb1_J301501"
        st &= ",tb1.J301502 as tb1_J301502"
        st &= ",tb1.J301503 as tb1_J301503"
        st &= ",tb1.J301504 as tb1_J301504"
        st &= ",tb1.J301505 as tb1_J301505"
        st &= ",tb1.J301506 as tb1_J301506"
        st &= ",tb1.J301507 as tb1_J301507"
        st &= ",tb1.J301508 as tb1_J301508"
        st &= ",tb1.J301509 as tb1_J301509"
        st &= ",tb1.J301510 as tb1_J301510"
        st &= ",tb1.J301511 as tb1_J301511"
        st &= ",tb1.J301512 as tb1_J301512"
        st &= ",tb1.J301513 as tb1_J301513"
        st &= ",tb1.J301514 as tb1_J301514"
        st &= ",tb1.J301515 as tb1_J301515"
        st &= ",tb1.J301701 as tb1_J301701"
        st &= ",tb1.J301702 as tb1_J301702"
        st &= ",tb1.J301703 as tb1_J301703"
        st &= ",tb1.J301704 as tb1_J301704"
        st &= ",tb1.J301705 as tb1_J301705"
        st &= ",tb1.J301706 as tb1_J301706"
        st &= ",tb1.J301707 as tb1_J301707"
        st &= ",tb1.J301708 as tb1_J301708"
        st &= ",tb1.J301709 as tb1_J301709"
        st &= ",tb1.J301710 as tb1_J301710"
        st &= ",tb1.J301711 as tb1_J301711"
        st &= ",tb1.J301712 as tb1_J301712"
        st &= ",tb1.J301713 as tb1_J301713"
        st &= ",tb1.J301714 as tb1_J301714"
        st &= ",tb1.J301715 as tb1_J301715"
        st &= ",tb1.J301801 as tb1_J301801"
        st &= ",tb1.J301802 as tb1_J301802"
        st &= ",tb1.J301803 as tb1_J301803"
        st &= ",tb1.J301804 as tb1_J301804"
        st &= ",tb1.J301805 as tb1_J301805"
        st &= ",tb1.J301806 as tb1_J301806"
        st &= ",tb1.J301807 as tb1_J301807"
        st &= ",tb1.J301808 as tb1_J301808"
        st &= ",tb1.J301809 as tb1_J301809"
        st &= ",tb1.J301810 as tb1_J301810"
        st &= ",tb1.J301811 as tb1_J301811"
        st &= ",tb1.J301812 as tb1_J301812"
        st &= ",tb1.J301813 as tb1_J301813"
        st &= ",tb1.J301814 as tb1_J301814"
        st &= ",tb1.J301815 as tb1_J301815"
        st &= ",tb1.J301901 as tb1_J301901"
        st &= ",tb1.J301902 as tb1_J301902"
        st &= ",tb1.J301903 as tb1_J301903"
        st &= ",tb1.J301904 as tb1_J301904"
        st &= ",tb1.J301905 as tb1_J301905"
        st &= ",tb1.J301906 as tb1_J301906"
        st &= ",tb1.J301907 as tb1_J301907"
        st &= ",tb1.J301908 as tb1_J301908"
        st &= ",tb1.J301909 as tb1_J301909"
        st &= ",tb1.J301910 as tb1_J301910"
        st &= ",tb1.J301911 as tb1_J301911"
        st &= ",tb1.J301912 as tb1_J301912"
        st &= ",tb1.J301913 as tb1_J301913"
        st &= ",tb1.J301914 as tb1_J301914"
        st &= ",tb1.J301915 as tb1_J301915"

        ' DIV chooses which column suffix a row writes to, and J0010 to J0019 (there is no J0016)
        ' are the values that get copied. The tb2_ prefix keeps these names apart from the tb1
        ' aliases.
        st &= ",tb2.DIV as tb2_DIV"
        st &= ",tb2.J0010 as tb2_J0010"
        st &= ",tb2.J0011 as tb2_J0011"
        st &= ",tb2.J0012 as tb2_J0012"
        st &= ",tb2.J0013 as tb2_J0013"
        st &= ",tb2.J0014 as tb2_J0014"
        st &= ",tb2.J0015 as tb2_J0015"
        st &= ",tb2.J0017 as tb2_J0017"
        st &= ",tb2.J0018 as tb2_J0018"
        st &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is the table that receives the copies. JISY09F21, joined below, is where the
        ' values come from.
        st &= " from JISYFINP3 as tb1"
        ' With an inner join, a JISYFINP3 row that has no JISY09F21 row with DIV 31 to 39 is never
        ' updated. A key that has several such DIV rows shows up once per DIV, so one JISYFINP3
        ' row can get up to nine UPDATEs, each writing a different column suffix.
        st &= " inner join JISY09F21 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range guarantees that exactly one of the nine DIV tests in each group below
        ' matches. A DIV of 40 or above would find no target column.
        st &= " where tb2.DIV between 31 and 39"
        ' NENDO is compared as quoted text, with any single quote doubled. TCD is added without
        ' quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a number.
        st &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are updated in ascending DIV order. If two rows for the same key share a DIV, they
        ' write the same columns and the later row's values are the ones left.
        st &= " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop and is closed only in Finally.
            tb = db.ExecuteSql2(st, -1)
            ' With no matching rows the loop is skipped, but the method still reaches the success
            ' flag and returns True.
            If tb.HasRows Then
                While tb.Read
                    ' One UPDATE statement is built for each joined row, and it covers only the
                    ' columns of that row's DIV suffix.
                    Dim sql As String = "UPDATE JISYFINP3 SET "
                    ' SET begins by assigning NENDO its own value, so every later assignment can
                    ' start with a comma. The value does not change, because the WHERE clause
                    ' matches the same NENDO.
                    sql += " NENDO =  " & "'" & Replace(tb("tb1_NENDO").ToString, "'", "''") & "'"
                    ' This is the only quoted value. For DIV 33, for example, J0010 goes into
                    ' J301003 as text. A DBNull J0010 becomes '' rather than NULL, because this
                    ' part sits before nullPos and the NULL rewrite never reaches it.
                    If tb("tb2_DIV") = 31 Then sql += ",J301001 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 32 Then sql += ",J301002 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 33 Then sql += ",J301003 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 34 Then sql += ",J301004 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 35 Then sql += ",J301005 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 36 Then sql += ",J301006 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 37 Then sql += ",J301007 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 38 Then sql += ",J301008 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    If tb("tb2_DIV") = 39 Then sql += ",J301009 =  " & "'" & Replace(tb("tb2_J0010").ToString, "'", "''") & "'"
                    ' nullPos marks where the unquoted numeric assignments begin, so that the NULL
                    ' rewrite only scans that part. For example, if the tail is ",J301101 =
                    ' ,J301201 =  5", a comma is appended, "=  ," becomes "=  NULL,", and the
                    ' trailing comma is trimmed, giving ",J301101 =  NULL,J301201 =  5". The extra
                    ' comma lets the last assignment match the pattern too.
                    Dim nullPos As Integer = sql.Length
                    ' The J0011 to J0019 values go in unquoted, so they must be numbers.
                    ' A DBNull gives an empty string and leaves nothing after the equals sign;
                    ' that assignment is given NULL before the WHERE clause is added.
                    If tb("tb2_DIV") = 31 Then sql += ",J301101 =  " & tb("tb2_J0011").ToString
                    ' Each group of nine lines repeats the same DIV-to-suffix mapping, 31 to 39
                    ' onto 01 to 09, for one source column.
                    If tb("tb2_DIV") = 32 Then sql += ",J301102 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301103 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301104 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301105 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301106 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301107 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301108 =  " & tb("tb2_J0011").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301109 =  " & tb("tb2_J0011").ToString
                    ' J0012 goes into J30120x. A DIV 35 row, for example, sets J301205.
                    If tb("tb2_DIV") = 31 Then sql += ",J301201 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301202 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301203 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301204 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301205 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301206 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301207 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301208 =  " & tb("tb2_J0012").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301209 =  " & tb("tb2_J0012").ToString
                    ' J0013 goes into J30130x with the same suffix rule.
                    If tb("tb2_DIV") = 31 Then sql += ",J301301 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301302 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301303 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301304 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301305 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301306 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301307 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301308 =  " & tb("tb2_J0013").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301309 =  " & tb("tb2_J0013").ToString
                    ' J0014 goes into J30140x.
                    If tb("tb2_DIV") = 31 Then sql += ",J301401 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301402 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301403 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301404 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301405 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301406 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301407 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301408 =  " & tb("tb2_J0014").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301409 =  " & tb("tb2_J0014").ToString
                    ' J0015 goes into J30150x. After this group the numbering jumps to 17, because
                    ' no J0016 source column is selected.
                    If tb("tb2_DIV") = 31 Then sql += ",J301501 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301502 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301503 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301504 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301505 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301506 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301507 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301508 =  " & tb("tb2_J0015").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301509 =  " & tb("tb2_J0015").ToString
                    ' J0017 goes into J30170x. The group number of the source column matches the
                    ' group number of the target.
                    If tb("tb2_DIV") = 31 Then sql += ",J301701 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301702 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301703 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301704 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301705 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301706 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301707 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301708 =  " & tb("tb2_J0017").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301709 =  " & tb("tb2_J0017").ToString
                    ' J0018 goes into J30180x.
                    If tb("tb2_DIV") = 31 Then sql += ",J301801 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301802 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301803 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301804 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301805 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301806 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301807 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301808 =  " & tb("tb2_J0018").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301809 =  " & tb("tb2_J0018").ToString
                    ' J0019 goes into J30190x. This is the last group, so this value is the one
                    ' the appended comma lets the NULL rewrite catch when it is empty.
                    If tb("tb2_DIV") = 31 Then sql += ",J301901 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 32 Then sql += ",J301902 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 33 Then sql += ",J301903 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 34 Then sql += ",J301904 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 35 Then sql += ",J301905 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 36 Then sql += ",J301906 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 37 Then sql += ",J301907 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 38 Then sql += ",J301908 =  " & tb("tb2_J0019").ToString
                    If tb("tb2_DIV") = 39 Then sql += ",J301909 =  " & tb("tb2_J0019").ToString
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql = sql.Substring(0, nullPos) & (sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause picks out the exact JISYFINP3 row this joined row came
                    ' from. TCD and HCD are added without quotes, so they must be numeric, while
                    ' NENDO is quoted and its single quotes are doubled, as in the SELECT.
                    sql += " where NENDO = " & "'" & Replace(tb("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & tb("tb1_TCD") & " and HCD = " & tb("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built, so rows handled before any failure
                    ' have already been written when the exception leaves this method.
                    db.ExecuteSql(sql, -1)
                End While
            End If
            ' This line is reached only when the query and every UPDATE finished without throwing.
            fg = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name in front of the message, and the
            ' original error is kept as the inner exception. Because of this the method never
            ' returns False: it either returns True or throws.
            Throw New Exception("J08021FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop succeeds or fails. The null check covers the
            ' case where ExecuteSql2 threw before returning a reader.
            If tb IsNot Nothing Then tb.Dispose()
        End Try

        ' Whenever this line is reached, fg is True.
        Return fg
    End Function
#End Region

End Class
