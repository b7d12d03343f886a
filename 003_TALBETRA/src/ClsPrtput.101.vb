' Copies values from the JISY08F31B rows whose DIV is 19 to 27 into the matching JISYFINP3 row,
' giving each division its own set of columns. A single join query, filtered to the current gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pairs each JISYFINP3 row with those JISY08F31B rows. For every joined row
' one UPDATE is built and run through db.ExecuteSql. Each update writes up to nine source fields
' into columns whose last two digits are DIV minus 18. The query and the updates both go through
' the shared db object, and every update runs while the query's reader is still open. The method
' returns True once all rows are processed; on failure it rethrows with its own name prefixed.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Reads the joined rows and issues one UPDATE per row, so a JISYFINP3 key with several DIV
    ''' rows receives several updates, each filling a different column suffix. Returns True on
    ''' completion, including when the query finds no rows; a failure reaches the caller as an
    ''' exception rather than as False.
    ''' </summary>
    Public Function J07036FS7() As Boolean

        ' Declared outside the Try so the Finally block can dispose it. If the query itself throws
        ' before assignment, it stays Nothing.
        Dim dbReader As OdbcDataReader = Nothing

        ' Set to True only after the loop finishes; because the Catch rethrows, this initial False
        ' is not what reaches the caller.
        Dim rtn As Boolean = False

        ' Every column is aliased with its table prefix so the reader can look fields up by name
        ' without ambiguity, since both tables carry NENDO, TCD and HCD.
        Dim strSQL As String = "select "
        ' The key columns come from tb1 and are reused in the UPDATE's where clause, so each
        ' update targets the JISYFINP3 row or rows with the key that produced the joined record.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The tb1 columns follow the pattern J301, then a group digit (0 to 5 or 7 to 9), then a
        ' two-digit suffix 01 to 15. The loop below writes only suffixes 01 to 09.
        strSQL += ",tb1.J301001 as tb1_J301001"
        strSQL += ",tb1.J301002 as tb1_J301002"
        strSQL += ",tb1.J301003 as tb1_J301003"
        strSQL += ",tb1.J301004 as tb1_J301004"
        strSQL += ",tb1.J301005 as tb1_J301005"
        strSQL += ",tb1.J301006 as tb1_J301006"
        strSQL += ",tb1.J301007 as tb1_J301007"
        strSQL += ",tb1.J301008 as tb1_J301008"
        strSQL += ",tb1.J301009 as tb1_J301009"
        strSQL += ",tb1.J301010 as tb1_J301010"
        strSQL += ",tb1.J301011 as tb1_J301011"
        strSQL += ",tb1.J301012 as tb1_J301012"
        strSQL += ",tb1.J301013 as tb1_J301013"
        strSQL += ",tb1.J301014 as tb1_J301014"
        strSQL += ",tb1.J301015 as tb1_J301015"
        strSQL += ",tb1.J301101 as tb1_J301101"
        strSQL += ",tb1.J301102 as tb1_J301102"
        strSQL += ",tb1.J301103 as tb1_J301103"
        strSQL += ",tb1.J301104 as tb1_J301104"
        strSQL += ",tb1.J301105 as tb1_J301105"
        strSQL += ",tb1.J301106 as tb1_J301106"
        strSQL += ",tb1.J301107 as tb1_J301107"
        strSQL += ",tb1.J301108 as tb1_J301108"
        strSQL += ",tb1.J301109 as tb1_J301109"
        strSQL += ",tb1.J301110 as tb1_J301110"
        strSQL += ",tb1.J301111 as tb1_J301111"
        strSQL += ",tb1.J301112 as tb1_J301112"
        strSQL += ",tb1.J301113 as tb1_J301113"
        strSQL += ",tb1.J301114 as tb1_J301114"
        strSQL += ",tb1.J301115 as tb1_J301115"
        strSQL += ",tb1.J301201 as tb1_J301201"
        strSQL += ",tb1.J301202 as tb1_J301202"
        strSQL += ",tb1.J301203 as tb1_J301203"
        strSQL += ",tb1.J301204 as tb1_J301204"
        strSQL += ",tb1.J301205 as tb1_J301205"
        strSQL += ",tb1.J301206 as tb1_J301206"
        strSQL += ",tb1.J301207 as tb1_J301207"
        strSQL += ",tb1.J301208 as tb1_J301208"
        strSQL += ",tb1.J301209 as tb1_J301209"
        strSQL += ",tb1.J301210 as tb1_J301210"
        strSQL += ",tb1.J301211 as tb1_J301211"
        strSQL += ",tb1.J301212 as tb1_J301212"
        strSQL += ",tb1.J301213 as tb1_J301213"
        strSQL += ",tb1.J301214 as tb1_J301214"
        strSQL += ",tb1.J301215 as tb1_J301215"
        strSQL += ",tb1.J301301 as tb1_J301301"
        strSQL += ",tb1.J301302 as tb1_J301302"
        strSQL += ",tb1.J301303 as tb1_J301303"
        strSQL += ",tb1.J301304 as tb1_J301304"
        strSQL += ",tb1.J301305 as tb1_J301305"
        strSQL += ",tb1.J301306 as tb1_J301306"
        strSQL += ",tb1.J301307 as tb1_J301307"
        strSQL += ",tb1.J301308 as tb1_J301308"
        strSQL += ",tb1.J301309 as tb1_J301309"
        strSQL += ",tb1.J301310 as tb1_J301310"
        strSQL += ",tb1.J301311 as tb1_J301311"
        strSQL += ",tb1.J301312 as tb1_J301312"
        strSQL += ",tb1.J301313 as tb1_J301313"
        strSQL += ",tb1.J301314 as tb1_J301314"
        strSQL += ",tb1.J301315 as tb1_J301315"
        strSQL += ",tb1.J301401 as tb1_J301401"
        strSQL += ",tb1.J301402 as tb1_J301402"
        strSQL += ",tb1.J301403 as tb1_J301403"
        strSQL += ",tb1.J301404 as tb1_J301404"
        strSQL += ",tb1.J301405 as tb1_J301405"
        strSQL += ",tb1.J301406 as tb1_J301406"
        strSQL += ",tb1.J301407 as tb1_J301407"
        strSQL += ",tb1.J301408 as tb1_J301408"
        strSQL += ",tb1.J301409 as tb1_J301409"
        strSQL += ",tb1.J301410 as tb1_J301410"
        strSQL += ",tb1.J301411 as tb1_J301411"
        strSQL += ",tb1.J301412 as tb1_J301412"
        strSQL += ",tb1.J301413 as tb1_J301413"
        strSQL += ",tb1.J301414 as tb1_J301414"
        strSQL += ",tb1.J301415 as tb1_J301415"
        strSQL += ",tb1.J301501 as tb1_J301501"
        strSQL += ",tb1.J301502 as tb1_J301502"
        strSQL += ",tb1.J301503 as tb1_J301503"
        strSQL += ",tb1.J301504 as tb1_J301504"
        strSQL += ",tb1.J301505 as tb1_J301505"
        strSQL += ",tb1.J301506 as tb1_J301506"
        strSQL += ",tb1.J301507 as tb1_J301507"
        strSQL += ",tb1.J301508 as tb1_J301508"
        strSQL += ",tb1.J301509 as tb1_J301509"
        strSQL += ",tb1.J301510 as tb1_J301510"
        strSQL += ",tb1.J301511 as tb1_J301511"
        strSQL += ",tb1.J301512 as tb1_J301512"
        strSQL += ",tb1.J301513 as tb1_J301513"
        strSQL += ",tb1.J301514 as tb1_J301514"
        strSQL += ",tb1.J301515 as tb1_J301515"
        ' Group 6 is absent here, just as J0016 is absent among the tb2 fields below.
        strSQL += ",tb1.J301701 as tb1_J301701"
        strSQL += ",tb1.J301702 as tb1_J301702"
        strSQL += ",tb1.J301703 as tb1_J301703"
        strSQL += ",tb1.J301704 as tb1_J301704"
        strSQL += ",tb1.J301705 as tb1_J301705"
        strSQL += ",tb1.J301706 as tb1_J301706"
        strSQL += ",tb1.J301707 as tb1_J301707"
        strSQL += ",tb1.J301708 as tb1_J301708"
        strSQL += ",tb1.J301709 as tb1_J301709"
        strSQL += ",tb1.J301710 as tb1_J301710"
        strSQL += ",tb1.J301711 as tb1_J301711"
        strSQL += ",tb1.J301712 as tb1_J301712"
        strSQL += ",tb1.J301713 as tb1_J301713"
        strSQL += ",tb1.J301714 as tb1_J301714"
        strSQL += ",tb1.J301715 as tb1_J301715"
        strSQL += ",tb1.J301801 as tb1_J301801"
        strSQL += ",tb1.J301802 as tb1_J301802"
        strSQL += ",tb1.J301803 as tb1_J301803"
        strSQL += ",tb1.J301804 as tb1_J301804"
        strSQL += ",tb1.J301805 as tb1_J301805"
        strSQL += ",tb1.J301806 as tb1_J301806"
        strSQL += ",tb1.J301807 as tb1_J301807"
        strSQL += ",tb1.J301808 as tb1_J301808"
        strSQL += ",tb1.J301809 as tb1_J301809"
        strSQL += ",tb1.J301810 as tb1_J301810"
        strSQL += ",tb1.J301811 as tb1_J301811"
        strSQL += ",tb1.J301812 as tb1_J301812"
        strSQL += ",tb1.J301813 as tb1_J301813"
        strSQL += ",tb1.J301814 as tb1_J301814"
        strSQL += ",tb1.J301815 as tb1_J301815"
        strSQL += ",tb1.J301901 as tb1_J301901"
        strSQL += ",tb1.J301902 as tb1_J301902"
        strSQL += ",tb1.J301903 as tb1_J301903"
        strSQL += ",tb1.J301904 as tb1_J301904"
        strSQL += ",tb1.J301905 as tb1_J301905"
        strSQL += ",tb1.J301906 as tb1_J301906"
        strSQL += ",tb1.J301907 as tb1_J301907"
        strSQL += ",tb1.J301908 as tb1_J301908"
        strSQL += ",tb1.J301909 as tb1_J301909"
        strSQL += ",tb1.J301910 as tb1_J301910"
        strSQL += ",tb1.J301911 as tb1_J301911"
        strSQL += ",tb1.J301912 as tb1_J301912"
        strSQL += ",tb1.J301913 as tb1_J301913"
        strSQL += ",tb1.J301914 as tb1_J301914"
        strSQL += ",tb1.J301915 as tb1_J301915"
        ' DIV picks the target suffix, and J0010 to J0019 (without J0016) supply the values. The
        ' group digit of the target column equals the last digit of the source field name, so
        ' J0013 feeds the J3013 columns.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is both the read source and the update target of this method.
        strSQL += " from JISYFINP3 as tb1"
        ' The inner join drops JISYFINP3 rows that have no matching JISY08F31B row, so those rows
        ' receive no update at all.
        strSQL += " inner join JISY08F31B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to the nine values the loop maps to suffixes 01 to 09. A DIV outside this
        ' range would yield an update that only reassigns NENDO, and this filter keeps such rows
        ' out.
        strSQL += " where tb2.DIV between 19 and 27"
        ' NENDO is compared as quoted text and TCD as an unquoted number, taken from the shared
        ' fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must hold the wanted values before the call.
        ' Ordering by DIV makes the updates run from suffix 01 upward. Rows that share a key and a
        ' DIV have no fixed order among themselves, so the last one read wins.
        strSQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop, while each UPDATE runs through
            ' db.ExecuteSql on the same db object.
            dbReader = db.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped, the table is left unchanged, and the method still
            ' returns True.
            If dbReader.HasRows Then
                ' Read returns False after the last row, ending the loop. Each pass handles one
                ' JISYFINP3 key paired with one DIV.
                Do Until dbReader.Read = False
                    ' A fresh statement is built for each row, so columns set for one DIV never
                    ' carry over into the update for the next.
                    Dim OKRECEIVEUPDATE As String = "UPDATE JISYFINP3 SET "

                    ' Setting NENDO to its own value gives the SET list a fixed first entry, so
                    ' every later assignment can start with a comma whatever DIV is. It also keeps
                    ' the statement valid if no DIV branch matches. Single quotes are doubled so
                    ' the value stays inside its literal.
                    OKRECEIVEUPDATE += " NENDO =  " & "'" + dbReader("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' Each chain of nine tests fires exactly one branch, because the where clause
                    ' limits DIV to 19 to 27. The suffix is DIV minus 18, so DIV 19 writes suffix
                    ' 01 and DIV 27 writes suffix 09. J0010 alone is written as a quoted string
                    ' with doubled quotes instead of going through ToSqlLiteral.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301001 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301002 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301003 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301004 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Worked example: DIV 23 gives 23 - 18 = 5. This row writes J301005 here, then
                    ' J301105, J301205 and so on through J301905 in the later chains, eight
                    ' columns in total.
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301005 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301006 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301007 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301008 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301009 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' From here on the values pass through ToSqlLiteral. Its result is placed
                    ' directly after the equals sign with no added quotes, so it must already be a
                    ' complete SQL literal.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301101 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301102 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301103 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301104 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301105 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301106 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301107 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301108 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301109 =  " & ToSqlLiteral(dbReader("tb2_J0011"))
                    End If
                    ' Same mapping: a row with DIV 20 sets J301202 from J0012, alongside J301002
                    ' and J301102 set earlier in the same statement.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301201 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301202 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301203 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301204 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301205 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301206 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301207 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301208 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301209 =  " & ToSqlLiteral(dbReader("tb2_J0012"))
                    End If
                    ' The SET entries follow the order of the group chains, not the table's column
                    ' order. That has no effect on the result, because each column appears at most
                    ' once per statement.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301301 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301302 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301303 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301304 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301305 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301306 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301307 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301308 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301309 =  " & ToSqlLiteral(dbReader("tb2_J0013"))
                    End If
                    ' J0014 feeds the J3014 columns. A key with all nine DIV rows present ends
                    ' with J301401 to J301409 filled, one per update.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301401 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301402 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301403 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301404 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301405 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301406 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301407 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301408 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301409 =  " & ToSqlLiteral(dbReader("tb2_J0014"))
                    End If
                    ' If a DIV value has no row for a key, the matching suffix column in every
                    ' group keeps whatever it held before this method ran.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301501 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301502 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301503 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301504 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301505 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301506 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301507 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301508 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301509 =  " & ToSqlLiteral(dbReader("tb2_J0015"))
                    End If
                    ' Group 7 follows group 5 directly, because neither the query nor the updates
                    ' touch a J0016 or J3016 column.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301701 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301702 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301703 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301704 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301705 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301706 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301707 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301708 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301709 =  " & ToSqlLiteral(dbReader("tb2_J0017"))
                    End If
                    ' J0018 feeds the J3018 columns. All eight assignments a row receives share
                    ' the same suffix, so a single update never mixes DIVs.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301801 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301802 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301803 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301804 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301805 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301806 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301807 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301808 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301809 =  " & ToSqlLiteral(dbReader("tb2_J0018"))
                    End If
                    ' This is the last chain; after it the statement holds NENDO plus eight column
                    ' assignments for the row's DIV.
                    If dbReader("tb2_DIV") = 19 Then
                        OKRECEIVEUPDATE += ",J301901 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 20 Then
                        OKRECEIVEUPDATE += ",J301902 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 21 Then
                        OKRECEIVEUPDATE += ",J301903 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 22 Then
                        OKRECEIVEUPDATE += ",J301904 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 23 Then
                        OKRECEIVEUPDATE += ",J301905 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 24 Then
                        OKRECEIVEUPDATE += ",J301906 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 25 Then
                        OKRECEIVEUPDATE += ",J301907 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 26 Then
                        OKRECEIVEUPDATE += ",J301908 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If
                    If dbReader("tb2_DIV") = 27 Then
                        OKRECEIVEUPDATE += ",J301909 =  " & ToSqlLiteral(dbReader("tb2_J0019"))
                    End If

                    ' The where clause reuses the key read from tb1. NENDO is quoted and escaped
                    ' like the SET value, while TCD and HCD are joined in as bare values, so they
                    ' must be numeric for the statement to parse.
                    OKRECEIVEUPDATE += " where NENDO = '" & dbReader("tb1_NENDO").ToString.Replace("'", "''") & "'" & _
                                       " and TCD = " & dbReader("tb1_TCD") & _
                                       " and HCD = " & dbReader("tb1_HCD") & ";"
                    ' Each update runs at once inside the loop, so an exception part way through
                    ' arrives after the earlier updates from this loop have already been sent.
                    db.ExecuteSql(OKRECEIVEUPDATE, -1)
                Loop
            End If
            ' Reached only when every row has been processed without an error.
            rtn = True
            ' Leaves the Try block; the Finally block still runs before the Return below.
            Exit Try

        Catch ex As Exception

            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' the caller can see where the failure arose and what caused it.
            Throw New Exception("J07036FS7 " & ex.Message, ex)

        Finally
            ' Covers the case where ExecuteSql2 threw and dbReader was never assigned.
            If dbReader IsNot Nothing Then
                ' Releasing the reader here covers both the normal path and the error path.
                dbReader.Dispose()
            End If
        End Try

        ' Only True can reach this point, since every failure leaves through the rethrow.
        Return rtn

    End Function

End Class
