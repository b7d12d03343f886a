' Copies per-insurer records of type 07 out of the in-memory grid JISYFDW2 into table JISY08KF721,
' one row for each insurer, year and slot from 31 to 45. DJIY070211F13 runs every slot against
' every grid column. It keeps the columns whose form and record type match and whose year falls in
' the requested range. It then reads the slot's nine values from the column's own fields or from
' the REC 08 and REC 09 blocks fetched through ワーク参照1. Each row is written by an UPDATE keyed on
' 区分 and a composed check key, with an INSERT when nothing was updated, and SqlText doubles single
' quotes in the text spliced into both statements.
Option Strict Off
Option Explicit On

Imports System.Web.HttpContext
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports System.Security.Cryptography
Imports CoreLib
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 has not been filled; otherwise it returns True once the
    ''' loops end, even if no column matched, and any exception is rethrown rather than turned into
    ''' False. g開始年度 and g終了年度 are compared as strings with strnen, so they must use the same text
    ''' format that a date converts to in the current culture.
    ''' </summary>
    Public Function DJIY070211F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        Dim r As Boolean = False

        Try
            '事業年度月を選択したかチェック
            If JISYFDW2 Is Nothing Then
                r = False
                Return r
            End If
            ' strSQL is reused for the UPDATE and then the INSERT of each row. The outer loop runs
            ' the 15 slots 31 to 45 and the inner loop scans grid columns in order, so each
            ' matching column is written up to 15 times, once per slot, each time with its own DIV
            ' and key.
            Dim strSQL As String = ""        'SQL文
            '月の中でループ
            For cnt月 As Integer = 31 To 45
                '事業年度の中でループ
                For cnt年 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    'キーブレイク
                    If JISYFDW2(0, cnt年) Is Nothing OrElse JISYFDW2(0, cnt年) = "" Then
                        ' A column whose year field (row 0) is Nothing or empty ends the scan for
                        ' this slot, so no column after the first blank one is ever read; the grid
                        ' must be filled from column 0 without gaps.
                        Exit For
                    End If

                    '年度計算（全半角注意！）
                    Dim NENDO1 As String = (Val(JISYFDW2(0, cnt年)) + 2000).ToString("0000") + "0101"
                    ' The year field holds a two-digit offset from 2000: "23" gives NENDO1
                    ' "20230101", which is parsed as January 1, 2023 and kept as text in strnen.
                    ' Val returns 0 for text that does not start with a number, so such a year
                    ' field becomes 2000 instead of failing.
                    Dim strnen As String = System.DateTime.Parse(NENDO1.Substring(0, 4) + "/" + NENDO1.Substring(4, 2) + "/" + NENDO1.Substring(6, 2))

                    ' A column is used only when its form (row 7) equals g様式, its record type (row
                    ' 3) is "07", and strnen lies between the two bounds inclusive; the bound
                    ' checks compare strings, not dates.
                    If JISYFDW2(7, cnt年) = g様式 And
                        JISYFDW2(3, cnt年) = "07" And strnen >= g開始年度 And strnen <= g終了年度 Then

                        'キー項目の作成
                        Dim str県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' str月 carries the slot both into the check key and into the slot choice
                        ' below, where comparisons like str月 = 31 convert it back to a number
                        ' under Option Strict Off. The key is the four-digit year, six zeros, the
                        ' prefecture number as passed, the insurer code padded to three digits and
                        ' the slot: year 2023, prefecture "13", insurer 5 and slot 31 give
                        ' "2023000000" & "13" & "005" & "31". A prefecture number passed with a
                        ' different length yields a different key, so the UPDATE would not find
                        ' the earlier row.
                        Dim str月 As String = cnt月
                        Dim str区分 As String = g区分
                        Dim rEcord31Data() As String
                        Dim rEcord32Data() As String
                        Dim rEcord33Data() As String
                        '取得
                        Dim strkey As String = System.DateTime.Parse(strnen).ToString("yyyy") + "000000" + str県番号 + Val(JISYFDW2(2, cnt年)).ToString("000") + Integer.Parse(str月).ToString("00")
                        '保険者マスタ(NO)の登録が無い？。
                        If ワーク有(JISYFDW2(2, cnt年), "保険者マスタ", "HCD", "SEL=1") = True Then

                            '種類
                            rEcord31Data = {JISYFDW2(8, cnt年), JISYFDW2(9, cnt年), JISYFDW2(10, cnt年), JISYFDW2(11, cnt年), JISYFDW2(12, cnt年), JISYFDW2(13, cnt年), JISYFDW2(14, cnt年), JISYFDW2(15, cnt年), JISYFDW2(16, cnt年), JISYFDW2(17, cnt年), JISYFDW2(18, cnt年), JISYFDW2(19, cnt年), JISYFDW2(20, cnt年), JISYFDW2(21, cnt年), JISYFDW2(22, cnt年), JISYFDW2(23, cnt年), JISYFDW2(24, cnt年), JISYFDW2(25, cnt年), JISYFDW2(26, cnt年), JISYFDW2(27, cnt年), JISYFDW2(28, cnt年), JISYFDW2(29, cnt年), JISYFDW2(30, cnt年), JISYFDW2(31, cnt年), JISYFDW2(32, cnt年), JISYFDW2(33, cnt年), JISYFDW2(34, cnt年), JISYFDW2(35, cnt年), JISYFDW2(36, cnt年), JISYFDW2(37, cnt年), JISYFDW2(38, cnt年), JISYFDW2(39, cnt年), JISYFDW2(40, cnt年), JISYFDW2(41, cnt年), JISYFDW2(42, cnt年), JISYFDW2(43, cnt年), JISYFDW2(44, cnt年), JISYFDW2(45, cnt年), JISYFDW2(46, cnt年), JISYFDW2(47, cnt年), JISYFDW2(48, cnt年), JISYFDW2(49, cnt年), JISYFDW2(50, cnt年), JISYFDW2(51, cnt年), JISYFDW2(52, cnt年), JISYFDW2(53, cnt年), JISYFDW2(54, cnt年), JISYFDW2(55, cnt年), JISYFDW2(56, cnt年), JISYFDW2(57, cnt年), JISYFDW2(58, cnt年), JISYFDW2(59, cnt年), JISYFDW2(60, cnt年), JISYFDW2(61, cnt年), JISYFDW2(62, cnt年), JISYFDW2(63, cnt年), JISYFDW2(64, cnt年), JISYFDW2(65, cnt年), JISYFDW2(66, cnt年), JISYFDW2(67, cnt年), JISYFDW2(68, cnt年), JISYFDW2(69, cnt年), JISYFDW2(70, cnt年), JISYFDW2(71, cnt年), JISYFDW2(72, cnt年), JISYFDW2(73, cnt年), JISYFDW2(74, cnt年), JISYFDW2(75, cnt年), JISYFDW2(76, cnt年), JISYFDW2(77, cnt年), JISYFDW2(78, cnt年), JISYFDW2(79, cnt年), JISYFDW2(80, cnt年), JISYFDW2(81, cnt年), JISYFDW2(82, cnt年), JISYFDW2(83, cnt年), JISYFDW2(84, cnt年), JISYFDW2(85, cnt年), JISYFDW2(86, cnt年), JISYFDW2(87, cnt年)}
                            ' ワーク参照1 is asked for the DATA fields of the REC 08 record with the
                            ' same form, year, prefecture and insurer, with cnt年 + 1 as its last
                            ' argument; slots 38 to 44 read from this block.
                            rEcord32Data = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, cnt年) & " AND TCD=" & JISYFDW2(1, cnt年) & " AND HCD=" & JISYFDW2(2, cnt年), cnt年 + 1)
                            ' Same lookup for the REC 09 record, which only slot 45 reads.
                            rEcord33Data = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=09 AND NENDO=" & JISYFDW2(0, cnt年) & " AND TCD=" & JISYFDW2(1, cnt年) & " AND HCD=" & JISYFDW2(2, cnt年), cnt年 + 1)
                            ' Each block holds groups of nine fields, one group per slot. Slots 31
                            ' to 37 start at offsets 0, 9 … 54 of rEcord31Data, slots 38 to 44 at
                            ' the same offsets of rEcord32Data, and slot 45 at offset 0 of
                            ' rEcord33Data; slot 33 starts at (33 - 31) * 9 = 18. Within a group,
                            ' field 0 is the code text and fields 1 to 8 feed J0011 to J0015 and
                            ' then J0017 to J0019. A fetched block without enough entries makes
                            ' the indexing throw, which ends the whole run through the catch
                            ' below.
                            Dim rcrd As String = If(str月 = 31, rEcord31Data(0), If(str月 = 32, rEcord31Data(9), If(str月 = 33, rEcord31Data(18), If(str月 = 34, rEcord31Data(27), If(str月 = 35, rEcord31Data(36), If(str月 = 36, rEcord31Data(45), If(str月 = 37, rEcord31Data(54), If(str月 = 38, rEcord32Data(0), If(str月 = 39, rEcord32Data(9), If(str月 = 40, rEcord32Data(18), If(str月 = 41, rEcord32Data(27), If(str月 = 42, rEcord32Data(36), If(str月 = 43, rEcord32Data(45), If(str月 = 44, rEcord32Data(54), If(str月 = 45, rEcord33Data(0), " ")))))))))))))))
                            '月ごと（検索なし）
                            'UPDATE テーブル
                            strSQL = ""
                            ' The UPDATE rewrites every column of the matched row, including
                            ' NENDO, TCD, HCD and DIV. Numeric fields go through Val, so blank or
                            ' non-numeric text becomes 0. J0017 is divided by 100000, so "1234500"
                            ' is written as 12.345. J0001 is the same group field as rcrd,
                            ' trimmed.
                            strSQL += "UPDATE JISY08KF721"
                            strSQL += "   SET "
                            ' NENDO receives the converted date text strnen, not the two-digit
                            ' year from the grid.
                            strSQL += "NENDO = '" & strnen & "'"
                            strSQL += ",TUKI = null"
                            ' Val drops leading zeros, so a prefecture "07" is stored here as 7
                            ' while the key keeps "07".
                            strSQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is written unquoted as a three-digit string, so the statement
                            ' carries a numeric literal such as 005.
                            strSQL += ",HCD = " & Val(JISYFDW2(2, cnt年)).ToString("000")
                            ' DIV stores the slot number, which is also the last two digits of the
                            ' key.
                            strSQL += ",DIV = " & cnt月
                            strSQL += ",KBN = '" & SqlText(g区分) & "'"
                            strSQL += ",CHKKEY = '" & SqlText(strkey) & "'"
                            '事業名称
                            strSQL += ",J0001 = '" & SqlText(If(str月 = 31, rEcord31Data(0), If(str月 = 32, rEcord31Data(9), If(str月 = 33, rEcord31Data(18), If(str月 = 34, rEcord31Data(27), If(str月 = 35, rEcord31Data(36), If(str月 = 36, rEcord31Data(45), If(str月 = 37, rEcord31Data(54), If(str月 = 38, rEcord32Data(0), If(str月 = 39, rEcord32Data(9), If(str月 = 40, rEcord32Data(18), If(str月 = 41, rEcord32Data(27), If(str月 = 42, rEcord32Data(36), If(str月 = 43, rEcord32Data(45), If(str月 = 44, rEcord32Data(54), If(str月 = 45, rEcord33Data(0), " "))))))))))))))).Trim) & "'"
                            '分類
                            strSQL += ",J0002 = '" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 1, 2).Trim, "")) & "'"
                            '節
                            strSQL += ",J0003 = '" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 3, 2).Trim, "")) & "'"
                            '項
                            strSQL += ",J0004 = '" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 5, 2).Trim, "")) & "'"
                            '目()
                            If NENDO1.Trim <> "" And rcrd.Trim <> "" Then
                                ' J0002 to J0004 above are two-character slices of the trimmed
                                ' code: "010203" gives "01", "02" and "03", and a shorter code
                                ' gives shorter or empty parts. J0010 is the 中名称 of 附表事業名 for this
                                ' year, with 区分=2 and the trimmed code. Whatever Refer returns
                                ' passes through SqlText, so a Nothing result is written as an
                                ' empty string.
                                strSQL += ",J0010 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strnen & "' AND 区分=2 AND CD='" & SqlText(rcrd.Trim) & "'")) & "'"
                            Else
                                ' A blank line code gives empty J0002 to J0004 and an empty J0010.
                                strSQL += ",J0010 = ''"
                            End If
                            '冊数
                            strSQL += ",J0011 = " & If(str月 = 31, Val(rEcord31Data(1)), If(str月 = 32, Val(rEcord31Data(10)), If(str月 = 33, Val(rEcord31Data(19)), If(str月 = 34, Val(rEcord31Data(28)), If(str月 = 35, Val(rEcord31Data(37)), If(str月 = 36, Val(rEcord31Data(46)), If(str月 = 37, Val(rEcord31Data(55)), If(str月 = 38, Val(rEcord32Data(1)), If(str月 = 39, Val(rEcord32Data(10)), If(str月 = 40, Val(rEcord32Data(19)), If(str月 = 41, Val(rEcord32Data(28)), If(str月 = 42, Val(rEcord32Data(37)), If(str月 = 43, Val(rEcord32Data(46)), If(str月 = 44, Val(rEcord32Data(55)), If(str月 = 45, Val(rEcord33Data(1)), 0)))))))))))))))
                            '金額
                            strSQL += ",J0012 = " & If(str月 = 31, Val(rEcord31Data(2)), If(str月 = 32, Val(rEcord31Data(11)), If(str月 = 33, Val(rEcord31Data(20)), If(str月 = 34, Val(rEcord31Data(29)), If(str月 = 35, Val(rEcord31Data(38)), If(str月 = 36, Val(rEcord31Data(47)), If(str月 = 37, Val(rEcord31Data(56)), If(str月 = 38, Val(rEcord32Data(2)), If(str月 = 39, Val(rEcord32Data(11)), If(str月 = 40, Val(rEcord32Data(20)), If(str月 = 41, Val(rEcord32Data(29)), If(str月 = 42, Val(rEcord32Data(38)), If(str月 = 43, Val(rEcord32Data(47)), If(str月 = 44, Val(rEcord32Data(56)), If(str月 = 45, Val(rEcord33Data(2)), 0)))))))))))))))
                            '助成額(県)  補助率
                            strSQL += ",J0013 = " & If(str月 = 31, Val(rEcord31Data(3)), If(str月 = 32, Val(rEcord31Data(12)), If(str月 = 33, Val(rEcord31Data(21)), If(str月 = 34, Val(rEcord31Data(30)), If(str月 = 35, Val(rEcord31Data(39)), If(str月 = 36, Val(rEcord31Data(48)), If(str月 = 37, Val(rEcord31Data(57)), If(str月 = 38, Val(rEcord32Data(3)), If(str月 = 39, Val(rEcord32Data(12)), If(str月 = 40, Val(rEcord32Data(21)), If(str月 = 41, Val(rEcord32Data(30)), If(str月 = 42, Val(rEcord32Data(39)), If(str月 = 43, Val(rEcord32Data(48)), If(str月 = 44, Val(rEcord32Data(57)), If(str月 = 45, Val(rEcord33Data(3)), 0)))))))))))))))
                            '助成額(国)  助成額
                            strSQL += ",J0014 = " & If(str月 = 31, Val(rEcord31Data(4)), If(str月 = 32, Val(rEcord31Data(13)), If(str月 = 33, Val(rEcord31Data(22)), If(str月 = 34, Val(rEcord31Data(31)), If(str月 = 35, Val(rEcord31Data(40)), If(str月 = 36, Val(rEcord31Data(49)), If(str月 = 37, Val(rEcord31Data(58)), If(str月 = 38, Val(rEcord32Data(4)), If(str月 = 39, Val(rEcord32Data(13)), If(str月 = 40, Val(rEcord32Data(22)), If(str月 = 41, Val(rEcord32Data(31)), If(str月 = 42, Val(rEcord32Data(40)), If(str月 = 43, Val(rEcord32Data(49)), If(str月 = 44, Val(rEcord32Data(58)), If(str月 = 45, Val(rEcord33Data(4)), 0)))))))))))))))
                            '定額
                            strSQL += ",J0015 = " & If(str月 = 31, Val(rEcord31Data(5)), If(str月 = 32, Val(rEcord31Data(14)), If(str月 = 33, Val(rEcord31Data(23)), If(str月 = 34, Val(rEcord31Data(32)), If(str月 = 35, Val(rEcord31Data(41)), If(str月 = 36, Val(rEcord31Data(50)), If(str月 = 37, Val(rEcord31Data(59)), If(str月 = 38, Val(rEcord32Data(5)), If(str月 = 39, Val(rEcord32Data(14)), If(str月 = 40, Val(rEcord32Data(23)), If(str月 = 41, Val(rEcord32Data(32)), If(str月 = 42, Val(rEcord32Data(41)), If(str月 = 43, Val(rEcord32Data(50)), If(str月 = 44, Val(rEcord32Data(59)), If(str月 = 45, Val(rEcord33Data(5)), 0)))))))))))))))
                            'ビット単価
                            strSQL += ",J0016 = 0"
                            '平均単価
                            strSQL += ",J0017 = " & If(str月 = 31, Val(rEcord31Data(6)) / 100000, If(str月 = 32, Val(rEcord31Data(15)) / 100000, If(str月 = 33, Val(rEcord31Data(24)) / 100000, If(str月 = 34, Val(rEcord31Data(33)) / 100000, If(str月 = 35, Val(rEcord31Data(42)) / 100000, If(str月 = 36, Val(rEcord31Data(51)) / 100000, If(str月 = 37, Val(rEcord31Data(60)) / 100000, If(str月 = 38, Val(rEcord32Data(6)) / 100000, If(str月 = 39, Val(rEcord32Data(15)) / 100000, If(str月 = 40, Val(rEcord32Data(24)) / 100000, If(str月 = 41, Val(rEcord32Data(33)) / 100000, If(str月 = 42, Val(rEcord32Data(42)) / 100000, If(str月 = 43, Val(rEcord32Data(51)) / 100000, If(str月 = 44, Val(rEcord32Data(60)) / 100000, If(str月 = 45, Val(rEcord33Data(6)) / 100000, 0)))))))))))))))
                            '全体ビット数
                            strSQL += ",J0018 = " & If(str月 = 31, Val(rEcord31Data(7)), If(str月 = 32, Val(rEcord31Data(16)), If(str月 = 33, Val(rEcord31Data(25)), If(str月 = 34, Val(rEcord31Data(34)), If(str月 = 35, Val(rEcord31Data(43)), If(str月 = 36, Val(rEcord31Data(52)), If(str月 = 37, Val(rEcord31Data(61)), If(str月 = 38, Val(rEcord32Data(7)), If(str月 = 39, Val(rEcord32Data(16)), If(str月 = 40, Val(rEcord32Data(25)), If(str月 = 41, Val(rEcord32Data(34)), If(str月 = 42, Val(rEcord32Data(43)), If(str月 = 43, Val(rEcord32Data(52)), If(str月 = 44, Val(rEcord32Data(61)), If(str月 = 45, Val(rEcord33Data(7)), 0)))))))))))))))
                            '生活保護被保険者数
                            strSQL += ",J0019 = " & If(str月 = 31, Val(rEcord31Data(8)), If(str月 = 32, Val(rEcord31Data(17)), If(str月 = 33, Val(rEcord31Data(26)), If(str月 = 34, Val(rEcord31Data(35)), If(str月 = 35, Val(rEcord31Data(44)), If(str月 = 36, Val(rEcord31Data(53)), If(str月 = 37, Val(rEcord31Data(62)), If(str月 = 38, Val(rEcord32Data(8)), If(str月 = 39, Val(rEcord32Data(17)), If(str月 = 40, Val(rEcord32Data(26)), If(str月 = 41, Val(rEcord32Data(35)), If(str月 = 42, Val(rEcord32Data(44)), If(str月 = 43, Val(rEcord32Data(53)), If(str月 = 44, Val(rEcord32Data(62)), If(str月 = 45, Val(rEcord33Data(8)), 0)))))))))))))))
                            ' J0016 above is always 0, and SEL is reset to 0 on every update.
                            strSQL += ",SEL = 0"
                            ' CDATE is today's date turned into text by concatenation, so its
                            ' format follows the current culture.
                            strSQL += ",CDATE = '" & System.DateTime.Today & "'"
                            'WHERE
                            strSQL += " WHERE "
                            ' The row is matched only by 区分 and the check key; year, prefecture,
                            ' insurer and slot are matched through the key alone.
                            strSQL += "KBN = '" & SqlText(str区分) & "'"
                            strSQL += " AND CHKKEY = '" & SqlText(strkey) & "'"
                            '更新できなければ登録
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                'INSERT INTO テーブル
                                strSQL = ""
                                ' Reached when ExecuteSql5 reports zero or fewer affected rows for
                                ' the UPDATE. The INSERT names the same columns in the same order
                                ' as the UPDATE, so a column added to one statement must be added
                                ' to the other at the same position in both the column list and
                                ' the values.
                                strSQL += "Insert Into JISY08KF721"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",KBN"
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
                                ' Values follow the column list one for one: the NENDO text, a
                                ' null TUKI, then TCD, HCD and DIV formed as in the UPDATE.
                                strSQL += " '" & strnen & "'"
                                strSQL += ", null"
                                strSQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                strSQL += "," & Val(JISYFDW2(2, cnt年)).ToString("000")
                                strSQL += "," & cnt月
                                strSQL += ", '" & SqlText(g区分) & "'"
                                ' 区分 and the key are stored exactly as the UPDATE's WHERE matches
                                ' them, so a later run with the same inputs replaces this row
                                ' instead of adding a second one.
                                strSQL += ",'" & SqlText(strkey) & "'"
                                '事業名称
                                strSQL += ", '" & SqlText(If(str月 = 31, rEcord31Data(0), If(str月 = 32, rEcord31Data(9), If(str月 = 33, rEcord31Data(18), If(str月 = 34, rEcord31Data(27), If(str月 = 35, rEcord31Data(36), If(str月 = 36, rEcord31Data(45), If(str月 = 37, rEcord31Data(54), If(str月 = 38, rEcord32Data(0), If(str月 = 39, rEcord32Data(9), If(str月 = 40, rEcord32Data(18), If(str月 = 41, rEcord32Data(27), If(str月 = 42, rEcord32Data(36), If(str月 = 43, rEcord32Data(45), If(str月 = 44, rEcord32Data(54), If(str月 = 45, rEcord33Data(0), " "))))))))))))))).Trim) & "'"
                                '分類
                                strSQL += ",'" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 1, 2).Trim, "")) & "'"
                                '節
                                strSQL += ",'" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 3, 2).Trim, "")) & "'"
                                '項
                                strSQL += ",'" & SqlText(If(rcrd.Trim <> "", Mid(rcrd, 5, 2).Trim, "")) & "'"
                                '目()
                                If NENDO1.Trim <> "" And rcrd.Trim <> "" Then
                                    strSQL += ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strnen & "' AND 区分=2 AND CD='" & SqlText(rcrd.Trim) & "'")) & "'"
                                Else
                                    strSQL += ",''"
                                End If
                                '冊数
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(1)), If(str月 = 32, Val(rEcord31Data(10)), If(str月 = 33, Val(rEcord31Data(19)), If(str月 = 34, Val(rEcord31Data(28)), If(str月 = 35, Val(rEcord31Data(37)), If(str月 = 36, Val(rEcord31Data(46)), If(str月 = 37, Val(rEcord31Data(55)), If(str月 = 38, Val(rEcord32Data(1)), If(str月 = 39, Val(rEcord32Data(10)), If(str月 = 40, Val(rEcord32Data(19)), If(str月 = 41, Val(rEcord32Data(28)), If(str月 = 42, Val(rEcord32Data(37)), If(str月 = 43, Val(rEcord32Data(46)), If(str月 = 44, Val(rEcord32Data(55)), If(str月 = 45, Val(rEcord33Data(1)), 0)))))))))))))))
                                '金額
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(2)), If(str月 = 32, Val(rEcord31Data(11)), If(str月 = 33, Val(rEcord31Data(20)), If(str月 = 34, Val(rEcord31Data(29)), If(str月 = 35, Val(rEcord31Data(38)), If(str月 = 36, Val(rEcord31Data(47)), If(str月 = 37, Val(rEcord31Data(56)), If(str月 = 38, Val(rEcord32Data(2)), If(str月 = 39, Val(rEcord32Data(11)), If(str月 = 40, Val(rEcord32Data(20)), If(str月 = 41, Val(rEcord32Data(29)), If(str月 = 42, Val(rEcord32Data(38)), If(str月 = 43, Val(rEcord32Data(47)), If(str月 = 44, Val(rEcord32Data(56)), If(str月 = 45, Val(rEcord33Data(2)), 0)))))))))))))))
                                '助成額(県)  補助率
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(3)), If(str月 = 32, Val(rEcord31Data(12)), If(str月 = 33, Val(rEcord31Data(21)), If(str月 = 34, Val(rEcord31Data(30)), If(str月 = 35, Val(rEcord31Data(39)), If(str月 = 36, Val(rEcord31Data(48)), If(str月 = 37, Val(rEcord31Data(57)), If(str月 = 38, Val(rEcord32Data(3)), If(str月 = 39, Val(rEcord32Data(12)), If(str月 = 40, Val(rEcord32Data(21)), If(str月 = 41, Val(rEcord32Data(30)), If(str月 = 42, Val(rEcord32Data(39)), If(str月 = 43, Val(rEcord32Data(48)), If(str月 = 44, Val(rEcord32Data(57)), If(str月 = 45, Val(rEcord33Data(3)), 0)))))))))))))))
                                '助成額(国)  助成額
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(4)), If(str月 = 32, Val(rEcord31Data(13)), If(str月 = 33, Val(rEcord31Data(22)), If(str月 = 34, Val(rEcord31Data(31)), If(str月 = 35, Val(rEcord31Data(40)), If(str月 = 36, Val(rEcord31Data(49)), If(str月 = 37, Val(rEcord31Data(58)), If(str月 = 38, Val(rEcord32Data(4)), If(str月 = 39, Val(rEcord32Data(13)), If(str月 = 40, Val(rEcord32Data(22)), If(str月 = 41, Val(rEcord32Data(31)), If(str月 = 42, Val(rEcord32Data(40)), If(str月 = 43, Val(rEcord32Data(49)), If(str月 = 44, Val(rEcord32Data(58)), If(str月 = 45, Val(rEcord33Data(4)), 0)))))))))))))))
                                '定額
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(5)), If(str月 = 32, Val(rEcord31Data(14)), If(str月 = 33, Val(rEcord31Data(23)), If(str月 = 34, Val(rEcord31Data(32)), If(str月 = 35, Val(rEcord31Data(41)), If(str月 = 36, Val(rEcord31Data(50)), If(str月 = 37, Val(rEcord31Data(59)), If(str月 = 38, Val(rEcord32Data(5)), If(str月 = 39, Val(rEcord32Data(14)), If(str月 = 40, Val(rEcord32Data(23)), If(str月 = 41, Val(rEcord32Data(32)), If(str月 = 42, Val(rEcord32Data(41)), If(str月 = 43, Val(rEcord32Data(50)), If(str月 = 44, Val(rEcord32Data(59)), If(str月 = 45, Val(rEcord33Data(5)), 0)))))))))))))))
                                'ビット単価
                                strSQL += ",0"
                                '平均単価
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(6)) / 100000, If(str月 = 32, Val(rEcord31Data(15)) / 100000, If(str月 = 33, Val(rEcord31Data(24)) / 100000, If(str月 = 34, Val(rEcord31Data(33)) / 100000, If(str月 = 35, Val(rEcord31Data(42)) / 100000, If(str月 = 36, Val(rEcord31Data(51)) / 100000, If(str月 = 37, Val(rEcord31Data(60)) / 100000, If(str月 = 38, Val(rEcord32Data(6)) / 100000, If(str月 = 39, Val(rEcord32Data(15)) / 100000, If(str月 = 40, Val(rEcord32Data(24)) / 100000, If(str月 = 41, Val(rEcord32Data(33)) / 100000, If(str月 = 42, Val(rEcord32Data(42)) / 100000, If(str月 = 43, Val(rEcord32Data(51)) / 100000, If(str月 = 44, Val(rEcord32Data(60)) / 100000, If(str月 = 45, Val(rEcord33Data(6)) / 100000, 0)))))))))))))))
                                '全体ビット数
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(7)), If(str月 = 32, Val(rEcord31Data(16)), If(str月 = 33, Val(rEcord31Data(25)), If(str月 = 34, Val(rEcord31Data(34)), If(str月 = 35, Val(rEcord31Data(43)), If(str月 = 36, Val(rEcord31Data(52)), If(str月 = 37, Val(rEcord31Data(61)), If(str月 = 38, Val(rEcord32Data(7)), If(str月 = 39, Val(rEcord32Data(16)), If(str月 = 40, Val(rEcord32Data(25)), If(str月 = 41, Val(rEcord32Data(34)), If(str月 = 42, Val(rEcord32Data(43)), If(str月 = 43, Val(rEcord32Data(52)), If(str月 = 44, Val(rEcord32Data(61)), If(str月 = 45, Val(rEcord33Data(7)), 0)))))))))))))))
                                '生活保護被保険者数
                                strSQL += "," & If(str月 = 31, Val(rEcord31Data(8)), If(str月 = 32, Val(rEcord31Data(17)), If(str月 = 33, Val(rEcord31Data(26)), If(str月 = 34, Val(rEcord31Data(35)), If(str月 = 35, Val(rEcord31Data(44)), If(str月 = 36, Val(rEcord31Data(53)), If(str月 = 37, Val(rEcord31Data(62)), If(str月 = 38, Val(rEcord32Data(8)), If(str月 = 39, Val(rEcord32Data(17)), If(str月 = 40, Val(rEcord32Data(26)), If(str月 = 41, Val(rEcord32Data(35)), If(str月 = 42, Val(rEcord32Data(44)), If(str月 = 43, Val(rEcord32Data(53)), If(str月 = 44, Val(rEcord32Data(62)), If(str月 = 45, Val(rEcord33Data(8)), 0)))))))))))))))
                                ' New rows start with SEL = 0, as updated rows do.
                                strSQL += ",0"
                                strSQL += ", '" & System.DateTime.Today & "'"
                                strSQL += ")"
                                ' The INSERT result is checked but nothing follows from it; only
                                ' an exception from ExecuteSql5 stops the run.
                                If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any failure, including a missing block, stops the whole run.
            ' The error is rethrown with the method name and 区分 prefixed, and the original is kept
            ' as the inner exception. Rows written before the failure are not reverted here.
            Throw New Exception("DJIY070211F13(" & g区分 & ") " & ex.Message, ex)

        End Try
        ' Reached only when every slot and column was processed without an exception.
        r = True


        Return r
    End Function

    ''' <summary>
    ''' Turns any value into text for a single-quoted SQL literal: concatenating with "" makes
    ''' Nothing an empty string, and each single quote is doubled, so it's becomes it''s.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Dim text As String = CStr("" & value)
        Return text.Replace("'", "''")
    End Function

End Class
