' Copies rows of JISY08F41A with DIV 28 through 36 into the matching JISYFINP4 row for the year
' gﾈﾝﾄﾞ and the TCD value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, issuing one UPDATE per joined row. J07045FS8 reads the
' join through db.ExecuteSql2 and maps each DIV onto a two-digit slot (DIV minus 27). It then
' writes that row's J0010 through J0019 values into the slot's J4010nn through J4019nn columns
' with db.ExecuteSql. QuoteText2 turns values into single-quoted SQL literals for NENDO and for
' the text column. Both statements are built by string concatenation, so the quoting and NULL
' handling in these two methods decide what reaches the database.
Partial Public Class ClsPrtput


    ''' <summary>
    ''' Returns True once every joined row has been processed, including when there are none. A
    ''' failure raises an exception instead, so False is only the value held before the query
    ''' completes.
    ''' </summary>
    Public Function J07045FS8() As Boolean
        '********************************************************************************
        ' 処理概要：他の方法（Ａ表）を選択肢の内容の見出のセット
        ' 
        ' 戻り値　：成否（True=正常終了、False=異常終了）
        '********************************************************************************

        Dim dr As Odbc.OdbcDataReader = Nothing

        ' The function-name variable starts False and is set True only after the loop finishes, so
        ' the result covers the whole batch of UPDATEs.
        J07045FS8 = False

        ' Each tb1 column is aliased with a tb1_ prefix and each tb2 column with tb2_. This lets
        ' the reader below tell apart the key columns that both tables share, such as NENDO, TCD
        ' and HCD.
        Dim sSQL As String = "select "
        sSQL += " tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.J401001 as tb1_J401001"
        sSQL += ",tb1.J401002 as tb1_J401002"
        sSQL += ",tb1.J401003 as tb1_J401003"
        sSQL += ",tb1.J401004 as tb1_J401004"
        sSQL += ",tb1.J401005 as tb1_J401005"
        sSQL += ",tb1.J401006 as tb1_J401006"
        sSQL += ",tb1.J401007 as tb1_J401007"
        sSQL += ",tb1.J401008 as tb1_J401008"
        sSQL += ",tb1.J401009 as tb1_J401009"
        sSQL += ",tb1.J401010 as tb1_J401010"
        sSQL += ",tb1.J401011 as tb1_J401011"
        sSQL += ",tb1.J401012 as tb1_J401012"
        sSQL += ",tb1.J401013 as tb1_J401013"
        sSQL += ",tb1.J401014 as tb1_J401014"
        sSQL += ",tb1.J401015 as tb1_J401015"
        sSQL += ",tb1.J401101 as tb1_J401101"
        sSQL += ",tb1.J401102 as tb1_J401102"
        sSQL += ",tb1.J401103 as tb1_J401103"
        sSQL += ",tb1.J401104 as tb1_J401104"
        sSQL += ",tb1.J401105 as tb1_J401105"
        sSQL += ",tb1.J401106 as tb1_J401106"
        sSQL += ",tb1.J401107 as tb1_J401107"
        sSQL += ",tb1.J401108 as tb1_J401108"
        sSQL += ",tb1.J401109 as tb1_J401109"
        sSQL += ",tb1.J401110 as tb1_J401110"
        sSQL += ",tb1.J401111 as tb1_J401111"
        sSQL += ",tb1.J401112 as tb1_J401112"
        sSQL += ",tb1.J401113 as tb1_J401113"
        sSQL += ",tb1.J401114 as tb1_J401114"
        sSQL += ",tb1.J401115 as tb1_J401115"
        sSQL += ",tb1.J401201 as tb1_J401201"
        sSQL += ",tb1.J401202 as tb1_J401202"
        sSQL += ",tb1.J401203 as tb1_J401203"
        sSQL += ",tb1.J401204 as tb1_J401204"
        sSQL += ",tb1.J401205 as tb1_J401205"
        sSQL += ",tb1.J401206 as tb1_J401206"
        sSQL += ",tb1.J401207 as tb1_J401207"
        sSQL += ",tb1.J401208 as tb1_J401208"
        sSQL += ",tb1.J401209 as tb1_J401209"
        sSQL += ",tb1.J401210 as tb1_J401210"
        sSQL += ",tb1.J401211 as tb1_J401211"
        sSQL += ",tb1.J401212 as tb1_J401212"
        sSQL += ",tb1.J401213 as tb1_J401213"
        sSQL += ",tb1.J401214 as tb1_J401214"
        sSQL += ",tb1.J401215 as tb1_J401215"
        sSQL += ",tb1.J401301 as tb1_J401301"
        sSQL += ",tb1.J401302 as tb1_J401302"
        sSQL += ",tb1.J401303 as tb1_J401303"
        sSQL += ",tb1.J401304 as tb1_J401304"
        sSQL += ",tb1.J401305 as tb1_J401305"
        sSQL += ",tb1.J401306 as tb1_J401306"
        sSQL += ",tb1.J401307 as tb1_J401307"
        sSQL += ",tb1.J401308 as tb1_J401308"
        sSQL += ",tb1.J401309 as tb1_J401309"
        sSQL += ",tb1.J401310 as tb1_J401310"
        sSQL += ",tb1.J401311 as tb1_J401311"
        sSQL += ",tb1.J401312 as tb1_J401312"
        sSQL += ",tb1.J401313 as tb1_J401313"
        sSQL += ",tb1.J401314 as tb1_J401314"
        sSQL += ",tb1.J401315 as tb1_J401315"
        sSQL += ",tb1.J401401 as tb1_J401401"
        sSQL += ",tb1.J401402 as tb1_J401402"
        sSQL += ",tb1.J401403 as tb1_J401403"
        sSQL += ",tb1.J401404 as tb1_J401404"
        sSQL += ",tb1.J401405 as tb1_J401405"
        sSQL += ",tb1.J401406 as tb1_J401406"
        sSQL += ",tb1.J401407 as tb1_J401407"
        sSQL += ",tb1.J401408 as tb1_J401408"
        sSQL += ",tb1.J401409 as tb1_J401409"
        sSQL += ",tb1.J401410 as tb1_J401410"
        sSQL += ",tb1.J401411 as tb1_J401411"
        sSQL += ",tb1.J401412 as tb1_J401412"
        sSQL += ",tb1.J401413 as tb1_J401413"
        sSQL += ",tb1.J401414 as tb1_J401414"
        sSQL += ",tb1.J401415 as tb1_J401415"
        sSQL += ",tb1.J401501 as tb1_J401501"
        sSQL += ",tb1.J401502 as tb1_J401502"
        sSQL += ",tb1.J401503 as tb1_J401503"
        sSQL += ",tb1.J401504 as tb1_J401504"
        sSQL += ",tb1.J401505 as tb1_J401505"
        sSQL += ",tb1.J401506 as tb1_J401506"
        sSQL += ",tb1.J401507 as tb1_J401507"
        sSQL += ",tb1.J401508 as tb1_J401508"
        sSQL += ",tb1.J401509 as tb1_J401509"
        sSQL += ",tb1.J401510 as tb1_J401510"
        sSQL += ",tb1.J401511 as tb1_J401511"
        sSQL += ",tb1.J401512 as tb1_J401512"
        sSQL += ",tb1.J401513 as tb1_J401513"
        sSQL += ",tb1.J401514 as tb1_J401514"
        sSQL += ",tb1.J401515 as tb1_J401515"
        sSQL += ",tb1.J401701 as tb1_J401701"
        sSQL += ",tb1.J401702 as tb1_J401702"
        sSQL += ",tb1.J401703 as tb1_J401703"
        sSQL += ",tb1.J401704 as tb1_J401704"
        sSQL += ",tb1.J401705 as tb1_J401705"
        sSQL += ",tb1.J401706 as tb1_J401706"
        sSQL += ",tb1.J401707 as tb1_J401707"
        sSQL += ",tb1.J401708 as tb1_J401708"
        sSQL += ",tb1.J401709 as tb1_J401709"
        sSQL += ",tb1.J401710 as tb1_J401710"
        sSQL += ",tb1.J401711 as tb1_J401711"
        sSQL += ",tb1.J401712 as tb1_J401712"
        sSQL += ",tb1.J401713 as tb1_J401713"
        sSQL += ",tb1.J401714 as tb1_J401714"
        sSQL += ",tb1.J401715 as tb1_J401715"
        sSQL += ",tb1.J401801 as tb1_J401801"
        sSQL += ",tb1.J401802 as tb1_J401802"
        sSQL += ",tb1.J401803 as tb1_J401803"
        sSQL += ",tb1.J401804 as tb1_J401804"
        sSQL += ",tb1.J401805 as tb1_J401805"
        sSQL += ",tb1.J401806 as tb1_J401806"
        sSQL += ",tb1.J401807 as tb1_J401807"
        sSQL += ",tb1.J401808 as tb1_J401808"
        sSQL += ",tb1.J401809 as tb1_J401809"
        sSQL += ",tb1.J401810 as tb1_J401810"
        sSQL += ",tb1.J401811 as tb1_J401811"
        sSQL += ",tb1.J401812 as tb1_J401812"
        sSQL += ",tb1.J401813 as tb1_J401813"
        sSQL += ",tb1.J401814 as tb1_J401814"
        sSQL += ",tb1.J401815 as tb1_J401815"
        sSQL += ",tb1.J401901 as tb1_J401901"
        sSQL += ",tb1.J401902 as tb1_J401902"
        sSQL += ",tb1.J401903 as tb1_J401903"
        sSQL += ",tb1.J401904 as tb1_J401904"
        sSQL += ",tb1.J401905 as tb1_J401905"
        sSQL += ",tb1.J401906 as tb1_J401906"
        sSQL += ",tb1.J401907 as tb1_J401907"
        sSQL += ",tb1.J401908 as tb1_J401908"
        sSQL += ",tb1.J401909 as tb1_J401909"
        sSQL += ",tb1.J401910 as tb1_J401910"
        sSQL += ",tb1.J401911 as tb1_J401911"
        sSQL += ",tb1.J401912 as tb1_J401912"
        sSQL += ",tb1.J401913 as tb1_J401913"
        sSQL += ",tb1.J401914 as tb1_J401914"
        sSQL += ",tb1.J401915 as tb1_J401915"
        ' DIV chooses which slot gets written. J0010 is the text value, and J0011 through J0019
        ' (there is no J0016) are the values written without quotes.
        sSQL += ",tb2.DIV as tb2_DIV"
        sSQL += ",tb2.J0010 as tb2_J0010"
        sSQL += ",tb2.J0011 as tb2_J0011"
        sSQL += ",tb2.J0012 as tb2_J0012"
        sSQL += ",tb2.J0013 as tb2_J0013"
        sSQL += ",tb2.J0014 as tb2_J0014"
        sSQL += ",tb2.J0015 as tb2_J0015"
        sSQL += ",tb2.J0017 as tb2_J0017"
        sSQL += ",tb2.J0018 as tb2_J0018"
        sSQL += ",tb2.J0019 as tb2_J0019"
        sSQL += " from JISYFINP4 as tb1"
        ' The join pairs each JISYFINP4 row with the JISY08F41A rows that have the same NENDO, TCD
        ' and HCD. One target row can therefore match several DIV values and receive several
        ' UPDATEs, each one touching a different slot.
        sSQL += " inner join JISY08F41A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 28 through 36 has a mapping below: DIV 28 maps to slot 01 and DIV 36 maps to
        ' slot 09.
        sSQL += " where tb2.DIV between 28 and 36"
        ' The year goes in as a quoted literal through QuoteText2, while the TCD value is appended
        ' with ToString and no quotes, so its text must be valid as a bare SQL value. Ordering by
        ' DIV fixes the sequence in which the UPDATEs are issued.
        sSQL += " and tb1.NENDO = " & QuoteText2(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The returned reader is kept in dr so that the Finally block can dispose it whether
            ' or not the loop completes.
            dr = db.ExecuteSql2(sSQL, -1)
            Dim wSQL As String = ""
            ' When no rows match, nothing is updated and the method still returns True.
            If dr.HasRows Then
                Do Until dr.Read = False
                    ' The statement is rebuilt from scratch on each pass, so no assignment carries
                    ' over from the previous DIV.
                    wSQL = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own current value so the statement always has a first
                    ' assignment and every later assignment can start with a comma. For example,
                    ' DIV 30 produces SET NENDO = '<year>',J401003 = '<text>',J401103 = ... and so
                    ' on.
                    wSQL += " NENDO =  " & QuoteText2(dr("tb1_NENDO"))
                    ' Exactly one of these nine checks matches, because the query limits DIV to 28
                    ' through 36, and the slot suffix is DIV minus 27 (DIV 31 writes J401004).
                    ' J0010 passes through QuoteText2, so a NULL there is stored as an empty
                    ' quoted string, not as NULL.
                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401001 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401002 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401003 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401004 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401005 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401006 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401007 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401008 =  " & QuoteText2(dr("tb2_J0010"))

                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401009 =  " & QuoteText2(dr("tb2_J0010"))
                    End If
                    ' nullPos marks where the unquoted assignments begin. The NULL rewrite further
                    ' down looks only past this point, so the NENDO assignment and the quoted text
                    ' assignment before it are never altered.
                    Dim nullPos As Integer = wSQL.Length
                    ' The same DIV-to-slot mapping is repeated for each group: J0011 goes to
                    ' J4011nn, J0012 to J4012nn, and so on through J0019. Values are appended
                    ' through ToString with no quotes, so they enter the SQL exactly as that
                    ' conversion renders them.
                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401109 =  " & dr("tb2_J0011").ToString
                    End If

                    ' Each group adds exactly one assignment per row, because only the block
                    ' matching the current DIV appends anything.
                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401209 =  " & dr("tb2_J0012").ToString
                    End If

                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401309 =  " & dr("tb2_J0013").ToString
                    End If

                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401409 =  " & dr("tb2_J0014").ToString
                    End If

                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401509 =  " & dr("tb2_J0015").ToString
                    End If

                    ' The 17 group follows directly after 15; this method has no J0016 source
                    ' column and no J4016nn target column.
                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401709 =  " & dr("tb2_J0017").ToString
                    End If

                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401809 =  " & dr("tb2_J0018").ToString
                    End If

                    ' This is the last group. After it, each statement holds eight unquoted
                    ' assignments, for groups 11 to 15 and 17 to 19, all for the same slot.
                    If dr("tb2_DIV") = 28 Then
                        wSQL += ",J401901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wSQL += ",J401902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wSQL += ",J401903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        wSQL += ",J401904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        wSQL += ",J401905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        wSQL += ",J401906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        wSQL += ",J401907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        wSQL += ",J401908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        wSQL += ",J401909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    wSQL = wSQL.Substring(0, nullPos) & (wSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the single JISYFINP4 row of this joined record by
                    ' its three key columns, taken from tb1. TCD and HCD are appended unquoted,
                    ' the same way as in the SELECT filter.
                    wSQL += " where NENDO = " & QuoteText2(dr("tb1_NENDO")) _
                        & " and TCD = " & dr("tb1_TCD") _
                        & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each UPDATE runs as soon as it is built, while the reader is still open, so
                    ' rows are written one at a time in DIV order. This method wraps them in no
                    ' batch or transaction.
                    db.ExecuteSql(wSQL, -1)

                Loop
            End If
            ' This line is reached only after every row's UPDATE has returned without an
            ' exception.
            J07045FS8 = True

        Catch ex As Exception
            ' Any failure from the query, the reader or an UPDATE is rethrown with the method name
            ' prefixed and the original exception kept as the inner one. This method does nothing
            ' to undo UPDATEs already issued.
            Throw New Exception("J07045FS8 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if ExecuteSql2 threw, which is why it is checked before Dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' The value here is True, because every failure path leaves through the Throw above.
        Return J07045FS8

    End Function

    ''' <summary>
    ''' Produces a single-quoted SQL literal by doubling each embedded single quote, so it's becomes
    ''' 'it''s'.
    ''' </summary>
    Private Shared Function QuoteText2(ByVal value As Object) As String
        ' Convert.ToString turns both Nothing and DBNull into an empty string, so a missing value
        ' becomes '' rather than NULL.
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

End Class
