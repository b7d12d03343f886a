' Copies per-DIV figures from JISY08KF711 into the fifteen-slot column layout of JISYFINP3, for
' one KBN value (g区分), one year and one TCD. The method first opens a single join query through
' db.ExecuteSql2. For each joined row it then builds a separate UPDATE as text and sends it
' through db.ExecuteSql, while the reader is still open. The year and TCD come from gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which the method reads but never sets, so they must hold the wanted values
' before the call. Option Strict Off is what lets reader values of type Object be concatenated
' straight into the UPDATE text.
Option Strict Off
Imports System
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.VisualBasic
Imports System.Linq
Partial Public Class ClsPrtput

    'ｽﾌﾟｰﾙﾚｲ初期処理
    Public Function J070112FS7(ByVal g区分 As String) As Boolean

        ' Copies the tb2 figures of the category g区分 into the matching J301 columns of JISYFINP3,
        ' for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The reader is declared outside the
        ' Try so the Finally block can dispose it.
        Dim dataReader As OdbcDataReader = Nothing
        ' This stays False until the loop finishes. Any failure is rethrown in the Catch, so
        ' callers see either True or an exception.
        J070112FS7 = False

        ' Holds only the SELECT text. Each UPDATE is built in its own variable inside the loop, so
        ' this string is not touched again once the reader is open.
        Dim strSQL As String

        ' The select list is built by appending one aliased column per statement, and every piece
        ' after the first starts with a comma. Their order sets the column order of the result but
        ' has no effect on the lookups in the loop, which go by alias name.
        strSQL = "select "
        ' Every column gets a tb1_ or tb2_ prefix because both tables have NENDO, TCD and HCD, and
        ' the loop reads values by these alias names. Renaming an alias here means changing the
        ' matching Item lookup below.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD is read back into the WHERE of each UPDATE. Because the query filters on TCD,
        ' every returned row carries the value of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ here.
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        ' Within one call NENDO and TCD are fixed by the query filter, so tb1_HCD is the part of
        ' the key that tells apart the UPDATEs aimed at different JISYFINP3 rows.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' The J301 columns follow one naming rule: J301, then a group digit, then a two-digit slot
        ' from 01 to 15. The group digits are 0 to 5 and 7 to 9, which gives nine groups of
        ' fifteen and 135 columns in all. This is the same set the UPDATE blocks below can write.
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
        ' Group 1 starts here. In the UPDATE it is filled from J0011, so a group digit always
        ' equals the last digit of its tb2 source column.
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
        ' Group 7 follows group 5 directly in this list as well, so the select list and the UPDATE
        ' blocks cover the same nine groups.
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
        ' Group 9 is the last group and ends the tb1 part of the list. The next alias switches to
        ' tb2.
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
        ' tb2_DIV decides which slot every assignment of a row writes. The filter keeps it between
        ' 31 and 45, so each fetched integer DIV maps to one of the fifteen slots through DIV
        ' minus 30.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        ' J0010 fills the group-0 columns. It is the only source value written as a quoted
        ' literal, so it is the only one whose text does not have to read as a number.
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        ' J0011 to J0015 and J0017 to J0019 fill groups 1 to 5 and 7 to 9, in the same order as
        ' they are listed here.
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP3 is both the left side of the join and the table the loop updates, so each
        ' UPDATE is aimed at a row this query has just returned.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' Rows are matched on the full NENDO, TCD and HCD key. A tb1 row with no tb2 row in range
        ' gets no update and keeps its current values.
        strSQL = strSQL & " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV 31 to 45 is fetched, which is the full range the If chains below map. g区分 is
        ' quoted with its single quotes doubled, so a value containing an apostrophe still forms
        ' one literal.
        strSQL = strSQL & " where tb2.DIV between 31 and 45 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' The year is compared as quoted text and TCD as an unquoted number, the same way the key
        ' is written in the UPDATE below. Sorting by DIV makes the updates run from the lowest DIV
        ' upward.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The Try covers the query and every UPDATE, so a failure in either one leaves through the
        ' Catch, and the Finally still disposes the reader.
        Try
            ' The reader stays open while each UPDATE runs inside the loop, and it is released
            ' only in the Finally block.
            dataReader = db.ExecuteSql2(strSQL, -1)

            ' When no rows match, nothing is updated and the method still returns True.
            If dataReader.HasRows = True Then
                ' Read moves to the next joined row and returns False after the last one. Each
                ' pass handles exactly one joined row and sends exactly one UPDATE before the next
                ' Read.
                Do While dataReader.Read
                    ' The statement is built fresh for each row, so assignments from one DIV never
                    ' carry into the next statement.
                    Dim str更改後 As String

                    ' The table name is written without the tb1 alias, because the UPDATE is a
                    ' separate statement and does not see the aliases of the query.
                    str更改後 = "UPDATE JISYFINP3 SET "
                    ' The SET list starts with NENDO set to its own value, so every later
                    ' assignment can begin with a comma whichever DIV matched. The row keeps the
                    ' same year.
                    str更改後 += " NENDO =  " & "'" + Replace(dataReader.Item("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Each joined row has one DIV, so in each of the nine blocks below exactly one
                    ' If matches. The row therefore writes one column per block. The column slot
                    ' is DIV minus 30 as two digits: DIV 31 fills the ...01 columns and DIV 45
                    ' fills the ...15 columns. For example, DIV 37 sets J301007 from J0010,
                    ' J301107 from J0011, and so on up to J301907 from J0019. The comparisons rely
                    ' on Option Strict Off, because Item returns Object.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' Example: with DIV 31 and a J0010 value of 12, this adds ,J301001 =
                        ' '12'. A value such as O'K is written as 'O''K'. A NULL J0010 renders as
                        ' empty text and becomes the empty literal '' here.
                        str更改後 += ",J301001" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        ' The same pattern repeats for every DIV, and only the slot digits and the
                        ' compared number change. Supporting another DIV value would need a new If
                        ' in each of the nine blocks and a wider range in the query filter.
                        str更改後 += ",J301002" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 += ",J301003" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 += ",J301004" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 += ",J301005" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 += ",J301006" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 += ",J301007" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 += ",J301008" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 += ",J301009" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 40 writes slot 10, J301010, because 40 minus 30 is 10. Slots below 10
                    ' keep a leading zero, as in J301009 for DIV 39.
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 += ",J301010" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 += ",J301011" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 += ",J301012" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 += ",J301013" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 += ",J301014" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        ' DIV 45 is the top of the queried range and fills slot 15, the last
                        ' column of group 0.
                        str更改後 += ",J301015" & " =  " & "'" + Replace(dataReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin, just after the quoted
                    ' J0010 one. Once all blocks have run, the text from this position gets a
                    ' comma appended, every "=  ," becomes "=  NULL,", and the trailing comma is
                    ' trimmed. Example for DIV 31 with J0013 NULL: in the tail ,J301101 =
                    ' 7,J301201 =  3,J301301 =  ,J301401 =  4 only J301301 changes, to =  NULL.
                    ' The appended comma lets an empty J0019, the last assignment, be caught as
                    ' well.
                    Dim nullPos As Integer = str更改後.Length
                    ' From here on the values are written without quotes, so J0011 to J0019 must
                    ' render as numeric text. Only J0010 above is quoted and has its single quotes
                    ' doubled.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' Example: DIV 31 with J0011 equal to 250 appends ,J301101 =  250. The two
                        ' spaces after the equals sign are part of the "=  ," pattern the NULL
                        ' substitution searches for, so this spacing must stay exactly as it is in
                        ' every block.
                        str更改後 = str更改後 & ",J301101" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301102" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301103" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301104" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301105" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301106" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301107" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301108" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301109" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    ' DIV 40 writes J301110 here, which is slot 10 of group 1.
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301110" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301111" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301112" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301113" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301114" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        ' DIV 45 writes J301115, the last slot of group 1.
                        str更改後 = str更改後 & ",J301115" & " =  " & dataReader.Item("tb2_J0011").ToString
                    End If

                    ' The J0012 figure goes to the J3012 group; for example, DIV 40 sets J301210.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' Each block appends with a leading comma and no trailing one. The
                        ' statement therefore stays well formed whichever blocks add text, as long
                        ' as each assignment keeps that leading comma.
                        str更改後 = str更改後 & ",J301201" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301202" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301203" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301204" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301205" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301206" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301207" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301208" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301209" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        ' The number goes in as exactly the text ToString produces for the value.
                        ' For example, 1.5 is written as 1.5, and no other formatting is applied.
                        str更改後 = str更改後 & ",J301210" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301211" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301212" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301213" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301214" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301215" & " =  " & dataReader.Item("tb2_J0012").ToString
                    End If

                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' Example: DIV 38 sets J301308 from J0013. A value of 0 is written as 0
                        ' and is not treated as empty, because only a zero-length rendering
                        ' triggers the NULL substitution.
                        str更改後 = str更改後 & ",J301301" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301302" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301303" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301304" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301305" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301306" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301307" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301308" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301309" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301310" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301311" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301312" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301313" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301314" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301315" & " =  " & dataReader.Item("tb2_J0013").ToString
                    End If

                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' The J0014 figure fills group 4, so DIV 35 sets J301405.
                        str更改後 = str更改後 & ",J301401" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301402" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301403" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301404" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301405" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301406" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301407" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301408" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301409" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301410" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301411" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301412" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301413" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301414" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301415" & " =  " & dataReader.Item("tb2_J0014").ToString
                    End If

                    ' The J0015 figure goes to the J3015 group; for example, DIV 45 sets J301515.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        str更改後 = str更改後 & ",J301501" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301502" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301503" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301504" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301505" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301506" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301507" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301508" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301509" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301510" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301511" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301512" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301513" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301514" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301515" & " =  " & dataReader.Item("tb2_J0015").ToString
                    End If

                    ' The group numbers jump from 15 to 17. No J0016 value is read and no J3016
                    ' column is written here.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' Example: DIV 42 sets J301712 from J0017. A negative value such as -3 is
                        ' written as =  -3, which still reads as a number in the SET list.
                        str更改後 = str更改後 & ",J301701" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301702" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301703" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301704" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301705" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301706" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301707" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301708" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301709" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301710" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301711" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301712" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301713" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301714" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301715" & " =  " & dataReader.Item("tb2_J0017").ToString
                    End If

                    If dataReader.Item("tb2_DIV") = 31 Then
                        ' The J0018 figure fills group 8. DIV 31 sets J301801, and DIV 45 sets
                        ' J301815.
                        str更改後 = str更改後 & ",J301801" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301802" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301803" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301804" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301805" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301806" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301807" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301808" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301809" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301810" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301811" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301812" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301813" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301814" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        str更改後 = str更改後 & ",J301815" & " =  " & dataReader.Item("tb2_J0018").ToString
                    End If

                    ' The last group is J0019, which fills J301901 to J301915.
                    If dataReader.Item("tb2_DIV") = 31 Then
                        str更改後 = str更改後 & ",J301901" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 32 Then
                        str更改後 = str更改後 & ",J301902" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 33 Then
                        str更改後 = str更改後 & ",J301903" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 34 Then
                        str更改後 = str更改後 & ",J301904" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 35 Then
                        str更改後 = str更改後 & ",J301905" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 36 Then
                        str更改後 = str更改後 & ",J301906" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 37 Then
                        str更改後 = str更改後 & ",J301907" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 38 Then
                        str更改後 = str更改後 & ",J301908" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 39 Then
                        str更改後 = str更改後 & ",J301909" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 40 Then
                        str更改後 = str更改後 & ",J301910" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 41 Then
                        str更改後 = str更改後 & ",J301911" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 42 Then
                        str更改後 = str更改後 & ",J301912" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 43 Then
                        str更改後 = str更改後 & ",J301913" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 44 Then
                        str更改後 = str更改後 & ",J301914" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If
                    If dataReader.Item("tb2_DIV") = 45 Then
                        ' After this block the SET list holds the NENDO assignment plus nine
                        ' assignments, all for the same slot.
                        str更改後 = str更改後 & ",J301915" & " =  " & dataReader.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    str更改後 = str更改後.Substring(0, nullPos) & (str更改後.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE uses the key of the tb1 row the figures were joined to, so the
                    ' update reaches only the rows whose NENDO, TCD and HCD all match.
                    str更改後 = str更改後 & " where NENDO = '" & Replace(dataReader.Item("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD and HCD are written unquoted, so their values must render as numbers.
                    str更改後 = str更改後 & " and TCD = " & dataReader.Item("tb1_TCD")
                    ' Like TCD, HCD is concatenated straight from the reader's Object value, which
                    ' compiles only because Option Strict is Off. Both key values come from the
                    ' tb1 side, and the join guarantees they equal the tb2 side.
                    str更改後 = str更改後 & " and HCD = " & dataReader.Item("tb1_HCD")
                    ' The terminating semicolon is added to each UPDATE on its own, so every
                    ' statement passed to db.ExecuteSql is a single complete command.
                    str更改後 = str更改後 & ";"

                    ' One UPDATE is sent per joined row. A JISYFINP3 row with several matching DIV
                    ' values is updated once per DIV, and each time only that DIV's nine columns
                    ' change. If two joined rows share the same key and DIV, the one read later
                    ' wins, and ordering by DIV alone does not decide which that is.
                    db.ExecuteSql(str更改後, -1)

                Loop

            End If

            ' Reached only after every row was read and its update executed without an exception.
            J070112FS7 = True

        Catch ex As Exception
            ' The method name is put in front of the message to show where the failure arose, and
            ' the original exception is kept as the inner exception. This code does not undo
            ' updates that were already executed before the failure.
            Throw New Exception("J070112FS7 " & ex.Message, ex)

        Finally
            ' This runs on success and on failure. The reader is Nothing when no reader was
            ' obtained.
            If dataReader IsNot Nothing Then
                ' Disposing the reader also closes it, so it is released even when an UPDATE
                ' inside the loop threw.
                dataReader.Dispose()
            End If

        End Try

    End Function


End Class
