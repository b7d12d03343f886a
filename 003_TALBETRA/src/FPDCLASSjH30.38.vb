' Upserts yearly plan-cost rows into table JISY07001 from the shared two-dimensional work array
' JISYFDW2, which holds one record per column and must be filled before DJIY0600311 runs. Each
' record with form Y06003, division 01 and a year inside the given bounds is paired with a second
' REC=02 record fetched through ワーク参照1. Each business code in the record is given a name through
' Refer. A row key CHKKEY is built from year, prefecture, insurer and division, and an UPDATE on
' that key is tried first. An INSERT with the same values follows only when the update reports
' nothing, and any failure is rethrown with the method name prefixed.
Partial Public Class FPDCLASSjH30

    '**********************************
    '　自動実行処理（実行スケジュール）
    '**********************************
    ''' <summary>自動実行処理（実行スケジュール）</summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <returns>戻り　True:成功/False:失敗</returns>
    ''' <remarks></remarks>
    Public Function DJIY0600311(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False so that the early return for a missing work array reports
        ' failure. It becomes True only after the loop completes. Errors never turn into a False
        ' result: they leave through the Catch as a rethrown exception, so a caller sees False
        ' only when JISYFDW2 is Nothing.
        DJIY0600311 = False

        ' Every record's database work runs inside this one block. A failure on any record
        ' therefore ends processing of all later records, while rows already written for earlier
        ' records remain as they were written.
        Try
            '明細データは保険者寄せ済前提
            If JISYFDW2 Is Nothing Then
                '明細データなし
                Return False
            End If

            ' One buffer is reused for every statement. It is reset to empty before each UPDATE
            ' and again before each INSERT, so text from an earlier statement never carries into
            ' the next one.
            Dim SqlStr As String = ""

            '年度が範囲内のときのみ
            For i As Integer = 0 To (JISYFDW2.GetLength(1) - 1)

                ' The first record whose year cell is Nothing or empty ends the whole loop, not
                ' just this pass. Records are therefore expected to be packed from column 0
                ' without gaps, and any filled column after a blank one is never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' Val reads the year cell and 2000 is added, then the result is padded to four
                ' digits and January 1 is appended in yyyyMMdd form. A cell of "23" gives 2023 and
                ' "20230101", a cell of "5" gives "20050101", and a non-numeric cell gives 0 and
                ' so "20000101". This text always has eight characters, so the Trim tests on it
                ' further down never see it blank.
                Dim sWk事業開始年月 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The eight characters are split into yyyy/MM/dd text and parsed. The resulting
                ' Date is assigned to a String, so VB converts it back using the current culture's
                ' short date form, leaving out the time part because it is midnight. Under a
                ' yyyy/MM/dd culture the result is "2023/01/01". This text goes into NENDO, into
                ' every Refer filter and into the range test, so all of them follow the machine's
                ' culture.
                Dim sWk事業開始年度 As String = DateTime.Parse(sWk事業開始年月.Substring(0, 4) & "/" & sWk事業開始年月.Substring(4, 2) & "/" & sWk事業開始年月.Substring(6, 2))

                '様式=Y06003, DIV-01
                If JISYFDW2(7, i) = "Y06003" And JISYFDW2(3, i) = "01" And _
                sWk事業開始年度 >= g開始年度 And _
                sWk事業開始年度 <= g終了年度 Then

                    ' Reached only when the form id is Y06003, the division cell is 01 and the
                    ' year text lies between the two bounds. The bounds are compared as strings,
                    ' not dates, so g開始年度 and g終了年度 must be in the same text form as the converted
                    ' year, e.g. "2022/01/01" <= "2023/01/01" <= "2024/01/01". The tests are
                    ' joined with And rather than AndAlso, so all of them are evaluated. The
                    ' prefecture written to the table comes from the parameter, not from the
                    ' record.
                    Dim sWk共通TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division written for every row is fixed at 2. It is held as the text
                    ' "2", so it can go into the SQL unquoted and also be parsed and padded for
                    ' the key.
                    Dim sWk共通DIV As String = 2
                    ' CHKKEY joins the year's four digits, six zeros, the prefecture number as
                    ' given, the insurer code padded to three digits and the division padded to
                    ' two. Year 2023, prefecture "13" and insurer cell "5" give "2023" & "000000"
                    ' & "13" & "005" & "02" = "20230000001300502". The prefecture part isn't
                    ' padded, so its length sets the key length. Two in-range records with the
                    ' same year, prefecture and insurer produce the same key, so the later one
                    ' overwrites the row the earlier one wrote.
                    Dim sWk共通CHKKEY As String = DateTime.Parse(sWk事業開始年度).ToString("yyyy") & "000000" & sWk共通TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(sWk共通DIV).ToString("00")

                    ' The fifteen business-type slots sit in groups of four rows starting at row
                    ' 10: code first, then three numbers. Slot n (1 to 15) has its code at row 10
                    ' + 4 × (n − 1), so slot 1 is row 10 and slot 9 is row 42. Slots 10 to 15 are
                    ' read only after the insurer check below passes.
                    Dim sWk通番1101 As String = JISYFDW2(10, i)
                    Dim sWk通番1201 As String = JISYFDW2(14, i)
                    Dim sWk通番1301 As String = JISYFDW2(18, i)
                    Dim sWk通番1401 As String = JISYFDW2(22, i)
                    Dim sWk通番1501 As String = JISYFDW2(26, i)
                    Dim sWk通番1601 As String = JISYFDW2(30, i)
                    Dim sWk通番1701 As String = JISYFDW2(34, i)
                    Dim sWk通番1801 As String = JISYFDW2(38, i)
                    Dim sWk通番1901 As String = JISYFDW2(42, i)


                    '保険者マスタ読込み
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = False Then
                        'ワーク読込みエラー
                    Else
                        ' Slots 10 to 15 keep the same four-row stride: slot 10 at row 46 up to
                        ' slot 15 at row 66, whose three numbers sit in rows 67 to 69.
                        Dim sWk通番2001 As String = JISYFDW2(46, i)
                        Dim sWk通番2101 As String = JISYFDW2(50, i)
                        Dim sWk通番2201 As String = JISYFDW2(54, i)
                        Dim sWk通番2301 As String = JISYFDW2(58, i)
                        Dim sWk通番2401 As String = JISYFDW2(62, i)
                        Dim sWk通番2501 As String = JISYFDW2(66, i)

                        ' ワーク参照1 returns the DATA fields of a REC=02 record of form Y06003 with
                        ' the same year, TCD and insurer as the current record. The TCD in this
                        ' filter comes from row 1 of the record, while the key and the SQL use the
                        ' prefecture parameter. Indexes 0 to 42 of the result are read below, so a
                        ' result that is Nothing or shorter throws, and the Catch then ends the
                        ' run.
                        Dim hensyuWk As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06003 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), (i + 1))

                        ' The returned array has its own layout. Indexes 0 and 1 hold two summary
                        ' numbers. Nine slots of four follow from index 2, so slot n (1 to 9) has
                        ' its code at 2 + 4 × (n − 1): slot 1 at index 2 and slot 9 at index 34.
                        ' Indexes 39 to 42 feed the last four numeric columns.
                        Dim sWk通番_Y20W1101 As String = hensyuWk(2)
                        Dim sWk通番_Y20W1201 As String = hensyuWk(6)
                        Dim sWk通番_Y20W1301 As String = hensyuWk(10)
                        Dim sWk通番_Y20W1401 As String = hensyuWk(14)
                        Dim sWk通番_Y20W1501 As String = hensyuWk(18)
                        Dim sWk通番_Y20W1601 As String = hensyuWk(22)
                        Dim sWk通番_Y20W1701 As String = hensyuWk(26)
                        Dim sWk通番_Y20W1801 As String = hensyuWk(30)
                        Dim sWk通番_Y20W1901 As String = hensyuWk(34)


                        '★ UPDATE
                        SqlStr = ""
                        ' The UPDATE is matched only by CHKKEY and rewrites every column,
                        ' including the key fields themselves. A row found by the key therefore
                        ' ends up with the same content an INSERT would give it, and rerunning the
                        ' routine for the same years replaces rather than duplicates rows.
                        SqlStr &= "UPDATE JISY07001"
                        SqlStr &= "   SET "
                        ' NENDO receives the culture-formatted date text in quotes, not the
                        ' two-digit year from the record. TUKI is always cleared to null.
                        SqlStr &= "NENDO = '" & sWk事業開始年度 & "'"
                        SqlStr &= ",TUKI = null"
                        ' TCD, HCD and DIV are written without quotes, so each must form a valid
                        ' numeric literal. HCD is formatted with "000", so an insurer cell of "5"
                        ' is sent as 005.
                        SqlStr &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SqlStr &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SqlStr &= ",DIV = " & sWk共通DIV
                        SqlStr &= ",CHKKEY = '" & sWk共通CHKKEY & "'"

                        ' Rows 8 and 9 of the record feed the two summary columns. Val turns an
                        ' empty cell into 0 and stops at the first character it can't read, so
                        ' "120abc" becomes 120.
                        SqlStr &= ",J1021 = " & Val(JISYFDW2(8, i))
                        SqlStr &= ",J1031 = " & Val(JISYFDW2(9, i))

                        '事業種類
                        SqlStr &= ",J100101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' Slot 1's code from row 10 is written whole to J100101 and then cut into
                        ' three two-character parts with Mid, so "010203" gives "01", "02" and
                        ' "03". A code shorter than six characters gives short or empty parts,
                        ' because Mid returns only what is there. A code of only spaces gives
                        ' three empty strings. Single quotes are doubled so each part stays inside
                        ' its SQL string literal. A Nothing cell makes Trim throw, which ends the
                        ' run through the Catch.
                        SqlStr &= ",J100201 = '" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100301 = '" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100401 = '" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 5, 2).Replace("'", "''"), "") & "'"
                        ' The business name is looked up only for a non-blank code; otherwise the
                        ' column is set to an empty string. The first half of the test always
                        ' holds, because the year text is never blank, so the code alone decides.
                        If sWk事業開始年月.Trim <> "" And sWk通番1101.Trim <> "" Then
                            ' Refer fetches 中名称 from 附表事業名 for this year text, category 2 and the
                            ' trimmed code. The year is matched by the culture-formatted text, so
                            ' the lookup table must store NENDO in the same form. The returned
                            ' name has its quotes doubled before it is embedded. The INSERT branch
                            ' repeats every lookup, so a record that ends up inserted performs
                            ' each lookup twice.
                            SqlStr &= ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104001 = ''"
                        End If
                        ' Each code is followed by three numbers: the first and third are written
                        ' as read, and the second is divided by 100000. For example, "250000"
                        ' becomes 2.5 and "1" becomes 0.00001, which Double text may render in
                        ' exponent form as 1E-05. The quotient is turned into text by the current
                        ' culture, so the SQL relies on a period as the decimal separator.
                        SqlStr &= ",J104101 = " & Val(JISYFDW2(11, i))
                        SqlStr &= ",J104401 = " & Val(JISYFDW2(12, i)) / 100000
                        SqlStr &= ",J104501 = " & Val(JISYFDW2(13, i))
                        ' Slot 2 repeats slot 1's pattern: the code at row 14 goes to the columns
                        ' ending in 02, and rows 15 to 17 give its three numbers, with row 16
                        ' scaled down by 100000.
                        SqlStr &= ",J100102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        SqlStr &= ",J100202 = '" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100302 = '" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100402 = '" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 5, 2).Replace("'", "''"), "") & "'"
                        ' Each slot's name lookup uses the same year text, so all fifteen names in
                        ' one row come from the same year of 附表事業名.
                        If sWk事業開始年月.Trim <> "" And sWk通番1201.Trim <> "" Then
                            SqlStr &= ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1201.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104002 = ''"
                        End If
                        SqlStr &= ",J104102 = " & Val(JISYFDW2(15, i))
                        SqlStr &= ",J104402 = " & Val(JISYFDW2(16, i)) / 100000
                        SqlStr &= ",J104502 = " & Val(JISYFDW2(17, i))
                        ' Slot 3 takes its code from row 18 and its numbers from rows 19 to 21.
                        ' The two-digit column suffix always equals the slot number.
                        SqlStr &= ",J100103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        SqlStr &= ",J100203 = '" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100303 = '" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100403 = '" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1301.Trim <> "" Then
                            SqlStr &= ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1301.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104003 = ''"
                        End If
                        SqlStr &= ",J104103 = " & Val(JISYFDW2(19, i))
                        SqlStr &= ",J104403 = " & Val(JISYFDW2(20, i)) / 100000
                        SqlStr &= ",J104503 = " & Val(JISYFDW2(21, i))
                        ' Slot 4 takes its code from row 22 and its numbers from rows 23 to 25,
                        ' with row 24 scaled.
                        SqlStr &= ",J100104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        SqlStr &= ",J100204 = '" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100304 = '" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100404 = '" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1401.Trim <> "" Then
                            SqlStr &= ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104004 = ''"
                        End If
                        SqlStr &= ",J104104 = " & Val(JISYFDW2(23, i))
                        SqlStr &= ",J104404 = " & Val(JISYFDW2(24, i)) / 100000
                        SqlStr &= ",J104504 = " & Val(JISYFDW2(25, i))
                        ' Slot 5 takes its code from row 26 and its numbers from rows 27 to 29. A
                        ' blank code still writes its three numbers, as Val of an empty cell gives
                        ' 0.
                        SqlStr &= ",J100105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        SqlStr &= ",J100205 = '" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100305 = '" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100405 = '" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1501.Trim <> "" Then
                            SqlStr &= ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1501.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104005 = ''"
                        End If
                        SqlStr &= ",J104105 = " & Val(JISYFDW2(27, i))
                        SqlStr &= ",J104405 = " & Val(JISYFDW2(28, i)) / 100000
                        SqlStr &= ",J104505 = " & Val(JISYFDW2(29, i))
                        ' Slot 6 takes its code from row 30 and its numbers from rows 31 to 33.
                        SqlStr &= ",J100106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        SqlStr &= ",J100206 = '" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100306 = '" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100406 = '" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1601.Trim <> "" Then
                            SqlStr &= ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1601.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104006 = ''"
                        End If
                        SqlStr &= ",J104106 = " & Val(JISYFDW2(31, i))
                        SqlStr &= ",J104406 = " & Val(JISYFDW2(32, i)) / 100000
                        SqlStr &= ",J104506 = " & Val(JISYFDW2(33, i))
                        ' Slot 7 takes its code from row 34 and its numbers from rows 35 to 37.
                        SqlStr &= ",J100107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        SqlStr &= ",J100207 = '" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100307 = '" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100407 = '" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1701.Trim <> "" Then
                            SqlStr &= ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1701.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104007 = ''"
                        End If
                        SqlStr &= ",J104107 = " & Val(JISYFDW2(35, i))
                        SqlStr &= ",J104407 = " & Val(JISYFDW2(36, i)) / 100000
                        SqlStr &= ",J104507 = " & Val(JISYFDW2(37, i))
                        ' Slot 8 takes its code from row 38 and its numbers from rows 39 to 41.
                        SqlStr &= ",J100108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        SqlStr &= ",J100208 = '" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100308 = '" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100408 = '" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1801.Trim <> "" Then
                            SqlStr &= ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1801.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104008 = ''"
                        End If
                        SqlStr &= ",J104108 = " & Val(JISYFDW2(39, i))
                        SqlStr &= ",J104408 = " & Val(JISYFDW2(40, i)) / 100000
                        SqlStr &= ",J104508 = " & Val(JISYFDW2(41, i))
                        ' Slot 9 takes its code from row 42 and its numbers from rows 43 to 45. It
                        ' is the last slot whose code was read before the insurer check.
                        SqlStr &= ",J100109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        SqlStr &= ",J100209 = '" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100309 = '" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100409 = '" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番1901.Trim <> "" Then
                            SqlStr &= ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1901.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104009 = ''"
                        End If
                        SqlStr &= ",J104109 = " & Val(JISYFDW2(43, i))
                        SqlStr &= ",J104409 = " & Val(JISYFDW2(44, i)) / 100000
                        SqlStr &= ",J104509 = " & Val(JISYFDW2(45, i))
                        ' Slot 10 takes its code from row 46, one of the values read only after
                        ' the insurer check, and its numbers from rows 47 to 49.
                        SqlStr &= ",J100110 = '" & Replace(JISYFDW2(46, i), "'", "''") & "'"
                        SqlStr &= ",J100210 = '" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100310 = '" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100410 = '" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2001.Trim <> "" Then
                            SqlStr &= ",J104010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2001.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104010 = ''"
                        End If
                        SqlStr &= ",J104110 = " & Val(JISYFDW2(47, i))
                        SqlStr &= ",J104410 = " & Val(JISYFDW2(48, i)) / 100000
                        SqlStr &= ",J104510 = " & Val(JISYFDW2(49, i))
                        ' Slot 11 takes its code from row 50 and its numbers from rows 51 to 53.
                        SqlStr &= ",J100111 = '" & Replace(JISYFDW2(50, i), "'", "''") & "'"
                        SqlStr &= ",J100211 = '" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100311 = '" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100411 = '" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2101.Trim <> "" Then
                            SqlStr &= ",J104011 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104011 = ''"
                        End If
                        SqlStr &= ",J104111 = " & Val(JISYFDW2(51, i))
                        SqlStr &= ",J104411 = " & Val(JISYFDW2(52, i)) / 100000
                        SqlStr &= ",J104511 = " & Val(JISYFDW2(53, i))
                        ' Slot 12 takes its code from row 54 and its numbers from rows 55 to 57.
                        SqlStr &= ",J100112 = '" & Replace(JISYFDW2(54, i), "'", "''") & "'"
                        SqlStr &= ",J100212 = '" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100312 = '" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100412 = '" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2201.Trim <> "" Then
                            SqlStr &= ",J104012 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2201.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104012 = ''"
                        End If
                        SqlStr &= ",J104112 = " & Val(JISYFDW2(55, i))
                        SqlStr &= ",J104412 = " & Val(JISYFDW2(56, i)) / 100000
                        SqlStr &= ",J104512 = " & Val(JISYFDW2(57, i))
                        ' Slot 13 takes its code from row 58 and its numbers from rows 59 to 61.
                        SqlStr &= ",J100113 = '" & Replace(JISYFDW2(58, i), "'", "''") & "'"
                        SqlStr &= ",J100213 = '" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100313 = '" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100413 = '" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2301.Trim <> "" Then
                            SqlStr &= ",J104013 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2301.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104013 = ''"
                        End If
                        SqlStr &= ",J104113 = " & Val(JISYFDW2(59, i))
                        SqlStr &= ",J104413 = " & Val(JISYFDW2(60, i)) / 100000
                        SqlStr &= ",J104513 = " & Val(JISYFDW2(61, i))
                        ' Slot 14 takes its code from row 62 and its numbers from rows 63 to 65.
                        SqlStr &= ",J100114 = '" & Replace(JISYFDW2(62, i), "'", "''") & "'"
                        SqlStr &= ",J100214 = '" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100314 = '" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100414 = '" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2401.Trim <> "" Then
                            SqlStr &= ",J104014 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104014 = ''"
                        End If
                        SqlStr &= ",J104114 = " & Val(JISYFDW2(63, i))
                        SqlStr &= ",J104414 = " & Val(JISYFDW2(64, i)) / 100000
                        SqlStr &= ",J104514 = " & Val(JISYFDW2(65, i))
                        ' Slot 15 takes its code from row 66 and its numbers from rows 67 to 69,
                        ' which ends the first group of columns.
                        SqlStr &= ",J100115 = '" & Replace(JISYFDW2(66, i), "'", "''") & "'"
                        SqlStr &= ",J100215 = '" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100315 = '" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J100415 = '" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番2501.Trim <> "" Then
                            SqlStr &= ",J104015 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2501.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J104015 = ''"
                        End If
                        SqlStr &= ",J104115 = " & Val(JISYFDW2(67, i))
                        SqlStr &= ",J104415 = " & Val(JISYFDW2(68, i)) / 100000
                        SqlStr &= ",J104515 = " & Val(JISYFDW2(69, i))


                        '寄付金・負担金・贈与等による（03）（04）
                        SqlStr &= ",J1201 = " & Val(JISYFDW2(71, i))
                        ' Rows 71 to 74 of the record fill J1201, J1205, J1211 and J1215 in that
                        ' order, each passed through Val, so a blank cell becomes 0.
                        SqlStr &= ",J1205 = " & Val(JISYFDW2(72, i))
                        SqlStr &= ",J1211 = " & Val(JISYFDW2(73, i))
                        SqlStr &= ",J1215 = " & Val(JISYFDW2(74, i))

                        '退職手当組合事業１（13）（26-29）
                        SqlStr &= ",J2021 = " & Val(hensyuWk(0))
                        ' The second group of columns comes from the REC=02 array rather than from
                        ' JISYFDW2 directly. Indexes 0 and 1 fill J2021 and J2031, and its nine
                        ' slots use the J2 column prefix with the same eight-column pattern as the
                        ' first group.
                        SqlStr &= ",J2031 = " & Val(hensyuWk(1))
                        ' Slot 1 of the second group takes its code from index 2. Its parts and
                        ' name are derived in the same way as in the first group, with the same
                        ' blank-code handling.
                        SqlStr &= ",J200101 = '" & Replace(hensyuWk(2), "'", "''") & "'"
                        SqlStr &= ",J200201 = '" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200301 = '" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200401 = '" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 5, 2).Replace("'", "''"), "") & "'"
                        ' Names for the second group use the same table, year text and category 2
                        ' as the first group, so a code found in either group maps to the same
                        ' name.
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1101.Trim <> "" Then
                            SqlStr &= ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204001 = ''"
                        End If
                        ' Indexes 3 to 5 are slot 1's three numbers, and index 4 is scaled by
                        ' 100000 like the middle number of every slot.
                        SqlStr &= ",J204101 = " & Val(hensyuWk(3))
                        SqlStr &= ",J204401 = " & Val(hensyuWk(4)) / 100000
                        SqlStr &= ",J204501 = " & Val(hensyuWk(5))
                        ' Slot 2 of the second group takes its code from index 6 and its numbers
                        ' from indexes 7 to 9.
                        SqlStr &= ",J200102 = '" & Replace(hensyuWk(6), "'", "''") & "'"
                        SqlStr &= ",J200202 = '" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200302 = '" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200402 = '" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1201.Trim <> "" Then
                            SqlStr &= ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1201.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204002 = ''"
                        End If
                        SqlStr &= ",J204102 = " & Val(hensyuWk(7))
                        SqlStr &= ",J204402 = " & Val(hensyuWk(8)) / 100000
                        SqlStr &= ",J204502 = " & Val(hensyuWk(9))
                        ' Slot 3 takes its code from index 10 and its numbers from indexes 11 to
                        ' 13.
                        SqlStr &= ",J200103 = '" & Replace(hensyuWk(10), "'", "''") & "'"
                        SqlStr &= ",J200203 = '" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200303 = '" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200403 = '" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1301.Trim <> "" Then
                            SqlStr &= ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1301.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204003 = ''"
                        End If
                        SqlStr &= ",J204103 = " & Val(hensyuWk(11))
                        SqlStr &= ",J204403 = " & Val(hensyuWk(12)) / 100000
                        SqlStr &= ",J204503 = " & Val(hensyuWk(13))
                        ' Slot 4 takes its code from index 14 and its numbers from indexes 15 to
                        ' 17.
                        SqlStr &= ",J200104 = '" & Replace(hensyuWk(14), "'", "''") & "'"
                        SqlStr &= ",J200204 = '" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200304 = '" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200404 = '" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1401.Trim <> "" Then
                            SqlStr &= ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204004 = ''"
                        End If
                        SqlStr &= ",J204104 = " & Val(hensyuWk(15))
                        SqlStr &= ",J204404 = " & Val(hensyuWk(16)) / 100000
                        SqlStr &= ",J204504 = " & Val(hensyuWk(17))
                        ' Slot 5 takes its code from index 18 and its numbers from indexes 19 to
                        ' 21.
                        SqlStr &= ",J200105 = '" & Replace(hensyuWk(18), "'", "''") & "'"
                        SqlStr &= ",J200205 = '" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200305 = '" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200405 = '" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1501.Trim <> "" Then
                            SqlStr &= ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1501.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204005 = ''"
                        End If
                        SqlStr &= ",J204105 = " & Val(hensyuWk(19))
                        SqlStr &= ",J204405 = " & Val(hensyuWk(20)) / 100000
                        SqlStr &= ",J204505 = " & Val(hensyuWk(21))
                        ' Slot 6 takes its code from index 22 and its numbers from indexes 23 to
                        ' 25.
                        SqlStr &= ",J200106 = '" & Replace(hensyuWk(22), "'", "''") & "'"
                        SqlStr &= ",J200206 = '" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200306 = '" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200406 = '" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1601.Trim <> "" Then
                            SqlStr &= ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1601.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204006 = ''"
                        End If
                        SqlStr &= ",J204106 = " & Val(hensyuWk(23))
                        SqlStr &= ",J204406 = " & Val(hensyuWk(24)) / 100000
                        SqlStr &= ",J204506 = " & Val(hensyuWk(25))
                        ' Slot 7 takes its code from index 26 and its numbers from indexes 27 to
                        ' 29.
                        SqlStr &= ",J200107 = '" & Replace(hensyuWk(26), "'", "''") & "'"
                        SqlStr &= ",J200207 = '" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200307 = '" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200407 = '" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1701.Trim <> "" Then
                            SqlStr &= ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1701.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204007 = ''"
                        End If
                        SqlStr &= ",J204107 = " & Val(hensyuWk(27))
                        SqlStr &= ",J204407 = " & Val(hensyuWk(28)) / 100000
                        SqlStr &= ",J204507 = " & Val(hensyuWk(29))
                        ' Slot 8 takes its code from index 30 and its numbers from indexes 31 to
                        ' 33.
                        SqlStr &= ",J200108 = '" & Replace(hensyuWk(30), "'", "''") & "'"
                        SqlStr &= ",J200208 = '" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200308 = '" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200408 = '" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1801.Trim <> "" Then
                            SqlStr &= ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1801.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204008 = ''"
                        End If
                        SqlStr &= ",J204108 = " & Val(hensyuWk(31))
                        SqlStr &= ",J204408 = " & Val(hensyuWk(32)) / 100000
                        SqlStr &= ",J204508 = " & Val(hensyuWk(33))
                        ' Slot 9, the last of the second group, takes its code from index 34 and
                        ' its numbers from indexes 35 to 37.
                        SqlStr &= ",J200109 = '" & Replace(hensyuWk(34), "'", "''") & "'"
                        SqlStr &= ",J200209 = '" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 1, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200309 = '" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 3, 2).Replace("'", "''"), "") & "'"
                        SqlStr &= ",J200409 = '" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 5, 2).Replace("'", "''"), "") & "'"
                        If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1901.Trim <> "" Then
                            SqlStr &= ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1901.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SqlStr &= ",J204009 = ''"
                        End If
                        SqlStr &= ",J204109 = " & Val(hensyuWk(35))
                        SqlStr &= ",J204409 = " & Val(hensyuWk(36)) / 100000
                        SqlStr &= ",J204509 = " & Val(hensyuWk(37))

                        '退職手当組合事業２（13）退職手当発生
                        SqlStr &= ",J2201 = " & Val(hensyuWk(39))
                        ' Indexes 39 to 42 of the REC=02 array fill J2201, J2205, J2211 and J2215
                        ' in that order.
                        SqlStr &= ",J2205 = " & Val(hensyuWk(40))
                        SqlStr &= ",J2211 = " & Val(hensyuWk(41))
                        SqlStr &= ",J2215 = " & Val(hensyuWk(42))

                        ' SEL is set to 0 on every write, and the INSERT does the same, so a row
                        ' written here always carries SEL 0 whatever it held before.
                        SqlStr &= ",SEL = 0"
                        ' CDATE receives today's date in the same culture-dependent short-date
                        ' text form as NENDO, quoted, with no time part.
                        SqlStr &= ",CDATE = '" & Date.Today & "'"

                        SqlStr &= " WHERE "
                        ' The key is the only filter. If the table ever held several rows with one
                        ' CHKKEY, all of them would be overwritten with the same values.
                        SqlStr &= "CHKKEY = '" & sWk共通CHKKEY & "'"
                        ' The value returned by ExecuteSql5 is compared with zero. Zero or less is
                        ' taken to mean no row has this CHKKEY yet, so the same values are
                        ' inserted instead. When the UPDATE reports a positive result, no INSERT
                        ' is attempted for this record.
                        If dbj.ExecuteSql5(SqlStr) <= 0 Then

                            '★ INSERT
                            SqlStr = ""
                            ' The column list and the Values list must stay in the same order, one
                            ' value per column, and both hold 212 entries. Adding or moving a
                            ' column means editing both lists and the UPDATE's SET list.
                            SqlStr &= "Insert Into JISY07001"
                            SqlStr &= "  ("
                            ' The six key columns come first, in the same order as the UPDATE's
                            ' SET list. Their values appear first in the Values part as well.
                            SqlStr &= "NENDO"
                            SqlStr &= ",TUKI"
                            SqlStr &= ",TCD"
                            SqlStr &= ",HCD"
                            SqlStr &= ",DIV"
                            SqlStr &= ",CHKKEY"
                            '実際の保険者の事業計画事業費【総括表】
                            SqlStr &= ",J1021"
                            SqlStr &= ",J1031"
                            '事業種類
                            SqlStr &= ",J100101"
                            ' Each of the fifteen slots lists eight columns in this fixed order:
                            ' the code, its three parts, the name, then the three numbers for 41,
                            ' 44 and 45.
                            SqlStr &= ",J100201"
                            SqlStr &= ",J100301"
                            SqlStr &= ",J100401"
                            SqlStr &= ",J104001"
                            SqlStr &= ",J104101"
                            SqlStr &= ",J104401"
                            SqlStr &= ",J104501"
                            SqlStr &= ",J100102"
                            SqlStr &= ",J100202"
                            SqlStr &= ",J100302"
                            SqlStr &= ",J100402"
                            SqlStr &= ",J104002"
                            SqlStr &= ",J104102"
                            SqlStr &= ",J104402"
                            SqlStr &= ",J104502"
                            SqlStr &= ",J100103"
                            SqlStr &= ",J100203"
                            SqlStr &= ",J100303"
                            SqlStr &= ",J100403"
                            SqlStr &= ",J104003"
                            SqlStr &= ",J104103"
                            SqlStr &= ",J104403"
                            SqlStr &= ",J104503"
                            SqlStr &= ",J100104"
                            SqlStr &= ",J100204"
                            SqlStr &= ",J100304"
                            SqlStr &= ",J100404"
                            SqlStr &= ",J104004"
                            SqlStr &= ",J104104"
                            SqlStr &= ",J104404"
                            SqlStr &= ",J104504"
                            SqlStr &= ",J100105"
                            SqlStr &= ",J100205"
                            SqlStr &= ",J100305"
                            SqlStr &= ",J100405"
                            SqlStr &= ",J104005"
                            SqlStr &= ",J104105"
                            SqlStr &= ",J104405"
                            SqlStr &= ",J104505"
                            SqlStr &= ",J100106"
                            SqlStr &= ",J100206"
                            SqlStr &= ",J100306"
                            SqlStr &= ",J100406"
                            SqlStr &= ",J104006"
                            SqlStr &= ",J104106"
                            SqlStr &= ",J104406"
                            SqlStr &= ",J104506"
                            SqlStr &= ",J100107"
                            SqlStr &= ",J100207"
                            SqlStr &= ",J100307"
                            SqlStr &= ",J100407"
                            SqlStr &= ",J104007"
                            SqlStr &= ",J104107"
                            SqlStr &= ",J104407"
                            SqlStr &= ",J104507"
                            SqlStr &= ",J100108"
                            SqlStr &= ",J100208"
                            SqlStr &= ",J100308"
                            SqlStr &= ",J100408"
                            SqlStr &= ",J104008"
                            SqlStr &= ",J104108"
                            SqlStr &= ",J104408"
                            SqlStr &= ",J104508"
                            SqlStr &= ",J100109"
                            SqlStr &= ",J100209"
                            SqlStr &= ",J100309"
                            SqlStr &= ",J100409"
                            SqlStr &= ",J104009"
                            SqlStr &= ",J104109"
                            SqlStr &= ",J104409"
                            SqlStr &= ",J104509"
                            ' Slot 10's columns begin here. Their values come from the rows read
                            ' after the insurer check.
                            SqlStr &= ",J100110"
                            SqlStr &= ",J100210"
                            SqlStr &= ",J100310"
                            SqlStr &= ",J100410"
                            SqlStr &= ",J104010"
                            SqlStr &= ",J104110"
                            SqlStr &= ",J104410"
                            SqlStr &= ",J104510"
                            SqlStr &= ",J100111"
                            SqlStr &= ",J100211"
                            SqlStr &= ",J100311"
                            SqlStr &= ",J100411"
                            SqlStr &= ",J104011"
                            SqlStr &= ",J104111"
                            SqlStr &= ",J104411"
                            SqlStr &= ",J104511"
                            SqlStr &= ",J100112"
                            SqlStr &= ",J100212"
                            SqlStr &= ",J100312"
                            SqlStr &= ",J100412"
                            SqlStr &= ",J104012"
                            SqlStr &= ",J104112"
                            SqlStr &= ",J104412"
                            SqlStr &= ",J104512"
                            SqlStr &= ",J100113"
                            SqlStr &= ",J100213"
                            SqlStr &= ",J100313"
                            SqlStr &= ",J100413"
                            SqlStr &= ",J104013"
                            SqlStr &= ",J104113"
                            SqlStr &= ",J104413"
                            SqlStr &= ",J104513"
                            SqlStr &= ",J100114"
                            SqlStr &= ",J100214"
                            SqlStr &= ",J100314"
                            SqlStr &= ",J100414"
                            SqlStr &= ",J104014"
                            SqlStr &= ",J104114"
                            SqlStr &= ",J104414"
                            SqlStr &= ",J104514"
                            SqlStr &= ",J100115"
                            SqlStr &= ",J100215"
                            SqlStr &= ",J100315"
                            SqlStr &= ",J100415"
                            SqlStr &= ",J104015"
                            SqlStr &= ",J104115"
                            SqlStr &= ",J104415"
                            ' This closes the fifteenth slot, which is 120 columns for the first
                            ' group in all.
                            SqlStr &= ",J104515"

                            '寄付金・負担金・贈与等による（03）（04）
                            SqlStr &= ",J1201"
                            ' The four columns filled from rows 71 to 74 follow the slots, as in
                            ' the UPDATE.
                            SqlStr &= ",J1205"
                            SqlStr &= ",J1211"
                            SqlStr &= ",J1215"

                            '退職手当組合事業１（13）（26-29）
                            SqlStr &= ",J2021"
                            ' The second group starts with the two summary columns filled from
                            ' indexes 0 and 1 of the REC=02 array, followed by nine slots of eight
                            ' columns.
                            SqlStr &= ",J2031"
                            SqlStr &= ",J200101"
                            SqlStr &= ",J200201"
                            SqlStr &= ",J200301"
                            SqlStr &= ",J200401"
                            SqlStr &= ",J204001"
                            SqlStr &= ",J204101"
                            SqlStr &= ",J204401"
                            SqlStr &= ",J204501"
                            SqlStr &= ",J200102"
                            SqlStr &= ",J200202"
                            SqlStr &= ",J200302"
                            SqlStr &= ",J200402"
                            SqlStr &= ",J204002"
                            SqlStr &= ",J204102"
                            SqlStr &= ",J204402"
                            SqlStr &= ",J204502"
                            SqlStr &= ",J200103"
                            SqlStr &= ",J200203"
                            SqlStr &= ",J200303"
                            SqlStr &= ",J200403"
                            SqlStr &= ",J204003"
                            SqlStr &= ",J204103"
                            SqlStr &= ",J204403"
                            SqlStr &= ",J204503"
                            SqlStr &= ",J200104"
                            SqlStr &= ",J200204"
                            SqlStr &= ",J200304"
                            SqlStr &= ",J200404"
                            SqlStr &= ",J204004"
                            SqlStr &= ",J204104"
                            SqlStr &= ",J204404"
                            SqlStr &= ",J204504"
                            SqlStr &= ",J200105"
                            SqlStr &= ",J200205"
                            SqlStr &= ",J200305"
                            SqlStr &= ",J200405"
                            SqlStr &= ",J204005"
                            SqlStr &= ",J204105"
                            SqlStr &= ",J204405"
                            SqlStr &= ",J204505"
                            SqlStr &= ",J200106"
                            SqlStr &= ",J200206"
                            SqlStr &= ",J200306"
                            SqlStr &= ",J200406"
                            SqlStr &= ",J204006"
                            SqlStr &= ",J204106"
                            SqlStr &= ",J204406"
                            SqlStr &= ",J204506"
                            SqlStr &= ",J200107"
                            SqlStr &= ",J200207"
                            SqlStr &= ",J200307"
                            SqlStr &= ",J200407"
                            SqlStr &= ",J204007"
                            SqlStr &= ",J204107"
                            SqlStr &= ",J204407"
                            SqlStr &= ",J204507"
                            SqlStr &= ",J200108"
                            SqlStr &= ",J200208"
                            SqlStr &= ",J200308"
                            SqlStr &= ",J200408"
                            SqlStr &= ",J204008"
                            SqlStr &= ",J204108"
                            SqlStr &= ",J204408"
                            SqlStr &= ",J204508"
                            SqlStr &= ",J200109"
                            SqlStr &= ",J200209"
                            SqlStr &= ",J200309"
                            SqlStr &= ",J200409"
                            SqlStr &= ",J204009"
                            SqlStr &= ",J204109"
                            SqlStr &= ",J204409"
                            SqlStr &= ",J204509"

                            '退職手当組合事業２（13）退職手当発生
                            SqlStr &= ",J2201"
                            ' The four columns filled from indexes 39 to 42 close the data
                            ' columns.
                            SqlStr &= ",J2205"
                            SqlStr &= ",J2211"
                            SqlStr &= ",J2215"
                            ' SEL and CDATE come last, and the last two values in the Values part
                            ' must stay in that order to match them.
                            SqlStr &= ",SEL"
                            SqlStr &= ",CDATE"
                            ' The Values part starts here. From this point each appended piece
                            ' matches one column above, in the same order.
                            SqlStr &= ") Values  ("
                            ' The key values are built from the same expressions as in the UPDATE,
                            ' so an inserted row carries the same NENDO text, prefecture, padded
                            ' insurer code, division and CHKKEY.
                            SqlStr &= " '" & sWk事業開始年度 & "'"
                            SqlStr &= ", null"
                            SqlStr &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' The insurer is padded to three digits and unquoted, so a cell of "5"
                            ' is again sent as 005.
                            SqlStr &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            SqlStr &= "," & sWk共通DIV
                            SqlStr &= ",'" & sWk共通CHKKEY & "'"

                            ' These trailing comments name the target column of each value. They
                            ' are the only link between a value and its column, so they help keep
                            ' the two lists aligned.
                            SqlStr &= "," & Val(JISYFDW2(8, i)) 'J1021
                            SqlStr &= "," & Val(JISYFDW2(9, i)) 'J1031

                            '事業種類
                            SqlStr &= "," & " '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            ' Slot 1's values repeat the UPDATE's expressions exactly. A change to
                            ' either branch must be copied to the other, or a newly inserted row
                            ' would differ from one that was updated.
                            SqlStr &= ",'" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 1, 2).Replace("'", "''"), "") & "'" 'J100201
                            SqlStr &= ",'" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 3, 2).Replace("'", "''"), "") & "'"  'J100301
                            SqlStr &= ",'" & If(sWk通番1101.Trim <> "", Mid(sWk通番1101, 5, 2).Replace("'", "''"), "") & "'"  'J100401
                            ' The name lookup runs again here, so Refer is called once per
                            ' non-blank code in this branch as well.
                            If sWk事業開始年月.Trim <> "" And sWk通番1101.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1101.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104001
                            Else
                                SqlStr &= ",''" 'J104001
                            End If
                            SqlStr &= "," & Val(JISYFDW2(11, i)) 'J104101
                            ' The middle number is divided by 100000 here as well, so "250000" is
                            ' inserted as 2.5.
                            SqlStr &= "," & Val(JISYFDW2(12, i)) / 100000  'J104401
                            SqlStr &= "," & Val(JISYFDW2(13, i)) 'J104501
                            ' Slot 2's values use row 14 for the code and rows 15 to 17 for the
                            ' numbers, as in the UPDATE.
                            SqlStr &= ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'" 'J100102
                            SqlStr &= ",'" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 1, 2).Replace("'", "''"), "") & "'" 'J100202
                            SqlStr &= ",'" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 3, 2).Replace("'", "''"), "") & "'"  'J100302
                            SqlStr &= ",'" & If(sWk通番1201.Trim <> "", Mid(sWk通番1201, 5, 2).Replace("'", "''"), "") & "'"  'J100402
                            If sWk事業開始年月.Trim <> "" And sWk通番1201.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1201.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104002
                            Else
                                SqlStr &= ",''" 'J104002
                            End If
                            SqlStr &= "," & Val(JISYFDW2(15, i)) 'J104102
                            SqlStr &= "," & Val(JISYFDW2(16, i)) / 100000  'J104402
                            SqlStr &= "," & Val(JISYFDW2(17, i)) 'J104502
                            ' Slot 3's values use row 18 for the code and rows 19 to 21 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'" 'J100103
                            SqlStr &= ",'" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 1, 2).Replace("'", "''"), "") & "'" 'J100203
                            SqlStr &= ",'" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 3, 2).Replace("'", "''"), "") & "'"  'J100303
                            SqlStr &= ",'" & If(sWk通番1301.Trim <> "", Mid(sWk通番1301, 5, 2).Replace("'", "''"), "") & "'"  'J100403
                            If sWk事業開始年月.Trim <> "" And sWk通番1301.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1301.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104003
                            Else
                                SqlStr &= ",''" 'J104003
                            End If
                            SqlStr &= "," & Val(JISYFDW2(19, i)) 'J104103
                            SqlStr &= "," & Val(JISYFDW2(20, i)) / 100000  'J104403
                            SqlStr &= "," & Val(JISYFDW2(21, i)) 'J104503
                            ' Slot 4's values use row 22 for the code and rows 23 to 25 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'" 'J100104
                            SqlStr &= ",'" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 1, 2).Replace("'", "''"), "") & "'" 'J100204
                            SqlStr &= ",'" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 3, 2).Replace("'", "''"), "") & "'"  'J100304
                            SqlStr &= ",'" & If(sWk通番1401.Trim <> "", Mid(sWk通番1401, 5, 2).Replace("'", "''"), "") & "'"  'J100404
                            If sWk事業開始年月.Trim <> "" And sWk通番1401.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1401.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104004
                            Else
                                SqlStr &= ",''" 'J104004
                            End If
                            SqlStr &= "," & Val(JISYFDW2(23, i)) 'J104104
                            SqlStr &= "," & Val(JISYFDW2(24, i)) / 100000  'J104404
                            SqlStr &= "," & Val(JISYFDW2(25, i)) 'J104504
                            ' Slot 5's values use row 26 for the code and rows 27 to 29 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'" 'J100105
                            SqlStr &= ",'" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 1, 2).Replace("'", "''"), "") & "'" 'J100205
                            SqlStr &= ",'" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 3, 2).Replace("'", "''"), "") & "'"  'J100305
                            SqlStr &= ",'" & If(sWk通番1501.Trim <> "", Mid(sWk通番1501, 5, 2).Replace("'", "''"), "") & "'"  'J100405
                            If sWk事業開始年月.Trim <> "" And sWk通番1501.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1501.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104005
                            Else
                                SqlStr &= ",''" 'J104005
                            End If
                            SqlStr &= "," & Val(JISYFDW2(27, i)) 'J104105
                            SqlStr &= "," & Val(JISYFDW2(28, i)) / 100000  'J104405
                            SqlStr &= "," & Val(JISYFDW2(29, i)) 'J104505
                            ' Slot 6's values use row 30 for the code and rows 31 to 33 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'" 'J100106
                            SqlStr &= ",'" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 1, 2).Replace("'", "''"), "") & "'" 'J100206
                            SqlStr &= ",'" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 3, 2).Replace("'", "''"), "") & "'"  'J100306
                            SqlStr &= ",'" & If(sWk通番1601.Trim <> "", Mid(sWk通番1601, 5, 2).Replace("'", "''"), "") & "'"  'J100406
                            If sWk事業開始年月.Trim <> "" And sWk通番1601.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1601.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104006
                            Else
                                SqlStr &= ",''" 'J104006
                            End If
                            SqlStr &= "," & Val(JISYFDW2(31, i)) 'J104106
                            SqlStr &= "," & Val(JISYFDW2(32, i)) / 100000  'J104406
                            SqlStr &= "," & Val(JISYFDW2(33, i)) 'J104506
                            ' Slot 7's values use row 34 for the code and rows 35 to 37 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'" 'J100107
                            SqlStr &= ",'" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 1, 2).Replace("'", "''"), "") & "'" 'J100207
                            SqlStr &= ",'" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 3, 2).Replace("'", "''"), "") & "'"  'J100307
                            SqlStr &= ",'" & If(sWk通番1701.Trim <> "", Mid(sWk通番1701, 5, 2).Replace("'", "''"), "") & "'"  'J100407
                            If sWk事業開始年月.Trim <> "" And sWk通番1701.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1701.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104007
                            Else
                                SqlStr &= ",''" 'J104007
                            End If
                            SqlStr &= "," & Val(JISYFDW2(35, i)) 'J104107
                            SqlStr &= "," & Val(JISYFDW2(36, i)) / 100000  'J104407
                            SqlStr &= "," & Val(JISYFDW2(37, i)) 'J104507
                            ' Slot 8's values use row 38 for the code and rows 39 to 41 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'" 'J100108
                            SqlStr &= ",'" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 1, 2).Replace("'", "''"), "") & "'" 'J100208
                            SqlStr &= ",'" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 3, 2).Replace("'", "''"), "") & "'"  'J100308
                            SqlStr &= ",'" & If(sWk通番1801.Trim <> "", Mid(sWk通番1801, 5, 2).Replace("'", "''"), "") & "'"  'J100408
                            If sWk事業開始年月.Trim <> "" And sWk通番1801.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1801.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104008
                            Else
                                SqlStr &= ",''" 'J104008
                            End If
                            SqlStr &= "," & Val(JISYFDW2(39, i)) 'J104108
                            SqlStr &= "," & Val(JISYFDW2(40, i)) / 100000  'J104408
                            SqlStr &= "," & Val(JISYFDW2(41, i)) 'J104508
                            ' Slot 9's values use row 42 for the code and rows 43 to 45 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'" 'J100109
                            SqlStr &= ",'" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 1, 2).Replace("'", "''"), "") & "'" 'J100209
                            SqlStr &= ",'" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 3, 2).Replace("'", "''"), "") & "'"  'J100309
                            SqlStr &= ",'" & If(sWk通番1901.Trim <> "", Mid(sWk通番1901, 5, 2).Replace("'", "''"), "") & "'"  'J100409
                            If sWk事業開始年月.Trim <> "" And sWk通番1901.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番1901.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104009
                            Else
                                SqlStr &= ",''" 'J104009
                            End If
                            SqlStr &= "," & Val(JISYFDW2(43, i)) 'J104109
                            SqlStr &= "," & Val(JISYFDW2(44, i)) / 100000  'J104409
                            SqlStr &= "," & Val(JISYFDW2(45, i)) 'J104509
                            ' Slot 10's values use row 46 for the code and rows 47 to 49 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(46, i), "'", "''") & "'" 'J100110
                            SqlStr &= ",'" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 1, 2).Replace("'", "''"), "") & "'" 'J100210
                            SqlStr &= ",'" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 3, 2).Replace("'", "''"), "") & "'"  'J100310
                            SqlStr &= ",'" & If(sWk通番2001.Trim <> "", Mid(sWk通番2001, 5, 2).Replace("'", "''"), "") & "'"  'J100410
                            If sWk事業開始年月.Trim <> "" And sWk通番2001.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2001.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104010
                            Else
                                SqlStr &= ",''" 'J104010
                            End If
                            SqlStr &= "," & Val(JISYFDW2(47, i)) 'J104110
                            SqlStr &= "," & Val(JISYFDW2(48, i)) / 100000  'J104410
                            SqlStr &= "," & Val(JISYFDW2(49, i)) 'J104510
                            ' Slot 11's values use row 50 for the code and rows 51 to 53 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(50, i), "'", "''") & "'" 'J100111
                            SqlStr &= ",'" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 1, 2).Replace("'", "''"), "") & "'" 'J100211
                            SqlStr &= ",'" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 3, 2).Replace("'", "''"), "") & "'"  'J100311
                            SqlStr &= ",'" & If(sWk通番2101.Trim <> "", Mid(sWk通番2101, 5, 2).Replace("'", "''"), "") & "'"  'J100411
                            If sWk事業開始年月.Trim <> "" And sWk通番2101.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2101.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104011
                            Else
                                SqlStr &= ",''" 'J104011
                            End If
                            SqlStr &= "," & Val(JISYFDW2(51, i)) 'J104111
                            SqlStr &= "," & Val(JISYFDW2(52, i)) / 100000  'J104411
                            SqlStr &= "," & Val(JISYFDW2(53, i)) 'J104511
                            ' Slot 12's values use row 54 for the code and rows 55 to 57 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(54, i), "'", "''") & "'" 'J100112
                            SqlStr &= ",'" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 1, 2).Replace("'", "''"), "") & "'" 'J100212
                            SqlStr &= ",'" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 3, 2).Replace("'", "''"), "") & "'"  'J100312
                            SqlStr &= ",'" & If(sWk通番2201.Trim <> "", Mid(sWk通番2201, 5, 2).Replace("'", "''"), "") & "'"  'J100412
                            If sWk事業開始年月.Trim <> "" And sWk通番2201.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2201.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104012
                            Else
                                SqlStr &= ",''" 'J104012
                            End If
                            SqlStr &= "," & Val(JISYFDW2(55, i)) 'J104112
                            SqlStr &= "," & Val(JISYFDW2(56, i)) / 100000  'J104412
                            SqlStr &= "," & Val(JISYFDW2(57, i)) 'J104512
                            ' Slot 13's values use row 58 for the code and rows 59 to 61 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(58, i), "'", "''") & "'" 'J100113
                            SqlStr &= ",'" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 1, 2).Replace("'", "''"), "") & "'" 'J100213
                            SqlStr &= ",'" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 3, 2).Replace("'", "''"), "") & "'"  'J100313
                            SqlStr &= ",'" & If(sWk通番2301.Trim <> "", Mid(sWk通番2301, 5, 2).Replace("'", "''"), "") & "'"  'J100413
                            If sWk事業開始年月.Trim <> "" And sWk通番2301.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2301.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104013
                            Else
                                SqlStr &= ",''" 'J104013
                            End If
                            SqlStr &= "," & Val(JISYFDW2(59, i)) 'J104113
                            SqlStr &= "," & Val(JISYFDW2(60, i)) / 100000  'J104413
                            SqlStr &= "," & Val(JISYFDW2(61, i)) 'J104513
                            ' Slot 14's values use row 62 for the code and rows 63 to 65 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(JISYFDW2(62, i), "'", "''") & "'" 'J100114
                            SqlStr &= ",'" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 1, 2).Replace("'", "''"), "") & "'" 'J100214
                            SqlStr &= ",'" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 3, 2).Replace("'", "''"), "") & "'"  'J100314
                            SqlStr &= ",'" & If(sWk通番2401.Trim <> "", Mid(sWk通番2401, 5, 2).Replace("'", "''"), "") & "'"  'J100414
                            If sWk事業開始年月.Trim <> "" And sWk通番2401.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2401.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104014
                            Else
                                SqlStr &= ",''" 'J104014
                            End If
                            SqlStr &= "," & Val(JISYFDW2(63, i)) 'J104114
                            SqlStr &= "," & Val(JISYFDW2(64, i)) / 100000  'J104414
                            SqlStr &= "," & Val(JISYFDW2(65, i)) 'J104514
                            ' Slot 15's values use row 66 for the code and rows 67 to 69 for the
                            ' numbers, which ends the first group.
                            SqlStr &= ", '" & Replace(JISYFDW2(66, i), "'", "''") & "'" 'J100115
                            SqlStr &= ",'" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 1, 2).Replace("'", "''"), "") & "'" 'J100215
                            SqlStr &= ",'" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 3, 2).Replace("'", "''"), "") & "'"  'J100315
                            SqlStr &= ",'" & If(sWk通番2501.Trim <> "", Mid(sWk通番2501, 5, 2).Replace("'", "''"), "") & "'"  'J100415
                            If sWk事業開始年月.Trim <> "" And sWk通番2501.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番2501.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J104015
                            Else
                                SqlStr &= ",''" 'J104015
                            End If
                            SqlStr &= "," & Val(JISYFDW2(67, i)) 'J104115
                            SqlStr &= "," & Val(JISYFDW2(68, i)) / 100000  'J104415
                            SqlStr &= "," & Val(JISYFDW2(69, i)) 'J104515


                            '寄付金・負担金・贈与等による（03）（04）
                            SqlStr &= "," & Val(JISYFDW2(71, i)) 'J1201
                            ' Rows 71 to 74 follow as the four values right after the slots,
                            ' matching the J1201 to J1215 columns.
                            SqlStr &= "," & Val(JISYFDW2(72, i)) 'J1205
                            SqlStr &= "," & Val(JISYFDW2(73, i)) 'J1211
                            SqlStr &= "," & Val(JISYFDW2(74, i)) 'J1215

                            '退職手当組合事業１（13）（26-29）
                            SqlStr &= "," & Val(hensyuWk(0)) 'J2021
                            ' From here the values come from the REC=02 array, starting with
                            ' indexes 0 and 1 for the two summary columns.
                            SqlStr &= "," & Val(hensyuWk(1)) 'J2031
                            ' Slot 1 of the second group takes its code from index 2, quotes
                            ' doubled, followed by its parts and name as in the UPDATE.
                            SqlStr &= ", '" & Replace(hensyuWk(2), "'", "''") & "'" 'J200101
                            SqlStr &= ",'" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 1, 2).Replace("'", "''"), "") & "'" 'J200201
                            SqlStr &= ",'" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 3, 2).Replace("'", "''"), "") & "'"  'J200301
                            SqlStr &= ",'" & If(sWk通番_Y20W1101.Trim <> "", Mid(sWk通番_Y20W1101, 5, 2).Replace("'", "''"), "") & "'"  'J200401
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1101.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1101.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204001
                            Else
                                SqlStr &= ",''" 'J204001
                            End If
                            ' Indexes 3 to 5 give slot 1's numbers, with index 4 scaled by 100000.
                            SqlStr &= "," & Val(hensyuWk(3)) 'J204101
                            SqlStr &= "," & Val(hensyuWk(4)) / 100000  'J204401
                            SqlStr &= "," & Val(hensyuWk(5)) 'J204501
                            ' Slot 2 uses index 6 for the code and indexes 7 to 9 for the numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(6), "'", "''") & "'" 'J200102
                            SqlStr &= ",'" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 1, 2).Replace("'", "''"), "") & "'" 'J200202
                            SqlStr &= ",'" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 3, 2).Replace("'", "''"), "") & "'"  'J200302
                            SqlStr &= ",'" & If(sWk通番_Y20W1201.Trim <> "", Mid(sWk通番_Y20W1201, 5, 2).Replace("'", "''"), "") & "'"  'J200402
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1201.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1201.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204002
                            Else
                                SqlStr &= ",''" 'J204002
                            End If
                            SqlStr &= "," & Val(hensyuWk(7)) 'J204102
                            SqlStr &= "," & Val(hensyuWk(8)) / 100000  'J204402
                            SqlStr &= "," & Val(hensyuWk(9)) 'J204502
                            ' Slot 3 uses index 10 for the code and indexes 11 to 13 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(10), "'", "''") & "'" 'J200103
                            SqlStr &= ",'" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 1, 2).Replace("'", "''"), "") & "'" 'J200203
                            SqlStr &= ",'" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 3, 2).Replace("'", "''"), "") & "'"  'J200303
                            SqlStr &= ",'" & If(sWk通番_Y20W1301.Trim <> "", Mid(sWk通番_Y20W1301, 5, 2).Replace("'", "''"), "") & "'"  'J200403
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1301.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1301.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204003
                            Else
                                SqlStr &= ",''" 'J204003
                            End If
                            SqlStr &= "," & Val(hensyuWk(11)) 'J204103
                            SqlStr &= "," & Val(hensyuWk(12)) / 100000  'J204403
                            SqlStr &= "," & Val(hensyuWk(13)) 'J204503
                            ' Slot 4 uses index 14 for the code and indexes 15 to 17 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(14), "'", "''") & "'" 'J200104
                            SqlStr &= ",'" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 1, 2).Replace("'", "''"), "") & "'" 'J200204
                            SqlStr &= ",'" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 3, 2).Replace("'", "''"), "") & "'"  'J200304
                            SqlStr &= ",'" & If(sWk通番_Y20W1401.Trim <> "", Mid(sWk通番_Y20W1401, 5, 2).Replace("'", "''"), "") & "'"  'J200404
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1401.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1401.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204004
                            Else
                                SqlStr &= ",''" 'J204004
                            End If
                            SqlStr &= "," & Val(hensyuWk(15)) 'J204104
                            SqlStr &= "," & Val(hensyuWk(16)) / 100000  'J204404
                            SqlStr &= "," & Val(hensyuWk(17)) 'J204504
                            ' Slot 5 uses index 18 for the code and indexes 19 to 21 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(18), "'", "''") & "'" 'J200105
                            SqlStr &= ",'" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 1, 2).Replace("'", "''"), "") & "'" 'J200205
                            SqlStr &= ",'" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 3, 2).Replace("'", "''"), "") & "'"  'J200305
                            SqlStr &= ",'" & If(sWk通番_Y20W1501.Trim <> "", Mid(sWk通番_Y20W1501, 5, 2).Replace("'", "''"), "") & "'"  'J200405
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1501.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1501.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204005
                            Else
                                SqlStr &= ",''" 'J204005
                            End If
                            SqlStr &= "," & Val(hensyuWk(19)) 'J204105
                            SqlStr &= "," & Val(hensyuWk(20)) / 100000  'J204405
                            SqlStr &= "," & Val(hensyuWk(21)) 'J204505
                            ' Slot 6 uses index 22 for the code and indexes 23 to 25 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(22), "'", "''") & "'" 'J200106
                            SqlStr &= ",'" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 1, 2).Replace("'", "''"), "") & "'" 'J200206
                            SqlStr &= ",'" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 3, 2).Replace("'", "''"), "") & "'"  'J200306
                            SqlStr &= ",'" & If(sWk通番_Y20W1601.Trim <> "", Mid(sWk通番_Y20W1601, 5, 2).Replace("'", "''"), "") & "'"  'J200406
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1601.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1601.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204006
                            Else
                                SqlStr &= ",''" 'J204006
                            End If
                            SqlStr &= "," & Val(hensyuWk(23)) 'J204106
                            SqlStr &= "," & Val(hensyuWk(24)) / 100000  'J204406
                            SqlStr &= "," & Val(hensyuWk(25)) 'J204506
                            ' Slot 7 uses index 26 for the code and indexes 27 to 29 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(26), "'", "''") & "'" 'J200107
                            SqlStr &= ",'" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 1, 2).Replace("'", "''"), "") & "'" 'J200207
                            SqlStr &= ",'" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 3, 2).Replace("'", "''"), "") & "'"  'J200307
                            SqlStr &= ",'" & If(sWk通番_Y20W1701.Trim <> "", Mid(sWk通番_Y20W1701, 5, 2).Replace("'", "''"), "") & "'"  'J200407
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1701.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1701.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204007
                            Else
                                SqlStr &= ",''" 'J204007
                            End If
                            SqlStr &= "," & Val(hensyuWk(27)) 'J204107
                            SqlStr &= "," & Val(hensyuWk(28)) / 100000  'J204407
                            SqlStr &= "," & Val(hensyuWk(29)) 'J204507
                            ' Slot 8 uses index 30 for the code and indexes 31 to 33 for the
                            ' numbers.
                            SqlStr &= ", '" & Replace(hensyuWk(30), "'", "''") & "'" 'J200108
                            SqlStr &= ",'" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 1, 2).Replace("'", "''"), "") & "'" 'J200208
                            SqlStr &= ",'" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 3, 2).Replace("'", "''"), "") & "'"  'J200308
                            SqlStr &= ",'" & If(sWk通番_Y20W1801.Trim <> "", Mid(sWk通番_Y20W1801, 5, 2).Replace("'", "''"), "") & "'"  'J200408
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1801.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1801.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204008
                            Else
                                SqlStr &= ",''" 'J204008
                            End If
                            SqlStr &= "," & Val(hensyuWk(31)) 'J204108
                            SqlStr &= "," & Val(hensyuWk(32)) / 100000  'J204408
                            SqlStr &= "," & Val(hensyuWk(33)) 'J204508
                            ' Slot 9 uses index 34 for the code and indexes 35 to 37 for the
                            ' numbers, ending the second group.
                            SqlStr &= ", '" & Replace(hensyuWk(34), "'", "''") & "'" 'J200109
                            SqlStr &= ",'" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 1, 2).Replace("'", "''"), "") & "'" 'J200209
                            SqlStr &= ",'" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 3, 2).Replace("'", "''"), "") & "'"  'J200309
                            SqlStr &= ",'" & If(sWk通番_Y20W1901.Trim <> "", Mid(sWk通番_Y20W1901, 5, 2).Replace("'", "''"), "") & "'"  'J200409
                            If sWk事業開始年月.Trim <> "" And sWk通番_Y20W1901.Trim <> "" Then
                                SqlStr &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sWk事業開始年度 & "' AND 区分=2 AND CD='" & sWk通番_Y20W1901.Trim.Replace("'", "''") & "'"), "'", "''") & "'" 'J204009
                            Else
                                SqlStr &= ",''" 'J204009
                            End If
                            SqlStr &= "," & Val(hensyuWk(35)) 'J204109
                            SqlStr &= "," & Val(hensyuWk(36)) / 100000  'J204409
                            SqlStr &= "," & Val(hensyuWk(37)) 'J204509

                            '退職手当組合事業２（13）退職手当発生
                            SqlStr &= "," & Val(hensyuWk(39)) 'J2201
                            ' Indexes 39 to 42 give the four closing numeric values in column
                            ' order.
                            SqlStr &= "," & Val(hensyuWk(40)) 'J2205
                            SqlStr &= "," & Val(hensyuWk(41)) 'J2211
                            SqlStr &= "," & Val(hensyuWk(42)) 'J2215

                            ' SEL is inserted as 0, the same value the UPDATE sets.
                            SqlStr &= "," & 0
                            ' CDATE is inserted as today's date in the same culture-dependent text
                            ' form used by the UPDATE.
                            SqlStr &= ", '" & Date.Today & "'"
                            ' The closing parenthesis ends the Values list. There is no WHERE
                            ' clause, so the insert depends on no row with this CHKKEY existing
                            ' already.
                            SqlStr &= ")"

                            ' The value this second call returns is not checked. Only an exception
                            ' from it stops the run, and otherwise the loop moves on to the next
                            ' record.
                            dbj.ExecuteSql5(SqlStr)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception

            ' The caught exception is kept as InnerException, and its message is prefixed with the
            ' method name so the caller can tell which routine failed. Because the error is
            ' rethrown here, the assignment of True below is skipped.
            Throw New Exception("DJIY0600311 " & ex.Message, ex)

        End Try

        ' Reached only when the loop ends without an exception. This includes runs where no record
        ' matched the form, division, year range or insurer check, so True doesn't mean any row
        ' was written.
        DJIY0600311 = True

    End Function

End Class
