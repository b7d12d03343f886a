' Copies values from JISY08F31 rows into columns of matching JISYFINP3 rows, for the NENDO held in
' gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single SELECT joins the two tables on NENDO, TCD and
' HCD and keeps only DIV 19 through 27. An open reader then drives a loop that builds and runs one
' UPDATE per joined row. In each UPDATE the row's DIV picks a two-digit column suffix, and the
' J0010 to J0015 and J0017 to J0019 values are written into the J301x columns that carry that
' suffix. Any failure is rethrown with the function name in front, and the reader, if one was
' obtained, is disposed in the Finally block.
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Drawing.Color

Imports Microsoft.Reporting.WebForms


Partial Public Class ClsPrtput


    ''' <summary>
    ''' Returns True when every joined row has been read and its UPDATE executed. No path returns
    ''' False, because any error is rethrown instead, so callers see failure only as an exception.
    ''' When no rows match, nothing is updated and the result is still True.
    ''' </summary>
    Public Function J07031FS7() As Boolean

        ' Stays Nothing if ExecuteSql2 throws, which is why the Finally block checks it before
        ' disposing.
        Dim MainDR As OdbcDataReader = Nothing
        ' Set to True only after the loop finishes, so it is the value returned on every normal
        ' exit.
        Dim pn_flg As Boolean = False

        Dim strSQL As String
        ' Every column gets a tb1_ or tb2_ alias because both tables have NENDO, TCD and HCD; the
        ' loop reads fields by these aliases, so renaming an alias here means changing the
        ' matching MainDR(...) lookups too.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J301001 as tb1_J301001"
        strSQL = strSQL & ",tb1.J301002 as tb1_J301002"
        strSQL = strSQL & ",tb1.J301003 as tb1_J301003"
        strSQL = strSQL & ",tb1.J301004 as tb1_J301004"
        strSQL = strSQL & ",tb1.J301005 as tb1_J301005"
        strSQL = strSQL & ",tb1.J301006 as tb1_J301006"
        strSQL = strSQL & ",tb1.J301007 as tb1_J301007"
        strSQL = strSQL & ",tb1.J301008 as tb1_J301008"
        strSQL = strSQL & ",tb1.J301009 as tb1_J301009"
        strSQL = strSQL & ",tb1.J301010 as tb1_J301010"
        strSQL = strSQL & ",tb1.J301011 as tb1_J301011"
        strSQL = strSQL & ",tb1.J301012 as tb1_J301012"
        strSQL = strSQL & ",tb1.J301013 as tb1_J301013"
        strSQL = strSQL & ",tb1.J301014 as tb1_J301014"
        strSQL = strSQL & ",tb1.J301015 as tb1_J301015"
        strSQL = strSQL & ",tb1.J301101 as tb1_J301101"
        strSQL = strSQL & ",tb1.J301102 as tb1_J301102"
        strSQL = strSQL & ",tb1.J301103 as tb1_J301103"
        strSQL = strSQL & ",tb1.J301104 as tb1_J301104"
        strSQL = strSQL & ",tb1.J301105 as tb1_J301105"
        strSQL = strSQL & ",tb1.J301106 as tb1_J301106"
        strSQL = strSQL & ",tb1.J301107 as tb1_J301107"
        strSQL = strSQL & ",tb1.J301108 as tb1_J301108"
        strSQL = strSQL & ",tb1.J301109 as tb1_J301109"
        strSQL = strSQL & ",tb1.J301110 as tb1_J301110"
        strSQL = strSQL & ",tb1.J301111 as tb1_J301111"
        strSQL = strSQL & ",tb1.J301112 as tb1_J301112"
        strSQL = strSQL & ",tb1.J301113 as tb1_J301113"
        strSQL = strSQL & ",tb1.J301114 as tb1_J301114"
        strSQL = strSQL & ",tb1.J301115 as tb1_J301115"
        strSQL = strSQL & ",tb1.J301201 as tb1_J301201"
        strSQL = strSQL & ",tb1.J301202 as tb1_J301202"
        strSQL = strSQL & ",tb1.J301203 as tb1_J301203"
        strSQL = strSQL & ",tb1.J301204 as tb1_J301204"
        strSQL = strSQL & ",tb1.J301205 as tb1_J301205"
        strSQL = strSQL & ",tb1.J301206 as tb1_J301206"
        strSQL = strSQL & ",tb1.J301207 as tb1_J301207"
        strSQL = strSQL & ",tb1.J301208 as tb1_J301208"
        strSQL = strSQL & ",tb1.J301209 as tb1_J301209"
        strSQL = strSQL & ",tb1.J301210 as tb1_J301210"
        strSQL = strSQL & ",tb1.J301211 as tb1_J301211"
        strSQL = strSQL & ",tb1.J301212 as tb1_J301212"
        strSQL = strSQL & ",tb1.J301213 as tb1_J301213"
        strSQL = strSQL & ",tb1.J301214 as tb1_J301214"
        strSQL = strSQL & ",tb1.J301215 as tb1_J301215"
        strSQL = strSQL & ",tb1.J301301 as tb1_J301301"
        strSQL = strSQL & ",tb1.J301302 as tb1_J301302"
        strSQL = strSQL & ",tb1.J301303 as tb1_J301303"
        strSQL = strSQL & ",tb1.J301304 as tb1_J301304"
        strSQL = strSQL & ",tb1.J301305 as tb1_J301305"
        strSQL = strSQL & ",tb1.J301306 as tb1_J301306"
        strSQL = strSQL & ",tb1.J301307 as tb1_J301307"
        strSQL = strSQL & ",tb1.J301308 as tb1_J301308"
        strSQL = strSQL & ",tb1.J301309 as tb1_J301309"
        strSQL = strSQL & ",tb1.J301310 as tb1_J301310"
        strSQL = strSQL & ",tb1.J301311 as tb1_J301311"
        strSQL = strSQL & ",tb1.J301312 as tb1_J301312"
        strSQL = strSQL & ",tb1.J301313 as tb1_J301313"
        strSQL = strSQL & ",tb1.J301314 as tb1_J301314"
        strSQL = strSQL & ",tb1.J301315 as tb1_J301315"
        strSQL = strSQL & ",tb1.J301401 as tb1_J301401"
        strSQL = strSQL & ",tb1.J301402 as tb1_J301402"
        strSQL = strSQL & ",tb1.J301403 as tb1_J301403"
        strSQL = strSQL & ",tb1.J301404 as tb1_J301404"
        strSQL = strSQL & ",tb1.J301405 as tb1_J301405"
        strSQL = strSQL & ",tb1.J301406 as tb1_J301406"
        strSQL = strSQL & ",tb1.J301407 as tb1_J301407"
        strSQL = strSQL & ",tb1.J301408 as tb1_J301408"
        strSQL = strSQL & ",tb1.J301409 as tb1_J301409"
        strSQL = strSQL & ",tb1.J301410 as tb1_J301410"
        strSQL = strSQL & ",tb1.J301411 as tb1_J301411"
        strSQL = strSQL & ",tb1.J301412 as tb1_J301412"
        strSQL = strSQL & ",tb1.J301413 as tb1_J301413"
        strSQL = strSQL & ",tb1.J301414 as tb1_J301414"
        strSQL = strSQL & ",tb1.J301415 as tb1_J301415"
        strSQL = strSQL & ",tb1.J301501 as tb1_J301501"
        strSQL = strSQL & ",tb1.J301502 as tb1_J301502"
        strSQL = strSQL & ",tb1.J301503 as tb1_J301503"
        strSQL = strSQL & ",tb1.J301504 as tb1_J301504"
        strSQL = strSQL & ",tb1.J301505 as tb1_J301505"
        strSQL = strSQL & ",tb1.J301506 as tb1_J301506"
        strSQL = strSQL & ",tb1.J301507 as tb1_J301507"
        strSQL = strSQL & ",tb1.J301508 as tb1_J301508"
        strSQL = strSQL & ",tb1.J301509 as tb1_J301509"
        strSQL = strSQL & ",tb1.J301510 as tb1_J301510"
        strSQL = strSQL & ",tb1.J301511 as tb1_J301511"
        strSQL = strSQL & ",tb1.J301512 as tb1_J301512"
        strSQL = strSQL & ",tb1.J301513 as tb1_J301513"
        strSQL = strSQL & ",tb1.J301514 as tb1_J301514"
        strSQL = strSQL & ",tb1.J301515 as tb1_J301515"
        strSQL = strSQL & ",tb1.J301701 as tb1_J301701"
        strSQL = strSQL & ",tb1.J301702 as tb1_J301702"
        strSQL = strSQL & ",tb1.J301703 as tb1_J301703"
        strSQL = strSQL & ",tb1.J301704 as tb1_J301704"
        strSQL = strSQL & ",tb1.J301705 as tb1_J301705"
        strSQL = strSQL & ",tb1.J301706 as tb1_J301706"
        strSQL = strSQL & ",tb1.J301707 as tb1_J301707"
        strSQL = strSQL & ",tb1.J301708 as tb1_J301708"
        strSQL = strSQL & ",tb1.J301709 as tb1_J301709"
        strSQL = strSQL & ",tb1.J301710 as tb1_J301710"
        strSQL = strSQL & ",tb1.J301711 as tb1_J301711"
        strSQL = strSQL & ",tb1.J301712 as tb1_J301712"
        strSQL = strSQL & ",tb1.J301713 as tb1_J301713"
        strSQL = strSQL & ",tb1.J301714 as tb1_J301714"
        strSQL = strSQL & ",tb1.J301715 as tb1_J301715"
        strSQL = strSQL & ",tb1.J301801 as tb1_J301801"
        strSQL = strSQL & ",tb1.J301802 as tb1_J301802"
        strSQL = strSQL & ",tb1.J301803 as tb1_J301803"
        strSQL = strSQL & ",tb1.J301804 as tb1_J301804"
        strSQL = strSQL & ",tb1.J301805 as tb1_J301805"
        strSQL = strSQL & ",tb1.J301806 as tb1_J301806"
        strSQL = strSQL & ",tb1.J301807 as tb1_J301807"
        strSQL = strSQL & ",tb1.J301808 as tb1_J301808"
        strSQL = strSQL & ",tb1.J301809 as tb1_J301809"
        strSQL = strSQL & ",tb1.J301810 as tb1_J301810"
        strSQL = strSQL & ",tb1.J301811 as tb1_J301811"
        strSQL = strSQL & ",tb1.J301812 as tb1_J301812"
        strSQL = strSQL & ",tb1.J301813 as tb1_J301813"
        strSQL = strSQL & ",tb1.J301814 as tb1_J301814"
        strSQL = strSQL & ",tb1.J301815 as tb1_J301815"
        strSQL = strSQL & ",tb1.J301901 as tb1_J301901"
        strSQL = strSQL & ",tb1.J301902 as tb1_J301902"
        strSQL = strSQL & ",tb1.J301903 as tb1_J301903"
        strSQL = strSQL & ",tb1.J301904 as tb1_J301904"
        strSQL = strSQL & ",tb1.J301905 as tb1_J301905"
        strSQL = strSQL & ",tb1.J301906 as tb1_J301906"
        strSQL = strSQL & ",tb1.J301907 as tb1_J301907"
        strSQL = strSQL & ",tb1.J301908 as tb1_J301908"
        strSQL = strSQL & ",tb1.J301909 as tb1_J301909"
        strSQL = strSQL & ",tb1.J301910 as tb1_J301910"
        strSQL = strSQL & ",tb1.J301911 as tb1_J301911"
        strSQL = strSQL & ",tb1.J301912 as tb1_J301912"
        strSQL = strSQL & ",tb1.J301913 as tb1_J301913"
        strSQL = strSQL & ",tb1.J301914 as tb1_J301914"
        strSQL = strSQL & ",tb1.J301915 as tb1_J301915"
        ' Only the tb2 columns that the loop copies are listed, together with DIV. J0016 is not
        ' selected, so no J3016 target column is ever written.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"

        ' JISYFINP3 is both the source of the key values and the table the loop updates.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' The join is on all three keys, so each tb1 row pairs with every tb2 row that has the
        ' same NENDO, TCD and HCD. Each such pair becomes its own UPDATE of that tb1 row.
        strSQL = strSQL & " inner join JISY08F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range is inclusive, so nine DIV values (19 to 27) reach the loop. Each of them has
        ' its own branch in every block below, so a row is never left without a target suffix.
        strSQL = strSQL & " where tb2.DIV between 19 and 27"
        ' Doubling single quotes keeps the whole value inside one SQL string literal. For example,
        ' a value A'B is written as 'A''B'.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' The TCD value is appended without quotes, so it is compared as a number and its text
        ' must be a valid numeric literal.
        strSQL = strSQL & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come in ascending DIV order. Different DIVs write different columns, so their order
        ' does not change the result. If two rows share the same keys and DIV, the one read later
        ' overwrites the earlier one, and ORDER BY does not fix which of the two that is.
        strSQL = strSQL & " order by tb2.DIV;"
        Try

            ' The reader stays open for the whole loop, and the UPDATEs below are sent through the
            ' same db object while it is open.
            MainDR = db.ExecuteSql2(strSQL, -1)
            ' Without rows the loop is skipped, and control falls through to the success flag.
            If MainDR.HasRows = True Then

                ' Each Read advances to the next joined row, and that row produces exactly one
                ' UPDATE statement.
                Do While MainDR.Read

                    ' strSQL is reused here. The SELECT text has already been sent, so overwriting
                    ' it does not affect the open reader.
                    strSQL = "UPDATE JISYFINP3 SET "

                    ' Setting NENDO to its own value gives the SET list a first item, so every
                    ' later assignment can begin with a comma. Without it, the statement would
                    ' read "SET ,J30...", which is invalid.
                    strSQL += " NENDO =  " & "'" + MainDR("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' The DIV picks a column suffix equal to DIV minus 18, written with two
                    ' digits. So DIV 19 goes to ...01 and DIV 27 goes to ...09. Only one branch in
                    ' each block matches a given row. Comparing the field, which is an Object,
                    ' with an Integer relies on late-bound conversion, because Option Strict is
                    ' not turned on.
                    If MainDR("tb2_DIV") = 19 Then
                        ' These J0010 values are quoted and sit before nullPos, so the NULL
                        ' rewrite never reaches them. An empty or NULL source value is therefore
                        ' written as '' rather than NULL.
                        strSQL += ",J301001 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301002 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301003 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301004 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301005 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301006 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301007 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301008 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301009 =  " & "'" + MainDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos records where the unquoted assignments start. The later Replace only
                    ' scans text after this point, so a quoted J0010 value that happens to contain
                    ' "=  ," is never rewritten. Example with DIV 20, J0011 = 5 and J0012 NULL:
                    ' the text after nullPos begins ",J301102 =  5,J301202 =  ,". The rewrite
                    ' turns it into ",J301102 =  5,J301202 =  NULL", with the trailing comma
                    ' trimmed.
                    Dim nullPos As Integer = strSQL.Length
                    ' From here on the values go in without quotes, so each must render as a SQL
                    ' number. A NULL renders as empty text, and that assignment is given NULL
                    ' before the WHERE clause is added.
                    If MainDR("tb2_DIV") = 19 Then
                        ' J0011 is written into the J3011 column with the row's suffix. For
                        ' example, DIV 23 writes J301105. The "=  " text with two spaces must stay
                        ' exactly as it is, because the NULL rewrite searches for "=  ," with two
                        ' spaces.
                        strSQL += ",J301101 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301102 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301103 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301104 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301105 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301106 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301107 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301108 =  " & MainDR("tb2_J0011").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301109 =  " & MainDR("tb2_J0011").ToString
                    End If

                    ' J0012 goes into the J3012 column with the same suffix. This block, like the
                    ' ones below it, adds exactly one assignment for each row.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301201 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301202 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301203 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301204 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301205 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301206 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301207 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301208 =  " & MainDR("tb2_J0012").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301209 =  " & MainDR("tb2_J0012").ToString
                    End If

                    ' J0013 goes into the matching J3013 column, using the same suffix pattern and
                    ' the same unquoted numeric text.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301301 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301302 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301303 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301304 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301305 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301306 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301307 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301308 =  " & MainDR("tb2_J0013").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301309 =  " & MainDR("tb2_J0013").ToString
                    End If

                    ' J0014 goes into the matching J3014 column. As in the blocks above, an empty
                    ' rendering is left for the NULL rewrite before the WHERE clause.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301401 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301402 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301403 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301404 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301405 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301406 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301407 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301408 =  " & MainDR("tb2_J0014").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301409 =  " & MainDR("tb2_J0014").ToString
                    End If

                    ' J0015 goes into the matching J3015 column. This is the last column before
                    ' the numbering skips 16.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301501 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301502 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301503 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301504 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301505 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301506 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301507 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301508 =  " & MainDR("tb2_J0015").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301509 =  " & MainDR("tb2_J0015").ToString
                    End If

                    ' The numbering jumps from J0015 to J0017 on the source side and from J3015 to
                    ' J3017 on the target side. Any J3016 column therefore keeps its current
                    ' value.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301701 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301702 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301703 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301704 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301705 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301706 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301707 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301708 =  " & MainDR("tb2_J0017").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301709 =  " & MainDR("tb2_J0017").ToString
                    End If

                    ' J0018 goes into the matching J3018 column, using the same suffix as the rest
                    ' of this row's assignments.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301801 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301802 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301803 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301804 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301805 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301806 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301807 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301808 =  " & MainDR("tb2_J0018").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301809 =  " & MainDR("tb2_J0018").ToString
                    End If

                    ' J0019 goes into the matching J3019 column. This is the final assignment
                    ' before the NULL rewrite closes off the SET list.
                    If MainDR("tb2_DIV") = 19 Then
                        strSQL += ",J301901 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 20 Then
                        strSQL += ",J301902 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 21 Then
                        strSQL += ",J301903 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 22 Then
                        strSQL += ",J301904 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 23 Then
                        strSQL += ",J301905 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 24 Then
                        strSQL += ",J301906 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 25 Then
                        strSQL += ",J301907 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 26 Then
                        strSQL += ",J301908 =  " & MainDR("tb2_J0019").ToString
                    End If
                    If MainDR("tb2_DIV") = 27 Then
                        strSQL += ",J301909 =  " & MainDR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL = strSQL.Substring(0, nullPos) & (strSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values, so only the JISYFINP3 row that was
                    ' joined is updated. NENDO is quoted and has its single quotes doubled, the
                    ' same way as in the SELECT.
                    strSQL += " where NENDO = '" & MainDR("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' TCD and HCD are appended through string concatenation of the field values,
                    ' without quotes, so they are compared as numbers.
                    strSQL += " and TCD = " & MainDR("tb1_TCD")
                    strSQL += " and HCD = " & MainDR("tb1_HCD")
                    ' Each row's statement is complete at this point: a SET list with one
                    ' assignment per block, then a WHERE clause on the three keys.
                    strSQL += ";"

                    ' The UPDATE runs before the next row is read. If a later row fails, the
                    ' updates already sent for earlier rows have still been executed.
                    db.ExecuteSql(strSQL, -1)

                Loop

            End If

            ' This line is reached only when the loop ends without an exception, including the
            ' case where there were no rows.
            pn_flg = True

        Catch ex As Exception
            ' The function name is put in front of the message so the failing step can be
            ' identified. The original exception is kept as InnerException.
            Throw New Exception("J07031FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop completed or an exception was thrown. It is
            ' skipped when ExecuteSql2 failed before a reader existed.
            If MainDR IsNot Nothing Then
                MainDR.Dispose()
            End If
        End Try

        ' On normal completion this is always True. An error never reaches this line, because the
        ' exception propagates after Finally runs.
        Return pn_flg

    End Function

End Class
