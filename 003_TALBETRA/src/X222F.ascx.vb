' Builds fixed-width records for a data file from the JISY08F31D table. An outer query picks DIV
' 19 rows for a range of years and a prefecture, optionally narrowed to one insurer. For each of
' those rows, a second query fetches the rows with DIV 20 to 25 that share its year, prefecture
' and insurer. The DIV 19 row and the six related rows each become a name field and eight signed
' numeric fields, and together they fill one new column of the JISYFDW array. OUTCNT and JISYFDW
' are kept outside this method, so each call appends after the records already present.
Imports TALBETRA.Const_Renamed
Partial Public Class FPDCLASSjH30

    ' 【平成２０年度出力】
    ' データファイル（ＦＤ）作成Ｌ
    Public Overloads Function DJOY07034F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '   返り値
        DJOY07034F05 = False

        ' データリーダー
        Dim ReadData As System.Data.Odbc.OdbcDataReader = Nothing
        ' Declared outside the loop so that the inner reader opened for the last outer row can
        ' still be disposed in the Finally block.
        Dim ReadData2 As System.Data.Odbc.OdbcDataReader = Nothing


        ' Outer query text, built before the Try, so an exception raised while building it (for
        ' example by ToSqlInteger) is not wrapped by the Catch below.
        Dim sqlstr As String = ""
        ' Inner query text, rebuilt from scratch for every outer row.
        Dim strExecSql As String = ""

        '【６】
        '　[ＳＱＬ]テーブル⇒[JISY08F31D] 
        sqlstr = "Select "

        ' The nine value columns are J0001 and J0011 to J0019 without J0016. The same nine, in the
        ' same order, are read from each related row later.
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO" '1. 
        sqlstr = sqlstr & ", tb1.TCD As tb1_TCD" '2. 
        ' TCD and HCD of each outer row are used twice: to filter the inner query and to fill the
        ' header fields of the record.
        sqlstr = sqlstr & ", tb1.HCD As tb1_HCD" '3. 
        sqlstr = sqlstr & ", tb1.J0001 As tb1_J0001" '4. 
        sqlstr = sqlstr & ", tb1.J0011 As tb1_J0011" '5. 
        sqlstr = sqlstr & ", tb1.J0012 As tb1_J0012" '6. 
        sqlstr = sqlstr & ", tb1.J0013 As tb1_J0013" '7. 
        sqlstr = sqlstr & ", tb1.J0014 As tb1_J0014" '8. 
        sqlstr = sqlstr & ", tb1.J0015 As tb1_J0015" '9. 
        sqlstr = sqlstr & ", tb1.J0017 As tb1_J0017" '10. 
        sqlstr = sqlstr & ", tb1.J0018 As tb1_J0018" '11. 
        sqlstr = sqlstr & ", tb1.J0019 As tb1_J0019" '12. 
        sqlstr = sqlstr & ", tb1.NENDO  As tb1_NENDO " '1. 
        sqlstr = sqlstr & ", tb1.TCD  As tb1_TCD " '2. 
        sqlstr = sqlstr & ", tb1.HCD  As tb1_HCD " '3. 
        ' Aliasing the table as tb1 lets the correlated subqueries below refer to the outer row's
        ' TCD and HCD.
        sqlstr = sqlstr & " from JISY08F31D As tb1 "

        ' An empty insurer number selects every insurer of the prefecture that passes the other
        ' filters. Any other value limits the query to that one HCD, and both branches share the
        ' same remaining conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sqlstr = sqlstr & " where "
            ' The year bounds are inserted as quoted text with single quotes doubled, and BETWEEN
            ' includes both bounds. The prefecture number goes in as a bare integer through
            ' ToSqlInteger, which throws on text that is not an integer.
            sqlstr = sqlstr & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and   tb1.DIV=19"
            ' Keeps only rows whose insurer exists in 保険者マスタ for the same prefecture and whose
            ' 報告マスタ entry has J_FPD equal to 1. When no 報告マスタ row matches, the scalar subquery
            ' yields NULL, the comparison is not true, and the row drops out.
            sqlstr = sqlstr & " and   EXISTS(SELECT HCD FROM 保険者マスタ"
            sqlstr = sqlstr & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ"
            ' Insurer codes 901 to 914 are excluded by listing each one as a quoted literal.
            sqlstr = sqlstr & " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902'"
            sqlstr = sqlstr & " and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'"
            sqlstr = sqlstr & " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'"
            sqlstr = sqlstr & " and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sqlstr = sqlstr & " where "
            ' Same filter as the other branch, with the insurer number added as a bare integer: an
            ' input of "007" becomes tb1.HCD=7.
            sqlstr = sqlstr & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.DIV=19"
            sqlstr = sqlstr & " and   EXISTS(SELECT HCD FROM 保険者マスタ"
            sqlstr = sqlstr & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ"
            sqlstr = sqlstr & " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902'"
            sqlstr = sqlstr & " and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'"
            sqlstr = sqlstr & " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'"
            sqlstr = sqlstr & " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' From here on, any exception is rethrown with the method name as a prefix, and both
        ' readers are disposed in Finally.
        Try
            ' The outer reader stays open for the whole loop while a separate reader is opened for
            ' each row.
            ReadData = dbj.ExecuteSql2(sqlstr)     ' ExecuteSQLの実行
            '----------------------------------------------------------------

            If ReadData.HasRows Then

                ' Each DIV 19 row yields exactly one output record, even when the inner query
                ' returns nothing.
                While ReadData.Read

                    ' CDate follows the current culture. The value is later formatted as
                    ' yyyy/MM/dd for the inner query, where the "/" in the pattern is the current
                    ' culture's date separator.
                    Dim w_Nendo As DateTime = CDate(ReadData("tb1_NENDO"))

                    '【７】
                    '　[ＳＱＬ]テーブル⇒[JISY08F31D] 
                    strExecSql = ""
                    ' Six aliases of JISY08F31D, one for each related DIV, each contributing the
                    ' same nine columns under a t1_ to t6_ prefix.
                    strExecSql = strExecSql & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strExecSql = strExecSql & " FROM JISY08F31D As t1,JISY08F31D As t2,JISY08F31D As t3,JISY08F31D As t4,JISY08F31D As t5,JISY08F31D As t6"
                    ' All six aliases are tied to t1's NENDO, TCD and HCD, and t1 is tied to the
                    ' current outer row. A joined row therefore exists only when all six DIV rows
                    ' are present; if any one is missing, no row comes back and every amount below
                    ' stays "0".
                    strExecSql = strExecSql & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & w_Nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & ToSqlInteger(ReadData("tb1_TCD")) & " AND t1.HCD=" & ToSqlInteger(ReadData("tb1_HCD"))
                    ' The database evaluates 01+19 to 06+19, giving DIV 20 to 25 for t1 to t6 in
                    ' that order.
                    strExecSql = strExecSql & " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"
                    ' The reader from the previous outer row is disposed before the variable is
                    ' reused, so at most one inner reader is open at any time.
                    If ReadData2 IsNot Nothing Then
                        ReadData2.Dispose()
                    End If
                    ReadData2 = dbj.ExecuteSql2(strExecSql)     ' ExecuteSQLの実行

                    ' Upper bound 54 gives 55 slots, of which 0 to 53 are used as six blocks of
                    ' nine. Block b (0 to 5) holds alias t(b+1): offset 0 is J0001, and offsets 1
                    ' to 8 are J0011, J0012, J0013, J0014, J0015, J0017, J0018 and J0019.
                    Dim TENTABLE(54) As String
                    ' Slots whose index is a multiple of 9 stay Nothing and all others start as
                    ' "0". For k0=18, 18 Mod 9 = 0, so slot 18 stays Nothing; k0=19 gives 1, so
                    ' slot 19 is set to "0". The Nothing slots are 0, 9, 18, 27, 36 and 45, the
                    ' J0001 name slots.
                    For k0 As Integer = 0 To 53
                        If k0 Mod 9 <> 0 Then TENTABLE(k0) = "0"
                    Next

                    ' Without a row, or for a column that is DB null, an amount slot keeps "0".
                    If ReadData2.Read() Then
                        ' Only the first joined row is read. Each non-null column is turned into a
                        ' String by the implicit conversion of the assignment.
                        If Not IsDBNull(ReadData2("t1_J0001")) Then
                            TENTABLE(0) = ReadData2("t1_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0011")) Then
                            TENTABLE(1) = ReadData2("t1_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0012")) Then
                            TENTABLE(2) = ReadData2("t1_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0013")) Then
                            TENTABLE(3) = ReadData2("t1_J0013")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0014")) Then
                            TENTABLE(4) = ReadData2("t1_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0015")) Then
                            TENTABLE(5) = ReadData2("t1_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0017")) Then
                            TENTABLE(6) = ReadData2("t1_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0018")) Then
                            TENTABLE(7) = ReadData2("t1_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t1_J0019")) Then
                            TENTABLE(8) = ReadData2("t1_J0019")
                        End If
                        ' Block 1 (t2) starts at slot 9, so t2_J0001 fills one of the slots left
                        ' as Nothing above.
                        If Not IsDBNull(ReadData2("t2_J0001")) Then
                            TENTABLE(9) = ReadData2("t2_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0011")) Then
                            TENTABLE(10) = ReadData2("t2_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0012")) Then
                            TENTABLE(11) = ReadData2("t2_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0013")) Then
                            TENTABLE(12) = ReadData2("t2_J0013")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0014")) Then
                            TENTABLE(13) = ReadData2("t2_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0015")) Then
                            TENTABLE(14) = ReadData2("t2_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0017")) Then
                            TENTABLE(15) = ReadData2("t2_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0018")) Then
                            TENTABLE(16) = ReadData2("t2_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t2_J0019")) Then
                            TENTABLE(17) = ReadData2("t2_J0019")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0001")) Then
                            TENTABLE(18) = ReadData2("t3_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0011")) Then
                            TENTABLE(19) = ReadData2("t3_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0012")) Then
                            TENTABLE(20) = ReadData2("t3_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0013")) Then
                            TENTABLE(21) = ReadData2("t3_J0013")
                        End If
                        ' Block 2 (t3) starts at slot 18, so t3_J0014 lands in slot 18+4=22.
                        If Not IsDBNull(ReadData2("t3_J0014")) Then
                            TENTABLE(22) = ReadData2("t3_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0015")) Then
                            TENTABLE(23) = ReadData2("t3_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0017")) Then
                            TENTABLE(24) = ReadData2("t3_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0018")) Then
                            TENTABLE(25) = ReadData2("t3_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t3_J0019")) Then
                            TENTABLE(26) = ReadData2("t3_J0019")
                        End If
                        ' Block 3 (t4) starts at slot 27, right after block 2's last slot, 26.
                        If Not IsDBNull(ReadData2("t4_J0001")) Then
                            TENTABLE(27) = ReadData2("t4_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0011")) Then
                            TENTABLE(28) = ReadData2("t4_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0012")) Then
                            TENTABLE(29) = ReadData2("t4_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0013")) Then
                            TENTABLE(30) = ReadData2("t4_J0013")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0014")) Then
                            TENTABLE(31) = ReadData2("t4_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0015")) Then
                            TENTABLE(32) = ReadData2("t4_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0017")) Then
                            TENTABLE(33) = ReadData2("t4_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0018")) Then
                            TENTABLE(34) = ReadData2("t4_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t4_J0019")) Then
                            TENTABLE(35) = ReadData2("t4_J0019")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0001")) Then
                            TENTABLE(36) = ReadData2("t5_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0011")) Then
                            TENTABLE(37) = ReadData2("t5_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0012")) Then
                            TENTABLE(38) = ReadData2("t5_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0013")) Then
                            TENTABLE(39) = ReadData2("t5_J0013")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0014")) Then
                            TENTABLE(40) = ReadData2("t5_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0015")) Then
                            TENTABLE(41) = ReadData2("t5_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0017")) Then
                            TENTABLE(42) = ReadData2("t5_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0018")) Then
                            TENTABLE(43) = ReadData2("t5_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t5_J0019")) Then
                            TENTABLE(44) = ReadData2("t5_J0019")
                        End If
                        ' Block 5 (t6) starts at slot 45, and its last column, J0019, fills slot
                        ' 53, the highest slot written.
                        If Not IsDBNull(ReadData2("t6_J0001")) Then
                            TENTABLE(45) = ReadData2("t6_J0001")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0011")) Then
                            TENTABLE(46) = ReadData2("t6_J0011")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0012")) Then
                            TENTABLE(47) = ReadData2("t6_J0012")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0013")) Then
                            TENTABLE(48) = ReadData2("t6_J0013")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0014")) Then
                            TENTABLE(49) = ReadData2("t6_J0014")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0015")) Then
                            TENTABLE(50) = ReadData2("t6_J0015")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0017")) Then
                            TENTABLE(51) = ReadData2("t6_J0017")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0018")) Then
                            TENTABLE(52) = ReadData2("t6_J0018")
                        End If
                        If Not IsDBNull(ReadData2("t6_J0019")) Then
                            TENTABLE(53) = ReadData2("t6_J0019")
                        End If
                    End If

                    '１．　診療項目名称の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0001__1 As String = TENTABLE(0)
                    ' w_J0001__n reads slot 9*(n-1), so n=4 reads slot 27. These six names go to
                    ' output columns 48 to 53, and any name shorter than 10 bytes as measured by
                    ' LenB is padded with spaces to 10.
                    Dim w_J0001__2 As String = TENTABLE(9)
                    Dim w_J0001__3 As String = TENTABLE(18)
                    Dim w_J0001__4 As String = TENTABLE(27)
                    Dim w_J0001__5 As String = TENTABLE(36)
                    Dim w_J0001__6 As String = TENTABLE(45)
                    '２．　延べ在院患者数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0011__1 As String = TENTABLE(1)
                    ' The amounts of block n go to output columns 85+8*(n-1) through 92+8*(n-1),
                    ' in the order J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019. For n=3
                    ' that is 101 to 108.
                    Dim w_J0011__2 As String = TENTABLE(10)
                    Dim w_J0011__3 As String = TENTABLE(19)
                    Dim w_J0011__4 As String = TENTABLE(28)
                    Dim w_J0011__5 As String = TENTABLE(37)
                    Dim w_J0011__6 As String = TENTABLE(46)
                    '３．　延べ実日数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0012__1 As String = TENTABLE(2)
                    ' Each amount is written as 13 characters: "0" when the value is 0 or more,
                    ' "-" when it is negative, then the absolute value as 12 digits. So 42 becomes
                    ' "0000000000042" and -42 becomes "-000000000042". The format has no decimal
                    ' places, so any fraction is rounded off.
                    Dim w_J0012__2 As String = TENTABLE(11)
                    Dim w_J0012__3 As String = TENTABLE(20)
                    Dim w_J0012__4 As String = TENTABLE(29)
                    Dim w_J0012__5 As String = TENTABLE(38)
                    Dim w_J0012__6 As String = TENTABLE(47)
                    '４．　病床数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0013__1 As String = TENTABLE(3)
                    ' For J0013 the slots are 3, 12, 21, 30, 39 and 48, one per block at offset 3.
                    Dim w_J0013__2 As String = TENTABLE(12)
                    Dim w_J0013__3 As String = TENTABLE(21)
                    Dim w_J0013__4 As String = TENTABLE(30)
                    Dim w_J0013__5 As String = TENTABLE(39)
                    Dim w_J0013__6 As String = TENTABLE(48)
                    '５．　一般病床数（結核床数・非結核床数）の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－
                    '　　５対10」以上のもの及び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫につい
                    '　　て、それぞれ次のとおり出力する。
                    Dim w_J0014__1 As String = TENTABLE(4)
                    Dim w_J0014__2 As String = TENTABLE(13)
                    Dim w_J0014__3 As String = TENTABLE(22)
                    Dim w_J0014__4 As String = TENTABLE(31)
                    Dim w_J0014__5 As String = TENTABLE(40)
                    Dim w_J0014__6 As String = TENTABLE(49)
                    '６．　療養病床数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0015__1 As String = TENTABLE(5)
                    ' The sign test compares these String values with 0, and Visual Basic converts
                    ' the text to a number for that comparison.
                    Dim w_J0015__2 As String = TENTABLE(14)
                    Dim w_J0015__3 As String = TENTABLE(23)
                    Dim w_J0015__4 As String = TENTABLE(32)
                    Dim w_J0015__5 As String = TENTABLE(41)
                    Dim w_J0015__6 As String = TENTABLE(50)
                    '７．　旧老人病床数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0017__1 As String = TENTABLE(6)
                    ' J0017 is the only amount multiplied by 100000 before formatting, both here
                    ' and for the outer row. A value of 1.25 becomes 125000 and is written as
                    ' "0000000125000".
                    Dim w_J0017__2 As String = TENTABLE(15)
                    Dim w_J0017__3 As String = TENTABLE(24)
                    Dim w_J0017__4 As String = TENTABLE(33)
                    Dim w_J0017__5 As String = TENTABLE(42)
                    Dim w_J0017__6 As String = TENTABLE(51)
                    '８．　空床数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及び＊
                    '　　特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0018__1 As String = TENTABLE(7)
                    ' When the join returned no row, every amount is the "0" set above and is
                    ' written as "0000000000000".
                    Dim w_J0018__2 As String = TENTABLE(16)
                    Dim w_J0018__3 As String = TENTABLE(25)
                    Dim w_J0018__4 As String = TENTABLE(34)
                    Dim w_J0018__5 As String = TENTABLE(43)
                    Dim w_J0018__6 As String = TENTABLE(52)
                    '９．　新老人病床数の（１）　≪肺結核≫（２）　≪精神病院用機能分類不能≫（３）　≪一般−病院（「３－５対10」以上のもの及
                    '　　び特定病棟入院料）≫（４）　≪一般−病院（一括）≫（５）　≪一般−診療所≫（６）　≪療養≫について、それぞれ次のとおり
                    '　　出力する。
                    Dim w_J0019__1 As String = TENTABLE(8)
                    ' A DB null in the joined row also leaves "0", so a null and a stored zero
                    ' produce the same output field.
                    Dim w_J0019__2 As String = TENTABLE(17)
                    Dim w_J0019__3 As String = TENTABLE(26)
                    Dim w_J0019__4 As String = TENTABLE(35)
                    Dim w_J0019__5 As String = TENTABLE(44)
                    ' The DIV 19 row's own fields are formatted the same way, but they are read
                    ' straight from the outer reader into columns 47 and 77 to 84.
                    Dim w_J0019__6 As String = TENTABLE(53)
                    '------------------------------
                    '   データファイル（ＦＤ）出力
                    '------------------------------
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is incremented before use, so each record goes into the column after
                    ' the last one filled, whether by this call or an earlier one. ReDim Preserve
                    ' may only change the last dimension, so the first stays 0 to 200 and existing
                    ' records are kept. Columns 0 to 6 form the header: NENDO as a two-digit year,
                    ' prefecture as two digits, insurer as three digits (7 becomes "007"), the
                    ' fixed "05", today's date as yyMMdd, the 保険者マスタ DIV as one digit, and 84
                    ' spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(ReadData("tb1_NENDO"))).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(ReadData("tb1_TCD")).ToString("00")
                    '保険者コード
                    JISYFDW(2, OUTCNT) = Val(ReadData("tb1_HCD")).ToString("000")
                    '事業種類コード
                    JISYFDW(3, OUTCNT) = "05"
                    'データ作成年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '報告区分コード
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ToSqlInteger(ReadData("tb1_HCD")) & " and TCD=" & ToSqlInteger(ReadData("tb1_TCD")))).ToString("0")
                    '予備
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)

                    '診療項目名称
                    JISYFDW(47, OUTCNT) = If(LenB(ReadData("tb1_J0001")) < 10, ReadData("tb1_J0001") & New String(CChar(" "), 10 - LenB(ReadData("tb1_J0001"))), ReadData("tb1_J0001"))
                    '延べ在院患者数
                    JISYFDW(77, OUTCNT) = If(ReadData("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0011"))).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(78, OUTCNT) = If(ReadData("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0012"))).ToString("000000000000"))
                    '病床数
                    JISYFDW(79, OUTCNT) = If(ReadData("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0013"))).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(80, OUTCNT) = If(ReadData("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0014"))).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(81, OUTCNT) = If(ReadData("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0015"))).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(82, OUTCNT) = If(ReadData("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0017") * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(83, OUTCNT) = If(ReadData("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0018"))).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(84, OUTCNT) = If(ReadData("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(ReadData("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ReadData("tb1_J0019"))).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(48, OUTCNT) = If(LenB(w_J0001__1) < 10, w_J0001__1 & New String(CChar(" "), 10 - LenB(w_J0001__1)), w_J0001__1)
                    '延べ在院患者数
                    JISYFDW(85, OUTCNT) = If(w_J0011__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__1)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(86, OUTCNT) = If(w_J0012__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__1)).ToString("000000000000"))
                    '病床数
                    JISYFDW(87, OUTCNT) = If(w_J0013__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__1)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(88, OUTCNT) = If(w_J0014__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__1)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(89, OUTCNT) = If(w_J0015__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__1)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(90, OUTCNT) = If(w_J0017__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__1 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(91, OUTCNT) = If(w_J0018__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__1)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(92, OUTCNT) = If(w_J0019__1 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__1)).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(49, OUTCNT) = If(LenB(w_J0001__2) < 10, w_J0001__2 & New String(CChar(" "), 10 - LenB(w_J0001__2)), w_J0001__2)
                    '延べ在院患者数
                    JISYFDW(93, OUTCNT) = If(w_J0011__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__2)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(94, OUTCNT) = If(w_J0012__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__2)).ToString("000000000000"))
                    '病床数
                    JISYFDW(95, OUTCNT) = If(w_J0013__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__2)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(96, OUTCNT) = If(w_J0014__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__2)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(97, OUTCNT) = If(w_J0015__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__2)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(98, OUTCNT) = If(w_J0017__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__2 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(99, OUTCNT) = If(w_J0018__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__2)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(100, OUTCNT) = If(w_J0019__2 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__2)).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(50, OUTCNT) = If(LenB(w_J0001__3) < 10, w_J0001__3 & New String(CChar(" "), 10 - LenB(w_J0001__3)), w_J0001__3)
                    '延べ在院患者数
                    JISYFDW(101, OUTCNT) = If(w_J0011__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__3)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(102, OUTCNT) = If(w_J0012__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__3)).ToString("000000000000"))
                    '病床数
                    JISYFDW(103, OUTCNT) = If(w_J0013__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__3)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(104, OUTCNT) = If(w_J0014__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__3)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(105, OUTCNT) = If(w_J0015__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__3)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(106, OUTCNT) = If(w_J0017__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__3 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(107, OUTCNT) = If(w_J0018__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__3)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(108, OUTCNT) = If(w_J0019__3 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__3)).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(51, OUTCNT) = If(LenB(w_J0001__4) < 10, w_J0001__4 & New String(CChar(" "), 10 - LenB(w_J0001__4)), w_J0001__4)
                    '延べ在院患者数
                    JISYFDW(109, OUTCNT) = If(w_J0011__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__4)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(110, OUTCNT) = If(w_J0012__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__4)).ToString("000000000000"))
                    '病床数
                    JISYFDW(111, OUTCNT) = If(w_J0013__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__4)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(112, OUTCNT) = If(w_J0014__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__4)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(113, OUTCNT) = If(w_J0015__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__4)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(114, OUTCNT) = If(w_J0017__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__4 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(115, OUTCNT) = If(w_J0018__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__4)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(116, OUTCNT) = If(w_J0019__4 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__4)).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(52, OUTCNT) = If(LenB(w_J0001__5) < 10, w_J0001__5 & New String(CChar(" "), 10 - LenB(w_J0001__5)), w_J0001__5)
                    '延べ在院患者数
                    JISYFDW(117, OUTCNT) = If(w_J0011__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__5)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(118, OUTCNT) = If(w_J0012__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__5)).ToString("000000000000"))
                    '病床数
                    JISYFDW(119, OUTCNT) = If(w_J0013__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__5)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(120, OUTCNT) = If(w_J0014__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__5)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(121, OUTCNT) = If(w_J0015__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__5)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(122, OUTCNT) = If(w_J0017__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__5 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(123, OUTCNT) = If(w_J0018__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__5)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(124, OUTCNT) = If(w_J0019__5 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__5)).ToString("000000000000"))

                    '診療項目名称
                    JISYFDW(53, OUTCNT) = If(LenB(w_J0001__6) < 10, w_J0001__6 & New String(CChar(" "), 10 - LenB(w_J0001__6)), w_J0001__6)
                    '延べ在院患者数
                    JISYFDW(125, OUTCNT) = If(w_J0011__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0011__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0011__6)).ToString("000000000000"))
                    '延べ実日数
                    JISYFDW(126, OUTCNT) = If(w_J0012__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0012__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0012__6)).ToString("000000000000"))
                    '病床数
                    JISYFDW(127, OUTCNT) = If(w_J0013__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0013__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0013__6)).ToString("000000000000"))
                    '一般病床数（結核床数・非結核床数）
                    JISYFDW(128, OUTCNT) = If(w_J0014__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0014__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0014__6)).ToString("000000000000"))
                    '療養病床数
                    JISYFDW(129, OUTCNT) = If(w_J0015__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0015__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0015__6)).ToString("000000000000"))
                    '旧老人病床数
                    JISYFDW(130, OUTCNT) = If(w_J0017__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0017__6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0017__6 * 100000)).ToString("000000000000"))
                    '空床数
                    JISYFDW(131, OUTCNT) = If(w_J0018__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0018__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0018__6)).ToString("000000000000"))
                    '新老人病床数
                    JISYFDW(132, OUTCNT) = If(w_J0019__6 >= 0, "0" & Math.Abs(Decimal.Parse(w_J0019__6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J0019__6)).ToString("000000000000"))

                End While
            End If

            ' Reached after the last outer row. An empty result is not treated as an error, so
            ' True is returned even when no record was added.
            DJOY07034F05 = True

            ' Exit Function still runs the Finally block, so both readers are disposed before the
            ' method returns.
            Exit Function

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name so the caller can see where it arose.
            Throw New Exception("DJOY07034F05 " + ex.Message, ex)
        Finally
            '----------------------------------------------------------------
            '     終了処理
            '----------------------------------------------------------------
            If ReadData IsNot Nothing Then
                ' The outer reader and the last inner reader are disposed here.
                ReadData.Dispose() '       データリーダーのクローズ
            End If
            ' Disposes the inner reader of the last outer row, or the one open when an exception
            ' occurred; earlier inner readers were disposed inside the loop.
            If ReadData2 IsNot Nothing Then
                ReadData2.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Turns a value into integer text for splicing into SQL. Surrounding spaces are trimmed, a
    ''' leading sign is allowed, and the result is printed in the invariant culture without leading
    ''' zeros, so " 013 " gives "13" and "-5" gives "-5". Text with a decimal point, a thousands
    ''' separator or letters makes Decimal.Parse throw a FormatException.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As Object) As String
        ' Parsing into Decimal rather than Integer accepts digit strings beyond the Int32 range,
        ' and printing with the invariant culture keeps the output free of culture-specific signs.
        Return Decimal.Parse(CStr(value).Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
