' Copies per-insurer business figures from the two-dimensional work array JISYFDW2 into table
' JISY08KF711, writing one row per insurer, year and category number from 16 to 30. For each
' category the method rescans the array and keeps rows of the requested form whose column 3 is
' "04", whose year lies in range and whose insurer passes the ワーク有 check against 保険者マスタ. Depending
' on the category, a kept row takes its figures from its own columns 8 to 87 or from companion REC
' 05, 06 and 13 records fetched through ワーク参照1. Each row is written by an UPDATE keyed on KBN and
' CHKKEY, with an INSERT when ExecuteSql5 reports nothing updated. Option Strict Off is needed
' because strings and numbers are mixed in comparisons and Date values are stored in String
' variables.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30

#Region "附表7-1-1 DJIY070111F12"

    ''' <summary>
    ''' Returns True once every category pass has finished. It returns False only when JISYFDW2 is
    ''' Nothing, because any other failure is rethrown. The year bounds are compared as text against
    ''' ff0001, so they must be in the same text form that a converted Date produces here.
    ''' </summary>
    Public Function DJIY070111F12(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal g様式 As String, _
                                  ByVal g区分 As String) As Boolean

        ' Gives False as the result if the method leaves before the final assignment.
        DJIY070111F12 = False

        Try

            ' JISYFDW2 is shared state held in the class. Its first index selects a field and its
            ' second selects a record, so GetLength(1) is the record count.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            Dim SQLSTR As String = ""
            ' Category numbers run from 16 through 30. Each value drives one full pass over the
            ' array, so one source record can produce up to 15 table rows, told apart by DIV and
            ' by the last two digits of CHKKEY.
            Dim g各事業 As Integer = 16

            ' The body runs at least once, which is safe because g各事業 starts at 16 and the exit
            ' test at the bottom allows 30 as the last pass.
            Do
                Dim f0001 As String
                Dim ff0001 As String

                ' Records are scanned in array order, and the same scan repeats for every
                ' category.
                For i = 0 To JISYFDW2.GetLength(1) - 1          ' 年度・都道府県別
                    ' The first record with a blank or Nothing year ends the scan for this pass,
                    ' so records after a gap are never read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                    ' Column 0 holds a two-digit year offset from 2000. For example, "23" gives
                    ' 2023 and f0001 "20230101". A non-numeric value gives Val 0 and so
                    ' "20000101".
                    f0001 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is assigned to a String, so ff0001 holds the date as text in
                    ' the current culture's short date format, because the time is midnight. The
                    ' same text is later used for NENDO and for the Refer lookup.
                    ff0001 = Date.Parse(f0001.Substring(0, 4) & "/" & f0001.Substring(4, 2) & "/" & f0001.Substring(6, 2))

                    ' Both sides of the year tests are strings, so they are compared character by
                    ' character, not as dates.
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "04" And ff0001 >= g開始年度 And ff0001 <= g終了年度 Then

                        ' These copies feed CHKKEY and the WHERE clause, so the UPDATE and the
                        ' INSERT use identical key parts.
                        Dim work都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The integer is stored as text. Later tests such as work各事業 = 16 convert
                        ' it back to a number for the comparison.
                        Dim work各事業 As String = g各事業
                        Dim work区分 As String = g区分
                        ' With prefecture 13, insurer 001 and category 16 the part after the year is
                        ' 0000001300116. The insurer code goes into the key as three digits, so "5"
                        ' and "005" give the same key.
                        Dim workCHKKEY As String = Date.Parse(ff0001).ToString("yyyy") & "000000" & work都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(work各事業).ToString("00")

                        ' Records are written only when ワーク有 returns True for this insurer code
                        ' against 保険者マスタ with the condition SEL=1. Otherwise the record is skipped
                        ' for this category.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Collects columns 8 to 87 of the record, which is 80 values.
                            ' Categories 16 to 22 use blocks of ten starting at offsets 0, 10 …
                            ' 60, so indexes 70 to 79 are never read.
                            Dim f16() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), _
                                                   JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), _
                                                   JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), _
                                                   JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), _
                                                   JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), _
                                                   JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), _
                                                   JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), _
                                                   JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' Fetches the REC 05 record with the same form, year, prefecture code
                            ' and insurer code as record i. Categories 23 to 29 read blocks of ten
                            ' from it, up to index 69.
                            Dim f05() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Fetches the REC 06 record. Index 0 to 9 serve category 30, and
                            ' indexes 10 to 24 hold one J0161 value per category.
                            Dim f06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Fetches the REC 13 record. Only indexes 3 to 5 are read, for
                            ' categories 22 to 24. These three lookups run on every pass whatever
                            ' the category, and a short array raises an error that ends the whole
                            ' call.
                            Dim f13() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=13 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Picks the first element of the category's ten-value block.
                            ' Categories 16 to 22 map to f16((n−16)×10), and 23 to 29 map to
                            ' f05((n−23)×10); for example, category 20 maps to f16(40) and 25 to
                            ' f05(20). Category 30 maps to f06(0). The " " fallback trims to
                            ' empty, so the code parts and name then stay blank.
                            Dim SM事業CD As String = If(work各事業 = 16, f16(0), If(work各事業 = 17, f16(10), If(work各事業 = 18, f16(20), If(work各事業 = 19, f16(30), If(work各事業 = 20, f16(40), _
                                                        If(work各事業 = 21, f16(50), If(work各事業 = 22, f16(60), If(work各事業 = 23, f05(0), If(work各事業 = 24, f05(10), If(work各事業 = 25, f05(20), _
                                                        If(work各事業 = 26, f05(30), If(work各事業 = 27, f05(40), If(work各事業 = 28, f05(50), If(work各事業 = 29, f05(60), If(work各事業 = 30, f06(0), " ")))))))))))))))

                            SQLSTR = ""
                            SQLSTR &= "UPDATE JISY08KF711"
                            SQLSTR &= "   SET "
                            ' NENDO receives the culture-formatted date text, not the two-digit
                            ' year.
                            SQLSTR &= "NENDO = '" & ff0001 & "'"        '調定年度
                            SQLSTR &= ",TUKI = null"                    '調定月
                            SQLSTR &= ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' HCD is written as three digits, padded the same way as in CHKKEY.
                            SQLSTR &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            SQLSTR &= ",DIV = " & CStr(g各事業)
                            ' Quotes are doubled in each text value before it is embedded in the
                            ' SQL.
                            SQLSTR &= ",KBN = '" & Replace(g区分, "'", "''") & "'"
                            SQLSTR &= ",CHKKEY = '" & Replace(workCHKKEY, "'", "''") & "'"
                            SQLSTR &= ",J0001 = '" & SM事業CD.Trim.Replace("'", "''") & "'"
                            ' The code is split into three two-character parts from the untrimmed
                            ' text, so a code like 010203 gives 01, 02 and 03. A non-blank code
                            ' shorter than six characters gives shorter or empty parts.
                            SQLSTR &= ",J0002 = '" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 1, 2).Trim, "").Replace("'", "''") & "'"
                            SQLSTR &= ",J0003 = '" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 3, 2).Trim, "").Replace("'", "''") & "'"
                            SQLSTR &= ",J0004 = '" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 5, 2).Trim, "").Replace("'", "''") & "'"
                            ' f0001 always has at least eight characters here, so in practice this
                            ' branch depends on whether SM事業CD is blank.
                            If f0001.Trim <> "" And SM事業CD.Trim <> "" Then
                                ' Looks up the 中名称 of the code in 附表事業名 for this year with 区分=2.
                                ' The result goes through CStr and quote doubling before it is
                                ' stored in J0010.
                                SQLSTR &= ",J0010 = '" & Replace(CStr(Refer("附表事業名", "中名称", "NENDO='" & ff0001 & "' AND 区分=2 AND CD='" & SM事業CD.Trim.Replace("'", "''") & "'")), "'", "''") & "'"
                            Else
                                SQLSTR &= ",J0010 = ''"
                            End If
                            ' The remaining fields follow the same block layout: offsets 1 to 9
                            ' after the code give J0011 to J0019. Val turns blank or non-numeric
                            ' text into 0.
                            SQLSTR &= ",J0011 = " & If(work各事業 = 16, Val(f16(1)), If(work各事業 = 17, Val(f16(11)), If(work各事業 = 18, Val(f16(21)), If(work各事業 = 19, Val(f16(31)), If(work各事業 = 20, Val(f16(41)), If(work各事業 = 21, Val(f16(51)), If(work各事業 = 22, Val(f16(61)), If(work各事業 = 23, Val(f05(1)), If(work各事業 = 24, Val(f05(11)), If(work各事業 = 25, Val(f05(21)), If(work各事業 = 26, Val(f05(31)), If(work各事業 = 27, Val(f05(41)), If(work各事業 = 28, Val(f05(51)), If(work各事業 = 29, Val(f05(61)), If(work各事業 = 30, Val(f06(1)), 0)))))))))))))))
                            SQLSTR &= ",J0012 = " & If(work各事業 = 16, Val(f16(2)), If(work各事業 = 17, Val(f16(12)), If(work各事業 = 18, Val(f16(22)), If(work各事業 = 19, Val(f16(32)), If(work各事業 = 20, Val(f16(42)), If(work各事業 = 21, Val(f16(52)), If(work各事業 = 22, Val(f16(62)), If(work各事業 = 23, Val(f05(2)), If(work各事業 = 24, Val(f05(12)), If(work各事業 = 25, Val(f05(22)), If(work各事業 = 26, Val(f05(32)), If(work各事業 = 27, Val(f05(42)), If(work各事業 = 28, Val(f05(52)), If(work各事業 = 29, Val(f05(62)), If(work各事業 = 30, Val(f06(2)), 0)))))))))))))))
                            SQLSTR &= ",J0013 = " & If(work各事業 = 16, Val(f16(3)), If(work各事業 = 17, Val(f16(13)), If(work各事業 = 18, Val(f16(23)), If(work各事業 = 19, Val(f16(33)), If(work各事業 = 20, Val(f16(43)), If(work各事業 = 21, Val(f16(53)), If(work各事業 = 22, Val(f16(63)), If(work各事業 = 23, Val(f05(3)), If(work各事業 = 24, Val(f05(13)), If(work各事業 = 25, Val(f05(23)), If(work各事業 = 26, Val(f05(33)), If(work各事業 = 27, Val(f05(43)), If(work各事業 = 28, Val(f05(53)), If(work各事業 = 29, Val(f05(63)), If(work各事業 = 30, Val(f06(3)), 0)))))))))))))))
                            SQLSTR &= ",J0014 = " & If(work各事業 = 16, Val(f16(4)), If(work各事業 = 17, Val(f16(14)), If(work各事業 = 18, Val(f16(24)), If(work各事業 = 19, Val(f16(34)), If(work各事業 = 20, Val(f16(44)), If(work各事業 = 21, Val(f16(54)), If(work各事業 = 22, Val(f16(64)), If(work各事業 = 23, Val(f05(4)), If(work各事業 = 24, Val(f05(14)), If(work各事業 = 25, Val(f05(24)), If(work各事業 = 26, Val(f05(34)), If(work各事業 = 27, Val(f05(44)), If(work各事業 = 28, Val(f05(54)), If(work各事業 = 29, Val(f05(64)), If(work各事業 = 30, Val(f06(4)), 0)))))))))))))))
                            SQLSTR &= ",J0015 = " & If(work各事業 = 16, Val(f16(5)), If(work各事業 = 17, Val(f16(15)), If(work各事業 = 18, Val(f16(25)), If(work各事業 = 19, Val(f16(35)), If(work各事業 = 20, Val(f16(45)), If(work各事業 = 21, Val(f16(55)), If(work各事業 = 22, Val(f16(65)), If(work各事業 = 23, Val(f05(5)), If(work各事業 = 24, Val(f05(15)), If(work各事業 = 25, Val(f05(25)), If(work各事業 = 26, Val(f05(35)), If(work各事業 = 27, Val(f05(45)), If(work各事業 = 28, Val(f05(55)), If(work各事業 = 29, Val(f05(65)), If(work各事業 = 30, Val(f06(5)), 0)))))))))))))))
                            SQLSTR &= ",J0016 = " & If(work各事業 = 16, Val(f16(6)), If(work各事業 = 17, Val(f16(16)), If(work各事業 = 18, Val(f16(26)), If(work各事業 = 19, Val(f16(36)), If(work各事業 = 20, Val(f16(46)), If(work各事業 = 21, Val(f16(56)), If(work各事業 = 22, Val(f16(66)), If(work各事業 = 23, Val(f05(6)), If(work各事業 = 24, Val(f05(16)), If(work各事業 = 25, Val(f05(26)), If(work各事業 = 26, Val(f05(36)), If(work各事業 = 27, Val(f05(46)), If(work各事業 = 28, Val(f05(56)), If(work各事業 = 29, Val(f05(66)), If(work各事業 = 30, Val(f06(6)), 0)))))))))))))))
                            ' The eighth value of the block is scaled down by 100000. For example,
                            ' 250000 is stored as 2.5.
                            SQLSTR &= ",J0017 = " & If(work各事業 = 16, Val(f16(7)) / 100000, If(work各事業 = 17, Val(f16(17)) / 100000, If(work各事業 = 18, Val(f16(27)) / 100000, If(work各事業 = 19, Val(f16(37)) / 100000, If(work各事業 = 20, Val(f16(47)) / 100000, If(work各事業 = 21, Val(f16(57)) / 100000, If(work各事業 = 22, Val(f16(67)) / 100000, If(work各事業 = 23, Val(f05(7)) / 100000, If(work各事業 = 24, Val(f05(17)) / 100000, If(work各事業 = 25, Val(f05(27)) / 100000, If(work各事業 = 26, Val(f05(37)) / 100000, If(work各事業 = 27, Val(f05(47)) / 100000, If(work各事業 = 28, Val(f05(57)) / 100000, If(work各事業 = 29, Val(f05(67)) / 100000, If(work各事業 = 30, Val(f06(7)) / 100000, 0)))))))))))))))
                            SQLSTR &= ",J0018 = " & If(work各事業 = 16, Val(f16(8)), If(work各事業 = 17, Val(f16(18)), If(work各事業 = 18, Val(f16(28)), If(work各事業 = 19, Val(f16(38)), If(work各事業 = 20, Val(f16(48)), If(work各事業 = 21, Val(f16(58)), If(work各事業 = 22, Val(f16(68)), If(work各事業 = 23, Val(f05(8)), If(work各事業 = 24, Val(f05(18)), If(work各事業 = 25, Val(f05(28)), If(work各事業 = 26, Val(f05(38)), If(work各事業 = 27, Val(f05(48)), If(work各事業 = 28, Val(f05(58)), If(work各事業 = 29, Val(f05(68)), If(work各事業 = 30, Val(f06(8)), 0)))))))))))))))
                            SQLSTR &= ",J0019 = " & If(work各事業 = 16, Val(f16(9)), If(work各事業 = 17, Val(f16(19)), If(work各事業 = 18, Val(f16(29)), If(work各事業 = 19, Val(f16(39)), If(work各事業 = 20, Val(f16(49)), If(work各事業 = 21, Val(f16(59)), If(work各事業 = 22, Val(f16(69)), If(work各事業 = 23, Val(f05(9)), If(work各事業 = 24, Val(f05(19)), If(work各事業 = 25, Val(f05(29)), If(work各事業 = 26, Val(f05(39)), If(work各事業 = 27, Val(f05(49)), If(work各事業 = 28, Val(f05(59)), If(work各事業 = 29, Val(f05(69)), If(work各事業 = 30, Val(f06(9)), 0)))))))))))))))
                            ' Takes one REC 06 value per category at index 10 + (n−16). For
                            ' example, category 16 reads f06(10), and category 30 reads f06(24).
                            SQLSTR &= ",J0161 = " & If(work各事業 = 16, Val(f06(10)), If(work各事業 = 17, Val(f06(11)), If(work各事業 = 18, Val(f06(12)), If(work各事業 = 19, Val(f06(13)), If(work各事業 = 20, Val(f06(14)), If(work各事業 = 21, Val(f06(15)), If(work各事業 = 22, Val(f06(16)), If(work各事業 = 23, Val(f06(17)), If(work各事業 = 24, Val(f06(18)), If(work各事業 = 25, Val(f06(19)), If(work各事業 = 26, Val(f06(20)), If(work各事業 = 27, Val(f06(21)), If(work各事業 = 28, Val(f06(22)), If(work各事業 = 29, Val(f06(23)), If(work各事業 = 30, Val(f06(24)), 0)))))))))))))))
                            ' Only categories 22, 23 and 24 carry a flag, read from REC 13 indexes
                            ' 3, 4 and 5. All other categories store 0.
                            SQLSTR &= ",入力フラグ = " & If(work各事業 = 22, Val(f13(3)), If(work各事業 = 23, Val(f13(4)), If(work各事業 = 24, Val(f13(5)), 0)))

                            ' Each write clears the selection flag.
                            SQLSTR &= ",SEL = 0"                      '選択フラグ
                            ' Stores today's date, embedded as text.
                            SQLSTR &= ",CDATE = '" & Date.Today & "'" '作成日付
                            ' KBN together with CHKKEY identifies the row. CHKKEY already encodes
                            ' year, prefecture, insurer and category.
                            SQLSTR &= " WHERE "
                            SQLSTR &= "KBN = '" & Replace(work区分, "'", "''") & "'"
                            SQLSTR &= " AND CHKKEY = '" & Replace(workCHKKEY, "'", "''") & "'"

                            ' A result of zero or less from ExecuteSql5 is taken to mean that no
                            ' row matched, so the same values are inserted instead.
                            If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then

                                SQLSTR = ""
                                ' The column list and the values list further down must stay in
                                ' the same order. Any field added to the UPDATE also needs an
                                ' entry in both lists here.
                                SQLSTR &= "Insert Into JISY08KF711"
                                SQLSTR &= "  ("
                                SQLSTR &= "NENDO"        '調定年度
                                SQLSTR &= ",TUKI"        '調定月
                                SQLSTR &= ",TCD"         '都道府県コード
                                SQLSTR &= ",HCD"         '保険者番号
                                SQLSTR &= ",DIV"         '各事業
                                SQLSTR &= ",KBN"         '区分
                                SQLSTR &= ",CHKKEY"      'CHKKEY
                                SQLSTR &= ",J0001"       '事業CD
                                SQLSTR &= ",J0002"       '大事業コード
                                SQLSTR &= ",J0003"       '事項コード
                                SQLSTR &= ",J0004"       '細事項コード
                                SQLSTR &= ",J0010"       '事業名
                                SQLSTR &= ",J0011"
                                SQLSTR &= ",J0012"
                                SQLSTR &= ",J0013"
                                SQLSTR &= ",J0014"
                                SQLSTR &= ",J0015"
                                SQLSTR &= ",J0016"
                                SQLSTR &= ",J0017"
                                SQLSTR &= ",J0018"
                                SQLSTR &= ",J0019"
                                SQLSTR &= ",J0161"
                                SQLSTR &= ",入力フラグ"
                                SQLSTR &= ",SEL"         '選択フラグ
                                SQLSTR &= ",CDATE"        '作成日付
                                SQLSTR &= ") Values  ("
                                ' The values repeat the UPDATE's choices in column order.
                                SQLSTR &= " '" & ff0001 & "'"           '調定年度
                                SQLSTR &= ", null"                      '調定月
                                SQLSTR &= "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()        '都道府県コード
                                SQLSTR &= "," & Val(JISYFDW2(2, i)).ToString("000") '保険者番号
                                SQLSTR &= "," & CStr(g各事業)         '各事業
                                SQLSTR &= ", '" & Replace(work区分, "'", "''") & "'"        '区分
                                SQLSTR &= ",'" & Replace(workCHKKEY, "'", "''") & "'"       'CHKKEY
                                ' Recomputes the same block selection as SM事業CD, then trims it and
                                ' doubles any quotes, so J0001 matches the UPDATE path.
                                SQLSTR &= ", '" & If(work各事業 = 16, f16(0), If(work各事業 = 17, f16(10), If(work各事業 = 18, f16(20), If(work各事業 = 19, f16(30), If(work各事業 = 20, f16(40), If(work各事業 = 21, f16(50), If(work各事業 = 22, f16(60), If(work各事業 = 23, f05(0), If(work各事業 = 24, f05(10), If(work各事業 = 25, f05(20), If(work各事業 = 26, f05(30), If(work各事業 = 27, f05(40), If(work各事業 = 28, f05(50), If(work各事業 = 29, f05(60), If(work各事業 = 30, f06(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"    '事業CD
                                ' These are the same two-character code parts and year-based name
                                ' lookup as in the UPDATE.
                                SQLSTR &= ",'" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 1, 2).Trim, "").Replace("'", "''") & "'"
                                SQLSTR &= ",'" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 3, 2).Trim, "").Replace("'", "''") & "'"
                                SQLSTR &= ",'" & If(SM事業CD.Trim <> "", Mid(SM事業CD, 5, 2).Trim, "").Replace("'", "''") & "'"
                                If f0001.Trim <> "" And SM事業CD.Trim <> "" Then
                                    SQLSTR &= ", '" & Replace(CStr(Refer("附表事業名", "中名称", "NENDO='" & ff0001 & "' AND 区分=2 AND CD='" & SM事業CD.Trim.Replace("'", "''") & "'")), "'", "''") & "'"
                                Else
                                    SQLSTR &= ",''"
                                End If
                                ' These are the J0011 to J0019 values from the category's block,
                                ' in column order.
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(1)), If(work各事業 = 17, Val(f16(11)), If(work各事業 = 18, Val(f16(21)), If(work各事業 = 19, Val(f16(31)), If(work各事業 = 20, Val(f16(41)), If(work各事業 = 21, Val(f16(51)), If(work各事業 = 22, Val(f16(61)), If(work各事業 = 23, Val(f05(1)), If(work各事業 = 24, Val(f05(11)), If(work各事業 = 25, Val(f05(21)), If(work各事業 = 26, Val(f05(31)), If(work各事業 = 27, Val(f05(41)), If(work各事業 = 28, Val(f05(51)), If(work各事業 = 29, Val(f05(61)), If(work各事業 = 30, Val(f06(1)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(2)), If(work各事業 = 17, Val(f16(12)), If(work各事業 = 18, Val(f16(22)), If(work各事業 = 19, Val(f16(32)), If(work各事業 = 20, Val(f16(42)), If(work各事業 = 21, Val(f16(52)), If(work各事業 = 22, Val(f16(62)), If(work各事業 = 23, Val(f05(2)), If(work各事業 = 24, Val(f05(12)), If(work各事業 = 25, Val(f05(22)), If(work各事業 = 26, Val(f05(32)), If(work各事業 = 27, Val(f05(42)), If(work各事業 = 28, Val(f05(52)), If(work各事業 = 29, Val(f05(62)), If(work各事業 = 30, Val(f06(2)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(3)), If(work各事業 = 17, Val(f16(13)), If(work各事業 = 18, Val(f16(23)), If(work各事業 = 19, Val(f16(33)), If(work各事業 = 20, Val(f16(43)), If(work各事業 = 21, Val(f16(53)), If(work各事業 = 22, Val(f16(63)), If(work各事業 = 23, Val(f05(3)), If(work各事業 = 24, Val(f05(13)), If(work各事業 = 25, Val(f05(23)), If(work各事業 = 26, Val(f05(33)), If(work各事業 = 27, Val(f05(43)), If(work各事業 = 28, Val(f05(53)), If(work各事業 = 29, Val(f05(63)), If(work各事業 = 30, Val(f06(3)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(4)), If(work各事業 = 17, Val(f16(14)), If(work各事業 = 18, Val(f16(24)), If(work各事業 = 19, Val(f16(34)), If(work各事業 = 20, Val(f16(44)), If(work各事業 = 21, Val(f16(54)), If(work各事業 = 22, Val(f16(64)), If(work各事業 = 23, Val(f05(4)), If(work各事業 = 24, Val(f05(14)), If(work各事業 = 25, Val(f05(24)), If(work各事業 = 26, Val(f05(34)), If(work各事業 = 27, Val(f05(44)), If(work各事業 = 28, Val(f05(54)), If(work各事業 = 29, Val(f05(64)), If(work各事業 = 30, Val(f06(4)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(5)), If(work各事業 = 17, Val(f16(15)), If(work各事業 = 18, Val(f16(25)), If(work各事業 = 19, Val(f16(35)), If(work各事業 = 20, Val(f16(45)), If(work各事業 = 21, Val(f16(55)), If(work各事業 = 22, Val(f16(65)), If(work各事業 = 23, Val(f05(5)), If(work各事業 = 24, Val(f05(15)), If(work各事業 = 25, Val(f05(25)), If(work各事業 = 26, Val(f05(35)), If(work各事業 = 27, Val(f05(45)), If(work各事業 = 28, Val(f05(55)), If(work各事業 = 29, Val(f05(65)), If(work各事業 = 30, Val(f06(5)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(6)), If(work各事業 = 17, Val(f16(16)), If(work各事業 = 18, Val(f16(26)), If(work各事業 = 19, Val(f16(36)), If(work各事業 = 20, Val(f16(46)), If(work各事業 = 21, Val(f16(56)), If(work各事業 = 22, Val(f16(66)), If(work各事業 = 23, Val(f05(6)), If(work各事業 = 24, Val(f05(16)), If(work各事業 = 25, Val(f05(26)), If(work各事業 = 26, Val(f05(36)), If(work各事業 = 27, Val(f05(46)), If(work各事業 = 28, Val(f05(56)), If(work各事業 = 29, Val(f05(66)), If(work各事業 = 30, Val(f06(6)), 0)))))))))))))))
                                ' The value is scaled by 100000, as in the UPDATE's J0017.
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(7)) / 100000, If(work各事業 = 17, Val(f16(17)) / 100000, If(work各事業 = 18, Val(f16(27)) / 100000, If(work各事業 = 19, Val(f16(37)) / 100000, If(work各事業 = 20, Val(f16(47)) / 100000, If(work各事業 = 21, Val(f16(57)) / 100000, If(work各事業 = 22, Val(f16(67)) / 100000, If(work各事業 = 23, Val(f05(7)) / 100000, If(work各事業 = 24, Val(f05(17)) / 100000, If(work各事業 = 25, Val(f05(27)) / 100000, If(work各事業 = 26, Val(f05(37)) / 100000, If(work各事業 = 27, Val(f05(47)) / 100000, If(work各事業 = 28, Val(f05(57)) / 100000, If(work各事業 = 29, Val(f05(67)) / 100000, If(work各事業 = 30, Val(f06(7)) / 100000, 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(8)), If(work各事業 = 17, Val(f16(18)), If(work各事業 = 18, Val(f16(28)), If(work各事業 = 19, Val(f16(38)), If(work各事業 = 20, Val(f16(48)), If(work各事業 = 21, Val(f16(58)), If(work各事業 = 22, Val(f16(68)), If(work各事業 = 23, Val(f05(8)), If(work各事業 = 24, Val(f05(18)), If(work各事業 = 25, Val(f05(28)), If(work各事業 = 26, Val(f05(38)), If(work各事業 = 27, Val(f05(48)), If(work各事業 = 28, Val(f05(58)), If(work各事業 = 29, Val(f05(68)), If(work各事業 = 30, Val(f06(8)), 0)))))))))))))))
                                SQLSTR &= "," & If(work各事業 = 16, Val(f16(9)), If(work各事業 = 17, Val(f16(19)), If(work各事業 = 18, Val(f16(29)), If(work各事業 = 19, Val(f16(39)), If(work各事業 = 20, Val(f16(49)), If(work各事業 = 21, Val(f16(59)), If(work各事業 = 22, Val(f16(69)), If(work各事業 = 23, Val(f05(9)), If(work各事業 = 24, Val(f05(19)), If(work各事業 = 25, Val(f05(29)), If(work各事業 = 26, Val(f05(39)), If(work各事業 = 27, Val(f05(49)), If(work各事業 = 28, Val(f05(59)), If(work各事業 = 29, Val(f05(69)), If(work各事業 = 30, Val(f06(9)), 0)))))))))))))))
                                ' This is J0161, from REC 06 index 10 + (n−16).
                                SQLSTR &= "," & If(work各事業 = 16, Val(f06(10)), If(work各事業 = 17, Val(f06(11)), If(work各事業 = 18, Val(f06(12)), If(work各事業 = 19, Val(f06(13)), If(work各事業 = 20, Val(f06(14)), If(work各事業 = 21, Val(f06(15)), If(work各事業 = 22, Val(f06(16)), If(work各事業 = 23, Val(f06(17)), If(work各事業 = 24, Val(f06(18)), If(work各事業 = 25, Val(f06(19)), If(work各事業 = 26, Val(f06(20)), If(work各事業 = 27, Val(f06(21)), If(work各事業 = 28, Val(f06(22)), If(work各事業 = 29, Val(f06(23)), If(work各事業 = 30, Val(f06(24)), 0)))))))))))))))
                                ' This is 入力フラグ, from REC 13 for categories 22 to 24 only,
                                ' otherwise 0.
                                SQLSTR &= "," & If(work各事業 = 22, Val(f13(3)), If(work各事業 = 23, Val(f13(4)), If(work各事業 = 24, Val(f13(5)), 0)))
                                ' This is SEL, starting cleared.
                                SQLSTR &= "," & "0"
                                SQLSTR &= ", '" & Date.Today & "'"
                                SQLSTR &= ")"

                                ' The INSERT's return value is not checked. A failure surfaces
                                ' only as an exception.
                                dbj.ExecuteSql5(SQLSTR)

                            End If

                        End If

                    End If

                Next

                ' Moves to the next category. The inner scan then starts again from the first
                ' record.
                g各事業 += 1
            Loop While g各事業 <= 30

        Catch ex As Exception
            ' Any error, including a failed Integer.Parse, a short companion array or an SQL
            ' error, is rethrown with the method name and 区分 added. The original exception is kept
            ' as the inner one. Rows written before the error stay in the table.
            Throw New Exception("DJIY070111F12(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' This line is reached only when all 15 category passes finish without an exception.
        DJIY070111F12 = True

    End Function

#End Region

End Class
