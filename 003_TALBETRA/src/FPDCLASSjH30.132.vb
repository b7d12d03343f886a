' Copies form Y07021FZ data from the two-dimensional work array JISYFDW2 into table JISY08F21F,
' one row per qualifying record and division number 31 to 45, for the given year range and
' prefecture. Each record sits at one second-dimension index b, with its fields along the first
' dimension. A record's fields 8 to 87, plus its records 08 and 09 fetched through ワーク参照1, hold
' nine-value groups, one group per division. For each division the method builds a check key and
' tries an UPDATE on that key through dbj.ExecuteSql5, then sends an INSERT with the same values
' when the update reports no rows. JISYFDW2 must be filled before the call; the method returns
' False when it is Nothing, returns True after a full pass, and rethrows any failure with its name
' in the message.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text with each record's year string, so they must use the
    ''' same format that a Date-to-String conversion gives under the current culture. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' goes into the check key as given but into TCD as an integer, so "01" stays "01" in the key
    ''' and becomes 1 in TCD.
    ''' </summary>
    Public Function DJIY07021FZ13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY07021FZ13 = False
        Try

            ' With no work array there is nothing to copy, and the caller sees False rather than
            ' an exception.
            If JISYFDW2 Is Nothing Then
                DJIY07021FZ13 = False
                Exit Function
            End If

            Dim KeyValue As String = ""

            ' Division counter. The outer loop runs it from 31 through 45, so each record is
            ' visited fifteen times, once per division. Each visit repeats the checks and lookups
            ' below and writes its own row.
            Dim カウンタ As Integer = 31
            Dim b As Integer

            Dim tcd As String
            Dim hcd As String
            Dim 年度_西暦 As String
            Dim CHKKEY As String

            Dim TMPデータ() As String
            Dim TMPデータ2() As String
            Dim TMPデータ3() As String

            Dim J0010 As String

            Do While カウンタ <= 45
                ' Records are scanned along the second dimension. The scan stops at the first
                ' record whose year field is Nothing or empty, so records after a gap are never
                ' read.
                For b = 0 To (JISYFDW2.GetLength(1) - 1)
                    If JISYFDW2(0, b) Is Nothing Then
                        Exit For
                    ElseIf JISYFDW2(0, b) = "" Then
                        Exit For
                    End If

                    ' Turns the two-digit year into a date string: "18" gives 2018 and then
                    ' "20180101". A non-numeric year gives 0 and then "20000101".
                    Dim 日付 As String = (Val(JISYFDW2(0, b)) + 2000).ToString("0000") & "0101"
                    ' Assigning the parsed Date to a String uses the current culture's date
                    ' format. The range test below compares these strings as text, not as dates.
                    Dim 年度2 As String = DateTime.Parse(日付.Substring(0, 4) & "/" & 日付.Substring(4, 2) & "/" & 日付.Substring(6, 2))

                    ' Only Y07021FZ records whose field 3 is "07" are written; records 08 and 09
                    ' are read later as continuations of such a record.
                    If JISYFDW2(7, b) = "Y07021FZ" And JISYFDW2(3, b) = "07" And 年度2 >= g開始年度 And 年度2 <= g終了年度 Then

                        tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' hcd holds the division as text, e.g. "31"; the If chains below compare
                        ' it with the division numbers to pick the value group.
                        hcd = カウンタ
                        年度_西暦 = DateTime.Parse(年度2).ToString("yyyy")
                        ' For year 2018, prefecture "13", insurer "123" and division 31, the key is
                        ' "20180000001312331". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        CHKKEY = (年度_西暦 & "000000" & tcd & Val(JISYFDW2(2, b)).ToString("000") & Integer.Parse(hcd).ToString("00")).Replace("'", "''")

                        ' The record goes on only when ワーク有 returns True for its field-2 code
                        ' against 保険者マスタ, column HCD, with SEL=1.
                        If ワーク有(JISYFDW2(2, b), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Fields 8 to 87 of the record, 80 values. Groups of nine start at 0,
                            ' 9, and so on up to 54, and feed divisions 31 to 37.
                            TMPデータ = {JISYFDW2(8, b), JISYFDW2(9, b), JISYFDW2(10, b), JISYFDW2(11, b), JISYFDW2(12, b), JISYFDW2(13, b), JISYFDW2(14, b), JISYFDW2(15, b), JISYFDW2(16, b), JISYFDW2(17, b), _
                                         JISYFDW2(18, b), JISYFDW2(19, b), JISYFDW2(20, b), JISYFDW2(21, b), JISYFDW2(22, b), JISYFDW2(23, b), JISYFDW2(24, b), JISYFDW2(25, b), JISYFDW2(26, b), JISYFDW2(27, b), _
                                         JISYFDW2(28, b), JISYFDW2(29, b), JISYFDW2(30, b), JISYFDW2(31, b), JISYFDW2(32, b), JISYFDW2(33, b), JISYFDW2(34, b), JISYFDW2(35, b), JISYFDW2(36, b), JISYFDW2(37, b), _
                                         JISYFDW2(38, b), JISYFDW2(39, b), JISYFDW2(40, b), JISYFDW2(41, b), JISYFDW2(42, b), JISYFDW2(43, b), JISYFDW2(44, b), JISYFDW2(45, b), JISYFDW2(46, b), JISYFDW2(47, b), _
                                         JISYFDW2(48, b), JISYFDW2(49, b), JISYFDW2(50, b), JISYFDW2(51, b), JISYFDW2(52, b), JISYFDW2(53, b), JISYFDW2(54, b), JISYFDW2(55, b), JISYFDW2(56, b), JISYFDW2(57, b), _
                                         JISYFDW2(58, b), JISYFDW2(59, b), JISYFDW2(60, b), JISYFDW2(61, b), JISYFDW2(62, b), JISYFDW2(63, b), JISYFDW2(64, b), JISYFDW2(65, b), JISYFDW2(66, b), JISYFDW2(67, b), _
                                         JISYFDW2(68, b), JISYFDW2(69, b), JISYFDW2(70, b), JISYFDW2(71, b), JISYFDW2(72, b), JISYFDW2(73, b), JISYFDW2(74, b), JISYFDW2(75, b), JISYFDW2(76, b), JISYFDW2(77, b), _
                                         JISYFDW2(78, b), JISYFDW2(79, b), JISYFDW2(80, b), JISYFDW2(81, b), JISYFDW2(82, b), JISYFDW2(83, b), JISYFDW2(84, b), JISYFDW2(85, b), JISYFDW2(86, b), JISYFDW2(87, b)}
                            ' Record 08 with the same NENDO, TCD and HCD, with b + 1 passed as the
                            ' last argument, feeds divisions 38 to 44 at offsets 0 to 54. Record
                            ' 09 on the next line feeds division 45 at offset 0.
                            TMPデータ2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=08 AND NENDO=" & JISYFDW2(0, b) & " AND TCD=" & JISYFDW2(1, b) & " AND HCD=" & JISYFDW2(2, b), b + 1)
                            TMPデータ3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=09 AND NENDO=" & JISYFDW2(0, b) & " AND TCD=" & JISYFDW2(1, b) & " AND HCD=" & JISYFDW2(2, b), b + 1)

                            ' Within a group, offset 0 is the code, offsets 1 to 5 go to J0011 to
                            ' J0015, 6 to J0017, 7 to J0018 and 8 to J0019. For division 33 the
                            ' group starts at TMPデータ(18), so the code is TMPデータ(18) and J0019 is
                            ' TMPデータ(26).
                            J0010 = If(hcd = 31, TMPデータ(0), If(hcd = 32, TMPデータ(9), If(hcd = 33, TMPデータ(18), If(hcd = 34, TMPデータ(27), If(hcd = 35, TMPデータ(36), If(hcd = 36, TMPデータ(45), If(hcd = 37, TMPデータ(54), If(hcd = 38, TMPデータ2(0), If(hcd = 39, TMPデータ2(9), If(hcd = 40, TMPデータ2(18), If(hcd = 41, TMPデータ2(27), If(hcd = 42, TMPデータ2(36), If(hcd = 43, TMPデータ2(45), If(hcd = 44, TMPデータ2(54), If(hcd = 45, TMPデータ3(0), " ")))))))))))))))

                            ' The UPDATE sets every column, key fields included, so a row found by
                            ' CHKKEY is fully overwritten with this run's values.
                            KeyValue = ""
                            KeyValue = KeyValue & "UPDATE JISY08F21F"
                            KeyValue = KeyValue & "   SET "
                            KeyValue = KeyValue & "NENDO = " & "'" & 年度2 & "'"
                            KeyValue = KeyValue & ",TUKI = null"
                            ' TCD is the prefecture parsed as an integer, so a non-numeric
                            ' prefecture number throws and ends the whole run.
                            KeyValue = KeyValue & ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' HCD is written unquoted as three digits, e.g. 5 becomes 005.
                            KeyValue = KeyValue & ",HCD = " & Val(JISYFDW2(2, b)).ToString("000")
                            KeyValue = KeyValue & ",DIV = " & カウンタ
                            KeyValue = KeyValue & ",CHKKEY = " & "'" & CHKKEY & "'"
                            ' The code is trimmed and its single quotes are doubled before it is
                            ' placed inside the SQL literal.
                            KeyValue = KeyValue & ",J0001 = '" & If(hcd = 31, TMPデータ(0), If(hcd = 32, TMPデータ(9), If(hcd = 33, TMPデータ(18), If(hcd = 34, TMPデータ(27), If(hcd = 35, TMPデータ(36), If(hcd = 36, TMPデータ(45), If(hcd = 37, TMPデータ(54), If(hcd = 38, TMPデータ2(0), If(hcd = 39, TMPデータ2(9), If(hcd = 40, TMPデータ2(18), If(hcd = 41, TMPデータ2(27), If(hcd = 42, TMPデータ2(36), If(hcd = 43, TMPデータ2(45), If(hcd = 44, TMPデータ2(54), If(hcd = 45, TMPデータ3(0), " "))))))))))))))).ToString.Trim.Replace("'", "''") & "'"
                            ' A nonblank code shorter than six characters gives shorter or empty
                            ' pieces. The pieces are cut
                            ' from the untrimmed code, so "123456" gives 12, 34 and 56, but a
                            ' leading space shifts every piece.
                            KeyValue = KeyValue & ",J0002 = '" & If(J0010.Trim <> "", Mid(J0010, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            KeyValue = KeyValue & ",J0003 = '" & If(J0010.Trim <> "", Mid(J0010, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            KeyValue = KeyValue & ",J0004 = '" & If(J0010.Trim <> "", Mid(J0010, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' J0010 stores a name taken from 附表事業名 for this year, 区分=2 and the
                            ' trimmed code, with quotes doubled; a blank code stores an empty
                            ' string.
                            If 日付.Trim <> "" And J0010.Trim <> "" Then
                                KeyValue = KeyValue & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO=" & "'" & 年度2 & "'" & " AND 区分=2 AND CD=" & "'" & J0010.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                KeyValue = KeyValue & ",J0010 = ''"
                            End If
                            ' Each numeric column goes through Val, so a blank or non-numeric
                            ' field becomes 0 instead of failing.
                            KeyValue = KeyValue & ",J0011 = " & If(hcd = 31, Val(TMPデータ(1)), If(hcd = 32, Val(TMPデータ(10)), If(hcd = 33, Val(TMPデータ(19)), If(hcd = 34, Val(TMPデータ(28)), If(hcd = 35, Val(TMPデータ(37)), If(hcd = 36, Val(TMPデータ(46)), If(hcd = 37, Val(TMPデータ(55)), If(hcd = 38, Val(TMPデータ2(1)), If(hcd = 39, Val(TMPデータ2(10)), If(hcd = 40, Val(TMPデータ2(19)), If(hcd = 41, Val(TMPデータ2(28)), If(hcd = 42, Val(TMPデータ2(37)), If(hcd = 43, Val(TMPデータ2(46)), If(hcd = 44, Val(TMPデータ2(55)), If(hcd = 45, Val(TMPデータ3(1)), 0)))))))))))))))
                            KeyValue = KeyValue & ",J0012 = " & If(hcd = 31, Val(TMPデータ(2)), If(hcd = 32, Val(TMPデータ(11)), If(hcd = 33, Val(TMPデータ(20)), If(hcd = 34, Val(TMPデータ(29)), If(hcd = 35, Val(TMPデータ(38)), If(hcd = 36, Val(TMPデータ(47)), If(hcd = 37, Val(TMPデータ(56)), If(hcd = 38, Val(TMPデータ2(2)), If(hcd = 39, Val(TMPデータ2(11)), If(hcd = 40, Val(TMPデータ2(20)), If(hcd = 41, Val(TMPデータ2(29)), If(hcd = 42, Val(TMPデータ2(38)), If(hcd = 43, Val(TMPデータ2(47)), If(hcd = 44, Val(TMPデータ2(56)), If(hcd = 45, Val(TMPデータ3(2)), 0)))))))))))))))
                            KeyValue = KeyValue & ",J0013 = " & If(hcd = 31, Val(TMPデータ(3)), If(hcd = 32, Val(TMPデータ(12)), If(hcd = 33, Val(TMPデータ(21)), If(hcd = 34, Val(TMPデータ(30)), If(hcd = 35, Val(TMPデータ(39)), If(hcd = 36, Val(TMPデータ(48)), If(hcd = 37, Val(TMPデータ(57)), If(hcd = 38, Val(TMPデータ2(3)), If(hcd = 39, Val(TMPデータ2(12)), If(hcd = 40, Val(TMPデータ2(21)), If(hcd = 41, Val(TMPデータ2(30)), If(hcd = 42, Val(TMPデータ2(39)), If(hcd = 43, Val(TMPデータ2(48)), If(hcd = 44, Val(TMPデータ2(57)), If(hcd = 45, Val(TMPデータ3(3)), 0)))))))))))))))
                            KeyValue = KeyValue & ",J0014 = " & If(hcd = 31, Val(TMPデータ(4)), If(hcd = 32, Val(TMPデータ(13)), If(hcd = 33, Val(TMPデータ(22)), If(hcd = 34, Val(TMPデータ(31)), If(hcd = 35, Val(TMPデータ(40)), If(hcd = 36, Val(TMPデータ(49)), If(hcd = 37, Val(TMPデータ(58)), If(hcd = 38, Val(TMPデータ2(4)), If(hcd = 39, Val(TMPデータ2(13)), If(hcd = 40, Val(TMPデータ2(22)), If(hcd = 41, Val(TMPデータ2(31)), If(hcd = 42, Val(TMPデータ2(40)), If(hcd = 43, Val(TMPデータ2(49)), If(hcd = 44, Val(TMPデータ2(58)), If(hcd = 45, Val(TMPデータ3(4)), 0)))))))))))))))
                            KeyValue = KeyValue & ",J0015 = " & If(hcd = 31, Val(TMPデータ(5)), If(hcd = 32, Val(TMPデータ(14)), If(hcd = 33, Val(TMPデータ(23)), If(hcd = 34, Val(TMPデータ(32)), If(hcd = 35, Val(TMPデータ(41)), If(hcd = 36, Val(TMPデータ(50)), If(hcd = 37, Val(TMPデータ(59)), If(hcd = 38, Val(TMPデータ2(5)), If(hcd = 39, Val(TMPデータ2(14)), If(hcd = 40, Val(TMPデータ2(23)), If(hcd = 41, Val(TMPデータ2(32)), If(hcd = 42, Val(TMPデータ2(41)), If(hcd = 43, Val(TMPデータ2(50)), If(hcd = 44, Val(TMPデータ2(59)), If(hcd = 45, Val(TMPデータ3(5)), 0)))))))))))))))
                            ' J0016 is written as 0 for every division.
                            KeyValue = KeyValue & ",J0016 = " & 0
                            ' J0017 is scaled down by 100000: a field of "150000" is stored as
                            ' 1.5.
                            KeyValue = KeyValue & ",J0017 = " & If(hcd = 31, Val(TMPデータ(6)) / 100000, If(hcd = 32, Val(TMPデータ(15)) / 100000, If(hcd = 33, Val(TMPデータ(24)) / 100000, If(hcd = 34, Val(TMPデータ(33)) / 100000, If(hcd = 35, Val(TMPデータ(42)) / 100000, If(hcd = 36, Val(TMPデータ(51)) / 100000, If(hcd = 37, Val(TMPデータ(60)) / 100000, If(hcd = 38, Val(TMPデータ2(6)) / 100000, If(hcd = 39, Val(TMPデータ2(15)) / 100000, If(hcd = 40, Val(TMPデータ2(24)) / 100000, If(hcd = 41, Val(TMPデータ2(33)) / 100000, If(hcd = 42, Val(TMPデータ2(42)) / 100000, If(hcd = 43, Val(TMPデータ2(51)) / 100000, If(hcd = 44, Val(TMPデータ2(60)) / 100000, If(hcd = 45, Val(TMPデータ3(6)) / 100000, 0)))))))))))))))
                            KeyValue = KeyValue & ",J0018 = " & If(hcd = 31, Val(TMPデータ(7)), If(hcd = 32, Val(TMPデータ(16)), If(hcd = 33, Val(TMPデータ(25)), If(hcd = 34, Val(TMPデータ(34)), If(hcd = 35, Val(TMPデータ(43)), If(hcd = 36, Val(TMPデータ(52)), If(hcd = 37, Val(TMPデータ(61)), If(hcd = 38, Val(TMPデータ2(7)), If(hcd = 39, Val(TMPデータ2(16)), If(hcd = 40, Val(TMPデータ2(25)), If(hcd = 41, Val(TMPデータ2(34)), If(hcd = 42, Val(TMPデータ2(43)), If(hcd = 43, Val(TMPデータ2(52)), If(hcd = 44, Val(TMPデータ2(61)), If(hcd = 45, Val(TMPデータ3(7)), 0)))))))))))))))
                            KeyValue = KeyValue & ",J0019 = " & If(hcd = 31, Val(TMPデータ(8)), If(hcd = 32, Val(TMPデータ(17)), If(hcd = 33, Val(TMPデータ(26)), If(hcd = 34, Val(TMPデータ(35)), If(hcd = 35, Val(TMPデータ(44)), If(hcd = 36, Val(TMPデータ(53)), If(hcd = 37, Val(TMPデータ(62)), If(hcd = 38, Val(TMPデータ2(8)), If(hcd = 39, Val(TMPデータ2(17)), If(hcd = 40, Val(TMPデータ2(26)), If(hcd = 41, Val(TMPデータ2(35)), If(hcd = 42, Val(TMPデータ2(44)), If(hcd = 43, Val(TMPデータ2(53)), If(hcd = 44, Val(TMPデータ2(62)), If(hcd = 45, Val(TMPデータ3(8)), 0)))))))))))))))

                            ' SEL is reset to 0 on every write.
                            KeyValue = KeyValue & ",SEL = " & 0
                            ' CDATE gets today's date as text in the current culture's format.
                            KeyValue = KeyValue & ",CDATE = " & "'" & DateTime.Today & "'"
                            KeyValue = KeyValue & " WHERE "
                            ' The row is matched by CHKKEY alone. Because the key holds year,
                            ' prefecture, insurer and division, a later record with the same four
                            ' values overwrites the earlier one.
                            KeyValue = KeyValue & "CHKKEY = " & "'" & CHKKEY & "'"
                            ' When ExecuteSql5 returns zero or less for the UPDATE, the same
                            ' values are inserted as a new row under CHKKEY.
                            If dbj.ExecuteSql5(KeyValue) <= 0 Then

                                KeyValue = ""
                                ' This column list and the value list below must stay in the same
                                ' order; the values repeat the UPDATE's expressions one for one.
                                KeyValue = KeyValue & "Insert Into JISY08F21F"
                                KeyValue = KeyValue & "  ("
                                KeyValue = KeyValue & "NENDO"
                                KeyValue = KeyValue & ",TUKI"
                                KeyValue = KeyValue & ",TCD"
                                KeyValue = KeyValue & ",HCD"
                                KeyValue = KeyValue & ",DIV"
                                KeyValue = KeyValue & ",CHKKEY"
                                KeyValue = KeyValue & ",J0001"
                                KeyValue = KeyValue & ",J0002"
                                KeyValue = KeyValue & ",J0003"
                                KeyValue = KeyValue & ",J0004"
                                KeyValue = KeyValue & ",J0010"
                                KeyValue = KeyValue & ",J0011"
                                KeyValue = KeyValue & ",J0012"
                                KeyValue = KeyValue & ",J0013"
                                KeyValue = KeyValue & ",J0014"
                                KeyValue = KeyValue & ",J0015"
                                KeyValue = KeyValue & ",J0016"
                                KeyValue = KeyValue & ",J0017"
                                KeyValue = KeyValue & ",J0018"
                                KeyValue = KeyValue & ",J0019"
                                KeyValue = KeyValue & ",SEL"
                                KeyValue = KeyValue & ",CDATE"
                                KeyValue = KeyValue & ") Values  ("
                                ' The values start with the year string, a null TUKI, the integer
                                ' prefecture, the three-digit HCD, the division and the key,
                                ' matching the first six columns.
                                KeyValue = KeyValue & " " & "'" & 年度2 & "'"
                                KeyValue = KeyValue & ", " & "null"
                                KeyValue = KeyValue & "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                KeyValue = KeyValue & "," & Val(JISYFDW2(2, b)).ToString("000")
                                KeyValue = KeyValue & "," & カウンタ
                                KeyValue = KeyValue & "," & "'" & CHKKEY & "'"
                                ' Uses the same group selection as J0001 to J0019 in the UPDATE;
                                ' any change to the offsets must be made in both statements.
                                KeyValue = KeyValue & ", '" & If(hcd = 31, TMPデータ(0), If(hcd = 32, TMPデータ(9), If(hcd = 33, TMPデータ(18), If(hcd = 34, TMPデータ(27), If(hcd = 35, TMPデータ(36), If(hcd = 36, TMPデータ(45), If(hcd = 37, TMPデータ(54), If(hcd = 38, TMPデータ2(0), If(hcd = 39, TMPデータ2(9), If(hcd = 40, TMPデータ2(18), If(hcd = 41, TMPデータ2(27), If(hcd = 42, TMPデータ2(36), If(hcd = 43, TMPデータ2(45), If(hcd = 44, TMPデータ2(54), If(hcd = 45, TMPデータ3(0), " "))))))))))))))).ToString.Trim.Replace("'", "''") & "'"
                                KeyValue = KeyValue & ",'" & If(J0010.Trim <> "", Mid(J0010, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                KeyValue = KeyValue & ",'" & If(J0010.Trim <> "", Mid(J0010, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                KeyValue = KeyValue & ",'" & If(J0010.Trim <> "", Mid(J0010, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If 日付.Trim <> "" And J0010.Trim <> "" Then
                                    KeyValue = KeyValue & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO=" & "'" & 年度2 & "'" & " AND 区分=2 AND CD=" & "'" & J0010.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    KeyValue = KeyValue & ",''"
                                End If
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(1)), If(hcd = 32, Val(TMPデータ(10)), If(hcd = 33, Val(TMPデータ(19)), If(hcd = 34, Val(TMPデータ(28)), If(hcd = 35, Val(TMPデータ(37)), If(hcd = 36, Val(TMPデータ(46)), If(hcd = 37, Val(TMPデータ(55)), If(hcd = 38, Val(TMPデータ2(1)), If(hcd = 39, Val(TMPデータ2(10)), If(hcd = 40, Val(TMPデータ2(19)), If(hcd = 41, Val(TMPデータ2(28)), If(hcd = 42, Val(TMPデータ2(37)), If(hcd = 43, Val(TMPデータ2(46)), If(hcd = 44, Val(TMPデータ2(55)), If(hcd = 45, Val(TMPデータ3(1)), 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(2)), If(hcd = 32, Val(TMPデータ(11)), If(hcd = 33, Val(TMPデータ(20)), If(hcd = 34, Val(TMPデータ(29)), If(hcd = 35, Val(TMPデータ(38)), If(hcd = 36, Val(TMPデータ(47)), If(hcd = 37, Val(TMPデータ(56)), If(hcd = 38, Val(TMPデータ2(2)), If(hcd = 39, Val(TMPデータ2(11)), If(hcd = 40, Val(TMPデータ2(20)), If(hcd = 41, Val(TMPデータ2(29)), If(hcd = 42, Val(TMPデータ2(38)), If(hcd = 43, Val(TMPデータ2(47)), If(hcd = 44, Val(TMPデータ2(56)), If(hcd = 45, Val(TMPデータ3(2)), 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(3)), If(hcd = 32, Val(TMPデータ(12)), If(hcd = 33, Val(TMPデータ(21)), If(hcd = 34, Val(TMPデータ(30)), If(hcd = 35, Val(TMPデータ(39)), If(hcd = 36, Val(TMPデータ(48)), If(hcd = 37, Val(TMPデータ(57)), If(hcd = 38, Val(TMPデータ2(3)), If(hcd = 39, Val(TMPデータ2(12)), If(hcd = 40, Val(TMPデータ2(21)), If(hcd = 41, Val(TMPデータ2(30)), If(hcd = 42, Val(TMPデータ2(39)), If(hcd = 43, Val(TMPデータ2(48)), If(hcd = 44, Val(TMPデータ2(57)), If(hcd = 45, Val(TMPデータ3(3)), 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(4)), If(hcd = 32, Val(TMPデータ(13)), If(hcd = 33, Val(TMPデータ(22)), If(hcd = 34, Val(TMPデータ(31)), If(hcd = 35, Val(TMPデータ(40)), If(hcd = 36, Val(TMPデータ(49)), If(hcd = 37, Val(TMPデータ(58)), If(hcd = 38, Val(TMPデータ2(4)), If(hcd = 39, Val(TMPデータ2(13)), If(hcd = 40, Val(TMPデータ2(22)), If(hcd = 41, Val(TMPデータ2(31)), If(hcd = 42, Val(TMPデータ2(40)), If(hcd = 43, Val(TMPデータ2(49)), If(hcd = 44, Val(TMPデータ2(58)), If(hcd = 45, Val(TMPデータ3(4)), 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(5)), If(hcd = 32, Val(TMPデータ(14)), If(hcd = 33, Val(TMPデータ(23)), If(hcd = 34, Val(TMPデータ(32)), If(hcd = 35, Val(TMPデータ(41)), If(hcd = 36, Val(TMPデータ(50)), If(hcd = 37, Val(TMPデータ(59)), If(hcd = 38, Val(TMPデータ2(5)), If(hcd = 39, Val(TMPデータ2(14)), If(hcd = 40, Val(TMPデータ2(23)), If(hcd = 41, Val(TMPデータ2(32)), If(hcd = 42, Val(TMPデータ2(41)), If(hcd = 43, Val(TMPデータ2(50)), If(hcd = 44, Val(TMPデータ2(59)), If(hcd = 45, Val(TMPデータ3(5)), 0)))))))))))))))
                                ' 0 for J0016, as in the UPDATE.
                                KeyValue = KeyValue & "," & 0
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(6)) / 100000, If(hcd = 32, Val(TMPデータ(15)) / 100000, If(hcd = 33, Val(TMPデータ(24)) / 100000, If(hcd = 34, Val(TMPデータ(33)) / 100000, If(hcd = 35, Val(TMPデータ(42)) / 100000, If(hcd = 36, Val(TMPデータ(51)) / 100000, If(hcd = 37, Val(TMPデータ(60)) / 100000, If(hcd = 38, Val(TMPデータ2(6)) / 100000, If(hcd = 39, Val(TMPデータ2(15)) / 100000, If(hcd = 40, Val(TMPデータ2(24)) / 100000, If(hcd = 41, Val(TMPデータ2(33)) / 100000, If(hcd = 42, Val(TMPデータ2(42)) / 100000, If(hcd = 43, Val(TMPデータ2(51)) / 100000, If(hcd = 44, Val(TMPデータ2(60)) / 100000, If(hcd = 45, Val(TMPデータ3(6)) / 100000, 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(7)), If(hcd = 32, Val(TMPデータ(16)), If(hcd = 33, Val(TMPデータ(25)), If(hcd = 34, Val(TMPデータ(34)), If(hcd = 35, Val(TMPデータ(43)), If(hcd = 36, Val(TMPデータ(52)), If(hcd = 37, Val(TMPデータ(61)), If(hcd = 38, Val(TMPデータ2(7)), If(hcd = 39, Val(TMPデータ2(16)), If(hcd = 40, Val(TMPデータ2(25)), If(hcd = 41, Val(TMPデータ2(34)), If(hcd = 42, Val(TMPデータ2(43)), If(hcd = 43, Val(TMPデータ2(52)), If(hcd = 44, Val(TMPデータ2(61)), If(hcd = 45, Val(TMPデータ3(7)), 0)))))))))))))))
                                KeyValue = KeyValue & "," & If(hcd = 31, Val(TMPデータ(8)), If(hcd = 32, Val(TMPデータ(17)), If(hcd = 33, Val(TMPデータ(26)), If(hcd = 34, Val(TMPデータ(35)), If(hcd = 35, Val(TMPデータ(44)), If(hcd = 36, Val(TMPデータ(53)), If(hcd = 37, Val(TMPデータ(62)), If(hcd = 38, Val(TMPデータ2(8)), If(hcd = 39, Val(TMPデータ2(17)), If(hcd = 40, Val(TMPデータ2(26)), If(hcd = 41, Val(TMPデータ2(35)), If(hcd = 42, Val(TMPデータ2(44)), If(hcd = 43, Val(TMPデータ2(53)), If(hcd = 44, Val(TMPデータ2(62)), If(hcd = 45, Val(TMPデータ3(8)), 0)))))))))))))))
                                ' 0 for SEL, as in the UPDATE.
                                KeyValue = KeyValue & "," & 0
                                KeyValue = KeyValue & ", '" & DateTime.Today & "'"
                                KeyValue = KeyValue & ")"
                                ' The result of the INSERT is ignored; only an exception from
                                ' ExecuteSql5 stops the run.
                                dbj.ExecuteSql5(KeyValue)
                            End If
                        End If
                    End If
                Next b
                カウンタ = カウンタ + 1
            Loop
        Catch ex As Exception
            ' Any failure, such as a bad prefecture number in Integer.Parse, is rethrown with the
            ' method name prefixed and the original kept as the inner exception. Rows already
            ' written are not undone here.
            Throw New Exception("DJIY07021FZ13 " & ex.Message, ex)
        End Try
        ' True is reached only after all fifteen divisions have scanned every record.
        DJIY07021FZ13 = True
    End Function
End Class
