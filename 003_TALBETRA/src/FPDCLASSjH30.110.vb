' Upserts yearly rows into table JISY08F12A from the two-dimensional work array JISYFDW2, in which
' the first index picks a field and the second picks a record. DJIY07015F15 walks the records in
' order. It keeps those whose field 7 is Y07015F, whose field 3 is "01" and whose year falls in
' the given range, and checks each one's field 2 code through ワーク有. For each record it keeps, it
' fetches four related records through ワーク参照1 and builds one row from them. It tries an UPDATE by
' CHKKEY and falls back to an INSERT when no row changed. JISYFDW2 must be filled before the call,
' and every statement runs through dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30

    '============================================================================================================================
    '  機能：国保
    '============================================================================================================================
    Public Function DJIY07015F15(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False only when JISYFDW2 is Nothing; any exception is rethrown instead,
        ' so once the array exists the caller gets either True or an exception.
        DJIY07015F15 = False

        Try


            '被保険者データ参照
            If JISYFDW2 Is Nothing Then DJIY07015F15 = False : Exit Function

            ' sqlstr is reused for every statement and is cleared before each UPDATE and INSERT is
            ' built.
            Dim sqlstr As String = ""
            Dim i As Integer
            ' Fields are the first dimension and records the second, so (k, i) reads field k of
            ' record i and GetLength(1) is the record count.
            For i = 0 To JISYFDW2.GetLength(1) - 1                '被保険者データの数繰り返し

                ' A Nothing or empty field 0 marks the end of the used records; any record after
                ' it is skipped even if it is filled.
                If JISYFDW2(0, i) Is Nothing Then Exit For
                If JISYFDW2(0, i) = "" Then Exit For

                ' Field 0 holds the year as an offset from 2000; for example "30" gives Val 30,
                ' then 2030, then wbuf1 "20300101".
                Dim wbuf1 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is stored in a String, so brk_NENDO holds the date as text in
                ' the current culture's format; that same text is written to NENDO and parsed back
                ' to build CHKKEY.
                Dim brk_NENDO As String = System.DateTime.Parse(wbuf1.Substring(0, 4) & "/" & wbuf1.Substring(4, 2) & "/" & wbuf1.Substring(6, 2))

                ' The range test compares brk_NENDO with g開始年度 and g終了年度 as strings, so the bounds
                ' must be in the same text form as brk_NENDO for the test to follow date order.
                If JISYFDW2(7, i) = "Y07015F" And JISYFDW2(3, i) = "01" And _
                   brk_NENDO >= g開始年度 And brk_NENDO <= g終了年度 Then


                    Dim TC, H, DI As String

                    TC = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' H is the fixed DIV part of the key and supplies the two trailing zeros of
                    ' CHKKEY.
                    H = "00"
                    ' CHKKEY is the year, six zeros, the raw TC, the HCD as three digits and "00".
                    ' For example, 2030, "13" and "123" give "20300000001312300". The HCD part is
                    ' padded like the HCD column.
                    DI = Date.Parse(brk_NENDO).ToString("yyyy") + "000000" + TC + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(H).ToString("00")


                    '照会情報用マスタの医療保険者マスタに該当データが存在すれば
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' Each lookup asks for DATA[] with the same NENDO, TCD and HCD but record
                        ' type 03, 06, 09 or 12, passing i + 1. The arrays are indexed directly
                        ' below, so j1 and j2 must reach index 17 and j3 and j4 index 15, or the
                        ' whole run ends in an exception.
                        Dim 編集j1(), 編集j2(), 編集j3(), 編集j4() As String
                        編集j1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        編集j2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        編集j3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=09 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        編集j4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        'UPDATE
                        sqlstr = ""
                        ' The UPDATE rewrites every column of the row whose CHKKEY equals DI, so
                        ' rerunning the same year overwrites earlier values instead of adding
                        ' rows.
                        sqlstr &= "UPDATE JISY08F12A"
                        sqlstr &= "   SET "
                        sqlstr &= "NENDO = '" & brk_NENDO & "'"
                        sqlstr &= ",TUKI = null"
                        ' TCD gets the numeric value of the prefecture number while CHKKEY keeps
                        ' its raw text, so "01" is written here as 1 but stays "01" inside the
                        ' key.
                        sqlstr &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written without quotes, so three-digit text such as "007" reaches
                        ' the SQL as a numeric literal.
                        sqlstr &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sqlstr &= ",DIV = 00"
                        sqlstr &= ",CHKKEY = '" & DI.Replace("'", "''") & "'"

                        ' J0151 is field 78 divided by 100000000 as a Double; for example
                        ' 250000000 gives 2.5.
                        sqlstr &= ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000

                        ' J1 and J2 map elements 10 to 17 of their arrays to suffixes 01 to 06, 08
                        ' and 09, skipping 07.
                        sqlstr &= ",J1501 = " & Val(編集j1(10))
                        sqlstr &= ",J1502 = " & Val(編集j1(11))
                        sqlstr &= ",J1503 = " & Val(編集j1(12))
                        sqlstr &= ",J1504 = " & Val(編集j1(13))
                        sqlstr &= ",J1505 = " & Val(編集j1(14))
                        sqlstr &= ",J1506 = " & Val(編集j1(15))
                        sqlstr &= ",J1508 = " & Val(編集j1(16))
                        sqlstr &= ",J1509 = " & Val(編集j1(17))

                        sqlstr &= ",J2501 = " & Val(編集j2(10))
                        sqlstr &= ",J2502 = " & Val(編集j2(11))
                        sqlstr &= ",J2503 = " & Val(編集j2(12))
                        sqlstr &= ",J2504 = " & Val(編集j2(13))
                        sqlstr &= ",J2505 = " & Val(編集j2(14))
                        sqlstr &= ",J2506 = " & Val(編集j2(15))
                        sqlstr &= ",J2508 = " & Val(編集j2(16))
                        sqlstr &= ",J2509 = " & Val(編集j2(17))

                        ' J3 and J4 start one element earlier and map elements 9 to 15 to suffixes
                        ' 01 to 05, 08 and 09.
                        sqlstr &= ",J3501 = " & Val(編集j3(9))
                        sqlstr &= ",J3502 = " & Val(編集j3(10))
                        sqlstr &= ",J3503 = " & Val(編集j3(11))
                        sqlstr &= ",J3504 = " & Val(編集j3(12))
                        sqlstr &= ",J3505 = " & Val(編集j3(13))
                        sqlstr &= ",J3508 = " & Val(編集j3(14))
                        sqlstr &= ",J3509 = " & Val(編集j3(15))

                        sqlstr &= ",J4501 = " & Val(編集j4(9))
                        sqlstr &= ",J4502 = " & Val(編集j4(10))
                        sqlstr &= ",J4503 = " & Val(編集j4(11))
                        sqlstr &= ",J4504 = " & Val(編集j4(12))
                        sqlstr &= ",J4505 = " & Val(編集j4(13))
                        sqlstr &= ",J4508 = " & Val(編集j4(14))
                        sqlstr &= ",J4509 = " & Val(編集j4(15))

                        sqlstr &= ",SEL = 0"
                        ' CDATE is today's date turned into text in the current culture's format
                        ' and quoted.
                        sqlstr &= ",CDATE = '" & System.DateTime.Today & "'"
                        sqlstr &= " WHERE "
                        sqlstr &= "CHKKEY = '" & DI.Replace("'", "''") & "'"

                        ' The result of ExecuteSql5 is converted with CInt and read as the count
                        ' of changed rows; zero or less means no row has this CHKKEY, so the same
                        ' values are inserted instead.
                        If CInt(dbj.ExecuteSql5(sqlstr)) <= 0 Then
                            '更新対象が無ければ登録

                            'Insert
                            sqlstr = ""
                            sqlstr &= "Insert Into JISY08F12A"
                            sqlstr &= "  ("
                            sqlstr &= "NENDO"
                            sqlstr &= ",TUKI"
                            sqlstr &= ",TCD"
                            sqlstr &= ",HCD"
                            sqlstr &= ",DIV"
                            sqlstr &= ",CHKKEY"
                            sqlstr &= ",J0151"
                            sqlstr &= ",J1501"
                            sqlstr &= ",J1502"
                            sqlstr &= ",J1503"
                            sqlstr &= ",J1504"
                            sqlstr &= ",J1505"
                            sqlstr &= ",J1506"
                            sqlstr &= ",J1508"
                            sqlstr &= ",J1509"
                            sqlstr &= ",J2501"
                            sqlstr &= ",J2502"
                            sqlstr &= ",J2503"
                            sqlstr &= ",J2504"
                            sqlstr &= ",J2505"
                            sqlstr &= ",J2506"
                            sqlstr &= ",J2508"
                            sqlstr &= ",J2509"
                            sqlstr &= ",J3501"
                            sqlstr &= ",J3502"
                            sqlstr &= ",J3503"
                            sqlstr &= ",J3504"
                            sqlstr &= ",J3505"
                            sqlstr &= ",J3508"
                            sqlstr &= ",J3509"
                            sqlstr &= ",J4501"
                            sqlstr &= ",J4502"
                            sqlstr &= ",J4503"
                            sqlstr &= ",J4504"
                            sqlstr &= ",J4505"
                            sqlstr &= ",J4508"
                            sqlstr &= ",J4509"
                            sqlstr &= ",SEL"
                            sqlstr &= ",CDATE"
                            sqlstr &= ") Values  ("
                            ' The VALUES list must keep the same order as the column list above,
                            ' and it repeats the UPDATE's values one for one.
                            sqlstr &= " '" & brk_NENDO & "'"
                            sqlstr &= ", null"
                            sqlstr &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sqlstr &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            sqlstr &= "," & "00"
                            sqlstr &= ",'" & DI.Replace("'", "''") & "'"

                            sqlstr &= "," & Val(JISYFDW2(78, i)) / 100000000

                            sqlstr &= "," & Val(編集j1(10))
                            sqlstr &= "," & Val(編集j1(11))
                            sqlstr &= "," & Val(編集j1(12))
                            sqlstr &= "," & Val(編集j1(13))
                            sqlstr &= "," & Val(編集j1(14))
                            sqlstr &= "," & Val(編集j1(15))
                            sqlstr &= "," & Val(編集j1(16))
                            sqlstr &= "," & Val(編集j1(17))

                            sqlstr &= "," & Val(編集j2(10))
                            sqlstr &= "," & Val(編集j2(11))
                            sqlstr &= "," & Val(編集j2(12))
                            sqlstr &= "," & Val(編集j2(13))
                            sqlstr &= "," & Val(編集j2(14))
                            sqlstr &= "," & Val(編集j2(15))
                            sqlstr &= "," & Val(編集j2(16))
                            sqlstr &= "," & Val(編集j2(17))

                            sqlstr &= "," & Val(編集j3(9))
                            sqlstr &= "," & Val(編集j3(10))
                            sqlstr &= "," & Val(編集j3(11))
                            sqlstr &= "," & Val(編集j3(12))
                            sqlstr &= "," & Val(編集j3(13))
                            sqlstr &= "," & Val(編集j3(14))
                            sqlstr &= "," & Val(編集j3(15))

                            sqlstr &= "," & Val(編集j4(9))
                            sqlstr &= "," & Val(編集j4(10))
                            sqlstr &= "," & Val(編集j4(11))
                            sqlstr &= "," & Val(編集j4(12))
                            sqlstr &= "," & Val(編集j4(13))
                            sqlstr &= "," & Val(編集j4(14))
                            sqlstr &= "," & Val(編集j4(15))

                            sqlstr &= "," & "0"
                            sqlstr &= ", '" & System.DateTime.Today & "'"
                            sqlstr &= ")"
                            ' The INSERT's result is not checked, so a failure shows only if
                            ' ExecuteSql5 throws.
                            dbj.ExecuteSql5(sqlstr)
                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' Prefixing the function name tells the caller where the error arose, and the original
            ' exception is kept as InnerException.
            Throw New Exception("DJIY07015F15 " + ex.Message, ex)
        End Try

        ' Reached only after the loop ends without an exception, even when no record matched.
        DJIY07015F15 = True

    End Function


End Class
