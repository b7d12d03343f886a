' Copies the prefecture-level Y07023F records held in the two-dimensional work array JISYFDW2 into
' table JISY08F21D, one row per year, insurer code and category from 1 to 18. DJIY07023F11 scans
' the columns of the array once for each category. It keeps columns whose form code, record type
' and year fit the given range and whose insurer code passes ワーク有, and it takes a block of ten
' cells either from that column or from the REC 02, 03 or 04 columns found through ワーク参照1. It
' first tries an UPDATE matched on CHKKEY and inserts only when ExecuteSql5 reports no updated
' row, so a rerun rewrites rows instead of adding them, and SqlLiteral doubles the single quotes
' in the text values placed in both statements.
Option Explicit On
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    '修正02055【IE11】_ICA-1510における実績連携_老健事業【費目編】のシステム改修(2/18)（独自）

#Region "実績データを集計実績に追加処理"

    ''' <summary>老健事業実績データを集計実績に追加処理(Y07023F)県分</summary>
    Public Function DJIY07023F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when JISYFDW2 is Nothing and the function leaves at once.
        ' Every other path either reaches the True at the end or throws from the Catch, so a
        ' caller that gets False knows that no statement was run.
        DJIY07023F11 = False

        ' The Select Case sets this for each matching column and category before it is used. It
        ' feeds J0002 to J0004 and the 附表事業名 name lookup in both the UPDATE and the INSERT.
        Dim s事業所番号 As String
        ' Holds the text of the UPDATE or INSERT being built. It is cleared before each statement,
        ' so nothing carries over from one column or category to the next.
        Dim s値 As String

        ' Any exception raised in the loops, for example an index past the end of one of the
        ' arrays or a failure inside ExecuteSql5, ends both loops at once. This method does not
        ' undo the rows that earlier statements already wrote.
        Try

            '***** ワークデータを処理(レコード分ループ) *****
            If JISYFDW2 Is Nothing Then
                ' Leaving here returns the False set above, before any SQL is run.
                Exit Function
            End If

            '***** 実績データ登録テーブルに読込データを転記 *****

            ' JIS事業年月
            Dim pJIGYO_DATE As String

            s値 = ""

            '■実績（月報）データ作成 FOR ADD
            For w_sDIV As Integer = 1 To 18

                ' The columns of the second dimension are the records. The whole array is scanned
                ' once per category, so with 18 categories each record is examined 18 times, and a
                ' matching record produces one UPDATE or INSERT in each pass.
                For w1_Cnt = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first column whose year cell is Nothing or empty ends the scan for this
                    ' category, so records placed after a blank column are never read in any pass.
                    If JISYFDW2(0, w1_Cnt) Is Nothing OrElse JISYFDW2(0, w1_Cnt) = "" Then Exit For

                    '// 既存チェック
                    ' 2016/02/25 標準版修正------------------------------------------------------------------------------------------------------
                    Dim wArray As String() = {JISYFDW2(8, w1_Cnt),
                            JISYFDW2(9, w1_Cnt),
                            JISYFDW2(10, w1_Cnt),
                            JISYFDW2(11, w1_Cnt),
                            JISYFDW2(12, w1_Cnt),
                            JISYFDW2(13, w1_Cnt),
                            JISYFDW2(14, w1_Cnt),
                            JISYFDW2(15, w1_Cnt),
                            JISYFDW2(16, w1_Cnt),
                            JISYFDW2(17, w1_Cnt),
                            JISYFDW2(18, w1_Cnt),
                            JISYFDW2(19, w1_Cnt),
                            JISYFDW2(20, w1_Cnt),
                            JISYFDW2(21, w1_Cnt),
                            JISYFDW2(22, w1_Cnt),
                            JISYFDW2(23, w1_Cnt),
                            JISYFDW2(24, w1_Cnt),
                            JISYFDW2(25, w1_Cnt),
                            JISYFDW2(26, w1_Cnt),
                            JISYFDW2(27, w1_Cnt),
                            JISYFDW2(28, w1_Cnt),
                            JISYFDW2(29, w1_Cnt),
                            JISYFDW2(30, w1_Cnt),
                            JISYFDW2(31, w1_Cnt),
                            JISYFDW2(32, w1_Cnt),
                            JISYFDW2(33, w1_Cnt),
                            JISYFDW2(34, w1_Cnt),
                            JISYFDW2(35, w1_Cnt),
                            JISYFDW2(36, w1_Cnt),
                            JISYFDW2(37, w1_Cnt),
                            JISYFDW2(38, w1_Cnt),
                            JISYFDW2(39, w1_Cnt),
                            JISYFDW2(40, w1_Cnt),
                            JISYFDW2(41, w1_Cnt),
                            JISYFDW2(42, w1_Cnt),
                            JISYFDW2(43, w1_Cnt),
                            JISYFDW2(44, w1_Cnt),
                            JISYFDW2(45, w1_Cnt),
                            JISYFDW2(46, w1_Cnt),
                            JISYFDW2(47, w1_Cnt),
                            JISYFDW2(48, w1_Cnt),
                            JISYFDW2(49, w1_Cnt),
                            JISYFDW2(50, w1_Cnt),
                            JISYFDW2(51, w1_Cnt),
                            JISYFDW2(52, w1_Cnt),
                            JISYFDW2(53, w1_Cnt),
                            JISYFDW2(54, w1_Cnt),
                            JISYFDW2(55, w1_Cnt),
                            JISYFDW2(56, w1_Cnt),
                            JISYFDW2(57, w1_Cnt),
                            JISYFDW2(58, w1_Cnt),
                            JISYFDW2(59, w1_Cnt),
                            JISYFDW2(60, w1_Cnt),
                            JISYFDW2(61, w1_Cnt),
                            JISYFDW2(62, w1_Cnt),
                            JISYFDW2(63, w1_Cnt),
                            JISYFDW2(64, w1_Cnt),
                            JISYFDW2(65, w1_Cnt),
                            JISYFDW2(66, w1_Cnt),
                            JISYFDW2(67, w1_Cnt),
                            JISYFDW2(68, w1_Cnt),
                            JISYFDW2(69, w1_Cnt),
                            JISYFDW2(70, w1_Cnt),
                            JISYFDW2(71, w1_Cnt),
                            JISYFDW2(72, w1_Cnt),
                            JISYFDW2(73, w1_Cnt),
                            JISYFDW2(74, w1_Cnt),
                            JISYFDW2(75, w1_Cnt),
                            JISYFDW2(76, w1_Cnt),
                            JISYFDW2(77, w1_Cnt),
                            JISYFDW2(78, w1_Cnt),
                            JISYFDW2(79, w1_Cnt),
                            JISYFDW2(80, w1_Cnt),
                            JISYFDW2(81, w1_Cnt),
                            JISYFDW2(82, w1_Cnt),
                            JISYFDW2(83, w1_Cnt),
                            JISYFDW2(84, w1_Cnt),
                            JISYFDW2(85, w1_Cnt),
                            JISYFDW2(86, w1_Cnt),
                            JISYFDW2(87, w1_Cnt)}

                    ' The two-digit year in row 0 is moved into this century and given January 1.
                    ' For example "18" gives 2018 and "20180101". Val reads only a leading number,
                    ' so a cell that starts with a letter gives year 2000 and "20000101".
                    pJIGYO_DATE = (Val(JISYFDW2(0, w1_Cnt)) + 2000).ToString("0000") & "0101"

                    '実日付
                    Dim p実日付 As String = Date.Parse(pJIGYO_DATE.Substring(0, 4) & "/" & pJIGYO_DATE.Substring(4, 2) & "/" & pJIGYO_DATE.Substring(6, 2))

                    ' p実日付 is a String made from the parsed date, so its text follows the current
                    ' culture's date format, and the range check against g開始年度 and g終了年度 compares
                    ' text, not dates. The bounds must use the same text form for this check to
                    ' follow date order. And evaluates all four tests even when the first one is
                    ' false.
                    If JISYFDW2(7, w1_Cnt) = "Y07023F" And
                            JISYFDW2(3, w1_Cnt) = "01" And
                            p実日付 >= g開始年度 And
                            p実日付 <= g終了年度 Then

                        Dim w_TCODE As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' w_DIV is the category as text, such as "7". The Select Case and the If
                        ' chains below compare it with whole numbers through VB's implicit
                        ' conversion of the text to a number, and Integer.Parse turns it back into
                        ' a number for the key.
                        Dim w_DIV As String = w_sDIV
                        ' CHKKEY is both the match key for the update and the value stored by the
                        ' insert, so both must keep the same form. For example year 2018, prefecture
                        ' "13", column 2 "001" and category 5 give "20180000001300105". The insurer
                        ' code goes into the key as three digits, so "5" and "005" give the same
                        ' key.
                        Dim w_KEY As String = Date.Parse(p実日付).ToString("yyyy") & "000000" & w_TCODE & Val(JISYFDW2(2, w1_Cnt)).ToString("000") & Integer.Parse(w_DIV).ToString("00")

                        ' Only records whose insurer code in row 2 passes ワーク有 against 保険者マスタ with
                        ' the SEL=1 condition produce a row. The others are skipped for this
                        ' category, and no SQL is sent for them.
                        If ワーク有(JISYFDW2(2, w1_Cnt), "保険者マスタ", "HCD", "SEL=1") = True Then

                            '99、100の抽出
                            Dim wArrayWKF, wArrayWKG, wArrayWKH As String()
                            ' The REC=02, REC=03 and REC=04 records with the same year, TCD and
                            ' HCD are looked up through ワーク参照1, starting at the column after the
                            ' current one. Categories 1 to 7 read from wArray, which holds rows 8
                            ' to 87 of the current column, so wArray index i is row i+8.
                            ' Categories 8 and 9 read from wArrayWKF, 10 to 16 from wArrayWKG, and
                            ' 17 and 18 from wArrayWKH. All three lookups run for every category,
                            ' even one that reads only wArray.
                            wArrayWKF = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=02 AND NENDO=" & JISYFDW2(0, w1_Cnt) & " AND TCD=" & JISYFDW2(1, w1_Cnt) & " AND HCD=" & JISYFDW2(2, w1_Cnt), w1_Cnt + 1)
                            wArrayWKG = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=03 AND NENDO=" & JISYFDW2(0, w1_Cnt) & " AND TCD=" & JISYFDW2(1, w1_Cnt) & " AND HCD=" & JISYFDW2(2, w1_Cnt), w1_Cnt + 1)
                            wArrayWKH = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=04 AND NENDO=" & JISYFDW2(0, w1_Cnt) & " AND TCD=" & JISYFDW2(1, w1_Cnt) & " AND HCD=" & JISYFDW2(2, w1_Cnt), w1_Cnt + 1)

                            '事業所番号の抽出
                            Select Case w_DIV
                                Case 1 : s事業所番号 = wArray(0)
                                Case 2 : s事業所番号 = wArray(10)
                                Case 3 : s事業所番号 = wArray(20)
                                Case 4 : s事業所番号 = wArray(30)
                                ' For example category 5 takes its office number from wArray(40),
                                ' which is row 48 of the record, and its numeric fields from
                                ' wArray(41) to wArray(49).
                                Case 5 : s事業所番号 = wArray(40)
                                Case 6 : s事業所番号 = wArray(50)
                                Case 7 : s事業所番号 = wArray(60)
                                ' Within each array a category's block starts at a multiple of
                                ' ten. Category 8 starts at index 0 of wArrayWKF and category 9 at
                                ' index 10, the same spacing that categories 1 to 7 use in wArray.
                                Case 8 : s事業所番号 = wArrayWKF(0)
                                Case 9 : s事業所番号 = wArrayWKF(10)
                                ' Categories 10 to 16 move through wArrayWKG in steps of ten, from
                                ' index 0 for category 10 to index 60 for category 16.
                                Case 10 : s事業所番号 = wArrayWKG(0)
                                Case 11 : s事業所番号 = wArrayWKG(10)
                                Case 12 : s事業所番号 = wArrayWKG(20)
                                Case 13 : s事業所番号 = wArrayWKG(30)
                                Case 14 : s事業所番号 = wArrayWKG(40)
                                Case 15 : s事業所番号 = wArrayWKG(50)
                                Case 16 : s事業所番号 = wArrayWKG(60)
                                ' Category 17 starts at index 0 of wArrayWKH and category 18 at
                                ' index 10, so category 18 reads indexes 10 to 19.
                                Case 17 : s事業所番号 = wArrayWKH(0)
                                Case 18 : s事業所番号 = wArrayWKH(10)
                                Case Else : s事業所番号 = " "
                            End Select

                            s値 = ""
                            ' The UPDATE sets every column of the row from the chosen block and
                            ' matches on CHKKEY alone, so an existing row with that key is
                            ' overwritten in full. Two records with the same year, insurer code
                            ' and category map to the same key in one pass, and the later column's
                            ' values are the ones left in the table.
                            s値 = s値 & "UPDATE JISY08F21D"
                            s値 = s値 & "   SET "
                            ' NENDO stores the same text form of the date that the range check
                            ' compared, that is, the culture's text for January 1 of the record's
                            ' year.
                            s値 = s値 & "NENDO = '" & p実日付 & "'"
                            ' TUKI is written as null both here and in the INSERT. The date built
                            ' above always falls on January 1.
                            s値 = s値 & ",TUKI = null"
                            ' TCD comes from the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ argument, not from row 1 of the
                            ' record, and it goes into the statement unquoted as a bare literal.
                            ' The same argument forms part of CHKKEY.
                            s値 = s値 & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is the row-2 insurer code as three digits, for example "5" gives
                            ' 005. It is unquoted, and the same three-digit form is part of
                            ' CHKKEY.
                            s値 = s値 & ",HCD = " & Val(JISYFDW2(2, w1_Cnt)).ToString("000")
                            ' DIV is the loop counter from 1 to 18, written unquoted.
                            s値 = s値 & ",DIV = " & w_sDIV
                            ' CHKKEY is set to the same key it is matched on, so the update leaves
                            ' it unchanged.
                            s値 = s値 & ",CHKKEY = '" & SqlLiteral(w_KEY) & "'"
                            ' レセプト科目名由来
                            s値 = s値 & ",J0001 = '" & SqlLiteral(If(w_DIV = 1, wArray(0),
                                                        If(w_DIV = 2, wArray(10),
                                                        If(w_DIV = 3, wArray(20),
                                                        If(w_DIV = 4, wArray(30),
                                                        If(w_DIV = 5, wArray(40),
                                                        If(w_DIV = 6, wArray(50),
                                                        If(w_DIV = 7, wArray(60),
                                                        If(w_DIV = 8, wArrayWKF(0),
                                                        If(w_DIV = 9, wArrayWKF(10),
                                                        If(w_DIV = 10, wArrayWKG(0),
                                                        If(w_DIV = 11, wArrayWKG(10),
                                                        If(w_DIV = 12, wArrayWKG(20),
                                                        If(w_DIV = 13, wArrayWKG(30),
                                                        If(w_DIV = 14, wArrayWKG(40),
                                                        If(w_DIV = 15, wArrayWKG(50),
                                                        If(w_DIV = 16, wArrayWKG(60),
                                                        If(w_DIV = 17, wArrayWKH(0),
                                                        If(w_DIV = 18, wArrayWKH(10),
                                                        " ")))))))))))))))))).Trim()) & "'"
                            ' 事業所番号由来
                            s値 = s値 & ",J0002 = '" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 1, 2).Trim(), "")) & "'"
                            ' J0002, J0003 and J0004 are characters 1–2, 3–4 and 5–6 of the
                            ' untrimmed office number, each piece trimmed. For example "131234"
                            ' gives "13", "12" and "34". A non-blank number shorter than six
                            ' characters gives shorter or empty pieces. Leading spaces shift the split
                            ' because only the pieces are trimmed. A Nothing cell throws at Trim.
                            s値 = s値 & ",J0003 = '" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 3, 2).Trim(), "")) & "'"
                            s値 = s値 & ",J0004 = '" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 5, 2).Trim(), "")) & "'"

                            'JIS年度と事業所番号由来より事業名を設定
                            If pJIGYO_DATE.Trim <> "" And
                                    s事業所番号.Trim() <> "" Then
                                ' When the office number is blank, the name lookup is skipped.
                                ' pJIGYO_DATE always holds eight characters here, so its test
                                ' never fails and only the office number decides. The office
                                ' number is trimmed and quoted for the CD condition, and NENDO is
                                ' matched with the same date text that is written to this row.
                                s値 = s値 & ",J0010 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & p実日付 & "' AND 区分=2 AND CD='" & SqlLiteral(s事業所番号.Trim) & "'")) & "'"
                            Else
                                ' A blank office number writes an empty string into J0010, not
                                ' null.
                                s値 = s値 & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take offsets 1 to 9 of the category's block through
                            ' Val, so blank or non-numeric text becomes 0 and only a leading
                            ' number is read. For example category 3 reads J0011 from wArray(21),
                            ' which is row 29 of the record.
                            s値 = s値 & ",J0011 = " & If(w_DIV = 1, Val(wArray(1)),
                                                        If(w_DIV = 2, Val(wArray(11)),
                                                        If(w_DIV = 3, Val(wArray(21)),
                                                        If(w_DIV = 4, Val(wArray(31)),
                                                        If(w_DIV = 5, Val(wArray(41)),
                                                        If(w_DIV = 6, Val(wArray(51)),
                                                        If(w_DIV = 7, Val(wArray(61)),
                                                        If(w_DIV = 8, Val(wArrayWKF(1)),
                                                        If(w_DIV = 9, Val(wArrayWKF(11)),
                                                        If(w_DIV = 10, Val(wArrayWKG(1)),
                                                        If(w_DIV = 11, Val(wArrayWKG(11)),
                                                        If(w_DIV = 12, Val(wArrayWKG(21)),
                                                        If(w_DIV = 13, Val(wArrayWKG(31)),
                                                        If(w_DIV = 14, Val(wArrayWKG(41)),
                                                        If(w_DIV = 15, Val(wArrayWKG(51)),
                                                        If(w_DIV = 16, Val(wArrayWKG(61)),
                                                        If(w_DIV = 17, Val(wArrayWKH(1)),
                                                        If(w_DIV = 18, Val(wArrayWKH(11)),
                                                        0)))))))))))))))))) '通所・訪問共通
                            ' J0012 is offset 2 of the block. For category 12 that is
                            ' wArrayWKG(22).
                            s値 = s値 & ",J0012 = " & If(w_DIV = 1, Val(wArray(2)),
                                                        If(w_DIV = 2, Val(wArray(12)),
                                                        If(w_DIV = 3, Val(wArray(22)),
                                                        If(w_DIV = 4, Val(wArray(32)),
                                                        If(w_DIV = 5, Val(wArray(42)),
                                                        If(w_DIV = 6, Val(wArray(52)),
                                                        If(w_DIV = 7, Val(wArray(62)),
                                                        If(w_DIV = 8, Val(wArrayWKF(2)),
                                                        If(w_DIV = 9, Val(wArrayWKF(12)),
                                                        If(w_DIV = 10, Val(wArrayWKG(2)),
                                                        If(w_DIV = 11, Val(wArrayWKG(12)),
                                                        If(w_DIV = 12, Val(wArrayWKG(22)),
                                                        If(w_DIV = 13, Val(wArrayWKG(32)),
                                                        If(w_DIV = 14, Val(wArrayWKG(42)),
                                                        If(w_DIV = 15, Val(wArrayWKG(52)),
                                                        If(w_DIV = 16, Val(wArrayWKG(62)),
                                                        If(w_DIV = 17, Val(wArrayWKH(2)),
                                                        If(w_DIV = 18, Val(wArrayWKH(12)),
                                                        0))))))))))))))))))
                            ' J0013 is offset 3. For example category 1 reads wArray(3), which is
                            ' row 11 of the record.
                            s値 = s値 & ",J0013 = " & If(w_DIV = 1, Val(wArray(3)),
                                                        If(w_DIV = 2, Val(wArray(13)),
                                                        If(w_DIV = 3, Val(wArray(23)),
                                                        If(w_DIV = 4, Val(wArray(33)),
                                                        If(w_DIV = 5, Val(wArray(43)),
                                                        If(w_DIV = 6, Val(wArray(53)),
                                                        If(w_DIV = 7, Val(wArray(63)),
                                                        If(w_DIV = 8, Val(wArrayWKF(3)),
                                                        If(w_DIV = 9, Val(wArrayWKF(13)),
                                                        If(w_DIV = 10, Val(wArrayWKG(3)),
                                                        If(w_DIV = 11, Val(wArrayWKG(13)),
                                                        If(w_DIV = 12, Val(wArrayWKG(23)),
                                                        If(w_DIV = 13, Val(wArrayWKG(33)),
                                                        If(w_DIV = 14, Val(wArrayWKG(43)),
                                                        If(w_DIV = 15, Val(wArrayWKG(53)),
                                                        If(w_DIV = 16, Val(wArrayWKG(63)),
                                                        If(w_DIV = 17, Val(wArrayWKH(3)),
                                                        If(w_DIV = 18, Val(wArrayWKH(13)),
                                                        0))))))))))))))))))
                            ' J0014 is offset 4, for example wArrayWKH(14) for category 18.
                            s値 = s値 & ",J0014 = " & If(w_DIV = 1, Val(wArray(4)),
                                                        If(w_DIV = 2, Val(wArray(14)),
                                                        If(w_DIV = 3, Val(wArray(24)),
                                                        If(w_DIV = 4, Val(wArray(34)),
                                                        If(w_DIV = 5, Val(wArray(44)),
                                                        If(w_DIV = 6, Val(wArray(54)),
                                                        If(w_DIV = 7, Val(wArray(64)),
                                                        If(w_DIV = 8, Val(wArrayWKF(4)),
                                                        If(w_DIV = 9, Val(wArrayWKF(14)),
                                                        If(w_DIV = 10, Val(wArrayWKG(4)),
                                                        If(w_DIV = 11, Val(wArrayWKG(14)),
                                                        If(w_DIV = 12, Val(wArrayWKG(24)),
                                                        If(w_DIV = 13, Val(wArrayWKG(34)),
                                                        If(w_DIV = 14, Val(wArrayWKG(44)),
                                                        If(w_DIV = 15, Val(wArrayWKG(54)),
                                                        If(w_DIV = 16, Val(wArrayWKG(64)),
                                                        If(w_DIV = 17, Val(wArrayWKH(4)),
                                                        If(w_DIV = 18, Val(wArrayWKH(14)),
                                                        0))))))))))))))))))
                            ' J0015 is offset 5, for example wArrayWKF(5) for category 8.
                            s値 = s値 & ",J0015 = " & If(w_DIV = 1, Val(wArray(5)),
                                                        If(w_DIV = 2, Val(wArray(15)),
                                                        If(w_DIV = 3, Val(wArray(25)),
                                                        If(w_DIV = 4, Val(wArray(35)),
                                                        If(w_DIV = 5, Val(wArray(45)),
                                                        If(w_DIV = 6, Val(wArray(55)),
                                                        If(w_DIV = 7, Val(wArray(65)),
                                                        If(w_DIV = 8, Val(wArrayWKF(5)),
                                                        If(w_DIV = 9, Val(wArrayWKF(15)),
                                                        If(w_DIV = 10, Val(wArrayWKG(5)),
                                                        If(w_DIV = 11, Val(wArrayWKG(15)),
                                                        If(w_DIV = 12, Val(wArrayWKG(25)),
                                                        If(w_DIV = 13, Val(wArrayWKG(35)),
                                                        If(w_DIV = 14, Val(wArrayWKG(45)),
                                                        If(w_DIV = 15, Val(wArrayWKG(55)),
                                                        If(w_DIV = 16, Val(wArrayWKG(65)),
                                                        If(w_DIV = 17, Val(wArrayWKH(5)),
                                                        If(w_DIV = 18, Val(wArrayWKH(15)),
                                                        0))))))))))))))))))
                            ' J0016 is offset 6, for example wArrayWKG(66) for category 16.
                            s値 = s値 & ",J0016 = " & If(w_DIV = 1, Val(wArray(6)),
                                                        If(w_DIV = 2, Val(wArray(16)),
                                                        If(w_DIV = 3, Val(wArray(26)),
                                                        If(w_DIV = 4, Val(wArray(36)),
                                                        If(w_DIV = 5, Val(wArray(46)),
                                                        If(w_DIV = 6, Val(wArray(56)),
                                                        If(w_DIV = 7, Val(wArray(66)),
                                                        If(w_DIV = 8, Val(wArrayWKF(6)),
                                                        If(w_DIV = 9, Val(wArrayWKF(16)),
                                                        If(w_DIV = 10, Val(wArrayWKG(6)),
                                                        If(w_DIV = 11, Val(wArrayWKG(16)),
                                                        If(w_DIV = 12, Val(wArrayWKG(26)),
                                                        If(w_DIV = 13, Val(wArrayWKG(36)),
                                                        If(w_DIV = 14, Val(wArrayWKG(46)),
                                                        If(w_DIV = 15, Val(wArrayWKG(56)),
                                                        If(w_DIV = 16, Val(wArrayWKG(66)),
                                                        If(w_DIV = 17, Val(wArrayWKH(6)),
                                                        If(w_DIV = 18, Val(wArrayWKH(16)),
                                                        0))))))))))))))))))
                            ' J0017 is the only field that is scaled. Offset 7 is divided by
                            ' 100000, so "1234567" is written as 12.34567 and "50000" as 0.5. The
                            ' quotient is a Double, and the & operator turns it into the text that
                            ' the statement carries.
                            s値 = s値 & ",J0017 = " & If(w_DIV = 1, Val(wArray(7)) / 100000,
                                                        If(w_DIV = 2, Val(wArray(17)) / 100000,
                                                        If(w_DIV = 3, Val(wArray(27)) / 100000,
                                                        If(w_DIV = 4, Val(wArray(37)) / 100000,
                                                        If(w_DIV = 5, Val(wArray(47)) / 100000,
                                                        If(w_DIV = 6, Val(wArray(57)) / 100000,
                                                        If(w_DIV = 7, Val(wArray(67)) / 100000,
                                                        If(w_DIV = 8, Val(wArrayWKF(7)) / 100000,
                                                        If(w_DIV = 9, Val(wArrayWKF(17)) / 100000,
                                                        If(w_DIV = 10, Val(wArrayWKG(7)) / 100000,
                                                        If(w_DIV = 11, Val(wArrayWKG(17)) / 100000,
                                                        If(w_DIV = 12, Val(wArrayWKG(27)) / 100000,
                                                        If(w_DIV = 13, Val(wArrayWKG(37)) / 100000,
                                                        If(w_DIV = 14, Val(wArrayWKG(47)) / 100000,
                                                        If(w_DIV = 15, Val(wArrayWKG(57)) / 100000,
                                                        If(w_DIV = 16, Val(wArrayWKG(67)) / 100000,
                                                        If(w_DIV = 17, Val(wArrayWKH(7)) / 100000,
                                                        If(w_DIV = 18, Val(wArrayWKH(17)) / 100000,
                                                        0))))))))))))))))))
                            ' J0018 is offset 8, for example wArrayWKF(18) for category 9.
                            s値 = s値 & ",J0018 = " & If(w_DIV = 1, Val(wArray(8)),
                                                        If(w_DIV = 2, Val(wArray(18)),
                                                        If(w_DIV = 3, Val(wArray(28)),
                                                        If(w_DIV = 4, Val(wArray(38)),
                                                        If(w_DIV = 5, Val(wArray(48)),
                                                        If(w_DIV = 6, Val(wArray(58)),
                                                        If(w_DIV = 7, Val(wArray(68)),
                                                        If(w_DIV = 8, Val(wArrayWKF(8)),
                                                        If(w_DIV = 9, Val(wArrayWKF(18)),
                                                        If(w_DIV = 10, Val(wArrayWKG(8)),
                                                        If(w_DIV = 11, Val(wArrayWKG(18)),
                                                        If(w_DIV = 12, Val(wArrayWKG(28)),
                                                        If(w_DIV = 13, Val(wArrayWKG(38)),
                                                        If(w_DIV = 14, Val(wArrayWKG(48)),
                                                        If(w_DIV = 15, Val(wArrayWKG(58)),
                                                        If(w_DIV = 16, Val(wArrayWKG(68)),
                                                        If(w_DIV = 17, Val(wArrayWKH(8)),
                                                        If(w_DIV = 18, Val(wArrayWKH(18)),
                                                        0))))))))))))))))))
                            ' J0019 is offset 9, the last cell of the block. Category 7 reads it
                            ' from wArray(69), which is row 77 of the record.
                            s値 = s値 & ",J0019 = " & If(w_DIV = 1, Val(wArray(9)),
                                                        If(w_DIV = 2, Val(wArray(19)),
                                                        If(w_DIV = 3, Val(wArray(29)),
                                                        If(w_DIV = 4, Val(wArray(39)),
                                                        If(w_DIV = 5, Val(wArray(49)),
                                                        If(w_DIV = 6, Val(wArray(59)),
                                                        If(w_DIV = 7, Val(wArray(69)),
                                                        If(w_DIV = 8, Val(wArrayWKF(9)),
                                                        If(w_DIV = 9, Val(wArrayWKF(19)),
                                                        If(w_DIV = 10, Val(wArrayWKG(9)),
                                                        If(w_DIV = 11, Val(wArrayWKG(19)),
                                                        If(w_DIV = 12, Val(wArrayWKG(29)),
                                                        If(w_DIV = 13, Val(wArrayWKG(39)),
                                                        If(w_DIV = 14, Val(wArrayWKG(49)),
                                                        If(w_DIV = 15, Val(wArrayWKG(59)),
                                                        If(w_DIV = 16, Val(wArrayWKG(69)),
                                                        If(w_DIV = 17, Val(wArrayWKH(9)),
                                                        If(w_DIV = 18, Val(wArrayWKH(19)),
                                                        0))))))))))))))))))
                            ' SEL is reset to 0 on every update and the INSERT also writes 0, so
                            ' each row that this method writes ends with SEL 0.
                            s値 = s値 & ",SEL = 0"
                            ' CDATE is today's date, turned into text by the & operator and
                            ' quoted. It records the day the row was written, not the data year.
                            s値 = s値 & ",CDATE = '" & Date.Today & "'"
                            s値 = s値 & " WHERE "
                            ' CHKKEY is the only match condition, so every row that shares the key
                            ' receives these values.
                            s値 = s値 & "CHKKEY = '" & SqlLiteral(w_KEY) & "'"

                            ' The value from ExecuteSql5 is taken as a count of updated rows. Zero
                            ' or less means that no row had this key, and only then is a row
                            ' inserted. CInt throws if the value cannot become an integer, and
                            ' that goes to the Catch.
                            If CInt(dbj.ExecuteSql5(s値)) <= 0 Then

                                s値 = ""
                                ' The INSERT writes the same values as the UPDATE above. The
                                ' column list must stay in the same order as the values appended
                                ' below, and a change to any field's expression must be made in
                                ' both statements, or updated rows and inserted rows will differ.
                                s値 = s値 & "Insert Into JISY08F21D"
                                s値 = s値 & "  ("
                                s値 = s値 & "NENDO"
                                s値 = s値 & ",TUKI"
                                s値 = s値 & ",TCD"
                                s値 = s値 & ",HCD"
                                s値 = s値 & ",DIV"
                                ' Storing CHKKEY lets the UPDATE of a later run find this row
                                ' instead of inserting a second one.
                                s値 = s値 & ",CHKKEY"
                                s値 = s値 & ",J0001"
                                s値 = s値 & ",J0002"
                                s値 = s値 & ",J0003"
                                s値 = s値 & ",J0004"
                                s値 = s値 & ",J0010"
                                s値 = s値 & ",J0011"
                                s値 = s値 & ",J0012"
                                s値 = s値 & ",J0013"
                                s値 = s値 & ",J0014"
                                s値 = s値 & ",J0015"
                                s値 = s値 & ",J0016"
                                s値 = s値 & ",J0017"
                                s値 = s値 & ",J0018"
                                s値 = s値 & ",J0019"
                                s値 = s値 & ",SEL"
                                s値 = s値 & ",CDATE"
                                s値 = s値 & ") Values  ("
                                ' As in the UPDATE, NENDO is the date text quoted as a string.
                                s値 = s値 & " '" & p実日付 & "'"
                                s値 = s値 & ", null"
                                ' TCD, HCD and DIV follow in the same bare-literal forms as in the
                                ' UPDATE, and then comes the quoted key.
                                s値 = s値 & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                s値 = s値 & "," & Val(JISYFDW2(2, w1_Cnt)).ToString("000")
                                s値 = s値 & "," & w_sDIV
                                s値 = s値 & ",'" & SqlLiteral(w_KEY) & "'"
                                ' J0001 is the first cell of the block, trimmed, as in the UPDATE.
                                s値 = s値 & ", '" & SqlLiteral(If(w_DIV = 1, wArray(0),
                                                        If(w_DIV = 2, wArray(10),
                                                        If(w_DIV = 3, wArray(20),
                                                        If(w_DIV = 4, wArray(30),
                                                        If(w_DIV = 5, wArray(40),
                                                        If(w_DIV = 6, wArray(50),
                                                        If(w_DIV = 7, wArray(60),
                                                        If(w_DIV = 8, wArrayWKF(0),
                                                        If(w_DIV = 9, wArrayWKF(10),
                                                        If(w_DIV = 10, wArrayWKG(0),
                                                        If(w_DIV = 11, wArrayWKG(10),
                                                        If(w_DIV = 12, wArrayWKG(20),
                                                        If(w_DIV = 13, wArrayWKG(30),
                                                        If(w_DIV = 14, wArrayWKG(40),
                                                        If(w_DIV = 15, wArrayWKG(50),
                                                        If(w_DIV = 16, wArrayWKG(60),
                                                        If(w_DIV = 17, wArrayWKH(0),
                                                        If(w_DIV = 18, wArrayWKH(10),
                                                        " ")))))))))))))))))).Trim()) & "'"
                                ' J0002 to J0004 split the office number in the same way as the
                                ' UPDATE's SET clause.
                                s値 = s値 & ",'" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 1, 2).Trim(), "")) & "'"
                                s値 = s値 & ",'" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 3, 2).Trim(), "")) & "'"
                                s値 = s値 & ",'" & SqlLiteral(If(s事業所番号.Trim() <> "", Mid(s事業所番号, 5, 2).Trim(), "")) & "'"
                                'JIS年度と事業所番号由来の値より事業名を設定
                                If pJIGYO_DATE.Trim <> "" And
                                        s事業所番号.Trim() <> "" Then
                                    ' This is the same 附表事業名 lookup as the update, with the
                                    ' office number trimmed before it is quoted.
                                    s値 = s値 & ", '" & SqlLiteral(Refer("附表事業名", "中名称",
                                    "NENDO='" & p実日付 & "' AND 区分=2 AND CD='" & SqlLiteral(s事業所番号.Trim) & "'")) & "'"
                                Else
                                    ' A blank office number gives an empty J0010, the same as in
                                    ' the UPDATE.
                                    s値 = s値 & ",''"
                                End If
                                ' The nine numeric values for J0011 to J0019 repeat the UPDATE's
                                ' offset rules one for one, so the same record gives the same
                                ' numbers whether it is inserted or updated.
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(1)),
                                                        If(w_DIV = 2, Val(wArray(11)),
                                                        If(w_DIV = 3, Val(wArray(21)),
                                                        If(w_DIV = 4, Val(wArray(31)),
                                                        If(w_DIV = 5, Val(wArray(41)),
                                                        If(w_DIV = 6, Val(wArray(51)),
                                                        If(w_DIV = 7, Val(wArray(61)),
                                                        If(w_DIV = 8, Val(wArrayWKF(1)),
                                                        If(w_DIV = 9, Val(wArrayWKF(11)),
                                                        If(w_DIV = 10, Val(wArrayWKG(1)),
                                                        If(w_DIV = 11, Val(wArrayWKG(11)),
                                                        If(w_DIV = 12, Val(wArrayWKG(21)),
                                                        If(w_DIV = 13, Val(wArrayWKG(31)),
                                                        If(w_DIV = 14, Val(wArrayWKG(41)),
                                                        If(w_DIV = 15, Val(wArrayWKG(51)),
                                                        If(w_DIV = 16, Val(wArrayWKG(61)),
                                                        If(w_DIV = 17, Val(wArrayWKH(1)),
                                                        If(w_DIV = 18, Val(wArrayWKH(11)),
                                                        0)))))))))))))))))) '通所・訪問共通
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(2)),
                                                        If(w_DIV = 2, Val(wArray(12)),
                                                        If(w_DIV = 3, Val(wArray(22)),
                                                        If(w_DIV = 4, Val(wArray(32)),
                                                        If(w_DIV = 5, Val(wArray(42)),
                                                        If(w_DIV = 6, Val(wArray(52)),
                                                        If(w_DIV = 7, Val(wArray(62)),
                                                        If(w_DIV = 8, Val(wArrayWKF(2)),
                                                        If(w_DIV = 9, Val(wArrayWKF(12)),
                                                        If(w_DIV = 10, Val(wArrayWKG(2)),
                                                        If(w_DIV = 11, Val(wArrayWKG(12)),
                                                        If(w_DIV = 12, Val(wArrayWKG(22)),
                                                        If(w_DIV = 13, Val(wArrayWKG(32)),
                                                        If(w_DIV = 14, Val(wArrayWKG(42)),
                                                        If(w_DIV = 15, Val(wArrayWKG(52)),
                                                        If(w_DIV = 16, Val(wArrayWKG(62)),
                                                        If(w_DIV = 17, Val(wArrayWKH(2)),
                                                        If(w_DIV = 18, Val(wArrayWKH(12)),
                                                        0))))))))))))))))))
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(3)),
                                                        If(w_DIV = 2, Val(wArray(13)),
                                                        If(w_DIV = 3, Val(wArray(23)),
                                                        If(w_DIV = 4, Val(wArray(33)),
                                                        If(w_DIV = 5, Val(wArray(43)),
                                                        If(w_DIV = 6, Val(wArray(53)),
                                                        If(w_DIV = 7, Val(wArray(63)),
                                                        If(w_DIV = 8, Val(wArrayWKF(3)),
                                                        If(w_DIV = 9, Val(wArrayWKF(13)),
                                                        If(w_DIV = 10, Val(wArrayWKG(3)),
                                                        If(w_DIV = 11, Val(wArrayWKG(13)),
                                                        If(w_DIV = 12, Val(wArrayWKG(23)),
                                                        If(w_DIV = 13, Val(wArrayWKG(33)),
                                                        If(w_DIV = 14, Val(wArrayWKG(43)),
                                                        If(w_DIV = 15, Val(wArrayWKG(53)),
                                                        If(w_DIV = 16, Val(wArrayWKG(63)),
                                                        If(w_DIV = 17, Val(wArrayWKH(3)),
                                                        If(w_DIV = 18, Val(wArrayWKH(13)),
                                                        0))))))))))))))))))
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(4)),
                                                        If(w_DIV = 2, Val(wArray(14)),
                                                        If(w_DIV = 3, Val(wArray(24)),
                                                        If(w_DIV = 4, Val(wArray(34)),
                                                        If(w_DIV = 5, Val(wArray(44)),
                                                        If(w_DIV = 6, Val(wArray(54)),
                                                        If(w_DIV = 7, Val(wArray(64)),
                                                        If(w_DIV = 8, Val(wArrayWKF(4)),
                                                        If(w_DIV = 9, Val(wArrayWKF(14)),
                                                        If(w_DIV = 10, Val(wArrayWKG(4)),
                                                        If(w_DIV = 11, Val(wArrayWKG(14)),
                                                        If(w_DIV = 12, Val(wArrayWKG(24)),
                                                        If(w_DIV = 13, Val(wArrayWKG(34)),
                                                        If(w_DIV = 14, Val(wArrayWKG(44)),
                                                        If(w_DIV = 15, Val(wArrayWKG(54)),
                                                        If(w_DIV = 16, Val(wArrayWKG(64)),
                                                        If(w_DIV = 17, Val(wArrayWKH(4)),
                                                        If(w_DIV = 18, Val(wArrayWKH(14)),
                                                        0))))))))))))))))))
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(5)),
                                                        If(w_DIV = 2, Val(wArray(15)),
                                                        If(w_DIV = 3, Val(wArray(25)),
                                                        If(w_DIV = 4, Val(wArray(35)),
                                                        If(w_DIV = 5, Val(wArray(45)),
                                                        If(w_DIV = 6, Val(wArray(55)),
                                                        If(w_DIV = 7, Val(wArray(65)),
                                                        If(w_DIV = 8, Val(wArrayWKF(5)),
                                                        If(w_DIV = 9, Val(wArrayWKF(15)),
                                                        If(w_DIV = 10, Val(wArrayWKG(5)),
                                                        If(w_DIV = 11, Val(wArrayWKG(15)),
                                                        If(w_DIV = 12, Val(wArrayWKG(25)),
                                                        If(w_DIV = 13, Val(wArrayWKG(35)),
                                                        If(w_DIV = 14, Val(wArrayWKG(45)),
                                                        If(w_DIV = 15, Val(wArrayWKG(55)),
                                                        If(w_DIV = 16, Val(wArrayWKG(65)),
                                                        If(w_DIV = 17, Val(wArrayWKH(5)),
                                                        If(w_DIV = 18, Val(wArrayWKH(15)),
                                                        0))))))))))))))))))
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(6)),
                                                        If(w_DIV = 2, Val(wArray(16)),
                                                        If(w_DIV = 3, Val(wArray(26)),
                                                        If(w_DIV = 4, Val(wArray(36)),
                                                        If(w_DIV = 5, Val(wArray(46)),
                                                        If(w_DIV = 6, Val(wArray(56)),
                                                        If(w_DIV = 7, Val(wArray(66)),
                                                        If(w_DIV = 8, Val(wArrayWKF(6)),
                                                        If(w_DIV = 9, Val(wArrayWKF(16)),
                                                        If(w_DIV = 10, Val(wArrayWKG(6)),
                                                        If(w_DIV = 11, Val(wArrayWKG(16)),
                                                        If(w_DIV = 12, Val(wArrayWKG(26)),
                                                        If(w_DIV = 13, Val(wArrayWKG(36)),
                                                        If(w_DIV = 14, Val(wArrayWKG(46)),
                                                        If(w_DIV = 15, Val(wArrayWKG(56)),
                                                        If(w_DIV = 16, Val(wArrayWKG(66)),
                                                        If(w_DIV = 17, Val(wArrayWKH(6)),
                                                        If(w_DIV = 18, Val(wArrayWKH(16)),
                                                        0))))))))))))))))))
                                ' J0017 is divided by 100000 here too, for example "2500000" gives
                                ' 25.
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(7)) / 100000,
                                                        If(w_DIV = 2, Val(wArray(17)) / 100000,
                                                        If(w_DIV = 3, Val(wArray(27)) / 100000,
                                                        If(w_DIV = 4, Val(wArray(37)) / 100000,
                                                        If(w_DIV = 5, Val(wArray(47)) / 100000,
                                                        If(w_DIV = 6, Val(wArray(57)) / 100000,
                                                        If(w_DIV = 7, Val(wArray(67)) / 100000,
                                                        If(w_DIV = 8, Val(wArrayWKF(7)) / 100000,
                                                        If(w_DIV = 9, Val(wArrayWKF(17)) / 100000,
                                                        If(w_DIV = 10, Val(wArrayWKG(7)) / 100000,
                                                        If(w_DIV = 11, Val(wArrayWKG(17)) / 100000,
                                                        If(w_DIV = 12, Val(wArrayWKG(27)) / 100000,
                                                        If(w_DIV = 13, Val(wArrayWKG(37)) / 100000,
                                                        If(w_DIV = 14, Val(wArrayWKG(47)) / 100000,
                                                        If(w_DIV = 15, Val(wArrayWKG(57)) / 100000,
                                                        If(w_DIV = 16, Val(wArrayWKG(67)) / 100000,
                                                        If(w_DIV = 17, Val(wArrayWKH(7)) / 100000,
                                                        If(w_DIV = 18, Val(wArrayWKH(17)) / 100000,
                                                        0))))))))))))))))))

                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(8)),
                                                        If(w_DIV = 2, Val(wArray(18)),
                                                        If(w_DIV = 3, Val(wArray(28)),
                                                        If(w_DIV = 4, Val(wArray(38)),
                                                        If(w_DIV = 5, Val(wArray(48)),
                                                        If(w_DIV = 6, Val(wArray(58)),
                                                        If(w_DIV = 7, Val(wArray(68)),
                                                        If(w_DIV = 8, Val(wArrayWKF(8)),
                                                        If(w_DIV = 9, Val(wArrayWKF(18)),
                                                        If(w_DIV = 10, Val(wArrayWKG(8)),
                                                        If(w_DIV = 11, Val(wArrayWKG(18)),
                                                        If(w_DIV = 12, Val(wArrayWKG(28)),
                                                        If(w_DIV = 13, Val(wArrayWKG(38)),
                                                        If(w_DIV = 14, Val(wArrayWKG(48)),
                                                        If(w_DIV = 15, Val(wArrayWKG(58)),
                                                        If(w_DIV = 16, Val(wArrayWKG(68)),
                                                        If(w_DIV = 17, Val(wArrayWKH(8)),
                                                        If(w_DIV = 18, Val(wArrayWKH(18)),
                                                        0))))))))))))))))))
                                s値 = s値 & "," & If(w_DIV = 1, Val(wArray(9)),
                                                        If(w_DIV = 2, Val(wArray(19)),
                                                        If(w_DIV = 3, Val(wArray(29)),
                                                        If(w_DIV = 4, Val(wArray(39)),
                                                        If(w_DIV = 5, Val(wArray(49)),
                                                        If(w_DIV = 6, Val(wArray(59)),
                                                        If(w_DIV = 7, Val(wArray(69)),
                                                        If(w_DIV = 8, Val(wArrayWKF(9)),
                                                        If(w_DIV = 9, Val(wArrayWKF(19)),
                                                        If(w_DIV = 10, Val(wArrayWKG(9)),
                                                        If(w_DIV = 11, Val(wArrayWKG(19)),
                                                        If(w_DIV = 12, Val(wArrayWKG(29)),
                                                        If(w_DIV = 13, Val(wArrayWKG(39)),
                                                        If(w_DIV = 14, Val(wArrayWKG(49)),
                                                        If(w_DIV = 15, Val(wArrayWKG(59)),
                                                        If(w_DIV = 16, Val(wArrayWKG(69)),
                                                        If(w_DIV = 17, Val(wArrayWKH(9)),
                                                        If(w_DIV = 18, Val(wArrayWKH(19)),
                                                        0))))))))))))))))))
                                ' SEL is written as the literal 0, the same as the UPDATE's SEL =
                                ' 0.
                                s値 = s値 & "," & "0"

                                ' CDATE is today's date text. It is the last value and matches the
                                ' last column in the list.
                                s値 = s値 & ", '" & Date.Today & "'"
                                s値 = s値 & ")"

                                ' The count returned by the insert is checked, but nothing follows
                                ' from it. A zero count neither stops the loop nor changes the
                                ' return value.
                                If CInt(dbj.ExecuteSql5(s値)) > 0 Then
                                    '実績連携処理
                                End If

                            End If

                        End If

                    End If

                Next w1_Cnt

            Next

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so the caller can tell where the failure happened. Rows written
            ' before the failure are left in the table by this method.
            Throw New Exception("DJIY07023F11 " & ex.Message, ex)
        End Try

        '正常終了
        DJIY07023F11 = True

    End Function

    ''' <summary>
    ''' Turns any value into text and doubles each single quote so that the text can sit inside a
    ''' quoted SQL string, for example O'Neil becomes O''Neil. Joining with an empty string makes
    ''' Nothing come out as an empty string instead of failing.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As Object) As String
        Return CStr("" & value).Replace("'", "''")
    End Function

#End Region

End Class
