' Copies one report's figures from the two-dimensional work array JISYFDW2 into table JISY09F41,
' one row per record, insurer and age group. JISYFDW2 is read field-first: the first index picks a
' field and the second a record, and the records end at the first one whose field 0 is Nothing or
' empty. The whole array is scanned once for each age group DIV 10 to 16, and each matching record
' becomes a row keyed by CHKKEY. Each row is written with an UPDATE and, if that touches nothing,
' with an INSERT of the same values, built as SQL text with single quotes doubled in text fields.
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True after all seven
    ''' passes, or rethrows the first error. The two year bounds are compared as text with the
    ''' converted record date, so they must be written in the same text form a Date takes when
    ''' turned into a String here. The prefecture argument goes into CHKKEY exactly as given, but
    ''' into TCD as a two-digit number.
    ''' </summary>
    Public Function DJIY0804F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This False survives only through the Nothing exit below; every other path either reaches
        ' the final True or throws.
        DJIY0804F12 = False

        Try
            Dim sql As String = ""
            Dim wkNENDO As String
            Dim wkYMD As String
            Dim wkCNT As Integer

            '////////////////////////////////////////仮作成///////////////////////////////////////////
            Dim wkHCD As String
            Dim wkCHKKEY As String
            Dim wkDIV As String
            Dim wkDATA() As String

            '////////////////////////////////////////仮作成///////////////////////////////////////////

            'ベクトルではなくZファイル
            If JISYFDW2 Is Nothing Then
                ' With no work array there is nothing to copy, and False here is the only way this
                ' method reports that.
                DJIY0804F12 = False
                Exit Function
            End If

            'DIV(年齢)
            For wk年代 As Integer = 10 To 16
                ' Records run along the second dimension; the first record with no field 0 ends
                ' this pass, so records after such a gap are never read.
                For GYO_IDX As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    'キー項目なしの場合は読み飛ばす
                    If JISYFDW2(0, GYO_IDX) Is Nothing Then
                        'ベクトルではなくZファイルの多い行数の場合ここで終わり
                        Exit For
                    End If


                    ' An empty field 0 ends the pass in the same way as a missing one.
                    If JISYFDW2(0, GYO_IDX) = "" Then
                        'ベクトルではなくZファイルの多い行数の場合ここで終わり
                        Exit For
                    End If
                    ' Field 0 holds a year counted from 2000: "21" gives 2021 and wkNENDO
                    ' "20210101". Val reads only leading digits, so text with no leading number
                    ' gives 0 and the year 2000.
                    wkNENDO = (Val(JISYFDW2(0, GYO_IDX)) + 2000).ToString("0000") + "0101"
                    ' The year start is parsed as a Date and stored back into a String, so wkYMD
                    ' holds the Date's text form; that text is compared with the bounds, written
                    ' to NENDO and used in the name lookup. A record is copied only when field 7
                    ' is "Y0804F", field 3 is "03" and this text lies between the two bounds, both
                    ' ends included.
                    wkYMD = Date.Parse(wkNENDO.Substring(0, 4) + "/" + wkNENDO.Substring(4, 2) + "/" + wkNENDO.Substring(6, 2))

                    '国保事業年報(報告書Ｆ)なら
                    If JISYFDW2(7, GYO_IDX) = "Y0804F" And JISYFDW2(3, GYO_IDX) = "03" And wkYMD >= g開始年度 And wkYMD <= g終了年度 Then

                        '都道府県コード
                        wkHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                        'wkDIV(年齢)の年代により変数格納
                        wkDIV = wk年代

                        'CHKKEY
                        wkCHKKEY = Date.Parse(wkYMD).ToString("yyyy") + "000000" + wkHCD + Val(JISYFDW2(2, GYO_IDX)).ToString("000") + Integer.Parse(wkDIV).ToString("00")


                        'JISY09F41(保健指導事業状況集計表)に一行目として展開
                        If ワーク有(JISYFDW2(2, GYO_IDX), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Only records whose insurer code in field 2 passes ワーク有 get this far.
                            ' Fields 8 to 87 become eighty values in ten-value blocks per age
                            ' group: DIV 10 uses indexes 0 to 9, DIV 11 uses 10 to 19, and so on
                            ' up to DIV 16 at 60 to 69. In each block the first value is a code
                            ' and the other nine are figures.
                            wkDATA = {JISYFDW2(8, GYO_IDX), JISYFDW2(9, GYO_IDX), JISYFDW2(10, GYO_IDX), JISYFDW2(11, GYO_IDX), JISYFDW2(12, GYO_IDX),
                            JISYFDW2(13, GYO_IDX), JISYFDW2(14, GYO_IDX), JISYFDW2(15, GYO_IDX), JISYFDW2(16, GYO_IDX), JISYFDW2(17, GYO_IDX),
                            JISYFDW2(18, GYO_IDX), JISYFDW2(19, GYO_IDX), JISYFDW2(20, GYO_IDX), JISYFDW2(21, GYO_IDX), JISYFDW2(22, GYO_IDX),
                            JISYFDW2(23, GYO_IDX), JISYFDW2(24, GYO_IDX), JISYFDW2(25, GYO_IDX), JISYFDW2(26, GYO_IDX), JISYFDW2(27, GYO_IDX),
                            JISYFDW2(28, GYO_IDX), JISYFDW2(29, GYO_IDX), JISYFDW2(30, GYO_IDX), JISYFDW2(31, GYO_IDX), JISYFDW2(32, GYO_IDX),
                            JISYFDW2(33, GYO_IDX), JISYFDW2(34, GYO_IDX), JISYFDW2(35, GYO_IDX), JISYFDW2(36, GYO_IDX), JISYFDW2(37, GYO_IDX),
                            JISYFDW2(38, GYO_IDX), JISYFDW2(39, GYO_IDX), JISYFDW2(40, GYO_IDX), JISYFDW2(41, GYO_IDX), JISYFDW2(42, GYO_IDX),
                            JISYFDW2(43, GYO_IDX), JISYFDW2(44, GYO_IDX), JISYFDW2(45, GYO_IDX), JISYFDW2(46, GYO_IDX), JISYFDW2(47, GYO_IDX),
                            JISYFDW2(48, GYO_IDX), JISYFDW2(49, GYO_IDX), JISYFDW2(50, GYO_IDX), JISYFDW2(51, GYO_IDX), JISYFDW2(52, GYO_IDX),
                            JISYFDW2(53, GYO_IDX), JISYFDW2(54, GYO_IDX), JISYFDW2(55, GYO_IDX), JISYFDW2(56, GYO_IDX), JISYFDW2(57, GYO_IDX),
                            JISYFDW2(58, GYO_IDX), JISYFDW2(59, GYO_IDX), JISYFDW2(60, GYO_IDX), JISYFDW2(61, GYO_IDX), JISYFDW2(62, GYO_IDX),
                            JISYFDW2(63, GYO_IDX), JISYFDW2(64, GYO_IDX), JISYFDW2(65, GYO_IDX), JISYFDW2(66, GYO_IDX), JISYFDW2(67, GYO_IDX),
                            JISYFDW2(68, GYO_IDX), JISYFDW2(69, GYO_IDX), JISYFDW2(70, GYO_IDX), JISYFDW2(71, GYO_IDX), JISYFDW2(72, GYO_IDX),
                            JISYFDW2(73, GYO_IDX), JISYFDW2(74, GYO_IDX), JISYFDW2(75, GYO_IDX), JISYFDW2(76, GYO_IDX), JISYFDW2(77, GYO_IDX),
                            JISYFDW2(78, GYO_IDX), JISYFDW2(79, GYO_IDX), JISYFDW2(80, GYO_IDX), JISYFDW2(81, GYO_IDX), JISYFDW2(82, GYO_IDX),
                            JISYFDW2(83, GYO_IDX), JISYFDW2(84, GYO_IDX), JISYFDW2(85, GYO_IDX), JISYFDW2(86, GYO_IDX), JISYFDW2(87, GYO_IDX)}

                            ' Picks the code at the start of this age group's block, index (DIV −
                            ' 10) × 10; DIV 13 gives index 30, which is field 38. wkDIV is text
                            ' holding the loop number, so each comparison with 10 to 16 is
                            ' numeric, and inside this loop the blank fallback is never chosen.
                            Dim wkKEY0 As String = If(wkDIV = 10, wkDATA(0),
                                             If(wkDIV = 11, wkDATA(10),
                                             If(wkDIV = 12, wkDATA(20),
                                             If(wkDIV = 13, wkDATA(30),
                                             If(wkDIV = 14, wkDATA(40),
                                             If(wkDIV = 15, wkDATA(50),
                                             If(wkDIV = 16, wkDATA(60), " ")))))))

                            ' CHKKEY is the four-digit year, six zeros, the prefecture argument as
                            ' given, the insurer code as three digits and DIV as two digits: year
                            ' 2021, prefecture "13", insurer "5" and DIV 10 give
                            ' "20210000001300510". The same year, insurer and age group therefore
                            ' always land on one row, and a later matching record overwrites an
                            ' earlier one.
                            sql = ""
                            sql += "UPDATE JISY09F41"
                            sql += "   SET "
                            sql = sql & "NENDO = '" & wkYMD & "'"
                            sql += ",TUKI = null"
                            ' TCD and HCD go in unquoted as zero-padded numbers, for example 13
                            ' and 005.
                            sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            sql = sql & ",HCD = " & Val(JISYFDW2(2, GYO_IDX)).ToString("000")
                            ' DIV is the loop number itself, the same value that ends CHKKEY.
                            sql = sql & ",DIV = " & wk年代
                            sql = sql & ",CHKKEY = '" & Replace(wkCHKKEY, "'", "''") & "'"
                            ' J0001 is the trimmed block code with quotes doubled. It repeats the
                            ' index choice made for wkKEY0 instead of reusing it, so both
                            ' selections must pick the same index.
                            sql = sql & ",J0001 = '" & Replace(If(wkDIV = 10, wkDATA(0),
                                             If(wkDIV = 11, wkDATA(10),
                                             If(wkDIV = 12, wkDATA(20),
                                             If(wkDIV = 13, wkDATA(30),
                                             If(wkDIV = 14, wkDATA(40),
                                             If(wkDIV = 15, wkDATA(50),
                                             If(wkDIV = 16, wkDATA(60), " "))))))).Trim, "'", "''") & "'"

                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' pieces. The code is split
                            ' without trimming, so "010203" gives "01", "02" and "03", and a
                            ' leading space shifts every piece. The code field must not be
                            ' Nothing, because Trim is called on it.
                            Dim wkKEY As String = If(wkKEY0.Trim <> "", Mid(wkKEY0, 1, 2).Trim, "")
                            sql = sql & ",J0002 = '" & Replace(wkKEY, "'", "''") & "'"
                            wkKEY = If(wkKEY0.Trim <> "", Mid(wkKEY0, 3, 2).Trim, "")
                            sql = sql & ",J0003 = '" & Replace(wkKEY, "'", "''") & "'"
                            wkKEY = If(wkKEY0.Trim <> "", Mid(wkKEY0, 5, 2).Trim, "")
                            sql = sql & ",J0004 = '" & Replace(wkKEY, "'", "''") & "'"
                            ' J0010 is the name Refer finds in 附表事業名 for this year, 区分 2 and the
                            ' trimmed code; quotes are doubled once inside the condition and again
                            ' in the result. A blank code skips the lookup and stores an empty
                            ' string. wkNENDO is never blank here, so the code alone decides.
                            If wkNENDO.Trim <> "" And wkKEY0.Trim <> "" Then
                                sql = sql & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wkYMD & "' AND 区分=2 AND CD='" & Replace(wkKEY0.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                sql = sql & ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take block offsets 1 to 9 in order, read with Val, so
                            ' blank or non-numeric text becomes 0; for DIV 12, J0011 is index 21,
                            ' which is field 29. Each Double is turned into SQL text by
                            ' concatenation.
                            sql = sql & ",J0011 = " & If(wkDIV = 10, Val(wkDATA(1)),
                                             If(wkDIV = 11, Val(wkDATA(11)),
                                             If(wkDIV = 12, Val(wkDATA(21)),
                                             If(wkDIV = 13, Val(wkDATA(31)),
                                             If(wkDIV = 14, Val(wkDATA(41)),
                                             If(wkDIV = 15, Val(wkDATA(51)),
                                             If(wkDIV = 16, Val(wkDATA(61)), 0)))))))
                            sql = sql & ",J0012 = " & If(wkDIV = 10, Val(wkDATA(2)),
                                             If(wkDIV = 11, Val(wkDATA(12)),
                                             If(wkDIV = 12, Val(wkDATA(22)),
                                             If(wkDIV = 13, Val(wkDATA(32)),
                                             If(wkDIV = 14, Val(wkDATA(42)),
                                             If(wkDIV = 15, Val(wkDATA(52)),
                                             If(wkDIV = 16, Val(wkDATA(62)), 0)))))))
                            sql = sql & ",J0013 = " & If(wkDIV = 10, Val(wkDATA(3)),
                                             If(wkDIV = 11, Val(wkDATA(13)),
                                             If(wkDIV = 12, Val(wkDATA(23)),
                                             If(wkDIV = 13, Val(wkDATA(33)),
                                             If(wkDIV = 14, Val(wkDATA(43)),
                                             If(wkDIV = 15, Val(wkDATA(53)),
                                             If(wkDIV = 16, Val(wkDATA(63)), 0)))))))
                            sql = sql & ",J0014 = " & If(wkDIV = 10, Val(wkDATA(4)),
                                             If(wkDIV = 11, Val(wkDATA(14)),
                                             If(wkDIV = 12, Val(wkDATA(24)),
                                             If(wkDIV = 13, Val(wkDATA(34)),
                                             If(wkDIV = 14, Val(wkDATA(44)),
                                             If(wkDIV = 15, Val(wkDATA(54)),
                                             If(wkDIV = 16, Val(wkDATA(64)), 0)))))))
                            sql = sql & ",J0015 = " & If(wkDIV = 10, Val(wkDATA(5)),
                                             If(wkDIV = 11, Val(wkDATA(15)),
                                             If(wkDIV = 12, Val(wkDATA(25)),
                                             If(wkDIV = 13, Val(wkDATA(35)),
                                             If(wkDIV = 14, Val(wkDATA(45)),
                                             If(wkDIV = 15, Val(wkDATA(55)),
                                             If(wkDIV = 16, Val(wkDATA(65)), 0)))))))
                            sql = sql & ",J0016 = " & If(wkDIV = 10, Val(wkDATA(6)),
                                             If(wkDIV = 11, Val(wkDATA(16)),
                                             If(wkDIV = 12, Val(wkDATA(26)),
                                             If(wkDIV = 13, Val(wkDATA(36)),
                                             If(wkDIV = 14, Val(wkDATA(46)),
                                             If(wkDIV = 15, Val(wkDATA(56)),
                                             If(wkDIV = 16, Val(wkDATA(66)), 0)))))))
                            ' J0017 alone is scaled down: block offset 7 is divided by 100000, so
                            ' "1234567" is stored as 12.34567.
                            sql = sql & ",J0017 = " & If(wkDIV = 10, Val(wkDATA(7)) / 100000,
                                             If(wkDIV = 11, Val(wkDATA(17)) / 100000,
                                             If(wkDIV = 12, Val(wkDATA(27)) / 100000,
                                             If(wkDIV = 13, Val(wkDATA(37)) / 100000,
                                             If(wkDIV = 14, Val(wkDATA(47)) / 100000,
                                             If(wkDIV = 15, Val(wkDATA(57)) / 100000,
                                             If(wkDIV = 16, Val(wkDATA(67)) / 100000, 0)))))))
                            sql = sql & ",J0018 = " & If(wkDIV = 10, Val(wkDATA(8)),
                                             If(wkDIV = 11, Val(wkDATA(18)),
                                             If(wkDIV = 12, Val(wkDATA(28)),
                                             If(wkDIV = 13, Val(wkDATA(38)),
                                             If(wkDIV = 14, Val(wkDATA(48)),
                                             If(wkDIV = 15, Val(wkDATA(58)),
                                             If(wkDIV = 16, Val(wkDATA(68)), 0)))))))
                            sql = sql & ",J0019 = " & If(wkDIV = 10, Val(wkDATA(9)),
                                             If(wkDIV = 11, Val(wkDATA(19)),
                                             If(wkDIV = 12, Val(wkDATA(29)),
                                             If(wkDIV = 13, Val(wkDATA(39)),
                                             If(wkDIV = 14, Val(wkDATA(49)),
                                             If(wkDIV = 15, Val(wkDATA(59)),
                                             If(wkDIV = 16, Val(wkDATA(69)), 0)))))))
                            ' SEL is reset to 0 and CDATE to today, both here and in the INSERT.
                            sql = sql & ",SEL = 0"
                            ' CDATE, like NENDO, is the text form of a Date placed in quotes.
                            sql = sql & ",CDATE = '" & Date.Today & "'"
                            sql = sql & " WHERE "
                            ' Only CHKKEY selects the row; every other column listed above is
                            ' overwritten.
                            sql = sql & "CHKKEY = '" & Replace(wkCHKKEY, "'", "''") & "'"
                            ' The result of ExecuteSql5 is taken as the number of rows the UPDATE
                            ' changed; zero or less means no row has this CHKKEY yet, so the same
                            ' values are inserted instead. The two statements must stay in step,
                            ' or new and existing rows would get different contents.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                                sql = ""
                                ' This column list must match the values appended below, one for
                                ' one and in the same order.
                                sql += "Insert Into JISY09F41"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"
                                sql += ",DIV"
                                sql += ",CHKKEY"
                                sql += ",J0001"
                                sql += ",J0002"
                                sql += ",J0003"
                                sql += ",J0004"
                                sql += ",J0010"
                                sql += ",J0011"
                                sql += ",J0012"
                                sql += ",J0013"
                                sql += ",J0014"
                                sql += ",J0015"
                                sql += ",J0016"
                                sql += ",J0017"
                                sql += ",J0018"
                                sql += ",J0019"
                                sql += ",SEL"
                                sql += ",CDATE"
                                sql += ") Values  ("
                                ' Values follow the column order: NENDO, a null TUKI, TCD, HCD,
                                ' DIV and CHKKEY, then the same derived values as in the UPDATE.
                                sql = sql & " '" & wkYMD & "'"
                                sql = sql & ", null"
                                sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                sql = sql & "," & Val(JISYFDW2(2, GYO_IDX)).ToString("000")
                                sql = sql & "," & wk年代
                                sql = sql & ",'" & Replace(wkCHKKEY, "'", "''") & "'"
                                sql = sql & ", '" & Replace(If(wkDIV = 10, wkDATA(0),
                                             If(wkDIV = 11, wkDATA(10),
                                             If(wkDIV = 12, wkDATA(20),
                                             If(wkDIV = 13, wkDATA(30),
                                             If(wkDIV = 14, wkDATA(40),
                                             If(wkDIV = 15, wkDATA(50),
                                             If(wkDIV = 16, wkDATA(60), " "))))))).Trim, "'", "''") & "'"

                                ' The code pieces are rebuilt from wkKEY0 exactly as for the
                                ' UPDATE, so J0002 to J0004 agree whichever statement writes the
                                ' row.
                                wkKEY = If(wkKEY0.Trim <> "", Mid(wkKEY0, 1, 2).Trim, "")
                                sql = sql & ",'" & Replace(wkKEY, "'", "''") & "'"
                                wkKEY = If(wkKEY0.Trim <> "", Mid(wkKEY0, 3, 2).Trim, "")
                                sql = sql & ",'" & Replace(wkKEY, "'", "''") & "'"
                                wkKEY = If(wkKEY0.Trim <> "", Mid(wkKEY0, 5, 2).Trim, "")
                                sql = sql & ",'" & Replace(wkKEY, "'", "''") & "'"
                                If wkNENDO.Trim <> "" And wkKEY0.Trim <> "" Then
                                    ' Same lookup and quote doubling as J0010 in the UPDATE.
                                    sql = sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wkYMD & "' AND 区分=2 AND CD='" & Replace(wkKEY0.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sql = sql & ",''"
                                End If
                                ' Same block offsets 1 to 9 as the UPDATE's J0011 to J0019, in the
                                ' same order.
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(1)),
                                             If(wkDIV = 11, Val(wkDATA(11)),
                                             If(wkDIV = 12, Val(wkDATA(21)),
                                             If(wkDIV = 13, Val(wkDATA(31)),
                                             If(wkDIV = 14, Val(wkDATA(41)),
                                             If(wkDIV = 15, Val(wkDATA(51)),
                                             If(wkDIV = 16, Val(wkDATA(61)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(2)),
                                             If(wkDIV = 11, Val(wkDATA(12)),
                                             If(wkDIV = 12, Val(wkDATA(22)),
                                             If(wkDIV = 13, Val(wkDATA(32)),
                                             If(wkDIV = 14, Val(wkDATA(42)),
                                             If(wkDIV = 15, Val(wkDATA(52)),
                                             If(wkDIV = 16, Val(wkDATA(62)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(3)),
                                             If(wkDIV = 11, Val(wkDATA(13)),
                                             If(wkDIV = 12, Val(wkDATA(23)),
                                             If(wkDIV = 13, Val(wkDATA(33)),
                                             If(wkDIV = 14, Val(wkDATA(43)),
                                             If(wkDIV = 15, Val(wkDATA(53)),
                                             If(wkDIV = 16, Val(wkDATA(63)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(4)),
                                             If(wkDIV = 11, Val(wkDATA(14)),
                                             If(wkDIV = 12, Val(wkDATA(24)),
                                             If(wkDIV = 13, Val(wkDATA(34)),
                                             If(wkDIV = 14, Val(wkDATA(44)),
                                             If(wkDIV = 15, Val(wkDATA(54)),
                                             If(wkDIV = 16, Val(wkDATA(64)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(5)),
                                             If(wkDIV = 11, Val(wkDATA(15)),
                                             If(wkDIV = 12, Val(wkDATA(25)),
                                             If(wkDIV = 13, Val(wkDATA(35)),
                                             If(wkDIV = 14, Val(wkDATA(45)),
                                             If(wkDIV = 15, Val(wkDATA(55)),
                                             If(wkDIV = 16, Val(wkDATA(65)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(6)),
                                             If(wkDIV = 11, Val(wkDATA(16)),
                                             If(wkDIV = 12, Val(wkDATA(26)),
                                             If(wkDIV = 13, Val(wkDATA(36)),
                                             If(wkDIV = 14, Val(wkDATA(46)),
                                             If(wkDIV = 15, Val(wkDATA(56)),
                                             If(wkDIV = 16, Val(wkDATA(66)), 0)))))))
                                ' Same division by 100000 as J0017 in the UPDATE.
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(7)) / 100000,
                                             If(wkDIV = 11, Val(wkDATA(17)) / 100000,
                                             If(wkDIV = 12, Val(wkDATA(27)) / 100000,
                                             If(wkDIV = 13, Val(wkDATA(37)) / 100000,
                                             If(wkDIV = 14, Val(wkDATA(47)) / 100000,
                                             If(wkDIV = 15, Val(wkDATA(57)) / 100000,
                                             If(wkDIV = 16, Val(wkDATA(67)) / 100000, 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(8)),
                                             If(wkDIV = 11, Val(wkDATA(18)),
                                             If(wkDIV = 12, Val(wkDATA(28)),
                                             If(wkDIV = 13, Val(wkDATA(38)),
                                             If(wkDIV = 14, Val(wkDATA(48)),
                                             If(wkDIV = 15, Val(wkDATA(58)),
                                             If(wkDIV = 16, Val(wkDATA(68)), 0)))))))
                                sql = sql & "," & If(wkDIV = 10, Val(wkDATA(9)),
                                             If(wkDIV = 11, Val(wkDATA(19)),
                                             If(wkDIV = 12, Val(wkDATA(29)),
                                             If(wkDIV = 13, Val(wkDATA(39)),
                                             If(wkDIV = 14, Val(wkDATA(49)),
                                             If(wkDIV = 15, Val(wkDATA(59)),
                                             If(wkDIV = 16, Val(wkDATA(69)), 0)))))))
                                ' SEL 0 and today's date close the list, as in the UPDATE.
                                sql = sql & "," & "0"
                                sql = sql & ", '" & Date.Today & "'"
                                sql = sql & ")"

                                ' The insert result is kept in wkCNT; the loop goes on to the next
                                ' record whatever it is.
                                wkCNT = dbj.ExecuteSql5(sql)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any error, such as a date that cannot be parsed or a field index beyond the array's
            ' first dimension, ends the whole run at that record; it is rethrown with the method
            ' name in front and the original kept as the inner exception.
            Throw New Exception("DJIY0804F12 " + ex.Message, ex)
        End Try
        ' Reached only when every pass has finished, even if no record matched.
        DJIY0804F12 = True
    End Function

End Class
