' Copies figures from JISY09F41 into JISYFINP3 for one NENDO and one TCD, both taken from gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ on the class. J0804FS7 runs a single joined select limited to DIV 19 to 25.
' For each joined row it builds one UPDATE for the matching JISYFINP3 row and sends it through db
' while the reader is still open. The row's DIV picks a column suffix, and each of the nine source
' columns J0010 to J0015 and J0017 to J0019 lands at that suffix in its own J30xx block. Empty
' unquoted values are turned into NULL before the where clause is added, and failure is reported
' only by throwing.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    '共通宣言 ***************************************************************************

    '*************************************************************************************

    '財政状況調 サブルーチン *********************************************************
    '　機能：財政状況調 ************************************************************
    '　備考：失敗すればException
    '************************************************************************************
    Public Function J0804FS7() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader.
        ' If the select itself throws, there is nothing to dispose.
        Dim weReader As OdbcDataReader = Nothing
        ' Set to True only after the loop has finished. A failure leaves through the Throw in the
        ' Catch, so the method either returns True or throws, and it never returns False.
        Dim blnRtn As Boolean = False

        ' The select is assembled one column per line, and every piece after the first starts with
        ' a comma, so a column can be added or removed as a single line.
        Dim Sql As String = ""
        Sql &= "select "
        ' tb1_NENDO, tb1_TCD and tb1_HCD are read back to build the where clause of each update.
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' Every column carries a tb1_ or tb2_ prefix in its alias. Names that exist in both
        ' tables, such as NENDO, TCD and HCD, therefore stay distinct when the reader looks them
        ' up by name.
        Sql &= ",tb1.J301001 as tb1_J301001"
        Sql &= ",tb1.J301002 as tb1_J301002"
        Sql &= ",tb1.J301003 as tb1_J301003"
        Sql &= ",tb1.J301004 as tb1_J301004"
        Sql &= ",tb1.J301005 as tb1_J301005"
        Sql &= ",tb1.J301006 as tb1_J301006"
        Sql &= ",tb1.J301007 as tb1_J301007"
        Sql &= ",tb1.J301008 as tb1_J301008"
        Sql &= ",tb1.J301009 as tb1_J301009"
        Sql &= ",tb1.J301010 as tb1_J301010"
        Sql &= ",tb1.J301011 as tb1_J301011"
        Sql &= ",tb1.J301012 as tb1_J301012"
        Sql &= ",tb1.J301013 as tb1_J301013"
        Sql &= ",tb1.J301014 as tb1_J301014"
        Sql &= ",tb1.J301015 as tb1_J301015"
        ' Each tb1 block runs from suffix 01 to 15, but DIV 19 to 25 maps only to suffixes 01
        ' through 07, so suffixes 08 to 15 are never written by this method.
        Sql &= ",tb1.J301101 as tb1_J301101"
        Sql &= ",tb1.J301102 as tb1_J301102"
        Sql &= ",tb1.J301103 as tb1_J301103"
        Sql &= ",tb1.J301104 as tb1_J301104"
        Sql &= ",tb1.J301105 as tb1_J301105"
        Sql &= ",tb1.J301106 as tb1_J301106"
        Sql &= ",tb1.J301107 as tb1_J301107"
        Sql &= ",tb1.J301108 as tb1_J301108"
        Sql &= ",tb1.J301109 as tb1_J301109"
        Sql &= ",tb1.J301110 as tb1_J301110"
        Sql &= ",tb1.J301111 as tb1_J301111"
        Sql &= ",tb1.J301112 as tb1_J301112"
        Sql &= ",tb1.J301113 as tb1_J301113"
        Sql &= ",tb1.J301114 as tb1_J301114"
        Sql &= ",tb1.J301115 as tb1_J301115"
        Sql &= ",tb1.J301201 as tb1_J301201"
        Sql &= ",tb1.J301202 as tb1_J301202"
        Sql &= ",tb1.J301203 as tb1_J301203"
        Sql &= ",tb1.J301204 as tb1_J301204"
        Sql &= ",tb1.J301205 as tb1_J301205"
        Sql &= ",tb1.J301206 as tb1_J301206"
        Sql &= ",tb1.J301207 as tb1_J301207"
        Sql &= ",tb1.J301208 as tb1_J301208"
        Sql &= ",tb1.J301209 as tb1_J301209"
        Sql &= ",tb1.J301210 as tb1_J301210"
        Sql &= ",tb1.J301211 as tb1_J301211"
        Sql &= ",tb1.J301212 as tb1_J301212"
        Sql &= ",tb1.J301213 as tb1_J301213"
        Sql &= ",tb1.J301214 as tb1_J301214"
        Sql &= ",tb1.J301215 as tb1_J301215"
        Sql &= ",tb1.J301301 as tb1_J301301"
        Sql &= ",tb1.J301302 as tb1_J301302"
        Sql &= ",tb1.J301303 as tb1_J301303"
        Sql &= ",tb1.J301304 as tb1_J301304"
        Sql &= ",tb1.J301305 as tb1_J301305"
        Sql &= ",tb1.J301306 as tb1_J301306"
        Sql &= ",tb1.J301307 as tb1_J301307"
        Sql &= ",tb1.J301308 as tb1_J301308"
        Sql &= ",tb1.J301309 as tb1_J301309"
        Sql &= ",tb1.J301310 as tb1_J301310"
        Sql &= ",tb1.J301311 as tb1_J301311"
        Sql &= ",tb1.J301312 as tb1_J301312"
        Sql &= ",tb1.J301313 as tb1_J301313"
        Sql &= ",tb1.J301314 as tb1_J301314"
        Sql &= ",tb1.J301315 as tb1_J301315"
        Sql &= ",tb1.J301401 as tb1_J301401"
        Sql &= ",tb1.J301402 as tb1_J301402"
        Sql &= ",tb1.J301403 as tb1_J301403"
        Sql &= ",tb1.J301404 as tb1_J301404"
        Sql &= ",tb1.J301405 as tb1_J301405"
        Sql &= ",tb1.J301406 as tb1_J301406"
        Sql &= ",tb1.J301407 as tb1_J301407"
        Sql &= ",tb1.J301408 as tb1_J301408"
        Sql &= ",tb1.J301409 as tb1_J301409"
        Sql &= ",tb1.J301410 as tb1_J301410"
        Sql &= ",tb1.J301411 as tb1_J301411"
        Sql &= ",tb1.J301412 as tb1_J301412"
        Sql &= ",tb1.J301413 as tb1_J301413"
        Sql &= ",tb1.J301414 as tb1_J301414"
        Sql &= ",tb1.J301415 as tb1_J301415"
        Sql &= ",tb1.J301501 as tb1_J301501"
        Sql &= ",tb1.J301502 as tb1_J301502"
        Sql &= ",tb1.J301503 as tb1_J301503"
        Sql &= ",tb1.J301504 as tb1_J301504"
        Sql &= ",tb1.J301505 as tb1_J301505"
        Sql &= ",tb1.J301506 as tb1_J301506"
        Sql &= ",tb1.J301507 as tb1_J301507"
        Sql &= ",tb1.J301508 as tb1_J301508"
        Sql &= ",tb1.J301509 as tb1_J301509"
        Sql &= ",tb1.J301510 as tb1_J301510"
        Sql &= ",tb1.J301511 as tb1_J301511"
        Sql &= ",tb1.J301512 as tb1_J301512"
        Sql &= ",tb1.J301513 as tb1_J301513"
        Sql &= ",tb1.J301514 as tb1_J301514"
        Sql &= ",tb1.J301515 as tb1_J301515"
        Sql &= ",tb1.J301701 as tb1_J301701"
        Sql &= ",tb1.J301702 as tb1_J301702"
        Sql &= ",tb1.J301703 as tb1_J301703"
        Sql &= ",tb1.J301704 as tb1_J301704"
        Sql &= ",tb1.J301705 as tb1_J301705"
        Sql &= ",tb1.J301706 as tb1_J301706"
        Sql &= ",tb1.J301707 as tb1_J301707"
        Sql &= ",tb1.J301708 as tb1_J301708"
        Sql &= ",tb1.J301709 as tb1_J301709"
        Sql &= ",tb1.J301710 as tb1_J301710"
        Sql &= ",tb1.J301711 as tb1_J301711"
        Sql &= ",tb1.J301712 as tb1_J301712"
        Sql &= ",tb1.J301713 as tb1_J301713"
        Sql &= ",tb1.J301714 as tb1_J301714"
        Sql &= ",tb1.J301715 as tb1_J301715"
        Sql &= ",tb1.J301801 as tb1_J301801"
        Sql &= ",tb1.J301802 as tb1_J301802"
        Sql &= ",tb1.J301803 as tb1_J301803"
        Sql &= ",tb1.J301804 as tb1_J301804"
        Sql &= ",tb1.J301805 as tb1_J301805"
        Sql &= ",tb1.J301806 as tb1_J301806"
        Sql &= ",tb1.J301807 as tb1_J301807"
        Sql &= ",tb1.J301808 as tb1_J301808"
        Sql &= ",tb1.J301809 as tb1_J301809"
        Sql &= ",tb1.J301810 as tb1_J301810"
        Sql &= ",tb1.J301811 as tb1_J301811"
        Sql &= ",tb1.J301812 as tb1_J301812"
        Sql &= ",tb1.J301813 as tb1_J301813"
        Sql &= ",tb1.J301814 as tb1_J301814"
        Sql &= ",tb1.J301815 as tb1_J301815"
        Sql &= ",tb1.J301901 as tb1_J301901"
        Sql &= ",tb1.J301902 as tb1_J301902"
        Sql &= ",tb1.J301903 as tb1_J301903"
        Sql &= ",tb1.J301904 as tb1_J301904"
        Sql &= ",tb1.J301905 as tb1_J301905"
        Sql &= ",tb1.J301906 as tb1_J301906"
        Sql &= ",tb1.J301907 as tb1_J301907"
        Sql &= ",tb1.J301908 as tb1_J301908"
        Sql &= ",tb1.J301909 as tb1_J301909"
        Sql &= ",tb1.J301910 as tb1_J301910"
        Sql &= ",tb1.J301911 as tb1_J301911"
        Sql &= ",tb1.J301912 as tb1_J301912"
        Sql &= ",tb1.J301913 as tb1_J301913"
        Sql &= ",tb1.J301914 as tb1_J301914"
        Sql &= ",tb1.J301915 as tb1_J301915"
        ' tb2_DIV decides which target column each value goes to. J0010 through J0019 are the
        ' values copied, and J0016 is not among them.
        Sql &= ",tb2.DIV as tb2_DIV"
        ' J0010 feeds the J3010 block, J301001 to J301007. It is the only value the update wraps
        ' in quotes, and every other source value is written as a bare literal.
        Sql &= ",tb2.J0010 as tb2_J0010"
        Sql &= ",tb2.J0011 as tb2_J0011"
        Sql &= ",tb2.J0012 as tb2_J0012"
        Sql &= ",tb2.J0013 as tb2_J0013"
        Sql &= ",tb2.J0014 as tb2_J0014"
        Sql &= ",tb2.J0015 as tb2_J0015"
        ' After J0015 the list jumps to J0017. This matches the update, which goes from the J3015
        ' block straight to the J3017 block.
        Sql &= ",tb2.J0017 as tb2_J0017"
        Sql &= ",tb2.J0018 as tb2_J0018"
        Sql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 supplies the keys here and is also the table the loop updates, so each update
        ' targets a row this select has already returned.
        Sql &= " from JISYFINP3 as tb1"
        ' This is an inner join on NENDO, TCD and HCD. A JISYFINP3 row with no JISY09F41 row is
        ' not selected and stays unchanged. A row matched by several DIVs is updated once per DIV,
        ' each time in different columns.
        Sql &= " inner join JISY09F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, giving the seven divisions 19 to 25 that the seven If tests in
        ' each block cover.
        Sql &= " where tb2.DIV between 19 and 25"
        ' The filter is on tb1 only, and the join carries it to tb2. The concatenation turns gﾈﾝﾄﾞ
        ' into text, and that text has to match the stored NENDO. Ordering by DIV makes the
        ' updates run from 19 to 25. If two rows share NENDO, TCD, HCD and DIV, the values of the
        ' later one remain.
        Sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The Try covers the select and every update, so a failure at any point is rethrown with
        ' the method name. Nothing in this method undoes updates that were already sent before the
        ' failure.
        Try
            ' The reader is read forward once. Each row supplies both the key for its update and
            ' the values to write.
            weReader = db.ExecuteSql2(Sql, -1)
            'データがある場合
            If weReader.HasRows = True Then
                ' One UPDATE is sent per row while the reader is still open on the same table.
                While weReader.Read

                    ' The statement is built fresh for each row, so columns set for one DIV do not
                    ' carry into the next.
                    Dim strUpdate As String = "UPDATE JISYFINP3 SET "
                    ' Setting NENDO to its own value gives the SET list a fixed first item, so
                    ' every column added below can start with a comma. Without it the statement
                    ' would begin "SET ,J30...". The row is unchanged by it, because the where
                    ' clause matches the same NENDO.
                    strUpdate += " NENDO =  " & "'" + weReader.Item("tb1_NENDO") + "'"

                    ' DIV picks the column suffix as DIV - 18, so DIV 19 writes suffix 01 and DIV
                    ' 25 writes suffix 07. For example, a DIV 22 row writes J301004, J301104 and
                    ' so on through J301904. Each row sets exactly one column per block.
                    If weReader.Item("tb2_DIV") = 19 Then
                        ' Only the J0010 value is wrapped in quotes. The blocks below insert their
                        ' values unquoted, so those source columns must render as numeric
                        ' literals.
                        strUpdate += ",J301001 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' weReader.Item returns Object, so each test against 19 to 25 is a late-bound
                    ' comparison decided at run time. The seven tests are separate Ifs rather than
                    ' ElseIf, but a row has a single DIV, so at most one of them adds text.
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301002 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301003 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301004 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301005 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301006 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301007 =  " & "'" + weReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks where the unquoted assignments begin. The NULL substitution below
                    ' works only on text after this point, so the NENDO and J3010 assignments,
                    ' whose values sit in quotes, are never changed by it. For example, with DIV
                    ' 21 and J0013 NULL, the tail holds ",J301103 =  4,J301203 =  9,J301303 =  ,",
                    ' and only J301303 becomes NULL.
                    Dim nullPos As Integer = strUpdate.Length
                    ' Block J3011nn takes J0011. Each following block J30xxnn takes source column
                    ' J00xx with the same xx. There is no block for 16, so J3016nn is never
                    ' written.
                    If weReader.Item("tb2_DIV") = 19 Then
                        ' For a DIV 19 row whose J0011 holds 1200, this adds ",J301101 =  1200".
                        ' If J0011 is NULL, it adds ",J301101 =  " with nothing after it, and the
                        ' NULL step below fills that in.
                        strUpdate += ",J301101 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301102 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301103 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301104 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301105 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301106 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301107 =  " + "" + weReader.Item("tb2_J0011").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        ' J0012 goes to the J3012 block at the same suffix. Every later block
                        ' follows the same seven-way pattern, with one If per DIV value.
                        strUpdate += ",J301201 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301202 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301203 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301204 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301205 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301206 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301207 =  " + "" + weReader.Item("tb2_J0012").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        strUpdate += ",J301301 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301302 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301303 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301304 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301305 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301306 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301307 =  " + "" + weReader.Item("tb2_J0013").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        strUpdate += ",J301401 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301402 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301403 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301404 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301405 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301406 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301407 =  " + "" + weReader.Item("tb2_J0014").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        ' With DIV 25, the last value the filter lets through, this block writes
                        ' J301507 from J0015. Any DIV added to the select filter would need its
                        ' own If here and in every other block.
                        strUpdate += ",J301501 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301502 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301503 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301504 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301505 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301506 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301507 =  " + "" + weReader.Item("tb2_J0015").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        ' The J3017 block comes straight after J3015 and takes J0017 as its
                        ' source. No If anywhere writes a J3016 column.
                        strUpdate += ",J301701 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301702 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301703 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301704 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301705 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301706 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301707 =  " + "" + weReader.Item("tb2_J0017").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        strUpdate += ",J301801 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301802 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301803 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301804 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301805 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301806 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301807 =  " + "" + weReader.Item("tb2_J0018").ToString + ""
                    End If

                    If weReader.Item("tb2_DIV") = 19 Then
                        ' J3019 is the last block in the SET list, so its assignment can end the
                        ' string. The comma appended in the NULL step lets an empty value here
                        ' still match "=  ,", and TrimEnd then removes that added comma.
                        strUpdate += ",J301901 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 20 Then
                        strUpdate += ",J301902 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 21 Then
                        strUpdate += ",J301903 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 22 Then
                        strUpdate += ",J301904 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 23 Then
                        strUpdate += ",J301905 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 24 Then
                        strUpdate += ",J301906 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If
                    If weReader.Item("tb2_DIV") = 25 Then
                        strUpdate += ",J301907 =  " + "" + weReader.Item("tb2_J0019").ToString + ""
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUpdate = strUpdate.Substring(0, nullPos) & (strUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' All three key columns are matched, so only the joined JISYFINP3 row changes.
                    ' TCD and HCD go in unquoted and must be numeric.
                    strUpdate += " where NENDO = '" & weReader.Item("tb1_NENDO") & "'" & " and TCD = " & weReader.Item("tb1_TCD") & " and HCD = " & weReader.Item("tb1_HCD") & ";"

                    ' An exception here ends the loop at this row and goes to the Catch below.
                    db.ExecuteSql(strUpdate, -1)
                End While
            End If

            ' This line is also reached when the select returns no rows. HasRows is False, nothing
            ' is updated, and the method still reports success.
            blnRtn = True
            ' Returning from inside the Try still runs the Finally block, so the reader is
            ' disposed before the caller receives True.
            Return blnRtn

        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can see which step failed.
            Throw New Exception("J0804FS7 " & ex.Message, ex)
        Finally
            ' Releases the reader whether the loop finished or failed.
            If weReader IsNot Nothing Then weReader.Dispose()
        End Try

    End Function

End Class
