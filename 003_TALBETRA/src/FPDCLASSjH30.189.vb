' Writes up to 18 rows of a yearly report into table JISY08F31B for each qualifying source column
' of the two-dimensional string array JISYFDW2. For each row number from 1 to 18, it scans the
' array's columns until it reaches an empty year. It keeps columns whose form is "Y07036F", whose
' record is "01" and whose year falls in the given range. For those that pass the ワーク有 check, it
' fetches the matching REC 02, 03 and 04 records through ワーク参照1. The row number picks a ten-value
' block from the column's own values or from one of those three results: the first value is a code
' and the next nine fill J0011 to J0019. Each row is first written as an UPDATE on CHKKEY, and an
' INSERT follows when the update reports no rows.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 要支援在宅事業状況表
    ''' </summary>
    Public Function DJIY07036F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds one SQL statement at a time; it is cleared before each UPDATE and each INSERT is
        ' built, so no text carries over between statements.
        Dim strSQL As String = ""
        Dim intCount As Integer
        ' Receives the result of each ExecuteSql5 call; only the UPDATE result is examined, to
        ' decide whether an INSERT follows.
        Dim intRet As Integer

        Dim strWrkF(,) As String = Nothing

        Dim strNENDO As String = ""
        Dim bufNENDO As String = ""
        Dim strTCD As String = ""
        Dim strHCD As String = ""
        Dim strKEY As String = ""
        Dim strTUKI As String = ""

        ' Every companion lookup filter starts with this condition, and the REC, NENDO, TCD and
        ' HCD conditions are appended to it.
        Const DATANAME1 As String = "様式=Y07036F"
        Const MYPROGRAM As String = "FPDCLASSjH30"

        ' The row number from 1 to 18. It is written to DIV, forms the last two digits of CHKKEY,
        ' and selects which ten-value block supplies the row.
        Dim intLoopF07036F11 As Integer

        '事業所
        Dim strW() As String
        '利用者
        Dim strW02() As String
        '件数
        Dim strW03() As String
        '単位数
        Dim strW04() As String

        Dim strW01() As String
        Dim str年度 As String
        Dim str年度日 As String
        Dim str開始年度 As String
        Dim str終了年度 As String
        Dim str開始日 As String

        Dim str事業所 As String                             '事業所番号
        Dim str事業所名 As String                           '事業所名
        Dim str事業所番号 As String
        Dim str利用者数 As String
        Dim str件数 As String
        Dim str単位数 As String

        '指定期間での計算
        Dim str対象期間終了日 As String

        '数値をセットする場合はVal関数にて変換してセットすること
        '追加時、nullとする数値項目はセットしない!!
        '▼▼

        DJIY07036F11 = False

        ' Any exception inside the loops, such as an index past the end of a companion array, is
        ' caught below and rethrown. Statements already executed before the failure are not undone
        ' here.
        Try

            ' Without the work array there is nothing to read, so False is returned before any SQL
            ' runs; a run that finds no qualifying columns still returns True.
            If (JISYFDW2 Is Nothing) = True Then
                DJIY07036F11 = False
                Exit Function
            End If
            ' The outer loop runs over row numbers and the inner loop over columns. The array is
            ' therefore scanned 18 times, each qualifying column gives one write per row number,
            ' and its companion lookups are repeated on every pass.
            strSQL = ""

            For intLoopF07036F11 = 1 To 18

                '期間詳細の開始年度
                For intCount = 0 To JISYFDW2.GetLength(1) - 1
                    ' Index 0 of the first dimension is the year. The first column whose year is
                    ' Nothing or empty ends the scan for this pass, so later columns are never
                    ' read.
                    If JISYFDW2(0, intCount) Is Nothing = True OrElse JISYFDW2(0, intCount) = "" Then Exit For

                    ' strW holds the 80 values at indices 8 to 87, so strW(k) is JISYFDW2(k + 8,
                    ' column). They form seven blocks of ten: row 3, for example, uses strW(20) to
                    ' strW(29), which are JISYFDW2(28) to JISYFDW2(37).
                    strW = {JISYFDW2(8, intCount), JISYFDW2(9, intCount), JISYFDW2(10, intCount), JISYFDW2(11, intCount), JISYFDW2(12, intCount), JISYFDW2(13, intCount), JISYFDW2(14, intCount), JISYFDW2(15, intCount), JISYFDW2(16, intCount), JISYFDW2(17, intCount), _
                            JISYFDW2(18, intCount), JISYFDW2(19, intCount), JISYFDW2(20, intCount), JISYFDW2(21, intCount), JISYFDW2(22, intCount), JISYFDW2(23, intCount), JISYFDW2(24, intCount), JISYFDW2(25, intCount), JISYFDW2(26, intCount), JISYFDW2(27, intCount), _
                            JISYFDW2(28, intCount), JISYFDW2(29, intCount), JISYFDW2(30, intCount), JISYFDW2(31, intCount), JISYFDW2(32, intCount), JISYFDW2(33, intCount), JISYFDW2(34, intCount), JISYFDW2(35, intCount), JISYFDW2(36, intCount), JISYFDW2(37, intCount), _
                            JISYFDW2(38, intCount), JISYFDW2(39, intCount), JISYFDW2(40, intCount), JISYFDW2(41, intCount), JISYFDW2(42, intCount), JISYFDW2(43, intCount), JISYFDW2(44, intCount), JISYFDW2(45, intCount), JISYFDW2(46, intCount), JISYFDW2(47, intCount), _
                            JISYFDW2(48, intCount), JISYFDW2(49, intCount), JISYFDW2(50, intCount), JISYFDW2(51, intCount), JISYFDW2(52, intCount), JISYFDW2(53, intCount), JISYFDW2(54, intCount), JISYFDW2(55, intCount), JISYFDW2(56, intCount), JISYFDW2(57, intCount), _
                            JISYFDW2(58, intCount), JISYFDW2(59, intCount), JISYFDW2(60, intCount), JISYFDW2(61, intCount), JISYFDW2(62, intCount), JISYFDW2(63, intCount), JISYFDW2(64, intCount), JISYFDW2(65, intCount), JISYFDW2(66, intCount), JISYFDW2(67, intCount), _
                            JISYFDW2(68, intCount), JISYFDW2(69, intCount), JISYFDW2(70, intCount), JISYFDW2(71, intCount), JISYFDW2(72, intCount), JISYFDW2(73, intCount), JISYFDW2(74, intCount), JISYFDW2(75, intCount), JISYFDW2(76, intCount), JISYFDW2(77, intCount), _
                            JISYFDW2(78, intCount), JISYFDW2(79, intCount), JISYFDW2(80, intCount), JISYFDW2(81, intCount), JISYFDW2(82, intCount), JISYFDW2(83, intCount), JISYFDW2(84, intCount), JISYFDW2(85, intCount), JISYFDW2(86, intCount), JISYFDW2(87, intCount)}
                    ' The stored year is an offset from 2000: "18" becomes 2018 and then
                    ' "20180101". Val reads only a leading number, so a non-numeric year gives 0
                    ' and "20000101".
                    str年度 = (Val(JISYFDW2(0, intCount)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is assigned to a String, and with Option Strict Off it is
                    ' converted back to text in the current culture's date format. That text is
                    ' what goes into NENDO, is compared with the range, is parsed again for CHKKEY
                    ' and is used in the J0010 lookup.
                    str年度日 = Date.Parse(str年度.Substring(0, 4) & "/" & str年度.Substring(4, 2) & "/" & str年度.Substring(6, 2))
                    ' Only columns whose index 7 is the form "Y07036F" and whose index 3 is record
                    ' "01" start a write. The REC 02 to 04 data is reached only through the
                    ' lookups below.
                    If JISYFDW2(7, intCount) = "Y07036F" And JISYFDW2(3, intCount) = "01" Then

                        ' Both sides are strings, so this is a text comparison, not a date
                        ' comparison. The bounds must be in the same text format as str年度日 for the
                        ' range to work, and both bounds are inclusive.
                        If str年度日 >= g開始年度 And str年度日 <= g終了年度 Then

                            ' TCD and CHKKEY take the prefecture argument, while the companion
                            ' lookups filter on the column's own TCD at index 1.
                            str事業所番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                            ' This is the row number, 1 to 18. In the key below it is padded to
                            ' two digits. The key is yyyy, six zeros, the prefecture number, the
                            ' HCD as three digits and the row number. For year 2018, prefecture "13",
                            ' HCD "5" and row 3, the key is "20180000001300503". Two records with the
                            ' same year, prefecture and HCD produce the same key, so the later one
                            ' overwrites the earlier.
                            strKEY = intLoopF07036F11

                            '重複を除く
                            strNENDO = Date.Parse(str年度日).ToString("yyyy") & "000000" & str事業所番号 & Val(JISYFDW2(2, intCount)).ToString("000") & Integer.Parse(strKEY).ToString("00")
                            ' A column whose HCD at index 2 fails the ワーク有 check against 保険者マスタ
                            ' with SEL=1 is skipped completely, and no UPDATE or INSERT is issued
                            ' for it.
                            If ワーク有(JISYFDW2(2, intCount), "保険者マスタ", "HCD", "SEL=1") = True Then
                                ' The three lookups share the same filter apart from REC, and
                                ' intCount + 1 is passed as given. Below, strW02 and strW04 are
                                ' read up to index 19 and strW03 up to index 69, so each result
                                ' needs that many elements by the time its row numbers are
                                ' reached.
                                strW02 = ワーク参照1("JISYFDW2", "DATA[]",
                                                 DATANAME1 & _
                                                 " AND REC=02" & _
                                                 " AND NENDO=" & JISYFDW2(0, intCount) & _
                                                 " AND TCD=" & JISYFDW2(1, intCount) & _
                                                 " AND HCD=" & JISYFDW2(2, intCount), _
                                                 intCount + 1)
                                ' The REC 03 result supplies seven blocks, which are used for rows
                                ' 10 to 16.
                                strW03 = ワーク参照1("JISYFDW2", "DATA[]",
                                                 DATANAME1 & _
                                                 " AND REC=03" & _
                                                 " AND NENDO=" & JISYFDW2(0, intCount) & _
                                                 " AND TCD=" & JISYFDW2(1, intCount) & _
                                                 " AND HCD=" & JISYFDW2(2, intCount), _
                                                 intCount + 1)
                                ' The REC 04 result supplies two blocks, which are used for rows
                                ' 17 and 18.
                                strW04 = ワーク参照1("JISYFDW2", "DATA[]",
                                                 DATANAME1 & _
                                                 " AND REC=04" & _
                                                 " AND NENDO=" & JISYFDW2(0, intCount) & _
                                                 " AND TCD=" & JISYFDW2(1, intCount) & _
                                                 " AND HCD=" & JISYFDW2(2, intCount), _
                                                 intCount + 1)
                                ' Picks the code that starts the block. Rows 1 to 7 read strW,
                                ' rows 8 and 9 read strW02, rows 10 to 16 read strW03 and rows 17
                                ' and 18 read strW04. Each block starts at ten times the row's
                                ' position within its source: row 9 gives strW02(10) and row 14
                                ' gives strW03(40). The loop bounds mean no row reaches the final
                                ' " ".
                                str事業所 = If(intLoopF07036F11 = 1, strW(0), If(intLoopF07036F11 = 2, strW(10), If(intLoopF07036F11 = 3, strW(20), If(intLoopF07036F11 = 4, strW(30), If(intLoopF07036F11 = 5, strW(40), If(intLoopF07036F11 = 6, strW(50), If(intLoopF07036F11 = 7, strW(60), If(intLoopF07036F11 = 8, strW02(0), If(intLoopF07036F11 = 9, strW02(10), If(intLoopF07036F11 = 10, strW03(0), If(intLoopF07036F11 = 11, strW03(10), If(intLoopF07036F11 = 12, strW03(20), If(intLoopF07036F11 = 13, strW03(30), If(intLoopF07036F11 = 14, strW03(40), If(intLoopF07036F11 = 15, strW03(50), If(intLoopF07036F11 = 16, strW03(60), If(intLoopF07036F11 = 17, strW04(0), If(intLoopF07036F11 = 18, strW04(10), " "))))))))))))))))))
                                ' Updating first means that running the report again for the same
                                ' key overwrites that row instead of adding a second one.
                                strSQL = ""
                                strSQL = strSQL & "UPDATE JISY08F31B"
                                strSQL = strSQL & "   SET "
                                ' NENDO receives the culture-formatted date text from str年度日 as a
                                ' quoted literal.
                                strSQL = strSQL & "NENDO = '" & str年度日 & "'"
                                ' TUKI is always null, because every row covers a whole year and
                                ' not a month.
                                strSQL = strSQL & ",TUKI = " & "null"
                                ' TCD is written without quotes, in the form the prefecture
                                ' argument was passed.
                                strSQL = strSQL & ",TCD = " & str事業所番号
                                ' HCD is stored zero-padded, for example "5" becomes "005", as in
                                ' CHKKEY.
                                strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, intCount)).ToString("000")
                                ' DIV repeats the row number, which also forms the last two digits
                                ' of CHKKEY.
                                strSQL = strSQL & ",DIV = " & intLoopF07036F11

                                ' The key columns are set again along with the data; the WHERE
                                ' clause below uses the same CHKKEY value.
                                strSQL = strSQL & ",CHKKEY = '" & Replace(strNENDO, "'", "''") & "'"

                                ' J0001 holds the full trimmed code, and J0002 to J0004 below hold
                                ' its pieces.
                                strSQL = strSQL & ",J0001 = '" & str事業所.Trim.Replace("'", "''") & "'"

                                ' J0002 to J0004 are the code split into two-character pieces;
                                ' "123456" gives "12", "34" and "56". A non-blank code shorter
                                ' than six characters gives shorter or empty pieces.
                                strSQL = strSQL & ",J0002 = '" & If(str事業所.Trim <> "", Mid(str事業所, 1, 2).Trim().Replace("'", "''"), "") & "'"
                                strSQL = strSQL & ",J0003 = '" & If(str事業所.Trim <> "", Mid(str事業所, 3, 2).Trim().Replace("'", "''"), "") & "'"
                                strSQL = strSQL & ",J0004 = '" & If(str事業所.Trim <> "", Mid(str事業所, 5, 2).Trim().Replace("'", "''"), "") & "'"


                                ' str年度 always has eight characters at this point, so only a blank
                                ' code leads to an empty J0010.
                                If str年度.Trim <> "" And str事業所.Trim <> "" Then
                                    ' J0010 is the 中名称 value that Refer finds in 附表事業名 for the
                                    ' same NENDO text, 区分=2 and the trimmed code. Any quotes in
                                    ' the result are doubled so it can sit inside the literal.
                                    strSQL = strSQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & str年度日 & "' AND 区分=2 AND CD='" & Replace(str事業所.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' When the code is blank, J0010 is set to an empty string, not
                                    ' null.
                                    strSQL = strSQL & ",J0010 = " & "''"
                                End If

                                ' J0011 to J0019 take offsets 1 to 9 of the block chosen for the
                                ' code. Row 12, for example, gives strW03(21) to strW03(29). Val
                                ' turns a blank entry into 0, so missing numbers are stored as 0
                                ' and not as null.
                                strSQL = strSQL & ",J0011 = " & If(intLoopF07036F11 = 1, Val(strW(1)), If(intLoopF07036F11 = 2, Val(strW(11)), If(intLoopF07036F11 = 3, Val(strW(21)), If(intLoopF07036F11 = 4, Val(strW(31)), If(intLoopF07036F11 = 5, Val(strW(41)), If(intLoopF07036F11 = 6, Val(strW(51)), If(intLoopF07036F11 = 7, Val(strW(61)), If(intLoopF07036F11 = 8, Val(strW02(1)), If(intLoopF07036F11 = 9, Val(strW02(11)), If(intLoopF07036F11 = 10, Val(strW03(1)), If(intLoopF07036F11 = 11, Val(strW03(11)), If(intLoopF07036F11 = 12, Val(strW03(21)), If(intLoopF07036F11 = 13, Val(strW03(31)), If(intLoopF07036F11 = 14, Val(strW03(41)), If(intLoopF07036F11 = 15, Val(strW03(51)), If(intLoopF07036F11 = 16, Val(strW03(61)), If(intLoopF07036F11 = 17, Val(strW04(1)), If(intLoopF07036F11 = 18, Val(strW04(11)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0012 = " & If(intLoopF07036F11 = 1, Val(strW(2)), If(intLoopF07036F11 = 2, Val(strW(12)), If(intLoopF07036F11 = 3, Val(strW(22)), If(intLoopF07036F11 = 4, Val(strW(32)), If(intLoopF07036F11 = 5, Val(strW(42)), If(intLoopF07036F11 = 6, Val(strW(52)), If(intLoopF07036F11 = 7, Val(strW(62)), If(intLoopF07036F11 = 8, Val(strW02(2)), If(intLoopF07036F11 = 9, Val(strW02(12)), If(intLoopF07036F11 = 10, Val(strW03(2)), If(intLoopF07036F11 = 11, Val(strW03(12)), If(intLoopF07036F11 = 12, Val(strW03(22)), If(intLoopF07036F11 = 13, Val(strW03(32)), If(intLoopF07036F11 = 14, Val(strW03(42)), If(intLoopF07036F11 = 15, Val(strW03(52)), If(intLoopF07036F11 = 16, Val(strW03(62)), If(intLoopF07036F11 = 17, Val(strW04(2)), If(intLoopF07036F11 = 18, Val(strW04(12)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0013 = " & If(intLoopF07036F11 = 1, Val(strW(3)), If(intLoopF07036F11 = 2, Val(strW(13)), If(intLoopF07036F11 = 3, Val(strW(23)), If(intLoopF07036F11 = 4, Val(strW(33)), If(intLoopF07036F11 = 5, Val(strW(43)), If(intLoopF07036F11 = 6, Val(strW(53)), If(intLoopF07036F11 = 7, Val(strW(63)), If(intLoopF07036F11 = 8, Val(strW02(3)), If(intLoopF07036F11 = 9, Val(strW02(13)), If(intLoopF07036F11 = 10, Val(strW03(3)), If(intLoopF07036F11 = 11, Val(strW03(13)), If(intLoopF07036F11 = 12, Val(strW03(23)), If(intLoopF07036F11 = 13, Val(strW03(33)), If(intLoopF07036F11 = 14, Val(strW03(43)), If(intLoopF07036F11 = 15, Val(strW03(53)), If(intLoopF07036F11 = 16, Val(strW03(63)), If(intLoopF07036F11 = 17, Val(strW04(3)), If(intLoopF07036F11 = 18, Val(strW04(13)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0014 = " & If(intLoopF07036F11 = 1, Val(strW(4)), If(intLoopF07036F11 = 2, Val(strW(14)), If(intLoopF07036F11 = 3, Val(strW(24)), If(intLoopF07036F11 = 4, Val(strW(34)), If(intLoopF07036F11 = 5, Val(strW(44)), If(intLoopF07036F11 = 6, Val(strW(54)), If(intLoopF07036F11 = 7, Val(strW(64)), If(intLoopF07036F11 = 8, Val(strW02(4)), If(intLoopF07036F11 = 9, Val(strW02(14)), If(intLoopF07036F11 = 10, Val(strW03(4)), If(intLoopF07036F11 = 11, Val(strW03(14)), If(intLoopF07036F11 = 12, Val(strW03(24)), If(intLoopF07036F11 = 13, Val(strW03(34)), If(intLoopF07036F11 = 14, Val(strW03(44)), If(intLoopF07036F11 = 15, Val(strW03(54)), If(intLoopF07036F11 = 16, Val(strW03(64)), If(intLoopF07036F11 = 17, Val(strW04(4)), If(intLoopF07036F11 = 18, Val(strW04(14)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0015 = " & If(intLoopF07036F11 = 1, Val(strW(5)), If(intLoopF07036F11 = 2, Val(strW(15)), If(intLoopF07036F11 = 3, Val(strW(25)), If(intLoopF07036F11 = 4, Val(strW(35)), If(intLoopF07036F11 = 5, Val(strW(45)), If(intLoopF07036F11 = 6, Val(strW(55)), If(intLoopF07036F11 = 7, Val(strW(65)), If(intLoopF07036F11 = 8, Val(strW02(5)), If(intLoopF07036F11 = 9, Val(strW02(15)), If(intLoopF07036F11 = 10, Val(strW03(5)), If(intLoopF07036F11 = 11, Val(strW03(15)), If(intLoopF07036F11 = 12, Val(strW03(25)), If(intLoopF07036F11 = 13, Val(strW03(35)), If(intLoopF07036F11 = 14, Val(strW03(45)), If(intLoopF07036F11 = 15, Val(strW03(55)), If(intLoopF07036F11 = 16, Val(strW03(65)), If(intLoopF07036F11 = 17, Val(strW04(5)), If(intLoopF07036F11 = 18, Val(strW04(15)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0016 = " & If(intLoopF07036F11 = 1, Val(strW(6)), If(intLoopF07036F11 = 2, Val(strW(16)), If(intLoopF07036F11 = 3, Val(strW(26)), If(intLoopF07036F11 = 4, Val(strW(36)), If(intLoopF07036F11 = 5, Val(strW(46)), If(intLoopF07036F11 = 6, Val(strW(56)), If(intLoopF07036F11 = 7, Val(strW(66)), If(intLoopF07036F11 = 8, Val(strW02(6)), If(intLoopF07036F11 = 9, Val(strW02(16)), If(intLoopF07036F11 = 10, Val(strW03(6)), If(intLoopF07036F11 = 11, Val(strW03(16)), If(intLoopF07036F11 = 12, Val(strW03(26)), If(intLoopF07036F11 = 13, Val(strW03(36)), If(intLoopF07036F11 = 14, Val(strW03(46)), If(intLoopF07036F11 = 15, Val(strW03(56)), If(intLoopF07036F11 = 16, Val(strW03(66)), If(intLoopF07036F11 = 17, Val(strW04(6)), If(intLoopF07036F11 = 18, Val(strW04(16)), 0))))))))))))))))))
                                ' J0017 is the offset-7 value divided by 100000, so "1234567"
                                ' becomes 12.34567. Every other J column is stored without
                                ' scaling.
                                strSQL = strSQL & ",J0017 = " & If(intLoopF07036F11 = 1, Val(strW(7)) / 100000, If(intLoopF07036F11 = 2, Val(strW(17)) / 100000, If(intLoopF07036F11 = 3, Val(strW(27)) / 100000, If(intLoopF07036F11 = 4, Val(strW(37)) / 100000, If(intLoopF07036F11 = 5, Val(strW(47)) / 100000, If(intLoopF07036F11 = 6, Val(strW(57)) / 100000, If(intLoopF07036F11 = 7, Val(strW(67)) / 100000, If(intLoopF07036F11 = 8, Val(strW02(7)) / 100000, If(intLoopF07036F11 = 9, Val(strW02(17)) / 100000, If(intLoopF07036F11 = 10, Val(strW03(7)) / 100000, If(intLoopF07036F11 = 11, Val(strW03(17)) / 100000, If(intLoopF07036F11 = 12, Val(strW03(27)) / 100000, If(intLoopF07036F11 = 13, Val(strW03(37)) / 100000, If(intLoopF07036F11 = 14, Val(strW03(47)) / 100000, If(intLoopF07036F11 = 15, Val(strW03(57)) / 100000, If(intLoopF07036F11 = 16, Val(strW03(67)) / 100000, If(intLoopF07036F11 = 17, Val(strW04(7)) / 100000, If(intLoopF07036F11 = 18, Val(strW04(17)) / 100000, 0))))))))))))))))))
                                strSQL = strSQL & ",J0018 = " & If(intLoopF07036F11 = 1, Val(strW(8)), If(intLoopF07036F11 = 2, Val(strW(18)), If(intLoopF07036F11 = 3, Val(strW(28)), If(intLoopF07036F11 = 4, Val(strW(38)), If(intLoopF07036F11 = 5, Val(strW(48)), If(intLoopF07036F11 = 6, Val(strW(58)), If(intLoopF07036F11 = 7, Val(strW(68)), If(intLoopF07036F11 = 8, Val(strW02(8)), If(intLoopF07036F11 = 9, Val(strW02(18)), If(intLoopF07036F11 = 10, Val(strW03(8)), If(intLoopF07036F11 = 11, Val(strW03(18)), If(intLoopF07036F11 = 12, Val(strW03(28)), If(intLoopF07036F11 = 13, Val(strW03(38)), If(intLoopF07036F11 = 14, Val(strW03(48)), If(intLoopF07036F11 = 15, Val(strW03(58)), If(intLoopF07036F11 = 16, Val(strW03(68)), If(intLoopF07036F11 = 17, Val(strW04(8)), If(intLoopF07036F11 = 18, Val(strW04(18)), 0))))))))))))))))))
                                strSQL = strSQL & ",J0019 = " & If(intLoopF07036F11 = 1, Val(strW(9)), If(intLoopF07036F11 = 2, Val(strW(19)), If(intLoopF07036F11 = 3, Val(strW(29)), If(intLoopF07036F11 = 4, Val(strW(39)), If(intLoopF07036F11 = 5, Val(strW(49)), If(intLoopF07036F11 = 6, Val(strW(59)), If(intLoopF07036F11 = 7, Val(strW(69)), If(intLoopF07036F11 = 8, Val(strW02(9)), If(intLoopF07036F11 = 9, Val(strW02(19)), If(intLoopF07036F11 = 10, Val(strW03(9)), If(intLoopF07036F11 = 11, Val(strW03(19)), If(intLoopF07036F11 = 12, Val(strW03(29)), If(intLoopF07036F11 = 13, Val(strW03(39)), If(intLoopF07036F11 = 14, Val(strW03(49)), If(intLoopF07036F11 = 15, Val(strW03(59)), If(intLoopF07036F11 = 16, Val(strW03(69)), If(intLoopF07036F11 = 17, Val(strW04(9)), If(intLoopF07036F11 = 18, Val(strW04(19)), 0))))))))))))))))))
                                ' SEL is reset to 0 on every write, whether the row was updated or
                                ' inserted.
                                strSQL = strSQL & ",SEL = 0"
                                ' CDATE is set to today's date, converted to text and quoted.
                                strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                                strSQL = strSQL & " WHERE "
                                ' Every existing row with this year, prefecture, HCD and row
                                ' number matches the key and is overwritten.
                                strSQL = strSQL & "CHKKEY = '" & Replace(strNENDO, "'", "''") & "'"
                                ' The value returned by ExecuteSql5 is treated as the number of
                                ' rows changed.
                                intRet = dbj.ExecuteSql5(strSQL)

                                '存在しない場合のみ追加
                                If intRet <= 0 Then
                                    ' The INSERT writes the same columns in the same order as the
                                    ' UPDATE above, so a column added to one statement must also
                                    ' be added to the other.
                                    strSQL = ""
                                    strSQL = strSQL & "Insert Into JISY08F31B"
                                    strSQL = strSQL & "  ("
                                    strSQL = strSQL & "NENDO"
                                    strSQL = strSQL & ",TUKI"
                                    strSQL = strSQL & ",TCD"
                                    strSQL = strSQL & ",HCD"
                                    strSQL = strSQL & ",DIV"
                                    strSQL = strSQL & ",CHKKEY"
                                    strSQL = strSQL & ",J0001"
                                    strSQL = strSQL & ",J0002"
                                    strSQL = strSQL & ",J0003"
                                    strSQL = strSQL & ",J0004"
                                    strSQL = strSQL & ",J0010"
                                    strSQL = strSQL & ",J0011"
                                    strSQL = strSQL & ",J0012"
                                    strSQL = strSQL & ",J0013"
                                    strSQL = strSQL & ",J0014"
                                    strSQL = strSQL & ",J0015"
                                    strSQL = strSQL & ",J0016"
                                    strSQL = strSQL & ",J0017"
                                    strSQL = strSQL & ",J0018"
                                    strSQL = strSQL & ",J0019"
                                    strSQL = strSQL & ",SEL"
                                    strSQL = strSQL & ",CDATE"
                                    strSQL = strSQL & ") Values "
                                    strSQL = strSQL & " ("
                                    ' These values follow the same order as the column list: NENDO
                                    ' text, a null TUKI, the unquoted prefecture and the
                                    ' three-digit HCD.
                                    strSQL = strSQL & " '" & str年度日 & "'"
                                    strSQL = strSQL & ", " & "null"
                                    strSQL = strSQL & "," & str事業所番号
                                    strSQL = strSQL & "," & Val(JISYFDW2(2, intCount)).ToString("000")
                                    ' The row number goes into DIV and the same CHKKEY is written,
                                    ' so the next run's UPDATE finds this row.
                                    strSQL = strSQL & "," & intLoopF07036F11
                                    strSQL = strSQL & ",'" & Replace(strNENDO, "'", "''") & "'"

                                    ' The code and its two-character pieces are built exactly as
                                    ' in the update branch.
                                    strSQL = strSQL & ", '" & str事業所.Trim.Replace("'", "''") & "'"
                                    strSQL = strSQL & ",'" & If(str事業所.Trim <> "", Mid(str事業所, 1, 2).Trim().Replace("'", "''"), "") & "'"
                                    strSQL = strSQL & ",'" & If(str事業所.Trim <> "", Mid(str事業所, 3, 2).Trim().Replace("'", "''"), "") & "'"
                                    strSQL = strSQL & ",'" & If(str事業所.Trim <> "", Mid(str事業所, 5, 2).Trim().Replace("'", "''"), "") & "'"

                                    If str年度.Trim <> "" And str事業所.Trim <> "" Then
                                        ' Here the lookup code is trimmed before use, as in the
                                        ' update branch.
                                        strSQL = strSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & str年度日 & "' AND 区分=2 AND CD='" & str事業所.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                    Else
                                        ' When the code is blank, an empty string is written, as
                                        ' in the UPDATE.
                                        strSQL = strSQL & "," & "''"
                                    End If

                                    ' These nine values repeat the block selection used for J0011
                                    ' to J0019 in the UPDATE; both branches must change together,
                                    ' or updated and inserted rows will differ.
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(1)), If(intLoopF07036F11 = 2, Val(strW(11)), If(intLoopF07036F11 = 3, Val(strW(21)), If(intLoopF07036F11 = 4, Val(strW(31)), If(intLoopF07036F11 = 5, Val(strW(41)), If(intLoopF07036F11 = 6, Val(strW(51)), If(intLoopF07036F11 = 7, Val(strW(61)), If(intLoopF07036F11 = 8, Val(strW02(1)), If(intLoopF07036F11 = 9, Val(strW02(11)), If(intLoopF07036F11 = 10, Val(strW03(1)), If(intLoopF07036F11 = 11, Val(strW03(11)), If(intLoopF07036F11 = 12, Val(strW03(21)), If(intLoopF07036F11 = 13, Val(strW03(31)), If(intLoopF07036F11 = 14, Val(strW03(41)), If(intLoopF07036F11 = 15, Val(strW03(51)), If(intLoopF07036F11 = 16, Val(strW03(61)), If(intLoopF07036F11 = 17, Val(strW04(1)), If(intLoopF07036F11 = 18, Val(strW04(11)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(2)), If(intLoopF07036F11 = 2, Val(strW(12)), If(intLoopF07036F11 = 3, Val(strW(22)), If(intLoopF07036F11 = 4, Val(strW(32)), If(intLoopF07036F11 = 5, Val(strW(42)), If(intLoopF07036F11 = 6, Val(strW(52)), If(intLoopF07036F11 = 7, Val(strW(62)), If(intLoopF07036F11 = 8, Val(strW02(2)), If(intLoopF07036F11 = 9, Val(strW02(12)), If(intLoopF07036F11 = 10, Val(strW03(2)), If(intLoopF07036F11 = 11, Val(strW03(12)), If(intLoopF07036F11 = 12, Val(strW03(22)), If(intLoopF07036F11 = 13, Val(strW03(32)), If(intLoopF07036F11 = 14, Val(strW03(42)), If(intLoopF07036F11 = 15, Val(strW03(52)), If(intLoopF07036F11 = 16, Val(strW03(62)), If(intLoopF07036F11 = 17, Val(strW04(2)), If(intLoopF07036F11 = 18, Val(strW04(12)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(3)), If(intLoopF07036F11 = 2, Val(strW(13)), If(intLoopF07036F11 = 3, Val(strW(23)), If(intLoopF07036F11 = 4, Val(strW(33)), If(intLoopF07036F11 = 5, Val(strW(43)), If(intLoopF07036F11 = 6, Val(strW(53)), If(intLoopF07036F11 = 7, Val(strW(63)), If(intLoopF07036F11 = 8, Val(strW02(3)), If(intLoopF07036F11 = 9, Val(strW02(13)), If(intLoopF07036F11 = 10, Val(strW03(3)), If(intLoopF07036F11 = 11, Val(strW03(13)), If(intLoopF07036F11 = 12, Val(strW03(23)), If(intLoopF07036F11 = 13, Val(strW03(33)), If(intLoopF07036F11 = 14, Val(strW03(43)), If(intLoopF07036F11 = 15, Val(strW03(53)), If(intLoopF07036F11 = 16, Val(strW03(63)), If(intLoopF07036F11 = 17, Val(strW04(3)), If(intLoopF07036F11 = 18, Val(strW04(13)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(4)), If(intLoopF07036F11 = 2, Val(strW(14)), If(intLoopF07036F11 = 3, Val(strW(24)), If(intLoopF07036F11 = 4, Val(strW(34)), If(intLoopF07036F11 = 5, Val(strW(44)), If(intLoopF07036F11 = 6, Val(strW(54)), If(intLoopF07036F11 = 7, Val(strW(64)), If(intLoopF07036F11 = 8, Val(strW02(4)), If(intLoopF07036F11 = 9, Val(strW02(14)), If(intLoopF07036F11 = 10, Val(strW03(4)), If(intLoopF07036F11 = 11, Val(strW03(14)), If(intLoopF07036F11 = 12, Val(strW03(24)), If(intLoopF07036F11 = 13, Val(strW03(34)), If(intLoopF07036F11 = 14, Val(strW03(44)), If(intLoopF07036F11 = 15, Val(strW03(54)), If(intLoopF07036F11 = 16, Val(strW03(64)), If(intLoopF07036F11 = 17, Val(strW04(4)), If(intLoopF07036F11 = 18, Val(strW04(14)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(5)), If(intLoopF07036F11 = 2, Val(strW(15)), If(intLoopF07036F11 = 3, Val(strW(25)), If(intLoopF07036F11 = 4, Val(strW(35)), If(intLoopF07036F11 = 5, Val(strW(45)), If(intLoopF07036F11 = 6, Val(strW(55)), If(intLoopF07036F11 = 7, Val(strW(65)), If(intLoopF07036F11 = 8, Val(strW02(5)), If(intLoopF07036F11 = 9, Val(strW02(15)), If(intLoopF07036F11 = 10, Val(strW03(5)), If(intLoopF07036F11 = 11, Val(strW03(15)), If(intLoopF07036F11 = 12, Val(strW03(25)), If(intLoopF07036F11 = 13, Val(strW03(35)), If(intLoopF07036F11 = 14, Val(strW03(45)), If(intLoopF07036F11 = 15, Val(strW03(55)), If(intLoopF07036F11 = 16, Val(strW03(65)), If(intLoopF07036F11 = 17, Val(strW04(5)), If(intLoopF07036F11 = 18, Val(strW04(15)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(6)), If(intLoopF07036F11 = 2, Val(strW(16)), If(intLoopF07036F11 = 3, Val(strW(26)), If(intLoopF07036F11 = 4, Val(strW(36)), If(intLoopF07036F11 = 5, Val(strW(46)), If(intLoopF07036F11 = 6, Val(strW(56)), If(intLoopF07036F11 = 7, Val(strW(66)), If(intLoopF07036F11 = 8, Val(strW02(6)), If(intLoopF07036F11 = 9, Val(strW02(16)), If(intLoopF07036F11 = 10, Val(strW03(6)), If(intLoopF07036F11 = 11, Val(strW03(16)), If(intLoopF07036F11 = 12, Val(strW03(26)), If(intLoopF07036F11 = 13, Val(strW03(36)), If(intLoopF07036F11 = 14, Val(strW03(46)), If(intLoopF07036F11 = 15, Val(strW03(56)), If(intLoopF07036F11 = 16, Val(strW03(66)), If(intLoopF07036F11 = 17, Val(strW04(6)), If(intLoopF07036F11 = 18, Val(strW04(16)), 0))))))))))))))))))
                                    ' The offset-7 value is divided by 100000 here as well, to
                                    ' match J0017 in the UPDATE.
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(7)) / 100000, If(intLoopF07036F11 = 2, Val(strW(17)) / 100000, If(intLoopF07036F11 = 3, Val(strW(27)) / 100000, If(intLoopF07036F11 = 4, Val(strW(37)) / 100000, If(intLoopF07036F11 = 5, Val(strW(47)) / 100000, If(intLoopF07036F11 = 6, Val(strW(57)) / 100000, If(intLoopF07036F11 = 7, Val(strW(67)) / 100000, If(intLoopF07036F11 = 8, Val(strW02(7)) / 100000, If(intLoopF07036F11 = 9, Val(strW02(17)) / 100000, If(intLoopF07036F11 = 10, Val(strW03(7)) / 100000, If(intLoopF07036F11 = 11, Val(strW03(17)) / 100000, If(intLoopF07036F11 = 12, Val(strW03(27)) / 100000, If(intLoopF07036F11 = 13, Val(strW03(37)) / 100000, If(intLoopF07036F11 = 14, Val(strW03(47)) / 100000, If(intLoopF07036F11 = 15, Val(strW03(57)) / 100000, If(intLoopF07036F11 = 16, Val(strW03(67)) / 100000, If(intLoopF07036F11 = 17, Val(strW04(7)) / 100000, If(intLoopF07036F11 = 18, Val(strW04(17)) / 100000, 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(8)), If(intLoopF07036F11 = 2, Val(strW(18)), If(intLoopF07036F11 = 3, Val(strW(28)), If(intLoopF07036F11 = 4, Val(strW(38)), If(intLoopF07036F11 = 5, Val(strW(48)), If(intLoopF07036F11 = 6, Val(strW(58)), If(intLoopF07036F11 = 7, Val(strW(68)), If(intLoopF07036F11 = 8, Val(strW02(8)), If(intLoopF07036F11 = 9, Val(strW02(18)), If(intLoopF07036F11 = 10, Val(strW03(8)), If(intLoopF07036F11 = 11, Val(strW03(18)), If(intLoopF07036F11 = 12, Val(strW03(28)), If(intLoopF07036F11 = 13, Val(strW03(38)), If(intLoopF07036F11 = 14, Val(strW03(48)), If(intLoopF07036F11 = 15, Val(strW03(58)), If(intLoopF07036F11 = 16, Val(strW03(68)), If(intLoopF07036F11 = 17, Val(strW04(8)), If(intLoopF07036F11 = 18, Val(strW04(18)), 0))))))))))))))))))
                                    strSQL = strSQL & "," & If(intLoopF07036F11 = 1, Val(strW(9)), If(intLoopF07036F11 = 2, Val(strW(19)), If(intLoopF07036F11 = 3, Val(strW(29)), If(intLoopF07036F11 = 4, Val(strW(39)), If(intLoopF07036F11 = 5, Val(strW(49)), If(intLoopF07036F11 = 6, Val(strW(59)), If(intLoopF07036F11 = 7, Val(strW(69)), If(intLoopF07036F11 = 8, Val(strW02(9)), If(intLoopF07036F11 = 9, Val(strW02(19)), If(intLoopF07036F11 = 10, Val(strW03(9)), If(intLoopF07036F11 = 11, Val(strW03(19)), If(intLoopF07036F11 = 12, Val(strW03(29)), If(intLoopF07036F11 = 13, Val(strW03(39)), If(intLoopF07036F11 = 14, Val(strW03(49)), If(intLoopF07036F11 = 15, Val(strW03(59)), If(intLoopF07036F11 = 16, Val(strW03(69)), If(intLoopF07036F11 = 17, Val(strW04(9)), If(intLoopF07036F11 = 18, Val(strW04(19)), 0))))))))))))))))))
                                    ' SEL starts at 0 for new rows, matching the value the UPDATE
                                    ' sets.
                                    strSQL = strSQL & "," & "0"
                                    strSQL = strSQL & ", '" & Date.Today & "'"
                                    strSQL = strSQL & ")"
                                    ' The result of the INSERT is not examined, and the loop moves
                                    ' on to the next column either way.
                                    intRet = dbj.ExecuteSql5(strSQL)
                                End If

                            End If

                        End If

                    End If

                Next intCount

            Next intLoopF07036F11

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' to the start of its message. Callers receive an exception rather than False when a
            ' statement or lookup fails.
            Throw New Exception("DJIY07036F11 " & ex.Message, ex)
        End Try

        ' Reached after both loops finish, so True is returned even when no column qualified and
        ' nothing was written.
        DJIY07036F11 = True

Exit_Block:

        Exit Function

    End Function

End Class
