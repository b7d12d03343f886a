' Copies per-division values from JISY08F121Z into numbered slot columns of JISYFINP4, for the
' NENDO held in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One joined SELECT reads every
' JISY08F121Z row with DIV 46 to 60 together with the key of its JISYFINP4 row, ordered by DIV.
' For each row read, an UPDATE is built as SQL text. It writes J0010 to J0015 and J0017 to J0019
' into the J401xyy columns, where the group digit x follows the source column and the slot yy is
' DIV minus 45. Each statement runs through db before the next row is read. Both class fields must
' be set before the call, and any failure comes back as a rethrown exception prefixed with the
' method name.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Exception
Imports jens.get_Renamed
Imports System.Math
Imports System.Web
Imports System.Web.HttpContext
Imports System.IO.Stream

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Takes no arguments; its scope comes only from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. As written it either
    ''' returns True or throws, so callers see failure through the exception rather than through the
    ''' Boolean.
    ''' </summary>
    Public Function J07011FZS8() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader that needs disposing.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the whole read-and-update loop has finished. Every failure path
        ' goes through the Catch, which rethrows, so this False is never returned.
        Dim rtn As Boolean = False
        ' The SELECT text is built by concatenation. Every column gets a tb1_ or tb2_ alias, so
        ' the reader can address both tables by distinct names even where a column such as NENDO,
        ' TCD or HCD exists in both.
        Dim sql As String = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J401001 as tb1_J401001"
        sql += ",tb1.J401002 as tb1_J401002"
        sql += ",tb1.J401003 as tb1_J401003"
        sql += ",tb1.J401004 as tb1_J401004"
        sql += ",tb1.J401005 as tb1_J401005"
        sql += ",tb1.J401006 as tb1_J401006"
        sql += ",tb1.J401007 as tb1_J401007"
        sql += ",tb1.J401008 as tb1_J401008"
        sql += ",tb1.J401009 as tb1_J401009"
        sql += ",tb1.J401010 as tb1_J401010"
        sql += ",tb1.J401011 as tb1_J401011"
        sql += ",tb1.J401012 as tb1_J401012"
        sql += ",tb1.J401013 as tb1_J401013"
        sql += ",tb1.J401014 as tb1_J401014"
        sql += ",tb1.J401015 as tb1_J401015"
        sql += ",tb1.J401101 as tb1_J401101"
        sql += ",tb1.J401102 as tb1_J401102"
        sql += ",tb1.J401103 as tb1_J401103"
        sql += ",tb1.J401104 as tb1_J401104"
        sql += ",tb1.J401105 as tb1_J401105"
        sql += ",tb1.J401106 as tb1_J401106"
        sql += ",tb1.J401107 as tb1_J401107"
        sql += ",tb1.J401108 as tb1_J401108"
        sql += ",tb1.J401109 as tb1_J401109"
        sql += ",tb1.J401110 as tb1_J401110"
        sql += ",tb1.J401111 as tb1_J401111"
        sql += ",tb1.J401112 as tb1_J401112"
        sql += ",tb1.J401113 as tb1_J401113"
        sql += ",tb1.J401114 as tb1_J401114"
        sql += ",tb1.J401115 as tb1_J401115"
        sql += ",tb1.J401201 as tb1_J401201"
        sql += ",tb1.J401202 as tb1_J401202"
        sql += ",tb1.J401203 as tb1_J401203"
        sql += ",tb1.J401204 as tb1_J401204"
        sql += ",tb1.J401205 as tb1_J401205"
        sql += ",tb1.J401206 as tb1_J401206"
        sql += ",tb1.J401207 as tb1_J401207"
        sql += ",tb1.J401208 as tb1_J401208"
        sql += ",tb1.J401209 as tb1_J401209"
        sql += ",tb1.J401210 as tb1_J401210"
        sql += ",tb1.J401211 as tb1_J401211"
        sql += ",tb1.J401212 as tb1_J401212"
        sql += ",tb1.J401213 as tb1_J401213"
        sql += ",tb1.J401214 as tb1_J401214"
        sql += ",tb1.J401215 as tb1_J401215"
        sql += ",tb1.J401301 as tb1_J401301"
        sql += ",tb1.J401302 as tb1_J401302"
        sql += ",tb1.J401303 as tb1_J401303"
        sql += ",tb1.J401304 as tb1_J401304"
        sql += ",tb1.J401305 as tb1_J401305"
        sql += ",tb1.J401306 as tb1_J401306"
        sql += ",tb1.J401307 as tb1_J401307"
        sql += ",tb1.J401308 as tb1_J401308"
        sql += ",tb1.J401309 as tb1_J401309"
        sql += ",tb1.J401310 as tb1_J401310"
        sql += ",tb1.J401311 as tb1_J401311"
        sql += ",tb1.J401312 as tb1_J401312"
        sql += ",tb1.J401313 as tb1_J401313"
        sql += ",tb1.J401314 as tb1_J401314"
        sql += ",tb1.J401315 as tb1_J401315"
        sql += ",tb1.J401401 as tb1_J401401"
        sql += ",tb1.J401402 as tb1_J401402"
        sql += ",tb1.J401403 as tb1_J401403"
        sql += ",tb1.J401404 as tb1_J401404"
        sql += ",tb1.J401405 as tb1_J401405"
        sql += ",tb1.J401406 as tb1_J401406"
        sql += ",tb1.J401407 as tb1_J401407"
        sql += ",tb1.J401408 as tb1_J401408"
        sql += ",tb1.J401409 as tb1_J401409"
        sql += ",tb1.J401410 as tb1_J401410"
        sql += ",tb1.J401411 as tb1_J401411"
        sql += ",tb1.J401412 as tb1_J401412"
        sql += ",tb1.J401413 as tb1_J401413"
        sql += ",tb1.J401414 as tb1_J401414"
        sql += ",tb1.J401415 as tb1_J401415"
        sql += ",tb1.J401501 as tb1_J401501"
        sql += ",tb1.J401502 as tb1_J401502"
        sql += ",tb1.J401503 as tb1_J401503"
        sql += ",tb1.J401504 as tb1_J401504"
        sql += ",tb1.J401505 as tb1_J401505"
        sql += ",tb1.J401506 as tb1_J401506"
        sql += ",tb1.J401507 as tb1_J401507"
        sql += ",tb1.J401508 as tb1_J401508"
        sql += ",tb1.J401509 as tb1_J401509"
        sql += ",tb1.J401510 as tb1_J401510"
        sql += ",tb1.J401511 as tb1_J401511"
        sql += ",tb1.J401512 as tb1_J401512"
        sql += ",tb1.J401513 as tb1_J401513"
        sql += ",tb1.J401514 as tb1_J401514"
        sql += ",tb1.J401515 as tb1_J401515"
        sql += ",tb1.J401701 as tb1_J401701"
        sql += ",tb1.J401702 as tb1_J401702"
        sql += ",tb1.J401703 as tb1_J401703"
        sql += ",tb1.J401704 as tb1_J401704"
        sql += ",tb1.J401705 as tb1_J401705"
        sql += ",tb1.J401706 as tb1_J401706"
        sql += ",tb1.J401707 as tb1_J401707"
        sql += ",tb1.J401708 as tb1_J401708"
        sql += ",tb1.J401709 as tb1_J401709"
        sql += ",tb1.J401710 as tb1_J401710"
        sql += ",tb1.J401711 as tb1_J401711"
        sql += ",tb1.J401712 as tb1_J401712"
        sql += ",tb1.J401713 as tb1_J401713"
        sql += ",tb1.J401714 as tb1_J401714"
        sql += ",tb1.J401715 as tb1_J401715"
        sql += ",tb1.J401801 as tb1_J401801"
        sql += ",tb1.J401802 as tb1_J401802"
        sql += ",tb1.J401803 as tb1_J401803"
        sql += ",tb1.J401804 as tb1_J401804"
        sql += ",tb1.J401805 as tb1_J401805"
        sql += ",tb1.J401806 as tb1_J401806"
        sql += ",tb1.J401807 as tb1_J401807"
        sql += ",tb1.J401808 as tb1_J401808"
        sql += ",tb1.J401809 as tb1_J401809"
        sql += ",tb1.J401810 as tb1_J401810"
        sql += ",tb1.J401811 as tb1_J401811"
        sql += ",tb1.J401812 as tb1_J401812"
        sql += ",tb1.J401813 as tb1_J401813"
        sql += ",tb1.J401814 as tb1_J401814"
        sql += ",tb1.J401815 as tb1_J401815"
        sql += ",tb1.J401901 as tb1_J401901"
        sql += ",tb1.J401902 as tb1_J401902"
        sql += ",tb1.J401903 as tb1_J401903"
        sql += ",tb1.J401904 as tb1_J401904"
        sql += ",tb1.J401905 as tb1_J401905"
        sql += ",tb1.J401906 as tb1_J401906"
        sql += ",tb1.J401907 as tb1_J401907"
        sql += ",tb1.J401908 as tb1_J401908"
        sql += ",tb1.J401909 as tb1_J401909"
        sql += ",tb1.J401910 as tb1_J401910"
        sql += ",tb1.J401911 as tb1_J401911"
        sql += ",tb1.J401912 as tb1_J401912"
        sql += ",tb1.J401913 as tb1_J401913"
        sql += ",tb1.J401914 as tb1_J401914"
        sql += ",tb1.J401915 as tb1_J401915"
        ' From tb2, DIV picks the target slot and J0010 to J0015 and J0017 to J0019 supply the
        ' values. J0016 is not selected, so no J4016yy column is ever written.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP4 (tb1) is the table being updated; the joined JISY08F121Z (tb2) is only read.
        sql += " from JISYFINP4 as tb1"
        ' The join uses the three-part key NENDO, TCD and HCD. A tb1 key with several tb2 DIV rows
        ' appears once per DIV, so the same target row can receive up to fifteen separate UPDATEs,
        ' each filling a different slot.
        sql += " inner join JISY08F121Z as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 46 to 60 gives fifteen values, matching slots 01 to 15 (46 − 45 = 1, 60 − 45 = 15).
        ' Rows outside the range never reach the loop, so for an integral DIV exactly one branch
        ' of each If chain below fires.
        sql += " where tb2.DIV between 46 and 60"
        ' NENDO is compared as a quoted text literal, while TCD is inserted unquoted from
        ' ToString, so the field must render as plain numeric text. Ordering by DIV fixes the
        ' order of the UPDATEs. If tb2 held two rows with the same key and DIV, both would write
        ' the same columns, and the one read last would win.
        sql += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' Returns an open OdbcDataReader over the joined rows; the second argument is passed
            ' through to db unchanged. If this call throws, dr stays Nothing.
            dr = db.ExecuteSql2(sql, -1)

            ' An empty result skips the loop entirely and still ends with rtn = True, so "nothing
            ' to copy" is not treated as an error.
            If dr.HasRows Then
                ' Each pass builds and runs one UPDATE for the current joined row before Read
                ' advances. The reader is therefore still open while db executes the statement.
                Do While dr.Read
                    ' A fresh statement per row. Only the columns for this row's DIV are added, so
                    ' one statement touches one slot across all nine groups plus NENDO.
                    Dim sql2 As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value, with apostrophes doubled so the literal stays
                    ' well formed. This keeps the SET list non-empty and lets every later
                    ' assignment start with a comma. Example start: "UPDATE JISYFINP4 SET  NENDO =
                    ' '<year>'".
                    sql2 += " NENDO =  " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"

                    ' DIV is read as an Object and compared to an Integer through late-bound
                    ' equality. It is re-read for every comparison, about 135 times per row, but
                    ' the value never changes within a row.
                    If dr("tb2_DIV") = 46 Then
                        ' J0010 is the only value written as a quoted, escaped text literal. DIV
                        ' 46 sends it to J401001. A DBNull here renders as '' (an empty string,
                        ' not NULL), because this assignment sits before nullPos and is left alone
                        ' by the NULL substitution.
                        sql2 += ",J401001 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401002 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401003 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401004 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401005 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401006 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401007 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401008 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401009 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401010 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401011 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401012 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401013 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401014 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 60 Then
                        ' DIV 60 is the top of the range and maps to slot 15, the last J4010yy
                        ' column.
                        sql2 += ",J401015 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    ' Records the statement length right after the quoted J0010 part, e.g. just
                    ' past ",J401007 =  'x'" for DIV 52. The substitution after the blocks works
                    ' only on the text from this position on. A quoted '' from J0010 can therefore
                    ' never be turned into NULL, and only the unquoted assignments are scanned for
                    ' empty values.
                    Dim nullPos As Integer = sql2.Length
                    ' From J0011 on, values go into the statement unquoted, so they must render as
                    ' plain numeric text. A DBNull renders as an empty string, and that assignment
                    ' is given NULL before the WHERE clause is added. Example: DIV 46 with J0011
                    ' lands in J401101.
                    If dr("tb2_DIV") = 46 Then
                        ' Only one of these fifteen branches runs per row, so each statement gets
                        ' exactly one J4011yy assignment. For example, DIV 55 gives yy = 55 − 45 =
                        ' 10, so J0011 = 7 appends ",J401110 =  7".
                        sql2 += ",J401101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401109 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401110 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401111 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401112 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401113 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401114 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401115 =  " & dr("tb2_J0011").ToString
                    End If

                    ' J0012 goes to the J4012yy group by the same slot rule. DIV 52 gives yy = 07,
                    ' so a value of 3 appends ",J401207 =  3". Nothing is quoted from here on, so
                    ' the text of each value becomes SQL as is.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401209 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401210 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401211 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401212 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401213 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401214 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401215 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 fills the J4013yy group. DIV 48 gives slot 03, so J401303 receives it.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401309 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401310 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401311 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401312 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401313 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401314 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401315 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 fills the J4014yy group. DIV 59 gives slot 14, so J401414 receives it.
                    ' The group digit tracks the last digit of the tb2 column, and the slot tracks
                    ' DIV.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401409 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401410 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401411 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401412 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401413 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401414 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401415 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 fills the J4015yy group. After this block the sequence skips straight
                    ' to J0017, because J0016 and J4016yy do not appear in either statement.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401509 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401510 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401511 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401512 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401513 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401514 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401515 =  " & dr("tb2_J0015").ToString
                    End If

                    ' J0017 fills the J4017yy group. DIV 46 gives J401701, DIV 60 gives J401715.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401709 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401710 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401711 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401712 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401713 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401714 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401715 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 fills the J4018yy group. DIV 50 gives slot 05, so J401805 receives it.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401809 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401810 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401811 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401812 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401813 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401814 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        sql2 += ",J401815 =  " & dr("tb2_J0018").ToString
                    End If

                    ' J0019 fills the J4019yy group, the last group appended. The SET list
                    ' therefore ends with this assignment and no trailing comma, which the NULL
                    ' substitution relies on when it appends and then trims one comma.
                    If dr("tb2_DIV") = 46 Then
                        sql2 += ",J401901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        sql2 += ",J401902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        sql2 += ",J401903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        sql2 += ",J401904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        sql2 += ",J401905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        sql2 += ",J401906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        sql2 += ",J401907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        sql2 += ",J401908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        sql2 += ",J401909 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        sql2 += ",J401910 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        sql2 += ",J401911 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        sql2 += ",J401912 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        sql2 += ",J401913 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        sql2 += ",J401914 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        ' For DIV 60 this is J401915, the final column of the final group. After
                        ' this, a DIV 60 statement holds NENDO plus nine assignments, one per
                        ' group.
                        sql2 += ",J401915 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql2 = sql2.Substring(0, nullPos) & (sql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The substitution just above turns each empty value into NULL. For DIV 47
                    ' with J0012 empty, the tail ",J401102 =  3,J401202 =  ,J401302 =  1,…" gets a
                    ' comma appended, "=  ," becomes "=  NULL,", and TrimEnd then strips the added
                    ' comma. The WHERE clause then targets the tb1 row by its own NENDO (quoted,
                    ' escaped), TCD and HCD (unquoted), taken from the joined row.
                    sql2 += " where NENDO = " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Runs the UPDATE immediately, once per joined row. The affected-row count is
                    ' not examined, so a statement matching no rows passes silently.
                    db.ExecuteSql(sql2, -1)
                Loop
            End If
            ' Reached only when every row was read and its UPDATE executed without an exception,
            ' including the case of no rows.
            rtn = True
        Catch ex As Exception
            ' Adds the method name in front of the message and keeps the original exception as
            ' InnerException. This method starts no transaction or rollback, so UPDATEs executed
            ' before the failing row are not undone here.
            Throw New Exception("J07011FZS8" & " " & ex.Message, ex)
        Finally
            ' dr is Nothing when ExecuteSql2 itself failed. Otherwise the reader is disposed on
            ' both the success and the exception path, after the loop has finished with it.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Returns True on normal completion. A failure never reaches this line with False, because
        ' the Catch always rethrows.
        Return rtn
    End Function
End Class
