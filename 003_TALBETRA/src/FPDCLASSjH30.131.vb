' Writes records into JISY08F21F from the in-memory work array JISYFDW2. It uses only rows of form
' Y07021FZ with column 3 equal to "04" and a year inside the given range, and handles each such
' row once for every category from 16 to 30. For each qualifying row and category it checks the
' row's HCD with ワーク有 and fetches the row's REC 05 and REC 06 records with ワーク参照1. It then picks a
' ten-field block for the category and looks up a name with Refer. The record is written through
' dbj.ExecuteSql5 as an UPDATE keyed on CHKKEY, with an INSERT of the same values when the update
' returns zero or less. JISYFDW2 must hold data before the call, and the caller's year bounds and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ shape both the filter and every key written.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ' **************************************************************
    ' *  機能      : 地方HCS月報表のデータ編集
    ' *  戻り値    : True ・・・ 成功
    ' *              False・・・ 失敗
    ' **************************************************************
    Public Function DJIY07021FZ12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result is False when there is no work data. Any error is rethrown, so True means
        ' every row was processed without an exception, even if no row matched.
        DJIY07021FZ12 = False
        ' The handler also covers the array reads and date parsing, not only the database calls.
        ' Several failures end the whole run at that point instead of skipping one row:
        ' DateTime.Parse rejecting the built date, an index past the end of a short RE06 or RE07
        ' array, or an exception raised inside ExecuteSql5.
        Try
            ' With no work data nothing is written, and False is returned without an exception.
            If JISYFDW2 Is Nothing Then
                ' Returning here leaves before the True assignment after End Try. An array that
                ' exists but whose first row has an empty field 0 passes this test. Every category
                ' pass then stops at row 0, nothing is written, and the method returns True, not
                ' False.
                Return False
            End If

            ' One buffer holds both statements in turn. It is cleared before the update text and
            ' again before the insert text, so a statement never carries pieces of the one built
            ' before it.
            Dim SQL As String = ""

            ' Categories form the outer loop, so every row is visited fifteen times, once for each
            ' category from 16 to 30, and each visit writes its own record.
            For intDiv = 16 To 30
                ' The second dimension indexes rows and the first indexes fields, so a value is
                ' read as JISYFDW2(field, row).
                For intcnt As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose field 0 is Nothing or empty ends the scan for this
                    ' category. Rows after it are not read even if filled.
                    If JISYFDW2(0, intcnt) Is Nothing OrElse JISYFDW2(0, intcnt) = "" Then Exit For
                    ' Field 0 holds a year counted from 2000, so "18" becomes "20180101". Val
                    ' gives 0 for text that is not a number, which turns into "20000101".
                    ' strBufNen is always eight characters, so it is never blank where it is
                    ' tested below.
                    Dim strBufNen As String = (Val(JISYFDW2(0, intcnt)) + 2000).ToString("0000") & "0101"
                    ' CStr of a Date whose time is midnight gives only the short date in the
                    ' current culture, so strupNen is for example "2018/01/01" under a Japanese
                    ' culture. The same text is written to NENDO and used in the business-name
                    ' lookup.
                    Dim strupNen As String = CStr(DateTime.Parse(strBufNen.Substring(0, 4) & "/" & strBufNen.Substring(4, 2) & "/" & strBufNen.Substring(6, 2)))
                    ' These three are set only inside the matching branch below, and each is
                    ' assigned there before anything reads it. No value from an earlier row or
                    ' category can reach a later statement, even though VB keeps a loop-local
                    ' without an initializer from one iteration to the next.
                    Dim castTCD As String
                    Dim castDIV As String
                    Dim castCHKKEY As String

                    ' These are string comparisons. The year bounds must be passed in the same
                    ' culture date format as strupNen for the range to follow calendar order.
                    ' Column 7 must name this form and column 3 must be "04"; the related records
                    ' are fetched below with REC=05 and REC=06.
                    If JISYFDW2(7, intcnt) = "Y07021FZ" _
                    And JISYFDW2(3, intcnt) = "04" _
                    And strupNen >= g開始年度 _
                    And strupNen <= g終了年度 Then

                        ' The caller's value goes into the key exactly as given, while the TCD
                        ' column receives it through Val. So "13" and "013" write the same TCD but
                        ' build keys of different text. An update with one form does not find a
                        ' record keyed with the other. The row's own field 1 is read only in the
                        ' REC 05 and REC 06 lookup conditions, never written.
                        castTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The loop counter becomes text such as "16". It is written unquoted into
                        ' DIV, and through Integer.Parse and the "00" format it forms the last two
                        ' characters of the key. Every value from 16 to 30 already has two digits,
                        ' so that format never pads.
                        castDIV = CStr(intDiv)
                        ' For 2018, "13", "001" and category 16 it is "20180000001300116". The
                        ' insurer code goes into the key as three digits, so "5" and "005" give the
                        ' same key.
                        castCHKKEY = DateTime.Parse(strupNen).ToString("yyyy") & "000000" & castTCD & Val(JISYFDW2(2, intcnt)).ToString("000") & Integer.Parse(castDIV).ToString("00")

                        ' When ワーク有 returns False for this HCD in 保険者マスタ with SEL=1, the row is
                        ' skipped for this category and nothing is written.
                        If Not ワーク有(JISYFDW2(2, intcnt), "保険者マスタ", "HCD", "SEL=1") Then
                            ''更新なし
                        Else

                            ' Copies fields 8 to 87 of the row, so DATA(i) is field i + 8.
                            ' Categories 16 to 22 each use a block of ten starting at (category -
                            ' 16) * 10, and DATA(70) to DATA(79) are not read by this method. In
                            ' each block, offset 0 is the code and offsets 1 to 9 feed J0011 to
                            ' J0019.
                            Dim JISYFDW2DATA() As String = {JISYFDW2(8, intcnt), JISYFDW2(9, intcnt), JISYFDW2(10, intcnt), JISYFDW2(11, intcnt), JISYFDW2(12, intcnt), JISYFDW2(13, intcnt), JISYFDW2(14, intcnt), JISYFDW2(15, intcnt), JISYFDW2(16, intcnt), JISYFDW2(17, intcnt) _
                                                        , JISYFDW2(18, intcnt), JISYFDW2(19, intcnt), JISYFDW2(20, intcnt), JISYFDW2(21, intcnt), JISYFDW2(22, intcnt), JISYFDW2(23, intcnt), JISYFDW2(24, intcnt), JISYFDW2(25, intcnt), JISYFDW2(26, intcnt), JISYFDW2(27, intcnt) _
                                                        , JISYFDW2(28, intcnt), JISYFDW2(29, intcnt), JISYFDW2(30, intcnt), JISYFDW2(31, intcnt), JISYFDW2(32, intcnt), JISYFDW2(33, intcnt), JISYFDW2(34, intcnt), JISYFDW2(35, intcnt), JISYFDW2(36, intcnt), JISYFDW2(37, intcnt) _
                                                        , JISYFDW2(38, intcnt), JISYFDW2(39, intcnt), JISYFDW2(40, intcnt), JISYFDW2(41, intcnt), JISYFDW2(42, intcnt), JISYFDW2(43, intcnt), JISYFDW2(44, intcnt), JISYFDW2(45, intcnt), JISYFDW2(46, intcnt), JISYFDW2(47, intcnt) _
                                                        , JISYFDW2(48, intcnt), JISYFDW2(49, intcnt), JISYFDW2(50, intcnt), JISYFDW2(51, intcnt), JISYFDW2(52, intcnt), JISYFDW2(53, intcnt), JISYFDW2(54, intcnt), JISYFDW2(55, intcnt), JISYFDW2(56, intcnt), JISYFDW2(57, intcnt) _
                                                        , JISYFDW2(58, intcnt), JISYFDW2(59, intcnt), JISYFDW2(60, intcnt), JISYFDW2(61, intcnt), JISYFDW2(62, intcnt), JISYFDW2(63, intcnt), JISYFDW2(64, intcnt), JISYFDW2(65, intcnt), JISYFDW2(66, intcnt), JISYFDW2(67, intcnt) _
                                                        , JISYFDW2(68, intcnt), JISYFDW2(69, intcnt), JISYFDW2(70, intcnt), JISYFDW2(71, intcnt), JISYFDW2(72, intcnt), JISYFDW2(73, intcnt), JISYFDW2(74, intcnt), JISYFDW2(75, intcnt), JISYFDW2(76, intcnt), JISYFDW2(77, intcnt) _
                                                        , JISYFDW2(78, intcnt), JISYFDW2(79, intcnt), JISYFDW2(80, intcnt), JISYFDW2(81, intcnt), JISYFDW2(82, intcnt), JISYFDW2(83, intcnt), JISYFDW2(84, intcnt), JISYFDW2(85, intcnt), JISYFDW2(86, intcnt), JISYFDW2(87, intcnt)}


                            ' The REC=05 record goes into JISYFDW2RE06 and the REC=06 record into
                            ' JISYFDW2RE07. Both are fetched for this row's NENDO, TCD and HCD on
                            ' every category pass, though only categories 23 to 30 read them. RE06
                            ' supplies seven blocks of ten and RE07 only its first block.
                            Dim JISYFDW2RE06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=05 AND NENDO=" & JISYFDW2(0, intcnt) & " AND TCD=" & JISYFDW2(1, intcnt) & " AND HCD=" & JISYFDW2(2, intcnt), (intcnt + 1))
                            ' Both lookup conditions are built from the row's raw fields 0, 1 and
                            ' 2, unquoted and unpadded. NENDO there is the short field such as
                            ' "18", not the date text that this method writes to JISY08F21F. The
                            ' last argument is the row index plus one.
                            Dim JISYFDW2RE07() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=06 AND NENDO=" & JISYFDW2(0, intcnt) & " AND TCD=" & JISYFDW2(1, intcnt) & " AND HCD=" & JISYFDW2(2, intcnt), (intcnt + 1))
                            ' Picks the code for this category. Categories 16 to 22 take
                            ' DATA((category - 16) * 10), 23 to 29 take RE06((category - 23) *
                            ' 10), and 30 takes RE07(0). For category 19 that is DATA(30), field
                            ' 38 of the row. If evaluates only the chosen branch, so a short RE06
                            ' or RE07 only fails when its block is actually needed. The " "
                            ' default is never reached because the category always runs 16 to 30.
                            ' castDIV is text compared with numbers, so VB converts it before each
                            ' comparison.
                            Dim JISYFDW2J0009 As String = If(castDIV = 16, JISYFDW2DATA(0), If(castDIV = 17, JISYFDW2DATA(10), If(castDIV = 18, JISYFDW2DATA(20), If(castDIV = 19, JISYFDW2DATA(30), If(castDIV = 20, JISYFDW2DATA(40), If(castDIV = 21, JISYFDW2DATA(50), If(castDIV = 22, JISYFDW2DATA(60), If(castDIV = 23, JISYFDW2RE06(0), If(castDIV = 24, JISYFDW2RE06(10), If(castDIV = 25, JISYFDW2RE06(20), If(castDIV = 26, JISYFDW2RE06(30), If(castDIV = 27, JISYFDW2RE06(40), If(castDIV = 28, JISYFDW2RE06(50), If(castDIV = 29, JISYFDW2RE06(60), If(castDIV = 30, JISYFDW2RE07(0), " ")))))))))))))))
                            ' For every row and category the update is tried first. Only the count
                            ' that ExecuteSql5 returns for it decides whether the insert text
                            ' below is built and run.
                            SQL = ""
                            ' Both statements name JISY08F21F. A change of target table must be
                            ' made in the update and in the insert, or the update and insert would
                            ' reach different tables.
                            SQL = SQL & "UPDATE JISY08F21F"
                            SQL = SQL & "   SET "
                            ' NENDO receives the culture date text from strupNen, not a bare year
                            ' number.
                            SQL = SQL & "NENDO = '" & strupNen & "'"
                            ' Any month value already on the matching record is replaced by SQL
                            ' null, since no branch of this method writes a month.
                            SQL = SQL & ",TUKI = null"
                            ' TCD is written through Val, so "05" is stored as 5. HCD is padded to
                            ' three digits but written unquoted, so "7" becomes 007 and is read as
                            ' the number 7.
                            SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The "000" format sets only a minimum width. A value of 1000 or more
                            ' keeps all its digits, and a non-numeric field gives 000, read as the
                            ' number 0. The key uses the same formatted HCD, so column and key
                            ' agree.
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, intcnt)).ToString("000")
                            ' DIV is the category number 16 to 30, written unquoted, and equals
                            ' the last two digits of CHKKEY.
                            SQL = SQL & ",DIV = " & castDIV
                            ' castTCD comes from the caller and can hold any text, so quotes are
                            ' doubled to keep the literal closed. The same escaped key is used
                            ' again in the WHERE clause and in the insert.
                            SQL = SQL & ",CHKKEY = '" & Replace(castCHKKEY, "'", "''") & "'"
                            ' J0001 holds the trimmed code, while the slices below are cut from
                            ' the untrimmed text.
                            SQL = SQL & ",J0001 = '" & Replace(JISYFDW2J0009.Trim, "'", "''") & "'"
                            ' J0002 to J0004 are the two-character slices at 0, 2 and 4 of the
                            ' untrimmed code, so "010203" gives "01", "02" and "03". A non-blank
                            ' code shorter than six characters gives shorter or empty slices. A leading space shifts every
                            ' slice by one.
                            SQL = SQL & ",J0002 = '" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 1, 2).Trim, ""), "'", "''") & "'"
                            ' Mid counts from one, so start 3 is the third character. Each slice
                            ' is trimmed only after it is cut, so "1 2345" gives J0002 "1", J0003
                            ' "23" and J0004 "45".
                            SQL = SQL & ",J0003 = '" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 3, 2).Trim, ""), "'", "''") & "'"
                            ' A four-character code such as "0102" leaves this slice empty,
                            ' because Mid returns an empty string when the start lies past the end
                            ' of the text. A longer code such as "01020304" ignores everything
                            ' after the sixth character in the slices, while J0001 keeps it whole.
                            SQL = SQL & ",J0004 = '" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 5, 2).Trim, ""), "'", "''") & "'"
                            ' strBufNen is never blank, so only the code decides whether the name
                            ' is looked up. A blank code writes an empty name.
                            If Not strBufNen.Trim = "" And Not JISYFDW2J0009.Trim = "" Then
                                ' The code is escaped once inside the condition passed to Refer,
                                ' and the name that Refer returns is escaped again before it is
                                ' quoted in this statement. 区分 is fixed at 2 for every category,
                                ' so categories share one name list and differ only by code.
                                SQL = SQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strupNen & "' AND 区分=2 AND CD='" & Replace(JISYFDW2J0009.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank code stores an empty string in J0010, not null.
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take offsets 1 to 9 of the same block the code came
                            ' from; category 17, for example, reads DATA(11) to DATA(19). Val
                            ' turns blank or non-numeric text into 0, so a missing figure is
                            ' stored as zero, not null.
                            SQL = SQL & ",J0011 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(1)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(11)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(21)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(31)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(41)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(51)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(61)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(1)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(11)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(21)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(31)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(41)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(51)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(61)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(1)) _
                                                              , 0))))))))))))))))
                            ' J0012 takes offset 2 of the chosen block. Category 16 reads DATA(2),
                            ' which is field 10 of the row, and category 24 reads RE06(12). Only
                            ' the branch for the current category is evaluated, so the RE06 and
                            ' RE07 indexes are touched only for categories 23 to 30.
                            SQL = SQL & ",J0012 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(2)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(12)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(22)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(32)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(42)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(52)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(62)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(2)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(12)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(22)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(32)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(42)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(52)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(62)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(2)) _
                                                              , 0))))))))))))))))
                            ' J0013 takes offset 3, so category 30 reads RE07(3). RE07 is read
                            ' only at indexes 0 to 9, so the REC=06 array must have at least ten
                            ' entries, but only once category 30 is reached.
                            SQL = SQL & ",J0013 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(3)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(13)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(23)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(33)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(43)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(53)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(63)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(3)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(13)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(23)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(33)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(43)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(53)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(63)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(3)) _
                                                              , 0))))))))))))))))
                            ' J0014 takes offset 4. Category 21 reads DATA(54), field 62 of the
                            ' row. The trailing 0 is never chosen, because castDIV is always one
                            ' of the fifteen values tested.
                            SQL = SQL & ",J0014 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(4)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(14)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(24)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(34)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(44)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(54)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(64)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(4)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(14)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(24)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(34)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(44)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(54)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(64)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(4)) _
                                                              , 0))))))))))))))))
                            ' J0015 takes offset 5. Val stops at the first character that cannot
                            ' continue a number, so "12abc" stores 12 and "abc" stores 0. The
                            ' Double is turned into text by CStr before it is appended.
                            SQL = SQL & ",J0015 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(5)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(15)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(25)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(35)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(45)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(55)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(65)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(5)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(15)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(25)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(35)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(45)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(55)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(65)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(5)) _
                                                              , 0))))))))))))))))
                            ' J0016 takes offset 6; category 29 reads RE06(66). RE06 is read up to
                            ' index 69 for that category, so the REC=05 array must have seventy
                            ' entries for category 29 to complete.
                            SQL = SQL & ",J0016 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(6)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(16)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(26)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(36)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(46)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(56)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(66)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(6)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(16)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(26)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(36)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(46)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(56)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(66)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(6)) _
                                                              , 0))))))))))))))))
                            ' J0017 is stored as the source figure divided by 100000, so "1234567"
                            ' becomes 12.34567. The insert branch applies the same division, and
                            ' both must stay in step.
                            SQL = SQL & ",J0017 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(7)) / 100000 _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(17)) / 100000 _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(27)) / 100000 _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(37)) / 100000 _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(47)) / 100000 _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(57)) / 100000 _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(67)) / 100000 _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(7)) / 100000 _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(17)) / 100000 _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(27)) / 100000 _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(37)) / 100000 _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(47)) / 100000 _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(57)) / 100000 _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(67)) / 100000 _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(7)) / 100000 _
                                                              , 0))))))))))))))))
                            ' J0018 takes offset 8. Unlike J0017 it is stored without scaling, so
                            ' "1234567" stays 1234567.
                            SQL = SQL & ",J0018 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(8)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(18)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(28)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(38)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(48)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(58)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(68)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(8)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(18)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(28)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(38)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(48)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(58)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(68)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(8)) _
                                                              , 0))))))))))))))))
                            ' J0019 takes offset 9, the last of each block. Category 22 reads
                            ' DATA(69), which is field 77 and the highest DATA index this method
                            ' uses.
                            SQL = SQL & ",J0019 = " & CStr(If(castDIV = 16, Val(JISYFDW2DATA(9)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(19)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(29)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(39)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(49)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(59)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(69)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(9)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(19)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(29)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(39)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(49)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(59)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(69)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(9)) _
                                                              , 0))))))))))))))))
                            ' The update and the insert both set SEL to 0. A record this method
                            ' touches ends with SEL 0 whatever it held before, while the insurer
                            ' check above reads SEL=1 from 保険者マスタ.
                            SQL = SQL & ",SEL = 0"
                            ' CDATE is today's date converted to text in the current culture. The
                            ' insert writes the same value.
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            SQL = SQL & " WHERE "
                            ' The record is matched on CHKKEY alone. Every listed column,
                            ' including NENDO, TCD, HCD and DIV, is overwritten on the matching
                            ' record, and on each record if several share the key.
                            SQL = SQL & "CHKKEY = '" & Replace(castCHKKEY, "'", "''") & "'"

                            ' An insert is tried only when ExecuteSql5 returns zero or less for
                            ' the update, so a record that the update reaches is not inserted
                            ' again.
                            If dbj.ExecuteSql5(SQL) <= 0 Then
                                ' The update text is dropped here, and the insert is built from
                                ' scratch with the same values in column order.
                                SQL = ""
                                ' The column list names the same twenty-two columns that the
                                ' update sets. J0005 to J0009 appear in neither statement, so a
                                ' new record gets whatever the table supplies for them.
                                SQL = SQL & "Insert Into JISY08F21F"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                ' TCD, HCD and DIV take unquoted numeric text in both statements.
                                ' Their values appear below in this same order.
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
                                ' CHKKEY receives the very key the update searched for. A later
                                ' run with the same inputs therefore updates this record instead
                                ' of inserting another.
                                SQL = SQL & ",CHKKEY"
                                ' J0001 holds the trimmed code, J0002 to J0004 its slices, and
                                ' J0010 its looked-up name. J0011 to J0019 then hold the nine
                                ' figures of the block.
                                SQL = SQL & ",J0001"
                                SQL = SQL & ",J0002"
                                SQL = SQL & ",J0003"
                                SQL = SQL & ",J0004"
                                SQL = SQL & ",J0010"
                                SQL = SQL & ",J0011"
                                SQL = SQL & ",J0012"
                                SQL = SQL & ",J0013"
                                SQL = SQL & ",J0014"
                                SQL = SQL & ",J0015"
                                SQL = SQL & ",J0016"
                                SQL = SQL & ",J0017"
                                SQL = SQL & ",J0018"
                                SQL = SQL & ",J0019"
                                ' SEL and CDATE close the list, and they pair with the last two
                                ' values appended before the closing parenthesis.
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                ' From here each appended piece is one value. The first has no
                                ' leading comma, and every later piece begins with one.
                                SQL = SQL & ") Values  ("
                                ' This is the same strupNen text that the update writes, so an
                                ' updated record and an inserted record store NENDO identically.
                                SQL = SQL & " '" & strupNen & "'"
                                ' TUKI is null in both branches.
                                SQL = SQL & ", null"
                                ' This is Val of the caller's value, the number the update writes
                                ' to TCD, so "05" is stored as 5 here as well.
                                SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' This is the formatted HCD, the same literal as in the update, so
                                ' "7" is written as 007.
                                SQL = SQL & "," & Val(JISYFDW2(2, intcnt)).ToString("000")
                                ' castDIV is written as plain text, for example 16, matching the
                                ' DIV the update would set.
                                SQL = SQL & "," & castDIV
                                ' This is the escaped key, identical to the one in the update's
                                ' WHERE clause.
                                SQL = SQL & ",'" & Replace(castCHKKEY, "'", "''") & "'"
                                ' The value is JISYFDW2J0009 trimmed, the same text the update
                                ' writes to J0001. Values must stay in the order of the column
                                ' list above.
                                SQL = SQL & ", '" & Replace(If(castDIV = 16, JISYFDW2DATA(0) _
                                                              , If(castDIV = 17, JISYFDW2DATA(10) _
                                                              , If(castDIV = 18, JISYFDW2DATA(20) _
                                                              , If(castDIV = 19, JISYFDW2DATA(30) _
                                                              , If(castDIV = 20, JISYFDW2DATA(40) _
                                                              , If(castDIV = 21, JISYFDW2DATA(50) _
                                                              , If(castDIV = 22, JISYFDW2DATA(60) _
                                                              , If(castDIV = 23, JISYFDW2RE06(0) _
                                                              , If(castDIV = 24, JISYFDW2RE06(10) _
                                                              , If(castDIV = 25, JISYFDW2RE06(20) _
                                                              , If(castDIV = 26, JISYFDW2RE06(30) _
                                                              , If(castDIV = 27, JISYFDW2RE06(40) _
                                                              , If(castDIV = 28, JISYFDW2RE06(50) _
                                                              , If(castDIV = 29, JISYFDW2RE06(60) _
                                                              , If(castDIV = 30, JISYFDW2RE07(0) _
                                                              , " "))))))))))))))).Trim, "'", "''") _
                                                              & "'"
                                ' The slices are cut from the untrimmed JISYFDW2J0009, exactly as
                                ' in the update. The three values therefore match the update's
                                ' J0002 to J0004 for the same code.
                                SQL = SQL & ",'" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 1, 2).Trim, ""), "'", "''") & "'"
                                SQL = SQL & ",'" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 3, 2).Trim, ""), "'", "''") & "'"
                                ' A code that is blank after trimming gives three empty strings,
                                ' because the test checks the trimmed code while the slices come
                                ' from the raw text.
                                SQL = SQL & ",'" & Replace(If(JISYFDW2J0009.Trim <> "", Mid(JISYFDW2J0009, 5, 2).Trim, ""), "'", "''") & "'"
                                ' A row that ends in an insert calls Refer twice: once while the
                                ' update text was built and again here. Both calls use the same
                                ' condition text.
                                If Not strBufNen.Trim = "" And Not JISYFDW2J0009.Trim = "" Then
                                    SQL = SQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strupNen & "' AND 区分=2 AND CD='" & Replace(JISYFDW2J0009.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' A blank code gives an empty name, the same as in the update.
                                    SQL = SQL & ",''"
                                End If
                                ' The nine figures follow in J0011 to J0019 order, each chain the
                                ' same as the update's chain for that column. This first chain
                                ' reads offset 1 of the block, so category 23 reads RE06(1).
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(1)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(11)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(21)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(31)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(41)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(51)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(61)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(1)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(11)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(21)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(31)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(41)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(51)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(61)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(1)) _
                                                              , 0))))))))))))))))
                                ' Offset 2, the J0012 value; category 18 reads DATA(22), which is
                                ' field 30 of the row.
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(2)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(12)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(22)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(32)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(42)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(52)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(62)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(2)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(12)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(22)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(32)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(42)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(52)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(62)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(2)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 3, the J0013 value; category 25 reads RE06(23).
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(3)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(13)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(23)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(33)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(43)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(53)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(63)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(3)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(13)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(23)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(33)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(43)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(53)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(63)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(3)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 4, the J0014 value; category 26 reads RE06(34).
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(4)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(14)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(24)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(34)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(44)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(54)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(64)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(4)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(14)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(24)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(34)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(44)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(54)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(64)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(4)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 5, the J0015 value; category 20 reads DATA(45), which is
                                ' field 53 of the row.
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(5)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(15)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(25)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(35)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(45)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(55)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(65)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(5)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(15)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(25)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(35)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(45)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(55)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(65)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(5)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 6, the J0016 value; category 30 reads RE07(6).
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(6)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(16)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(26)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(36)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(46)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(56)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(66)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(6)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(16)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(26)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(36)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(46)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(56)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(66)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(6)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 7, the J0017 value, divided by 100000 as in the update.
                                ' "50000" gives 0.5, and a blank field gives 0.
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(7)) / 100000 _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(17)) / 100000 _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(27)) / 100000 _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(37)) / 100000 _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(47)) / 100000 _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(57)) / 100000 _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(67)) / 100000 _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(7)) / 100000 _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(17)) / 100000 _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(27)) / 100000 _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(37)) / 100000 _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(47)) / 100000 _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(57)) / 100000 _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(67)) / 100000 _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(7)) / 100000 _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 8, the J0018 value, stored without scaling as in the
                                ' update.
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(8)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(18)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(28)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(38)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(48)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(58)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(68)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(8)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(18)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(28)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(38)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(48)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(58)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(68)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(8)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' Offset 9, the J0019 value and the last figure; category 28 reads
                                ' RE06(59).
                                SQL = SQL & "," & CStr(If(castDIV = 16, Val(JISYFDW2DATA(9)) _
                                                              , If(castDIV = 17, Val(JISYFDW2DATA(19)) _
                                                              , If(castDIV = 18, Val(JISYFDW2DATA(29)) _
                                                              , If(castDIV = 19, Val(JISYFDW2DATA(39)) _
                                                              , If(castDIV = 20, Val(JISYFDW2DATA(49)) _
                                                              , If(castDIV = 21, Val(JISYFDW2DATA(59)) _
                                                              , If(castDIV = 22, Val(JISYFDW2DATA(69)) _
                                                              , If(castDIV = 23, Val(JISYFDW2RE06(9)) _
                                                              , If(castDIV = 24, Val(JISYFDW2RE06(19)) _
                                                              , If(castDIV = 25, Val(JISYFDW2RE06(29)) _
                                                              , If(castDIV = 26, Val(JISYFDW2RE06(39)) _
                                                              , If(castDIV = 27, Val(JISYFDW2RE06(49)) _
                                                              , If(castDIV = 28, Val(JISYFDW2RE06(59)) _
                                                              , If(castDIV = 29, Val(JISYFDW2RE06(69)) _
                                                              , If(castDIV = 30, Val(JISYFDW2RE07(9)) _
                                                              , 0)))))))))))))))) 'rev1_1_1
                                ' SEL is 0 for new records, matching the update branch.
                                SQL = SQL & "," & CStr("0")
                                ' Date.Today is read again when the insert text is built.
                                ' Concatenation turns it into text in the current culture.
                                SQL = SQL & ", '" & Date.Today & "'"
                                ' This closes the value list, and only then does the statement
                                ' hold the same number of values as named columns.
                                SQL = SQL & ")"

                                ' A failed insert is not reported. The loop goes on with the next
                                ' row, and the function can still return True.
                                If dbj.ExecuteSql5(SQL) <= 0 Then
                                    ''挿入失敗
                                Else
                                    ''挿入完了

                                End If
                            End If

                        End If

                    End If

                Next

            Next


        Catch e As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Records written before the failure are not undone here.
            Throw New Exception("DJIY07021FZ12 " & e.Message, e)
        End Try
        ' Reached only when no exception occurred.
        DJIY07021FZ12 = True
    End Function
End Class
