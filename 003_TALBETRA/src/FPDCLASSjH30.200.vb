' Converts rows of the shared two-dimensional work array JISYFDW2 into records of table
' JISY08F41C. It writes one record per category, 1 to 18, for every REC=01 row of form Y07043F
' whose year lies in the given range and whose insurer passes the ワーク有 check against the insurer
' master. For each such row the method copies the row's fields into wREST2 and fetches the
' matching REC=02, 03 and 04 rows through ワーク参照1. For the current category it then picks a
' ten-field block from one of these four sources. From that block it builds an UPDATE keyed on
' CHKKEY and runs it through dbj.ExecuteSql5; it builds and runs an INSERT with the same values
' only when the update reports no changed row. Besides the array, the method depends on the class
' members dbj, ワーク有, ワーク参照1 and Refer, and Option Explicit On requires every variable below to be
' declared before use.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '事業所年度更新（Ｙ０７０４３Ｆ）
    Public Function DJIY07043F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False when the work array is Nothing, and becomes True only after all
        ' 18 category passes finish without an exception.
        DJIY07043F11 = False

        ' Every step from the work-array check to the last database call sits inside this block. A
        ' failed lookup, parse, array index or statement therefore stops the whole run and comes
        ' out as the wrapped exception in the Catch below, never as a False result.
        Try
            '★ワーク取得（給付実績年度別件数Ｙ０７０４３Ｆワーク）
            If JISYFDW2 Is Nothing Then Exit Function

            ' wSQL holds one statement at a time. It is cleared before the update text is built
            ' and again before the insert text, so neither statement carries text over from the
            ' other or from the record written before it.
            Dim wSQL As String = ""
            ' i3 counts the categories 1 to 18 and is copied into wDIV2 for each qualifying row.
            ' All selectors, the DIV column and the key read the category only through wDIV2,
            ' never through i3 directly.
            Dim i3 As Integer
            ' The category loop is outside the row loop, so the whole work array is scanned 18
            ' times. Every qualifying row gets one record per category, and all category 1 records
            ' are written before any category 2 record. The AA, BB and CC lookups are repeated on
            ' every pass.
            For i3 = 1 To 18

                ' i is the row position in the second dimension of the work array. The three
                ' lookups for REC=02 to 04 receive it as i + 1, the position just after the REC=01
                ' row being processed.
                Dim i As Integer
                ' The second dimension of the work array indexes rows and the first indexes
                ' columns. Column 0 is the year, 1 the TCD used for lookups, 2 the insurer, 3 the
                ' REC and 7 the form.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose year column is Nothing or empty ends the scan for this
                    ' pass. Rows after it are never read, even if they hold data.
                    If JISYFDW2(0, i) Is Nothing Then Exit For
                    ' Because this scan starts again on every category pass, each pass stops at
                    ' the same blank row. The rows read are therefore identical for all 18
                    ' categories, and the array may be larger than the rows actually filled.
                    If JISYFDW2(0, i) = "" Then Exit For

                    ' wREST2 copies columns 8 onward of the current row, so the block for category
                    ' n of REC=01 starts at index (n - 1) * 10. For example, category 3 starts at
                    ' index 20 and its code sits in column 28.
                    Dim wREST2(79) As String
                    ' The copy reaches column 87, so the first dimension of the work array needs
                    ' at least 88 entries. A narrower array raises an index error, which the Catch
                    ' turns into the wrapped exception. Block 1 starts here: column 8 holds the
                    ' code of category 1, and columns 9 to 17 hold its nine values.
                    wREST2(0) = JISYFDW2(8, i)
                    wREST2(1) = JISYFDW2(9, i)
                    wREST2(2) = JISYFDW2(10, i)
                    wREST2(3) = JISYFDW2(11, i)
                    wREST2(4) = JISYFDW2(12, i)
                    wREST2(5) = JISYFDW2(13, i)
                    wREST2(6) = JISYFDW2(14, i)
                    wREST2(7) = JISYFDW2(15, i)
                    wREST2(8) = JISYFDW2(16, i)
                    wREST2(9) = JISYFDW2(17, i)
                    ' Index 10, taken from column 18, starts the block of category 2. Its code is
                    ' followed by the nine values for J0011 to J0019, taken from columns 19 to 27.
                    wREST2(10) = JISYFDW2(18, i)
                    wREST2(11) = JISYFDW2(19, i)
                    wREST2(12) = JISYFDW2(20, i)
                    wREST2(13) = JISYFDW2(21, i)
                    wREST2(14) = JISYFDW2(22, i)
                    wREST2(15) = JISYFDW2(23, i)
                    wREST2(16) = JISYFDW2(24, i)
                    wREST2(17) = JISYFDW2(25, i)
                    wREST2(18) = JISYFDW2(26, i)
                    wREST2(19) = JISYFDW2(27, i)
                    wREST2(20) = JISYFDW2(28, i)
                    wREST2(21) = JISYFDW2(29, i)
                    wREST2(22) = JISYFDW2(30, i)
                    wREST2(23) = JISYFDW2(31, i)
                    wREST2(24) = JISYFDW2(32, i)
                    wREST2(25) = JISYFDW2(33, i)
                    wREST2(26) = JISYFDW2(34, i)
                    wREST2(27) = JISYFDW2(35, i)
                    wREST2(28) = JISYFDW2(36, i)
                    wREST2(29) = JISYFDW2(37, i)
                    ' Index 30, from column 38, is the code of category 4. Its nine values come
                    ' from columns 39 to 47.
                    wREST2(30) = JISYFDW2(38, i)
                    wREST2(31) = JISYFDW2(39, i)
                    wREST2(32) = JISYFDW2(40, i)
                    wREST2(33) = JISYFDW2(41, i)
                    wREST2(34) = JISYFDW2(42, i)
                    wREST2(35) = JISYFDW2(43, i)
                    wREST2(36) = JISYFDW2(44, i)
                    wREST2(37) = JISYFDW2(45, i)
                    wREST2(38) = JISYFDW2(46, i)
                    wREST2(39) = JISYFDW2(47, i)
                    ' Index 40, from column 48, opens the block of category 5, with values from
                    ' columns 49 to 57.
                    wREST2(40) = JISYFDW2(48, i)
                    wREST2(41) = JISYFDW2(49, i)
                    wREST2(42) = JISYFDW2(50, i)
                    wREST2(43) = JISYFDW2(51, i)
                    wREST2(44) = JISYFDW2(52, i)
                    wREST2(45) = JISYFDW2(53, i)
                    wREST2(46) = JISYFDW2(54, i)
                    wREST2(47) = JISYFDW2(55, i)
                    wREST2(48) = JISYFDW2(56, i)
                    wREST2(49) = JISYFDW2(57, i)
                    ' Index 50, from column 58, opens the block of category 6, with values from
                    ' columns 59 to 67.
                    wREST2(50) = JISYFDW2(58, i)
                    wREST2(51) = JISYFDW2(59, i)
                    wREST2(52) = JISYFDW2(60, i)
                    wREST2(53) = JISYFDW2(61, i)
                    wREST2(54) = JISYFDW2(62, i)
                    wREST2(55) = JISYFDW2(63, i)
                    wREST2(56) = JISYFDW2(64, i)
                    wREST2(57) = JISYFDW2(65, i)
                    wREST2(58) = JISYFDW2(66, i)
                    wREST2(59) = JISYFDW2(67, i)
                    ' Index 60, from column 68, opens the block of category 7. This is the last
                    ' block read from the REC=01 row itself, and its values run through column 77.
                    wREST2(60) = JISYFDW2(68, i)
                    wREST2(61) = JISYFDW2(69, i)
                    wREST2(62) = JISYFDW2(70, i)
                    wREST2(63) = JISYFDW2(71, i)
                    wREST2(64) = JISYFDW2(72, i)
                    wREST2(65) = JISYFDW2(73, i)
                    wREST2(66) = JISYFDW2(74, i)
                    wREST2(67) = JISYFDW2(75, i)
                    wREST2(68) = JISYFDW2(76, i)
                    wREST2(69) = JISYFDW2(77, i)
                    wREST2(70) = JISYFDW2(78, i)
                    wREST2(71) = JISYFDW2(79, i)
                    wREST2(72) = JISYFDW2(80, i)
                    wREST2(73) = JISYFDW2(81, i)
                    wREST2(74) = JISYFDW2(82, i)
                    wREST2(75) = JISYFDW2(83, i)
                    wREST2(76) = JISYFDW2(84, i)
                    wREST2(77) = JISYFDW2(85, i)
                    wREST2(78) = JISYFDW2(86, i)
                    wREST2(79) = JISYFDW2(87, i)

                    ' 年度
                    Dim wNENDO As String = (VAL(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"

                    ' 年度
                    Dim wNENDOstr As String = System.DateTime.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))

                    ' wTCD is filled from the prefecture parameter and used only inside the key.
                    ' The statements read the parameter directly, so the key and the TCD column
                    ' always agree.
                    Dim wTCD As String
                    ' wCHKKEY is built once per row and category and then used three times: in the
                    ' update's SET list, in its WHERE clause and as the insert value.
                    Dim wCHKKEY As String
                    ' wDIV2 carries the category number of the record being written, and every
                    ' selector below branches on it.
                    Dim wDIV2 As String

                    ' AA, BB and CC are declared inside the row loop, but VB locals keep their
                    ' values between iterations. All three are reassigned by the lookups before
                    ' any selector reads them, so values left by an earlier row are never used.
                    Dim AA As String()
                    ' BB serves seven categories, 10 to 16, which is more than the other two
                    ' lookups.
                    Dim BB As String()
                    ' CC serves only categories 17 and 18.
                    Dim CC As String()
                    ' ListDATA2 keeps the category's code untrimmed. J0002 to J0004 are cut from
                    ' this raw text, while J0001 and the name lookup use its trimmed form.
                    Dim ListDATA2 As String

                    ' wNENDOstr is a DateTime converted implicitly to text, so it carries the
                    ' current culture's short-date format. The range test is a plain string
                    ' comparison, so g開始年度 and g終了年度 must be given in that same format for the
                    ' bounds to hold. Column 0 holds the year as an offset from 2000: "23" becomes
                    ' "20230101", which is parsed as 1 January 2023. Only REC=01 rows of form
                    ' Y07043F drive the writes; rows with REC 02 to 04 are reached through the
                    ' lookups below.
                    If JISYFDW2(7, i) = "Y07043F" And JISYFDW2(3, i) = "01" And
                        wNENDOstr >= g開始年度 And wNENDOstr <= g終了年度 Then

                        ' wTCD takes the prefecture parameter for every row. All records of one
                        ' run therefore share the same TCD part in their key, whatever column 1
                        ' holds.
                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV2 is a String holding the loop number 1 to 18. Comparisons such as
                        ' wDIV2 = 1 below convert it back to a number, and the key formats it as
                        ' "01" to "18".
                        wDIV2 = i3
                        ' For year 2023, prefecture "13", column 2 "005" and category 7 it is
                        ' "20230000001300507". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        wCHKKEY = System.DateTime.Parse(wNENDOstr).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV2).ToString("00")

                        ' A row whose insurer fails the ワーク有 check against 保険者マスタ with SEL=1 is
                        ' skipped on every category pass.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' The REC=02, 03 and 04 rows are matched on the same NENDO, TCD and
                            ' HCD as the REC=01 row, using the raw year text and column 1 for TCD.
                            ' The written TCD column and the key use the prefecture parameter
                            ' instead of column 1.
                            AA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=02 AND NENDO=" & JISYFDW2(0, i) &
                                                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' This is the same filter with REC=03, and its result feeds categories
                            ' 10 to 16 as seven blocks of ten fields starting at index 0. In all
                            ' three filters the year, TCD and HCD values are placed without
                            ' quotes, exactly as they appear in the row.
                            BB = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=03 AND NENDO=" & JISYFDW2(0, i) &
                                                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' This is the same filter with REC=04, and its result feeds categories
                            ' 17 and 18 from indexes 0 and 10.
                            CC = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=04 AND NENDO=" & JISYFDW2(0, i) &
                                                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' Categories 1 to 7 come from the REC=01 row itself, in blocks of ten
                            ' fields. Category 8 and 9 come from the REC=02 row, 10 to 16 from
                            ' REC=03, and 17 and 18 from REC=04, again ten fields apart. Within a
                            ' block, offset 0 is the business code and offsets 1 to 9 feed J0011
                            ' to J0019. Every selector below repeats this mapping, so a change to
                            ' it must be made in both the update and the insert. If() evaluates
                            ' only the chosen branch, so AA, BB and CC are indexed only for their
                            ' own categories. When they are used, AA and CC need at least 20
                            ' entries and BB at least 70.
                            ListDATA2 = If(wDIV2 = 1, wREST2(0),
                                        If(wDIV2 = 2, wREST2(10),
                                        If(wDIV2 = 3, wREST2(20),
                                        If(wDIV2 = 4, wREST2(30),
                                        If(wDIV2 = 5, wREST2(40),
                                        If(wDIV2 = 6, wREST2(50),
                                        If(wDIV2 = 7, wREST2(60),
                                        If(wDIV2 = 8, AA(0),
                                        If(wDIV2 = 9, AA(10),
                                        If(wDIV2 = 10, BB(0),
                                        If(wDIV2 = 11, BB(10),
                                        If(wDIV2 = 12, BB(20),
                                        If(wDIV2 = 13, BB(30),
                                        If(wDIV2 = 14, BB(40),
                                        If(wDIV2 = 15, BB(50),
                                        If(wDIV2 = 16, BB(60),
                                        If(wDIV2 = 17, CC(0),
                                        If(wDIV2 = 18, CC(10), " "))))))))))))))))))

                            ' The update is tried first for every category record. Its text is
                            ' rebuilt from scratch here because wSQL may still hold the insert of
                            ' the previous record.
                            wSQL = ""
                            wSQL = wSQL & "UPDATE JISY08F41C"
                            ' Each assignment after NENDO begins with its own comma. NENDO must
                            ' therefore stay first in the SET list, or whatever column replaces it
                            ' must be written without a leading comma.
                            wSQL = wSQL & "   SET "
                            ' NENDO is written as the same culture-formatted date text used in the
                            ' range test, always 1 January of the year. TUKI is always null.
                            wSQL = wSQL & "NENDO = '" & wNENDOstr & "'"
                            wSQL = wSQL & ",TUKI = null"
                            ' TCD and HCD are appended without quotes, so the prefecture parameter
                            ' must be numeric text. HCD is padded to three digits, so a column 2
                            ' value of "7" is written as 007.
                            wSQL = wSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wSQL = wSQL & ",HCD = " & VAL(JISYFDW2(2, i)).ToString("000")
                            ' DIV is written as the bare number, so category 7 is stored as 7,
                            ' while the key carries it as "07".
                            wSQL = wSQL & ",DIV = " & wDIV2
                            ' The key is written and matched with single quotes doubled, so both
                            ' places must build it the same way.
                            wSQL = wSQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                            ' J0001 stores the trimmed code. The " " fallback is never reached,
                            ' because wDIV2 is always 1 to 18.
                            wSQL = wSQL & ",J0001 = '" & If(wDIV2 = 1, wREST2(0),
                                        If(wDIV2 = 2, wREST2(10),
                                        If(wDIV2 = 3, wREST2(20),
                                        If(wDIV2 = 4, wREST2(30),
                                        If(wDIV2 = 5, wREST2(40),
                                        If(wDIV2 = 6, wREST2(50),
                                        If(wDIV2 = 7, wREST2(60),
                                        If(wDIV2 = 8, AA(0),
                                        If(wDIV2 = 9, AA(10),
                                        If(wDIV2 = 10, BB(0),
                                        If(wDIV2 = 11, BB(10),
                                        If(wDIV2 = 12, BB(20),
                                        If(wDIV2 = 13, BB(30),
                                        If(wDIV2 = 14, BB(40),
                                        If(wDIV2 = 15, BB(50),
                                        If(wDIV2 = 16, BB(60),
                                        If(wDIV2 = 17, CC(0),
                                        If(wDIV2 = 18, CC(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"

                            ' A nonblank code is split into three two-character parts. For
                            ' example, "123456" gives "12", "34" and "56". A shorter code gives
                            ' shorter or empty parts. A blank code writes empty parts. The code must
                            ' not be Nothing, since Trim is called on it.
                            wSQL = wSQL & ",J0002 = '" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            ' J0003 takes characters 3 and 4 of the untrimmed code. Leading spaces
                            ' shift all three pairs: " 12345" gives "1", "23" and "45" for J0002
                            ' to J0004, while J0001 stores "12345".
                            wSQL = wSQL & ",J0003 = '" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            ' J0004 takes characters 5 and 6. Mid returns an empty string when the
                            ' start lies past the end of the text, so a code of "1234" leaves
                            ' J0004 empty.
                            wSQL = wSQL & ",J0004 = '" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 5, 2).Trim.Replace("'", "''"), "") & "'"

                            ' wNENDO always holds at least eight characters here because it is
                            ' built from a formatted number plus "0101". The first test therefore
                            ' holds for every row, and only a blank code skips the name lookup.
                            If wNENDO.Trim <> "" And ListDATA2.Trim <> "" Then
                                ' The business name is looked up only for a nonblank code, by the
                                ' year text, 区分=2 and the code. Its quotes are doubled before it
                                ' goes into the statement.
                                wSQL = wSQL & ",J0010 = '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & wNENDOstr & "' AND 区分=2 AND CD='" & ListDATA2.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                            Else
                                ' With a blank code, J0010 is written as an empty string rather
                                ' than null, just like the empty J0002 to J0004.
                                wSQL = wSQL & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take offsets 1 to 9 of the category's block. The
                            ' trailing 0 is never reached, because wDIV2 is always 1 to 18.
                            wSQL = wSQL & ",J0011 = " & If(wDIV2 = 1, VAL(wREST2(1)),
                                                        If(wDIV2 = 2, VAL(wREST2(11)),
                                                        If(wDIV2 = 3, VAL(wREST2(21)),
                                                        If(wDIV2 = 4, VAL(wREST2(31)),
                                                        If(wDIV2 = 5, VAL(wREST2(41)),
                                                        If(wDIV2 = 6, VAL(wREST2(51)),
                                                        If(wDIV2 = 7, VAL(wREST2(61)),
                                                        If(wDIV2 = 8, VAL(AA(1)),
                                                        If(wDIV2 = 9, VAL(AA(11)),
                                                        If(wDIV2 = 10, VAL(BB(1)),
                                                        If(wDIV2 = 11, VAL(BB(11)),
                                                        If(wDIV2 = 12, VAL(BB(21)),
                                                        If(wDIV2 = 13, VAL(BB(31)),
                                                        If(wDIV2 = 14, VAL(BB(41)),
                                                        If(wDIV2 = 15, VAL(BB(51)),
                                                        If(wDIV2 = 16, VAL(BB(61)),
                                                        If(wDIV2 = 17, VAL(CC(1)),
                                                        If(wDIV2 = 18, VAL(CC(11)), 0))))))))))))))))))
                            ' J0012 takes offset 2 of the block. For category 3 that is
                            ' wREST2(22), copied from column 30; for category 11 it is BB(12).
                            wSQL = wSQL & ",J0012 = " & If(wDIV2 = 1, VAL(wREST2(2)),
                                                        If(wDIV2 = 2, VAL(wREST2(12)),
                                                        If(wDIV2 = 3, VAL(wREST2(22)),
                                                        If(wDIV2 = 4, VAL(wREST2(32)),
                                                        If(wDIV2 = 5, VAL(wREST2(42)),
                                                        If(wDIV2 = 6, VAL(wREST2(52)),
                                                        If(wDIV2 = 7, VAL(wREST2(62)),
                                                        If(wDIV2 = 8, VAL(AA(2)),
                                                        If(wDIV2 = 9, VAL(AA(12)),
                                                        If(wDIV2 = 10, VAL(BB(2)),
                                                        If(wDIV2 = 11, VAL(BB(12)),
                                                        If(wDIV2 = 12, VAL(BB(22)),
                                                        If(wDIV2 = 13, VAL(BB(32)),
                                                        If(wDIV2 = 14, VAL(BB(42)),
                                                        If(wDIV2 = 15, VAL(BB(52)),
                                                        If(wDIV2 = 16, VAL(BB(62)),
                                                        If(wDIV2 = 17, VAL(CC(2)),
                                                        If(wDIV2 = 18, VAL(CC(12)), 0))))))))))))))))))
                            ' J0013 takes offset 3. For category 9 that is AA(13), the fourth
                            ' field of the second block in the REC=02 row.
                            wSQL = wSQL & ",J0013 = " & If(wDIV2 = 1, VAL(wREST2(3)),
                                                        If(wDIV2 = 2, VAL(wREST2(13)),
                                                        If(wDIV2 = 3, VAL(wREST2(23)),
                                                        If(wDIV2 = 4, VAL(wREST2(33)),
                                                        If(wDIV2 = 5, VAL(wREST2(43)),
                                                        If(wDIV2 = 6, VAL(wREST2(53)),
                                                        If(wDIV2 = 7, VAL(wREST2(63)),
                                                        If(wDIV2 = 8, VAL(AA(3)),
                                                        If(wDIV2 = 9, VAL(AA(13)),
                                                        If(wDIV2 = 10, VAL(BB(3)),
                                                        If(wDIV2 = 11, VAL(BB(13)),
                                                        If(wDIV2 = 12, VAL(BB(23)),
                                                        If(wDIV2 = 13, VAL(BB(33)),
                                                        If(wDIV2 = 14, VAL(BB(43)),
                                                        If(wDIV2 = 15, VAL(BB(53)),
                                                        If(wDIV2 = 16, VAL(BB(63)),
                                                        If(wDIV2 = 17, VAL(CC(3)),
                                                        If(wDIV2 = 18, VAL(CC(13)), 0))))))))))))))))))
                            ' J0014 takes offset 4. For category 17 that is CC(4); for category 2
                            ' it is wREST2(14), from column 22.
                            wSQL = wSQL & ",J0014 = " & If(wDIV2 = 1, VAL(wREST2(4)),
                                                        If(wDIV2 = 2, VAL(wREST2(14)),
                                                        If(wDIV2 = 3, VAL(wREST2(24)),
                                                        If(wDIV2 = 4, VAL(wREST2(34)),
                                                        If(wDIV2 = 5, VAL(wREST2(44)),
                                                        If(wDIV2 = 6, VAL(wREST2(54)),
                                                        If(wDIV2 = 7, VAL(wREST2(64)),
                                                        If(wDIV2 = 8, VAL(AA(4)),
                                                        If(wDIV2 = 9, VAL(AA(14)),
                                                        If(wDIV2 = 10, VAL(BB(4)),
                                                        If(wDIV2 = 11, VAL(BB(14)),
                                                        If(wDIV2 = 12, VAL(BB(24)),
                                                        If(wDIV2 = 13, VAL(BB(34)),
                                                        If(wDIV2 = 14, VAL(BB(44)),
                                                        If(wDIV2 = 15, VAL(BB(54)),
                                                        If(wDIV2 = 16, VAL(BB(64)),
                                                        If(wDIV2 = 17, VAL(CC(4)),
                                                        If(wDIV2 = 18, VAL(CC(14)), 0))))))))))))))))))
                            ' J0015 takes offset 5. For category 6 that is wREST2(55), copied from
                            ' column 63.
                            wSQL = wSQL & ",J0015 = " & If(wDIV2 = 1, VAL(wREST2(5)),
                                                        If(wDIV2 = 2, VAL(wREST2(15)),
                                                        If(wDIV2 = 3, VAL(wREST2(25)),
                                                        If(wDIV2 = 4, VAL(wREST2(35)),
                                                        If(wDIV2 = 5, VAL(wREST2(45)),
                                                        If(wDIV2 = 6, VAL(wREST2(55)),
                                                        If(wDIV2 = 7, VAL(wREST2(65)),
                                                        If(wDIV2 = 8, VAL(AA(5)),
                                                        If(wDIV2 = 9, VAL(AA(15)),
                                                        If(wDIV2 = 10, VAL(BB(5)),
                                                        If(wDIV2 = 11, VAL(BB(15)),
                                                        If(wDIV2 = 12, VAL(BB(25)),
                                                        If(wDIV2 = 13, VAL(BB(35)),
                                                        If(wDIV2 = 14, VAL(BB(45)),
                                                        If(wDIV2 = 15, VAL(BB(55)),
                                                        If(wDIV2 = 16, VAL(BB(65)),
                                                        If(wDIV2 = 17, VAL(CC(5)),
                                                        If(wDIV2 = 18, VAL(CC(15)), 0))))))))))))))))))
                            ' J0016 takes offset 6. For category 16 that is BB(66); for category 8
                            ' it is AA(6).
                            wSQL = wSQL & ",J0016 = " & If(wDIV2 = 1, VAL(wREST2(6)),
                                                        If(wDIV2 = 2, VAL(wREST2(16)),
                                                        If(wDIV2 = 3, VAL(wREST2(26)),
                                                        If(wDIV2 = 4, VAL(wREST2(36)),
                                                        If(wDIV2 = 5, VAL(wREST2(46)),
                                                        If(wDIV2 = 6, VAL(wREST2(56)),
                                                        If(wDIV2 = 7, VAL(wREST2(66)),
                                                        If(wDIV2 = 8, VAL(AA(6)),
                                                        If(wDIV2 = 9, VAL(AA(16)),
                                                        If(wDIV2 = 10, VAL(BB(6)),
                                                        If(wDIV2 = 11, VAL(BB(16)),
                                                        If(wDIV2 = 12, VAL(BB(26)),
                                                        If(wDIV2 = 13, VAL(BB(36)),
                                                        If(wDIV2 = 14, VAL(BB(46)),
                                                        If(wDIV2 = 15, VAL(BB(56)),
                                                        If(wDIV2 = 16, VAL(BB(66)),
                                                        If(wDIV2 = 17, VAL(CC(6)),
                                                        If(wDIV2 = 18, VAL(CC(16)), 0))))))))))))))))))
                            ' Offset 7 of the block is scaled down by 100000 before it is written.
                            ' The "/" operator yields a Double, so "1234567" is stored as 12.34567
                            ' and "0" as 0.
                            wSQL = wSQL & ",J0017 = " & If(wDIV2 = 1, VAL(wREST2(7)) / 100000,
                                                        If(wDIV2 = 2, VAL(wREST2(17)) / 100000,
                                                        If(wDIV2 = 3, VAL(wREST2(27)) / 100000,
                                                        If(wDIV2 = 4, VAL(wREST2(37)) / 100000,
                                                        If(wDIV2 = 5, VAL(wREST2(47)) / 100000,
                                                        If(wDIV2 = 6, VAL(wREST2(57)) / 100000,
                                                        If(wDIV2 = 7, VAL(wREST2(67)) / 100000,
                                                        If(wDIV2 = 8, VAL(AA(7)) / 100000,
                                                        If(wDIV2 = 9, VAL(AA(17)) / 100000,
                                                        If(wDIV2 = 10, VAL(BB(7)) / 100000,
                                                        If(wDIV2 = 11, VAL(BB(17)) / 100000,
                                                        If(wDIV2 = 12, VAL(BB(27)) / 100000,
                                                        If(wDIV2 = 13, VAL(BB(37)) / 100000,
                                                        If(wDIV2 = 14, VAL(BB(47)) / 100000,
                                                        If(wDIV2 = 15, VAL(BB(57)) / 100000,
                                                        If(wDIV2 = 16, VAL(BB(67)) / 100000,
                                                        If(wDIV2 = 17, VAL(CC(7)) / 100000,
                                                        If(wDIV2 = 18, VAL(CC(17)) / 100000, 0))))))))))))))))))
                            ' J0018 takes offset 8, the field after the scaled one. For category 1
                            ' that is wREST2(8), from column 16.
                            wSQL = wSQL & ",J0018 = " & If(wDIV2 = 1, VAL(wREST2(8)),
                                                        If(wDIV2 = 2, VAL(wREST2(18)),
                                                        If(wDIV2 = 3, VAL(wREST2(28)),
                                                        If(wDIV2 = 4, VAL(wREST2(38)),
                                                        If(wDIV2 = 5, VAL(wREST2(48)),
                                                        If(wDIV2 = 6, VAL(wREST2(58)),
                                                        If(wDIV2 = 7, VAL(wREST2(68)),
                                                        If(wDIV2 = 8, VAL(AA(8)),
                                                        If(wDIV2 = 9, VAL(AA(18)),
                                                        If(wDIV2 = 10, VAL(BB(8)),
                                                        If(wDIV2 = 11, VAL(BB(18)),
                                                        If(wDIV2 = 12, VAL(BB(28)),
                                                        If(wDIV2 = 13, VAL(BB(38)),
                                                        If(wDIV2 = 14, VAL(BB(48)),
                                                        If(wDIV2 = 15, VAL(BB(58)),
                                                        If(wDIV2 = 16, VAL(BB(68)),
                                                        If(wDIV2 = 17, VAL(CC(8)),
                                                        If(wDIV2 = 18, VAL(CC(18)), 0))))))))))))))))))
                            ' J0019 takes offset 9, the last field of each block. For category 18
                            ' that is CC(19), the highest index read from CC.
                            wSQL = wSQL & ",J0019 = " & If(wDIV2 = 1, VAL(wREST2(9)),
                                                        If(wDIV2 = 2, VAL(wREST2(19)),
                                                        If(wDIV2 = 3, VAL(wREST2(29)),
                                                        If(wDIV2 = 4, VAL(wREST2(39)),
                                                        If(wDIV2 = 5, VAL(wREST2(49)),
                                                        If(wDIV2 = 6, VAL(wREST2(59)),
                                                        If(wDIV2 = 7, VAL(wREST2(69)),
                                                        If(wDIV2 = 8, VAL(AA(9)),
                                                        If(wDIV2 = 9, VAL(AA(19)),
                                                        If(wDIV2 = 10, VAL(BB(9)),
                                                        If(wDIV2 = 11, VAL(BB(19)),
                                                        If(wDIV2 = 12, VAL(BB(29)),
                                                        If(wDIV2 = 13, VAL(BB(39)),
                                                        If(wDIV2 = 14, VAL(BB(49)),
                                                        If(wDIV2 = 15, VAL(BB(59)),
                                                        If(wDIV2 = 16, VAL(BB(69)),
                                                        If(wDIV2 = 17, VAL(CC(9)),
                                                        If(wDIV2 = 18, VAL(CC(19)), 0))))))))))))))))))
                            ' Every update clears SEL to 0 and stamps CDATE with today's date as
                            ' text.
                            wSQL = wSQL & ",SEL = 0"
                            ' CDATE is quoted text built from today's date through VB's
                            ' date-to-string conversion, the same kind of conversion that produces
                            ' the NENDO text.
                            wSQL = wSQL & ",CDATE = '" & System.DateTime.Today & "'"
                            ' The WHERE clause tests only CHKKEY, so the key alone decides which
                            ' record is replaced.
                            wSQL = wSQL & " WHERE "
                            ' The key already holds year, prefecture, insurer and category, so the
                            ' SET values for NENDO, TCD, HCD and DIV are the ones the key was
                            ' built from. A record with key "20230000001300507" is written back
                            ' with TCD 13, HCD 005 and DIV 7.
                            wSQL = wSQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' The update runs first and the insert runs only when the update
                            ' reports no row changed. Rerunning the same year range therefore
                            ' overwrites records by CHKKEY instead of adding duplicates. Two
                            ' REC=01 rows that produce the same key leave only the values of the
                            ' later row.
                            Dim SetCNT As Integer = dbj.ExecuteSql5(wSQL)

                            ' Any count of zero or below leads to the insert, so a record is added
                            ' whenever the update reports that it changed nothing.
                            If SetCNT <= 0 Then
                                ' wSQL is cleared so that the insert is built without any of the
                                ' update text.
                                wSQL = ""
                                ' The column list must stay in the same order as the values
                                ' appended below: NENDO, TUKI, TCD, HCD, DIV, CHKKEY, J0001 to
                                ' J0004, J0010, J0011 to J0019, SEL, CDATE. A column added or
                                ' moved here needs its value added or moved at the matching place.
                                wSQL = wSQL & "Insert Into JISY08F41C"
                                ' The first column name has no leading comma and every later one
                                ' has one. The list must keep NENDO first, or the commas must be
                                ' adjusted.
                                wSQL = wSQL & "  ("
                                wSQL = wSQL & "NENDO"
                                wSQL = wSQL & ",TUKI"
                                wSQL = wSQL & ",TCD"
                                wSQL = wSQL & ",HCD"
                                wSQL = wSQL & ",DIV"
                                wSQL = wSQL & ",CHKKEY"

                                ' J0001 to J0004 receive the trimmed code and its three
                                ' two-character parts.
                                wSQL = wSQL & ",J0001"
                                wSQL = wSQL & ",J0002"
                                wSQL = wSQL & ",J0003"
                                wSQL = wSQL & ",J0004"
                                ' J0010 follows J0004 directly, and neither statement names any
                                ' column from J0005 to J0009.
                                wSQL = wSQL & ",J0010"
                                ' J0011 to J0019 receive the nine numeric fields, offsets 1 to 9
                                ' of the block, with J0017 as the scaled one.
                                wSQL = wSQL & ",J0011"
                                wSQL = wSQL & ",J0012"
                                wSQL = wSQL & ",J0013"
                                wSQL = wSQL & ",J0014"
                                wSQL = wSQL & ",J0015"
                                wSQL = wSQL & ",J0016"
                                wSQL = wSQL & ",J0017"
                                wSQL = wSQL & ",J0018"
                                wSQL = wSQL & ",J0019"
                                ' The list ends with SEL and CDATE. With these the statement names
                                ' 22 columns, and the value list below also holds 22 entries.
                                wSQL = wSQL & ",SEL"
                                wSQL = wSQL & ",CDATE"

                                ' This closes the column list and opens the value list. The two
                                ' are matched by position only, not by name.
                                wSQL = wSQL & ") Values  ("
                                ' NENDO value, the same date text the update writes and the range
                                ' test compares.
                                wSQL = wSQL & " '" & wNENDOstr & "'"
                                ' The TUKI value is null, as in the update.
                                wSQL = wSQL & ", null"
                                ' The TCD value is the prefecture parameter without quotes, as in
                                ' the update.
                                wSQL = wSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' The HCD value is padded to three digits, so a column 2 value of
                                ' "7" gives 007, just as the update writes it.
                                wSQL = wSQL & "," & VAL(JISYFDW2(2, i)).ToString("000")
                                ' The DIV value is the bare category number, 1 to 18.
                                wSQL = wSQL & "," & wDIV2
                                ' The CHKKEY value has its quotes doubled and is identical to the
                                ' text the update matched on, so the update of a later run finds
                                ' this record.
                                wSQL = wSQL & ",'" & wCHKKEY.Replace("'", "''") & "'"

                                ' J0001 value, built exactly as in the update so that an inserted
                                ' record matches an updated one.
                                wSQL = wSQL & ", '" & If(wDIV2 = 1, wREST2(0),
                                        If(wDIV2 = 2, wREST2(10),
                                        If(wDIV2 = 3, wREST2(20),
                                        If(wDIV2 = 4, wREST2(30),
                                        If(wDIV2 = 5, wREST2(40),
                                        If(wDIV2 = 6, wREST2(50),
                                        If(wDIV2 = 7, wREST2(60),
                                        If(wDIV2 = 8, AA(0),
                                        If(wDIV2 = 9, AA(10),
                                        If(wDIV2 = 10, BB(0),
                                        If(wDIV2 = 11, BB(10),
                                        If(wDIV2 = 12, BB(20),
                                        If(wDIV2 = 13, BB(30),
                                        If(wDIV2 = 14, BB(40),
                                        If(wDIV2 = 15, BB(50),
                                        If(wDIV2 = 16, BB(60),
                                        If(wDIV2 = 17, CC(0),
                                        If(wDIV2 = 18, CC(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' The same six-character split as in the update: "123456" gives
                                ' "12", "34" and "56".
                                wSQL = wSQL & ",'" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                ' The J0003 value is characters 3 and 4 of the untrimmed code, as
                                ' in the update.
                                wSQL = wSQL & ",'" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                ' The J0004 value is characters 5 and 6, and it is empty when the
                                ' code has fewer than five characters.
                                wSQL = wSQL & ",'" & If(ListDATA2.Trim <> "", Mid(ListDATA2, 5, 2).Trim.Replace("'", "''"), "") & "'"

                                ' The name lookup follows the same rule as in the update, giving
                                ' an empty name for a blank code.
                                If wNENDO.Trim <> "" And ListDATA2.Trim <> "" Then
                                    ' This uses the same filter and quoting as the update's J0010,
                                    ' so both paths store the same name for the same year and
                                    ' code.
                                    wSQL = wSQL & ", '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & wNENDOstr & "' AND 区分=2 AND CD='" & ListDATA2.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    ' J0010 gets an empty value for a blank code.
                                    wSQL = wSQL & ",''"
                                End If
                                ' J0011 to J0016 values in column-list order, taken from offsets 1
                                ' to 6 of the category's block.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(1)),
                                                    If(wDIV2 = 2, VAL(wREST2(11)),
                                                    If(wDIV2 = 3, VAL(wREST2(21)),
                                                    If(wDIV2 = 4, VAL(wREST2(31)),
                                                    If(wDIV2 = 5, VAL(wREST2(41)),
                                                    If(wDIV2 = 6, VAL(wREST2(51)),
                                                    If(wDIV2 = 7, VAL(wREST2(61)),
                                                    If(wDIV2 = 8, VAL(AA(1)),
                                                    If(wDIV2 = 9, VAL(AA(11)),
                                                    If(wDIV2 = 10, VAL(BB(1)),
                                                    If(wDIV2 = 11, VAL(BB(11)),
                                                    If(wDIV2 = 12, VAL(BB(21)),
                                                    If(wDIV2 = 13, VAL(BB(31)),
                                                    If(wDIV2 = 14, VAL(BB(41)),
                                                    If(wDIV2 = 15, VAL(BB(51)),
                                                    If(wDIV2 = 16, VAL(BB(61)),
                                                    If(wDIV2 = 17, VAL(CC(1)),
                                                    If(wDIV2 = 18, VAL(CC(11)), 0))))))))))))))))))
                                ' The J0012 value is offset 2 of the block; for category 12 that
                                ' is BB(22).
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(2)),
                                                    If(wDIV2 = 2, VAL(wREST2(12)),
                                                    If(wDIV2 = 3, VAL(wREST2(22)),
                                                    If(wDIV2 = 4, VAL(wREST2(32)),
                                                    If(wDIV2 = 5, VAL(wREST2(42)),
                                                    If(wDIV2 = 6, VAL(wREST2(52)),
                                                    If(wDIV2 = 7, VAL(wREST2(62)),
                                                    If(wDIV2 = 8, VAL(AA(2)),
                                                    If(wDIV2 = 9, VAL(AA(12)),
                                                    If(wDIV2 = 10, VAL(BB(2)),
                                                    If(wDIV2 = 11, VAL(BB(12)),
                                                    If(wDIV2 = 12, VAL(BB(22)),
                                                    If(wDIV2 = 13, VAL(BB(32)),
                                                    If(wDIV2 = 14, VAL(BB(42)),
                                                    If(wDIV2 = 15, VAL(BB(52)),
                                                    If(wDIV2 = 16, VAL(BB(62)),
                                                    If(wDIV2 = 17, VAL(CC(2)),
                                                    If(wDIV2 = 18, VAL(CC(12)), 0))))))))))))))))))
                                ' The J0013 value is offset 3; for category 4 that is wREST2(33),
                                ' from column 41.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(3)),
                                                    If(wDIV2 = 2, VAL(wREST2(13)),
                                                    If(wDIV2 = 3, VAL(wREST2(23)),
                                                    If(wDIV2 = 4, VAL(wREST2(33)),
                                                    If(wDIV2 = 5, VAL(wREST2(43)),
                                                    If(wDIV2 = 6, VAL(wREST2(53)),
                                                    If(wDIV2 = 7, VAL(wREST2(63)),
                                                    If(wDIV2 = 8, VAL(AA(3)),
                                                    If(wDIV2 = 9, VAL(AA(13)),
                                                    If(wDIV2 = 10, VAL(BB(3)),
                                                    If(wDIV2 = 11, VAL(BB(13)),
                                                    If(wDIV2 = 12, VAL(BB(23)),
                                                    If(wDIV2 = 13, VAL(BB(33)),
                                                    If(wDIV2 = 14, VAL(BB(43)),
                                                    If(wDIV2 = 15, VAL(BB(53)),
                                                    If(wDIV2 = 16, VAL(BB(63)),
                                                    If(wDIV2 = 17, VAL(CC(3)),
                                                    If(wDIV2 = 18, VAL(CC(13)), 0))))))))))))))))))
                                ' The J0014 value is offset 4; for category 14 that is BB(44).
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(4)),
                                                    If(wDIV2 = 2, VAL(wREST2(14)),
                                                    If(wDIV2 = 3, VAL(wREST2(24)),
                                                    If(wDIV2 = 4, VAL(wREST2(34)),
                                                    If(wDIV2 = 5, VAL(wREST2(44)),
                                                    If(wDIV2 = 6, VAL(wREST2(54)),
                                                    If(wDIV2 = 7, VAL(wREST2(64)),
                                                    If(wDIV2 = 8, VAL(AA(4)),
                                                    If(wDIV2 = 9, VAL(AA(14)),
                                                    If(wDIV2 = 10, VAL(BB(4)),
                                                    If(wDIV2 = 11, VAL(BB(14)),
                                                    If(wDIV2 = 12, VAL(BB(24)),
                                                    If(wDIV2 = 13, VAL(BB(34)),
                                                    If(wDIV2 = 14, VAL(BB(44)),
                                                    If(wDIV2 = 15, VAL(BB(54)),
                                                    If(wDIV2 = 16, VAL(BB(64)),
                                                    If(wDIV2 = 17, VAL(CC(4)),
                                                    If(wDIV2 = 18, VAL(CC(14)), 0))))))))))))))))))
                                ' The J0015 value is offset 5; for category 18 that is CC(15).
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(5)),
                                                    If(wDIV2 = 2, VAL(wREST2(15)),
                                                    If(wDIV2 = 3, VAL(wREST2(25)),
                                                    If(wDIV2 = 4, VAL(wREST2(35)),
                                                    If(wDIV2 = 5, VAL(wREST2(45)),
                                                    If(wDIV2 = 6, VAL(wREST2(55)),
                                                    If(wDIV2 = 7, VAL(wREST2(65)),
                                                    If(wDIV2 = 8, VAL(AA(5)),
                                                    If(wDIV2 = 9, VAL(AA(15)),
                                                    If(wDIV2 = 10, VAL(BB(5)),
                                                    If(wDIV2 = 11, VAL(BB(15)),
                                                    If(wDIV2 = 12, VAL(BB(25)),
                                                    If(wDIV2 = 13, VAL(BB(35)),
                                                    If(wDIV2 = 14, VAL(BB(45)),
                                                    If(wDIV2 = 15, VAL(BB(55)),
                                                    If(wDIV2 = 16, VAL(BB(65)),
                                                    If(wDIV2 = 17, VAL(CC(5)),
                                                    If(wDIV2 = 18, VAL(CC(15)), 0))))))))))))))))))
                                ' The J0016 value is offset 6. The value after it is the scaled
                                ' offset 7, for J0017.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(6)),
                                                    If(wDIV2 = 2, VAL(wREST2(16)),
                                                    If(wDIV2 = 3, VAL(wREST2(26)),
                                                    If(wDIV2 = 4, VAL(wREST2(36)),
                                                    If(wDIV2 = 5, VAL(wREST2(46)),
                                                    If(wDIV2 = 6, VAL(wREST2(56)),
                                                    If(wDIV2 = 7, VAL(wREST2(66)),
                                                    If(wDIV2 = 8, VAL(AA(6)),
                                                    If(wDIV2 = 9, VAL(AA(16)),
                                                    If(wDIV2 = 10, VAL(BB(6)),
                                                    If(wDIV2 = 11, VAL(BB(16)),
                                                    If(wDIV2 = 12, VAL(BB(26)),
                                                    If(wDIV2 = 13, VAL(BB(36)),
                                                    If(wDIV2 = 14, VAL(BB(46)),
                                                    If(wDIV2 = 15, VAL(BB(56)),
                                                    If(wDIV2 = 16, VAL(BB(66)),
                                                    If(wDIV2 = 17, VAL(CC(6)),
                                                    If(wDIV2 = 18, VAL(CC(16)), 0))))))))))))))))))
                                ' The same scaling by 100000 as in the update, giving the J0017
                                ' value, so "1234567" becomes 12.34567.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(7)) / 100000,
                                                    If(wDIV2 = 2, VAL(wREST2(17)) / 100000,
                                                    If(wDIV2 = 3, VAL(wREST2(27)) / 100000,
                                                    If(wDIV2 = 4, VAL(wREST2(37)) / 100000,
                                                    If(wDIV2 = 5, VAL(wREST2(47)) / 100000,
                                                    If(wDIV2 = 6, VAL(wREST2(57)) / 100000,
                                                    If(wDIV2 = 7, VAL(wREST2(67)) / 100000,
                                                    If(wDIV2 = 8, VAL(AA(7)) / 100000,
                                                    If(wDIV2 = 9, VAL(AA(17)) / 100000,
                                                    If(wDIV2 = 10, VAL(BB(7)) / 100000,
                                                    If(wDIV2 = 11, VAL(BB(17)) / 100000,
                                                    If(wDIV2 = 12, VAL(BB(27)) / 100000,
                                                    If(wDIV2 = 13, VAL(BB(37)) / 100000,
                                                    If(wDIV2 = 14, VAL(BB(47)) / 100000,
                                                    If(wDIV2 = 15, VAL(BB(57)) / 100000,
                                                    If(wDIV2 = 16, VAL(BB(67)) / 100000,
                                                    If(wDIV2 = 17, VAL(CC(7)) / 100000,
                                                    If(wDIV2 = 18, VAL(CC(17)) / 100000, 0))))))))))))))))))
                                ' J0018 and J0019 values from offsets 8 and 9, closing the numeric
                                ' columns before SEL and CDATE.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(8)),
                                                    If(wDIV2 = 2, VAL(wREST2(18)),
                                                    If(wDIV2 = 3, VAL(wREST2(28)),
                                                    If(wDIV2 = 4, VAL(wREST2(38)),
                                                    If(wDIV2 = 5, VAL(wREST2(48)),
                                                    If(wDIV2 = 6, VAL(wREST2(58)),
                                                    If(wDIV2 = 7, VAL(wREST2(68)),
                                                    If(wDIV2 = 8, VAL(AA(8)),
                                                    If(wDIV2 = 9, VAL(AA(18)),
                                                    If(wDIV2 = 10, VAL(BB(8)),
                                                    If(wDIV2 = 11, VAL(BB(18)),
                                                    If(wDIV2 = 12, VAL(BB(28)),
                                                    If(wDIV2 = 13, VAL(BB(38)),
                                                    If(wDIV2 = 14, VAL(BB(48)),
                                                    If(wDIV2 = 15, VAL(BB(58)),
                                                    If(wDIV2 = 16, VAL(BB(68)),
                                                    If(wDIV2 = 17, VAL(CC(8)),
                                                    If(wDIV2 = 18, VAL(CC(18)), 0))))))))))))))))))
                                ' The J0019 value is offset 9, the last numeric column before SEL.
                                wSQL = wSQL & "," & If(wDIV2 = 1, VAL(wREST2(9)),
                                                    If(wDIV2 = 2, VAL(wREST2(19)),
                                                    If(wDIV2 = 3, VAL(wREST2(29)),
                                                    If(wDIV2 = 4, VAL(wREST2(39)),
                                                    If(wDIV2 = 5, VAL(wREST2(49)),
                                                    If(wDIV2 = 6, VAL(wREST2(59)),
                                                    If(wDIV2 = 7, VAL(wREST2(69)),
                                                    If(wDIV2 = 8, VAL(AA(9)),
                                                    If(wDIV2 = 9, VAL(AA(19)),
                                                    If(wDIV2 = 10, VAL(BB(9)),
                                                    If(wDIV2 = 11, VAL(BB(19)),
                                                    If(wDIV2 = 12, VAL(BB(29)),
                                                    If(wDIV2 = 13, VAL(BB(39)),
                                                    If(wDIV2 = 14, VAL(BB(49)),
                                                    If(wDIV2 = 15, VAL(BB(59)),
                                                    If(wDIV2 = 16, VAL(BB(69)),
                                                    If(wDIV2 = 17, VAL(CC(9)),
                                                    If(wDIV2 = 18, VAL(CC(19)), 0))))))))))))))))))
                                ' Inserted rows also start with SEL 0 and today's date as CDATE,
                                ' matching the update.
                                wSQL = wSQL & "," & "0"
                                ' The CDATE value is today's date as quoted text, the last of the
                                ' 22 values.
                                wSQL = wSQL & ", '" & System.DateTime.Today & "'"
                                ' This closes the value list, completing the insert text.
                                wSQL = wSQL & ")"
                                ' The insert runs through the same ExecuteSql5 call as the update.
                                ' A database error raised here passes to the Catch, and no further
                                ' rows or categories are processed.
                                SetCNT = dbj.ExecuteSql5(wSQL)

                            End If

                        End If

                    End If
                Next i

            Next i3

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. Writes already executed before the failure are not undone here.
            Throw New Exception("DJIY07043F11 " & ex.Message, ex)
        End Try

        ' This is set only after both loops end. Reaching it means every UPDATE and INSERT issued
        ' above returned without raising.
        DJIY07043F11 = True

    End Function

End Class
