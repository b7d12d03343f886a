' Copies figures from JISY08KF741 into the matching row of JISYFINP3 for one year (gﾈﾝﾄﾞ), one TCD
' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and one KBN value passed in as g区分. One joined SELECT, keyed on NENDO, TCD and
' HCD, returns one reader row for each source row whose DIV is from 19 to 27, and each reader row
' then issues its own UPDATE through db.ExecuteSql while the reader is still open. DIV picks a
' slot: the column suffix is DIV minus 18, so DIV 19 writes the 01 columns and DIV 27 the 09
' columns, and source column J00NN lands in J30NN plus that suffix. Several source rows with
' different DIV values for the same key fill different slots of one target row, because each
' UPDATE sets only its own slot. The class members db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must hold values
' before the call.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs the whole copy for the given g区分 and returns True once every joined row has been turned
    ''' into an UPDATE and executed; any failure leaves as an exception, not as a False result.
    ''' </summary>
    Public Function J070411FS7(ByVal g区分 As String) As Boolean
        ' Declared outside the Try so the Finally block can still reach the reader and dispose it.
        Dim dr As OdbcDataReader = Nothing
        ' Default result; it stays in place only while no row has finished processing, since every
        ' error path below rethrows.
        J070411FS7 = False
        Dim strSql As String = "select "
        ' Every selected column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD and
        ' HCD, and the reader is indexed by these aliases further down.
        strSql += " tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.J301001 as tb1_J301001"
        strSql += ",tb1.J301002 as tb1_J301002"
        strSql += ",tb1.J301003 as tb1_J301003"
        strSql += ",tb1.J301004 as tb1_J301004"
        strSql += ",tb1.J301005 as tb1_J301005"
        strSql += ",tb1.J301006 as tb1_J301006"
        strSql += ",tb1.J301007 as tb1_J301007"
        strSql += ",tb1.J301008 as tb1_J301008"
        strSql += ",tb1.J301009 as tb1_J301009"
        strSql += ",tb1.J301010 as tb1_J301010"
        strSql += ",tb1.J301011 as tb1_J301011"
        strSql += ",tb1.J301012 as tb1_J301012"
        strSql += ",tb1.J301013 as tb1_J301013"
        strSql += ",tb1.J301014 as tb1_J301014"
        strSql += ",tb1.J301015 as tb1_J301015"
        strSql += ",tb1.J301101 as tb1_J301101"
        strSql += ",tb1.J301102 as tb1_J301102"
        strSql += ",tb1.J301103 as tb1_J301103"
        strSql += ",tb1.J301104 as tb1_J301104"
        strSql += ",tb1.J301105 as tb1_J301105"
        strSql += ",tb1.J301106 as tb1_J301106"
        strSql += ",tb1.J301107 as tb1_J301107"
        strSql += ",tb1.J301108 as tb1_J301108"
        strSql += ",tb1.J301109 as tb1_J301109"
        strSql += ",tb1.J301110 as tb1_J301110"
        strSql += ",tb1.J301111 as tb1_J301111"
        strSql += ",tb1.J301112 as tb1_J301112"
        strSql += ",tb1.J301113 as tb1_J301113"
        strSql += ",tb1.J301114 as tb1_J301114"
        strSql += ",tb1.J301115 as tb1_J301115"
        strSql += ",tb1.J301201 as tb1_J301201"
        strSql += ",tb1.J301202 as tb1_J301202"
        strSql += ",tb1.J301203 as tb1_J301203"
        strSql += ",tb1.J301204 as tb1_J301204"
        strSql += ",tb1.J301205 as tb1_J301205"
        strSql += ",tb1.J301206 as tb1_J301206"
        strSql += ",tb1.J301207 as tb1_J301207"
        strSql += ",tb1.J301208 as tb1_J301208"
        strSql += ",tb1.J301209 as tb1_J301209"
        strSql += ",tb1.J301210 as tb1_J301210"
        strSql += ",tb1.J301211 as tb1_J301211"
        strSql += ",tb1.J301212 as tb1_J301212"
        strSql += ",tb1.J301213 as tb1_J301213"
        strSql += ",tb1.J301214 as tb1_J301214"
        strSql += ",tb1.J301215 as tb1_J301215"
        strSql += ",tb1.J301301 as tb1_J301301"
        strSql += ",tb1.J301302 as tb1_J301302"
        strSql += ",tb1.J301303 as tb1_J301303"
        strSql += ",tb1.J301304 as tb1_J301304"
        strSql += ",tb1.J301305 as tb1_J301305"
        strSql += ",tb1.J301306 as tb1_J301306"
        strSql += ",tb1.J301307 as tb1_J301307"
        strSql += ",tb1.J301308 as tb1_J301308"
        strSql += ",tb1.J301309 as tb1_J301309"
        strSql += ",tb1.J301310 as tb1_J301310"
        strSql += ",tb1.J301311 as tb1_J301311"
        strSql += ",tb1.J301312 as tb1_J301312"
        strSql += ",tb1.J301313 as tb1_J301313"
        strSql += ",tb1.J301314 as tb1_J301314"
        strSql += ",tb1.J301315 as tb1_J301315"
        strSql += ",tb1.J301401 as tb1_J301401"
        strSql += ",tb1.J301402 as tb1_J301402"
        strSql += ",tb1.J301403 as tb1_J301403"
        strSql += ",tb1.J301404 as tb1_J301404"
        strSql += ",tb1.J301405 as tb1_J301405"
        strSql += ",tb1.J301406 as tb1_J301406"
        strSql += ",tb1.J301407 as tb1_J301407"
        strSql += ",tb1.J301408 as tb1_J301408"
        strSql += ",tb1.J301409 as tb1_J301409"
        strSql += ",tb1.J301410 as tb1_J301410"
        strSql += ",tb1.J301411 as tb1_J301411"
        strSql += ",tb1.J301412 as tb1_J301412"
        strSql += ",tb1.J301413 as tb1_J301413"
        strSql += ",tb1.J301414 as tb1_J301414"
        strSql += ",tb1.J301415 as tb1_J301415"
        strSql += ",tb1.J301501 as tb1_J301501"
        strSql += ",tb1.J301502 as tb1_J301502"
        strSql += ",tb1.J301503 as tb1_J301503"
        strSql += ",tb1.J301504 as tb1_J301504"
        strSql += ",tb1.J301505 as tb1_J301505"
        strSql += ",tb1.J301506 as tb1_J301506"
        strSql += ",tb1.J301507 as tb1_J301507"
        strSql += ",tb1.J301508 as tb1_J301508"
        strSql += ",tb1.J301509 as tb1_J301509"
        strSql += ",tb1.J301510 as tb1_J301510"
        strSql += ",tb1.J301511 as tb1_J301511"
        strSql += ",tb1.J301512 as tb1_J301512"
        strSql += ",tb1.J301513 as tb1_J301513"
        strSql += ",tb1.J301514 as tb1_J301514"
        strSql += ",tb1.J301515 as tb1_J301515"
        strSql += ",tb1.J301701 as tb1_J301701"
        strSql += ",tb1.J301702 as tb1_J301702"
        strSql += ",tb1.J301703 as tb1_J301703"
        strSql += ",tb1.J301704 as tb1_J301704"
        strSql += ",tb1.J301705 as tb1_J301705"
        strSql += ",tb1.J301706 as tb1_J301706"
        strSql += ",tb1.J301707 as tb1_J301707"
        strSql += ",tb1.J301708 as tb1_J301708"
        strSql += ",tb1.J301709 as tb1_J301709"
        strSql += ",tb1.J301710 as tb1_J301710"
        strSql += ",tb1.J301711 as tb1_J301711"
        strSql += ",tb1.J301712 as tb1_J301712"
        strSql += ",tb1.J301713 as tb1_J301713"
        strSql += ",tb1.J301714 as tb1_J301714"
        strSql += ",tb1.J301715 as tb1_J301715"
        strSql += ",tb1.J301801 as tb1_J301801"
        strSql += ",tb1.J301802 as tb1_J301802"
        strSql += ",tb1.J301803 as tb1_J301803"
        strSql += ",tb1.J301804 as tb1_J301804"
        strSql += ",tb1.J301805 as tb1_J301805"
        strSql += ",tb1.J301806 as tb1_J301806"
        strSql += ",tb1.J301807 as tb1_J301807"
        strSql += ",tb1.J301808 as tb1_J301808"
        strSql += ",tb1.J301809 as tb1_J301809"
        strSql += ",tb1.J301810 as tb1_J301810"
        strSql += ",tb1.J301811 as tb1_J301811"
        strSql += ",tb1.J301812 as tb1_J301812"
        strSql += ",tb1.J301813 as tb1_J301813"
        strSql += ",tb1.J301814 as tb1_J301814"
        strSql += ",tb1.J301815 as tb1_J301815"
        strSql += ",tb1.J301901 as tb1_J301901"
        strSql += ",tb1.J301902 as tb1_J301902"
        strSql += ",tb1.J301903 as tb1_J301903"
        strSql += ",tb1.J301904 as tb1_J301904"
        strSql += ",tb1.J301905 as tb1_J301905"
        strSql += ",tb1.J301906 as tb1_J301906"
        strSql += ",tb1.J301907 as tb1_J301907"
        strSql += ",tb1.J301908 as tb1_J301908"
        strSql += ",tb1.J301909 as tb1_J301909"
        strSql += ",tb1.J301910 as tb1_J301910"
        strSql += ",tb1.J301911 as tb1_J301911"
        strSql += ",tb1.J301912 as tb1_J301912"
        strSql += ",tb1.J301913 as tb1_J301913"
        strSql += ",tb1.J301914 as tb1_J301914"
        strSql += ",tb1.J301915 as tb1_J301915"
        ' From the second table, DIV chooses the target slot and J0010 to J0019 (J0016 is not
        ' read) supply the values; J0010 is written as text, the rest as bare literals.
        strSql += ",tb2.DIV as tb2_DIV"
        strSql += ",tb2.J0010 as tb2_J0010"
        strSql += ",tb2.J0011 as tb2_J0011"
        strSql += ",tb2.J0012 as tb2_J0012"
        strSql += ",tb2.J0013 as tb2_J0013"
        strSql += ",tb2.J0014 as tb2_J0014"
        strSql += ",tb2.J0015 as tb2_J0015"
        strSql += ",tb2.J0017 as tb2_J0017"
        strSql += ",tb2.J0018 as tb2_J0018"
        strSql += ",tb2.J0019 as tb2_J0019"
        strSql += " from JISYFINP3 as tb1"
        ' The inner join keeps only target rows that already exist in JISYFINP3, so the UPDATE
        ' statements below never need to create rows; a source row with no matching key produces
        ' no reader row at all.
        strSql += " inner join JISY08KF741 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range 19 to 27 means each of the nine assignment groups below appends exactly
        ' one column for a whole-number DIV, so no group is left without an assignment. Single
        ' quotes in g区分 are doubled so the value stays one literal.
        strSql += " where tb2.DIV between 19 and 27 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' TCD is compared without quotes, so it is matched as a number, while NENDO is quoted.
        ' Rows come back ordered by DIV, for example 19, 20, 21, and their UPDATE statements run
        ' in that order.
        strSql += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader returned here is consumed forward only, one joined row per loop pass, and
            ' is disposed in the Finally block.
            dr = db.ExecuteSql2(strSql, -1)
            ' With no matching rows the loop is skipped entirely and the function still reaches
            ' the True result.
            If dr.HasRows Then
                ' Each pass advances to the next joined row; the loop ends on the first Read that
                ' reports no further row.
                Do Until dr.Read() = False
                    '更新処理---------------------------------------------
                    Dim UPDATE_Sql As String = "UPDATE JISYFINP3 SET "

                    '入力値
                    '基本情報
                    UPDATE_Sql += " NENDO =  " & "'" + Replace(dr("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Setting NENDO to its own value opens the SET list with an assignment that
                    ' changes nothing, so every slot assignment that follows can start with a
                    ' comma whatever DIV is. The J0010 value below is quoted text; a NULL there
                    ' becomes an empty quoted string, because it lies before nullPos and is never
                    ' rewritten.
                    If dr("tb2_DIV") = 19 Then '土地
                        UPDATE_Sql += ",J301001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Each DIV branch writes the same J0010 source into a different column, for
                    ' example DIV 20 into J301002 and DIV 24 into J301006.
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 27 is the top of the selected range, so J301009 is the highest text slot
                    ' any row can reach.
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Marks where the numeric assignments begin; only the text after this position
                    ' is searched for empty values. Example: if that tail is ",J301105 =  ,J301205
                    ' =  300", the appended comma gives ",J301105 =  ,J301205 =  300,", which
                    ' becomes ",J301105 =  NULL,J301205 =  300," and then loses its final comma.
                    ' The quoted J0010 text stays outside the search, so its content can never
                    ' match the pattern.
                    Dim nullPos As Integer = UPDATE_Sql.Length
                    '期首(開始)現在高
                    If dr("tb2_DIV") = 19 Then '土地
                        ' Numeric values are concatenated unquoted through ToString; a NULL source
                        ' leaves nothing after the "=  ", which the later rewrite turns into NULL.
                        UPDATE_Sql += ",J301101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301104 =  " & dr("tb2_J0011").ToString
                    End If
                    ' For DIV 23 the chain from here to the end of the row assignments writes
                    ' J301105, J301205, J301305, J301405, J301505, J301705, J301805 and J301905,
                    ' together with the text value in J301005.
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301109 =  " & dr("tb2_J0011").ToString
                    End If
                    '増加(経常)高
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0012 feeds the J3012 columns; DIV 25, for instance, writes J301207.
                        UPDATE_Sql += ",J301201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301209 =  " & dr("tb2_J0012").ToString
                    End If
                    '増加(重建築)
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0013 feeds the J3013 columns with the same suffix rule, so DIV 21
                        ' writes J301303.
                        UPDATE_Sql += ",J301301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301309 =  " & dr("tb2_J0013").ToString
                    End If
                    '減少(経常)高
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0014 feeds the J3014 columns; DIV 19 writes J301401.
                        UPDATE_Sql += ",J301401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301409 =  " & dr("tb2_J0014").ToString
                    End If
                    '減少(重建築)
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0015 feeds the J3015 columns; DIV 26 writes J301508.
                        UPDATE_Sql += ",J301501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301509 =  " & dr("tb2_J0015").ToString
                    End If
                    '期末現在
                    If dr("tb2_DIV") = 19 Then '土地
                        ' The J3016 columns are skipped: the join reads no J0016, and the J0017
                        ' source goes straight to the J3017 columns, so DIV 22 writes J301704.
                        UPDATE_Sql += ",J301701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301709 =  " & dr("tb2_J0017").ToString
                    End If
                    '期末現在減価償却累計額
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0018 feeds the J3018 columns; DIV 27 writes J301809.
                        UPDATE_Sql += ",J301801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301809 =  " & dr("tb2_J0018").ToString
                    End If
                    '期末評価額
                    If dr("tb2_DIV") = 19 Then '土地
                        ' J0019 feeds the J3019 columns and is the last group appended before the
                        ' NULL rewrite and the WHERE clause; DIV 20 writes J301902.
                        UPDATE_Sql += ",J301901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then '建物
                        UPDATE_Sql += ",J301902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then '天然果樹園
                        UPDATE_Sql += ",J301903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then '立竹木
                        UPDATE_Sql += ",J301904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then '機械及び装置
                        UPDATE_Sql += ",J301905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then '船舶
                        UPDATE_Sql += ",J301906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then '車輌及び運搬具
                        UPDATE_Sql += ",J301907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then '漁具
                        UPDATE_Sql += ",J301908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then '工具・器具及び備品
                        UPDATE_Sql += ",J301909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    UPDATE_Sql = UPDATE_Sql.Substring(0, nullPos) & (UPDATE_Sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '更新キー
                    UPDATE_Sql += " where NENDO = " & "'" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each joined row triggers its own UPDATE against JISYFINP3, filtered by that
                    ' row's NENDO, TCD and HCD. When two source rows share a key and a DIV, the
                    ' one whose UPDATE runs later decides the values. The return value of
                    ' ExecuteSql is not checked.
                    db.ExecuteSql(UPDATE_Sql, -1)       'データ更新
                    '-----------------------------------------------------
                Loop
            End If

            ' Reached only after the loop has finished without an exception, whether zero or many
            ' rows were updated.
            J070411FS7 = True
        Catch ex As Exception
            ' The message gets the method name as a prefix and the original exception is kept as
            ' the inner exception. UPDATE statements that already ran before the failing row are
            ' not undone within this method.
            Throw New Exception("J070411FS7 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; dr is still Nothing if ExecuteSql2 itself
            ' threw, which is why it is checked first.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

End Class
