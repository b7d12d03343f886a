' Copies values from JISY08F41C into the nine numbered slots of matching JISYFINP4 records. One
' query joins the two tables on year (NENDO), TCD and HCD for DIV 28 to 36, and each returned row
' becomes one UPDATE of its JISYFINP4 record. The DIV value picks the slot: 28 to 36 map to column
' suffixes 01 to 09 across nine column groups, so a record with all nine DIV rows gets nine
' separate updates, each writing a different slot. The year and TCD filters come from the
' class-level values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must hold the wanted values before the call.
' The query runs through db.ExecuteSql2 and the updates through db.ExecuteSql, with the query's
' reader still open while the updates run.
Imports System.Web
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text.html


Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every joined row has been written back, and also when the query finds no
    ''' rows, in which case nothing is updated. Any failure during the query or an update is
    ''' rethrown as an exception rather than reported through the return value.
    ''' </summary>
    Public Function J07043FS8() As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can test it even when
        ' the query call throws before anything is assigned.
        Dim dtB1Tbl As Odbc.OdbcDataReader = Nothing
        ' The result starts as False and is set to True only after the read loop completes without
        ' an exception.
        J07043FS8 = False
        Dim strSQL As String


        '-----------------------------------------------------------
        '-都道府県の場合（1種6用）
        '-----------------------------------------------------------
        'SQL文の設定
        strSQL = "select "
        ' Every column is aliased with a tb1_ or tb2_ prefix because both tables carry NENDO, TCD
        ' and HCD, and the reader is indexed by alias below. The tb1 columns follow the pattern
        ' J401 + group digit + two-digit slot, with groups 0 to 5 and 7 to 9 and slots 01 to 15.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J401001 as tb1_J401001"
        strSQL += ",tb1.J401002 as tb1_J401002"
        strSQL += ",tb1.J401003 as tb1_J401003"
        strSQL += ",tb1.J401004 as tb1_J401004"
        strSQL += ",tb1.J401005 as tb1_J401005"
        strSQL += ",tb1.J401006 as tb1_J401006"
        strSQL += ",tb1.J401007 as tb1_J401007"
        strSQL += ",tb1.J401008 as tb1_J401008"
        strSQL += ",tb1.J401009 as tb1_J401009"
        strSQL += ",tb1.J401010 as tb1_J401010"
        strSQL += ",tb1.J401011 as tb1_J401011"
        strSQL += ",tb1.J401012 as tb1_J401012"
        strSQL += ",tb1.J401013 as tb1_J401013"
        strSQL += ",tb1.J401014 as tb1_J401014"
        strSQL += ",tb1.J401015 as tb1_J401015"
        strSQL += ",tb1.J401101 as tb1_J401101"
        strSQL += ",tb1.J401102 as tb1_J401102"
        strSQL += ",tb1.J401103 as tb1_J401103"
        strSQL += ",tb1.J401104 as tb1_J401104"
        strSQL += ",tb1.J401105 as tb1_J401105"
        strSQL += ",tb1.J401106 as tb1_J401106"
        strSQL += ",tb1.J401107 as tb1_J401107"
        strSQL += ",tb1.J401108 as tb1_J401108"
        strSQL += ",tb1.J401109 as tb1_J401109"
        strSQL += ",tb1.J401110 as tb1_J401110"
        strSQL += ",tb1.J401111 as tb1_J401111"
        strSQL += ",tb1.J401112 as tb1_J401112"
        strSQL += ",tb1.J401113 as tb1_J401113"
        strSQL += ",tb1.J401114 as tb1_J401114"
        strSQL += ",tb1.J401115 as tb1_J401115"
        strSQL += ",tb1.J401201 as tb1_J401201"
        strSQL += ",tb1.J401202 as tb1_J401202"
        strSQL += ",tb1.J401203 as tb1_J401203"
        strSQL += ",tb1.J401204 as tb1_J401204"
        strSQL += ",tb1.J401205 as tb1_J401205"
        strSQL += ",tb1.J401206 as tb1_J401206"
        strSQL += ",tb1.J401207 as tb1_J401207"
        strSQL += ",tb1.J401208 as tb1_J401208"
        strSQL += ",tb1.J401209 as tb1_J401209"
        strSQL += ",tb1.J401210 as tb1_J401210"
        strSQL += ",tb1.J401211 as tb1_J401211"
        strSQL += ",tb1.J401212 as tb1_J401212"
        strSQL += ",tb1.J401213 as tb1_J401213"
        strSQL += ",tb1.J401214 as tb1_J401214"
        strSQL += ",tb1.J401215 as tb1_J401215"
        strSQL += ",tb1.J401301 as tb1_J401301"
        strSQL += ",tb1.J401302 as tb1_J401302"
        strSQL += ",tb1.J401303 as tb1_J401303"
        strSQL += ",tb1.J401304 as tb1_J401304"
        strSQL += ",tb1.J401305 as tb1_J401305"
        strSQL += ",tb1.J401306 as tb1_J401306"
        strSQL += ",tb1.J401307 as tb1_J401307"
        strSQL += ",tb1.J401308 as tb1_J401308"
        strSQL += ",tb1.J401309 as tb1_J401309"
        strSQL += ",tb1.J401310 as tb1_J401310"
        strSQL += ",tb1.J401311 as tb1_J401311"
        strSQL += ",tb1.J401312 as tb1_J401312"
        strSQL += ",tb1.J401313 as tb1_J401313"
        strSQL += ",tb1.J401314 as tb1_J401314"
        strSQL += ",tb1.J401315 as tb1_J401315"
        strSQL += ",tb1.J401401 as tb1_J401401"
        strSQL += ",tb1.J401402 as tb1_J401402"
        strSQL += ",tb1.J401403 as tb1_J401403"
        strSQL += ",tb1.J401404 as tb1_J401404"
        strSQL += ",tb1.J401405 as tb1_J401405"
        strSQL += ",tb1.J401406 as tb1_J401406"
        strSQL += ",tb1.J401407 as tb1_J401407"
        strSQL += ",tb1.J401408 as tb1_J401408"
        strSQL += ",tb1.J401409 as tb1_J401409"
        strSQL += ",tb1.J401410 as tb1_J401410"
        strSQL += ",tb1.J401411 as tb1_J401411"
        strSQL += ",tb1.J401412 as tb1_J401412"
        strSQL += ",tb1.J401413 as tb1_J401413"
        strSQL += ",tb1.J401414 as tb1_J401414"
        strSQL += ",tb1.J401415 as tb1_J401415"
        strSQL += ",tb1.J401501 as tb1_J401501"
        strSQL += ",tb1.J401502 as tb1_J401502"
        strSQL += ",tb1.J401503 as tb1_J401503"
        strSQL += ",tb1.J401504 as tb1_J401504"
        strSQL += ",tb1.J401505 as tb1_J401505"
        strSQL += ",tb1.J401506 as tb1_J401506"
        strSQL += ",tb1.J401507 as tb1_J401507"
        strSQL += ",tb1.J401508 as tb1_J401508"
        strSQL += ",tb1.J401509 as tb1_J401509"
        strSQL += ",tb1.J401510 as tb1_J401510"
        strSQL += ",tb1.J401511 as tb1_J401511"
        strSQL += ",tb1.J401512 as tb1_J401512"
        strSQL += ",tb1.J401513 as tb1_J401513"
        strSQL += ",tb1.J401514 as tb1_J401514"
        strSQL += ",tb1.J401515 as tb1_J401515"
        strSQL += ",tb1.J401701 as tb1_J401701"
        strSQL += ",tb1.J401702 as tb1_J401702"
        strSQL += ",tb1.J401703 as tb1_J401703"
        strSQL += ",tb1.J401704 as tb1_J401704"
        strSQL += ",tb1.J401705 as tb1_J401705"
        strSQL += ",tb1.J401706 as tb1_J401706"
        strSQL += ",tb1.J401707 as tb1_J401707"
        strSQL += ",tb1.J401708 as tb1_J401708"
        strSQL += ",tb1.J401709 as tb1_J401709"
        strSQL += ",tb1.J401710 as tb1_J401710"
        strSQL += ",tb1.J401711 as tb1_J401711"
        strSQL += ",tb1.J401712 as tb1_J401712"
        strSQL += ",tb1.J401713 as tb1_J401713"
        strSQL += ",tb1.J401714 as tb1_J401714"
        strSQL += ",tb1.J401715 as tb1_J401715"
        strSQL += ",tb1.J401801 as tb1_J401801"
        strSQL += ",tb1.J401802 as tb1_J401802"
        strSQL += ",tb1.J401803 as tb1_J401803"
        strSQL += ",tb1.J401804 as tb1_J401804"
        strSQL += ",tb1.J401805 as tb1_J401805"
        strSQL += ",tb1.J401806 as tb1_J401806"
        strSQL += ",tb1.J401807 as tb1_J401807"
        strSQL += ",tb1.J401808 as tb1_J401808"
        strSQL += ",tb1.J401809 as tb1_J401809"
        strSQL += ",tb1.J401810 as tb1_J401810"
        strSQL += ",tb1.J401811 as tb1_J401811"
        strSQL += ",tb1.J401812 as tb1_J401812"
        strSQL += ",tb1.J401813 as tb1_J401813"
        strSQL += ",tb1.J401814 as tb1_J401814"
        strSQL += ",tb1.J401815 as tb1_J401815"
        strSQL += ",tb1.J401901 as tb1_J401901"
        strSQL += ",tb1.J401902 as tb1_J401902"
        strSQL += ",tb1.J401903 as tb1_J401903"
        strSQL += ",tb1.J401904 as tb1_J401904"
        strSQL += ",tb1.J401905 as tb1_J401905"
        strSQL += ",tb1.J401906 as tb1_J401906"
        strSQL += ",tb1.J401907 as tb1_J401907"
        strSQL += ",tb1.J401908 as tb1_J401908"
        strSQL += ",tb1.J401909 as tb1_J401909"
        strSQL += ",tb1.J401910 as tb1_J401910"
        strSQL += ",tb1.J401911 as tb1_J401911"
        strSQL += ",tb1.J401912 as tb1_J401912"
        strSQL += ",tb1.J401913 as tb1_J401913"
        strSQL += ",tb1.J401914 as tb1_J401914"
        strSQL += ",tb1.J401915 as tb1_J401915"
        ' These tb2 columns feed the nine column groups. J0010 goes to group 0 and J0011 to J0015
        ' go to groups 1 to 5. J0017 to J0019 go to groups 7 to 9, so no J0016 is selected,
        ' matching the absence of a J4016xx group.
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
        ' JISYFINP4 (tb1) is the table being filled; JISY08F41C (tb2) supplies the values.
        strSQL += " from JISYFINP4 as tb1"
        ' The inner join keeps only JISYFINP4 records that have a JISY08F41C row with the same
        ' year, TCD and HCD. Records without such a row are left untouched, and a record with
        ' several matching DIV rows appears once per row.
        strSQL += " inner join JISY08F41C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Restricts DIV to the nine values that the slot mapping in the loop covers, 28 through
        ' 36.
        strSQL += " where tb2.DIV between 28 and 36"
        ' The year is written as a quoted literal with single quotes doubled so the value stays
        ' one SQL string. TCD is appended unquoted, so it is compared as a number. Ordering by DIV
        ' makes the updates for each record run from slot 01 up to slot 09.
        strSQL += " and tb1.NENDO = '" & Convert.ToString(gﾈﾝﾄﾞ).Replace("'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The returned OdbcDataReader is read forward only. It stays open for the whole loop,
            ' including while each UPDATE statement executes.
            dtB1Tbl = db.ExecuteSql2(strSQL, -1)
            '値のセット
            'データがある場合

            If dtB1Tbl.HasRows Then
                ' Each row is one record-and-DIV pair. Its tb1 key columns identify the JISYFINP4
                ' record to change, and its tb2 values fill the slot chosen by DIV.
                While dtB1Tbl.Read

                    Dim strtempSQL As String
                    ' NENDO is set to its own current value so the SET list always begins with an
                    ' assignment. That lets every following assignment start with a comma,
                    ' whichever DIV branch fires.
                    strtempSQL = "UPDATE JISYFINP4 SET "
                    ' The year is read back from the row and quoted the same way as in the query,
                    ' with embedded single quotes doubled.
                    strtempSQL += " NENDO =  " & "'" + Convert.ToString(dtB1Tbl("tb1_NENDO")).Replace("'", "''") + "'"
                    ' DIV picks the slot as DIV minus 27. For DIV 31, 31 - 27 = 4, so J0010 goes
                    ' to J401004 and the later groups write J401104, J401204 and so on. J0010 is
                    ' written as a quoted string, so a NULL source value becomes '' here rather
                    ' than NULL.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401001 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401002 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401003 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401004 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401005 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401006 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401007 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401008 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401009 =  " & "'" + Convert.ToString(dtB1Tbl("tb2_J0010")).Replace("'", "''") + "'"
                    End If

                    ' Marks where the quoted group-0 assignment ends. The NULL substitution
                    ' further down works only on the text after this position, so the quoted
                    ' J4010xx value keeps its literal, even an empty ''.
                    Dim nullPos As Integer = strtempSQL.Length
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        ' Groups 1 to 9 are appended unquoted, so each value goes into the SQL
                        ' exactly as ToString renders it. For example, DIV 28 with J0011 = 150
                        ' appends ",J401101 =  150". A NULL source renders as nothing, leaving
                        ' "J401101 =  " with no value; that gap is what the later NULL
                        ' substitution looks for.
                        strtempSQL += ",J401101 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401102 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401103 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401104 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401105 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401106 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401107 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401108 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401109 =  " + dtB1Tbl("tb2_J0011").ToString
                    End If

                    ' Same DIV-to-slot mapping as the group above, now writing J0012 into the
                    ' J4012xx columns.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401201 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401202 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401203 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401204 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401205 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401206 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401207 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401208 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401209 =  " + dtB1Tbl("tb2_J0012").ToString
                    End If

                    ' J0013 goes into the J4013xx columns, one slot per DIV.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401301 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401302 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401303 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401304 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401305 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401306 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401307 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401308 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401309 =  " + dtB1Tbl("tb2_J0013").ToString
                    End If

                    ' J0014 goes into the J4014xx columns, one slot per DIV.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401401 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401402 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401403 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401404 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401405 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401406 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401407 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401408 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401409 =  " + dtB1Tbl("tb2_J0014").ToString
                    End If

                    ' J0015 goes into the J4015xx columns, the last group before the numbering
                    ' skips 6.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401501 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401502 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401503 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401504 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401505 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401506 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401507 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401508 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401509 =  " + dtB1Tbl("tb2_J0015").ToString
                    End If

                    ' J0017 goes into the J4017xx columns. The group numbering jumps from 5 to 7
                    ' because no group 6 exists in either table's selected columns.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401701 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401702 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401703 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401704 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401705 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401706 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401707 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401708 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401709 =  " + dtB1Tbl("tb2_J0017").ToString
                    End If

                    ' J0018 goes into the J4018xx columns, one slot per DIV.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401801 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401802 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401803 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401804 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401805 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401806 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401807 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401808 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401809 =  " + dtB1Tbl("tb2_J0018").ToString
                    End If

                    ' J0019 goes into the J4019xx columns. After this group the text past nullPos
                    ' holds eight unquoted assignments, one per group, all for the same slot.
                    If dtB1Tbl("tb2_DIV") = 28 Then
                        strtempSQL += ",J401901 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 29 Then
                        strtempSQL += ",J401902 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 30 Then
                        strtempSQL += ",J401903 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 31 Then
                        strtempSQL += ",J401904 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 32 Then
                        strtempSQL += ",J401905 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 33 Then
                        strtempSQL += ",J401906 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 34 Then
                        strtempSQL += ",J401907 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 35 Then
                        strtempSQL += ",J401908 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If
                    If dtB1Tbl("tb2_DIV") = 36 Then
                        strtempSQL += ",J401909 =  " + dtB1Tbl("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strtempSQL = strtempSQL.Substring(0, nullPos) & (strtempSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The line above appends a comma, rewrites each "=  ," as "=  NULL," and trims
                    ' the trailing comma. For example, ",J401104 =  5,J401204 =  " becomes
                    ' ",J401104 =  5,J401204 =  NULL". The WHERE clause then targets the record by
                    ' tb1's own year, TCD and HCD, with TCD and HCD unquoted as in the query.
                    strtempSQL += " where NENDO = '" & Convert.ToString(dtB1Tbl("tb1_NENDO")).Replace("'", "''") & "'" _
                                & " and TCD = " & dtB1Tbl("tb1_TCD") _
                                & " and HCD = " & dtB1Tbl("tb1_HCD") & ";"

                    ' Runs one UPDATE per reader row, in DIV order. An exception here leaves the
                    ' loop, so rows after the failing one are not written.
                    Call db.ExecuteSql(strtempSQL, -1)

                End While

            End If

            ' Reached when all rows have been processed, or when there were none.
            J07043FS8 = True

        Catch oExcept As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so callers can trace which step failed.
            Throw New Exception("J07043FS8 " & oExcept.Message, oExcept)
        Finally
            ' Closes the reader on both the success and failure paths. The Nothing check covers
            ' the case where the query threw before a reader was assigned.
            If dtB1Tbl IsNot Nothing Then
                dtB1Tbl.Dispose()
            End If
        End Try

        ' Returns whatever value was last assigned to J07043FS8, which on this path is True.
        Exit Function


    End Function


End Class
