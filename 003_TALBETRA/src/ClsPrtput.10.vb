' Copies per-category values from JISY08F121Z into numbered slot columns of JISYFINP2, for one
' NENDO and one TCD taken from globals. The code first builds a single joined SELECT and walks it
' with one reader. For each row it assembles one UPDATE statement and sends it through ExecuteSql
' while that reader is still open. Within a row, DIV picks a slot from 01 to 15, and each of
' eleven tb2 columns fills that slot in its own column family. NULL handling differs between the
' quoted J2010 clause and the ten unquoted clauses, and the split is made at the recorded position
' nullPos.
Option Explicit On


Imports System.IO.StringWriter
Imports System.Web

Partial Public Class ClsPrtput


#Region "J07011FZS6 改正前のJISYFINPデータを移送する。"
    ''' <summary>
    ''' Copies the tb2 values of categories 16 to 30 into matching slot columns of JISYFINP2. It
    ''' runs one UPDATE per joined row. It returns True when it finishes, and throws on any failure.
    ''' </summary>
    Public Function J07011FZS6() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim readcmd As System.Data.Odbc.OdbcDataReader = Nothing
        ' sql holds the one SELECT, which is built before the Try and not changed afterwards.
        ' strSet is reassigned at the top of every loop pass and ends each pass as one complete
        ' UPDATE statement.
        Dim sql, strSet As String

        ' Only reset to True after every update has run. Because the Catch rethrows, a caller sees
        ' either True or an exception, never a False return.
        J07011FZS6 = False


            ' The query pairs each JISYFINP2 row with every JISY08F121Z row of the same key whose
            ' DIV is in range. So one JISYFINP2 row can come back up to 15 times, once per DIV.
            sql = "select "

            ' NENDO, TCD and HCD are the only tb1 fields the loop reads. They form the WHERE key
            ' of each UPDATE.
            sql = sql & " tb1.NENDO as tb1_NENDO"
            ' The WHERE clause fixes tb1.TCD to the global value, so every row read carries that
            ' same TCD into its UPDATE.
            sql = sql & ",tb1.TCD as tb1_TCD"
            ' The WHERE clause does not restrict HCD. The loop therefore covers every HCD stored
            ' under the chosen NENDO and TCD, and HCD is what tells the UPDATE targets apart.
            sql = sql & ",tb1.HCD as tb1_HCD"
            ' Every selected column carries a tb1_ or tb2_ alias. Both tables have NENDO, TCD and
            ' HCD, and the prefix lets the reader indexer below pick each column by name without
            ' ambiguity.
            sql = sql & ",tb1.J201001 as tb1_J201001"
            sql = sql & ",tb1.J201002 as tb1_J201002"
            sql = sql & ",tb1.J201003 as tb1_J201003"
            sql = sql & ",tb1.J201004 as tb1_J201004"
            sql = sql & ",tb1.J201005 as tb1_J201005"
            sql = sql & ",tb1.J201006 as tb1_J201006"
            sql = sql & ",tb1.J201007 as tb1_J201007"
            sql = sql & ",tb1.J201008 as tb1_J201008"
            sql = sql & ",tb1.J201009 as tb1_J201009"
            sql = sql & ",tb1.J201010 as tb1_J201010"
            sql = sql & ",tb1.J201011 as tb1_J201011"
            sql = sql & ",tb1.J201012 as tb1_J201012"
            sql = sql & ",tb1.J201013 as tb1_J201013"
            sql = sql & ",tb1.J201014 as tb1_J201014"
            sql = sql & ",tb1.J201015 as tb1_J201015"
            ' The J2011 family follows as 15 more columns with suffixes 01 to 15. Every family in
            ' this list has that shape, which gives 165 tb1 slot columns across eleven families.
            sql = sql & ",tb1.J201101 as tb1_J201101"
            sql = sql & ",tb1.J201102 as tb1_J201102"
            sql = sql & ",tb1.J201103 as tb1_J201103"
            sql = sql & ",tb1.J201104 as tb1_J201104"
            sql = sql & ",tb1.J201105 as tb1_J201105"
            sql = sql & ",tb1.J201106 as tb1_J201106"
            sql = sql & ",tb1.J201107 as tb1_J201107"
            sql = sql & ",tb1.J201108 as tb1_J201108"
            sql = sql & ",tb1.J201109 as tb1_J201109"
            sql = sql & ",tb1.J201110 as tb1_J201110"
            sql = sql & ",tb1.J201111 as tb1_J201111"
            sql = sql & ",tb1.J201112 as tb1_J201112"
            sql = sql & ",tb1.J201113 as tb1_J201113"
            sql = sql & ",tb1.J201114 as tb1_J201114"
            sql = sql & ",tb1.J201115 as tb1_J201115"
            ' The families are listed in the same order in which the loop appends their SET
            ' clauses, with J2010 first and J2161 last.
            sql = sql & ",tb1.J201201 as tb1_J201201"
            sql = sql & ",tb1.J201202 as tb1_J201202"
            sql = sql & ",tb1.J201203 as tb1_J201203"
            sql = sql & ",tb1.J201204 as tb1_J201204"
            sql = sql & ",tb1.J201205 as tb1_J201205"
            sql = sql & ",tb1.J201206 as tb1_J201206"
            sql = sql & ",tb1.J201207 as tb1_J201207"
            sql = sql & ",tb1.J201208 as tb1_J201208"
            sql = sql & ",tb1.J201209 as tb1_J201209"
            sql = sql & ",tb1.J201210 as tb1_J201210"
            sql = sql & ",tb1.J201211 as tb1_J201211"
            sql = sql & ",tb1.J201212 as tb1_J201212"
            sql = sql & ",tb1.J201213 as tb1_J201213"
            sql = sql & ",tb1.J201214 as tb1_J201214"
            sql = sql & ",tb1.J201215 as tb1_J201215"
            ' Each column name is J2, then three family digits, then a two-digit slot. For
            ' example, J201301 is slot 01 of family J2013.
            sql = sql & ",tb1.J201301 as tb1_J201301"
            sql = sql & ",tb1.J201302 as tb1_J201302"
            sql = sql & ",tb1.J201303 as tb1_J201303"
            sql = sql & ",tb1.J201304 as tb1_J201304"
            sql = sql & ",tb1.J201305 as tb1_J201305"
            sql = sql & ",tb1.J201306 as tb1_J201306"
            sql = sql & ",tb1.J201307 as tb1_J201307"
            sql = sql & ",tb1.J201308 as tb1_J201308"
            sql = sql & ",tb1.J201309 as tb1_J201309"
            sql = sql & ",tb1.J201310 as tb1_J201310"
            sql = sql & ",tb1.J201311 as tb1_J201311"
            sql = sql & ",tb1.J201312 as tb1_J201312"
            sql = sql & ",tb1.J201313 as tb1_J201313"
            sql = sql & ",tb1.J201314 as tb1_J201314"
            sql = sql & ",tb1.J201315 as tb1_J201315"
            sql = sql & ",tb1.J201401 as tb1_J201401"
            sql = sql & ",tb1.J201402 as tb1_J201402"
            sql = sql & ",tb1.J201403 as tb1_J201403"
            sql = sql & ",tb1.J201404 as tb1_J201404"
            sql = sql & ",tb1.J201405 as tb1_J201405"
            sql = sql & ",tb1.J201406 as tb1_J201406"
            sql = sql & ",tb1.J201407 as tb1_J201407"
            sql = sql & ",tb1.J201408 as tb1_J201408"
            sql = sql & ",tb1.J201409 as tb1_J201409"
            sql = sql & ",tb1.J201410 as tb1_J201410"
            sql = sql & ",tb1.J201411 as tb1_J201411"
            sql = sql & ",tb1.J201412 as tb1_J201412"
            sql = sql & ",tb1.J201413 as tb1_J201413"
            sql = sql & ",tb1.J201414 as tb1_J201414"
            sql = sql & ",tb1.J201415 as tb1_J201415"
            sql = sql & ",tb1.J201501 as tb1_J201501"
            sql = sql & ",tb1.J201502 as tb1_J201502"
            sql = sql & ",tb1.J201503 as tb1_J201503"
            sql = sql & ",tb1.J201504 as tb1_J201504"
            sql = sql & ",tb1.J201505 as tb1_J201505"
            sql = sql & ",tb1.J201506 as tb1_J201506"
            sql = sql & ",tb1.J201507 as tb1_J201507"
            sql = sql & ",tb1.J201508 as tb1_J201508"
            sql = sql & ",tb1.J201509 as tb1_J201509"
            sql = sql & ",tb1.J201510 as tb1_J201510"
            sql = sql & ",tb1.J201511 as tb1_J201511"
            sql = sql & ",tb1.J201512 as tb1_J201512"
            sql = sql & ",tb1.J201513 as tb1_J201513"
            sql = sql & ",tb1.J201514 as tb1_J201514"
            sql = sql & ",tb1.J201515 as tb1_J201515"
            sql = sql & ",tb1.J201601 as tb1_J201601"
            sql = sql & ",tb1.J201602 as tb1_J201602"
            sql = sql & ",tb1.J201603 as tb1_J201603"
            sql = sql & ",tb1.J201604 as tb1_J201604"
            sql = sql & ",tb1.J201605 as tb1_J201605"
            sql = sql & ",tb1.J201606 as tb1_J201606"
            sql = sql & ",tb1.J201607 as tb1_J201607"
            sql = sql & ",tb1.J201608 as tb1_J201608"
            sql = sql & ",tb1.J201609 as tb1_J201609"
            sql = sql & ",tb1.J201610 as tb1_J201610"
            sql = sql & ",tb1.J201611 as tb1_J201611"
            sql = sql & ",tb1.J201612 as tb1_J201612"
            sql = sql & ",tb1.J201613 as tb1_J201613"
            sql = sql & ",tb1.J201614 as tb1_J201614"
            sql = sql & ",tb1.J201615 as tb1_J201615"
            sql = sql & ",tb1.J201701 as tb1_J201701"
            sql = sql & ",tb1.J201702 as tb1_J201702"
            sql = sql & ",tb1.J201703 as tb1_J201703"
            sql = sql & ",tb1.J201704 as tb1_J201704"
            sql = sql & ",tb1.J201705 as tb1_J201705"
            sql = sql & ",tb1.J201706 as tb1_J201706"
            sql = sql & ",tb1.J201707 as tb1_J201707"
            sql = sql & ",tb1.J201708 as tb1_J201708"
            sql = sql & ",tb1.J201709 as tb1_J201709"
            sql = sql & ",tb1.J201710 as tb1_J201710"
            sql = sql & ",tb1.J201711 as tb1_J201711"
            sql = sql & ",tb1.J201712 as tb1_J201712"
            sql = sql & ",tb1.J201713 as tb1_J201713"
            sql = sql & ",tb1.J201714 as tb1_J201714"
            sql = sql & ",tb1.J201715 as tb1_J201715"
            sql = sql & ",tb1.J201801 as tb1_J201801"
            sql = sql & ",tb1.J201802 as tb1_J201802"
            sql = sql & ",tb1.J201803 as tb1_J201803"
            sql = sql & ",tb1.J201804 as tb1_J201804"
            sql = sql & ",tb1.J201805 as tb1_J201805"
            sql = sql & ",tb1.J201806 as tb1_J201806"
            sql = sql & ",tb1.J201807 as tb1_J201807"
            sql = sql & ",tb1.J201808 as tb1_J201808"
            sql = sql & ",tb1.J201809 as tb1_J201809"
            sql = sql & ",tb1.J201810 as tb1_J201810"
            sql = sql & ",tb1.J201811 as tb1_J201811"
            sql = sql & ",tb1.J201812 as tb1_J201812"
            sql = sql & ",tb1.J201813 as tb1_J201813"
            sql = sql & ",tb1.J201814 as tb1_J201814"
            sql = sql & ",tb1.J201815 as tb1_J201815"
            sql = sql & ",tb1.J201901 as tb1_J201901"
            sql = sql & ",tb1.J201902 as tb1_J201902"
            sql = sql & ",tb1.J201903 as tb1_J201903"
            sql = sql & ",tb1.J201904 as tb1_J201904"
            sql = sql & ",tb1.J201905 as tb1_J201905"
            sql = sql & ",tb1.J201906 as tb1_J201906"
            sql = sql & ",tb1.J201907 as tb1_J201907"
            sql = sql & ",tb1.J201908 as tb1_J201908"
            sql = sql & ",tb1.J201909 as tb1_J201909"
            sql = sql & ",tb1.J201910 as tb1_J201910"
            sql = sql & ",tb1.J201911 as tb1_J201911"
            sql = sql & ",tb1.J201912 as tb1_J201912"
            sql = sql & ",tb1.J201913 as tb1_J201913"
            sql = sql & ",tb1.J201914 as tb1_J201914"
            sql = sql & ",tb1.J201915 as tb1_J201915"
            ' The J2161 family is listed last and written last. Its suffixes run from 01 to 15
            ' like those of the J20xx families, which matches the slot numbers that DIV values 16
            ' to 30 produce.
            sql = sql & ",tb1.J216101 as tb1_J216101"
            sql = sql & ",tb1.J216102 as tb1_J216102"
            sql = sql & ",tb1.J216103 as tb1_J216103"
            sql = sql & ",tb1.J216104 as tb1_J216104"
            sql = sql & ",tb1.J216105 as tb1_J216105"
            sql = sql & ",tb1.J216106 as tb1_J216106"
            sql = sql & ",tb1.J216107 as tb1_J216107"
            sql = sql & ",tb1.J216108 as tb1_J216108"
            sql = sql & ",tb1.J216109 as tb1_J216109"
            sql = sql & ",tb1.J216110 as tb1_J216110"
            sql = sql & ",tb1.J216111 as tb1_J216111"
            sql = sql & ",tb1.J216112 as tb1_J216112"
            sql = sql & ",tb1.J216113 as tb1_J216113"
            sql = sql & ",tb1.J216114 as tb1_J216114"
            sql = sql & ",tb1.J216115 as tb1_J216115"
            ' DIV chooses the target slot. J0010 to J0019 and J0161 are the values written into
            ' that slot.
            sql = sql & ",tb2.DIV as tb2_DIV"
            ' Each tb2 value column feeds exactly one family. J0010 to J0019 feed J2010 to J2019
            ' in order, and J0161 feeds J2161. The digits after J0 in the source name match the
            ' digits after J2 in the family name.
            sql = sql & ",tb2.J0010 as tb2_J0010"
            sql = sql & ",tb2.J0011 as tb2_J0011"
            sql = sql & ",tb2.J0012 as tb2_J0012"
            sql = sql & ",tb2.J0013 as tb2_J0013"
            sql = sql & ",tb2.J0014 as tb2_J0014"
            sql = sql & ",tb2.J0015 as tb2_J0015"
            sql = sql & ",tb2.J0016 as tb2_J0016"
            sql = sql & ",tb2.J0017 as tb2_J0017"
            sql = sql & ",tb2.J0018 as tb2_J0018"
            sql = sql & ",tb2.J0019 as tb2_J0019"
            ' Apart from NENDO being written back to itself, these eleven tb2 values are the only
            ' data the UPDATE statements put into JISYFINP2.
            sql = sql & ",tb2.J0161 as tb2_J0161"

            ' JISYFINP2 is both the table read here and the table the loop updates. The UPDATEs
            ' never change TCD or HCD, and NENDO keeps its value, so the key columns that drive
            ' this join stay the same for the whole run.
            sql = sql & " from JISYFINP2 as tb1"
            ' The join is on all three key columns. JISYFINP2 rows with no tb2 row of a DIV in
            ' range are never updated.
            sql = sql & " inner join JISY08F121Z as tb2 on tb1.NENDO = " & " tb2.NENDO" & " and tb1.TCD = " & " tb2.TCD" & " and tb1.HCD = " & " tb2.HCD"

            ' BETWEEN is inclusive, so it yields the 15 DIV values 16 to 30. These match the 15 If
            ' blocks in each column group below. A DIV outside this range would add no slot clause
            ' to the UPDATE.
            sql = sql & " where tb2.DIV between 16 and 30"

            ' The year is embedded as a quoted string, with single quotes doubled so it stays one
            ' literal.
            sql = sql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
            ' TCD is embedded without quotes, so it is compared as a number.
            sql = sql & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString


            ' Rows are handled in DIV order. Each DIV writes different columns, so the order only
            ' matters when two tb2 rows share a key and a DIV. Then the row read later overwrites
            ' the earlier one, and their order within that DIV is not fixed by this clause.
            sql = sql & " order by tb2.DIV;"

        ' Only query execution and the loop sit inside the Try. The SQL text is built above it, so
        ' any exception while building it reaches the caller directly, without the J07011FZS6
        ' prefix that the Catch adds.
        Try

            ' The reader stays open for the whole loop. It is released only in Finally.
            readcmd = db.ExecuteSql2(sql, -1)
            ' When nothing matches, the loop is skipped and the method still returns True.
            If readcmd.HasRows Then
                ' Read advances one row per pass and returns False after the last row. Every row
                ' has already passed the WHERE filter, so its DIV lies between 16 and 30. That
                ' means exactly one test in each of the eleven groups below will match.
                While readcmd.Read
                    ' Each row builds its own UPDATE from scratch, so nothing carries over between
                    ' rows.
                    strSet = "UPDATE JISYFINP2 SET "

                    ' NENDO is set to its own value, which changes nothing. It gives the SET list
                    ' a first item, so every slot clause below can begin with a comma whatever the
                    ' DIV.
                    strSet += " NENDO = " & " " & "'" & readcmd("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' The slot suffix is DIV minus 15. For example, DIV 16 goes to suffix 01 and
                    ' DIV 30 to suffix 15. J0010 is the only source written as a quoted string,
                    ' with its single quotes doubled.
                    If readcmd("tb2_DIV") = 16 Then
                        ' For DIV 16, J0010 fills J201001. A NULL J0010 comes back as DBNull,
                        ' whose ToString is empty, so the clause becomes J201001 = '' rather than
                        ' NULL. This clause lies before nullPos, so the NULL substitution leaves
                        ' it alone. A value such as it's is written as 'it''s'.
                        strSet += ",J201001 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' These are separate If blocks, not an ElseIf chain, so all fifteen tests run
                    ' for every row and each one reads the DIV field again through the indexer.
                    ' Comparing the returned Object with an integer literal relies on late
                    ' binding, which converts the DIV value for the comparison.
                    If readcmd("tb2_DIV") = 17 Then
                        ' DIV 17 minus 15 gives slot 02, so J0010 goes to J201002.
                        strSet += ",J201002 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201003 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201004 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        ' DIV 20 gives slot 05. The resulting SQL text is J201005 =  'value', with
                        ' two spaces after the equals sign and the value between quotes.
                        strSet += ",J201005 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201006 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201007 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        strSet += ",J201008 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        ' DIV 24 gives slot 09. The suffix always has two digits, so slots below
                        ' 10 carry a leading zero, as in J201009.
                        strSet += ",J201009 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201010 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201011 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201012 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201013 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201014 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' DIV 30 is the upper end of the BETWEEN range and gives the highest slot,
                        ' 15. There is no test for 31 or above, and the WHERE clause never returns
                        ' such rows.
                        strSet += ",J201015 = " & " " & "'" & readcmd("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    ' nullPos marks where the quoted part of the SET list ends. The UPDATE
                    ' keyword, the NENDO clause and the single J2010 clause all lie before it. The
                    ' substitution further down rewrites only text after this position, so the
                    ' quoted J0010 value is never turned into NULL, even when it is empty.
                    Dim nullPos As Integer = strSet.Length
                    ' From here on each value is pasted in without quotes. The text of each source
                    ' value must therefore already be a valid SQL literal, such as a number.
                    If readcmd("tb2_DIV") = 16 Then
                        ' Each unquoted clause is built as the column name, an equals sign, two
                        ' spaces, then the value. With an empty value the clause ends in =  and
                        ' the next clause starts with a comma, giving =  , which is the exact text
                        ' the substitution searches for. Changing this spacing would stop NULL
                        ' from being written.
                        strSet += ",J201101 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        ' DIV 17 writes J0011 into J201102. For example, a value of 125 produces
                        ' the text ,J201102 =  125.
                        strSet += ",J201102 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201103 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201104 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201105 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201106 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201107 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        strSet += ",J201108 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        ' ToString on a numeric field uses the current culture, so the text
                        ' written for a decimal value follows that culture's number format.
                        strSet += ",J201109 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201110 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201111 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201112 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201113 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201114 = " & " " & readcmd("tb2_J0011").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' For a DIV 30 row this is the first clause after nullPos. From this group
                        ' through J2161, every row adds ten unquoted clauses, one from each group.
                        strSet += ",J201115 = " & " " & readcmd("tb2_J0011").ToString
                    End If


                    ' Same DIV to suffix rule: J0012 goes to J2012xx. For example, DIV 23 writes
                    ' J201208.
                    If readcmd("tb2_DIV") = 16 Then
                        ' J0012 fills slot 01 of the J2012 family for DIV 16. A NULL J0012 leaves
                        ' ,J201201 =  followed by the comma of the next group's clause, and the
                        ' substitution turns that into NULL.
                        strSet += ",J201201 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201202 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201203 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201204 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201205 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201206 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201207 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        strSet += ",J201208 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201209 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        ' DIV 25 minus 15 is 10, so the suffix already has two digits and needs no
                        ' padding: J201210.
                        strSet += ",J201210 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201211 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201212 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201213 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201214 = " & " " & readcmd("tb2_J0012").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' DIV 30 writes J201215. As in every group, only one of the fifteen tests
                        ' matched, so the J2012 family gains exactly one clause per row.
                        strSet += ",J201215 = " & " " & readcmd("tb2_J0012").ToString
                    End If


                    ' J0013 goes to J2013xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' The source column stays J0013 for all fifteen targets in this group.
                        ' Only the target suffix moves with DIV.
                        strSet += ",J201301 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201302 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201303 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201304 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201305 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201306 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201307 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201308. This is the same slot number the J2010 clause
                        ' used for this row, because every group derives its slot from the same
                        ' DIV.
                        strSet += ",J201308 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201309 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201310 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201311 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201312 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201313 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201314 = " & " " & readcmd("tb2_J0013").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' After this group, the SET list of a DIV 30 row holds ,J201015, then
                        ' ,J201115, ,J201215 and ,J201315, in family order.
                        strSet += ",J201315 = " & " " & readcmd("tb2_J0013").ToString
                    End If


                    ' J0014 goes to J2014xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' For DIV 16, J0014 goes into J201401. A negative value such as -3 is
                        ' pasted as =  -3, which is still a valid SQL number.
                        strSet += ",J201401 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201402 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201403 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201404 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201405 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201406 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201407 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201408. The clause goes into the same strSet as the
                        ' J201308 clause, so one UPDATE carries all slot-08 values of this row
                        ' together.
                        strSet += ",J201408 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201409 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201410 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201411 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201412 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201413 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201414 = " & " " & readcmd("tb2_J0014").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' DIV 30 writes J201415. A DIV 30 row matches the DIV 30 test in every
                        ' group, so it touches only slot-15 columns.
                        strSet += ",J201415 = " & " " & readcmd("tb2_J0014").ToString
                    End If


                    ' J0015 goes to J2015xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        strSet += ",J201501 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201502 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201503 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201504 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201505 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201506 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201507 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' Worked example for DIV 23, with J0015 NULL and J0016 equal to 7: the
                        ' text after nullPos contains ,J201508 =  ,J201608 =  7. The substitution
                        ' rewrites this to ,J201508 =  NULL,J201608 =  7.
                        strSet += ",J201508 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201509 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201510 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201511 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201512 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201513 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201514 = " & " " & readcmd("tb2_J0015").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' DIV 30 writes J201515, the fifth of the ten unquoted clauses for such a
                        ' row.
                        strSet += ",J201515 = " & " " & readcmd("tb2_J0015").ToString
                    End If


                    ' J0016 goes to J2016xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' J0016 feeds J2016. Values are neither checked nor converted before they
                        ' are pasted, so the statement text depends directly on what the reader
                        ' returns for this field.
                        strSet += ",J201601 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201602 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201603 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201604 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201605 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201606 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201607 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201608. The source is J0016 even though the slot is 08,
                        ' because the slot comes from DIV and not from the source column name.
                        strSet += ",J201608 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201609 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201610 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201611 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201612 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201613 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201614 = " & " " & readcmd("tb2_J0016").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        strSet += ",J201615 = " & " " & readcmd("tb2_J0016").ToString
                    End If


                    ' J0017 goes to J2017xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' J0017 feeds J2017, with DIV 16 going to slot 01. Clauses are only ever
                        ' appended, never inserted, so the family order inside the SET list
                        ' follows the order of these groups in the code.
                        strSet += ",J201701 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201702 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201703 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201704 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201705 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201706 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201707 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201708. The other J2017 slots of the same JISYFINP2 row
                        ' are not named in this UPDATE, so they keep their values unless rows with
                        ' other DIV values fill them.
                        strSet += ",J201708 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201709 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201710 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201711 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201712 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201713 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201714 = " & " " & readcmd("tb2_J0017").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' For DIV 30 this adds ,J201715 =  followed by the J0017 text. Three more
                        ' groups follow it: J2018, J2019 and J2161.
                        strSet += ",J201715 = " & " " & readcmd("tb2_J0017").ToString
                    End If


                    ' J0018 goes to J2018xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' J0018 feeds J2018. For example, a DIV 18 row targets J201803, since 18
                        ' minus 15 is 3.
                        strSet += ",J201801 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201802 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201803 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201804 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201805 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201806 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201807 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201808. A JISYFINP2 row gets all fifteen J2018 slots
                        ' filled only when tb2 holds rows for every DIV from 16 to 30 under its
                        ' key. If a DIV is absent, that slot keeps its previous value.
                        strSet += ",J201808 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201809 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201810 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201811 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201812 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201813 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201814 = " & " " & readcmd("tb2_J0018").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        strSet += ",J201815 = " & " " & readcmd("tb2_J0018").ToString
                    End If

                    ' J0019 goes to J2019xx, slot DIV minus 15.
                    If readcmd("tb2_DIV") = 16 Then
                        ' J0019 feeds J2019, the last of the ten J20xx families. The J2161 clause
                        ' still comes after it, so an empty value here is followed by a comma and
                        ' matches the substitution pattern directly.
                        strSet += ",J201901 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J201902 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J201903 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J201904 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J201905 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J201906 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J201907 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        ' DIV 23 writes J201908, the last J20xx clause of that row.
                        strSet += ",J201908 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J201909 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J201910 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J201911 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J201912 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J201913 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J201914 = " & " " & readcmd("tb2_J0019").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' DIV 30 writes J201915. Only the J216115 clause follows it for such a
                        ' row.
                        strSet += ",J201915 = " & " " & readcmd("tb2_J0019").ToString
                    End If

                    ' J0161 goes to the J2161xx family, not a J20xxxx column. The slot is still
                    ' DIV minus 15, so DIV 16 writes J216101.
                    If readcmd("tb2_DIV") = 16 Then
                        ' For DIV 16, J0161 goes into J216101. Like the J2011 to J2019 groups, its
                        ' value is pasted without quotes and lies after nullPos.
                        strSet += ",J216101 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 17 Then
                        strSet += ",J216102 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 18 Then
                        strSet += ",J216103 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 19 Then
                        strSet += ",J216104 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 20 Then
                        strSet += ",J216105 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 21 Then
                        strSet += ",J216106 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 22 Then
                        strSet += ",J216107 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 23 Then
                        strSet += ",J216108 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 24 Then
                        strSet += ",J216109 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 25 Then
                        strSet += ",J216110 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 26 Then
                        strSet += ",J216111 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 27 Then
                        strSet += ",J216112 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 28 Then
                        strSet += ",J216113 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 29 Then
                        strSet += ",J216114 = " & " " & readcmd("tb2_J0161").ToString
                    End If
                    If readcmd("tb2_DIV") = 30 Then
                        ' This clause, like its fourteen siblings above, ends the SET list. When
                        ' J0161 is NULL the string ends in =  with no comma after it. That is why
                        ' the substitution appends a comma before searching and trims it
                        ' afterwards.
                        strSet += ",J216115 = " & " " & readcmd("tb2_J0161").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSet = strSet.Substring(0, nullPos) & (strSet.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the tb1 side, and it equals tb2's key because of the
                    ' join. Every JISYFINP2 row sharing that NENDO, TCD and HCD is updated. Worked
                    ' example: DIV 23 sets the eleven columns J201008 to J201908 and J216108.
                    ' NENDO is quoted as in the SELECT, while TCD and HCD go in unquoted.
                    strSet += " where NENDO = " & "'" & readcmd("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & readcmd("tb1_TCD") & " and HCD = " & readcmd("tb1_HCD") & ";"

                    ' Each UPDATE runs on its own as soon as its row is read. Nothing in this
                    ' method undoes earlier updates if a later one throws.
                    db.ExecuteSql(strSet, -1)

                End While

            End If

            ' Reached after the last row, or at once when there were no rows.
            J07011FZS6 = True

            ' Leaving here still runs the Finally block, so the reader is disposed on success too.
            Exit Function

        Catch ex As Exception
            ' The routine name is prefixed to the message so the failing step can be found. The
            ' original exception is kept as the inner exception.
            Throw New Exception("J07011FZS6 " & ex.Message, ex)

        Finally
            ' The reader is disposed on success and on failure. The check covers the case where
            ' ExecuteSql2 threw before returning a reader.
            If readcmd IsNot Nothing Then
                ' Dispose closes the OdbcDataReader and ends the result set that the loop walked.
                readcmd.Dispose()
            End If

        End Try


    End Function
#End Region


End Class
