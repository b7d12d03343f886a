' Copies per-category figures from the two-dimensional string table JISYFDW2 into the database
' table JISY08F31D, one row for each qualifying column and category, by running an UPDATE on
' CHKKEY and an INSERT when that matches nothing. DJIY07034F11 runs categories 1 to 18 in the
' outer loop and the columns of JISYFDW2 in the inner loop, so each column is visited eighteen
' times. A column qualifies when row 7 is "Y07034F", row 3 is "01", its derived year lies between
' the two year arguments and ワーク有 returns True for its insurer code. Categories 1 to 7 read
' ten-field blocks from the column itself. Categories 8 to 18 read blocks from the REC 02, 03 and
' 04 arrays that ワーク参照1 returns for the same year, TCD and HCD. SQL is built as text and run
' through dbj.ExecuteSql5, Refer supplies the J0010 name, and JISYFDW2 must be filled before the
' call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Data.SqlClient


Partial Public Class FPDCLASSjH30

    '              1         2         3         4         5         6         7         8
    '    012345678901234567890123456789012345678901234567890123456789012345678901234567890
    'Y07034F11
    Public Function DJIY07034F11( _
    ByVal g開始年度 As String, _
    ByVal g終了年度 As String, _
    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
    ) As Boolean

        ' False is returned only by the early exit below; any exception is rethrown rather than
        ' turned into False, so True means both loops ran to the end.
        DJIY07034F11 = False

        ' Anything that fails below, such as DateTime.Parse, a Substring, CInt or a SQL error,
        ' ends in the Catch, which stops both loops at once.
        Try
            '███████████████████████████
            'INSERTロジックの場合は、データ０件の場合
            'にも作成要
            If JISYFDW2 Is Nothing Then
                ' With no table there is nothing to scan, so the function leaves before touching
                ' the database and reports False.
                DJIY07034F11 = False
                Exit Function
            End If
            '███████████████████████████
            Dim strSQL As String = ""
            ' 事業分類 goes straight into DIV and into the last two digits of CHKKEY, and its range 1
            ' to 18 must match the 18 branches of every selection below; any other value would
            ' fall through to the blank or zero defaults.
            Dim 事業分類 As Integer
            ' The category loop is outside the column loop: every column is processed for category
            ' 1, then all again for category 2, and so on, and the three ワーク参照1 lookups are
            ' repeated for each category.
            For 事業分類 = 1 To 18

                '================================================================
                'JISYFDW2データ
                For Ctr As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is Nothing or empty ends the scan for this
                    ' category, so filled columns must be contiguous from column 0; columns after
                    ' a gap are never read.
                    If JISYFDW2(0, Ctr) Is Nothing OrElse JISYFDW2(0, Ctr) = "" Then Exit For
                    ' JJ copies rows 8 to 87 of the column, 80 values indexed from 0, and the
                    ' selections below read it in blocks of ten: block n starts at JJ((n-1)*10),
                    ' its field 0 is the category code and fields 1 to 9 feed J0011 to J0019.
                    ' Example: category 3 uses JJ(20) for the code and JJ(21) to JJ(29) for the
                    ' figures, which are rows 28 to 37 of the column.
                    Dim JJ As String() = { _
                        JISYFDW2(8, Ctr), JISYFDW2(9, Ctr), JISYFDW2(10, Ctr), JISYFDW2(11, Ctr), _
                        JISYFDW2(12, Ctr), JISYFDW2(13, Ctr), JISYFDW2(14, Ctr), JISYFDW2(15, Ctr), _
                        JISYFDW2(16, Ctr), JISYFDW2(17, Ctr), JISYFDW2(18, Ctr), JISYFDW2(19, Ctr), _
                        JISYFDW2(20, Ctr), JISYFDW2(21, Ctr), JISYFDW2(22, Ctr), JISYFDW2(23, Ctr), _
                        JISYFDW2(24, Ctr), JISYFDW2(25, Ctr), JISYFDW2(26, Ctr), JISYFDW2(27, Ctr), _
                        JISYFDW2(28, Ctr), JISYFDW2(29, Ctr), JISYFDW2(30, Ctr), JISYFDW2(31, Ctr), _
                        JISYFDW2(32, Ctr), JISYFDW2(33, Ctr), JISYFDW2(34, Ctr), JISYFDW2(35, Ctr), _
                        JISYFDW2(36, Ctr), JISYFDW2(37, Ctr), JISYFDW2(38, Ctr), JISYFDW2(39, Ctr), _
                        JISYFDW2(40, Ctr), JISYFDW2(41, Ctr), JISYFDW2(42, Ctr), JISYFDW2(43, Ctr), _
                        JISYFDW2(44, Ctr), JISYFDW2(45, Ctr), JISYFDW2(46, Ctr), JISYFDW2(47, Ctr), _
                        JISYFDW2(48, Ctr), JISYFDW2(49, Ctr), JISYFDW2(50, Ctr), JISYFDW2(51, Ctr), _
                        JISYFDW2(52, Ctr), JISYFDW2(53, Ctr), JISYFDW2(54, Ctr), JISYFDW2(55, Ctr), _
                        JISYFDW2(56, Ctr), JISYFDW2(57, Ctr), JISYFDW2(58, Ctr), JISYFDW2(59, Ctr), _
                        JISYFDW2(60, Ctr), JISYFDW2(61, Ctr), JISYFDW2(62, Ctr), JISYFDW2(63, Ctr), _
                        JISYFDW2(64, Ctr), JISYFDW2(65, Ctr), JISYFDW2(66, Ctr), JISYFDW2(67, Ctr), _
                        JISYFDW2(68, Ctr), JISYFDW2(69, Ctr), JISYFDW2(70, Ctr), JISYFDW2(71, Ctr), _
                        JISYFDW2(72, Ctr), JISYFDW2(73, Ctr), JISYFDW2(74, Ctr), JISYFDW2(75, Ctr), _
                        JISYFDW2(76, Ctr), JISYFDW2(77, Ctr), JISYFDW2(78, Ctr), JISYFDW2(79, Ctr), _
                        JISYFDW2(80, Ctr), JISYFDW2(81, Ctr), JISYFDW2(82, Ctr), JISYFDW2(83, Ctr), _
                        JISYFDW2(84, Ctr), JISYFDW2(85, Ctr), JISYFDW2(86, Ctr), JISYFDW2(87, Ctr)}
                    ' Row 0 holds a year offset from 2000. Example: "18" gives Val 18, then 2018,
                    ' then "20180101". Val reads only a leading number, so non-numeric text gives
                    ' 0 and the year 2000, and a full year such as "2018" would give 4018.
                    Dim m事業年度 As String = (Val(JISYFDW2(0, Ctr)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored in a String variable, so under Option Strict Off
                    ' it is turned back into date text in the current culture's format; that text
                    ' is what goes into NENDO, the J0010 lookup and the range test.
                    Dim m年度 As String = DateTime.Parse(m事業年度.Substring(0, 4) & "/" & m事業年度.Substring(4, 2) & "/" & m事業年度.Substring(6, 2))
                    ' The year tests compare strings, not dates, so the caller must pass the
                    ' bounds in a form that sorts correctly against the date text made above. And
                    ' does not short-circuit, so all four tests are evaluated even when the first
                    ' one fails.
                    If JISYFDW2(7, Ctr) = "Y07034F" And JISYFDW2(3, Ctr) = "01" And m年度 >= g開始年度 And m年度 <= g終了年度 Then
                        ' The prefecture number comes from the argument, not from row 1 of the
                        ' column; row 1 is used only in the ワーク参照1 filters, so the row is written
                        ' under the caller's TCD whatever the column's own TCD is.
                        Dim m都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Assigning the Integer counter to a String is allowed under Option Strict
                        ' Off; later tests such as m事業分類 = 1 convert it back to a number, so "3"
                        ' matches 3.
                        Dim m事業分類 As String = 事業分類
                        ' CHKKEY is the key the UPDATE matches on. Example: year 2018, prefecture
                        ' "13", column 2 "005" and category 3 give "20180000001300503". The insurer
                        ' code goes into the key as three digits, so "5" and "005" give the same
                        ' key.
                        Dim m識別値 As String = DateTime.Parse(m年度).ToString("yyyy") & "000000" & m都道府県番号 & Val(JISYFDW2(2, Ctr)).ToString("000") & Integer.Parse(m事業分類).ToString("00")
                        ' The UPDATE and INSERT run only when ワーク有 returns True for the raw code
                        ' from row 2 with 保険者マスタ, HCD and SEL=1; otherwise this column is skipped
                        ' for the current category.
                        If ワーク有(JISYFDW2(2, Ctr), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Categories 8 and 9 read from the array returned here for the REC=02
                            ' entry with the same NENDO, TCD and HCD, filtered on the raw,
                            ' unquoted row values with Ctr + 1 passed along. The array is read
                            ' with the same ten-field block layout as JJ.
                            Dim m二次予防旧数 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07034F" & " AND REC=02 AND NENDO=" & JISYFDW2(0, Ctr) & " AND TCD=" & JISYFDW2(1, Ctr) & " AND HCD=" & JISYFDW2(2, Ctr), Ctr + 1)
                            ' Categories 10 to 16 read seven ten-field blocks, at offsets 0 to 60,
                            ' from the REC=03 result.
                            Dim m介護予防事業旧数 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07034F" & " AND REC=03 AND NENDO=" & JISYFDW2(0, Ctr) & " AND TCD=" & JISYFDW2(1, Ctr) & " AND HCD=" & JISYFDW2(2, Ctr), Ctr + 1)
                            ' Categories 17 and 18 read two blocks, at offsets 0 and 10, from the
                            ' REC=04 result. All three lookups run even when the current category
                            ' reads only JJ.
                            Dim m事業支援事業旧数 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07034F" & " AND REC=04 AND NENDO=" & JISYFDW2(0, Ctr) & " AND TCD=" & JISYFDW2(1, Ctr) & " AND HCD=" & JISYFDW2(2, Ctr), Ctr + 1)
                            '事業分類名を求める件（カスタマイズしない
                            Dim D事業分類名 As String = If(m事業分類 = 1, JJ(0), _
                                If(m事業分類 = 2, JJ(10), _
                                If(m事業分類 = 3, JJ(20), _
                                If(m事業分類 = 4, JJ(30), _
                                If(m事業分類 = 5, JJ(40), _
                                If(m事業分類 = 6, JJ(50), _
                                If(m事業分類 = 7, JJ(60), _
                                If(m事業分類 = 8, m二次予防旧数(0), _
                                If(m事業分類 = 9, m二次予防旧数(10), _
                                If(m事業分類 = 10, m介護予防事業旧数(0), _
                                If(m事業分類 = 11, m介護予防事業旧数(10), _
                                If(m事業分類 = 12, m介護予防事業旧数(20), _
                                If(m事業分類 = 13, m介護予防事業旧数(30), _
                                If(m事業分類 = 14, m介護予防事業旧数(40), _
                                If(m事業分類 = 15, m介護予防事業旧数(50), _
                                If(m事業分類 = 16, m介護予防事業旧数(60), _
                                If(m事業分類 = 17, m事業支援事業旧数(0), _
                                If(m事業分類 = 18, m事業支援事業旧数(10), _
                                " "))))))))))))))))))
                            ' D事業分類名 above is the untrimmed code field of the selected block, or a
                            ' single space when no branch matches. J0001 below repeats the same
                            ' selection but trims it, and J0002 to J0004 and J0010 are derived
                            ' from D事業分類名.
                            strSQL = ""
                            ' The row is first updated by CHKKEY, and an INSERT follows only when
                            ' ExecuteSql5 returns zero or less, so running again over the same
                            ' years refreshes rows instead of adding new ones.
                            strSQL += "UPDATE JISY08F31D"
                            strSQL += "   SET "
                            ' NENDO gets the culture-formatted date text in quotes, and TUKI is
                            ' always set to null.
                            strSQL += "NENDO = '" & m年度 & "'"
                            strSQL += ",TUKI = null"
                            ' TCD and HCD are written without quotes, so the prefecture argument
                            ' must be text that SQL reads as a value.
                            strSQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Val followed by ToString("000") gives the insurer code three digits:
                            ' "5" becomes 005, a code over 999 keeps all its digits, and
                            ' non-numeric text becomes 000.
                            strSQL += ",HCD = " & Val(JISYFDW2(2, Ctr)).ToString("000")
                            ' DIV is the loop counter, so each qualifying column yields up to 18
                            ' rows that share year, TCD and HCD and differ in DIV and in the last
                            ' two digits of the key.
                            strSQL += ",DIV = " & 事業分類
                            ' CHKKEY is set to the same value it is matched on, so the UPDATE
                            ' never moves a row to another key.
                            strSQL += ",CHKKEY = '" & Replace(m識別値, "'", "''") & "'"
                            ' J0001 is the trimmed code of the selected block. This nested If
                            ' makes the same choice as D事業分類名, so any change to the block layout
                            ' must be made there, here and in the INSERT.
                            strSQL += ",J0001 = '" & Replace(If(m事業分類 = 1, JJ(0), _
                                If(m事業分類 = 2, JJ(10), _
                                If(m事業分類 = 3, JJ(20), _
                                If(m事業分類 = 4, JJ(30), _
                                If(m事業分類 = 5, JJ(40), _
                                If(m事業分類 = 6, JJ(50), _
                                If(m事業分類 = 7, JJ(60), _
                                If(m事業分類 = 8, m二次予防旧数(0), _
                                If(m事業分類 = 9, m二次予防旧数(10), _
                                If(m事業分類 = 10, m介護予防事業旧数(0), _
                                If(m事業分類 = 11, m介護予防事業旧数(10), _
                                If(m事業分類 = 12, m介護予防事業旧数(20), _
                                If(m事業分類 = 13, m介護予防事業旧数(30), _
                                If(m事業分類 = 14, m介護予防事業旧数(40), _
                                If(m事業分類 = 15, m介護予防事業旧数(50), _
                                If(m事業分類 = 16, m介護予防事業旧数(60), _
                                If(m事業分類 = 17, m事業支援事業旧数(0), _
                                If(m事業分類 = 18, m事業支援事業旧数(10), _
                                " ")))))))))))))))))).Trim, "'", "''") & "'"
                            ' J0002 to J0004 split the untrimmed code into three two-character
                            ' parts, each then trimmed. Example: "010203" gives "01", "02" and
                            ' "03". A nonblank code shorter than six characters makes Substring
                            ' throw, which ends the whole run through the Catch.
                            strSQL += ",J0002 = '" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(0, 2).Trim, ""), "'", "''") & "'"
                            strSQL += ",J0003 = '" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(2, 2).Trim, ""), "'", "''") & "'"
                            strSQL += ",J0004 = '" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(4, 2).Trim, ""), "'", "''") & "'"
                            ' m事業年度 is always the eight-character text built above, so only a
                            ' blank code skips the lookup. J0010 is the 中名称 that Refer finds in
                            ' 附表事業名 for this NENDO text, 区分=2 and the trimmed code.
                            If m事業年度.Trim <> "" And D事業分類名.Trim <> "" Then
                                ' NENDO is matched against m年度, the date text, so 附表事業名 must hold
                                ' NENDO in the same text form for a name to be found.
                                strSQL += ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & m年度 & "' AND 区分=2 AND CD='" & Replace(D事業分類名.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' Without a code, J0010 is stored as an empty string rather than
                                ' null.
                                strSQL += ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take fields 1 to 9 of the selected block through Val,
                            ' which reads a leading number and gives 0 for text without one, so
                            ' each is written as a number without quotes; a category with no
                            ' branch also gives 0.
                            strSQL += ",J0011 = " & If(m事業分類 = 1, Val(JJ(1)), _
                                If(m事業分類 = 2, Val(JJ(11)), _
                                If(m事業分類 = 3, Val(JJ(21)), _
                                If(m事業分類 = 4, Val(JJ(31)), _
                                If(m事業分類 = 5, Val(JJ(41)), _
                                If(m事業分類 = 6, Val(JJ(51)), _
                                If(m事業分類 = 7, Val(JJ(61)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(1)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(11)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(1)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(11)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(21)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(31)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(41)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(51)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(61)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(1)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(11)), _
                                    0))))))))))))))))))
                            ' J0012 takes field 2 of the block; the field number is the same for
                            ' every category, and only the block start changes.
                            strSQL += ",J0012 = " & If(m事業分類 = 1, Val(JJ(2)), _
                                If(m事業分類 = 2, Val(JJ(12)), _
                                If(m事業分類 = 3, Val(JJ(22)), _
                                If(m事業分類 = 4, Val(JJ(32)), _
                                If(m事業分類 = 5, Val(JJ(42)), _
                                If(m事業分類 = 6, Val(JJ(52)), _
                                If(m事業分類 = 7, Val(JJ(62)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(2)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(12)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(2)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(12)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(22)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(32)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(42)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(52)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(62)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(2)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(12)), _
                                    0))))))))))))))))))
                            strSQL += ",J0013 = " & If(m事業分類 = 1, Val(JJ(3)), _
                                If(m事業分類 = 2, Val(JJ(13)), _
                                If(m事業分類 = 3, Val(JJ(23)), _
                                If(m事業分類 = 4, Val(JJ(33)), _
                                If(m事業分類 = 5, Val(JJ(43)), _
                                If(m事業分類 = 6, Val(JJ(53)), _
                                If(m事業分類 = 7, Val(JJ(63)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(3)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(13)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(3)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(13)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(23)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(33)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(43)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(53)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(63)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(3)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(13)), _
                                    0))))))))))))))))))
                            strSQL += ",J0014 = " & If(m事業分類 = 1, Val(JJ(4)), _
                                If(m事業分類 = 2, Val(JJ(14)), _
                                If(m事業分類 = 3, Val(JJ(24)), _
                                If(m事業分類 = 4, Val(JJ(34)), _
                                If(m事業分類 = 5, Val(JJ(44)), _
                                If(m事業分類 = 6, Val(JJ(54)), _
                                If(m事業分類 = 7, Val(JJ(64)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(4)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(14)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(4)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(14)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(24)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(34)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(44)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(54)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(64)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(4)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(14)), _
                                    0))))))))))))))))))
                            strSQL += ",J0015 = " & If(m事業分類 = 1, Val(JJ(5)), _
                                If(m事業分類 = 2, Val(JJ(15)), _
                                If(m事業分類 = 3, Val(JJ(25)), _
                                If(m事業分類 = 4, Val(JJ(35)), _
                                If(m事業分類 = 5, Val(JJ(45)), _
                                If(m事業分類 = 6, Val(JJ(55)), _
                                If(m事業分類 = 7, Val(JJ(65)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(5)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(15)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(5)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(15)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(25)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(35)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(45)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(55)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(65)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(5)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(15)), _
                                    0))))))))))))))))))
                            strSQL += ",J0016 = " & If(m事業分類 = 1, Val(JJ(6)), _
                                If(m事業分類 = 2, Val(JJ(16)), _
                                If(m事業分類 = 3, Val(JJ(26)), _
                                If(m事業分類 = 4, Val(JJ(36)), _
                                If(m事業分類 = 5, Val(JJ(46)), _
                                If(m事業分類 = 6, Val(JJ(56)), _
                                If(m事業分類 = 7, Val(JJ(66)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(6)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(16)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(6)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(16)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(26)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(36)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(46)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(56)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(66)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(6)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(16)), _
                                    0))))))))))))))))))
                            ' J0017 is the only figure that is scaled: the stored value is divided
                            ' by 100000. Example: "1234567" becomes 12.34567 and "50000" becomes
                            ' 0.5.
                            strSQL += ",J0017 = " & If(m事業分類 = 1, Val(JJ(7)) / 100000, _
                                If(m事業分類 = 2, Val(JJ(17)) / 100000, _
                                If(m事業分類 = 3, Val(JJ(27)) / 100000, _
                                If(m事業分類 = 4, Val(JJ(37)) / 100000, _
                                If(m事業分類 = 5, Val(JJ(47)) / 100000, _
                                If(m事業分類 = 6, Val(JJ(57)) / 100000, _
                                If(m事業分類 = 7, Val(JJ(67)) / 100000, _
                                If(m事業分類 = 8, Val(m二次予防旧数(7)) / 100000, _
                                If(m事業分類 = 9, Val(m二次予防旧数(17)) / 100000, _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(7)) / 100000, _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(17)) / 100000, _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(27)) / 100000, _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(37)) / 100000, _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(47)) / 100000, _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(57)) / 100000, _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(67)) / 100000, _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(7)) / 100000, _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(17)) / 100000, _
                                    0))))))))))))))))))
                            ' J0018 takes field 8 unscaled, unlike J0017 just before it.
                            strSQL += ",J0018 = " & If(m事業分類 = 1, Val(JJ(8)), _
                                If(m事業分類 = 2, Val(JJ(18)), _
                                If(m事業分類 = 3, Val(JJ(28)), _
                                If(m事業分類 = 4, Val(JJ(38)), _
                                If(m事業分類 = 5, Val(JJ(48)), _
                                If(m事業分類 = 6, Val(JJ(58)), _
                                If(m事業分類 = 7, Val(JJ(68)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(8)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(18)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(8)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(18)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(28)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(38)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(48)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(58)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(68)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(8)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(18)), _
                                    0))))))))))))))))))
                            ' J0019 takes field 9, the last field of the block, so each block
                            ' spans exactly ten entries and the next category starts at the
                            ' following multiple of ten.
                            strSQL += ",J0019 = " & _
                                If(m事業分類 = 1, Val(JJ(9)), _
                                If(m事業分類 = 2, Val(JJ(19)), _
                                If(m事業分類 = 3, Val(JJ(29)), _
                                If(m事業分類 = 4, Val(JJ(39)), _
                                If(m事業分類 = 5, Val(JJ(49)), _
                                If(m事業分類 = 6, Val(JJ(59)), _
                                If(m事業分類 = 7, Val(JJ(69)), _
                                If(m事業分類 = 8, Val(m二次予防旧数(9)), _
                                If(m事業分類 = 9, Val(m二次予防旧数(19)), _
                                If(m事業分類 = 10, Val(m介護予防事業旧数(9)), _
                                If(m事業分類 = 11, Val(m介護予防事業旧数(19)), _
                                If(m事業分類 = 12, Val(m介護予防事業旧数(29)), _
                                If(m事業分類 = 13, Val(m介護予防事業旧数(39)), _
                                If(m事業分類 = 14, Val(m介護予防事業旧数(49)), _
                                If(m事業分類 = 15, Val(m介護予防事業旧数(59)), _
                                If(m事業分類 = 16, Val(m介護予防事業旧数(69)), _
                                If(m事業分類 = 17, Val(m事業支援事業旧数(9)), _
                                If(m事業分類 = 18, Val(m事業支援事業旧数(19)), _
                                0))))))))))))))))))
                            ' Each UPDATE sets SEL back to 0, so every row written by this run
                            ' ends with SEL at 0.
                            strSQL += ",SEL = 0"
                            ' DateTime.Today is joined in as text, so the stored CDATE follows the
                            ' culture the process runs under, and each UPDATE replaces the date
                            ' from any earlier run.
                            strSQL += ",CDATE = '" & DateTime.Today & "'"
                            strSQL += " WHERE "
                            ' Matching on CHKKEY alone means that two columns giving the same key,
                            ' such as HCD "5" and "005" in the same year, write to one row, and
                            ' the column scanned later wins.
                            strSQL += "CHKKEY = '" & Replace(m識別値, "'", "''") & "'"

                            ' A result of zero or less, read as an integer, is taken to mean that
                            ' no row has this key yet; CInt throws if the result cannot be
                            ' converted.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                strSQL = ""
                                ' The INSERT lists the same columns as the UPDATE, and the VALUES
                                ' below must stay in exactly this order; each value repeats the
                                ' expression used in the matching SET clause.
                                strSQL += "Insert Into JISY08F31D"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",CHKKEY"
                                strSQL += ",J0001"
                                strSQL += ",J0002"
                                strSQL += ",J0003"
                                strSQL += ",J0004"
                                strSQL += ",J0010"
                                strSQL += ",J0011"
                                strSQL += ",J0012"
                                strSQL += ",J0013"
                                strSQL += ",J0014"
                                strSQL += ",J0015"
                                strSQL += ",J0016"
                                strSQL += ",J0017"
                                strSQL += ",J0018"
                                strSQL += ",J0019"
                                strSQL += ",SEL"
                                strSQL += ",CDATE"
                                strSQL += ") Values  ("
                                ' Values follow the column order: the NENDO text in quotes, a null
                                ' TUKI, then TCD, HCD and DIV without quotes.
                                strSQL += " '" & m年度 & "'"
                                strSQL += ", null"
                                ' TCD and HCD use the same argument and three-digit code as the
                                ' UPDATE, so the new row agrees with its key.
                                strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                strSQL += "," & Val(JISYFDW2(2, Ctr)).ToString("000")
                                strSQL += "," & 事業分類
                                strSQL += ",'" & Replace(m識別値, "'", "''") & "'"
                                ' J0001 holds the trimmed block code, chosen exactly as in the
                                ' UPDATE.
                                strSQL += ", '" & Replace(If(m事業分類 = 1, JJ(0), _
                                    If(m事業分類 = 2, JJ(10), _
                                    If(m事業分類 = 3, JJ(20), _
                                    If(m事業分類 = 4, JJ(30), _
                                    If(m事業分類 = 5, JJ(40), _
                                    If(m事業分類 = 6, JJ(50), _
                                    If(m事業分類 = 7, JJ(60), _
                                    If(m事業分類 = 8, m二次予防旧数(0), _
                                    If(m事業分類 = 9, m二次予防旧数(10), _
                                    If(m事業分類 = 10, m介護予防事業旧数(0), _
                                    If(m事業分類 = 11, m介護予防事業旧数(10), _
                                    If(m事業分類 = 12, m介護予防事業旧数(20), _
                                    If(m事業分類 = 13, m介護予防事業旧数(30), _
                                    If(m事業分類 = 14, m介護予防事業旧数(40), _
                                    If(m事業分類 = 15, m介護予防事業旧数(50), _
                                    If(m事業分類 = 16, m介護予防事業旧数(60), _
                                    If(m事業分類 = 17, m事業支援事業旧数(0), _
                                    If(m事業分類 = 18, m事業支援事業旧数(10), _
                                    " ")))))))))))))))))).Trim, "'", "''") & "'"
                                ' J0002 to J0004 again require a code of at least six characters
                                ' when it is not blank.
                                strSQL += ",'" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(0, 2).Trim, ""), "'", "''") & "'"
                                strSQL += ",'" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(2, 2).Trim, ""), "'", "''") & "'"
                                strSQL += ",'" & Replace(If(D事業分類名.Trim <> "", D事業分類名.Substring(4, 2).Trim, ""), "'", "''") & "'"
                                ' This is the same J0010 lookup as in the UPDATE, so Refer is
                                ' called a second time for each new row.
                                If m事業年度.Trim <> "" And D事業分類名.Trim <> "" Then
                                    strSQL += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & m年度 & "' AND 区分=2 AND CD='" & Replace(D事業分類名.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    strSQL += ",''"
                                End If
                                ' J0011 to J0019 follow as fields 1 to 9 of the selected block,
                                ' built exactly as in the UPDATE.
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(1)), _
                                        If(m事業分類 = 2, Val(JJ(11)), _
                                        If(m事業分類 = 3, Val(JJ(21)), _
                                        If(m事業分類 = 4, Val(JJ(31)), _
                                        If(m事業分類 = 5, Val(JJ(41)), _
                                        If(m事業分類 = 6, Val(JJ(51)), _
                                        If(m事業分類 = 7, Val(JJ(61)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(1)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(11)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(1)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(11)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(21)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(31)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(41)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(51)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(61)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(1)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(11)), _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(2)), _
                                        If(m事業分類 = 2, Val(JJ(12)), _
                                        If(m事業分類 = 3, Val(JJ(22)), _
                                        If(m事業分類 = 4, Val(JJ(32)), _
                                        If(m事業分類 = 5, Val(JJ(42)), _
                                        If(m事業分類 = 6, Val(JJ(52)), _
                                        If(m事業分類 = 7, Val(JJ(62)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(2)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(12)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(2)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(12)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(22)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(32)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(42)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(52)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(62)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(2)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(12)), _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(3)), _
                                        If(m事業分類 = 2, Val(JJ(13)), _
                                        If(m事業分類 = 3, Val(JJ(23)), _
                                        If(m事業分類 = 4, Val(JJ(33)), _
                                        If(m事業分類 = 5, Val(JJ(43)), _
                                        If(m事業分類 = 6, Val(JJ(53)), _
                                        If(m事業分類 = 7, Val(JJ(63)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(3)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(13)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(3)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(13)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(23)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(33)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(43)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(53)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(63)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(3)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(13)), _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(4)), _
                                        If(m事業分類 = 2, Val(JJ(14)), _
                                        If(m事業分類 = 3, Val(JJ(24)), _
                                        If(m事業分類 = 4, Val(JJ(34)), _
                                        If(m事業分類 = 5, Val(JJ(44)), _
                                        If(m事業分類 = 6, Val(JJ(54)), _
                                        If(m事業分類 = 7, Val(JJ(64)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(4)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(14)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(4)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(14)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(24)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(34)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(44)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(54)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(64)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(4)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(14)), _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(5)), _
                                        If(m事業分類 = 2, Val(JJ(15)), _
                                        If(m事業分類 = 3, Val(JJ(25)), _
                                        If(m事業分類 = 4, Val(JJ(35)), _
                                        If(m事業分類 = 5, Val(JJ(45)), _
                                        If(m事業分類 = 6, Val(JJ(55)), _
                                        If(m事業分類 = 7, Val(JJ(65)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(5)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(15)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(5)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(15)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(25)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(35)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(45)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(55)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(65)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(5)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(15)), _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(6)), _
                                        If(m事業分類 = 2, Val(JJ(16)), _
                                        If(m事業分類 = 3, Val(JJ(26)), _
                                        If(m事業分類 = 4, Val(JJ(36)), _
                                        If(m事業分類 = 5, Val(JJ(46)), _
                                        If(m事業分類 = 6, Val(JJ(56)), _
                                        If(m事業分類 = 7, Val(JJ(66)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(6)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(16)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(6)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(16)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(26)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(36)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(46)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(56)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(66)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(6)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(16)), _
                                        0))))))))))))))))))
                                ' J0017 keeps the same division by 100000 as the UPDATE, so
                                ' inserted and updated rows store the same scale.
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(7)) / 100000, _
                                        If(m事業分類 = 2, Val(JJ(17)) / 100000, _
                                        If(m事業分類 = 3, Val(JJ(27)) / 100000, _
                                        If(m事業分類 = 4, Val(JJ(37)) / 100000, _
                                        If(m事業分類 = 5, Val(JJ(47)) / 100000, _
                                        If(m事業分類 = 6, Val(JJ(57)) / 100000, _
                                        If(m事業分類 = 7, Val(JJ(67)) / 100000, _
                                        If(m事業分類 = 8, Val(m二次予防旧数(7)) / 100000, _
                                        If(m事業分類 = 9, Val(m二次予防旧数(17)) / 100000, _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(7)) / 100000, _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(17)) / 100000, _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(27)) / 100000, _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(37)) / 100000, _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(47)) / 100000, _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(57)) / 100000, _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(67)) / 100000, _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(7)) / 100000, _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(17)) / 100000, _
                                        0))))))))))))))))))
                                strSQL += "," & If(m事業分類 = 1, Val(JJ(8)), _
                                        If(m事業分類 = 2, Val(JJ(18)), _
                                        If(m事業分類 = 3, Val(JJ(28)), _
                                        If(m事業分類 = 4, Val(JJ(38)), _
                                        If(m事業分類 = 5, Val(JJ(48)), _
                                        If(m事業分類 = 6, Val(JJ(58)), _
                                        If(m事業分類 = 7, Val(JJ(68)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(8)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(18)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(8)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(18)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(28)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(38)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(48)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(58)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(68)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(8)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(18)), _
                                        0))))))))))))))))))
                                strSQL += "," & _
                                        If(m事業分類 = 1, Val(JJ(9)), _
                                        If(m事業分類 = 2, Val(JJ(19)), _
                                        If(m事業分類 = 3, Val(JJ(29)), _
                                        If(m事業分類 = 4, Val(JJ(39)), _
                                        If(m事業分類 = 5, Val(JJ(49)), _
                                        If(m事業分類 = 6, Val(JJ(59)), _
                                        If(m事業分類 = 7, Val(JJ(69)), _
                                        If(m事業分類 = 8, Val(m二次予防旧数(9)), _
                                        If(m事業分類 = 9, Val(m二次予防旧数(19)), _
                                        If(m事業分類 = 10, Val(m介護予防事業旧数(9)), _
                                        If(m事業分類 = 11, Val(m介護予防事業旧数(19)), _
                                        If(m事業分類 = 12, Val(m介護予防事業旧数(29)), _
                                        If(m事業分類 = 13, Val(m介護予防事業旧数(39)), _
                                        If(m事業分類 = 14, Val(m介護予防事業旧数(49)), _
                                        If(m事業分類 = 15, Val(m介護予防事業旧数(59)), _
                                        If(m事業分類 = 16, Val(m介護予防事業旧数(69)), _
                                        If(m事業分類 = 17, Val(m事業支援事業旧数(9)), _
                                        If(m事業分類 = 18, Val(m事業支援事業旧数(19)), _
                                        0))))))))))))))))))
                                ' New rows start with SEL at 0, as updated rows do.
                                strSQL += "," & "0"
                                ' CDATE for a new row is today's date as culture-formatted text,
                                ' as in the UPDATE.
                                strSQL += ", '" & DateTime.Today & "'"
                                strSQL += ")"
                                ' The INSERT's return value is not checked, so a failed insert
                                ' shows up only if it throws.
                                dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next Ctr
                '================================================================
            Next 事業分類
        Catch ex As Exception
            ' The new exception puts this method's name in front of the message and keeps the
            ' original as InnerException. Rows already written by earlier iterations are not
            ' undone by this handler.
            Throw New Exception("DJIY07034F11 " & ex.Message, ex)
        End Try

        ' This line is reached only after both loops finish, including when no column qualifies
        ' and nothing is written.
        DJIY07034F11 = True

    End Function

End Class
