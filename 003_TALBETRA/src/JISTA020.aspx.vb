' Writes records from the two-dimensional array JISYFDW2 into table JISY07021, one row per
' qualifying record, by updating first and inserting when nothing was updated, keyed on CHKKEY. A
' record qualifies when it has a year in row 0, form code "Y06022" in row 7, "01" in row 3, a year
' within the caller's range, and an insurer that ワーク有 accepts for the given prefecture. Each of
' the seven project groups in rows 10 to 37 has its number split into sub-codes and its name
' looked up through Refer. Rows 39 to 42 carry the record's totals. JISYFDW2 must be filled before
' the call, and dbj, ワーク有 and Refer come from elsewhere in the class.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms


Partial Public Class FPDCLASSjH30

#Region "招待議事録"
    ''' <summary>
    ''' Returns False at once when JISYFDW2 is Nothing, and True once the loop ends. A failure
    ''' inside the loop is rethrown, not returned as False. g開始年度 and g終了年度 are compared as text
    ''' with the year string built below, so they must use the same date format for the range check
    ''' to work. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as an integer: its text goes unchanged into CHKKEY, and
    ''' its integer value goes into TCD and the insurer check.
    ''' </summary>
    Public Function DJIY0602211(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as False so that the early exit below reports that nothing was processed.
        DJIY0602211 = False
        Try

            ' Without the array there is nothing to write, and GetLength below would fail.
            If JISYFDW2 Is Nothing Then
                DJIY0602211 = False
                Exit Function
            End If


            ' Holds one statement at a time. It is rebuilt for each record's UPDATE and again for
            ' its INSERT.
            Dim major_sql1 As String
            major_sql1 = ""
            ' sqlq turns Nothing into an empty string and doubles each single quote, so "ab'c"
            ' becomes "ab''c". Every quoted text value below goes through it. Numbers from Val and
            ' the date texts do not.
            Dim sqlq As Func(Of String, String) = Function(v As String) If(v Is Nothing, "", v.Replace("'", "''"))
            ' Records lie along the second dimension and fields along the first, so GetLength(1)
            ' is the number of records, and JISYFDW2(n, i) is field n of record i.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record with a missing or empty year ends the loop, so records after
                ' such a gap are never written.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Row 0 holds a year offset from 2000. For example "18" gives 2018, which is
                ' formatted "0000" and followed by "0101" to make "20180101". Val reads only the
                ' leading number, so a non-numeric value gives 0 and the year 2000.
                Dim w_nendo = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The eight digits are cut back into "2018/01/01" and parsed. Assigning the
                ' DateTime to a String converts it with the current culture's date format, and
                ' that text is what gets compared, stored in NENDO and passed to Refer.
                Dim 全角日付 As String = DateTime.Parse(w_nendo.Substring(0, 4) & "/" & w_nendo.Substring(4, 2) & "/" & w_nendo.Substring(6, 2))

                ' And evaluates every part, so all the comparisons run even when the first one
                ' fails. The range check is a text comparison between 全角日付 and the two bounds.
                If JISYFDW2(7, i) = "Y06022" And JISYFDW2(3, i) = "01" And 全角日付 >= g開始年度 And 全角日付 <= g終了年度 Then
                    Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The String "1" appears as 1 in DIV and as "01" at the end of CHKKEY.
                    Dim データ区分 As String = 1
                    ' For year 2018, prefecture "13" and field 2 "005" it is "2018000000" & "13" &
                    ' "005" & "01". The insurer code goes into the key as three digits, so "5" and
                    ' "005" give the same key.
                    Dim chkkey As String = DateTime.Parse(全角日付).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(データ区分).ToString("00")

                    ' Nothing is written for this record unless ワーク有 returns True for the insurer
                    ' value in row 2 with the condition built from the prefecture. For prefecture
                    ' "13" the condition is "TCD=13 And SEL=1".
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And SEL=1") Then
                        ' The seven project numbers sit four rows apart, at rows 10, 14, 18, 22,
                        ' 26, 30 and 34. Each one is followed by its insured count, required
                        ' amount and participation rate.
                        Dim J200101 As String = JISYFDW2(10, i)
                        Dim J200102 As String = JISYFDW2(14, i)
                        Dim J200103 As String = JISYFDW2(18, i)
                        Dim J200104 As String = JISYFDW2(22, i)
                        Dim J200105 As String = JISYFDW2(26, i)
                        Dim J200106 As String = JISYFDW2(30, i)
                        Dim J200107 As String = JISYFDW2(34, i)

                        ' The UPDATE comes first. It sets every column, key columns included, on
                        ' rows whose CHKKEY matches, and the INSERT below runs only when the
                        ' update reports no rows.
                        major_sql1 = ""
                        major_sql1 = major_sql1 & "UPDATE JISY07021" & ""
                        major_sql1 = major_sql1 & "   SET " & ""
                        ' The year is stored as the culture-formatted date text, quoted.
                        major_sql1 = major_sql1 & "NENDO = '" & 全角日付 & "'" & "" '年度
                        ' TUKI is set to null for these records, both here and in the INSERT.
                        major_sql1 = major_sql1 & ",TUKI = null" & ""
                        ' TCD takes the integer value, so prefectures "13" and "013" both store 13
                        ' even though they give different CHKKEY values.
                        major_sql1 = major_sql1 & ",TCD = " & Integer.Parse(都道府県番号) & ""
                        ' Written unquoted with leading zeros, so "5" becomes 005. Val ignores
                        ' text after the number, so "5a" also gives 005.
                        major_sql1 = major_sql1 & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000") & ""
                        major_sql1 = major_sql1 & ",DIV = " & データ区分 & ""
                        ' The same key used in the WHERE clause is written back, so a matched row
                        ' keeps its key.
                        major_sql1 = major_sql1 & ",CHKKEY = '" & sqlq(chkkey) & "'" & ""
                        ' SEL is set to 0 on every write, in both the UPDATE and the INSERT.
                        major_sql1 = major_sql1 & ",SEL = 0" & ""
                        ' Today's date is converted to text with the current culture and quoted.
                        major_sql1 = major_sql1 & ",CDATE = '" & DateTime.Today & "'" & ""
                        ' Numeric fields go through Val and are written unquoted, so an empty or
                        ' non-numeric value becomes 0 instead of raising an error.
                        major_sql1 = major_sql1 & ",J2021 = " & Val(JISYFDW2(8, i)) & "" '第１回実施月
                        major_sql1 = major_sql1 & ",J2031 = " & Val(JISYFDW2(9, i)) & "" '開催回数
                        ' The full project number is stored as given, with only its quotes
                        ' doubled.
                        major_sql1 = major_sql1 & ",J200101 = '" & sqlq(JISYFDW2(10, i)) & "'" & "" '項目１事業番号
                        ' A non-blank project number is cut into three two-character parts. A
                        ' shorter one gives shorter or empty parts. A project number of Nothing
                        ' throws at Trim. The same rule holds for all seven projects.
                        major_sql1 = major_sql1 & ",J200201 = '" & sqlq(If(J200101.Trim <> "", Mid(J200101, 1, 2), "")) & "'" & "" '項目１事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200301 = '" & sqlq(If(J200101.Trim <> "", Mid(J200101, 3, 2), "")) & "'" & "" '項目１事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200401 = '" & sqlq(If(J200101.Trim <> "", Mid(J200101, 5, 2), "")) & "'" & "" '項目１事業内容番号
                        ' w_nendo is never blank here, so the project number alone decides whether
                        ' the name is looked up or an empty name is stored.
                        If Not (w_nendo.Trim = "" Or J200101.Trim = "") Then
                            ' Refer is asked for 中名称 from 附表事業名, filtered by this year text, 区分=2
                            ' and the trimmed project number. Whatever it returns is quoted and
                            ' stored as the project name.
                            major_sql1 = major_sql1 & ",J204001 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200101.Trim) & "'")) & "'" '項目１事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204001 = '" & "" & "'" '項目１事業名称
                        End If
                        ' The insured count is stored as Val reads it.
                        major_sql1 = major_sql1 & ",J204101 = " & Val(JISYFDW2(11, i)) & "" '項目１被保険者数
                        ' The required amount is divided by 100000 before it is stored, so
                        ' "2500000" is written as 25 and "150000" as 1.5. The quotient is turned
                        ' into text with the current culture, so its decimal mark follows that
                        ' culture.
                        major_sql1 = major_sql1 & ",J204401 = " & Val(JISYFDW2(12, i)) / 100000 & "" '項目１所要額
                        ' The participation rate is stored without scaling.
                        major_sql1 = major_sql1 & ",J204501 = " & Val(JISYFDW2(13, i)) & "" '項目１参加率
                        ' Projects two to seven repeat project one exactly, each reading its four
                        ' rows four positions further down.
                        major_sql1 = major_sql1 & ",J200102 = '" & sqlq(JISYFDW2(14, i)) & "'" & "" '項目２事業番号
                        major_sql1 = major_sql1 & ",J200202 = '" & sqlq(If(J200102.Trim <> "", Mid(J200102, 1, 2), "")) & "'" & "" '項目２事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200302 = '" & sqlq(If(J200102.Trim <> "", Mid(J200102, 3, 2), "")) & "'" & "" '項目２事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200402 = '" & sqlq(If(J200102.Trim <> "", Mid(J200102, 5, 2), "")) & "'" & "" '項目２事業内容番号
                        ' The same lookup rule as project one, applied to project two's number.
                        If Not (w_nendo.Trim = "" Or J200102.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204002 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200102.Trim) & "'")) & "'" '項目２事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204002 = '" & "" & "'" '項目２事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204102 = " & Val(JISYFDW2(15, i)) & "" '項目２被保険者数
                        ' Scaled by 100000 like every other project's required amount.
                        major_sql1 = major_sql1 & ",J204402 = " & Val(JISYFDW2(16, i)) / 100000 & "" '項目２所要額
                        major_sql1 = major_sql1 & ",J204502 = " & Val(JISYFDW2(17, i)) & "" '項目２参加率
                        major_sql1 = major_sql1 & ",J200103 = '" & sqlq(JISYFDW2(18, i)) & "'" & "" '項目３事業番号
                        major_sql1 = major_sql1 & ",J200203 = '" & sqlq(If(J200103.Trim <> "", Mid(J200103, 1, 2), "")) & "'" & "" '項目３事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200303 = '" & sqlq(If(J200103.Trim <> "", Mid(J200103, 3, 2), "")) & "'" & "" '項目３事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200403 = '" & sqlq(If(J200103.Trim <> "", Mid(J200103, 5, 2), "")) & "'" & "" '項目３事業内容番号
                        If Not (w_nendo.Trim = "" Or J200103.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204003 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200103.Trim) & "'")) & "'" '項目３事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204003 = '" & "" & "'" '項目３事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204103 = " & Val(JISYFDW2(19, i)) & "" '項目３被保険者数
                        major_sql1 = major_sql1 & ",J204403 = " & Val(JISYFDW2(20, i)) / 100000 & "" '項目３所要額
                        major_sql1 = major_sql1 & ",J204503 = " & Val(JISYFDW2(21, i)) & "" '項目３参加率
                        major_sql1 = major_sql1 & ",J200104 = '" & sqlq(JISYFDW2(22, i)) & "'" & "" '項目４事業番号
                        major_sql1 = major_sql1 & ",J200204 = '" & sqlq(If(J200104.Trim <> "", Mid(J200104, 1, 2), "")) & "'" & "" '項目４事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200304 = '" & sqlq(If(J200104.Trim <> "", Mid(J200104, 3, 2), "")) & "'" & "" '項目４事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200404 = '" & sqlq(If(J200104.Trim <> "", Mid(J200104, 5, 2), "")) & "'" & "" '項目４事業内容番号
                        If Not (w_nendo.Trim = "" Or J200104.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204004 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200104.Trim) & "'")) & "'" '項目４事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204004 = '" & "" & "'" '項目４事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204104 = " & Val(JISYFDW2(23, i)) & "" '項目４被保険者数
                        major_sql1 = major_sql1 & ",J204404 = " & Val(JISYFDW2(24, i)) / 100000 & "" '項目４所要額
                        major_sql1 = major_sql1 & ",J204504 = " & Val(JISYFDW2(25, i)) & "" '項目４参加率
                        major_sql1 = major_sql1 & ",J200105 = '" & sqlq(JISYFDW2(26, i)) & "'" & "" '項目５事業番号
                        major_sql1 = major_sql1 & ",J200205 = '" & sqlq(If(J200105.Trim <> "", Mid(J200105, 1, 2), "")) & "'" & "" '項目５事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200305 = '" & sqlq(If(J200105.Trim <> "", Mid(J200105, 3, 2), "")) & "'" & "" '項目５事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200405 = '" & sqlq(If(J200105.Trim <> "", Mid(J200105, 5, 2), "")) & "'" & "" '項目５事業内容番号
                        If Not (w_nendo.Trim = "" Or J200105.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204005 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200105.Trim) & "'")) & "'" '項目５事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204005 = '" & "" & "'" '項目５事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204105 = " & Val(JISYFDW2(27, i)) & "" '項目５被保険者数
                        major_sql1 = major_sql1 & ",J204405 = " & Val(JISYFDW2(28, i)) / 100000 & "" '項目５所要額
                        major_sql1 = major_sql1 & ",J204505 = " & Val(JISYFDW2(29, i)) & "" '項目５参加率
                        major_sql1 = major_sql1 & ",J200106 = '" & sqlq(JISYFDW2(30, i)) & "'" & "" '項目６事業番号
                        major_sql1 = major_sql1 & ",J200206 = '" & sqlq(If(J200106.Trim <> "", Mid(J200106, 1, 2), "")) & "'" & "" '項目６事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200306 = '" & sqlq(If(J200106.Trim <> "", Mid(J200106, 3, 2), "")) & "'" & "" '項目６事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200406 = '" & sqlq(If(J200106.Trim <> "", Mid(J200106, 5, 2), "")) & "'" & "" '項目６事業内容番号
                        If Not (w_nendo.Trim = "" Or J200106.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204006 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200106.Trim) & "'")) & "'" '項目６事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204006 = '" & "" & "'" '項目６事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204106 = " & Val(JISYFDW2(31, i)) & "" '項目６被保険者数
                        major_sql1 = major_sql1 & ",J204406 = " & Val(JISYFDW2(32, i)) / 100000 & "" '項目６所要額
                        major_sql1 = major_sql1 & ",J204506 = " & Val(JISYFDW2(33, i)) & "" '項目６参加率
                        major_sql1 = major_sql1 & ",J200107 = '" & sqlq(JISYFDW2(34, i)) & "'" & "" '項目７事業番号
                        major_sql1 = major_sql1 & ",J200207 = '" & sqlq(If(J200107.Trim <> "", Mid(J200107, 1, 2), "")) & "'" & "" '項目７事業種別番号１桁目
                        major_sql1 = major_sql1 & ",J200307 = '" & sqlq(If(J200107.Trim <> "", Mid(J200107, 3, 2), "")) & "'" & "" '項目７事業種別番号２桁目
                        major_sql1 = major_sql1 & ",J200407 = '" & sqlq(If(J200107.Trim <> "", Mid(J200107, 5, 2), "")) & "'" & "" '項目７事業内容番号
                        If Not (w_nendo.Trim = "" Or J200107.Trim = "") Then
                            major_sql1 = major_sql1 & ",J204007 = '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200107.Trim) & "'")) & "'" '項目７事業名称
                        Else
                            major_sql1 = major_sql1 & ",J204007 = '" & "" & "'" '項目７事業名称
                        End If
                        major_sql1 = major_sql1 & ",J204107 = " & Val(JISYFDW2(35, i)) & "" '項目７被保険者数
                        major_sql1 = major_sql1 & ",J204407 = " & Val(JISYFDW2(36, i)) / 100000 & "" '項目７所要額
                        major_sql1 = major_sql1 & ",J204507 = " & Val(JISYFDW2(37, i)) & "" '項目７参加率
                        ' Rows 39 to 42 hold the record's totals. Row 38 is not read.
                        major_sql1 = major_sql1 & ",J2201 = " & Val(JISYFDW2(39, i)) & "" '副保険者番号
                        major_sql1 = major_sql1 & ",J2205 = " & Val(JISYFDW2(40, i)) & "" '附表数
                        major_sql1 = major_sql1 & ",J2211 = " & Val(JISYFDW2(41, i)) & "" '被保険者数
                        major_sql1 = major_sql1 & ",J2215 = " & Val(JISYFDW2(42, i)) & "" '所要額
                        ' Only CHKKEY selects the row. Two records with the same year, prefecture,
                        ' insurer and division therefore target the same row, and the later one
                        ' overwrites the earlier.
                        major_sql1 = major_sql1 & " WHERE " & ""
                        major_sql1 = major_sql1 & "CHKKEY = '" & sqlq(chkkey) & "'" & ""

                        ' The result of ExecuteSql5 is converted with CInt. Zero or less leads to
                        ' inserting the same values as a new row, and a positive result ends the
                        ' work for this record.
                        If CInt(dbj.ExecuteSql5(major_sql1)) <= 0 Then
                            major_sql1 = ""
                            ' The column list and the value list must stay in the same order and
                            ' have the same count. A column added to one must also be added to the
                            ' other and to the UPDATE above.
                            major_sql1 = major_sql1 & "Insert Into JISY07021" & ""
                            major_sql1 = major_sql1 & "  (" & ""
                            major_sql1 = major_sql1 & "NENDO" & "" '年度
                            major_sql1 = major_sql1 & ",TUKI" & "" '月
                            major_sql1 = major_sql1 & ",TCD" & "" '都道府県
                            major_sql1 = major_sql1 & ",HCD" & "" '連番保険者
                            major_sql1 = major_sql1 & ",DIV" & "" 'DIV
                            major_sql1 = major_sql1 & ",CHKKEY" & "" 'チェックキー
                            major_sql1 = major_sql1 & ",SEL" & "" '出力対象
                            major_sql1 = major_sql1 & ",CDATE" & ""
                            major_sql1 = major_sql1 & ",J2021" & "" '第１回実施月
                            major_sql1 = major_sql1 & ",J2031" & "" '開催回数
                            major_sql1 = major_sql1 & ",J200101" & "" '項目１事業番号
                            major_sql1 = major_sql1 & ",J200201" & "" '項目１事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200301" & "" '項目１事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200401" & "" '項目１事業内容番号
                            major_sql1 = major_sql1 & ",J204001" & "" '項目１事業名称
                            major_sql1 = major_sql1 & ",J204101" & "" '項目１被保険者数
                            major_sql1 = major_sql1 & ",J204401" & "" '項目１所要額
                            major_sql1 = major_sql1 & ",J204501" & "" '項目１参加率
                            major_sql1 = major_sql1 & ",J200102" & "" '項目２事業番号
                            major_sql1 = major_sql1 & ",J200202" & "" '項目２事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200302" & "" '項目２事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200402" & "" '項目２事業内容番号
                            major_sql1 = major_sql1 & ",J204002" & "" '項目２事業名称
                            major_sql1 = major_sql1 & ",J204102" & "" '項目２被保険者数
                            major_sql1 = major_sql1 & ",J204402" & "" '項目２所要額
                            major_sql1 = major_sql1 & ",J204502" & "" '項目２参加率
                            major_sql1 = major_sql1 & ",J200103" & "" '項目３事業番号
                            major_sql1 = major_sql1 & ",J200203" & "" '項目３事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200303" & "" '項目３事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200403" & "" '項目３事業内容番号
                            major_sql1 = major_sql1 & ",J204003" & "" '項目３事業名称
                            major_sql1 = major_sql1 & ",J204103" & "" '項目３被保険者数
                            major_sql1 = major_sql1 & ",J204403" & "" '項目３所要額
                            major_sql1 = major_sql1 & ",J204503" & "" '項目３参加率
                            major_sql1 = major_sql1 & ",J200104" & "" '項目４事業番号
                            major_sql1 = major_sql1 & ",J200204" & "" '項目４事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200304" & "" '項目４事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200404" & "" '項目４事業内容番号
                            major_sql1 = major_sql1 & ",J204004" & "" '項目４事業名称
                            major_sql1 = major_sql1 & ",J204104" & "" '項目４被保険者数
                            major_sql1 = major_sql1 & ",J204404" & "" '項目４所要額
                            major_sql1 = major_sql1 & ",J204504" & "" '項目４参加率
                            major_sql1 = major_sql1 & ",J200105" & "" '項目５事業番号
                            major_sql1 = major_sql1 & ",J200205" & "" '項目５事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200305" & "" '項目５事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200405" & "" '項目５事業内容番号
                            major_sql1 = major_sql1 & ",J204005" & "" '項目５事業名称
                            major_sql1 = major_sql1 & ",J204105" & "" '項目５被保険者数
                            major_sql1 = major_sql1 & ",J204405" & "" '項目５所要額
                            major_sql1 = major_sql1 & ",J204505" & "" '項目５参加率
                            major_sql1 = major_sql1 & ",J200106" & "" '項目６事業番号
                            major_sql1 = major_sql1 & ",J200206" & "" '項目６事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200306" & "" '項目６事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200406" & "" '項目６事業内容番号
                            major_sql1 = major_sql1 & ",J204006" & "" '項目６事業名称
                            major_sql1 = major_sql1 & ",J204106" & "" '項目６被保険者数
                            major_sql1 = major_sql1 & ",J204406" & "" '項目６所要額
                            major_sql1 = major_sql1 & ",J204506" & "" '項目６参加率
                            major_sql1 = major_sql1 & ",J200107" & "" '項目７事業番号
                            major_sql1 = major_sql1 & ",J200207" & "" '項目７事業種別番号１桁目
                            major_sql1 = major_sql1 & ",J200307" & "" '項目７事業種別番号２桁目
                            major_sql1 = major_sql1 & ",J200407" & "" '項目７事業内容番号
                            major_sql1 = major_sql1 & ",J204007" & "" '項目７事業名称
                            major_sql1 = major_sql1 & ",J204107" & "" '項目７被保険者数
                            major_sql1 = major_sql1 & ",J204407" & "" '項目７所要額
                            major_sql1 = major_sql1 & ",J204507" & "" '項目７参加率
                            major_sql1 = major_sql1 & ",J2201" & "" '副保険者番号
                            major_sql1 = major_sql1 & ",J2205" & "" '附表数
                            major_sql1 = major_sql1 & ",J2211" & "" '被保険者数
                            major_sql1 = major_sql1 & ",J2215" & "" '所要額
                            ' From here the values follow the UPDATE's expressions one for one, so
                            ' both paths store the same content.
                            major_sql1 = major_sql1 & ") Values " & " ("
                            major_sql1 = major_sql1 & " '" & 全角日付 & "'" '年度
                            major_sql1 = major_sql1 & ", null" ' 月 は明示的に null
                            ' The prefecture is stored as an integer, as in the UPDATE.
                            major_sql1 = major_sql1 & "," & Integer.Parse(都道府県番号) & ""
                            ' The insurer is stored as an unquoted three-digit number, matching
                            ' the digits used in CHKKEY.
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(2, i)).ToString("000") & ""
                            major_sql1 = major_sql1 & "," & データ区分 & ""
                            ' The key built before the UPDATE is stored, so the next run's UPDATE
                            ' will find this row.
                            major_sql1 = major_sql1 & ",'" & sqlq(chkkey) & "'"
                            ' SEL starts at 0 for new rows as well.
                            major_sql1 = major_sql1 & "," & "0" & ""
                            ' Today's date is quoted text in the current culture, as in the
                            ' UPDATE.
                            major_sql1 = major_sql1 & ", '" & DateTime.Today & "'"
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(8, i)) & "" '第１回実施月
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(9, i)) & "" '開催回数
                            ' Project one's full number, followed by the same three Mid cuts used
                            ' in the UPDATE.
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(10, i)) & "'" '項目１事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200101.Trim <> "", Mid(J200101, 1, 2), "")) & "'" '項目１事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200101.Trim <> "", Mid(J200101, 3, 2), "")) & "'" '項目１事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200101.Trim <> "", Mid(J200101, 5, 2), "")) & "'" '項目１事業内容番号
                            ' The name lookup mirrors the UPDATE: an empty name for a blank
                            ' number, otherwise Refer's result.
                            If Not (w_nendo.Trim = "" Or J200101.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200101.Trim) & "'")) & "'" '項目１事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目１事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(11, i)) & "" '項目１被保険者数
                            ' The same division by 100000 as in the UPDATE, so "2500000" again
                            ' gives 25.
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(12, i)) / 100000 & "" '項目１所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(13, i)) & "" '項目１参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(14, i)) & "'" '項目２事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200102.Trim <> "", Mid(J200102, 1, 2), "")) & "'" '項目２事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200102.Trim <> "", Mid(J200102, 3, 2), "")) & "'" '項目２事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200102.Trim <> "", Mid(J200102, 5, 2), "")) & "'" '項目２事業内容番号
                            If Not (w_nendo.Trim = "" Or J200102.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200102.Trim) & "'")) & "'" '項目２事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目２事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(15, i)) & "" '項目２被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(16, i)) / 100000 & "" '項目２所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(17, i)) & "" '項目２参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(18, i)) & "'" '項目３事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200103.Trim <> "", Mid(J200103, 1, 2), "")) & "'" '項目３事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200103.Trim <> "", Mid(J200103, 3, 2), "")) & "'" '項目３事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200103.Trim <> "", Mid(J200103, 5, 2), "")) & "'" '項目３事業内容番号
                            If Not (w_nendo.Trim = "" Or J200103.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200103.Trim) & "'")) & "'" '項目３事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目３事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(19, i)) & "" '項目３被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(20, i)) / 100000 & "" '項目３所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(21, i)) & "" '項目３参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(22, i)) & "'" '項目４事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200104.Trim <> "", Mid(J200104, 1, 2), "")) & "'" '項目４事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200104.Trim <> "", Mid(J200104, 3, 2), "")) & "'" '項目４事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200104.Trim <> "", Mid(J200104, 5, 2), "")) & "'" '項目４事業内容番号
                            If Not (w_nendo.Trim = "" Or J200104.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200104.Trim) & "'")) & "'" '項目４事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目４事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(23, i)) & "" '項目４被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(24, i)) / 100000 & "" '項目４所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(25, i)) & "" '項目４参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(26, i)) & "'" '項目５事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200105.Trim <> "", Mid(J200105, 1, 2), "")) & "'" '項目５事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200105.Trim <> "", Mid(J200105, 3, 2), "")) & "'" '項目５事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200105.Trim <> "", Mid(J200105, 5, 2), "")) & "'" '項目５事業内容番号
                            If Not (w_nendo.Trim = "" Or J200105.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200105.Trim) & "'")) & "'" '項目５事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目５事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(27, i)) & "" '項目５被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(28, i)) / 100000 & "" '項目５所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(29, i)) & "" '項目５参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(30, i)) & "'" '項目６事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200106.Trim <> "", Mid(J200106, 1, 2), "")) & "'" '項目６事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200106.Trim <> "", Mid(J200106, 3, 2), "")) & "'" '項目６事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200106.Trim <> "", Mid(J200106, 5, 2), "")) & "'" '項目６事業内容番号
                            If Not (w_nendo.Trim = "" Or J200106.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200106.Trim) & "'")) & "'" '項目６事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目６事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(31, i)) & "" '項目６被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(32, i)) / 100000 & "" '項目６所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(33, i)) & "" '項目６参加率
                            major_sql1 = major_sql1 & ", '" & sqlq(JISYFDW2(34, i)) & "'" '項目７事業番号
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200107.Trim <> "", Mid(J200107, 1, 2), "")) & "'" '項目７事業種別番号１桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200107.Trim <> "", Mid(J200107, 3, 2), "")) & "'" '項目７事業種別番号２桁目
                            major_sql1 = major_sql1 & ",'" & sqlq(If(J200107.Trim <> "", Mid(J200107, 5, 2), "")) & "'" '項目７事業内容番号
                            If Not (w_nendo.Trim = "" Or J200107.Trim = "") Then
                                major_sql1 = major_sql1 & ", '" & sqlq(Refer("附表事業名", "中名称", "NENDO='" & 全角日付 & "' AND 区分=2 AND CD='" & sqlq(J200107.Trim) & "'")) & "'" '項目７事業名称
                            Else
                                major_sql1 = major_sql1 & ",'" & "" & "'" '項目７事業名称
                            End If
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(35, i)) & "" '項目７被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(36, i)) / 100000 & "" '項目７所要額
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(37, i)) & "" '項目７参加率
                            ' The totals from rows 39 to 42 close the value list, in the same
                            ' order as the last four columns.
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(39, i)) & "" '副保険者番号
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(40, i)) & "" '附表数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(41, i)) & "" '被保険者数
                            major_sql1 = major_sql1 & "," & Val(JISYFDW2(42, i)) & "" '所要額
                            ' Closes the value list. Its count must match the column list opened
                            ' above.
                            major_sql1 = major_sql1 & ")" & ""

                            ' The insert's result is not examined. A failure surfaces here only if
                            ' ExecuteSql5 throws.
                            dbj.ExecuteSql5(major_sql1)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any error is rethrown with the method name put in front of its message, and the
            ' original is kept as the inner exception. Errors include a prefecture that does not
            ' parse, a project number that is Nothing, or a failing statement.
            Throw New Exception("DJIY0602211 " & ex.Message, ex)
        End Try
        ' Reached only when the loop finishes without an exception, including when no record
        ' qualifies.
        DJIY0602211 = True
    End Function
#End Region

End Class
