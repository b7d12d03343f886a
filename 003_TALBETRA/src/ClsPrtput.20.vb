' Copies one block of source values from JISY08F11A into the slot columns of JISYFINP2 for the
' year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One join query returns every source row whose DIV
' is between 16 and 30, together with the JISYFINP2 key it belongs to. Each returned row then
' produces its own UPDATE statement, built as text, and runs it immediately. DIV picks the slot:
' DIV 16 to 30 maps to suffix 01 to 15. Each source field J0010 to J0019 fills the matching target
' family J2010xx to J2019xx. The method returns True when every row has been written and otherwise
' throws, so False never reaches the caller.
Option Explicit On
Option Infer Off

Imports System.Data.Odbc

Partial Public Class ClsPrtput


    ''' <summary>
    ''' 12月訂正
    ''' 年間推移表(第6号) 動態関連指標の経年表  
    ''' </summary>
    ''' <remarks> 
    ''' J160上 年間推移表（第4号）「Ⅲ  生活・動態関連指標の経年表」追記
    ''' 12月訂正
    ''' </remarks>
    Public Function J07015FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before it tries to dispose it.
        Dim OdbcReader As OdbcDataReader = Nothing
        ' Set to True only after the whole loop has finished. If any statement fails, the Catch
        ' rethrows before this happens, so a False result is never actually returned.
        Dim rtn As Boolean = False
        ' Holds the single SELECT that drives the copy. It is built once, before the loop.
        Dim cmdTxt As String = ""
        ' Holds the UPDATE for the current source row. It is rebuilt from scratch on every pass of
        ' the read loop.
        Dim cmdTxt2 As String = ""

        ' The select list names every column with a table prefix (tb1_ or tb2_). This keeps the
        ' two tables' same-named key columns NENDO, TCD and HCD apart when the reader looks them
        ' up by name later.
        cmdTxt = "select "
        cmdTxt &= " tb1.NENDO as tb1_NENDO"
        cmdTxt &= ",tb1.TCD as tb1_TCD"
        cmdTxt &= ",tb1.HCD as tb1_HCD"
        ' The JISYFINP2 columns follow one grid: J20 + a family digit 10 to 19 + a slot 01 to 15,
        ' giving ten families of fifteen slots. For example, J201307 is family 13, slot 07. The
        ' loop below writes into this same grid.
        cmdTxt &= ",tb1.J201001 as tb1_J201001"
        cmdTxt &= ",tb1.J201002 as tb1_J201002"
        cmdTxt &= ",tb1.J201003 as tb1_J201003"
        cmdTxt &= ",tb1.J201004 as tb1_J201004"
        cmdTxt &= ",tb1.J201005 as tb1_J201005"
        cmdTxt &= ",tb1.J201006 as tb1_J201006"
        cmdTxt &= ",tb1.J201007 as tb1_J201007"
        cmdTxt &= ",tb1.J201008 as tb1_J201008"
        cmdTxt &= ",tb1.J201009 as tb1_J201009"
        cmdTxt &= ",tb1.J201010 as tb1_J201010"
        cmdTxt &= ",tb1.J201011 as tb1_J201011"
        cmdTxt &= ",tb1.J201012 as tb1_J201012"
        cmdTxt &= ",tb1.J201013 as tb1_J201013"
        cmdTxt &= ",tb1.J201014 as tb1_J201014"
        cmdTxt &= ",tb1.J201015 as tb1_J201015"
        cmdTxt &= ",tb1.J201101 as tb1_J201101"
        cmdTxt &= ",tb1.J201102 as tb1_J201102"
        cmdTxt &= ",tb1.J201103 as tb1_J201103"
        cmdTxt &= ",tb1.J201104 as tb1_J201104"
        cmdTxt &= ",tb1.J201105 as tb1_J201105"
        cmdTxt &= ",tb1.J201106 as tb1_J201106"
        cmdTxt &= ",tb1.J201107 as tb1_J201107"
        cmdTxt &= ",tb1.J201108 as tb1_J201108"
        cmdTxt &= ",tb1.J201109 as tb1_J201109"
        cmdTxt &= ",tb1.J201110 as tb1_J201110"
        cmdTxt &= ",tb1.J201111 as tb1_J201111"
        cmdTxt &= ",tb1.J201112 as tb1_J201112"
        cmdTxt &= ",tb1.J201113 as tb1_J201113"
        cmdTxt &= ",tb1.J201114 as tb1_J201114"
        cmdTxt &= ",tb1.J201115 as tb1_J201115"
        cmdTxt &= ",tb1.J201201 as tb1_J201201"
        cmdTxt &= ",tb1.J201202 as tb1_J201202"
        cmdTxt &= ",tb1.J201203 as tb1_J201203"
        cmdTxt &= ",tb1.J201204 as tb1_J201204"
        cmdTxt &= ",tb1.J201205 as tb1_J201205"
        cmdTxt &= ",tb1.J201206 as tb1_J201206"
        cmdTxt &= ",tb1.J201207 as tb1_J201207"
        cmdTxt &= ",tb1.J201208 as tb1_J201208"
        cmdTxt &= ",tb1.J201209 as tb1_J201209"
        cmdTxt &= ",tb1.J201210 as tb1_J201210"
        cmdTxt &= ",tb1.J201211 as tb1_J201211"
        cmdTxt &= ",tb1.J201212 as tb1_J201212"
        cmdTxt &= ",tb1.J201213 as tb1_J201213"
        cmdTxt &= ",tb1.J201214 as tb1_J201214"
        cmdTxt &= ",tb1.J201215 as tb1_J201215"
        cmdTxt &= ",tb1.J201301 as tb1_J201301"
        cmdTxt &= ",tb1.J201302 as tb1_J201302"
        cmdTxt &= ",tb1.J201303 as tb1_J201303"
        cmdTxt &= ",tb1.J201304 as tb1_J201304"
        cmdTxt &= ",tb1.J201305 as tb1_J201305"
        cmdTxt &= ",tb1.J201306 as tb1_J201306"
        cmdTxt &= ",tb1.J201307 as tb1_J201307"
        cmdTxt &= ",tb1.J201308 as tb1_J201308"
        cmdTxt &= ",tb1.J201309 as tb1_J201309"
        cmdTxt &= ",tb1.J201310 as tb1_J201310"
        cmdTxt &= ",tb1.J201311 as tb1_J201311"
        cmdTxt &= ",tb1.J201312 as tb1_J201312"
        cmdTxt &= ",tb1.J201313 as tb1_J201313"
        cmdTxt &= ",tb1.J201314 as tb1_J201314"
        cmdTxt &= ",tb1.J201315 as tb1_J201315"
        cmdTxt &= ",tb1.J201401 as tb1_J201401"
        cmdTxt &= ",tb1.J201402 as tb1_J201402"
        cmdTxt &= ",tb1.J201403 as tb1_J201403"
        cmdTxt &= ",tb1.J201404 as tb1_J201404"
        cmdTxt &= ",tb1.J201405 as tb1_J201405"
        cmdTxt &= ",tb1.J201406 as tb1_J201406"
        cmdTxt &= ",tb1.J201407 as tb1_J201407"
        cmdTxt &= ",tb1.J201408 as tb1_J201408"
        cmdTxt &= ",tb1.J201409 as tb1_J201409"
        cmdTxt &= ",tb1.J201410 as tb1_J201410"
        cmdTxt &= ",tb1.J201411 as tb1_J201411"
        cmdTxt &= ",tb1.J201412 as tb1_J201412"
        cmdTxt &= ",tb1.J201413 as tb1_J201413"
        cmdTxt &= ",tb1.J201414 as tb1_J201414"
        cmdTxt &= ",tb1.J201415 as tb1_J201415"
        cmdTxt &= ",tb1.J201501 as tb1_J201501"
        cmdTxt &= ",tb1.J201502 as tb1_J201502"
        cmdTxt &= ",tb1.J201503 as tb1_J201503"
        cmdTxt &= ",tb1.J201504 as tb1_J201504"
        cmdTxt &= ",tb1.J201505 as tb1_J201505"
        cmdTxt &= ",tb1.J201506 as tb1_J201506"
        cmdTxt &= ",tb1.J201507 as tb1_J201507"
        cmdTxt &= ",tb1.J201508 as tb1_J201508"
        cmdTxt &= ",tb1.J201509 as tb1_J201509"
        cmdTxt &= ",tb1.J201510 as tb1_J201510"
        cmdTxt &= ",tb1.J201511 as tb1_J201511"
        cmdTxt &= ",tb1.J201512 as tb1_J201512"
        cmdTxt &= ",tb1.J201513 as tb1_J201513"
        cmdTxt &= ",tb1.J201514 as tb1_J201514"
        cmdTxt &= ",tb1.J201515 as tb1_J201515"
        cmdTxt &= ",tb1.J201601 as tb1_J201601"
        cmdTxt &= ",tb1.J201602 as tb1_J201602"
        cmdTxt &= ",tb1.J201603 as tb1_J201603"
        cmdTxt &= ",tb1.J201604 as tb1_J201604"
        cmdTxt &= ",tb1.J201605 as tb1_J201605"
        cmdTxt &= ",tb1.J201606 as tb1_J201606"
        cmdTxt &= ",tb1.J201607 as tb1_J201607"
        cmdTxt &= ",tb1.J201608 as tb1_J201608"
        cmdTxt &= ",tb1.J201609 as tb1_J201609"
        cmdTxt &= ",tb1.J201610 as tb1_J201610"
        cmdTxt &= ",tb1.J201611 as tb1_J201611"
        cmdTxt &= ",tb1.J201612 as tb1_J201612"
        cmdTxt &= ",tb1.J201613 as tb1_J201613"
        cmdTxt &= ",tb1.J201614 as tb1_J201614"
        cmdTxt &= ",tb1.J201615 as tb1_J201615"
        cmdTxt &= ",tb1.J201701 as tb1_J201701"
        cmdTxt &= ",tb1.J201702 as tb1_J201702"
        cmdTxt &= ",tb1.J201703 as tb1_J201703"
        cmdTxt &= ",tb1.J201704 as tb1_J201704"
        cmdTxt &= ",tb1.J201705 as tb1_J201705"
        cmdTxt &= ",tb1.J201706 as tb1_J201706"
        cmdTxt &= ",tb1.J201707 as tb1_J201707"
        cmdTxt &= ",tb1.J201708 as tb1_J201708"
        cmdTxt &= ",tb1.J201709 as tb1_J201709"
        cmdTxt &= ",tb1.J201710 as tb1_J201710"
        cmdTxt &= ",tb1.J201711 as tb1_J201711"
        cmdTxt &= ",tb1.J201712 as tb1_J201712"
        cmdTxt &= ",tb1.J201713 as tb1_J201713"
        cmdTxt &= ",tb1.J201714 as tb1_J201714"
        cmdTxt &= ",tb1.J201715 as tb1_J201715"
        cmdTxt &= ",tb1.J201801 as tb1_J201801"
        cmdTxt &= ",tb1.J201802 as tb1_J201802"
        cmdTxt &= ",tb1.J201803 as tb1_J201803"
        cmdTxt &= ",tb1.J201804 as tb1_J201804"
        cmdTxt &= ",tb1.J201805 as tb1_J201805"
        cmdTxt &= ",tb1.J201806 as tb1_J201806"
        cmdTxt &= ",tb1.J201807 as tb1_J201807"
        cmdTxt &= ",tb1.J201808 as tb1_J201808"
        cmdTxt &= ",tb1.J201809 as tb1_J201809"
        cmdTxt &= ",tb1.J201810 as tb1_J201810"
        cmdTxt &= ",tb1.J201811 as tb1_J201811"
        cmdTxt &= ",tb1.J201812 as tb1_J201812"
        cmdTxt &= ",tb1.J201813 as tb1_J201813"
        cmdTxt &= ",tb1.J201814 as tb1_J201814"
        cmdTxt &= ",tb1.J201815 as tb1_J201815"
        cmdTxt &= ",tb1.J201901 as tb1_J201901"
        cmdTxt &= ",tb1.J201902 as tb1_J201902"
        cmdTxt &= ",tb1.J201903 as tb1_J201903"
        cmdTxt &= ",tb1.J201904 as tb1_J201904"
        cmdTxt &= ",tb1.J201905 as tb1_J201905"
        cmdTxt &= ",tb1.J201906 as tb1_J201906"
        cmdTxt &= ",tb1.J201907 as tb1_J201907"
        cmdTxt &= ",tb1.J201908 as tb1_J201908"
        cmdTxt &= ",tb1.J201909 as tb1_J201909"
        cmdTxt &= ",tb1.J201910 as tb1_J201910"
        cmdTxt &= ",tb1.J201911 as tb1_J201911"
        cmdTxt &= ",tb1.J201912 as tb1_J201912"
        cmdTxt &= ",tb1.J201913 as tb1_J201913"
        cmdTxt &= ",tb1.J201914 as tb1_J201914"
        cmdTxt &= ",tb1.J201915 as tb1_J201915"
        ' DIV chooses the slot. J0010 through J0019 are the ten values copied for that slot, one
        ' per target family. J0010 goes to family 10, and J0019 goes to family 19.
        cmdTxt &= ",tb2.DIV as tb2_DIV"
        cmdTxt &= ",tb2.J0010 as tb2_J0010"
        cmdTxt &= ",tb2.J0011 as tb2_J0011"
        cmdTxt &= ",tb2.J0012 as tb2_J0012"
        cmdTxt &= ",tb2.J0013 as tb2_J0013"
        cmdTxt &= ",tb2.J0014 as tb2_J0014"
        cmdTxt &= ",tb2.J0015 as tb2_J0015"
        cmdTxt &= ",tb2.J0016 as tb2_J0016"
        cmdTxt &= ",tb2.J0017 as tb2_J0017"
        cmdTxt &= ",tb2.J0018 as tb2_J0018"
        cmdTxt &= ",tb2.J0019 as tb2_J0019"

        ' JISYFINP2 is both the table read here and the table written by each UPDATE. Its rows are
        ' identified by the NENDO, TCD and HCD combination.
        cmdTxt &= " from JISYFINP2 as tb1"
        ' The inner join means only JISYFINP2 rows that have at least one matching JISY08F11A row
        ' are touched. A target row with no source row for a given DIV keeps whatever that slot
        ' already held.
        cmdTxt &= " inner join JISY08F11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The fifteen DIV values 16 to 30 match the fifteen slots exactly. Because of this filter,
        ' every row reaching the loop matches exactly one If in each of the ten mapping groups
        ' below.
        cmdTxt &= " where tb2.DIV between 16 and 30"
        ' The year is quoted as a string literal and the code is inserted unquoted, and the WHERE
        ' clause of each UPDATE uses the key in the same way. Ordering by DIV means updates run
        ' slot by slot in ascending order. If two source rows share a DIV for the same key, both
        ' write the same columns and the one executed last wins.
        cmdTxt &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader stays open while the loop runs further statements through db.ExecuteSql.
            ' Every UPDATE for this batch is therefore issued while this result set is still being
            ' read.
            OdbcReader = db.ExecuteSql2(cmdTxt, -1)
            ' When no row matches, the loop is skipped entirely and the method still reports
            ' success. An empty year or code simply results in no updates.
            If OdbcReader.HasRows Then
                ' Each row read here becomes exactly one UPDATE. A JISYFINP2 row with several DIVs
                ' in range is updated once per DIV, and each of those updates fills a different
                ' slot.
                While OdbcReader.Read
                    ' Every row starts a fresh statement. Nothing from the previous row's
                    ' assignments carries over.
                    cmdTxt2 = "UPDATE JISYFINP2 SET "
                    ' Assigning NENDO its own value gives the SET list a fixed first item. Because
                    ' of that, every later assignment can start with a comma without the code
                    ' needing to track whether it is the first one.
                    cmdTxt2 += " NENDO =  " & "'" + OdbcReader("tb1_NENDO") + "'"

                    ' Text family: J0010 goes to J2010xx, with the slot equal to DIV minus 15. For
                    ' example, DIV 16 gives J201001, DIV 22 gives J201007, and DIV 30 gives
                    ' J201015.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' The value is written as a quoted SQL literal, and each single quote
                        ' inside it is doubled so the literal is not cut short. A NULL source
                        ' becomes the empty string '' here, not NULL, because this part comes
                        ' before nullPos.
                        cmdTxt2 += ",J201001 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201002 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201003 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201004 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201005 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201006 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201007 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201008 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201009 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        ' DIV 25 maps to slot 10. The same subtraction of 15 holds in every group
                        ' that follows.
                        cmdTxt2 += ",J201010 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201011 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201012 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201013 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201014 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        ' This is the last text slot. After this point, at most one text
                        ' assignment has been added for this row.
                        cmdTxt2 += ",J201015 =  " & "'" & OdbcReader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If


                    ' Marks where the numeric assignments begin. The NULL substitution further
                    ' down is applied only to text after this position, so a quoted J0010 value
                    ' that happens to contain "=  ," can never be altered by it.
                    Dim nullPos As Integer = cmdTxt2.Length
                    ' Numeric family: J0011 goes to J2011xx. For DIV 16 the target is J201101.
                    ' Unlike the text family, these values are written without quotes.
                    If OdbcReader("tb2_DIV") = 16 Then
                        ' The value goes in exactly as ToString renders it. A NULL source renders
                        ' as an empty string and leaves "J201101 =  " with nothing after it, which
                        ' the step before the WHERE clause turns into NULL. The two spaces after
                        ' "=" must stay, because that step searches for this exact spacing.
                        cmdTxt2 += ",J201101 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201102 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201103 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201104 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201105 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201106 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201107 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201108 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201109 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201110 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201111 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201112 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201113 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201114 =  " & OdbcReader("tb2_J0011").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201115 =  " & OdbcReader("tb2_J0011").ToString
                    End If

                    ' J0012 goes to J2012xx. For example, DIV 19 writes J201204. The assignment is
                    ' unquoted, like every group after the text family.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201201 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201202 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201203 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201204 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201205 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201206 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201207 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    ' DIV 23 maps to slot 08, so this row's J0012 lands in J201208.
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201208 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201209 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201210 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201211 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201212 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201213 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201214 =  " & OdbcReader("tb2_J0012").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201215 =  " & OdbcReader("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J2013xx. For example, DIV 20 writes J201305. Changing the slot
                    ' suffix here without changing it in the other nine groups would scatter one
                    ' source row across different slots.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201301 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201302 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201303 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201304 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201305 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201306 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201307 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201308 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201309 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201310 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    ' DIV 26 maps to slot 11. Only one branch in this group can be true, because
                    ' DIV holds a single value per row.
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201311 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201312 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201313 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201314 =  " & OdbcReader("tb2_J0013").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201315 =  " & OdbcReader("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J2014xx. For example, DIV 27 writes J201412. The empty-to-NULL
                    ' handling later covers this assignment in the same way as the others after
                    ' nullPos.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201401 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201402 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201403 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201404 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201405 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201406 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201407 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201408 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201409 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201410 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201411 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201412 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201413 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201414 =  " & OdbcReader("tb2_J0014").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201415 =  " & OdbcReader("tb2_J0014").ToString
                    End If

                    ' J0015 goes to J2015xx. For example, DIV 17 writes J201502. Each group
                    ' appends exactly one assignment, so a complete statement always holds NENDO
                    ' plus ten columns.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201501 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201502 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201503 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201504 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201505 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201506 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201507 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201508 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201509 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    ' DIV 25 maps to slot 10, so J0015 lands in J201510.
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201510 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201511 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201512 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201513 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201514 =  " & OdbcReader("tb2_J0015").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201515 =  " & OdbcReader("tb2_J0015").ToString
                    End If

                    ' J0016 goes to J2016xx. For example, DIV 28 writes J201613. The source column
                    ' number and the target family number match: 16 goes to 16.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201601 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201602 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201603 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201604 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201605 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201606 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201607 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201608 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201609 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201610 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201611 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201612 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201613 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201614 =  " & OdbcReader("tb2_J0016").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201615 =  " & OdbcReader("tb2_J0016").ToString
                    End If

                    ' J0017 goes to J2017xx. For example, DIV 21 writes J201706.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201701 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201702 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201703 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201704 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201705 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201706 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201707 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201708 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201709 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201710 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201711 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201712 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201713 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201714 =  " & OdbcReader("tb2_J0017").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201715 =  " & OdbcReader("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J2018xx. For example, DIV 24 writes J201809. Adding another
                    ' family would mean adding a matching group after nullPos, and also adding the
                    ' source column to the select list.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201801 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201802 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201803 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201804 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201805 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201806 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201807 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201808 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201809 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201810 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201811 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201812 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201813 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201814 =  " & OdbcReader("tb2_J0018").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        cmdTxt2 += ",J201815 =  " & OdbcReader("tb2_J0018").ToString
                    End If

                    ' J0019 goes to J2019xx. For example, DIV 29 writes J201914. This is the last
                    ' assignment in the SET list, which is why the next step appends a comma
                    ' before searching.
                    If OdbcReader("tb2_DIV") = 16 Then
                        cmdTxt2 += ",J201901 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 17 Then
                        cmdTxt2 += ",J201902 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 18 Then
                        cmdTxt2 += ",J201903 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 19 Then
                        cmdTxt2 += ",J201904 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 20 Then
                        cmdTxt2 += ",J201905 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 21 Then
                        cmdTxt2 += ",J201906 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 22 Then
                        cmdTxt2 += ",J201907 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 23 Then
                        cmdTxt2 += ",J201908 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 24 Then
                        cmdTxt2 += ",J201909 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 25 Then
                        cmdTxt2 += ",J201910 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 26 Then
                        cmdTxt2 += ",J201911 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 27 Then
                        cmdTxt2 += ",J201912 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 28 Then
                        cmdTxt2 += ",J201913 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 29 Then
                        cmdTxt2 += ",J201914 =  " & OdbcReader("tb2_J0019").ToString
                    End If
                    If OdbcReader("tb2_DIV") = 30 Then
                        ' DIV 30 maps to slot 15, the highest slot. It ends the last group.
                        cmdTxt2 += ",J201915 =  " & OdbcReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    cmdTxt2 = cmdTxt2.Substring(0, nullPos) & (cmdTxt2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The target row is identified by the tb1 key columns of the current reader
                    ' row. NENDO is quoted and TCD and HCD are not, in the same way as the driving
                    ' query. Exactly one JISYFINP2 row is addressed, provided that key is unique
                    ' in the table.
                    cmdTxt2 += " where NENDO = '" & OdbcReader("tb1_NENDO") & "'" & " and TCD = " & OdbcReader("tb1_TCD") & " and HCD = " & OdbcReader("tb1_HCD") & ";"
                    ' Runs immediately, one statement per source row. There is no batching, so a
                    ' failure partway through leaves the earlier rows already written.
                    Call db.ExecuteSql(cmdTxt2, -1)
                End While
            End If

            ' Reached only after every row has been read and updated, including the case where
            ' there were no rows at all.
            rtn = True

            '結果 True
        Catch ex As Exception
            ' Any failure from the query, the value lookups, or an update is rethrown with the
            ' method name in front of the message. The original exception is kept as
            ' InnerException, so the caller sees where in this process it happened.
            Throw New Exception("J07015FS6 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The reader is released even when an UPDATE throws
            ' partway through the loop.
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If

        End Try

        ' Only True is ever returned from here, because the Catch always throws instead of falling
        ' through.
        Return rtn
    End Function




End Class
