' Copies form Y06011 records from the two-dimensional work array JISYFDW2 into table JISY07011,
' writing one table row for each qualifying array record. For each record of kind 01 whose year
' falls in the requested range, the function first checks the record's HCD with ワーク有. It then
' fetches the matching kind 02 partner record with ワーク参照1 and folds both records into one SQL
' statement. That statement is an UPDATE matched on the composed key CHKKEY, and an INSERT of the
' same 164 columns runs only when the UPDATE reports no row. JISYFDW2 must be loaded and dbj
' usable before the call, because every step reads or writes through them.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 自動仕訳作成（施設整備費補助金内訳(その１)）(Y060111)
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">団体番号</param>
    ''' <returns>正常終了ならTrue</returns>
    Public Function DJIY0601111(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False. The only path that returns this value is the null check
        ' below, because every exception is rethrown instead of being turned into a False result.
        DJIY0601111 = False

        ' Any failure inside ends in the Catch and is rethrown. That includes an index past the
        ' end of JISYFDW2 or wj2, a Nothing value reaching Trim, and a date that DateTime.Parse
        ' rejects.
        Try
            ' With no work array there is nothing to copy, so the function reports False. This is
            ' the only case where it returns False rather than True or an exception.
            If JISYFDW2 Is Nothing Then
                DJIY0601111 = False
                Exit Function
            End If
            ' One buffer is reused for every statement. It is cleared before the UPDATE and again
            ' before the INSERT, so no text from an earlier record or from the UPDATE leaks into
            ' the next statement.
            Dim sqlxx As String = ""

            ' The second dimension indexes records and the first indexes fields, so JISYFDW2(f, i)
            ' is field f of record i. A qualifying record reads fields up to index 50, so the
            ' first dimension needs at least 51 entries or the Catch is reached.
            For i = 0 To JISYFDW2.GetLength(1) - 1 'NET20171103
                ' A blank or Nothing year field ends the whole scan, not just this record. Records
                ' after the first blank one are never examined, so filled records must sit
                ' together from index 0 onward.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Field 0 holds the year as an offset from 2000. For example "17" gives Val 17,
                ' then 2017, formatted "2017" and suffixed to "20170101". Text that Val cannot
                ' read counts as 0, which gives "20000101".
                Dim g年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The eight characters are cut into "2017/01/01" for DateTime.Parse. The midnight
                ' DateTime that results is converted implicitly to a String in the current
                ' culture's date format. That text is what NENDO stores, what the range test
                ' compares, and what every Refer lookup filters on.
                Dim s作成年度 As String = DateTime.Parse(g年度.Substring(0,4) & "/" & g年度.Substring(4,2) & "/" & g年度.Substring(6,2))
                ' Only form Y06011 records of kind "01" are handled here; their kind "02" partners
                ' are fetched below. The year test compares Strings, not dates, so g開始年度 and g終了年度
                ' must be written in the same text form as s作成年度 for the two bounds to act as an
                ' inclusive range.
                If JISYFDW2(7, i) = "Y06011" And JISYFDW2(3, i) = "01" And s作成年度 >= g開始年度 And s作成年度 <= g終了年度 Then
                    ' wtihodana and wwt feed only the key built next. wwt "00" goes through
                    ' Integer.Parse and back out as "00".
                    Dim wtihodana As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim wwt As String = "00"
                    ' CHKKEY joins the four-digit year, six zeros, the caller's gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' unpadded, field 2 padded to three digits, and "00". For year 2017, code "13"
                    ' and field 2 "5" the parts are "2017000000", "13", "005" and "00", giving
                    ' "20170000001300500". The year comes from parsing s作成年度 again, so that text
                    ' must round-trip through DateTime.Parse.
                    Dim g主キー As String = DateTime.Parse(s作成年度).ToString("yyyy") & "000000" & wtihodana & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wwt).ToString("00")
                    ' The nine primary groups begin at fields 10, 14, 18 and so on up to 42, four
                    ' fields apart. Each group is a code text followed by three numbers in the
                    ' next three fields. The texts are held here because each one is cut into
                    ' pieces and used as a lookup key. They must not be Nothing, because Trim is
                    ' called on each one.
                    Dim g事業機構名称１101 As String = JISYFDW2(10, i)
                    Dim g事業機構名称１201 As String = JISYFDW2(14, i)
                    Dim g事業機構名称１301 As String = JISYFDW2(18, i)
                    Dim g事業機構名称１401 As String = JISYFDW2(22, i)
                    Dim g事業機構名称１501 As String = JISYFDW2(26, i)
                    Dim g事業機構名称１601 As String = JISYFDW2(30, i)
                    Dim g事業機構名称１701 As String = JISYFDW2(34, i)
                    Dim g事業機構名称１801 As String = JISYFDW2(38, i)
                    Dim g事業機構名称１901 As String = JISYFDW2(42, i)
                    ' The record is written only when ワーク有 returns True. It is called with the
                    ' record's field 2 against 保険者マスタ column HCD, filtered to TCD equal to the
                    ' caller's code and SEL=1. Otherwise the record is skipped and no SQL runs for
                    ' it.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        ' The partner filter asks for kind 02 of the same form. It takes NENDO,
                        ' TCD and HCD from fields 0, 1 and 2 exactly as stored, so the partner is
                        ' matched on the array's raw text, not on the converted year or the padded
                        ' HCD.
                        Dim wk2 As String = "様式=Y06011 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i)
                        ' ワーク参照1 receives the array's name as text and i + 1, one past the current
                        ' record index, as its last argument. The returned wj2 is read at indices
                        ' 0 to 42, so it needs at least 43 entries or the access throws into the
                        ' Catch.
                        Dim wj2() As String = ワーク参照1("JISYFDW2", "DATA[]", wk2, i + 1)
                        ' The partner's nine groups follow the primary layout shifted down. Code
                        ' texts are at 2, 6, 10 and so on up to 34, each followed by its three
                        ' numbers. wj2(0) and wj2(1) come before the groups and wj2(39) to wj2(42)
                        ' come after.
                        Dim W事業機構名称１102 As String = wj2(2)
                        Dim W事業機構名称１202 As String = wj2(6)
                        Dim W事業機構名称１302 As String = wj2(10)
                        Dim W事業機構名称１402 As String = wj2(14)
                        Dim W事業機構名称１502 As String = wj2(18)
                        Dim W事業機構名称１602 As String = wj2(22)
                        Dim W事業機構名称１702 As String = wj2(26)
                        Dim W事業機構名称１802 As String = wj2(30)
                        Dim W事業機構名称１902 As String = wj2(34)
                        ' The UPDATE writes the same values the INSERT would. Each value is
                        ' spliced in as a literal: text is wrapped in single quotes with every
                        ' inner quote doubled, and numbers pass through Val.
                        sqlxx = ""
                        sqlxx &= "UPDATE JISY07011"
                        sqlxx &= "   SET "
                        ' NENDO stores the date text for January 1 of the record year, not a bare
                        ' year number, so readers of the table see the same form the range test
                        ' used.
                        sqlxx &= "NENDO = '" & s作成年度 & "'"
                        ' TUKI is cleared to NULL and DIV fixed at 00 on every write, which
                        ' matches the "00" tail of CHKKEY.
                        sqlxx &= ",TUKI = null"
                        ' TCD takes the caller's code exactly as passed, with no quotes, while HCD
                        ' takes the three-digit form of field 2, for example 005.
                        sqlxx &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sqlxx &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sqlxx &= ",DIV = 00"
                        sqlxx &= ",CHKKEY = '" & g主キー & "'"
                        ' J1021 and J1031 take fields 8 and 9 of the primary record. Val turns
                        ' blank or unreadable text into 0, so each numeric literal always has a
                        ' value.
                        sqlxx &= ",J1021 = " & Val(JISYFDW2(8, i))
                        sqlxx &= ",J1031 = " & Val(JISYFDW2(9, i))
                        ' Primary group 1 starts here. J100101 gets field 10 in full, and J100201,
                        ' J100301 and J100401 get its characters 1-2, 3-4 and 5-6. For "123456"
                        ' the pieces are "12", "34" and "56". For "1234" the third piece is empty,
                        ' because Mid past the end returns an empty string.
                        sqlxx &= ",J100101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' The blank test trims the text but Mid cuts the untrimmed text, so
                        ' leading spaces shift every piece. A value made only of spaces writes
                        ' three empty strings.
                        sqlxx &= ",J100201 = '" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100301 = '" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100401 = '" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 5, 2).Replace("'", "''"), "") & "'"
                        ' g年度 always has eight characters here, so only the group's code decides
                        ' whether a lookup happens. Refer is called on 附表事業名 for 中名称, filtered by
                        ' the NENDO text, 区分=2 and the trimmed code, and its result is written
                        ' with quotes doubled. A blank code writes an empty string without calling
                        ' Refer.
                        If g年度.Trim <> "" And g事業機構名称１101.Trim <> "" Then
                            sqlxx &= ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104001 = ''"
                        End If
                        sqlxx &= ",J104101 = " & Val(JISYFDW2(11, i))
                        ' J104401 is field 12 divided by 100000, so "250000" is stored as 2.5.
                        ' Fields 11 and 13 are copied unscaled. The same scaling applies to the
                        ' third field of every group, in both records.
                        sqlxx &= ",J104401 = " & Val(JISYFDW2(12, i)) / 100000
                        sqlxx &= ",J104501 = " & Val(JISYFDW2(13, i))
                        ' Group 2 repeats the pattern on fields 14 to 17 into the columns ending
                        ' in 02. The text goes whole into J100102, then as three pieces into
                        ' J100202 to J100402.
                        sqlxx &= ",J100102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        sqlxx &= ",J100202 = '" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100302 = '" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100402 = '" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 5, 2).Replace("'", "''"), "") & "'"
                        ' Each group calls Refer separately with its own code. One record can
                        ' therefore cost 18 lookups for the UPDATE and 18 more if the INSERT also
                        ' runs.
                        If g年度.Trim <> "" And g事業機構名称１201.Trim <> "" Then
                            sqlxx &= ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１201.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104002 = ''"
                        End If
                        sqlxx &= ",J104102 = " & Val(JISYFDW2(15, i))
                        sqlxx &= ",J104402 = " & Val(JISYFDW2(16, i)) / 100000
                        sqlxx &= ",J104502 = " & Val(JISYFDW2(17, i))
                        ' Group 3 reads fields 18 to 21 into the columns ending in 03, with field
                        ' 20 scaled by 100000.
                        sqlxx &= ",J100103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        sqlxx &= ",J100203 = '" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100303 = '" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100403 = '" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１301.Trim <> "" Then
                            sqlxx &= ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１301.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104003 = ''"
                        End If
                        sqlxx &= ",J104103 = " & Val(JISYFDW2(19, i))
                        sqlxx &= ",J104403 = " & Val(JISYFDW2(20, i)) / 100000
                        sqlxx &= ",J104503 = " & Val(JISYFDW2(21, i))
                        ' Group 4 reads fields 22 to 25 into the columns ending in 04, with field
                        ' 24 scaled by 100000.
                        sqlxx &= ",J100104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        sqlxx &= ",J100204 = '" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100304 = '" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100404 = '" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１401.Trim <> "" Then
                            sqlxx &= ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104004 = ''"
                        End If
                        sqlxx &= ",J104104 = " & Val(JISYFDW2(23, i))
                        sqlxx &= ",J104404 = " & Val(JISYFDW2(24, i)) / 100000
                        sqlxx &= ",J104504 = " & Val(JISYFDW2(25, i))
                        ' Group 5 reads fields 26 to 29 into the columns ending in 05, with field
                        ' 28 scaled by 100000.
                        sqlxx &= ",J100105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        sqlxx &= ",J100205 = '" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100305 = '" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100405 = '" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１501.Trim <> "" Then
                            sqlxx &= ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１501.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104005 = ''"
                        End If
                        sqlxx &= ",J104105 = " & Val(JISYFDW2(27, i))
                        sqlxx &= ",J104405 = " & Val(JISYFDW2(28, i)) / 100000
                        sqlxx &= ",J104505 = " & Val(JISYFDW2(29, i))
                        ' Group 6 reads fields 30 to 33 into the columns ending in 06, with field
                        ' 32 scaled by 100000.
                        sqlxx &= ",J100106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        sqlxx &= ",J100206 = '" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100306 = '" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100406 = '" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１601.Trim <> "" Then
                            sqlxx &= ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１601.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104006 = ''"
                        End If
                        sqlxx &= ",J104106 = " & Val(JISYFDW2(31, i))
                        sqlxx &= ",J104406 = " & Val(JISYFDW2(32, i)) / 100000
                        sqlxx &= ",J104506 = " & Val(JISYFDW2(33, i))
                        ' Group 7 reads fields 34 to 37 into the columns ending in 07, with field
                        ' 36 scaled by 100000.
                        sqlxx &= ",J100107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        sqlxx &= ",J100207 = '" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100307 = '" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100407 = '" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１701.Trim <> "" Then
                            sqlxx &= ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１701.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104007 = ''"
                        End If
                        sqlxx &= ",J104107 = " & Val(JISYFDW2(35, i))
                        sqlxx &= ",J104407 = " & Val(JISYFDW2(36, i)) / 100000
                        sqlxx &= ",J104507 = " & Val(JISYFDW2(37, i))
                        ' Group 8 reads fields 38 to 41 into the columns ending in 08, with field
                        ' 40 scaled by 100000.
                        sqlxx &= ",J100108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        sqlxx &= ",J100208 = '" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100308 = '" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100408 = '" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１801.Trim <> "" Then
                            sqlxx &= ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１801.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104008 = ''"
                        End If
                        sqlxx &= ",J104108 = " & Val(JISYFDW2(39, i))
                        sqlxx &= ",J104408 = " & Val(JISYFDW2(40, i)) / 100000
                        sqlxx &= ",J104508 = " & Val(JISYFDW2(41, i))
                        ' Group 9, the last primary group, reads fields 42 to 45 into the columns
                        ' ending in 09, with field 44 scaled by 100000.
                        sqlxx &= ",J100109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        sqlxx &= ",J100209 = '" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100309 = '" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J100409 = '" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And g事業機構名称１901.Trim <> "" Then
                            sqlxx &= ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１901.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J104009 = ''"
                        End If
                        sqlxx &= ",J104109 = " & Val(JISYFDW2(43, i))
                        sqlxx &= ",J104409 = " & Val(JISYFDW2(44, i)) / 100000
                        sqlxx &= ",J104509 = " & Val(JISYFDW2(45, i))
                        ' J1201, J1205, J1211 and J1215 take fields 47 to 50 unscaled. Field 50 is
                        ' the highest field read, which sets the 51-entry minimum for the first
                        ' dimension.
                        sqlxx &= ",J1201 = " & Val(JISYFDW2(47, i))
                        sqlxx &= ",J1205 = " & Val(JISYFDW2(48, i))
                        sqlxx &= ",J1211 = " & Val(JISYFDW2(49, i))
                        sqlxx &= ",J1215 = " & Val(JISYFDW2(50, i))
                        ' The partner record's part starts here. wj2(0) and wj2(1) go to J2021 and
                        ' J2031, so the J2 columns mirror the J1 columns filled from the primary
                        ' record.
                        sqlxx &= ",J2021 = " & Val(wj2(0))
                        sqlxx &= ",J2031 = " & Val(wj2(1))
                        ' Partner group 1 takes wj2(2) whole and in three pieces, then its lookup,
                        ' then wj2(3), wj2(4) divided by 100000, and wj2(5).
                        sqlxx &= ",J200101 = '" & Replace(wj2(2), "'", "''") & "'"
                        sqlxx &= ",J200201 = '" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200301 = '" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200401 = '" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 5, 2).Replace("'", "''"), "") & "'"
                        ' The partner's codes are looked up under the primary record's NENDO text.
                        ' s作成年度 comes from field 0 of the primary record, not from wj2, although
                        ' the filter above already requires the two to share NENDO.
                        If g年度.Trim <> "" And W事業機構名称１102.Trim <> "" Then
                            sqlxx &= ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204001 = ''"
                        End If
                        sqlxx &= ",J204101 = " & Val(wj2(3))
                        sqlxx &= ",J204401 = " & Val(wj2(4)) / 100000
                        sqlxx &= ",J204501 = " & Val(wj2(5))
                        ' Partner group 2 reads wj2(6) to wj2(9) into the J2 columns ending in 02.
                        sqlxx &= ",J200102 = '" & Replace(wj2(6), "'", "''") & "'"
                        sqlxx &= ",J200202 = '" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200302 = '" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200402 = '" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１202.Trim <> "" Then
                            sqlxx &= ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１202.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204002 = ''"
                        End If
                        sqlxx &= ",J204102 = " & Val(wj2(7))
                        sqlxx &= ",J204402 = " & Val(wj2(8)) / 100000
                        sqlxx &= ",J204502 = " & Val(wj2(9))
                        ' Partner group 3 reads wj2(10) to wj2(13) into the columns ending in 03.
                        sqlxx &= ",J200103 = '" & Replace(wj2(10), "'", "''") & "'"
                        sqlxx &= ",J200203 = '" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200303 = '" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200403 = '" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１302.Trim <> "" Then
                            sqlxx &= ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１302.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204003 = ''"
                        End If
                        sqlxx &= ",J204103 = " & Val(wj2(11))
                        sqlxx &= ",J204403 = " & Val(wj2(12)) / 100000
                        sqlxx &= ",J204503 = " & Val(wj2(13))
                        ' Partner group 4 reads wj2(14) to wj2(17) into the columns ending in 04.
                        sqlxx &= ",J200104 = '" & Replace(wj2(14), "'", "''") & "'"
                        sqlxx &= ",J200204 = '" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200304 = '" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200404 = '" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１402.Trim <> "" Then
                            sqlxx &= ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１402.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204004 = ''"
                        End If
                        sqlxx &= ",J204104 = " & Val(wj2(15))
                        sqlxx &= ",J204404 = " & Val(wj2(16)) / 100000
                        sqlxx &= ",J204504 = " & Val(wj2(17))
                        ' Partner group 5 reads wj2(18) to wj2(21) into the columns ending in 05.
                        sqlxx &= ",J200105 = '" & Replace(wj2(18), "'", "''") & "'"
                        sqlxx &= ",J200205 = '" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200305 = '" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200405 = '" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１502.Trim <> "" Then
                            sqlxx &= ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１502.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204005 = ''"
                        End If
                        sqlxx &= ",J204105 = " & Val(wj2(19))
                        sqlxx &= ",J204405 = " & Val(wj2(20)) / 100000
                        sqlxx &= ",J204505 = " & Val(wj2(21))
                        ' Partner group 6 reads wj2(22) to wj2(25) into the columns ending in 06.
                        sqlxx &= ",J200106 = '" & Replace(wj2(22), "'", "''") & "'"
                        sqlxx &= ",J200206 = '" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200306 = '" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200406 = '" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１602.Trim <> "" Then
                            sqlxx &= ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１602.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204006 = ''"
                        End If
                        sqlxx &= ",J204106 = " & Val(wj2(23))
                        sqlxx &= ",J204406 = " & Val(wj2(24)) / 100000
                        sqlxx &= ",J204506 = " & Val(wj2(25))
                        ' Partner group 7 reads wj2(26) to wj2(29) into the columns ending in 07.
                        sqlxx &= ",J200107 = '" & Replace(wj2(26), "'", "''") & "'"
                        sqlxx &= ",J200207 = '" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200307 = '" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200407 = '" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１702.Trim <> "" Then
                            sqlxx &= ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１702.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204007 = ''"
                        End If
                        sqlxx &= ",J204107 = " & Val(wj2(27))
                        sqlxx &= ",J204407 = " & Val(wj2(28)) / 100000
                        sqlxx &= ",J204507 = " & Val(wj2(29))
                        ' Partner group 8 reads wj2(30) to wj2(33) into the columns ending in 08.
                        sqlxx &= ",J200108 = '" & Replace(wj2(30), "'", "''") & "'"
                        sqlxx &= ",J200208 = '" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200308 = '" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200408 = '" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１802.Trim <> "" Then
                            sqlxx &= ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１802.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204008 = ''"
                        End If
                        sqlxx &= ",J204108 = " & Val(wj2(31))
                        sqlxx &= ",J204408 = " & Val(wj2(32)) / 100000
                        sqlxx &= ",J204508 = " & Val(wj2(33))
                        ' Partner group 9 reads wj2(34) to wj2(37) into the columns ending in 09.
                        sqlxx &= ",J200109 = '" & Replace(wj2(34), "'", "''") & "'"
                        sqlxx &= ",J200209 = '" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 1, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200309 = '" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 3, 2).Replace("'", "''"), "") & "'"
                        sqlxx &= ",J200409 = '" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 5, 2).Replace("'", "''"), "") & "'"
                        If g年度.Trim <> "" And W事業機構名称１902.Trim <> "" Then
                            sqlxx &= ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１902.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sqlxx &= ",J204009 = ''"
                        End If
                        sqlxx &= ",J204109 = " & Val(wj2(35))
                        sqlxx &= ",J204409 = " & Val(wj2(36)) / 100000
                        sqlxx &= ",J204509 = " & Val(wj2(37))
                        ' J2201 to J2215 take wj2(39) to wj2(42) unscaled, mirroring J1201 to
                        ' J1215 from the primary record.
                        sqlxx &= ",J2201 = " & Val(wj2(39))
                        sqlxx &= ",J2205 = " & Val(wj2(40))
                        sqlxx &= ",J2211 = " & Val(wj2(41))
                        sqlxx &= ",J2215 = " & Val(wj2(42))
                        ' SEL is set to 0 and CDATE to today, so every write, whether update or
                        ' insert, stamps the row with the run date.
                        sqlxx &= ",SEL = 0"
                        ' DateTime.Today is converted by the concatenation into the current
                        ' culture's date text.
                        sqlxx &= ",CDATE = '" & DateTime.Today & "'"
                        sqlxx &= " WHERE "
                        ' Only the composed CHKKEY selects the row. The key's source columns
                        ' NENDO, TCD, HCD and DIV are rewritten with the same values that produced
                        ' the key.
                        sqlxx &= "CHKKEY = '" & g主キー & "'"
                        ' A result of zero or less from ExecuteSql5 is taken to mean that no row
                        ' carries this key, and the INSERT follows. A positive result ends the
                        ' work on this record.
                        If dbj.ExecuteSql5(sqlxx) <= 0 Then
                            'Update対象がなかった場合はInsertする
                            sqlxx = ""
                            ' The column list has 164 names, and the VALUES list must keep the
                            ' same count and order. The order is the six key columns, J1021 and
                            ' J1031, nine primary groups of eight, J1201 to J1215, J2021 and
                            ' J2031, nine partner groups of eight, J2201 to J2215, then SEL and
                            ' CDATE. Adding or moving a name in only one list shifts every later
                            ' value into the wrong column.
                            sqlxx &= "Insert Into JISY07011"
                            sqlxx &= "  ("
                            sqlxx &= "NENDO"
                            sqlxx &= ",TUKI"
                            sqlxx &= ",TCD"
                            sqlxx &= ",HCD"
                            sqlxx &= ",DIV"
                            sqlxx &= ",CHKKEY"
                            sqlxx &= ",J1021"
                            sqlxx &= ",J1031"
                            sqlxx &= ",J100101"
                            sqlxx &= ",J100201"
                            sqlxx &= ",J100301"
                            sqlxx &= ",J100401"
                            sqlxx &= ",J104001"
                            sqlxx &= ",J104101"
                            sqlxx &= ",J104401"
                            sqlxx &= ",J104501"
                            sqlxx &= ",J100102"
                            sqlxx &= ",J100202"
                            sqlxx &= ",J100302"
                            sqlxx &= ",J100402"
                            sqlxx &= ",J104002"
                            sqlxx &= ",J104102"
                            sqlxx &= ",J104402"
                            sqlxx &= ",J104502"
                            sqlxx &= ",J100103"
                            sqlxx &= ",J100203"
                            sqlxx &= ",J100303"
                            sqlxx &= ",J100403"
                            sqlxx &= ",J104003"
                            sqlxx &= ",J104103"
                            sqlxx &= ",J104403"
                            sqlxx &= ",J104503"
                            sqlxx &= ",J100104"
                            sqlxx &= ",J100204"
                            sqlxx &= ",J100304"
                            sqlxx &= ",J100404"
                            sqlxx &= ",J104004"
                            sqlxx &= ",J104104"
                            sqlxx &= ",J104404"
                            sqlxx &= ",J104504"
                            sqlxx &= ",J100105"
                            sqlxx &= ",J100205"
                            sqlxx &= ",J100305"
                            sqlxx &= ",J100405"
                            sqlxx &= ",J104005"
                            sqlxx &= ",J104105"
                            sqlxx &= ",J104405"
                            sqlxx &= ",J104505"
                            sqlxx &= ",J100106"
                            sqlxx &= ",J100206"
                            sqlxx &= ",J100306"
                            sqlxx &= ",J100406"
                            sqlxx &= ",J104006"
                            sqlxx &= ",J104106"
                            sqlxx &= ",J104406"
                            sqlxx &= ",J104506"
                            sqlxx &= ",J100107"
                            sqlxx &= ",J100207"
                            sqlxx &= ",J100307"
                            sqlxx &= ",J100407"
                            sqlxx &= ",J104007"
                            sqlxx &= ",J104107"
                            sqlxx &= ",J104407"
                            sqlxx &= ",J104507"
                            sqlxx &= ",J100108"
                            sqlxx &= ",J100208"
                            sqlxx &= ",J100308"
                            sqlxx &= ",J100408"
                            sqlxx &= ",J104008"
                            sqlxx &= ",J104108"
                            sqlxx &= ",J104408"
                            sqlxx &= ",J104508"
                            sqlxx &= ",J100109"
                            sqlxx &= ",J100209"
                            sqlxx &= ",J100309"
                            sqlxx &= ",J100409"
                            sqlxx &= ",J104009"
                            sqlxx &= ",J104109"
                            sqlxx &= ",J104409"
                            sqlxx &= ",J104509"
                            sqlxx &= ",J1201"
                            sqlxx &= ",J1205"
                            sqlxx &= ",J1211"
                            sqlxx &= ",J1215"
                            sqlxx &= ",J2021"
                            sqlxx &= ",J2031"
                            sqlxx &= ",J200101"
                            sqlxx &= ",J200201"
                            sqlxx &= ",J200301"
                            sqlxx &= ",J200401"
                            sqlxx &= ",J204001"
                            sqlxx &= ",J204101"
                            sqlxx &= ",J204401"
                            sqlxx &= ",J204501"
                            sqlxx &= ",J200102"
                            sqlxx &= ",J200202"
                            sqlxx &= ",J200302"
                            sqlxx &= ",J200402"
                            sqlxx &= ",J204002"
                            sqlxx &= ",J204102"
                            sqlxx &= ",J204402"
                            sqlxx &= ",J204502"
                            sqlxx &= ",J200103"
                            sqlxx &= ",J200203"
                            sqlxx &= ",J200303"
                            sqlxx &= ",J200403"
                            sqlxx &= ",J204003"
                            sqlxx &= ",J204103"
                            sqlxx &= ",J204403"
                            sqlxx &= ",J204503"
                            sqlxx &= ",J200104"
                            sqlxx &= ",J200204"
                            sqlxx &= ",J200304"
                            sqlxx &= ",J200404"
                            sqlxx &= ",J204004"
                            sqlxx &= ",J204104"
                            sqlxx &= ",J204404"
                            sqlxx &= ",J204504"
                            sqlxx &= ",J200105"
                            sqlxx &= ",J200205"
                            sqlxx &= ",J200305"
                            sqlxx &= ",J200405"
                            sqlxx &= ",J204005"
                            sqlxx &= ",J204105"
                            sqlxx &= ",J204405"
                            sqlxx &= ",J204505"
                            sqlxx &= ",J200106"
                            sqlxx &= ",J200206"
                            sqlxx &= ",J200306"
                            sqlxx &= ",J200406"
                            sqlxx &= ",J204006"
                            sqlxx &= ",J204106"
                            sqlxx &= ",J204406"
                            sqlxx &= ",J204506"
                            sqlxx &= ",J200107"
                            sqlxx &= ",J200207"
                            sqlxx &= ",J200307"
                            sqlxx &= ",J200407"
                            sqlxx &= ",J204007"
                            sqlxx &= ",J204107"
                            sqlxx &= ",J204407"
                            sqlxx &= ",J204507"
                            sqlxx &= ",J200108"
                            sqlxx &= ",J200208"
                            sqlxx &= ",J200308"
                            sqlxx &= ",J200408"
                            sqlxx &= ",J204008"
                            sqlxx &= ",J204108"
                            sqlxx &= ",J204408"
                            sqlxx &= ",J204508"
                            sqlxx &= ",J200109"
                            sqlxx &= ",J200209"
                            sqlxx &= ",J200309"
                            sqlxx &= ",J200409"
                            sqlxx &= ",J204009"
                            sqlxx &= ",J204109"
                            sqlxx &= ",J204409"
                            sqlxx &= ",J204509"
                            sqlxx &= ",J2201"
                            sqlxx &= ",J2205"
                            sqlxx &= ",J2211"
                            sqlxx &= ",J2215"
                            sqlxx &= ",SEL"
                            sqlxx &= ",CDATE"
                            ' The values are built with the same expressions as the UPDATE, in
                            ' column-list order. An edit to one statement must be copied to the
                            ' other, or updated rows and inserted rows will differ for the same
                            ' record.
                            sqlxx &= ") Values  ("
                            ' The list opens with the NENDO text, NULL for TUKI, the raw caller
                            ' code for TCD, the padded HCD, 00 for DIV, and the key, matching the
                            ' first six names.
                            sqlxx &= " '" & s作成年度 & "'"
                            sqlxx &= ", null"
                            sqlxx &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sqlxx &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            sqlxx &= "," & "00"
                            sqlxx &= ",'" & g主キー & "'"
                            sqlxx &= "," & Val(JISYFDW2(8, i))
                            sqlxx &= "," & Val(JISYFDW2(9, i))
                            ' Primary group 1 values come from fields 10 to 13 in the column
                            ' order: whole text, three pieces, lookup, then three numbers.
                            sqlxx &= ", '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            ' The pieces and the Refer lookup are computed again here rather than
                            ' taken from the UPDATE text, so Refer runs a second time for each
                            ' non-blank group.
                            sqlxx &= ",'" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１101.Trim <> "", Mid(g事業機構名称１101, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１101.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(11, i))
                            sqlxx &= "," & Val(JISYFDW2(12, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(13, i))
                            ' Groups 2 to 9 follow at fields 14, 18 and so on up to 42, each with
                            ' the same eight values and its own Refer call.
                            sqlxx &= ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１201.Trim <> "", Mid(g事業機構名称１201, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１201.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１201.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(15, i))
                            sqlxx &= "," & Val(JISYFDW2(16, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(17, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１301.Trim <> "", Mid(g事業機構名称１301, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１301.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１301.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(19, i))
                            sqlxx &= "," & Val(JISYFDW2(20, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(21, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１401.Trim <> "", Mid(g事業機構名称１401, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１401.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(23, i))
                            sqlxx &= "," & Val(JISYFDW2(24, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(25, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１501.Trim <> "", Mid(g事業機構名称１501, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１501.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１501.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(27, i))
                            sqlxx &= "," & Val(JISYFDW2(28, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(29, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１601.Trim <> "", Mid(g事業機構名称１601, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１601.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１601.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(31, i))
                            sqlxx &= "," & Val(JISYFDW2(32, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(33, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１701.Trim <> "", Mid(g事業機構名称１701, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１701.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１701.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(35, i))
                            sqlxx &= "," & Val(JISYFDW2(36, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(37, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１801.Trim <> "", Mid(g事業機構名称１801, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１801.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１801.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(JISYFDW2(39, i))
                            sqlxx &= "," & Val(JISYFDW2(40, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(41, i))
                            sqlxx &= ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(g事業機構名称１901.Trim <> "", Mid(g事業機構名称１901, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And g事業機構名称１901.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & g事業機構名称１901.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            ' Group 9's numbers come from fields 43 to 45, the last group fields
                            ' before the four tail fields.
                            sqlxx &= "," & Val(JISYFDW2(43, i))
                            sqlxx &= "," & Val(JISYFDW2(44, i)) / 100000
                            sqlxx &= "," & Val(JISYFDW2(45, i))
                            ' Fields 47 to 50 come next, then wj2(0) and wj2(1), in the same
                            ' positions as J1201 to J1215 and J2021 to J2031 in the column list.
                            sqlxx &= "," & Val(JISYFDW2(47, i))
                            sqlxx &= "," & Val(JISYFDW2(48, i))
                            sqlxx &= "," & Val(JISYFDW2(49, i))
                            sqlxx &= "," & Val(JISYFDW2(50, i))
                            sqlxx &= "," & Val(wj2(0))
                            sqlxx &= "," & Val(wj2(1))
                            ' Partner group 1 values from wj2(2) to wj2(5) start the second run of
                            ' nine groups, all looked up under the primary record's NENDO text.
                            sqlxx &= ", '" & Replace(wj2(2), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１102.Trim <> "", Mid(W事業機構名称１102, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１102.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(3))
                            sqlxx &= "," & Val(wj2(4)) / 100000
                            sqlxx &= "," & Val(wj2(5))
                            ' Partner groups 2 to 9 continue at wj2(6), wj2(10) and so on up to
                            ' wj2(34), each with its three numbers in the next three entries.
                            sqlxx &= ", '" & Replace(wj2(6), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１202.Trim <> "", Mid(W事業機構名称１202, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１202.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１202.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(7))
                            sqlxx &= "," & Val(wj2(8)) / 100000
                            sqlxx &= "," & Val(wj2(9))
                            sqlxx &= ", '" & Replace(wj2(10), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１302.Trim <> "", Mid(W事業機構名称１302, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１302.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１302.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(11))
                            sqlxx &= "," & Val(wj2(12)) / 100000
                            sqlxx &= "," & Val(wj2(13))
                            sqlxx &= ", '" & Replace(wj2(14), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１402.Trim <> "", Mid(W事業機構名称１402, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１402.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１402.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(15))
                            sqlxx &= "," & Val(wj2(16)) / 100000
                            sqlxx &= "," & Val(wj2(17))
                            sqlxx &= ", '" & Replace(wj2(18), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１502.Trim <> "", Mid(W事業機構名称１502, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１502.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１502.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(19))
                            sqlxx &= "," & Val(wj2(20)) / 100000
                            sqlxx &= "," & Val(wj2(21))
                            sqlxx &= ", '" & Replace(wj2(22), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１602.Trim <> "", Mid(W事業機構名称１602, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１602.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１602.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(23))
                            sqlxx &= "," & Val(wj2(24)) / 100000
                            sqlxx &= "," & Val(wj2(25))
                            sqlxx &= ", '" & Replace(wj2(26), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１702.Trim <> "", Mid(W事業機構名称１702, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１702.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１702.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(27))
                            sqlxx &= "," & Val(wj2(28)) / 100000
                            sqlxx &= "," & Val(wj2(29))
                            sqlxx &= ", '" & Replace(wj2(30), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１802.Trim <> "", Mid(W事業機構名称１802, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１802.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１802.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(31))
                            sqlxx &= "," & Val(wj2(32)) / 100000
                            sqlxx &= "," & Val(wj2(33))
                            sqlxx &= ", '" & Replace(wj2(34), "'", "''") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 1, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 3, 2).Replace("'", "''"), "") & "'"
                            sqlxx &= ",'" & If(W事業機構名称１902.Trim <> "", Mid(W事業機構名称１902, 5, 2).Replace("'", "''"), "") & "'"
                            If g年度.Trim <> "" And W事業機構名称１902.Trim <> "" Then
                                sqlxx &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & s作成年度 & "' AND 区分=2 AND CD='" & W事業機構名称１902.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sqlxx &= ",''"
                            End If
                            sqlxx &= "," & Val(wj2(35))
                            sqlxx &= "," & Val(wj2(36)) / 100000
                            sqlxx &= "," & Val(wj2(37))
                            ' wj2(39) to wj2(42), then 0 for SEL and today's date for CDATE, close
                            ' the list at the 164th value.
                            sqlxx &= "," & Val(wj2(39))
                            sqlxx &= "," & Val(wj2(40))
                            sqlxx &= "," & Val(wj2(41))
                            sqlxx &= "," & Val(wj2(42))
                            sqlxx &= "," & "0"
                            sqlxx &= ", '" & DateTime.Today & "'"
                            sqlxx &= ")"

                            ' The result of the INSERT is not used, and control moves straight on
                            ' to the next record. Only an exception from this call would stop the
                            ' loop.
                            dbj.ExecuteSql5(sqlxx)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The exception is rethrown with the method name added before its message and the
            ' original kept as InnerException, so callers can tell which routine failed. The loop
            ' stops at the failing record.
            Throw New Exception("DJIY0601111 " & ex.Message, ex)
        End Try

        ' This line is reached when the scan finishes or stops at a blank year field, whether or
        ' not any record qualified. True means no exception was raised, not that a row was
        ' written.
        DJIY0601111 = True
    End Function

End Class
