' Copies qualifying records from the two-dimensional work array JISYFDW2 into table JISY08KF722
' for one prefecture, form type and year range. Each record whose form type and code "01" match,
' and whose derived year lies in range, must pass ワーク有 on its HCD. Its four companion records (REC
' 02, 04, 06 and 08) are then fetched through ワーク参照1 to supply the J1xxx–J4xxx values. Each row is
' written as an upsert: an UPDATE keyed on KBN and CHKKEY runs first, and an INSERT with the same
' values runs only when ExecuteSql5 returns zero or less.
Partial Public Class FPDCLASSjH30

#Region " 事務振分函数(令和2年2月～) "

    '事務振分函数(令和2年2月～)
    '  g開始年度        :  開始年度
    '  g終了年度        :  終了年度
    '  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     :  都道府県番号
    '  g様式            :  様式種別
    '  g区分            :  区分IN("2","5","Q")
    Public Function DJIY070221F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        Dim MrcFound As Boolean
        Dim sSQL As String

        ' The result stays False only when the work array is missing; every path that finishes the
        ' loop without an exception returns True.
        DJIY070221F13 = False

        Try

            ' JISYFDW2 must already be filled before this call; with no array, nothing is written
            ' and False is returned.
            If JISYFDW2 Is Nothing Then
                MrcFound = False
                DJIY070221F13 = MrcFound
                Exit Function
            End If

            sSQL = ""

            Dim Dt年度見出付与 As String

            ' The second dimension indexes records and the first indexes fields, so JISYFDW2(f, i)
            ' is field f of record i.
            For iLoop As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record whose year field is empty ends the scan, so any records placed
                ' after a gap are never processed.
                If JISYFDW2(0, iLoop) Is Nothing OrElse
                   JISYFDW2(0, iLoop) = "" Then
                    Exit For
                End If

                ' The year field is a two-digit offset from 2000: "18" gives 2018 and "20180101",
                ' and an empty or non-numeric value gives Val 0 and "20000101".
                Dim 年度文字 As String = (Val(JISYFDW2(0, iLoop)) + 2000).ToString("0000") & "0101"
                ' The parsed date is turned back into a date string in the current culture's
                ' format, so the range test below compares strings, not dates.
                Dt年度見出付与 = CStr(Date.Parse(年度文字.Substring(0, 4) & "/" & 年度文字.Substring(4, 2) & "/" & 年度文字.Substring(6, 2)))

                ' All four tests use And, not AndAlso, so every one is evaluated. The year bounds
                ' are compared as text, so g開始年度 and g終了年度 must use the same date string format as
                ' Dt年度見出付与.
                If JISYFDW2(7, iLoop) = g様式 And
                    JISYFDW2(3, iLoop) = "01" And
                    Dt年度見出付与 >= g開始年度 And
                    Dt年度見出付与 <= g終了年度 Then
                    '支部ユーザーから都道府県ユーザーに/ver28

                    Dim pTcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at "00" here and again as a literal in both statements, so the
                    ' key and the stored column always agree.
                    Dim pDiv As String = "00"
                    Dim pKbn As String = g区分

                    ' The key is year, six zeros, prefecture, HCD and DIV. For example, 2018,
                    ' "13", "005" and "00" give "20180000001300500". HCD is zero-padded here as in
                    ' the HCD column.
                    Dim pCheck As String = Date.Parse(Dt年度見出付与).ToString("yyyy") + "000000" + pTcd + Val(JISYFDW2(2, iLoop)).ToString("000") + Integer.Parse(pDiv).ToString("00")

                    ' Records whose HCD fails ワーク有 are skipped silently, with no database write.
                    If ワーク有(JISYFDW2(2, iLoop), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' Each lookup repeats this record's NENDO, TCD and HCD with a different
                        ' REC code and starts at iLoop + 1, the 1-based position of the current
                        ' record. If a returned array is shorter than the indexes read below, the
                        ' IndexOutOfRange error reaches the Catch and stops the whole run.
                        Dim 地域振分1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND " _
                                                                                   & "REC=02" & " AND " _
                                                                                   & "NENDO=" & JISYFDW2(0, iLoop) & " AND " _
                                                                                   & "TCD=" & JISYFDW2(1, iLoop) & " AND " _
                                                                                   & "HCD=" & JISYFDW2(2, iLoop), iLoop + 1)
                        Dim 地域振分2 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND " _
                                                                                   & "REC=04" & " AND " _
                                                                                   & "NENDO=" & JISYFDW2(0, iLoop) & " AND " _
                                                                                   & "TCD=" & JISYFDW2(1, iLoop) & " AND " _
                                                                                   & "HCD=" & JISYFDW2(2, iLoop), iLoop + 1)
                        Dim 地域振分3 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND " _
                                                                                   & "REC=06" & " AND " _
                                                                                   & "NENDO=" & JISYFDW2(0, iLoop) & " AND " _
                                                                                   & "TCD=" & JISYFDW2(1, iLoop) & " AND " _
                                                                                   & "HCD=" & JISYFDW2(2, iLoop), iLoop + 1)
                        Dim 地域振分4 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND " _
                                                                                   & "REC=08" & " AND " _
                                                                                   & "NENDO=" & JISYFDW2(0, iLoop) & " AND " _
                                                                                   & "TCD=" & JISYFDW2(1, iLoop) & " AND " _
                                                                                   & "HCD=" & JISYFDW2(2, iLoop), iLoop + 1)

                        ' The UPDATE targets the row identified by KBN and CHKKEY, so running the
                        ' function twice for the same inputs rewrites rows instead of duplicating
                        ' them.
                        sSQL = ""
                        sSQL = sSQL & "UPDATE " & "JISY08KF722"
                        sSQL = sSQL & "   SET "
                        sSQL = sSQL & "NENDO = '" & Dt年度見出付与 & "'"
                        sSQL = sSQL & ",TUKI = " & "null"
                        ' TCD is stored without leading zeros ("01" becomes 1), while CHKKEY keeps
                        ' the prefecture text exactly as passed. A non-numeric prefecture makes
                        ' Integer.Parse throw.
                        sSQL = sSQL & ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                        ' HCD goes into the SQL unquoted and zero-padded, so a field value of "5"
                        ' is written as 005.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, iLoop)).ToString("000")
                        sSQL = sSQL & ",DIV = " & "00"
                        sSQL = sSQL & ",KBN = '" & Replace(g区分, "'", "''") & "'"
                        sSQL = sSQL & ",CHKKEY = '" & Replace(pCheck, "'", "''") & "'"
                        ' The raw amount is divided by 100,000,000, so 250000000 is written as 2.5
                        ' and an empty field as 0.
                        sSQL = sSQL & ",J0151 = " & Val(JISYFDW2(78, iLoop)) / 100000000
                        ' For REC 02 and 04, fields 20 to 27 map to columns 01–06, 08 and 09, and
                        ' there is no column 07.
                        sSQL = sSQL & ",J1501 = " & Val(地域振分1(20))
                        sSQL = sSQL & ",J1502 = " & Val(地域振分1(21))
                        sSQL = sSQL & ",J1503 = " & Val(地域振分1(22))
                        sSQL = sSQL & ",J1504 = " & Val(地域振分1(23))
                        sSQL = sSQL & ",J1505 = " & Val(地域振分1(24))
                        sSQL = sSQL & ",J1506 = " & Val(地域振分1(25))
                        sSQL = sSQL & ",J1508 = " & Val(地域振分1(26))
                        sSQL = sSQL & ",J1509 = " & Val(地域振分1(27))
                        sSQL = sSQL & ",J2501 = " & Val(地域振分2(20))
                        sSQL = sSQL & ",J2502 = " & Val(地域振分2(21))
                        sSQL = sSQL & ",J2503 = " & Val(地域振分2(22))
                        sSQL = sSQL & ",J2504 = " & Val(地域振分2(23))
                        sSQL = sSQL & ",J2505 = " & Val(地域振分2(24))
                        sSQL = sSQL & ",J2506 = " & Val(地域振分2(25))
                        sSQL = sSQL & ",J2508 = " & Val(地域振分2(26))
                        sSQL = sSQL & ",J2509 = " & Val(地域振分2(27))
                        ' For REC 06 and 08 the fields start at 18 and there is no 06 or 07
                        ' column, so only seven values (18 to 24) are read.
                        sSQL = sSQL & ",J3501 = " & Val(地域振分3(18))
                        sSQL = sSQL & ",J3502 = " & Val(地域振分3(19))
                        sSQL = sSQL & ",J3503 = " & Val(地域振分3(20))
                        sSQL = sSQL & ",J3504 = " & Val(地域振分3(21))
                        sSQL = sSQL & ",J3505 = " & Val(地域振分3(22))
                        sSQL = sSQL & ",J3508 = " & Val(地域振分3(23))
                        sSQL = sSQL & ",J3509 = " & Val(地域振分3(24))
                        sSQL = sSQL & ",J4501 = " & Val(地域振分4(18))
                        sSQL = sSQL & ",J4502 = " & Val(地域振分4(19))
                        sSQL = sSQL & ",J4503 = " & Val(地域振分4(20))
                        sSQL = sSQL & ",J4504 = " & Val(地域振分4(21))
                        sSQL = sSQL & ",J4505 = " & Val(地域振分4(22))
                        sSQL = sSQL & ",J4508 = " & Val(地域振分4(23))
                        sSQL = sSQL & ",J4509 = " & Val(地域振分4(24))

                        ' Every write resets SEL to 0 and stamps CDATE with today's date as a date
                        ' string.
                        sSQL = sSQL & ",SEL = " & "0"
                        sSQL = sSQL & ",CDATE = '" & CDate(Date.Today) & "'"

                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "KBN = '" & Replace(pKbn, "'", "''") & "'"
                        sSQL = sSQL & " AND CHKKEY = '" & Replace(pCheck, "'", "''") & "'"

                        ' ExecuteSql5's result is read as an affected-row count. Zero or less
                        ' means no row had this key, so the same values are inserted instead.
                        If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then

                            ' The column list and the Values list must stay in the same order and
                            ' count; any column added to the UPDATE needs a matching entry in both
                            ' lists here.
                            sSQL = ""
                            sSQL = sSQL & "Insert Into " & "JISY08KF722"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",KBN"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J1501"
                            sSQL = sSQL & ",J1502"
                            sSQL = sSQL & ",J1503"
                            sSQL = sSQL & ",J1504"
                            sSQL = sSQL & ",J1505"
                            sSQL = sSQL & ",J1506"
                            sSQL = sSQL & ",J1508"
                            sSQL = sSQL & ",J1509"
                            sSQL = sSQL & ",J2501"
                            sSQL = sSQL & ",J2502"
                            sSQL = sSQL & ",J2503"
                            sSQL = sSQL & ",J2504"
                            sSQL = sSQL & ",J2505"
                            sSQL = sSQL & ",J2506"
                            sSQL = sSQL & ",J2508"
                            sSQL = sSQL & ",J2509"
                            sSQL = sSQL & ",J3501"
                            sSQL = sSQL & ",J3502"
                            sSQL = sSQL & ",J3503"
                            sSQL = sSQL & ",J3504"
                            sSQL = sSQL & ",J3505"
                            sSQL = sSQL & ",J3508"
                            sSQL = sSQL & ",J3509"
                            sSQL = sSQL & ",J4501"
                            sSQL = sSQL & ",J4502"
                            sSQL = sSQL & ",J4503"
                            sSQL = sSQL & ",J4504"
                            sSQL = sSQL & ",J4505"
                            sSQL = sSQL & ",J4508"
                            sSQL = sSQL & ",J4509"
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            sSQL = sSQL & ") Values  ("
                            ' These values repeat the UPDATE's SET values one for one, so the
                            ' inserted row matches what the UPDATE would have produced.
                            sSQL = sSQL & " '" & Dt年度見出付与 & "'"
                            sSQL = sSQL & ", " & "null"
                            sSQL = sSQL & "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            sSQL = sSQL & "," & Val(JISYFDW2(2, iLoop)).ToString("000")
                            sSQL = sSQL & "," & "00"
                            sSQL = sSQL & ", '" & Replace(g区分, "'", "''") & "'"
                            sSQL = sSQL & ",'" & Replace(pCheck, "'", "''") & "'"
                            sSQL = sSQL & "," & Val(JISYFDW2(78, iLoop)) / 100000000
                            sSQL = sSQL & "," & Val(地域振分1(20))
                            sSQL = sSQL & "," & Val(地域振分1(21))
                            sSQL = sSQL & "," & Val(地域振分1(22))
                            sSQL = sSQL & "," & Val(地域振分1(23))
                            sSQL = sSQL & "," & Val(地域振分1(24))
                            sSQL = sSQL & "," & Val(地域振分1(25))
                            sSQL = sSQL & "," & Val(地域振分1(26))
                            sSQL = sSQL & "," & Val(地域振分1(27))
                            sSQL = sSQL & "," & Val(地域振分2(20))
                            sSQL = sSQL & "," & Val(地域振分2(21))
                            sSQL = sSQL & "," & Val(地域振分2(22))
                            sSQL = sSQL & "," & Val(地域振分2(23))
                            sSQL = sSQL & "," & Val(地域振分2(24))
                            sSQL = sSQL & "," & Val(地域振分2(25))
                            sSQL = sSQL & "," & Val(地域振分2(26))
                            sSQL = sSQL & "," & Val(地域振分2(27))
                            sSQL = sSQL & "," & Val(地域振分3(18))
                            sSQL = sSQL & "," & Val(地域振分3(19))
                            sSQL = sSQL & "," & Val(地域振分3(20))
                            sSQL = sSQL & "," & Val(地域振分3(21))
                            sSQL = sSQL & "," & Val(地域振分3(22))
                            sSQL = sSQL & "," & Val(地域振分3(23))
                            sSQL = sSQL & "," & Val(地域振分3(24))
                            sSQL = sSQL & "," & Val(地域振分4(18))
                            sSQL = sSQL & "," & Val(地域振分4(19))
                            sSQL = sSQL & "," & Val(地域振分4(20))
                            sSQL = sSQL & "," & Val(地域振分4(21))
                            sSQL = sSQL & "," & Val(地域振分4(22))
                            sSQL = sSQL & "," & Val(地域振分4(23))
                            sSQL = sSQL & "," & Val(地域振分4(24))
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & CDate(Date.Today) & "'"
                            sSQL = sSQL & ")"

                            If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then

                            End If

                        End If

                    End If

                End If

            Next iLoop

        Catch ex As Exception
            ' Any failure, whether from parsing, a lookup or SQL, stops the loop. The error is
            ' rethrown with the function name and KBN prefixed and the original kept as the inner
            ' exception, and rows already written stay in the table.
            Throw New Exception("DJIY070221F13(" & g区分 & ") " & ex.Message, ex)
        End Try

        DJIY070221F13 = True

    End Function

#End Region

End Class
