' Writes report rows into JISY08F21F from the class's two-dimensional work array JISYFDW2, whose
' first index is the field and whose second is the row. For each category from 46 to 60 it scans
' the rows and keeps those that meet all of these: form Y07021FZ, record type 10, a year inside
' the given range, and an HCD that passes ワーク有. For a kept row it takes one nine-field block for
' the category. Categories 46 to 52 read the row itself, 53 to 59 read the record 11 row that
' ワーク参照1 returns for the same NENDO, TCD and HCD, and 60 reads the record 12 row. Each block
' becomes one UPDATE keyed on CHKKEY, run through dbj.ExecuteSql5, and an INSERT of the same
' values follows only when the UPDATE reports no rows. J0010 is filled by a Refer lookup, and any
' exception is rethrown with the method name in front.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Imports System

Partial Public Class FPDCLASSjH30

    '''-----------------------------------------------------------------------------------
    ''' <summary>
    '''     埋め込みします。（Y07021FZ用）</summary>
    ''' <returns>
    '''     True=埋込成功、False=埋込失敗</returns>
    '''-----------------------------------------------------------------------------------
    Public Function DJIY07021FZ14(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                   ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False until all fifteen category passes have finished. It becomes True
        ' only after the loop, and an exception leaves through the Catch instead of returning a
        ' value.
        DJIY07021FZ14 = False
        ' The Try covers the whole body. Every parsing, lookup or database error inside the nested
        ' loops reaches the single Catch at the end.
        Try
            ' Holds one statement at a time: the UPDATE for a row, then the INSERT when the UPDATE
            ' found nothing.
            Dim sSql As String
            ' Eight-character yyyyMMdd text for 1 January of the row's year. Field 0 is read with
            ' Val and 2000 is added, so it must hold a two-digit year. "18" gives "20180101", a
            ' non-numeric value gives "20000101", and a four-digit "2018" would give year 4018.
            Dim ﾃﾞﾌｫﾙﾄ年度 As String
            ' Declared as String but assigned a DateTime. Under Option Strict Off the date is
            ' turned into text in the current culture's format. That same text is compared with
            ' the range bounds, written to NENDO and used in the Refer filter. It is also parsed
            ' back to get the four-digit year for CHKKEY.
            Dim 年度 As String
            ' Holds the category as text, such as "46". Under Option Strict Off, the comparisons
            ' 件数 = 46 below convert that text to a number, so each one matches exactly one
            ' category. The same text is parsed for the last two CHKKEY digits and written as DIV.
            Dim 件数 As String
            ' The category drives the outer loop from 46 to 60. Each value selects one nine-field
            ' block and gives one two-digit CHKKEY suffix.
            Dim 区分 As Integer
            ' Copied from the parameter for each matching row and used only when building CHKKEY.
            Dim 取得区分 As String

            Dim 年度範囲 As String
            ' The key is built from the year, the parameter, HCD and the category. It does not
            ' include the TCD in field 1. So two source rows with the same year and HCD but
            ' different field 1 values give the same key in each category, and the later row's
            ' UPDATE overwrites what the earlier one wrote.
            Dim chkkey As String

            ' Without the work array there is nothing to walk. This is the only path that returns
            ' False, because every failure below is thrown.
            If JISYFDW2 Is Nothing Then
                ' In this case nothing is read or written, and no exception is raised.
                Return False
            End If

            ' This only gives the text a starting value. The statement is rebuilt from empty
            ' before each UPDATE and each INSERT.
            sSql = ""
            区分 = 46

            ' Category is the outer loop, so every row of the work array is scanned fifteen times.
            ' For a matching row, the two ワーク参照1 lookups run again in each pass. Each pass writes
            ' at most one report row per source row.
            Do While 区分 <= 60

                ' Rows are the second dimension of JISYFDW2, so GetLength(1) is the row count.
                ' Fields 0 to 3 and 7 are read for every non-empty row. A row that passes all the
                ' filters is read up to field 87, so the first dimension needs at least 88
                ' entries, or the index error is rethrown by the Catch.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first row whose year field is Nothing or empty ends the scan for this
                    ' category. Rows after it are never read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        ' Exit For leaves only the row loop. The next category starts again from
                        ' row 0, so the same empty row stops every one of the fifteen passes.
                        Exit For
                    End If

                    ﾃﾞﾌｫﾙﾄ年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    年度 = DateTime.Parse(ﾃﾞﾌｫﾙﾄ年度.Substring(0, 4) & "/" & ﾃﾞﾌｫﾙﾄ年度.Substring(4, 2) & "/" & ﾃﾞﾌｫﾙﾄ年度.Substring(6, 2))

                    ' The bounds are compared as text, not as dates, so they must be written in
                    ' the same format as 年度 for the range to work. All three conditions are
                    ' evaluated even when the first one fails.
                    If JISYFDW2(7, i) = "Y07021FZ" And JISYFDW2(3, i) = "10" And 年度 >= g開始年度 And 年度 <= g終了年度 Then

                        取得区分 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        件数 = 区分

                        '保健事業マスタとの照合
                        年度範囲 = DateTime.Parse(年度).ToString("yyyy") & "000000"
                        ' CHKKEY is the only column the UPDATE matches on, so it alone decides
                        ' whether a row is overwritten or a new one is inserted. Its parts are the
                        ' year plus six zeros, the parameter as passed, field 2 as three digits, and
                        ' the category in two digits. Year 2018 with "13", "001" and 46 gives
                        ' "20180000001300146". Unlike TCD, the parameter is not padded, so "13" and
                        ' "013" give different keys.
                        chkkey = 年度範囲 & 取得区分 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(件数).ToString("00")

                        ' A row is written only when ワーク有 returns True for its HCD against 保険者マスタ
                        ' with SEL=1. For any other row nothing is updated or inserted.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' JW1 holds fields 8 to 87 of the row. Each category uses a block of
                            ' nine fields: the code first, then eight values. Categories 46 to 52
                            ' sit in JW1 at offset (category − 46) × 9, 53 to 59 sit in JW2 at
                            ' (category − 53) × 9, and 60 sits at offset 0 of JW3. For 49 the code
                            ' is JW1(27) and the values are JW1(28) to JW1(35).
                            Dim JW1() As String = New String() {
                                JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                                JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                                JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                                JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                                JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                                JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                                JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                                JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                            '国保の計
                            Dim JW2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=11 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            '後期の計
                            Dim JW3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' This is the same selection as the J0001 expressions below. If the
                            ' block layout changes, this line, both J0001 expressions and every
                            ' value column in the UPDATE and the INSERT must change together. The
                            ' " " fallback is never reached, because 区分 only runs from 46 to 60.
                            Dim 事業分類コード As String = If(件数 = 46, JW1(0), If(件数 = 47, JW1(9), If(件数 = 48, JW1(18), If(件数 = 49, JW1(27), If(件数 = 50, JW1(36), If(件数 = 51, JW1(45), If(件数 = 52, JW1(54),
                                                If(件数 = 53, JW2(0), If(件数 = 54, JW2(9), If(件数 = 55, JW2(18), If(件数 = 56, JW2(27), If(件数 = 57, JW2(36), If(件数 = 58, JW2(45), If(件数 = 59, JW2(54),
                                                If(件数 = 60, JW3(0), " ")))))))))))))))
                            ' Reached once the category's block has been chosen. Both statements
                            ' are built only from 年度, the parameter, HCD, CHKKEY, 事業分類コード and the
                            ' block in JW1, JW2 or JW3, so the UPDATE and the INSERT carry the
                            ' same values.
                            sSql = ""
                            ' The UPDATE sets the same twenty-two columns that the INSERT
                            ' supplies. Whichever statement runs, the row ends up with the same
                            ' values, and CDATE records the day of that write.
                            sSql = sSql & "UPDATE JISY08F21F"
                            sSql = sSql & "   SET "
                            ' NENDO receives the date text in 年度, not the two-digit year from
                            ' field 0. A row with "18" stores the current culture's text for 1
                            ' January 2018.
                            sSql = sSql & "NENDO = " & "'" & 年度 & "'"
                            ' TUKI is always null for these rows.
                            sSql = sSql & ",TUKI = null"
                            ' The parameter is read with Val and padded to two digits, so "7"
                            ' becomes 07. HCD is padded to three digits in the same way.
                            sSql = sSql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            ' Val reads only leading digits, so "12" and "012" both become 012,
                            ' and a non-numeric HCD becomes 000. CHKKEY pads HCD in the same way,
                            ' so those two inputs also share a key.
                            sSql = sSql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is the category, 46 to 60, written as an unquoted number from
                            ' the text in 件数.
                            sSql = sSql & ",DIV = " & 件数
                            ' Single quotes are doubled in every text value so that it stays
                            ' inside its SQL literal.
                            sSql = sSql & ",CHKKEY = " & "'" & chkkey.Replace("'", "''") & "'"
                            ' The code is trimmed only for J0001. 事業分類コード keeps any padding for
                            ' the Mid splits below, so " 0102" is stored here as "0102". If the
                            ' chosen slot holds Nothing, Trim throws and the Catch rethrows the
                            ' error.
                            sSql = sSql & ",J0001 = " & "'" & If(件数 = 46, JW1(0), If(件数 = 47, JW1(9), If(件数 = 48, JW1(18), If(件数 = 49, JW1(27), If(件数 = 50, JW1(36), If(件数 = 51, JW1(45), If(件数 = 52, JW1(54),
                                                If(件数 = 53, JW2(0), If(件数 = 54, JW2(9), If(件数 = 55, JW2(18), If(件数 = 56, JW2(27), If(件数 = 57, JW2(36), If(件数 = 58, JW2(45), If(件数 = 59, JW2(54),
                                                If(件数 = 60, JW3(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' The code is split into three two-character parts taken from the
                            ' untrimmed value. A non-blank code shorter than six characters gives
                            ' shorter or empty parts. For "010203" the parts are "01", "02" and "03".
                            sSql = sSql & ",J0002 = " & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            ' Characters 3 and 4 of the code. With the four-character code "0102"
                            ' this part is "02", and J0004 becomes an empty string.
                            sSql = sSql & ",J0003 = " & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            ' Characters 5 and 6. Anything past the sixth character does not reach
                            ' J0002 to J0004, although J0001 keeps the whole trimmed code. For
                            ' "01020304" this part is "03" and "04" appears only in J0001.
                            sSql = sSql & ",J0004 = " & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' ﾃﾞﾌｫﾙﾄ年度 is never blank here, so in practice only a blank code leads
                            ' to an empty J0010.
                            If ﾃﾞﾌｫﾙﾄ年度.Trim <> "" And 事業分類コード.Trim <> "" Then
                                ' This looks up 中名称 for this year's text, 区分=2 and the trimmed
                                ' code, as the INSERT branch does.
                                sSql = sSql & ",J0010 = " & "'" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & 事業分類コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank code gives an empty J0010 without calling Refer.
                                sSql = sSql & ",J0010 = ''"
                            End If
                            ' Val turns a blank or non-numeric field into 0, so missing values are
                            ' stored as 0 rather than null.
                            sSql = sSql & ",J0011 = " & If(件数 = 46, Val(JW1(1)),
                                                                        If(件数 = 47, Val(JW1(10)),
                                                                        If(件数 = 48, Val(JW1(19)),
                                                                        If(件数 = 49, Val(JW1(28)),
                                                                        If(件数 = 50, Val(JW1(37)),
                                                                        If(件数 = 51, Val(JW1(46)),
                                                                        If(件数 = 52, Val(JW1(55)),
                                                                        If(件数 = 53, Val(JW2(1)),
                                                                        If(件数 = 54, Val(JW2(10)),
                                                                        If(件数 = 55, Val(JW2(19)),
                                                                        If(件数 = 56, Val(JW2(28)),
                                                                        If(件数 = 57, Val(JW2(37)),
                                                                        If(件数 = 58, Val(JW2(46)),
                                                                        If(件数 = 59, Val(JW2(55)),
                                                                        If(件数 = 60, Val(JW3(1)),
                                                                        0)))))))))))))))

                            ' Each value column reads a fixed position inside the category's
                            ' block. J0011 takes position 1 and J0012 position 2, and so on up to
                            ' J0019 at position 8. For category 52 the block starts at JW1(54), so
                            ' J0012 reads JW1(56).
                            sSql = sSql & ",J0012 = " & If(件数 = 46, Val(JW1(2)),
                                                                        If(件数 = 47, Val(JW1(11)),
                                                                        If(件数 = 48, Val(JW1(20)),
                                                                        If(件数 = 49, Val(JW1(29)),
                                                                        If(件数 = 50, Val(JW1(38)),
                                                                        If(件数 = 51, Val(JW1(47)),
                                                                        If(件数 = 52, Val(JW1(56)),
                                                                        If(件数 = 53, Val(JW2(2)),
                                                                        If(件数 = 54, Val(JW2(11)),
                                                                        If(件数 = 55, Val(JW2(20)),
                                                                        If(件数 = 56, Val(JW2(29)),
                                                                        If(件数 = 57, Val(JW2(38)),
                                                                        If(件数 = 58, Val(JW2(47)),
                                                                        If(件数 = 59, Val(JW2(56)),
                                                                        If(件数 = 60, Val(JW3(2)),
                                                                        0)))))))))))))))

                            ' Position 3 of the block. For category 53 the block starts at JW2(0),
                            ' so this reads JW2(3).
                            sSql = sSql & ",J0013 = " & If(件数 = 46, Val(JW1(3)),
                                                                        If(件数 = 47, Val(JW1(12)),
                                                                        If(件数 = 48, Val(JW1(21)),
                                                                        If(件数 = 49, Val(JW1(30)),
                                                                        If(件数 = 50, Val(JW1(39)),
                                                                        If(件数 = 51, Val(JW1(48)),
                                                                        If(件数 = 52, Val(JW1(57)),
                                                                        If(件数 = 53, Val(JW2(3)),
                                                                        If(件数 = 54, Val(JW2(12)),
                                                                        If(件数 = 55, Val(JW2(21)),
                                                                        If(件数 = 56, Val(JW2(30)),
                                                                        If(件数 = 57, Val(JW2(39)),
                                                                        If(件数 = 58, Val(JW2(48)),
                                                                        If(件数 = 59, Val(JW2(57)),
                                                                        If(件数 = 60, Val(JW3(3)),
                                                                        0)))))))))))))))

                            ' Position 4. Category 60 has only one block, at the start of JW3, so
                            ' it reads JW3(4).
                            sSql = sSql & ",J0014 = " & If(件数 = 46, Val(JW1(4)),
                                                                        If(件数 = 47, Val(JW1(13)),
                                                                        If(件数 = 48, Val(JW1(22)),
                                                                        If(件数 = 49, Val(JW1(31)),
                                                                        If(件数 = 50, Val(JW1(40)),
                                                                        If(件数 = 51, Val(JW1(49)),
                                                                        If(件数 = 52, Val(JW1(58)),
                                                                        If(件数 = 53, Val(JW2(4)),
                                                                        If(件数 = 54, Val(JW2(13)),
                                                                        If(件数 = 55, Val(JW2(22)),
                                                                        If(件数 = 56, Val(JW2(31)),
                                                                        If(件数 = 57, Val(JW2(40)),
                                                                        If(件数 = 58, Val(JW2(49)),
                                                                        If(件数 = 59, Val(JW2(58)),
                                                                        If(件数 = 60, Val(JW3(4)),
                                                                        0)))))))))))))))

                            ' Position 5. For category 47 the block starts at JW1(9), giving
                            ' JW1(14).
                            sSql = sSql & ",J0015 = " & If(件数 = 46, Val(JW1(5)),
                                                                        If(件数 = 47, Val(JW1(14)),
                                                                        If(件数 = 48, Val(JW1(23)),
                                                                        If(件数 = 49, Val(JW1(32)),
                                                                        If(件数 = 50, Val(JW1(41)),
                                                                        If(件数 = 51, Val(JW1(50)),
                                                                        If(件数 = 52, Val(JW1(59)),
                                                                        If(件数 = 53, Val(JW2(5)),
                                                                        If(件数 = 54, Val(JW2(14)),
                                                                        If(件数 = 55, Val(JW2(23)),
                                                                        If(件数 = 56, Val(JW2(32)),
                                                                        If(件数 = 57, Val(JW2(41)),
                                                                        If(件数 = 58, Val(JW2(50)),
                                                                        If(件数 = 59, Val(JW2(59)),
                                                                        If(件数 = 60, Val(JW3(5)),
                                                                        0)))))))))))))))

                            ' J0016 is always written as 0 and never taken from the work data.
                            sSql = sSql & ",J0016 = " & 0

                            ' This value is stored divided by 100000, so "250000" becomes 2.5. The
                            ' Double is turned into text with the current culture's number format,
                            ' so the statement relies on '.' being the decimal separator.
                            sSql = sSql & ",J0017 = " & If(件数 = 46, Val(JW1(6)) / 100000,
                                                                        If(件数 = 47, Val(JW1(15)) / 100000,
                                                                        If(件数 = 48, Val(JW1(24)) / 100000,
                                                                        If(件数 = 49, Val(JW1(33)) / 100000,
                                                                        If(件数 = 50, Val(JW1(42)) / 100000,
                                                                        If(件数 = 51, Val(JW1(51)) / 100000,
                                                                        If(件数 = 52, Val(JW1(60)) / 100000,
                                                                        If(件数 = 53, Val(JW2(6)) / 100000,
                                                                        If(件数 = 54, Val(JW2(15)) / 100000,
                                                                        If(件数 = 55, Val(JW2(24)) / 100000,
                                                                        If(件数 = 56, Val(JW2(33)) / 100000,
                                                                        If(件数 = 57, Val(JW2(42)) / 100000,
                                                                        If(件数 = 58, Val(JW2(51)) / 100000,
                                                                        If(件数 = 59, Val(JW2(60)) / 100000,
                                                                        If(件数 = 60, Val(JW3(6)) / 100000,
                                                                        0)))))))))))))))

                            ' Position 7. Positions 1 to 5 fill J0011 to J0015 and position 6
                            ' fills J0017, so no block field is used for J0016.
                            sSql = sSql & ",J0018 = " & If(件数 = 46, Val(JW1(7)),
                                                                        If(件数 = 47, Val(JW1(16)),
                                                                        If(件数 = 48, Val(JW1(25)),
                                                                        If(件数 = 49, Val(JW1(34)),
                                                                        If(件数 = 50, Val(JW1(43)),
                                                                        If(件数 = 51, Val(JW1(52)),
                                                                        If(件数 = 52, Val(JW1(61)),
                                                                        If(件数 = 53, Val(JW2(7)),
                                                                        If(件数 = 54, Val(JW2(16)),
                                                                        If(件数 = 55, Val(JW2(25)),
                                                                        If(件数 = 56, Val(JW2(34)),
                                                                        If(件数 = 57, Val(JW2(43)),
                                                                        If(件数 = 58, Val(JW2(52)),
                                                                        If(件数 = 59, Val(JW2(61)),
                                                                        If(件数 = 60, Val(JW3(7)),
                                                                        0)))))))))))))))
                            ' Position 8, the last field of the block. For category 52 this is
                            ' JW1(62), which is field 70 of the source row, since JW1 starts at
                            ' field 8.
                            sSql = sSql & ",J0019 = " & If(件数 = 46, Val(JW1(8)),
                                                                        If(件数 = 47, Val(JW1(17)),
                                                                        If(件数 = 48, Val(JW1(26)),
                                                                        If(件数 = 49, Val(JW1(35)),
                                                                        If(件数 = 50, Val(JW1(44)),
                                                                        If(件数 = 51, Val(JW1(53)),
                                                                        If(件数 = 52, Val(JW1(62)),
                                                                        If(件数 = 53, Val(JW2(8)),
                                                                        If(件数 = 54, Val(JW2(17)),
                                                                        If(件数 = 55, Val(JW2(26)),
                                                                        If(件数 = 56, Val(JW2(35)),
                                                                        If(件数 = 57, Val(JW2(44)),
                                                                        If(件数 = 58, Val(JW2(53)),
                                                                        If(件数 = 59, Val(JW2(62)),
                                                                        If(件数 = 60, Val(JW3(8)),
                                                                        0)))))))))))))))
                            ' SEL is reset to 0 each time a row is written, on update and insert
                            ' alike.
                            sSql = sSql & ",SEL = " & 0
                            ' Date.Today goes in as text in the current culture's date format, so
                            ' the database must accept that format. The date is refreshed on every
                            ' update, not only on insert.
                            sSql = sSql & ",CDATE = " & "'" & Date.Today & "'"
                            sSql = sSql & " WHERE "
                            ' The key is quote-doubled here exactly as in the SET list, so the
                            ' UPDATE compares against the same text it writes.
                            sSql = sSql & "CHKKEY = " & "'" & chkkey.Replace("'", "''") & "'"

                            ' The UPDATE runs first. A result of zero or less is taken to mean no
                            ' row has this CHKKEY, and only then is a row inserted. Every row that
                            ' matches the key is overwritten, including its NENDO, TCD, HCD and
                            ' DIV.
                            If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
                                ' The UPDATE text is discarded, and the same variable now builds
                                ' the INSERT for a key that has no row yet.
                                sSql = ""
                                ' The column list and the Values list below must stay in the same
                                ' order, with twenty entries each. The values mirror the UPDATE
                                ' above.
                                sSql = sSql & "Insert Into JISY08F21F"
                                sSql = sSql & "  ("
                                ' The column names follow the order of the SET list in the UPDATE,
                                ' so the two statements can be checked side by side when a column
                                ' is added or moved.
                                sSql = sSql & "NENDO"
                                sSql = sSql & ",TUKI"
                                sSql = sSql & ",TCD"
                                sSql = sSql & ",HCD"
                                sSql = sSql & ",DIV"
                                sSql = sSql & ",CHKKEY"
                                sSql = sSql & ",J0001"
                                sSql = sSql & ",J0002"
                                sSql = sSql & ",J0003"
                                sSql = sSql & ",J0004"
                                sSql = sSql & ",J0010"
                                sSql = sSql & ",J0011"
                                sSql = sSql & ",J0012"
                                sSql = sSql & ",J0013"
                                sSql = sSql & ",J0014"
                                sSql = sSql & ",J0015"
                                sSql = sSql & ",J0016"
                                sSql = sSql & ",J0017"
                                sSql = sSql & ",J0018"
                                sSql = sSql & ",J0019"
                                sSql = sSql & ",SEL"
                                sSql = sSql & ",CDATE"
                                ' Twenty-two values follow, one for each column named above,
                                ' starting with NENDO.
                                sSql = sSql & ") Values  ("
                                ' NENDO is the same date text used in the range check and in the
                                ' UPDATE.
                                sSql = sSql & " " & "'" & 年度 & "'"
                                ' TUKI is inserted as null, matching the UPDATE.
                                sSql = sSql & ", " & "null"
                                ' TCD comes from the parameter through Val. "13" and "013" both
                                ' give 13 here, even though they give different CHKKEY values.
                                sSql = sSql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                ' HCD padded to three digits, the same form CHKKEY uses for it.
                                sSql = sSql & "," & Val(JISYFDW2(2, i)).ToString("000")
                                ' DIV is the category number from 件数.
                                sSql = sSql & "," & 件数
                                ' This is the key the UPDATE just failed to find. A later call
                                ' with the same year, parameter, HCD and category therefore
                                ' updates this row instead of inserting another.
                                sSql = sSql & "," & "'" & chkkey.Replace("'", "''") & "'"
                                ' The value is trimmed and quote-doubled, as J0001 is in the
                                ' UPDATE.
                                sSql = sSql & ", " & "'" & If(件数 = 46, JW1(0), If(件数 = 47, JW1(9), If(件数 = 48, JW1(18), If(件数 = 49, JW1(27), If(件数 = 50, JW1(36), If(件数 = 51, JW1(45), If(件数 = 52, JW1(54),
                                                If(件数 = 53, JW2(0), If(件数 = 54, JW2(9), If(件数 = 55, JW2(18), If(件数 = 56, JW2(27), If(件数 = 57, JW2(36), If(件数 = 58, JW2(45), If(件数 = 59, JW2(54),
                                                If(件数 = 60, JW3(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"

                                ' J0002 to J0004 repeat the UPDATE's two-character splits of the
                                ' untrimmed code. A blank code gives three empty strings.
                                sSql = sSql & "," & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                sSql = sSql & "," & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                sSql = sSql & "," & "'" & If(事業分類コード.Trim <> "", Mid(事業分類コード, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                ' The same test as in the UPDATE branch. Refer's result is
                                ' quote-doubled before it goes into the literal, so a name that
                                ' contains a quote stays inside it.
                                If ﾃﾞﾌｫﾙﾄ年度.Trim <> "" And 事業分類コード.Trim <> "" Then
                                    ' The code is trimmed before the lookup here.
                                    sSql = sSql & ", " & "'" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & 事業分類コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' Empty J0010 for a blank code, as in the UPDATE.
                                    sSql = sSql & ",''"
                                End If
                                ' Block position 1 for J0011, as in the UPDATE. Only the order of
                                ' these value expressions ties them to J0011 through J0019 in the
                                ' column list.
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(1)),
                                                                        If(件数 = 47, Val(JW1(10)),
                                                                        If(件数 = 48, Val(JW1(19)),
                                                                        If(件数 = 49, Val(JW1(28)),
                                                                        If(件数 = 50, Val(JW1(37)),
                                                                        If(件数 = 51, Val(JW1(46)),
                                                                        If(件数 = 52, Val(JW1(55)),
                                                                        If(件数 = 53, Val(JW2(1)),
                                                                        If(件数 = 54, Val(JW2(10)),
                                                                        If(件数 = 55, Val(JW2(19)),
                                                                        If(件数 = 56, Val(JW2(28)),
                                                                        If(件数 = 57, Val(JW2(37)),
                                                                        If(件数 = 58, Val(JW2(46)),
                                                                        If(件数 = 59, Val(JW2(55)),
                                                                        If(件数 = 60, Val(JW3(1)),
                                                                        0)))))))))))))))

                                ' Block position 2, for J0012.
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(2)),
                                                                        If(件数 = 47, Val(JW1(11)),
                                                                        If(件数 = 48, Val(JW1(20)),
                                                                        If(件数 = 49, Val(JW1(29)),
                                                                        If(件数 = 50, Val(JW1(38)),
                                                                        If(件数 = 51, Val(JW1(47)),
                                                                        If(件数 = 52, Val(JW1(56)),
                                                                        If(件数 = 53, Val(JW2(2)),
                                                                        If(件数 = 54, Val(JW2(11)),
                                                                        If(件数 = 55, Val(JW2(20)),
                                                                        If(件数 = 56, Val(JW2(29)),
                                                                        If(件数 = 57, Val(JW2(38)),
                                                                        If(件数 = 58, Val(JW2(47)),
                                                                        If(件数 = 59, Val(JW2(56)),
                                                                        If(件数 = 60, Val(JW3(2)),
                                                                        0)))))))))))))))

                                ' Block position 3, for J0013. For category 49 this is JW1(27 + 3)
                                ' = JW1(30).
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(3)),
                                                                        If(件数 = 47, Val(JW1(12)),
                                                                        If(件数 = 48, Val(JW1(21)),
                                                                        If(件数 = 49, Val(JW1(30)),
                                                                        If(件数 = 50, Val(JW1(39)),
                                                                        If(件数 = 51, Val(JW1(48)),
                                                                        If(件数 = 52, Val(JW1(57)),
                                                                        If(件数 = 53, Val(JW2(3)),
                                                                        If(件数 = 54, Val(JW2(12)),
                                                                        If(件数 = 55, Val(JW2(21)),
                                                                        If(件数 = 56, Val(JW2(30)),
                                                                        If(件数 = 57, Val(JW2(39)),
                                                                        If(件数 = 58, Val(JW2(48)),
                                                                        If(件数 = 59, Val(JW2(57)),
                                                                        If(件数 = 60, Val(JW3(3)),
                                                                        0)))))))))))))))

                                ' Block position 4, for J0014.
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(4)),
                                                                        If(件数 = 47, Val(JW1(13)),
                                                                        If(件数 = 48, Val(JW1(22)),
                                                                        If(件数 = 49, Val(JW1(31)),
                                                                        If(件数 = 50, Val(JW1(40)),
                                                                        If(件数 = 51, Val(JW1(49)),
                                                                        If(件数 = 52, Val(JW1(58)),
                                                                        If(件数 = 53, Val(JW2(4)),
                                                                        If(件数 = 54, Val(JW2(13)),
                                                                        If(件数 = 55, Val(JW2(22)),
                                                                        If(件数 = 56, Val(JW2(31)),
                                                                        If(件数 = 57, Val(JW2(40)),
                                                                        If(件数 = 58, Val(JW2(49)),
                                                                        If(件数 = 59, Val(JW2(58)),
                                                                        If(件数 = 60, Val(JW3(4)),
                                                                        0)))))))))))))))

                                ' Block position 5, for J0015. For category 60 this is JW3(5).
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(5)),
                                                                        If(件数 = 47, Val(JW1(14)),
                                                                        If(件数 = 48, Val(JW1(23)),
                                                                        If(件数 = 49, Val(JW1(32)),
                                                                        If(件数 = 50, Val(JW1(41)),
                                                                        If(件数 = 51, Val(JW1(50)),
                                                                        If(件数 = 52, Val(JW1(59)),
                                                                        If(件数 = 53, Val(JW2(5)),
                                                                        If(件数 = 54, Val(JW2(14)),
                                                                        If(件数 = 55, Val(JW2(23)),
                                                                        If(件数 = 56, Val(JW2(32)),
                                                                        If(件数 = 57, Val(JW2(41)),
                                                                        If(件数 = 58, Val(JW2(50)),
                                                                        If(件数 = 59, Val(JW2(59)),
                                                                        If(件数 = 60, Val(JW3(5)),
                                                                        0)))))))))))))))

                                ' J0016 is always 0, as in the UPDATE.
                                sSql = sSql & "," & "0"

                                ' Block position 6, divided by 100000, for J0017. A field of
                                ' "1234567" is written as 12.34567, and a blank field as 0.
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(6)) / 100000,
                                                                        If(件数 = 47, Val(JW1(15)) / 100000,
                                                                        If(件数 = 48, Val(JW1(24)) / 100000,
                                                                        If(件数 = 49, Val(JW1(33)) / 100000,
                                                                        If(件数 = 50, Val(JW1(42)) / 100000,
                                                                        If(件数 = 51, Val(JW1(51)) / 100000,
                                                                        If(件数 = 52, Val(JW1(60)) / 100000,
                                                                        If(件数 = 53, Val(JW2(6)) / 100000,
                                                                        If(件数 = 54, Val(JW2(15)) / 100000,
                                                                        If(件数 = 55, Val(JW2(24)) / 100000,
                                                                        If(件数 = 56, Val(JW2(33)) / 100000,
                                                                        If(件数 = 57, Val(JW2(42)) / 100000,
                                                                        If(件数 = 58, Val(JW2(51)) / 100000,
                                                                        If(件数 = 59, Val(JW2(60)) / 100000,
                                                                        If(件数 = 60, Val(JW3(6)) / 100000,
                                                                        0)))))))))))))))

                                ' Block position 7, for J0018.
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(7)),
                                                                        If(件数 = 47, Val(JW1(16)),
                                                                        If(件数 = 48, Val(JW1(25)),
                                                                        If(件数 = 49, Val(JW1(34)),
                                                                        If(件数 = 50, Val(JW1(43)),
                                                                        If(件数 = 51, Val(JW1(52)),
                                                                        If(件数 = 52, Val(JW1(61)),
                                                                        If(件数 = 53, Val(JW2(7)),
                                                                        If(件数 = 54, Val(JW2(16)),
                                                                        If(件数 = 55, Val(JW2(25)),
                                                                        If(件数 = 56, Val(JW2(34)),
                                                                        If(件数 = 57, Val(JW2(43)),
                                                                        If(件数 = 58, Val(JW2(52)),
                                                                        If(件数 = 59, Val(JW2(61)),
                                                                        If(件数 = 60, Val(JW3(7)),
                                                                        0)))))))))))))))

                                ' Block position 8, for J0019. For category 60 this is JW3(8).
                                sSql = sSql & "," & If(件数 = 46, Val(JW1(8)),
                                                                        If(件数 = 47, Val(JW1(17)),
                                                                        If(件数 = 48, Val(JW1(26)),
                                                                        If(件数 = 49, Val(JW1(35)),
                                                                        If(件数 = 50, Val(JW1(44)),
                                                                        If(件数 = 51, Val(JW1(53)),
                                                                        If(件数 = 52, Val(JW1(62)),
                                                                        If(件数 = 53, Val(JW2(8)),
                                                                        If(件数 = 54, Val(JW2(17)),
                                                                        If(件数 = 55, Val(JW2(26)),
                                                                        If(件数 = 56, Val(JW2(35)),
                                                                        If(件数 = 57, Val(JW2(44)),
                                                                        If(件数 = 58, Val(JW2(53)),
                                                                        If(件数 = 59, Val(JW2(62)),
                                                                        If(件数 = 60, Val(JW3(8)),
                                                                        0)))))))))))))))
                                ' SEL is 0, as in the UPDATE.
                                sSql = sSql & "," & "0"
                                ' CDATE is today's date as culture text, the same value the UPDATE
                                ' would set on that day.
                                sSql = sSql & ", " & "'" & Date.Today & "'"
                                ' Closes the Values list after the twenty-second value.
                                sSql = sSql & ")"

                                ' The row count returned by the INSERT does not change the flow,
                                ' and the scan moves on to the next row either way. Only an
                                ' exception from ExecuteSql5 or from CInt stops the loops, and the
                                ' Catch then rethrows it.
                                If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
                                End If

                            End If

                        End If
                    End If
                Next i

                区分 = 区分 + 1
            Loop

        Catch ex As Exception
            ' Every error is rethrown with the method name in front and the original exception
            ' kept as InnerException. This includes errors that occur partway through a category.
            Throw New Exception("DJIY07021FZ14 " & ex.Message, ex)

        End Try

        ' True is returned even when no row passed the filters and nothing was written.
        DJIY07021FZ14 = True

    End Function

End Class
