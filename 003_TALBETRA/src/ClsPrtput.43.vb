' Copies values from JISY08F21C into the month columns of JISYFINP3 for the year in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07022FS7 joins the two tables on NENDO, TCD and HCD, keeps only source
' rows whose DIV is 19 to 27, and reads them in DIV order through the shared db object. For each
' joined row it builds one UPDATE in which DIV picks the month (DIV minus 18, so 19 is month 01
' and 27 is month 09). Each source column J00gg goes into the target group J30gg for that month.
' Empty unquoted values are rewritten to NULL before the statement runs, and the method either
' returns True or throws a wrapped exception.
Imports System.Data.Odbc
Imports System.Net.Mime.MediaTypeNames
Imports System.Data.SqlTypes

Partial Public Class ClsPrtput

    '帳票出力用
    Public Function J07022FS7() As Boolean
        ' Declared before the Try and set to Nothing so the Finally block can tell whether a
        ' reader was actually opened before disposing it.
        Dim odrTBL As OdbcDataReader = Nothing
        ' Stays False until every row has been processed; any failure is rethrown by the Catch, so
        ' callers see either True or an exception, never a False return.
        Dim ret As Boolean = False
        ' Holds only the SELECT text; each UPDATE is built in its own variable inside the loop.
        Dim strSQL As String

        ' Every selected column gets an alias prefixed with its table alias (tb1_ or tb2_),
        ' because both tables carry NENDO, TCD and HCD and the reader below looks values up by
        ' these alias names.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"                        '年度
        ' TCD is compared unquoted in both the SELECT and every UPDATE, so it is handled as a
        ' numeric value, while NENDO is always wrapped in quotes.
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"                           '団体コード

        ' HCD together with NENDO and TCD forms both the join key and the WHERE key of each
        ' UPDATE, so values read for a household are written back to the JISYFINP3 rows of that
        ' same household.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"                           '世帯コード
        ' Each group of fifteen columns is named J30 plus two group digits plus two item digits:
        ' items 01–12 are months, 13 the total, 14 the unit price and 15 the amount; for example
        ' J301205 is group 12, item 05, month 5.
        strSQL = strSQL & ",tb1.J301001 as tb1_J301001"                         '専一水量１月
        strSQL = strSQL & ",tb1.J301002 as tb1_J301002"                         '専一水量２月
        strSQL = strSQL & ",tb1.J301003 as tb1_J301003"                         '専一水量３月
        strSQL = strSQL & ",tb1.J301004 as tb1_J301004"                         '専一水量４月
        strSQL = strSQL & ",tb1.J301005 as tb1_J301005"                         '専一水量５月
        strSQL = strSQL & ",tb1.J301006 as tb1_J301006"                         '専一水量６月
        strSQL = strSQL & ",tb1.J301007 as tb1_J301007"                         '専一水量７月
        strSQL = strSQL & ",tb1.J301008 as tb1_J301008"                         '専一水量８月
        strSQL = strSQL & ",tb1.J301009 as tb1_J301009"                         '専一水量９月
        strSQL = strSQL & ",tb1.J301010 as tb1_J301010"                         '専一水量１０月
        strSQL = strSQL & ",tb1.J301011 as tb1_J301011"                         '専一水量１１月
        strSQL = strSQL & ",tb1.J301012 as tb1_J301012"                         '専一水量１２月
        strSQL = strSQL & ",tb1.J301013 as tb1_J301013"                         '専一水量計
        strSQL = strSQL & ",tb1.J301014 as tb1_J301014"                         '専一単価
        strSQL = strSQL & ",tb1.J301015 as tb1_J301015"                         '専一金額

        ' Group digits 11; the update fills its month columns from tb2.J0011, the source column
        ' with the same two digits.
        strSQL = strSQL & ",tb1.J301101 as tb1_J301101"                         '専二水量１月
        strSQL = strSQL & ",tb1.J301102 as tb1_J301102"                         '専二水量２月
        strSQL = strSQL & ",tb1.J301103 as tb1_J301103"                         '専二水量３月
        strSQL = strSQL & ",tb1.J301104 as tb1_J301104"                         '専二水量４月
        strSQL = strSQL & ",tb1.J301105 as tb1_J301105"                         '専二水量５月
        strSQL = strSQL & ",tb1.J301106 as tb1_J301106"                         '専二水量６月
        strSQL = strSQL & ",tb1.J301107 as tb1_J301107"                         '専二水量７月
        strSQL = strSQL & ",tb1.J301108 as tb1_J301108"                         '専二水量８月
        strSQL = strSQL & ",tb1.J301109 as tb1_J301109"                         '専二水量９月
        strSQL = strSQL & ",tb1.J301110 as tb1_J301110"                         '専二水量１０月
        strSQL = strSQL & ",tb1.J301111 as tb1_J301111"                         '専二水量１１月
        strSQL = strSQL & ",tb1.J301112 as tb1_J301112"                         '専二水量１２月
        strSQL = strSQL & ",tb1.J301113 as tb1_J301113"                         '専二水量計
        strSQL = strSQL & ",tb1.J301114 as tb1_J301114"                         '専二単価
        strSQL = strSQL & ",tb1.J301115 as tb1_J301115"                         '専二金額

        strSQL = strSQL & ",tb1.J301201 as tb1_J301201"                         '専三水量１月
        strSQL = strSQL & ",tb1.J301202 as tb1_J301202"                         '専三水量２月
        strSQL = strSQL & ",tb1.J301203 as tb1_J301203"                         '専三水量３月
        strSQL = strSQL & ",tb1.J301204 as tb1_J301204"                         '専三水量４月
        strSQL = strSQL & ",tb1.J301205 as tb1_J301205"                         '専三水量５月
        strSQL = strSQL & ",tb1.J301206 as tb1_J301206"                         '専三水量６月
        strSQL = strSQL & ",tb1.J301207 as tb1_J301207"                         '専三水量７月
        strSQL = strSQL & ",tb1.J301208 as tb1_J301208"                         '専三水量８月
        strSQL = strSQL & ",tb1.J301209 as tb1_J301209"                         '専三水量９月
        strSQL = strSQL & ",tb1.J301210 as tb1_J301210"                         '専三水量１０月
        strSQL = strSQL & ",tb1.J301211 as tb1_J301211"                         '専三水量１１月
        strSQL = strSQL & ",tb1.J301212 as tb1_J301212"                         '専三水量１２月
        strSQL = strSQL & ",tb1.J301213 as tb1_J301213"                         '専三水量計
        strSQL = strSQL & ",tb1.J301214 as tb1_J301214"                         '専三単価
        strSQL = strSQL & ",tb1.J301215 as tb1_J301215"                         '専三金額

        strSQL = strSQL & ",tb1.J301301 as tb1_J301301"                         '専四水量１月
        strSQL = strSQL & ",tb1.J301302 as tb1_J301302"                         '専四水量２月
        strSQL = strSQL & ",tb1.J301303 as tb1_J301303"                         '専四水量３月
        strSQL = strSQL & ",tb1.J301304 as tb1_J301304"                         '専四水量４月
        strSQL = strSQL & ",tb1.J301305 as tb1_J301305"                         '専四水量５月
        strSQL = strSQL & ",tb1.J301306 as tb1_J301306"                         '専四水量６月
        strSQL = strSQL & ",tb1.J301307 as tb1_J301307"                         '専四水量７月
        strSQL = strSQL & ",tb1.J301308 as tb1_J301308"                         '専四水量８月
        strSQL = strSQL & ",tb1.J301309 as tb1_J301309"                         '専四水量９月
        strSQL = strSQL & ",tb1.J301310 as tb1_J301310"                         '専四水量１０月
        strSQL = strSQL & ",tb1.J301311 as tb1_J301311"                         '専四水量１１月
        strSQL = strSQL & ",tb1.J301312 as tb1_J301312"                         '専四水量１２月
        strSQL = strSQL & ",tb1.J301313 as tb1_J301313"                         '専四水量計
        strSQL = strSQL & ",tb1.J301314 as tb1_J301314"                         '専四単価
        strSQL = strSQL & ",tb1.J301315 as tb1_J301315"                         '専四金額

        strSQL = strSQL & ",tb1.J301401 as tb1_J301401"                         '専五水量１月
        strSQL = strSQL & ",tb1.J301402 as tb1_J301402"                         '専五水量２月
        strSQL = strSQL & ",tb1.J301403 as tb1_J301403"                         '専五水量３月
        strSQL = strSQL & ",tb1.J301404 as tb1_J301404"                         '専五水量４月
        strSQL = strSQL & ",tb1.J301405 as tb1_J301405"                         '専五水量５月
        strSQL = strSQL & ",tb1.J301406 as tb1_J301406"                         '専五水量６月
        strSQL = strSQL & ",tb1.J301407 as tb1_J301407"                         '専五水量７月
        strSQL = strSQL & ",tb1.J301408 as tb1_J301408"                         '専五水量８月
        strSQL = strSQL & ",tb1.J301409 as tb1_J301409"                         '専五水量９月
        strSQL = strSQL & ",tb1.J301410 as tb1_J301410"                         '専五水量１０月
        strSQL = strSQL & ",tb1.J301411 as tb1_J301411"                         '専五水量１１月
        strSQL = strSQL & ",tb1.J301412 as tb1_J301412"                         '専五水量１２月
        strSQL = strSQL & ",tb1.J301413 as tb1_J301413"                         '専五水量計
        strSQL = strSQL & ",tb1.J301414 as tb1_J301414"                         '専五単価
        strSQL = strSQL & ",tb1.J301415 as tb1_J301415"                         '専五金額

        strSQL = strSQL & ",tb1.J301501 as tb1_J301501"                         '専六水量１月
        strSQL = strSQL & ",tb1.J301502 as tb1_J301502"                         '専六水量２月
        strSQL = strSQL & ",tb1.J301503 as tb1_J301503"                         '専六水量３月
        strSQL = strSQL & ",tb1.J301504 as tb1_J301504"                         '専六水量４月
        strSQL = strSQL & ",tb1.J301505 as tb1_J301505"                         '専六水量５月
        strSQL = strSQL & ",tb1.J301506 as tb1_J301506"                         '専六水量６月
        strSQL = strSQL & ",tb1.J301507 as tb1_J301507"                         '専六水量７月
        strSQL = strSQL & ",tb1.J301508 as tb1_J301508"                         '専六水量８月
        strSQL = strSQL & ",tb1.J301509 as tb1_J301509"                         '専六水量９月
        strSQL = strSQL & ",tb1.J301510 as tb1_J301510"                         '専六水量１０月
        strSQL = strSQL & ",tb1.J301511 as tb1_J301511"                         '専六水量１１月
        strSQL = strSQL & ",tb1.J301512 as tb1_J301512"                         '専六水量１２月
        strSQL = strSQL & ",tb1.J301513 as tb1_J301513"                         '専六水量計
        strSQL = strSQL & ",tb1.J301514 as tb1_J301514"                         '専六単価
        strSQL = strSQL & ",tb1.J301515 as tb1_J301515"                         '専六金額

        ' Group digits go from 15 straight to 17 here; the source column feeding this group is
        ' likewise tb2.J0017, keeping the digit match used by every update block.
        strSQL = strSQL & ",tb1.J301701 as tb1_J301701"                         '中イ水量１月
        strSQL = strSQL & ",tb1.J301702 as tb1_J301702"                         '中イ水量２月
        strSQL = strSQL & ",tb1.J301703 as tb1_J301703"                         '中イ水量３月
        strSQL = strSQL & ",tb1.J301704 as tb1_J301704"                         '中イ水量４月
        strSQL = strSQL & ",tb1.J301705 as tb1_J301705"                         '中イ水量５月
        strSQL = strSQL & ",tb1.J301706 as tb1_J301706"                         '中イ水量６月
        strSQL = strSQL & ",tb1.J301707 as tb1_J301707"                         '中イ水量７月
        strSQL = strSQL & ",tb1.J301708 as tb1_J301708"                         '中イ水量８月
        strSQL = strSQL & ",tb1.J301709 as tb1_J301709"                         '中イ水量９月
        strSQL = strSQL & ",tb1.J301710 as tb1_J301710"                         '中イ水量１０月
        strSQL = strSQL & ",tb1.J301711 as tb1_J301711"                         '中イ水量１１月
        strSQL = strSQL & ",tb1.J301712 as tb1_J301712"                         '中イ水量１２月
        strSQL = strSQL & ",tb1.J301713 as tb1_J301713"                         '中イ水量計
        strSQL = strSQL & ",tb1.J301714 as tb1_J301714"                         '中イ単価
        strSQL = strSQL & ",tb1.J301715 as tb1_J301715"                         '中イ金額

        strSQL = strSQL & ",tb1.J301801 as tb1_J301801"                         '中ロ水量１月
        strSQL = strSQL & ",tb1.J301802 as tb1_J301802"                         '中ロ水量２月
        strSQL = strSQL & ",tb1.J301803 as tb1_J301803"                         '中ロ水量３月
        strSQL = strSQL & ",tb1.J301804 as tb1_J301804"                         '中ロ水量４月
        strSQL = strSQL & ",tb1.J301805 as tb1_J301805"                         '中ロ水量５月
        strSQL = strSQL & ",tb1.J301806 as tb1_J301806"                         '中ロ水量６月
        strSQL = strSQL & ",tb1.J301807 as tb1_J301807"                         '中ロ水量７月
        strSQL = strSQL & ",tb1.J301808 as tb1_J301808"                         '中ロ水量８月
        strSQL = strSQL & ",tb1.J301809 as tb1_J301809"                         '中ロ水量９月
        strSQL = strSQL & ",tb1.J301810 as tb1_J301810"                         '中ロ水量１０月
        strSQL = strSQL & ",tb1.J301811 as tb1_J301811"                         '中ロ水量１１月
        strSQL = strSQL & ",tb1.J301812 as tb1_J301812"                         '中ロ水量１２月
        strSQL = strSQL & ",tb1.J301813 as tb1_J301813"                         '中ロ水量計
        strSQL = strSQL & ",tb1.J301814 as tb1_J301814"                         '中ロ単価
        strSQL = strSQL & ",tb1.J301815 as tb1_J301815"                         '中ロ金額

        ' Group digits 19, filled from tb2.J0019 in the last update block.
        strSQL = strSQL & ",tb1.J301901 as tb1_J301901"                         '特定水量１月
        strSQL = strSQL & ",tb1.J301902 as tb1_J301902"                         '特定水量２月
        strSQL = strSQL & ",tb1.J301903 as tb1_J301903"                         '特定水量３月
        strSQL = strSQL & ",tb1.J301904 as tb1_J301904"                         '特定水量４月
        strSQL = strSQL & ",tb1.J301905 as tb1_J301905"                         '特定水量５月
        strSQL = strSQL & ",tb1.J301906 as tb1_J301906"                         '特定水量６月
        strSQL = strSQL & ",tb1.J301907 as tb1_J301907"                         '特定水量７月
        strSQL = strSQL & ",tb1.J301908 as tb1_J301908"                         '特定水量８月
        strSQL = strSQL & ",tb1.J301909 as tb1_J301909"                         '特定水量９月
        strSQL = strSQL & ",tb1.J301910 as tb1_J301910"                         '特定水量１０月
        strSQL = strSQL & ",tb1.J301911 as tb1_J301911"                         '特定水量１１月
        strSQL = strSQL & ",tb1.J301912 as tb1_J301912"                         '特定水量１２月
        strSQL = strSQL & ",tb1.J301913 as tb1_J301913"                         '特定水量計
        strSQL = strSQL & ",tb1.J301914 as tb1_J301914"                         '特定単価
        strSQL = strSQL & ",tb1.J301915 as tb1_J301915"                         '特定金額
        '雑入
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        ' There is one source column per target group: tb2.J00gg is copied into tb1.J30ggmm, so
        ' J0010 feeds J3010mm and J0019 feeds J3019mm.
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"

        ' JISYFINP3 is both the table read here and the table each UPDATE inside the loop writes
        ' to.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' With an inner join, households that have no JISY08F21C row for the same NENDO, TCD and
        ' HCD are neither read nor updated.
        strSQL = strSQL & " inner join JISY08F21C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, which gives the nine DIV values 19 through 27, exactly the nine
        ' values the If blocks below test; a joined row therefore matches one month in every
        ' group.
        strSQL = strSQL & " where tb2.DIV between 19 and 27"
        ' gﾈﾝﾄﾞ is converted to text and any single quote in it is doubled before it is embedded
        ' as a quoted literal; gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted with ToString and no quotes. Ordering by
        ' DIV makes the updates run month by month from 01 to 09.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The returned reader stays open for the whole loop and is released only in the
            ' Finally block.
            odrTBL = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows the loop is skipped and the method still returns True without
            ' issuing any UPDATE.
            If odrTBL.HasRows = True Then

                ' There is one pass per joined row, so a household with several DIV values gets
                ' one UPDATE per DIV, each DIV targeting its own month column.
                While (odrTBL.Read())

                    ' A new statement is built from scratch for each row, so nothing carries over
                    ' from the previous row.
                    Dim strOK As String = "UPDATE JISYFINP3 SET "
                    ' Setting NENDO to its own value gives the SET list a first entry, which lets
                    ' every later assignment start with a comma whichever DIV the row has.
                    strOK += " NENDO =  " & "'" + odrTBL("tb1_NENDO") + "'"

                    ' The month digits are DIV minus 18, so 19 gives 01 and 27 gives 09. Only the
                    ' J0010 value is quoted as text, with its single quotes doubled.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK += ",J301001 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"        '専一水量１月
                    End If

                    ' DIV 20 writes month 02 of group 10; the blocks after it follow the same
                    ' pattern up to DIV 27 and month 09.
                    If odrTBL("tb2_DIV") = 20 Then
                        strOK += ",J301002 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK += ",J301003 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK += ",J301004 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK += ",J301005 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK += ",J301006 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK += ",J301007 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK += ",J301008 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK += ",J301009 =  " & "'" + odrTBL("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Records the string length before the unquoted assignments are added. The
                    ' NULL rewrite before the WHERE clause then touches only the assignments from
                    ' here on and leaves the quoted J0010 one alone, so an empty J0010 value stays
                    ' as '' rather than becoming NULL.
                    Dim nullPos As Integer = strOK.Length
                    If odrTBL("tb2_DIV") = 19 Then
                        ' From here on each value is appended unquoted, exactly as ToString
                        ' renders it, so it must already be valid SQL literal text such as a
                        ' number.
                        strOK = strOK & ",J301101 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301102 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301103 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301104 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301105 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301106 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301107 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301108 =  " & odrTBL("tb2_J0011").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301109 =  " & odrTBL("tb2_J0011").ToString()
                    End If


                    ' Group 12 is filled from J0012, using the same DIV-to-month mapping as above.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301201 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301202 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301203 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301204 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301205 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301206 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301207 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301208 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301209 =  " & odrTBL("tb2_J0012").ToString()
                    End If

                    ' Group 13 is filled from J0013.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301301 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301302 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301303 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301304 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301305 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301306 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301307 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301308 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301309 =  " & odrTBL("tb2_J0013").ToString()
                    End If

                    ' Group 14 is filled from J0014.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301401 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301402 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301403 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301404 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301405 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301406 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301407 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301408 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301409 =  " & odrTBL("tb2_J0014").ToString()
                    End If

                    ' Group 15 is filled from J0015; the next block goes straight to group 17.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301501 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301502 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301503 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301504 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301505 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301506 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301507 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301508 =  " & odrTBL("tb2_J0015").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301509 =  " & odrTBL("tb2_J0015").ToString()
                    End If


                    ' Group 17 is filled from J0017.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301701 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301702 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301703 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301704 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301705 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301706 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301707 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301708 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301709 =  " & odrTBL("tb2_J0017").ToString()
                    End If

                    ' Group 18 is filled from J0018.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301801 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301802 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301803 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301804 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301805 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301806 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301807 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301808 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301809 =  " & odrTBL("tb2_J0018").ToString()
                    End If

                    ' Group 19 is filled from J0019; for DIV 19 to 27 the statement now holds
                    ' NENDO plus one assignment for each of the nine groups.
                    If odrTBL("tb2_DIV") = 19 Then
                        strOK = strOK & ",J301901 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 20 Then
                        strOK = strOK & ",J301902 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 21 Then
                        strOK = strOK & ",J301903 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 22 Then
                        strOK = strOK & ",J301904 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 23 Then
                        strOK = strOK & ",J301905 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 24 Then
                        strOK = strOK & ",J301906 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 25 Then
                        strOK = strOK & ",J301907 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 26 Then
                        strOK = strOK & ",J301908 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    If odrTBL("tb2_DIV") = 27 Then
                        strOK = strOK & ",J301909 =  " & odrTBL("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strOK = strOK.Substring(0, nullPos) & (strOK.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The keys come from the tb1 side of the same reader row, so the UPDATE
                    ' targets the household whose values were just read; NENDO is quoted, while
                    ' TCD and HCD are not.
                    strOK += " where NENDO = " & "'" & odrTBL("tb1_NENDO") & "'" & " and TCD = " & odrTBL("tb1_TCD") & " and HCD = " & odrTBL("tb1_HCD") & ";"

                    ' Each statement is executed immediately while the reader is still open, so
                    ' updates already sent stay applied if a later row throws.
                    db.ExecuteSql(strOK, -1)

                End While

            End If

            ' Reached only after every row's UPDATE has run, or when there were no rows at all.
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which export step failed and why.
            Throw New Exception("J07022FS7 " & ex.Message, ex)

        Finally

            ' This check covers a failure inside ExecuteSql2, where the reader variable is still
            ' Nothing.
            If odrTBL IsNot Nothing Then
                odrTBL.Dispose()
            End If

        End Try

        ' The value is always True here, because every failure path leaves through the rethrow.
        Return ret
    End Function


End Class
