' Copies form Y07011F data from the work array JISYFDW2 into table JISY08F121, writing one row for
' each pair of a qualifying record and a division number from 46 to 60. A record qualifies when
' its field 7 is "Y07011F", its field 3 is "10", its year string lies between the two year
' parameters, and ワーク有 returns True for its HCD. Each division reads a nine-value block from one
' of three places: the record's own fields 8 to 87, or the REC=11 or REC=12 rows fetched through
' ワーク参照1. The REC=13 row supplies the input flag. Each row is first written with an UPDATE keyed
' on CHKKEY, and with an INSERT of the same values when ExecuteSql5 returns zero or less for that
' UPDATE.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math

Partial Public Class FPDCLASSjH30

    '2017/08/30 介護分介護保険事業状況報告（年報）（Y07011F） 保険者情報
    Public Function DJIY07011F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False unless both loops run to their end.
        DJIY07011F14 = False
        Try
            ' Without the work array there is nothing to convert, so the method returns False
            ' without touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY07011F14 = False
                Exit Function
            End If
            Dim SQLtext As String = ""

            ' The outer loop runs over the fifteen division numbers, so the whole array is scanned
            ' once per division. Each qualifying record therefore yields up to fifteen rows, one
            ' per division.
            For index As Integer = 46 To 60
                ' JISYFDW2 is indexed as (field, record): the first dimension picks a field and
                ' the second a record.
                For intRecCnt As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A blank year field marks the end of the filled records. Exit For leaves only
                    ' this inner loop, so the next division starts again from record 0.
                    If JISYFDW2(0, intRecCnt) Is Nothing OrElse JISYFDW2(0, intRecCnt) = "" Then
                        Exit For
                    End If
                    '2019/04/23
                    Dim strTEMPNENDO As String = (Val(JISYFDW2(0, intRecCnt)) + 2000).ToString("0000") & "0101"
                    ' Field 0 holds a year counted from 2000, so "17" gives "20170101", which
                    ' parses as 1 January 2017. The Date is stored in a String, so strNENDO takes
                    ' the current culture's short date format. The range checks below compare
                    ' strings, so g開始年度 and g終了年度 must be in that same format.
                    Dim strNENDO As String = Date.Parse(strTEMPNENDO.Substring(0, 4) & "/" & strTEMPNENDO.Substring(4, 2) & "/" & strTEMPNENDO.Substring(6, 2))

                    ' All four conditions are evaluated with And, so each one is checked even when
                    ' an earlier one has already failed.
                    If JISYFDW2(7, intRecCnt) = "Y07011F" And JISYFDW2(3, intRecCnt) = "10" And strNENDO >= g開始年度 And strNENDO <= g終了年度 Then
                        Dim minTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' div keeps the division number as a String. Comparisons such as div = 46
                        ' convert it back to a number, and Integer.Parse below pads it to two
                        ' digits.
                        Dim div As String = index
                        '2018/01/30
                        Dim strKEY As String = Date.Parse(strNENDO).ToString("yyyy") & "000000" & minTCD & Val(JISYFDW2(2, intRecCnt)).ToString("000") & Integer.Parse(div).ToString("00")
                        ' A record is converted only when ワーク有 returns True for its HCD against
                        ' 保険者マスタ with SEL=1. Otherwise it is skipped for this division.
                        If ワーク有(JISYFDW2(2, intRecCnt), "保険者マスタ", "HCD", "SEL=1") Then
                            ' tmpKSZER holds fields 8 through 87 of the current record, so index i
                            ' is field i + 8. Divisions 46 to 52 read their values from it.
                            Dim tmpKSZER() As String = {JISYFDW2(8, intRecCnt), JISYFDW2(9, intRecCnt), JISYFDW2(10, intRecCnt), JISYFDW2(11, intRecCnt), JISYFDW2(12, intRecCnt), JISYFDW2(13, intRecCnt), JISYFDW2(14, intRecCnt), JISYFDW2(15, intRecCnt), JISYFDW2(16, intRecCnt), JISYFDW2(17, intRecCnt),
                                JISYFDW2(18, intRecCnt), JISYFDW2(19, intRecCnt), JISYFDW2(20, intRecCnt), JISYFDW2(21, intRecCnt), JISYFDW2(22, intRecCnt), JISYFDW2(23, intRecCnt), JISYFDW2(24, intRecCnt), JISYFDW2(25, intRecCnt), JISYFDW2(26, intRecCnt), JISYFDW2(27, intRecCnt),
                                JISYFDW2(28, intRecCnt), JISYFDW2(29, intRecCnt), JISYFDW2(30, intRecCnt), JISYFDW2(31, intRecCnt), JISYFDW2(32, intRecCnt), JISYFDW2(33, intRecCnt), JISYFDW2(34, intRecCnt), JISYFDW2(35, intRecCnt), JISYFDW2(36, intRecCnt), JISYFDW2(37, intRecCnt),
                                JISYFDW2(38, intRecCnt), JISYFDW2(39, intRecCnt), JISYFDW2(40, intRecCnt), JISYFDW2(41, intRecCnt), JISYFDW2(42, intRecCnt), JISYFDW2(43, intRecCnt), JISYFDW2(44, intRecCnt), JISYFDW2(45, intRecCnt), JISYFDW2(46, intRecCnt), JISYFDW2(47, intRecCnt),
                                JISYFDW2(48, intRecCnt), JISYFDW2(49, intRecCnt), JISYFDW2(50, intRecCnt), JISYFDW2(51, intRecCnt), JISYFDW2(52, intRecCnt), JISYFDW2(53, intRecCnt), JISYFDW2(54, intRecCnt), JISYFDW2(55, intRecCnt), JISYFDW2(56, intRecCnt), JISYFDW2(57, intRecCnt),
                                JISYFDW2(58, intRecCnt), JISYFDW2(59, intRecCnt), JISYFDW2(60, intRecCnt), JISYFDW2(61, intRecCnt), JISYFDW2(62, intRecCnt), JISYFDW2(63, intRecCnt), JISYFDW2(64, intRecCnt), JISYFDW2(65, intRecCnt), JISYFDW2(66, intRecCnt), JISYFDW2(67, intRecCnt),
                                JISYFDW2(68, intRecCnt), JISYFDW2(69, intRecCnt), JISYFDW2(70, intRecCnt), JISYFDW2(71, intRecCnt), JISYFDW2(72, intRecCnt), JISYFDW2(73, intRecCnt), JISYFDW2(74, intRecCnt), JISYFDW2(75, intRecCnt), JISYFDW2(76, intRecCnt), JISYFDW2(77, intRecCnt),
                                JISYFDW2(78, intRecCnt), JISYFDW2(79, intRecCnt), JISYFDW2(80, intRecCnt), JISYFDW2(81, intRecCnt), JISYFDW2(82, intRecCnt), JISYFDW2(83, intRecCnt), JISYFDW2(84, intRecCnt), JISYFDW2(85, intRecCnt), JISYFDW2(86, intRecCnt), JISYFDW2(87, intRecCnt)}
                            ' These lookups take the REC=11, 12 and 13 rows that share this
                            ' record's NENDO, TCD and HCD, passing intRecCnt + 1 as the last
                            ' argument. tmpKS_EA serves divisions 53 to 59, tmpKS_EI serves
                            ' division 60, and tmpKHOKN supplies the input flag. They run again
                            ' for every division.
                            Dim tmpKS_EA() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=11 AND NENDO=" & JISYFDW2(0, intRecCnt) & " AND TCD=" & JISYFDW2(1, intRecCnt) & " AND HCD=" & JISYFDW2(2, intRecCnt), intRecCnt + 1)
                            Dim tmpKS_EI() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=12 AND NENDO=" & JISYFDW2(0, intRecCnt) & " AND TCD=" & JISYFDW2(1, intRecCnt) & " AND HCD=" & JISYFDW2(2, intRecCnt), intRecCnt + 1)
                            Dim tmpKHOKN() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=13 AND NENDO=" & JISYFDW2(0, intRecCnt) & " AND TCD=" & JISYFDW2(1, intRecCnt) & " AND HCD=" & JISYFDW2(2, intRecCnt), intRecCnt + 1)
                            Dim CODE_BUF As String
                            ' Each division owns a block of nine values. Divisions 46 to 52 start
                            ' at (div - 46) * 9 in tmpKSZER, 53 to 59 start at (div - 53) * 9 in
                            ' tmpKS_EA, and 60 starts at 0 in tmpKS_EI. The block's first value is
                            ' the code; for example, division 48 reads tmpKSZER(18), which is
                            ' field 26.
                            Select Case Val(div)
                                Case 46
                                    CODE_BUF = tmpKSZER(0)
                                Case 47
                                    CODE_BUF = tmpKSZER(9)
                                Case 48
                                    CODE_BUF = tmpKSZER(18)
                                Case 49
                                    CODE_BUF = tmpKSZER(27)
                                Case 50
                                    CODE_BUF = tmpKSZER(36)
                                Case 51
                                    CODE_BUF = tmpKSZER(45)
                                Case 52
                                    CODE_BUF = tmpKSZER(54)
                                Case 53
                                    CODE_BUF = tmpKS_EA(0)
                                Case 54
                                    CODE_BUF = tmpKS_EA(9)
                                Case 55
                                    CODE_BUF = tmpKS_EA(18)
                                Case 56
                                    CODE_BUF = tmpKS_EA(27)
                                Case 57
                                    CODE_BUF = tmpKS_EA(36)
                                Case 58
                                    CODE_BUF = tmpKS_EA(45)
                                Case 59
                                    CODE_BUF = tmpKS_EA(54)
                                Case 60
                                    CODE_BUF = tmpKS_EI(0)
                                Case Else
                                    CODE_BUF = " "
                            End Select
                            ' The UPDATE sets every column, key parts included, so the row ends
                            ' with the same values whether it is updated here or inserted below.
                            SQLtext = ""
                            SQLtext &= "UPDATE JISY08F121"
                            SQLtext &= "   SET "
                            ' NENDO receives strNENDO's culture-formatted date text, and TUKI is
                            ' always written as null.
                            SQLtext &= "NENDO = '" & strNENDO & "'"
                            SQLtext &= ",TUKI = null"
                            '2019/12/30
                            SQLtext &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Val turns a blank or non-numeric HCD into 0, which is written as
                            ' "000".
                            SQLtext &= ",HCD = " & Val(JISYFDW2(2, intRecCnt)).ToString("000")
                            SQLtext &= ",DIV = " & div
                            SQLtext &= ",CHKKEY = '" & strKEY.Replace("'", "''") & "'"
                            ' J0001 holds the whole trimmed code. Quotes are doubled so that a
                            ' quote in the data does not end the SQL literal.
                            SQLtext &= ",J0001 = '" & CODE_BUF.Trim.Replace("'", "''") + "'"
                            ' A non-blank code is split into three two-character parts, for
                            ' example "110203" gives "11", "02", "03". A non-blank code
                            ' shorter than six characters gives shorter or empty parts.
                            SQLtext &= ",J0002 = '" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            SQLtext &= ",J0003 = '" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            SQLtext &= ",J0004 = '" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' The name comes from Refer on 附表事業名, column 中名称, matched on the year
                            ' text, 区分=2 and the trimmed code. A blank code writes an empty name
                            ' without a lookup, and quotes in the returned name are doubled as
                            ' well.
                            If strTEMPNENDO.Trim <> "" And CODE_BUF.Trim <> "" Then
                                SQLtext &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & CODE_BUF.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQLtext &= ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take the block's second to sixth values through Val,
                            ' so a blank or non-numeric entry becomes 0. For example, division 53
                            ' reads tmpKS_EA(1) to tmpKS_EA(5). The trailing 0 of each nested If
                            ' is reached only for a division outside 46 to 60.
                            SQLtext &= ",J0011 = " & If(div = 46, Val(tmpKSZER(1)), If(div = 47, Val(tmpKSZER(10)), If(div = 48, Val(tmpKSZER(19)), If(div = 49, Val(tmpKSZER(28)), If(div = 50, Val(tmpKSZER(37)), If(div = 51, Val(tmpKSZER(46)), If(div = 52, Val(tmpKSZER(55)), If(div = 53, Val(tmpKS_EA(1)), If(div = 54, Val(tmpKS_EA(10)), If(div = 55, Val(tmpKS_EA(19)), If(div = 56, Val(tmpKS_EA(28)), If(div = 57, Val(tmpKS_EA(37)), If(div = 58, Val(tmpKS_EA(46)), If(div = 59, Val(tmpKS_EA(55)), If(div = 60, Val(tmpKS_EI(1)), 0)))))))))))))))
                            SQLtext &= ",J0012 = " & If(div = 46, Val(tmpKSZER(2)), If(div = 47, Val(tmpKSZER(11)), If(div = 48, Val(tmpKSZER(20)), If(div = 49, Val(tmpKSZER(29)), If(div = 50, Val(tmpKSZER(38)), If(div = 51, Val(tmpKSZER(47)), If(div = 52, Val(tmpKSZER(56)), If(div = 53, Val(tmpKS_EA(2)), If(div = 54, Val(tmpKS_EA(11)), If(div = 55, Val(tmpKS_EA(20)), If(div = 56, Val(tmpKS_EA(29)), If(div = 57, Val(tmpKS_EA(38)), If(div = 58, Val(tmpKS_EA(47)), If(div = 59, Val(tmpKS_EA(56)), If(div = 60, Val(tmpKS_EI(2)), 0)))))))))))))))
                            SQLtext &= ",J0013 = " & If(div = 46, Val(tmpKSZER(3)), If(div = 47, Val(tmpKSZER(12)), If(div = 48, Val(tmpKSZER(21)), If(div = 49, Val(tmpKSZER(30)), If(div = 50, Val(tmpKSZER(39)), If(div = 51, Val(tmpKSZER(48)), If(div = 52, Val(tmpKSZER(57)), If(div = 53, Val(tmpKS_EA(3)), If(div = 54, Val(tmpKS_EA(12)), If(div = 55, Val(tmpKS_EA(21)), If(div = 56, Val(tmpKS_EA(30)), If(div = 57, Val(tmpKS_EA(39)), If(div = 58, Val(tmpKS_EA(48)), If(div = 59, Val(tmpKS_EA(57)), If(div = 60, Val(tmpKS_EI(3)), 0)))))))))))))))
                            SQLtext &= ",J0014 = " & If(div = 46, Val(tmpKSZER(4)), If(div = 47, Val(tmpKSZER(13)), If(div = 48, Val(tmpKSZER(22)), If(div = 49, Val(tmpKSZER(31)), If(div = 50, Val(tmpKSZER(40)), If(div = 51, Val(tmpKSZER(49)), If(div = 52, Val(tmpKSZER(58)), If(div = 53, Val(tmpKS_EA(4)), If(div = 54, Val(tmpKS_EA(13)), If(div = 55, Val(tmpKS_EA(22)), If(div = 56, Val(tmpKS_EA(31)), If(div = 57, Val(tmpKS_EA(40)), If(div = 58, Val(tmpKS_EA(49)), If(div = 59, Val(tmpKS_EA(58)), If(div = 60, Val(tmpKS_EI(4)), 0)))))))))))))))
                            SQLtext &= ",J0015 = " & If(div = 46, Val(tmpKSZER(5)), If(div = 47, Val(tmpKSZER(14)), If(div = 48, Val(tmpKSZER(23)), If(div = 49, Val(tmpKSZER(32)), If(div = 50, Val(tmpKSZER(41)), If(div = 51, Val(tmpKSZER(50)), If(div = 52, Val(tmpKSZER(59)), If(div = 53, Val(tmpKS_EA(5)), If(div = 54, Val(tmpKS_EA(14)), If(div = 55, Val(tmpKS_EA(23)), If(div = 56, Val(tmpKS_EA(32)), If(div = 57, Val(tmpKS_EA(41)), If(div = 58, Val(tmpKS_EA(50)), If(div = 59, Val(tmpKS_EA(59)), If(div = 60, Val(tmpKS_EI(5)), 0)))))))))))))))
                            ' J0016 and J0161 are written as 0 in both the UPDATE and the INSERT.
                            SQLtext &= ",J0016 = 0"
                            ' J0017 is the block's seventh value divided by 100000. For example,
                            ' "1234500" gives 12.345, written into the SQL as text.
                            SQLtext &= ",J0017 = " & If(div = 46, Val(tmpKSZER(6)) / 100000, If(div = 47, Val(tmpKSZER(15)) / 100000, If(div = 48, Val(tmpKSZER(24)) / 100000, If(div = 49, Val(tmpKSZER(33)) / 100000, If(div = 50, Val(tmpKSZER(42)) / 100000, If(div = 51, Val(tmpKSZER(51)) / 100000, If(div = 52, Val(tmpKSZER(60)) / 100000, If(div = 53, Val(tmpKS_EA(6)) / 100000, If(div = 54, Val(tmpKS_EA(15)) / 100000, If(div = 55, Val(tmpKS_EA(24)) / 100000, If(div = 56, Val(tmpKS_EA(33)) / 100000, If(div = 57, Val(tmpKS_EA(42)) / 100000, If(div = 58, Val(tmpKS_EA(51)) / 100000, If(div = 59, Val(tmpKS_EA(60)) / 100000, If(div = 60, Val(tmpKS_EI(6)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 take the block's eighth and ninth values, the last
                            ' of the nine. Division 52 therefore reaches tmpKSZER(62), which is
                            ' field 70.
                            SQLtext &= ",J0018 = " & If(div = 46, Val(tmpKSZER(7)), If(div = 47, Val(tmpKSZER(16)), If(div = 48, Val(tmpKSZER(25)), If(div = 49, Val(tmpKSZER(34)), If(div = 50, Val(tmpKSZER(43)), If(div = 51, Val(tmpKSZER(52)), If(div = 52, Val(tmpKSZER(61)), If(div = 53, Val(tmpKS_EA(7)), If(div = 54, Val(tmpKS_EA(16)), If(div = 55, Val(tmpKS_EA(25)), If(div = 56, Val(tmpKS_EA(34)), If(div = 57, Val(tmpKS_EA(43)), If(div = 58, Val(tmpKS_EA(52)), If(div = 59, Val(tmpKS_EA(61)), If(div = 60, Val(tmpKS_EI(7)), 0)))))))))))))))
                            SQLtext &= ",J0019 = " & If(div = 46, Val(tmpKSZER(8)), If(div = 47, Val(tmpKSZER(17)), If(div = 48, Val(tmpKSZER(26)), If(div = 49, Val(tmpKSZER(35)), If(div = 50, Val(tmpKSZER(44)), If(div = 51, Val(tmpKSZER(53)), If(div = 52, Val(tmpKSZER(62)), If(div = 53, Val(tmpKS_EA(8)), If(div = 54, Val(tmpKS_EA(17)), If(div = 55, Val(tmpKS_EA(26)), If(div = 56, Val(tmpKS_EA(35)), If(div = 57, Val(tmpKS_EA(44)), If(div = 58, Val(tmpKS_EA(53)), If(div = 59, Val(tmpKS_EA(62)), If(div = 60, Val(tmpKS_EI(8)), 0)))))))))))))))
                            SQLtext &= ",J0161 = 0"
                            SQLtext &= ",入力フラグ = "
                            ' The input flag depends on the HCD range. HCDs 1 to 299 take
                            ' tmpKHOKN(9), (10) and (11) for divisions 58, 59 and 60, and HCDs 300
                            ' to 887 take the same three entries for divisions 52, 53 and 54.
                            ' Every other combination writes 0; for example, HCD 150 with division
                            ' 59 gives Val(tmpKHOKN(10)), but HCD 400 with division 59 gives 0.
                            If Val(JISYFDW2(2, intRecCnt)) >= 1 And Val(JISYFDW2(2, intRecCnt)) <= 299 Then
                                SQLtext &= If(div = 58, Val(tmpKHOKN(9)), If(div = 59, Val(tmpKHOKN(10)), If(div = 60, Val(tmpKHOKN(11)), 0)))
                            ElseIf Val(JISYFDW2(2, intRecCnt)) >= 300 And Val(JISYFDW2(2, intRecCnt)) <= 887 Then
                                SQLtext &= If(div = 52, Val(tmpKHOKN(9)), If(div = 53, Val(tmpKHOKN(10)), If(div = 54, Val(tmpKHOKN(11)), 0)))
                            Else
                                SQLtext &= "0"
                            End If
                            ' SEL is reset to 0, and CDATE receives today's date as
                            ' culture-formatted text.
                            SQLtext &= ",SEL = 0"
                            SQLtext &= ",CDATE = '" & Date.Today & "'"
                            SQLtext &= " WHERE "
                            ' The row is matched only by CHKKEY, so every row sharing this key
                            ' receives the same values.
                            SQLtext &= "CHKKEY = '" & strKEY.Replace("'", "''") & "'"
                            ' A result of zero or less from ExecuteSql5 is treated as no row
                            ' updated, and the same values are then inserted. The result of the
                            ' INSERT is not checked.
                            If dbj.ExecuteSql5(SQLtext) <= 0 Then
                                SQLtext = ""
                                ' The column list must stay in the same order as the values
                                ' appended below, which repeat the UPDATE's expressions one for
                                ' one.
                                SQLtext &= "Insert Into JISY08F121"
                                SQLtext &= "  ("
                                SQLtext &= "NENDO"
                                SQLtext &= ",TUKI"
                                SQLtext &= ",TCD"
                                SQLtext &= ",HCD"
                                SQLtext &= ",DIV"
                                SQLtext &= ",CHKKEY"
                                SQLtext &= ",J0001"
                                SQLtext &= ",J0002"
                                SQLtext &= ",J0003"
                                SQLtext &= ",J0004"
                                SQLtext &= ",J0010"
                                SQLtext &= ",J0011"
                                SQLtext &= ",J0012"
                                SQLtext &= ",J0013"
                                SQLtext &= ",J0014"
                                SQLtext &= ",J0015"
                                SQLtext &= ",J0016"
                                SQLtext &= ",J0017"
                                SQLtext &= ",J0018"
                                SQLtext &= ",J0019"
                                SQLtext &= ",J0161"
                                SQLtext &= ",入力フラグ"
                                SQLtext &= ",SEL"
                                SQLtext &= ",CDATE"
                                SQLtext &= ") Values  ("
                                SQLtext &= " '" & strNENDO & "'"
                                SQLtext &= ", null"
                                '2019/12/30
                                SQLtext &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLtext &= "," & Val(JISYFDW2(2, intRecCnt)).ToString("000")
                                SQLtext &= "," & div
                                SQLtext &= ",'" & strKEY.Replace("'", "''") & "'"
                                SQLtext &= ", '" & CODE_BUF.Trim.Replace("'", "''") + "'"
                                SQLtext &= ",'" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                SQLtext &= ",'" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                SQLtext &= ",'" & If(CODE_BUF.Trim() <> "", Mid(CODE_BUF, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If strTEMPNENDO.Trim <> "" And CODE_BUF.Trim <> "" Then
                                    SQLtext &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & CODE_BUF.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQLtext &= ",''"
                                End If
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(1)), If(div = 47, Val(tmpKSZER(10)), If(div = 48, Val(tmpKSZER(19)), If(div = 49, Val(tmpKSZER(28)), If(div = 50, Val(tmpKSZER(37)), If(div = 51, Val(tmpKSZER(46)), If(div = 52, Val(tmpKSZER(55)), If(div = 53, Val(tmpKS_EA(1)), If(div = 54, Val(tmpKS_EA(10)), If(div = 55, Val(tmpKS_EA(19)), If(div = 56, Val(tmpKS_EA(28)), If(div = 57, Val(tmpKS_EA(37)), If(div = 58, Val(tmpKS_EA(46)), If(div = 59, Val(tmpKS_EA(55)), If(div = 60, Val(tmpKS_EI(1)), 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(2)), If(div = 47, Val(tmpKSZER(11)), If(div = 48, Val(tmpKSZER(20)), If(div = 49, Val(tmpKSZER(29)), If(div = 50, Val(tmpKSZER(38)), If(div = 51, Val(tmpKSZER(47)), If(div = 52, Val(tmpKSZER(56)), If(div = 53, Val(tmpKS_EA(2)), If(div = 54, Val(tmpKS_EA(11)), If(div = 55, Val(tmpKS_EA(20)), If(div = 56, Val(tmpKS_EA(29)), If(div = 57, Val(tmpKS_EA(38)), If(div = 58, Val(tmpKS_EA(47)), If(div = 59, Val(tmpKS_EA(56)), If(div = 60, Val(tmpKS_EI(2)), 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(3)), If(div = 47, Val(tmpKSZER(12)), If(div = 48, Val(tmpKSZER(21)), If(div = 49, Val(tmpKSZER(30)), If(div = 50, Val(tmpKSZER(39)), If(div = 51, Val(tmpKSZER(48)), If(div = 52, Val(tmpKSZER(57)), If(div = 53, Val(tmpKS_EA(3)), If(div = 54, Val(tmpKS_EA(12)), If(div = 55, Val(tmpKS_EA(21)), If(div = 56, Val(tmpKS_EA(30)), If(div = 57, Val(tmpKS_EA(39)), If(div = 58, Val(tmpKS_EA(48)), If(div = 59, Val(tmpKS_EA(57)), If(div = 60, Val(tmpKS_EI(3)), 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(4)), If(div = 47, Val(tmpKSZER(13)), If(div = 48, Val(tmpKSZER(22)), If(div = 49, Val(tmpKSZER(31)), If(div = 50, Val(tmpKSZER(40)), If(div = 51, Val(tmpKSZER(49)), If(div = 52, Val(tmpKSZER(58)), If(div = 53, Val(tmpKS_EA(4)), If(div = 54, Val(tmpKS_EA(13)), If(div = 55, Val(tmpKS_EA(22)), If(div = 56, Val(tmpKS_EA(31)), If(div = 57, Val(tmpKS_EA(40)), If(div = 58, Val(tmpKS_EA(49)), If(div = 59, Val(tmpKS_EA(58)), If(div = 60, Val(tmpKS_EI(4)), 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(5)), If(div = 47, Val(tmpKSZER(14)), If(div = 48, Val(tmpKSZER(23)), If(div = 49, Val(tmpKSZER(32)), If(div = 50, Val(tmpKSZER(41)), If(div = 51, Val(tmpKSZER(50)), If(div = 52, Val(tmpKSZER(59)), If(div = 53, Val(tmpKS_EA(5)), If(div = 54, Val(tmpKS_EA(14)), If(div = 55, Val(tmpKS_EA(23)), If(div = 56, Val(tmpKS_EA(32)), If(div = 57, Val(tmpKS_EA(41)), If(div = 58, Val(tmpKS_EA(50)), If(div = 59, Val(tmpKS_EA(59)), If(div = 60, Val(tmpKS_EI(5)), 0)))))))))))))))
                                ' This 0 is J0016.
                                SQLtext &= ",0"
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(6)) / 100000, If(div = 47, Val(tmpKSZER(15)) / 100000, If(div = 48, Val(tmpKSZER(24)) / 100000, If(div = 49, Val(tmpKSZER(33)) / 100000, If(div = 50, Val(tmpKSZER(42)) / 100000, If(div = 51, Val(tmpKSZER(51)) / 100000, If(div = 52, Val(tmpKSZER(60)) / 100000, If(div = 53, Val(tmpKS_EA(6)) / 100000, If(div = 54, Val(tmpKS_EA(15)) / 100000, If(div = 55, Val(tmpKS_EA(24)) / 100000, If(div = 56, Val(tmpKS_EA(33)) / 100000, If(div = 57, Val(tmpKS_EA(42)) / 100000, If(div = 58, Val(tmpKS_EA(51)) / 100000, If(div = 59, Val(tmpKS_EA(60)) / 100000, If(div = 60, Val(tmpKS_EI(6)) / 100000, 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(7)), If(div = 47, Val(tmpKSZER(16)), If(div = 48, Val(tmpKSZER(25)), If(div = 49, Val(tmpKSZER(34)), If(div = 50, Val(tmpKSZER(43)), If(div = 51, Val(tmpKSZER(52)), If(div = 52, Val(tmpKSZER(61)), If(div = 53, Val(tmpKS_EA(7)), If(div = 54, Val(tmpKS_EA(16)), If(div = 55, Val(tmpKS_EA(25)), If(div = 56, Val(tmpKS_EA(34)), If(div = 57, Val(tmpKS_EA(43)), If(div = 58, Val(tmpKS_EA(52)), If(div = 59, Val(tmpKS_EA(61)), If(div = 60, Val(tmpKS_EI(7)), 0)))))))))))))))
                                SQLtext &= "," & If(div = 46, Val(tmpKSZER(8)), If(div = 47, Val(tmpKSZER(17)), If(div = 48, Val(tmpKSZER(26)), If(div = 49, Val(tmpKSZER(35)), If(div = 50, Val(tmpKSZER(44)), If(div = 51, Val(tmpKSZER(53)), If(div = 52, Val(tmpKSZER(62)), If(div = 53, Val(tmpKS_EA(8)), If(div = 54, Val(tmpKS_EA(17)), If(div = 55, Val(tmpKS_EA(26)), If(div = 56, Val(tmpKS_EA(35)), If(div = 57, Val(tmpKS_EA(44)), If(div = 58, Val(tmpKS_EA(53)), If(div = 59, Val(tmpKS_EA(62)), If(div = 60, Val(tmpKS_EI(8)), 0)))))))))))))))
                                ' This 0 is J0161; the empty string appended next adds nothing
                                ' before the input flag value.
                                SQLtext &= ",0"
                                SQLtext &= "," & ""
                                If Val(JISYFDW2(2, intRecCnt)) >= 1 And Val(JISYFDW2(2, intRecCnt)) <= 299 Then
                                    SQLtext &= If(div = 58, Val(tmpKHOKN(9)), If(div = 59, Val(tmpKHOKN(10)), If(div = 60, Val(tmpKHOKN(11)), 0)))
                                ElseIf Val(JISYFDW2(2, intRecCnt)) >= 300 And Val(JISYFDW2(2, intRecCnt)) <= 887 Then
                                    SQLtext &= If(div = 52, Val(tmpKHOKN(9)), If(div = 53, Val(tmpKHOKN(10)), If(div = 54, Val(tmpKHOKN(11)), 0)))
                                Else
                                    SQLtext &= "0"
                                End If
                                ' This 0 is SEL.
                                SQLtext &= ",0"
                                SQLtext &= ", '" & Date.Today & "'"
                                SQLtext &= ")"
                                dbj.ExecuteSql5(SQLtext)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any exception raised in the loops is rethrown with the method name in front of its
            ' message, and the original is kept as the inner exception.
            Throw New Exception("DJIY07011F14 " & ex.Message, ex)
        End Try
        ' True is returned only after every division has scanned every filled record.
        DJIY07011F14 = True
    End Function
End Class
