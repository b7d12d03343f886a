' These methods rewrite rows of JISY07011 for the year held in gﾈﾝﾄﾞ and the TCD held in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, both read from outside the methods. J060112Z更23 copies values from JISY07WK rows
' with DIV 10 to 18 into numbered column slots of the matching DIV 7 row. J060112Z更24 sets SEL on
' DIV 7 rows with HCD 300 to 887 from a count of their JISY07WK rows. J060112Z更25 then deletes
' every row flagged SEL = 1, so the SEL values it acts on are whatever 更24, or anything else, last
' wrote. Each method returns True on success and otherwise rethrows with its own name prefixed to
' the message.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon
Partial Public Class ClsKousin

    '集計表03,04更新
    Public Function J060112Z更23(gikbn1 As Integer) As Boolean
        '--------------------------------------------------------------------------------
        ' 集計表03,04更新
        '--------------------------------------------------------------------------------
        Dim RS_J210 As OdbcDataReader = Nothing
        Dim RS_J201 As OdbcDataReader = Nothing
        Dim RS_J050 As OdbcDataReader = Nothing

        ' Every failure inside the Try is rethrown, so a caller sees either True or an exception,
        ' never this False.
        J060112Z更23 = False

        Dim S_SQL As String

        ' These hold the current JISY07WK row's quantities; w_J0044 is the rounded factor that
        ' every product below is multiplied by.
        Dim w_J0041 As Decimal
        Dim w_J0044 As Decimal
        Dim w_J0341 As Decimal
        Dim w_J0641 As Decimal
        Dim Keisan As Decimal

        ' Joins JISY07011 (tb1) to JISY07WK (tb2) on NENDO, TCD and HCD. The loop reads only
        ' PKSEQ, the tb1 key fields, tb2.DIV and the tb2 J00xx values from this result.
        S_SQL = "select "
        S_SQL = S_SQL & " tb1.PKSEQ as tb1_PKSEQ"
        S_SQL = S_SQL & ",tb1.NENDO as tb1_NENDO"
        S_SQL = S_SQL & ",tb1.TUKI as tb1_TUKI"
        S_SQL = S_SQL & ",tb1.TCD as tb1_TCD"
        S_SQL = S_SQL & ",tb1.HCD as tb1_HCD"
        S_SQL = S_SQL & ",tb1.DIV as tb1_DIV"
        S_SQL = S_SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        S_SQL = S_SQL & ",tb1.J200101 as tb1_J200101"
        S_SQL = S_SQL & ",tb1.J200102 as tb1_J200102"
        S_SQL = S_SQL & ",tb1.J200103 as tb1_J200103"
        S_SQL = S_SQL & ",tb1.J200104 as tb1_J200104"
        S_SQL = S_SQL & ",tb1.J200105 as tb1_J200105"
        S_SQL = S_SQL & ",tb1.J200106 as tb1_J200106"
        S_SQL = S_SQL & ",tb1.J200107 as tb1_J200107"
        S_SQL = S_SQL & ",tb1.J200108 as tb1_J200108"
        S_SQL = S_SQL & ",tb1.J200109 as tb1_J200109"
        S_SQL = S_SQL & ",tb1.J200201 as tb1_J200201"
        S_SQL = S_SQL & ",tb1.J200202 as tb1_J200202"
        S_SQL = S_SQL & ",tb1.J200203 as tb1_J200203"
        S_SQL = S_SQL & ",tb1.J200204 as tb1_J200204"
        S_SQL = S_SQL & ",tb1.J200205 as tb1_J200205"
        S_SQL = S_SQL & ",tb1.J200206 as tb1_J200206"
        S_SQL = S_SQL & ",tb1.J200207 as tb1_J200207"
        S_SQL = S_SQL & ",tb1.J200208 as tb1_J200208"
        S_SQL = S_SQL & ",tb1.J200209 as tb1_J200209"
        S_SQL = S_SQL & ",tb1.J200301 as tb1_J200301"
        S_SQL = S_SQL & ",tb1.J200302 as tb1_J200302"
        S_SQL = S_SQL & ",tb1.J200303 as tb1_J200303"
        S_SQL = S_SQL & ",tb1.J200304 as tb1_J200304"
        S_SQL = S_SQL & ",tb1.J200305 as tb1_J200305"
        S_SQL = S_SQL & ",tb1.J200306 as tb1_J200306"
        S_SQL = S_SQL & ",tb1.J200307 as tb1_J200307"
        S_SQL = S_SQL & ",tb1.J200308 as tb1_J200308"
        S_SQL = S_SQL & ",tb1.J200309 as tb1_J200309"
        S_SQL = S_SQL & ",tb1.J200401 as tb1_J200401"
        S_SQL = S_SQL & ",tb1.J200402 as tb1_J200402"
        S_SQL = S_SQL & ",tb1.J200403 as tb1_J200403"
        S_SQL = S_SQL & ",tb1.J200404 as tb1_J200404"
        S_SQL = S_SQL & ",tb1.J200405 as tb1_J200405"
        S_SQL = S_SQL & ",tb1.J200406 as tb1_J200406"
        S_SQL = S_SQL & ",tb1.J200407 as tb1_J200407"
        S_SQL = S_SQL & ",tb1.J200408 as tb1_J200408"
        S_SQL = S_SQL & ",tb1.J200409 as tb1_J200409"
        S_SQL = S_SQL & ",tb1.J204001 as tb1_J204001"
        S_SQL = S_SQL & ",tb1.J204002 as tb1_J204002"
        S_SQL = S_SQL & ",tb1.J204003 as tb1_J204003"
        S_SQL = S_SQL & ",tb1.J204004 as tb1_J204004"
        S_SQL = S_SQL & ",tb1.J204005 as tb1_J204005"
        S_SQL = S_SQL & ",tb1.J204006 as tb1_J204006"
        S_SQL = S_SQL & ",tb1.J204007 as tb1_J204007"
        S_SQL = S_SQL & ",tb1.J204008 as tb1_J204008"
        S_SQL = S_SQL & ",tb1.J204009 as tb1_J204009"
        S_SQL = S_SQL & ",tb1.J204101 as tb1_J204101"
        S_SQL = S_SQL & ",tb1.J204102 as tb1_J204102"
        S_SQL = S_SQL & ",tb1.J204103 as tb1_J204103"
        S_SQL = S_SQL & ",tb1.J204104 as tb1_J204104"
        S_SQL = S_SQL & ",tb1.J204105 as tb1_J204105"
        S_SQL = S_SQL & ",tb1.J204106 as tb1_J204106"
        S_SQL = S_SQL & ",tb1.J204107 as tb1_J204107"
        S_SQL = S_SQL & ",tb1.J204108 as tb1_J204108"
        S_SQL = S_SQL & ",tb1.J204109 as tb1_J204109"
        S_SQL = S_SQL & ",tb1.J204401 as tb1_J204401"
        S_SQL = S_SQL & ",tb1.J204402 as tb1_J204402"
        S_SQL = S_SQL & ",tb1.J204403 as tb1_J204403"
        S_SQL = S_SQL & ",tb1.J204404 as tb1_J204404"
        S_SQL = S_SQL & ",tb1.J204405 as tb1_J204405"
        S_SQL = S_SQL & ",tb1.J204406 as tb1_J204406"
        S_SQL = S_SQL & ",tb1.J204407 as tb1_J204407"
        S_SQL = S_SQL & ",tb1.J204408 as tb1_J204408"
        S_SQL = S_SQL & ",tb1.J204409 as tb1_J204409"
        S_SQL = S_SQL & ",tb1.J204501 as tb1_J204501"
        S_SQL = S_SQL & ",tb1.J204502 as tb1_J204502"
        S_SQL = S_SQL & ",tb1.J204503 as tb1_J204503"
        S_SQL = S_SQL & ",tb1.J204504 as tb1_J204504"
        S_SQL = S_SQL & ",tb1.J204505 as tb1_J204505"
        S_SQL = S_SQL & ",tb1.J204506 as tb1_J204506"
        S_SQL = S_SQL & ",tb1.J204507 as tb1_J204507"
        S_SQL = S_SQL & ",tb1.J204508 as tb1_J204508"
        S_SQL = S_SQL & ",tb1.J204509 as tb1_J204509"
        S_SQL = S_SQL & ",tb1.J234101 as tb1_J234101"
        S_SQL = S_SQL & ",tb1.J234102 as tb1_J234102"
        S_SQL = S_SQL & ",tb1.J234103 as tb1_J234103"
        S_SQL = S_SQL & ",tb1.J234104 as tb1_J234104"
        S_SQL = S_SQL & ",tb1.J234105 as tb1_J234105"
        S_SQL = S_SQL & ",tb1.J234106 as tb1_J234106"
        S_SQL = S_SQL & ",tb1.J234107 as tb1_J234107"
        S_SQL = S_SQL & ",tb1.J234108 as tb1_J234108"
        S_SQL = S_SQL & ",tb1.J234109 as tb1_J234109"
        S_SQL = S_SQL & ",tb1.J234501 as tb1_J234501"
        S_SQL = S_SQL & ",tb1.J234502 as tb1_J234502"
        S_SQL = S_SQL & ",tb1.J234503 as tb1_J234503"
        S_SQL = S_SQL & ",tb1.J234504 as tb1_J234504"
        S_SQL = S_SQL & ",tb1.J234505 as tb1_J234505"
        S_SQL = S_SQL & ",tb1.J234506 as tb1_J234506"
        S_SQL = S_SQL & ",tb1.J234507 as tb1_J234507"
        S_SQL = S_SQL & ",tb1.J234508 as tb1_J234508"
        S_SQL = S_SQL & ",tb1.J234509 as tb1_J234509"
        S_SQL = S_SQL & ",tb1.J264101 as tb1_J264101"
        S_SQL = S_SQL & ",tb1.J264102 as tb1_J264102"
        S_SQL = S_SQL & ",tb1.J264103 as tb1_J264103"
        S_SQL = S_SQL & ",tb1.J264104 as tb1_J264104"
        S_SQL = S_SQL & ",tb1.J264105 as tb1_J264105"
        S_SQL = S_SQL & ",tb1.J264106 as tb1_J264106"
        S_SQL = S_SQL & ",tb1.J264107 as tb1_J264107"
        S_SQL = S_SQL & ",tb1.J264108 as tb1_J264108"
        S_SQL = S_SQL & ",tb1.J264109 as tb1_J264109"
        S_SQL = S_SQL & ",tb1.J264501 as tb1_J264501"
        S_SQL = S_SQL & ",tb1.J264502 as tb1_J264502"
        S_SQL = S_SQL & ",tb1.J264503 as tb1_J264503"
        S_SQL = S_SQL & ",tb1.J264504 as tb1_J264504"
        S_SQL = S_SQL & ",tb1.J264505 as tb1_J264505"
        S_SQL = S_SQL & ",tb1.J264506 as tb1_J264506"
        S_SQL = S_SQL & ",tb1.J264507 as tb1_J264507"
        S_SQL = S_SQL & ",tb1.J264508 as tb1_J264508"
        S_SQL = S_SQL & ",tb1.J264509 as tb1_J264509"
        S_SQL = S_SQL & ",tb2.DIV as tb2_DIV"
        S_SQL = S_SQL & ",tb2.J0001 as tb2_J0001"
        S_SQL = S_SQL & ",tb2.J0002 as tb2_J0002"
        S_SQL = S_SQL & ",tb2.J0003 as tb2_J0003"
        S_SQL = S_SQL & ",tb2.J0004 as tb2_J0004"
        S_SQL = S_SQL & ",tb2.J0040 as tb2_J0040"
        S_SQL = S_SQL & ",tb2.J0041 as tb2_J0041"
        S_SQL = S_SQL & ",tb2.J0044 as tb2_J0044"
        S_SQL = S_SQL & ",tb2.J0341 as tb2_J0341"
        S_SQL = S_SQL & ",tb2.J0641 as tb2_J0641"
        S_SQL = S_SQL & " from JISY07011 as tb1"
        S_SQL = S_SQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is placed into the SQL as a quoted string, while TCD and HCD are placed in as
        ' bare numbers.
        S_SQL = S_SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        S_SQL = S_SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the HCD filter. With 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With
        ' 1, any HCD whose 保険者マスタ row for the same TCD and HCD has SEL = 1 matches. With any other
        ' value, neither branch holds and no rows are returned.
        S_SQL = S_SQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( "
        S_SQL = S_SQL & "(select SEL from 保険者マスタ where "
        S_SQL = S_SQL & " TCD = tb1.TCD  and  HCD = tb1.HCD) "
        S_SQL = S_SQL & " = 1  and   " & gikbn1.ToString & "= 1))"
        S_SQL = S_SQL & " and  tb1.NENDO = tb2.NENDO "
        S_SQL = S_SQL & " and  tb1.TCD = tb2.TCD "
        S_SQL = S_SQL & " and  tb1.HCD = tb2.HCD "
        ' Only tb2 DIV values 10 to 18 are taken, because DIV - 9 must give a slot from 01 to 09
        ' in the column names built below.
        S_SQL = S_SQL & " and  tb2.DIV >= 10 "
        S_SQL = S_SQL & " and  tb2.DIV <= 18 "
        ' The literal 07 is compared as the number 7.
        S_SQL = S_SQL & " and  tb1.DIV = 07"

        Try

            'SQL実行
            RS_J210 = db.ExecuteSql2(S_SQL)

            ' An empty result skips the loop and the method still returns True.
            If RS_J210.HasRows Then
                Do While RS_J210.Read

                    ' CDec on a database null raises an exception, so a null in any of these four
                    ' tb2 columns aborts the whole run through the Catch below.
                    w_J0041 = CDec(RS_J210("tb2_J0041"))
                    ' J0044 is passed through cm.Round with arguments 4 and 0 once. That same
                    ' rounded value is both stored in J2044xx and used as the multiplier for
                    ' J2045xx, J2345xx and J2645xx.
                    w_J0044 = cm.Round(CDec(RS_J210("tb2_J0044")), 4, 0)
                    w_J0341 = CDec(RS_J210("tb2_J0341"))
                    w_J0641 = CDec(RS_J210("tb2_J0641"))

                    ' The row is addressed by PKSEQ. NENDO, TCD, HCD, DIV and CHKKEY are written
                    ' back with the values just read from that same row.
                    S_SQL = "UPDATE JISY07011 SET "
                    S_SQL += " NENDO =  '" & RS_J210("tb1_NENDO") & "'"
                    S_SQL += ",TCD =  " & RS_J210("tb1_TCD")
                    S_SQL += ",HCD =  " & RS_J210("tb1_HCD")
                    S_SQL += ",DIV =  " & RS_J210("tb1_DIV")
                    S_SQL += ",CHKKEY =  '" & RS_J210("tb1_CHKKEY") & "'"

                    ' Worked example: tb2.DIV 12 gives J2NO 3, formatted "03", so the text columns
                    ' written are J200103, J200203 and so on.
                    Dim J2NO As Integer = CInt(RS_J210("tb2_DIV") - 9)
                    ' Text values are quoted, and any single quote in them is doubled so the SQL
                    ' literal stays intact.
                    S_SQL += ",J2001" & J2NO.ToString("d2") & "='" & RS_J210("tb2_J0001").ToString().Replace("'", "''") & "'"
                    S_SQL += ",J2002" & J2NO.ToString("d2") & "='" & RS_J210("tb2_J0002").ToString().Replace("'", "''") & "'"
                    S_SQL += ",J2003" & J2NO.ToString("d2") & "='" & RS_J210("tb2_J0003").ToString().Replace("'", "''") & "'"
                    S_SQL += ",J2004" & J2NO.ToString("d2") & "='" & RS_J210("tb2_J0004").ToString().Replace("'", "''") & "'"
                    S_SQL += ",J2040" & J2NO.ToString("d2") & "='" & RS_J210("tb2_J0040").ToString().Replace("'", "''") & "'"
                    S_SQL += ",J2041" & J2NO.ToString("d2") & "=" & w_J0041
                    S_SQL += ",J2044" & J2NO.ToString("d2") & "=" & w_J0044
                    ' The product uses the rounded factor; for example, J0041 1234 with factor
                    ' 0.1235 gives 152.399, which is then passed to cm.Round with arguments 0 and
                    ' 1.
                    S_SQL += ",J2045" & J2NO.ToString("d2") & "=" & cm.Round(w_J0041 * w_J0044, 0, 1)

                    ' The 341 and 641 quantities follow the same pattern, each stored as-is and
                    ' multiplied by the same rounded J0044.
                    S_SQL += ",J2341" & J2NO.ToString("d2") & "=" & w_J0341
                    S_SQL += ",J2345" & J2NO.ToString("d2") & "=" & cm.Round(w_J0341 * w_J0044, 0, 1)
                    S_SQL += ",J2641" & J2NO.ToString("d2") & "=" & w_J0641
                    S_SQL += ",J2645" & J2NO.ToString("d2") & "=" & cm.Round(w_J0641 * w_J0044, 0, 1)
                    S_SQL += " where PKSEQ = " & RS_J210("tb1_PKSEQ") & ";"
                    ' One UPDATE runs per joined row. A JISY07011 row that joins to several
                    ' JISY07WK rows with different DIVs is updated several times, each time
                    ' filling a different numbered slot.
                    db.ExecuteSql(S_SQL)
                Loop
            End If

            J060112Z更23 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' to the message.
            Throw New Exception("J060112Z更23 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both the success and the exception path.
            If RS_J210 IsNot Nothing Then
                RS_J210.Dispose()
            End If

        End Try

    End Function
    '集計表05,06,07更新
    Public Function J060112Z更24(gikbn1 As Integer) As Boolean
        '--------------------------------------------------------------------------------
        ' 集計表05,06,07更新
        '--------------------------------------------------------------------------------
        Dim RS_J210 As OdbcDataReader = Nothing
        Dim RS_J201 As OdbcDataReader = Nothing
        Dim RS_J050 As OdbcDataReader = Nothing

        ' As in 更23, this method returns True or throws.
        J060112Z更24 = False

        Dim S_SQL As String


        ' This query uses the same year, TCD and gikbn1 filter as 更23, but adds no join. It
        ' returns one row per matching DIV 7 record of JISY07011.
        S_SQL = "select "
        S_SQL = S_SQL & " tb1.PKSEQ as tb1_PKSEQ"
        S_SQL = S_SQL & ",tb1.NENDO as tb1_NENDO"
        S_SQL = S_SQL & ",tb1.TCD as tb1_TCD"
        S_SQL = S_SQL & ",tb1.HCD as tb1_HCD"
        S_SQL = S_SQL & ",tb1.SEL as tb1_SEL"
        S_SQL = S_SQL & " from JISY07011 as tb1"
        S_SQL = S_SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        S_SQL = S_SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        S_SQL = S_SQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( "
        S_SQL = S_SQL & "(select SEL from 保険者マスタ where "
        S_SQL = S_SQL & " TCD = tb1.TCD  and  HCD = tb1.HCD) "
        S_SQL = S_SQL & " = 1  and   " & gikbn1.ToString & "= 1)) "
        ' Rows with HCD outside 300 to 887 are never selected, so their SEL keeps whatever value
        ' it already had.
        S_SQL = S_SQL & " and  tb1.HCD between 300 and 887 "
        S_SQL = S_SQL & " and  tb1.DIV = 07 "

        Try

            'SQL実行
            RS_J210 = db.ExecuteSql2(S_SQL)

            If RS_J210.HasRows Then
                Do While RS_J210.Read()

                    Dim J0901 As Decimal
                    ' This counts every JISY07WK row with the same NENDO, TCD and HCD, whatever
                    ' its DIV, and takes the result returned by Refer2 as J0901.
                    J0901 = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO = '" & RS_J210("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS_J210("tb1_TCD") & " And " & "HCD" & " = " & RS_J210("tb1_HCD"), "")

                    S_SQL = "UPDATE JISY07011 SET "
                    ' A count below 10 sets SEL to 1, which marks the row for deletion by 更25. For
                    ' example, 9 work rows give SEL 1 and 10 give SEL 0.
                    S_SQL += " SEL =  " & If(J0901 < 10, 1, 0)

                    S_SQL += " where PKSEQ = " & RS_J210("tb1_PKSEQ") & ";"
                    db.ExecuteSql(S_SQL)
                Loop
            End If

            ' If no rows match, no SEL values change and the method still returns True.
            J060112Z更24 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, with the method name added to
            ' the message.
            Throw New Exception("J060112Z更24 " & ex.Message, ex)

        Finally
            ' Disposing the reader in Finally releases it whether the loop completed or threw.
            If RS_J210 IsNot Nothing Then
                RS_J210.Dispose()
            End If

        End Try

    End Function
    '集計表08抽出
    Public Function J060112Z更25(gikbn1 As Integer) As Boolean
        '--------------------------------------------------------------------------------
        ' 集計表08抽出
        '--------------------------------------------------------------------------------

        J060112Z更25 = False

        Dim S_SQL As String


        ' Deletes every JISY07011 row for the year and TCD whose SEL is 1. No filter on HCD or DIV
        ' is applied, so rows flagged outside 更24's HCD range are removed as well.
        S_SQL = "  Delete From JISY07011 as tb1 "

        S_SQL &= "  where tb1.NENDO ='" & gﾈﾝﾄﾞ & "' "
        S_SQL &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        S_SQL &= " and tb1.SEL = 1"

        Try
            'SQL実行

            db.ExecuteSql(S_SQL)
            ' True is set once the statement runs, whether it removed any rows or none.
            J060112Z更25 = True
        Catch ex As Exception
            ' Failures are rethrown with the method name added and the original kept as the inner
            ' exception, as in the two methods above.
            Throw New Exception("J060112Z更25 " & ex.Message, ex)

        End Try


    End Function

End Class
