' Fills the slot columns of JISYFINP4 from JISY08F11A for one NENDO and one TCD, using the ODBC
' reader types imported here. A single SELECT joins the two tables on NENDO, TCD and HCD and keeps
' only tb2 rows whose DIV is 46 to 60. It returns them through an OdbcDataReader from
' db.ExecuteSql2. For each joined row the DIV picks one slot, and an UPDATE is built that writes
' that slot in each of the nine groups, J4010xx to J4015xx and J4017xx to J4019xx. That UPDATE
' runs through db.ExecuteSql before the next row is read. The db object and the values gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ come from outside this method and must be ready before it is called.
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the tb2 values of rows with DIV 46 to 60 into the slot columns of the matching
    ''' JISYFINP4 row, for the NENDO in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It returns True when
    ''' done and throws a wrapped exception on any error.
    ''' </summary>
    Public Function J07015FS8() As Boolean

        ' Set to Nothing so the Finally block can tell whether a reader was ever opened.
        Dim dr As OdbcDataReader = Nothing
        ' This stays False until every UPDATE has run. Failures throw rather than return, so a
        ' normal return is always True.
        J07015FS8 = False
        ' Every selected column gets an alias prefixed tb1_ or tb2_, so the reader can name each
        ' column by table even where both tables share a name such as NENDO. The loop reads values
        ' only through these aliases, so renaming an alias here means renaming its dr(...) lookups
        ' as well.
        Dim strSQL As String = "select "
        ' NENDO, TCD and HCD form the join key to tb2 and the WHERE key of each UPDATE below.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        ' TCD is later written into the UPDATE's WHERE clause without quotes, so the value read
        ' here has to print as a number for that statement to parse.
        strSQL &= ",tb1.TCD as tb1_TCD"
        ' HCD also goes into the WHERE clause unquoted. Together with NENDO and TCD it identifies
        ' which JISYFINP4 row each UPDATE changes.
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' Group J4010xx starts here: fifteen slots, 01 to 15, one per DIV value. These are the
        ' only slots written as quoted text, and they are filled from tb2.J0010.
        strSQL &= ",tb1.J401001 as tb1_J401001"
        strSQL &= ",tb1.J401002 as tb1_J401002"
        strSQL &= ",tb1.J401003 as tb1_J401003"
        strSQL &= ",tb1.J401004 as tb1_J401004"
        strSQL &= ",tb1.J401005 as tb1_J401005"
        strSQL &= ",tb1.J401006 as tb1_J401006"
        strSQL &= ",tb1.J401007 as tb1_J401007"
        strSQL &= ",tb1.J401008 as tb1_J401008"
        strSQL &= ",tb1.J401009 as tb1_J401009"
        strSQL &= ",tb1.J401010 as tb1_J401010"
        strSQL &= ",tb1.J401011 as tb1_J401011"
        strSQL &= ",tb1.J401012 as tb1_J401012"
        strSQL &= ",tb1.J401013 as tb1_J401013"
        strSQL &= ",tb1.J401014 as tb1_J401014"
        strSQL &= ",tb1.J401015 as tb1_J401015"
        ' Group J4011xx has the same fifteen-slot layout and is filled from tb2.J0011. The last
        ' two digits of each column name are the slot number, DIV - 45.
        strSQL &= ",tb1.J401101 as tb1_J401101"
        strSQL &= ",tb1.J401102 as tb1_J401102"
        strSQL &= ",tb1.J401103 as tb1_J401103"
        strSQL &= ",tb1.J401104 as tb1_J401104"
        strSQL &= ",tb1.J401105 as tb1_J401105"
        strSQL &= ",tb1.J401106 as tb1_J401106"
        strSQL &= ",tb1.J401107 as tb1_J401107"
        strSQL &= ",tb1.J401108 as tb1_J401108"
        strSQL &= ",tb1.J401109 as tb1_J401109"
        strSQL &= ",tb1.J401110 as tb1_J401110"
        strSQL &= ",tb1.J401111 as tb1_J401111"
        strSQL &= ",tb1.J401112 as tb1_J401112"
        strSQL &= ",tb1.J401113 as tb1_J401113"
        strSQL &= ",tb1.J401114 as tb1_J401114"
        strSQL &= ",tb1.J401115 as tb1_J401115"
        ' Group J4012xx, filled from tb2.J0012. For example, a row with DIV 50 writes slot 05,
        ' which is J401205.
        strSQL &= ",tb1.J401201 as tb1_J401201"
        strSQL &= ",tb1.J401202 as tb1_J401202"
        strSQL &= ",tb1.J401203 as tb1_J401203"
        strSQL &= ",tb1.J401204 as tb1_J401204"
        strSQL &= ",tb1.J401205 as tb1_J401205"
        strSQL &= ",tb1.J401206 as tb1_J401206"
        strSQL &= ",tb1.J401207 as tb1_J401207"
        strSQL &= ",tb1.J401208 as tb1_J401208"
        strSQL &= ",tb1.J401209 as tb1_J401209"
        strSQL &= ",tb1.J401210 as tb1_J401210"
        strSQL &= ",tb1.J401211 as tb1_J401211"
        strSQL &= ",tb1.J401212 as tb1_J401212"
        strSQL &= ",tb1.J401213 as tb1_J401213"
        strSQL &= ",tb1.J401214 as tb1_J401214"
        strSQL &= ",tb1.J401215 as tb1_J401215"
        ' Group J4013xx, filled from tb2.J0013 by the same slot rule.
        strSQL &= ",tb1.J401301 as tb1_J401301"
        strSQL &= ",tb1.J401302 as tb1_J401302"
        strSQL &= ",tb1.J401303 as tb1_J401303"
        strSQL &= ",tb1.J401304 as tb1_J401304"
        strSQL &= ",tb1.J401305 as tb1_J401305"
        strSQL &= ",tb1.J401306 as tb1_J401306"
        strSQL &= ",tb1.J401307 as tb1_J401307"
        strSQL &= ",tb1.J401308 as tb1_J401308"
        strSQL &= ",tb1.J401309 as tb1_J401309"
        strSQL &= ",tb1.J401310 as tb1_J401310"
        strSQL &= ",tb1.J401311 as tb1_J401311"
        strSQL &= ",tb1.J401312 as tb1_J401312"
        strSQL &= ",tb1.J401313 as tb1_J401313"
        strSQL &= ",tb1.J401314 as tb1_J401314"
        strSQL &= ",tb1.J401315 as tb1_J401315"
        ' Group J4014xx, filled from tb2.J0014 by the same slot rule.
        strSQL &= ",tb1.J401401 as tb1_J401401"
        strSQL &= ",tb1.J401402 as tb1_J401402"
        strSQL &= ",tb1.J401403 as tb1_J401403"
        strSQL &= ",tb1.J401404 as tb1_J401404"
        strSQL &= ",tb1.J401405 as tb1_J401405"
        strSQL &= ",tb1.J401406 as tb1_J401406"
        strSQL &= ",tb1.J401407 as tb1_J401407"
        strSQL &= ",tb1.J401408 as tb1_J401408"
        strSQL &= ",tb1.J401409 as tb1_J401409"
        strSQL &= ",tb1.J401410 as tb1_J401410"
        strSQL &= ",tb1.J401411 as tb1_J401411"
        strSQL &= ",tb1.J401412 as tb1_J401412"
        strSQL &= ",tb1.J401413 as tb1_J401413"
        strSQL &= ",tb1.J401414 as tb1_J401414"
        strSQL &= ",tb1.J401415 as tb1_J401415"
        ' Group J4015xx, filled from tb2.J0015. After it the list moves straight to J4017xx, which
        ' matches the UPDATE: no J4016xx column is ever touched.
        strSQL &= ",tb1.J401501 as tb1_J401501"
        strSQL &= ",tb1.J401502 as tb1_J401502"
        strSQL &= ",tb1.J401503 as tb1_J401503"
        strSQL &= ",tb1.J401504 as tb1_J401504"
        strSQL &= ",tb1.J401505 as tb1_J401505"
        strSQL &= ",tb1.J401506 as tb1_J401506"
        strSQL &= ",tb1.J401507 as tb1_J401507"
        strSQL &= ",tb1.J401508 as tb1_J401508"
        strSQL &= ",tb1.J401509 as tb1_J401509"
        strSQL &= ",tb1.J401510 as tb1_J401510"
        strSQL &= ",tb1.J401511 as tb1_J401511"
        strSQL &= ",tb1.J401512 as tb1_J401512"
        strSQL &= ",tb1.J401513 as tb1_J401513"
        strSQL &= ",tb1.J401514 as tb1_J401514"
        strSQL &= ",tb1.J401515 as tb1_J401515"

        ' Group J4017xx is filled from tb2.J0017 and directly follows J4015xx, both in this list
        ' and in the UPDATE branches.
        strSQL &= ",tb1.J401701 as tb1_J401701"
        strSQL &= ",tb1.J401702 as tb1_J401702"
        strSQL &= ",tb1.J401703 as tb1_J401703"
        strSQL &= ",tb1.J401704 as tb1_J401704"
        strSQL &= ",tb1.J401705 as tb1_J401705"
        strSQL &= ",tb1.J401706 as tb1_J401706"
        strSQL &= ",tb1.J401707 as tb1_J401707"
        strSQL &= ",tb1.J401708 as tb1_J401708"
        strSQL &= ",tb1.J401709 as tb1_J401709"
        strSQL &= ",tb1.J401710 as tb1_J401710"
        strSQL &= ",tb1.J401711 as tb1_J401711"
        strSQL &= ",tb1.J401712 as tb1_J401712"
        strSQL &= ",tb1.J401713 as tb1_J401713"
        strSQL &= ",tb1.J401714 as tb1_J401714"
        strSQL &= ",tb1.J401715 as tb1_J401715"

        ' Group J4018xx, filled from tb2.J0018 by the same slot rule.
        strSQL &= ",tb1.J401801 as tb1_J401801"
        strSQL &= ",tb1.J401802 as tb1_J401802"
        strSQL &= ",tb1.J401803 as tb1_J401803"
        strSQL &= ",tb1.J401804 as tb1_J401804"
        strSQL &= ",tb1.J401805 as tb1_J401805"
        strSQL &= ",tb1.J401806 as tb1_J401806"
        strSQL &= ",tb1.J401807 as tb1_J401807"
        strSQL &= ",tb1.J401808 as tb1_J401808"
        strSQL &= ",tb1.J401809 as tb1_J401809"
        strSQL &= ",tb1.J401810 as tb1_J401810"
        strSQL &= ",tb1.J401811 as tb1_J401811"
        strSQL &= ",tb1.J401812 as tb1_J401812"
        strSQL &= ",tb1.J401813 as tb1_J401813"
        strSQL &= ",tb1.J401814 as tb1_J401814"
        strSQL &= ",tb1.J401815 as tb1_J401815"

        ' 20180514 資料作成 start
        strSQL &= ",tb1.J401901 as tb1_J401901"
        ' Group J4019xx uses the same layout as the others. Adding another group means adding its
        ' fifteen columns here, its tb2 source column below and fifteen matching branches in the
        ' loop, because the three lists are kept in step by hand.
        strSQL &= ",tb1.J401902 as tb1_J401902"
        strSQL &= ",tb1.J401903 as tb1_J401903"
        strSQL &= ",tb1.J401904 as tb1_J401904"
        strSQL &= ",tb1.J401905 as tb1_J401905"
        strSQL &= ",tb1.J401906 as tb1_J401906"
        strSQL &= ",tb1.J401907 as tb1_J401907"
        strSQL &= ",tb1.J401908 as tb1_J401908"
        strSQL &= ",tb1.J401909 as tb1_J401909"
        strSQL &= ",tb1.J401910 as tb1_J401910"
        strSQL &= ",tb1.J401911 as tb1_J401911"
        strSQL &= ",tb1.J401912 as tb1_J401912"
        strSQL &= ",tb1.J401913 as tb1_J401913"
        strSQL &= ",tb1.J401914 as tb1_J401914"
        strSQL &= ",tb1.J401915 as tb1_J401915"
        ' 20180514 資料作成 E N D

        strSQL &= ",tb2.DIV as tb2_DIV"
        ' Each tb2 value column feeds exactly one group. J0010 through J0015 feed J4010xx through
        ' J4015xx, and J0017, J0018 and J0019 feed J4017xx, J4018xx and J4019xx. The column picks
        ' the group and DIV picks the slot within it.
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        ' No J0016 is selected here, which matches the absent group J4016xx.
        strSQL &= ",tb2.J0017 as tb2_J0017"
        ' J0018 feeds group J4018xx.
        strSQL &= ",tb2.J0018 as tb2_J0018"

        ' 20180514 資料作成 start
        strSQL &= ",tb2.J0019 as tb2_J0019"
        ' 20180514 資料作成 end

        strSQL &= " from JISYFINP4 as tb1"
        ' Because this is an inner join, a tb1 row is updated only when tb2 has a row with the
        ' same NENDO, TCD and HCD and a DIV from 46 to 60. One tb1 row can come back up to 15
        ' times, once per DIV, and each pass fills a different slot.
        strSQL &= " inner join JISY08F11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, so DIV 46 and DIV 60 both match, giving fifteen DIV values
        ' for fifteen slots. A DIV outside this range never reaches the loop, so every row that is
        ' read hits exactly one branch per group and no fallback branch is needed.
        strSQL &= " where tb2.DIV between 46 and 60"
        ' gﾈﾝﾄﾞ is compared as a quoted string with single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ on the
        ' next line goes in unquoted, so it must print as a number.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' Only NENDO and TCD are filtered. HCD is not, so every HCD under this NENDO and TCD that
        ' has matching tb2 rows gets its own series of UPDATEs.
        strSQL &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows arrive in ascending DIV. Slots never overlap between DIVs, so this order does not
        ' change the result. If tb2 holds two rows with the same key and DIV, the one read last
        ' wins.
        strSQL &= " order by tb2.DIV;"

        ' The Try wraps both the query and every UPDATE, so a failure in either is rethrown with
        ' the method name. Finally closes the reader in both cases.
        Try
            ' The reader is stored in dr before the loop starts, so Finally can dispose it whether
            ' the loop finishes or not. The SELECT text is sent exactly as built above.
            dr = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows nothing is updated, and the method still returns True.
            If dr.HasRows Then
                ' Each Read moves to the next joined row in DIV order, and each row produces one
                ' UPDATE. A tb1 row with all fifteen DIVs present is therefore updated fifteen
                ' times, each time in a different slot.
                Do While dr.Read()

                    ' The statement is built from scratch on each pass, so columns set for one DIV
                    ' never carry over into the next row's UPDATE.
                    Dim strUPDATE As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value so the SET list is never empty and every
                    ' column added below can start with a comma. Without it the statement would
                    ' read "SET ,J40..." and be rejected.
                    strUPDATE &= " NENDO =  " & ("'" + dr("tb1_NENDO").ToString.Replace("'", "''") + "'")

                    ' Each DIV from 46 to 60 picks one slot in every group, where slot = DIV - 45.
                    ' For DIV 52 the slot is 07, so this row writes J401007, J401107, J401207 and
                    ' so on through J401907. Exactly one branch per group matches, because the
                    ' query returns only DIV 46 to 60. J0010 is the only value put in quotes, with
                    ' single quotes doubled. A DBNull here becomes an empty quoted string, not
                    ' NULL.
                    If dr("tb2_DIV") = 46 Then
                        ' dr(...) returns an Object, so each test compares it with the integer at
                        ' run time. For DIV 46 and a J0010 value of A'B, this appends ,J401001 =
                        ' 'A''B'.
                        strUPDATE &= ",J401001 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 47 Then
                        ' DIV 47 writes slot 02. All fifteen tests in a group are evaluated, but
                        ' only the one equal to the row's DIV adds any text.
                        strUPDATE &= ",J401002 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401003 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401004 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401005 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401006 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401007 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401008 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401009 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 55 Then
                        ' DIV 55 gives slot 10, which is J401010. The slot always has two digits,
                        ' so slots below 10 carry a leading zero, as in J401005.
                        strUPDATE &= ",J401010 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401011 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401012 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401013 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401014 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If dr("tb2_DIV") = 60 Then
                        ' DIV 60 is the top of the range and writes slot 15, the last column of
                        ' group J4010xx.
                        strUPDATE &= ",J401015 =  " & ("'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If

                    ' From here on each value goes in unquoted as its ToString text. That text
                    ' must therefore read as a numeric SQL literal, and the empty text of a NULL
                    ' is turned into NULL before the WHERE clause is added.
                    Dim nullPos As Integer = strUPDATE.Length
                    ' For DIV 46 and a J0011 value of 3, this appends ,J401101 =  3. If J0011 is
                    ' DBNull, ToString gives empty text and the piece ends as ,J401101 =  with
                    ' nothing after it. The NULL step further down rewrites that case.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401101 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401102 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401103 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401104 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401105 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401106 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401107 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401108 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401109 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401110 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401111 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401112 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401113 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401114 =  " + dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        ' DIV 60 writes J401115, the last slot of group J4011xx.
                        strUPDATE &= ",J401115 =  " + dr("tb2_J0011").ToString
                    End If

                    ' Group J4012xx takes J0012 by the same rule, so DIV 46 writes J401201.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401201 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401202 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401203 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401204 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401205 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401206 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401207 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401208 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401209 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401210 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401211 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401212 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401213 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401214 =  " + dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401215 =  " + dr("tb2_J0012").ToString
                    End If

                    ' Group J4013xx takes J0013. For DIV 55 the slot is 10, so J401310 is written.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401301 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401302 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401303 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401304 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401305 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401306 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401307 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401308 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401309 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401310 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401311 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401312 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401313 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401314 =  " + dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401315 =  " + dr("tb2_J0013").ToString
                    End If

                    ' Group J4014xx takes J0014, and DIV 46 writes J401401.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401401 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401402 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401403 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401404 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401405 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401406 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401407 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401408 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401409 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401410 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401411 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401412 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401413 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401414 =  " + dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401415 =  " + dr("tb2_J0014").ToString
                    End If

                    ' Group J4015xx takes J0015. DIV 58 writes slot 13, which is J401513.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401501 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401502 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401503 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401504 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401505 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401506 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401507 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401508 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401509 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401510 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401511 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401512 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401513 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401514 =  " + dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401515 =  " + dr("tb2_J0015").ToString
                    End If
                    ' Group 16 is neither read nor written. After the J4015xx slots the next group
                    ' is J4017xx, filled from J0017.
                    If dr("tb2_DIV") = 46 Then
                        ' DIV 46 writes J401701 from J0017, using the same slot numbers as every
                        ' other group.
                        strUPDATE &= ",J401701 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401702 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401703 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401704 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401705 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401706 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401707 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401708 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401709 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401710 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401711 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401712 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401713 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401714 =  " + dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401715 =  " + dr("tb2_J0017").ToString
                    End If

                    ' Group J4018xx takes J0018. DIV 49 writes slot 04, which is J401804.
                    If dr("tb2_DIV") = 46 Then
                        strUPDATE &= ",J401801 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401802 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401803 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401804 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401805 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401806 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401807 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401808 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401809 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401810 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401811 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401812 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401813 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401814 =  " + dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        strUPDATE &= ",J401815 =  " + dr("tb2_J0018").ToString
                    End If

                    ' 20180514 資料作成 start
                    If dr("tb2_DIV") = 46 Then
                        ' J0019 feeds the J4019xx slots by the same DIV - 45 rule, so DIV 46
                        ' writes J401901 and DIV 60 writes J401915.
                        strUPDATE &= ",J401901 =  " + dr("tb2_J0019").ToString
                    End If
                    ' DIV 47 writes J401902. As in the other numeric groups, J0019 goes in
                    ' unquoted.
                    If dr("tb2_DIV") = 47 Then
                        strUPDATE &= ",J401902 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 48 Then
                        strUPDATE &= ",J401903 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 49 Then
                        strUPDATE &= ",J401904 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 50 Then
                        strUPDATE &= ",J401905 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 51 Then
                        strUPDATE &= ",J401906 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 52 Then
                        strUPDATE &= ",J401907 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 53 Then
                        strUPDATE &= ",J401908 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 54 Then
                        strUPDATE &= ",J401909 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 55 Then
                        strUPDATE &= ",J401910 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 56 Then
                        strUPDATE &= ",J401911 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 57 Then
                        strUPDATE &= ",J401912 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 58 Then
                        strUPDATE &= ",J401913 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 59 Then
                        strUPDATE &= ",J401914 =  " + dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 60 Then
                        ' DIV 60 writes J401915, the final assignment of the statement. The NULL
                        ' step below has to handle this one even though no comma follows it.
                        strUPDATE &= ",J401915 =  " + dr("tb2_J0019").ToString
                    End If
                    ' 20180514 資料作成 E N D

                    Dim strNum As String = (strUPDATE.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,")
                    ' The untouched prefix is joined back to the rewritten tail, and the comma
                    ' added above is dropped again. The example therefore ends as ,J401107 =
                    ' NULL,J401207 =  5, with no stray comma before the WHERE.
                    strUPDATE = strUPDATE.Substring(0, nullPos) & strNum.Substring(0, strNum.Length - 1)
                    ' The WHERE key comes from the tb1 columns of the current reader row, not from
                    ' gﾈﾝﾄﾞ. NENDO is quoted and escaped exactly as in the SET list.
                    strUPDATE &= " where NENDO = '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' TCD is appended unquoted from the reader's Object value, so it must print as
                    ' a number.
                    strUPDATE &= " and TCD = " & dr("tb1_TCD")
                    ' With NENDO, TCD and HCD all in the WHERE, the statement reaches the row the
                    ' join produced. Any other JISYFINP4 row holding the same three values
                    ' receives the same update.
                    strUPDATE &= " and HCD = " & dr("tb1_HCD") & ";"
                    ' One statement runs per reader row, while the reader is still open. An
                    ' exception here ends the loop, and this method does not undo the updates that
                    ' already ran.
                    db.ExecuteSql(strUPDATE, -1)

                Loop
            End If

            ' Reached only after every row has been read and its UPDATE has run.
            J07015FS8 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller sees both where and why it failed.
            Throw New Exception("J07015FS8 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure, so the reader is released even when an UPDATE
            ' throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
