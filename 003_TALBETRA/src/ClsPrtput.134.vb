' Copies staff-cost figures for one year and one TCD from the JISY09F21 rows whose DIV is 46 to 54
' into column groups of the matching JISYFINP4 row. One SELECT joins the two tables on NENDO, TCD
' and HCD, filtered by the globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each joined row is read in DIV order
' and turned into its own UPDATE statement. DIV picks the column suffix: 46 writes the …01 columns
' and 54 writes the …09 columns. Blank numeric values are rewritten to NULL before the statement
' runs through db.ExecuteSql.
Imports System.Data.SqlClient
Imports TALBETRA.ClsComFnc
Imports TALBETRA.clsDataSetTableAdapters

Partial Public Class ClsPrtput

    '' <Summary>
    '' J08021FS8() 決算書データテーブルから人件費データ詳細テーブル作成
    '' </Summary>
    Public Function J08021FS8() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes one.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        ' Stays False until the loop has run to the end. The Catch always rethrows, so a normal
        ' return always carries True.
        Dim rtn As Boolean = False
        Dim strSQL As String
        ' Holds one UPDATE statement at a time. It is rebuilt from scratch for each fetched row,
        ' so nothing carries over between rows.
        Dim wrk As String
        ' Every column is aliased with a tb1_ or tb2_ prefix. The reader's name lookups such as
        ' rs("tb1_NENDO") then stay unambiguous where both tables share a column name such as
        ' NENDO.
        strSQL = "select "
        '決算書データ(JISYFINP4)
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
        ' The J4011xx to J4019xx groups below follow the same pattern: the fourth digit names the
        ' figure and the last two digits name the DIV slot.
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
        '科目データ
        strSQL += ",tb2.DIV as tb2_DIV"
        ' The source figures J0010 to J0015 and J0017 to J0019 map by their last digit to the
        ' target group J401{digit}xx. For example, J0013 goes to J4013xx. No J0016 is selected, so
        ' no J4016xx column is ever written.
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table that gets updated and tb2 supplies the values.
        strSQL += " from JISYFINP4 as tb1"
        ' Because this is an inner join, a JISYFINP4 row with no JISY09F21 row on all three keys
        ' yields no result row and is left unchanged. One JISYFINP4 row matched by several DIV
        ' rows yields several result rows, and each of them becomes a separate UPDATE of that same
        ' row.
        strSQL += " inner join JISY09F21 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range is inclusive. Each integer DIV from 46 to 54 is handled by exactly one of the
        ' nine branches below.
        strSQL += " where tb2.DIV between 46 and 54"
        ' The year goes in as a quoted text literal and the TCD as an unquoted number. The
        ' ordering by DIV makes the UPDATE statements run from slot 01 to slot 09.
        strSQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' Any failure from the query, the reads or an UPDATE lands in the Catch below.
        Try
            ' データ取得
            rs = db.ExecuteSql2(strSQL, -1)
            ' 該当データあり
            If rs.HasRows = True Then
                ' Each Read advances to the next joined row. The HasRows check above means an
                ' empty result skips the loop entirely and still reports True.
                Do Until rs.Read = False
                    '決算書データテーブル更新
                    wrk = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value. This gives the SET clause a first assignment,
                    ' so every later assignment can begin with a comma and the statement stays
                    ' valid even if no branch matches. Its closing quote is also the fallback
                    ' position for the NULL rewrite below.
                    wrk += " NENDO =  " & "'" & rs("tb1_NENDO").ToString().Replace("'", "''") & "'"

                    ' Slot rule: the column suffix is DIV minus 45, written with two digits, so 46
                    ' gives 01.
                    If rs("tb2_DIV") = 46 Then '科目=46
                        ' J0010 is the only text value. It is quoted, and embedded single quotes
                        ' are doubled. The other fields go in unquoted, so each one must hold a
                        ' number; a null one is given NULL before the WHERE clause is added.
                        wrk += ",J401001 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401101=職員数
                        wrk += ",J401101 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401201=現員
                        wrk += ",J401201 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401301=計画
                        wrk += ",J401301 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401401=特記
                        wrk += ",J401401 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401501=差引
                        wrk += ",J401501 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401701=退職者数
                        wrk += ",J401701 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401801=増員数
                        wrk += ",J401801 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401901=減員数
                        wrk += ",J401901 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 47 gives suffix 02, so the same nine source fields go to J401002 through
                    ' J401902.
                    If rs("tb2_DIV") = 47 Then '科目=47
                        wrk += ",J401002 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401102=職員数
                        wrk += ",J401102 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401202=現員
                        wrk += ",J401202 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401302=計画
                        wrk += ",J401302 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401402=特記
                        wrk += ",J401402 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401502=差引
                        wrk += ",J401502 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401702=退職者数
                        wrk += ",J401702 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401802=増員数
                        wrk += ",J401802 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401902=減員数
                        wrk += ",J401902 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 48 gives suffix 03.
                    If rs("tb2_DIV") = 48 Then '科目=48
                        wrk += ",J401003 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401103=職員数
                        wrk += ",J401103 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401203=現員
                        wrk += ",J401203 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401303=計画
                        wrk += ",J401303 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401403=特記
                        wrk += ",J401403 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401503=差引
                        wrk += ",J401503 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401703=退職者数
                        wrk += ",J401703 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401803=増員数
                        wrk += ",J401803 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401903=減員数
                        wrk += ",J401903 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 49 gives suffix 04. For example, J0015 of this row lands in J401504 and
                    ' J0019 lands in J401904.
                    If rs("tb2_DIV") = 49 Then '科目=49
                        wrk += ",J401004 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401104=職員数
                        wrk += ",J401104 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401204=現員
                        wrk += ",J401204 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401304=計画
                        wrk += ",J401304 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401404=特記
                        wrk += ",J401404 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401504=差引
                        wrk += ",J401504 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401704=退職者数
                        wrk += ",J401704 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401804=増員数
                        wrk += ",J401804 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401904=減員数
                        wrk += ",J401904 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 50 gives suffix 05.
                    If rs("tb2_DIV") = 50 Then '科目=50
                        wrk += ",J401005 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401105=職員数
                        wrk += ",J401105 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401205=現員
                        wrk += ",J401205 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401305=計画
                        wrk += ",J401305 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401405=特記
                        wrk += ",J401405 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401505=差引
                        wrk += ",J401505 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401705=退職者数
                        wrk += ",J401705 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401805=増員数
                        wrk += ",J401805 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401905=減員数
                        wrk += ",J401905 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 51 gives suffix 06.
                    If rs("tb2_DIV") = 51 Then '科目=51
                        wrk += ",J401006 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401106=職員数
                        wrk += ",J401106 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401206=現員
                        wrk += ",J401206 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401306=計画
                        wrk += ",J401306 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401406=特記
                        wrk += ",J401406 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401506=差引
                        wrk += ",J401506 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401706=退職者数
                        wrk += ",J401706 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401806=増員数
                        wrk += ",J401806 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401906=減員数
                        wrk += ",J401906 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 52 gives suffix 07.
                    If rs("tb2_DIV") = 52 Then '科目=52
                        wrk += ",J401007 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401107=職員数
                        wrk += ",J401107 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401207=現員
                        wrk += ",J401207 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401307=計画
                        wrk += ",J401307 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401407=特記
                        wrk += ",J401407 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401507=差引
                        wrk += ",J401507 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401707=退職者数
                        wrk += ",J401707 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401807=増員数
                        wrk += ",J401807 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401907=減員数
                        wrk += ",J401907 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 53 gives suffix 08.
                    If rs("tb2_DIV") = 53 Then '科目=53
                        wrk += ",J401008 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401108=職員数
                        wrk += ",J401108 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401208=現員
                        wrk += ",J401208 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401308=計画
                        wrk += ",J401308 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401408=特記
                        wrk += ",J401408 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401508=差引
                        wrk += ",J401508 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401708=退職者数
                        wrk += ",J401708 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401808=増員数
                        wrk += ",J401808 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401908=減員数
                        wrk += ",J401908 =  " & rs("tb2_J0019").ToString()
                    End If
                    ' 54 gives suffix 09, the last slot the WHERE clause allows.
                    If rs("tb2_DIV") = 54 Then '科目=54
                        wrk += ",J401009 =  " & "'" & rs("tb2_J0010").ToString().Replace("'", "''") & "'"
                        '（１）人件費の状況 J401109=職員数
                        wrk += ",J401109 =  " & rs("tb2_J0011").ToString()
                        '（２）人件費の状況 J401209=現員
                        wrk += ",J401209 =  " & rs("tb2_J0012").ToString()
                        '（３）人件費の状況 J401309=計画
                        wrk += ",J401309 =  " & rs("tb2_J0013").ToString()
                        '（４）人件費の状況 J401409=特記
                        wrk += ",J401409 =  " & rs("tb2_J0014").ToString()
                        '（５）人件費の状況 J401509=差引
                        wrk += ",J401509 =  " & rs("tb2_J0015").ToString()
                        '（５）人件費の状況 J401709=退職者数
                        wrk += ",J401709 =  " & rs("tb2_J0017").ToString()
                        '（５）人件費の状況 J401809=増員数
                        wrk += ",J401809 =  " & rs("tb2_J0018").ToString()
                        '（５）人件費の状況 J401909=減員数
                        wrk += ",J401909 =  " & rs("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    ' The figures follow the quoted J0010 text of the branch, so they start after its closing quote.
                    Dim nullPos As Integer = wrk.LastIndexOf("'") + 1
                    ' Only the text after the last quote is scanned, so a J0010 text that happens
                    ' to contain "=  ," is never altered. A comma is appended so the final
                    ' assignment also ends in "=  ," and can be matched; TrimEnd then strips that
                    ' extra comma. Example: the tail ",J401104 =  5,J401204 =  " becomes ",J401104
                    ' =  5,J401204 =  NULL". The match depends on the exact two spaces after "="
                    ' used by the builder lines, so both must change together. A null J0010 is not
                    ' affected here: it stays an empty quoted string, not NULL.
                    wrk = wrk.Substring(0, nullPos) & (wrk.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key is taken from the same joined row, so the update targets the
                    ' JISYFINP4 row or rows that produced it. NENDO is quoted with its single
                    ' quotes doubled, while TCD and HCD go in unquoted as they print.
                    wrk += " where NENDO = '" & rs("tb1_NENDO").ToString().Replace("'", "''") & "'" & " and TCD = " & rs("tb1_TCD") & " and HCD = " & rs("tb1_HCD") & ";"

                    ' This runs one statement per joined row while the reader is still open. If it
                    ' fails partway through, this method does nothing to undo the updates already
                    ' run for earlier rows.
                    db.ExecuteSql(wrk, -1)
                Loop
            End If
            ' This is reached after every row has been updated, or immediately when the query
            ' returned nothing.
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Because this always throws, callers see failure as an exception
            ' rather than a False result.
            Throw New Exception("J08021FS8 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. It releases the reader only if ExecuteSql2
            ' got as far as returning one.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
Terminate:
        ' Assigning to the function name sets the return value that Exit Function hands back. On
        ' this path it is always True.
        J08021FS8 = rtn
        Exit Function
    End Function

End Class
