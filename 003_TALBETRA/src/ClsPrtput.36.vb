' Copies ten setting values from each JISY08F21F row with DIV 16 to 30 into the matching JISYFINP2
' row, for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07021FZS6 first builds one select
' that joins the two tables on NENDO, TCD and HCD and opens it through db.ExecuteSql2. It then
' walks the reader and, for each joined row, builds an UPDATE and runs it through db.ExecuteSql
' while the reader stays open. The DIV of each row picks the column slot, and the ten source
' columns map one to one onto ten target groups. Option Strict Off lets the reader's Object values
' be compared with integers and joined into strings without casts.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ClsPrtput

    '==============================================================================
    '機能      :集計表マスターセットクエリィー取得
    '           :ｸﾘｯｸ販売数(1～15)、ｸﾘｯｸ機構部品(1～15)、
    '           :ｸﾘｯｸ2次部品(1～15)
    '           :ガラス(改1～改15)、ガラス(修1～修2)
    '引数      :なし
    '           :
    '戻り値    :true=正常終了,false=異常終了
    '==============================================================================
    Public Function J07021FZS6() As Boolean
        ' Copies the master settings for items 16 to 30 into slots 01 to 15 of the ten column
        ' groups J2010 to J2019 of JISYFINP2, with one UPDATE per matching master row. The
        ' function returns True or throws; False is never returned.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Only ever returned after it has been set to True.
        Dim bln As Boolean = False
        ' Every column gets a tb1_ or tb2_ alias. NENDO, TCD and HCD exist in both tables, and the
        ' reader looks values up by name.
        Dim strSelect As String = "select "
        ' The loop reads tb1_NENDO twice per row, once for the leading SET entry and once for the
        ' WHERE clause, and puts it between single quotes both times.
        strSelect &= " tb1.NENDO as tb1_NENDO"
        ' Read back only for the WHERE clause of each update. The select filters tb1.TCD on
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so every row the loop sees carries that same TCD.
        strSelect &= ",tb1.TCD as tb1_TCD"
        ' HCD is not filtered, so one call covers every HCD under the chosen NENDO and TCD. Each
        ' tb1 row shows up once for each tb2 row that shares its keys and has a DIV of 16 to 30.
        ' The result is sorted only by DIV, so rows for different HCD values within one DIV come
        ' back in no set order.
        strSelect &= ",tb1.HCD as tb1_HCD"
        ' Summary columns are named J20, then 1g, then ss. Here g (0 to 9) is the value group and
        ' ss (01 to 15) is the item slot, so the 150 columns from here down are ten groups of
        ' fifteen.
        strSelect &= ",tb1.J201001 as tb1_J201001"
        ' Slot 02 pairs with DIV 17, because the slot is DIV minus 15: 17 - 15 = 2.
        strSelect &= ",tb1.J201002 as tb1_J201002"
        strSelect &= ",tb1.J201003 as tb1_J201003"
        strSelect &= ",tb1.J201004 as tb1_J201004"
        strSelect &= ",tb1.J201005 as tb1_J201005"
        strSelect &= ",tb1.J201006 as tb1_J201006"
        strSelect &= ",tb1.J201007 as tb1_J201007"
        strSelect &= ",tb1.J201008 as tb1_J201008"
        strSelect &= ",tb1.J201009 as tb1_J201009"
        strSelect &= ",tb1.J201010 as tb1_J201010"
        strSelect &= ",tb1.J201011 as tb1_J201011"
        strSelect &= ",tb1.J201012 as tb1_J201012"
        strSelect &= ",tb1.J201013 as tb1_J201013"
        strSelect &= ",tb1.J201014 as tb1_J201014"
        ' Slot 15, the last of each group, pairs with DIV 30, the top of the BETWEEN range: 30 -
        ' 15 = 15.
        strSelect &= ",tb1.J201015 as tb1_J201015"
        ' Group 1 of the summary list begins here. The two-digit slot restarts at 01, so J201101
        ' pairs with DIV 16, just as J201001 does.
        strSelect &= ",tb1.J201101 as tb1_J201101"
        strSelect &= ",tb1.J201102 as tb1_J201102"
        strSelect &= ",tb1.J201103 as tb1_J201103"
        strSelect &= ",tb1.J201104 as tb1_J201104"
        strSelect &= ",tb1.J201105 as tb1_J201105"
        strSelect &= ",tb1.J201106 as tb1_J201106"
        strSelect &= ",tb1.J201107 as tb1_J201107"
        strSelect &= ",tb1.J201108 as tb1_J201108"
        strSelect &= ",tb1.J201109 as tb1_J201109"
        strSelect &= ",tb1.J201110 as tb1_J201110"
        strSelect &= ",tb1.J201111 as tb1_J201111"
        strSelect &= ",tb1.J201112 as tb1_J201112"
        strSelect &= ",tb1.J201113 as tb1_J201113"
        strSelect &= ",tb1.J201114 as tb1_J201114"
        strSelect &= ",tb1.J201115 as tb1_J201115"
        ' Group 2 begins. In the update its fifteen columns take J0012, so J201205, for example,
        ' comes from the DIV 20 row.
        strSelect &= ",tb1.J201201 as tb1_J201201"
        strSelect &= ",tb1.J201202 as tb1_J201202"
        strSelect &= ",tb1.J201203 as tb1_J201203"
        strSelect &= ",tb1.J201204 as tb1_J201204"
        strSelect &= ",tb1.J201205 as tb1_J201205"
        strSelect &= ",tb1.J201206 as tb1_J201206"
        strSelect &= ",tb1.J201207 as tb1_J201207"
        strSelect &= ",tb1.J201208 as tb1_J201208"
        strSelect &= ",tb1.J201209 as tb1_J201209"
        strSelect &= ",tb1.J201210 as tb1_J201210"
        strSelect &= ",tb1.J201211 as tb1_J201211"
        strSelect &= ",tb1.J201212 as tb1_J201212"
        strSelect &= ",tb1.J201213 as tb1_J201213"
        strSelect &= ",tb1.J201214 as tb1_J201214"
        strSelect &= ",tb1.J201215 as tb1_J201215"
        ' Group 3 begins. Its column J201310 pairs with DIV 25, because 25 - 15 = 10.
        strSelect &= ",tb1.J201301 as tb1_J201301"
        strSelect &= ",tb1.J201302 as tb1_J201302"
        strSelect &= ",tb1.J201303 as tb1_J201303"
        strSelect &= ",tb1.J201304 as tb1_J201304"
        strSelect &= ",tb1.J201305 as tb1_J201305"
        strSelect &= ",tb1.J201306 as tb1_J201306"
        strSelect &= ",tb1.J201307 as tb1_J201307"
        strSelect &= ",tb1.J201308 as tb1_J201308"
        strSelect &= ",tb1.J201309 as tb1_J201309"
        strSelect &= ",tb1.J201310 as tb1_J201310"
        strSelect &= ",tb1.J201311 as tb1_J201311"
        strSelect &= ",tb1.J201312 as tb1_J201312"
        strSelect &= ",tb1.J201313 as tb1_J201313"
        strSelect &= ",tb1.J201314 as tb1_J201314"
        strSelect &= ",tb1.J201315 as tb1_J201315"
        ' Group 4 begins. A column here keeps its old value unless a master row with the matching
        ' DIV exists for the same NENDO, TCD and HCD.
        strSelect &= ",tb1.J201401 as tb1_J201401"
        strSelect &= ",tb1.J201402 as tb1_J201402"
        strSelect &= ",tb1.J201403 as tb1_J201403"
        strSelect &= ",tb1.J201404 as tb1_J201404"
        strSelect &= ",tb1.J201405 as tb1_J201405"
        strSelect &= ",tb1.J201406 as tb1_J201406"
        strSelect &= ",tb1.J201407 as tb1_J201407"
        strSelect &= ",tb1.J201408 as tb1_J201408"
        strSelect &= ",tb1.J201409 as tb1_J201409"
        strSelect &= ",tb1.J201410 as tb1_J201410"
        strSelect &= ",tb1.J201411 as tb1_J201411"
        strSelect &= ",tb1.J201412 as tb1_J201412"
        strSelect &= ",tb1.J201413 as tb1_J201413"
        strSelect &= ",tb1.J201414 as tb1_J201414"
        strSelect &= ",tb1.J201415 as tb1_J201415"
        ' Group 5 begins. With all ten groups, the select list carries the 3 keys, 150 summary
        ' columns, DIV and ten setting columns, which makes 164 columns in all.
        strSelect &= ",tb1.J201501 as tb1_J201501"
        strSelect &= ",tb1.J201502 as tb1_J201502"
        strSelect &= ",tb1.J201503 as tb1_J201503"
        strSelect &= ",tb1.J201504 as tb1_J201504"
        strSelect &= ",tb1.J201505 as tb1_J201505"
        strSelect &= ",tb1.J201506 as tb1_J201506"
        strSelect &= ",tb1.J201507 as tb1_J201507"
        strSelect &= ",tb1.J201508 as tb1_J201508"
        strSelect &= ",tb1.J201509 as tb1_J201509"
        strSelect &= ",tb1.J201510 as tb1_J201510"
        strSelect &= ",tb1.J201511 as tb1_J201511"
        strSelect &= ",tb1.J201512 as tb1_J201512"
        strSelect &= ",tb1.J201513 as tb1_J201513"
        strSelect &= ",tb1.J201514 as tb1_J201514"
        strSelect &= ",tb1.J201515 as tb1_J201515"
        strSelect &= ",tb1.J201601 as tb1_J201601"
        strSelect &= ",tb1.J201602 as tb1_J201602"
        strSelect &= ",tb1.J201603 as tb1_J201603"
        strSelect &= ",tb1.J201604 as tb1_J201604"
        strSelect &= ",tb1.J201605 as tb1_J201605"
        strSelect &= ",tb1.J201606 as tb1_J201606"
        strSelect &= ",tb1.J201607 as tb1_J201607"
        strSelect &= ",tb1.J201608 as tb1_J201608"
        strSelect &= ",tb1.J201609 as tb1_J201609"
        strSelect &= ",tb1.J201610 as tb1_J201610"
        strSelect &= ",tb1.J201611 as tb1_J201611"
        strSelect &= ",tb1.J201612 as tb1_J201612"
        strSelect &= ",tb1.J201613 as tb1_J201613"
        strSelect &= ",tb1.J201614 as tb1_J201614"
        strSelect &= ",tb1.J201615 as tb1_J201615"
        strSelect &= ",tb1.J201701 as tb1_J201701"
        strSelect &= ",tb1.J201702 as tb1_J201702"
        strSelect &= ",tb1.J201703 as tb1_J201703"
        strSelect &= ",tb1.J201704 as tb1_J201704"
        strSelect &= ",tb1.J201705 as tb1_J201705"
        strSelect &= ",tb1.J201706 as tb1_J201706"
        strSelect &= ",tb1.J201707 as tb1_J201707"
        strSelect &= ",tb1.J201708 as tb1_J201708"
        strSelect &= ",tb1.J201709 as tb1_J201709"
        strSelect &= ",tb1.J201710 as tb1_J201710"
        strSelect &= ",tb1.J201711 as tb1_J201711"
        strSelect &= ",tb1.J201712 as tb1_J201712"
        strSelect &= ",tb1.J201713 as tb1_J201713"
        strSelect &= ",tb1.J201714 as tb1_J201714"
        strSelect &= ",tb1.J201715 as tb1_J201715"
        strSelect &= ",tb1.J201801 as tb1_J201801"
        strSelect &= ",tb1.J201802 as tb1_J201802"
        strSelect &= ",tb1.J201803 as tb1_J201803"
        strSelect &= ",tb1.J201804 as tb1_J201804"
        strSelect &= ",tb1.J201805 as tb1_J201805"
        strSelect &= ",tb1.J201806 as tb1_J201806"
        strSelect &= ",tb1.J201807 as tb1_J201807"
        strSelect &= ",tb1.J201808 as tb1_J201808"
        strSelect &= ",tb1.J201809 as tb1_J201809"
        strSelect &= ",tb1.J201810 as tb1_J201810"
        strSelect &= ",tb1.J201811 as tb1_J201811"
        strSelect &= ",tb1.J201812 as tb1_J201812"
        strSelect &= ",tb1.J201813 as tb1_J201813"
        strSelect &= ",tb1.J201814 as tb1_J201814"
        strSelect &= ",tb1.J201815 as tb1_J201815"
        ' Group 9, the last group, lines up with source column J0019 in the update.
        strSelect &= ",tb1.J201901 as tb1_J201901"
        strSelect &= ",tb1.J201902 as tb1_J201902"
        strSelect &= ",tb1.J201903 as tb1_J201903"
        strSelect &= ",tb1.J201904 as tb1_J201904"
        strSelect &= ",tb1.J201905 as tb1_J201905"
        strSelect &= ",tb1.J201906 as tb1_J201906"
        strSelect &= ",tb1.J201907 as tb1_J201907"
        strSelect &= ",tb1.J201908 as tb1_J201908"
        strSelect &= ",tb1.J201909 as tb1_J201909"
        strSelect &= ",tb1.J201910 as tb1_J201910"
        strSelect &= ",tb1.J201911 as tb1_J201911"
        strSelect &= ",tb1.J201912 as tb1_J201912"
        strSelect &= ",tb1.J201913 as tb1_J201913"
        strSelect &= ",tb1.J201914 as tb1_J201914"
        ' Column 150 of the summary list, ten groups times fifteen slots. The update fills J201915
        ' from J0019 only when DIV is 30.
        strSelect &= ",tb1.J201915 as tb1_J201915"
        ' DIV picks the item, and J0010 to J0019 are the ten settings copied into that item's
        ' slot.
        strSelect &= ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source column that the update wraps in quotes, with single quotes
        ' doubled, so any text it holds stays inside one literal.
        strSelect &= ",tb2.J0010 as tb2_J0010"
        ' J0011 to J0019 go into the update as their raw ToString text. A DBNull value turns into
        ' an empty string there, and the NULL rewrite after group 9 changes that gap into the NULL
        ' literal.
        strSelect &= ",tb2.J0011 as tb2_J0011"
        strSelect &= ",tb2.J0012 as tb2_J0012"
        strSelect &= ",tb2.J0013 as tb2_J0013"
        strSelect &= ",tb2.J0014 as tb2_J0014"
        strSelect &= ",tb2.J0015 as tb2_J0015"
        strSelect &= ",tb2.J0016 as tb2_J0016"
        strSelect &= ",tb2.J0017 as tb2_J0017"
        strSelect &= ",tb2.J0018 as tb2_J0018"
        strSelect &= ",tb2.J0019 as tb2_J0019"
        ' The loop writes back to this same table, finding each row again by its NENDO, TCD and
        ' HCD.
        strSelect &= " from JISYFINP2 as tb1"
        ' The inner join uses all three keys. A summary row with no master row in DIV 16 to 30 is
        ' left untouched, and a master row with no summary row is never read.
        strSelect &= " inner join JISY08F21F as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 16 to 30 are read, which matches the fifteen slots the tests below handle. Rows
        ' come back in ascending DIV order.
        strSelect &= " where tb2.DIV between 16 and 30"
        ' NENDO is compared as a text literal, with any single quote doubled so it stays inside
        ' the literal. The prefecture number is placed unquoted, so TCD is compared as a number.
        strSelect &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' Everything from opening the select to the last update sits in this one Try. A failure at
        ' any step therefore reaches the single Catch, and Finally disposes the reader whether or
        ' not the loop finished.
        Try
            ' HasRows is called on the result straight away. If ExecuteSql2 handed back Nothing,
            ' that call would raise a NullReferenceException, which the Catch wraps like any other
            ' error. The select goes through ExecuteSql2 and each update through ExecuteSql, both
            ' on the same db object.
            OdbcReader = db.ExecuteSql2(strSelect, -1)
            '実行結果に異常がないかどうか判定
            If OdbcReader.HasRows Then
                ' Rows for the same key but a different DIV write disjoint columns. So the update
                ' for DIV 16 and the one for DIV 17 give the same result in either order.
                Do Until OdbcReader.Read = False
                    ' A fresh statement is started for each row. For DIV 22 with key values n, t
                    ' and h, the finished text reads UPDATE JISYFINP2 SET NENDO =  'n',J201007 =
                    ' 'a',J201107 =  v1 and so on up to J201907 =  v9, followed by where NENDO =
                    ' 'n' and TCD = t and HCD = h; with one entry from each of the ten groups.
                    Dim strUPDATE As String = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to the value it already holds. This gives the SET list a first
                    ' entry, so every column added below can start with a comma. For a DIV outside
                    ' 16 to 30, the statement stays valid and changes nothing.
                    strUPDATE += " NENDO =  " & "'" + OdbcReader("tb1_NENDO") + "'"
                    ' Each master row fills one slot of ten columns. The slot is DIV - 15, written
                    ' as two digits, and source J001g goes to J201g plus the slot, for g from 0 to
                    ' 9. Example: DIV 22 gives slot 07, so J0010 goes to J201007, J0013 to J201307
                    ' and J0019 to J201907. Exactly one test in each group of fifteen matches a
                    ' given DIV, so every row sets ten columns.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' Only group 0 (J0010) is written as a quoted text literal; the nine
                        ' groups after it go in unquoted.
                        strUPDATE += ",J201001 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 17 gives slot 02. The tests are separate If blocks rather than ElseIf,
                    ' so all fifteen tests in a group run for every row, and only the one equal to
                    ' DIV adds text.
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE += ",J201002 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 18 gives slot 03, so J0010 lands in J201003 inside quotes. A text such
                    ' as O'K is written as 'O''K'.
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE += ",J201003 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' This quoted group lies before nullPos, so a DBNull J0010 is written as the
                    ' empty text literal '' and never as NULL.
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE += ",J201004 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE += ",J201005 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE += ",J201006 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' If two master rows share NENDO, TCD, HCD and DIV, each one runs its own
                    ' UPDATE on the same ten columns. The values from whichever row the reader
                    ' returns last are the ones that remain.
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE += ",J201007 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE += ",J201008 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE += ",J201009 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        ' DIV 25 is the first slot without a leading zero: 25 - 15 = 10, so the
                        ' quoted J0010 text goes to J201010.
                        strUPDATE += ",J201010 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE += ",J201011 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE += ",J201012 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE += ",J201013 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE += ",J201014 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 30 gives slot 15, so J201015 is the last group 0 column the update can
                    ' touch.
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE += ",J201015 =  " & "'" + OdbcReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Marks where the unquoted groups start, so the NULL rewrite after group 9
                    ' only looks past this point, and a quoted J0010 text such as a=  ,b is never
                    ' changed inside its literal. The rewrite appends one comma, turns each =  ,
                    ' into =  NULL, and then trims the trailing comma. Example: ,J201101 =
                    ' ,J201201 =  5 becomes ,J201101 =  NULL,J201201 =  5, and then ,J201101 =
                    ' NULL,J201201 =  5. Without the added comma, an empty group 9 value at the
                    ' very end would not be matched.
                    Dim nullPos As Integer = strUPDATE.Length
                    ' Group 1: J0011 goes to J2011 plus the slot. Example: DIV 16 writes J201101.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' From this group on, the value is placed without quotes. The text from
                        ' ToString is used as the SQL literal for the target column, so it must
                        ' read as one, such as a plain number.
                        strUPDATE &= ",J201101 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    ' Each test reads tb2_DIV from the reader by name again and compares the
                    ' Object result with an integer. That late-bound comparison compiles only
                    ' because Option Strict is Off. Ten groups of fifteen tests mean each row goes
                    ' through 150 such checks.
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201102 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201103 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201104 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    ' DIV 20 minus 15 is 5, so J0011 lands in J201105. Slots below 10 carry a
                    ' leading zero to keep the two-digit form.
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201105 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201106 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201107 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201108 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201109 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201110 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201111 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201112 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201113 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201114 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    ' After this group, the SET list holds three entries: NENDO, one group 0
                    ' column and one group 1 column.
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201115 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    ' Group 2: J0012 goes to J2012 plus the slot. Example: DIV 30 writes J201215.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' DIV 16, the lowest value the select returns, gives slot 01 in every
                        ' group, so here J0012 lands in J201201.
                        strUPDATE &= ",J201201 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201202 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201203 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201204 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201205 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201206 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201207 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201208 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201209 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201210 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201211 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    ' DIV 27 minus 15 is 12, so J0012 goes to J201212.
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201212 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201213 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201214 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201215 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    ' Group 3: J0013 goes to J2013 plus the slot. Example: DIV 20 writes J201305.
                    If OdbcReader("tb2_DIV") = 16 Then
                        strUPDATE &= ",J201301 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201302 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201303 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201304 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201305 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201306 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201307 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201308 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201309 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    ' DIV 25 gives slot 10, so J0013 goes to J201310, right after J201309, which
                    ' DIV 24 fills.
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201310 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201311 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201312 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201313 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201314 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201315 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    ' Group 4: J0014 goes to J2014 plus the slot. Example: DIV 25 writes J201410.
                    If OdbcReader("tb2_DIV") = 16 Then
                        strUPDATE &= ",J201401 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201402 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201403 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201404 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    ' The group digit is the same on both sides: source J0014 carries 4, and so
                    ' does target J2014 plus the slot. Only the slot part depends on DIV.
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201405 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201406 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201407 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201408 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201409 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201410 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201411 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201412 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201413 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201414 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201415 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    ' Group 5: J0015 goes to J2015 plus the slot. Example: DIV 22 writes J201507.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' DIV 16 writes slot 01 with the raw text of J0015. If that text is empty,
                        ' the NULL rewrite later turns this entry into J201501 =  NULL.
                        strUPDATE &= ",J201501 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201502 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201503 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201504 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201505 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201506 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201507 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201508 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201509 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201510 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201511 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201512 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201513 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201514 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201515 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    ' Group 6: J0016 goes to J2016 plus the slot. Example: DIV 28 writes J201613.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' Groups are appended in order 0 to 9, so in the SET list the group 6
                        ' entry always follows the group 5 entry. For DIV 16 it is J201601, filled
                        ' from J0016.
                        strUPDATE &= ",J201601 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201602 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201603 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201604 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201605 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201606 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201607 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201608 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201609 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201610 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201611 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201612 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201613 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201614 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201615 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    ' Group 7: J0017 goes to J2017 plus the slot. Example: DIV 18 writes J201703.
                    If OdbcReader("tb2_DIV") = 16 Then
                        strUPDATE &= ",J201701 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201702 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201703 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201704 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201705 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201706 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201707 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201708 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201709 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201710 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    ' DIV 26 minus 15 is 11, so J0017 goes to J201711.
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201711 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201712 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201713 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201714 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201715 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    ' Group 8: J0018 goes to J2018 plus the slot. Example: DIV 29 writes J201814.
                    If OdbcReader("tb2_DIV") = 16 Then
                        strUPDATE &= ",J201801 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201802 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201803 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201804 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201805 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201806 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201807 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201808 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201809 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201810 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201811 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201812 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201813 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        ' DIV 29 minus 15 is 14, so J0018 goes to J201814.
                        strUPDATE &= ",J201814 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201815 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    ' Group 9: J0019 goes to J2019 plus the slot. Example: DIV 24 writes J201909.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' Group 9 supplies the last SET entry, which has no comma after it. That
                        ' is why the NULL rewrite adds a comma before it searches.
                        strUPDATE &= ",J201901 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        strUPDATE &= ",J201902 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        strUPDATE &= ",J201903 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        strUPDATE &= ",J201904 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        strUPDATE &= ",J201905 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        strUPDATE &= ",J201906 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        strUPDATE &= ",J201907 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        strUPDATE &= ",J201908 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        strUPDATE &= ",J201909 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        strUPDATE &= ",J201910 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        strUPDATE &= ",J201911 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        strUPDATE &= ",J201912 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        strUPDATE &= ",J201913 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        strUPDATE &= ",J201914 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    ' Once this group is done, the SET list has eleven entries: NENDO plus one
                    ' column from each of the ten groups. The NULL rewrite and the WHERE clause
                    ' are added after that.
                    If OdbcReader("tb2_DIV") = 30 Then
                        strUPDATE &= ",J201915 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strUPDATE = strUPDATE.Substring(0, nullPos) & (strUPDATE.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The row is chosen by the three tb1 keys, which equal the tb2 keys through
                    ' the join. TCD and HCD are placed unquoted, as numbers.
                    strUPDATE += " where NENDO = " & "'" & OdbcReader("tb1_NENDO") & "'" & " and TCD = " & OdbcReader("tb1_TCD") & " and HCD = " & OdbcReader("tb1_HCD") & ";"
                    ' Each update runs as soon as it is built, while the reader is still open on
                    ' the select. Updates sent before a failure are not undone here.
                    db.ExecuteSql(strUPDATE, -1)
                Loop
            End If
            ' Also reached when no master rows match. In that case nothing is updated and True is
            ' still returned.
            bln = True
            ' The Finally block still runs before this value reaches the caller, so the reader is
            ' already disposed when True comes back.
            Return bln
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. This lets the caller tell which step failed.
            Throw New Exception("J07021FZS6 " & ex.Message, ex)
        Finally
            ' Still Nothing if ExecuteSql2 threw before assigning it. The check keeps a second
            ' exception here from hiding the first.
            If OdbcReader IsNot Nothing Then
                ' Dispose closes the reader on the joined select. On the normal path the loop has
                ' already read it to the end. On a failure it is closed partway through the rows.
                OdbcReader.Dispose()
            End If
        End Try
    End Function


End Class
