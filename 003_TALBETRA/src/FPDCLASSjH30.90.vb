' Copies records from the in-memory work array JISYFDW2 into the report table JISY08F121, writing
' one row per year, insurer and division number 1 to 15. Each row is written by an UPDATE keyed on
' CHKKEY, with an INSERT of the same values when the update reports no affected rows. A qualifying
' JISYFDW2 column (format Y07011F, record 01, year within the given bounds) supplies divisions 1
' to 7 from its own rows 8 to 87. Divisions 8 to 15, J0161 and 入力フラグ come from the matching record
' 02, 03 and 13 columns found through ワーク参照1. JISYFDW2 must be filled before the call: a Nothing
' array returns False, and any exception is rethrown with the method name in front of the message.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '関 数 名：DJIY07011F11
    '返 送 値：処理結果
    '備 考：帳票ＤＢ更新処理
    '******************************************************************************
    Public Function DJIY07011F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Composite key stored in CHKKEY and used as the UPDATE's only match condition, so all
        ' writes for the same year, prefecture, insurer and division land on one row.
        Dim inpkey As String
        ' Filled from the caller's argument for every row, never from the work array.
        Dim inpTCD As String '都道府県番号
        ' Division number as text; Option Strict Off lets it be compared directly with the integer
        ' literals in the If chains below.
        Dim inpDIV As String

        ' Year held as a date converted to String; it goes into NENDO, the range test and the
        ' 附表事業名 lookup.
        Dim Jij As String
        ' Eight-digit yyyyMMdd text built from the two-digit year in row 0 of a column.
        Dim NENDOx As String

        ' SQL text; it is reset before each statement, so the UPDATE and the INSERT never share
        ' content.
        Dim swEffDat As String

        ' Record 02 values for the same year, prefecture and insurer, feeding divisions 8 to 14.
        Dim Fields() As String
        ' Record 03 values, feeding division 15 and J0161 for every division.
        Dim Fields03() As String
        ' Record 13 values, feeding only 入力フラグ.
        Dim Fields13() As String
        ' Code slot of the current division's block, reused for J0002 to J0004 and for the J0010
        ' lookup.
        Dim wCode As String
        ' Result of ExecuteSql5; only the UPDATE's result is tested.
        Dim RC As Integer

        Try
            ' Without the work array there is nothing to write, so the caller gets False instead
            ' of an exception.
            If JISYFDW2 Is Nothing Then Return False

            swEffDat = ""

            ' The division loop is outermost, so the filled columns of JISYFDW2 are scanned
            ' fifteen times and each qualifying column yields up to fifteen report rows, one per
            ' division.
            For indexa As Integer = 1 To 15
                ' Columns of JISYFDW2 are records and the row index within a column selects a
                ' field.
                For indexb As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' An empty or Nothing year in row 0 marks the end of the filled columns; Exit
                    ' For leaves only this inner loop, so the next division rescans from column 0.
                    If JISYFDW2(0, indexb) Is Nothing OrElse JISYFDW2(0, indexb) = "" Then
                        Exit For
                    End If

                    ' Copies rows 8 to 87, 80 values, of this column; divisions 1 to 7 each use
                    ' ten consecutive entries starting at (division − 1) × 10, so division 3 reads
                    ' wbmn(20) to wbmn(29).
                    Dim wbmn As String() = New String() {JISYFDW2(8, indexb), JISYFDW2(9, indexb), JISYFDW2(10, indexb), JISYFDW2(11, indexb), JISYFDW2(12, indexb),
                                                         JISYFDW2(13, indexb), JISYFDW2(14, indexb), JISYFDW2(15, indexb), JISYFDW2(16, indexb), JISYFDW2(17, indexb),
                                                         JISYFDW2(18, indexb), JISYFDW2(19, indexb), JISYFDW2(20, indexb), JISYFDW2(21, indexb), JISYFDW2(22, indexb),
                                                         JISYFDW2(23, indexb), JISYFDW2(24, indexb), JISYFDW2(25, indexb), JISYFDW2(26, indexb), JISYFDW2(27, indexb),
                                                         JISYFDW2(28, indexb), JISYFDW2(29, indexb), JISYFDW2(30, indexb), JISYFDW2(31, indexb), JISYFDW2(32, indexb),
                                                         JISYFDW2(33, indexb), JISYFDW2(34, indexb), JISYFDW2(35, indexb), JISYFDW2(36, indexb), JISYFDW2(37, indexb),
                                                         JISYFDW2(38, indexb), JISYFDW2(39, indexb), JISYFDW2(40, indexb), JISYFDW2(41, indexb), JISYFDW2(42, indexb),
                                                         JISYFDW2(43, indexb), JISYFDW2(44, indexb), JISYFDW2(45, indexb), JISYFDW2(46, indexb), JISYFDW2(47, indexb),
                                                         JISYFDW2(48, indexb), JISYFDW2(49, indexb), JISYFDW2(50, indexb), JISYFDW2(51, indexb), JISYFDW2(52, indexb),
                                                         JISYFDW2(53, indexb), JISYFDW2(54, indexb), JISYFDW2(55, indexb), JISYFDW2(56, indexb), JISYFDW2(57, indexb),
                                                         JISYFDW2(58, indexb), JISYFDW2(59, indexb), JISYFDW2(60, indexb), JISYFDW2(61, indexb), JISYFDW2(62, indexb),
                                                         JISYFDW2(63, indexb), JISYFDW2(64, indexb), JISYFDW2(65, indexb), JISYFDW2(66, indexb), JISYFDW2(67, indexb),
                                                         JISYFDW2(68, indexb), JISYFDW2(69, indexb), JISYFDW2(70, indexb), JISYFDW2(71, indexb), JISYFDW2(72, indexb),
                                                         JISYFDW2(73, indexb), JISYFDW2(74, indexb), JISYFDW2(75, indexb), JISYFDW2(76, indexb), JISYFDW2(77, indexb),
                                                         JISYFDW2(78, indexb), JISYFDW2(79, indexb), JISYFDW2(80, indexb), JISYFDW2(81, indexb), JISYFDW2(82, indexb),
                                                         JISYFDW2(83, indexb), JISYFDW2(84, indexb), JISYFDW2(85, indexb), JISYFDW2(86, indexb), JISYFDW2(87, indexb)}

                    ' Row 0 holds a year offset from 2000: "25" gives 2025 and NENDOx "20250101";
                    ' Val turns blank or non-numeric text into 0, giving "20000101".
                    NENDOx = (Val(JISYFDW2(0, indexb)) + 2000).ToString("0000") & "0101"
                    ' The text is reshaped to "2025/01/01" for DateTime.Parse, and the date is
                    ' then converted implicitly to String, so its text form follows the current
                    ' culture.
                    Jij = DateTime.Parse(NENDOx.Substring(0, 4) & "/" & NENDOx.Substring(4, 2) & "/" & NENDOx.Substring(6, 2))

                    ' Only record 01 columns of format Y07011F are written, and the year bounds
                    ' are compared with Jij as strings, so they must be in the same text format
                    ' that the date-to-string conversion produces.
                    If JISYFDW2(7, indexb) = "Y07011F" And JISYFDW2(3, indexb) = "01" And Jij >= g開始年度 And Jij <= g終了年度 Then

                        ' Row 1 of the column is used only to find the companion records; the
                        ' stored prefecture is always the argument.
                        inpTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Drives both the two-digit key suffix and the choice of data slots for
                        ' every column below.
                        inpDIV = CStr(indexa)
                        ' Jij is parsed back to take its four-digit year, then six zeros,
                        ' prefecture, three-digit insurer and two-digit division follow: 2025,
                        ' "13", insurer "5" and division 3 give "2025000000" & "13" & "005" & "03"
                        ' = "20250000001300503".
                        inpkey = DateTime.Parse(Jij).ToString("yyyy") & "000000" & inpTCD & Val(JISYFDW2(2, indexb)).ToString("000") & Integer.Parse(inpDIV).ToString("00")

                        ' Rows are written only for insurer numbers that ワーク有 reports in 保険者マスタ
                        ' with SEL=1; any other insurer is skipped for every division.
                        If ワーク有(JISYFDW2(2, indexb), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Finds the record 02 column with the same year, prefecture and
                            ' insurer, passing indexb + 1 as the start position; its ten-value
                            ' blocks for divisions 8 to 14 sit at offset (division − 8) × 10.
                            Fields = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=02 AND NENDO=" & JISYFDW2(0, indexb) & " AND TCD=" & JISYFDW2(1, indexb) & " AND HCD=" & JISYFDW2(2, indexb), indexb + 1)
                            ' In record 03, indexes 0 to 9 form the block for division 15 and
                            ' indexes 10 to 24 feed J0161 for divisions 1 to 15.
                            Fields03 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=03 AND NENDO=" & JISYFDW2(0, indexb) & " AND TCD=" & JISYFDW2(1, indexb) & " AND HCD=" & JISYFDW2(2, indexb), indexb + 1)
                            ' Only the first three values of record 13 are read, and only for
                            ' three divisions chosen by the insurer number range.
                            Fields13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=13 AND NENDO=" & JISYFDW2(0, indexb) & " AND TCD=" & JISYFDW2(1, indexb) & " AND HCD=" & JISYFDW2(2, indexb), indexb + 1)

                            ' Slot 0 of the division's block is the business code: wbmn for
                            ' divisions 1 to 7, Fields for 8 to 14, Fields03(0) for 15. If()
                            ' evaluates only the chosen branch, so Fields and Fields03 are indexed
                            ' only for the divisions that use them; any other division yields a
                            ' single space.
                            wCode = If(inpDIV = 1, wbmn(0), If(inpDIV = 2, wbmn(10), If(inpDIV = 3, wbmn(20), If(inpDIV = 4, wbmn(30), If(inpDIV = 5, wbmn(40), If(inpDIV = 6, wbmn(50), If(inpDIV = 7, wbmn(60), If(inpDIV = 8, Fields(0), If(inpDIV = 9, Fields(10), If(inpDIV = 10, Fields(20), If(inpDIV = 11, Fields(30), If(inpDIV = 12, Fields(40), If(inpDIV = 13, Fields(50), If(inpDIV = 14, Fields(60), If(inpDIV = 15, Fields03(0), " ")))))))))))))))

                            swEffDat = ""
                            swEffDat = swEffDat & "UPDATE JISY08F121"

                            swEffDat = swEffDat & "   SET "
                            ' The date is embedded as quoted text, so the database receives the
                            ' culture-formatted string.
                            swEffDat = swEffDat & "NENDO = '" & Jij & "'" '年度
                            swEffDat = swEffDat & ",TUKI = null" '月
                            ' The prefecture argument is concatenated without quotes, so it must
                            ' be numeric text.
                            swEffDat = swEffDat & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県番号
                            ' The insurer number is normalised to three digits, so "5" and "005"
                            ' both become "005", the same form used inside CHKKEY.
                            swEffDat = swEffDat & ",HCD = " & Val(JISYFDW2(2, indexb)).ToString("000") '保険者番号
                            swEffDat = swEffDat & ",DIV = " & CStr(indexa)
                            swEffDat = swEffDat & ",CHKKEY = '" & SqlLiteralText(inpkey) & "'"
                            ' Repeats the wCode selection, trimmed, to store the full code.
                            swEffDat = swEffDat & ",J0001 = '" & SqlLiteralText((If(inpDIV = 1, wbmn(0), If(inpDIV = 2, wbmn(10), If(inpDIV = 3, wbmn(20), If(inpDIV = 4, wbmn(30), If(inpDIV = 5, wbmn(40), If(inpDIV = 6, wbmn(50), If(inpDIV = 7, wbmn(60), If(inpDIV = 8, Fields(0), If(inpDIV = 9, Fields(10), If(inpDIV = 10, Fields(20), If(inpDIV = 11, Fields(30), If(inpDIV = 12, Fields(40), If(inpDIV = 13, Fields(50), If(inpDIV = 14, Fields(60), If(inpDIV = 15, Fields03(0), " ")))))))))))))))).Trim) & "'"
                            ' J0002 to J0004 split the code into two-character parts: "010203"
                            ' gives "01", "02" and "03"; a four-character code leaves J0004 empty,
                            ' and a blank code stores empty strings in all three.
                            swEffDat = swEffDat & ",J0002 = '" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 1, 2).Trim, "")) & "'"
                            swEffDat = swEffDat & ",J0003 = '" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 3, 2).Trim, "")) & "'"
                            swEffDat = swEffDat & ",J0004 = '" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 5, 2).Trim, "")) & "'"

                            ' NENDOx always has eight characters at this point, so in practice
                            ' only a blank code skips the lookup.
                            If NENDOx.Trim <> "" And wCode.Trim <> "" Then
                                ' J0010 takes the 中名称 that Refer returns from 附表事業名 for this year,
                                ' 区分=2 and the trimmed code.
                                swEffDat = swEffDat & ",J0010 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & Jij & "' AND 区分=2 AND CD='" & SqlLiteralText(wCode.Trim) & "'")) & "'"
                            Else
                                swEffDat = swEffDat & ",J0010 = ''"
                            End If

                            ' J0011 to J0016 take slots 1 to 6 of the division's block as numbers;
                            ' Val gives 0 for blank or non-numeric text, and a division outside 1
                            ' to 15 writes 0.
                            swEffDat = swEffDat & ",J0011 = " & CStr(If(inpDIV = 1, Val(wbmn(1)), If(inpDIV = 2, Val(wbmn(11)), If(inpDIV = 3, Val(wbmn(21)), If(inpDIV = 4, Val(wbmn(31)), If(inpDIV = 5, Val(wbmn(41)), If(inpDIV = 6, Val(wbmn(51)), If(inpDIV = 7, Val(wbmn(61)), If(inpDIV = 8, Val(Fields(1)), If(inpDIV = 9, Val(Fields(11)), If(inpDIV = 10, Val(Fields(21)), If(inpDIV = 11, Val(Fields(31)), If(inpDIV = 12, Val(Fields(41)), If(inpDIV = 13, Val(Fields(51)), If(inpDIV = 14, Val(Fields(61)), If(inpDIV = 15, Val(Fields03(1)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0012 = " & CStr(If(inpDIV = 1, Val(wbmn(2)), If(inpDIV = 2, Val(wbmn(12)), If(inpDIV = 3, Val(wbmn(22)), If(inpDIV = 4, Val(wbmn(32)), If(inpDIV = 5, Val(wbmn(42)), If(inpDIV = 6, Val(wbmn(52)), If(inpDIV = 7, Val(wbmn(62)), If(inpDIV = 8, Val(Fields(2)), If(inpDIV = 9, Val(Fields(12)), If(inpDIV = 10, Val(Fields(22)), If(inpDIV = 11, Val(Fields(32)), If(inpDIV = 12, Val(Fields(42)), If(inpDIV = 13, Val(Fields(52)), If(inpDIV = 14, Val(Fields(62)), If(inpDIV = 15, Val(Fields03(2)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0013 = " & CStr(If(inpDIV = 1, Val(wbmn(3)), If(inpDIV = 2, Val(wbmn(13)), If(inpDIV = 3, Val(wbmn(23)), If(inpDIV = 4, Val(wbmn(33)), If(inpDIV = 5, Val(wbmn(43)), If(inpDIV = 6, Val(wbmn(53)), If(inpDIV = 7, Val(wbmn(63)), If(inpDIV = 8, Val(Fields(3)), If(inpDIV = 9, Val(Fields(13)), If(inpDIV = 10, Val(Fields(23)), If(inpDIV = 11, Val(Fields(33)), If(inpDIV = 12, Val(Fields(43)), If(inpDIV = 13, Val(Fields(53)), If(inpDIV = 14, Val(Fields(63)), If(inpDIV = 15, Val(Fields03(3)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0014 = " & CStr(If(inpDIV = 1, Val(wbmn(4)), If(inpDIV = 2, Val(wbmn(14)), If(inpDIV = 3, Val(wbmn(24)), If(inpDIV = 4, Val(wbmn(34)), If(inpDIV = 5, Val(wbmn(44)), If(inpDIV = 6, Val(wbmn(54)), If(inpDIV = 7, Val(wbmn(64)), If(inpDIV = 8, Val(Fields(4)), If(inpDIV = 9, Val(Fields(14)), If(inpDIV = 10, Val(Fields(24)), If(inpDIV = 11, Val(Fields(34)), If(inpDIV = 12, Val(Fields(44)), If(inpDIV = 13, Val(Fields(54)), If(inpDIV = 14, Val(Fields(64)), If(inpDIV = 15, Val(Fields03(4)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0015 = " & CStr(If(inpDIV = 1, Val(wbmn(5)), If(inpDIV = 2, Val(wbmn(15)), If(inpDIV = 3, Val(wbmn(25)), If(inpDIV = 4, Val(wbmn(35)), If(inpDIV = 5, Val(wbmn(45)), If(inpDIV = 6, Val(wbmn(55)), If(inpDIV = 7, Val(wbmn(65)), If(inpDIV = 8, Val(Fields(5)), If(inpDIV = 9, Val(Fields(15)), If(inpDIV = 10, Val(Fields(25)), If(inpDIV = 11, Val(Fields(35)), If(inpDIV = 12, Val(Fields(45)), If(inpDIV = 13, Val(Fields(55)), If(inpDIV = 14, Val(Fields(65)), If(inpDIV = 15, Val(Fields03(5)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0016 = " & CStr(If(inpDIV = 1, Val(wbmn(6)), If(inpDIV = 2, Val(wbmn(16)), If(inpDIV = 3, Val(wbmn(26)), If(inpDIV = 4, Val(wbmn(36)), If(inpDIV = 5, Val(wbmn(46)), If(inpDIV = 6, Val(wbmn(56)), If(inpDIV = 7, Val(wbmn(66)), If(inpDIV = 8, Val(Fields(6)), If(inpDIV = 9, Val(Fields(16)), If(inpDIV = 10, Val(Fields(26)), If(inpDIV = 11, Val(Fields(36)), If(inpDIV = 12, Val(Fields(46)), If(inpDIV = 13, Val(Fields(56)), If(inpDIV = 14, Val(Fields(66)), If(inpDIV = 15, Val(Fields03(6)), 0))))))))))))))))
                            ' J0017 takes slot 7 scaled down by 100000, so "1234567" becomes
                            ' 12.34567; CStr formats the result with the current culture's decimal
                            ' separator.
                            swEffDat = swEffDat & ",J0017 = " & CStr(If(inpDIV = 1, Val(wbmn(7)) / 100000, If(inpDIV = 2, Val(wbmn(17)) / 100000, If(inpDIV = 3, Val(wbmn(27)) / 100000, If(inpDIV = 4, Val(wbmn(37)) / 100000, If(inpDIV = 5, Val(wbmn(47)) / 100000, If(inpDIV = 6, Val(wbmn(57)) / 100000, If(inpDIV = 7, Val(wbmn(67)) / 100000, If(inpDIV = 8, Val(Fields(7)) / 100000, If(inpDIV = 9, Val(Fields(17)) / 100000, If(inpDIV = 10, Val(Fields(27)) / 100000, If(inpDIV = 11, Val(Fields(37)) / 100000, If(inpDIV = 12, Val(Fields(47)) / 100000, If(inpDIV = 13, Val(Fields(57)) / 100000, If(inpDIV = 14, Val(Fields(67)) / 100000, If(inpDIV = 15, Val(Fields03(7)) / 100000, 0))))))))))))))))
                            ' J0018 and J0019 take slots 8 and 9, which completes the ten-slot
                            ' block.
                            swEffDat = swEffDat & ",J0018 = " & CStr(If(inpDIV = 1, Val(wbmn(8)), If(inpDIV = 2, Val(wbmn(18)), If(inpDIV = 3, Val(wbmn(28)), If(inpDIV = 4, Val(wbmn(38)), If(inpDIV = 5, Val(wbmn(48)), If(inpDIV = 6, Val(wbmn(58)), If(inpDIV = 7, Val(wbmn(68)), If(inpDIV = 8, Val(Fields(8)), If(inpDIV = 9, Val(Fields(18)), If(inpDIV = 10, Val(Fields(28)), If(inpDIV = 11, Val(Fields(38)), If(inpDIV = 12, Val(Fields(48)), If(inpDIV = 13, Val(Fields(58)), If(inpDIV = 14, Val(Fields(68)), If(inpDIV = 15, Val(Fields03(8)), 0))))))))))))))))
                            swEffDat = swEffDat & ",J0019 = " & CStr(If(inpDIV = 1, Val(wbmn(9)), If(inpDIV = 2, Val(wbmn(19)), If(inpDIV = 3, Val(wbmn(29)), If(inpDIV = 4, Val(wbmn(39)), If(inpDIV = 5, Val(wbmn(49)), If(inpDIV = 6, Val(wbmn(59)), If(inpDIV = 7, Val(wbmn(69)), If(inpDIV = 8, Val(Fields(9)), If(inpDIV = 9, Val(Fields(19)), If(inpDIV = 10, Val(Fields(29)), If(inpDIV = 11, Val(Fields(39)), If(inpDIV = 12, Val(Fields(49)), If(inpDIV = 13, Val(Fields(59)), If(inpDIV = 14, Val(Fields(69)), If(inpDIV = 15, Val(Fields03(9)), 0))))))))))))))))
                            ' J0161 sits outside the block: division n reads Fields03(9 + n), so
                            ' division 1 reads index 10 and division 15 reads index 24.
                            swEffDat = swEffDat & ",J0161 = " & CStr(If(inpDIV = 1, Val(Fields03(10)), If(inpDIV = 2, Val(Fields03(11)), If(inpDIV = 3, Val(Fields03(12)), If(inpDIV = 4, Val(Fields03(13)), If(inpDIV = 5, Val(Fields03(14)), If(inpDIV = 6, Val(Fields03(15)), If(inpDIV = 7, Val(Fields03(16)), If(inpDIV = 8, Val(Fields03(17)), If(inpDIV = 9, Val(Fields03(18)), If(inpDIV = 10, Val(Fields03(19)), If(inpDIV = 11, Val(Fields03(20)), If(inpDIV = 12, Val(Fields03(21)), If(inpDIV = 13, Val(Fields03(22)), If(inpDIV = 14, Val(Fields03(23)), If(inpDIV = 15, Val(Fields03(24)), 0))))))))))))))))

                            swEffDat = swEffDat & ",入力フラグ = "

                            ' The flag depends on the insurer number range. For 1 to 299,
                            ' divisions 13, 14 and 15 take Fields13(0), (1) and (2); for 300 to
                            ' 887, divisions 7, 8 and 9 take them; every other pairing writes 0.
                            ' Insurer 5 with division 14 reads Fields13(1), while insurer 400 with
                            ' division 14 writes 0.
                            If (1 <= Val(JISYFDW2(2, indexb)) And Val(JISYFDW2(2, indexb)) <= 299) Then
                                swEffDat = swEffDat & CStr(If(inpDIV = 13, Val(Fields13(0)), If(inpDIV = 14, Val(Fields13(1)), If(inpDIV = 15, Val(Fields13(2)), 0)))) 'inpFLG
                            ElseIf (300 <= Val(JISYFDW2(2, indexb)) And Val(JISYFDW2(2, indexb)) <= 887) Then
                                swEffDat = swEffDat & CStr(If(inpDIV = 7, Val(Fields13(0)), If(inpDIV = 8, Val(Fields13(1)), If(inpDIV = 9, Val(Fields13(2)), 0)))) 'inpFLG
                            Else
                                swEffDat = swEffDat & "0"
                            End If

                            ' SEL is reset to 0 on every write, whether the row is updated or
                            ' inserted.
                            swEffDat = swEffDat & ",SEL = " & "0" 'SEL
                            ' CDATE stores today's date as culture-formatted text.
                            swEffDat = swEffDat & ",CDATE = " & "'" & CStr(Date.Today) & "'" 'CDATE
                            swEffDat = swEffDat & " WHERE "
                            ' The UPDATE matches on CHKKEY alone, so the key columns set above are
                            ' rewritten with values already implied by the key.
                            swEffDat = swEffDat & "CHKKEY = '" & SqlLiteralText(inpkey) & "'"

                            ' The return value is taken as the count of affected rows; zero or
                            ' less means no row with this key exists yet.
                            RC = dbj.ExecuteSql5(swEffDat)

                            ' Falls back to inserting a row with exactly the values the UPDATE
                            ' would have set.
                            If RC <= 0 Then
                                swEffDat = ""
                                swEffDat = swEffDat & "Insert Into JISY08F121"
                                swEffDat = swEffDat & "  ("
                                swEffDat = swEffDat & "NENDO"
                                swEffDat = swEffDat & ",TUKI"
                                swEffDat = swEffDat & ",TCD"
                                swEffDat = swEffDat & ",HCD"
                                swEffDat = swEffDat & ",DIV"
                                swEffDat = swEffDat & ",CHKKEY"
                                swEffDat = swEffDat & ",J0001"
                                swEffDat = swEffDat & ",J0002"
                                swEffDat = swEffDat & ",J0003"
                                swEffDat = swEffDat & ",J0004"
                                swEffDat = swEffDat & ",J0010"
                                swEffDat = swEffDat & ",J0011"
                                swEffDat = swEffDat & ",J0012"
                                swEffDat = swEffDat & ",J0013"
                                swEffDat = swEffDat & ",J0014"
                                swEffDat = swEffDat & ",J0015"
                                swEffDat = swEffDat & ",J0016"
                                swEffDat = swEffDat & ",J0017"
                                swEffDat = swEffDat & ",J0018"
                                swEffDat = swEffDat & ",J0019"
                                swEffDat = swEffDat & ",J0161"
                                swEffDat = swEffDat & ",入力フラグ"
                                swEffDat = swEffDat & ",SEL"
                                swEffDat = swEffDat & ",CDATE"
                                ' The value list below must keep the same order as the column list
                                ' above.
                                swEffDat = swEffDat & ") " & " Values  ("
                                ' The values follow the UPDATE: NENDO, a null TUKI, prefecture,
                                ' three-digit insurer, division and CHKKEY.
                                swEffDat = swEffDat & " '" & Jij & "'" '年度
                                swEffDat = swEffDat & ", null" '月
                                swEffDat = swEffDat & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県番号
                                swEffDat = swEffDat & "," & Val(JISYFDW2(2, indexb)).ToString("000") '保険者番号
                                swEffDat = swEffDat & "," & CStr(indexa)
                                swEffDat = swEffDat & ",'" & SqlLiteralText(inpkey) & "'"

                                ' J0001 to J0004 repeat the code selection and the two-character
                                ' split used in the UPDATE.
                                swEffDat = swEffDat & ", '" & SqlLiteralText((If(inpDIV = 1, wbmn(0), If(inpDIV = 2, wbmn(10), If(inpDIV = 3, wbmn(20), If(inpDIV = 4, wbmn(30), If(inpDIV = 5, wbmn(40), If(inpDIV = 6, wbmn(50), If(inpDIV = 7, wbmn(60), If(inpDIV = 8, Fields(0), If(inpDIV = 9, Fields(10), If(inpDIV = 10, Fields(20), If(inpDIV = 11, Fields(30), If(inpDIV = 12, Fields(40), If(inpDIV = 13, Fields(50), If(inpDIV = 14, Fields(60), If(inpDIV = 15, Fields03(0), " ")))))))))))))))).Trim) & "'"
                                swEffDat = swEffDat & ",'" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 1, 2).Trim, "")) & "'"
                                swEffDat = swEffDat & ",'" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 3, 2).Trim, "")) & "'"
                                swEffDat = swEffDat & ",'" & SqlLiteralText(If(wCode.Trim <> "", Mid(wCode, 5, 2).Trim, "")) & "'"

                                ' The same J0010 lookup as the UPDATE, with an empty string when
                                ' there is no code.
                                If NENDOx.Trim <> "" And wCode.Trim <> "" Then
                                    swEffDat = swEffDat & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & Jij & "' AND 区分=2 AND CD='" & SqlLiteralText(wCode.Trim) & "'")) & "'"
                                Else
                                    swEffDat = swEffDat & ",''"
                                End If

                                ' J0011 to J0161 use the same slot mapping as the UPDATE; any
                                ' change to one statement has to be made in the other, or updated
                                ' and inserted rows will differ.
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(1)), If(inpDIV = 2, Val(wbmn(11)), If(inpDIV = 3, Val(wbmn(21)), If(inpDIV = 4, Val(wbmn(31)), If(inpDIV = 5, Val(wbmn(41)), If(inpDIV = 6, Val(wbmn(51)), If(inpDIV = 7, Val(wbmn(61)), If(inpDIV = 8, Val(Fields(1)), If(inpDIV = 9, Val(Fields(11)), If(inpDIV = 10, Val(Fields(21)), If(inpDIV = 11, Val(Fields(31)), If(inpDIV = 12, Val(Fields(41)), If(inpDIV = 13, Val(Fields(51)), If(inpDIV = 14, Val(Fields(61)), If(inpDIV = 15, Val(Fields03(1)), 0)))))))))))))))) 'J0011
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(2)), If(inpDIV = 2, Val(wbmn(12)), If(inpDIV = 3, Val(wbmn(22)), If(inpDIV = 4, Val(wbmn(32)), If(inpDIV = 5, Val(wbmn(42)), If(inpDIV = 6, Val(wbmn(52)), If(inpDIV = 7, Val(wbmn(62)), If(inpDIV = 8, Val(Fields(2)), If(inpDIV = 9, Val(Fields(12)), If(inpDIV = 10, Val(Fields(22)), If(inpDIV = 11, Val(Fields(32)), If(inpDIV = 12, Val(Fields(42)), If(inpDIV = 13, Val(Fields(52)), If(inpDIV = 14, Val(Fields(62)), If(inpDIV = 15, Val(Fields03(2)), 0)))))))))))))))) 'J0012
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(3)), If(inpDIV = 2, Val(wbmn(13)), If(inpDIV = 3, Val(wbmn(23)), If(inpDIV = 4, Val(wbmn(33)), If(inpDIV = 5, Val(wbmn(43)), If(inpDIV = 6, Val(wbmn(53)), If(inpDIV = 7, Val(wbmn(63)), If(inpDIV = 8, Val(Fields(3)), If(inpDIV = 9, Val(Fields(13)), If(inpDIV = 10, Val(Fields(23)), If(inpDIV = 11, Val(Fields(33)), If(inpDIV = 12, Val(Fields(43)), If(inpDIV = 13, Val(Fields(53)), If(inpDIV = 14, Val(Fields(63)), If(inpDIV = 15, Val(Fields03(3)), 0)))))))))))))))) 'J0013
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(4)), If(inpDIV = 2, Val(wbmn(14)), If(inpDIV = 3, Val(wbmn(24)), If(inpDIV = 4, Val(wbmn(34)), If(inpDIV = 5, Val(wbmn(44)), If(inpDIV = 6, Val(wbmn(54)), If(inpDIV = 7, Val(wbmn(64)), If(inpDIV = 8, Val(Fields(4)), If(inpDIV = 9, Val(Fields(14)), If(inpDIV = 10, Val(Fields(24)), If(inpDIV = 11, Val(Fields(34)), If(inpDIV = 12, Val(Fields(44)), If(inpDIV = 13, Val(Fields(54)), If(inpDIV = 14, Val(Fields(64)), If(inpDIV = 15, Val(Fields03(4)), 0)))))))))))))))) 'J0014
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(5)), If(inpDIV = 2, Val(wbmn(15)), If(inpDIV = 3, Val(wbmn(25)), If(inpDIV = 4, Val(wbmn(35)), If(inpDIV = 5, Val(wbmn(45)), If(inpDIV = 6, Val(wbmn(55)), If(inpDIV = 7, Val(wbmn(65)), If(inpDIV = 8, Val(Fields(5)), If(inpDIV = 9, Val(Fields(15)), If(inpDIV = 10, Val(Fields(25)), If(inpDIV = 11, Val(Fields(35)), If(inpDIV = 12, Val(Fields(45)), If(inpDIV = 13, Val(Fields(55)), If(inpDIV = 14, Val(Fields(65)), If(inpDIV = 15, Val(Fields03(5)), 0)))))))))))))))) 'J0015
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(6)), If(inpDIV = 2, Val(wbmn(16)), If(inpDIV = 3, Val(wbmn(26)), If(inpDIV = 4, Val(wbmn(36)), If(inpDIV = 5, Val(wbmn(46)), If(inpDIV = 6, Val(wbmn(56)), If(inpDIV = 7, Val(wbmn(66)), If(inpDIV = 8, Val(Fields(6)), If(inpDIV = 9, Val(Fields(16)), If(inpDIV = 10, Val(Fields(26)), If(inpDIV = 11, Val(Fields(36)), If(inpDIV = 12, Val(Fields(46)), If(inpDIV = 13, Val(Fields(56)), If(inpDIV = 14, Val(Fields(66)), If(inpDIV = 15, Val(Fields03(6)), 0)))))))))))))))) 'J0016
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(7)) / 100000, If(inpDIV = 2, Val(wbmn(17)) / 100000, If(inpDIV = 3, Val(wbmn(27)) / 100000, If(inpDIV = 4, Val(wbmn(37)) / 100000, If(inpDIV = 5, Val(wbmn(47)) / 100000, If(inpDIV = 6, Val(wbmn(57)) / 100000, If(inpDIV = 7, Val(wbmn(67)) / 100000, If(inpDIV = 8, Val(Fields(7)) / 100000, If(inpDIV = 9, Val(Fields(17)) / 100000, If(inpDIV = 10, Val(Fields(27)) / 100000, If(inpDIV = 11, Val(Fields(37)) / 100000, If(inpDIV = 12, Val(Fields(47)) / 100000, If(inpDIV = 13, Val(Fields(57)) / 100000, If(inpDIV = 14, Val(Fields(67)) / 100000, If(inpDIV = 15, Val(Fields03(7)) / 100000, 0)))))))))))))))) 'J0017
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(8)), If(inpDIV = 2, Val(wbmn(18)), If(inpDIV = 3, Val(wbmn(28)), If(inpDIV = 4, Val(wbmn(38)), If(inpDIV = 5, Val(wbmn(48)), If(inpDIV = 6, Val(wbmn(58)), If(inpDIV = 7, Val(wbmn(68)), If(inpDIV = 8, Val(Fields(8)), If(inpDIV = 9, Val(Fields(18)), If(inpDIV = 10, Val(Fields(28)), If(inpDIV = 11, Val(Fields(38)), If(inpDIV = 12, Val(Fields(48)), If(inpDIV = 13, Val(Fields(58)), If(inpDIV = 14, Val(Fields(68)), If(inpDIV = 15, Val(Fields03(8)), 0)))))))))))))))) 'J0018
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(wbmn(9)), If(inpDIV = 2, Val(wbmn(19)), If(inpDIV = 3, Val(wbmn(29)), If(inpDIV = 4, Val(wbmn(39)), If(inpDIV = 5, Val(wbmn(49)), If(inpDIV = 6, Val(wbmn(59)), If(inpDIV = 7, Val(wbmn(69)), If(inpDIV = 8, Val(Fields(9)), If(inpDIV = 9, Val(Fields(19)), If(inpDIV = 10, Val(Fields(29)), If(inpDIV = 11, Val(Fields(39)), If(inpDIV = 12, Val(Fields(49)), If(inpDIV = 13, Val(Fields(59)), If(inpDIV = 14, Val(Fields(69)), If(inpDIV = 15, Val(Fields03(9)), 0)))))))))))))))) 'J0019
                                swEffDat = swEffDat & "," & CStr(If(inpDIV = 1, Val(Fields03(10)), If(inpDIV = 2, Val(Fields03(11)), If(inpDIV = 3, Val(Fields03(12)), If(inpDIV = 4, Val(Fields03(13)), If(inpDIV = 5, Val(Fields03(14)), If(inpDIV = 6, Val(Fields03(15)), If(inpDIV = 7, Val(Fields03(16)), If(inpDIV = 8, Val(Fields03(17)), If(inpDIV = 9, Val(Fields03(18)), If(inpDIV = 10, Val(Fields03(19)), If(inpDIV = 11, Val(Fields03(20)), If(inpDIV = 12, Val(Fields03(21)), If(inpDIV = 13, Val(Fields03(22)), If(inpDIV = 14, Val(Fields03(23)), If(inpDIV = 15, Val(Fields03(24)), 0)))))))))))))))) 'J0161
                                swEffDat = swEffDat & ","

                                ' 入力フラグ uses the same insurer range and division rules as the
                                ' UPDATE.
                                If (1 <= Val(JISYFDW2(2, indexb)) And Val(JISYFDW2(2, indexb)) <= 299) Then
                                    swEffDat = swEffDat & CStr(If(inpDIV = 13, Val(Fields13(0)), If(inpDIV = 14, Val(Fields13(1)), If(inpDIV = 15, Val(Fields13(2)), 0)))) 'inpFLG
                                ElseIf (300 <= Val(JISYFDW2(2, indexb)) And Val(JISYFDW2(2, indexb)) <= 887) Then
                                    swEffDat = swEffDat & CStr(If(inpDIV = 7, Val(Fields13(0)), If(inpDIV = 8, Val(Fields13(1)), If(inpDIV = 9, Val(Fields13(2)), 0)))) 'inpFLG
                                Else
                                    swEffDat = swEffDat & "0"
                                End If

                                swEffDat = swEffDat & "," & "0" 'SEL
                                swEffDat = swEffDat & ", '" & CStr(Date.Today) & "'" 'CDATE
                                swEffDat = swEffDat & ")"

                                ' The INSERT's result is not checked; only an exception stops the
                                ' loops.
                                RC = dbj.ExecuteSql5(swEffDat)
                            End If
                        End If
                    End If

                Next
            Next

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original as the inner exception,
            ' so callers can see where the failure arose.
            Throw New Exception("DJIY07011F11 " & ex.Message, ex)
        End Try

        ' True means both loops finished, including the case where no column qualified and nothing
        ' was written.
        Return True

    End Function

End Class
