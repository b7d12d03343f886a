' Loads per-column figures from the two-dimensional string array JISYFDW2 into table JISY08KF711.
' It writes one row for each code from 46 to 60 for every column that matches the requested style
' and year range. The nine values for each code come from one of several nine-field slots. Codes
' 46 to 52 read the column's own rows 8 to 87. Codes 53 to 59 and code 60 read the arrays that
' ワーク参照1 returns for REC 11 and REC 12, and REC 13 feeds only 入力フラグ. Each row is written as an
' update keyed on KBN and CHKKEY, followed by an insert when the update reports no rows.
Option Strict Off
Option Explicit On
Imports System.data.SqlClient

Partial Public Class FPDCLASSjH30

    '保険者票
    Public Function DJIY070111F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, g様式 As String, g区分 As String) As Boolean

        ' Holds the UPDATE text and then the INSERT text for one code and one column. It is
        ' rebuilt from empty before each statement.
        Dim SqlWrk As String = ""

        ' Any failure inside the loops ends the whole run, so rows already written for earlier
        ' columns or codes remain in the table.
        Try

            ' With no data loaded, the function returns False without touching the database. This
            ' is the only path that returns False.
            If JISYFDW2 Is Nothing Then
                DJIY070111F14 = False
                Exit Function
            End If

            ' The code loop is the outer loop, so every column of JISYFDW2 is scanned 15 times.
            ' CHKKEY ends with this code, so each code produces its own row for the same column.
            For ButuCode As Integer = 46 To 60
                ' Dimension 1 of JISYFDW2 is the column index, and each column is one record. Rows
                ' 0, 1 and 2 supply the NENDO, TCD and HCD values used in the lookups below.
                For iX As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is Nothing or empty ends the scan for this
                    ' code, so any columns after it are never read.
                    If JISYFDW2(0, iX) Is Nothing OrElse JISYFDW2(0, iX) = "" Then Exit For

                    ' Row 0 is treated as a two-digit year offset from 2000. For example, "21"
                    ' gives 2021, formatted as "20210101". Text that Val cannot read gives 0,
                    ' which becomes "20000101".
                    Dim WDATE1 As String = (Val(JISYFDW2(0, iX)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is stored in a String variable, so it holds the
                    ' Date-to-String text for the current culture. That text is what goes into
                    ' NENDO and the 附表事業名 lookup.
                    Dim NENDO01 As String = System.DateTime.Parse(WDATE1.Substring(0, 4) & "/" & WDATE1.Substring(4, 2) & "/" & WDATE1.Substring(6, 2))
                    ' The year bounds are compared as text against NENDO01, so g開始年度 and g終了年度
                    ' must use the same text form that the conversion on the previous line
                    ' produces. Row 7 must equal the requested style and row 3 must equal "10".
                    If JISYFDW2(7, iX) = g様式 And JISYFDW2(3, iX) = "10" And NENDO01 >= g開始年度 And NENDO01 <= g終了年度 Then
                        Dim TOKUBETU_CODE As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim BUTUCODE2 As String = ButuCode
                        Dim KBN1 As String = g区分
                        ' Builds the key as year, six zeros, the prefecture argument as given, HCD
                        ' padded to three digits, and the code padded to two digits. For example,
                        ' 2021, "13", HCD "5" and code 46 give "20210000001300546".
                        Dim CHKKEY As String = System.DateTime.Parse(NENDO01).ToString("yyyy") & "000000" & TOKUBETU_CODE & Val(JISYFDW2(2, iX)).ToString("000") & Integer.Parse(BUTUCODE2).ToString("00")

                        ' A column is written only when ワーク有 returns True for its HCD against
                        ' 保険者マスタ with SEL=1. Otherwise the column is skipped for this code.
                        If ワーク有(JISYFDW2(2, iX), "保険者マスタ", "HCD", "SEL=1") Then
                            Dim JISYFDW1 As String()
                            Dim JISYFDW3 As String()
                            Dim JISYFDW4 As String()
                            Dim JISYFDW5 As String()

                            ' Copies rows 8 to 87 into an 80-element array. Codes 46 to 52 each
                            ' use a nine-field slot starting at index (code − 46) × 9, so code 52
                            ' starts at 54 and its last field is at 62.
                            JISYFDW1 = {JISYFDW2(8, iX), JISYFDW2(9, iX), JISYFDW2(10, iX), JISYFDW2(11, iX), JISYFDW2(12, iX), JISYFDW2(13, iX), JISYFDW2(14, iX), JISYFDW2(15, iX), JISYFDW2(16, iX),
                            JISYFDW2(17, iX), JISYFDW2(18, iX), JISYFDW2(19, iX), JISYFDW2(20, iX), JISYFDW2(21, iX), JISYFDW2(22, iX), JISYFDW2(23, iX), JISYFDW2(24, iX), JISYFDW2(25, iX), JISYFDW2(26, iX),
                            JISYFDW2(27, iX), JISYFDW2(28, iX), JISYFDW2(29, iX), JISYFDW2(30, iX), JISYFDW2(31, iX), JISYFDW2(32, iX), JISYFDW2(33, iX), JISYFDW2(34, iX), JISYFDW2(35, iX),
                            JISYFDW2(36, iX), JISYFDW2(37, iX), JISYFDW2(38, iX), JISYFDW2(39, iX), JISYFDW2(40, iX), JISYFDW2(41, iX), JISYFDW2(42, iX), JISYFDW2(43, iX), JISYFDW2(44, iX),
                            JISYFDW2(45, iX), JISYFDW2(46, iX), JISYFDW2(47, iX), JISYFDW2(48, iX), JISYFDW2(49, iX), JISYFDW2(50, iX), JISYFDW2(51, iX), JISYFDW2(52, iX), JISYFDW2(53, iX),
                            JISYFDW2(54, iX), JISYFDW2(55, iX), JISYFDW2(56, iX), JISYFDW2(57, iX), JISYFDW2(58, iX), JISYFDW2(59, iX), JISYFDW2(60, iX), JISYFDW2(61, iX), JISYFDW2(62, iX),
                            JISYFDW2(63, iX), JISYFDW2(64, iX), JISYFDW2(65, iX), JISYFDW2(66, iX), JISYFDW2(67, iX), JISYFDW2(68, iX), JISYFDW2(69, iX), JISYFDW2(70, iX), JISYFDW2(71, iX),
                            JISYFDW2(72, iX), JISYFDW2(73, iX), JISYFDW2(74, iX), JISYFDW2(75, iX), JISYFDW2(76, iX), JISYFDW2(77, iX), JISYFDW2(78, iX), JISYFDW2(79, iX), JISYFDW2(80, iX),
                            JISYFDW2(81, iX), JISYFDW2(82, iX), JISYFDW2(83, iX), JISYFDW2(84, iX), JISYFDW2(85, iX), JISYFDW2(86, iX), JISYFDW2(87, iX)}

                            ' Fetches the REC=11 data with the same 様式, NENDO, TCD and HCD as the
                            ' current column, and passes iX + 1 as the last argument. The three
                            ' lookups run for every matching column and every code, even though
                            ' each result is used by only some codes.
                            JISYFDW3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=11 AND NENDO=" & JISYFDW2(0, iX) & " AND TCD=" & JISYFDW2(1, iX) & " AND HCD=" & JISYFDW2(2, iX), iX + 1)
                            JISYFDW4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12 AND NENDO=" & JISYFDW2(0, iX) & " AND TCD=" & JISYFDW2(1, iX) & " AND HCD=" & JISYFDW2(2, iX), iX + 1)
                            JISYFDW5 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=13 AND NENDO=" & JISYFDW2(0, iX) & " AND TCD=" & JISYFDW2(1, iX) & " AND HCD=" & JISYFDW2(2, iX), iX + 1)

                            ' Keeps the slot's code text for the J0002 to J0004 splits and the
                            ' J0010 lookup. Codes 53 to 59 use JISYFDW3 slots at (code − 53) × 9
                            ' and code 60 uses JISYFDW4(0). Because If evaluates only the chosen
                            ' branch, JISYFDW3 is dereferenced only for codes 53 to 59 and
                            ' JISYFDW4 only for code 60.
                            Dim J0001 As String = If(BUTUCODE2 = 46, JISYFDW1(0), If(BUTUCODE2 = 47, JISYFDW1(9), If(BUTUCODE2 = 48, JISYFDW1(18), If(BUTUCODE2 = 49, JISYFDW1(27), If(BUTUCODE2 = 50, JISYFDW1(36),
                           If(BUTUCODE2 = 51, JISYFDW1(45), If(BUTUCODE2 = 52, JISYFDW1(54),
                           If(BUTUCODE2 = 53, JISYFDW3(0), If(BUTUCODE2 = 54, JISYFDW3(9), If(BUTUCODE2 = 55, JISYFDW3(18), If(BUTUCODE2 = 56, JISYFDW3(27), If(BUTUCODE2 = 57, JISYFDW3(36),
                           If(BUTUCODE2 = 58, JISYFDW3(45), If(BUTUCODE2 = 59, JISYFDW3(54),
                           If(BUTUCODE2 = 60, JISYFDW4(0), " ")))))))))))))))

                            SqlWrk = ""
                            SqlWrk &= "UPDATE JISY08KF711"
                            SqlWrk &= "   SET "
                            SqlWrk &= "NENDO = '" & NENDO01 & "'"
                            SqlWrk &= ",TUKI = null"
                            ' TCD and HCD are written without quotes, so they go in as numeric
                            ' literals. HCD "005" is therefore stored as the number 5, while
                            ' CHKKEY keeps the padded text.
                            SqlWrk &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SqlWrk &= ",HCD = " & Val(JISYFDW2(2, iX)).ToString("000")
                            SqlWrk &= ",DIV = " & ButuCode
                            SqlWrk &= ",KBN = '" & g区分 & "'"
                            ' CHKKEY is both written here and used in the WHERE clause below, so
                            ' an update never changes which row the key points to.
                            SqlWrk &= ",CHKKEY = '" & CHKKEY & "'"
                            ' Repeats the J0001 selection with quotes doubled, so this chain must
                            ' stay in step with the one that sets J0001 and with the INSERT copy.
                            SqlWrk &= ",J0001 = '" & If(BUTUCODE2 = 46, JISYFDW1(0), If(BUTUCODE2 = 47, JISYFDW1(9), If(BUTUCODE2 = 48, JISYFDW1(18), If(BUTUCODE2 = 49, JISYFDW1(27), If(BUTUCODE2 = 50, JISYFDW1(36),
                            If(BUTUCODE2 = 51, JISYFDW1(45), If(BUTUCODE2 = 52, JISYFDW1(54),
                            If(BUTUCODE2 = 53, JISYFDW3(0), If(BUTUCODE2 = 54, JISYFDW3(9), If(BUTUCODE2 = 55, JISYFDW3(18), If(BUTUCODE2 = 56, JISYFDW3(27), If(BUTUCODE2 = 57, JISYFDW3(36),
                            If(BUTUCODE2 = 58, JISYFDW3(45), If(BUTUCODE2 = 59, JISYFDW3(54),
                            If(BUTUCODE2 = 60, JISYFDW4(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"

                            ' Splits the code into two-character pieces at positions 1, 3 and 5.
                            ' For example, "010203" gives "01", "02" and "03". A shorter code
                            ' yields short or empty pieces, and an empty code yields empty pieces.
                            SqlWrk &= ",J0002 = '" & If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            SqlWrk &= ",J0003 = '" & If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            SqlWrk &= ",J0004 = '" & If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim.Replace("'", "''"), "") & "'"

                            ' WDATE1 is always eight characters here, so this branch depends on
                            ' J0001 alone. An empty code stores an empty name instead of calling
                            ' Refer.
                            If WDATE1.Trim <> "" And J0001.Trim <> "" Then
                                SqlWrk &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO01 & "' AND 区分=2 AND CD='" & J0001.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SqlWrk &= ",J0010 = ''"
                            End If
                            ' J0011 to J0019 come from slot offsets 1 to 8 of the same slot as
                            ' J0001, skipping J0016. Val turns unreadable text into 0.
                            SqlWrk &= ",J0011 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(1)), If(BUTUCODE2 = 47, Val(JISYFDW1(10)), If(BUTUCODE2 = 48, Val(JISYFDW1(19)), If(BUTUCODE2 = 49, Val(JISYFDW1(28)), If(BUTUCODE2 = 50, Val(JISYFDW1(37)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(46)), If(BUTUCODE2 = 52, Val(JISYFDW1(55)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(1)), If(BUTUCODE2 = 54, Val(JISYFDW3(10)), If(BUTUCODE2 = 55, Val(JISYFDW3(19)), If(BUTUCODE2 = 56, Val(JISYFDW3(28)), If(BUTUCODE2 = 57, Val(JISYFDW3(37)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(46)), If(BUTUCODE2 = 59, Val(JISYFDW3(55)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(1)), 0)))))))))))))))
                            SqlWrk &= ",J0012 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(2)), If(BUTUCODE2 = 47, Val(JISYFDW1(11)), If(BUTUCODE2 = 48, Val(JISYFDW1(20)), If(BUTUCODE2 = 49, Val(JISYFDW1(29)), If(BUTUCODE2 = 50, Val(JISYFDW1(38)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(47)), If(BUTUCODE2 = 52, Val(JISYFDW1(56)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(2)), If(BUTUCODE2 = 54, Val(JISYFDW3(11)), If(BUTUCODE2 = 55, Val(JISYFDW3(20)), If(BUTUCODE2 = 56, Val(JISYFDW3(29)), If(BUTUCODE2 = 57, Val(JISYFDW3(38)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(47)), If(BUTUCODE2 = 59, Val(JISYFDW3(56)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(2)), 0)))))))))))))))
                            SqlWrk &= ",J0013 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(3)), If(BUTUCODE2 = 47, Val(JISYFDW1(12)), If(BUTUCODE2 = 48, Val(JISYFDW1(21)), If(BUTUCODE2 = 49, Val(JISYFDW1(30)), If(BUTUCODE2 = 50, Val(JISYFDW1(39)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(48)), If(BUTUCODE2 = 52, Val(JISYFDW1(57)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(3)), If(BUTUCODE2 = 54, Val(JISYFDW3(12)), If(BUTUCODE2 = 55, Val(JISYFDW3(21)), If(BUTUCODE2 = 56, Val(JISYFDW3(30)), If(BUTUCODE2 = 57, Val(JISYFDW3(39)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(48)), If(BUTUCODE2 = 59, Val(JISYFDW3(57)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(3)), 0)))))))))))))))
                            SqlWrk &= ",J0014 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(4)), If(BUTUCODE2 = 47, Val(JISYFDW1(13)), If(BUTUCODE2 = 48, Val(JISYFDW1(22)), If(BUTUCODE2 = 49, Val(JISYFDW1(31)), If(BUTUCODE2 = 50, Val(JISYFDW1(40)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(49)), If(BUTUCODE2 = 52, Val(JISYFDW1(58)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(4)), If(BUTUCODE2 = 54, Val(JISYFDW3(13)), If(BUTUCODE2 = 55, Val(JISYFDW3(22)), If(BUTUCODE2 = 56, Val(JISYFDW3(31)), If(BUTUCODE2 = 57, Val(JISYFDW3(40)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(49)), If(BUTUCODE2 = 59, Val(JISYFDW3(58)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(4)), 0)))))))))))))))
                            SqlWrk &= ",J0015 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(5)), If(BUTUCODE2 = 47, Val(JISYFDW1(14)), If(BUTUCODE2 = 48, Val(JISYFDW1(23)), If(BUTUCODE2 = 49, Val(JISYFDW1(32)), If(BUTUCODE2 = 50, Val(JISYFDW1(41)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(50)), If(BUTUCODE2 = 52, Val(JISYFDW1(59)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(5)), If(BUTUCODE2 = 54, Val(JISYFDW3(14)), If(BUTUCODE2 = 55, Val(JISYFDW3(23)), If(BUTUCODE2 = 56, Val(JISYFDW3(32)), If(BUTUCODE2 = 57, Val(JISYFDW3(41)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(50)), If(BUTUCODE2 = 59, Val(JISYFDW3(59)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(5)), 0)))))))))))))))
                            ' J0016 is written as 0 rather than taken from the slot, so slot
                            ' offsets 6 to 8 map to J0017, J0018 and J0019.
                            SqlWrk &= ",J0016 = 0"
                            ' Slot offset 6 is scaled down by 100000. For example, "250000" is
                            ' stored as 2.5.
                            SqlWrk &= ",J0017 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(6)) / 100000, If(BUTUCODE2 = 47, Val(JISYFDW1(15)) / 100000, If(BUTUCODE2 = 48, Val(JISYFDW1(24)) / 100000, If(BUTUCODE2 = 49, Val(JISYFDW1(33)) / 100000, If(BUTUCODE2 = 50, Val(JISYFDW1(42)) / 100000,
                            If(BUTUCODE2 = 51, Val(JISYFDW1(51)) / 100000, If(BUTUCODE2 = 52, Val(JISYFDW1(60)) / 100000,
                            If(BUTUCODE2 = 53, Val(JISYFDW3(6)) / 100000, If(BUTUCODE2 = 54, Val(JISYFDW3(15)) / 100000, If(BUTUCODE2 = 55, Val(JISYFDW3(24)) / 100000, If(BUTUCODE2 = 56, Val(JISYFDW3(33)) / 100000, If(BUTUCODE2 = 57, Val(JISYFDW3(42)) / 100000,
                            If(BUTUCODE2 = 58, Val(JISYFDW3(51)) / 100000, If(BUTUCODE2 = 59, Val(JISYFDW3(60)) / 100000,
                            If(BUTUCODE2 = 60, Val(JISYFDW4(6)) / 100000, 0)))))))))))))))
                            SqlWrk &= ",J0018 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(7)), If(BUTUCODE2 = 47, Val(JISYFDW1(16)), If(BUTUCODE2 = 48, Val(JISYFDW1(25)), If(BUTUCODE2 = 49, Val(JISYFDW1(34)), If(BUTUCODE2 = 50, Val(JISYFDW1(43)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(52)), If(BUTUCODE2 = 52, Val(JISYFDW1(61)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(7)), If(BUTUCODE2 = 54, Val(JISYFDW3(16)), If(BUTUCODE2 = 55, Val(JISYFDW3(25)), If(BUTUCODE2 = 56, Val(JISYFDW3(34)), If(BUTUCODE2 = 57, Val(JISYFDW3(43)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(52)), If(BUTUCODE2 = 59, Val(JISYFDW3(61)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(7)), 0)))))))))))))))
                            SqlWrk &= ",J0019 = " & If(BUTUCODE2 = 46, Val(JISYFDW1(8)), If(BUTUCODE2 = 47, Val(JISYFDW1(17)), If(BUTUCODE2 = 48, Val(JISYFDW1(26)), If(BUTUCODE2 = 49, Val(JISYFDW1(35)), If(BUTUCODE2 = 50, Val(JISYFDW1(44)),
                            If(BUTUCODE2 = 51, Val(JISYFDW1(53)), If(BUTUCODE2 = 52, Val(JISYFDW1(62)),
                            If(BUTUCODE2 = 53, Val(JISYFDW3(8)), If(BUTUCODE2 = 54, Val(JISYFDW3(17)), If(BUTUCODE2 = 55, Val(JISYFDW3(26)), If(BUTUCODE2 = 56, Val(JISYFDW3(35)), If(BUTUCODE2 = 57, Val(JISYFDW3(44)),
                            If(BUTUCODE2 = 58, Val(JISYFDW3(53)), If(BUTUCODE2 = 59, Val(JISYFDW3(62)),
                            If(BUTUCODE2 = 60, Val(JISYFDW4(8)), 0)))))))))))))))
                            ' J0161 is always written as 0 and takes nothing from the array.
                            SqlWrk &= ",J0161 = 0"
                            ' Only codes 52, 53 and 54 take a flag, from REC=13 indices 9, 10 and
                            ' 11. Every other code writes 0, so JISYFDW5 is read only for those
                            ' three codes.
                            SqlWrk &= ",入力フラグ = " & If(BUTUCODE2 = 52, Val(JISYFDW5(9)), If(BUTUCODE2 = 53, Val(JISYFDW5(10)), If(BUTUCODE2 = 54, Val(JISYFDW5(11)), 0)))
                            SqlWrk &= ",SEL = 0"
                            ' Today's date is written as its default string conversion, and the
                            ' INSERT uses the same conversion.
                            SqlWrk &= ",CDATE = '" & System.DateTime.Today & "'"
                            ' Rows are matched on KBN and CHKKEY only. The other columns in SET
                            ' are overwritten on every run, including SEL, which is reset to 0.
                            SqlWrk &= " WHERE "
                            SqlWrk &= "KBN = '" & KBN1 & "'"
                            SqlWrk &= " AND CHKKEY = '" & CHKKEY & "'"

                            ' The result of ExecuteSql5 is converted to an integer, and zero or
                            ' less counts as no row updated, which triggers the insert below.
                            If CInt(dbj.ExecuteSql5(SqlWrk)) <= 0 Then
                                SqlWrk = ""
                                ' The column list and the value list below must stay in the same
                                ' order and the same count, 24 columns from NENDO to CDATE.
                                SqlWrk &= "Insert Into JISY08KF711"
                                SqlWrk &= "  ("
                                SqlWrk &= "NENDO"
                                SqlWrk &= ",TUKI"
                                SqlWrk &= ",TCD"
                                SqlWrk &= ",HCD"
                                SqlWrk &= ",DIV"
                                SqlWrk &= ",KBN"
                                SqlWrk &= ",CHKKEY"
                                SqlWrk &= ",J0001"
                                SqlWrk &= ",J0002"
                                SqlWrk &= ",J0003"
                                SqlWrk &= ",J0004"
                                SqlWrk &= ",J0010"
                                SqlWrk &= ",J0011"
                                SqlWrk &= ",J0012"
                                SqlWrk &= ",J0013"
                                SqlWrk &= ",J0014"
                                SqlWrk &= ",J0015"
                                SqlWrk &= ",J0016"
                                SqlWrk &= ",J0017"
                                SqlWrk &= ",J0018"
                                SqlWrk &= ",J0019"
                                SqlWrk &= ",J0161"
                                SqlWrk &= ",入力フラグ"
                                SqlWrk &= ",SEL"
                                SqlWrk &= ",CDATE"
                                SqlWrk &= ") Values  ("
                                ' TUKI is inserted as null, matching the UPDATE.
                                SqlWrk &= " '" & NENDO01 & "'"
                                SqlWrk &= ", null"
                                ' TCD and HCD are numeric literals here as well, matching the
                                ' UPDATE.
                                SqlWrk &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SqlWrk &= "," & Val(JISYFDW2(2, iX)).ToString("000")
                                SqlWrk &= "," & ButuCode
                                SqlWrk &= ", '" & g区分 & "'"
                                SqlWrk &= ",'" & CHKKEY & "'"
                                ' Repeats the J0001 chain from the UPDATE, so any change to slot
                                ' offsets must be made in all three copies.
                                SqlWrk &= ", '" & If(BUTUCODE2 = 46, JISYFDW1(0), If(BUTUCODE2 = 47, JISYFDW1(9), If(BUTUCODE2 = 48, JISYFDW1(18), If(BUTUCODE2 = 49, JISYFDW1(27), If(BUTUCODE2 = 50, JISYFDW1(36),
                                If(BUTUCODE2 = 51, JISYFDW1(45), If(BUTUCODE2 = 52, JISYFDW1(54),
                                If(BUTUCODE2 = 53, JISYFDW3(0), If(BUTUCODE2 = 54, JISYFDW3(9), If(BUTUCODE2 = 55, JISYFDW3(18), If(BUTUCODE2 = 56, JISYFDW3(27), If(BUTUCODE2 = 57, JISYFDW3(36),
                                If(BUTUCODE2 = 58, JISYFDW3(45), If(BUTUCODE2 = 59, JISYFDW3(54),
                                If(BUTUCODE2 = 60, JISYFDW4(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                SqlWrk &= ",'" & If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                SqlWrk &= ",'" & If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                SqlWrk &= ",'" & If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                ' The same code-name lookup as in the UPDATE fills J0010, or empty
                                ' text when the code is empty.
                                If WDATE1.Trim <> "" And J0001.Trim <> "" Then
                                    SqlWrk &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NENDO01 & "' AND 区分=2 AND CD='" & J0001.Trim.Replace("'", "''") & "'"), "'", "''") & "'" ' マスタ用
                                Else
                                    SqlWrk &= ",''"
                                End If
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(1)), If(BUTUCODE2 = 47, Val(JISYFDW1(10)), If(BUTUCODE2 = 48, Val(JISYFDW1(19)), If(BUTUCODE2 = 49, Val(JISYFDW1(28)), If(BUTUCODE2 = 50, Val(JISYFDW1(37)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(46)), If(BUTUCODE2 = 52, Val(JISYFDW1(55)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(1)), If(BUTUCODE2 = 54, Val(JISYFDW3(10)), If(BUTUCODE2 = 55, Val(JISYFDW3(19)), If(BUTUCODE2 = 56, Val(JISYFDW3(28)), If(BUTUCODE2 = 57, Val(JISYFDW3(37)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(46)), If(BUTUCODE2 = 59, Val(JISYFDW3(55)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(1)), 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(2)), If(BUTUCODE2 = 47, Val(JISYFDW1(11)), If(BUTUCODE2 = 48, Val(JISYFDW1(20)), If(BUTUCODE2 = 49, Val(JISYFDW1(29)), If(BUTUCODE2 = 50, Val(JISYFDW1(38)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(47)), If(BUTUCODE2 = 52, Val(JISYFDW1(56)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(2)), If(BUTUCODE2 = 54, Val(JISYFDW3(11)), If(BUTUCODE2 = 55, Val(JISYFDW3(20)), If(BUTUCODE2 = 56, Val(JISYFDW3(29)), If(BUTUCODE2 = 57, Val(JISYFDW3(38)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(47)), If(BUTUCODE2 = 59, Val(JISYFDW3(56)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(2)), 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(3)), If(BUTUCODE2 = 47, Val(JISYFDW1(12)), If(BUTUCODE2 = 48, Val(JISYFDW1(21)), If(BUTUCODE2 = 49, Val(JISYFDW1(30)), If(BUTUCODE2 = 50, Val(JISYFDW1(39)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(48)), If(BUTUCODE2 = 52, Val(JISYFDW1(57)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(3)), If(BUTUCODE2 = 54, Val(JISYFDW3(12)), If(BUTUCODE2 = 55, Val(JISYFDW3(21)), If(BUTUCODE2 = 56, Val(JISYFDW3(30)), If(BUTUCODE2 = 57, Val(JISYFDW3(39)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(48)), If(BUTUCODE2 = 59, Val(JISYFDW3(57)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(3)), 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(4)), If(BUTUCODE2 = 47, Val(JISYFDW1(13)), If(BUTUCODE2 = 48, Val(JISYFDW1(22)), If(BUTUCODE2 = 49, Val(JISYFDW1(31)), If(BUTUCODE2 = 50, Val(JISYFDW1(40)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(49)), If(BUTUCODE2 = 52, Val(JISYFDW1(58)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(4)), If(BUTUCODE2 = 54, Val(JISYFDW3(13)), If(BUTUCODE2 = 55, Val(JISYFDW3(22)), If(BUTUCODE2 = 56, Val(JISYFDW3(31)), If(BUTUCODE2 = 57, Val(JISYFDW3(40)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(49)), If(BUTUCODE2 = 59, Val(JISYFDW3(58)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(4)), 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(5)), If(BUTUCODE2 = 47, Val(JISYFDW1(14)), If(BUTUCODE2 = 48, Val(JISYFDW1(23)), If(BUTUCODE2 = 49, Val(JISYFDW1(32)), If(BUTUCODE2 = 50, Val(JISYFDW1(41)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(50)), If(BUTUCODE2 = 52, Val(JISYFDW1(59)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(5)), If(BUTUCODE2 = 54, Val(JISYFDW3(14)), If(BUTUCODE2 = 55, Val(JISYFDW3(23)), If(BUTUCODE2 = 56, Val(JISYFDW3(32)), If(BUTUCODE2 = 57, Val(JISYFDW3(41)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(50)), If(BUTUCODE2 = 59, Val(JISYFDW3(59)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(5)), 0)))))))))))))))
                                ' Fills J0016 with 0, as the UPDATE does.
                                SqlWrk &= "," & "0"
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(6)) / 100000, If(BUTUCODE2 = 47, Val(JISYFDW1(15)) / 100000, If(BUTUCODE2 = 48, Val(JISYFDW1(24)) / 100000, If(BUTUCODE2 = 49, Val(JISYFDW1(33)) / 100000, If(BUTUCODE2 = 50, Val(JISYFDW1(42)) / 100000,
                                If(BUTUCODE2 = 51, Val(JISYFDW1(51)) / 100000, If(BUTUCODE2 = 52, Val(JISYFDW1(60)) / 100000,
                                If(BUTUCODE2 = 53, Val(JISYFDW3(6)) / 100000, If(BUTUCODE2 = 54, Val(JISYFDW3(15)) / 100000, If(BUTUCODE2 = 55, Val(JISYFDW3(24)) / 100000, If(BUTUCODE2 = 56, Val(JISYFDW3(33)) / 100000, If(BUTUCODE2 = 57, Val(JISYFDW3(42)) / 100000,
                                If(BUTUCODE2 = 58, Val(JISYFDW3(51)) / 100000, If(BUTUCODE2 = 59, Val(JISYFDW3(60)) / 100000,
                                If(BUTUCODE2 = 60, Val(JISYFDW4(6)) / 100000, 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(7)), If(BUTUCODE2 = 47, Val(JISYFDW1(16)), If(BUTUCODE2 = 48, Val(JISYFDW1(25)), If(BUTUCODE2 = 49, Val(JISYFDW1(34)), If(BUTUCODE2 = 50, Val(JISYFDW1(43)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(52)), If(BUTUCODE2 = 52, Val(JISYFDW1(61)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(7)), If(BUTUCODE2 = 54, Val(JISYFDW3(16)), If(BUTUCODE2 = 55, Val(JISYFDW3(25)), If(BUTUCODE2 = 56, Val(JISYFDW3(34)), If(BUTUCODE2 = 57, Val(JISYFDW3(43)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(52)), If(BUTUCODE2 = 59, Val(JISYFDW3(61)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(7)), 0)))))))))))))))
                                SqlWrk &= "," & If(BUTUCODE2 = 46, Val(JISYFDW1(8)), If(BUTUCODE2 = 47, Val(JISYFDW1(17)), If(BUTUCODE2 = 48, Val(JISYFDW1(26)), If(BUTUCODE2 = 49, Val(JISYFDW1(35)), If(BUTUCODE2 = 50, Val(JISYFDW1(44)),
                                If(BUTUCODE2 = 51, Val(JISYFDW1(53)), If(BUTUCODE2 = 52, Val(JISYFDW1(62)),
                                If(BUTUCODE2 = 53, Val(JISYFDW3(8)), If(BUTUCODE2 = 54, Val(JISYFDW3(17)), If(BUTUCODE2 = 55, Val(JISYFDW3(26)), If(BUTUCODE2 = 56, Val(JISYFDW3(35)), If(BUTUCODE2 = 57, Val(JISYFDW3(44)),
                                If(BUTUCODE2 = 58, Val(JISYFDW3(53)), If(BUTUCODE2 = 59, Val(JISYFDW3(62)),
                                If(BUTUCODE2 = 60, Val(JISYFDW4(8)), 0)))))))))))))))
                                SqlWrk &= "," & "0"
                                ' Fills 入力フラグ with the same REC=13 choice the UPDATE uses. The
                                ' bare "0" values on either side fill J0161 and SEL.
                                SqlWrk &= "," & If(BUTUCODE2 = 52, Val(JISYFDW5(9)), If(BUTUCODE2 = 53, Val(JISYFDW5(10)), If(BUTUCODE2 = 54, Val(JISYFDW5(11)), 0)))
                                SqlWrk &= "," & "0"
                                SqlWrk &= ", '" & System.DateTime.Today & "'"
                                SqlWrk &= ")"

                                ' The result of the insert is not checked. A failure surfaces only
                                ' if ExecuteSql5 throws.
                                dbj.ExecuteSql5(SqlWrk)

                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Rethrows with the function name and 区分 added to the message, and keeps the original
            ' exception as the inner exception.
            Throw New Exception("DJIY070111F14(" & g区分 & ") " & ex.Message, ex)

        End Try

        ' Reaching this line returns True even when no column matched and nothing was written.
        DJIY070111F14 = True

    End Function

End Class
