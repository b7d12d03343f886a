' Writes work data held in the two-dimensional array JISYFDW2 into table JISY08F41, one row per
' year, insurer and division number from 1 to 18. For each division number, the method scans every
' record and keeps total records of form Y07041F whose year falls inside the caller's range. It
' then picks one 10-field block, either from the total record or from the REC 02, 03 or 04 records
' that share its year, field 1 and insurer. Each block's code and nine amounts are written by an
' UPDATE keyed on CHKKEY; an INSERT follows when the update reports no row changed. The shared
' helper QuoteSqlText2 doubles single quotes in every text value placed inside an SQL literal.
Option Strict Off

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 取り込んだユーワークデータをDBに格納(様式Y07041F保険者別事業実績集計表)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY07041F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The method returns False without touching the database when JISYFDW2 is Nothing, and
        ' True after all 18 passes finish. Any failure is rethrown rather than returned. g開始年度 and
        ' g終了年度 are compared as text against a year-start date string. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written
        ' unquoted into TCD and also embedded in CHKKEY, so it must be numeric text.
        Dim SQL As String = ""

        ' The result starts False, so any exit before the final assignment reports failure.
        ' Because the Catch rethrows, the only path that actually returns False is the early exit
        ' for a missing array.
        DJIY07041F11 = False
        Try
            ' JISYFDW2 is indexed field first and record second, so JISYFDW2(0, u) is field 0 of
            ' record u.
            If JISYFDW2 Is Nothing Then
                DJIY07041F11 = False
                Exit Function
            End If

            Dim j年度 As String
            Dim j年度日 As String
            ' wk holds fields 8 through 87 of the current record, so wk(k) is JISYFDW2(k + 8, u).
            ' The code reads it as blocks of ten, each starting with a code at wk(0), wk(10), and
            ' so on up to wk(60).
            Dim wk() As String
            Dim j提供側都道府県 As String
            Dim j印刷順 As String
            ' j医科, j入院 and j入院外 receive the arrays returned for the REC 02, 03 and 04 records that
            ' match the current total record. Their blocks are read at the same 10-field offsets
            ' as wk.
            Dim j医科() As String
            Dim j入院() As String
            Dim j入院外() As String
            ' s事業区分 is the code field of the block chosen for this division; its first six
            ' characters are split into J0002 to J0004, and the trimmed code is the key for the
            ' J0010 name lookup.
            Dim s事業区分 As String
            ' jJ0001 is the match key written to CHKKEY and used in the UPDATE's WHERE clause.
            Dim jJ0001 As String
            ' t is the division number. It is written to DIV, forms the last two digits of CHKKEY
            ' and decides which block is read.
            Dim t As Integer

            ' Each division number makes a full pass over the records, so a qualifying total
            ' record yields up to 18 rows, one per pass, and the array is scanned 18 times in all.
            For t = 1 To 18
                ' GetLength(1) is the number of record slots. The scan normally ends earlier, at
                ' the first record with a blank field 0.
                For u As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A Nothing or empty field 0 ends this pass, so any records stored after the
                    ' first blank one are never processed.
                    If JISYFDW2(0, u) Is Nothing OrElse JISYFDW2(0, u) = "" Then Exit For

                    '合計のデータを取得
                    wk = {JISYFDW2(8, u), JISYFDW2(9, u), JISYFDW2(10, u), JISYFDW2(11, u), JISYFDW2(12, u), JISYFDW2(13, u), JISYFDW2(14, u), JISYFDW2(15, u), JISYFDW2(16, u), JISYFDW2(17, u), JISYFDW2(18, u), JISYFDW2(19, u), JISYFDW2(20, u), JISYFDW2(21, u), JISYFDW2(22, u), JISYFDW2(23, u), JISYFDW2(24, u), JISYFDW2(25, u), JISYFDW2(26, u), JISYFDW2(27, u), JISYFDW2(28, u), JISYFDW2(29, u), JISYFDW2(30, u), JISYFDW2(31, u), JISYFDW2(32, u), JISYFDW2(33, u), JISYFDW2(34, u), JISYFDW2(35, u), JISYFDW2(36, u), JISYFDW2(37, u), JISYFDW2(38, u), JISYFDW2(39, u), JISYFDW2(40, u), JISYFDW2(41, u), JISYFDW2(42, u), JISYFDW2(43, u), JISYFDW2(44, u), JISYFDW2(45, u), JISYFDW2(46, u), JISYFDW2(47, u), JISYFDW2(48, u), JISYFDW2(49, u), JISYFDW2(50, u), JISYFDW2(51, u), JISYFDW2(52, u), JISYFDW2(53, u), JISYFDW2(54, u), JISYFDW2(55, u), JISYFDW2(56, u), JISYFDW2(57, u), JISYFDW2(58, u), JISYFDW2(59, u), JISYFDW2(60, u), JISYFDW2(61, u), JISYFDW2(62, u), JISYFDW2(63, u), JISYFDW2(64, u), JISYFDW2(65, u), JISYFDW2(66, u), JISYFDW2(67, u), JISYFDW2(68, u), JISYFDW2(69, u), JISYFDW2(70, u), JISYFDW2(71, u), JISYFDW2(72, u), JISYFDW2(73, u), JISYFDW2(74, u), JISYFDW2(75, u), JISYFDW2(76, u), JISYFDW2(77, u), JISYFDW2(78, u), JISYFDW2(79, u), JISYFDW2(80, u), JISYFDW2(81, u), JISYFDW2(82, u), JISYFDW2(83, u), JISYFDW2(84, u), JISYFDW2(85, u), JISYFDW2(86, u), JISYFDW2(87, u)}

                    ' Field 0 is a year offset from 2000. For example, Val("30") + 2000 = 2030
                    ' gives "20300101". Non-numeric text makes Val return 0, which gives
                    ' "20000101".
                    j年度 = (Val(JISYFDW2(0, u)) + 2000).ToString("0000") & "0101"
                    ' j年度日 is January 1 of that year, turned back into text by CStr in the current
                    ' culture's date format. The same text is stored in NENDO and used in the
                    ' range test and the name lookup.
                    j年度日 = CStr(DateTime.Parse(j年度.Substring(0, 4) & "/" & j年度.Substring(4, 2) & "/" & j年度.Substring(6, 2)))

                    ' A record qualifies only when field 7 is "Y07041F" and field 3 is "01". With
                    ' Option Strict Off and String on both sides, the range test compares text,
                    ' not dates. The bounds must therefore use the same date text form as j年度日 for
                    ' the order to follow the calendar. And evaluates every operand.
                    If JISYFDW2(7, u) = "Y07041F" And JISYFDW2(3, u) = "01" And j年度日 >= g開始年度 And j年度日 <= g終了年度 Then
                        ' TCD comes from the caller's value, not from the record. Field 1 is used
                        ' only to find the matching REC 02 to 04 records.
                        j提供側都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                        ' The Integer is implicitly converted to String here. It is parsed back
                        ' with CDbl and Integer.Parse in the expressions below.
                        j印刷順 = t
                        ' For year 2030, prefecture "13", insurer field "5" and t = 3, the key is
                        ' "2030" & "000000" & "13" & "005" & "03" = "20300000001300503". The key
                        ' is the same on every run over the same data, so a rerun updates the
                        ' existing rows instead of adding new ones.
                        jJ0001 = DateTime.Parse(j年度日).ToString("yyyy") & "000000" & j提供側都道府県 & Val(JISYFDW2(2, u)).ToString("000") & Integer.Parse(j印刷順).ToString("00")

                        ' Rows are written only when ワーク有 returns True for insurer field 2 against
                        ' 保険者マスタ with SEL=1. Otherwise the record is skipped on this pass and on
                        ' every other pass.
                        If ワーク有(JISYFDW2(2, u), "保険者マスタ", "HCD", "SEL=1") Then
                            ' The three lookups run on every pass, even for divisions 1 to 7,
                            ' which read only wk. Each filter matches the total record's field 0,
                            ' field 1 and insurer, and u + 1 is passed as the last argument.
                            j医科 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=02 AND NENDO=" & JISYFDW2(0, u) & " AND TCD=" & JISYFDW2(1, u) & " AND HCD=" & JISYFDW2(2, u), u + 1)
                            ' The REC 03 record supplies the blocks used for divisions 10 to 16.
                            j入院 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=03 AND NENDO=" & JISYFDW2(0, u) & " AND TCD=" & JISYFDW2(1, u) & " AND HCD=" & JISYFDW2(2, u), u + 1)
                            ' The REC 04 record supplies the blocks used for divisions 17 and 18.
                            j入院外 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=04 AND NENDO=" & JISYFDW2(0, u) & " AND TCD=" & JISYFDW2(1, u) & " AND HCD=" & JISYFDW2(2, u), u + 1)

                            ' Divisions map to blocks as follows: t 1 to 7 take the code at wk(0),
                            ' wk(10) … wk(60); t 8 and 9 take j医科(0) and j医科(10); t 10 to 16 take
                            ' j入院(0) to j入院(60); t 17 and 18 take j入院外(0) and j入院外(10). The final
                            ' " " would apply only to a t outside 1 to 18, which the loop never
                            ' produces.
                            s事業区分 = If(CDbl(j印刷順) = 1, wk(0), If(CDbl(j印刷順) = 2, wk(10), If(CDbl(j印刷順) = 3, wk(20), If(CDbl(j印刷順) = 4, wk(30), If(CDbl(j印刷順) = 5, wk(40), If(CDbl(j印刷順) = 6, wk(50), If(CDbl(j印刷順) = 7, wk(60), If(CDbl(j印刷順) = 8, j医科(0), If(CDbl(j印刷順) = 9, j医科(10), If(CDbl(j印刷順) = 10, j入院(0), If(CDbl(j印刷順) = 11, j入院(10), If(CDbl(j印刷順) = 12, j入院(20), If(CDbl(j印刷順) = 13, j入院(30), If(CDbl(j印刷順) = 14, j入院(40), If(CDbl(j印刷順) = 15, j入院(50), If(CDbl(j印刷順) = 16, j入院(60), If(CDbl(j印刷順) = 17, j入院外(0), If(CDbl(j印刷順) = 18, j入院外(10), " "))))))))))))))))))

                            '総括表のデータを更新
                            SQL = ""
                            ' The UPDATE is tried first. The row is found by CHKKEY alone, and
                            ' every column, including NENDO, TCD, HCD and DIV, is rewritten from
                            ' the current data.
                            SQL = SQL & "UPDATE JISY08F41"
                            SQL = SQL & "   SET "
                            ' NENDO is stored as the quoted year-start date text, and TUKI is
                            ' always cleared to null.
                            SQL = SQL & "NENDO = '" & j年度日 & "'"
                            SQL = SQL & ",TUKI = null"
                            ' TCD and HCD are written as bare numeric literals. HCD is first
                            ' normalised to three digits, for example "5" becomes "005".
                            SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, u)).ToString("000")
                            ' DIV takes the loop counter directly, so it always matches the last
                            ' two digits of CHKKEY.
                            SQL = SQL & ",DIV = " & t
                            ' Quote doubling keeps the key inside its literal; the same doubled
                            ' form is used in the WHERE clause, so the two match.
                            SQL = SQL & ",CHKKEY = '" & QuoteSqlText2(jJ0001) & "'"
                            ' J0001 repeats the block selection used for s事業区分 and stores the code
                            ' trimmed. For example, for t = 10 it is j入院(0).
                            SQL = SQL & ",J0001 = '" & QuoteSqlText2(If(CDbl(j印刷順) = 1, wk(0), If(CDbl(j印刷順) = 2, wk(10), If(CDbl(j印刷順) = 3, wk(20), If(CDbl(j印刷順) = 4, wk(30), If(CDbl(j印刷順) = 5, wk(40), If(CDbl(j印刷順) = 6, wk(50), If(CDbl(j印刷順) = 7, wk(60), If(CDbl(j印刷順) = 8, j医科(0), If(CDbl(j印刷順) = 9, j医科(10), If(CDbl(j印刷順) = 10, j入院(0), If(CDbl(j印刷順) = 11, j入院(10), If(CDbl(j印刷順) = 12, j入院(20), If(CDbl(j印刷順) = 13, j入院(30), If(CDbl(j印刷順) = 14, j入院(40), If(CDbl(j印刷順) = 15, j入院(50), If(CDbl(j印刷順) = 16, j入院(60), If(CDbl(j印刷順) = 17, j入院外(0), If(CDbl(j印刷順) = 18, j入院外(10), " ")))))))))))))))))).Trim) & "'"
                            ' Mid is 1-based, so a code of "010203" gives J0002 "01", J0003 "02"
                            ' and J0004 "03". A code shorter than six characters yields empty or
                            ' partial pieces, and a blank code gives empty strings for all three.
                            SQL = SQL & ",J0002 = '" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 1, 2).Trim, "")) & "'"
                            SQL = SQL & ",J0003 = '" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 3, 2).Trim, "")) & "'"
                            SQL = SQL & ",J0004 = '" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 5, 2).Trim, "")) & "'"
                            ' J0010 is 中名称 from 附表事業名, looked up for the same year-start date
                            ' text, 区分=2 and the trimmed code. A blank code skips the lookup.
                            If j年度.Trim <> "" And s事業区分.Trim <> "" Then
                                SQL = SQL & ",J0010 = '" & QuoteSqlText2(Refer("附表事業名", "中名称", "NENDO='" & j年度日 & "' AND 区分=2 AND CD='" & QuoteSqlText2(s事業区分.Trim) & "'")) & "'"
                            Else
                                ' An empty name is stored when the code is blank.
                                SQL = SQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take offsets +1 to +9 of the selected block. For
                            ' example, for t = 4, J0011 is Val(wk(31)) and J0019 is Val(wk(39)).
                            ' Val turns empty or non-numeric text into 0, and the resulting Double
                            ' is appended in its default string form.
                            SQL = SQL & ",J0011 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(1)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(11)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(21)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(31)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(41)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(51)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(61)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(1)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(11)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(1)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(11)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(21)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(31)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(41)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(51)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(61)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(1)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(11)), _
                                    0))))))))))))))))))
                            ' J0012 is offset +2 of the same block; for t = 8 that is Val(j医科(2)).
                            SQL = SQL & ",J0012 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(2)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(12)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(22)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(32)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(42)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(52)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(62)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(2)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(12)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(2)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(12)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(22)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(32)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(42)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(52)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(62)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(2)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(12)), _
                                    0))))))))))))))))))
                            ' J0013 is offset +3; for t = 9 that is Val(j医科(13)), because the
                            ' second REC 02 block starts at index 10.
                            SQL = SQL & ",J0013 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(3)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(13)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(23)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(33)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(43)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(53)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(63)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(3)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(13)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(3)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(13)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(23)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(33)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(43)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(53)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(63)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(3)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(13)), _
                                    0))))))))))))))))))
                            ' J0014 is offset +4; for t = 12 that is Val(j入院(24)).
                            SQL = SQL & ",J0014 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(4)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(14)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(24)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(34)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(44)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(54)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(64)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(4)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(14)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(4)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(14)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(24)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(34)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(44)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(54)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(64)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(4)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(14)), _
                                    0))))))))))))))))))
                            ' J0015 is offset +5; for t = 17 that is Val(j入院外(5)).
                            SQL = SQL & ",J0015 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(5)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(15)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(25)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(35)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(45)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(55)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(65)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(5)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(15)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(5)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(15)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(25)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(35)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(45)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(55)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(65)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(5)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(15)), _
                                    0))))))))))))))))))
                            ' J0016 is offset +6; for t = 18 that is Val(j入院外(16)).
                            SQL = SQL & ",J0016 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(6)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(16)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(26)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(36)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(46)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(56)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(66)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(6)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(16)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(6)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(16)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(26)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(36)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(46)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(56)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(66)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(6)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(16)), _
                                    0))))))))))))))))))
                            ' J0017 is offset +7 scaled down by 100000, so the text "1234567" is
                            ' stored as 12.34567. The quotient is appended using the current
                            ' culture's number format.
                            SQL = SQL & ",J0017 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(7)) / 100000, _
                                    If(CDbl(j印刷順) = 2, Val(wk(17)) / 100000, _
                                    If(CDbl(j印刷順) = 3, Val(wk(27)) / 100000, _
                                    If(CDbl(j印刷順) = 4, Val(wk(37)) / 100000, _
                                    If(CDbl(j印刷順) = 5, Val(wk(47)) / 100000, _
                                    If(CDbl(j印刷順) = 6, Val(wk(57)) / 100000, _
                                    If(CDbl(j印刷順) = 7, Val(wk(67)) / 100000, _
                                    If(CDbl(j印刷順) = 8, Val(j医科(7)) / 100000, _
                                    If(CDbl(j印刷順) = 9, Val(j医科(17)) / 100000, _
                                    If(CDbl(j印刷順) = 10, Val(j入院(7)) / 100000, _
                                    If(CDbl(j印刷順) = 11, Val(j入院(17)) / 100000, _
                                    If(CDbl(j印刷順) = 12, Val(j入院(27)) / 100000, _
                                    If(CDbl(j印刷順) = 13, Val(j入院(37)) / 100000, _
                                    If(CDbl(j印刷順) = 14, Val(j入院(47)) / 100000, _
                                    If(CDbl(j印刷順) = 15, Val(j入院(57)) / 100000, _
                                    If(CDbl(j印刷順) = 16, Val(j入院(67)) / 100000, _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(7)) / 100000, _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(17)) / 100000, _
                                    0))))))))))))))))))
                            ' J0018 is offset +8, taken unscaled.
                            SQL = SQL & ",J0018 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(8)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(18)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(28)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(38)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(48)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(58)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(68)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(8)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(18)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(8)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(18)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(28)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(38)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(48)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(58)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(68)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(8)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(18)), _
                                    0))))))))))))))))))
                            ' J0019 is offset +9, the last field of each 10-field block. The next
                            ' block's code starts at the following index.
                            SQL = SQL & ",J0019 = " &
                                    If(CDbl(j印刷順) = 1, Val(wk(9)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(19)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(29)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(39)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(49)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(59)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(69)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(9)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(19)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(9)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(19)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(29)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(39)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(49)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(59)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(69)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(9)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(19)), _
                                    0))))))))))))))))))

                            ' SEL is reset to 0 on every write, whatever value the row had before.
                            SQL = SQL & ",SEL = 0"
                            ' CDATE is today's date, converted to text in the current culture's
                            ' format and quoted.
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"

                            ' The WHERE clause matches by CHKKEY only, so the key must uniquely
                            ' identify a year, prefecture, insurer and division row.
                            SQL = SQL & " WHERE "
                            SQL = SQL & "CHKKEY = '" & QuoteSqlText2(jJ0001) & "'"

                            ' The ExecuteSql5 result is converted to Integer, and a value of zero
                            ' or less is treated as no row updated. The same values are then
                            ' inserted under the same CHKKEY.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                SQL = ""
                                ' The column list pairs one-to-one, in order, with the values
                                ' appended below. A new column needs a value at the same position,
                                ' and a matching SET term in the UPDATE above.
                                SQL = SQL & "Insert Into JISY08F41"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
                                SQL = SQL & ",CHKKEY"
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
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                SQL = SQL & ") Values  ("
                                ' The values mirror the UPDATE's SET terms in column order,
                                ' starting with the year-start date text and a null TUKI.
                                SQL = SQL & " '" & j年度日 & "'"
                                SQL = SQL & ", null"
                                ' TCD and HCD are again unquoted numeric literals, with HCD padded
                                ' to three digits.
                                SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQL = SQL & "," & Val(JISYFDW2(2, u)).ToString("000")
                                ' DIV is the division number t.
                                SQL = SQL & "," & t
                                ' This is the same quote-doubled key the UPDATE searched for.
                                SQL = SQL & ",'" & QuoteSqlText2(jJ0001) & "'"
                                ' J0001 is the trimmed code of the selected block, chosen by the
                                ' same chain as s事業区分.
                                SQL = SQL & ", '" & QuoteSqlText2(If(CDbl(j印刷順) = 1, wk(0), If(CDbl(j印刷順) = 2, wk(10), If(CDbl(j印刷順) = 3, wk(20), If(CDbl(j印刷順) = 4, wk(30), If(CDbl(j印刷順) = 5, wk(40), If(CDbl(j印刷順) = 6, wk(50), If(CDbl(j印刷順) = 7, wk(60), If(CDbl(j印刷順) = 8, j医科(0), If(CDbl(j印刷順) = 9, j医科(10), If(CDbl(j印刷順) = 10, j入院(0), If(CDbl(j印刷順) = 11, j入院(10), If(CDbl(j印刷順) = 12, j入院(20), If(CDbl(j印刷順) = 13, j入院(30), If(CDbl(j印刷順) = 14, j入院(40), If(CDbl(j印刷順) = 15, j入院(50), If(CDbl(j印刷順) = 16, j入院(60), If(CDbl(j印刷順) = 17, j入院外(0), If(CDbl(j印刷順) = 18, j入院外(10), " ")))))))))))))))))).Trim) & "'"
                                ' These are the same two-character splits of the code as in the
                                ' UPDATE, empty when the code is blank.
                                SQL = SQL & ",'" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 1, 2).Trim, "")) & "'"
                                SQL = SQL & ",'" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 3, 2).Trim, "")) & "'"
                                SQL = SQL & ",'" & QuoteSqlText2(If(s事業区分.Trim <> "", Mid(s事業区分, 5, 2).Trim, "")) & "'"
                                ' The name lookup for J0010 runs only for a non-blank code, as in
                                ' the UPDATE.
                                If j年度.Trim <> "" And s事業区分.Trim <> "" Then
                                    SQL = SQL & ", '" & QuoteSqlText2(Refer("附表事業名", "中名称", "NENDO='" & j年度日 & "' AND 区分=2 AND CD='" & QuoteSqlText2(s事業区分.Trim) & "'")) & "'"
                                Else
                                    ' An empty J0010 is stored for a blank code.
                                    SQL = SQL & ",''"
                                End If
                                ' This is J0011, offset +1 of the selected block.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(1)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(11)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(21)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(31)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(41)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(51)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(61)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(1)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(11)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(1)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(11)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(21)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(31)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(41)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(51)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(61)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(1)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(11)), _
                                    0))))))))))))))))))
                                ' This is J0012, offset +2.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(2)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(12)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(22)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(32)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(42)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(52)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(62)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(2)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(12)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(2)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(12)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(22)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(32)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(42)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(52)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(62)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(2)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(12)), _
                                    0))))))))))))))))))
                                ' This is J0013, offset +3.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(3)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(13)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(23)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(33)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(43)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(53)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(63)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(3)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(13)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(3)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(13)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(23)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(33)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(43)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(53)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(63)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(3)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(13)), _
                                    0))))))))))))))))))
                                ' This is J0014, offset +4.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(4)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(14)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(24)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(34)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(44)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(54)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(64)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(4)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(14)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(4)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(14)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(24)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(34)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(44)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(54)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(64)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(4)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(14)), _
                                    0))))))))))))))))))
                                ' This is J0015, offset +5.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(5)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(15)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(25)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(35)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(45)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(55)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(65)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(5)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(15)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(5)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(15)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(25)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(35)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(45)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(55)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(65)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(5)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(15)), _
                                    0))))))))))))))))))
                                ' This is J0016, offset +6.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(6)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(16)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(26)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(36)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(46)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(56)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(66)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(6)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(16)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(6)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(16)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(26)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(36)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(46)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(56)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(66)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(6)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(16)), _
                                    0))))))))))))))))))
                                ' This is J0017, offset +7 divided by 100000, the same scaling as
                                ' in the UPDATE.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(7)) / 100000, _
                                    If(CDbl(j印刷順) = 2, Val(wk(17)) / 100000, _
                                    If(CDbl(j印刷順) = 3, Val(wk(27)) / 100000, _
                                    If(CDbl(j印刷順) = 4, Val(wk(37)) / 100000, _
                                    If(CDbl(j印刷順) = 5, Val(wk(47)) / 100000, _
                                    If(CDbl(j印刷順) = 6, Val(wk(57)) / 100000, _
                                    If(CDbl(j印刷順) = 7, Val(wk(67)) / 100000, _
                                    If(CDbl(j印刷順) = 8, Val(j医科(7)) / 100000, _
                                    If(CDbl(j印刷順) = 9, Val(j医科(17)) / 100000, _
                                    If(CDbl(j印刷順) = 10, Val(j入院(7)) / 100000, _
                                    If(CDbl(j印刷順) = 11, Val(j入院(17)) / 100000, _
                                    If(CDbl(j印刷順) = 12, Val(j入院(27)) / 100000, _
                                    If(CDbl(j印刷順) = 13, Val(j入院(37)) / 100000, _
                                    If(CDbl(j印刷順) = 14, Val(j入院(47)) / 100000, _
                                    If(CDbl(j印刷順) = 15, Val(j入院(57)) / 100000, _
                                    If(CDbl(j印刷順) = 16, Val(j入院(67)) / 100000, _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(7)) / 100000, _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(17)) / 100000, _
                                    0))))))))))))))))))
                                ' This is J0018, offset +8.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(8)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(18)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(28)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(38)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(48)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(58)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(68)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(8)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(18)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(8)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(18)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(28)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(38)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(48)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(58)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(68)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(8)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(18)), _
                                    0))))))))))))))))))
                                ' This is J0019, offset +9.
                                SQL = SQL & "," & _
                                    If(CDbl(j印刷順) = 1, Val(wk(9)), _
                                    If(CDbl(j印刷順) = 2, Val(wk(19)), _
                                    If(CDbl(j印刷順) = 3, Val(wk(29)), _
                                    If(CDbl(j印刷順) = 4, Val(wk(39)), _
                                    If(CDbl(j印刷順) = 5, Val(wk(49)), _
                                    If(CDbl(j印刷順) = 6, Val(wk(59)), _
                                    If(CDbl(j印刷順) = 7, Val(wk(69)), _
                                    If(CDbl(j印刷順) = 8, Val(j医科(9)), _
                                    If(CDbl(j印刷順) = 9, Val(j医科(19)), _
                                    If(CDbl(j印刷順) = 10, Val(j入院(9)), _
                                    If(CDbl(j印刷順) = 11, Val(j入院(19)), _
                                    If(CDbl(j印刷順) = 12, Val(j入院(29)), _
                                    If(CDbl(j印刷順) = 13, Val(j入院(39)), _
                                    If(CDbl(j印刷順) = 14, Val(j入院(49)), _
                                    If(CDbl(j印刷順) = 15, Val(j入院(59)), _
                                    If(CDbl(j印刷順) = 16, Val(j入院(69)), _
                                    If(CDbl(j印刷順) = 17, Val(j入院外(9)), _
                                    If(CDbl(j印刷順) = 18, Val(j入院外(19)), _
                                    0))))))))))))))))))
                                ' New rows start with SEL 0, matching the value the UPDATE writes.
                                SQL = SQL & "," & "0"
                                ' CDATE for a new row is today's date in the same text form the
                                ' UPDATE uses.
                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"

                                ' The insert's return value is not checked. Only an exception from
                                ' it reaches the Catch.
                                dbj.ExecuteSql5(SQL)
                            End If
                        End If
                    End If

                Next
            Next

        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message and the
            ' original kept as the inner exception. The remaining passes do not run after the
            ' first failure.
            Throw New Exception("DJIY07041F11 " & ex.Message, ex)
        End Try

        ' This is reached only when every pass finished without an exception.
        DJIY07041F11 = True

    End Function

    ''' <summary>
    ''' The helper returns "" for Nothing or DBNull. Otherwise it returns the value as text with
    ''' each single quote doubled, so "ab'c" becomes "ab''c" and can sit inside a single-quoted SQL
    ''' literal.
    ''' </summary>
    Private Shared Function QuoteSqlText2(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function
End Class
