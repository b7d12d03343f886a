' Builds rows in table JISY09F21A from the two-dimensional grid JISYFDW2, for one prefecture code
' and a range of years. The single method scans the grid seven times, once for each slot from 1 to
' 7. It handles a row only when column 7 is Y08022F, column 3 is 01, its year date falls within
' the given bounds and ワーク有 accepts its column-2 code. For each such row and slot it writes the
' slot's ten-field block from columns 8 onward as one record, identified by a check key built from
' year, prefecture, column-2 code and slot. An UPDATE on that key is tried first, and an INSERT
' follows when nothing was updated; JISYFDW2 must already be filled when the method is called.
Partial Public Class FPDCLASSjH30
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     事業マスタ表 データ作成処理</summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    '''     <para type="create">2017/03/23</para>
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function DJIY08022F11(
                      g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False and is set to True only at the very end. A missing grid
        ' returns False, while any other failure is thrown rather than returned, so callers must
        ' handle both outcomes.
        DJIY08022F11 = False

        Try
            '県ワーク存在チェック
            If JISYFDW2 Is Nothing Then
                DJIY08022F11 = False
                Exit Function
            End If

            Dim SQLSTRING As String = ""
            Dim i As Integer
            Dim j As Integer
            Dim j0002 As Integer
            Dim i年度 As String
            Dim dt年度 As String
            Dim i月 As String
            Dim iチェックキー As String
            Dim i保険者コード As String
            Dim i定義 As String
            Dim Record() As String
            ' The outer counter is the slot number 1 to 7, which later becomes DIV and the last
            ' two digits of the check key. The whole grid is rescanned for each slot, so writes
            ' happen slot by slot across all rows, not row by row.
            For i = 1 To 7
                ' Rows run along the grid's second dimension and columns along its first, so
                ' JISYFDW2(c, j) is column c of row j.
                For j = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose column 0 is Nothing or empty ends the scan for this
                    ' slot, so rows after a blank one are never processed. An empty first row
                    ' means no writes at all.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        Exit For
                    End If

                    ' Copies columns 8 to 87 of row j, so slot n's fields sit at Record((n - 1) *
                    ' 10) through Record((n - 1) * 10 + 9). For slot 3 that is Record(20) to
                    ' Record(29), which is grid columns 28 to 37.
                    Record = {
                        JISYFDW2(008, j),
                        JISYFDW2(009, j),
                        JISYFDW2(010, j),
                        JISYFDW2(011, j),
                        JISYFDW2(012, j),
                        JISYFDW2(013, j),
                        JISYFDW2(014, j),
                        JISYFDW2(015, j),
                        JISYFDW2(016, j),
                        JISYFDW2(017, j),
                        JISYFDW2(018, j),
                        JISYFDW2(019, j),
                        JISYFDW2(020, j),
                        JISYFDW2(021, j),
                        JISYFDW2(022, j),
                        JISYFDW2(023, j),
                        JISYFDW2(024, j),
                        JISYFDW2(025, j),
                        JISYFDW2(026, j),
                        JISYFDW2(027, j),
                        JISYFDW2(028, j),
                        JISYFDW2(029, j),
                        JISYFDW2(030, j),
                        JISYFDW2(031, j),
                        JISYFDW2(032, j),
                        JISYFDW2(033, j),
                        JISYFDW2(034, j),
                        JISYFDW2(035, j),
                        JISYFDW2(036, j),
                        JISYFDW2(037, j),
                        JISYFDW2(038, j),
                        JISYFDW2(039, j),
                        JISYFDW2(040, j),
                        JISYFDW2(041, j),
                        JISYFDW2(042, j),
                        JISYFDW2(043, j),
                        JISYFDW2(044, j),
                        JISYFDW2(045, j),
                        JISYFDW2(046, j),
                        JISYFDW2(047, j),
                        JISYFDW2(048, j),
                        JISYFDW2(049, j),
                        JISYFDW2(050, j),
                        JISYFDW2(051, j),
                        JISYFDW2(052, j),
                        JISYFDW2(053, j),
                        JISYFDW2(054, j),
                        JISYFDW2(055, j),
                        JISYFDW2(056, j),
                        JISYFDW2(057, j),
                        JISYFDW2(058, j),
                        JISYFDW2(059, j),
                        JISYFDW2(060, j),
                        JISYFDW2(061, j),
                        JISYFDW2(062, j),
                        JISYFDW2(063, j),
                        JISYFDW2(064, j),
                        JISYFDW2(065, j),
                        JISYFDW2(066, j),
                        JISYFDW2(067, j),
                        JISYFDW2(068, j),
                        JISYFDW2(069, j),
                        JISYFDW2(070, j),
                        JISYFDW2(071, j),
                        JISYFDW2(072, j),
                        JISYFDW2(073, j),
                        JISYFDW2(074, j),
                        JISYFDW2(075, j),
                        JISYFDW2(076, j),
                        JISYFDW2(077, j),
                        JISYFDW2(078, j),
                        JISYFDW2(079, j),
                        JISYFDW2(080, j),
                        JISYFDW2(081, j),
                        JISYFDW2(082, j),
                        JISYFDW2(083, j),
                        JISYFDW2(084, j),
                        JISYFDW2(085, j),
                        JISYFDW2(086, j),
                        JISYFDW2(087, j)
                    }

                    '年度の直接取り出し
                    i年度 = (Val(JISYFDW2(000, j)) + 2000).ToString("0000") &
                            "0101"
                    ' Column 0 is an offset added to 2000, so a value of 17 gives i年度 = 20170101,
                    ' parsed as 2017/01/01, and non-numeric text gives 0 and year 2000. Because
                    ' dt年度 is a String, the parsed Date is turned back into text in the current
                    ' culture. The range test then compares that text with g開始年度 and g終了年度 as
                    ' strings, so the bounds must be passed in the same text form.
                    dt年度 = Date.Parse(i年度.Substring(0, 4) & "/" &
                            i年度.Substring(4, 2) & "/" &
                            i年度.Substring(6, 2))

                    '機能ID・年度の範囲チェック
                    If JISYFDW2(007, j) = "Y08022F" And JISYFDW2(003, j) = "01" And dt年度 >= g開始年度 And dt年度 <= g終了年度 Then
                        ' The prefecture code passed in goes into the check key unchanged and into
                        ' TCD without quotes.
                        i保険者コード = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' i月 is the loop counter as text, so it is always one of 1 to 7. Each
                        ' nested If below picks that slot's block, and their final fallbacks of a
                        ' blank or 0 are never reached.
                        i月 = i
                        ' The key is laid out as a four-digit year, six zeros, the prefecture
                        ' code, column 2 as three digits and the slot as two digits. Year 2017,
                        ' prefecture 13, column 2 = 5 and slot 3 give 2017 000000 13 005 03, i.e.
                        ' 20170000001300503. The year is taken by reparsing the dt年度 text, and
                        ' this key is the only column the UPDATE matches on.
                        iチェックキー = Date.Parse(dt年度).ToString("yyyy") & "000000" & i保険者コード & Val(JISYFDW2(002, j)).ToString("000") & Integer.Parse(i月).ToString("00")
                        ' A row is written only when ワーク有 returns True for column 2 against 保険者マスタ
                        ' with HCD and SEL=1. Otherwise this row and slot are skipped with no
                        ' write.
                        If ワーク有(JISYFDW2(002, j), "保険者マスタ", "HCD", "SEL=1") Then
                            '更新
                            i定義 = If(Val(i月) = 1, Record(00),
                                    If(Val(i月) = 2, Record(10),
                                    If(Val(i月) = 3, Record(20),
                                    If(Val(i月) = 4, Record(30),
                                    If(Val(i月) = 5, Record(40),
                                    If(Val(i月) = 6, Record(50),
                                    If(Val(i月) = 7, Record(60), " ")
                                    ))))))
                            ' i定義 is the first field of the slot block, Record((slot - 1) * 10).
                            ' It is split below into three two-character codes and used to look up
                            ' a name, and the SQL text is rebuilt from empty for each row and
                            ' slot.
                            SQLSTRING = ""
                            ' The UPDATE sets every column, including NENDO, TCD and HCD, but
                            ' matches only on CHKKEY. A rerun for the same year, prefecture,
                            ' column-2 code and slot therefore overwrites the earlier record
                            ' instead of adding one.
                            SQLSTRING += "UPDATE JISY09F21A"
                            SQLSTRING += "   SET "
                            ' NENDO receives the culture-formatted date text of January 1 of the
                            ' row's year, quoted. TUKI is written as null in both the update and
                            ' the insert.
                            SQLSTRING += "NENDO = '" & dt年度 & "'"
                            SQLSTRING += ",TUKI = null"
                            SQLSTRING += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is column 2 run through Val and padded to three digits, so 5
                            ' becomes 005, the same digits used inside the check key.
                            SQLSTRING += ",HCD = " & Val(JISYFDW2(002, j)).ToString("000")
                            ' DIV records the slot number 1 to 7, the same value that ends the
                            ' check key.
                            SQLSTRING += ",DIV = " & i月
                            ' Text values pass through QuoteSqlText before being placed between
                            ' single quotes, while the numeric values below are concatenated
                            ' without quotes.
                            SQLSTRING += ",CHKKEY = '" & QuoteSqlText(iチェックキー) & "'"
                            ' J0001 is the slot's definition field, trimmed. A Nothing field makes
                            ' Trim throw, which ends the whole run through the Catch below.
                            SQLSTRING += ",J0001 = '" & QuoteSqlText((If(Val(i月) = 1, Record(00),
                                                      If(Val(i月) = 2, Record(10),
                                                      If(Val(i月) = 3, Record(20),
                                                      If(Val(i月) = 4, Record(30),
                                                      If(Val(i月) = 5, Record(40),
                                                      If(Val(i月) = 6, Record(50),
                                                      If(Val(i月) = 7, Record(60), " ")
                                                      ))))))).Trim) & "'"
                            ' J0002 to J0004 are characters 0-1, 2-3 and 4-5 of the untrimmed
                            ' definition, each then trimmed, so 010203 gives 01, 02 and 03. A
                            ' blank definition writes three empty strings, while a non-blank one
                            ' shorter than six characters makes Substring throw.
                            SQLSTRING += ",J0002 = '" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(0, 2).Trim, "")) & "'"
                            SQLSTRING += ",J0003 = '" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(2, 2).Trim, "")) & "'"
                            SQLSTRING += ",J0004 = '" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(4, 2).Trim, "")) & "'"
                            ' i年度 is always at least eight characters long, so this test depends
                            ' only on whether the definition is blank.
                            If i年度.Trim <> "" And i定義.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this year's
                                ' NENDO text, 区分=2 and the trimmed definition as CD. The returned
                                ' text is quoted again before it is added to the statement.
                                SQLSTRING += ",J0010 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & dt年度 & "'" & " AND 区分=2 AND CD='" & QuoteSqlText(i定義.Trim) & "'")) & "'"
                            Else
                                SQLSTRING += ",J0010 = ''"
                            End If
                            ' J0011 to J0016 are offsets 1 to 6 of the slot block converted with
                            ' Val. Blank or non-numeric text becomes 0 and only leading digits are
                            ' kept, so 12ab gives 12.
                            SQLSTRING += ",J0011 = " & (If(Val(i月) = 1, Val(Record(01)),
                                                      If(Val(i月) = 2, Val(Record(11)),
                                                      If(Val(i月) = 3, Val(Record(21)),
                                                      If(Val(i月) = 4, Val(Record(31)),
                                                      If(Val(i月) = 5, Val(Record(41)),
                                                      If(Val(i月) = 6, Val(Record(51)),
                                                      If(Val(i月) = 7, Val(Record(61)), 0))))))))
                            SQLSTRING += ",J0012 = " & (If(Val(i月) = 1, Val(Record(02)),
                                                      If(Val(i月) = 2, Val(Record(12)),
                                                      If(Val(i月) = 3, Val(Record(22)),
                                                      If(Val(i月) = 4, Val(Record(32)),
                                                      If(Val(i月) = 5, Val(Record(42)),
                                                      If(Val(i月) = 6, Val(Record(52)),
                                                      If(Val(i月) = 7, Val(Record(62)), 0))))))))
                            SQLSTRING += ",J0013 = " & (If(Val(i月) = 1, Val(Record(03)),
                                                      If(Val(i月) = 2, Val(Record(13)),
                                                      If(Val(i月) = 3, Val(Record(23)),
                                                      If(Val(i月) = 4, Val(Record(33)),
                                                      If(Val(i月) = 5, Val(Record(43)),
                                                      If(Val(i月) = 6, Val(Record(53)),
                                                      If(Val(i月) = 7, Val(Record(63)), 0))))))))
                            SQLSTRING += ",J0014 = " & (If(Val(i月) = 1, Val(Record(04)),
                                                      If(Val(i月) = 2, Val(Record(14)),
                                                      If(Val(i月) = 3, Val(Record(24)),
                                                      If(Val(i月) = 4, Val(Record(34)),
                                                      If(Val(i月) = 5, Val(Record(44)),
                                                      If(Val(i月) = 6, Val(Record(54)),
                                                      If(Val(i月) = 7, Val(Record(64)), 0))))))))
                            SQLSTRING += ",J0015 = " & (If(Val(i月) = 1, Val(Record(05)),
                                                      If(Val(i月) = 2, Val(Record(15)),
                                                      If(Val(i月) = 3, Val(Record(25)),
                                                      If(Val(i月) = 4, Val(Record(35)),
                                                      If(Val(i月) = 5, Val(Record(45)),
                                                      If(Val(i月) = 6, Val(Record(55)),
                                                      If(Val(i月) = 7, Val(Record(65)), 0))))))))
                            SQLSTRING += ",J0016 = " & (If(Val(i月) = 1, Val(Record(06)),
                                                      If(Val(i月) = 2, Val(Record(16)),
                                                      If(Val(i月) = 3, Val(Record(26)),
                                                      If(Val(i月) = 4, Val(Record(36)),
                                                      If(Val(i月) = 5, Val(Record(46)),
                                                      If(Val(i月) = 6, Val(Record(56)),
                                                      If(Val(i月) = 7, Val(Record(66)), 0))))))))
                            ' J0017 is offset 7 divided by 100000, so the stored digits become a
                            ' value with five decimals: 1234567 becomes 12.34567. The resulting
                            ' Double is turned into SQL text in the current culture.
                            SQLSTRING += ",J0017 = " & (If(Val(i月) = 1, Val(Record(07)) / 100000,
                                                      If(Val(i月) = 2, Val(Record(17)) / 100000,
                                                      If(Val(i月) = 3, Val(Record(27)) / 100000,
                                                      If(Val(i月) = 4, Val(Record(37)) / 100000,
                                                      If(Val(i月) = 5, Val(Record(47)) / 100000,
                                                      If(Val(i月) = 6, Val(Record(57)) / 100000,
                                                      If(Val(i月) = 7, Val(Record(67)) / 100000, 0))))))))
                            ' J0018 and J0019 take offsets 8 and 9 of the slot block through Val,
                            ' which completes the ten-field block for the slot.
                            SQLSTRING += ",J0018 = " & (If(Val(i月) = 1, Val(Record(08)),
                                                      If(Val(i月) = 2, Val(Record(18)),
                                                      If(Val(i月) = 3, Val(Record(28)),
                                                      If(Val(i月) = 4, Val(Record(38)),
                                                      If(Val(i月) = 5, Val(Record(48)),
                                                      If(Val(i月) = 6, Val(Record(58)),
                                                      If(Val(i月) = 7, Val(Record(68)), 0))))))))
                            SQLSTRING += ",J0019 = " & (If(Val(i月) = 1, Val(Record(09)),
                                                      If(Val(i月) = 2, Val(Record(19)),
                                                      If(Val(i月) = 3, Val(Record(29)),
                                                      If(Val(i月) = 4, Val(Record(39)),
                                                      If(Val(i月) = 5, Val(Record(49)),
                                                      If(Val(i月) = 6, Val(Record(59)),
                                                      If(Val(i月) = 7, Val(Record(69)), 0))))))))
                            ' Every write resets SEL to 0 and sets CDATE to today's date as
                            ' culture-formatted quoted text.
                            SQLSTRING += ",SEL = 0"
                            SQLSTRING += ",CDATE = '" & Date.Today & "'"
                            SQLSTRING += " WHERE "
                            ' CHKKEY alone identifies the target, so the update touches every row
                            ' carrying that key.
                            SQLSTRING += "CHKKEY = '" & QuoteSqlText(iチェックキー) & "'"

                            ' The ExecuteSql5 result is converted with CInt and treated as the
                            ' count of updated rows. Zero or less falls through to an INSERT with
                            ' the same values, so the pair acts as an upsert keyed on CHKKEY.
                            If CInt(dbj.ExecuteSql5(SQLSTRING)) <= 0 Then
                                SQLSTRING = ""
                                ' This column list follows the UPDATE's SET list in the same
                                ' order, and the values below must stay aligned with it one for
                                ' one.
                                SQLSTRING += "Insert Into JISY09F21A"
                                SQLSTRING += "  ("
                                SQLSTRING += "NENDO"
                                SQLSTRING += ",TUKI"
                                SQLSTRING += ",TCD"
                                SQLSTRING += ",HCD"
                                SQLSTRING += ",DIV"
                                SQLSTRING += ",CHKKEY"
                                SQLSTRING += ",J0001"
                                SQLSTRING += ",J0002"
                                SQLSTRING += ",J0003"
                                SQLSTRING += ",J0004"
                                SQLSTRING += ",J0010"
                                SQLSTRING += ",J0011"
                                SQLSTRING += ",J0012"
                                SQLSTRING += ",J0013"
                                SQLSTRING += ",J0014"
                                SQLSTRING += ",J0015"
                                SQLSTRING += ",J0016"
                                SQLSTRING += ",J0017"
                                SQLSTRING += ",J0018"
                                SQLSTRING += ",J0019"
                                SQLSTRING += ",SEL"
                                SQLSTRING += ",CDATE"
                                SQLSTRING += ") Values  ("
                                SQLSTRING += " '" & dt年度 & "'"
                                SQLSTRING += ", null"
                                SQLSTRING += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLSTRING += "," & Val(JISYFDW2(002, j)).ToString("000")
                                SQLSTRING += "," & i月
                                SQLSTRING += ",'" & QuoteSqlText(iチェックキー) & "'"
                                ' The insert values repeat the UPDATE expressions column by
                                ' column. A change to one statement has to be made in the other
                                ' too, or updated and inserted records will differ.
                                SQLSTRING += ", '" & QuoteSqlText((If(Val(i月) = 1, Record(00),
                                                   If(Val(i月) = 2, Record(10),
                                                   If(Val(i月) = 3, Record(20),
                                                   If(Val(i月) = 4, Record(30),
                                                   If(Val(i月) = 5, Record(40),
                                                   If(Val(i月) = 6, Record(50),
                                                   If(Val(i月) = 7, Record(60), " ")
                                                   ))))))).Trim) & "'"
                                SQLSTRING += ",'" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(0, 2).Trim, "")) & "'"
                                SQLSTRING += ",'" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(2, 2).Trim, "")) & "'"
                                SQLSTRING += ",'" & QuoteSqlText(If(i定義.Trim <> "", i定義.Substring(4, 2).Trim, "")) & "'"
                                ' As in the update, only a blank definition skips the Refer lookup
                                ' and writes an empty J0010.
                                If i年度.Trim <> "" And i定義.Trim <> "" Then
                                    SQLSTRING += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & dt年度 & "'" & " AND 区分=2 AND CD='" & QuoteSqlText(i定義.Trim) & "'")) & "'"
                                Else
                                    SQLSTRING += ",''"
                                End If
                                ' The numeric values follow J0011 to J0019 order, with offset 7
                                ' again divided by 100000 for J0017.
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(01)),
                                                   If(Val(i月) = 2, Val(Record(11)),
                                                   If(Val(i月) = 3, Val(Record(21)),
                                                   If(Val(i月) = 4, Val(Record(31)),
                                                   If(Val(i月) = 5, Val(Record(41)),
                                                   If(Val(i月) = 6, Val(Record(51)),
                                                   If(Val(i月) = 7, Val(Record(61)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(02)),
                                                   If(Val(i月) = 2, Val(Record(12)),
                                                   If(Val(i月) = 3, Val(Record(22)),
                                                   If(Val(i月) = 4, Val(Record(32)),
                                                   If(Val(i月) = 5, Val(Record(42)),
                                                   If(Val(i月) = 6, Val(Record(52)),
                                                   If(Val(i月) = 7, Val(Record(62)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(03)),
                                                   If(Val(i月) = 2, Val(Record(13)),
                                                   If(Val(i月) = 3, Val(Record(23)),
                                                   If(Val(i月) = 4, Val(Record(33)),
                                                   If(Val(i月) = 5, Val(Record(43)),
                                                   If(Val(i月) = 6, Val(Record(53)),
                                                   If(Val(i月) = 7, Val(Record(63)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(04)),
                                                   If(Val(i月) = 2, Val(Record(14)),
                                                   If(Val(i月) = 3, Val(Record(24)),
                                                   If(Val(i月) = 4, Val(Record(34)),
                                                   If(Val(i月) = 5, Val(Record(44)),
                                                   If(Val(i月) = 6, Val(Record(54)),
                                                   If(Val(i月) = 7, Val(Record(64)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(05)),
                                                   If(Val(i月) = 2, Val(Record(15)),
                                                   If(Val(i月) = 3, Val(Record(25)),
                                                   If(Val(i月) = 4, Val(Record(35)),
                                                   If(Val(i月) = 5, Val(Record(45)),
                                                   If(Val(i月) = 6, Val(Record(55)),
                                                   If(Val(i月) = 7, Val(Record(65)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(06)),
                                                   If(Val(i月) = 2, Val(Record(16)),
                                                   If(Val(i月) = 3, Val(Record(26)),
                                                   If(Val(i月) = 4, Val(Record(36)),
                                                   If(Val(i月) = 5, Val(Record(46)),
                                                   If(Val(i月) = 6, Val(Record(56)),
                                                   If(Val(i月) = 7, Val(Record(66)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(07)) / 100000,
                                                   If(Val(i月) = 2, Val(Record(17)) / 100000,
                                                   If(Val(i月) = 3, Val(Record(27)) / 100000,
                                                   If(Val(i月) = 4, Val(Record(37)) / 100000,
                                                   If(Val(i月) = 5, Val(Record(47)) / 100000,
                                                   If(Val(i月) = 6, Val(Record(57)) / 100000,
                                                   If(Val(i月) = 7, Val(Record(67)) / 100000, 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(08)),
                                                   If(Val(i月) = 2, Val(Record(18)),
                                                   If(Val(i月) = 3, Val(Record(28)),
                                                   If(Val(i月) = 4, Val(Record(38)),
                                                   If(Val(i月) = 5, Val(Record(48)),
                                                   If(Val(i月) = 6, Val(Record(58)),
                                                   If(Val(i月) = 7, Val(Record(68)), 0))))))))
                                SQLSTRING += "," & (If(Val(i月) = 1, Val(Record(09)),
                                                   If(Val(i月) = 2, Val(Record(19)),
                                                   If(Val(i月) = 3, Val(Record(29)),
                                                   If(Val(i月) = 4, Val(Record(39)),
                                                   If(Val(i月) = 5, Val(Record(49)),
                                                   If(Val(i月) = 6, Val(Record(59)),
                                                   If(Val(i月) = 7, Val(Record(69)), 0))))))))
                                ' New records start with SEL 0, the same value the update writes.
                                SQLSTRING += "," & 0
                                SQLSTRING += ", '" & Date.Today & "'"
                                SQLSTRING += ")"
                                j0002 = dbj.ExecuteSql5(SQLSTRING)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any exception, whether from Trim, Substring, Date.Parse, Refer or the database call,
            ' is rethrown with the method name prefixed and the original kept as the inner
            ' exception.
            Throw New Exception("DJIY08022F11 " & ex.Message, ex)
        End Try

        ' Reached only after all seven passes over the grid finish without an exception.
        DJIY08022F11 = True
    End Function

End Class
