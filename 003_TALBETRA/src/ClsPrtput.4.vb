' Copies per-DIV values from JISY08F121 into the fifteen slot columns of JISYFINP2 for the NENDO
' and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The one function builds a single joined SELECT and
' runs it through db.ExecuteSql2. It then walks the reader and sends a separate UPDATE through
' db.ExecuteSql for every joined row. It reads db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ without receiving them
' as parameters, so they must hold the right values before the call. Every SET item assigns a
' copied value rather than adding to the old one, so a second run over unchanged source rows
' writes the same values again.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrtput

    ''' <summary>
    ''' JISY07 LOAD-C5制御テーブル データ移行した総括票に支出内訳書（第十二面）の輸送機関別人件費について分割するのに使う
    ''' </summary>
    Public Function J07011FS6() As Boolean
        ' Reads the selected year and region's rows from JISYFINP2 joined to JISY08F121 for DIV 16
        ' to 30. For each row it copies J0010 to J0019 and J0161 into the DIV's slot of the
        ' matching J2010xx to J2019xx and J2161xx columns of JISYFINP2. It returns True once every
        ' row has been processed, including when there are none. Any failure is rethrown wrapped,
        ' so the method never returns False to a caller.
        Dim readerJISY07_1 As OdbcDataReader = Nothing
        ' The False start value is only a placeholder. The single assignment to True sits after
        ' the loop inside Try, and every exception path leaves through the Throw in Catch before
        ' Return is reached. A caller therefore sees either True or an exception.
        Dim rtn As Boolean = False
        ' Holds the one joined SELECT for the whole run. Its text is complete before any database
        ' call is made, and nothing after the ExecuteSql2 call changes it.
        Dim strsql As String = ""
        ' Holds the UPDATE for the current source row. Between passes it still carries the
        ' previous row's full statement, including its WHERE clause, until the reassignment at the
        ' top of the loop replaces it.
        Dim strsql2 As String = ""

        ' The tb1 keys are aliased with a tb1_ prefix and the tb2 columns with tb2_. The loop
        ' below reads values only by these aliases.
        strsql = "select "
        ' tb1_NENDO is read twice per row: once for the SET item that assigns NENDO to itself, and
        ' once for the WHERE clause. Both times it is turned to text, single quotes are doubled,
        ' and the result is wrapped in quotes. A value read as 1'2 becomes '1''2' in both places,
        ' so the WHERE still finds the row it came from.
        strsql &= " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD is used only in the UPDATE's WHERE clause, where it is appended unquoted. The
        ' SELECT already limits tb1.TCD to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so every UPDATE in one run carries the
        ' same TCD text.
        strsql &= ",tb1.TCD as tb1_TCD"
        ' tb1_HCD is the key that varies within one run, because the SELECT places no filter on
        ' it. Together with NENDO and TCD it picks the single JISYFINP2 row that each UPDATE
        ' rewrites.
        strsql &= ",tb1.HCD as tb1_HCD"
        ' The tb1 slot columns follow one naming rule: J20, then a two-digit group number from 10
        ' to 19, then a two-digit slot from 01 to 15. Group 10 pairs with source J0010, group 11
        ' with J0011, and so on up to group 19. For example, J201305 is group 13, slot 05. The
        ' loop fills it from J0013 when DIV is 20, because 20 minus 15 is 5.
        strsql &= ",tb1.J201001 as tb1_J201001"
        strsql &= ",tb1.J201002 as tb1_J201002"
        strsql &= ",tb1.J201003 as tb1_J201003"
        strsql &= ",tb1.J201004 as tb1_J201004"
        strsql &= ",tb1.J201005 as tb1_J201005"
        strsql &= ",tb1.J201006 as tb1_J201006"
        strsql &= ",tb1.J201007 as tb1_J201007"
        strsql &= ",tb1.J201008 as tb1_J201008"
        strsql &= ",tb1.J201009 as tb1_J201009"
        strsql &= ",tb1.J201010 as tb1_J201010"
        strsql &= ",tb1.J201011 as tb1_J201011"
        strsql &= ",tb1.J201012 as tb1_J201012"
        strsql &= ",tb1.J201013 as tb1_J201013"
        strsql &= ",tb1.J201014 as tb1_J201014"
        ' J201015 closes group 10 at slot 15. That is the slot that DIV 30, the upper bound of the
        ' BETWEEN filter, maps to.
        strsql &= ",tb1.J201015 as tb1_J201015"
        strsql &= ",tb1.J201101 as tb1_J201101"
        strsql &= ",tb1.J201102 as tb1_J201102"
        strsql &= ",tb1.J201103 as tb1_J201103"
        strsql &= ",tb1.J201104 as tb1_J201104"
        strsql &= ",tb1.J201105 as tb1_J201105"
        strsql &= ",tb1.J201106 as tb1_J201106"
        strsql &= ",tb1.J201107 as tb1_J201107"
        strsql &= ",tb1.J201108 as tb1_J201108"
        strsql &= ",tb1.J201109 as tb1_J201109"
        strsql &= ",tb1.J201110 as tb1_J201110"
        strsql &= ",tb1.J201111 as tb1_J201111"
        strsql &= ",tb1.J201112 as tb1_J201112"
        strsql &= ",tb1.J201113 as tb1_J201113"
        strsql &= ",tb1.J201114 as tb1_J201114"
        strsql &= ",tb1.J201115 as tb1_J201115"
        strsql &= ",tb1.J201201 as tb1_J201201"
        strsql &= ",tb1.J201202 as tb1_J201202"
        strsql &= ",tb1.J201203 as tb1_J201203"
        strsql &= ",tb1.J201204 as tb1_J201204"
        strsql &= ",tb1.J201205 as tb1_J201205"
        strsql &= ",tb1.J201206 as tb1_J201206"
        strsql &= ",tb1.J201207 as tb1_J201207"
        strsql &= ",tb1.J201208 as tb1_J201208"
        strsql &= ",tb1.J201209 as tb1_J201209"
        strsql &= ",tb1.J201210 as tb1_J201210"
        strsql &= ",tb1.J201211 as tb1_J201211"
        strsql &= ",tb1.J201212 as tb1_J201212"
        strsql &= ",tb1.J201213 as tb1_J201213"
        strsql &= ",tb1.J201214 as tb1_J201214"
        strsql &= ",tb1.J201215 as tb1_J201215"
        strsql &= ",tb1.J201301 as tb1_J201301"
        strsql &= ",tb1.J201302 as tb1_J201302"
        strsql &= ",tb1.J201303 as tb1_J201303"
        strsql &= ",tb1.J201304 as tb1_J201304"
        strsql &= ",tb1.J201305 as tb1_J201305"
        strsql &= ",tb1.J201306 as tb1_J201306"
        strsql &= ",tb1.J201307 as tb1_J201307"
        strsql &= ",tb1.J201308 as tb1_J201308"
        strsql &= ",tb1.J201309 as tb1_J201309"
        strsql &= ",tb1.J201310 as tb1_J201310"
        strsql &= ",tb1.J201311 as tb1_J201311"
        strsql &= ",tb1.J201312 as tb1_J201312"
        strsql &= ",tb1.J201313 as tb1_J201313"
        strsql &= ",tb1.J201314 as tb1_J201314"
        strsql &= ",tb1.J201315 as tb1_J201315"
        strsql &= ",tb1.J201401 as tb1_J201401"
        strsql &= ",tb1.J201402 as tb1_J201402"
        strsql &= ",tb1.J201403 as tb1_J201403"
        strsql &= ",tb1.J201404 as tb1_J201404"
        strsql &= ",tb1.J201405 as tb1_J201405"
        strsql &= ",tb1.J201406 as tb1_J201406"
        strsql &= ",tb1.J201407 as tb1_J201407"
        strsql &= ",tb1.J201408 as tb1_J201408"
        strsql &= ",tb1.J201409 as tb1_J201409"
        strsql &= ",tb1.J201410 as tb1_J201410"
        strsql &= ",tb1.J201411 as tb1_J201411"
        strsql &= ",tb1.J201412 as tb1_J201412"
        strsql &= ",tb1.J201413 as tb1_J201413"
        strsql &= ",tb1.J201414 as tb1_J201414"
        strsql &= ",tb1.J201415 as tb1_J201415"
        ' Group 15 starts here with the same fifteen slots. Under the naming rule, J201501 to
        ' J201515 are the columns the loop fills from J0015, one per DIV from 16 to 30.
        strsql &= ",tb1.J201501 as tb1_J201501"
        strsql &= ",tb1.J201502 as tb1_J201502"
        strsql &= ",tb1.J201503 as tb1_J201503"
        strsql &= ",tb1.J201504 as tb1_J201504"
        strsql &= ",tb1.J201505 as tb1_J201505"
        strsql &= ",tb1.J201506 as tb1_J201506"
        strsql &= ",tb1.J201507 as tb1_J201507"
        strsql &= ",tb1.J201508 as tb1_J201508"
        strsql &= ",tb1.J201509 as tb1_J201509"
        strsql &= ",tb1.J201510 as tb1_J201510"
        strsql &= ",tb1.J201511 as tb1_J201511"
        strsql &= ",tb1.J201512 as tb1_J201512"
        strsql &= ",tb1.J201513 as tb1_J201513"
        strsql &= ",tb1.J201514 as tb1_J201514"
        strsql &= ",tb1.J201515 as tb1_J201515"
        strsql &= ",tb1.J201601 as tb1_J201601"
        strsql &= ",tb1.J201602 as tb1_J201602"
        strsql &= ",tb1.J201603 as tb1_J201603"
        strsql &= ",tb1.J201604 as tb1_J201604"
        strsql &= ",tb1.J201605 as tb1_J201605"
        strsql &= ",tb1.J201606 as tb1_J201606"
        strsql &= ",tb1.J201607 as tb1_J201607"
        strsql &= ",tb1.J201608 as tb1_J201608"
        strsql &= ",tb1.J201609 as tb1_J201609"
        strsql &= ",tb1.J201610 as tb1_J201610"
        strsql &= ",tb1.J201611 as tb1_J201611"
        strsql &= ",tb1.J201612 as tb1_J201612"
        strsql &= ",tb1.J201613 as tb1_J201613"
        strsql &= ",tb1.J201614 as tb1_J201614"
        strsql &= ",tb1.J201615 as tb1_J201615"
        strsql &= ",tb1.J201701 as tb1_J201701"
        strsql &= ",tb1.J201702 as tb1_J201702"
        strsql &= ",tb1.J201703 as tb1_J201703"
        strsql &= ",tb1.J201704 as tb1_J201704"
        strsql &= ",tb1.J201705 as tb1_J201705"
        strsql &= ",tb1.J201706 as tb1_J201706"
        strsql &= ",tb1.J201707 as tb1_J201707"
        strsql &= ",tb1.J201708 as tb1_J201708"
        strsql &= ",tb1.J201709 as tb1_J201709"
        strsql &= ",tb1.J201710 as tb1_J201710"
        strsql &= ",tb1.J201711 as tb1_J201711"
        strsql &= ",tb1.J201712 as tb1_J201712"
        strsql &= ",tb1.J201713 as tb1_J201713"
        strsql &= ",tb1.J201714 as tb1_J201714"
        strsql &= ",tb1.J201715 as tb1_J201715"
        strsql &= ",tb1.J201801 as tb1_J201801"
        strsql &= ",tb1.J201802 as tb1_J201802"
        strsql &= ",tb1.J201803 as tb1_J201803"
        strsql &= ",tb1.J201804 as tb1_J201804"
        strsql &= ",tb1.J201805 as tb1_J201805"
        strsql &= ",tb1.J201806 as tb1_J201806"
        strsql &= ",tb1.J201807 as tb1_J201807"
        strsql &= ",tb1.J201808 as tb1_J201808"
        strsql &= ",tb1.J201809 as tb1_J201809"
        strsql &= ",tb1.J201810 as tb1_J201810"
        strsql &= ",tb1.J201811 as tb1_J201811"
        strsql &= ",tb1.J201812 as tb1_J201812"
        strsql &= ",tb1.J201813 as tb1_J201813"
        strsql &= ",tb1.J201814 as tb1_J201814"
        strsql &= ",tb1.J201815 as tb1_J201815"
        ' Group 19 is the last of the J20xx groups. Its source column, J0019, is likewise the last
        ' of the J001x columns read from tb2.
        strsql &= ",tb1.J201901 as tb1_J201901"
        strsql &= ",tb1.J201902 as tb1_J201902"
        strsql &= ",tb1.J201903 as tb1_J201903"
        strsql &= ",tb1.J201904 as tb1_J201904"
        strsql &= ",tb1.J201905 as tb1_J201905"
        strsql &= ",tb1.J201906 as tb1_J201906"
        strsql &= ",tb1.J201907 as tb1_J201907"
        strsql &= ",tb1.J201908 as tb1_J201908"
        strsql &= ",tb1.J201909 as tb1_J201909"
        strsql &= ",tb1.J201910 as tb1_J201910"
        strsql &= ",tb1.J201911 as tb1_J201911"
        strsql &= ",tb1.J201912 as tb1_J201912"
        strsql &= ",tb1.J201913 as tb1_J201913"
        strsql &= ",tb1.J201914 as tb1_J201914"
        strsql &= ",tb1.J201915 as tb1_J201915"
        ' The J2161 group breaks the J20xx pattern in its prefix only. It has the same fifteen
        ' slots, 01 to 15, but pairs with source column J0161 rather than a J001x column. For
        ' example, J216115 is slot 15, which the loop fills only from a DIV 30 row.
        strsql &= ",tb1.J216101 as tb1_J216101"
        strsql &= ",tb1.J216102 as tb1_J216102"
        strsql &= ",tb1.J216103 as tb1_J216103"
        strsql &= ",tb1.J216104 as tb1_J216104"
        strsql &= ",tb1.J216105 as tb1_J216105"
        strsql &= ",tb1.J216106 as tb1_J216106"
        strsql &= ",tb1.J216107 as tb1_J216107"
        strsql &= ",tb1.J216108 as tb1_J216108"
        strsql &= ",tb1.J216109 as tb1_J216109"
        strsql &= ",tb1.J216110 as tb1_J216110"
        strsql &= ",tb1.J216111 as tb1_J216111"
        strsql &= ",tb1.J216112 as tb1_J216112"
        strsql &= ",tb1.J216113 as tb1_J216113"
        strsql &= ",tb1.J216114 as tb1_J216114"
        ' With J216115 the tb1 list is complete. Each of the eleven groups, J2010 to J2019 plus
        ' J2161, has exactly fifteen slot columns here, one for each DIV value from 16 to 30.
        strsql &= ",tb1.J216115 as tb1_J216115"
        ' DIV picks which of the fifteen slots the row's values go into. J0010 to J0019 and J0161
        ' are the values copied.
        strsql &= ",tb2.DIV as tb2_DIV"
        ' The loop compares DIV as an Object against integer literals. BETWEEN never matches a
        ' NULL, so a row with a NULL DIV is filtered out by the SELECT and never reaches those
        ' comparisons.
        strsql &= ",tb2.J0010 as tb2_J0010"
        ' J0011 to J0019 and J0161 go into the UPDATE unquoted. Whatever text ToString gives for
        ' them, in the format of the current culture for numeric types, appears unchanged in the
        ' SQL statement.
        strsql &= ",tb2.J0011 as tb2_J0011"
        strsql &= ",tb2.J0012 as tb2_J0012"
        strsql &= ",tb2.J0013 as tb2_J0013"
        strsql &= ",tb2.J0014 as tb2_J0014"
        strsql &= ",tb2.J0015 as tb2_J0015"
        strsql &= ",tb2.J0016 as tb2_J0016"
        strsql &= ",tb2.J0017 as tb2_J0017"
        strsql &= ",tb2.J0018 as tb2_J0018"
        strsql &= ",tb2.J0019 as tb2_J0019"
        ' J0161 is the last selected column. The loop pairs it with the J2161 group rather than a
        ' J20xx group.
        strsql &= ",tb2.J0161 as tb2_J0161"
        strsql &= " from JISYFINP2 as tb1"
        ' This is an inner join on the full NENDO, TCD, HCD key. A JISYFINP2 row with no matching
        ' JISY08F121 row never appears in the result and is left untouched.
        strsql &= " inner join JISY08F121 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 16 to 30 is read. This matches the fifteen two-digit slots 01 to 15 that the
        ' loop maps DIV onto. A DIV outside this range would match none of the If tests, and the
        ' UPDATE would set only NENDO.
        strsql &= " where tb2.DIV between 16 and 30"
        ' The fiscal year comes from gﾈﾝﾄﾞ. It is quoted with any single quote doubled, so a value
        ' like 20'1 becomes '20''1'. The region comes from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and is appended without
        ' quotes, so its ToString must be a numeric literal. HCD is not filtered, so every HCD row
        ' for this year and region is processed. Rows are sorted by DIV, so the updates for each
        ' key run in ascending slot order.
        strsql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"

        ' Only the database work sits inside Try. Anything thrown while the SELECT text above is
        ' built, for example by CStr on gﾈﾝﾄﾞ, leaves the method without the J07011FS6 prefix and
        ' without passing through this Finally. The reader is still Nothing at that point anyway.
        Try
            'SQL発行クラスのSQL実行
            readerJISY07_1 = db.ExecuteSql2(strsql, -1)
            ' With an empty result no UPDATE is issued and the method still returns True.
            If readerJISY07_1.HasRows() = True Then
                ' One UPDATE is issued per joined row, which means one per key and DIV pair. A key
                ' that has all fifteen DIVs 16 to 30 is updated fifteen times, and each pass fills
                ' a different slot. Slots whose DIV has no source row keep the values they already
                ' had. If two source rows share the same key and DIV, the one read last wins.
                ' ORDER BY DIV sets no order between such rows.
                Do While readerJISY07_1.Read() = True
                    ' Plain assignment here, not +=, so each source row starts a fresh statement.
                    ' If it appended instead, every later UPDATE would carry the text of the
                    ' earlier ones.
                    strsql2 = "UPDATE JISYFINP2 SET "
                    ' The NENDO = itself assignment changes nothing in the row. It is there so the
                    ' SET list always has a first item, which lets every later fragment start with
                    ' a comma. Without it the statement would begin "SET ,J2010xx = ..." and fail
                    ' to parse.
                    strsql2 += " NENDO =  " & "'" + Replace(readerJISY07_1.Item("tb1_NENDO").ToString, "'", "''") + "'"
                    ' The slot suffix is DIV minus 15, written as two digits. DIV 16 gives 01 and
                    ' DIV 30 gives 15. Each of the eleven column groups below follows this same
                    ' mapping. For one source row exactly one test per group is true, so every
                    ' UPDATE sets eleven value columns plus NENDO. Worked example for DIV 20:
                    ' J201005 gets J0010, J201105 gets J0011, and so on up to J201905 getting
                    ' J0019, and J216105 gets J0161.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        ' Only the J0010 group is written as a quoted string literal, with
                        ' embedded single quotes doubled. The J0011 to J0019 and J0161 groups
                        ' below are appended unquoted. Their text must therefore already be valid
                        ' SQL numeric literals.
                        strsql2 += ",J201001 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 17 gives 17 minus 15, which is 2, written as slot 02. These tests are
                    ' separate If blocks, not ElseIf, so every test in every group runs for every
                    ' row. That is 15 tests times 11 groups, or 165 reads of tb2_DIV per row, and
                    ' exactly 11 of them succeed.
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201002 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201003 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201004 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201005 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201006 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201007 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201008 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201009 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        ' From DIV 25 on the slot number uses both digits: 25 minus 15 is 10, so
                        ' J201010 receives J0010. Because this group is quoted, an empty J0010
                        ' becomes the SQL text '' here rather than NULL.
                        strsql2 += ",J201010 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201011 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201012 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201013 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201014 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 30 is the upper end of the BETWEEN range and maps to slot 15, the last
                    ' column of each group. After this block the SET list holds exactly two items:
                    ' NENDO and one J2010xx column.
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201015 =  " & "'" + Replace(readerJISY07_1.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' nullPos marks where the unquoted groups begin. The NULL patch before the
                    ' WHERE rewrites text only from this index onward, so it never changes the
                    ' NENDO item or the quoted J0010 item. Example: the tail ,J201105 =  ,J201205
                    ' =  7 gets a comma appended, the replace turns it into ,J201105 =
                    ' NULL,J201205 =  7, and TrimEnd then drops the final comma.
                    Dim nullPos As Integer = strsql2.Length
                    ' J0011 goes to the J2011xx group, unquoted. The remaining groups down to
                    ' J0019 repeat this pattern, each one shifting the source column and the third
                    ' and fourth digits of the target column together.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        ' This is the first unquoted item. If tb2_J0011 is NULL, ToString on the
                        ' DBNull gives an empty string. The item then stays as ,J201101 =  with
                        ' nothing after it until the NULL patch turns it into ,J201101 =  NULL.
                        strsql2 += ",J201101 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201102 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201103 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201104 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201105 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201106 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201107 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201108 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201109 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        ' A zero value is written as 0, not NULL. Only text that is completely
                        ' empty matches the pattern the NULL patch looks for, so the patch tells a
                        ' NULL source value apart from zero.
                        strsql2 += ",J201110 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201111 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201112 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201113 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201114 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        ' DIV 30 closes the J0011 group with J201115. Together with the J0010
                        ' block, a DIV 30 row has now set slot 15 in two groups, and the remaining
                        ' groups do the same for their own source columns.
                        strsql2 += ",J201115 =  " & readerJISY07_1.Item("tb2_J0011").ToString
                    End If
                    ' The J0012 group follows the J0011 shape exactly, including the two spaces
                    ' after the equals sign. The NULL patch searches for the equals sign, two
                    ' spaces and a comma. A new group written with one space would leave an empty
                    ' value as a bare = , in the statement, which the patch does not rewrite.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201201 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201202 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201203 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201204 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201205 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201206 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201207 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201208 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201209 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201210 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201211 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201212 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201213 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201214 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201215 =  " & readerJISY07_1.Item("tb2_J0012").ToString
                    End If
                    ' Worked example for the J0013 group: DIV 28 minus 15 is 13, so J0013 goes
                    ' into J201313, where the group and slot digits happen to be the same.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201301 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201302 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201303 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201304 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201305 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201306 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201307 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201308 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201309 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201310 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201311 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201312 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201313 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201314 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201315 =  " & readerJISY07_1.Item("tb2_J0013").ToString
                    End If
                    ' The groups are appended in a fixed order, J0010 first and J0161 last. For
                    ' one row the SET list therefore reads NENDO, then J2010xx, J2011xx and so on
                    ' through J2161xx, all with the same two-digit slot.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201401 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201402 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201403 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201404 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201405 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201406 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201407 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201408 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201409 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201410 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201411 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201412 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201413 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201414 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201415 =  " & readerJISY07_1.Item("tb2_J0014").ToString
                    End If
                    ' Each group targets different columns from every other group. Reordering
                    ' these blocks would change the order of items in the SET text but not the
                    ' values stored.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201501 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201502 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201503 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201504 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201505 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201506 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201507 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201508 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201509 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201510 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201511 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201512 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201513 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201514 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201515 =  " & readerJISY07_1.Item("tb2_J0015").ToString
                    End If
                    ' For DIV 16 this group writes J201601. Slot 01 of every group is written only
                    ' by DIV 16 source rows. A JISYFINP2 row with no DIV 16 partner keeps whatever
                    ' its slot 01 columns already held.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201601 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201602 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201603 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201604 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201605 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201606 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201607 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201608 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201609 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201610 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201611 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201612 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201613 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201614 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201615 =  " & readerJISY07_1.Item("tb2_J0016").ToString
                    End If
                    ' Negative values pass through as written. For example, -5 gives ,J201701 =
                    ' -5, which is still a valid numeric literal, and the NULL patch leaves it
                    ' alone because the text after the spaces is not empty.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201701 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201702 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201703 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201704 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201705 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201706 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201707 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201708 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201709 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201710 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201711 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201712 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201713 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201714 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201715 =  " & readerJISY07_1.Item("tb2_J0017").ToString
                    End If
                    ' The fifteen tests in each group amount to one computed column name: the
                    ' group prefix plus DIV minus 15, padded to two digits. Widening the BETWEEN
                    ' range in the SELECT would need new tests and new slot columns in all eleven
                    ' groups, because values outside 16 to 30 have no matching block.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201801 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201802 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201803 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201804 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201805 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201806 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201807 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201808 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201809 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201810 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201811 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201812 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201813 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201814 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201815 =  " & readerJISY07_1.Item("tb2_J0018").ToString
                    End If
                    ' J0019 feeds the J2019xx group, the last of the J20xx family. DIV 16 writes
                    ' J201901 here.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        strsql2 += ",J201901 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J201902 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J201903 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J201904 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J201905 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J201906 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J201907 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J201908 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J201909 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J201910 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J201911 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J201912 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J201913 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J201914 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        strsql2 += ",J201915 =  " & readerJISY07_1.Item("tb2_J0019").ToString
                    End If
                    ' J0161 feeds the J2161xx group. The name differs from the J0010 to J0019
                    ' pattern, but the DIV-to-slot mapping is the same.
                    If readerJISY07_1.Item("tb2_DIV") = 16 Then
                        ' DIV 16 again writes slot 01, here J216101 from J0161. This group is
                        ' appended last, so its item ends the SET list before the NULL patch and
                        ' the WHERE are added.
                        strsql2 += ",J216101 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 17 Then
                        strsql2 += ",J216102 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 18 Then
                        strsql2 += ",J216103 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 19 Then
                        strsql2 += ",J216104 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 20 Then
                        strsql2 += ",J216105 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 21 Then
                        strsql2 += ",J216106 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 22 Then
                        strsql2 += ",J216107 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 23 Then
                        strsql2 += ",J216108 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 24 Then
                        strsql2 += ",J216109 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 25 Then
                        strsql2 += ",J216110 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 26 Then
                        strsql2 += ",J216111 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 27 Then
                        strsql2 += ",J216112 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 28 Then
                        strsql2 += ",J216113 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 29 Then
                        strsql2 += ",J216114 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    If readerJISY07_1.Item("tb2_DIV") = 30 Then
                        ' With DIV 30 the last item appended is ,J216115 =  followed by the value.
                        ' If that value is empty, the comma the patch appends is what lets the
                        ' pattern match at the very end of the list. TrimEnd then removes that
                        ' comma again when the value is not empty.
                        strsql2 += ",J216115 =  " & readerJISY07_1.Item("tb2_J0161").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strsql2 = strsql2.Substring(0, nullPos) & (strsql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE uses the same three join keys read from the current row. So each
                    ' UPDATE writes back only into the JISYFINP2 row the source row was joined to.
                    ' NENDO is quoted with single quotes doubled. TCD and HCD are appended as bare
                    ' literals, so they must be numeric for the statement to parse.
                    strsql2 += " where NENDO = " & "'" & Replace(readerJISY07_1.Item("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & readerJISY07_1.Item("tb1_TCD") & " and HCD = " & readerJISY07_1.Item("tb1_HCD") & ";"
                    ' Each UPDATE is sent as soon as it is built, while the reader over the select
                    ' result is still being read. Rows already updated stay written if a later row
                    ' fails, as far as the shown code goes.
                    db.ExecuteSql(strsql2, -1)
                Loop
            End If
            ' This is reached only when every UPDATE in the loop has run without throwing.
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message so the caller can tell where the failure
            ' came from. The original exception is kept as InnerException.
            Throw New Exception("J07011FS6 " & ex.Message, ex)
        Finally
            ' The reader is Nothing if ExecuteSql2 threw before returning. The check keeps Finally
            ' from adding a NullReferenceException on top of the real error.
            If readerJISY07_1 IsNot Nothing Then
                ' Disposing closes the OdbcDataReader. Finally runs after Catch has built and
                ' thrown its wrapped exception, so the reader is released whether the loop
                ' finished or a statement failed partway through.
                readerJISY07_1.Dispose()
            End If
        End Try
        ' By the time this line runs, Finally has already disposed the reader. The caller gets
        ' only the Boolean, and no open reader is left behind.
        Return rtn
    End Function
End Class
