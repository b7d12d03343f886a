' Copies records of form Y07025F from the two-dimensional work array JISYFDW2 into table
' JISY08F21A, one table row per record and division number 1 to 18. The public method scans the
' array once per division and keeps records whose type, record number and derived year pass its
' filters and whose insurer code passes ワーク有. For each kept record it picks one ten-value block,
' from the record itself or from companion records fetched through ワーク参照1. It writes that block
' with an UPDATE keyed on CHKKEY and falls back to an INSERT. SqlLiteralText prepares the quoted
' text pasted into both statements.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
#Region "事業年報"
    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing, and True once both
    ''' loops finish. Any exception inside is rethrown with the method name in front. g開始年度 and
    ''' g終了年度 are compared as text against the string form of the derived year date, so they must be
    ''' written in the format that date converts to, or records fall outside the range.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into the checklist key and is pasted unquoted into the TCD column, so it
    ''' has to read as a numeric literal there.
    ''' </summary>
    Public Function DJIY07025F11(ByVal g開始年度 As String,
                           ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                           ) As Boolean
        ' The result stays False until the last statement. An exception leaves through the Catch
        ' before True is ever assigned, so a caller never sees True for a run that stopped
        ' partway.
        DJIY07025F11 = False
        ' One buffer is shared by every UPDATE and INSERT built below. It is cleared before each
        ' statement is assembled, so text from one record or division cannot carry into the next.
        Dim SQLSTRING As String

        ' Any failure lands in the single Catch at the end: an index missing from ARR1, ARR2 or
        ' ARR3, a year that cannot be parsed, or a database error. One bad record stops the whole
        ' run, and nothing here undoes statements already executed for earlier records or
        ' divisions.
        Try
            ' JISYFDW2 is read as (column, row) throughout, with GetLength(1) giving the row
            ' count. When it has not been filled there is nothing to read, so the method reports
            ' False instead of throwing.
            If JISYFDW2 Is Nothing Then
                DJIY07025F11 = False
                Exit Function
            End If

            ' Row index into JISYFDW2. The value plus one is also handed to ワーク参照1 as its last
            ' argument when the companion records are fetched.
            Dim IDX As Integer

            SQLSTRING = ""

            ' The division loop is the outer one. The record list is scanned from row 0 again for
            ' each of the 18 divisions, and a record that passes every check yields up to 18 table
            ' rows. Those rows differ in DIV and in the last two digits of CHKKEY.
            Dim tDIV As Integer
            For tDIV = 1 To 18

                'レコードの数だけ読込み
                For IDX = 0 To JISYFDW2.GetLength(1) - 1

                    '次レコードが無ければ、終了
                    If JISYFDW2(IDX * 0, IDX) Is Nothing OrElse JISYFDW2(0, IDX) = "" Then
                        ' The first index, IDX * 0, evaluates to 0 for every row, so both tests
                        ' read column 0, the year column. The first row whose year is Nothing or
                        ' empty ends the scan for this division, so rows after such a gap are not
                        ' read. Exit For leaves only the record loop, and the next division starts
                        ' again at row 0.
                        Exit For
                    End If

                    ''データより、１年齢層を取り出す
                    Dim ARR() As String = {
                        JISYFDW2(8, IDX), JISYFDW2(9, IDX), JISYFDW2(10, IDX), JISYFDW2(11, IDX), JISYFDW2(12, IDX), JISYFDW2(13, IDX), JISYFDW2(14, IDX), JISYFDW2(15, IDX), JISYFDW2(16, IDX), JISYFDW2(17, IDX),
                        JISYFDW2(18, IDX), JISYFDW2(19, IDX), JISYFDW2(20, IDX), JISYFDW2(21, IDX), JISYFDW2(22, IDX), JISYFDW2(23, IDX), JISYFDW2(24, IDX), JISYFDW2(25, IDX), JISYFDW2(26, IDX), JISYFDW2(27, IDX),
                        JISYFDW2(28, IDX), JISYFDW2(29, IDX), JISYFDW2(30, IDX), JISYFDW2(31, IDX), JISYFDW2(32, IDX), JISYFDW2(33, IDX), JISYFDW2(34, IDX), JISYFDW2(35, IDX), JISYFDW2(36, IDX), JISYFDW2(37, IDX),
                        JISYFDW2(38, IDX), JISYFDW2(39, IDX), JISYFDW2(40, IDX), JISYFDW2(41, IDX), JISYFDW2(42, IDX), JISYFDW2(43, IDX), JISYFDW2(44, IDX), JISYFDW2(45, IDX), JISYFDW2(46, IDX), JISYFDW2(47, IDX),
                        JISYFDW2(48, IDX), JISYFDW2(49, IDX), JISYFDW2(50, IDX), JISYFDW2(51, IDX), JISYFDW2(52, IDX), JISYFDW2(53, IDX), JISYFDW2(54, IDX), JISYFDW2(55, IDX), JISYFDW2(56, IDX), JISYFDW2(57, IDX),
                        JISYFDW2(58, IDX), JISYFDW2(59, IDX), JISYFDW2(60, IDX), JISYFDW2(61, IDX), JISYFDW2(62, IDX), JISYFDW2(63, IDX), JISYFDW2(64, IDX), JISYFDW2(65, IDX), JISYFDW2(66, IDX), JISYFDW2(67, IDX),
                        JISYFDW2(68, IDX), JISYFDW2(69, IDX), JISYFDW2(70, IDX), JISYFDW2(71, IDX), JISYFDW2(72, IDX), JISYFDW2(73, IDX), JISYFDW2(74, IDX), JISYFDW2(75, IDX), JISYFDW2(76, IDX), JISYFDW2(77, IDX),
                        JISYFDW2(78, IDX), JISYFDW2(79, IDX), JISYFDW2(80, IDX), JISYFDW2(81, IDX), JISYFDW2(82, IDX), JISYFDW2(83, IDX), JISYFDW2(84, IDX), JISYFDW2(85, IDX), JISYFDW2(86, IDX), JISYFDW2(87, IDX)
                    }

                    '年度算出
                    Dim WW_NENNO As String = (Val(JISYFDW2(0, IDX)) + 2000).ToString("0000") & "0101"
                    ' Column 0 holds a year offset. Val reads its number (0 for non-numeric text),
                    ' 2000 is added and the result is padded to four digits with 0101 appended, so
                    ' 13 becomes 20130101. That text is re-split as 2013/01/01 and parsed. The
                    ' resulting DateTime is stored into a String, which turns it into the current
                    ' culture's date text. That text is what the range test, the NENDO column and
                    ' the 附表事業名 lookup all receive.
                    Dim WS_NENDO As String = System.DateTime.Parse(WW_NENNO.Substring(0, 4) & "/" & WW_NENNO.Substring(4, 2) & "/" & WW_NENNO.Substring(6, 2))

                    ' ''該当データがあった場合
                    If JISYFDW2(7, IDX) = "Y07025F" And
                    JISYFDW2(3, IDX) = "01" And
                    WS_NENDO >= g開始年度 And
                    WS_NENDO <= g終了年度 Then

                        ' The prefecture argument is used unchanged, and it becomes the third part
                        ' of the checklist key built below.
                        Dim WW_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Division as text, for example 3 becomes "3". The tests WW_DIV = 1 and so
                        ' on convert it back to a number for comparison. Integer.Parse later pads
                        ' it to two digits for the key.
                        Dim WW_DIV As String = tDIV

                        ''個票
                        Dim W0001F As String

                        ' ARR, built above, holds columns 8 to 87 of the current record, so ARR(k)
                        ' is column 8 + k. It splits into seven ten-value blocks, one for each of
                        ' divisions 1 to 7. ARR1, ARR2 and ARR3 come from ワーク参照1 with filters
                        ' naming REC=02, 03 and 04. They supply divisions 8 to 9, 10 to 16 and 17
                        ' to 18 in the same ten-wide layout.
                        Dim ARR1() As String
                        Dim ARR2() As String
                        ' In every block, offset 0 is the code written to J0001 and split into
                        ' J0002 to J0004. Offsets 1 to 6 go to J0011 to J0016, offset 7 to J0017
                        ' after division by 100000, and offsets 8 and 9 to J0018 and J0019.
                        ' Division d starts at offset (d-1)*10 of ARR for d 1 to 7, at 0 or 10 of
                        ' ARR1 for 8 and 9, at (d-10)*10 of ARR2 for 10 to 16, and at 0 or 10 of
                        ' ARR3 for 17 and 18. Division 12, for instance, starts at ARR2(20).
                        Dim ARR3() As String

                        'チェックリストキー項目
                        Dim WW_KEY As String = System.DateTime.Parse(WS_NENDO).ToString("yyyy") &
                        "000000" &
                        WW_TCD &
                        Val(JISYFDW2(2, IDX)).ToString("000") &
                        Integer.Parse(WW_DIV).ToString("00")

                        '保険者マスタを読み、該当データがあった場合のみ処理をする
                        If ワーク有(JISYFDW2(2, IDX), "保険者マスタ", "HCD", "SEL=1") = True Then

                            '第６版　コード対応改修　2013/07/05 ===============================
                            ARR1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=02 AND NENDO=" & JISYFDW2(0, IDX) & " AND TCD=" & JISYFDW2(1, IDX) & " AND HCD=" & JISYFDW2(2, IDX), IDX + 1)
                            ' The three filters repeat the current record's year, prefecture and
                            ' insurer columns 0 to 2 and differ only in REC. All three arrays are
                            ' fetched for each division once the insurer check has passed.
                            ARR2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=03 AND NENDO=" & JISYFDW2(0, IDX) & " AND TCD=" & JISYFDW2(1, IDX) & " AND HCD=" & JISYFDW2(2, IDX), IDX + 1)
                            ' VB's If operator evaluates only the branch it selects. A division
                            ' from 1 to 7 therefore never indexes these arrays, and they can be
                            ' short or Nothing without harm there. For division 8 and above, an
                            ' array lacking the needed index makes the statement throw into the
                            ' Catch.
                            ARR3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=04 AND NENDO=" & JISYFDW2(0, IDX) & " AND TCD=" & JISYFDW2(1, IDX) & " AND HCD=" & JISYFDW2(2, IDX), IDX + 1)
                            '=======================================================================================

                            '個票キー項目
                            W0001F = If(WW_DIV = 1, ARR(0), _
                                If(WW_DIV = 2, ARR(10), _
                                    If(WW_DIV = 3, ARR(20), _
                                        If(WW_DIV = 4, ARR(30), _
                                            If(WW_DIV = 5, ARR(40), _
                                                If(WW_DIV = 6, ARR(50), _
                                                    If(WW_DIV = 7, ARR(60), _
                                                        If(WW_DIV = 8, ARR1(0), _
                                                            If(WW_DIV = 9, ARR1(10), _
                                                                If(WW_DIV = 10, ARR2(0), _
                                                                    If(WW_DIV = 11, ARR2(10), _
                                                                        If(WW_DIV = 12, ARR2(20), _
                                                                            If(WW_DIV = 13, ARR2(30), _
                                                                                If(WW_DIV = 14, ARR2(40), _
                                                                                    If(WW_DIV = 15, ARR2(50), _
                                                                                        If(WW_DIV = 16, ARR2(60), _
                                                                                            If(WW_DIV = 17, ARR3(0), _
                                                                                                If(WW_DIV = 18, ARR3(10), " "))))))))))))))))))
                            '個票キー項目取り終了

                            'SQLＳＴＲＩＮＧにより取得する項目を格納
                            SQLSTRING = ""
                            ' The UPDATE is tried first, and an INSERT follows only when its
                            ' result is zero or less. A rerun over the same years therefore
                            ' rewrites rows already matched by CHKKEY instead of adding them
                            ' again.
                            SQLSTRING += "UPDATE JISY08F21A"
                            SQLSTRING += "   SET "
                            ' NENDO receives the quoted culture date text from WS_NENDO and TUKI
                            ' is cleared. TCD, HCD and DIV are written as bare numbers. HCD is
                            ' column 2 passed through Val and padded to three digits, so a cell
                            ' holding 5 is written as 005.
                            SQLSTRING += "NENDO = '" & WS_NENDO & "'"
                            SQLSTRING += ",TUKI = null"
                            SQLSTRING += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQLSTRING += ",HCD = " & Val(JISYFDW2(2, IDX)).ToString("000")
                            SQLSTRING += ",DIV = " & tDIV
                            ' CHKKEY is set to the same value the WHERE clause matches, so an
                            ' update never moves a row to a different key.
                            SQLSTRING += ",CHKKEY = '" & SqlLiteralText(WW_KEY) & "'"

                            ' J0001 takes the block's offset-0 code, trimmed. The " " fallback
                            ' applies only to a division outside 1 to 18, which the loop does not
                            ' produce, and it would trim to an empty string.
                            SQLSTRING += ",J0001 = '" & SqlLiteralText(If(WW_DIV = 1, ARR(0), _
                                If(WW_DIV = 2, ARR(10), _
                                    If(WW_DIV = 3, ARR(20), _
                                        If(WW_DIV = 4, ARR(30), _
                                            If(WW_DIV = 5, ARR(40), _
                                                If(WW_DIV = 6, ARR(50), _
                                                    If(WW_DIV = 7, ARR(60), _
                                                        If(WW_DIV = 8, ARR1(0), _
                                                            If(WW_DIV = 9, ARR1(10), _
                                                                If(WW_DIV = 10, ARR2(0), _
                                                                    If(WW_DIV = 11, ARR2(10), _
                                                                        If(WW_DIV = 12, ARR2(20), _
                                                                            If(WW_DIV = 13, ARR2(30), _
                                                                                If(WW_DIV = 14, ARR2(40), _
                                                                                    If(WW_DIV = 15, ARR2(50), _
                                                                                        If(WW_DIV = 16, ARR2(60), _
                                                                                            If(WW_DIV = 17, ARR3(0), _
                                                                                                If(WW_DIV = 18, ARR3(10), " ")))))))))))))))))).Trim) & "'"

                            ' J0002 to J0004 cut the untrimmed code into three two-character
                            ' pieces with the 1-based Mid. For example, 010203 gives 01, 02 and
                            ' 03. A four-character code such as 0102 gives 01, 02 and an empty
                            ' third piece, because Mid starting past the end returns an empty
                            ' string. A blank code writes three empty strings.
                            SQLSTRING += ",J0002 = '" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 1, 2).Trim, "")) & "'"
                            SQLSTRING += ",J0003 = '" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 3, 2).Trim, "")) & "'"
                            SQLSTRING += ",J0004 = '" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 5, 2).Trim, "")) & "'"

                            ' WW_NENNO is always eight digits at this point, so the branch turns
                            ' on W0001F. A non-blank code is looked up through Refer in 附表事業名 by
                            ' this NENDO text, 区分=2 and the trimmed code, and the 中名称 value is
                            ' written. SqlLiteralText turns a Nothing result into an empty string.
                            If WW_NENNO.Trim <> "" And W0001F.Trim <> "" Then
                                SQLSTRING += ",J0010 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & WS_NENDO & "' AND 区分=2 AND CD='" & SqlLiteralText(W0001F.Trim) & "'")) & "'"
                            Else
                                ' A blank code skips the lookup entirely and stores an empty name.
                                SQLSTRING += ",J0010 = ''"
                            End If

                            ' J0011 takes offset 1 of the chosen block through Val. Val reads
                            ' leading digits and gives 0 for blank or non-numeric text, so 12a
                            ' becomes 12 and an empty cell becomes 0. The number is pasted without
                            ' quotes.
                            SQLSTRING += ",J0011 = " & If(WW_DIV = 1, Val(ARR(1)), _
                                If(WW_DIV = 2, Val(ARR(11)), _
                                    If(WW_DIV = 3, Val(ARR(21)), _
                                        If(WW_DIV = 4, Val(ARR(31)), _
                                            If(WW_DIV = 5, Val(ARR(41)), _
                                                If(WW_DIV = 6, Val(ARR(51)), _
                                                    If(WW_DIV = 7, Val(ARR(61)), _
                                                        If(WW_DIV = 8, Val(ARR1(1)), _
                                                            If(WW_DIV = 9, Val(ARR1(11)), _
                                                                If(WW_DIV = 10, Val(ARR2(1)), _
                                                                    If(WW_DIV = 11, Val(ARR2(11)), _
                                                                        If(WW_DIV = 12, Val(ARR2(21)), _
                                                                            If(WW_DIV = 13, Val(ARR2(31)), _
                                                                                If(WW_DIV = 14, Val(ARR2(41)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(51)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(61)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(1)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(11)), 0))))))))))))))))))
                            ' J0012 reads offset 2 of the same block. For division 9 that is
                            ' ARR1(12), and for division 15 it is ARR2(52).
                            SQLSTRING += ",J0012 = " & If(WW_DIV = 1, Val(ARR(2)), _
                                If(WW_DIV = 2, Val(ARR(12)), _
                                    If(WW_DIV = 3, Val(ARR(22)), _
                                        If(WW_DIV = 4, Val(ARR(32)), _
                                            If(WW_DIV = 5, Val(ARR(42)), _
                                                If(WW_DIV = 6, Val(ARR(52)), _
                                                    If(WW_DIV = 7, Val(ARR(62)), _
                                                        If(WW_DIV = 8, Val(ARR1(2)), _
                                                            If(WW_DIV = 9, Val(ARR1(12)), _
                                                                If(WW_DIV = 10, Val(ARR2(2)), _
                                                                    If(WW_DIV = 11, Val(ARR2(12)), _
                                                                        If(WW_DIV = 12, Val(ARR2(22)), _
                                                                            If(WW_DIV = 13, Val(ARR2(32)), _
                                                                                If(WW_DIV = 14, Val(ARR2(42)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(52)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(62)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(2)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(12)), 0))))))))))))))))))
                            ' J0013 reads offset 3. For division 4 that is ARR(33), which is
                            ' column 41 of the record.
                            SQLSTRING += ",J0013 = " & If(WW_DIV = 1, Val(ARR(3)), _
                                If(WW_DIV = 2, Val(ARR(13)), _
                                    If(WW_DIV = 3, Val(ARR(23)), _
                                        If(WW_DIV = 4, Val(ARR(33)), _
                                            If(WW_DIV = 5, Val(ARR(43)), _
                                                If(WW_DIV = 6, Val(ARR(53)), _
                                                    If(WW_DIV = 7, Val(ARR(63)), _
                                                        If(WW_DIV = 8, Val(ARR1(3)), _
                                                            If(WW_DIV = 9, Val(ARR1(13)), _
                                                                If(WW_DIV = 10, Val(ARR2(3)), _
                                                                    If(WW_DIV = 11, Val(ARR2(13)), _
                                                                        If(WW_DIV = 12, Val(ARR2(23)), _
                                                                            If(WW_DIV = 13, Val(ARR2(33)), _
                                                                                If(WW_DIV = 14, Val(ARR2(43)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(53)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(63)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(3)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(13)), 0))))))))))))))))))
                            ' J0014 reads offset 4. Division 17 takes ARR3(4), from the REC=04
                            ' companion.
                            SQLSTRING += ",J0014 = " & If(WW_DIV = 1, Val(ARR(4)), _
                                If(WW_DIV = 2, Val(ARR(14)), _
                                    If(WW_DIV = 3, Val(ARR(24)), _
                                        If(WW_DIV = 4, Val(ARR(34)), _
                                            If(WW_DIV = 5, Val(ARR(44)), _
                                                If(WW_DIV = 6, Val(ARR(54)), _
                                                    If(WW_DIV = 7, Val(ARR(64)), _
                                                        If(WW_DIV = 8, Val(ARR1(4)), _
                                                            If(WW_DIV = 9, Val(ARR1(14)), _
                                                                If(WW_DIV = 10, Val(ARR2(4)), _
                                                                    If(WW_DIV = 11, Val(ARR2(14)), _
                                                                        If(WW_DIV = 12, Val(ARR2(24)), _
                                                                            If(WW_DIV = 13, Val(ARR2(34)), _
                                                                                If(WW_DIV = 14, Val(ARR2(44)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(54)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(64)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(4)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(14)), 0))))))))))))))))))
                            ' J0015 reads offset 5. Division 7 takes ARR(65), which is column 73,
                            ' the sixth value of the last block held in the record itself.
                            SQLSTRING += ",J0015 = " & If(WW_DIV = 1, Val(ARR(5)), _
                                If(WW_DIV = 2, Val(ARR(15)), _
                                    If(WW_DIV = 3, Val(ARR(25)), _
                                        If(WW_DIV = 4, Val(ARR(35)), _
                                            If(WW_DIV = 5, Val(ARR(45)), _
                                                If(WW_DIV = 6, Val(ARR(55)), _
                                                    If(WW_DIV = 7, Val(ARR(65)), _
                                                        If(WW_DIV = 8, Val(ARR1(5)), _
                                                            If(WW_DIV = 9, Val(ARR1(15)), _
                                                                If(WW_DIV = 10, Val(ARR2(5)), _
                                                                    If(WW_DIV = 11, Val(ARR2(15)), _
                                                                        If(WW_DIV = 12, Val(ARR2(25)), _
                                                                            If(WW_DIV = 13, Val(ARR2(35)), _
                                                                                If(WW_DIV = 14, Val(ARR2(45)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(55)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(65)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(5)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(15)), 0))))))))))))))))))
                            ' J0016 reads offset 6. Division 11 takes ARR2(16), from the second
                            ' block of the REC=03 companion.
                            SQLSTRING += ",J0016 = " & If(WW_DIV = 1, Val(ARR(6)), _
                                If(WW_DIV = 2, Val(ARR(16)), _
                                    If(WW_DIV = 3, Val(ARR(26)), _
                                        If(WW_DIV = 4, Val(ARR(36)), _
                                            If(WW_DIV = 5, Val(ARR(46)), _
                                                If(WW_DIV = 6, Val(ARR(56)), _
                                                    If(WW_DIV = 7, Val(ARR(66)), _
                                                        If(WW_DIV = 8, Val(ARR1(6)), _
                                                            If(WW_DIV = 9, Val(ARR1(16)), _
                                                                If(WW_DIV = 10, Val(ARR2(6)), _
                                                                    If(WW_DIV = 11, Val(ARR2(16)), _
                                                                        If(WW_DIV = 12, Val(ARR2(26)), _
                                                                            If(WW_DIV = 13, Val(ARR2(36)), _
                                                                                If(WW_DIV = 14, Val(ARR2(46)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(56)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(66)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(6)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(16)), 0))))))))))))))))))
                            ' J0017 scales offset 7 down by 100000 as a Double, so 1234567 is
                            ' written as 12.34567 and 50000 as 0.5. The number is turned into text
                            ' with the current culture's formatting, so the decimal mark follows
                            ' the machine settings.
                            SQLSTRING += ",J0017 = " & If(WW_DIV = 1, Val(ARR(7)) / 100000, _
                                If(WW_DIV = 2, Val(ARR(17)) / 100000, _
                                    If(WW_DIV = 3, Val(ARR(27)) / 100000, _
                                        If(WW_DIV = 4, Val(ARR(37)) / 100000, _
                                            If(WW_DIV = 5, Val(ARR(47)) / 100000, _
                                                If(WW_DIV = 6, Val(ARR(57)) / 100000, _
                                                    If(WW_DIV = 7, Val(ARR(67)) / 100000, _
                                                        If(WW_DIV = 8, Val(ARR1(7)) / 100000, _
                                                            If(WW_DIV = 9, Val(ARR1(17)) / 100000, _
                                                                If(WW_DIV = 10, Val(ARR2(7)) / 100000, _
                                                                    If(WW_DIV = 11, Val(ARR2(17)) / 100000, _
                                                                        If(WW_DIV = 12, Val(ARR2(27)) / 100000, _
                                                                            If(WW_DIV = 13, Val(ARR2(37)) / 100000, _
                                                                                If(WW_DIV = 14, Val(ARR2(47)) / 100000, _
                                                                                    If(WW_DIV = 15, Val(ARR2(57)) / 100000, _
                                                                                        If(WW_DIV = 16, Val(ARR2(67)) / 100000, _
                                                                                            If(WW_DIV = 17, Val(ARR3(7)) / 100000, _
                                                                                                If(WW_DIV = 18, Val(ARR3(17)) / 100000, 0))))))))))))))))))
                            ' J0018 reads offset 8. Division 1 takes ARR(8), which is column 16.
                            SQLSTRING += ",J0018 = " & If(WW_DIV = 1, Val(ARR(8)), _
                                If(WW_DIV = 2, Val(ARR(18)), _
                                    If(WW_DIV = 3, Val(ARR(28)), _
                                        If(WW_DIV = 4, Val(ARR(38)), _
                                            If(WW_DIV = 5, Val(ARR(48)), _
                                                If(WW_DIV = 6, Val(ARR(58)), _
                                                    If(WW_DIV = 7, Val(ARR(68)), _
                                                        If(WW_DIV = 8, Val(ARR1(8)), _
                                                            If(WW_DIV = 9, Val(ARR1(18)), _
                                                                If(WW_DIV = 10, Val(ARR2(8)), _
                                                                    If(WW_DIV = 11, Val(ARR2(18)), _
                                                                        If(WW_DIV = 12, Val(ARR2(28)), _
                                                                            If(WW_DIV = 13, Val(ARR2(38)), _
                                                                                If(WW_DIV = 14, Val(ARR2(48)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(58)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(68)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(8)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(18)), 0))))))))))))))))))
                            ' J0019 reads offset 9, the last value of each block. Division 18
                            ' reads ARR3(19), the highest index used, so the REC=04 array needs at
                            ' least 20 elements for that division.
                            SQLSTRING += ",J0019 = " & If(WW_DIV = 1, Val(ARR(9)), _
                                If(WW_DIV = 2, Val(ARR(19)), _
                                    If(WW_DIV = 3, Val(ARR(29)), _
                                        If(WW_DIV = 4, Val(ARR(39)), _
                                            If(WW_DIV = 5, Val(ARR(49)), _
                                                If(WW_DIV = 6, Val(ARR(59)), _
                                                    If(WW_DIV = 7, Val(ARR(69)), _
                                                        If(WW_DIV = 8, Val(ARR1(9)), _
                                                            If(WW_DIV = 9, Val(ARR1(19)), _
                                                                If(WW_DIV = 10, Val(ARR2(9)), _
                                                                    If(WW_DIV = 11, Val(ARR2(19)), _
                                                                        If(WW_DIV = 12, Val(ARR2(29)), _
                                                                            If(WW_DIV = 13, Val(ARR2(39)), _
                                                                                If(WW_DIV = 14, Val(ARR2(49)), _
                                                                                    If(WW_DIV = 15, Val(ARR2(59)), _
                                                                                        If(WW_DIV = 16, Val(ARR2(69)), _
                                                                                            If(WW_DIV = 17, Val(ARR3(9)), _
                                                                                                If(WW_DIV = 18, Val(ARR3(19)), 0))))))))))))))))))
                            '第６版　コード対応改修　2013/07/05 ===============================

                            SQLSTRING += ",SEL = 0"
                            ' SEL is reset to 0. CDATE gets today's date converted to text by the
                            ' default conversion and quoted, so its format also depends on the
                            ' current culture.
                            SQLSTRING += ",CDATE = '" & System.DateTime.Today & "'"
                            SQLSTRING += " WHERE "
                            ' The key is built from the NENDO year, six zeros, the prefecture
                            ' argument, the three-digit insurer code and the two-digit division.
                            ' Year 2013, prefecture 13, a column-2 value of 5 and division 3 give
                            ' 20130000001300503. Its width grows with the prefecture argument's
                            ' length, and it is the only column the UPDATE matches on.
                            SQLSTRING += "CHKKEY = '" & SqlLiteralText(WW_KEY) & "'"

                            ' ExecuteSql5's result is converted with CInt. Zero or less sends the
                            ' same values through an INSERT, and a positive result skips the
                            ' insert and moves to the next record.
                            If CInt(dbj.ExecuteSql5(SQLSTRING)) <= 0 Then

                                '追加
                                SQLSTRING = ""
                                ' The INSERT names its columns in a fixed order and the values
                                ' follow in that same order. A column added here has to go at the
                                ' same position in the value list, and into the UPDATE above, so
                                ' both paths write the same row.
                                SQLSTRING += "Insert Into JISY08F21A"
                                SQLSTRING += "  ("
                                SQLSTRING += "NENDO"
                                SQLSTRING += ",TUKI"
                                SQLSTRING += ",TCD"
                                SQLSTRING += ",HCD"
                                SQLSTRING += ",DIV"
                                SQLSTRING += ",CHKKEY"
                                SQLSTRING += ",J0001"
                                SQLSTRING += ",J0002"
                                SQLSTRING += ",J0003"
                                SQLSTRING += ",J0004"
                                SQLSTRING += ",J0010"
                                SQLSTRING += ",J0011"
                                SQLSTRING += ",J0012"
                                SQLSTRING += ",J0013"
                                SQLSTRING += ",J0014"
                                SQLSTRING += ",J0015"
                                SQLSTRING += ",J0016"
                                SQLSTRING += ",J0017"
                                SQLSTRING += ",J0018"
                                SQLSTRING += ",J0019"
                                SQLSTRING += ",SEL"
                                SQLSTRING += ",CDATE"
                                SQLSTRING += ") Values  ("
                                ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY come first, with the same
                                ' expressions as the SET clauses above. The inserted row therefore
                                ' matches what the UPDATE would have written.
                                SQLSTRING += " '" & WS_NENDO & "'"
                                SQLSTRING += ", null"
                                SQLSTRING += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLSTRING += "," & Val(JISYFDW2(2, IDX)).ToString("000")
                                SQLSTRING += "," & tDIV
                                SQLSTRING += ",'" & SqlLiteralText(WW_KEY) & "'"
                                ' J0001 repeats the selection of the block's offset-0 code and
                                ' trims it before quoting.
                                SQLSTRING += ", '" & SqlLiteralText(If(WW_DIV = 1, ARR(0), _
                                    If(WW_DIV = 2, ARR(10), _
                                        If(WW_DIV = 3, ARR(20), _
                                            If(WW_DIV = 4, ARR(30), _
                                                If(WW_DIV = 5, ARR(40), _
                                                    If(WW_DIV = 6, ARR(50), _
                                                        If(WW_DIV = 7, ARR(60), _
                                                            If(WW_DIV = 8, ARR1(0), _
                                                                If(WW_DIV = 9, ARR1(10), _
                                                                    If(WW_DIV = 10, ARR2(0), _
                                                                        If(WW_DIV = 11, ARR2(10), _
                                                                            If(WW_DIV = 12, ARR2(20), _
                                                                                If(WW_DIV = 13, ARR2(30), _
                                                                                    If(WW_DIV = 14, ARR2(40), _
                                                                                        If(WW_DIV = 15, ARR2(50), _
                                                                                            If(WW_DIV = 16, ARR2(60), _
                                                                                                If(WW_DIV = 17, ARR3(0), _
                                                                                                    If(WW_DIV = 18, ARR3(10), " ")))))))))))))))))).Trim) & "'"
                                ' J0002 to J0004 are the same Mid pieces of the untrimmed code
                                ' used in the UPDATE, with empty strings for a blank code.
                                SQLSTRING += ",'" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 1, 2).Trim, "")) & "'"
                                SQLSTRING += ",'" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 3, 2).Trim, "")) & "'"
                                SQLSTRING += ",'" & SqlLiteralText(If(W0001F.Trim <> "", Mid(W0001F, 5, 2).Trim, "")) & "'"
                                ' Same 中名称 lookup as the UPDATE path. A blank code stores an empty
                                ' name without calling Refer.
                                If WW_NENNO.Trim <> "" And W0001F.Trim <> "" Then
                                    SQLSTRING += ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & WS_NENDO & "' AND 区分=2 AND CD='" & SqlLiteralText(W0001F.Trim) & "'")) & "'"
                                Else
                                    SQLSTRING += ",''"
                                End If
                                ' The J0011 value is offset 1 of the block through Val, unquoted.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(1)), _
                                    If(WW_DIV = 2, Val(ARR(11)), _
                                        If(WW_DIV = 3, Val(ARR(21)), _
                                            If(WW_DIV = 4, Val(ARR(31)), _
                                                If(WW_DIV = 5, Val(ARR(41)), _
                                                    If(WW_DIV = 6, Val(ARR(51)), _
                                                        If(WW_DIV = 7, Val(ARR(61)), _
                                                            If(WW_DIV = 8, Val(ARR1(1)), _
                                                                If(WW_DIV = 9, Val(ARR1(11)), _
                                                                    If(WW_DIV = 10, Val(ARR2(1)), _
                                                                        If(WW_DIV = 11, Val(ARR2(11)), _
                                                                            If(WW_DIV = 12, Val(ARR2(21)), _
                                                                                If(WW_DIV = 13, Val(ARR2(31)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(41)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(51)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(61)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(1)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(11)), 0))))))))))))))))))
                                ' The J0012 value is offset 2 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(2)), _
                                    If(WW_DIV = 2, Val(ARR(12)), _
                                        If(WW_DIV = 3, Val(ARR(22)), _
                                            If(WW_DIV = 4, Val(ARR(32)), _
                                                If(WW_DIV = 5, Val(ARR(42)), _
                                                    If(WW_DIV = 6, Val(ARR(52)), _
                                                        If(WW_DIV = 7, Val(ARR(62)), _
                                                            If(WW_DIV = 8, Val(ARR1(2)), _
                                                                If(WW_DIV = 9, Val(ARR1(12)), _
                                                                    If(WW_DIV = 10, Val(ARR2(2)), _
                                                                        If(WW_DIV = 11, Val(ARR2(12)), _
                                                                            If(WW_DIV = 12, Val(ARR2(22)), _
                                                                                If(WW_DIV = 13, Val(ARR2(32)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(42)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(52)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(62)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(2)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(12)), 0))))))))))))))))))
                                ' The J0013 value is offset 3 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(3)), _
                                    If(WW_DIV = 2, Val(ARR(13)), _
                                        If(WW_DIV = 3, Val(ARR(23)), _
                                            If(WW_DIV = 4, Val(ARR(33)), _
                                                If(WW_DIV = 5, Val(ARR(43)), _
                                                    If(WW_DIV = 6, Val(ARR(53)), _
                                                        If(WW_DIV = 7, Val(ARR(63)), _
                                                            If(WW_DIV = 8, Val(ARR1(3)), _
                                                                If(WW_DIV = 9, Val(ARR1(13)), _
                                                                    If(WW_DIV = 10, Val(ARR2(3)), _
                                                                        If(WW_DIV = 11, Val(ARR2(13)), _
                                                                            If(WW_DIV = 12, Val(ARR2(23)), _
                                                                                If(WW_DIV = 13, Val(ARR2(33)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(43)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(53)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(63)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(3)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(13)), 0))))))))))))))))))
                                ' The J0014 value is offset 4 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(4)), _
                                    If(WW_DIV = 2, Val(ARR(14)), _
                                        If(WW_DIV = 3, Val(ARR(24)), _
                                            If(WW_DIV = 4, Val(ARR(34)), _
                                                If(WW_DIV = 5, Val(ARR(44)), _
                                                    If(WW_DIV = 6, Val(ARR(54)), _
                                                        If(WW_DIV = 7, Val(ARR(64)), _
                                                            If(WW_DIV = 8, Val(ARR1(4)), _
                                                                If(WW_DIV = 9, Val(ARR1(14)), _
                                                                    If(WW_DIV = 10, Val(ARR2(4)), _
                                                                        If(WW_DIV = 11, Val(ARR2(14)), _
                                                                            If(WW_DIV = 12, Val(ARR2(24)), _
                                                                                If(WW_DIV = 13, Val(ARR2(34)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(44)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(54)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(64)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(4)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(14)), 0))))))))))))))))))
                                ' The J0015 value is offset 5 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(5)), _
                                    If(WW_DIV = 2, Val(ARR(15)), _
                                        If(WW_DIV = 3, Val(ARR(25)), _
                                            If(WW_DIV = 4, Val(ARR(35)), _
                                                If(WW_DIV = 5, Val(ARR(45)), _
                                                    If(WW_DIV = 6, Val(ARR(55)), _
                                                        If(WW_DIV = 7, Val(ARR(65)), _
                                                            If(WW_DIV = 8, Val(ARR1(5)), _
                                                                If(WW_DIV = 9, Val(ARR1(15)), _
                                                                    If(WW_DIV = 10, Val(ARR2(5)), _
                                                                        If(WW_DIV = 11, Val(ARR2(15)), _
                                                                            If(WW_DIV = 12, Val(ARR2(25)), _
                                                                                If(WW_DIV = 13, Val(ARR2(35)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(45)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(55)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(65)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(5)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(15)), 0))))))))))))))))))
                                ' The J0016 value is offset 6 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(6)), _
                                    If(WW_DIV = 2, Val(ARR(16)), _
                                        If(WW_DIV = 3, Val(ARR(26)), _
                                            If(WW_DIV = 4, Val(ARR(36)), _
                                                If(WW_DIV = 5, Val(ARR(46)), _
                                                    If(WW_DIV = 6, Val(ARR(56)), _
                                                        If(WW_DIV = 7, Val(ARR(66)), _
                                                            If(WW_DIV = 8, Val(ARR1(6)), _
                                                                If(WW_DIV = 9, Val(ARR1(16)), _
                                                                    If(WW_DIV = 10, Val(ARR2(6)), _
                                                                        If(WW_DIV = 11, Val(ARR2(16)), _
                                                                            If(WW_DIV = 12, Val(ARR2(26)), _
                                                                                If(WW_DIV = 13, Val(ARR2(36)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(46)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(56)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(66)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(6)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(16)), 0))))))))))))))))))
                                ' The J0017 value is offset 7 divided by 100000, with the same
                                ' culture-dependent decimal text as in the UPDATE.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(7)) / 100000, _
                                    If(WW_DIV = 2, Val(ARR(17)) / 100000, _
                                        If(WW_DIV = 3, Val(ARR(27)) / 100000, _
                                            If(WW_DIV = 4, Val(ARR(37)) / 100000, _
                                                If(WW_DIV = 5, Val(ARR(47)) / 100000, _
                                                    If(WW_DIV = 6, Val(ARR(57)) / 100000, _
                                                        If(WW_DIV = 7, Val(ARR(67)) / 100000, _
                                                            If(WW_DIV = 8, Val(ARR1(7)) / 100000, _
                                                                If(WW_DIV = 9, Val(ARR1(17)) / 100000, _
                                                                    If(WW_DIV = 10, Val(ARR2(7)) / 100000, _
                                                                        If(WW_DIV = 11, Val(ARR2(17)) / 100000, _
                                                                            If(WW_DIV = 12, Val(ARR2(27)) / 100000, _
                                                                                If(WW_DIV = 13, Val(ARR2(37)) / 100000, _
                                                                                    If(WW_DIV = 14, Val(ARR2(47)) / 100000, _
                                                                                        If(WW_DIV = 15, Val(ARR2(57)) / 100000, _
                                                                                            If(WW_DIV = 16, Val(ARR2(67)) / 100000, _
                                                                                                If(WW_DIV = 17, Val(ARR3(7)) / 100000, _
                                                                                                    If(WW_DIV = 18, Val(ARR3(17)) / 100000, 0))))))))))))))))))
                                ' The J0018 value is offset 8 of the block.
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(8)), _
                                    If(WW_DIV = 2, Val(ARR(18)), _
                                        If(WW_DIV = 3, Val(ARR(28)), _
                                            If(WW_DIV = 4, Val(ARR(38)), _
                                                If(WW_DIV = 5, Val(ARR(48)), _
                                                    If(WW_DIV = 6, Val(ARR(58)), _
                                                        If(WW_DIV = 7, Val(ARR(68)), _
                                                            If(WW_DIV = 8, Val(ARR1(8)), _
                                                                If(WW_DIV = 9, Val(ARR1(18)), _
                                                                    If(WW_DIV = 10, Val(ARR2(8)), _
                                                                        If(WW_DIV = 11, Val(ARR2(18)), _
                                                                            If(WW_DIV = 12, Val(ARR2(28)), _
                                                                                If(WW_DIV = 13, Val(ARR2(38)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(48)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(58)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(68)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(8)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(18)), 0))))))))))))))))))
                                ' The J0019 value is offset 9 of the block. For division 18 this
                                ' needs ARR3(19).
                                SQLSTRING += "," & If(WW_DIV = 1, Val(ARR(9)), _
                                    If(WW_DIV = 2, Val(ARR(19)), _
                                        If(WW_DIV = 3, Val(ARR(29)), _
                                            If(WW_DIV = 4, Val(ARR(39)), _
                                                If(WW_DIV = 5, Val(ARR(49)), _
                                                    If(WW_DIV = 6, Val(ARR(59)), _
                                                        If(WW_DIV = 7, Val(ARR(69)), _
                                                            If(WW_DIV = 8, Val(ARR1(9)), _
                                                                If(WW_DIV = 9, Val(ARR1(19)), _
                                                                    If(WW_DIV = 10, Val(ARR2(9)), _
                                                                        If(WW_DIV = 11, Val(ARR2(19)), _
                                                                            If(WW_DIV = 12, Val(ARR2(29)), _
                                                                                If(WW_DIV = 13, Val(ARR2(39)), _
                                                                                    If(WW_DIV = 14, Val(ARR2(49)), _
                                                                                        If(WW_DIV = 15, Val(ARR2(59)), _
                                                                                            If(WW_DIV = 16, Val(ARR2(69)), _
                                                                                                If(WW_DIV = 17, Val(ARR3(9)), _
                                                                                                    If(WW_DIV = 18, Val(ARR3(19)), 0))))))))))))))))))
                                '第６版　コード対応業修　2013/07/05 =======================
                                SQLSTRING += "," & 0
                                ' CDATE is today's date as default-converted text, quoted like
                                ' NENDO.
                                SQLSTRING += ", '" & System.DateTime.Today & "'"
                                SQLSTRING += ")"

                                If CInt(dbj.ExecuteSql5(SQLSTRING)) <= 0 Then
                                End If


                            End If
                        End If
                    End If
                    '次データ
                Next

            Next
        Catch ex As Exception
            ' The failure is wrapped with the method name in front of the message, and the
            ' original exception is kept as InnerException so its stack trace survives. The return
            ' value is never set to True on this path.
            Throw New Exception("DJIY07025F11 " & ex.Message, ex)
        End Try

        ' This line is reached only after every division's scan ends. True means the scan
        ' completed, not that any row was written: records failing the type, record number, year
        ' or insurer checks are skipped without notice.
        DJIY07025F11 = True

    End Function

    ''' <summary>
    ''' Prepares a value for placement between single quotes in the SQL text. Convert.ToString turns
    ''' Nothing into an empty string and any other object into its text. Each single quote is then
    ''' doubled, so it's becomes it''s and cannot end the literal early.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region

End Class
