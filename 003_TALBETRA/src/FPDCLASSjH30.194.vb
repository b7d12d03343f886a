' Copies facility service claim amounts from the two-dimensional work array JISYFDW2 into table
' JISY08KF741, writing one row for each qualifying column of the array and each business number
' from 1 to 18. A column qualifies only if it matches the requested form, has "01" in row 3, falls
' inside the given year range, and names an insurer that ワーク有 finds in the insurer master. Rows 2
' to 4 of the same record are then fetched with ワーク参照1. For each business number one block of ten
' values is picked, and the target row is updated by its KBN and check key. If the update reports
' nothing, a new row is inserted. JISYFDW2 must be filled before the call.
Option Explicit On

Imports System
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' [国保]施設サービス費請求額(個表)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY070411F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' Holds the return value of each ExecuteSql5 call; only the update's value is checked, to
        ' decide whether an insert follows.
        Dim RTC As Integer
        Dim SQLSTR As String = ""

        ' Stays False when JISYFDW2 is Nothing; it becomes True only after both loops finish,
        ' because any exception is rethrown rather than returned as False.
        DJIY070411F11 = False

        Try
            '処理無し
            If JISYFDW2 Is Nothing Then
                ' There is nothing to copy, so the caller gets False and no SQL runs.
                DJIY070411F11 = False
                Exit Function
            End If

            For I As Integer = 1 To 18
                ' J walks the second dimension of JISYFDW2, so each column is one source record:
                ' row 0 holds the two-digit year, row 1 the TCD, row 2 the insurer code, row 3 the
                ' record number and row 7 the form.
                For J As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose year cell is Nothing or empty ends the scan for this
                    ' business number and later columns are never read, so the data must be packed
                    ' from column 0 without gaps.
                    If JISYFDW2(0, J) Is Nothing OrElse JISYFDW2(0, J) = "" Then
                        Exit For
                    Else
                        '年度
                        Dim FCSDATA09 As String() = {JISYFDW2(8, J), JISYFDW2(9, J), JISYFDW2(10, J), JISYFDW2(11, J), JISYFDW2(12, J), JISYFDW2(13, J), JISYFDW2(14, J), JISYFDW2(15, J), JISYFDW2(16, J), JISYFDW2(17, J), JISYFDW2(18, J), JISYFDW2(19, J), JISYFDW2(20, J), JISYFDW2(21, J), JISYFDW2(22, J), JISYFDW2(23, J), JISYFDW2(24, J), JISYFDW2(25, J), JISYFDW2(26, J), JISYFDW2(27, J), JISYFDW2(28, J), JISYFDW2(29, J), JISYFDW2(30, J), JISYFDW2(31, J), JISYFDW2(32, J), JISYFDW2(33, J), JISYFDW2(34, J), JISYFDW2(35, J), JISYFDW2(36, J), JISYFDW2(37, J), JISYFDW2(38, J), JISYFDW2(39, J), JISYFDW2(40, J), JISYFDW2(41, J), JISYFDW2(42, J), JISYFDW2(43, J), JISYFDW2(44, J), JISYFDW2(45, J), JISYFDW2(46, J), JISYFDW2(47, J), JISYFDW2(48, J), JISYFDW2(49, J), JISYFDW2(50, J), JISYFDW2(51, J), JISYFDW2(52, J), JISYFDW2(53, J), JISYFDW2(54, J), JISYFDW2(55, J), JISYFDW2(56, J), JISYFDW2(57, J), JISYFDW2(58, J), JISYFDW2(59, J), JISYFDW2(60, J), JISYFDW2(61, J), JISYFDW2(62, J), JISYFDW2(63, J), JISYFDW2(64, J), JISYFDW2(65, J), JISYFDW2(66, J), JISYFDW2(67, J), JISYFDW2(68, J), JISYFDW2(69, J), JISYFDW2(70, J), JISYFDW2(71, J), JISYFDW2(72, J), JISYFDW2(73, J), JISYFDW2(74, J), JISYFDW2(75, J), JISYFDW2(76, J), JISYFDW2(77, J), JISYFDW2(78, J), JISYFDW2(79, J), JISYFDW2(80, J), JISYFDW2(81, J), JISYFDW2(82, J), JISYFDW2(83, J), JISYFDW2(84, J), JISYFDW2(85, J), JISYFDW2(86, J), JISYFDW2(87, J)}
                        ' FCSDATA09 above takes rows 8 to 87 of the column: 80 values in blocks of
                        ' ten, each a code followed by nine amounts, so business 1 starts at index
                        ' 0 and business 7 at 60. G turns the year cell into January 1 of that
                        ' year: "23" gives Val 23 + 2000 = 2023 and G = "20230101", while a
                        ' non-numeric cell gives Val 0 and year 2000.
                        Dim G As String = (Val(JISYFDW2(0, J)) + 2000).ToString("0000") & "0101"
                        ' The parsed date is stored in a String by implicit conversion, so NenDo2
                        ' is the current culture's short-date text for January 1, for example
                        ' "2023/01/01" under a Japanese culture. This text is both compared with
                        ' the year range and written to NENDO.
                        Dim NenDo2 As String = DateTime.Parse(G.Substring(0, 4) & "/" & G.Substring(4, 2) & "/" & G.Substring(6, 2))

                        ' The range test compares strings, not dates, so g開始年度 and g終了年度 must use
                        ' the same text form as NenDo2 for the bounds to work. Columns with
                        ' another form or a record number other than "01" are skipped.
                        If JISYFDW2(7, J) = g様式 And JISYFDW2(3, J) = "01" And NenDo2 >= g開始年度 And NenDo2 <= g終了年度 Then
                            '個人情報
                            Dim FTTDBF As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           '都道府県番号（ＪＩＳコード）
                            Dim K事業 As String = I                     '事業区分
                            Dim K適用 As String = g区分                  '適用区分
                            ' The check key is the four-digit year, six zeros, the prefecture
                            ' number, the three-digit insurer code and the two-digit business
                            ' number. For example, year 2023, prefecture "13", insurer "5" and I =
                            ' 3 give "2023" & "000000" & "13" & "005" & "03" =
                            ' "20230000001300503". Val drops leading zeros before formatting, so
                            ' insurer "005" and "5" give the same key.
                            Dim FCHKKEY As String = DateTime.Parse(NenDo2).ToString("yyyy") + "000000" + FTTDBF + Val(JISYFDW2(2, J)).ToString("000") + Integer.Parse(K事業).ToString("00")

                            ' Only insurers for which ワーク有 answers True against the insurer master
                            ' with SEL=1 are written; all others are skipped without any message
                            ' for this business number.
                            If ワーク有(JISYFDW2(2, J), "保険者マスタ", "HCD", "SEL=1") Then
                                '施設サービス費請求額(個表）（国保）
                                Dim FCSDATA09_02 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                                Dim FCSDATA09_03 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                                Dim FCSDATA09_04 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                                Dim SJI As String = If(K事業 = 1, FCSDATA09(0), If(K事業 = 2, FCSDATA09(10), If(K事業 = 3, FCSDATA09(20), If(K事業 = 4, FCSDATA09(30), If(K事業 = 5, FCSDATA09(40), If(K事業 = 6, FCSDATA09(50), If(K事業 = 7, FCSDATA09(60), If(K事業 = 8, FCSDATA09_02(0), If(K事業 = 9, FCSDATA09_02(10), If(K事業 = 10, FCSDATA09_03(0), If(K事業 = 11, FCSDATA09_03(10), If(K事業 = 12, FCSDATA09_03(20), If(K事業 = 13, FCSDATA09_03(30), If(K事業 = 14, FCSDATA09_03(40), If(K事業 = 15, FCSDATA09_03(50), If(K事業 = 16, FCSDATA09_03(60), If(K事業 = 17, FCSDATA09_04(0), If(K事業 = 18, FCSDATA09_04(10), " "))))))))))))))))))

                                ' The update runs first, and the insert below is built only when
                                ' the update reports no row.
                                SQLSTR = ""
                                SQLSTR = SQLSTR & "UPDATE JISY08KF741"            '（国保）施設サービス費請求額(個表）
                                SQLSTR = SQLSTR & "   SET "
                                ' NENDO receives the NenDo2 text unchanged, and TUKI is always
                                ' written as null.
                                SQLSTR = SQLSTR & "NENDO = '" & NenDo2 & "'"        '処理年度             ：CHAR(004)
                                SQLSTR = SQLSTR & ",TUKI = null"                    '処理月               ：CHAR(002)
                                SQLSTR = SQLSTR & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         '個人情報（都道府県）：CHAR(002)
                                SQLSTR = SQLSTR & ",HCD = " & Val(JISYFDW2(2, J)).ToString("000")         '個人情報（保険者）  ：CHAR(006)
                                ' DIV receives the business number I, which also forms the last
                                ' two digits of CHKKEY.
                                SQLSTR = SQLSTR & ",DIV = " & I                     '個人情報（サービス年月）:CHAR(004)
                                SQLSTR = SQLSTR & ",KBN = '" & g区分 & "'"          '個人情報(適用)  :CHAR(002)
                                SQLSTR = SQLSTR & ",CHKKEY = '" & FCHKKEY & "'"

                                ' J0001 repeats the SJI selection, trimmed, with single quotes
                                ' doubled so that the text literal cannot end early.
                                SQLSTR = SQLSTR & ",J0001 = '" & If(K事業 = 1, FCSDATA09(0), If(K事業 = 2, FCSDATA09(10), If(K事業 = 3, FCSDATA09(20), If(K事業 = 4, FCSDATA09(30), If(K事業 = 5, FCSDATA09(40), If(K事業 = 6, FCSDATA09(50), If(K事業 = 7, FCSDATA09(60), If(K事業 = 8, FCSDATA09_02(0), If(K事業 = 9, FCSDATA09_02(10), If(K事業 = 10, FCSDATA09_03(0), If(K事業 = 11, FCSDATA09_03(10), If(K事業 = 12, FCSDATA09_03(20), If(K事業 = 13, FCSDATA09_03(30), If(K事業 = 14, FCSDATA09_03(40), If(K事業 = 15, FCSDATA09_03(50), If(K事業 = 16, FCSDATA09_03(60), If(K事業 = 17, FCSDATA09_04(0), If(K事業 = 18, FCSDATA09_04(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' J0002 to J0004 split the code into two-character pieces: a code
                                ' of "123456" gives "12", "34" and "56". A blank code gives three
                                ' empty strings, and a code shorter than six characters leaves the
                                ' later pieces empty.
                                SQLSTR = SQLSTR & ",J0002 = '" & If(SJI.Trim <> "", Mid(SJI, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                SQLSTR = SQLSTR & ",J0003 = '" & If(SJI.Trim <> "", Mid(SJI, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                SQLSTR = SQLSTR & ",J0004 = '" & If(SJI.Trim <> "", Mid(SJI, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                ' G is always eight digits, so in practice only a blank SJI leads
                                ' to the empty branch. The name comes from Refer on 附表事業名 with
                                ' 区分=2 for the same NENDO text and code, with quotes doubled
                                ' before it is embedded.
                                If G.Trim <> "" And SJI.Trim <> "" Then
                                    SQLSTR = SQLSTR & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NenDo2 & "' AND 区分=2 AND CD='" & SJI.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQLSTR = SQLSTR & ",J0010 = ''"
                                End If
                                ' J0011 to J0019 take offsets 1 to 9 of the chosen block through
                                ' Val, so blank or non-numeric text becomes 0. The value is
                                ' concatenated as an unquoted number.
                                SQLSTR = SQLSTR & ",J0011 = " & If(K事業 = 1, Val(FCSDATA09(1)), If(K事業 = 2, Val(FCSDATA09(11)), If(K事業 = 3, Val(FCSDATA09(21)), If(K事業 = 4, Val(FCSDATA09(31)), If(K事業 = 5, Val(FCSDATA09(41)), If(K事業 = 6, Val(FCSDATA09(51)), If(K事業 = 7, Val(FCSDATA09(61)), If(K事業 = 8, Val(FCSDATA09_02(1)), If(K事業 = 9, Val(FCSDATA09_02(11)), If(K事業 = 10, Val(FCSDATA09_03(1)), If(K事業 = 11, Val(FCSDATA09_03(11)), If(K事業 = 12, Val(FCSDATA09_03(21)), If(K事業 = 13, Val(FCSDATA09_03(31)), If(K事業 = 14, Val(FCSDATA09_03(41)), If(K事業 = 15, Val(FCSDATA09_03(51)), If(K事業 = 16, Val(FCSDATA09_03(61)), If(K事業 = 17, Val(FCSDATA09_04(1)), If(K事業 = 18, Val(FCSDATA09_04(11)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0012 = " & If(K事業 = 1, Val(FCSDATA09(2)), If(K事業 = 2, Val(FCSDATA09(12)), If(K事業 = 3, Val(FCSDATA09(22)), If(K事業 = 4, Val(FCSDATA09(32)), If(K事業 = 5, Val(FCSDATA09(42)), If(K事業 = 6, Val(FCSDATA09(52)), If(K事業 = 7, Val(FCSDATA09(62)), If(K事業 = 8, Val(FCSDATA09_02(2)), If(K事業 = 9, Val(FCSDATA09_02(12)), If(K事業 = 10, Val(FCSDATA09_03(2)), If(K事業 = 11, Val(FCSDATA09_03(12)), If(K事業 = 12, Val(FCSDATA09_03(22)), If(K事業 = 13, Val(FCSDATA09_03(32)), If(K事業 = 14, Val(FCSDATA09_03(42)), If(K事業 = 15, Val(FCSDATA09_03(52)), If(K事業 = 16, Val(FCSDATA09_03(62)), If(K事業 = 17, Val(FCSDATA09_04(2)), If(K事業 = 18, Val(FCSDATA09_04(12)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0013 = " & If(K事業 = 1, Val(FCSDATA09(3)), If(K事業 = 2, Val(FCSDATA09(13)), If(K事業 = 3, Val(FCSDATA09(23)), If(K事業 = 4, Val(FCSDATA09(33)), If(K事業 = 5, Val(FCSDATA09(43)), If(K事業 = 6, Val(FCSDATA09(53)), If(K事業 = 7, Val(FCSDATA09(63)), If(K事業 = 8, Val(FCSDATA09_02(3)), If(K事業 = 9, Val(FCSDATA09_02(13)), If(K事業 = 10, Val(FCSDATA09_03(3)), If(K事業 = 11, Val(FCSDATA09_03(13)), If(K事業 = 12, Val(FCSDATA09_03(23)), If(K事業 = 13, Val(FCSDATA09_03(33)), If(K事業 = 14, Val(FCSDATA09_03(43)), If(K事業 = 15, Val(FCSDATA09_03(53)), If(K事業 = 16, Val(FCSDATA09_03(63)), If(K事業 = 17, Val(FCSDATA09_04(3)), If(K事業 = 18, Val(FCSDATA09_04(13)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0014 = " & If(K事業 = 1, Val(FCSDATA09(4)), If(K事業 = 2, Val(FCSDATA09(14)), If(K事業 = 3, Val(FCSDATA09(24)), If(K事業 = 4, Val(FCSDATA09(34)), If(K事業 = 5, Val(FCSDATA09(44)), If(K事業 = 6, Val(FCSDATA09(54)), If(K事業 = 7, Val(FCSDATA09(64)), If(K事業 = 8, Val(FCSDATA09_02(4)), If(K事業 = 9, Val(FCSDATA09_02(14)), If(K事業 = 10, Val(FCSDATA09_03(4)), If(K事業 = 11, Val(FCSDATA09_03(14)), If(K事業 = 12, Val(FCSDATA09_03(24)), If(K事業 = 13, Val(FCSDATA09_03(34)), If(K事業 = 14, Val(FCSDATA09_03(44)), If(K事業 = 15, Val(FCSDATA09_03(54)), If(K事業 = 16, Val(FCSDATA09_03(64)), If(K事業 = 17, Val(FCSDATA09_04(4)), If(K事業 = 18, Val(FCSDATA09_04(14)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0015 = " & If(K事業 = 1, Val(FCSDATA09(5)), If(K事業 = 2, Val(FCSDATA09(15)), If(K事業 = 3, Val(FCSDATA09(25)), If(K事業 = 4, Val(FCSDATA09(35)), If(K事業 = 5, Val(FCSDATA09(45)), If(K事業 = 6, Val(FCSDATA09(55)), If(K事業 = 7, Val(FCSDATA09(65)), If(K事業 = 8, Val(FCSDATA09_02(5)), If(K事業 = 9, Val(FCSDATA09_02(15)), If(K事業 = 10, Val(FCSDATA09_03(5)), If(K事業 = 11, Val(FCSDATA09_03(15)), If(K事業 = 12, Val(FCSDATA09_03(25)), If(K事業 = 13, Val(FCSDATA09_03(35)), If(K事業 = 14, Val(FCSDATA09_03(45)), If(K事業 = 15, Val(FCSDATA09_03(55)), If(K事業 = 16, Val(FCSDATA09_03(65)), If(K事業 = 17, Val(FCSDATA09_04(5)), If(K事業 = 18, Val(FCSDATA09_04(15)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0016 = " & If(K事業 = 1, Val(FCSDATA09(6)), If(K事業 = 2, Val(FCSDATA09(16)), If(K事業 = 3, Val(FCSDATA09(26)), If(K事業 = 4, Val(FCSDATA09(36)), If(K事業 = 5, Val(FCSDATA09(46)), If(K事業 = 6, Val(FCSDATA09(56)), If(K事業 = 7, Val(FCSDATA09(66)), If(K事業 = 8, Val(FCSDATA09_02(6)), If(K事業 = 9, Val(FCSDATA09_02(16)), If(K事業 = 10, Val(FCSDATA09_03(6)), If(K事業 = 11, Val(FCSDATA09_03(16)), If(K事業 = 12, Val(FCSDATA09_03(26)), If(K事業 = 13, Val(FCSDATA09_03(36)), If(K事業 = 14, Val(FCSDATA09_03(46)), If(K事業 = 15, Val(FCSDATA09_03(56)), If(K事業 = 16, Val(FCSDATA09_03(66)), If(K事業 = 17, Val(FCSDATA09_04(6)), If(K事業 = 18, Val(FCSDATA09_04(16)), 0))))))))))))))))))
                                ' J0017 is the only field that is scaled: a stored "1234567"
                                ' becomes 1234567 / 100000 = 12.34567. The Double is turned into
                                ' text with the current culture, so that culture must use a period
                                ' as its decimal separator for the SQL to parse.
                                SQLSTR = SQLSTR & ",J0017 = " & If(K事業 = 1, Val(FCSDATA09(7)) / 100000, If(K事業 = 2, Val(FCSDATA09(17)) / 100000, If(K事業 = 3, Val(FCSDATA09(27)) / 100000, If(K事業 = 4, Val(FCSDATA09(37)) / 100000, If(K事業 = 5, Val(FCSDATA09(47)) / 100000, If(K事業 = 6, Val(FCSDATA09(57)) / 100000, If(K事業 = 7, Val(FCSDATA09(67)) / 100000, If(K事業 = 8, Val(FCSDATA09_02(7)) / 100000, If(K事業 = 9, Val(FCSDATA09_02(17)) / 100000, If(K事業 = 10, Val(FCSDATA09_03(7)) / 100000, If(K事業 = 11, Val(FCSDATA09_03(17)) / 100000, If(K事業 = 12, Val(FCSDATA09_03(27)) / 100000, If(K事業 = 13, Val(FCSDATA09_03(37)) / 100000, If(K事業 = 14, Val(FCSDATA09_03(47)) / 100000, If(K事業 = 15, Val(FCSDATA09_03(57)) / 100000, If(K事業 = 16, Val(FCSDATA09_03(67)) / 100000, If(K事業 = 17, Val(FCSDATA09_04(7)) / 100000, If(K事業 = 18, Val(FCSDATA09_04(17)) / 100000, 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0018 = " & If(K事業 = 1, Val(FCSDATA09(8)), If(K事業 = 2, Val(FCSDATA09(18)), If(K事業 = 3, Val(FCSDATA09(28)), If(K事業 = 4, Val(FCSDATA09(38)), If(K事業 = 5, Val(FCSDATA09(48)), If(K事業 = 6, Val(FCSDATA09(58)), If(K事業 = 7, Val(FCSDATA09(68)), If(K事業 = 8, Val(FCSDATA09_02(8)), If(K事業 = 9, Val(FCSDATA09_02(18)), If(K事業 = 10, Val(FCSDATA09_03(8)), If(K事業 = 11, Val(FCSDATA09_03(18)), If(K事業 = 12, Val(FCSDATA09_03(28)), If(K事業 = 13, Val(FCSDATA09_03(38)), If(K事業 = 14, Val(FCSDATA09_03(48)), If(K事業 = 15, Val(FCSDATA09_03(58)), If(K事業 = 16, Val(FCSDATA09_03(68)), If(K事業 = 17, Val(FCSDATA09_04(8)), If(K事業 = 18, Val(FCSDATA09_04(18)), 0))))))))))))))))))
                                SQLSTR = SQLSTR & ",J0019 = " & If(K事業 = 1, Val(FCSDATA09(9)), If(K事業 = 2, Val(FCSDATA09(19)), If(K事業 = 3, Val(FCSDATA09(29)), If(K事業 = 4, Val(FCSDATA09(39)), If(K事業 = 5, Val(FCSDATA09(49)), If(K事業 = 6, Val(FCSDATA09(59)), If(K事業 = 7, Val(FCSDATA09(69)), If(K事業 = 8, Val(FCSDATA09_02(9)), If(K事業 = 9, Val(FCSDATA09_02(19)), If(K事業 = 10, Val(FCSDATA09_03(9)), If(K事業 = 11, Val(FCSDATA09_03(19)), If(K事業 = 12, Val(FCSDATA09_03(29)), If(K事業 = 13, Val(FCSDATA09_03(39)), If(K事業 = 14, Val(FCSDATA09_03(49)), If(K事業 = 15, Val(FCSDATA09_03(59)), If(K事業 = 16, Val(FCSDATA09_03(69)), If(K事業 = 17, Val(FCSDATA09_04(9)), If(K事業 = 18, Val(FCSDATA09_04(19)), 0))))))))))))))))))

                                ' Every write resets SEL to 0 and sets CDATE to today's date text.
                                SQLSTR = SQLSTR & ",SEL = 0"
                                SQLSTR = SQLSTR & ",CDATE = '" & DateTime.Today & "'"
                                SQLSTR = SQLSTR & " WHERE "
                                ' The update matches only on KBN and the check key. Year,
                                ' prefecture, insurer and business number are already inside
                                ' CHKKEY, so those values together with 区分 pick the row to update.
                                SQLSTR = SQLSTR & "KBN = '" & K適用 & "'"            '個人情報(適用)   ：CHAR(002)
                                SQLSTR = SQLSTR & " AND CHKKEY = '" & FCHKKEY & "'"
                                ' The value returned by ExecuteSql5 decides the next step, and
                                ' zero or less is treated as no matching row.
                                RTC = dbj.ExecuteSql5(SQLSTR)

                                ' When the update changed nothing, the same values are inserted;
                                ' when it matched, this column is finished for this business
                                ' number.
                                If RTC <= 0 Then
                                    SQLSTR = ""
                                    SQLSTR = SQLSTR & "Insert Into JISY08KF741"   'ダミー
                                    '項目設定
                                    '列設定
                                    SQLSTR = SQLSTR & "  ("
                                    SQLSTR = SQLSTR & "NENDO"             '処理年度               ：CHAR(004)
                                    SQLSTR = SQLSTR & ",TUKI"             '処理月                 ：CHAR(002)
                                    SQLSTR = SQLSTR & ",TCD"              '個人情報（都道府県番号）：CHAR(002)
                                    SQLSTR = SQLSTR & ",HCD"              '個人情報（保険者CD）   ：CHAR(006)
                                    SQLSTR = SQLSTR & ",DIV"              '個人情報（サービス年月）：CHAR(004)
                                    SQLSTR = SQLSTR & ",KBN"              '個人情報（適用）       ：CHAR(002)
                                    SQLSTR = SQLSTR & ",CHKKEY"

                                    ' Columns J0005 to J0009 are not in the list, so the insert
                                    ' leaves them unset.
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
                                    SQLSTR = SQLSTR & ",SEL"
                                    SQLSTR = SQLSTR & ",CDATE"
                                    SQLSTR = SQLSTR & ") Values  ("

                                    ' The values must follow the column list above in the same
                                    ' order, and each one mirrors the expression used in the
                                    ' update.
                                    SQLSTR = SQLSTR & " '" & NenDo2 & "'"       '処理年度               ：CHAR(004)
                                    SQLSTR = SQLSTR & ", null"
                                    SQLSTR = SQLSTR & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           '個人情報（都道府県）：CHAR(002)
                                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(2, J)).ToString("000")           '個人情報（保険者）  ：CHAR(006)
                                    ' CStr(I) writes the same number as the update's DIV.
                                    SQLSTR = SQLSTR & "," & CStr(I)               '個人情報（サービス年月）:CHAR(004)
                                    SQLSTR = SQLSTR & ", '" & g区分 & "'"     '個人情報(適用)  :CHAR(002)
                                    SQLSTR = SQLSTR & ",'" & FCHKKEY & "'"

                                    SQLSTR = SQLSTR & ", '" & If(K事業 = 1, FCSDATA09(0), If(K事業 = 2, FCSDATA09(10), If(K事業 = 3, FCSDATA09(20), If(K事業 = 4, FCSDATA09(30), If(K事業 = 5, FCSDATA09(40), If(K事業 = 6, FCSDATA09(50), If(K事業 = 7, FCSDATA09(60), If(K事業 = 8, FCSDATA09_02(0), If(K事業 = 9, FCSDATA09_02(10), If(K事業 = 10, FCSDATA09_03(0), If(K事業 = 11, FCSDATA09_03(10), If(K事業 = 12, FCSDATA09_03(20), If(K事業 = 13, FCSDATA09_03(30), If(K事業 = 14, FCSDATA09_03(40), If(K事業 = 15, FCSDATA09_03(50), If(K事業 = 16, FCSDATA09_03(60), If(K事業 = 17, FCSDATA09_04(0), If(K事業 = 18, FCSDATA09_04(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                    SQLSTR = SQLSTR & ",'" & If(SJI.Trim <> "", Mid(SJI, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                    SQLSTR = SQLSTR & ",'" & If(SJI.Trim <> "", Mid(SJI, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                    SQLSTR = SQLSTR & ",'" & If(SJI.Trim <> "", Mid(SJI, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                    ' This uses the same guard and 附表事業名 lookup as J0010 in the
                                    ' update.
                                    If G.Trim <> "" And SJI.Trim <> "" Then
                                        SQLSTR = SQLSTR & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & NenDo2 & "' AND 区分=2 AND CD='" & SJI.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                    Else
                                        SQLSTR = SQLSTR & ",''"
                                    End If
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(1)), If(K事業 = 2, Val(FCSDATA09(11)), If(K事業 = 3, Val(FCSDATA09(21)), If(K事業 = 4, Val(FCSDATA09(31)), If(K事業 = 5, Val(FCSDATA09(41)), If(K事業 = 6, Val(FCSDATA09(51)), If(K事業 = 7, Val(FCSDATA09(61)), If(K事業 = 8, Val(FCSDATA09_02(1)), If(K事業 = 9, Val(FCSDATA09_02(11)), If(K事業 = 10, Val(FCSDATA09_03(1)), If(K事業 = 11, Val(FCSDATA09_03(11)), If(K事業 = 12, Val(FCSDATA09_03(21)), If(K事業 = 13, Val(FCSDATA09_03(31)), If(K事業 = 14, Val(FCSDATA09_03(41)), If(K事業 = 15, Val(FCSDATA09_03(51)), If(K事業 = 16, Val(FCSDATA09_03(61)), If(K事業 = 17, Val(FCSDATA09_04(1)), If(K事業 = 18, Val(FCSDATA09_04(11)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(2)), If(K事業 = 2, Val(FCSDATA09(12)), If(K事業 = 3, Val(FCSDATA09(22)), If(K事業 = 4, Val(FCSDATA09(32)), If(K事業 = 5, Val(FCSDATA09(42)), If(K事業 = 6, Val(FCSDATA09(52)), If(K事業 = 7, Val(FCSDATA09(62)), If(K事業 = 8, Val(FCSDATA09_02(2)), If(K事業 = 9, Val(FCSDATA09_02(12)), If(K事業 = 10, Val(FCSDATA09_03(2)), If(K事業 = 11, Val(FCSDATA09_03(12)), If(K事業 = 12, Val(FCSDATA09_03(22)), If(K事業 = 13, Val(FCSDATA09_03(32)), If(K事業 = 14, Val(FCSDATA09_03(42)), If(K事業 = 15, Val(FCSDATA09_03(52)), If(K事業 = 16, Val(FCSDATA09_03(62)), If(K事業 = 17, Val(FCSDATA09_04(2)), If(K事業 = 18, Val(FCSDATA09_04(12)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(3)), If(K事業 = 2, Val(FCSDATA09(13)), If(K事業 = 3, Val(FCSDATA09(23)), If(K事業 = 4, Val(FCSDATA09(33)), If(K事業 = 5, Val(FCSDATA09(43)), If(K事業 = 6, Val(FCSDATA09(53)), If(K事業 = 7, Val(FCSDATA09(63)), If(K事業 = 8, Val(FCSDATA09_02(3)), If(K事業 = 9, Val(FCSDATA09_02(13)), If(K事業 = 10, Val(FCSDATA09_03(3)), If(K事業 = 11, Val(FCSDATA09_03(13)), If(K事業 = 12, Val(FCSDATA09_03(23)), If(K事業 = 13, Val(FCSDATA09_03(33)), If(K事業 = 14, Val(FCSDATA09_03(43)), If(K事業 = 15, Val(FCSDATA09_03(53)), If(K事業 = 16, Val(FCSDATA09_03(63)), If(K事業 = 17, Val(FCSDATA09_04(3)), If(K事業 = 18, Val(FCSDATA09_04(13)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(4)), If(K事業 = 2, Val(FCSDATA09(14)), If(K事業 = 3, Val(FCSDATA09(24)), If(K事業 = 4, Val(FCSDATA09(34)), If(K事業 = 5, Val(FCSDATA09(44)), If(K事業 = 6, Val(FCSDATA09(54)), If(K事業 = 7, Val(FCSDATA09(64)), If(K事業 = 8, Val(FCSDATA09_02(4)), If(K事業 = 9, Val(FCSDATA09_02(14)), If(K事業 = 10, Val(FCSDATA09_03(4)), If(K事業 = 11, Val(FCSDATA09_03(14)), If(K事業 = 12, Val(FCSDATA09_03(24)), If(K事業 = 13, Val(FCSDATA09_03(34)), If(K事業 = 14, Val(FCSDATA09_03(44)), If(K事業 = 15, Val(FCSDATA09_03(54)), If(K事業 = 16, Val(FCSDATA09_03(64)), If(K事業 = 17, Val(FCSDATA09_04(4)), If(K事業 = 18, Val(FCSDATA09_04(14)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(5)), If(K事業 = 2, Val(FCSDATA09(15)), If(K事業 = 3, Val(FCSDATA09(25)), If(K事業 = 4, Val(FCSDATA09(35)), If(K事業 = 5, Val(FCSDATA09(45)), If(K事業 = 6, Val(FCSDATA09(55)), If(K事業 = 7, Val(FCSDATA09(65)), If(K事業 = 8, Val(FCSDATA09_02(5)), If(K事業 = 9, Val(FCSDATA09_02(15)), If(K事業 = 10, Val(FCSDATA09_03(5)), If(K事業 = 11, Val(FCSDATA09_03(15)), If(K事業 = 12, Val(FCSDATA09_03(25)), If(K事業 = 13, Val(FCSDATA09_03(35)), If(K事業 = 14, Val(FCSDATA09_03(45)), If(K事業 = 15, Val(FCSDATA09_03(55)), If(K事業 = 16, Val(FCSDATA09_03(65)), If(K事業 = 17, Val(FCSDATA09_04(5)), If(K事業 = 18, Val(FCSDATA09_04(15)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(6)), If(K事業 = 2, Val(FCSDATA09(16)), If(K事業 = 3, Val(FCSDATA09(26)), If(K事業 = 4, Val(FCSDATA09(36)), If(K事業 = 5, Val(FCSDATA09(46)), If(K事業 = 6, Val(FCSDATA09(56)), If(K事業 = 7, Val(FCSDATA09(66)), If(K事業 = 8, Val(FCSDATA09_02(6)), If(K事業 = 9, Val(FCSDATA09_02(16)), If(K事業 = 10, Val(FCSDATA09_03(6)), If(K事業 = 11, Val(FCSDATA09_03(16)), If(K事業 = 12, Val(FCSDATA09_03(26)), If(K事業 = 13, Val(FCSDATA09_03(36)), If(K事業 = 14, Val(FCSDATA09_03(46)), If(K事業 = 15, Val(FCSDATA09_03(56)), If(K事業 = 16, Val(FCSDATA09_03(66)), If(K事業 = 17, Val(FCSDATA09_04(6)), If(K事業 = 18, Val(FCSDATA09_04(16)), 0))))))))))))))))))
                                    ' This applies the same division by 100000 as J0017 in the
                                    ' update.
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(7)) / 100000, If(K事業 = 2, Val(FCSDATA09(17)) / 100000, If(K事業 = 3, Val(FCSDATA09(27)) / 100000, If(K事業 = 4, Val(FCSDATA09(37)) / 100000, If(K事業 = 5, Val(FCSDATA09(47)) / 100000, If(K事業 = 6, Val(FCSDATA09(57)) / 100000, If(K事業 = 7, Val(FCSDATA09(67)) / 100000, If(K事業 = 8, Val(FCSDATA09_02(7)) / 100000, If(K事業 = 9, Val(FCSDATA09_02(17)) / 100000, If(K事業 = 10, Val(FCSDATA09_03(7)) / 100000, If(K事業 = 11, Val(FCSDATA09_03(17)) / 100000, If(K事業 = 12, Val(FCSDATA09_03(27)) / 100000, If(K事業 = 13, Val(FCSDATA09_03(37)) / 100000, If(K事業 = 14, Val(FCSDATA09_03(47)) / 100000, If(K事業 = 15, Val(FCSDATA09_03(57)) / 100000, If(K事業 = 16, Val(FCSDATA09_03(67)) / 100000, If(K事業 = 17, Val(FCSDATA09_04(7)) / 100000, If(K事業 = 18, Val(FCSDATA09_04(17)) / 100000, 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(8)), If(K事業 = 2, Val(FCSDATA09(18)), If(K事業 = 3, Val(FCSDATA09(28)), If(K事業 = 4, Val(FCSDATA09(38)), If(K事業 = 5, Val(FCSDATA09(48)), If(K事業 = 6, Val(FCSDATA09(58)), If(K事業 = 7, Val(FCSDATA09(68)), If(K事業 = 8, Val(FCSDATA09_02(8)), If(K事業 = 9, Val(FCSDATA09_02(18)), If(K事業 = 10, Val(FCSDATA09_03(8)), If(K事業 = 11, Val(FCSDATA09_03(18)), If(K事業 = 12, Val(FCSDATA09_03(28)), If(K事業 = 13, Val(FCSDATA09_03(38)), If(K事業 = 14, Val(FCSDATA09_03(48)), If(K事業 = 15, Val(FCSDATA09_03(58)), If(K事業 = 16, Val(FCSDATA09_03(68)), If(K事業 = 17, Val(FCSDATA09_04(8)), If(K事業 = 18, Val(FCSDATA09_04(18)), 0))))))))))))))))))
                                    SQLSTR = SQLSTR & "," & If(K事業 = 1, Val(FCSDATA09(9)), If(K事業 = 2, Val(FCSDATA09(19)), If(K事業 = 3, Val(FCSDATA09(29)), If(K事業 = 4, Val(FCSDATA09(39)), If(K事業 = 5, Val(FCSDATA09(49)), If(K事業 = 6, Val(FCSDATA09(59)), If(K事業 = 7, Val(FCSDATA09(69)), If(K事業 = 8, Val(FCSDATA09_02(9)), If(K事業 = 9, Val(FCSDATA09_02(19)), If(K事業 = 10, Val(FCSDATA09_03(9)), If(K事業 = 11, Val(FCSDATA09_03(19)), If(K事業 = 12, Val(FCSDATA09_03(29)), If(K事業 = 13, Val(FCSDATA09_03(39)), If(K事業 = 14, Val(FCSDATA09_03(49)), If(K事業 = 15, Val(FCSDATA09_03(59)), If(K事業 = 16, Val(FCSDATA09_03(69)), If(K事業 = 17, Val(FCSDATA09_04(9)), If(K事業 = 18, Val(FCSDATA09_04(19)), 0))))))))))))))))))
                                    ' New rows start with SEL 0, matching the value the update
                                    ' writes.
                                    SQLSTR = SQLSTR & "," & 0
                                    SQLSTR = SQLSTR & ", '" & DateTime.Today & "'"
                                    SQLSTR = SQLSTR & ")"
                                    ' The return value of the insert is not checked.
                                    RTC = dbj.ExecuteSql5(SQLSTR)

                                End If
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any failure, including a rejected SQL statement or a failed lookup, is rethrown with
            ' the function name and 区分 in front of the message, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJIY070411F11(" & g区分 & ") " & ex.Message, ex)

        End Try
        ' This line is reached only when no exception escaped, even if no column qualified and
        ' nothing was written.
        DJIY070411F11 = True
    End Function

End Class
