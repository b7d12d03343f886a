' Copies Y07031F form data from the shared two-dimensional array JISYFDW2 into table JISY08F31,
' writing one table row for each qualifying form row and each division number from 1 to 18. Form
' rows run along the array's second dimension and are read until the first row with a blank column
' 0. Only record 01 rows whose year is in the given range and whose insurer code passes the ワーク有
' check are written. Divisions 1 to 7 take their fields from the row's own columns, and divisions
' 8 to 18 take them from the matching record 02, 03 and 04 rows fetched through ワーク参照1. Each
' target row is found by a built CHKKEY: an UPDATE runs first, and an INSERT with the same values
' follows when nothing was updated.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '''2011/2/10　'移行
    Public Function DJIY07031F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when the array is missing. Any error inside the Try is
        ' rethrown rather than returned as False.
        DJIY07031F11 = False
        Try
            ' Without the work array there is nothing to copy, so the function exits at once and
            ' writes nothing.
            If JISYFDW2 Is Nothing Then
                DJIY07031F11 = False
                Exit Function
            End If
            ' U holds the value returned by each ExecuteSql5 call. Only the UPDATE's result is
            ' checked, to choose whether to insert.
            Dim U As Integer
            Dim sql As String = ""
            Dim I As Integer
            Dim DIV As Integer
            ' The division loop is the outer loop, so the whole array is scanned 18 times. Each
            ' pass writes one division for every qualifying row, and the lookups of records 02 to
            ' 04 are repeated on each pass.
            For DIV = 1 To 18            '明細数
                For I = 0 To JISYFDW2.GetLength(1) - 1
                    ' Exit For leaves only the row loop, so a blank or Nothing year column ends
                    ' this division's pass and the next division starts again from row 0. Rows
                    ' after the first blank one are never read.
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then Exit For
                    ' D2 holds the 80 values in columns 8 to 87, so D2(k) is column k+8. In groups
                    ' of ten, divisions 1 to 7 use offsets 0, 10, ... 60. The eighth group (D2(70)
                    ' to D2(79)) is not read by any division.
                    Dim D2 As String() = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I),
                                          JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I),
                                          JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I),
                                          JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I),
                                          JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I),
                                          JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I),
                                          JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I),
                                          JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}         'DBﾃﾞｰﾀ用
                    ' The two-digit year in column 0 becomes the first day of that year. For
                    ' example "11" gives 2011 and then "20110101". Val returns 0 for non-numeric
                    ' text, which would give "20000101".
                    Dim h開始年月 As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    ' The date is parsed and turned back into text in the current culture's date
                    ' format, for example a Japanese culture gives "2011/01/01 0:00:00". The range
                    ' test that follows compares this text with g開始年度 and g終了年度 as strings, so the
                    ' bounds must be passed in the same textual form or the order will not match
                    ' the years.
                    Dim h年度 As String = CStr(System.DateTime.Parse(h開始年月.Substring(0, 4) & "/" & h開始年月.Substring(4, 2) & "/" & h開始年月.Substring(6, 2)))

                    'Y07031F
                    If JISYFDW2(7, I) = "Y07031F" And JISYFDW2(3, I) = "01" And h年度 >= g開始年度 And h年度 <= g終了年度 Then
                        ' The code gets here only for rows whose column 7 is "Y07031F", whose
                        ' column 3 is "01" and whose year text lies in the range. The prefecture
                        ' code is used as given in the key but through Val in the TCD column, so
                        ' "13" and "013" give different keys while both write TCD 13.
                        Dim h都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The loop counter becomes text, for example "5". Option Strict Off lets
                        ' the later comparisons such as h分割No = 8 convert it back to a number.
                        Dim h分割No As String = DIV
                        ' For example 2011, "13", "001" and division 5 give "20110000001300105".
                        ' This key is the only match criterion for the update. The insurer code goes
                        ' into the key as three digits, so "5" and "005" give the same key.
                        Dim h連番 As String = System.DateTime.Parse(h年度).ToString("yyyy") & "000000" & h都道府県番号 & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(h分割No).ToString("00")
                        '2011/02/16 追加
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' These three lookups fetch records 02, 03 and 04 for the same year
                            ' (NENDO), TCD and HCD as the current record 01 row, with I + 1 passed
                            ' through. The filter values go in unquoted, straight from the array.
                            ' R02 serves divisions 8 and 9, R03 divisions 10 to 16, and R04
                            ' divisions 17 and 18.
                            Dim R02 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            Dim R03 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            Dim R04 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' The business code is the first field of the division's ten-field
                            ' group. Divisions 1 to 7 use D2 offset (DIV - 1) * 10, divisions 8
                            ' and 9 use R02 offsets 0 and 10, and so on. For example division 12
                            ' reads R03(20), and its other fields are R03(21) to R03(29). The " "
                            ' fallback is only reached for a division outside 1 to 18.
                            Dim j事業コード As String = If(h分割No = 1, D2(0), If(h分割No = 2, D2(10), If(h分割No = 3, D2(20), If(h分割No = 4, D2(30), If(h分割No = 5, D2(40), If(h分割No = 6, D2(50), If(h分割No = 7, D2(60), If(h分割No = 8, R02(0), If(h分割No = 9, R02(10), If(h分割No = 10, R03(0), If(h分割No = 11, R03(10), If(h分割No = 12, R03(20), If(h分割No = 13, R03(30), If(h分割No = 14, R03(40), If(h分割No = 15, R03(50), If(h分割No = 16, R03(60), If(h分割No = 17, R04(0), If(h分割No = 18, R04(10), " "))))))))))))))))))
                            ' The UPDATE sets every column, including the key columns, so a
                            ' matched row is fully overwritten with the current values.
                            sql = ""
                            sql &= "UPDATE JISY08F31"
                            sql &= "   SET "
                            sql &= "NENDO = '" & h年度 & "'"
                            ' TUKI is always written as NULL in both the UPDATE and the INSERT.
                            sql &= ",TUKI = " & "null"
                            sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD goes in unquoted as three-digit text, so the database reads it
                            ' as a numeric literal.
                            sql &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            sql &= ",DIV = " & DIV
                            sql &= ",CHKKEY = '" & Replace(h連番, "'", "''") & "'"
                            ' J0001 repeats the division's full business code with its spaces
                            ' trimmed. Each quote is doubled so that a code holding an apostrophe
                            ' does not end the SQL string early.
                            sql &= ",J0001 = '" & Replace(CStr(If(h分割No = 1, D2(0), If(h分割No = 2, D2(10), If(h分割No = 3, D2(20), If(h分割No = 4, D2(30), If(h分割No = 5, D2(40), If(h分割No = 6, D2(50), If(h分割No = 7, D2(60), If(h分割No = 8, R02(0), If(h分割No = 9, R02(10), If(h分割No = 10, R03(0), If(h分割No = 11, R03(10), If(h分割No = 12, R03(20), If(h分割No = 13, R03(30), If(h分割No = 14, R03(40), If(h分割No = 15, R03(50), If(h分割No = 16, R03(60), If(h分割No = 17, R04(0), If(h分割No = 18, R04(10), " "))))))))))))))))))).Trim, "'", "''") & "'"
                            ' The untrimmed code is split by position into three two-character
                            ' parts in J0002 to J0004, for example "010203" gives "01", "02" and
                            ' "03". A non-blank code shorter than six characters makes Substring
                            ' throw, which the Catch turns into this function's exception. A blank
                            ' code gives three empty strings.
                            sql &= ",J0002 = '" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(0, 2).Trim, ""), "'", "''") & "'"
                            sql &= ",J0003 = '" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(2, 2).Trim, ""), "'", "''") & "'"
                            sql &= ",J0004 = '" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(4, 2).Trim, ""), "'", "''") & "'"
                            ' The name is looked up only for a non-blank code. h開始年月 is built from
                            ' a formatted number and is therefore never blank.
                            If h開始年月.Trim <> "" And j事業コード.Trim <> "" Then
                                ' The name comes from Refer on 附表事業名, matched by the year text, 区分
                                ' 2 and the trimmed code, and it is escaped again before being
                                ' written to J0010.
                                sql &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & h年度 & "' AND 区分=2 AND CD='" & Replace(j事業コード.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                sql &= ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take group offsets 1 to 9 in order. Val turns blank
                            ' or non-numeric text into 0, so these numeric columns always get a
                            ' number.
                            sql &= ",J0011 = " & If(h分割No = 1, Val(D2(1)), If(h分割No = 2, Val(D2(11)), If(h分割No = 3, Val(D2(21)), If(h分割No = 4, Val(D2(31)), If(h分割No = 5, Val(D2(41)), If(h分割No = 6, Val(D2(51)), If(h分割No = 7, Val(D2(61)), If(h分割No = 8, Val(R02(1)), If(h分割No = 9, Val(R02(11)), If(h分割No = 10, Val(R03(1)), If(h分割No = 11, Val(R03(11)), If(h分割No = 12, Val(R03(21)), If(h分割No = 13, Val(R03(31)), If(h分割No = 14, Val(R03(41)), If(h分割No = 15, Val(R03(51)), If(h分割No = 16, Val(R03(61)), If(h分割No = 17, Val(R04(1)), If(h分割No = 18, Val(R04(11)), 0))))))))))))))))))
                            sql &= ",J0012 = " & If(h分割No = 1, Val(D2(2)), If(h分割No = 2, Val(D2(12)), If(h分割No = 3, Val(D2(22)), If(h分割No = 4, Val(D2(32)), If(h分割No = 5, Val(D2(42)), If(h分割No = 6, Val(D2(52)), If(h分割No = 7, Val(D2(62)), If(h分割No = 8, Val(R02(2)), If(h分割No = 9, Val(R02(12)), If(h分割No = 10, Val(R03(2)), If(h分割No = 11, Val(R03(12)), If(h分割No = 12, Val(R03(22)), If(h分割No = 13, Val(R03(32)), If(h分割No = 14, Val(R03(42)), If(h分割No = 15, Val(R03(52)), If(h分割No = 16, Val(R03(62)), If(h分割No = 17, Val(R04(2)), If(h分割No = 18, Val(R04(12)), 0))))))))))))))))))
                            sql &= ",J0013 = " & If(h分割No = 1, Val(D2(3)), If(h分割No = 2, Val(D2(13)), If(h分割No = 3, Val(D2(23)), If(h分割No = 4, Val(D2(33)), If(h分割No = 5, Val(D2(43)), If(h分割No = 6, Val(D2(53)), If(h分割No = 7, Val(D2(63)), If(h分割No = 8, Val(R02(3)), If(h分割No = 9, Val(R02(13)), If(h分割No = 10, Val(R03(3)), If(h分割No = 11, Val(R03(13)), If(h分割No = 12, Val(R03(23)), If(h分割No = 13, Val(R03(33)), If(h分割No = 14, Val(R03(43)), If(h分割No = 15, Val(R03(53)), If(h分割No = 16, Val(R03(63)), If(h分割No = 17, Val(R04(3)), If(h分割No = 18, Val(R04(13)), 0))))))))))))))))))
                            sql &= ",J0014 = " & If(h分割No = 1, Val(D2(4)), If(h分割No = 2, Val(D2(14)), If(h分割No = 3, Val(D2(24)), If(h分割No = 4, Val(D2(34)), If(h分割No = 5, Val(D2(44)), If(h分割No = 6, Val(D2(54)), If(h分割No = 7, Val(D2(64)), If(h分割No = 8, Val(R02(4)), If(h分割No = 9, Val(R02(14)), If(h分割No = 10, Val(R03(4)), If(h分割No = 11, Val(R03(14)), If(h分割No = 12, Val(R03(24)), If(h分割No = 13, Val(R03(34)), If(h分割No = 14, Val(R03(44)), If(h分割No = 15, Val(R03(54)), If(h分割No = 16, Val(R03(64)), If(h分割No = 17, Val(R04(4)), If(h分割No = 18, Val(R04(14)), 0))))))))))))))))))
                            sql &= ",J0015 = " & If(h分割No = 1, Val(D2(5)), If(h分割No = 2, Val(D2(15)), If(h分割No = 3, Val(D2(25)), If(h分割No = 4, Val(D2(35)), If(h分割No = 5, Val(D2(45)), If(h分割No = 6, Val(D2(55)), If(h分割No = 7, Val(D2(65)), If(h分割No = 8, Val(R02(5)), If(h分割No = 9, Val(R02(15)), If(h分割No = 10, Val(R03(5)), If(h分割No = 11, Val(R03(15)), If(h分割No = 12, Val(R03(25)), If(h分割No = 13, Val(R03(35)), If(h分割No = 14, Val(R03(45)), If(h分割No = 15, Val(R03(55)), If(h分割No = 16, Val(R03(65)), If(h分割No = 17, Val(R04(5)), If(h分割No = 18, Val(R04(15)), 0))))))))))))))))))
                            sql &= ",J0016 = " & If(h分割No = 1, Val(D2(6)), If(h分割No = 2, Val(D2(16)), If(h分割No = 3, Val(D2(26)), If(h分割No = 4, Val(D2(36)), If(h分割No = 5, Val(D2(46)), If(h分割No = 6, Val(D2(56)), If(h分割No = 7, Val(D2(66)), If(h分割No = 8, Val(R02(6)), If(h分割No = 9, Val(R02(16)), If(h分割No = 10, Val(R03(6)), If(h分割No = 11, Val(R03(16)), If(h分割No = 12, Val(R03(26)), If(h分割No = 13, Val(R03(36)), If(h分割No = 14, Val(R03(46)), If(h分割No = 15, Val(R03(56)), If(h分割No = 16, Val(R03(66)), If(h分割No = 17, Val(R04(6)), If(h分割No = 18, Val(R04(16)), 0))))))))))))))))))
                            ' J0017 alone is scaled down by 100000, for example a stored "1234567"
                            ' is written as 12.34567. The Double is turned into text in the
                            ' current culture, the same as the other numbers.
                            sql &= ",J0017 = " & If(h分割No = 1, Val(D2(7)) / 100000, If(h分割No = 2, Val(D2(17)) / 100000, If(h分割No = 3, Val(D2(27)) / 100000, If(h分割No = 4, Val(D2(37)) / 100000, If(h分割No = 5, Val(D2(47)) / 100000, If(h分割No = 6, Val(D2(57)) / 100000, If(h分割No = 7, Val(D2(67)) / 100000, If(h分割No = 8, Val(R02(7)) / 100000, If(h分割No = 9, Val(R02(17)) / 100000, If(h分割No = 10, Val(R03(7)) / 100000, If(h分割No = 11, Val(R03(17)) / 100000, If(h分割No = 12, Val(R03(27)) / 100000, If(h分割No = 13, Val(R03(37)) / 100000, If(h分割No = 14, Val(R03(47)) / 100000, If(h分割No = 15, Val(R03(57)) / 100000, If(h分割No = 16, Val(R03(67)) / 100000, If(h分割No = 17, Val(R04(7)) / 100000, If(h分割No = 18, Val(R04(17)) / 100000, 0))))))))))))))))))
                            sql &= ",J0018 = " & If(h分割No = 1, Val(D2(8)), If(h分割No = 2, Val(D2(18)), If(h分割No = 3, Val(D2(28)), If(h分割No = 4, Val(D2(38)), If(h分割No = 5, Val(D2(48)), If(h分割No = 6, Val(D2(58)), If(h分割No = 7, Val(D2(68)), If(h分割No = 8, Val(R02(8)), If(h分割No = 9, Val(R02(18)), If(h分割No = 10, Val(R03(8)), If(h分割No = 11, Val(R03(18)), If(h分割No = 12, Val(R03(28)), If(h分割No = 13, Val(R03(38)), If(h分割No = 14, Val(R03(48)), If(h分割No = 15, Val(R03(58)), If(h分割No = 16, Val(R03(68)), If(h分割No = 17, Val(R04(8)), If(h分割No = 18, Val(R04(18)), 0))))))))))))))))))
                            sql &= ",J0019 = " & If(h分割No = 1, Val(D2(9)), If(h分割No = 2, Val(D2(19)), If(h分割No = 3, Val(D2(29)), If(h分割No = 4, Val(D2(39)), If(h分割No = 5, Val(D2(49)), If(h分割No = 6, Val(D2(59)), If(h分割No = 7, Val(D2(69)), If(h分割No = 8, Val(R02(9)), If(h分割No = 9, Val(R02(19)), If(h分割No = 10, Val(R03(9)), If(h分割No = 11, Val(R03(19)), If(h分割No = 12, Val(R03(29)), If(h分割No = 13, Val(R03(39)), If(h分割No = 14, Val(R03(49)), If(h分割No = 15, Val(R03(59)), If(h分割No = 16, Val(R03(69)), If(h分割No = 17, Val(R04(9)), If(h分割No = 18, Val(R04(19)), 0))))))))))))))))))
                            ' Both the UPDATE and the INSERT reset SEL to 0.
                            sql &= ",SEL = 0"
                            ' CDATE gets today's date as current-culture text in quotes, with no
                            ' time of day.
                            sql &= ",CDATE = '" & System.DateTime.Today & "'"
                            '2011/02/16 追加
                            sql &= " WHERE "
                            ' The WHERE clause uses CHKKEY alone, so the key must be unique per
                            ' year, prefecture, insurer and division for this upsert to touch a
                            ' single row.
                            sql &= "CHKKEY = '" & Replace(h連番, "'", "''") & "'"
                            ' The return value is treated as the number of updated rows. Zero or
                            ' less means no row had this key yet.
                            U = dbj.ExecuteSql5(sql)
                            If U <= 0 Then
                                sql = ""
                                ' The INSERT lists the columns in the same order as the UPDATE and
                                ' builds each value with the same expression, so a new row matches
                                ' what an update would have written.
                                sql &= "Insert Into JISY08F31"
                                sql &= "  ("
                                sql &= "NENDO"
                                sql &= ",TUKI"
                                sql &= ",TCD"
                                sql &= ",HCD"
                                sql &= ",DIV"
                                sql &= ",CHKKEY"
                                sql &= ",J0001"
                                sql &= ",J0002"
                                sql &= ",J0003"
                                sql &= ",J0004"
                                sql &= ",J0010"
                                sql &= ",J0011"
                                sql &= ",J0012"
                                sql &= ",J0013"
                                sql &= ",J0014"
                                sql &= ",J0015"
                                sql &= ",J0016"
                                sql &= ",J0017"
                                sql &= ",J0018"
                                sql &= ",J0019"
                                sql &= ",SEL"
                                sql &= ",CDATE"
                                sql &= ") Values  ("
                                ' The year text is quoted exactly as in the UPDATE, so a later run
                                ' with the same key finds this row.
                                sql &= " '" & h年度 & "'"
                                sql &= ", null"
                                sql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' The insurer code uses the same three-digit formatting as the key
                                ' and the UPDATE.
                                sql &= "," & Val(JISYFDW2(2, I)).ToString("000")
                                sql &= "," & DIV
                                sql &= ",'" & Replace(h連番, "'", "''") & "'"
                                ' These lines build the same trimmed and escaped code, three
                                ' position-based parts and looked-up name as the UPDATE, with the
                                ' same rule about codes shorter than six characters.
                                sql &= ", '" & Replace(CStr(If(h分割No = 1, D2(0), If(h分割No = 2, D2(10), If(h分割No = 3, D2(20), If(h分割No = 4, D2(30), If(h分割No = 5, D2(40), If(h分割No = 6, D2(50), If(h分割No = 7, D2(60), If(h分割No = 8, R02(0), If(h分割No = 9, R02(10), If(h分割No = 10, R03(0), If(h分割No = 11, R03(10), If(h分割No = 12, R03(20), If(h分割No = 13, R03(30), If(h分割No = 14, R03(40), If(h分割No = 15, R03(50), If(h分割No = 16, R03(60), If(h分割No = 17, R04(0), If(h分割No = 18, R04(10), " "))))))))))))))))))).Trim, "'", "''") & "'"
                                sql &= ",'" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(0, 2).Trim, ""), "'", "''") & "'"
                                sql &= ",'" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(2, 2).Trim, ""), "'", "''") & "'"
                                sql &= ",'" & Replace(If(j事業コード.Trim <> "", j事業コード.Substring(4, 2).Trim, ""), "'", "''") & "'"
                                If h開始年月.Trim <> "" And j事業コード.Trim <> "" Then
                                    sql &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & h年度 & "' AND 区分=2 AND CD='" & Replace(j事業コード.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sql &= ",''"
                                End If
                                ' These nine values follow the UPDATE's mapping: offsets 1 to 9 of
                                ' the division's group, read through Val.
                                sql &= "," & If(h分割No = 1, Val(D2(1)), If(h分割No = 2, Val(D2(11)), If(h分割No = 3, Val(D2(21)), If(h分割No = 4, Val(D2(31)), If(h分割No = 5, Val(D2(41)), If(h分割No = 6, Val(D2(51)), If(h分割No = 7, Val(D2(61)), If(h分割No = 8, Val(R02(1)), If(h分割No = 9, Val(R02(11)), If(h分割No = 10, Val(R03(1)), If(h分割No = 11, Val(R03(11)), If(h分割No = 12, Val(R03(21)), If(h分割No = 13, Val(R03(31)), If(h分割No = 14, Val(R03(41)), If(h分割No = 15, Val(R03(51)), If(h分割No = 16, Val(R03(61)), If(h分割No = 17, Val(R04(1)), If(h分割No = 18, Val(R04(11)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(2)), If(h分割No = 2, Val(D2(12)), If(h分割No = 3, Val(D2(22)), If(h分割No = 4, Val(D2(32)), If(h分割No = 5, Val(D2(42)), If(h分割No = 6, Val(D2(52)), If(h分割No = 7, Val(D2(62)), If(h分割No = 8, Val(R02(2)), If(h分割No = 9, Val(R02(12)), If(h分割No = 10, Val(R03(2)), If(h分割No = 11, Val(R03(12)), If(h分割No = 12, Val(R03(22)), If(h分割No = 13, Val(R03(32)), If(h分割No = 14, Val(R03(42)), If(h分割No = 15, Val(R03(52)), If(h分割No = 16, Val(R03(62)), If(h分割No = 17, Val(R04(2)), If(h分割No = 18, Val(R04(12)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(3)), If(h分割No = 2, Val(D2(13)), If(h分割No = 3, Val(D2(23)), If(h分割No = 4, Val(D2(33)), If(h分割No = 5, Val(D2(43)), If(h分割No = 6, Val(D2(53)), If(h分割No = 7, Val(D2(63)), If(h分割No = 8, Val(R02(3)), If(h分割No = 9, Val(R02(13)), If(h分割No = 10, Val(R03(3)), If(h分割No = 11, Val(R03(13)), If(h分割No = 12, Val(R03(23)), If(h分割No = 13, Val(R03(33)), If(h分割No = 14, Val(R03(43)), If(h分割No = 15, Val(R03(53)), If(h分割No = 16, Val(R03(63)), If(h分割No = 17, Val(R04(3)), If(h分割No = 18, Val(R04(13)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(4)), If(h分割No = 2, Val(D2(14)), If(h分割No = 3, Val(D2(24)), If(h分割No = 4, Val(D2(34)), If(h分割No = 5, Val(D2(44)), If(h分割No = 6, Val(D2(54)), If(h分割No = 7, Val(D2(64)), If(h分割No = 8, Val(R02(4)), If(h分割No = 9, Val(R02(14)), If(h分割No = 10, Val(R03(4)), If(h分割No = 11, Val(R03(14)), If(h分割No = 12, Val(R03(24)), If(h分割No = 13, Val(R03(34)), If(h分割No = 14, Val(R03(44)), If(h分割No = 15, Val(R03(54)), If(h分割No = 16, Val(R03(64)), If(h分割No = 17, Val(R04(4)), If(h分割No = 18, Val(R04(14)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(5)), If(h分割No = 2, Val(D2(15)), If(h分割No = 3, Val(D2(25)), If(h分割No = 4, Val(D2(35)), If(h分割No = 5, Val(D2(45)), If(h分割No = 6, Val(D2(55)), If(h分割No = 7, Val(D2(65)), If(h分割No = 8, Val(R02(5)), If(h分割No = 9, Val(R02(15)), If(h分割No = 10, Val(R03(5)), If(h分割No = 11, Val(R03(15)), If(h分割No = 12, Val(R03(25)), If(h分割No = 13, Val(R03(35)), If(h分割No = 14, Val(R03(45)), If(h分割No = 15, Val(R03(55)), If(h分割No = 16, Val(R03(65)), If(h分割No = 17, Val(R04(5)), If(h分割No = 18, Val(R04(15)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(6)), If(h分割No = 2, Val(D2(16)), If(h分割No = 3, Val(D2(26)), If(h分割No = 4, Val(D2(36)), If(h分割No = 5, Val(D2(46)), If(h分割No = 6, Val(D2(56)), If(h分割No = 7, Val(D2(66)), If(h分割No = 8, Val(R02(6)), If(h分割No = 9, Val(R02(16)), If(h分割No = 10, Val(R03(6)), If(h分割No = 11, Val(R03(16)), If(h分割No = 12, Val(R03(26)), If(h分割No = 13, Val(R03(36)), If(h分割No = 14, Val(R03(46)), If(h分割No = 15, Val(R03(56)), If(h分割No = 16, Val(R03(66)), If(h分割No = 17, Val(R04(6)), If(h分割No = 18, Val(R04(16)), 0))))))))))))))))))
                                ' This value is scaled by 100000 here as well, so an inserted row
                                ' and an updated row hold the same J0017.
                                sql &= "," & If(h分割No = 1, Val(D2(7)) / 100000, If(h分割No = 2, Val(D2(17)) / 100000, If(h分割No = 3, Val(D2(27)) / 100000, If(h分割No = 4, Val(D2(37)) / 100000, If(h分割No = 5, Val(D2(47)) / 100000, If(h分割No = 6, Val(D2(57)) / 100000, If(h分割No = 7, Val(D2(67)) / 100000, If(h分割No = 8, Val(R02(7)) / 100000, If(h分割No = 9, Val(R02(17)) / 100000, If(h分割No = 10, Val(R03(7)) / 100000, If(h分割No = 11, Val(R03(17)) / 100000, If(h分割No = 12, Val(R03(27)) / 100000, If(h分割No = 13, Val(R03(37)) / 100000, If(h分割No = 14, Val(R03(47)) / 100000, If(h分割No = 15, Val(R03(57)) / 100000, If(h分割No = 16, Val(R03(67)) / 100000, If(h分割No = 17, Val(R04(7)) / 100000, If(h分割No = 18, Val(R04(17)) / 100000, 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(8)), If(h分割No = 2, Val(D2(18)), If(h分割No = 3, Val(D2(28)), If(h分割No = 4, Val(D2(38)), If(h分割No = 5, Val(D2(48)), If(h分割No = 6, Val(D2(58)), If(h分割No = 7, Val(D2(68)), If(h分割No = 8, Val(R02(8)), If(h分割No = 9, Val(R02(18)), If(h分割No = 10, Val(R03(8)), If(h分割No = 11, Val(R03(18)), If(h分割No = 12, Val(R03(28)), If(h分割No = 13, Val(R03(38)), If(h分割No = 14, Val(R03(48)), If(h分割No = 15, Val(R03(58)), If(h分割No = 16, Val(R03(68)), If(h分割No = 17, Val(R04(8)), If(h分割No = 18, Val(R04(18)), 0))))))))))))))))))
                                sql &= "," & If(h分割No = 1, Val(D2(9)), If(h分割No = 2, Val(D2(19)), If(h分割No = 3, Val(D2(29)), If(h分割No = 4, Val(D2(39)), If(h分割No = 5, Val(D2(49)), If(h分割No = 6, Val(D2(59)), If(h分割No = 7, Val(D2(69)), If(h分割No = 8, Val(R02(9)), If(h分割No = 9, Val(R02(19)), If(h分割No = 10, Val(R03(9)), If(h分割No = 11, Val(R03(19)), If(h分割No = 12, Val(R03(29)), If(h分割No = 13, Val(R03(39)), If(h分割No = 14, Val(R03(49)), If(h分割No = 15, Val(R03(59)), If(h分割No = 16, Val(R03(69)), If(h分割No = 17, Val(R04(9)), If(h分割No = 18, Val(R04(19)), 0))))))))))))))))))
                                ' A new row starts with SEL 0, the same as an updated one.
                                sql &= "," & "0"
                                sql &= ", '" & System.DateTime.Today & "'"
                                sql &= ")"
                                ' The INSERT's result is stored in U but not checked. A failure
                                ' shows up only as an exception.
                                U = dbj.ExecuteSql5(sql)
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any failure is rethrown with the function name in front of the message and the first
            ' exception kept as the inner one. Rows already written before the failure stay
            ' written.
            Throw New Exception("DJIY07031F11 " & ex.Message, ex)
        End Try
        ' True is returned whenever the loops end, even if no row qualified.
        DJIY07031F11 = True
    End Function


End Class
