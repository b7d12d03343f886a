' Copies rows of the two-dimensional text work table JISYFDW2 into the table JISY08F11A, writing
' one row for each qualifying record-04 row and each line number from 16 to 30. For each record-04
' row of form Y07015F inside the year range, it takes columns 8 to 87 of that row, finds the
' matching records 05, 06 and 13 through ワーク参照1, and picks the ten-field group that belongs to the
' line number. The chosen group is written with an UPDATE keyed on CHKKEY, followed by an INSERT
' when no row was updated, both run through dbj.ExecuteSql5. Along the way, ワーク有 filters insurers
' and Refer supplies the business name. JISYFDW2 and dbj are not parameters but are reached from
' the surrounding class, so both must be ready before the call.
Partial Public Class FPDCLASSjH30


    '様式市町村_20020813
    Public Function DJIY07015F12( _
                ByVal g開始年度 As String, _
                ByVal g終了年度 As String, _
                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Builds one report row per insurer and line item (DIV 16 to 30) for form Y07015F, record
        ' 04, within the given year range. It returns False only when JISYFDW2 is Nothing. Any
        ' other failure is rethrown rather than returned as False.
        DJIY07015F12 = False

        ' The Try covers both loops, so an exception from any row, lookup or statement ends the
        ' whole run. Later rows and line numbers are then left unprocessed.
        Try

            ' Without the work table there is nothing to copy, and this is the only path that
            ' returns False.
            If JISYFDW2 Is Nothing Then
                DJIY07015F12 = False
                ' Exit Function inside the Try skips the Catch and the closing True assignment, so
                ' the caller receives the False set just above.
                Exit Function
            Else
                ' One command string is shared by every statement. It is cleared before each
                ' UPDATE and again before each INSERT, so no text carries over between them.
                Dim strSQLcmd As String = ""
                ' The line number is the outer loop, so every row is read again for each of the 15
                ' line numbers. The insurer check and the three lookups below also repeat for each
                ' line.
                For i番号 As Integer = 16 To 30
                    ' Rows are counted along the second dimension, and fields are addressed as
                    ' JISYFDW2(column, row). The first dimension must reach index 87, because
                    ' every qualifying row is read out to column 87.
                    For i行 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                        ' Rows after the first blank year cell are never read. Exit For leaves
                        ' only the row loop, so the next line number starts again from row 0.
                        If JISYFDW2(0, i行) Is Nothing OrElse JISYFDW2(0, i行) = "" Then
                            Exit For
                        End If
                        ' The year cell is an offset from 2000, so "15" gives "20150101". A blank
                        ' or non-numeric cell becomes 0 through Val and gives "20000101".
                        Dim s年度 As String = (Val(JISYFDW2(0, i行)) + 2000).ToString("0000") & "0101"
                        ' st年度 is a String, so the parsed date is turned back into text in the
                        ' current culture's date format. NENDO and the name lookup receive that
                        ' text.
                        Dim st年度 As String = DateTime.Parse(s年度.Substring(0, 4) & "/" & s年度.Substring(4, 2) & "/" & s年度.Substring(6, 2))
                        ' The range test compares strings, not dates, so the bounds must be in the
                        ' same text form as st年度 for the ordering to hold. Only record type 04 of
                        ' form Y07015F starts a row; records 05, 06 and 13 are pulled in below.
                        If JISYFDW2(7, i行) = "Y07015F" And JISYFDW2(3, i行) = "04" And _
                            st年度 >= g開始年度 And st年度 <= g終了年度 Then
                            '入力判定
                            Dim s都道府県番号 As String = CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' s番号 holds the line number as text, from "16" to "30". The key, the
                            ' group selection and the flag selection all convert it back with
                            ' Integer.Parse or CDbl, so it is always a plain integer.
                            Dim s番号 As String = CStr(i番号)
                            Dim sChkKEY As String = DateTime.Parse(st年度).ToString("yyyy") & "000000" _
                                                    & s都道府県番号 & Val(JISYFDW2(2, i行)).ToString("000") & Integer.Parse(s番号).ToString("00")
                            ' Only insurers that pass this check against 保険者マスタ with SEL=1 are
                            ' written. Others are skipped for every line number.
                            If ワーク有(JISYFDW2(2, i行), "保険者マスタ", "HCD", "SEL=1") Then

                                '１件取得
                                Dim sr1 As String()
                                sr1 = New String() _
                                  {JISYFDW2(8, i行), JISYFDW2(9, i行), JISYFDW2(10, i行), JISYFDW2(11, i行), JISYFDW2(12, i行), _
                                  JISYFDW2(13, i行), JISYFDW2(14, i行), JISYFDW2(15, i行), JISYFDW2(16, i行), JISYFDW2(17, i行), _
                                  JISYFDW2(18, i行), JISYFDW2(19, i行), JISYFDW2(20, i行), JISYFDW2(21, i行), JISYFDW2(22, i行), _
                                  JISYFDW2(23, i行), JISYFDW2(24, i行), JISYFDW2(25, i行), JISYFDW2(26, i行), JISYFDW2(27, i行), _
                                  JISYFDW2(28, i行), JISYFDW2(29, i行), JISYFDW2(30, i行), JISYFDW2(31, i行), JISYFDW2(32, i行), _
                                  JISYFDW2(33, i行), JISYFDW2(34, i行), JISYFDW2(35, i行), JISYFDW2(36, i行), JISYFDW2(37, i行), _
                                  JISYFDW2(38, i行), JISYFDW2(39, i行), JISYFDW2(40, i行), JISYFDW2(41, i行), JISYFDW2(42, i行), _
                                  JISYFDW2(43, i行), JISYFDW2(44, i行), JISYFDW2(45, i行), JISYFDW2(46, i行), JISYFDW2(47, i行), _
                                  JISYFDW2(48, i行), JISYFDW2(49, i行), JISYFDW2(50, i行), JISYFDW2(51, i行), JISYFDW2(52, i行), _
                                  JISYFDW2(53, i行), JISYFDW2(54, i行), JISYFDW2(55, i行), JISYFDW2(56, i行), JISYFDW2(57, i行), _
                                  JISYFDW2(58, i行), JISYFDW2(59, i行), JISYFDW2(60, i行), JISYFDW2(61, i行), JISYFDW2(62, i行), _
                                  JISYFDW2(63, i行), JISYFDW2(64, i行), JISYFDW2(65, i行), JISYFDW2(66, i行), JISYFDW2(67, i行), _
                                  JISYFDW2(68, i行), JISYFDW2(69, i行), JISYFDW2(70, i行), JISYFDW2(71, i行), JISYFDW2(72, i行), _
                                  JISYFDW2(73, i行), JISYFDW2(74, i行), JISYFDW2(75, i行), JISYFDW2(76, i行), JISYFDW2(77, i行), _
                                  JISYFDW2(78, i行), JISYFDW2(79, i行), JISYFDW2(80, i行), JISYFDW2(81, i行), JISYFDW2(82, i行), _
                                  JISYFDW2(83, i行), JISYFDW2(84, i行), JISYFDW2(85, i行), JISYFDW2(86, i行), JISYFDW2(87, i行) _
                                  }

                                ' In a Visual Basic Dim with a trailing As clause, all three names
                                ' are String arrays.
                                Dim sr5, sr6, sr13 As String()
                                ' The filter turns year, prefecture and insurer into numbers with
                                ' Val, so "07" and "7" in the work table match the same record.
                                ' TCD is taken from column 1 of the row here, while the stored TCD
                                ' and the key use the prefecture parameter. sr5 supplies line
                                ' numbers 23 to 29, using the same ten-field blocks as sr1.
                                sr5 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015F" & " AND REC=" & "05" & " AND NENDO=" & Val(JISYFDW2(0, i行)) & _
                                       " AND TCD=" & Val(JISYFDW2(1, i行)) & " AND HCD=" & Val(JISYFDW2(2, i行)), i行 + 1)
                                ' sr6 supplies only line number 30, and only from its fields 0 to
                                ' 9.
                                sr6 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015F" & " AND REC=" & "06" & " AND NENDO=" & Val(JISYFDW2(0, i行)) & _
                                       " AND TCD=" & Val(JISYFDW2(1, i行)) & " AND HCD=" & Val(JISYFDW2(2, i行)), i行 + 1)
                                ' sr13 supplies no data columns. It supplies only 入力フラグ for line
                                ' numbers 28, 29 and 30, from its fields 3, 4 and 5.
                                sr13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07015F" & " AND REC=" & "13" & " AND NENDO=" & Val(JISYFDW2(0, i行)) & _
                                       " AND TCD=" & Val(JISYFDW2(1, i行)) & " AND HCD=" & Val(JISYFDW2(2, i行)), i行 + 1)

                                Dim s事業 As String = If(CDbl(s番号) = 16, sr1(0), If(CDbl(s番号) = 17, sr1(10), If(CDbl(s番号) = 18, sr1(20), _
                                If(CDbl(s番号) = 19, sr1(30), If(CDbl(s番号) = 20, sr1(40), If(CDbl(s番号) = 21, sr1(50), If(CDbl(s番号) = 22, sr1(60), _
                                If(CDbl(s番号) = 23, sr5(0), If(CDbl(s番号) = 24, sr5(10), If(CDbl(s番号) = 25, sr5(20), If(CDbl(s番号) = 26, sr5(30), _
                                If(CDbl(s番号) = 27, sr5(40), If(CDbl(s番号) = 28, sr5(50), If(CDbl(s番号) = 29, sr5(60), If(CDbl(s番号) = 30, sr6(0), " ")))))))))))))))

                                ' The update runs first and is keyed on CHKKEY; an insert follows
                                ' only when nothing was updated. Every data column is overwritten,
                                ' so a rerun for the same key replaces the earlier values.
                                strSQLcmd = ""
                                ' Every value in this statement is joined in as text. The string
                                ' quoted in SQL is therefore exactly what the database receives.
                                strSQLcmd = strSQLcmd & "UPDATE JISY08F11A"
                                strSQLcmd = strSQLcmd & "   SET "
                                ' NENDO stores the culture-formatted text of 1 January of the
                                ' row's year, the same text that was compared against the range
                                ' bounds.
                                strSQLcmd = strSQLcmd & "NENDO = '" & st年度 & "'"
                                ' TUKI is always written as SQL null, on the update path and on
                                ' the insert path.
                                strSQLcmd = strSQLcmd & ",TUKI = null"
                                ' Val turns the prefecture parameter into a number, so "13" stores
                                ' 13 and a non-numeric value stores 0. The key, by contrast, keeps
                                ' the parameter's original text.
                                strSQLcmd = strSQLcmd & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' The padded digits are appended without quotes, so the statement
                                ' carries a bare literal such as 007. Because Val returns a
                                ' Double, the "000" format rounds a fraction: "7.6" becomes 008.
                                strSQLcmd = strSQLcmd & ",HCD = " & Val(JISYFDW2(2, i行)).ToString("000")
                                ' DIV is the loop counter itself, the same value that makes up the
                                ' last two digits of the key.
                                strSQLcmd = strSQLcmd & ",DIV = " & i番号
                                ' Single quotes are doubled so the text stays inside the SQL
                                ' literal. Every quoted value in both statements follows this
                                ' rule.
                                strSQLcmd = strSQLcmd & ",CHKKEY = '" & sChkKEY.Replace("'", "''") & "'"
                                ' This is the same selection as s事業, but trimmed before it is
                                ' stored.
                                strSQLcmd = strSQLcmd & ",J0001 = '" & (If(CDbl(s番号) = 16, sr1(0), If(CDbl(s番号) = 17, sr1(10), _
                                                                       If(CDbl(s番号) = 18, sr1(20), If(CDbl(s番号) = 19, sr1(30), _
                                                                       If(CDbl(s番号) = 20, sr1(40), If(CDbl(s番号) = 21, sr1(50), _
                                                                       If(CDbl(s番号) = 22, sr1(60), If(CDbl(s番号) = 23, sr5(0), _
                                                                       If(CDbl(s番号) = 24, sr5(10), If(CDbl(s番号) = 25, sr5(20), _
                                                                       If(CDbl(s番号) = 26, sr5(30), If(CDbl(s番号) = 27, sr5(40), _
                                                                       If(CDbl(s番号) = 28, sr5(50), If(CDbl(s番号) = 29, sr5(60), _
                                                                       If(CDbl(s番号) = 30, sr6(0), " ")))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' A non-blank code must be at least six characters long, or
                                ' Substring throws and the whole call fails. The pieces are cut
                                ' from the untrimmed code, so a leading space shifts them. For
                                ' example, "010203" gives "01", "02" and "03".
                                strSQLcmd = strSQLcmd & ",J0002 = '" & If(s事業.Trim <> "", s事業.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                                strSQLcmd = strSQLcmd & ",J0003 = '" & If(s事業.Trim <> "", s事業.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                                ' J0003 takes characters 3 and 4 and J0004 takes characters 5 and
                                ' 6, so any characters after the sixth are not split out. Each
                                ' piece is trimmed on its own, which means "01 203" stores "01",
                                ' "2" and "03".
                                strSQLcmd = strSQLcmd & ",J0004 = '" & If(s事業.Trim <> "", s事業.Substring(4, 2).Trim, "").Replace("'", "''") & "'"

                                ' s年度 is always eight characters, so only a blank business code
                                ' skips the name lookup and stores an empty name.
                                If s年度.Trim <> "" And s事業.Trim <> "" Then
                                    ' The name comes from 中名称 in 附表事業名, matched on the same NENDO
                                    ' text, on 区分=2 and on the trimmed code. Quotes are doubled
                                    ' twice: once on the code in the filter, and once on the
                                    ' returned name.
                                    strSQLcmd = strSQLcmd & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & st年度 & "' AND 区分=2 AND " & _
                                                 "CD='" & s事業.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' A blank code stores an empty string here, not SQL null.
                                    strSQLcmd = strSQLcmd & ",J0010 = ''"
                                End If

                                ' Each count is taken from the field at the same offset within the
                                ' line's group: J0011 from offset 1 through J0016 from offset 6.
                                ' Val turns blank or non-numeric text into 0 and reads only the
                                ' leading number, so "12a" stores 12.
                                strSQLcmd = strSQLcmd & ",J0011 = " & (If(CDbl(s番号) = 16, Val(sr1(1)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(11)), If(CDbl(s番号) = 18, Val(sr1(21)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(31)), If(CDbl(s番号) = 20, Val(sr1(41)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(51)), If(CDbl(s番号) = 22, Val(sr1(61)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(1)), If(CDbl(s番号) = 24, Val(sr5(11)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(21)), If(CDbl(s番号) = 26, Val(sr5(31)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(41)), If(CDbl(s番号) = 28, Val(sr5(51)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(61)), If(CDbl(s番号) = 30, Val(sr6(1)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0012 = " & (If(CDbl(s番号) = 16, Val(sr1(2)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(12)), If(CDbl(s番号) = 18, Val(sr1(22)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(32)), If(CDbl(s番号) = 20, Val(sr1(42)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(52)), If(CDbl(s番号) = 22, Val(sr1(62)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(2)), If(CDbl(s番号) = 24, Val(sr5(12)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(22)), If(CDbl(s番号) = 26, Val(sr5(32)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(42)), If(CDbl(s番号) = 28, Val(sr5(52)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(62)), If(CDbl(s番号) = 30, Val(sr6(2)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0013 = " & (If(CDbl(s番号) = 16, Val(sr1(3)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(13)), If(CDbl(s番号) = 18, Val(sr1(23)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(33)), If(CDbl(s番号) = 20, Val(sr1(43)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(53)), If(CDbl(s番号) = 22, Val(sr1(63)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(3)), If(CDbl(s番号) = 24, Val(sr5(13)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(23)), If(CDbl(s番号) = 26, Val(sr5(33)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(43)), If(CDbl(s番号) = 28, Val(sr5(53)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(63)), If(CDbl(s番号) = 30, Val(sr6(3)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0014 = " & (If(CDbl(s番号) = 16, Val(sr1(4)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(14)), If(CDbl(s番号) = 18, Val(sr1(24)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(34)), If(CDbl(s番号) = 20, Val(sr1(44)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(54)), If(CDbl(s番号) = 22, Val(sr1(64)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(4)), If(CDbl(s番号) = 24, Val(sr5(14)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(24)), If(CDbl(s番号) = 26, Val(sr5(34)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(44)), If(CDbl(s番号) = 28, Val(sr5(54)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(64)), If(CDbl(s番号) = 30, Val(sr6(4)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0015 = " & (If(CDbl(s番号) = 16, Val(sr1(5)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(15)), If(CDbl(s番号) = 18, Val(sr1(25)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(35)), If(CDbl(s番号) = 20, Val(sr1(45)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(55)), If(CDbl(s番号) = 22, Val(sr1(65)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(5)), If(CDbl(s番号) = 24, Val(sr5(15)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(25)), If(CDbl(s番号) = 26, Val(sr5(35)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(45)), If(CDbl(s番号) = 28, Val(sr5(55)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(65)), If(CDbl(s番号) = 30, Val(sr6(5)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0016 = " & (If(CDbl(s番号) = 16, Val(sr1(6)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(16)), If(CDbl(s番号) = 18, Val(sr1(26)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(36)), If(CDbl(s番号) = 20, Val(sr1(46)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(56)), If(CDbl(s番号) = 22, Val(sr1(66)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(6)), If(CDbl(s番号) = 24, Val(sr5(16)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(26)), If(CDbl(s番号) = 26, Val(sr5(36)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(46)), If(CDbl(s番号) = 28, Val(sr5(56)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(66)), If(CDbl(s番号) = 30, Val(sr6(6)), 0))))))))))))))))
                                ' Offset 7 of each group is scaled down before it is stored:
                                ' "1234567" becomes 12.34567, and a blank field stays 0.
                                strSQLcmd = strSQLcmd & ",J0017 = " & (If(CDbl(s番号) = 16, Val(sr1(7)) / 100000, _
                                                                     If(CDbl(s番号) = 17, Val(sr1(17)) / 100000, If(CDbl(s番号) = 18, Val(sr1(27)) / 100000, _
                                                                     If(CDbl(s番号) = 19, Val(sr1(37)) / 100000, If(CDbl(s番号) = 20, Val(sr1(47)) / 100000, _
                                                                     If(CDbl(s番号) = 21, Val(sr1(57)) / 100000, If(CDbl(s番号) = 22, Val(sr1(67)) / 100000, _
                                                                     If(CDbl(s番号) = 23, Val(sr5(7)) / 100000, If(CDbl(s番号) = 24, Val(sr5(17)) / 100000, _
                                                                     If(CDbl(s番号) = 25, Val(sr5(27)) / 100000, If(CDbl(s番号) = 26, Val(sr5(37)) / 100000, _
                                                                     If(CDbl(s番号) = 27, Val(sr5(47)) / 100000, If(CDbl(s番号) = 28, Val(sr5(57)) / 100000, _
                                                                     If(CDbl(s番号) = 29, Val(sr5(67)) / 100000, If(CDbl(s番号) = 30, Val(sr6(7)) / 100000, 0))))))))))))))))
                                ' J0018 and J0019 take offsets 8 and 9, the last two fields of the
                                ' group.
                                strSQLcmd = strSQLcmd & ",J0018 = " & (If(CDbl(s番号) = 16, Val(sr1(8)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(18)), If(CDbl(s番号) = 18, Val(sr1(28)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(38)), If(CDbl(s番号) = 20, Val(sr1(48)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(58)), If(CDbl(s番号) = 22, Val(sr1(68)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(8)), If(CDbl(s番号) = 24, Val(sr5(18)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(28)), If(CDbl(s番号) = 26, Val(sr5(38)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(48)), If(CDbl(s番号) = 28, Val(sr5(58)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(68)), If(CDbl(s番号) = 30, Val(sr6(8)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",J0019 = " & (If(CDbl(s番号) = 16, Val(sr1(9)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(19)), If(CDbl(s番号) = 18, Val(sr1(29)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(39)), If(CDbl(s番号) = 20, Val(sr1(49)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(59)), If(CDbl(s番号) = 22, Val(sr1(69)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(9)), If(CDbl(s番号) = 24, Val(sr5(19)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(29)), If(CDbl(s番号) = 26, Val(sr5(39)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(49)), If(CDbl(s番号) = 28, Val(sr5(59)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(69)), If(CDbl(s番号) = 30, Val(sr6(9)), 0))))))))))))))))
                                strSQLcmd = strSQLcmd & ",入力フラグ = " & If(CDbl(s番号) = 28, Val(sr13(3)), _
                                                                            If(CDbl(s番号) = 29, Val(sr13(4)), _
                                                                            If(CDbl(s番号) = 30, Val(sr13(5)), 0)))
                                ' SEL is written as 0 on every row this method produces, whether
                                ' updated or inserted.
                                strSQLcmd = strSQLcmd & ",SEL = 0"
                                ' CDATE receives today's date as text in the current culture's
                                ' format.
                                strSQLcmd = strSQLcmd & ",CDATE = '" & Date.Today & "'"
                                ' The match uses CHKKEY alone, not NENDO, HCD or DIV. Every
                                ' existing row with this key is overwritten, and the count
                                ' reflects all of them.
                                strSQLcmd = strSQLcmd & " WHERE "
                                ' The key in the WHERE clause is built exactly like the key in
                                ' SET, so an updated row keeps the key it was found by.
                                strSQLcmd = strSQLcmd & "CHKKEY = '" & sChkKEY.Replace("'", "''") & "'"
                                ' The count returned here decides whether an insert is needed.
                                Dim iRecCnt1 As Integer = dbj.ExecuteSql5(strSQLcmd)

                                ' A count of zero or less means no row had this key. The insert
                                ' below must yield the same values as the update, so that either
                                ' path leaves an identical row.
                                If iRecCnt1 <= 0 Then
                                    ' Clearing the string drops the UPDATE text, so the INSERT is
                                    ' built from an empty command.
                                    strSQLcmd = ""
                                    ' The value list further down follows this column list
                                    ' position by position. Adding or moving a column means
                                    ' changing both lists and the UPDATE above.
                                    strSQLcmd = strSQLcmd & "Insert Into JISY08F11A"
                                    strSQLcmd = strSQLcmd & "  ("
                                    ' NENDO is the first of 23 columns: 11 key and text columns, 9
                                    ' numeric J columns, and then 入力フラグ, SEL and CDATE.
                                    strSQLcmd = strSQLcmd & "NENDO"
                                    strSQLcmd = strSQLcmd & ",TUKI"
                                    strSQLcmd = strSQLcmd & ",TCD"
                                    strSQLcmd = strSQLcmd & ",HCD"
                                    strSQLcmd = strSQLcmd & ",DIV"
                                    strSQLcmd = strSQLcmd & ",CHKKEY"
                                    strSQLcmd = strSQLcmd & ",J0001"
                                    strSQLcmd = strSQLcmd & ",J0002"
                                    strSQLcmd = strSQLcmd & ",J0003"
                                    strSQLcmd = strSQLcmd & ",J0004"
                                    strSQLcmd = strSQLcmd & ",J0010"
                                    strSQLcmd = strSQLcmd & ",J0011"
                                    strSQLcmd = strSQLcmd & ",J0012"
                                    strSQLcmd = strSQLcmd & ",J0013"
                                    strSQLcmd = strSQLcmd & ",J0014"
                                    strSQLcmd = strSQLcmd & ",J0015"
                                    strSQLcmd = strSQLcmd & ",J0016"
                                    strSQLcmd = strSQLcmd & ",J0017"
                                    strSQLcmd = strSQLcmd & ",J0018"
                                    strSQLcmd = strSQLcmd & ",J0019"
                                    strSQLcmd = strSQLcmd & ",入力フラグ"
                                    strSQLcmd = strSQLcmd & ",SEL"
                                    strSQLcmd = strSQLcmd & ",CDATE"
                                    ' Every value appended after this point must match the column
                                    ' at the same position above. The list has 23 values in the
                                    ' same order.
                                    strSQLcmd = strSQLcmd & ") Values  ("
                                    ' NENDO gets the same quoted year text as in the update.
                                    strSQLcmd = strSQLcmd & " '" & st年度 & "'"
                                    ' TUKI is written as null, matching the update path.
                                    strSQLcmd = strSQLcmd & ", null"
                                    ' TCD is stored as a number and HCD as three-digit text, while
                                    ' CHKKEY uses both as they were passed in.
                                    strSQLcmd = strSQLcmd & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                    ' As in the update, the three padded digits go in without
                                    ' quotes.
                                    strSQLcmd = strSQLcmd & "," & Val(JISYFDW2(2, i行)).ToString("000")
                                    ' DIV is the loop counter from 16 to 30.
                                    strSQLcmd = strSQLcmd & "," & i番号
                                    ' The key is quoted with its quotes doubled, exactly as in the
                                    ' update's WHERE, so a second pass with the same key finds
                                    ' this row.
                                    strSQLcmd = strSQLcmd & ",'" & sChkKEY.Replace("'", "''") & "'"
                                    ' J0001 uses the same group selection as s事業 and is trimmed,
                                    ' just as in the update.
                                    strSQLcmd = strSQLcmd & ", '" & (If(CDbl(s番号) = 16, sr1(0), If(CDbl(s番号) = 17, sr1(10), _
                                                                       If(CDbl(s番号) = 18, sr1(20), If(CDbl(s番号) = 19, sr1(30), _
                                                                       If(CDbl(s番号) = 20, sr1(40), If(CDbl(s番号) = 21, sr1(50), _
                                                                       If(CDbl(s番号) = 22, sr1(60), If(CDbl(s番号) = 23, sr5(0), _
                                                                       If(CDbl(s番号) = 24, sr5(10), If(CDbl(s番号) = 25, sr5(20), _
                                                                       If(CDbl(s番号) = 26, sr5(30), If(CDbl(s番号) = 27, sr5(40), _
                                                                       If(CDbl(s番号) = 28, sr5(50), If(CDbl(s番号) = 29, sr5(60), _
                                                                       If(CDbl(s番号) = 30, sr6(0), " ")))))))))))))))).Trim.Replace("'", "''") & "'"
                                    ' J0002 is cut exactly as in the update. A non-blank code
                                    ' shorter than six characters throws here just as it would
                                    ' there.
                                    strSQLcmd = strSQLcmd & ",'" & If(s事業.Trim <> "", s事業.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                                    strSQLcmd = strSQLcmd & ",'" & If(s事業.Trim <> "", s事業.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                                    ' J0004 is the third piece, taken from characters 5 and 6.
                                    strSQLcmd = strSQLcmd & ",'" & If(s事業.Trim <> "", s事業.Substring(4, 2).Trim, "").Replace("'", "''") & "'"

                                    ' The condition is the same as in the update, so Refer runs a
                                    ' second time for this row with the same filter and should
                                    ' return the same name.
                                    If s年度.Trim <> "" And s事業.Trim <> "" Then
                                        strSQLcmd = strSQLcmd & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & st年度 & "' AND 区分=2 AND " & _
                                                     "CD='" & s事業.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                    Else
                                        ' A blank code stores an empty name, the same as the
                                        ' update path.
                                        strSQLcmd = strSQLcmd & ",''"
                                    End If

                                    ' These eight values are built exactly as J0011 to J0019 in
                                    ' the update, including the 100000 scale on offset 7.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(1)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(11)), If(CDbl(s番号) = 18, Val(sr1(21)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(31)), If(CDbl(s番号) = 20, Val(sr1(41)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(51)), If(CDbl(s番号) = 22, Val(sr1(61)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(1)), If(CDbl(s番号) = 24, Val(sr5(11)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(21)), If(CDbl(s番号) = 26, Val(sr5(31)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(41)), If(CDbl(s番号) = 28, Val(sr5(51)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(61)), If(CDbl(s番号) = 30, Val(sr6(1)), 0))))))))))))))))
                                    ' This is the J0012 value, at offset 2 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(2)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(12)), If(CDbl(s番号) = 18, Val(sr1(22)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(32)), If(CDbl(s番号) = 20, Val(sr1(42)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(52)), If(CDbl(s番号) = 22, Val(sr1(62)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(2)), If(CDbl(s番号) = 24, Val(sr5(12)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(22)), If(CDbl(s番号) = 26, Val(sr5(32)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(42)), If(CDbl(s番号) = 28, Val(sr5(52)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(62)), If(CDbl(s番号) = 30, Val(sr6(2)), 0))))))))))))))))
                                    ' This is the J0013 value, at offset 3 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(3)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(13)), If(CDbl(s番号) = 18, Val(sr1(23)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(33)), If(CDbl(s番号) = 20, Val(sr1(43)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(53)), If(CDbl(s番号) = 22, Val(sr1(63)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(3)), If(CDbl(s番号) = 24, Val(sr5(13)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(23)), If(CDbl(s番号) = 26, Val(sr5(33)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(43)), If(CDbl(s番号) = 28, Val(sr5(53)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(63)), If(CDbl(s番号) = 30, Val(sr6(3)), 0))))))))))))))))
                                    ' This is the J0014 value, at offset 4 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(4)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(14)), If(CDbl(s番号) = 18, Val(sr1(24)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(34)), If(CDbl(s番号) = 20, Val(sr1(44)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(54)), If(CDbl(s番号) = 22, Val(sr1(64)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(4)), If(CDbl(s番号) = 24, Val(sr5(14)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(24)), If(CDbl(s番号) = 26, Val(sr5(34)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(44)), If(CDbl(s番号) = 28, Val(sr5(54)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(64)), If(CDbl(s番号) = 30, Val(sr6(4)), 0))))))))))))))))
                                    ' This is the J0015 value, at offset 5 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(5)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(15)), If(CDbl(s番号) = 18, Val(sr1(25)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(35)), If(CDbl(s番号) = 20, Val(sr1(45)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(55)), If(CDbl(s番号) = 22, Val(sr1(65)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(5)), If(CDbl(s番号) = 24, Val(sr5(15)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(25)), If(CDbl(s番号) = 26, Val(sr5(35)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(45)), If(CDbl(s番号) = 28, Val(sr5(55)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(65)), If(CDbl(s番号) = 30, Val(sr6(5)), 0))))))))))))))))
                                    ' This is the J0016 value, at offset 6 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(6)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(16)), If(CDbl(s番号) = 18, Val(sr1(26)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(36)), If(CDbl(s番号) = 20, Val(sr1(46)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(56)), If(CDbl(s番号) = 22, Val(sr1(66)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(6)), If(CDbl(s番号) = 24, Val(sr5(16)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(26)), If(CDbl(s番号) = 26, Val(sr5(36)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(46)), If(CDbl(s番号) = 28, Val(sr5(56)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(66)), If(CDbl(s番号) = 30, Val(sr6(6)), 0))))))))))))))))
                                    ' This is the J0017 value. It is divided by 100000 exactly as
                                    ' in the update, so "250000" becomes 2.5.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(7)) / 100000, _
                                                                     If(CDbl(s番号) = 17, Val(sr1(17)) / 100000, If(CDbl(s番号) = 18, Val(sr1(27)) / 100000, _
                                                                     If(CDbl(s番号) = 19, Val(sr1(37)) / 100000, If(CDbl(s番号) = 20, Val(sr1(47)) / 100000, _
                                                                     If(CDbl(s番号) = 21, Val(sr1(57)) / 100000, If(CDbl(s番号) = 22, Val(sr1(67)) / 100000, _
                                                                     If(CDbl(s番号) = 23, Val(sr5(7)) / 100000, If(CDbl(s番号) = 24, Val(sr5(17)) / 100000, _
                                                                     If(CDbl(s番号) = 25, Val(sr5(27)) / 100000, If(CDbl(s番号) = 26, Val(sr5(37)) / 100000, _
                                                                     If(CDbl(s番号) = 27, Val(sr5(47)) / 100000, If(CDbl(s番号) = 28, Val(sr5(57)) / 100000, _
                                                                     If(CDbl(s番号) = 29, Val(sr5(67)) / 100000, If(CDbl(s番号) = 30, Val(sr6(7)) / 100000, 0))))))))))))))))
                                    ' This is the J0018 value, at offset 8 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(8)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(18)), If(CDbl(s番号) = 18, Val(sr1(28)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(38)), If(CDbl(s番号) = 20, Val(sr1(48)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(58)), If(CDbl(s番号) = 22, Val(sr1(68)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(8)), If(CDbl(s番号) = 24, Val(sr5(18)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(28)), If(CDbl(s番号) = 26, Val(sr5(38)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(48)), If(CDbl(s番号) = 28, Val(sr5(58)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(68)), If(CDbl(s番号) = 30, Val(sr6(8)), 0))))))))))))))))
                                    ' This is the J0019 value, at offset 9 of the chosen group.
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 16, Val(sr1(9)), _
                                                                     If(CDbl(s番号) = 17, Val(sr1(19)), If(CDbl(s番号) = 18, Val(sr1(29)), _
                                                                     If(CDbl(s番号) = 19, Val(sr1(39)), If(CDbl(s番号) = 20, Val(sr1(49)), _
                                                                     If(CDbl(s番号) = 21, Val(sr1(59)), If(CDbl(s番号) = 22, Val(sr1(69)), _
                                                                     If(CDbl(s番号) = 23, Val(sr5(9)), If(CDbl(s番号) = 24, Val(sr5(19)), _
                                                                     If(CDbl(s番号) = 25, Val(sr5(29)), If(CDbl(s番号) = 26, Val(sr5(39)), _
                                                                     If(CDbl(s番号) = 27, Val(sr5(49)), If(CDbl(s番号) = 28, Val(sr5(59)), _
                                                                     If(CDbl(s番号) = 29, Val(sr5(69)), If(CDbl(s番号) = 30, Val(sr6(9)), 0))))))))))))))))
                                    strSQLcmd = strSQLcmd & "," & (If(CDbl(s番号) = 28, Val(sr13(3)), _
                                                                       If(CDbl(s番号) = 29, Val(sr13(4)), _
                                                                       If(CDbl(s番号) = 30, Val(sr13(5)), 0))))
                                    ' SEL is written as a bare 0, in the same position as SEL in
                                    ' the column list.
                                    strSQLcmd = strSQLcmd & "," & "0"
                                    ' CDATE is today's date joined in as text in the current
                                    ' culture's format, the same as on the update path.
                                    strSQLcmd = strSQLcmd & ", '" & Date.Today & "'"
                                    ' This parenthesis closes the value list, which must hold all
                                    ' 23 values by now.
                                    strSQLcmd = strSQLcmd & ")"
                                    ' A later qualifying row with the same year, prefecture,
                                    ' insurer and line number produces the same key. That row then
                                    ' takes the update path and replaces the values just inserted.
                                    Dim iRecCnt2 As Integer = dbj.ExecuteSql5(strSQLcmd)

                                End If
                            End If
                        End If
                    Next
                Next
            End If

        Catch oExcept As Exception
            ' The failure is wrapped with the method name, and the original is kept as the inner
            ' exception. Rows already written before the failure are not undone here.
            Throw New Exception("DJIY07015F12 " & oExcept.Message, oExcept)
        End Try


        ' This line is reached only when every row and line number finished without an exception.
        DJIY07015F12 = True
    End Function


End Class
