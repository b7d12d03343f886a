' Copies Y08021F entries from the shared two-dimensional work array JISYFDW2 into table JISY09F21,
' writing one row per qualifying entry column for each category number 46 to 54. Each column of
' JISYFDW2 is one entry: row 0 is a two-digit year, rows 2, 3 and 7 act as keys and filters, and
' rows 8 to 87 hold nine-value blocks for categories 46 to 52. Categories 53 and 54 take their
' blocks from a second array that ワーク参照1 returns. Each row is written as an UPDATE on CHKKEY
' through dbj.ExecuteSql5, and an INSERT with the same values follows when that UPDATE's result is
' zero or less. JISYFDW2 must be filled before the call.
Imports System.Data.Common
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    '-------------------------------------------------------------------------------
    '　機能：様式Y08021F中分類書込みＳＳＩ１８１通常分みなし補助金公営企業費分分
    '　引数：Ｇ開始年度
    '　　　：Ｇ終了年度
    '　戻値：True:成功    False:失敗
    '-------------------------------------------------------------------------------
    Public Function DJIY08021F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The function result starts as False, so the early exit below returns False without
        ' setting it again.
        DJIY08021F14 = False

        Try
            ' Without the work array there is nothing to copy, and the caller gets False instead
            ' of an exception.
            If JISYFDW2 Is Nothing Then
                DJIY08021F14 = False
                Exit Function
            End If

            Dim sqlstr As String = ""

            ' The whole array is scanned once for each category, so every matching entry column
            ' yields up to nine rows, one for each of DIV 46 through 54.
            For 中 As Integer = 46 To 54

                ' Entries are laid out along the second dimension: JJ picks the entry, and the
                ' first index picks the field within it.
                For JJ As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first column whose year field is empty ends the scan for this category,
                    ' so any columns after it are never read.
                    If JISYFDW2(0, JJ) Is Nothing OrElse JISYFDW2(0, JJ) = "" Then

                        Exit For

                    End If

                    ' The two-digit year becomes a January 1 date string, for example "21" gives
                    ' 2021 and then "20210101".
                    Dim 年度 As String = (Val(JISYFDW2(0, JJ)) + 2000).ToString("0000") & "0101"
                    ' The string is reshaped to "2021/01/01" and parsed, and the date is stored
                    ' back as a String. That text is later compared with the bounds, used in
                    ' CHKKEY and written to NENDO.
                    Dim Gnendo As String = DateTime.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                    ' An entry qualifies only if its form field (row 7) is Y08021F, its row 3
                    ' field is "07", and its date text lies inside the given start and end bounds.
                    ' Both bounds are inclusive.
                    If JISYFDW2(7, JJ) = "Y08021F" And JISYFDW2(3, JJ) = "07" And (Gnendo >= g開始年度 And Gnendo <= g終了年度) Then
                        Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim bunrui As String = 中
                        ' The unique row key is the four-digit year, six zeros, the prefecture
                        ' code, the three-digit HCD and the two-digit category. For example, year
                        ' 2021, code 13, HCD "5" and category 46 give 20210000001300546.
                        Dim CHKKEY As String = DateTime.Parse(Gnendo).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, JJ)).ToString("000") & Int32.Parse(bunrui).ToString("00")
                        Dim zenjitu() As String

                        ' Rows are written only when ワーク有 returns True for this entry's HCD value
                        ' against 保険者マスタ with SEL=1.
                        If ワーク有(JISYFDW2(2, JJ), "保険者マスタ", "HCD", "SEL=1") = True Then

                            ' Rows 8 through 87 of the column are copied into an 80-element array.
                            ' Category 46 then uses elements 0 to 8, category 47 uses 9 to 17, and
                            ' so on through category 52, which uses 54 to 62.
                            zenjitu = {JISYFDW2(8, JJ), JISYFDW2(9, JJ), JISYFDW2(10, JJ), JISYFDW2(11, JJ), JISYFDW2(12, JJ), JISYFDW2(13, JJ), JISYFDW2(14, JJ),
                                       JISYFDW2(15, JJ), JISYFDW2(16, JJ), JISYFDW2(17, JJ), JISYFDW2(18, JJ), JISYFDW2(19, JJ), JISYFDW2(20, JJ), JISYFDW2(21, JJ),
                                       JISYFDW2(22, JJ), JISYFDW2(23, JJ), JISYFDW2(24, JJ), JISYFDW2(25, JJ), JISYFDW2(26, JJ), JISYFDW2(27, JJ), JISYFDW2(28, JJ),
                                       JISYFDW2(29, JJ), JISYFDW2(30, JJ), JISYFDW2(31, JJ), JISYFDW2(32, JJ), JISYFDW2(33, JJ), JISYFDW2(34, JJ), JISYFDW2(35, JJ),
                                       JISYFDW2(36, JJ), JISYFDW2(37, JJ), JISYFDW2(38, JJ), JISYFDW2(39, JJ), JISYFDW2(40, JJ), JISYFDW2(41, JJ), JISYFDW2(42, JJ),
                                       JISYFDW2(43, JJ), JISYFDW2(44, JJ), JISYFDW2(45, JJ), JISYFDW2(46, JJ), JISYFDW2(47, JJ), JISYFDW2(48, JJ), JISYFDW2(49, JJ),
                                       JISYFDW2(50, JJ), JISYFDW2(51, JJ), JISYFDW2(52, JJ), JISYFDW2(53, JJ), JISYFDW2(54, JJ), JISYFDW2(55, JJ), JISYFDW2(56, JJ),
                                       JISYFDW2(57, JJ), JISYFDW2(58, JJ), JISYFDW2(59, JJ), JISYFDW2(60, JJ), JISYFDW2(61, JJ), JISYFDW2(62, JJ), JISYFDW2(63, JJ),
                                       JISYFDW2(64, JJ), JISYFDW2(65, JJ), JISYFDW2(66, JJ), JISYFDW2(67, JJ), JISYFDW2(68, JJ), JISYFDW2(69, JJ), JISYFDW2(70, JJ),
                                       JISYFDW2(71, JJ), JISYFDW2(72, JJ), JISYFDW2(73, JJ), JISYFDW2(74, JJ), JISYFDW2(75, JJ), JISYFDW2(76, JJ), JISYFDW2(77, JJ),
                                       JISYFDW2(78, JJ), JISYFDW2(79, JJ), JISYFDW2(80, JJ), JISYFDW2(81, JJ), JISYFDW2(82, JJ), JISYFDW2(83, JJ), JISYFDW2(84, JJ),
                                       JISYFDW2(85, JJ), JISYFDW2(86, JJ), JISYFDW2(87, JJ)}
                            ' ワーク参照1 is asked, starting after the current column, for the REC=08
                            ' entry with the same year, TCD and HCD. Its DATA values supply the
                            ' blocks for categories 53 (elements 0 to 8) and 54 (elements 9 to
                            ' 17).
                            Dim zenjitu2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=08 AND NENDO=" & JISYFDW2(0, JJ) & " AND TCD=" & JISYFDW2(1, JJ) & " AND HCD=" & JISYFDW2(2, JJ), JJ + 1)
                            ' The first value of the category's block is the status code. It is
                            ' split into two-character parts below and is also used to look up the
                            ' name.
                            Dim G補正状況欄 As String = If(bunrui = 46, zenjitu(0), If(bunrui = 47, zenjitu(9), If(bunrui = 48, zenjitu(18),
                                If(bunrui = 49, zenjitu(27), If(bunrui = 50, zenjitu(36), If(bunrui = 51, zenjitu(45),
                                If(bunrui = 52, zenjitu(54), If(bunrui = 53, zenjitu2(0), If(bunrui = 54, zenjitu2(9), " ")))))))))

                            ' UPDATE文作成
                            sqlstr = ""
                            ' The statement assigns every column, including key fields, so an
                            ' existing row with this CHKKEY is fully overwritten by the current
                            ' values.
                            sqlstr &= "UPDATE JISY09F21"
                            sqlstr &= "   SET "
                            ' NENDO receives the date text built above, while TUKI is always
                            ' cleared to null.
                            sqlstr &= "NENDO = '" & Gnendo & "'"
                            sqlstr &= ",TUKI = null"
                            ' TCD and DIV are written unquoted, so they go into the statement as
                            ' numbers.
                            sqlstr &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sqlstr &= ",HCD = " & Val(JISYFDW2(2, JJ)).ToString("000")
                            sqlstr &= ",DIV = " & 中
                            ' Every value comes from this entry and the current category, so the
                            ' UPDATE and any later INSERT carry identical data.
                            sqlstr &= ",CHKKEY = '" & CHKKEY & "'"
                            ' J0001 is the block's first value, trimmed, with single quotes
                            ' doubled so that the text stays inside the SQL literal.
                            sqlstr &= ",J0001 = '" & (If(bunrui = 46, zenjitu(0), If(bunrui = 47, zenjitu(9), If(bunrui = 48, zenjitu(18),
                                If(bunrui = 49, zenjitu(27), If(bunrui = 50, zenjitu(36), If(bunrui = 51, zenjitu(45),
                                If(bunrui = 52, zenjitu(54), If(bunrui = 53, zenjitu2(0), If(bunrui = 54, zenjitu2(9), " ")))))))))).Trim.Replace("'", "''") & "'"
                            '補正状況欄CD（小）
                            sqlstr &= ",J0002 = '" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 1, 2).Trim.Replace("'", "''"), "")) & "'"
                            '補正状況欄CD（細目）
                            sqlstr &= ",J0003 = '" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 3, 2).Trim.Replace("'", "''"), "")) & "'"
                            '補正状況欄CD（枝番）
                            sqlstr &= ",J0004 = '" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 5, 2).Trim.Replace("'", "''"), "")) & "'"
                            ' 年度 always ends in "0101" and is never blank, so only a non-blank
                            ' status code decides whether the name lookup runs.
                            If 年度.Trim <> "" And G補正状況欄.Trim <> "" Then
                                ' Refer looks up 中名称 in 附表事業名 for this year, category group 2 and
                                ' the untrimmed-then-trimmed code. Quotes in the result are
                                ' doubled before insertion.
                                sqlstr &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & Gnendo & "' AND 区分=2 AND CD='" & G補正状況欄.Trim.Replace("'", "''") & "'"), "'", "''") & "'"   '中名称　取得
                            Else
                                sqlstr &= ",J0010 = ''"    '中名称　ブランク
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 as numbers, and Val turns
                            ' blank or non-numeric text into 0.
                            sqlstr &= ",J0011 = " & If(bunrui = 46, Val(zenjitu(1)), If(bunrui = 47, Val(zenjitu(10)), If(bunrui = 48, Val(zenjitu(19)),
                                     If(bunrui = 49, Val(zenjitu(28)), If(bunrui = 50, Val(zenjitu(37)), If(bunrui = 51, Val(zenjitu(46)),
                                     If(bunrui = 52, Val(zenjitu(55)), If(bunrui = 53, Val(zenjitu2(1)), If(bunrui = 54, Val(zenjitu2(10)), 0)))))))))
                            sqlstr &= ",J0012 = " & If(bunrui = 46, Val(zenjitu(2)), If(bunrui = 47, Val(zenjitu(11)), If(bunrui = 48, Val(zenjitu(20)),
                                     If(bunrui = 49, Val(zenjitu(29)), If(bunrui = 50, Val(zenjitu(38)), If(bunrui = 51, Val(zenjitu(47)),
                                     If(bunrui = 52, Val(zenjitu(56)), If(bunrui = 53, Val(zenjitu2(2)), If(bunrui = 54, Val(zenjitu2(11)), 0)))))))))
                            sqlstr &= ",J0013 = " & If(bunrui = 46, Val(zenjitu(3)), If(bunrui = 47, Val(zenjitu(12)), If(bunrui = 48, Val(zenjitu(21)),
                                     If(bunrui = 49, Val(zenjitu(30)), If(bunrui = 50, Val(zenjitu(39)), If(bunrui = 51, Val(zenjitu(48)),
                                     If(bunrui = 52, Val(zenjitu(57)), If(bunrui = 53, Val(zenjitu2(3)), If(bunrui = 54, Val(zenjitu2(12)), 0)))))))))
                            sqlstr &= ",J0014 = " & If(bunrui = 46, Val(zenjitu(4)), If(bunrui = 47, Val(zenjitu(13)), If(bunrui = 48, Val(zenjitu(22)),
                                     If(bunrui = 49, Val(zenjitu(31)), If(bunrui = 50, Val(zenjitu(40)), If(bunrui = 51, Val(zenjitu(49)),
                                     If(bunrui = 52, Val(zenjitu(58)), If(bunrui = 53, Val(zenjitu2(4)), If(bunrui = 54, Val(zenjitu2(13)), 0)))))))))
                            sqlstr &= ",J0015 = " & If(bunrui = 46, Val(zenjitu(5)), If(bunrui = 47, Val(zenjitu(14)), If(bunrui = 48, Val(zenjitu(23)),
                                     If(bunrui = 49, Val(zenjitu(32)), If(bunrui = 50, Val(zenjitu(41)), If(bunrui = 51, Val(zenjitu(50)),
                                     If(bunrui = 52, Val(zenjitu(59)), If(bunrui = 53, Val(zenjitu2(5)), If(bunrui = 54, Val(zenjitu2(14)), 0)))))))))
                            ' J0016 is not read from the block and is always written as 0.
                            sqlstr &= ",J0016 = 0"
                            ' Block offset 6 is scaled down by 100000 before storing, for example
                            ' "1234567" is stored as 12.34567.
                            sqlstr &= ",J0017 = " & If(bunrui = 46, Val(zenjitu(6)) / 100000, If(bunrui = 47, Val(zenjitu(15)) / 100000, If(bunrui = 48, Val(zenjitu(24)) / 100000,
                                     If(bunrui = 49, Val(zenjitu(33)) / 100000, If(bunrui = 50, Val(zenjitu(42)) / 100000, If(bunrui = 51, Val(zenjitu(51)) / 100000,
                                     If(bunrui = 52, Val(zenjitu(60)) / 100000, If(bunrui = 53, Val(zenjitu2(6)) / 100000, If(bunrui = 54, Val(zenjitu2(15)) / 100000, 0)))))))))
                            sqlstr &= ",J0018 = " & If(bunrui = 46, Val(zenjitu(7)), If(bunrui = 47, Val(zenjitu(16)), If(bunrui = 48, Val(zenjitu(25)),
                                     If(bunrui = 49, Val(zenjitu(34)), If(bunrui = 50, Val(zenjitu(43)), If(bunrui = 51, Val(zenjitu(52)),
                                     If(bunrui = 52, Val(zenjitu(61)), If(bunrui = 53, Val(zenjitu2(7)), If(bunrui = 54, Val(zenjitu2(16)), 0)))))))))
                            sqlstr &= ",J0019 = " & If(bunrui = 46, Val(zenjitu(8)), If(bunrui = 47, Val(zenjitu(17)), If(bunrui = 48, Val(zenjitu(26)),
                                     If(bunrui = 49, Val(zenjitu(35)), If(bunrui = 50, Val(zenjitu(44)), If(bunrui = 51, Val(zenjitu(53)),
                                     If(bunrui = 52, Val(zenjitu(62)), If(bunrui = 53, Val(zenjitu2(8)), If(bunrui = 54, Val(zenjitu2(17)), 0)))))))))
                            ' SEL is reset to 0 on every write, and CDATE is set to today's date
                            ' as text.
                            sqlstr &= ",SEL = 0"
                            sqlstr &= ",CDATE = '" & Date.Today & "'"
                            sqlstr &= " WHERE "
                            sqlstr &= "CHKKEY = '" & CHKKEY & "'"
                            ' An UPDATE result of zero or less is taken to mean no row with this
                            ' CHKKEY exists yet, so the same data is inserted instead.
                            If CInt(dbj.ExecuteSql5(sqlstr)) <= 0 Then
                                ' Insert文作成
                                sqlstr = ""
                                ' The column list mirrors the UPDATE's SET list in the same order.
                                ' Each value appended below must stay aligned with its column
                                ' here.
                                sqlstr &= "Insert Into JISY09F21"
                                sqlstr &= "  ("
                                sqlstr &= "NENDO"
                                sqlstr &= ",TUKI"
                                sqlstr &= ",TCD"
                                sqlstr &= ",HCD"
                                sqlstr &= ",DIV"
                                sqlstr &= ",CHKKEY"
                                sqlstr &= ",J0001"
                                sqlstr &= ",J0002"
                                sqlstr &= ",J0003"
                                sqlstr &= ",J0004"
                                sqlstr &= ",J0010"
                                sqlstr &= ",J0011"
                                sqlstr &= ",J0012"
                                sqlstr &= ",J0013"
                                sqlstr &= ",J0014"
                                sqlstr &= ",J0015"
                                sqlstr &= ",J0016"
                                sqlstr &= ",J0017"
                                sqlstr &= ",J0018"
                                sqlstr &= ",J0019"
                                sqlstr &= ",SEL"
                                sqlstr &= ",CDATE"
                                sqlstr &= ") Values  ("
                                ' NENDO comes first, followed by a null TUKI, the prefecture code,
                                ' the padded HCD, the category as DIV, and CHKKEY.
                                sqlstr &= " '" & Gnendo & "'"
                                sqlstr &= ", null"
                                sqlstr &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sqlstr &= "," & Val(JISYFDW2(2, JJ)).ToString("000")
                                sqlstr &= "," & 中
                                sqlstr &= ",'" & CHKKEY & "'"
                                ' This is the same J0001 selection as in the UPDATE: the
                                ' category's first block value, trimmed and quote-escaped.
                                sqlstr &= ", '" & (If(bunrui = 46, zenjitu(0), If(bunrui = 47, zenjitu(9), If(bunrui = 48, zenjitu(18),
                                    If(bunrui = 49, zenjitu(27), If(bunrui = 50, zenjitu(36), If(bunrui = 51, zenjitu(45),
                                    If(bunrui = 52, zenjitu(54), If(bunrui = 53, zenjitu2(0), If(bunrui = 54, zenjitu2(9), " ")))))))))).Trim.Replace("'", "''") & "'"
                                '補正状況欄CD（小）
                                sqlstr &= ",'" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 1, 2).Trim.Replace("'", "''"), "")) & "'"
                                '補正状況欄CD（細目）
                                sqlstr &= ",'" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 3, 2).Trim.Replace("'", "''"), "")) & "'"
                                '補正状況欄CD（枝番）
                                sqlstr &= ",'" & (If(G補正状況欄.Trim <> "", Mid(G補正状況欄, 5, 2).Trim.Replace("'", "''"), "")) & "'"
                                ' This repeats the J0010 rule: the name is looked up only for a
                                ' non-blank status code, and an empty string is written otherwise.
                                If 年度.Trim <> "" And G補正状況欄.Trim <> "" Then
                                    sqlstr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & Gnendo & "' AND 区分=2 AND CD='" & G補正状況欄.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sqlstr &= ",''"
                                End If
                                ' J0011 to J0015 take offsets 1 to 5 of the category's block, the
                                ' same as in the UPDATE.
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(1)), If(bunrui = 47, Val(zenjitu(10)), If(bunrui = 48, Val(zenjitu(19)),
                                     If(bunrui = 49, Val(zenjitu(28)), If(bunrui = 50, Val(zenjitu(37)), If(bunrui = 51, Val(zenjitu(46)),
                                     If(bunrui = 52, Val(zenjitu(55)), If(bunrui = 53, Val(zenjitu2(1)), If(bunrui = 54, Val(zenjitu2(10)), 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(2)), If(bunrui = 47, Val(zenjitu(11)), If(bunrui = 48, Val(zenjitu(20)),
                                     If(bunrui = 49, Val(zenjitu(29)), If(bunrui = 50, Val(zenjitu(38)), If(bunrui = 51, Val(zenjitu(47)),
                                     If(bunrui = 52, Val(zenjitu(56)), If(bunrui = 53, Val(zenjitu2(2)), If(bunrui = 54, Val(zenjitu2(11)), 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(3)), If(bunrui = 47, Val(zenjitu(12)), If(bunrui = 48, Val(zenjitu(21)),
                                     If(bunrui = 49, Val(zenjitu(30)), If(bunrui = 50, Val(zenjitu(39)), If(bunrui = 51, Val(zenjitu(48)),
                                     If(bunrui = 52, Val(zenjitu(57)), If(bunrui = 53, Val(zenjitu2(3)), If(bunrui = 54, Val(zenjitu2(12)), 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(4)), If(bunrui = 47, Val(zenjitu(13)), If(bunrui = 48, Val(zenjitu(22)),
                                     If(bunrui = 49, Val(zenjitu(31)), If(bunrui = 50, Val(zenjitu(40)), If(bunrui = 51, Val(zenjitu(49)),
                                     If(bunrui = 52, Val(zenjitu(58)), If(bunrui = 53, Val(zenjitu2(4)), If(bunrui = 54, Val(zenjitu2(13)), 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(5)), If(bunrui = 47, Val(zenjitu(14)), If(bunrui = 48, Val(zenjitu(23)),
                                     If(bunrui = 49, Val(zenjitu(32)), If(bunrui = 50, Val(zenjitu(41)), If(bunrui = 51, Val(zenjitu(50)),
                                     If(bunrui = 52, Val(zenjitu(59)), If(bunrui = 53, Val(zenjitu2(5)), If(bunrui = 54, Val(zenjitu2(14)), 0)))))))))
                                ' This is J0016, always 0.
                                sqlstr &= "," & "0"
                                ' This is J0017: block offset 6 divided by 100000, matching the
                                ' UPDATE.
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(6)) / 100000, If(bunrui = 47, Val(zenjitu(15)) / 100000, If(bunrui = 48, Val(zenjitu(24)) / 100000,
                                     If(bunrui = 49, Val(zenjitu(33)) / 100000, If(bunrui = 50, Val(zenjitu(42)) / 100000, If(bunrui = 51, Val(zenjitu(51)) / 100000,
                                     If(bunrui = 52, Val(zenjitu(60)) / 100000, If(bunrui = 53, Val(zenjitu2(6)) / 100000, If(bunrui = 54, Val(zenjitu2(15)) / 100000, 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(7)), If(bunrui = 47, Val(zenjitu(16)), If(bunrui = 48, Val(zenjitu(25)),
                                     If(bunrui = 49, Val(zenjitu(34)), If(bunrui = 50, Val(zenjitu(43)), If(bunrui = 51, Val(zenjitu(52)),
                                     If(bunrui = 52, Val(zenjitu(61)), If(bunrui = 53, Val(zenjitu2(7)), If(bunrui = 54, Val(zenjitu2(16)), 0)))))))))
                                sqlstr &= "," & If(bunrui = 46, Val(zenjitu(8)), If(bunrui = 47, Val(zenjitu(17)), If(bunrui = 48, Val(zenjitu(26)),
                                     If(bunrui = 49, Val(zenjitu(35)), If(bunrui = 50, Val(zenjitu(44)), If(bunrui = 51, Val(zenjitu(53)),
                                     If(bunrui = 52, Val(zenjitu(62)), If(bunrui = 53, Val(zenjitu2(8)), If(bunrui = 54, Val(zenjitu2(17)), 0)))))))))
                                ' SEL is inserted as 0, and CDATE takes today's date next.
                                sqlstr &= "," & "0"
                                sqlstr &= ", '" & Date.Today & "'"
                                sqlstr &= ")"
                                ' The INSERT's result is not checked, and a database error here
                                ' reaches the Catch below.
                                dbj.ExecuteSql5(sqlstr)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any failure, including from ワーク参照1, Refer or the SQL calls, is rethrown with the
            ' method name in front of the message and the original exception as its inner
            ' exception.
            Throw New Exception("DJIY08021F14 " & ex.Message, ex)
        End Try

        ' True is returned after all nine category passes complete, even if no entry matched.
        Return True
    End Function

End Class
