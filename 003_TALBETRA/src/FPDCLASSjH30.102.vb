' Copies rows of form Y07013F from the work table JISYFDW2 into table JISY08F11C. It writes one
' database row for each qualifying source row and for each DIV value from 16 to 30. On each DIV
' pass the function scans JISYFDW2, keeps rows whose year falls between the given bounds, and
' gathers the row's own values 8 to 87 along with three related records fetched through ワーク参照1.
' From these it picks a ten-value block that depends on DIV and sends it as an UPDATE keyed on
' CHKKEY. When the update reports no row, the same values go out as an INSERT, and SqlQuote
' doubles single quotes in every text value spliced into either statement.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Web


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only after all fifteen DIV passes finish, and returns False only when JISYFDW2
    ''' is Nothing; any other failure is rethrown rather than turned into False. The two year bounds
    ''' are compared as text with the culture-formatted date built from each row, so they must use
    ''' that same text form to order correctly. The third argument is copied into CHKKEY exactly as
    ''' given and parsed as an integer for TCD, so it must be numeric text.
    ''' </summary>
    Public Function DJIY07013F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Rebuilt from empty for every statement; all values are spliced in as literals rather
        ' than passed as parameters.
        Dim SQLSTR As String
        ' Holds DIV as text. With Option Strict Off it can be compared with integer literals in
        ' Select Case and in the If chains, where the text is converted to a number before
        ' comparing.
        Dim DivINDEX As String
        Dim flg As Integer
        ' Year of the current row as eight characters, yyyy followed by 0101; it is never empty
        ' once built.
        Dim NENDO As String
        ' Declared as String but assigned a DateTime, so it holds the date as text in the current
        ' culture's format. That text is compared with the bounds, written to NENDO and used in
        ' the J0010 lookup.
        Dim NENDODATE As String
        ' Runs from 16 to 30. It chooses which ten-value block of the source values is written and
        ' supplies the last two digits of CHKKEY.
        Dim DIV As Integer
        ' Key of the target row. It appears both as a stored column and as the UPDATE's WHERE
        ' condition, so its layout decides whether a later run overwrites or adds rows.
        Dim CHKKEY As String
        Dim FDKEY As String
        ' Code taken from offset 0 of the chosen block. Its trimmed form fills J0001, its
        ' two-character slices fill J0002 to J0004, and it keys the J0010 name lookup.
        Dim KRECCD1 As String
        ' Row values 8 to 87 of the current row, so KREC1(k) is row value k + 8.
        Dim KREC1() As String
        ' REC=05 record for the same year, value 1 and value 2 as the current row; only its
        ' indices 0 to 69 are read.
        Dim KREC2() As String
        ' REC=06 record for the same keys; only indices 0 to 9 are read.
        Dim KREC3() As String
        ' REC=13 record for the same keys; only indices 3 to 5 are read.
        Dim KRECCD3() As String


        ' Preset so that the early exit below returns False.
        DJIY07013F12 = False

        ' Any failure inside is rethrown with the function name prefixed, including a failed
        ' parse, a short array from ワーク参照1 or a database error.
        Try

            ' Without the work table there is nothing to copy, so the caller gets False instead of
            ' an exception.
            If JISYFDW2 Is Nothing Then
                DJIY07013F12 = False
                Exit Function
            End If

            SQLSTR = ""
            ' The first pass handles block 16. The loop condition stops after block 30, so the
            ' same rows are scanned fifteen times.
            DIV = 16

            ' The whole table is rescanned once per DIV. The row filters do not depend on DIV, so
            ' each qualifying row is written once on every pass, and the writes are told apart by
            ' the DIV digits at the end of CHKKEY.
            Do
                'データ出力        *******************************************************

                For row As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' Rows run along the second dimension and fields along the first. The first
                    ' row with a Nothing or empty year value ends the scan for this pass, so rows
                    ' after it are never read even if they are filled.
                    If JISYFDW2(0, row) Is Nothing OrElse JISYFDW2(0, row) = "" Then
                        Exit For
                    End If

                    ' The stored year is an offset from 2000: "16" gives 2016 and NENDO
                    ' "20160101". Val turns non-numeric text into 0, which gives "20000101".
                    NENDO = (Val(JISYFDW2(0, row)) + 2000).ToString("0000") & "0101"
                    ' Parses "2016/01/01" and assigns the DateTime to a String, which turns it
                    ' back into text in the current culture's date format. NENDODATE therefore
                    ' need not be in yyyy/MM/dd form.
                    NENDODATE = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))

                    ' Keeps only rows of form Y07013F whose value 3 is "04" and whose date text
                    ' lies between the bounds. The bounds test is a string comparison, so it
                    ' orders dates correctly only when both sides share one fixed-width format.
                    ' And does not short-circuit, so every part is evaluated.
                    If JISYFDW2(7, row) = "Y07013F" And _
                        JISYFDW2(3, row) = "04" And _
                        NENDODATE >= g開始年度 And _
                        NENDODATE <= g終了年度 Then

                        ' The prefecture argument is used exactly as given, with no padding, so
                        ' its length changes the length of CHKKEY.
                        FDKEY = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Converts the integer DIV to text such as "16".
                        DivINDEX = DIV
                        ' Builds the key from the year, six zeros, the prefecture argument, value
                        ' 2 padded to three digits and DIV padded to two digits. For example, year
                        ' 2016, argument "20", value "201" and DIV 16 give "20160000002020116".
                        ' The culture-formatted NENDODATE is parsed again here, which relies on
                        ' the same culture reading it back.
                        CHKKEY = DateTime.Parse(NENDODATE).ToString("yyyy") & "000000" & FDKEY & Val(JISYFDW2(2, row)).ToString("000") & Integer.Parse(DivINDEX).ToString("00")

                        ' Rows are written only when ワーク有 returns True for value 2 with these
                        ' arguments; other rows are skipped for this pass.
                        If ワーク有(JISYFDW2(2, row), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Copies the 80 values 8 through 87, so block n of KREC1 starts at
                            ' index 10 * n. Blocks 0 to 6 serve DIV 16 to 22.
                            KREC1 = {JISYFDW2(8, row), JISYFDW2(9, row), JISYFDW2(10, row), JISYFDW2(11, row), _
                                     JISYFDW2(12, row), JISYFDW2(13, row), JISYFDW2(14, row), JISYFDW2(15, row), _
                                     JISYFDW2(16, row), JISYFDW2(17, row), JISYFDW2(18, row), JISYFDW2(19, row), _
                                     JISYFDW2(20, row), JISYFDW2(21, row), JISYFDW2(22, row), JISYFDW2(23, row), _
                                     JISYFDW2(24, row), JISYFDW2(25, row), JISYFDW2(26, row), JISYFDW2(27, row), _
                                     JISYFDW2(28, row), JISYFDW2(29, row), JISYFDW2(30, row), JISYFDW2(31, row), _
                                     JISYFDW2(32, row), JISYFDW2(33, row), JISYFDW2(34, row), JISYFDW2(35, row), _
                                     JISYFDW2(36, row), JISYFDW2(37, row), JISYFDW2(38, row), JISYFDW2(39, row), _
                                     JISYFDW2(40, row), JISYFDW2(41, row), JISYFDW2(42, row), JISYFDW2(43, row), _
                                     JISYFDW2(44, row), JISYFDW2(45, row), JISYFDW2(46, row), JISYFDW2(47, row), _
                                     JISYFDW2(48, row), JISYFDW2(49, row), JISYFDW2(50, row), JISYFDW2(51, row), _
                                     JISYFDW2(52, row), JISYFDW2(53, row), JISYFDW2(54, row), JISYFDW2(55, row), _
                                     JISYFDW2(56, row), JISYFDW2(57, row), JISYFDW2(58, row), JISYFDW2(59, row), _
                                     JISYFDW2(60, row), JISYFDW2(61, row), JISYFDW2(62, row), JISYFDW2(63, row), _
                                     JISYFDW2(64, row), JISYFDW2(65, row), JISYFDW2(66, row), JISYFDW2(67, row), _
                                     JISYFDW2(68, row), JISYFDW2(69, row), JISYFDW2(70, row), JISYFDW2(71, row), _
                                     JISYFDW2(72, row), JISYFDW2(73, row), JISYFDW2(74, row), JISYFDW2(75, row), _
                                     JISYFDW2(76, row), JISYFDW2(77, row), JISYFDW2(78, row), JISYFDW2(79, row), _
                                     JISYFDW2(80, row), JISYFDW2(81, row), JISYFDW2(82, row), JISYFDW2(83, row), _
                                     JISYFDW2(84, row), JISYFDW2(85, row), JISYFDW2(86, row), JISYFDW2(87, row)}

                            ' Fetches the REC=05 record that matches this row's year, value 1 and
                            ' value 2, passing row + 1 as the last argument. Its blocks 0 to 6
                            ' serve DIV 23 to 29. The record is fetched again on every pass, even
                            ' when DIV selects KREC1.
                            KREC2 = ワーク参照1("JISYFDW2", "DATA[]", _
                                              "様式=Y07013F AND REC=05" & _
                                              " AND NENDO=" & JISYFDW2(0, row) & _
                                              " AND TCD=" & JISYFDW2(1, row) & _
                                              " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' Fetches the REC=06 record under the same conditions. Only its first
                            ' block, indices 0 to 9, is used, and only for DIV 30.
                            KREC3 = ワーク参照1("JISYFDW2", "DATA[]", _
                                              "様式=Y07013F AND REC=06" & _
                                              " AND NENDO=" & JISYFDW2(0, row) & _
                                              " AND TCD=" & JISYFDW2(1, row) & _
                                              " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' Fetches the REC=13 record under the same conditions. Only its values
                            ' 3, 4 and 5 are read, as the 入力フラグ for DIV 28, 29 and 30.
                            KRECCD3 = ワーク参照1("JISYFDW2", "DATA[]", _
                                              "様式=Y07013F AND REC=13" & _
                                              " AND NENDO=" & JISYFDW2(0, row) & _
                                              " AND TCD=" & JISYFDW2(1, row) & _
                                              " AND HCD=" & JISYFDW2(2, row), row + 1)

                            ' Picks the code at offset 0 of the block for this DIV. DIV 16 to 22
                            ' step through KREC1 in tens, DIV 23 to 29 through KREC2, and DIV 30
                            ' uses KREC3(0); for DIV 18 the code is KREC1(20), which is row value
                            ' 28. A value outside 16..30 gives a single space, which trims to
                            ' empty and so blanks J0001 to J0004 and J0010.
                            Select Case DivINDEX
                                Case 16
                                    KRECCD1 = KREC1(0)
                                Case 17
                                    KRECCD1 = KREC1(10)
                                Case 18
                                    KRECCD1 = KREC1(20)
                                Case 19
                                    KRECCD1 = KREC1(30)
                                Case 20
                                    KRECCD1 = KREC1(40)
                                Case 21
                                    KRECCD1 = KREC1(50)
                                Case 22
                                    KRECCD1 = KREC1(60)

                                ' From here the source switches to the REC=05 record, restarting
                                ' at index 0.
                                Case 23
                                    KRECCD1 = KREC2(0)
                                Case 24
                                    KRECCD1 = KREC2(10)
                                Case 25
                                    KRECCD1 = KREC2(20)
                                Case 26
                                    KRECCD1 = KREC2(30)
                                Case 27
                                    KRECCD1 = KREC2(40)
                                Case 28
                                    KRECCD1 = KREC2(50)
                                Case 29
                                    KRECCD1 = KREC2(60)

                                ' Only the first block of the REC=06 record is used.
                                Case 30
                                    KRECCD1 = KREC3(0)
                                Case Else
                                    KRECCD1 = " "
                            End Select

                            ' Cleared so that no text from the previous row or pass carries into
                            ' this statement.
                            SQLSTR = ""
                            SQLSTR = SQLSTR & "UPDATE JISY08F11C"
                            SQLSTR = SQLSTR & "   SET "
                            ' The culture-formatted date text goes in quoted, the same text used
                            ' for the bounds test and the J0010 lookup.
                            SQLSTR = SQLSTR & "NENDO = '" & NENDODATE & "'"
                            SQLSTR = SQLSTR & ",TUKI = null"
                            ' Integer.Parse drops leading zeros, so "05" becomes 5 in TCD while
                            ' CHKKEY keeps "05". Non-numeric text throws and ends the whole run
                            ' through the catch.
                            SQLSTR = SQLSTR & ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' Val with format "000" pads value 2 to three digits, and the result
                            ' is spliced unquoted, so "7" is written as 007.
                            SQLSTR = SQLSTR & ",HCD = " & Val(JISYFDW2(2, row)).ToString("000")
                            ' The integer DIV is written here; DivINDEX holds the same number as
                            ' text.
                            SQLSTR = SQLSTR & ",DIV = " & DIV
                            ' The same quoted key is used in the WHERE clause below.
                            SQLSTR = SQLSTR & ",CHKKEY = '" & SqlQuote(CHKKEY) & "'"
                            ' J0001 keeps the whole code trimmed. The slices below work on the
                            ' untrimmed code, so any leading spaces shift which characters land in
                            ' J0002 to J0004.
                            SQLSTR = SQLSTR & ",J0001 = '" & SqlQuote(KRECCD1.Trim) & "'"
                            ' J0002 to J0004 are fixed two-character slices of the untrimmed code,
                            ' so "3700  " gives "37", "00" and "". A non-blank code shorter than
                            ' six characters gives shorter or empty slices. A
                            ' blank code leaves all three empty.
                            SQLSTR = SQLSTR & ",J0002 = '" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 1, 2).Trim, "")) & "'"
                            SQLSTR = SQLSTR & ",J0003 = '" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 3, 2).Trim, "")) & "'"
                            SQLSTR = SQLSTR & ",J0004 = '" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 5, 2).Trim, "")) & "'"
                            ' NENDO is always at least eight characters as built above, so only a
                            ' blank code skips the lookup. And evaluates both sides.
                            If Not NENDO.Trim = "" And Not KRECCD1.Trim = "" Then
                                ' Looks up 中名称 in 附表事業名 for the same date text, 区分=2 and the
                                ' trimmed code. The returned text is passed through SqlQuote again
                                ' before splicing.
                                SQLSTR = SQLSTR & ",J0010 = '" & SqlQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDODATE & "' AND 区分=2 AND CD='" & SqlQuote(KRECCD1.Trim) & "'")) & "'"
                            Else
                                ' A blank code writes an empty J0010 instead of looking anything
                                ' up.
                                SQLSTR = SQLSTR & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take block offsets 1 to 9 in order, each through Val,
                            ' so blank or non-numeric text becomes 0. For DIV 18 the block starts
                            ' at KREC1(20), so J0011 is KREC1(21) and J0019 is KREC1(29); J0017
                            ' alone is divided by 100000, so a stored "7312100" becomes 73.121.
                            ' The If operator evaluates only the chosen branch, so arrays not
                            ' picked by DIV are never indexed, and a value outside 16..30 falls
                            ' through to 0.
                            SQLSTR = SQLSTR & ",J0011 = " & _
                                              If(DivINDEX = 16, Val(KREC1(1)), _
                                              If(DivINDEX = 17, Val(KREC1(11)), _
                                              If(DivINDEX = 18, Val(KREC1(21)), _
                                              If(DivINDEX = 19, Val(KREC1(31)), _
                                              If(DivINDEX = 20, Val(KREC1(41)), _
                                              If(DivINDEX = 21, Val(KREC1(51)), _
                                              If(DivINDEX = 22, Val(KREC1(61)), _
                                              If(DivINDEX = 23, Val(KREC2(1)), _
                                              If(DivINDEX = 24, Val(KREC2(11)), _
                                              If(DivINDEX = 25, Val(KREC2(21)), _
                                              If(DivINDEX = 26, Val(KREC2(31)), _
                                              If(DivINDEX = 27, Val(KREC2(41)), _
                                              If(DivINDEX = 28, Val(KREC2(51)), _
                                              If(DivINDEX = 29, Val(KREC2(61)), _
                                              If(DivINDEX = 30, Val(KREC3(1)), 0)))))))))))))))
                            ' Offset 2 of the block. The chains for J0012 to J0019 use the same
                            ' DIV-to-array mapping as J0011, so any change must be repeated in
                            ' every chain and in the matching INSERT chains below.
                            SQLSTR = SQLSTR & ",J0012 = " & _
                                              If(DivINDEX = 16, Val(KREC1(2)), _
                                              If(DivINDEX = 17, Val(KREC1(12)), _
                                              If(DivINDEX = 18, Val(KREC1(22)), _
                                              If(DivINDEX = 19, Val(KREC1(32)), _
                                              If(DivINDEX = 20, Val(KREC1(42)), _
                                              If(DivINDEX = 21, Val(KREC1(52)), _
                                              If(DivINDEX = 22, Val(KREC1(62)), _
                                              If(DivINDEX = 23, Val(KREC2(2)), _
                                              If(DivINDEX = 24, Val(KREC2(12)), _
                                              If(DivINDEX = 25, Val(KREC2(22)), _
                                              If(DivINDEX = 26, Val(KREC2(32)), _
                                              If(DivINDEX = 27, Val(KREC2(42)), _
                                              If(DivINDEX = 28, Val(KREC2(52)), _
                                              If(DivINDEX = 29, Val(KREC2(62)), _
                                              If(DivINDEX = 30, Val(KREC3(2)), 0)))))))))))))))
                            ' Offset 3 of the block.
                            SQLSTR = SQLSTR & ",J0013 = " & _
                                              If(DivINDEX = 16, Val(KREC1(3)), _
                                              If(DivINDEX = 17, Val(KREC1(13)), _
                                              If(DivINDEX = 18, Val(KREC1(23)), _
                                              If(DivINDEX = 19, Val(KREC1(33)), _
                                              If(DivINDEX = 20, Val(KREC1(43)), _
                                              If(DivINDEX = 21, Val(KREC1(53)), _
                                              If(DivINDEX = 22, Val(KREC1(63)), _
                                              If(DivINDEX = 23, Val(KREC2(3)), _
                                              If(DivINDEX = 24, Val(KREC2(13)), _
                                              If(DivINDEX = 25, Val(KREC2(23)), _
                                              If(DivINDEX = 26, Val(KREC2(33)), _
                                              If(DivINDEX = 27, Val(KREC2(43)), _
                                              If(DivINDEX = 28, Val(KREC2(53)), _
                                              If(DivINDEX = 29, Val(KREC2(63)), _
                                              If(DivINDEX = 30, Val(KREC3(3)), 0)))))))))))))))
                            ' Offset 4 of the block.
                            SQLSTR = SQLSTR & ",J0014 = " & _
                                              If(DivINDEX = 16, Val(KREC1(4)), _
                                              If(DivINDEX = 17, Val(KREC1(14)), _
                                              If(DivINDEX = 18, Val(KREC1(24)), _
                                              If(DivINDEX = 19, Val(KREC1(34)), _
                                              If(DivINDEX = 20, Val(KREC1(44)), _
                                              If(DivINDEX = 21, Val(KREC1(54)), _
                                              If(DivINDEX = 22, Val(KREC1(64)), _
                                              If(DivINDEX = 23, Val(KREC2(4)), _
                                              If(DivINDEX = 24, Val(KREC2(14)), _
                                              If(DivINDEX = 25, Val(KREC2(24)), _
                                              If(DivINDEX = 26, Val(KREC2(34)), _
                                              If(DivINDEX = 27, Val(KREC2(44)), _
                                              If(DivINDEX = 28, Val(KREC2(54)), _
                                              If(DivINDEX = 29, Val(KREC2(64)), _
                                              If(DivINDEX = 30, Val(KREC3(4)), 0)))))))))))))))
                            ' Offset 5 of the block.
                            SQLSTR = SQLSTR & ",J0015 = " & _
                                              If(DivINDEX = 16, Val(KREC1(5)), _
                                              If(DivINDEX = 17, Val(KREC1(15)), _
                                              If(DivINDEX = 18, Val(KREC1(25)), _
                                              If(DivINDEX = 19, Val(KREC1(35)), _
                                              If(DivINDEX = 20, Val(KREC1(45)), _
                                              If(DivINDEX = 21, Val(KREC1(55)), _
                                              If(DivINDEX = 22, Val(KREC1(65)), _
                                              If(DivINDEX = 23, Val(KREC2(5)), _
                                              If(DivINDEX = 24, Val(KREC2(15)), _
                                              If(DivINDEX = 25, Val(KREC2(25)), _
                                              If(DivINDEX = 26, Val(KREC2(35)), _
                                              If(DivINDEX = 27, Val(KREC2(45)), _
                                              If(DivINDEX = 28, Val(KREC2(55)), _
                                              If(DivINDEX = 29, Val(KREC2(65)), _
                                              If(DivINDEX = 30, Val(KREC3(5)), 0)))))))))))))))
                            ' Offset 6 of the block. The J0017 chain that follows takes offset 7
                            ' and is the only one scaled down by 100000.
                            SQLSTR = SQLSTR & ",J0016 = " & _
                                              If(DivINDEX = 16, Val(KREC1(6)), _
                                              If(DivINDEX = 17, Val(KREC1(16)), _
                                              If(DivINDEX = 18, Val(KREC1(26)), _
                                              If(DivINDEX = 19, Val(KREC1(36)), _
                                              If(DivINDEX = 20, Val(KREC1(46)), _
                                              If(DivINDEX = 21, Val(KREC1(56)), _
                                              If(DivINDEX = 22, Val(KREC1(66)), _
                                              If(DivINDEX = 23, Val(KREC2(6)), _
                                              If(DivINDEX = 24, Val(KREC2(16)), _
                                              If(DivINDEX = 25, Val(KREC2(26)), _
                                              If(DivINDEX = 26, Val(KREC2(36)), _
                                              If(DivINDEX = 27, Val(KREC2(46)), _
                                              If(DivINDEX = 28, Val(KREC2(56)), _
                                              If(DivINDEX = 29, Val(KREC2(66)), _
                                              If(DivINDEX = 30, Val(KREC3(6)), 0)))))))))))))))
                            'UPDATE JISY08F11C   SET NENDO = '2016-01-01 00:00:00.000',TUKI = null,TCD = 20,HCD = 201,DIV = 16,CHKKEY = '2016000000205120116',J0001 = '3700  ',J0002 = '37',J0003 = '00',J0004 = '  ',J0011 = 0,J0012 = 399.25,J0013 = 22.75,J0014 = 233.75,J0015 = 1716.5,J0016 = 2022.75,J0017 = 73.121,J0018 = 1110.25,J0019 = 1404.75
                            SQLSTR = SQLSTR & ",J0017 = " & _
                                              If(DivINDEX = 16, Val(KREC1(7)) / 100000, _
                                              If(DivINDEX = 17, Val(KREC1(17)) / 100000, _
                                              If(DivINDEX = 18, Val(KREC1(27)) / 100000, _
                                              If(DivINDEX = 19, Val(KREC1(37)) / 100000, _
                                              If(DivINDEX = 20, Val(KREC1(47)) / 100000, _
                                              If(DivINDEX = 21, Val(KREC1(57)) / 100000, _
                                              If(DivINDEX = 22, Val(KREC1(67)) / 100000, _
                                              If(DivINDEX = 23, Val(KREC2(7)) / 100000, _
                                              If(DivINDEX = 24, Val(KREC2(17)) / 100000, _
                                              If(DivINDEX = 25, Val(KREC2(27)) / 100000, _
                                              If(DivINDEX = 26, Val(KREC2(37)) / 100000, _
                                              If(DivINDEX = 27, Val(KREC2(47)) / 100000, _
                                              If(DivINDEX = 28, Val(KREC2(57)) / 100000, _
                                              If(DivINDEX = 29, Val(KREC2(67)) / 100000, _
                                              If(DivINDEX = 30, Val(KREC3(7)) / 100000, 0)))))))))))))))
                            ' Offset 8 of the block, written unscaled.
                            SQLSTR = SQLSTR & ",J0018 = " & _
                                              If(DivINDEX = 16, Val(KREC1(8)), _
                                              If(DivINDEX = 17, Val(KREC1(18)), _
                                              If(DivINDEX = 18, Val(KREC1(28)), _
                                              If(DivINDEX = 19, Val(KREC1(38)), _
                                              If(DivINDEX = 20, Val(KREC1(48)), _
                                              If(DivINDEX = 21, Val(KREC1(58)), _
                                              If(DivINDEX = 22, Val(KREC1(68)), _
                                              If(DivINDEX = 23, Val(KREC2(8)), _
                                              If(DivINDEX = 24, Val(KREC2(18)), _
                                              If(DivINDEX = 25, Val(KREC2(28)), _
                                              If(DivINDEX = 26, Val(KREC2(38)), _
                                              If(DivINDEX = 27, Val(KREC2(48)), _
                                              If(DivINDEX = 28, Val(KREC2(58)), _
                                              If(DivINDEX = 29, Val(KREC2(68)), _
                                              If(DivINDEX = 30, Val(KREC3(8)), 0)))))))))))))))
                            ' Offset 9, the last of the block; the next block's code starts at
                            ' offset 10.
                            SQLSTR = SQLSTR & ",J0019 = " & _
                                              If(DivINDEX = 16, Val(KREC1(9)), _
                                              If(DivINDEX = 17, Val(KREC1(19)), _
                                              If(DivINDEX = 18, Val(KREC1(29)), _
                                              If(DivINDEX = 19, Val(KREC1(39)), _
                                              If(DivINDEX = 20, Val(KREC1(49)), _
                                              If(DivINDEX = 21, Val(KREC1(59)), _
                                              If(DivINDEX = 22, Val(KREC1(69)), _
                                              If(DivINDEX = 23, Val(KREC2(9)), _
                                              If(DivINDEX = 24, Val(KREC2(19)), _
                                              If(DivINDEX = 25, Val(KREC2(29)), _
                                              If(DivINDEX = 26, Val(KREC2(39)), _
                                              If(DivINDEX = 27, Val(KREC2(49)), _
                                              If(DivINDEX = 28, Val(KREC2(59)), _
                                              If(DivINDEX = 29, Val(KREC2(69)), _
                                              If(DivINDEX = 30, Val(KREC3(9)), 0)))))))))))))))
                            ' Only DIV 28, 29 and 30 take a flag, from KRECCD3 indices 3, 4 and 5.
                            ' Every other DIV writes 0 and never indexes KRECCD3.
                            SQLSTR = SQLSTR & ",入力フラグ = " & _
                                              If(DivINDEX = 28, Val(KRECCD3(3)), _
                                              If(DivINDEX = 29, Val(KRECCD3(4)), _
                                              If(DivINDEX = 30, Val(KRECCD3(5)), 0)))

                            ' Each update resets SEL to 0 and stamps CDATE with today's date as
                            ' culture-formatted text.
                            SQLSTR = SQLSTR & ",SEL = 0"
                            SQLSTR = SQLSTR & ",CDATE = '" & Date.Today & "'"
                            ' Matches rows on CHKKEY alone, so a row written earlier for the same
                            ' year, prefecture, value 2 and DIV is overwritten rather than
                            ' duplicated.
                            SQLSTR = SQLSTR & " WHERE "
                            SQLSTR = SQLSTR & "CHKKEY = '" & SqlQuote(CHKKEY) & "'"

                            ' A result of zero or less from ExecuteSql5 leads to the insert below,
                            ' which carries the same values as the SET list.
                            If dbj.ExecuteSql5(SQLSTR) <= 0 Then
                                SQLSTR = ""
                                ' The column list and the values list pair by position, so both
                                ' must keep the same order.
                                SQLSTR = SQLSTR & "Insert Into JISY08F11C"
                                SQLSTR = SQLSTR & "  ("
                                SQLSTR = SQLSTR & "NENDO"
                                SQLSTR = SQLSTR & ",TUKI"
                                SQLSTR = SQLSTR & ",TCD"
                                SQLSTR = SQLSTR & ",HCD"
                                SQLSTR = SQLSTR & ",DIV"
                                SQLSTR = SQLSTR & ",CHKKEY"
                                SQLSTR = SQLSTR & ",J0001"
                                SQLSTR = SQLSTR & ",J0002"
                                SQLSTR = SQLSTR & ",J0003"
                                SQLSTR = SQLSTR & ",J0004"
                                SQLSTR = SQLSTR & ",J0010"
                                SQLSTR = SQLSTR & ",J0011"
                                SQLSTR = SQLSTR & ",J0012"
                                SQLSTR = SQLSTR & ",J0013"
                                SQLSTR = SQLSTR & ",J0014"
                                SQLSTR = SQLSTR & ",J0015"
                                SQLSTR = SQLSTR & ",J0016"
                                SQLSTR = SQLSTR & ",J0017"
                                SQLSTR = SQLSTR & ",J0018"
                                SQLSTR = SQLSTR & ",J0019"
                                SQLSTR = SQLSTR & ",入力フラグ"
                                SQLSTR = SQLSTR & ",SEL"
                                SQLSTR = SQLSTR & ",CDATE"
                                ' Values start here and follow the column list one to one.
                                SQLSTR = SQLSTR & ") Values  ("
                                ' NENDO takes the same date text as the update, and TUKI is null.
                                SQLSTR = SQLSTR & " '" & NENDODATE & "'"
                                SQLSTR = SQLSTR & ", null"
                                ' Same integer parse as the update, with the same loss of leading
                                ' zeros.
                                SQLSTR = SQLSTR & "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' Unquoted three-digit value, the same as in the update.
                                SQLSTR = SQLSTR & "," & Val(JISYFDW2(2, row)).ToString("000")
                                SQLSTR = SQLSTR & "," & DIV
                                ' Stores the key, so a later run's update on the same key finds
                                ' this row.
                                SQLSTR = SQLSTR & ",'" & SqlQuote(CHKKEY) & "'"
                                ' J0001 to J0004 are built exactly as in the update.
                                SQLSTR = SQLSTR & ", '" & SqlQuote(KRECCD1.Trim) & "'"
                                SQLSTR = SQLSTR & ",'" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 1, 2).Trim, "")) & "'"
                                SQLSTR = SQLSTR & ",'" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 3, 2).Trim, "")) & "'"
                                SQLSTR = SQLSTR & ",'" & SqlQuote(If(Not KRECCD1.Trim = "", Mid(KRECCD1, 5, 2).Trim, "")) & "'"
                                ' Same rule as the update: only a non-blank code triggers the name
                                ' lookup.
                                If Not NENDO.Trim = "" And Not KRECCD1.Trim = "" Then
                                    SQLSTR = SQLSTR & ", '" & SqlQuote(Refer("附表事業名", "中名称", "NENDO='" & NENDODATE & "' AND 区分=2 AND CD='" & SqlQuote(KRECCD1.Trim) & "'")) & "'"
                                Else
                                    ' Empty J0010 for a blank code.
                                    SQLSTR = SQLSTR & ",''"
                                End If

                                ' J0011 to J0019 repeat the update's chains in the same order.
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(1)), _
                                                   If(DivINDEX = 17, Val(KREC1(11)), _
                                                   If(DivINDEX = 18, Val(KREC1(21)), _
                                                   If(DivINDEX = 19, Val(KREC1(31)), _
                                                   If(DivINDEX = 20, Val(KREC1(41)), _
                                                   If(DivINDEX = 21, Val(KREC1(51)), _
                                                   If(DivINDEX = 22, Val(KREC1(61)), _
                                                   If(DivINDEX = 23, Val(KREC2(1)), _
                                                   If(DivINDEX = 24, Val(KREC2(11)), _
                                                   If(DivINDEX = 25, Val(KREC2(21)), _
                                                   If(DivINDEX = 26, Val(KREC2(31)), _
                                                   If(DivINDEX = 27, Val(KREC2(41)), _
                                                   If(DivINDEX = 28, Val(KREC2(51)), _
                                                   If(DivINDEX = 29, Val(KREC2(61)), _
                                                   If(DivINDEX = 30, Val(KREC3(1)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(2)), _
                                                   If(DivINDEX = 17, Val(KREC1(12)), _
                                                   If(DivINDEX = 18, Val(KREC1(22)), _
                                                   If(DivINDEX = 19, Val(KREC1(32)), _
                                                   If(DivINDEX = 20, Val(KREC1(42)), _
                                                   If(DivINDEX = 21, Val(KREC1(52)), _
                                                   If(DivINDEX = 22, Val(KREC1(62)), _
                                                   If(DivINDEX = 23, Val(KREC2(2)), _
                                                   If(DivINDEX = 24, Val(KREC2(12)), _
                                                   If(DivINDEX = 25, Val(KREC2(22)), _
                                                   If(DivINDEX = 26, Val(KREC2(32)), _
                                                   If(DivINDEX = 27, Val(KREC2(42)), _
                                                   If(DivINDEX = 28, Val(KREC2(52)), _
                                                   If(DivINDEX = 29, Val(KREC2(62)), _
                                                   If(DivINDEX = 30, Val(KREC3(2)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(3)), _
                                                   If(DivINDEX = 17, Val(KREC1(13)), _
                                                   If(DivINDEX = 18, Val(KREC1(23)), _
                                                   If(DivINDEX = 19, Val(KREC1(33)), _
                                                   If(DivINDEX = 20, Val(KREC1(43)), _
                                                   If(DivINDEX = 21, Val(KREC1(53)), _
                                                   If(DivINDEX = 22, Val(KREC1(63)), _
                                                   If(DivINDEX = 23, Val(KREC2(3)), _
                                                   If(DivINDEX = 24, Val(KREC2(13)), _
                                                   If(DivINDEX = 25, Val(KREC2(23)), _
                                                   If(DivINDEX = 26, Val(KREC2(33)), _
                                                   If(DivINDEX = 27, Val(KREC2(43)), _
                                                   If(DivINDEX = 28, Val(KREC2(53)), _
                                                   If(DivINDEX = 29, Val(KREC2(63)), _
                                                   If(DivINDEX = 30, Val(KREC3(3)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(4)), _
                                                   If(DivINDEX = 17, Val(KREC1(14)), _
                                                   If(DivINDEX = 18, Val(KREC1(24)), _
                                                   If(DivINDEX = 19, Val(KREC1(34)), _
                                                   If(DivINDEX = 20, Val(KREC1(44)), _
                                                   If(DivINDEX = 21, Val(KREC1(54)), _
                                                   If(DivINDEX = 22, Val(KREC1(64)), _
                                                   If(DivINDEX = 23, Val(KREC2(4)), _
                                                   If(DivINDEX = 24, Val(KREC2(14)), _
                                                   If(DivINDEX = 25, Val(KREC2(24)), _
                                                   If(DivINDEX = 26, Val(KREC2(34)), _
                                                   If(DivINDEX = 27, Val(KREC2(44)), _
                                                   If(DivINDEX = 28, Val(KREC2(54)), _
                                                   If(DivINDEX = 29, Val(KREC2(64)), _
                                                   If(DivINDEX = 30, Val(KREC3(4)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(5)), _
                                                   If(DivINDEX = 17, Val(KREC1(15)), _
                                                   If(DivINDEX = 18, Val(KREC1(25)), _
                                                   If(DivINDEX = 19, Val(KREC1(35)), _
                                                   If(DivINDEX = 20, Val(KREC1(45)), _
                                                   If(DivINDEX = 21, Val(KREC1(55)), _
                                                   If(DivINDEX = 22, Val(KREC1(65)), _
                                                   If(DivINDEX = 23, Val(KREC2(5)), _
                                                   If(DivINDEX = 24, Val(KREC2(15)), _
                                                   If(DivINDEX = 25, Val(KREC2(25)), _
                                                   If(DivINDEX = 26, Val(KREC2(35)), _
                                                   If(DivINDEX = 27, Val(KREC2(45)), _
                                                   If(DivINDEX = 28, Val(KREC2(55)), _
                                                   If(DivINDEX = 29, Val(KREC2(65)), _
                                                   If(DivINDEX = 30, Val(KREC3(5)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(6)), _
                                                   If(DivINDEX = 17, Val(KREC1(16)), _
                                                   If(DivINDEX = 18, Val(KREC1(26)), _
                                                   If(DivINDEX = 19, Val(KREC1(36)), _
                                                   If(DivINDEX = 20, Val(KREC1(46)), _
                                                   If(DivINDEX = 21, Val(KREC1(56)), _
                                                   If(DivINDEX = 22, Val(KREC1(66)), _
                                                   If(DivINDEX = 23, Val(KREC2(6)), _
                                                   If(DivINDEX = 24, Val(KREC2(16)), _
                                                   If(DivINDEX = 25, Val(KREC2(26)), _
                                                   If(DivINDEX = 26, Val(KREC2(36)), _
                                                   If(DivINDEX = 27, Val(KREC2(46)), _
                                                   If(DivINDEX = 28, Val(KREC2(56)), _
                                                   If(DivINDEX = 29, Val(KREC2(66)), _
                                                   If(DivINDEX = 30, Val(KREC3(6)), 0)))))))))))))))
                                ' Same scaling as J0017 in the update: "7312100" becomes 73.121.
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(7)) / 100000, _
                                                   If(DivINDEX = 17, Val(KREC1(17)) / 100000, _
                                                   If(DivINDEX = 18, Val(KREC1(27)) / 100000, _
                                                   If(DivINDEX = 19, Val(KREC1(37)) / 100000, _
                                                   If(DivINDEX = 20, Val(KREC1(47)) / 100000, _
                                                   If(DivINDEX = 21, Val(KREC1(57)) / 100000, _
                                                   If(DivINDEX = 22, Val(KREC1(67)) / 100000, _
                                                   If(DivINDEX = 23, Val(KREC2(7)) / 100000, _
                                                   If(DivINDEX = 24, Val(KREC2(17)) / 100000, _
                                                   If(DivINDEX = 25, Val(KREC2(27)) / 100000, _
                                                   If(DivINDEX = 26, Val(KREC2(37)) / 100000, _
                                                   If(DivINDEX = 27, Val(KREC2(47)) / 100000, _
                                                   If(DivINDEX = 28, Val(KREC2(57)) / 100000, _
                                                   If(DivINDEX = 29, Val(KREC2(67)) / 100000, _
                                                   If(DivINDEX = 30, Val(KREC3(7)) / 100000, 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(8)), _
                                                   If(DivINDEX = 17, Val(KREC1(18)), _
                                                   If(DivINDEX = 18, Val(KREC1(28)), _
                                                   If(DivINDEX = 19, Val(KREC1(38)), _
                                                   If(DivINDEX = 20, Val(KREC1(48)), _
                                                   If(DivINDEX = 21, Val(KREC1(58)), _
                                                   If(DivINDEX = 22, Val(KREC1(68)), _
                                                   If(DivINDEX = 23, Val(KREC2(8)), _
                                                   If(DivINDEX = 24, Val(KREC2(18)), _
                                                   If(DivINDEX = 25, Val(KREC2(28)), _
                                                   If(DivINDEX = 26, Val(KREC2(38)), _
                                                   If(DivINDEX = 27, Val(KREC2(48)), _
                                                   If(DivINDEX = 28, Val(KREC2(58)), _
                                                   If(DivINDEX = 29, Val(KREC2(68)), _
                                                   If(DivINDEX = 30, Val(KREC3(8)), 0)))))))))))))))
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 16, Val(KREC1(9)), _
                                                   If(DivINDEX = 17, Val(KREC1(19)), _
                                                   If(DivINDEX = 18, Val(KREC1(29)), _
                                                   If(DivINDEX = 19, Val(KREC1(39)), _
                                                   If(DivINDEX = 20, Val(KREC1(49)), _
                                                   If(DivINDEX = 21, Val(KREC1(59)), _
                                                   If(DivINDEX = 22, Val(KREC1(69)), _
                                                   If(DivINDEX = 23, Val(KREC2(9)), _
                                                   If(DivINDEX = 24, Val(KREC2(19)), _
                                                   If(DivINDEX = 25, Val(KREC2(29)), _
                                                   If(DivINDEX = 26, Val(KREC2(39)), _
                                                   If(DivINDEX = 27, Val(KREC2(49)), _
                                                   If(DivINDEX = 28, Val(KREC2(59)), _
                                                   If(DivINDEX = 29, Val(KREC2(69)), _
                                                   If(DivINDEX = 30, Val(KREC3(9)), 0)))))))))))))))
                                ' 入力フラグ, following the same rule as in the update.
                                SQLSTR = SQLSTR & "," & _
                                                   If(DivINDEX = 28, Val(KRECCD3(3)), _
                                                   If(DivINDEX = 29, Val(KRECCD3(4)), _
                                                   If(DivINDEX = 30, Val(KRECCD3(5)), 0)))
                                ' SEL also starts at 0 for inserted rows.
                                SQLSTR = SQLSTR & "," & "0"
                                ' CDATE as today's date in culture-formatted text, matching the
                                ' update.
                                SQLSTR = SQLSTR & ", '" & Date.Today & "'"
                                SQLSTR = SQLSTR & ")"
                                ' Any exception from ExecuteSql5 goes to the catch below and ends
                                ' the run.
                                flg = dbj.ExecuteSql5(SQLSTR)

                            End If
                        End If
                    End If

                Next

                ' Moves to the next block. After DIV 30 the loop ends, and the next pass rescans
                ' from the first row.
                DIV = DIV + 1
            Loop While DIV <= 30

        Catch e As Exception
            ' Wraps the error with the function name and keeps the original as the inner
            ' exception. The caller then gets an exception instead of a Boolean.
            Throw New Exception("DJIY07013F12 " & e.Message, e)
        End Try

        ' Reached only when every pass completes without an exception.
        DJIY07013F12 = True

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each single quote, so a'b becomes
    ''' a''b.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As String) As String
        ' A Nothing value, such as a missing lookup result, is written as an empty literal.
        If value Is Nothing Then
            Return ""
        End If
        ' Only single quotes change; every other character passes through unchanged.
        Return value.Replace("'", "''")
    End Function

End Class
