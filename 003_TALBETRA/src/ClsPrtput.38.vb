' Copies per-division figures from JISY08F21F into numbered slot columns of the matching JISYFINP4
' rows, for the year held in gﾈﾝﾄﾞ and the code held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07021FZS8 reads the
' joined rows for DIV 46 through 60 with one ODBC data reader. For each row it builds and runs a
' separate UPDATE through db.ExecuteSql while that reader is still open. The DIV value picks which
' of fifteen slots receives the values, so each JISY08F21F row fills one column in each of nine
' column families of the same JISYFINP4 row. Both globals must hold the intended year and code
' before the call, and the reader is disposed whether the work finishes or throws.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs one SELECT that pairs each JISYFINP4 row with its JISY08F21F rows on the shared NENDO,
    ''' TCD and HCD key. It then issues one UPDATE per pair, writing that pair's J0010–J0015 and
    ''' J0017–J0019 values into the JISYFINP4 columns whose last two digits equal DIV minus 45. It
    ''' returns True when every update has been sent, including when the SELECT finds nothing. Any
    ''' failure surfaces as an exception, not as a False result.
    ''' </summary>
    Public Function J07021FZS8() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it tries to dispose one.
        Dim dtJ07021FZS8 As Odbc.OdbcDataReader = Nothing
        ' Assigning to the function name sets the value returned if control reaches the end of the
        ' function without a later assignment.
        J07021FZS8 = False
        Dim Sql As String

        ' The SELECT list aliases every column with its table prefix, so later lookups such as
        ' "tb1_NENDO" or "tb2_DIV" name exactly one column even though both tables share NENDO,
        ' TCD and HCD.
        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' The tb1 columns come in families J4010, J4011 through J4015, and J4017 through J4019,
        ' with fifteen slots each numbered 01 to 15; the same layout is what the UPDATE statements
        ' below write into.
        Sql &= ",tb1.J401001 as tb1_J401001"
        Sql &= ",tb1.J401002 as tb1_J401002"
        Sql &= ",tb1.J401003 as tb1_J401003"
        Sql &= ",tb1.J401004 as tb1_J401004"
        Sql &= ",tb1.J401005 as tb1_J401005"
        Sql &= ",tb1.J401006 as tb1_J401006"
        Sql &= ",tb1.J401007 as tb1_J401007"
        Sql &= ",tb1.J401008 as tb1_J401008"
        Sql &= ",tb1.J401009 as tb1_J401009"
        Sql &= ",tb1.J401010 as tb1_J401010"
        Sql &= ",tb1.J401011 as tb1_J401011"
        Sql &= ",tb1.J401012 as tb1_J401012"
        Sql &= ",tb1.J401013 as tb1_J401013"
        Sql &= ",tb1.J401014 as tb1_J401014"
        Sql &= ",tb1.J401015 as tb1_J401015"
        Sql &= ",tb1.J401101 as tb1_J401101"
        Sql &= ",tb1.J401102 as tb1_J401102"
        Sql &= ",tb1.J401103 as tb1_J401103"
        Sql &= ",tb1.J401104 as tb1_J401104"
        Sql &= ",tb1.J401105 as tb1_J401105"
        Sql &= ",tb1.J401106 as tb1_J401106"
        Sql &= ",tb1.J401107 as tb1_J401107"
        Sql &= ",tb1.J401108 as tb1_J401108"
        Sql &= ",tb1.J401109 as tb1_J401109"
        Sql &= ",tb1.J401110 as tb1_J401110"
        Sql &= ",tb1.J401111 as tb1_J401111"
        Sql &= ",tb1.J401112 as tb1_J401112"
        Sql &= ",tb1.J401113 as tb1_J401113"
        Sql &= ",tb1.J401114 as tb1_J401114"
        Sql &= ",tb1.J401115 as tb1_J401115"
        Sql &= ",tb1.J401201 as tb1_J401201"
        Sql &= ",tb1.J401202 as tb1_J401202"
        Sql &= ",tb1.J401203 as tb1_J401203"
        Sql &= ",tb1.J401204 as tb1_J401204"
        Sql &= ",tb1.J401205 as tb1_J401205"
        Sql &= ",tb1.J401206 as tb1_J401206"
        Sql &= ",tb1.J401207 as tb1_J401207"
        Sql &= ",tb1.J401208 as tb1_J401208"
        Sql &= ",tb1.J401209 as tb1_J401209"
        Sql &= ",tb1.J401210 as tb1_J401210"
        Sql &= ",tb1.J401211 as tb1_J401211"
        Sql &= ",tb1.J401212 as tb1_J401212"
        Sql &= ",tb1.J401213 as tb1_J401213"
        Sql &= ",tb1.J401214 as tb1_J401214"
        Sql &= ",tb1.J401215 as tb1_J401215"
        Sql &= ",tb1.J401301 as tb1_J401301"
        Sql &= ",tb1.J401302 as tb1_J401302"
        Sql &= ",tb1.J401303 as tb1_J401303"
        Sql &= ",tb1.J401304 as tb1_J401304"
        Sql &= ",tb1.J401305 as tb1_J401305"
        Sql &= ",tb1.J401306 as tb1_J401306"
        Sql &= ",tb1.J401307 as tb1_J401307"
        Sql &= ",tb1.J401308 as tb1_J401308"
        Sql &= ",tb1.J401309 as tb1_J401309"
        Sql &= ",tb1.J401310 as tb1_J401310"
        Sql &= ",tb1.J401311 as tb1_J401311"
        Sql &= ",tb1.J401312 as tb1_J401312"
        Sql &= ",tb1.J401313 as tb1_J401313"
        Sql &= ",tb1.J401314 as tb1_J401314"
        Sql &= ",tb1.J401315 as tb1_J401315"
        Sql &= ",tb1.J401401 as tb1_J401401"
        Sql &= ",tb1.J401402 as tb1_J401402"
        Sql &= ",tb1.J401403 as tb1_J401403"
        Sql &= ",tb1.J401404 as tb1_J401404"
        Sql &= ",tb1.J401405 as tb1_J401405"
        Sql &= ",tb1.J401406 as tb1_J401406"
        Sql &= ",tb1.J401407 as tb1_J401407"
        Sql &= ",tb1.J401408 as tb1_J401408"
        Sql &= ",tb1.J401409 as tb1_J401409"
        Sql &= ",tb1.J401410 as tb1_J401410"
        Sql &= ",tb1.J401411 as tb1_J401411"
        Sql &= ",tb1.J401412 as tb1_J401412"
        Sql &= ",tb1.J401413 as tb1_J401413"
        Sql &= ",tb1.J401414 as tb1_J401414"
        Sql &= ",tb1.J401415 as tb1_J401415"
        Sql &= ",tb1.J401501 as tb1_J401501"
        Sql &= ",tb1.J401502 as tb1_J401502"
        Sql &= ",tb1.J401503 as tb1_J401503"
        Sql &= ",tb1.J401504 as tb1_J401504"
        Sql &= ",tb1.J401505 as tb1_J401505"
        Sql &= ",tb1.J401506 as tb1_J401506"
        Sql &= ",tb1.J401507 as tb1_J401507"
        Sql &= ",tb1.J401508 as tb1_J401508"
        Sql &= ",tb1.J401509 as tb1_J401509"
        Sql &= ",tb1.J401510 as tb1_J401510"
        Sql &= ",tb1.J401511 as tb1_J401511"
        Sql &= ",tb1.J401512 as tb1_J401512"
        Sql &= ",tb1.J401513 as tb1_J401513"
        Sql &= ",tb1.J401514 as tb1_J401514"
        Sql &= ",tb1.J401515 as tb1_J401515"
        Sql &= ",tb1.J401701 as tb1_J401701"
        Sql &= ",tb1.J401702 as tb1_J401702"
        Sql &= ",tb1.J401703 as tb1_J401703"
        Sql &= ",tb1.J401704 as tb1_J401704"
        Sql &= ",tb1.J401705 as tb1_J401705"
        Sql &= ",tb1.J401706 as tb1_J401706"
        Sql &= ",tb1.J401707 as tb1_J401707"
        Sql &= ",tb1.J401708 as tb1_J401708"
        Sql &= ",tb1.J401709 as tb1_J401709"
        Sql &= ",tb1.J401710 as tb1_J401710"
        Sql &= ",tb1.J401711 as tb1_J401711"
        Sql &= ",tb1.J401712 as tb1_J401712"
        Sql &= ",tb1.J401713 as tb1_J401713"
        Sql &= ",tb1.J401714 as tb1_J401714"
        Sql &= ",tb1.J401715 as tb1_J401715"
        Sql &= ",tb1.J401801 as tb1_J401801"
        Sql &= ",tb1.J401802 as tb1_J401802"
        Sql &= ",tb1.J401803 as tb1_J401803"
        Sql &= ",tb1.J401804 as tb1_J401804"
        Sql &= ",tb1.J401805 as tb1_J401805"
        Sql &= ",tb1.J401806 as tb1_J401806"
        Sql &= ",tb1.J401807 as tb1_J401807"
        Sql &= ",tb1.J401808 as tb1_J401808"
        Sql &= ",tb1.J401809 as tb1_J401809"
        Sql &= ",tb1.J401810 as tb1_J401810"
        Sql &= ",tb1.J401811 as tb1_J401811"
        Sql &= ",tb1.J401812 as tb1_J401812"
        Sql &= ",tb1.J401813 as tb1_J401813"
        Sql &= ",tb1.J401814 as tb1_J401814"
        Sql &= ",tb1.J401815 as tb1_J401815"
        Sql &= ",tb1.J401901 as tb1_J401901"
        Sql &= ",tb1.J401902 as tb1_J401902"
        Sql &= ",tb1.J401903 as tb1_J401903"
        Sql &= ",tb1.J401904 as tb1_J401904"
        Sql &= ",tb1.J401905 as tb1_J401905"
        Sql &= ",tb1.J401906 as tb1_J401906"
        Sql &= ",tb1.J401907 as tb1_J401907"
        Sql &= ",tb1.J401908 as tb1_J401908"
        Sql &= ",tb1.J401909 as tb1_J401909"
        Sql &= ",tb1.J401910 as tb1_J401910"
        Sql &= ",tb1.J401911 as tb1_J401911"
        Sql &= ",tb1.J401912 as tb1_J401912"
        Sql &= ",tb1.J401913 as tb1_J401913"
        Sql &= ",tb1.J401914 as tb1_J401914"
        Sql &= ",tb1.J401915 as tb1_J401915"
        ' From the second table the query takes DIV, which picks the slot, and the nine value
        ' columns J0010–J0015 and J0017–J0019, one per tb1 family, in the same order as the
        ' families above.
        Sql &= ",tb2.DIV as tb2_DIV"
        Sql &= ",tb2.J0010 as tb2_J0010"
        Sql &= ",tb2.J0011 as tb2_J0011"
        Sql &= ",tb2.J0012 as tb2_J0012"
        Sql &= ",tb2.J0013 as tb2_J0013"
        Sql &= ",tb2.J0014 as tb2_J0014"
        Sql &= ",tb2.J0015 as tb2_J0015"
        Sql &= ",tb2.J0017 as tb2_J0017"
        Sql &= ",tb2.J0018 as tb2_J0018"
        Sql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP4 is the table being written and JISY08F21F is the source; the alias tb1 is
        ' reused in the WHERE of each UPDATE through the tb1_ key columns.
        Sql &= " from JISYFINP4 as tb1"
        ' The join uses all three key columns, so one tb1 row pairs with each tb2 row that has its
        ' key, one result row per DIV present, and a tb1 row with no tb2 partner is never touched.
        Sql &= " inner join JISY08F21F as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, so DIV 46 to 60 gives fifteen values, one for each slot 01
        ' to 15 in every family.
        Sql &= " where tb2.DIV between 46 and 60"
        ' gﾈﾝﾄﾞ is quoted with its single quotes doubled so a quote in the value cannot end the
        ' literal early; gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in unquoted, so its text must read as a valid SQL
        ' number. Rows come back in ascending DIV order, so updates for a given key run slot 01
        ' first.
        Sql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The returned reader stays open across the whole loop, and each UPDATE below is run
            ' through db while rows are still being read from it.
            dtJ07021FZS8 = db.ExecuteSql2(Sql, -1)
            ' With no matching rows the loop is skipped and the function still falls through to
            ' return True, so an empty year or code is not treated as an error.
            If dtJ07021FZS8.HasRows Then
                ' Each Read advances to the next joined row, so every pass builds and runs exactly
                ' one UPDATE for one tb1 key and one DIV.
                Do While dtJ07021FZS8.Read
                    ' The statement is built fresh for every row, so nothing from a previous DIV
                    ' can leak into the next one.
                    Dim Sql_UPDATE As String = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value gives the SET list a first assignment, which
                    ' lets every later assignment begin with a comma whichever DIV branches match.
                    ' The value is quoted and its quotes doubled, as in the SELECT.
                    Sql_UPDATE += " NENDO =  " & "'" + Replace(dtJ07021FZS8("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Slot number is DIV minus 45: DIV 46 writes slot 01 and DIV 60 writes slot
                    ' 15. J0010 is the one value written as a quoted string, with single quotes
                    ' doubled. For example, DIV 52 gives 52 − 45 = 7, so J0010 goes to J401007,
                    ' and the blocks below send J0011 to J401107, J0012 to J401207, and so on
                    ' through J0019 to J401907.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE += ",J401001 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' The tests are separate If blocks rather than ElseIf, so each one compares
                    ' DIV again. For a whole-number DIV inside the filtered range, exactly one
                    ' block in each group of fifteen matches.
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE += ",J401002 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE += ",J401003 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE += ",J401004 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE += ",J401005 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE += ",J401006 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE += ",J401007 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE += ",J401008 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE += ",J401009 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE += ",J401010 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE += ",J401011 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE += ",J401012 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE += ",J401013 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE += ",J401014 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 60 is the upper bound of the filter and maps to slot 15, the highest
                    ' slot in each family.
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE += ",J401015 =  " & "'" + Replace(dtJ07021FZS8("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Records where the quoted part of the SET list ends, after NENDO and the
                    ' J4010xx assignment. The NULL rewrite further down works only on text after
                    ' this point, so a quoted J0010 or NENDO value that happens to contain the
                    ' text it searches for is never altered.
                    Dim nullPos As Integer = Sql_UPDATE.Length
                    ' From J0011 on, values are appended without quotes, so each must be a
                    ' value whose text is a valid SQL number. A DBNull renders as an empty
                    ' string, and that assignment is given NULL before the WHERE clause is added.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401101 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401102 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401103 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401104 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401105 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401106 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401107 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401108 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401109 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401110 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401111 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401112 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401113 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401114 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401115 =  " & dtJ07021FZS8("tb2_J0011").ToString
                    End If
                    ' J0012 feeds the J4012 family with the same DIV-to-slot rule; for DIV 47 the
                    ' column is J401202.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401201 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401202 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401203 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401204 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401205 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401206 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401207 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401208 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401209 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401210 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401211 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401212 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401213 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401214 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401215 =  " & dtJ07021FZS8("tb2_J0012").ToString
                    End If
                    ' J0013 feeds the J4013 family at the DIV-chosen slot, for example J401308 for
                    ' DIV 53.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401301 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401302 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401303 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401304 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401305 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401306 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401307 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401308 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401309 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401310 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401311 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401312 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401313 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401314 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401315 =  " & dtJ07021FZS8("tb2_J0013").ToString
                    End If
                    ' J0014 feeds the J4014 family at the DIV-chosen slot, for example J401412 for
                    ' DIV 57.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401401 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401402 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401403 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401404 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401405 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401406 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401407 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401408 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401409 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401410 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401411 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401412 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401413 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401414 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401415 =  " & dtJ07021FZS8("tb2_J0014").ToString
                    End If
                    ' J0015 feeds the J4015 family at the DIV-chosen slot, for example J401515 for
                    ' DIV 60.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401501 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401502 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401503 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401504 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401505 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401506 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401507 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401508 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401509 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401510 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401511 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401512 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401513 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401514 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401515 =  " & dtJ07021FZS8("tb2_J0015").ToString
                    End If
                    ' The numbering skips from J0015 to J0017, and from the J4015 family to the
                    ' J4017 family. J0017 lands in J4017 at the DIV-chosen slot, for example
                    ' J401701 for DIV 46.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401701 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401702 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401703 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401704 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401705 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401706 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401707 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401708 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401709 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401710 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401711 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401712 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401713 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401714 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401715 =  " & dtJ07021FZS8("tb2_J0017").ToString
                    End If
                    ' J0018 feeds the J4018 family at the DIV-chosen slot, for example J401806 for
                    ' DIV 51.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401801 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401802 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401803 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401804 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401805 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401806 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401807 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401808 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401809 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401810 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401811 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401812 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401813 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401814 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401815 =  " & dtJ07021FZS8("tb2_J0018").ToString
                    End If
                    ' J0019 feeds the J4019 family at the DIV-chosen slot, for example J401909 for
                    ' DIV 54. This is the last assignment appended before the NULL rewrite and the
                    ' WHERE clause.
                    If dtJ07021FZS8("tb2_DIV") = 46 Then
                        Sql_UPDATE &= ",J401901 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 47 Then
                        Sql_UPDATE &= ",J401902 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 48 Then
                        Sql_UPDATE &= ",J401903 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 49 Then
                        Sql_UPDATE &= ",J401904 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 50 Then
                        Sql_UPDATE &= ",J401905 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 51 Then
                        Sql_UPDATE &= ",J401906 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 52 Then
                        Sql_UPDATE &= ",J401907 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 53 Then
                        Sql_UPDATE &= ",J401908 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 54 Then
                        Sql_UPDATE &= ",J401909 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 55 Then
                        Sql_UPDATE &= ",J401910 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 56 Then
                        Sql_UPDATE &= ",J401911 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 57 Then
                        Sql_UPDATE &= ",J401912 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 58 Then
                        Sql_UPDATE &= ",J401913 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 59 Then
                        Sql_UPDATE &= ",J401914 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    If dtJ07021FZS8("tb2_DIV") = 60 Then
                        Sql_UPDATE &= ",J401915 =  " & dtJ07021FZS8("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    Sql_UPDATE = Sql_UPDATE.Substring(0, nullPos) & (Sql_UPDATE.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from this joined row's tb1 columns, so the UPDATE hits exactly
                    ' the JISYFINP4 row the pair came from. NENDO is quoted with its single quotes
                    ' doubled, while TCD and HCD are concatenated unquoted, so their text must be
                    ' valid SQL numbers. The trailing semicolon matches the one on the SELECT.
                    Sql_UPDATE += " where NENDO = '" & Replace(dtJ07021FZS8("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dtJ07021FZS8("tb1_TCD") & " and HCD = " & dtJ07021FZS8("tb1_HCD") & ";"
                    ' One statement runs per joined row. A JISYFINP4 key with several DIV partners
                    ' therefore receives several updates, each writing a different slot and
                    ' leaving the other slots as they were.
                    db.ExecuteSql(Sql_UPDATE, -1)
                Loop
            End If
            ' Reached only after every row has been read and its UPDATE sent without an exception,
            ' including the case where there were no rows.
            J07021FZS8 = True
        Catch ex As Exception
            ' Prefixing the function name identifies which step failed, and passing ex as the
            ' inner exception keeps the original error and stack trace. A failure part-way leaves
            ' the updates already run for earlier rows in place unless something outside this code
            ' rolls them back.
            Throw New Exception("J07021FZS8 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both the success and the failure path. The Nothing check
            ' covers the case where ExecuteSql2 threw before any reader was assigned.
            If dtJ07021FZS8 IsNot Nothing Then
                dtJ07021FZS8.Dispose()
            End If
        End Try
    End Function
End Class
