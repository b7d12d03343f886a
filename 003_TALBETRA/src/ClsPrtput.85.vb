' Copies per-division figures from JISY08F31C into matching rows of JISYFINP4 for one NENDO and
' one TCD, taken from the globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07033FS8 reads the inner join of the
' two tables on NENDO, TCD and HCD for DIV 28 through 36. For each joined row it builds one UPDATE
' against the JISYFINP4 row with the same key and runs it. DIV picks the column suffix: DIV 28
' fills the columns ending in 01 and DIV 36 those ending in 09, with one column per copied source
' field. All SQL goes through the shared db object, where ExecuteSql2 returns the reader and
' ExecuteSql runs each update while that reader is still open.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True after every joined row has been written back. Any failure is rethrown with the
    ''' method name added, so the caller gets either True or an exception, never False.
    ''' </summary>
    Public Function J07033FS8() As Boolean
        ' Declared outside the Try so the Finally block can reach it, including when the query
        ' itself fails before the reader is assigned.
        Dim RS As Odbc.OdbcDataReader = Nothing
        ' Stays False until the whole read-and-update loop has finished.
        Dim RTN As Boolean = False
        ' Every selected column gets an alias with its table prefix (tb1_ or tb2_), so the reader
        ' can address fields from both tables by unique names. The loop reads tb1_NENDO, tb1_TCD
        ' and tb1_HCD for the key, and tb2_DIV with the nine tb2 J00xx fields for the values.
        Dim SSQL As String = "select "
        SSQL += " tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.J401001 as tb1_J401001"
        SSQL += ",tb1.J401002 as tb1_J401002"
        SSQL += ",tb1.J401003 as tb1_J401003"
        SSQL += ",tb1.J401004 as tb1_J401004"
        SSQL += ",tb1.J401005 as tb1_J401005"
        SSQL += ",tb1.J401006 as tb1_J401006"
        SSQL += ",tb1.J401007 as tb1_J401007"
        SSQL += ",tb1.J401008 as tb1_J401008"
        SSQL += ",tb1.J401009 as tb1_J401009"
        SSQL += ",tb1.J401010 as tb1_J401010"
        SSQL += ",tb1.J401011 as tb1_J401011"
        SSQL += ",tb1.J401012 as tb1_J401012"
        SSQL += ",tb1.J401013 as tb1_J401013"
        SSQL += ",tb1.J401014 as tb1_J401014"
        SSQL += ",tb1.J401015 as tb1_J401015"
        SSQL += ",tb1.J401101 as tb1_J401101"
        SSQL += ",tb1.J401102 as tb1_J401102"
        SSQL += ",tb1.J401103 as tb1_J401103"
        SSQL += ",tb1.J401104 as tb1_J401104"
        SSQL += ",tb1.J401105 as tb1_J401105"
        SSQL += ",tb1.J401106 as tb1_J401106"
        SSQL += ",tb1.J401107 as tb1_J401107"
        SSQL += ",tb1.J401108 as tb1_J401108"
        SSQL += ",tb1.J401109 as tb1_J401109"
        SSQL += ",tb1.J401110 as tb1_J401110"
        SSQL += ",tb1.J401111 as tb1_J401111"
        SSQL += ",tb1.J401112 as tb1_J401112"
        SSQL += ",tb1.J401113 as tb1_J401113"
        SSQL += ",tb1.J401114 as tb1_J401114"
        SSQL += ",tb1.J401115 as tb1_J401115"
        SSQL += ",tb1.J401201 as tb1_J401201"
        SSQL += ",tb1.J401202 as tb1_J401202"
        SSQL += ",tb1.J401203 as tb1_J401203"
        SSQL += ",tb1.J401204 as tb1_J401204"
        SSQL += ",tb1.J401205 as tb1_J401205"
        SSQL += ",tb1.J401206 as tb1_J401206"
        SSQL += ",tb1.J401207 as tb1_J401207"
        SSQL += ",tb1.J401208 as tb1_J401208"
        SSQL += ",tb1.J401209 as tb1_J401209"
        SSQL += ",tb1.J401210 as tb1_J401210"
        SSQL += ",tb1.J401211 as tb1_J401211"
        SSQL += ",tb1.J401212 as tb1_J401212"
        SSQL += ",tb1.J401213 as tb1_J401213"
        SSQL += ",tb1.J401214 as tb1_J401214"
        SSQL += ",tb1.J401215 as tb1_J401215"
        SSQL += ",tb1.J401301 as tb1_J401301"
        SSQL += ",tb1.J401302 as tb1_J401302"
        SSQL += ",tb1.J401303 as tb1_J401303"
        SSQL += ",tb1.J401304 as tb1_J401304"
        SSQL += ",tb1.J401305 as tb1_J401305"
        SSQL += ",tb1.J401306 as tb1_J401306"
        SSQL += ",tb1.J401307 as tb1_J401307"
        SSQL += ",tb1.J401308 as tb1_J401308"
        SSQL += ",tb1.J401309 as tb1_J401309"
        SSQL += ",tb1.J401310 as tb1_J401310"
        SSQL += ",tb1.J401311 as tb1_J401311"
        SSQL += ",tb1.J401312 as tb1_J401312"
        SSQL += ",tb1.J401313 as tb1_J401313"
        SSQL += ",tb1.J401314 as tb1_J401314"
        SSQL += ",tb1.J401315 as tb1_J401315"
        SSQL += ",tb1.J401401 as tb1_J401401"
        SSQL += ",tb1.J401402 as tb1_J401402"
        SSQL += ",tb1.J401403 as tb1_J401403"
        SSQL += ",tb1.J401404 as tb1_J401404"
        SSQL += ",tb1.J401405 as tb1_J401405"
        SSQL += ",tb1.J401406 as tb1_J401406"
        SSQL += ",tb1.J401407 as tb1_J401407"
        SSQL += ",tb1.J401408 as tb1_J401408"
        SSQL += ",tb1.J401409 as tb1_J401409"
        SSQL += ",tb1.J401410 as tb1_J401410"
        SSQL += ",tb1.J401411 as tb1_J401411"
        SSQL += ",tb1.J401412 as tb1_J401412"
        SSQL += ",tb1.J401413 as tb1_J401413"
        SSQL += ",tb1.J401414 as tb1_J401414"
        SSQL += ",tb1.J401415 as tb1_J401415"
        SSQL += ",tb1.J401501 as tb1_J401501"
        SSQL += ",tb1.J401502 as tb1_J401502"
        SSQL += ",tb1.J401503 as tb1_J401503"
        SSQL += ",tb1.J401504 as tb1_J401504"
        SSQL += ",tb1.J401505 as tb1_J401505"
        SSQL += ",tb1.J401506 as tb1_J401506"
        SSQL += ",tb1.J401507 as tb1_J401507"
        SSQL += ",tb1.J401508 as tb1_J401508"
        SSQL += ",tb1.J401509 as tb1_J401509"
        SSQL += ",tb1.J401510 as tb1_J401510"
        SSQL += ",tb1.J401511 as tb1_J401511"
        SSQL += ",tb1.J401512 as tb1_J401512"
        SSQL += ",tb1.J401513 as tb1_J401513"
        SSQL += ",tb1.J401514 as tb1_J401514"
        SSQL += ",tb1.J401515 as tb1_J401515"
        SSQL += ",tb1.J401701 as tb1_J401701"
        SSQL += ",tb1.J401702 as tb1_J401702"
        SSQL += ",tb1.J401703 as tb1_J401703"
        SSQL += ",tb1.J401704 as tb1_J401704"
        SSQL += ",tb1.J401705 as tb1_J401705"
        SSQL += ",tb1.J401706 as tb1_J401706"
        SSQL += ",tb1.J401707 as tb1_J401707"
        SSQL += ",tb1.J401708 as tb1_J401708"
        SSQL += ",tb1.J401709 as tb1_J401709"
        SSQL += ",tb1.J401710 as tb1_J401710"
        SSQL += ",tb1.J401711 as tb1_J401711"
        SSQL += ",tb1.J401712 as tb1_J401712"
        SSQL += ",tb1.J401713 as tb1_J401713"
        SSQL += ",tb1.J401714 as tb1_J401714"
        SSQL += ",tb1.J401715 as tb1_J401715"
        SSQL += ",tb1.J401801 as tb1_J401801"
        SSQL += ",tb1.J401802 as tb1_J401802"
        SSQL += ",tb1.J401803 as tb1_J401803"
        SSQL += ",tb1.J401804 as tb1_J401804"
        SSQL += ",tb1.J401805 as tb1_J401805"
        SSQL += ",tb1.J401806 as tb1_J401806"
        SSQL += ",tb1.J401807 as tb1_J401807"
        SSQL += ",tb1.J401808 as tb1_J401808"
        SSQL += ",tb1.J401809 as tb1_J401809"
        SSQL += ",tb1.J401810 as tb1_J401810"
        SSQL += ",tb1.J401811 as tb1_J401811"
        SSQL += ",tb1.J401812 as tb1_J401812"
        SSQL += ",tb1.J401813 as tb1_J401813"
        SSQL += ",tb1.J401814 as tb1_J401814"
        SSQL += ",tb1.J401815 as tb1_J401815"
        SSQL += ",tb1.J401901 as tb1_J401901"
        SSQL += ",tb1.J401902 as tb1_J401902"
        SSQL += ",tb1.J401903 as tb1_J401903"
        SSQL += ",tb1.J401904 as tb1_J401904"
        SSQL += ",tb1.J401905 as tb1_J401905"
        SSQL += ",tb1.J401906 as tb1_J401906"
        SSQL += ",tb1.J401907 as tb1_J401907"
        SSQL += ",tb1.J401908 as tb1_J401908"
        SSQL += ",tb1.J401909 as tb1_J401909"
        SSQL += ",tb1.J401910 as tb1_J401910"
        SSQL += ",tb1.J401911 as tb1_J401911"
        SSQL += ",tb1.J401912 as tb1_J401912"
        SSQL += ",tb1.J401913 as tb1_J401913"
        SSQL += ",tb1.J401914 as tb1_J401914"
        SSQL += ",tb1.J401915 as tb1_J401915"
        ' DIV decides which column suffix is written. J0010 through J0015 and J0017 through J0019
        ' are the nine values copied for that division.
        SSQL += ",tb2.DIV as tb2_DIV"
        SSQL += ",tb2.J0010 as tb2_J0010"
        SSQL += ",tb2.J0011 as tb2_J0011"
        SSQL += ",tb2.J0012 as tb2_J0012"
        SSQL += ",tb2.J0013 as tb2_J0013"
        SSQL += ",tb2.J0014 as tb2_J0014"
        SSQL += ",tb2.J0015 as tb2_J0015"
        SSQL += ",tb2.J0017 as tb2_J0017"
        SSQL += ",tb2.J0018 as tb2_J0018"
        SSQL += ",tb2.J0019 as tb2_J0019"

        ' The selected row of JISYFINP4 is also the row the UPDATE later targets, matched by its
        ' own NENDO, TCD and HCD.
        SSQL += " from JISYFINP4 as tb1"
        ' Because this is an inner join, a JISYFINP4 row with no JISY08F31C row for its key gets
        ' no update. A key with several divisions yields one result row, and so one UPDATE, per
        ' division.
        SSQL += " inner join JISY08F31C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to 28–36, the only values the If blocks below handle, so each row read
        ' matches exactly one branch in every block.
        SSQL += " where tb2.DIV between 28 and 36"
        ' NENDO is compared as quoted text and TCD as an unquoted number, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must
        ' render through ToString as a numeric literal. Both globals must be set before this
        ' method is called.
        SSQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Rows are processed in DIV order. If one key has two rows with the same DIV, the UPDATE
        ' from the row read later overwrites the earlier one, since both write the same columns.
        SSQL += " order by tb2.DIV;"
        Try
            ' The reader comes from the shared db helper and stays open for the whole loop, while
            ' each UPDATE is sent through the same helper.
            RS = db.ExecuteSql2(SSQL, -1)

            ' When the join returns no rows the loop is skipped, nothing is updated, and the
            ' method still ends with True.
            If RS.HasRows = True Then
                ' Each Read moves to the next joined row, and every field used below is taken from
                ' the current row only.
                While RS.Read

                    ' One UPDATE is built per joined row, so a JISYFINP4 row whose key has several
                    ' divisions is written once per division, each time touching a different
                    ' column set.
                    Dim LSSQL As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value. This gives the SET list a first assignment,
                    ' so every fragment that follows can begin with a comma.
                    LSSQL += " NENDO =  " & "'" + RS("tb1_NENDO") + "'"

                    ' Each block of nine Ifs maps DIV to a two-digit suffix equal to DIV minus 27.
                    ' DIV 28 writes J401001, DIV 33 writes J401006 and DIV 36 writes J401009, and
                    ' exactly one branch per block fires.
                    If RS("tb2_DIV") = 28 Then
                        ' J0010 goes in as a quoted text literal. The other eight fields go in
                        ' unquoted through ToString, so they must be numbers. A DBNull renders
                        ' as an empty string, which leaves an assignment with no value; that
                        ' assignment is given NULL before the WHERE clause is added.
                        LSSQL += ",J401001 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401002 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401003 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401004 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401005 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401006 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401007 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401008 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401009 =  " & "'" + RS("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks where the numeric assignments begin. The NULL substitution later
                    ' rewrites only the text after this point. The NENDO literal and the quoted
                    ' J0010 value before it stay exactly as read, even if that text contains an
                    ' equals sign, two spaces and a comma.
                    Dim nullPos As Integer = LSSQL.Length
                    ' J0011 goes to the J4011 column for this division's suffix. DIV 30, for
                    ' example, writes J401103.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401101 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401102 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401103 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401104 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401105 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401106 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401107 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401108 =  " & RS("tb2_J0011").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401109 =  " & RS("tb2_J0011").ToString()
                    End If

                    ' J0012 follows the same suffix rule into the J4012 columns. DIV 31 writes
                    ' J401204.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401201 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401202 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401203 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401204 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401205 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401206 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401207 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401208 =  " & RS("tb2_J0012").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401209 =  " & RS("tb2_J0012").ToString()
                    End If

                    ' J0013 goes to the J4013 columns. Its fragment is unquoted like the other
                    ' numeric fields, so a DBNull here becomes an assignment with no value until
                    ' the NULL substitution fills it.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401301 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401302 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401303 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401304 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401305 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401306 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401307 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401308 =  " & RS("tb2_J0013").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401309 =  " & RS("tb2_J0013").ToString()
                    End If

                    ' J0014 goes to the J4014 columns with the same DIV-minus-27 suffix.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401401 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401402 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401403 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401404 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401405 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401406 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401407 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401408 =  " & RS("tb2_J0014").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401409 =  " & RS("tb2_J0014").ToString()
                    End If

                    ' J0015 goes to the J4015 columns. DIV 36 writes J401509.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401501 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401502 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401503 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401504 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401505 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401506 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401507 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401508 =  " & RS("tb2_J0015").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401509 =  " & RS("tb2_J0015").ToString()
                    End If

                    ' No J4016 column is assigned anywhere in this method, and J0016 is not
                    ' selected. After J0015 the next group is J0017 into the J4017 columns.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401701 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401702 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401703 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401704 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401705 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401706 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401707 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401708 =  " & RS("tb2_J0017").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401709 =  " & RS("tb2_J0017").ToString()
                    End If

                    ' J0018 goes to the J4018 columns. DIV 28 writes J401801.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401801 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401802 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401803 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401804 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401805 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401806 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401807 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401808 =  " & RS("tb2_J0018").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401809 =  " & RS("tb2_J0018").ToString()
                    End If

                    ' This is the last assignment in the list. After it the string ends either
                    ' with a value or, when J0019 is DBNull, with an equals sign and two spaces.
                    ' The NULL substitution catches that case only because it first appends a
                    ' comma.
                    If RS("tb2_DIV") = 28 Then
                        LSSQL += ",J401901 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 29 Then
                        LSSQL += ",J401902 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 30 Then
                        LSSQL += ",J401903 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 31 Then
                        LSSQL += ",J401904 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 32 Then
                        LSSQL += ",J401905 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 33 Then
                        LSSQL += ",J401906 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 34 Then
                        LSSQL += ",J401907 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 35 Then
                        LSSQL += ",J401908 =  " & RS("tb2_J0019").ToString()
                    End If
                    If RS("tb2_DIV") = 36 Then
                        LSSQL += ",J401909 =  " & RS("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    LSSQL = LSSQL.Substring(0, nullPos) & (LSSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Before the WHERE clause is added, the tail after nullPos had a comma
                    ' appended, every "=  ," replaced with "=  NULL," and trailing commas trimmed.
                    ' For DIV 30 with J0011 DBNull and J0019 equal to 7, ",J401103 =  ,J401203 =
                    ' 5,...,J401903 =  7" becomes ",J401103 =  NULL,J401203 =  5,...,J401903 =
                    ' 7". The key values come from tb1, so only the joined row changes.
                    LSSQL += " where NENDO = '" & RS("tb1_NENDO") & "'"
                    ' TCD and HCD are appended unquoted, so they are compared as numbers, in the
                    ' same way the SELECT compares TCD.
                    LSSQL += " and TCD = " & RS("tb1_TCD")
                    LSSQL += " and HCD = " & RS("tb1_HCD")
                    LSSQL += ";"

                    ' Runs inside the read loop, one statement per joined row. An exception here
                    ' leaves the loop at once, so rows after the failing one are not updated by
                    ' this call.
                    db.ExecuteSql(LSSQL, -1)
                End While
            End If
            ' Reached only when every joined row has been processed without an exception.
            RTN = True
        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so the caller can tell which conversion step failed and still see
            ' the underlying database error.
            Throw New Exception("J07033FS8 " & ex.Message, ex)
        Finally
            ' RS is still Nothing when ExecuteSql2 throws, so it is checked before disposing. It
            ' is disposed on both the normal and the exception path.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        Return RTN
    End Function

End Class
