' Copies form Y07046F work rows into table JISY08F41B, one table row per year, insurer and
' division 1 to 18. Each write is an update keyed on CHKKEY, and the same values are inserted when
' the update reports no rows. The method scans the shared two-dimensional array JISYFDW2, where
' the second index is the row. It reads the matching REC 02 to 04 rows through ワーク参照1 to reach
' divisions 8 to 18. Each division takes one ten-value block: a code, six numbers, a scaled number
' and two more numbers. Option Strict Off is relied on, because the code assigns a date to a
' string and compares the string DIV with integers.
Option Strict Off
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once both loops finish without an exception, even when no row matched. Returns
    ''' False only when JISYFDW2 is Nothing. The two year bounds are compared as text against NENDO.
    ''' The third parameter goes into the key unchanged but into the TCD column through Val.
    ''' </summary>
    Public Function DJIY07046F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is the result only on the early exit below. Any exception leaves through the
        ' rethrow in Catch, so no value is returned then.
        DJIY07046F11 = False
        Try

            ' Without the work array there is nothing to read, so the method reports failure
            ' before building any SQL.
            If JISYFDW2 Is Nothing Then
                DJIY07046F11 = False
                Exit Function
            End If
            Dim sql As String = ""
            ' The division loop is outermost, so the whole work array is scanned 18 times. Rows
            ' are written division by division rather than work row by work row.
            For i As Integer = 1 To 18

                ' GetLength(1) is the row count; the first index picks the column.
                For row As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A row with a missing or blank column 0 ends the scan for this division, so
                    ' rows after the first blank one are never written.
                    If (JISYFDW2(0, row) Is Nothing) OrElse JISYFDW2(0, row) = "" Then Exit For
                    ' DATA holds columns 8 to 87 of the row, so DATA(n) is column n+8. Divisions 1
                    ' to 7 read ten-value blocks starting at DATA(0), DATA(10) and so on up to
                    ' DATA(60).
                    Dim DATA() As String = {JISYFDW2(8, row), JISYFDW2(9, row), JISYFDW2(10, row), JISYFDW2(11, row),
                                            JISYFDW2(12, row), JISYFDW2(13, row), JISYFDW2(14, row), JISYFDW2(15, row),
                                            JISYFDW2(16, row), JISYFDW2(17, row), JISYFDW2(18, row), JISYFDW2(19, row),
                                            JISYFDW2(20, row), JISYFDW2(21, row), JISYFDW2(22, row), JISYFDW2(23, row),
                                            JISYFDW2(24, row), JISYFDW2(25, row), JISYFDW2(26, row), JISYFDW2(27, row),
                                            JISYFDW2(28, row), JISYFDW2(29, row), JISYFDW2(30, row), JISYFDW2(31, row),
                                            JISYFDW2(32, row), JISYFDW2(33, row), JISYFDW2(34, row), JISYFDW2(35, row),
                                            JISYFDW2(36, row), JISYFDW2(37, row), JISYFDW2(38, row), JISYFDW2(39, row),
                                            JISYFDW2(40, row), JISYFDW2(41, row), JISYFDW2(42, row), JISYFDW2(43, row),
                                            JISYFDW2(44, row), JISYFDW2(45, row), JISYFDW2(46, row), JISYFDW2(47, row),
                                            JISYFDW2(48, row), JISYFDW2(49, row), JISYFDW2(50, row), JISYFDW2(51, row),
                                            JISYFDW2(52, row), JISYFDW2(53, row), JISYFDW2(54, row), JISYFDW2(55, row),
                                            JISYFDW2(56, row), JISYFDW2(57, row), JISYFDW2(58, row), JISYFDW2(59, row),
                                            JISYFDW2(60, row), JISYFDW2(61, row), JISYFDW2(62, row), JISYFDW2(63, row),
                                            JISYFDW2(64, row), JISYFDW2(65, row), JISYFDW2(66, row), JISYFDW2(67, row),
                                            JISYFDW2(68, row), JISYFDW2(69, row), JISYFDW2(70, row), JISYFDW2(71, row),
                                            JISYFDW2(72, row), JISYFDW2(73, row), JISYFDW2(74, row), JISYFDW2(75, row),
                                            JISYFDW2(76, row), JISYFDW2(77, row), JISYFDW2(78, row), JISYFDW2(79, row),
                                            JISYFDW2(80, row), JISYFDW2(81, row), JISYFDW2(82, row), JISYFDW2(83, row),
                                            JISYFDW2(84, row), JISYFDW2(85, row), JISYFDW2(86, row), JISYFDW2(87, row)}
                    ' Column 0 is read as a year offset from 2000, so "19" gives 2019 and
                    ' "20190101". A non-numeric column 0 gives Val 0 and the year 2000. The result
                    ' always has at least eight characters, which matters for the blank test
                    ' further down.
                    Dim T08F41B As String = (Val(JISYFDW2(0, row)) + 2000).ToString("0000") & "0101"
                    ' The parsed January 1 date is stored in a String by implicit conversion.
                    ' NENDO therefore holds the date as text in the current culture's format, and
                    ' the SQL and the Refer lookup use that text as it stands.
                    Dim NENDO As String = DateTime.Parse(T08F41B.Substring(0, 4) & "/" & T08F41B.Substring(4, 2) & "/" & T08F41B.Substring(6, 2))
                    ' Only form Y07046F rows whose column 3 is "01" and whose year is in range are
                    ' written. The range test compares text, not dates, so the bounds only order
                    ' correctly when they share NENDO's text form.
                    If JISYFDW2(7, row) = "Y07046F" And JISYFDW2(3, row) = "01" And
                        NENDO >= g開始年度 And NENDO <= g終了年度 Then
                        ' TCD feeds only the key. The SQL column TCD takes Val of the same
                        ' parameter, so "013" appears as 013 in the key but is stored as 13.
                        Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV holds the loop number as text. Comparisons such as DIV = 1 convert
                        ' it back to a number.
                        Dim DIV As String = i
                        ' Key layout is the four-digit year, six zeros, the parameter, column 2 as
                        ' three digits, then the two-digit division. Year 2007, parameter 13,
                        ' insurer 005 and division 3 give 20070000001300503. Insurer 5 and insurer
                        ' 005 make the same key.
                        Dim CHKKEY = DateTime.Parse(NENDO).ToString("yyyy") + "000000" + TCD + Val(JISYFDW2(2, row)).ToString("000") + Integer.Parse(DIV).ToString("00")
                        ' The insurer in column 2 is skipped unless ワーク有 returns True for it
                        ' against 保険者マスタ with SEL=1.
                        If ワーク有(JISYFDW2(2, row), "保険者マスタ", "HCD", "SEL=1") Then
                            ' The three lookups fetch the REC 02, 03 and 04 rows that match this
                            ' row's year, column 1 and insurer. They run for every division, but
                            ' only divisions 8 and 9 read HOSYU8F41B, 10 to 16 read HOSYU9F41B,
                            ' and 17 and 18 read HOSYU10F41B.
                            Dim HOSYU8F41B() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=02 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            Dim HOSYU9F41B() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=03 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            Dim HOSYU10F41B() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=04 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' The division's code sits at offset 0 of its block. That is DATA(0)
                            ' to DATA(60) in steps of ten for divisions 1 to 7, and offsets 0 and
                            ' 10 of the REC 02 row for 8 and 9. It is offsets 0 to 60 of the REC
                            ' 03 row for 10 to 16, and 0 and 10 of the REC 04 row for 17 and 18.
                            ' Division 3 reads DATA(20), which is column 28. If evaluates only the
                            ' chosen branch, so a lookup array need only be long enough for the
                            ' division in hand. The " " fallback is not reached, since DIV runs 1
                            ' to 18.
                            Dim J0002 As String = If(DIV = 1, DATA(0), If(DIV = 2, DATA(10), If(DIV = 3, DATA(20), If(DIV = 4, DATA(30), If(DIV = 5, DATA(40), If(DIV = 6, DATA(50), If(DIV = 7, DATA(60), If(DIV = 8, HOSYU8F41B(0), If(DIV = 9, HOSYU8F41B(10), If(DIV = 10, HOSYU9F41B(0), If(DIV = 11, HOSYU9F41B(10), If(DIV = 12, HOSYU9F41B(20), If(DIV = 13, HOSYU9F41B(30), If(DIV = 14, HOSYU9F41B(40), If(DIV = 15, HOSYU9F41B(50), If(DIV = 16, HOSYU9F41B(60), If(DIV = 17, HOSYU10F41B(0), If(DIV = 18, HOSYU10F41B(10), " "))))))))))))))))))
                            sql = ""
                            ' The update sets every column the insert lists, so an existing row
                            ' for the key is overwritten in full.
                            sql = sql & "UPDATE JISY08F41B"
                            sql = sql & "   SET "
                            sql = sql & "NENDO = '" & NENDO & "'"
                            ' TUKI is always null here; these rows carry a year but no month.
                            sql = sql & ",TUKI = null"
                            sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is the insurer number padded to three digits but written without
                            ' quotes, so the statement carries 005 as a numeric literal.
                            sql = sql & ",HCD = " & Val(JISYFDW2(2, row)).ToString("000")
                            sql = sql & ",DIV = " & DIV
                            ' Quotes in the key are doubled so the literal stays well formed. The
                            ' same doubling is applied to each text value taken from work data or
                            ' a lookup.
                            sql = sql & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                            ' J0001 stores the division's code trimmed, while J0002 to J0004 below
                            ' slice the untrimmed code.
                            sql = sql & ",J0001 = '" & If(DIV = 1, DATA(0), If(DIV = 2, DATA(10), If(DIV = 3, DATA(20), If(DIV = 4, DATA(30), If(DIV = 5, DATA(40), If(DIV = 6, DATA(50), If(DIV = 7, DATA(60), If(DIV = 8, HOSYU8F41B(0), If(DIV = 9, HOSYU8F41B(10), If(DIV = 10, HOSYU9F41B(0), If(DIV = 11, HOSYU9F41B(10), If(DIV = 12, HOSYU9F41B(20), If(DIV = 13, HOSYU9F41B(30), If(DIV = 14, HOSYU9F41B(40), If(DIV = 15, HOSYU9F41B(50), If(DIV = 16, HOSYU9F41B(60), If(DIV = 17, HOSYU10F41B(0), If(DIV = 18, HOSYU10F41B(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 are two-character slices of the untrimmed code, so
                            ' 010203 gives 01, 02 and 03. A non-blank code shorter than six
                            ' characters gives shorter or empty slices. A leading space shifts
                            ' every slice.
                            sql = sql & ",J0002 = '" & If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            sql = sql & ",J0003 = '" & If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            sql = sql & ",J0004 = '" & If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' T08F41B always has at least eight characters, so only a blank code
                            ' sends J0010 to the empty branch.
                            If T08F41B.Trim <> "" And J0002.Trim <> "" Then
                                ' The update matches CD on the trimmed code, as the insert
                                ' branch does.
                                sql = sql & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & J0002.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' With a blank code no lookup runs, and J0010 is written as an
                                ' empty string rather than null.
                                sql = sql & ",J0010 = ''"
                            End If
                            ' J0011 to J0016 take offsets 1 to 6 of the division's block through
                            ' Val. Text that is not numeric becomes 0, and "12abc" becomes 12. For
                            ' division 1 they read DATA(1) to DATA(6), which are columns 9 to 14.
                            sql = sql & ",J0011 = " & If(DIV = 1, Val(DATA(1)), If(DIV = 2, Val(DATA(11)), If(DIV = 3, Val(DATA(21)), If(DIV = 4, Val(DATA(31)), If(DIV = 5, Val(DATA(41)), If(DIV = 6, Val(DATA(51)), If(DIV = 7, Val(DATA(61)), If(DIV = 8, Val(HOSYU8F41B(1)), If(DIV = 9, Val(HOSYU8F41B(11)), If(DIV = 10, Val(HOSYU9F41B(1)), If(DIV = 11, Val(HOSYU9F41B(11)), If(DIV = 12, Val(HOSYU9F41B(21)), If(DIV = 13, Val(HOSYU9F41B(31)), If(DIV = 14, Val(HOSYU9F41B(41)), If(DIV = 15, Val(HOSYU9F41B(51)), If(DIV = 16, Val(HOSYU9F41B(61)), If(DIV = 17, Val(HOSYU10F41B(1)), If(DIV = 18, Val(HOSYU10F41B(11)), 0))))))))))))))))))
                            sql = sql & ",J0012 = " & If(DIV = 1, Val(DATA(2)), If(DIV = 2, Val(DATA(12)), If(DIV = 3, Val(DATA(22)), If(DIV = 4, Val(DATA(32)), If(DIV = 5, Val(DATA(42)), If(DIV = 6, Val(DATA(52)), If(DIV = 7, Val(DATA(62)), If(DIV = 8, Val(HOSYU8F41B(2)), If(DIV = 9, Val(HOSYU8F41B(12)), If(DIV = 10, Val(HOSYU9F41B(2)), If(DIV = 11, Val(HOSYU9F41B(12)), If(DIV = 12, Val(HOSYU9F41B(22)), If(DIV = 13, Val(HOSYU9F41B(32)), If(DIV = 14, Val(HOSYU9F41B(42)), If(DIV = 15, Val(HOSYU9F41B(52)), If(DIV = 16, Val(HOSYU9F41B(62)), If(DIV = 17, Val(HOSYU10F41B(2)), If(DIV = 18, Val(HOSYU10F41B(12)), 0))))))))))))))))))
                            sql = sql & ",J0013 = " & If(DIV = 1, Val(DATA(3)), If(DIV = 2, Val(DATA(13)), If(DIV = 3, Val(DATA(23)), If(DIV = 4, Val(DATA(33)), If(DIV = 5, Val(DATA(43)), If(DIV = 6, Val(DATA(53)), If(DIV = 7, Val(DATA(63)), If(DIV = 8, Val(HOSYU8F41B(3)), If(DIV = 9, Val(HOSYU8F41B(13)), If(DIV = 10, Val(HOSYU9F41B(3)), If(DIV = 11, Val(HOSYU9F41B(13)), If(DIV = 12, Val(HOSYU9F41B(23)), If(DIV = 13, Val(HOSYU9F41B(33)), If(DIV = 14, Val(HOSYU9F41B(43)), If(DIV = 15, Val(HOSYU9F41B(53)), If(DIV = 16, Val(HOSYU9F41B(63)), If(DIV = 17, Val(HOSYU10F41B(3)), If(DIV = 18, Val(HOSYU10F41B(13)), 0))))))))))))))))))
                            sql = sql & ",J0014 = " & If(DIV = 1, Val(DATA(4)), If(DIV = 2, Val(DATA(14)), If(DIV = 3, Val(DATA(24)), If(DIV = 4, Val(DATA(34)), If(DIV = 5, Val(DATA(44)), If(DIV = 6, Val(DATA(54)), If(DIV = 7, Val(DATA(64)), If(DIV = 8, Val(HOSYU8F41B(4)), If(DIV = 9, Val(HOSYU8F41B(14)), If(DIV = 10, Val(HOSYU9F41B(4)), If(DIV = 11, Val(HOSYU9F41B(14)), If(DIV = 12, Val(HOSYU9F41B(24)), If(DIV = 13, Val(HOSYU9F41B(34)), If(DIV = 14, Val(HOSYU9F41B(44)), If(DIV = 15, Val(HOSYU9F41B(54)), If(DIV = 16, Val(HOSYU9F41B(64)), If(DIV = 17, Val(HOSYU10F41B(4)), If(DIV = 18, Val(HOSYU10F41B(14)), 0))))))))))))))))))
                            sql = sql & ",J0015 = " & If(DIV = 1, Val(DATA(5)), If(DIV = 2, Val(DATA(15)), If(DIV = 3, Val(DATA(25)), If(DIV = 4, Val(DATA(35)), If(DIV = 5, Val(DATA(45)), If(DIV = 6, Val(DATA(55)), If(DIV = 7, Val(DATA(65)), If(DIV = 8, Val(HOSYU8F41B(5)), If(DIV = 9, Val(HOSYU8F41B(15)), If(DIV = 10, Val(HOSYU9F41B(5)), If(DIV = 11, Val(HOSYU9F41B(15)), If(DIV = 12, Val(HOSYU9F41B(25)), If(DIV = 13, Val(HOSYU9F41B(35)), If(DIV = 14, Val(HOSYU9F41B(45)), If(DIV = 15, Val(HOSYU9F41B(55)), If(DIV = 16, Val(HOSYU9F41B(65)), If(DIV = 17, Val(HOSYU10F41B(5)), If(DIV = 18, Val(HOSYU10F41B(15)), 0))))))))))))))))))
                            sql = sql & ",J0016 = " & If(DIV = 1, Val(DATA(6)), If(DIV = 2, Val(DATA(16)), If(DIV = 3, Val(DATA(26)), If(DIV = 4, Val(DATA(36)), If(DIV = 5, Val(DATA(46)), If(DIV = 6, Val(DATA(56)), If(DIV = 7, Val(DATA(66)), If(DIV = 8, Val(HOSYU8F41B(6)), If(DIV = 9, Val(HOSYU8F41B(16)), If(DIV = 10, Val(HOSYU9F41B(6)), If(DIV = 11, Val(HOSYU9F41B(16)), If(DIV = 12, Val(HOSYU9F41B(26)), If(DIV = 13, Val(HOSYU9F41B(36)), If(DIV = 14, Val(HOSYU9F41B(46)), If(DIV = 15, Val(HOSYU9F41B(56)), If(DIV = 16, Val(HOSYU9F41B(66)), If(DIV = 17, Val(HOSYU10F41B(6)), If(DIV = 18, Val(HOSYU10F41B(16)), 0))))))))))))))))))
                            ' J0017 is offset 7 divided by 100000, so a stored 1234567 becomes
                            ' 12.34567 and a blank becomes 0. The quotient is joined to the SQL as
                            ' text, so its decimal separator follows the current culture.
                            sql = sql & ",J0017 = " & If(DIV = 1, Val(DATA(7)) / 100000, If(DIV = 2, Val(DATA(17)) / 100000, If(DIV = 3, Val(DATA(27)) / 100000, If(DIV = 4, Val(DATA(37)) / 100000, If(DIV = 5, Val(DATA(47)) / 100000, If(DIV = 6, Val(DATA(57)) / 100000, If(DIV = 7, Val(DATA(67)) / 100000, If(DIV = 8, Val(HOSYU8F41B(7)) / 100000, If(DIV = 9, Val(HOSYU8F41B(17)) / 100000, If(DIV = 10, Val(HOSYU9F41B(7)) / 100000, If(DIV = 11, Val(HOSYU9F41B(17)) / 100000, If(DIV = 12, Val(HOSYU9F41B(27)) / 100000, If(DIV = 13, Val(HOSYU9F41B(37)) / 100000, If(DIV = 14, Val(HOSYU9F41B(47)) / 100000, If(DIV = 15, Val(HOSYU9F41B(57)) / 100000, If(DIV = 16, Val(HOSYU9F41B(67)) / 100000, If(DIV = 17, Val(HOSYU10F41B(7)) / 100000, If(DIV = 18, Val(HOSYU10F41B(17)) / 100000, 0))))))))))))))))))
                            ' Offsets 8 and 9 go to J0018 and J0019 and close the ten-value block.
                            sql = sql & ",J0018 = " & If(DIV = 1, Val(DATA(8)), If(DIV = 2, Val(DATA(18)), If(DIV = 3, Val(DATA(28)), If(DIV = 4, Val(DATA(38)), If(DIV = 5, Val(DATA(48)), If(DIV = 6, Val(DATA(58)), If(DIV = 7, Val(DATA(68)), If(DIV = 8, Val(HOSYU8F41B(8)), If(DIV = 9, Val(HOSYU8F41B(18)), If(DIV = 10, Val(HOSYU9F41B(8)), If(DIV = 11, Val(HOSYU9F41B(18)), If(DIV = 12, Val(HOSYU9F41B(28)), If(DIV = 13, Val(HOSYU9F41B(38)), If(DIV = 14, Val(HOSYU9F41B(48)), If(DIV = 15, Val(HOSYU9F41B(58)), If(DIV = 16, Val(HOSYU9F41B(68)), If(DIV = 17, Val(HOSYU10F41B(8)), If(DIV = 18, Val(HOSYU10F41B(18)), 0))))))))))))))))))
                            sql = sql & ",J0019 = " & If(DIV = 1, Val(DATA(9)), If(DIV = 2, Val(DATA(19)), If(DIV = 3, Val(DATA(29)), If(DIV = 4, Val(DATA(39)), If(DIV = 5, Val(DATA(49)), If(DIV = 6, Val(DATA(59)), If(DIV = 7, Val(DATA(69)), If(DIV = 8, Val(HOSYU8F41B(9)), If(DIV = 9, Val(HOSYU8F41B(19)), If(DIV = 10, Val(HOSYU9F41B(9)), If(DIV = 11, Val(HOSYU9F41B(19)), If(DIV = 12, Val(HOSYU9F41B(29)), If(DIV = 13, Val(HOSYU9F41B(39)), If(DIV = 14, Val(HOSYU9F41B(49)), If(DIV = 15, Val(HOSYU9F41B(59)), If(DIV = 16, Val(HOSYU9F41B(69)), If(DIV = 17, Val(HOSYU10F41B(9)), If(DIV = 18, Val(HOSYU10F41B(19)), 0))))))))))))))))))
                            ' SEL is set to 0 on every write, whether the row is updated or
                            ' inserted.
                            sql = sql & ",SEL = 0"
                            ' CDATE is today's date converted to culture-formatted text and
                            ' quoted, so the stored value depends on the database reading that
                            ' text as a date.
                            sql = sql & ",CDATE = '" & CDate(System.DateTime.Today) & "'"
                            sql = sql & " WHERE "
                            ' CHKKEY is the only match condition. Two work rows that give the same
                            ' key in one division write to one table row, and the one scanned
                            ' later wins.
                            sql = sql & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                            ' When ExecuteSql5's result, converted to an integer, is zero or less,
                            ' the row is treated as absent and inserted with the same values. A
                            ' result that cannot be converted throws and ends the whole run
                            ' through the Catch.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                                sql = ""
                                sql = sql & "Insert Into JISY08F41B"
                                sql = sql & "  ("
                                sql = sql & "NENDO"
                                sql = sql & ",TUKI"
                                sql = sql & ",TCD"
                                sql = sql & ",HCD"
                                sql = sql & ",DIV"
                                sql = sql & ",CHKKEY"
                                sql = sql & ",J0001"
                                sql = sql & ",J0002"
                                sql = sql & ",J0003"
                                sql = sql & ",J0004"
                                sql = sql & ",J0010"
                                sql = sql & ",J0011"
                                sql = sql & ",J0012"
                                sql = sql & ",J0013"
                                sql = sql & ",J0014"
                                sql = sql & ",J0015"
                                sql = sql & ",J0016"
                                sql = sql & ",J0017"
                                sql = sql & ",J0018"
                                sql = sql & ",J0019"
                                sql = sql & ",SEL"
                                sql = sql & ",CDATE"
                                sql = sql & ") Values  ("
                                sql = sql & " '" & NENDO & "'"
                                sql = sql & ", null"
                                sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                sql = sql & "," & Val(JISYFDW2(2, row)).ToString("000")
                                sql = sql & "," & DIV
                                sql = sql & ",'" & CHKKEY.Replace("'", "''") & "'"
                                sql = sql & ", '" & If(DIV = 1, DATA(0), If(DIV = 2, DATA(10), If(DIV = 3, DATA(20), If(DIV = 4, DATA(30), If(DIV = 5, DATA(40), If(DIV = 6, DATA(50), If(DIV = 7, DATA(60), If(DIV = 8, HOSYU8F41B(0), If(DIV = 9, HOSYU8F41B(10), If(DIV = 10, HOSYU9F41B(0), If(DIV = 11, HOSYU9F41B(10), If(DIV = 12, HOSYU9F41B(20), If(DIV = 13, HOSYU9F41B(30), If(DIV = 14, HOSYU9F41B(40), If(DIV = 15, HOSYU9F41B(50), If(DIV = 16, HOSYU9F41B(60), If(DIV = 17, HOSYU10F41B(0), If(DIV = 18, HOSYU10F41B(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' The three slices follow the update branch's rule for J0002 to
                                ' J0004, so both paths store the same parts of the code.
                                sql = sql & ",'" & If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                sql = sql & ",'" & If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                sql = sql & ",'" & If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If T08F41B.Trim <> "" And J0002.Trim <> "" Then
                                    ' As in the update, the name lookup matches on the trimmed
                                    ' code and the found name has its quotes doubled.
                                    sql = sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO & "' AND 区分=2 AND CD='" & J0002.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sql = sql & ",''"
                                End If
                                ' The numeric values use the same offsets as the update. Offsets 1
                                ' to 6 fill J0011 to J0016, offset 7 is divided by 100000, then
                                ' offsets 8 and 9 follow.
                                sql = sql & "," & If(DIV = 1, Val(DATA(1)), If(DIV = 2, Val(DATA(11)), If(DIV = 3, Val(DATA(21)), If(DIV = 4, Val(DATA(31)), If(DIV = 5, Val(DATA(41)), If(DIV = 6, Val(DATA(51)), If(DIV = 7, Val(DATA(61)), If(DIV = 8, Val(HOSYU8F41B(1)), If(DIV = 9, Val(HOSYU8F41B(11)), If(DIV = 10, Val(HOSYU9F41B(1)), If(DIV = 11, Val(HOSYU9F41B(11)), If(DIV = 12, Val(HOSYU9F41B(21)), If(DIV = 13, Val(HOSYU9F41B(31)), If(DIV = 14, Val(HOSYU9F41B(41)), If(DIV = 15, Val(HOSYU9F41B(51)), If(DIV = 16, Val(HOSYU9F41B(61)), If(DIV = 17, Val(HOSYU10F41B(1)), If(DIV = 18, Val(HOSYU10F41B(11)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(2)), If(DIV = 2, Val(DATA(12)), If(DIV = 3, Val(DATA(22)), If(DIV = 4, Val(DATA(32)), If(DIV = 5, Val(DATA(42)), If(DIV = 6, Val(DATA(52)), If(DIV = 7, Val(DATA(62)), If(DIV = 8, Val(HOSYU8F41B(2)), If(DIV = 9, Val(HOSYU8F41B(12)), If(DIV = 10, Val(HOSYU9F41B(2)), If(DIV = 11, Val(HOSYU9F41B(12)), If(DIV = 12, Val(HOSYU9F41B(22)), If(DIV = 13, Val(HOSYU9F41B(32)), If(DIV = 14, Val(HOSYU9F41B(42)), If(DIV = 15, Val(HOSYU9F41B(52)), If(DIV = 16, Val(HOSYU9F41B(62)), If(DIV = 17, Val(HOSYU10F41B(2)), If(DIV = 18, Val(HOSYU10F41B(12)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(3)), If(DIV = 2, Val(DATA(13)), If(DIV = 3, Val(DATA(23)), If(DIV = 4, Val(DATA(33)), If(DIV = 5, Val(DATA(43)), If(DIV = 6, Val(DATA(53)), If(DIV = 7, Val(DATA(63)), If(DIV = 8, Val(HOSYU8F41B(3)), If(DIV = 9, Val(HOSYU8F41B(13)), If(DIV = 10, Val(HOSYU9F41B(3)), If(DIV = 11, Val(HOSYU9F41B(13)), If(DIV = 12, Val(HOSYU9F41B(23)), If(DIV = 13, Val(HOSYU9F41B(33)), If(DIV = 14, Val(HOSYU9F41B(43)), If(DIV = 15, Val(HOSYU9F41B(53)), If(DIV = 16, Val(HOSYU9F41B(63)), If(DIV = 17, Val(HOSYU10F41B(3)), If(DIV = 18, Val(HOSYU10F41B(13)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(4)), If(DIV = 2, Val(DATA(14)), If(DIV = 3, Val(DATA(24)), If(DIV = 4, Val(DATA(34)), If(DIV = 5, Val(DATA(44)), If(DIV = 6, Val(DATA(54)), If(DIV = 7, Val(DATA(64)), If(DIV = 8, Val(HOSYU8F41B(4)), If(DIV = 9, Val(HOSYU8F41B(14)), If(DIV = 10, Val(HOSYU9F41B(4)), If(DIV = 11, Val(HOSYU9F41B(14)), If(DIV = 12, Val(HOSYU9F41B(24)), If(DIV = 13, Val(HOSYU9F41B(34)), If(DIV = 14, Val(HOSYU9F41B(44)), If(DIV = 15, Val(HOSYU9F41B(54)), If(DIV = 16, Val(HOSYU9F41B(64)), If(DIV = 17, Val(HOSYU10F41B(4)), If(DIV = 18, Val(HOSYU10F41B(14)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(5)), If(DIV = 2, Val(DATA(15)), If(DIV = 3, Val(DATA(25)), If(DIV = 4, Val(DATA(35)), If(DIV = 5, Val(DATA(45)), If(DIV = 6, Val(DATA(55)), If(DIV = 7, Val(DATA(65)), If(DIV = 8, Val(HOSYU8F41B(5)), If(DIV = 9, Val(HOSYU8F41B(15)), If(DIV = 10, Val(HOSYU9F41B(5)), If(DIV = 11, Val(HOSYU9F41B(15)), If(DIV = 12, Val(HOSYU9F41B(25)), If(DIV = 13, Val(HOSYU9F41B(35)), If(DIV = 14, Val(HOSYU9F41B(45)), If(DIV = 15, Val(HOSYU9F41B(55)), If(DIV = 16, Val(HOSYU9F41B(65)), If(DIV = 17, Val(HOSYU10F41B(5)), If(DIV = 18, Val(HOSYU10F41B(15)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(6)), If(DIV = 2, Val(DATA(16)), If(DIV = 3, Val(DATA(26)), If(DIV = 4, Val(DATA(36)), If(DIV = 5, Val(DATA(46)), If(DIV = 6, Val(DATA(56)), If(DIV = 7, Val(DATA(66)), If(DIV = 8, Val(HOSYU8F41B(6)), If(DIV = 9, Val(HOSYU8F41B(16)), If(DIV = 10, Val(HOSYU9F41B(6)), If(DIV = 11, Val(HOSYU9F41B(16)), If(DIV = 12, Val(HOSYU9F41B(26)), If(DIV = 13, Val(HOSYU9F41B(36)), If(DIV = 14, Val(HOSYU9F41B(46)), If(DIV = 15, Val(HOSYU9F41B(56)), If(DIV = 16, Val(HOSYU9F41B(66)), If(DIV = 17, Val(HOSYU10F41B(6)), If(DIV = 18, Val(HOSYU10F41B(16)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(7)) / 100000, If(DIV = 2, Val(DATA(17)) / 100000, If(DIV = 3, Val(DATA(27)) / 100000, If(DIV = 4, Val(DATA(37)) / 100000, If(DIV = 5, Val(DATA(47)) / 100000, If(DIV = 6, Val(DATA(57)) / 100000, If(DIV = 7, Val(DATA(67)) / 100000, If(DIV = 8, Val(HOSYU8F41B(7)) / 100000, If(DIV = 9, Val(HOSYU8F41B(17)) / 100000, If(DIV = 10, Val(HOSYU9F41B(7)) / 100000, If(DIV = 11, Val(HOSYU9F41B(17)) / 100000, If(DIV = 12, Val(HOSYU9F41B(27)) / 100000, If(DIV = 13, Val(HOSYU9F41B(37)) / 100000, If(DIV = 14, Val(HOSYU9F41B(47)) / 100000, If(DIV = 15, Val(HOSYU9F41B(57)) / 100000, If(DIV = 16, Val(HOSYU9F41B(67)) / 100000, If(DIV = 17, Val(HOSYU10F41B(7)) / 100000, If(DIV = 18, Val(HOSYU10F41B(17)) / 100000, 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(8)), If(DIV = 2, Val(DATA(18)), If(DIV = 3, Val(DATA(28)), If(DIV = 4, Val(DATA(38)), If(DIV = 5, Val(DATA(48)), If(DIV = 6, Val(DATA(58)), If(DIV = 7, Val(DATA(68)), If(DIV = 8, Val(HOSYU8F41B(8)), If(DIV = 9, Val(HOSYU8F41B(18)), If(DIV = 10, Val(HOSYU9F41B(8)), If(DIV = 11, Val(HOSYU9F41B(18)), If(DIV = 12, Val(HOSYU9F41B(28)), If(DIV = 13, Val(HOSYU9F41B(38)), If(DIV = 14, Val(HOSYU9F41B(48)), If(DIV = 15, Val(HOSYU9F41B(58)), If(DIV = 16, Val(HOSYU9F41B(68)), If(DIV = 17, Val(HOSYU10F41B(8)), If(DIV = 18, Val(HOSYU10F41B(18)), 0))))))))))))))))))
                                sql = sql & "," & If(DIV = 1, Val(DATA(9)), If(DIV = 2, Val(DATA(19)), If(DIV = 3, Val(DATA(29)), If(DIV = 4, Val(DATA(39)), If(DIV = 5, Val(DATA(49)), If(DIV = 6, Val(DATA(59)), If(DIV = 7, Val(DATA(69)), If(DIV = 8, Val(HOSYU8F41B(9)), If(DIV = 9, Val(HOSYU8F41B(19)), If(DIV = 10, Val(HOSYU9F41B(9)), If(DIV = 11, Val(HOSYU9F41B(19)), If(DIV = 12, Val(HOSYU9F41B(29)), If(DIV = 13, Val(HOSYU9F41B(39)), If(DIV = 14, Val(HOSYU9F41B(49)), If(DIV = 15, Val(HOSYU9F41B(59)), If(DIV = 16, Val(HOSYU9F41B(69)), If(DIV = 17, Val(HOSYU10F41B(9)), If(DIV = 18, Val(HOSYU10F41B(19)), 0))))))))))))))))))
                                ' A new row starts with SEL 0, the same value the update branch
                                ' writes.
                                sql = sql & "," & 0
                                sql = sql & ", '" & CDate(System.DateTime.Today) & "'"
                                sql = sql & ")"
                                ' The insert's result is not checked. Only a thrown failure stops
                                ' the run; otherwise the scan moves on to the next row.
                                dbj.ExecuteSql5(sql)
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception. This includes an index past the end of a lookup array. Rows already
            ' written stay written, since no rollback is issued here.
            Throw New Exception("DJIY07046F11 " & ex.Message, ex)
        End Try
        ' Reached only when both loops finish. True says nothing about how many rows matched or
        ' were written.
        DJIY07046F11 = True
    End Function
End Class
