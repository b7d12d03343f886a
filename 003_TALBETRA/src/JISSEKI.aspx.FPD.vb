' Copies the Y07015F attached-table records held in the class-level array JISYFDW2 into table
' JISY08F11A, one row per year, prefecture, insurer and division code from 46 to 60. For each
' division the method walks the array rows in order and keeps REC 10 rows whose year lies in the
' requested range and whose insurer code passes ワーク有. For each kept row it asks ワーク参照1 for the REC
' 11, 12 and 13 data of the same NENDO, TCD and HCD. Each division then takes its own block of
' nine values from those records. A row is written by an UPDATE matched on CHKKEY, and by an
' INSERT when nothing was updated. Option Strict Off is needed for the implicit conversions used,
' such as storing a Date in a String.
Option Strict Off
Imports Microsoft.Reporting.WebForms


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 附票（Y07015F）のデータを JISY08F11A に登録する
    ''' </summary>
    Public Function DJIY07015F14(ByVal g開始年度 As String, ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the SQL text being built; it is rebuilt from empty for each UPDATE and again for
        ' the INSERT that may follow it.
        Dim wk As String

        ' Gets columns 8 to 87 of the current REC 10 row, so it has 80 elements (indices 0 to 79).
        ' Divisions 46 to 52 read indices 0 to 62 of it.
        Dim bﾌﾞﾝｿｰｽ() As String
        ' These three hold whatever ワーク参照1 returns for REC 11, 12 and 13. Division 53 to 59 read
        ' bﾌﾞﾝｿｰｽ1 up to index 62, division 60 reads bﾌﾞﾝｿｰｽ2 up to index 8, and divisions 58 to
        ' 60 read bﾌﾞﾝｿｰｽ3 at indices 9 to 11.
        Dim bﾌﾞﾝｿｰｽ1() As String
        Dim bﾌﾞﾝｿｰｽ2() As String
        Dim bﾌﾞﾝｿｰｽ3() As String

        ' bDATE is the eight-digit yyyyMMdd text for January 1 of the row's year. b年月 is declared
        ' String, so it receives that date converted to text in the current culture's format, not
        ' a Date value.
        Dim bDATE As String
        Dim b年月 As String

        ' Runs over the division codes 46 to 60, which are 15 in all. The value also goes into
        ' DIV, into the last two digits of CHKKEY, and into the choice of source values.
        Dim wDIV As Integer
        Dim wKEY As String
        Dim wDATE As String

        ' The business code for the current division. Its trimmed text fills J0001, its
        ' two-character slices fill J0002 to J0004, and it is the key for the J0010 name lookup.
        Dim wARH As String

        Dim r As Integer
        ' Receives the result of ExecuteSql5. After the UPDATE, a value of zero or less is what
        ' triggers the INSERT.
        Dim cnt As Integer

        ' The result stays False unless the loops run to the end. Apart from an exception, the
        ' only early exit is the Nothing check below.
        DJIY07015F14 = False

        Try
            '附表レコードなし
            If JISYFDW2 Is Nothing Then
                DJIY07015F14 = False
                Exit Function
            End If

            wk = ""
            ' The division loop sits outside the row loop. Every qualifying row is therefore read,
            ' and its three ワーク参照1 lookups repeated, 15 times, once for each division.
            For wDIV = 46 To 60
                ' JISYFDW2 is indexed (column, row), so dimension 1 counts rows. Column 0 holds
                ' the year offset, 1 TCD, 2 HCD, 3 the REC code, 7 the form name, and 8 to 87 the
                ' data.
                For r = 0 To JISYFDW2.GetLength(1) - 1 Step 1
                    '明細データが無い
                    If JISYFDW2(0, r) Is Nothing OrElse JISYFDW2(0, r) = "" Then
                        ' Leaves only the row loop. The next division starts again from row 0, so
                        ' rows after the first empty year cell are never read for any division.
                        Exit For
                    End If

                    ' Column 0 is taken as an offset from 2000. For example, "18" gives 2018 and
                    ' then "20180101". A four-digit value such as "2018" would give 4018.
                    bDATE = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") + "0101"
                    ' The Date is turned back into text by the implicit conversion. For example,
                    ' 2018/01/01 becomes its culture-formatted date string.
                    b年月 = Date.Parse(bDATE.Substring(0, 4) & "/" & bDATE.Substring(4, 2) & "/" & bDATE.Substring(6, 2))

                    ' b年月 and the two bounds are all Strings, so the range test is a string
                    ' comparison. The bounds must use the same textual date form as b年月 for the
                    ' order to be chronological. Only rows whose form is Y07015F and whose REC is
                    ' 10 pass.
                    If JISYFDW2(7, r) = "Y07015F" And JISYFDW2(3, r) = "10" _
                                             And b年月 >= g開始年度 _
                                             And b年月 <= g終了年度 Then
                        '対象年月とする
                    Else
                        Continue For
                    End If

                    ' Parses the text back to a Date and keeps only the year. The key therefore
                    ' carries the year followed by six zeros, for example "2018000000", whatever
                    ' the month and day.
                    wDATE = Date.Parse(b年月).ToString("yyyy") + "000000"  '日付
                    ' CHKKEY is the key the UPDATE matches on. The prefecture code goes in as
                    ' given, the insurer code as three digits and DIV as two. For example, year
                    ' 2018, prefecture "13", insurer "001" and DIV 46 give "20180000001300146".
                    wKEY = wDATE & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(wDIV).ToString("00")
                    ' The insurer code from column 2 is passed to ワーク有 with 保険者マスタ, HCD and SEL=1.
                    ' Only a True result leads to any SQL; otherwise this row writes nothing for
                    ' this division.
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "SEL=1") = True Then
                        '附表レコード読込
                        bﾌﾞﾝｿｰｽ = {JISYFDW2(8, r), JISYFDW2(9, r), JISYFDW2(10, r), JISYFDW2(11, r), JISYFDW2(12, r), JISYFDW2(13, r), JISYFDW2(14, r), JISYFDW2(15, r),
                                   JISYFDW2(16, r), JISYFDW2(17, r), JISYFDW2(18, r), JISYFDW2(19, r), JISYFDW2(20, r), JISYFDW2(21, r), JISYFDW2(22, r), JISYFDW2(23, r),
                                   JISYFDW2(24, r), JISYFDW2(25, r), JISYFDW2(26, r), JISYFDW2(27, r), JISYFDW2(28, r), JISYFDW2(29, r), JISYFDW2(30, r), JISYFDW2(31, r),
                                   JISYFDW2(32, r), JISYFDW2(33, r), JISYFDW2(34, r), JISYFDW2(35, r), JISYFDW2(36, r), JISYFDW2(37, r), JISYFDW2(38, r), JISYFDW2(39, r),
                                   JISYFDW2(40, r), JISYFDW2(41, r), JISYFDW2(42, r), JISYFDW2(43, r), JISYFDW2(44, r), JISYFDW2(45, r), JISYFDW2(46, r), JISYFDW2(47, r),
                                   JISYFDW2(48, r), JISYFDW2(49, r), JISYFDW2(50, r), JISYFDW2(51, r), JISYFDW2(52, r), JISYFDW2(53, r), JISYFDW2(54, r), JISYFDW2(55, r),
                                   JISYFDW2(56, r), JISYFDW2(57, r), JISYFDW2(58, r), JISYFDW2(59, r), JISYFDW2(60, r), JISYFDW2(61, r), JISYFDW2(62, r), JISYFDW2(63, r),
                                   JISYFDW2(64, r), JISYFDW2(65, r), JISYFDW2(66, r), JISYFDW2(67, r), JISYFDW2(68, r), JISYFDW2(69, r), JISYFDW2(70, r), JISYFDW2(71, r),
                                   JISYFDW2(72, r), JISYFDW2(73, r), JISYFDW2(74, r), JISYFDW2(75, r), JISYFDW2(76, r), JISYFDW2(77, r), JISYFDW2(78, r), JISYFDW2(79, r),
                                   JISYFDW2(80, r), JISYFDW2(81, r), JISYFDW2(82, r), JISYFDW2(83, r), JISYFDW2(84, r), JISYFDW2(85, r), JISYFDW2(86, r), JISYFDW2(87, r)}

                        ' Each lookup condition repeats the row's raw NENDO, TCD and HCD values
                        ' without quotes and changes only the REC number, from 11 to 12 to 13. The
                        ' current row index plus one is passed as the last argument. All three
                        ' lookups run for every division, even when the division reads none of
                        ' them.
                        bﾌﾞﾝｿｰｽ1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + "Y07015F" _
                                    + " AND REC=11" _
                                    + " AND NENDO=" + JISYFDW2(0, r) _
                                    + " AND TCD=" + JISYFDW2(1, r) _
                                    + " AND HCD=" + JISYFDW2(2, r), r + 1)

                        bﾌﾞﾝｿｰｽ2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + "Y07015F" _
                                    + " AND REC=12" _
                                    + " AND NENDO=" + JISYFDW2(0, r) _
                                    + " AND TCD=" + JISYFDW2(1, r) _
                                    + " AND HCD=" + JISYFDW2(2, r), r + 1)

                        bﾌﾞﾝｿｰｽ3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + "Y07015F" _
                                    + " AND REC=13" _
                                    + " AND NENDO=" + JISYFDW2(0, r) _
                                    + " AND TCD=" + JISYFDW2(1, r) _
                                    + " AND HCD=" + JISYFDW2(2, r), r + 1)

                        ' Each division uses nine consecutive values, and this picks the first of
                        ' them, the business code. The block starts at bﾌﾞﾝｿｰｽ index (DIV−46)×9
                        ' for divisions 46 to 52, at bﾌﾞﾝｿｰｽ1 index (DIV−53)×9 for 53 to 59, and
                        ' at bﾌﾞﾝｿｰｽ2(0) for 60. For example, division 49 starts at bﾌﾞﾝｿｰｽ(27)
                        ' and division 57 at bﾌﾞﾝｿｰｽ1(36). The " " fallback is never reached,
                        ' because wDIV is always 46 to 60.
                        wARH = If(wDIV = 46, bﾌﾞﾝｿｰｽ(0),
                                       If(wDIV = 47, bﾌﾞﾝｿｰｽ(9),
                                       If(wDIV = 48, bﾌﾞﾝｿｰｽ(18),
                                       If(wDIV = 49, bﾌﾞﾝｿｰｽ(27),
                                       If(wDIV = 50, bﾌﾞﾝｿｰｽ(36),
                                       If(wDIV = 51, bﾌﾞﾝｿｰｽ(45),
                                       If(wDIV = 52, bﾌﾞﾝｿｰｽ(54),
                                       If(wDIV = 53, bﾌﾞﾝｿｰｽ1(0),
                                       If(wDIV = 54, bﾌﾞﾝｿｰｽ1(9),
                                       If(wDIV = 55, bﾌﾞﾝｿｰｽ1(18),
                                       If(wDIV = 56, bﾌﾞﾝｿｰｽ1(27),
                                       If(wDIV = 57, bﾌﾞﾝｿｰｽ1(36),
                                       If(wDIV = 58, bﾌﾞﾝｿｰｽ1(45),
                                       If(wDIV = 59, bﾌﾞﾝｿｰｽ1(54),
                                       If(wDIV = 60, bﾌﾞﾝｿｰｽ2(0),
                                          " ")))))))))))))))

                        ' The UPDATE rewrites every column of the row, key parts included, from
                        ' the same values the INSERT below would use. Running it twice for the
                        ' same key therefore leaves the same row.
                        wk = ""
                        wk = wk + "UPDATE JISY08F11A"
                        wk = wk + "   SET "
                        ' NENDO receives the whole b年月 date text, not only the year. TUKI is
                        ' always set to null.
                        wk = wk & "NENDO = '" & b年月 & "'"      '年度
                        wk = wk & ",TUKI = null"      '月
                        ' TCD and HCD are padded with Val and a format, so prefecture "7" becomes
                        ' 07 and insurer "12" becomes 012. CHKKEY contains the prefecture
                        ' parameter without this padding.
                        wk = wk & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")   '都道府県
                        wk = wk & ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")   '保険者番号
                        wk = wk & ",DIV = " & wDIV   '区分

                        ' Single quotes are doubled wherever text goes inside a SQL literal, so
                        ' that an apostrophe cannot end the literal early.
                        wk = wk & ",CHKKEY = '" & wKEY.Replace("'", "''") & "'"      'キー

                        ' J0001 holds the trimmed code, and J0002 to J0004 hold characters 1–2,
                        ' 3–4 and 5–6 of it. For example, "012345" gives "01", "23" and "45". Mid
                        ' returns an empty string past the end, so a two-character code leaves
                        ' J0003 and J0004 empty. A blank code gives empty strings everywhere.
                        wk = wk & ",J0001 = '" & wARH.Trim.Replace("'", "''") & "'"      '事業所
                        wk = wk & ",J0002 = '" & (If(wARH.Trim <> "", Mid(wARH, 1, 2).Trim, "")).Replace("'", "''") & "'"      '行政所
                        wk = wk & ",J0003 = '" & (If(wARH.Trim <> "", Mid(wARH, 3, 2).Trim, "")).Replace("'", "''") & "'"      '利用圏域
                        wk = wk & ",J0004 = '" & (If(wARH.Trim <> "", Mid(wARH, 5, 2).Trim, "")).Replace("'", "''") & "'"      '市町村・保険者等
                        ' bDATE is always eight characters here, so in practice the name lookup
                        ' runs whenever the code is not blank.
                        If bDATE.Trim <> "" And wARH.Trim <> "" Then
                            ' Looks up 中名称 in 附表事業名 for the same NENDO text, 区分=2 and the trimmed
                            ' code. Appending "" turns a Nothing result into an empty string, so
                            ' Replace does not fail on it.
                            wk = wk & ",J0010 = '" & (Refer("附表事業名", "中名称", "NENDO='" & b年月 & "' AND 区分=2 AND CD='" & wARH.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"      '名称
                        Else
                            wk = wk & ",J0010 = ''"                                              '名称
                        End If

                        ' J0011 to J0019 read offsets 1 to 8 of the same nine-value block chosen
                        ' for wARH. Because If evaluates only the branch it picks, bﾌﾞﾝｿｰｽ1 is
                        ' indexed only for divisions 53 to 59 and bﾌﾞﾝｿｰｽ2 only for 60. Val turns
                        ' text into a number and reads a non-numeric start as 0.
                        wk = wk & ",J0011 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(1)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(10)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(19)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(28)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(37)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(46)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(55)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(1)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(10)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(19)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(28)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(37)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(46)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(55)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(1)),
                                          0)))))))))))))))   '受付：延べ回数
                        ' Offset 2 of the block. For example, division 46 reads bﾌﾞﾝｿｰｽ(2) and
                        ' division 55 reads bﾌﾞﾝｿｰｽ1(20).
                        wk = wk & ",J0012 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(2)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(11)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(20)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(29)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(38)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(47)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(56)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(2)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(11)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(20)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(29)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(38)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(47)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(56)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(2)),
                                          0)))))))))))))))   '受付：うち居宅介護支援費
                        ' Offset 3 of the block. For example, division 52 reads bﾌﾞﾝｿｰｽ(57) and
                        ' division 60 reads bﾌﾞﾝｿｰｽ2(3).
                        wk = wk & ",J0013 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(3)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(12)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(21)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(30)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(39)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(48)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(57)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(3)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(12)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(21)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(30)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(39)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(48)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(57)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(3)),
                                          0)))))))))))))))   '受付：うち居宅療養管理指導費
                        ' Offset 4 of the block. For example, division 48 reads bﾌﾞﾝｿｰｽ(22).
                        wk = wk & ",J0014 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(4)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(13)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(22)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(31)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(40)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(49)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(58)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(4)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(13)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(22)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(31)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(40)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(49)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(58)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(4)),
                                          0)))))))))))))))   '受付：うち定額利用料
                        ' Offset 5 of the block. For example, division 59 reads bﾌﾞﾝｿｰｽ1(59).
                        wk = wk & ",J0015 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(5)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(14)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(23)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(32)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(41)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(50)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(59)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(5)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(14)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(23)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(32)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(41)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(50)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(59)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(5)),
                                          0)))))))))))))))   '受付：うち利用者負担を超える額
                        ' J0016 is written as 0 for every division, both here and in the INSERT.
                        wk = wk & ",J0016 = " & 0    '処理
                        ' Offset 6 of the block, divided by 100000. The / operator gives a Double,
                        ' so 250000 becomes 2.5 and 1234567 becomes 12.34567. That number is
                        ' turned into text with the current culture before it enters the
                        ' statement.
                        wk = wk & ",J0017 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(6)) / 100000,
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(15)) / 100000,
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(24)) / 100000,
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(33)) / 100000,
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(42)) / 100000,
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(51)) / 100000,
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(60)) / 100000,
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(6)) / 100000,
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(15)) / 100000,
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(24)) / 100000,
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(33)) / 100000,
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(42)) / 100000,
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(51)) / 100000,
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(60)) / 100000,
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(6)) / 100000,
                                          0)))))))))))))))   '償還：うち概算請求額
                        ' Offset 7 of the block. For example, division 46 reads bﾌﾞﾝｿｰｽ(7) and
                        ' division 53 reads bﾌﾞﾝｿｰｽ1(7).
                        wk = wk & ",J0018 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(7)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(16)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(25)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(34)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(43)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(52)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(61)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(7)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(16)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(25)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(34)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(43)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(52)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(61)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(7)),
                                          0)))))))))))))))   '償還：うち理由記載あり件数
                        ' Offset 8, the last value of the block. For example, division 52 reads
                        ' bﾌﾞﾝｿｰｽ(62), the highest index used in the REC 10 array.
                        wk = wk & ",J0019 = " & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(8)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(17)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(26)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(35)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(44)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(53)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(62)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(8)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(17)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(26)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(35)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(44)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(53)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(62)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(8)),
                                          0)))))))))))))))   '償還：うち保留あり件数
                        ' Only divisions 58, 59 and 60 carry an input flag, taken from bﾌﾞﾝｿｰｽ3
                        ' elements 9, 10 and 11. Every other division writes 0.
                        wk = wk & ",入力フラグ = " & If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ3(9)),
                                   If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ3(10)),
                                   If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ3(11)),
                                       0))) '入力フラグ
                        ' An update also resets SEL to 0 and CDATE to today. Rewriting an existing
                        ' key therefore clears its delete flag and renews its date.
                        wk = wk & ",SEL = " & 0   '削除フラグ
                        ' Date.Today is concatenated as text, so the stored form follows the
                        ' current culture's date format.
                        wk = wk & ",CDATE = '" & Date.Today & "'"   '作成年月日
                        wk = wk & " WHERE "
                        wk = wk & "CHKKEY = '" & wKEY.Replace("'", "''") & "'"      'キー

                        ' The UPDATE and INSERT pair acts as one write per CHKKEY. The INSERT runs
                        ' only when the UPDATE's result is zero or less, so an existing key is
                        ' overwritten in place and not duplicated.
                        cnt = dbj.ExecuteSql5(wk)
                        If cnt <= 0 Then
                            wk = ""
                            ' The column list has 23 entries. They must stay in the same order as
                            ' the 23 values appended below, because the INSERT matches them by
                            ' position.
                            wk = wk & "Insert Into JISY08F11A"
                            wk = wk & "  ("
                            wk = wk & "NENDO"      '年度
                            wk = wk & ",TUKI"      '月
                            wk = wk & ",TCD"      '都道府県
                            wk = wk & ",HCD"      '保険者番号
                            wk = wk & ",DIV"      '区分
                            wk = wk & ",CHKKEY"      'キー
                            wk = wk & ",J0001"      '事業所
                            wk = wk & ",J0002"      '行政所
                            wk = wk & ",J0003"      '利用圏域
                            wk = wk & ",J0004"      '市町村・保険者等
                            wk = wk & ",J0010"      '名称
                            wk = wk & ",J0011"      '延べ回数
                            wk = wk & ",J0012"
                            wk = wk & ",J0013"
                            wk = wk & ",J0014"
                            wk = wk & ",J0015"
                            wk = wk & ",J0016"      '処理
                            wk = wk & ",J0017"
                            wk = wk & ",J0018"
                            wk = wk & ",J0019"
                            wk = wk & ",入力フラグ"
                            wk = wk & ",SEL"     '削除フラグ
                            wk = wk & ",CDATE"      '作成年月日
                            wk = wk & ") Values  ("
                            ' The values repeat the UPDATE's derivations one for one. A change to
                            ' any index or format in the SET list must be copied here, or an
                            ' inserted row will differ from an updated one.
                            wk = wk & " '" & b年月 & "'"      '年度
                            wk = wk & ", null"      '月
                            wk = wk & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")   '都道府県
                            wk = wk & "," & Val(JISYFDW2(2, r)).ToString("000")   '保険者番号
                            wk = wk & "," & wDIV   '区分
                            wk = wk & ",'" & wKEY.Replace("'", "''") & "'"      'キー
                            wk = wk & ", '" & wARH.Trim.Replace("'", "''") & "'"    '事業所
                            wk = wk & ",'" & (If(wARH.Trim <> "", Mid(wARH, 1, 2).Trim, "")).Replace("'", "''") & "'"      '行政所
                            wk = wk & ",'" & (If(wARH.Trim <> "", Mid(wARH, 3, 2).Trim, "")).Replace("'", "''") & "'"      '利用圏域
                            wk = wk & ",'" & (If(wARH.Trim <> "", Mid(wARH, 5, 2).Trim, "")).Replace("'", "''") & "'"      '市町村・保険者等
                            If bDATE.Trim <> "" And wARH.Trim <> "" Then
                                ' This lookup uses the trimmed code, as the UPDATE path does.
                                wk = wk & ", '" & (Refer("附表事業名", "中名称", "NENDO='" & b年月 & "' AND 区分=2 AND CD='" & wARH.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"      '名称
                            Else
                                wk = wk & ",''"                                              '名称
                            End If
                            ' Uses the same index table as J0011 in the UPDATE, which is offset 1
                            ' of the division's block.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(1)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(10)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(19)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(28)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(37)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(46)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(55)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(1)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(10)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(19)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(28)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(37)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(46)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(55)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(1)),
                                          0)))))))))))))))   '受付：延べ回数
                            ' Offset 2 of the block, matching J0012 above.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(2)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(11)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(20)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(29)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(38)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(47)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(56)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(2)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(11)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(20)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(29)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(38)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(47)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(56)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(2)),
                                          0)))))))))))))))   '受付：うち居宅介護支援費
                            ' Offset 3 of the block, matching J0013 above.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(3)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(12)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(21)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(30)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(39)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(48)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(57)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(3)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(12)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(21)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(30)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(39)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(48)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(57)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(3)),
                                          0)))))))))))))))   '受付：うち居宅療養管理指導費
                            ' Offset 4 of the block, matching J0014 above.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(4)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(13)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(22)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(31)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(40)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(49)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(58)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(4)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(13)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(22)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(31)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(40)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(49)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(58)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(4)),
                                          0)))))))))))))))   '受付：うち定額利用料
                            ' Offset 5 of the block, matching J0015 above.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(5)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(14)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(23)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(32)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(41)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(50)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(59)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(5)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(14)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(23)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(32)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(41)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(50)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(59)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(5)),
                                          0)))))))))))))))   '受付：うち利用者負担を超える額
                            wk = wk & "," & 0    '処理
                            ' Offset 6 of the block divided by 100000, as for J0017 in the UPDATE.
                            ' For example, 250000 is written as 2.5.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(6)) / 100000,
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(15)) / 100000,
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(24)) / 100000,
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(33)) / 100000,
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(42)) / 100000,
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(51)) / 100000,
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(60)) / 100000,
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(6)) / 100000,
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(15)) / 100000,
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(24)) / 100000,
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(33)) / 100000,
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(42)) / 100000,
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(51)) / 100000,
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(60)) / 100000,
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(6)) / 100000,
                                          0)))))))))))))))   '償還：うち概算請求額
                            ' Offsets 7 and 8 of the block, for J0018 and J0019, follow here in
                            ' that order.
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(7)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(16)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(25)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(34)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(43)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(52)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(61)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(7)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(16)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(25)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(34)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(43)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(52)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(61)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(7)),
                                          0)))))))))))))))   '償還：うち理由記載あり件数
                            wk = wk & "," & If(wDIV = 46, Val(bﾌﾞﾝｿｰｽ(8)),
                                       If(wDIV = 47, Val(bﾌﾞﾝｿｰｽ(17)),
                                       If(wDIV = 48, Val(bﾌﾞﾝｿｰｽ(26)),
                                       If(wDIV = 49, Val(bﾌﾞﾝｿｰｽ(35)),
                                       If(wDIV = 50, Val(bﾌﾞﾝｿｰｽ(44)),
                                       If(wDIV = 51, Val(bﾌﾞﾝｿｰｽ(53)),
                                       If(wDIV = 52, Val(bﾌﾞﾝｿｰｽ(62)),
                                       If(wDIV = 53, Val(bﾌﾞﾝｿｰｽ1(8)),
                                       If(wDIV = 54, Val(bﾌﾞﾝｿｰｽ1(17)),
                                       If(wDIV = 55, Val(bﾌﾞﾝｿｰｽ1(26)),
                                       If(wDIV = 56, Val(bﾌﾞﾝｿｰｽ1(35)),
                                       If(wDIV = 57, Val(bﾌﾞﾝｿｰｽ1(44)),
                                       If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ1(53)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ1(62)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ2(8)),
                                          0)))))))))))))))   '償還：うち保留あり件数
                            ' Input flag for divisions 58 to 60 only, in the same position as
                            ' 入力フラグ in the column list.
                            wk = wk & "," & If(wDIV = 58, Val(bﾌﾞﾝｿｰｽ3(9)),
                                       If(wDIV = 59, Val(bﾌﾞﾝｿｰｽ3(10)),
                                       If(wDIV = 60, Val(bﾌﾞﾝｿｰｽ3(11)),
                                          0))) '入力フラグ
                            wk = wk & "," & 0   '削除フラグ
                            wk = wk & ", '" & Date.Today & "'"   '作成年月日
                            wk = wk & ")"
                            cnt = dbj.ExecuteSql5(wk)
                        End If
                    Else
                        'データなしで画面表示すればよい
                    End If
                Next r
            Next wDIV
        Catch ex As Exception
            ' Any failure, including a NullReferenceException from calling Trim on a Nothing array
            ' element, is rethrown with the method name in front and the original as inner
            ' exception. The caller therefore sees an exception, never False, for an error.
            Throw New Exception("DJIY07015F14 " & ex.Message, ex)
        End Try

        ' Reached after all 15 divisions have been scanned. It returns True even when no row
        ' matched the year range or the insurer check and nothing was written.
        DJIY07015F14 = True

    End Function

End Class
