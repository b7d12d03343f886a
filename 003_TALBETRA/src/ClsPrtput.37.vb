' Copies the figures of categories 31 to 45 from the detail table JISY08F21F into the per-category
' columns of the summary table JISYFINP3, for one year and one prefecture. A single joined query
' returns each matching detail row together with the key of its summary row. For every row read,
' an UPDATE statement is built piece by piece and is executed at once, while the reader over the
' join is still open. The year comes from gﾈﾝﾄﾞ and the prefecture from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both
' must hold the intended values before the call. db.ExecuteSql2 supplies the reader and
' db.ExecuteSql runs each UPDATE. Any failure reaches the caller as an exception whose message
' names the routine.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Drawing

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsPrtput

#Region "J07022FZS"
#Region "J07021FZS7"
    ''' <summary>
    ''' Copies the category 31 to 45 figures of the current year and prefecture from JISY08F21F
    ''' into the matching JISYFINP3 rows, one category's column set per detail row. It returns
    ''' True once every row is processed. Any failure inside the Try is raised again as an
    ''' exception, so False is never returned.
    ''' </summary>
    Public Function J07021FZS7() As Boolean
        ' Declared outside the Try so that the Finally block can reach it. The Nothing start value
        ' is what that block checks before it disposes the reader.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False through the whole loop. It is set to True in only one place, after the
        ' reader has been read to the end.
        Dim bRet As Boolean = False

        ' The query is built by appending one select item per statement. Every column gets an
        ' alias that starts with its table tag, tb1_ or tb2_, and the reader is later indexed by
        ' those aliases. Renaming an alias here therefore means renaming every dr(...) lookup that
        ' uses it.
        Dim strSQL As String = "select "
        ' NENDO, TCD and HCD of the summary row are read back for each row to build the WHERE
        ' clause of its UPDATE, so these three aliases must stay in the list.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' J301001 to J301015 are the fifteen targets of the text field J0010, one per category,
        ' for DIV 31 to 45 in that order.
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
        ' J301101 to J301115 receive J0011, again one column per category from DIV 31 up to DIV
        ' 45.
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
        ' J301201 to J301215 receive J0012, one column per category.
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
        ' J301301 to J301315 receive J0013, one column per category.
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
        ' J301401 to J301415 receive J0014, one column per category.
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
        ' J301501 to J301515 receive J0015. This is the last group before the numbering skips
        ' ahead.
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
        ' The select list goes straight from the J3015 group to the J3017 group, just as the
        ' detail fields go from J0015 to J0017. J301701 to J301715 receive J0017.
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
        ' J301801 to J301815 receive J0018, one column per category.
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
        ' J301901 to J301915 receive J0019. This is the ninth and last column group, so each
        ' category owns nine target columns in all.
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
        ' Ten values are copied for each category: the text field J0010 and the numeric fields
        ' J0011 to J0015 and J0017 to J0019. No J0016 is read, so no J3016 column group is
        ' written.
        strSQL += ",tb2.DIV as tb2_DIV"
        ' J0010 is the only detail field written as a quoted string. The other eight tb2 fields
        ' listed after it are written as bare values.
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        ' J0019 is the last detail field. Its alias must match the lookups in the final group of
        ' If blocks.
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' The summary table read here is the same table the loop updates, and those updates run
        ' while the reader over this join is still open.
        strSQL += " from JISYFINP3 as tb1"
        ' The join uses all three keys, so each summary row pairs with every detail row of the
        ' same year, prefecture and HCD whose DIV is in range. One summary row can therefore
        ' come back up to fifteen times, once per category. Each pass fills only that
        ' category's columns.
        strSQL += " inner join JISY08F21F as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range must match the If blocks below, which cover exactly 31 to 45. A DIV added
        ' here without its own blocks would yield an UPDATE that only reassigns NENDO.
        strSQL += " where tb2.DIV between 31 and 45"
        ' The year is inserted as a quoted literal with single quotes doubled. The prefecture
        ' number goes through CLng, so only a whole number reaches the SQL. This string is
        ' built before the Try, so a CLng failure here is raised without the routine-name
        ' prefix.
        strSQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ.ToString.Replace("'", "''") & "' and tb1.TCD = " & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " order by tb2.DIV;"

        ' Every database access sits inside this Try, so a failure in the query, in a column
        ' lookup or in any UPDATE reaches the Catch below.
        Try
            'データリーダーオブジェクト作成 
            dr = db.ExecuteSql2(strSQL, -1)
            ' When no detail row falls in the range, nothing is written and the routine still
            ' reports success.
            If dr.HasRows Then
                ' Rows arrive in DIV order. Each category writes a separate set of columns, so
                ' the order does not change the result. If the detail table holds the same DIV
                ' twice for one key, the later row read overwrites the earlier one's values.
                Do Until dr.Read = False
                    ' A new statement is started for every row read, so assignments built for one
                    ' category never carry over into the next row's UPDATE.
                    Dim strSQL2 As String
                    ' Each statement targets only the summary row named in its own WHERE clause.
                    ' Several rows of the reader can update the same summary row, each one in its
                    ' own columns.
                    strSQL2 = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own value so the SET list always has a first item.
                    ' Every later piece can then begin with a comma. If no DIV block below
                    ' matches, the statement still runs and changes no figures.
                    strSQL2 += " NENDO =  " & "'" + dr("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' DIV selects the target columns by its distance from 30. Column names are
                    ' J301, then the source field's last digit, then that distance as two
                    ' digits. For example, DIV 37 with J0013 writes J301307, and DIV 45 with
                    ' J0019 writes J301915.
                    If dr("tb2_DIV") = 31 Then
                        ' J0010 is written as a quoted string literal with single quotes
                        ' doubled. The other fields below are written without quotes.
                        strSQL2 += ",J301001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' The DIV tests are separate If blocks rather than an ElseIf chain, so each
                    ' row is checked against all fifteen values in every group. For a DIV from 31
                    ' to 45, exactly one block per group matches. Each test looks the column up by
                    ' name again and compares the returned value with the integer.
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301008 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301009 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 40 is ten steps above 30 and so writes J301010, the tenth column of the
                    ' text group.
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301010 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301011 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301012 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301013 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301014 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 45 is the top of the WHERE range and writes the last text column,
                    ' J301015.
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301015 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Marks where the numeric assignments begin. The NULL substitution after the
                    ' last group only rewrites text from this position onward, so the quoted J0010
                    ' assignment is left untouched. An empty J0010 therefore stays the empty
                    ' literal '', and a J0010 value that happens to contain the sequence "=  ,"
                    ' inside its quotes is not altered.
                    Dim nullPos As Integer = strSQL2.Length
                    If dr("tb2_DIV") = 31 Then
                        ' J0011 and the fields after it are placed into the statement as bare
                        ' text. Each value must therefore render as a valid SQL numeric
                        ' literal once converted with ToString.
                        strSQL2 += ",J301101 =  " & dr("tb2_J0011").ToString
                    End If
                    ' Only one of these fifteen tests holds for a given row, so the statement
                    ' gains exactly one J3011 assignment. For DIV 32 that assignment is J301102.
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301109 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        ' DIV 40 writes J301110 here, continuing the same offset that put its text
                        ' value into J301010.
                        strSQL2 += ",J301110 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301111 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301112 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301113 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301114 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301115 =  " & dr("tb2_J0011").ToString
                    End If
                    ' The J0012 group follows the same pattern. The two-digit suffix is the
                    ' category offset from 30, so DIV 31 writes J301201.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301209 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301210 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301211 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301212 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301213 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301214 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301215 =  " & dr("tb2_J0012").ToString
                    End If
                    ' The J0013 group. Each of the eight numeric groups appends its piece only
                    ' when the row's DIV matches, so the pieces always arrive in field order
                    ' J0011, J0012, and so on.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301309 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301310 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301311 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301312 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301313 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301314 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301315 =  " & dr("tb2_J0013").ToString
                    End If
                    ' Worked example for one row. With DIV 40, J0010 A, J0011 1, J0012 2, J0013 3,
                    ' J0014 4, J0015 5, J0017 7, J0018 8 and J0019 9, the SET list becomes NENDO,
                    ' then J301010 = 'A', J301110 = 1, J301210 = 2, J301310 = 3, J301410 = 4,
                    ' J301510 = 5, J301710 = 7, J301810 = 8 and J301910 = 9.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301409 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301410 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301411 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301412 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301413 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301414 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301415 =  " & dr("tb2_J0014").ToString
                    End If
                    ' The J0015 group, the last numeric field before J0017. The column name still
                    ' ends with the offset from 30, so DIV 43 writes J301513.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301509 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301510 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301511 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301512 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301513 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301514 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301515 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        ' J0017 maps to the J3017 group and is not shifted down to fill a
                        ' J3016 group.
                        strSQL2 += ",J301701 =  " & dr("tb2_J0017").ToString
                    End If
                    ' DIV 32 writes J301702. The J3017 group uses the same offsets as every group
                    ' before it.
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301709 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301710 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301711 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301712 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301713 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301714 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301715 =  " & dr("tb2_J0017").ToString
                    End If
                    ' The J0018 group. Its value is appended bare, like every numeric field, so an
                    ' empty rendering is left for the NULL step to handle.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301802 =  " & dr("tb2_J0018").ToString
                    End If

                    ' The J0018 tests continue for DIV 33 to 45, with the same one-match-per-row
                    ' rule.
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301809 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301810 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301811 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301812 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301813 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301814 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        strSQL2 += ",J301815 =  " & dr("tb2_J0018").ToString
                    End If
                    ' The J0019 group is the last one appended before the NULL step. For DIV 31
                    ' with J0019 NULL, the piece ends as ",J301901 =  " with nothing after it. The
                    ' step below appends a comma, turns "=  ," into "=  NULL," and trims the comma
                    ' again, giving ",J301901 =  NULL". The appended comma is what lets a NULL in
                    ' the final assignment be caught as well.
                    If dr("tb2_DIV") = 31 Then
                        strSQL2 += ",J301901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        strSQL2 += ",J301902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        strSQL2 += ",J301903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        strSQL2 += ",J301904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        strSQL2 += ",J301905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        strSQL2 += ",J301906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 37 Then
                        strSQL2 += ",J301907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 38 Then
                        strSQL2 += ",J301908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 39 Then
                        strSQL2 += ",J301909 =  " & dr("tb2_J0019").ToString
                    End If
                    ' DIV 40 writes J301910, its ninth and last category column.
                    If dr("tb2_DIV") = 40 Then
                        strSQL2 += ",J301910 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 41 Then
                        strSQL2 += ",J301911 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 42 Then
                        strSQL2 += ",J301912 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 43 Then
                        strSQL2 += ",J301913 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 44 Then
                        strSQL2 += ",J301914 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 45 Then
                        ' After this block, each row's SET list holds the NENDO self-assignment
                        ' plus nine category assignments when DIV is 31 to 45.
                        strSQL2 += ",J301915 =  " & dr("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the same joined row, so only the summary row that
                    ' produced this detail row is updated. TCD and HCD are inserted without
                    ' quotes and are taken to be numeric.
                    strSQL2 += " where NENDO = '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as its row is read. This routine opens no
                    ' transaction around them, so if one statement fails, the rows already
                    ' updated are not undone here.
                    db.ExecuteSql(strSQL2, -1)
                Loop
            End If
            ' Reached only after the reader is exhausted and every UPDATE has run without
            ' throwing.
            bRet = True
        Catch ex As Exception
            ' The routine name is put in front of the message so the failing step can be
            ' identified from the text alone. The original exception stays attached as the
            ' inner exception.
            Throw New Exception("J07021FZS7 " & ex.Message, ex)
        Finally
            ' The reader is released both after success and after an exception. It is still
            ' Nothing when the query call itself failed.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Always True at this point, because every failure path leaves by throwing.
        Return bRet
    End Function
#End Region
#End Region

End Class
