' Copies per-division values from JISY08KF721 into the slot columns of JISYFINP2 for the year held
' in gﾈﾝﾄﾞ and the code held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J070211FS6 reads the joined rows whose DIV lies
' between 16 and 30 and whose KBN equals the given g区分. For each of those rows it builds one
' UPDATE against the matching JISYFINP2 row and runs it at once. DIV picks a slot number equal to
' DIV minus 15, so DIV 16 writes the columns ending in 01 and DIV 30 writes those ending in 15.
' Source column J0010 goes to J2010xx, and J0011 through J0019 go to J2011xx through J2019xx. The
' members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db are read directly, so they need their values before the
' call.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.HttpContext
Imports System.Text.Encoding
Imports System.Drawing.Imaging
Imports System.Data.Odbc
Partial Public Class ClsPrtput
#Region "J070211FS6"
    ''' <summary>
    '''  J070211FS6 月数合計を取得
    ''' </summary>
    ''' <param name="g区分">区分</param>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' Create 2017/09/29
    ''' </history>
    Public Function J070211FS6(
                               ByVal g区分 As String
                              ) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose it whether
        ' the query succeeded, failed partway through the loop, or never returned a reader at all.
        Dim rs As OdbcDataReader = Nothing
        ' Starts as False and is set to True only after every row has been written. Because the
        ' Catch rethrows, a failing run ends in an exception rather than in a False return value.
        Dim ret As Boolean = False

        ' The SELECT is assembled by plain string concatenation. Every column is aliased with a
        ' tb1_ or tb2_ prefix, and the loop reads values only through these alias names, so
        ' renaming an alias here means renaming the matching rs.Item lookup as well.
        Dim sSql As String

        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        ' The J2010xx through J2019xx columns of JISYFINP2 come in ten groups of fifteen. The last
        ' two digits are the slot, 01 to 15, that the update below fills according to tb2.DIV.
        sSql = sSql & ",tb1.J201001 as tb1_J201001"
        sSql = sSql & ",tb1.J201002 as tb1_J201002"
        sSql = sSql & ",tb1.J201003 as tb1_J201003"
        sSql = sSql & ",tb1.J201004 as tb1_J201004"
        sSql = sSql & ",tb1.J201005 as tb1_J201005"
        sSql = sSql & ",tb1.J201006 as tb1_J201006"
        sSql = sSql & ",tb1.J201007 as tb1_J201007"
        sSql = sSql & ",tb1.J201008 as tb1_J201008"
        sSql = sSql & ",tb1.J201009 as tb1_J201009"
        sSql = sSql & ",tb1.J201010 as tb1_J201010"
        sSql = sSql & ",tb1.J201011 as tb1_J201011"
        sSql = sSql & ",tb1.J201012 as tb1_J201012"
        sSql = sSql & ",tb1.J201013 as tb1_J201013"
        sSql = sSql & ",tb1.J201014 as tb1_J201014"
        sSql = sSql & ",tb1.J201015 as tb1_J201015"
        sSql = sSql & ",tb1.J201101 as tb1_J201101"
        sSql = sSql & ",tb1.J201102 as tb1_J201102"
        sSql = sSql & ",tb1.J201103 as tb1_J201103"
        sSql = sSql & ",tb1.J201104 as tb1_J201104"
        sSql = sSql & ",tb1.J201105 as tb1_J201105"
        sSql = sSql & ",tb1.J201106 as tb1_J201106"
        sSql = sSql & ",tb1.J201107 as tb1_J201107"
        sSql = sSql & ",tb1.J201108 as tb1_J201108"
        sSql = sSql & ",tb1.J201109 as tb1_J201109"
        sSql = sSql & ",tb1.J201110 as tb1_J201110"
        sSql = sSql & ",tb1.J201111 as tb1_J201111"
        sSql = sSql & ",tb1.J201112 as tb1_J201112"
        sSql = sSql & ",tb1.J201113 as tb1_J201113"
        sSql = sSql & ",tb1.J201114 as tb1_J201114"
        sSql = sSql & ",tb1.J201115 as tb1_J201115"
        sSql = sSql & ",tb1.J201201 as tb1_J201201"
        sSql = sSql & ",tb1.J201202 as tb1_J201202"
        sSql = sSql & ",tb1.J201203 as tb1_J201203"
        sSql = sSql & ",tb1.J201204 as tb1_J201204"
        sSql = sSql & ",tb1.J201205 as tb1_J201205"
        sSql = sSql & ",tb1.J201206 as tb1_J201206"
        sSql = sSql & ",tb1.J201207 as tb1_J201207"
        sSql = sSql & ",tb1.J201208 as tb1_J201208"
        sSql = sSql & ",tb1.J201209 as tb1_J201209"
        sSql = sSql & ",tb1.J201210 as tb1_J201210"
        sSql = sSql & ",tb1.J201211 as tb1_J201211"
        sSql = sSql & ",tb1.J201212 as tb1_J201212"
        sSql = sSql & ",tb1.J201213 as tb1_J201213"
        sSql = sSql & ",tb1.J201214 as tb1_J201214"
        sSql = sSql & ",tb1.J201215 as tb1_J201215"
        sSql = sSql & ",tb1.J201301 as tb1_J201301"
        sSql = sSql & ",tb1.J201302 as tb1_J201302"
        sSql = sSql & ",tb1.J201303 as tb1_J201303"
        sSql = sSql & ",tb1.J201304 as tb1_J201304"
        sSql = sSql & ",tb1.J201305 as tb1_J201305"
        sSql = sSql & ",tb1.J201306 as tb1_J201306"
        sSql = sSql & ",tb1.J201307 as tb1_J201307"
        sSql = sSql & ",tb1.J201308 as tb1_J201308"
        sSql = sSql & ",tb1.J201309 as tb1_J201309"
        sSql = sSql & ",tb1.J201310 as tb1_J201310"
        sSql = sSql & ",tb1.J201311 as tb1_J201311"
        sSql = sSql & ",tb1.J201312 as tb1_J201312"
        sSql = sSql & ",tb1.J201313 as tb1_J201313"
        sSql = sSql & ",tb1.J201314 as tb1_J201314"
        sSql = sSql & ",tb1.J201315 as tb1_J201315"
        sSql = sSql & ",tb1.J201401 as tb1_J201401"
        sSql = sSql & ",tb1.J201402 as tb1_J201402"
        sSql = sSql & ",tb1.J201403 as tb1_J201403"
        sSql = sSql & ",tb1.J201404 as tb1_J201404"
        sSql = sSql & ",tb1.J201405 as tb1_J201405"
        sSql = sSql & ",tb1.J201406 as tb1_J201406"
        sSql = sSql & ",tb1.J201407 as tb1_J201407"
        sSql = sSql & ",tb1.J201408 as tb1_J201408"
        sSql = sSql & ",tb1.J201409 as tb1_J201409"
        sSql = sSql & ",tb1.J201410 as tb1_J201410"
        sSql = sSql & ",tb1.J201411 as tb1_J201411"
        sSql = sSql & ",tb1.J201412 as tb1_J201412"
        sSql = sSql & ",tb1.J201413 as tb1_J201413"
        sSql = sSql & ",tb1.J201414 as tb1_J201414"
        sSql = sSql & ",tb1.J201415 as tb1_J201415"
        sSql = sSql & ",tb1.J201501 as tb1_J201501"
        sSql = sSql & ",tb1.J201502 as tb1_J201502"
        sSql = sSql & ",tb1.J201503 as tb1_J201503"
        sSql = sSql & ",tb1.J201504 as tb1_J201504"
        sSql = sSql & ",tb1.J201505 as tb1_J201505"
        sSql = sSql & ",tb1.J201506 as tb1_J201506"
        sSql = sSql & ",tb1.J201507 as tb1_J201507"
        sSql = sSql & ",tb1.J201508 as tb1_J201508"
        sSql = sSql & ",tb1.J201509 as tb1_J201509"
        sSql = sSql & ",tb1.J201510 as tb1_J201510"
        sSql = sSql & ",tb1.J201511 as tb1_J201511"
        sSql = sSql & ",tb1.J201512 as tb1_J201512"
        sSql = sSql & ",tb1.J201513 as tb1_J201513"
        sSql = sSql & ",tb1.J201514 as tb1_J201514"
        sSql = sSql & ",tb1.J201515 as tb1_J201515"
        sSql = sSql & ",tb1.J201601 as tb1_J201601"
        sSql = sSql & ",tb1.J201602 as tb1_J201602"
        sSql = sSql & ",tb1.J201603 as tb1_J201603"
        sSql = sSql & ",tb1.J201604 as tb1_J201604"
        sSql = sSql & ",tb1.J201605 as tb1_J201605"
        sSql = sSql & ",tb1.J201606 as tb1_J201606"
        sSql = sSql & ",tb1.J201607 as tb1_J201607"
        sSql = sSql & ",tb1.J201608 as tb1_J201608"
        sSql = sSql & ",tb1.J201609 as tb1_J201609"
        sSql = sSql & ",tb1.J201610 as tb1_J201610"
        sSql = sSql & ",tb1.J201611 as tb1_J201611"
        sSql = sSql & ",tb1.J201612 as tb1_J201612"
        sSql = sSql & ",tb1.J201613 as tb1_J201613"
        sSql = sSql & ",tb1.J201614 as tb1_J201614"
        sSql = sSql & ",tb1.J201615 as tb1_J201615"
        sSql = sSql & ",tb1.J201701 as tb1_J201701"
        sSql = sSql & ",tb1.J201702 as tb1_J201702"
        sSql = sSql & ",tb1.J201703 as tb1_J201703"
        sSql = sSql & ",tb1.J201704 as tb1_J201704"
        sSql = sSql & ",tb1.J201705 as tb1_J201705"
        sSql = sSql & ",tb1.J201706 as tb1_J201706"
        sSql = sSql & ",tb1.J201707 as tb1_J201707"
        sSql = sSql & ",tb1.J201708 as tb1_J201708"
        sSql = sSql & ",tb1.J201709 as tb1_J201709"
        sSql = sSql & ",tb1.J201710 as tb1_J201710"
        sSql = sSql & ",tb1.J201711 as tb1_J201711"
        sSql = sSql & ",tb1.J201712 as tb1_J201712"
        sSql = sSql & ",tb1.J201713 as tb1_J201713"
        sSql = sSql & ",tb1.J201714 as tb1_J201714"
        sSql = sSql & ",tb1.J201715 as tb1_J201715"
        sSql = sSql & ",tb1.J201801 as tb1_J201801"
        sSql = sSql & ",tb1.J201802 as tb1_J201802"
        sSql = sSql & ",tb1.J201803 as tb1_J201803"
        sSql = sSql & ",tb1.J201804 as tb1_J201804"
        sSql = sSql & ",tb1.J201805 as tb1_J201805"
        sSql = sSql & ",tb1.J201806 as tb1_J201806"
        sSql = sSql & ",tb1.J201807 as tb1_J201807"
        sSql = sSql & ",tb1.J201808 as tb1_J201808"
        sSql = sSql & ",tb1.J201809 as tb1_J201809"
        sSql = sSql & ",tb1.J201810 as tb1_J201810"
        sSql = sSql & ",tb1.J201811 as tb1_J201811"
        sSql = sSql & ",tb1.J201812 as tb1_J201812"
        sSql = sSql & ",tb1.J201813 as tb1_J201813"
        sSql = sSql & ",tb1.J201814 as tb1_J201814"
        sSql = sSql & ",tb1.J201815 as tb1_J201815"
        sSql = sSql & ",tb1.J201901 as tb1_J201901"
        sSql = sSql & ",tb1.J201902 as tb1_J201902"
        sSql = sSql & ",tb1.J201903 as tb1_J201903"
        sSql = sSql & ",tb1.J201904 as tb1_J201904"
        sSql = sSql & ",tb1.J201905 as tb1_J201905"
        sSql = sSql & ",tb1.J201906 as tb1_J201906"
        sSql = sSql & ",tb1.J201907 as tb1_J201907"
        sSql = sSql & ",tb1.J201908 as tb1_J201908"
        sSql = sSql & ",tb1.J201909 as tb1_J201909"
        sSql = sSql & ",tb1.J201910 as tb1_J201910"
        sSql = sSql & ",tb1.J201911 as tb1_J201911"
        sSql = sSql & ",tb1.J201912 as tb1_J201912"
        sSql = sSql & ",tb1.J201913 as tb1_J201913"
        sSql = sSql & ",tb1.J201914 as tb1_J201914"
        sSql = sSql & ",tb1.J201915 as tb1_J201915"
        ' From JISY08KF721 only DIV and the ten value columns J0010 to J0019 are selected. Each
        ' value column feeds exactly one J201x group: J0010 feeds J2010xx, J0011 feeds J2011xx,
        ' and so on up to J0019 feeding J2019xx.
        sSql = sSql & ",tb2.DIV as tb2_DIV"
        sSql = sSql & ",tb2.J0010 as tb2_J0010"
        sSql = sSql & ",tb2.J0011 as tb2_J0011"
        sSql = sSql & ",tb2.J0012 as tb2_J0012"
        sSql = sSql & ",tb2.J0013 as tb2_J0013"
        sSql = sSql & ",tb2.J0014 as tb2_J0014"
        sSql = sSql & ",tb2.J0015 as tb2_J0015"
        sSql = sSql & ",tb2.J0016 as tb2_J0016"
        sSql = sSql & ",tb2.J0017 as tb2_J0017"
        sSql = sSql & ",tb2.J0018 as tb2_J0018"
        sSql = sSql & ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table the loop later updates, while tb2 only supplies the values written into
        ' it.
        sSql = sSql & " from JISYFINP2 as tb1"
        ' The inner join matches on all three keys. Only JISYFINP2 rows with a JISY08KF721
        ' counterpart sharing the same NENDO, TCD and HCD come back, so those are the only rows
        ' updated; any JISYFINP2 row without a counterpart is left as it was.
        sSql = sSql & " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV is limited to 16 through 30, the fifteen values that map onto slots 01 to 15. The If
        ' blocks in the loop cover exactly this range, so a DIV outside it would add no slot
        ' assignment. Single quotes in g区分 are doubled so the value stays inside its string
        ' literal.
        sSql = sSql & " where tb2.DIV between 16 and 30 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is compared as a quoted string with its quotes doubled, while the value of
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed as a bare value. Ordering by tb2.DIV makes the updates run in
        ' ascending DIV order, so for the same key a lower slot is written before a higher one.
        sSql = sSql & " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ.ToString(), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"

        ' Everything that touches the database sits in this Try. Any failure is then rethrown with
        ' the method name attached, and the reader is still disposed on the way out.
        Try

            '存在チェック
            rs = db.ExecuteSql2(sSql _
                              , -1)

            ' With no matching rows the loop is skipped and the method still returns True, so an
            ' empty result counts as success for the caller.
            If rs.HasRows Then
                ' Each row read yields one UPDATE aimed at the JISYFINP2 rows with that row's
                ' NENDO, TCD and HCD. Several DIV rows for the same key write different slot
                ' columns of the same target row, so their effects add up rather than replace each
                ' other.
                While rs.Read()

                    ' The statement is rebuilt from nothing for every row, so no assignment from a
                    ' previous DIV carries over into the next UPDATE.
                    Dim sSql2 As String
                    ' The year is escaped once here and reused in two places: the leading SET item
                    ' and the WHERE clause.
                    Dim sNendo As String = Replace(rs.Item("tb1_NENDO").ToString(), "'", "''")
                    ' J0010 is the only source value escaped and wrapped in quotes. The J0011 to
                    ' J0019 values are appended as the plain text the reader gives for them.
                    Dim sJ0010 As String = Replace(rs.Item("tb2_J0010").ToString(), "'", "''")
                    ' Starting the SET list with NENDO assigned its own current value gives a
                    ' first item that needs no comma. Every slot assignment after it can then
                    ' begin with a comma, whatever the DIV is.
                    sSql2 = "UPDATE JISYFINP2 SET "
                    'UPDATE JISYFINP2 SET NENDO =  '2018'
                    sSql2 += " NENDO =  " & "'" + sNendo + "'"

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' Slot 01 for DIV 16; for example, DIV 16 with J0010 of 5 adds ,J201001 =
                        ' '5'. Each If reads tb2_DIV again and compares the returned Object with
                        ' an integer. These are separate Ifs rather than ElseIf branches, so all
                        ' fifteen are tested for every row, although only one can match a given
                        ' DIV.
                        sSql2 += ",J201001 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        ' Each following block moves the slot up by one, so the slot number is
                        ' always DIV minus 15: DIV 17 gives 02, DIV 18 gives 03, and so on.
                        sSql2 += ",J201002 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201003 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201004 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201005 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201006 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201007 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201008 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201009 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        ' DIV 25 maps to slot 10, so the column suffix becomes 10 here and not 25.
                        sSql2 += ",J201010 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201011 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201012 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201013 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201014 =  " & "'" + sJ0010 + "'"
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        ' DIV 30 is the highest value the WHERE clause admits and maps to slot 15,
                        ' the highest suffix in each group.
                        sSql2 += ",J201015 =  " & "'" + sJ0010 + "'"
                    End If

                    ' The length at this point marks where the quoted part of the SET list ends.
                    ' The NULL patch below works only on the text after this position, so the
                    ' NENDO and J0010 literals are never altered, even when their quoted contents
                    ' hold the same characters the patch searches for.
                    Dim nullPos As Integer = sSql2.Length
                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' From J0011 onward the value is written without quotes, unlike J0010
                        ' above, so it goes in as the plain text of the read value. A null field
                        ' gives an empty string here, which leaves "J2011xx =" with no value; that
                        ' assignment is given NULL before the WHERE clause is added.
                        sSql2 += ",J201101 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        ' Same DIV-to-slot mapping as for J0010: DIV 17 puts J0011 into J201102.
                        sSql2 += ",J201102 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201103 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201104 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201105 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201106 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201107 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201108 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201109 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201110 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201111 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201112 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201113 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201114 =  " & rs.Item("tb2_J0011").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201115 =  " & rs.Item("tb2_J0011").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2012xx group follows the same mapping, filled from J0012; for
                        ' example, DIV 20 writes J201205.
                        sSql2 += ",J201201 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201202 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201203 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201204 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201205 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201206 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201207 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201208 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201209 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201210 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201211 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201212 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201213 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201214 =  " & rs.Item("tb2_J0012").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201215 =  " & rs.Item("tb2_J0012").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2013xx group is filled from J0013. For DIV 23 this writes J201308,
                        ' alongside J201008 through J201208 already added for the same row.
                        sSql2 += ",J201301 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201302 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201303 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201304 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201305 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201306 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201307 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201308 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201309 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201310 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201311 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201312 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201313 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201314 =  " & rs.Item("tb2_J0013").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201315 =  " & rs.Item("tb2_J0013").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2014xx group is filled from J0014 with the same slot rule, DIV
                        ' minus 15.
                        sSql2 += ",J201401 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201402 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201403 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201404 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201405 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201406 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201407 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201408 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201409 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201410 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201411 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201412 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201413 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201414 =  " & rs.Item("tb2_J0014").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201415 =  " & rs.Item("tb2_J0014").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2015xx group is filled from J0015. For DIV 28 this writes J201513.
                        sSql2 += ",J201501 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201502 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201503 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201504 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201505 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201506 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201507 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201508 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201509 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201510 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201511 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201512 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201513 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201514 =  " & rs.Item("tb2_J0015").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201515 =  " & rs.Item("tb2_J0015").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2016xx group is filled from J0016 with the same slot rule.
                        sSql2 += ",J201601 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201602 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201603 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201604 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201605 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201606 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201607 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201608 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201609 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201610 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201611 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201612 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201613 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201614 =  " & rs.Item("tb2_J0016").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201615 =  " & rs.Item("tb2_J0016").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2017xx group is filled from J0017. For DIV 16 this writes J201701.
                        sSql2 += ",J201701 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201702 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201703 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201704 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201705 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201706 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201707 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201708 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201709 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201710 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201711 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201712 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201713 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201714 =  " & rs.Item("tb2_J0017").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201715 =  " & rs.Item("tb2_J0017").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2018xx group is filled from J0018 with the same slot rule.
                        sSql2 += ",J201801 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201802 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201803 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201804 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201805 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201806 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201807 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201808 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201809 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201810 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201811 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201812 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201813 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201814 =  " & rs.Item("tb2_J0018").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        sSql2 += ",J201815 =  " & rs.Item("tb2_J0018").ToString()
                    End If

                    '列が16の場合
                    If rs.Item("tb2_DIV") = 16 Then
                        ' The J2019xx group, filled from J0019, is the last group appended, so its
                        ' assignment is always the final item in the SET list.
                        sSql2 += ",J201901 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が17の場合
                    If rs.Item("tb2_DIV") = 17 Then
                        sSql2 += ",J201902 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が18の場合
                    If rs.Item("tb2_DIV") = 18 Then
                        sSql2 += ",J201903 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が19の場合
                    If rs.Item("tb2_DIV") = 19 Then
                        sSql2 += ",J201904 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が20の場合
                    If rs.Item("tb2_DIV") = 20 Then
                        sSql2 += ",J201905 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が21の場合
                    If rs.Item("tb2_DIV") = 21 Then
                        sSql2 += ",J201906 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が22の場合
                    If rs.Item("tb2_DIV") = 22 Then
                        sSql2 += ",J201907 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が23の場合
                    If rs.Item("tb2_DIV") = 23 Then
                        sSql2 += ",J201908 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が24の場合
                    If rs.Item("tb2_DIV") = 24 Then
                        sSql2 += ",J201909 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が25の場合
                    If rs.Item("tb2_DIV") = 25 Then
                        sSql2 += ",J201910 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が26の場合
                    If rs.Item("tb2_DIV") = 26 Then
                        sSql2 += ",J201911 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が27の場合
                    If rs.Item("tb2_DIV") = 27 Then
                        sSql2 += ",J201912 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が28の場合
                    If rs.Item("tb2_DIV") = 28 Then
                        sSql2 += ",J201913 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が29の場合
                    If rs.Item("tb2_DIV") = 29 Then
                        sSql2 += ",J201914 =  " & rs.Item("tb2_J0019").ToString()
                    End If
                    '列が30の場合
                    If rs.Item("tb2_DIV") = 30 Then
                        ' After this block, any DIV from 16 to 30 has given exactly ten slot
                        ' assignments after the NENDO item. Example: with DIV 18 and J0012 null,
                        ' the text after nullPos includes ",J201203 =  ,J201303 = ...". Appending
                        ' one comma first lets the final J201903 item match the same pattern as
                        ' the others. The patch turns "=  ," into "=  NULL,", and TrimEnd then
                        ' drops the trailing comma.
                        sSql2 += ",J201915 =  " & rs.Item("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSql2 = sSql2.Substring(0, nullPos) & (sSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the key of the row just read, with NENDO quoted and
                    ' TCD and HCD inserted as bare values. It is appended after the NULL patch, so
                    ' the patch never reaches the WHERE text.
                    sSql2 += " where NENDO = '" & sNendo & "'" _
                                    & " and TCD = " & rs.Item("tb1_TCD") _
                                    & " and HCD = " & rs.Item("tb1_HCD") _
                                    & ";"

                    ' Each UPDATE runs immediately, one statement per row read, while the reader
                    ' is still open on the selected rows. Nothing in this method undoes updates
                    ' already issued for earlier rows if a later one fails and control jumps to
                    ' the Catch.
                    db.ExecuteSql(sSql2 _
                             , -1)

                End While
            End If

            ' Reached only after every selected row has been processed without an exception.
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one, so callers can tell which routine failed and still see the original error
            ' and its stack trace.
            Throw New Exception("J070211FS6" & " " & ex.Message, ex)
        Finally
            ' rs stays Nothing if ExecuteSql2 threw before returning, which is why it is checked
            ' before Dispose.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

        ' This line is reached only through the assignment to True above, because every failure
        ' leaves through the rethrow, so the value returned here is always True.
        Return ret

    End Function
#End Region

End Class
