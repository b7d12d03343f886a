' Copies one kind of record from the two-dimensional work array JISYFDW2 into table JISY09F11,
' writing one table row per record and division. DJIY0801F14 runs divisions 46 to 54 in its outer
' loop and the array's columns in its inner loop. It keeps a column when its row 7 is "Y0801F",
' its row 3 is "07", its year falls in the given range and its insurer passes the 保険者マスタ check.
' For each kept column it gathers the column's rows 8 to 87 and two companion records, REC 08 and
' REC 09, found by year, prefecture and insurer, then picks the nine-value block that belongs to
' the current division. It writes that block with an UPDATE keyed on CHKKEY and falls back to an
' INSERT when the update reports no rows, so JISYFDW2 must be filled before the call.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the loops finish, and False only when JISYFDW2 is Nothing; any other
    ''' failure is thrown. g開始年度 and g終了年度 are compared as text against each record's date text, so
    ''' they must be written in that same date format. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into CHKKEY as text and
    ''' into TCD as a number.
    ''' </summary>
    Public Function DJIY0801F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim W1Sql As String

        ' Starts as False, so the early exit below reports failure without any further assignment.
        DJIY0801F14 = False

        Try

            ' Without the work array there is nothing to copy, and the method returns before any
            ' SQL is built or run.
            If JISYFDW2 Is Nothing Then

                DJIY0801F14 = False
                Exit Function
            End If

            W1Sql = ""


            Dim gNENDO As String
            Dim w都道府県 As String
            Dim w_DIV As String
            Dim w保険者コード As String
            Dim w主キー As String
            Dim PI() As String
            Dim PH() As String
            Dim PG() As String
            Dim w項目コード As String

            '階層構成データから得るデータ
            Dim w歳入区分項目 As String
            Dim w合計額歳入一般 As String
            Dim w合計額歳出一般 As String
            Dim w介護収入額予算現額 As String
            Dim w介護収入額予算見込 As String
            Dim w介護収入額決算 As String
            Dim w介護支出額予算現額 As String
            Dim w介護支出額予算見込 As String
            Dim w介護支出額決算 As String
            Dim w状況併発都道府県数 As String
            Dim w状況併発市町村数 As String

            '保険者マスタから得るデータ
            Dim 保険者名 As String

            Dim i As Integer
            ' The whole array is scanned again for each of the nine divisions, so one qualifying
            ' column can produce up to nine table rows, one per DIV, and each row gets its own
            ' CHKKEY.
            For DIV = 46 To 54 '〜JISY09F11

                ' Columns are records: GetLength(1) counts them, and the first index picks a field
                ' inside a record, such as year in row 0 and insurer in row 2.
                For INDEX1 = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first column with a missing or empty year ends the scan for this
                    ' division, so records after such a gap are never read; the next DIV starts
                    ' again from column 0.
                    If JISYFDW2(0, INDEX1) Is Nothing OrElse JISYFDW2(0, INDEX1) = "" Then
                        Exit For
                    End If

                    ' Row 0 holds the year as an offset from 2000, so "18" gives 2018 and then
                    ' "20180101". Val reads only leading digits, so a non-numeric year gives 0 and
                    ' "20000101".
                    Dim j様式年度 As String = (Val(JISYFDW2(0, INDEX1)) + 2000D).ToString("0000") & "0101"
                    ' The text is parsed as year/month/day and the resulting Date is stored back
                    ' into a String. N様式年度 therefore holds January 1 of that year as date text in
                    ' the current culture, and it is reused for the range test, NENDO and the
                    ' 附表事業名 lookup.
                    Dim N様式年度 As String = System.DateTime.Parse(j様式年度.Substring(0, 4) & "/" & j様式年度.Substring(4, 2) & "/" & j様式年度.Substring(6, 2))

                    ' Both sides of the range test are strings, so the comparison is textual. It
                    ' orders years correctly only when the bounds and N様式年度 share one fixed-width
                    ' date format.
                    If JISYFDW2(7, INDEX1) = "Y0801F" And JISYFDW2(3, INDEX1) = "07" And N様式年度 >= g開始年度 And N様式年度 <= g終了年度 Then

                        ' The prefecture comes from the argument, while the REC 08 and REC 09
                        ' lookups below filter on the record's own row 1.
                        w都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                        ' DIV becomes text here. Later tests such as w_DIV = 46 compare that text
                        ' with numbers, which works because Option Strict is off and the text
                        ' converts back to a number.
                        w_DIV = DIV
                        ' For year 2018, prefecture "13", insurer "123" and division 46 it is
                        ' "20180000001312346". Reading the year back through DateTime.Parse relies
                        ' on the date text round-tripping in the current culture. The insurer code
                        ' goes into the key as three digits, so "5" and "005" give the same key.
                        w主キー = System.DateTime.Parse(N様式年度).ToString("yyyy") & "000000" & w都道府県 & Val(JISYFDW2(2, INDEX1)).ToString("000") & Integer.Parse(w_DIV).ToString("00")

                        '保険者マスタから得るデータ
                        If ワーク有(JISYFDW2(2, INDEX1), "保険者マスタ", "HCD", "SEL=1") Then

                            ' PG takes the record's 80 data fields, rows 8 to 87. Divisions 46 to
                            ' 52 each use a nine-value block that starts at (DIV - 46) * 9, so DIV
                            ' 46 starts at PG(0) and DIV 52 at PG(54). PH and PI, fetched next,
                            ' come from the REC 08 and REC 09 records with the same NENDO, TCD and
                            ' HCD, and the search is given INDEX1 + 1 as its last argument. PH
                            ' supplies the blocks for DIV 53 (start 0) and DIV 54 (start 9), and
                            ' PI supplies only the input flags.
                            PG = {JISYFDW2(8, INDEX1), JISYFDW2(9, INDEX1), JISYFDW2(10, INDEX1), JISYFDW2(11, INDEX1), JISYFDW2(12, INDEX1), JISYFDW2(13, INDEX1), JISYFDW2(14, INDEX1), JISYFDW2(15, INDEX1), JISYFDW2(16, INDEX1), JISYFDW2(17, INDEX1), _
                                JISYFDW2(18, INDEX1), JISYFDW2(19, INDEX1), JISYFDW2(20, INDEX1), JISYFDW2(21, INDEX1), JISYFDW2(22, INDEX1), JISYFDW2(23, INDEX1), JISYFDW2(24, INDEX1), JISYFDW2(25, INDEX1), JISYFDW2(26, INDEX1), JISYFDW2(27, INDEX1), _
                                JISYFDW2(28, INDEX1), JISYFDW2(29, INDEX1), JISYFDW2(30, INDEX1), JISYFDW2(31, INDEX1), JISYFDW2(32, INDEX1), JISYFDW2(33, INDEX1), JISYFDW2(34, INDEX1), JISYFDW2(35, INDEX1), JISYFDW2(36, INDEX1), JISYFDW2(37, INDEX1), _
                                JISYFDW2(38, INDEX1), JISYFDW2(39, INDEX1), JISYFDW2(40, INDEX1), JISYFDW2(41, INDEX1), JISYFDW2(42, INDEX1), JISYFDW2(43, INDEX1), JISYFDW2(44, INDEX1), JISYFDW2(45, INDEX1), JISYFDW2(46, INDEX1), JISYFDW2(47, INDEX1), _
                                JISYFDW2(48, INDEX1), JISYFDW2(49, INDEX1), JISYFDW2(50, INDEX1), JISYFDW2(51, INDEX1), JISYFDW2(52, INDEX1), JISYFDW2(53, INDEX1), JISYFDW2(54, INDEX1), JISYFDW2(55, INDEX1), JISYFDW2(56, INDEX1), JISYFDW2(57, INDEX1), _
                                JISYFDW2(58, INDEX1), JISYFDW2(59, INDEX1), JISYFDW2(60, INDEX1), JISYFDW2(61, INDEX1), JISYFDW2(62, INDEX1), JISYFDW2(63, INDEX1), JISYFDW2(64, INDEX1), JISYFDW2(65, INDEX1), JISYFDW2(66, INDEX1), JISYFDW2(67, INDEX1), _
                                JISYFDW2(68, INDEX1), JISYFDW2(69, INDEX1), JISYFDW2(70, INDEX1), JISYFDW2(71, INDEX1), JISYFDW2(72, INDEX1), JISYFDW2(73, INDEX1), JISYFDW2(74, INDEX1), JISYFDW2(75, INDEX1), JISYFDW2(76, INDEX1), JISYFDW2(77, INDEX1), _
                                JISYFDW2(78, INDEX1), JISYFDW2(79, INDEX1), JISYFDW2(80, INDEX1), JISYFDW2(81, INDEX1), JISYFDW2(82, INDEX1), JISYFDW2(83, INDEX1), JISYFDW2(84, INDEX1), JISYFDW2(85, INDEX1), JISYFDW2(86, INDEX1), JISYFDW2(87, INDEX1)}

                            '附表収入額01合計現額
                            PH = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, INDEX1) & " AND TCD=" & JISYFDW2(1, INDEX1) & " AND HCD=" & JISYFDW2(2, INDEX1), INDEX1 + 1)

                            '附表支出額01合計現額
                            PI = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=09 AND NENDO=" & JISYFDW2(0, INDEX1) & " AND TCD=" & JISYFDW2(1, INDEX1) & " AND HCD=" & JISYFDW2(2, INDEX1), INDEX1 + 1)

                            '附表事業-区分02コード
                            w項目コード = If(w_DIV = 46, PG(0),
                                            If(w_DIV = 47, PG(9),
                                            If(w_DIV = 48, PG(18),
                                            If(w_DIV = 49, PG(27),
                                            If(w_DIV = 50, PG(36),
                                            If(w_DIV = 51, PG(45),
                                            If(w_DIV = 52, PG(54),
                                            If(w_DIV = 53, PH(0),
                                            If(w_DIV = 54, PH(9), " ")))))))))

                            'UPDATE
                            W1Sql = ""
                            ' In each block, offset 0 is the item code, offsets 1 to 5 go to J0011
                            ' to J0015, offset 6 to J0017, 7 to J0018 and 8 to J0019. For DIV 48
                            ' (start 18) that gives code PG(18), J0011 = PG(19), J0017 = PG(24) /
                            ' 100000 and J0019 = PG(26). The last fallback in each nested If is
                            ' never reached, because DIV only runs from 46 to 54.
                            W1Sql = W1Sql & "UPDATE JISY09F11"
                            W1Sql = W1Sql & "   SET "
                            W1Sql = W1Sql & "NENDO = '" & N様式年度 & "'"
                            W1Sql = W1Sql & ",TUKI = null"
                            ' TCD is written as a number, so a zero-padded prefecture such as "01"
                            ' becomes 1 here while CHKKEY keeps the text "01".
                            W1Sql = W1Sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is written unquoted as three digits, so insurer "5" becomes 005,
                            ' the same form used inside CHKKEY.
                            W1Sql = W1Sql & ",HCD = " & Val(JISYFDW2(2, INDEX1)).ToString("000")
                            W1Sql = W1Sql & ",DIV = " & DIV
                            ' CHKKEY is set to the value it is matched on, so an update leaves the
                            ' key as it was. Quotes are doubled in this and every other text value
                            ' to keep the SQL string literals intact.
                            W1Sql = W1Sql & ",CHKKEY = '" & w主キー.Replace("'", "''") & "'"

                            ' J0001 gets the whole trimmed item code, picked by the same division
                            ' table that produced w項目コード.
                            W1Sql = W1Sql & ",J0001 = '" & (If(w_DIV = 46, PG(0),
                                                            If(w_DIV = 47, PG(9),
                                                            If(w_DIV = 48, PG(18),
                                                            If(w_DIV = 49, PG(27),
                                                            If(w_DIV = 50, PG(36),
                                                            If(w_DIV = 51, PG(45),
                                                            If(w_DIV = 52, PG(54),
                                                            If(w_DIV = 53, PH(0),
                                                            If(w_DIV = 54, PH(9), " ")))))))))).Trim.Replace("'", "''") & "'"

                            ' J0002 to J0004 split the untrimmed code into three two-character
                            ' parts, so "010203" gives "01", "02" and "03". A non-blank code must
                            ' be at least six characters long; otherwise Substring throws and the
                            ' method leaves through the Catch.
                            W1Sql = W1Sql & ",J0002 = '" & If(w項目コード.Trim <> "", w項目コード.Substring(0, 2).Trim().Replace("'", "''"), "") & "'"
                            W1Sql = W1Sql & ",J0003 = '" & If(w項目コード.Trim <> "", w項目コード.Substring(2, 2).Trim().Replace("'", "''"), "") & "'"
                            W1Sql = W1Sql & ",J0004 = '" & If(w項目コード.Trim <> "", w項目コード.Substring(4, 2).Trim().Replace("'", "''"), "") & "'"

                            ' j様式年度 is always eight digits at this point, so whether a name is
                            ' looked up depends only on the item code being non-blank.
                            If j様式年度.Trim <> "" And w項目コード.Trim <> "" Then
                                ' The item name is read from 附表事業名 for the same date text, with 区分
                                ' fixed at 2 and the trimmed code. Quotes in the returned name are
                                ' doubled before it is embedded.
                                W1Sql = W1Sql & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & N様式年度 & "' AND 区分=2 AND CD='" & w項目コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                W1Sql = W1Sql & ",J0010 = ''"
                            End If

                            ' Numeric fields pass through Val, so a blank or non-numeric value
                            ' becomes 0 and only the leading number of a value is kept, as in
                            ' "12abc" giving 12.
                            W1Sql = W1Sql & ",J0011 = " & (If(w_DIV = 46, Val(PG(1)),
                                                            If(w_DIV = 47, Val(PG(10)),
                                                            If(w_DIV = 48, Val(PG(19)),
                                                            If(w_DIV = 49, Val(PG(28)),
                                                            If(w_DIV = 50, Val(PG(37)),
                                                            If(w_DIV = 51, Val(PG(46)),
                                                            If(w_DIV = 52, Val(PG(55)),
                                                            If(w_DIV = 53, Val(PH(1)),
                                                            If(w_DIV = 54, Val(PH(10)), 0))))))))))
                            W1Sql = W1Sql & ",J0012 = " & (If(w_DIV = 46, Val(PG(2)),
                                                            If(w_DIV = 47, Val(PG(11)),
                                                            If(w_DIV = 48, Val(PG(20)),
                                                            If(w_DIV = 49, Val(PG(29)),
                                                            If(w_DIV = 50, Val(PG(38)),
                                                            If(w_DIV = 51, Val(PG(47)),
                                                            If(w_DIV = 52, Val(PG(56)),
                                                            If(w_DIV = 53, Val(PH(2)),
                                                            If(w_DIV = 54, Val(PH(11)), 0))))))))))
                            W1Sql = W1Sql & ",J0013 = " & (If(w_DIV = 46, Val(PG(3)),
                                                            If(w_DIV = 47, Val(PG(12)),
                                                            If(w_DIV = 48, Val(PG(21)),
                                                            If(w_DIV = 49, Val(PG(30)),
                                                            If(w_DIV = 50, Val(PG(39)),
                                                            If(w_DIV = 51, Val(PG(48)),
                                                            If(w_DIV = 52, Val(PG(57)),
                                                            If(w_DIV = 53, Val(PH(3)),
                                                            If(w_DIV = 54, Val(PH(12)), 0))))))))))
                            W1Sql = W1Sql & ",J0014 = " & (If(w_DIV = 46, Val(PG(4)),
                                                            If(w_DIV = 47, Val(PG(13)),
                                                            If(w_DIV = 48, Val(PG(22)),
                                                            If(w_DIV = 49, Val(PG(31)),
                                                            If(w_DIV = 50, Val(PG(40)),
                                                            If(w_DIV = 51, Val(PG(49)),
                                                            If(w_DIV = 52, Val(PG(58)),
                                                            If(w_DIV = 53, Val(PH(4)),
                                                            If(w_DIV = 54, Val(PH(13)), 0))))))))))
                            W1Sql = W1Sql & ",J0015 = " & (If(w_DIV = 46, Val(PG(5)),
                                                            If(w_DIV = 47, Val(PG(14)),
                                                            If(w_DIV = 48, Val(PG(23)),
                                                            If(w_DIV = 49, Val(PG(32)),
                                                            If(w_DIV = 50, Val(PG(41)),
                                                            If(w_DIV = 51, Val(PG(50)),
                                                            If(w_DIV = 52, Val(PG(59)),
                                                            If(w_DIV = 53, Val(PH(5)),
                                                            If(w_DIV = 54, Val(PH(14)), 0))))))))))

                            ' J0016 has no source in the block and is written as 0 on every row.
                            W1Sql = W1Sql & ",J0016 = 0"

                            ' Offset 6 is scaled down by 100000, so 250000 is stored as 2.5.
                            W1Sql = W1Sql & ",J0017 = " & (If(w_DIV = 46, Val(PG(6)) / 100000,
                                                            If(w_DIV = 47, Val(PG(15)) / 100000,
                                                            If(w_DIV = 48, Val(PG(24)) / 100000,
                                                            If(w_DIV = 49, Val(PG(33)) / 100000,
                                                            If(w_DIV = 50, Val(PG(42)) / 100000,
                                                            If(w_DIV = 51, Val(PG(51)) / 100000,
                                                            If(w_DIV = 52, Val(PG(60)) / 100000,
                                                            If(w_DIV = 53, Val(PH(6)) / 100000,
                                                            If(w_DIV = 54, Val(PH(15)) / 100000, 0))))))))))
                            W1Sql = W1Sql & ",J0018 = " & (If(w_DIV = 46, Val(PG(7)),
                                                            If(w_DIV = 47, Val(PG(16)),
                                                            If(w_DIV = 48, Val(PG(25)),
                                                            If(w_DIV = 49, Val(PG(34)),
                                                            If(w_DIV = 50, Val(PG(43)),
                                                            If(w_DIV = 51, Val(PG(52)),
                                                            If(w_DIV = 52, Val(PG(61)),
                                                            If(w_DIV = 53, Val(PH(7)),
                                                            If(w_DIV = 54, Val(PH(16)), 0))))))))))
                            W1Sql = W1Sql & ",J0019 = " & (If(w_DIV = 46, Val(PG(8)),
                                                            If(w_DIV = 47, Val(PG(17)),
                                                            If(w_DIV = 48, Val(PG(26)),
                                                            If(w_DIV = 49, Val(PG(35)),
                                                            If(w_DIV = 50, Val(PG(44)),
                                                            If(w_DIV = 51, Val(PG(53)),
                                                            If(w_DIV = 52, Val(PG(62)),
                                                            If(w_DIV = 53, Val(PH(8)),
                                                            If(w_DIV = 54, Val(PH(17)), 0))))))))))
                            ' Only DIV 52, 53 and 54 carry an input flag, read from PI(9), PI(10)
                            ' and PI(11) of the REC 09 record; every other division stores 0.
                            W1Sql = W1Sql & ",入力フラグ = " & (If(w_DIV = 52, Val(PI(9)),
                                                             If(w_DIV = 53, Val(PI(10)),
                                                             If(w_DIV = 54, Val(PI(11)), 0))))
                            ' SEL is reset to 0 on every row this method writes, whichever
                            ' statement writes it.
                            W1Sql = W1Sql & ",SEL = 0"

                            ' CDATE is today's date, converted to text in the current culture and
                            ' quoted.
                            W1Sql = W1Sql & ",CDATE = '" & System.DateTime.Today & "'"

                            W1Sql = W1Sql & " WHERE "
                            ' CHKKEY alone picks the rows to change, so the update touches every
                            ' row carrying this year, prefecture, insurer and division key.
                            W1Sql = W1Sql & "CHKKEY = '" & w主キー.Replace("'", "''") & "'"

                            ' The result of ExecuteSql5 is read as a count. Zero or less means no
                            ' row carried this key yet, so the same values are inserted instead. A
                            ' row looks the same whichever statement wrote it only while both
                            ' statements stay in step.
                            If CInt(dbj.ExecuteSql5(W1Sql)) <= 0 Then

                                W1Sql = ""
                                ' The column list must stay in the same order as the VALUES list
                                ' built below, item by item.
                                W1Sql = W1Sql & "Insert Into JISY09F11"
                                W1Sql = W1Sql & "  ("
                                W1Sql = W1Sql & "NENDO"
                                W1Sql = W1Sql & ",TUKI"
                                W1Sql = W1Sql & ",TCD"
                                W1Sql = W1Sql & ",HCD"
                                W1Sql = W1Sql & ",DIV"
                                W1Sql = W1Sql & ",CHKKEY"
                                W1Sql = W1Sql & ",J0001"
                                W1Sql = W1Sql & ",J0002"
                                W1Sql = W1Sql & ",J0003"
                                W1Sql = W1Sql & ",J0004"
                                W1Sql = W1Sql & ",J0010"
                                W1Sql = W1Sql & ",J0011"
                                W1Sql = W1Sql & ",J0012"
                                W1Sql = W1Sql & ",J0013"
                                W1Sql = W1Sql & ",J0014"
                                W1Sql = W1Sql & ",J0015"
                                W1Sql = W1Sql & ",J0016"
                                W1Sql = W1Sql & ",J0017"
                                W1Sql = W1Sql & ",J0018"
                                W1Sql = W1Sql & ",J0019"
                                W1Sql = W1Sql & ",入力フラグ"
                                W1Sql = W1Sql & ",SEL"
                                W1Sql = W1Sql & ",CDATE"
                                W1Sql = W1Sql & ") Values  ("


                                ' Each value repeats the matching UPDATE expression in the same
                                ' order, so a change to one statement needs the same change in the
                                ' other.
                                W1Sql = W1Sql & " '" & N様式年度 & "'" 'NENDO
                                W1Sql = W1Sql & ", null" 'TUKI
                                W1Sql = W1Sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) 'TCD
                                W1Sql = W1Sql & "," & Val(JISYFDW2(2, INDEX1)).ToString("000") 'HCD
                                W1Sql = W1Sql & "," & DIV 'DIV
                                W1Sql = W1Sql & ",'" & w主キー.Replace("'", "''") & "'" 'CHKKEY

                                ' J0001 uses the same division table as in the update, trimmed and
                                ' with its quotes doubled.
                                W1Sql = W1Sql & ", '" & (If(w_DIV = 46, PG(0),
                                                            If(w_DIV = 47, PG(9),
                                                            If(w_DIV = 48, PG(18),
                                                            If(w_DIV = 49, PG(27),
                                                            If(w_DIV = 50, PG(36),
                                                            If(w_DIV = 51, PG(45),
                                                            If(w_DIV = 52, PG(54),
                                                            If(w_DIV = 53, PH(0),
                                                            If(w_DIV = 54, PH(9), " ")))))))))).Trim.Replace("'", "''") & "'" 'J0001

                                ' J0002 to J0004 follow the same rule as in the update, including
                                ' the six-character minimum for a non-blank item code.
                                W1Sql = W1Sql & ",'" & If(w項目コード.Trim <> "", w項目コード.Substring(0, 2).Trim.Replace("'", "''"), "") & "'" 'J0002
                                W1Sql = W1Sql & ",'" & If(w項目コード.Trim <> "", w項目コード.Substring(2, 2).Trim.Replace("'", "''"), "") & "'" 'J0003
                                W1Sql = W1Sql & ",'" & If(w項目コード.Trim <> "", w項目コード.Substring(4, 2).Trim.Replace("'", "''"), "") & "'" 'J0004
                                'J0010
                                If j様式年度.Trim <> "" And w項目コード.Trim <> "" Then
                                    ' The name lookup is the same as in the update: same year
                                    ' text, 区分 2 and trimmed code, with quotes doubled.
                                    W1Sql = W1Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & N様式年度 & "' AND 区分=2 AND CD='" & w項目コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    W1Sql = W1Sql & ",''"
                                End If

                                'J0011
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(1)),
                                                            If(w_DIV = 47, Val(PG(10)),
                                                            If(w_DIV = 48, Val(PG(19)),
                                                            If(w_DIV = 49, Val(PG(28)),
                                                            If(w_DIV = 50, Val(PG(37)),
                                                            If(w_DIV = 51, Val(PG(46)),
                                                            If(w_DIV = 52, Val(PG(55)),
                                                            If(w_DIV = 53, Val(PH(1)),
                                                            If(w_DIV = 54, Val(PH(10)), 0))))))))))
                                'J0012
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(2)),
                                                            If(w_DIV = 47, Val(PG(11)),
                                                            If(w_DIV = 48, Val(PG(20)),
                                                            If(w_DIV = 49, Val(PG(29)),
                                                            If(w_DIV = 50, Val(PG(38)),
                                                            If(w_DIV = 51, Val(PG(47)),
                                                            If(w_DIV = 52, Val(PG(56)),
                                                            If(w_DIV = 53, Val(PH(2)),
                                                            If(w_DIV = 54, Val(PH(11)), 0))))))))))
                                'J0013
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(3)),
                                                            If(w_DIV = 47, Val(PG(12)),
                                                            If(w_DIV = 48, Val(PG(21)),
                                                            If(w_DIV = 49, Val(PG(30)),
                                                            If(w_DIV = 50, Val(PG(39)),
                                                            If(w_DIV = 51, Val(PG(48)),
                                                            If(w_DIV = 52, Val(PG(57)),
                                                            If(w_DIV = 53, Val(PH(3)),
                                                            If(w_DIV = 54, Val(PH(12)), 0))))))))))
                                'J0014
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(4)),
                                                            If(w_DIV = 47, Val(PG(13)),
                                                            If(w_DIV = 48, Val(PG(22)),
                                                            If(w_DIV = 49, Val(PG(31)),
                                                            If(w_DIV = 50, Val(PG(40)),
                                                            If(w_DIV = 51, Val(PG(49)),
                                                            If(w_DIV = 52, Val(PG(58)),
                                                            If(w_DIV = 53, Val(PH(4)),
                                                            If(w_DIV = 54, Val(PH(13)), 0))))))))))
                                'J0015
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(5)),
                                                            If(w_DIV = 47, Val(PG(14)),
                                                            If(w_DIV = 48, Val(PG(23)),
                                                            If(w_DIV = 49, Val(PG(32)),
                                                            If(w_DIV = 50, Val(PG(41)),
                                                            If(w_DIV = 51, Val(PG(50)),
                                                            If(w_DIV = 52, Val(PG(59)),
                                                            If(w_DIV = 53, Val(PH(5)),
                                                            If(w_DIV = 54, Val(PH(14)), 0))))))))))
                                'J0016
                                W1Sql = W1Sql & ",0"
                                'J0017
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(6)) / 100000,
                                                            If(w_DIV = 47, Val(PG(15)) / 100000,
                                                            If(w_DIV = 48, Val(PG(24)) / 100000,
                                                            If(w_DIV = 49, Val(PG(33)) / 100000,
                                                            If(w_DIV = 50, Val(PG(42)) / 100000,
                                                            If(w_DIV = 51, Val(PG(51)) / 100000,
                                                            If(w_DIV = 52, Val(PG(60)) / 100000,
                                                            If(w_DIV = 53, Val(PH(6)) / 100000,
                                                            If(w_DIV = 54, Val(PH(15)) / 100000, 0))))))))))
                                'J0018
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(7)),
                                                            If(w_DIV = 47, Val(PG(16)),
                                                            If(w_DIV = 48, Val(PG(25)),
                                                            If(w_DIV = 49, Val(PG(34)),
                                                            If(w_DIV = 50, Val(PG(43)),
                                                            If(w_DIV = 51, Val(PG(52)),
                                                            If(w_DIV = 52, Val(PG(61)),
                                                            If(w_DIV = 53, Val(PH(7)),
                                                            If(w_DIV = 54, Val(PH(16)), 0))))))))))
                                'J0019
                                W1Sql = W1Sql & "," & (If(w_DIV = 46, Val(PG(8)),
                                                            If(w_DIV = 47, Val(PG(17)),
                                                            If(w_DIV = 48, Val(PG(26)),
                                                            If(w_DIV = 49, Val(PG(35)),
                                                            If(w_DIV = 50, Val(PG(44)),
                                                            If(w_DIV = 51, Val(PG(53)),
                                                            If(w_DIV = 52, Val(PG(62)),
                                                            If(w_DIV = 53, Val(PH(8)),
                                                            If(w_DIV = 54, Val(PH(17)), 0))))))))))

                                '入力フラグ
                                W1Sql = W1Sql & "," & (If(w_DIV = 52, Val(PI(9)),
                                                    If(w_DIV = 53, Val(PI(10)),
                                                    If(w_DIV = 54, Val(PI(11)), 0))))
                                'SEL
                                W1Sql = W1Sql & ",0"
                                ' CDATE is again today's date as culture-formatted text, matching
                                ' what the update would have written.
                                W1Sql = W1Sql & ", '" & System.DateTime.Today & "'"

                                W1Sql = W1Sql & ")"

                                If CInt(dbj.ExecuteSql5(W1Sql)) <= 0 Then


                                End If
                            End If

                        End If
                    End If

                Next
            Next

        Catch ex As Exception
            ' Any failure, such as a date that will not parse or an item code that is too short,
            ' is rethrown with the method name in front and the original kept as the inner
            ' exception.
            Throw New Exception("DJIY0801F14 " & ex.Message, ex)
        End Try

        ' Reached only when both loops finish without an exception.
        DJIY0801F14 = True

    End Function

End Class
