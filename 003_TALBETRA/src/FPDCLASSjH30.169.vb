' Turns the records held in the two-dimensional grid JISYFDW2 into annual-total rows of table
' JISY08A, writing through the class member dbj. DJIY07032 walks the grid record by record. It
' keeps form Y07032 records of type "01" that fall inside the given year range and whose insurer
' code passes ワーク有. For each, it gathers the record's copied fields and the companion "02" and
' "03" records found with ワーク参照1. It runs one UPDATE keyed on CHKKEY, and only when that touches
' no row does it run an INSERT with the same values. JISYFDW2 has to be filled before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one annual-total row into JISY08A for each qualifying record in JISYFDW2. It updates
    ''' the row with a matching CHKKEY, or inserts a new one. TCD and the key use the prefecture
    ''' number passed in.
    ''' </summary>
    Public Function DJIY07032(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the SQL text being built. It is cleared before the UPDATE and again before the
        ' INSERT, so each statement starts from empty text and carries no pieces of the one before
        ' it.
        Dim sSelect As String = ""

        ' Every step that can fail, from the grid reads to both ExecuteSql5 calls, sits inside
        ' this block. Apart from the Nothing check just below, which returns False, the method
        ' either finishes the loop and returns True or leaves through the rethrow in the Catch.
        Try
            '請求データ読込データがない時
            If (JISYFDW2 Is Nothing) Then Return False

            ' Records run along the second dimension of JISYFDW2, and fields along the first.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record whose field 0 is empty ends the whole run. Records after it are
                ' never looked at.
                If JISYFDW2(0, i) Is Nothing Then Exit For
                ' Callers must place every record to be processed before the first slot whose
                ' field 0 is empty or missing. Unused slots at the end of the grid are expected to
                ' look like that, so the loop stops at them.
                If JISYFDW2(0, i) = "" Then Exit For

                ' Element k holds field k + 8, so fields 8 to 87 are copied. The first dimension
                ' of JISYFDW2 must have at least 88 entries, or the copy throws and the whole run
                ' stops.
                Dim wk管内地域支援事業実績(79) As String

                ' Of this array, indexes 0 to 43 are the ones written out below. Index 0 goes to
                ' J0001, and indexes 1 to 43 go in order to J0011 through J0063, so index 1 (field
                ' 9) lands in J0011.
                wk管内地域支援事業実績(0) = JISYFDW2(8, i)
                wk管内地域支援事業実績(1) = JISYFDW2(9, i)
                wk管内地域支援事業実績(2) = JISYFDW2(10, i)
                wk管内地域支援事業実績(3) = JISYFDW2(11, i)
                wk管内地域支援事業実績(4) = JISYFDW2(12, i)
                wk管内地域支援事業実績(5) = JISYFDW2(13, i)
                wk管内地域支援事業実績(6) = JISYFDW2(14, i)
                wk管内地域支援事業実績(7) = JISYFDW2(15, i)
                wk管内地域支援事業実績(8) = JISYFDW2(16, i)
                wk管内地域支援事業実績(9) = JISYFDW2(17, i)
                wk管内地域支援事業実績(10) = JISYFDW2(18, i)
                wk管内地域支援事業実績(11) = JISYFDW2(19, i)
                wk管内地域支援事業実績(12) = JISYFDW2(20, i)
                wk管内地域支援事業実績(13) = JISYFDW2(21, i)
                wk管内地域支援事業実績(14) = JISYFDW2(22, i)
                wk管内地域支援事業実績(15) = JISYFDW2(23, i)
                wk管内地域支援事業実績(16) = JISYFDW2(24, i)
                wk管内地域支援事業実績(17) = JISYFDW2(25, i)
                wk管内地域支援事業実績(18) = JISYFDW2(26, i)
                wk管内地域支援事業実績(19) = JISYFDW2(27, i)
                wk管内地域支援事業実績(20) = JISYFDW2(28, i)
                wk管内地域支援事業実績(21) = JISYFDW2(29, i)
                wk管内地域支援事業実績(22) = JISYFDW2(30, i)
                wk管内地域支援事業実績(23) = JISYFDW2(31, i)
                wk管内地域支援事業実績(24) = JISYFDW2(32, i)
                wk管内地域支援事業実績(25) = JISYFDW2(33, i)
                wk管内地域支援事業実績(26) = JISYFDW2(34, i)
                wk管内地域支援事業実績(27) = JISYFDW2(35, i)
                wk管内地域支援事業実績(28) = JISYFDW2(36, i)
                wk管内地域支援事業実績(29) = JISYFDW2(37, i)
                wk管内地域支援事業実績(30) = JISYFDW2(38, i)
                wk管内地域支援事業実績(31) = JISYFDW2(39, i)
                wk管内地域支援事業実績(32) = JISYFDW2(40, i)
                wk管内地域支援事業実績(33) = JISYFDW2(41, i)
                wk管内地域支援事業実績(34) = JISYFDW2(42, i)
                wk管内地域支援事業実績(35) = JISYFDW2(43, i)
                wk管内地域支援事業実績(36) = JISYFDW2(44, i)
                wk管内地域支援事業実績(37) = JISYFDW2(45, i)
                wk管内地域支援事業実績(38) = JISYFDW2(46, i)
                wk管内地域支援事業実績(39) = JISYFDW2(47, i)
                wk管内地域支援事業実績(40) = JISYFDW2(48, i)
                wk管内地域支援事業実績(41) = JISYFDW2(49, i)
                wk管内地域支援事業実績(42) = JISYFDW2(50, i)
                wk管内地域支援事業実績(43) = JISYFDW2(51, i)
                wk管内地域支援事業実績(44) = JISYFDW2(52, i)
                wk管内地域支援事業実績(45) = JISYFDW2(53, i)
                wk管内地域支援事業実績(46) = JISYFDW2(54, i)
                wk管内地域支援事業実績(47) = JISYFDW2(55, i)
                wk管内地域支援事業実績(48) = JISYFDW2(56, i)
                wk管内地域支援事業実績(49) = JISYFDW2(57, i)
                wk管内地域支援事業実績(50) = JISYFDW2(58, i)
                wk管内地域支援事業実績(51) = JISYFDW2(59, i)
                wk管内地域支援事業実績(52) = JISYFDW2(60, i)
                wk管内地域支援事業実績(53) = JISYFDW2(61, i)
                wk管内地域支援事業実績(54) = JISYFDW2(62, i)
                wk管内地域支援事業実績(55) = JISYFDW2(63, i)
                wk管内地域支援事業実績(56) = JISYFDW2(64, i)
                wk管内地域支援事業実績(57) = JISYFDW2(65, i)
                wk管内地域支援事業実績(58) = JISYFDW2(66, i)
                wk管内地域支援事業実績(59) = JISYFDW2(67, i)
                wk管内地域支援事業実績(60) = JISYFDW2(68, i)
                wk管内地域支援事業実績(61) = JISYFDW2(69, i)
                wk管内地域支援事業実績(62) = JISYFDW2(70, i)
                wk管内地域支援事業実績(63) = JISYFDW2(71, i)
                wk管内地域支援事業実績(64) = JISYFDW2(72, i)
                wk管内地域支援事業実績(65) = JISYFDW2(73, i)
                wk管内地域支援事業実績(66) = JISYFDW2(74, i)
                wk管内地域支援事業実績(67) = JISYFDW2(75, i)
                wk管内地域支援事業実績(68) = JISYFDW2(76, i)
                wk管内地域支援事業実績(69) = JISYFDW2(77, i)
                wk管内地域支援事業実績(70) = JISYFDW2(78, i)
                wk管内地域支援事業実績(71) = JISYFDW2(79, i)
                wk管内地域支援事業実績(72) = JISYFDW2(80, i)
                wk管内地域支援事業実績(73) = JISYFDW2(81, i)
                wk管内地域支援事業実績(74) = JISYFDW2(82, i)
                wk管内地域支援事業実績(75) = JISYFDW2(83, i)
                wk管内地域支援事業実績(76) = JISYFDW2(84, i)
                wk管内地域支援事業実績(77) = JISYFDW2(85, i)
                wk管内地域支援事業実績(78) = JISYFDW2(86, i)
                wk管内地域支援事業実績(79) = JISYFDW2(87, i)

                ' Field 0 is taken as the year minus 2000, so "18" becomes "20180101". A
                ' non-numeric field gives 0, which becomes "20000101".
                Dim wk年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' 収録年度 is a String, so the parsed date is turned back into text in the current
                ' culture's date format. Under ja-JP that is "2018/01/01 0:00:00". This text is
                ' what goes into NENDO and what the year bounds are compared against.
                Dim 収録年度 As String = DateTime.Parse(wk年月日.Substring(0, 4) & "/" & wk年月日.Substring(4, 2) & "/" & wk年月日.Substring(6, 2))

                ' Only "01" records of form Y07032 drive the loop. The matching "02" and "03"
                ' records are fetched below by lookup and do nothing on their own turn. The bounds
                ' are compared as strings, so g開始年度 and g終了年度 must have the same textual form as
                ' 収録年度 for the range to bracket correctly.
                If JISYFDW2(7, i) = "Y07032" And JISYFDW2(3, i) = "01" And 収録年度 >= g開始年度 And _
                    収録年度 <= g終了年度 Then

                    ' Takes the prefecture number only to build the key. The SQL statements below
                    ' write gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ directly, which is the same text, so the TCD column and
                    ' the prefecture part of CHKKEY agree.
                    Dim wkTCD As String
                    ' Set to "00" for the annual total. In the key it goes through Integer.Parse
                    ' and the "00" format, so it comes out as "00" again.
                    Dim wkTUKI As String
                    ' Built once per record and used three times: as the CHKKEY value set by the
                    ' update, as the update's WHERE match, and as the CHKKEY value of the insert.
                    ' All three must be the same text, or a later run would no longer find the row
                    ' it wrote.
                    Dim mptchkkey As String

                    ' Goes into the key as given, with no padding, so the key length follows the
                    ' length of the prefecture number. Year 2018, prefecture "1" and insurer "001"
                    ' give "2018000000100100", which is 16 characters, while prefecture "01" gives
                    ' 17. Passing one form on one run and the other form on another gives two
                    ' different keys for the same prefecture.
                    wkTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    wkTUKI = "00" '年間合計

                    ' Update key is the four-digit year, six zeros, the prefecture number, the
                    ' insurer code from field 2 as three digits, and month "00". For year 2018,
                    ' prefecture "13" and insurer "001" it gives "20180000001300100". The insurer
                    ' part is the three-digit form written to HCD, so a code read as "1" gives the
                    ' same key as one read as "001". 収録年度 must parse back in the
                    ' same culture that produced it.
                    mptchkkey = DateTime.Parse(収録年度).ToString("yyyy") & "000000" _
                                     & wkTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wkTUKI).ToString("00")

                    ' When this check against 保険者マスタ fails, the record is skipped. No row is
                    ' written and no error is raised.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                        ' The "02" lookup matches on this record's own NENDO, TCD and HCD fields,
                        ' while the row written uses the prefecture number passed in. The position
                        ' i + 1 is the record after the current one. The result is read at indexes
                        ' 0 to 37 below, so it must hold at least 38 values.
                        Dim 管内地域 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07032" & " AND REC=" & "02" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Same match for the "03" record. Its result is read at indexes 0 to 38,
                        ' so it must hold at least 39 values.
                        Dim 予防給付実績 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07032" & " AND REC=" & "03" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' Every column below is written on each update, including NENDO, TCD, HCD
                        ' and CHKKEY themselves, so the row found by CHKKEY is fully overwritten.
                        sSelect = ""
                        ' Values are written straight into the statement text. NENDO, CHKKEY and
                        ' CDATE go inside single quotes, while TCD, HCD, DIV, SEL and every amount
                        ' go without quotes. Each column piece after the first begins with a
                        ' comma, so any added column needs that leading comma.
                        sSelect = sSelect & "UPDATE JISY08A"
                        sSelect = sSelect & "   SET "
                        ' NENDO receives the same text that was compared against the year bounds,
                        ' so the stored value and the range check use one form.
                        sSelect = sSelect & "NENDO = '" & 収録年度 & "'"
                        ' TUKI is stored as null even though the key ends in month "00". The
                        ' update below matches on CHKKEY, not on TUKI.
                        sSelect = sSelect & ",TUKI = " & "null"
                        ' The prefecture number goes in without quotes, exactly as passed. It is
                        ' the parameter value, not field 1 of the record, which the "02" and "03"
                        ' lookups matched on.
                        sSelect = sSelect & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is padded to three digits, so "7" becomes "007". A non-numeric code
                        ' becomes "000".
                        sSelect = sSelect & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is 00 for every row this method writes, without quotes, both here
                        ' and in the insert.
                        sSelect = sSelect & ",DIV = " & "00"
                        ' The key is quoted here and repeated in the WHERE clause below, so
                        ' setting it to the value it was matched on leaves it unchanged.
                        sSelect = sSelect & ",CHKKEY = '" & mptchkkey & "'"
                        ' J0001 is scaled down by 100,000,000, so 1,234,567,890 becomes
                        ' 12.3456789. J0193 gets the same scaling and every other amount is
                        ' written as read. Val yields 0 for an empty or non-numeric field, so a
                        ' missing amount becomes zero, not an error.
                        sSelect = sSelect & ",J0001 = " & Val(wk管内地域支援事業実績(0)) / 100000000
                        ' From here each amount is written through Val alone. Val reads leading
                        ' numeric characters and skips spaces, so "1,234" becomes 1 because it
                        ' stops at the comma, and "12 34" becomes 1234. The Double result is
                        ' turned into text by the concatenation, in the current culture's number
                        ' format, so 500 is written as 500 with no decimal part.
                        sSelect = sSelect & ",J0011 = " & Val(wk管内地域支援事業実績(1))
                        sSelect = sSelect & ",J0012 = " & Val(wk管内地域支援事業実績(2))
                        sSelect = sSelect & ",J0013 = " & Val(wk管内地域支援事業実績(3))
                        sSelect = sSelect & ",J0015 = " & Val(wk管内地域支援事業実績(4))
                        sSelect = sSelect & ",J0016 = " & Val(wk管内地域支援事業実績(5))
                        sSelect = sSelect & ",J0017 = " & Val(wk管内地域支援事業実績(6))
                        sSelect = sSelect & ",J0018 = " & Val(wk管内地域支援事業実績(7))
                        sSelect = sSelect & ",J0019 = " & Val(wk管内地域支援事業実績(8))
                        ' The J numbers in this block leave out every number ending in 4 or 0. So
                        ' index 8 is J0019 and index 9 jumps to J0021. Adding or moving a column
                        ' here means changing the matching entry in both the insert's column list
                        ' and its value list.
                        sSelect = sSelect & ",J0021 = " & Val(wk管内地域支援事業実績(9))
                        sSelect = sSelect & ",J0022 = " & Val(wk管内地域支援事業実績(10))
                        sSelect = sSelect & ",J0023 = " & Val(wk管内地域支援事業実績(11))
                        sSelect = sSelect & ",J0025 = " & Val(wk管内地域支援事業実績(12))
                        sSelect = sSelect & ",J0026 = " & Val(wk管内地域支援事業実績(13))
                        sSelect = sSelect & ",J0027 = " & Val(wk管内地域支援事業実績(14))
                        sSelect = sSelect & ",J0028 = " & Val(wk管内地域支援事業実績(15))
                        sSelect = sSelect & ",J0029 = " & Val(wk管内地域支援事業実績(16))
                        sSelect = sSelect & ",J0031 = " & Val(wk管内地域支援事業実績(17))
                        sSelect = sSelect & ",J0032 = " & Val(wk管内地域支援事業実績(18))
                        sSelect = sSelect & ",J0033 = " & Val(wk管内地域支援事業実績(19))
                        sSelect = sSelect & ",J0035 = " & Val(wk管内地域支援事業実績(20))
                        sSelect = sSelect & ",J0036 = " & Val(wk管内地域支援事業実績(21))
                        sSelect = sSelect & ",J0037 = " & Val(wk管内地域支援事業実績(22))
                        sSelect = sSelect & ",J0038 = " & Val(wk管内地域支援事業実績(23))
                        sSelect = sSelect & ",J0039 = " & Val(wk管内地域支援事業実績(24))
                        sSelect = sSelect & ",J0041 = " & Val(wk管内地域支援事業実績(25))
                        sSelect = sSelect & ",J0042 = " & Val(wk管内地域支援事業実績(26))
                        sSelect = sSelect & ",J0043 = " & Val(wk管内地域支援事業実績(27))
                        sSelect = sSelect & ",J0045 = " & Val(wk管内地域支援事業実績(28))
                        sSelect = sSelect & ",J0046 = " & Val(wk管内地域支援事業実績(29))
                        sSelect = sSelect & ",J0047 = " & Val(wk管内地域支援事業実績(30))
                        sSelect = sSelect & ",J0048 = " & Val(wk管内地域支援事業実績(31))
                        sSelect = sSelect & ",J0049 = " & Val(wk管内地域支援事業実績(32))
                        sSelect = sSelect & ",J0051 = " & Val(wk管内地域支援事業実績(33))
                        sSelect = sSelect & ",J0052 = " & Val(wk管内地域支援事業実績(34))
                        sSelect = sSelect & ",J0053 = " & Val(wk管内地域支援事業実績(35))
                        sSelect = sSelect & ",J0055 = " & Val(wk管内地域支援事業実績(36))
                        sSelect = sSelect & ",J0056 = " & Val(wk管内地域支援事業実績(37))
                        sSelect = sSelect & ",J0057 = " & Val(wk管内地域支援事業実績(38))
                        sSelect = sSelect & ",J0058 = " & Val(wk管内地域支援事業実績(39))
                        sSelect = sSelect & ",J0059 = " & Val(wk管内地域支援事業実績(40))


                        ' Indexes 41 to 43 end the first block at J0063. The index-to-field rule
                        ' still holds here: index 41 is field 49 of the record.
                        sSelect = sSelect & ",J0061 = " & Val(wk管内地域支援事業実績(41))
                        sSelect = sSelect & ",J0062 = " & Val(wk管内地域支援事業実績(42))
                        sSelect = sSelect & ",J0063 = " & Val(wk管内地域支援事業実績(43))
                        ' Source positions map to columns one for one, but the J numbers skip some
                        ' values, so a column cannot be worked out from the index. For example
                        ' 管内地域(4) goes to J0076 and 管内地域(5) goes to J0078.
                        sSelect = sSelect & ",J0071 = " & Val(管内地域(0))
                        ' Within each run of ten, the 管内地域 columns leave out the numbers ending in
                        ' 0, 4 and 7: J0071, J0072 and J0073, then J0075 and J0076, then J0078 and
                        ' J0079. From J0071 to J0123 there are 38 columns, matching indexes 0 to
                        ' 37.
                        sSelect = sSelect & ",J0072 = " & Val(管内地域(1))
                        sSelect = sSelect & ",J0073 = " & Val(管内地域(2))
                        sSelect = sSelect & ",J0075 = " & Val(管内地域(3))
                        sSelect = sSelect & ",J0076 = " & Val(管内地域(4))
                        sSelect = sSelect & ",J0078 = " & Val(管内地域(5))
                        sSelect = sSelect & ",J0079 = " & Val(管内地域(6))
                        sSelect = sSelect & ",J0081 = " & Val(管内地域(7))
                        sSelect = sSelect & ",J0082 = " & Val(管内地域(8))
                        sSelect = sSelect & ",J0083 = " & Val(管内地域(9))
                        sSelect = sSelect & ",J0085 = " & Val(管内地域(10))
                        sSelect = sSelect & ",J0086 = " & Val(管内地域(11))
                        sSelect = sSelect & ",J0088 = " & Val(管内地域(12))
                        sSelect = sSelect & ",J0089 = " & Val(管内地域(13))
                        sSelect = sSelect & ",J0091 = " & Val(管内地域(14))
                        sSelect = sSelect & ",J0092 = " & Val(管内地域(15))
                        sSelect = sSelect & ",J0093 = " & Val(管内地域(16))
                        sSelect = sSelect & ",J0095 = " & Val(管内地域(17))
                        sSelect = sSelect & ",J0096 = " & Val(管内地域(18))
                        sSelect = sSelect & ",J0098 = " & Val(管内地域(19))
                        sSelect = sSelect & ",J0099 = " & Val(管内地域(20))
                        ' The numbering crosses 100 here with the same pattern: index 20 is J0099
                        ' and index 21 is J0101.
                        sSelect = sSelect & ",J0101 = " & Val(管内地域(21))
                        sSelect = sSelect & ",J0102 = " & Val(管内地域(22))
                        sSelect = sSelect & ",J0103 = " & Val(管内地域(23))
                        sSelect = sSelect & ",J0105 = " & Val(管内地域(24))
                        sSelect = sSelect & ",J0106 = " & Val(管内地域(25))
                        sSelect = sSelect & ",J0108 = " & Val(管内地域(26))
                        sSelect = sSelect & ",J0109 = " & Val(管内地域(27))
                        sSelect = sSelect & ",J0111 = " & Val(管内地域(28))
                        sSelect = sSelect & ",J0112 = " & Val(管内地域(29))
                        sSelect = sSelect & ",J0113 = " & Val(管内地域(30))
                        sSelect = sSelect & ",J0115 = " & Val(管内地域(31))
                        sSelect = sSelect & ",J0116 = " & Val(管内地域(32))
                        sSelect = sSelect & ",J0118 = " & Val(管内地域(33))
                        sSelect = sSelect & ",J0119 = " & Val(管内地域(34))
                        sSelect = sSelect & ",J0121 = " & Val(管内地域(35))
                        sSelect = sSelect & ",J0122 = " & Val(管内地域(36))
                        ' Index 37, written to J0123, is the last value read from the "02" record,
                        ' so that result needs no index beyond 37.
                        sSelect = sSelect & ",J0123 = " & Val(管内地域(37))


                        ' 予防給付実績(0) to (38) map in order to J0131 through J0193, again with gaps
                        ' in the J numbers.
                        sSelect = sSelect & ",J0131 = " & Val(予防給付実績(0))
                        ' The 予防給付実績 columns leave out numbers ending in 0 and 4, as the first
                        ' block does, but with two longer gaps. After J0152 (index 17) the next
                        ' column is J0161 (index 18), and after J0182 (index 35) the next is J0191
                        ' (index 36).
                        sSelect = sSelect & ",J0132 = " & Val(予防給付実績(1))
                        sSelect = sSelect & ",J0133 = " & Val(予防給付実績(2))
                        sSelect = sSelect & ",J0135 = " & Val(予防給付実績(3))
                        sSelect = sSelect & ",J0136 = " & Val(予防給付実績(4))
                        sSelect = sSelect & ",J0137 = " & Val(予防給付実績(5))
                        sSelect = sSelect & ",J0138 = " & Val(予防給付実績(6))
                        sSelect = sSelect & ",J0139 = " & Val(予防給付実績(7))
                        sSelect = sSelect & ",J0141 = " & Val(予防給付実績(8))
                        sSelect = sSelect & ",J0142 = " & Val(予防給付実績(9))
                        sSelect = sSelect & ",J0143 = " & Val(予防給付実績(10))
                        sSelect = sSelect & ",J0145 = " & Val(予防給付実績(11))
                        sSelect = sSelect & ",J0146 = " & Val(予防給付実績(12))
                        sSelect = sSelect & ",J0147 = " & Val(予防給付実績(13))
                        sSelect = sSelect & ",J0148 = " & Val(予防給付実績(14))
                        sSelect = sSelect & ",J0149 = " & Val(予防給付実績(15))
                        sSelect = sSelect & ",J0151 = " & Val(予防給付実績(16))
                        sSelect = sSelect & ",J0152 = " & Val(予防給付実績(17))
                        ' The numbering jumps here from J0152 to J0161, so no column between them
                        ' is written.
                        sSelect = sSelect & ",J0161 = " & Val(予防給付実績(18))
                        sSelect = sSelect & ",J0162 = " & Val(予防給付実績(19))
                        sSelect = sSelect & ",J0163 = " & Val(予防給付実績(20))
                        sSelect = sSelect & ",J0165 = " & Val(予防給付実績(21))
                        sSelect = sSelect & ",J0166 = " & Val(予防給付実績(22))
                        sSelect = sSelect & ",J0167 = " & Val(予防給付実績(23))
                        sSelect = sSelect & ",J0168 = " & Val(予防給付実績(24))
                        sSelect = sSelect & ",J0169 = " & Val(予防給付実績(25))
                        sSelect = sSelect & ",J0171 = " & Val(予防給付実績(26))
                        sSelect = sSelect & ",J0172 = " & Val(予防給付実績(27))
                        sSelect = sSelect & ",J0173 = " & Val(予防給付実績(28))
                        sSelect = sSelect & ",J0175 = " & Val(予防給付実績(29))
                        sSelect = sSelect & ",J0176 = " & Val(予防給付実績(30))
                        sSelect = sSelect & ",J0177 = " & Val(予防給付実績(31))
                        sSelect = sSelect & ",J0178 = " & Val(予防給付実績(32))
                        sSelect = sSelect & ",J0179 = " & Val(予防給付実績(33))
                        sSelect = sSelect & ",J0181 = " & Val(予防給付実績(34))
                        sSelect = sSelect & ",J0182 = " & Val(予防給付実績(35))
                        ' After J0182 the block jumps to J0191. Indexes 36 to 38 fill J0191 to
                        ' J0193.
                        sSelect = sSelect & ",J0191 = " & Val(予防給付実績(36))
                        sSelect = sSelect & ",J0192 = " & Val(予防給付実績(37))
                        ' Same scaling by 100,000,000 as J0001.
                        sSelect = sSelect & ",J0193 = " & Val(予防給付実績(38)) / 100000000

                        ' SEL is reset to 0 on every write, whether by update or by insert.
                        sSelect = sSelect & ",SEL = " & "0"
                        ' Date.Today is written as text in the current culture's format.
                        sSelect = sSelect & ",CDATE = '" & Date.Today & "'"
                        ' The WHERE clause matches CHKKEY alone, not NENDO, TCD or HCD. If more
                        ' than one row carries the key, all of them receive these values and the
                        ' count is above zero, so no insert follows.
                        sSelect = sSelect & " WHERE "
                        ' The key text here is the same mptchkkey set in the SET clause above and
                        ' used by the insert below.
                        sSelect = sSelect & "CHKKEY = '" & mptchkkey & "'"

                        ' The count returned by ExecuteSql5 decides whether to insert. A count of
                        ' zero or less means no row carried this CHKKEY, and only then does the
                        ' insert run.
                        Dim RecordCount As Integer = dbj.ExecuteSql5(sSelect)

                        ' This branch is the only path to the insert. A qualifying record
                        ' therefore ends in either updated rows or one inserted row, never both.
                        If RecordCount <= 0 Then    'データが無いとき

                            ' Cleared so the insert text does not start with the update statement
                            ' that has just run.
                            sSelect = ""
                            ' The column list here and the value list below are positional and
                            ' must keep the same order and count. They should also carry the same
                            ' columns and scaling as the update above, so both paths store the
                            ' same row.
                            sSelect = sSelect & "Insert Into JISY08A"
                            ' The columns are named here, so the insert does not depend on the
                            ' table's own column order. It depends only on this list matching the
                            ' values.
                            sSelect = sSelect & "  ("
                            sSelect = sSelect & "NENDO"
                            sSelect = sSelect & ",TUKI"
                            sSelect = sSelect & ",TCD"
                            sSelect = sSelect & ",HCD"
                            sSelect = sSelect & ",DIV"
                            sSelect = sSelect & ",CHKKEY"
                            ' In total the list names 129 columns. There are six key columns from
                            ' NENDO to CHKKEY, 44 from J0001 to J0063, 38 from J0071 to J0123 and
                            ' 39 from J0131 to J0193, then SEL and CDATE. The value list below has
                            ' the same 129 entries.
                            sSelect = sSelect & ",J0001"
                            sSelect = sSelect & ",J0011"
                            sSelect = sSelect & ",J0012"
                            sSelect = sSelect & ",J0013"
                            sSelect = sSelect & ",J0015"
                            sSelect = sSelect & ",J0016"
                            sSelect = sSelect & ",J0017"
                            sSelect = sSelect & ",J0018"
                            sSelect = sSelect & ",J0019"
                            sSelect = sSelect & ",J0021"
                            sSelect = sSelect & ",J0022"
                            sSelect = sSelect & ",J0023"
                            sSelect = sSelect & ",J0025"
                            sSelect = sSelect & ",J0026"
                            sSelect = sSelect & ",J0027"
                            sSelect = sSelect & ",J0028"
                            sSelect = sSelect & ",J0029"
                            sSelect = sSelect & ",J0031"
                            sSelect = sSelect & ",J0032"
                            sSelect = sSelect & ",J0033"
                            sSelect = sSelect & ",J0035"
                            sSelect = sSelect & ",J0036"
                            sSelect = sSelect & ",J0037"
                            sSelect = sSelect & ",J0038"
                            sSelect = sSelect & ",J0039"
                            sSelect = sSelect & ",J0041"
                            sSelect = sSelect & ",J0042"
                            sSelect = sSelect & ",J0043"
                            sSelect = sSelect & ",J0045"
                            sSelect = sSelect & ",J0046"
                            sSelect = sSelect & ",J0047"
                            sSelect = sSelect & ",J0048"
                            sSelect = sSelect & ",J0049"
                            sSelect = sSelect & ",J0051"
                            sSelect = sSelect & ",J0052"
                            sSelect = sSelect & ",J0053"
                            sSelect = sSelect & ",J0055"
                            sSelect = sSelect & ",J0056"
                            sSelect = sSelect & ",J0057"
                            sSelect = sSelect & ",J0058"
                            sSelect = sSelect & ",J0059"

                            sSelect = sSelect & ",J0061"
                            sSelect = sSelect & ",J0062"
                            sSelect = sSelect & ",J0063"
                            ' The columns filled from the "02" record start here, right after
                            ' J0063, in the same order as in the update.
                            sSelect = sSelect & ",J0071"
                            sSelect = sSelect & ",J0072"
                            sSelect = sSelect & ",J0073"
                            sSelect = sSelect & ",J0075"
                            sSelect = sSelect & ",J0076"
                            sSelect = sSelect & ",J0078"
                            sSelect = sSelect & ",J0079"
                            sSelect = sSelect & ",J0081"
                            sSelect = sSelect & ",J0082"
                            sSelect = sSelect & ",J0083"
                            sSelect = sSelect & ",J0085"
                            sSelect = sSelect & ",J0086"
                            sSelect = sSelect & ",J0088"
                            sSelect = sSelect & ",J0089"
                            sSelect = sSelect & ",J0091"
                            sSelect = sSelect & ",J0092"
                            sSelect = sSelect & ",J0093"
                            sSelect = sSelect & ",J0095"
                            sSelect = sSelect & ",J0096"
                            sSelect = sSelect & ",J0098"
                            sSelect = sSelect & ",J0099"
                            sSelect = sSelect & ",J0101"
                            sSelect = sSelect & ",J0102"
                            sSelect = sSelect & ",J0103"
                            sSelect = sSelect & ",J0105"
                            sSelect = sSelect & ",J0106"
                            sSelect = sSelect & ",J0108"
                            sSelect = sSelect & ",J0109"
                            sSelect = sSelect & ",J0111"
                            sSelect = sSelect & ",J0112"
                            sSelect = sSelect & ",J0113"
                            sSelect = sSelect & ",J0115"
                            sSelect = sSelect & ",J0116"
                            sSelect = sSelect & ",J0118"
                            sSelect = sSelect & ",J0119"
                            sSelect = sSelect & ",J0121"
                            sSelect = sSelect & ",J0122"
                            sSelect = sSelect & ",J0123"

                            ' The columns filled from the "03" record start here and run to J0193,
                            ' in the same order as in the update.
                            sSelect = sSelect & ",J0131"
                            sSelect = sSelect & ",J0132"
                            sSelect = sSelect & ",J0133"
                            sSelect = sSelect & ",J0135"
                            sSelect = sSelect & ",J0136"
                            sSelect = sSelect & ",J0137"
                            sSelect = sSelect & ",J0138"
                            sSelect = sSelect & ",J0139"
                            sSelect = sSelect & ",J0141"
                            sSelect = sSelect & ",J0142"
                            sSelect = sSelect & ",J0143"
                            sSelect = sSelect & ",J0145"
                            sSelect = sSelect & ",J0146"
                            sSelect = sSelect & ",J0147"
                            sSelect = sSelect & ",J0148"
                            sSelect = sSelect & ",J0149"
                            sSelect = sSelect & ",J0151"
                            sSelect = sSelect & ",J0152"
                            sSelect = sSelect & ",J0161"
                            sSelect = sSelect & ",J0162"
                            sSelect = sSelect & ",J0163"
                            sSelect = sSelect & ",J0165"
                            sSelect = sSelect & ",J0166"
                            sSelect = sSelect & ",J0167"
                            sSelect = sSelect & ",J0168"
                            sSelect = sSelect & ",J0169"
                            sSelect = sSelect & ",J0171"
                            sSelect = sSelect & ",J0172"
                            sSelect = sSelect & ",J0173"
                            sSelect = sSelect & ",J0175"
                            sSelect = sSelect & ",J0176"
                            sSelect = sSelect & ",J0177"
                            sSelect = sSelect & ",J0178"
                            sSelect = sSelect & ",J0179"
                            sSelect = sSelect & ",J0181"
                            sSelect = sSelect & ",J0182"
                            sSelect = sSelect & ",J0191"
                            sSelect = sSelect & ",J0192"
                            sSelect = sSelect & ",J0193"
                            ' SEL and CDATE close the list. They match the last two values, 0 and
                            ' today's date.
                            sSelect = sSelect & ",SEL"
                            sSelect = sSelect & ",CDATE"
                            sSelect = sSelect & ") "

                            ' The entries of the value list are built from the same variables as
                            ' the update's SET clause, so both paths store the same data for a
                            ' record.
                            sSelect = sSelect & "Values "

                            sSelect = sSelect & " ("
                            ' Values follow the column list above one for one, starting with
                            ' NENDO.
                            sSelect = sSelect & " '" & 収録年度 & "'"

                            ' TUKI is null here, as it is in the update.
                            sSelect = sSelect & ", " & "null"
                            ' The prefecture number as passed, without quotes. It matches TCD in
                            ' the update and the prefecture part of the key.
                            sSelect = sSelect & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' The insurer code padded to three digits, so a code read as "12" is
                            ' written as 012.
                            sSelect = sSelect & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV, written as 00 without quotes, the same as in the update.
                            sSelect = sSelect & "," & "00"
                            ' The key in quotes. It is the same text the update's WHERE clause
                            ' failed to find.
                            sSelect = sSelect & ",'" & mptchkkey & "'"
                            ' Same scaling as J0001 in the update.
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(0)) / 100000000
                            ' Indexes 1 to 43 follow without scaling, in the order J0011 to J0063
                            ' of the column list.
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(1))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(2))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(3))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(4))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(5))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(6))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(7))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(8))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(9))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(10))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(11))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(12))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(13))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(14))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(15))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(16))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(17))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(18))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(19))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(20))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(21))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(22))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(23))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(24))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(25))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(26))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(27))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(28))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(29))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(30))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(31))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(32))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(33))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(34))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(35))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(36))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(37))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(38))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(39))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(40))

                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(41))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(42))
                            sSelect = sSelect & "," & Val(wk管内地域支援事業実績(43))
                            ' From here the 38 values of the "02" record fill J0071 to J0123,
                            ' indexes 0 to 37 in order.
                            sSelect = sSelect & "," & Val(管内地域(0))
                            sSelect = sSelect & "," & Val(管内地域(1))
                            sSelect = sSelect & "," & Val(管内地域(2))
                            sSelect = sSelect & "," & Val(管内地域(3))
                            sSelect = sSelect & "," & Val(管内地域(4))
                            sSelect = sSelect & "," & Val(管内地域(5))
                            sSelect = sSelect & "," & Val(管内地域(6))
                            sSelect = sSelect & "," & Val(管内地域(7))
                            sSelect = sSelect & "," & Val(管内地域(8))
                            sSelect = sSelect & "," & Val(管内地域(9))
                            sSelect = sSelect & "," & Val(管内地域(10))
                            sSelect = sSelect & "," & Val(管内地域(11))
                            sSelect = sSelect & "," & Val(管内地域(12))
                            sSelect = sSelect & "," & Val(管内地域(13))
                            sSelect = sSelect & "," & Val(管内地域(14))
                            sSelect = sSelect & "," & Val(管内地域(15))
                            sSelect = sSelect & "," & Val(管内地域(16))
                            sSelect = sSelect & "," & Val(管内地域(17))
                            sSelect = sSelect & "," & Val(管内地域(18))
                            sSelect = sSelect & "," & Val(管内地域(19))
                            sSelect = sSelect & "," & Val(管内地域(20))
                            sSelect = sSelect & "," & Val(管内地域(21))
                            sSelect = sSelect & "," & Val(管内地域(22))
                            sSelect = sSelect & "," & Val(管内地域(23))
                            sSelect = sSelect & "," & Val(管内地域(24))
                            sSelect = sSelect & "," & Val(管内地域(25))
                            sSelect = sSelect & "," & Val(管内地域(26))
                            sSelect = sSelect & "," & Val(管内地域(27))
                            sSelect = sSelect & "," & Val(管内地域(28))
                            sSelect = sSelect & "," & Val(管内地域(29))
                            sSelect = sSelect & "," & Val(管内地域(30))
                            sSelect = sSelect & "," & Val(管内地域(31))
                            sSelect = sSelect & "," & Val(管内地域(32))
                            sSelect = sSelect & "," & Val(管内地域(33))
                            sSelect = sSelect & "," & Val(管内地域(34))
                            sSelect = sSelect & "," & Val(管内地域(35))
                            sSelect = sSelect & "," & Val(管内地域(36))
                            sSelect = sSelect & "," & Val(管内地域(37))

                            ' The 39 values of the "03" record follow: indexes 0 to 37 without
                            ' scaling, then index 38 with scaling.
                            sSelect = sSelect & "," & Val(予防給付実績(0))
                            sSelect = sSelect & "," & Val(予防給付実績(1))
                            sSelect = sSelect & "," & Val(予防給付実績(2))
                            sSelect = sSelect & "," & Val(予防給付実績(3))
                            sSelect = sSelect & "," & Val(予防給付実績(4))
                            sSelect = sSelect & "," & Val(予防給付実績(5))
                            sSelect = sSelect & "," & Val(予防給付実績(6))
                            sSelect = sSelect & "," & Val(予防給付実績(7))
                            sSelect = sSelect & "," & Val(予防給付実績(8))
                            sSelect = sSelect & "," & Val(予防給付実績(9))
                            sSelect = sSelect & "," & Val(予防給付実績(10))
                            sSelect = sSelect & "," & Val(予防給付実績(11))
                            sSelect = sSelect & "," & Val(予防給付実績(12))
                            sSelect = sSelect & "," & Val(予防給付実績(13))
                            sSelect = sSelect & "," & Val(予防給付実績(14))
                            sSelect = sSelect & "," & Val(予防給付実績(15))
                            sSelect = sSelect & "," & Val(予防給付実績(16))
                            sSelect = sSelect & "," & Val(予防給付実績(17))
                            sSelect = sSelect & "," & Val(予防給付実績(18))
                            sSelect = sSelect & "," & Val(予防給付実績(19))
                            sSelect = sSelect & "," & Val(予防給付実績(20))
                            sSelect = sSelect & "," & Val(予防給付実績(21))
                            sSelect = sSelect & "," & Val(予防給付実績(22))
                            sSelect = sSelect & "," & Val(予防給付実績(23))
                            sSelect = sSelect & "," & Val(予防給付実績(24))
                            sSelect = sSelect & "," & Val(予防給付実績(25))
                            sSelect = sSelect & "," & Val(予防給付実績(26))
                            sSelect = sSelect & "," & Val(予防給付実績(27))
                            sSelect = sSelect & "," & Val(予防給付実績(28))
                            sSelect = sSelect & "," & Val(予防給付実績(29))
                            sSelect = sSelect & "," & Val(予防給付実績(30))
                            sSelect = sSelect & "," & Val(予防給付実績(31))
                            sSelect = sSelect & "," & Val(予防給付実績(32))
                            sSelect = sSelect & "," & Val(予防給付実績(33))
                            sSelect = sSelect & "," & Val(予防給付実績(34))
                            sSelect = sSelect & "," & Val(予防給付実績(35))
                            sSelect = sSelect & "," & Val(予防給付実績(36))
                            sSelect = sSelect & "," & Val(予防給付実績(37))
                            ' Same scaling as J0193 in the update.
                            sSelect = sSelect & "," & Val(予防給付実績(38)) / 100000000

                            ' SEL starts at 0 for a new row, just as the update sets it.
                            sSelect = sSelect & "," & "0"
                            ' CDATE gets today's date in quotes, the same text the update would
                            ' have written.
                            sSelect = sSelect & ", '" & Date.Today & "'"
                            sSelect = sSelect & ")"

                            ' The insert's count is not examined. The loop moves on to the next
                            ' record either way.
                            Dim LogCount As Integer = dbj.ExecuteSql5(sSelect)

                        End If

                    End If
                End If
            Next
        Catch oExcept As Exception
            ' Any exception stops the loop, and rows written for earlier records are not undone
            ' here. The message gets the method name as a prefix, and the original is kept as the
            ' inner exception.
            Throw New Exception("DJIY07032 " & oExcept.Message, oExcept)
        End Try

        ' True is returned even when no record passed the form, record type, year range or master
        ' checks.
        Return True
    End Function
End Class
