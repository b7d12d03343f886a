' Copies records from the JISYFDW2 grid into table JISY09F31 for one prefecture and a range of
' years. Each qualifying record yields one row for each division from 28 to 34. Each grid column
' is one record: row 0 holds a two-digit year offset, rows 3 and 7 act as filters, row 2 holds the
' insurer code, and rows 8 onward hold nine-field blocks, one block per division. For each record
' that passes the filters and the ワーク有 check, a text key built from year, prefecture, insurer and
' division is used first in an UPDATE, and an INSERT follows when no row was affected. JISYFDW2
' must be filled before the call, and dbj, ワーク有 and Refer are members used here without being
' declared in this file.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Any exception inside is rethrown, so every
    ''' normal return is True.
    ''' </summary>
    Public Function DJIY08031F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim wSQL As String
        Dim i As Integer
        Dim wCNT As Integer
        DJIY08031F14 = False


        Try

            ' Without a grid there is nothing to copy, so the function returns False without
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY08031F14 = False
                Exit Function
            End If

            wSQL = ""

            ' The divisions form the outer loop, so the grid is scanned seven times. One record
            ' can produce up to seven table rows, each with its own DIV and key.
            For BI01 As Integer = 28 To 34
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The scan stops at the first column whose year cell is Nothing or empty, so
                    ' columns after such a gap are never read for that division.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                    ' For example, "23" gives 2023 and "20230101". A non-numeric cell gives Val 0
                    ' and "20000101".
                    Dim wH1Y As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' Assigning the parsed Date to a String converts it with the current culture's
                    ' date format. That text is written to NENDO, used in the key and the name
                    ' lookup, and compared with the bounds.
                    Dim w年度 As String = DateTime.Parse(wH1Y.Substring(0, 4) & "/" & wH1Y.Substring(4, 2) & "/" & wH1Y.Substring(6, 2))
                    ' Both year checks compare text, not dates. The bounds must use the same date
                    ' text format as w年度, or the range filter gives wrong results.
                    If JISYFDW2(7, i) = "Y08031F" And JISYFDW2(3, i) = "07" And w年度 >= g開始年度 And w年度 <= g終了年度 Then

                        ' The key uses the prefecture text exactly as passed, while the TCD column
                        ' stores it parsed as an integer. Year 2023, prefecture "13", insurer "5"
                        ' and division 28 give key "20230000001300528".
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim wDIV As String = CStr(BI01)
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim wCHKKEY As String = DateTime.Parse(w年度).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                        ' A record is written only when ワーク有 returns True for its insurer code
                        ' with these table, field and condition arguments. Otherwise it is skipped
                        ' for this division.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                            ' wROW(k) is grid row 8+k of the current column, so rows 8 to 87 give
                            ' 80 entries. They are read as nine-field blocks, and division d
                            ' starts at index (d-28)*9.
                            Dim wROW() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' For division 31 the block starts at index 27, which is grid row 35.
                            ' The block's first field is the code reused for J0001, the J0002 to
                            ' J0004 split and the J0010 lookup.
                            Dim wJ0011 As String = If(wDIV = 28, wROW(0), If(wDIV = 29, wROW(9), If(wDIV = 30, wROW(18), If(wDIV = 31, wROW(27), If(wDIV = 32, wROW(36), If(wDIV = 33, wROW(45), If(wDIV = 34, wROW(54), " ")))))))

                            wSQL = ""
                            wSQL += "UPDATE JISY09F31"
                            wSQL += "   SET "
                            wSQL += "NENDO = '" & w年度 & "'"
                            wSQL += ",TUKI = null"
                            wSQL += ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            wSQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            wSQL += ",DIV = " & CStr(BI01)
                            wSQL += ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                            ' J0001 stores the block's code trimmed, with single quotes doubled so
                            ' the SQL literal stays intact.
                            wSQL += ",J0001 = '" & If(wDIV = 28, wROW(0), If(wDIV = 29, wROW(9), If(wDIV = 30, wROW(18), If(wDIV = 31, wROW(27), If(wDIV = 32, wROW(36), If(wDIV = 33, wROW(45), If(wDIV = 34, wROW(54), " "))))))).Trim.Replace("'", "''") & "'"
                            ' A non-blank code is split into three two-character parts, and a
                            ' shorter code gives shorter or empty parts.
                            wSQL += ",J0002 = '" & If(wJ0011.Trim <> "", Mid(wJ0011, 1, 2).Trim, "").Replace("'", "''") & "'"
                            ' For example, "010203" gives "01", "02" and "03", and "0102" gives
                            ' "01", "02" and "".
                            wSQL += ",J0003 = '" & If(wJ0011.Trim <> "", Mid(wJ0011, 3, 2).Trim, "").Replace("'", "''") & "'"
                            wSQL += ",J0004 = '" & If(wJ0011.Trim <> "", Mid(wJ0011, 5, 2).Trim, "").Replace("'", "''") & "'"
                            ' J0010 gets the name that Refer returns for this year text and code
                            ' with 区分=2. A blank code writes an empty string instead of calling
                            ' Refer.
                            If wH1Y.Trim <> "" And wJ0011.Trim <> "" Then
                                wSQL += ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & wJ0011.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                wSQL += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take block fields 1 to 5 through Val, so blank or
                            ' non-numeric text is written as 0.
                            wSQL += ",J0011 = " & If(wDIV = 28, Val(wROW(1)), If(wDIV = 29, Val(wROW(10)), If(wDIV = 30, Val(wROW(19)), If(wDIV = 31, Val(wROW(28)), If(wDIV = 32, Val(wROW(37)), If(wDIV = 33, Val(wROW(46)), If(wDIV = 34, Val(wROW(55)), 0)))))))
                            wSQL += ",J0012 = " & If(wDIV = 28, Val(wROW(2)), If(wDIV = 29, Val(wROW(11)), If(wDIV = 30, Val(wROW(20)), If(wDIV = 31, Val(wROW(29)), If(wDIV = 32, Val(wROW(38)), If(wDIV = 33, Val(wROW(47)), If(wDIV = 34, Val(wROW(56)), 0)))))))
                            wSQL += ",J0013 = " & If(wDIV = 28, Val(wROW(3)), If(wDIV = 29, Val(wROW(12)), If(wDIV = 30, Val(wROW(21)), If(wDIV = 31, Val(wROW(30)), If(wDIV = 32, Val(wROW(39)), If(wDIV = 33, Val(wROW(48)), If(wDIV = 34, Val(wROW(57)), 0)))))))
                            wSQL += ",J0014 = " & If(wDIV = 28, Val(wROW(4)), If(wDIV = 29, Val(wROW(13)), If(wDIV = 30, Val(wROW(22)), If(wDIV = 31, Val(wROW(31)), If(wDIV = 32, Val(wROW(40)), If(wDIV = 33, Val(wROW(49)), If(wDIV = 34, Val(wROW(58)), 0)))))))
                            wSQL += ",J0015 = " & If(wDIV = 28, Val(wROW(5)), If(wDIV = 29, Val(wROW(14)), If(wDIV = 30, Val(wROW(23)), If(wDIV = 31, Val(wROW(32)), If(wDIV = 32, Val(wROW(41)), If(wDIV = 33, Val(wROW(50)), If(wDIV = 34, Val(wROW(59)), 0)))))))
                            ' J0016 is always written as 0 and does not come from the grid.
                            wSQL += ",J0016 = 0"
                            ' Block field 6 is scaled down, so "1234567" is written as 12.34567.
                            wSQL += ",J0017 = " & If(wDIV = 28, Val(wROW(6)) / 100000, If(wDIV = 29, Val(wROW(15)) / 100000, If(wDIV = 30, Val(wROW(24)) / 100000, If(wDIV = 31, Val(wROW(33)) / 100000, If(wDIV = 32, Val(wROW(42)) / 100000, If(wDIV = 33, Val(wROW(51)) / 100000, If(wDIV = 34, Val(wROW(60)) / 100000, 0)))))))
                            ' Block fields 7 and 8 fill J0018 and J0019 in the same way as fields
                            ' 1 to 5.
                            wSQL += ",J0018 = " & If(wDIV = 28, Val(wROW(7)), If(wDIV = 29, Val(wROW(16)), If(wDIV = 30, Val(wROW(25)), If(wDIV = 31, Val(wROW(34)), If(wDIV = 32, Val(wROW(43)), If(wDIV = 33, Val(wROW(52)), If(wDIV = 34, Val(wROW(61)), 0)))))))
                            wSQL += ",J0019 = " & If(wDIV = 28, Val(wROW(8)), If(wDIV = 29, Val(wROW(17)), If(wDIV = 30, Val(wROW(26)), If(wDIV = 31, Val(wROW(35)), If(wDIV = 32, Val(wROW(44)), If(wDIV = 33, Val(wROW(53)), If(wDIV = 34, Val(wROW(62)), 0)))))))
                            ' Each write resets SEL to 0 and stamps CDATE with today's date as
                            ' text.
                            wSQL += ",SEL = 0"
                            wSQL += ",CDATE = '" & Date.Today & "'"
                            wSQL += " WHERE "
                            wSQL += "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' The UPDATE runs first. If ExecuteSql5's result, converted to an
                            ' integer, is zero or less, no row is taken to hold this key and an
                            ' INSERT follows. A value changed in the UPDATE must be changed in the
                            ' INSERT below too, because both build the same columns separately.
                            If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then

                                wSQL = ""
                                wSQL += "Insert Into JISY09F31"
                                wSQL += "  ("
                                wSQL += "NENDO"
                                wSQL += ",TUKI"
                                wSQL += ",TCD"
                                wSQL += ",HCD"
                                wSQL += ",DIV"
                                wSQL += ",CHKKEY"
                                wSQL += ",J0001"
                                wSQL += ",J0002"
                                wSQL += ",J0003"
                                wSQL += ",J0004"
                                wSQL += ",J0010"
                                wSQL += ",J0011"
                                wSQL += ",J0012"
                                wSQL += ",J0013"
                                wSQL += ",J0014"
                                wSQL += ",J0015"
                                wSQL += ",J0016"
                                wSQL += ",J0017"
                                wSQL += ",J0018"
                                wSQL += ",J0019"
                                wSQL += ",SEL"
                                wSQL += ",CDATE"
                                wSQL += ") Values  ("

                                ' The values must follow the column list above in order. J0016 and
                                ' SEL are the literal 0 further down.
                                wSQL += " '" & w年度 & "'"
                                wSQL += ", null"
                                wSQL += "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                wSQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                                wSQL += "," & CStr(BI01)
                                wSQL += ",'" & wCHKKEY.Replace("'", "''") & "'"

                                wSQL += ", '" & If(wDIV = 28, wROW(0), If(wDIV = 29, wROW(9), If(wDIV = 30, wROW(18), If(wDIV = 31, wROW(27), If(wDIV = 32, wROW(36), If(wDIV = 33, wROW(45), If(wDIV = 34, wROW(54), " "))))))).Trim.Replace("'", "''") & "'"
                                wSQL += ",'" & If(wJ0011.Trim <> "", Mid(wJ0011, 1, 2).Trim, "").Replace("'", "''") & "'"
                                wSQL += ",'" & If(wJ0011.Trim <> "", Mid(wJ0011, 3, 2).Trim, "").Replace("'", "''") & "'"
                                wSQL += ",'" & If(wJ0011.Trim <> "", Mid(wJ0011, 5, 2).Trim, "").Replace("'", "''") & "'"
                                If wH1Y.Trim <> "" And wJ0011.Trim <> "" Then
                                    wSQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & wJ0011.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    wSQL += ",''"
                                End If

                                wSQL += "," & If(wDIV = 28, Val(wROW(1)), If(wDIV = 29, Val(wROW(10)), If(wDIV = 30, Val(wROW(19)), If(wDIV = 31, Val(wROW(28)), If(wDIV = 32, Val(wROW(37)), If(wDIV = 33, Val(wROW(46)), If(wDIV = 34, Val(wROW(55)), 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(2)), If(wDIV = 29, Val(wROW(11)), If(wDIV = 30, Val(wROW(20)), If(wDIV = 31, Val(wROW(29)), If(wDIV = 32, Val(wROW(38)), If(wDIV = 33, Val(wROW(47)), If(wDIV = 34, Val(wROW(56)), 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(3)), If(wDIV = 29, Val(wROW(12)), If(wDIV = 30, Val(wROW(21)), If(wDIV = 31, Val(wROW(30)), If(wDIV = 32, Val(wROW(39)), If(wDIV = 33, Val(wROW(48)), If(wDIV = 34, Val(wROW(57)), 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(4)), If(wDIV = 29, Val(wROW(13)), If(wDIV = 30, Val(wROW(22)), If(wDIV = 31, Val(wROW(31)), If(wDIV = 32, Val(wROW(40)), If(wDIV = 33, Val(wROW(49)), If(wDIV = 34, Val(wROW(58)), 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(5)), If(wDIV = 29, Val(wROW(14)), If(wDIV = 30, Val(wROW(23)), If(wDIV = 31, Val(wROW(32)), If(wDIV = 32, Val(wROW(41)), If(wDIV = 33, Val(wROW(50)), If(wDIV = 34, Val(wROW(59)), 0)))))))
                                wSQL += "," & CStr(0)
                                wSQL += "," & If(wDIV = 28, Val(wROW(6)) / 100000, If(wDIV = 29, Val(wROW(15)) / 100000, If(wDIV = 30, Val(wROW(24)) / 100000, If(wDIV = 31, Val(wROW(33)) / 100000, If(wDIV = 32, Val(wROW(42)) / 100000, If(wDIV = 33, Val(wROW(51)) / 100000, If(wDIV = 34, Val(wROW(60)) / 100000, 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(7)), If(wDIV = 29, Val(wROW(16)), If(wDIV = 30, Val(wROW(25)), If(wDIV = 31, Val(wROW(34)), If(wDIV = 32, Val(wROW(43)), If(wDIV = 33, Val(wROW(52)), If(wDIV = 34, Val(wROW(61)), 0)))))))
                                wSQL += "," & If(wDIV = 28, Val(wROW(8)), If(wDIV = 29, Val(wROW(17)), If(wDIV = 30, Val(wROW(26)), If(wDIV = 31, Val(wROW(35)), If(wDIV = 32, Val(wROW(44)), If(wDIV = 33, Val(wROW(53)), If(wDIV = 34, Val(wROW(62)), 0)))))))
                                wSQL += "," & CStr(0)
                                wSQL += ", '" & Date.Today & "'"
                                wSQL += ")"
                                wCNT = dbj.ExecuteSql5(wSQL)
                            End If
                        End If
                    End If

                Next
            Next

        Catch ex As Exception
            ' The error is rethrown with the method name prefixed and the original exception kept
            ' as inner. Statements already executed by earlier iterations are not undone here, and
            ' the function does not return False on failure.
            Throw New Exception("DJIY08031F14 " & ex.Message, ex)
        End Try
        ' True is reached only after both loops finish without an exception, even if no record
        ' matched.
        DJIY08031F14 = True
    End Function

End Class
