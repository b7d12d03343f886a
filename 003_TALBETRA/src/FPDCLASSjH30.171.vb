' Copies form records held in the two-dimensional work array JISYFDW2 into table JISY08KF731, one
' row per record column and division. For each of 18 divisions it walks the array's columns up to
' the first empty year. It keeps the columns whose form, record type "01" and year fit the
' arguments, and only when ワーク有 returns True for their insurer code. A division's values come from
' a ten-field block, either from the column's own rows 8 to 87 (divisions 1 to 7) or from the
' arrays ワーク参照1 returns for record types 02, 03 and 04 (divisions 8 to 18). Each row is keyed by
' KBN and CHKKEY: an UPDATE is tried first, and an INSERT with the same values follows when the
' UPDATE's result is not positive.
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The start and end years are compared as text with the record's date text, the prefecture
    ''' text goes into CHKKEY as given and into TCD through Val, and g区分 becomes KBN. The result is
    ''' False only when JISYFDW2 is Nothing and True once every division has been processed; on any
    ''' error an exception is thrown instead of returning a value.
    ''' </summary>
    Public Function DJIY070321F11(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' The False default is what the early exit below returns.
        DJIY070321F11 = False

        Try
            ' With no work array nothing is written to the database.
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            Dim strSQL As String = ""
            ' The outer loop is the division, so every column is scanned 18 times: all columns for
            ' division 1, then all for division 2, and so on. The ワーク参照1 lookups below repeat for
            ' each division.
            For li As Integer = 1 To 18
                ' The first index of JISYFDW2 is the field row and the second is the record
                ' column, so GetLength(1) is the number of columns.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with an empty year ends the scan, and columns after it are
                    ' ignored even if filled. Exit For leaves only this inner loop, so the next
                    ' division starts again from column 0.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                    ' iF08(k) holds JISYFDW2(k + 8, i), so the array must have at least 88 rows.
                    ' Divisions 1 to 7 read the ten-field blocks that start at 0, 10, … 60.
                    Dim iF08(79) As String
                    iF08(0) = JISYFDW2(8, i)
                    iF08(1) = JISYFDW2(9, i)
                    iF08(2) = JISYFDW2(10, i)
                    iF08(3) = JISYFDW2(11, i)
                    iF08(4) = JISYFDW2(12, i)
                    iF08(5) = JISYFDW2(13, i)
                    iF08(6) = JISYFDW2(14, i)
                    iF08(7) = JISYFDW2(15, i)
                    iF08(8) = JISYFDW2(16, i)
                    iF08(9) = JISYFDW2(17, i)
                    iF08(10) = JISYFDW2(18, i)
                    iF08(11) = JISYFDW2(19, i)
                    iF08(12) = JISYFDW2(20, i)
                    iF08(13) = JISYFDW2(21, i)
                    iF08(14) = JISYFDW2(22, i)
                    iF08(15) = JISYFDW2(23, i)
                    iF08(16) = JISYFDW2(24, i)
                    iF08(17) = JISYFDW2(25, i)
                    iF08(18) = JISYFDW2(26, i)
                    iF08(19) = JISYFDW2(27, i)
                    iF08(20) = JISYFDW2(28, i)
                    iF08(21) = JISYFDW2(29, i)
                    iF08(22) = JISYFDW2(30, i)
                    iF08(23) = JISYFDW2(31, i)
                    iF08(24) = JISYFDW2(32, i)
                    iF08(25) = JISYFDW2(33, i)
                    iF08(26) = JISYFDW2(34, i)
                    iF08(27) = JISYFDW2(35, i)
                    iF08(28) = JISYFDW2(36, i)
                    iF08(29) = JISYFDW2(37, i)
                    iF08(30) = JISYFDW2(38, i)
                    iF08(31) = JISYFDW2(39, i)
                    iF08(32) = JISYFDW2(40, i)
                    iF08(33) = JISYFDW2(41, i)
                    iF08(34) = JISYFDW2(42, i)
                    iF08(35) = JISYFDW2(43, i)
                    iF08(36) = JISYFDW2(44, i)
                    iF08(37) = JISYFDW2(45, i)
                    iF08(38) = JISYFDW2(46, i)
                    iF08(39) = JISYFDW2(47, i)
                    iF08(40) = JISYFDW2(48, i)
                    iF08(41) = JISYFDW2(49, i)
                    iF08(42) = JISYFDW2(50, i)
                    iF08(43) = JISYFDW2(51, i)
                    iF08(44) = JISYFDW2(52, i)
                    iF08(45) = JISYFDW2(53, i)
                    iF08(46) = JISYFDW2(54, i)
                    iF08(47) = JISYFDW2(55, i)
                    iF08(48) = JISYFDW2(56, i)
                    iF08(49) = JISYFDW2(57, i)
                    iF08(50) = JISYFDW2(58, i)
                    iF08(51) = JISYFDW2(59, i)
                    iF08(52) = JISYFDW2(60, i)
                    iF08(53) = JISYFDW2(61, i)
                    iF08(54) = JISYFDW2(62, i)
                    iF08(55) = JISYFDW2(63, i)
                    iF08(56) = JISYFDW2(64, i)
                    iF08(57) = JISYFDW2(65, i)
                    iF08(58) = JISYFDW2(66, i)
                    iF08(59) = JISYFDW2(67, i)
                    iF08(60) = JISYFDW2(68, i)
                    iF08(61) = JISYFDW2(69, i)
                    iF08(62) = JISYFDW2(70, i)
                    iF08(63) = JISYFDW2(71, i)
                    iF08(64) = JISYFDW2(72, i)
                    iF08(65) = JISYFDW2(73, i)
                    iF08(66) = JISYFDW2(74, i)
                    iF08(67) = JISYFDW2(75, i)
                    iF08(68) = JISYFDW2(76, i)
                    iF08(69) = JISYFDW2(77, i)
                    iF08(70) = JISYFDW2(78, i)
                    iF08(71) = JISYFDW2(79, i)
                    iF08(72) = JISYFDW2(80, i)
                    iF08(73) = JISYFDW2(81, i)
                    iF08(74) = JISYFDW2(82, i)
                    iF08(75) = JISYFDW2(83, i)
                    iF08(76) = JISYFDW2(84, i)
                    iF08(77) = JISYFDW2(85, i)
                    iF08(78) = JISYFDW2(86, i)
                    iF08(79) = JISYFDW2(87, i)
                    ' The year row is an offset from 2000: "18" gives 18 + 2000 = 2018 and then
                    ' "20180101". A non-numeric year gives Val 0 and so year 2000.
                    Dim WNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                    ' Date.Parse reads "2018/01/01", and the Date is turned back into text in the
                    ' current culture because WNENDO1 is a String. The range test, NENDO, CHKKEY
                    ' and the name lookup all use this text.
                    Dim WNENDO1 As String = Date.Parse(WNENDO.Substring(0, 4) & "/" & WNENDO.Substring(4, 2) & "/" & WNENDO.Substring(6, 2))
                    ' Both sides of the range test are Strings, so it is a character-by-character
                    ' text comparison, inclusive at both ends. g開始年度 and g終了年度 must therefore be
                    ' in the same date text form. Only records of the requested form whose row 3
                    ' is "01" pass.
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And WNENDO1 >= g開始年度 And WNENDO1 <= g終了年度 Then
                        Dim WTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' WDIV holds li as text ("1" to "18"). The If chains below compare it with
                        ' integers, which converts the text to a number under Option Strict Off,
                        ' so "5" matches 5. Because li never leaves 1 to 18, the final fallbacks
                        ' (" " or 0) are never chosen.
                        Dim WDIV As String = li
                        Dim WKBN As String = g区分
                        ' CHKKEY is the four-digit year, six zeros, the prefecture text, the insurer
                        ' text and a two-digit division. For example, 2018, "13", "001" and division
                        ' 5 give "20180000001300105". The insurer code goes into the key as three
                        ' digits, so "5" and "005" give the same key.
                        Dim WCHKKEY As String = Date.Parse(WNENDO1).ToString("yyyy") & "000000" & WTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(WDIV).ToString("00")
                        ' When ワーク有 returns anything but True for the insurer code in row 2,
                        ' nothing is written for this column and division.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' o1, o2 and o3 are fetched for records 02, 03 and 04 with the same
                            ' form, year, TCD and HCD, passing column index i + 1. The condition
                            ' values go into the text unquoted. The chains read o1 and o3 up to
                            ' index 19 and o2 up to index 69, so the arrays must be that long for
                            ' the divisions that use them.
                            Dim o1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim o2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim o3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Each division owns a ten-field block: field +0 is the code, +1 to +6
                            ' feed J0011 to J0016, +7 feeds J0017, and +8 and +9 feed J0018 and
                            ' J0019. For example, division 3 uses iF08(20) to iF08(29), which are
                            ' JISYFDW2 rows 28 to 37, and division 12 uses o2(20) to o2(29).
                            Dim J0002 As String = If(WDIV = 1, iF08(0), If(WDIV = 2, iF08(10), If(WDIV = 3, iF08(20), If(WDIV = 4, iF08(30), If(WDIV = 5, iF08(40), If(WDIV = 6, iF08(50), If(WDIV = 7, iF08(60), If(WDIV = 8, o1(0), If(WDIV = 9, o1(10), If(WDIV = 10, o2(0), If(WDIV = 11, o2(10), If(WDIV = 12, o2(20), If(WDIV = 13, o2(30), If(WDIV = 14, o2(40), If(WDIV = 15, o2(50), If(WDIV = 16, o2(60), If(WDIV = 17, o3(0), If(WDIV = 18, o3(10), " "))))))))))))))))))
                            strSQL = ""
                            strSQL += "UPDATE JISY08KF731"
                            strSQL += "   SET "
                            ' NENDO receives the date text of January 1 of the year, not the raw
                            ' year row.
                            strSQL += "NENDO = '" & WNENDO1 & "'"
                            strSQL += ",TUKI = null"
                            ' TCD is the numeric value of the prefecture text ("13" gives 13,
                            ' non-numeric text gives 0). CHKKEY uses the text unchanged, so "13"
                            ' and "013" give the same TCD but different keys.
                            strSQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The insurer code is written unquoted as three digits, so "5" becomes
                            ' 005.
                            strSQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL += ",DIV = " & li
                            strSQL += ",KBN = '" & Replace(g区分, "'", "''") & "'"
                            strSQL += ",CHKKEY = '" & WCHKKEY.Replace("'", "''") & "'"
                            ' J0001 repeats the J0002 selection, trimmed and with quotes doubled,
                            ' so a blank code is stored as an empty string.
                            strSQL += ",J0001 = '" & If(WDIV = 1, iF08(0), If(WDIV = 2, iF08(10), If(WDIV = 3, iF08(20), If(WDIV = 4, iF08(30), If(WDIV = 5, iF08(40), If(WDIV = 6, iF08(50), If(WDIV = 7, iF08(60), If(WDIV = 8, o1(0), If(WDIV = 9, o1(10), If(WDIV = 10, o2(0), If(WDIV = 11, o2(10), If(WDIV = 12, o2(20), If(WDIV = 13, o2(30), If(WDIV = 14, o2(40), If(WDIV = 15, o2(50), If(WDIV = 16, o2(60), If(WDIV = 17, o3(0), If(WDIV = 18, o3(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' A nonblank code shorter than six characters gives shorter or empty
                            ' parts.
                            strSQL += ",J0002 = '" & If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim().Replace("'", "''"), "") & "'"
                            ' The slices are taken from the untrimmed code, so a leading space
                            ' shifts them: " 0102" gives "0", "10" and "2".
                            strSQL += ",J0003 = '" & If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim().Replace("'", "''"), "") & "'"
                            strSQL += ",J0004 = '" & If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim().Replace("'", "''"), "") & "'"
                            ' Refer looks up 中名称 in 附表事業名 for this date text, 区分=2 and the trimmed
                            ' code, and any quotes in the result are doubled. When the code is
                            ' blank, an empty name is stored instead.
                            If WNENDO.Trim <> "" And J0002.Trim <> "" Then
                                strSQL += ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WNENDO1 & "' AND 区分=2 AND CD='" & J0002.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                strSQL += ",J0010 = ''"
                            End If
                            ' The numeric fields are Val of the block fields and are written
                            ' unquoted. Val reads only the leading number, so "12abc" gives 12 and
                            ' a blank gives 0.
                            strSQL += ",J0011 = " & If(WDIV = 1, Val(iF08(1)), If(WDIV = 2, Val(iF08(11)), If(WDIV = 3, Val(iF08(21)), If(WDIV = 4, Val(iF08(31)), If(WDIV = 5, Val(iF08(41)), If(WDIV = 6, Val(iF08(51)), If(WDIV = 7, Val(iF08(61)), If(WDIV = 8, Val(o1(1)), If(WDIV = 9, Val(o1(11)), If(WDIV = 10, Val(o2(1)), If(WDIV = 11, Val(o2(11)), If(WDIV = 12, Val(o2(21)), If(WDIV = 13, Val(o2(31)), If(WDIV = 14, Val(o2(41)), If(WDIV = 15, Val(o2(51)), If(WDIV = 16, Val(o2(61)), If(WDIV = 17, Val(o3(1)), If(WDIV = 18, Val(o3(11)), 0))))))))))))))))))
                            strSQL += ",J0012 = " & If(WDIV = 1, Val(iF08(2)), If(WDIV = 2, Val(iF08(12)), If(WDIV = 3, Val(iF08(22)), If(WDIV = 4, Val(iF08(32)), If(WDIV = 5, Val(iF08(42)), If(WDIV = 6, Val(iF08(52)), If(WDIV = 7, Val(iF08(62)), If(WDIV = 8, Val(o1(2)), If(WDIV = 9, Val(o1(12)), If(WDIV = 10, Val(o2(2)), If(WDIV = 11, Val(o2(12)), If(WDIV = 12, Val(o2(22)), If(WDIV = 13, Val(o2(32)), If(WDIV = 14, Val(o2(42)), If(WDIV = 15, Val(o2(52)), If(WDIV = 16, Val(o2(62)), If(WDIV = 17, Val(o3(2)), If(WDIV = 18, Val(o3(12)), 0))))))))))))))))))
                            strSQL += ",J0013 = " & If(WDIV = 1, Val(iF08(3)), If(WDIV = 2, Val(iF08(13)), If(WDIV = 3, Val(iF08(23)), If(WDIV = 4, Val(iF08(33)), If(WDIV = 5, Val(iF08(43)), If(WDIV = 6, Val(iF08(53)), If(WDIV = 7, Val(iF08(63)), If(WDIV = 8, Val(o1(3)), If(WDIV = 9, Val(o1(13)), If(WDIV = 10, Val(o2(3)), If(WDIV = 11, Val(o2(13)), If(WDIV = 12, Val(o2(23)), If(WDIV = 13, Val(o2(33)), If(WDIV = 14, Val(o2(43)), If(WDIV = 15, Val(o2(53)), If(WDIV = 16, Val(o2(63)), If(WDIV = 17, Val(o3(3)), If(WDIV = 18, Val(o3(13)), 0))))))))))))))))))
                            strSQL += ",J0014 = " & If(WDIV = 1, Val(iF08(4)), If(WDIV = 2, Val(iF08(14)), If(WDIV = 3, Val(iF08(24)), If(WDIV = 4, Val(iF08(34)), If(WDIV = 5, Val(iF08(44)), If(WDIV = 6, Val(iF08(54)), If(WDIV = 7, Val(iF08(64)), If(WDIV = 8, Val(o1(4)), If(WDIV = 9, Val(o1(14)), If(WDIV = 10, Val(o2(4)), If(WDIV = 11, Val(o2(14)), If(WDIV = 12, Val(o2(24)), If(WDIV = 13, Val(o2(34)), If(WDIV = 14, Val(o2(44)), If(WDIV = 15, Val(o2(54)), If(WDIV = 16, Val(o2(64)), If(WDIV = 17, Val(o3(4)), If(WDIV = 18, Val(o3(14)), 0))))))))))))))))))
                            strSQL += ",J0015 = " & If(WDIV = 1, Val(iF08(5)), If(WDIV = 2, Val(iF08(15)), If(WDIV = 3, Val(iF08(25)), If(WDIV = 4, Val(iF08(35)), If(WDIV = 5, Val(iF08(45)), If(WDIV = 6, Val(iF08(55)), If(WDIV = 7, Val(iF08(65)), If(WDIV = 8, Val(o1(5)), If(WDIV = 9, Val(o1(15)), If(WDIV = 10, Val(o2(5)), If(WDIV = 11, Val(o2(15)), If(WDIV = 12, Val(o2(25)), If(WDIV = 13, Val(o2(35)), If(WDIV = 14, Val(o2(45)), If(WDIV = 15, Val(o2(55)), If(WDIV = 16, Val(o2(65)), If(WDIV = 17, Val(o3(5)), If(WDIV = 18, Val(o3(15)), 0))))))))))))))))))
                            strSQL += ",J0016 = " & If(WDIV = 1, Val(iF08(6)), If(WDIV = 2, Val(iF08(16)), If(WDIV = 3, Val(iF08(26)), If(WDIV = 4, Val(iF08(36)), If(WDIV = 5, Val(iF08(46)), If(WDIV = 6, Val(iF08(56)), If(WDIV = 7, Val(iF08(66)), If(WDIV = 8, Val(o1(6)), If(WDIV = 9, Val(o1(16)), If(WDIV = 10, Val(o2(6)), If(WDIV = 11, Val(o2(16)), If(WDIV = 12, Val(o2(26)), If(WDIV = 13, Val(o2(36)), If(WDIV = 14, Val(o2(46)), If(WDIV = 15, Val(o2(56)), If(WDIV = 16, Val(o2(66)), If(WDIV = 17, Val(o3(6)), If(WDIV = 18, Val(o3(16)), 0))))))))))))))))))
                            ' J0017 is field +7 divided by 100000: "250000" gives 2.5. The 0.0
                            ' fallback keeps the expression a Double.
                            strSQL += ",J0017 = " & If(WDIV = 1, Val(iF08(7)) / 100000, If(WDIV = 2, Val(iF08(17)) / 100000, If(WDIV = 3, Val(iF08(27)) / 100000, If(WDIV = 4, Val(iF08(37)) / 100000, If(WDIV = 5, Val(iF08(47)) / 100000, If(WDIV = 6, Val(iF08(57)) / 100000, If(WDIV = 7, Val(iF08(67)) / 100000, If(WDIV = 8, Val(o1(7)) / 100000, If(WDIV = 9, Val(o1(17)) / 100000, If(WDIV = 10, Val(o2(7)) / 100000, If(WDIV = 11, Val(o2(17)) / 100000, If(WDIV = 12, Val(o2(27)) / 100000, If(WDIV = 13, Val(o2(37)) / 100000, If(WDIV = 14, Val(o2(47)) / 100000, If(WDIV = 15, Val(o2(57)) / 100000, If(WDIV = 16, Val(o2(67)) / 100000, If(WDIV = 17, Val(o3(7)) / 100000, If(WDIV = 18, Val(o3(17)) / 100000, 0.0))))))))))))))))))
                            strSQL += ",J0018 = " & If(WDIV = 1, Val(iF08(8)), If(WDIV = 2, Val(iF08(18)), If(WDIV = 3, Val(iF08(28)), If(WDIV = 4, Val(iF08(38)), If(WDIV = 5, Val(iF08(48)), If(WDIV = 6, Val(iF08(58)), If(WDIV = 7, Val(iF08(68)), If(WDIV = 8, Val(o1(8)), If(WDIV = 9, Val(o1(18)), If(WDIV = 10, Val(o2(8)), If(WDIV = 11, Val(o2(18)), If(WDIV = 12, Val(o2(28)), If(WDIV = 13, Val(o2(38)), If(WDIV = 14, Val(o2(48)), If(WDIV = 15, Val(o2(58)), If(WDIV = 16, Val(o2(68)), If(WDIV = 17, Val(o3(8)), If(WDIV = 18, Val(o3(18)), 0))))))))))))))))))
                            strSQL += ",J0019 = " & If(WDIV = 1, Val(iF08(9)), If(WDIV = 2, Val(iF08(19)), If(WDIV = 3, Val(iF08(29)), If(WDIV = 4, Val(iF08(39)), If(WDIV = 5, Val(iF08(49)), If(WDIV = 6, Val(iF08(59)), If(WDIV = 7, Val(iF08(69)), If(WDIV = 8, Val(o1(9)), If(WDIV = 9, Val(o1(19)), If(WDIV = 10, Val(o2(9)), If(WDIV = 11, Val(o2(19)), If(WDIV = 12, Val(o2(29)), If(WDIV = 13, Val(o2(39)), If(WDIV = 14, Val(o2(49)), If(WDIV = 15, Val(o2(59)), If(WDIV = 16, Val(o2(69)), If(WDIV = 17, Val(o3(9)), If(WDIV = 18, Val(o3(19)), 0))))))))))))))))))
                            ' Every write resets SEL to 0 and stamps CDATE with today's date text.
                            strSQL += ",SEL = 0"
                            strSQL += ",CDATE = '" & CStr(Date.Today) & "'"

                            ' A row is identified only by KBN and CHKKEY. CHKKEY already holds the
                            ' year, prefecture, insurer and division, so a rerun overwrites the
                            ' row rather than adding a second one.
                            strSQL += " WHERE "
                            strSQL += "KBN = '" & Replace(WKBN, "'", "''") & "'"
                            strSQL += " AND CHKKEY = '" & WCHKKEY.Replace("'", "''") & "'"

                            ' When the UPDATE's result converts to a positive number, the row
                            ' exists and nothing more is done; otherwise the same values are
                            ' inserted. A non-numeric result makes CInt throw, and the exception
                            ' is rethrown by the handler below.
                            If CInt(dbj.ExecuteSql5(strSQL)) > 0 Then
                            Else
                                ' The column list must stay in the same order as the VALUES list
                                ' below, and any column added to the SET clause above needs adding
                                ' to both.
                                strSQL = ""
                                strSQL += "Insert Into JISY08KF731"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",KBN"
                                strSQL += ",CHKKEY"
                                strSQL += ",J0001"
                                strSQL += ",J0002"
                                strSQL += ",J0003"
                                strSQL += ",J0004"
                                strSQL += ",J0010"
                                strSQL += ",J0011"
                                strSQL += ",J0012"
                                strSQL += ",J0013"
                                strSQL += ",J0014"
                                strSQL += ",J0015"
                                strSQL += ",J0016"
                                strSQL += ",J0017"
                                strSQL += ",J0018"
                                strSQL += ",J0019"
                                strSQL += ",SEL"
                                strSQL += ",CDATE"

                                strSQL += ") Values  ("
                                ' The values repeat the SET clause: the same NENDO text, a null
                                ' TUKI, the numeric TCD, the three-digit HCD and the division
                                ' number.
                                strSQL += " '" & WNENDO1 & "'"
                                strSQL += ", null"
                                strSQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                strSQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                                strSQL += "," & CStr(li)
                                strSQL += ", '" & Replace(g区分, "'", "''") & "'"
                                strSQL += ",'" & WCHKKEY.Replace("'", "''") & "'"

                                ' This is the same code selection as J0001 in the UPDATE, trimmed
                                ' and with quotes doubled.
                                strSQL += ", '" & If(WDIV = 1, iF08(0), If(WDIV = 2, iF08(10), If(WDIV = 3, iF08(20), If(WDIV = 4, iF08(30), If(WDIV = 5, iF08(40), If(WDIV = 6, iF08(50), If(WDIV = 7, iF08(60), If(WDIV = 8, o1(0), If(WDIV = 9, o1(10), If(WDIV = 10, o2(0), If(WDIV = 11, o2(10), If(WDIV = 12, o2(20), If(WDIV = 13, o2(30), If(WDIV = 14, o2(40), If(WDIV = 15, o2(50), If(WDIV = 16, o2(60), If(WDIV = 17, o3(0), If(WDIV = 18, o3(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"

                                ' The same two-character slices as J0002 to J0004 in the UPDATE.
                                strSQL += ",'" & If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim().Replace("'", "''"), "") & "'"
                                strSQL += ",'" & If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim().Replace("'", "''"), "") & "'"
                                strSQL += ",'" & If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim().Replace("'", "''"), "") & "'"
                                ' The same name lookup as in the UPDATE, taken only for a nonblank
                                ' code.
                                If WNENDO.Trim <> "" And J0002.Trim <> "" Then
                                    strSQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WNENDO1 & "' AND 区分=2 AND CD='" & J0002.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    strSQL += ",''"
                                End If
                                ' The numeric values use the same block fields and Val conversion
                                ' as J0011 to J0016 in the UPDATE.
                                strSQL += "," & If(WDIV = 1, Val(iF08(1)), If(WDIV = 2, Val(iF08(11)), If(WDIV = 3, Val(iF08(21)), If(WDIV = 4, Val(iF08(31)), If(WDIV = 5, Val(iF08(41)), If(WDIV = 6, Val(iF08(51)), If(WDIV = 7, Val(iF08(61)), If(WDIV = 8, Val(o1(1)), If(WDIV = 9, Val(o1(11)), If(WDIV = 10, Val(o2(1)), If(WDIV = 11, Val(o2(11)), If(WDIV = 12, Val(o2(21)), If(WDIV = 13, Val(o2(31)), If(WDIV = 14, Val(o2(41)), If(WDIV = 15, Val(o2(51)), If(WDIV = 16, Val(o2(61)), If(WDIV = 17, Val(o3(1)), If(WDIV = 18, Val(o3(11)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(2)), If(WDIV = 2, Val(iF08(12)), If(WDIV = 3, Val(iF08(22)), If(WDIV = 4, Val(iF08(32)), If(WDIV = 5, Val(iF08(42)), If(WDIV = 6, Val(iF08(52)), If(WDIV = 7, Val(iF08(62)), If(WDIV = 8, Val(o1(2)), If(WDIV = 9, Val(o1(12)), If(WDIV = 10, Val(o2(2)), If(WDIV = 11, Val(o2(12)), If(WDIV = 12, Val(o2(22)), If(WDIV = 13, Val(o2(32)), If(WDIV = 14, Val(o2(42)), If(WDIV = 15, Val(o2(52)), If(WDIV = 16, Val(o2(62)), If(WDIV = 17, Val(o3(2)), If(WDIV = 18, Val(o3(12)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(3)), If(WDIV = 2, Val(iF08(13)), If(WDIV = 3, Val(iF08(23)), If(WDIV = 4, Val(iF08(33)), If(WDIV = 5, Val(iF08(43)), If(WDIV = 6, Val(iF08(53)), If(WDIV = 7, Val(iF08(63)), If(WDIV = 8, Val(o1(3)), If(WDIV = 9, Val(o1(13)), If(WDIV = 10, Val(o2(3)), If(WDIV = 11, Val(o2(13)), If(WDIV = 12, Val(o2(23)), If(WDIV = 13, Val(o2(33)), If(WDIV = 14, Val(o2(43)), If(WDIV = 15, Val(o2(53)), If(WDIV = 16, Val(o2(63)), If(WDIV = 17, Val(o3(3)), If(WDIV = 18, Val(o3(13)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(4)), If(WDIV = 2, Val(iF08(14)), If(WDIV = 3, Val(iF08(24)), If(WDIV = 4, Val(iF08(34)), If(WDIV = 5, Val(iF08(44)), If(WDIV = 6, Val(iF08(54)), If(WDIV = 7, Val(iF08(64)), If(WDIV = 8, Val(o1(4)), If(WDIV = 9, Val(o1(14)), If(WDIV = 10, Val(o2(4)), If(WDIV = 11, Val(o2(14)), If(WDIV = 12, Val(o2(24)), If(WDIV = 13, Val(o2(34)), If(WDIV = 14, Val(o2(44)), If(WDIV = 15, Val(o2(54)), If(WDIV = 16, Val(o2(64)), If(WDIV = 17, Val(o3(4)), If(WDIV = 18, Val(o3(14)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(5)), If(WDIV = 2, Val(iF08(15)), If(WDIV = 3, Val(iF08(25)), If(WDIV = 4, Val(iF08(35)), If(WDIV = 5, Val(iF08(45)), If(WDIV = 6, Val(iF08(55)), If(WDIV = 7, Val(iF08(65)), If(WDIV = 8, Val(o1(5)), If(WDIV = 9, Val(o1(15)), If(WDIV = 10, Val(o2(5)), If(WDIV = 11, Val(o2(15)), If(WDIV = 12, Val(o2(25)), If(WDIV = 13, Val(o2(35)), If(WDIV = 14, Val(o2(45)), If(WDIV = 15, Val(o2(55)), If(WDIV = 16, Val(o2(65)), If(WDIV = 17, Val(o3(5)), If(WDIV = 18, Val(o3(15)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(6)), If(WDIV = 2, Val(iF08(16)), If(WDIV = 3, Val(iF08(26)), If(WDIV = 4, Val(iF08(36)), If(WDIV = 5, Val(iF08(46)), If(WDIV = 6, Val(iF08(56)), If(WDIV = 7, Val(iF08(66)), If(WDIV = 8, Val(o1(6)), If(WDIV = 9, Val(o1(16)), If(WDIV = 10, Val(o2(6)), If(WDIV = 11, Val(o2(16)), If(WDIV = 12, Val(o2(26)), If(WDIV = 13, Val(o2(36)), If(WDIV = 14, Val(o2(46)), If(WDIV = 15, Val(o2(56)), If(WDIV = 16, Val(o2(66)), If(WDIV = 17, Val(o3(6)), If(WDIV = 18, Val(o3(16)), 0))))))))))))))))))
                                ' This is the same division by 100000 as J0017 in the UPDATE.
                                strSQL += "," & If(WDIV = 1, Val(iF08(7)) / 100000, If(WDIV = 2, Val(iF08(17)) / 100000, If(WDIV = 3, Val(iF08(27)) / 100000, If(WDIV = 4, Val(iF08(37)) / 100000, If(WDIV = 5, Val(iF08(47)) / 100000, If(WDIV = 6, Val(iF08(57)) / 100000, If(WDIV = 7, Val(iF08(67)) / 100000, If(WDIV = 8, Val(o1(7)) / 100000, If(WDIV = 9, Val(o1(17)) / 100000, If(WDIV = 10, Val(o2(7)) / 100000, If(WDIV = 11, Val(o2(17)) / 100000, If(WDIV = 12, Val(o2(27)) / 100000, If(WDIV = 13, Val(o2(37)) / 100000, If(WDIV = 14, Val(o2(47)) / 100000, If(WDIV = 15, Val(o2(57)) / 100000, If(WDIV = 16, Val(o2(67)) / 100000, If(WDIV = 17, Val(o3(7)) / 100000, If(WDIV = 18, Val(o3(17)) / 100000, 0.0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(8)), If(WDIV = 2, Val(iF08(18)), If(WDIV = 3, Val(iF08(28)), If(WDIV = 4, Val(iF08(38)), If(WDIV = 5, Val(iF08(48)), If(WDIV = 6, Val(iF08(58)), If(WDIV = 7, Val(iF08(68)), If(WDIV = 8, Val(o1(8)), If(WDIV = 9, Val(o1(18)), If(WDIV = 10, Val(o2(8)), If(WDIV = 11, Val(o2(18)), If(WDIV = 12, Val(o2(28)), If(WDIV = 13, Val(o2(38)), If(WDIV = 14, Val(o2(48)), If(WDIV = 15, Val(o2(58)), If(WDIV = 16, Val(o2(68)), If(WDIV = 17, Val(o3(8)), If(WDIV = 18, Val(o3(18)), 0))))))))))))))))))
                                strSQL += "," & If(WDIV = 1, Val(iF08(9)), If(WDIV = 2, Val(iF08(19)), If(WDIV = 3, Val(iF08(29)), If(WDIV = 4, Val(iF08(39)), If(WDIV = 5, Val(iF08(49)), If(WDIV = 6, Val(iF08(59)), If(WDIV = 7, Val(iF08(69)), If(WDIV = 8, Val(o1(9)), If(WDIV = 9, Val(o1(19)), If(WDIV = 10, Val(o2(9)), If(WDIV = 11, Val(o2(19)), If(WDIV = 12, Val(o2(29)), If(WDIV = 13, Val(o2(39)), If(WDIV = 14, Val(o2(49)), If(WDIV = 15, Val(o2(59)), If(WDIV = 16, Val(o2(69)), If(WDIV = 17, Val(o3(9)), If(WDIV = 18, Val(o3(19)), 0))))))))))))))))))
                                ' A new row starts with SEL 0 and today's date in CDATE, as an
                                ' updated row does.
                                strSQL += "," & "0"
                                strSQL += ", '" & CStr(Date.Today) & "'"
                                strSQL += ")"
                                ' The result of the INSERT is not checked, and the loop goes on to
                                ' the next column.
                                dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next i
            Next li
        Catch ex As Exception
            ' The message is prefixed with the function name and the category, and the original
            ' exception is kept as the inner exception. Statements already executed are not undone
            ' by this method.
            Throw New Exception("DJIY070321F11(" & g区分 & ") " & ex.Message, ex)

        End Try

        ' Reached only after all 18 division passes finish without an exception.
        DJIY070321F11 = True

    End Function


End Class
