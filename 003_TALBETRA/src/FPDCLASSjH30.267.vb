' Copies qualifying records from the two-dimensional work array JISYFDW2 into table JISKT223, one
' row per record, by running an UPDATE keyed on CHKKEY and then an INSERT when that UPDATE reports
' no row. DJIYB02023 walks the records in order and keeps those of form B02021 whose field 3 is
' "02" and whose derived year text falls inside the given range. It also checks each one with ワーク有
' against 保険者マスタ. For each kept record it fetches more values from records of the same year, TCD
' and HCD through ワーク参照1 and ワーク参照2, then builds both statements from the same sources. JISYFDW2
' must be filled, and dbj able to run SQL, before the call.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Takes the year range bounds as text and the prefecture number, which is used both for TCD
    ''' and inside CHKKEY. Returns True when the scan finishes, whether or not any row was written.
    ''' Returns False only when JISYFDW2 is Nothing. Any exception inside the scan is rethrown, so a
    ''' failure never comes back as False.
    ''' </summary>
    Public Function DJIYB02023(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' gRET becomes True only after the loop. The early exit below returns the function's own
        ' implicit result instead, which is still the Boolean default, False.
        Dim gRET As Boolean = False
        ' Everything up to the final return runs inside this Try, so every error reaches the
        ' caller as one wrapping exception that carries the method name.
        Try
            ' Nothing here means the work array was never filled, and no SQL is run at all.
            If JISYFDW2 Is Nothing Then
                gRET = False
                Exit Function
            End If
            ' SQL holds one statement at a time and is reset before each statement is built.
            Dim SQL As String
            SQL = ""
            ' Dimension 1 of JISYFDW2 indexes records and dimension 0 indexes fields, so
            ' JISYFDW2(f, x) is field f of record x. Fields 0 to 3 and 7 to 36 of each record are
            ' read below.
            For x = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record whose year field is Nothing or empty ends the scan. Records
                ' must therefore be packed from index 0, and anything after the first blank is
                ' never read, even if it is filled.
                If JISYFDW2(0, x) Is Nothing OrElse JISYFDW2(0, x) = "" Then
                    Exit For
                End If
                'ワーク(JISYFDW2)の年度が処理年度の範囲内の場合は処理を行う
                Dim WKYMD As String
                ' Field 0 holds the year as an offset from 2000: "18" gives 2018 and WKYMD
                ' "20180101". Val reads only the leading number, so text that does not start with
                ' digits becomes 0 and yields "20000101".
                WKYMD = (Val(JISYFDW2(0, x)) + 2000).ToString("0000") + "0101"
                ' Rebuilds WKYMD as "2018/01/01" before parsing, so the date is always the first
                ' of January of the derived year.
                Dim WKDAY As DateTime = DateTime.Parse(WKYMD.Substring(0, 4) + "/" + WKYMD.Substring(4, 2) + "/" + WKYMD.Substring(6, 2))
                ' Assigning the DateTime to a String converts it in the current culture's date
                ' format. That text is then used three ways: in the range test, as NENDO in the
                ' SQL, and parsed back for the CHKKEY year. The range test compares text, not
                ' dates, so g開始年度 and g終了年度 must be in this same format for the bounds to hold.
                Dim WK開始年度 As String = WKDAY
                'B02021 計算書作成都道府県 の処理 START
                If JISYFDW2(7, x) = "B02021" And JISYFDW2(3, x) = "02" And
                        WK開始年度 >= g開始年度 And WK開始年度 <= g終了年度 Then
                    ' Only records whose field 7 is "B02021" and whose field 3 is "02" reach here.
                    ' Because And does not short-circuit, all the conditions are evaluated even
                    ' when an earlier one fails. Other records are never written directly by the
                    ' loop.
                    Dim w市町村 As String
                    Dim wDIV As String
                    ' CHKKEY is the only value used to find an existing JISKT223 row. If its
                    ' layout ever differs from rows already stored, the UPDATE will find nothing
                    ' and a second row will be inserted.
                    Dim wCHKKEY As String
                    ' The prefecture number goes into CHKKEY exactly as passed, with no padding.
                    ' TCD in the SQL, by contrast, goes through Val, so "13" and "013" give the
                    ' same TCD but different keys.
                    w市町村 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at "00" for every row this method writes. Integer.Parse and
                    ' "00" formatting turn it back into 00 inside CHKKEY, and the SQL writes the
                    ' literal 00.
                    wDIV = "00"
                    ' The key is built from the four-digit year, "0000", "00", the prefecture
                    ' number, the insurer code as three digits, and DIV as two digits. Year 2018,
                    ' prefecture "13" and insurer "001" give "20180000001300100". "1" and "001"
                    ' make the same key, as both are written to HCD as 001.
                    wCHKKEY = DateTime.Parse(WK開始年度).ToString("yyyy") + "0000" + "00" + w市町村 + Val(JISYFDW2(2, x)).ToString("000") + Integer.Parse(wDIV).ToString("00")
                    '保険者マスタのSELが1の場合(非表示の対象外)
                    If ワーク有(JISYFDW2(2, x), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") = True Then
                        ' Reached only when ワーク有 returns True for the record's HCD (field 2) under
                        ' the filter TCD equal to the prefecture number and SEL=1. Otherwise the
                        ' record is skipped and no SQL runs for it. The four arrays hold values
                        ' from records with the same year (field 0), TCD (field 1) and HCD (field
                        ' 2), chosen by form and REC: B02022/01 into wJISKT221, B02023/03 into
                        ' wJISKT222, B02021/03 into wJISKT223 and B02023/05 into wJISKT231.
                        Dim wJISKT221() As String
                        Dim wJISKT222() As String
                        Dim wJISKT223() As String
                        ' Each filter is built by joining the raw field text, and x + 1 is passed
                        ' as the last argument. wJISKT221 is read only at indices 24 to 35, so it
                        ' must have at least 36 elements. A shorter or Nothing result raises an
                        ' exception that the Catch wraps.
                        wJISKT221 = ワーク参照1("JISYFDW2" _
                                                 , "DATA[]", "様式=B02022 AND REC=01" +
                                                             " AND NENDO=" & JISYFDW2(0, x) +
                                                             " AND TCD=" & JISYFDW2(1, x) +
                                                             " AND HCD=" & JISYFDW2(2, x) _
                                                 , x + 1)
                        ' wJISKT222 is read at indices 0 to 23, so it needs at least 24 elements.
                        wJISKT222 = ワーク参照1("JISYFDW2" _
                                                 , "DATA[]", "様式=B02023 AND REC=03" +
                                                             " AND NENDO=" & JISYFDW2(0, x) +
                                                             " AND TCD=" & JISYFDW2(1, x) +
                                                             " AND HCD=" & JISYFDW2(2, x) _
                                                 , x + 1)
                        ' wJISKT223 is read at indices 0 to 28, so it needs at least 29 elements.
                        wJISKT223 = ワーク参照1("JISYFDW2" _
                                                 , "DATA[]", "様式=B02021 AND REC=03" +
                                                             " AND NENDO=" & JISYFDW2(0, x) +
                                                             " AND TCD=" & JISYFDW2(1, x) +
                                                             " AND HCD=" & JISYFDW2(2, x) _
                                                 , x + 1)
                        Dim wJISKT231() As String
                        ' wJISKT231 is read at indices 0 to 23, so it needs at least 24 elements.
                        wJISKT231 = ワーク参照1("JISYFDW2" _
                                                 , "DATA[]", "様式=B02023 AND REC=05" +
                                                             " AND NENDO=" & JISYFDW2(0, x) +
                                                             " AND TCD=" & JISYFDW2(1, x) +
                                                             " AND HCD=" & JISYFDW2(2, x) _
                                                 , x + 1)

                        ' The UPDATE rewrites every listed column of the row whose CHKKEY matches,
                        ' including SEL, which goes back to 0, and CDATE. Each column set here has
                        ' a matching entry in the INSERT below.
                        SQL = ""
                        SQL = SQL & "UPDATE JISKT223"
                        SQL = SQL & "   SET "
                        ' NENDO is written as the quoted date text from the conversion above, not
                        ' as the two-digit field 0.
                        SQL = SQL & "NENDO = '" & WK開始年度 & "'"
                        ' TUKI is set to null by both the UPDATE and the INSERT.
                        SQL = SQL & ",TUKI = null"
                        ' TCD is written unquoted as a number: Val("13") gives 13, and "013" also
                        ' becomes 13.
                        SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is padded to three digits and written without quotes, so field "1"
                        ' produces the text HCD = 001.
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, x)).ToString("000")
                        SQL = SQL & ",DIV = 00"
                        ' Doubling single quotes stops the key text from ending the literal early.
                        ' The same escaped key is used in the WHERE clause and in the INSERT.
                        SQL = SQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Fields 8 to 36 of the current record map in order to J0401 through
                        ' J0487, 29 columns in all. Val turns each into a number, so an empty
                        ' field becomes 0.
                        SQL = SQL & ",J0401 = " & Val(JISYFDW2(8, x))
                        SQL = SQL & ",J0402 = " & Val(JISYFDW2(9, x))
                        SQL = SQL & ",J0403 = " & Val(JISYFDW2(10, x))
                        SQL = SQL & ",J0404 = " & Val(JISYFDW2(11, x))
                        SQL = SQL & ",J0407 = " & Val(JISYFDW2(12, x))
                        SQL = SQL & ",J0411 = " & Val(JISYFDW2(13, x))
                        SQL = SQL & ",J0412 = " & Val(JISYFDW2(14, x))
                        SQL = SQL & ",J0413 = " & Val(JISYFDW2(15, x))
                        SQL = SQL & ",J0414 = " & Val(JISYFDW2(16, x))
                        SQL = SQL & ",J0417 = " & Val(JISYFDW2(17, x))
                        SQL = SQL & ",J0421 = " & Val(JISYFDW2(18, x))
                        SQL = SQL & ",J0423 = " & Val(JISYFDW2(19, x))
                        SQL = SQL & ",J0424 = " & Val(JISYFDW2(20, x))
                        SQL = SQL & ",J0427 = " & Val(JISYFDW2(21, x))
                        SQL = SQL & ",J0451 = " & Val(JISYFDW2(22, x))
                        SQL = SQL & ",J0452 = " & Val(JISYFDW2(23, x))
                        SQL = SQL & ",J0453 = " & Val(JISYFDW2(24, x))
                        SQL = SQL & ",J0454 = " & Val(JISYFDW2(25, x))
                        SQL = SQL & ",J0457 = " & Val(JISYFDW2(26, x))
                        SQL = SQL & ",J0471 = " & Val(JISYFDW2(27, x))
                        SQL = SQL & ",J0472 = " & Val(JISYFDW2(28, x))
                        SQL = SQL & ",J0473 = " & Val(JISYFDW2(29, x))
                        SQL = SQL & ",J0474 = " & Val(JISYFDW2(30, x))
                        SQL = SQL & ",J0477 = " & Val(JISYFDW2(31, x))
                        SQL = SQL & ",J0481 = " & Val(JISYFDW2(32, x))
                        SQL = SQL & ",J0482 = " & Val(JISYFDW2(33, x))
                        SQL = SQL & ",J0483 = " & Val(JISYFDW2(34, x))
                        SQL = SQL & ",J0484 = " & Val(JISYFDW2(35, x))
                        SQL = SQL & ",J0487 = " & Val(JISYFDW2(36, x))
                        ' J0704 to J0729 take elements 24 to 35 of wJISKT221. Elements 0 to 23 of
                        ' that array are not used by this method.
                        SQL = SQL & ",J0704 = " & Val(wJISKT221(24))
                        SQL = SQL & ",J0705 = " & Val(wJISKT221(25))
                        SQL = SQL & ",J0706 = " & Val(wJISKT221(26))
                        SQL = SQL & ",J0707 = " & Val(wJISKT221(27))
                        SQL = SQL & ",J0708 = " & Val(wJISKT221(28))
                        SQL = SQL & ",J0709 = " & Val(wJISKT221(29))
                        SQL = SQL & ",J0724 = " & Val(wJISKT221(30))
                        SQL = SQL & ",J0725 = " & Val(wJISKT221(31))
                        SQL = SQL & ",J0726 = " & Val(wJISKT221(32))
                        SQL = SQL & ",J0727 = " & Val(wJISKT221(33))
                        SQL = SQL & ",J0728 = " & Val(wJISKT221(34))
                        SQL = SQL & ",J0729 = " & Val(wJISKT221(35))
                        ' J0841 to J0913 take elements 0 to 23 of wJISKT222 in order.
                        SQL = SQL & ",J0841 = " & Val(wJISKT222(0))
                        SQL = SQL & ",J0842 = " & Val(wJISKT222(1))
                        SQL = SQL & ",J0843 = " & Val(wJISKT222(2))
                        SQL = SQL & ",J0851 = " & Val(wJISKT222(3))
                        SQL = SQL & ",J0852 = " & Val(wJISKT222(4))
                        SQL = SQL & ",J0853 = " & Val(wJISKT222(5))
                        SQL = SQL & ",J0861 = " & Val(wJISKT222(6))
                        SQL = SQL & ",J0862 = " & Val(wJISKT222(7))
                        SQL = SQL & ",J0863 = " & Val(wJISKT222(8))
                        SQL = SQL & ",J0871 = " & Val(wJISKT222(9))
                        SQL = SQL & ",J0872 = " & Val(wJISKT222(10))
                        SQL = SQL & ",J0873 = " & Val(wJISKT222(11))
                        SQL = SQL & ",J0881 = " & Val(wJISKT222(12))
                        SQL = SQL & ",J0882 = " & Val(wJISKT222(13))
                        SQL = SQL & ",J0883 = " & Val(wJISKT222(14))
                        SQL = SQL & ",J0891 = " & Val(wJISKT222(15))
                        SQL = SQL & ",J0892 = " & Val(wJISKT222(16))
                        SQL = SQL & ",J0893 = " & Val(wJISKT222(17))
                        SQL = SQL & ",J0901 = " & Val(wJISKT222(18))
                        SQL = SQL & ",J0902 = " & Val(wJISKT222(19))
                        SQL = SQL & ",J0903 = " & Val(wJISKT222(20))
                        SQL = SQL & ",J0911 = " & Val(wJISKT222(21))
                        SQL = SQL & ",J0912 = " & Val(wJISKT222(22))
                        SQL = SQL & ",J0913 = " & Val(wJISKT222(23))
                        ' J1001 to J1087 take elements 0 to 28 of wJISKT223 in order.
                        SQL = SQL & ",J1001 = " & Val(wJISKT223(0))
                        SQL = SQL & ",J1002 = " & Val(wJISKT223(1))
                        SQL = SQL & ",J1003 = " & Val(wJISKT223(2))
                        SQL = SQL & ",J1004 = " & Val(wJISKT223(3))
                        SQL = SQL & ",J1007 = " & Val(wJISKT223(4))
                        SQL = SQL & ",J1011 = " & Val(wJISKT223(5))
                        SQL = SQL & ",J1012 = " & Val(wJISKT223(6))
                        SQL = SQL & ",J1013 = " & Val(wJISKT223(7))
                        SQL = SQL & ",J1014 = " & Val(wJISKT223(8))
                        SQL = SQL & ",J1017 = " & Val(wJISKT223(9))
                        SQL = SQL & ",J1021 = " & Val(wJISKT223(10))
                        SQL = SQL & ",J1023 = " & Val(wJISKT223(11))
                        SQL = SQL & ",J1024 = " & Val(wJISKT223(12))
                        SQL = SQL & ",J1027 = " & Val(wJISKT223(13))
                        SQL = SQL & ",J1051 = " & Val(wJISKT223(14))
                        SQL = SQL & ",J1052 = " & Val(wJISKT223(15))
                        SQL = SQL & ",J1053 = " & Val(wJISKT223(16))
                        SQL = SQL & ",J1054 = " & Val(wJISKT223(17))
                        SQL = SQL & ",J1057 = " & Val(wJISKT223(18))
                        SQL = SQL & ",J1071 = " & Val(wJISKT223(19))
                        SQL = SQL & ",J1072 = " & Val(wJISKT223(20))
                        SQL = SQL & ",J1073 = " & Val(wJISKT223(21))
                        SQL = SQL & ",J1074 = " & Val(wJISKT223(22))
                        SQL = SQL & ",J1077 = " & Val(wJISKT223(23))
                        SQL = SQL & ",J1081 = " & Val(wJISKT223(24))
                        SQL = SQL & ",J1082 = " & Val(wJISKT223(25))
                        SQL = SQL & ",J1083 = " & Val(wJISKT223(26))
                        SQL = SQL & ",J1084 = " & Val(wJISKT223(27))
                        SQL = SQL & ",J1087 = " & Val(wJISKT223(28))
                        ' J1091 to J1163 take elements 0 to 23 of wJISKT231 in order.
                        SQL = SQL & ",J1091 = " & Val(wJISKT231(0))
                        SQL = SQL & ",J1092 = " & Val(wJISKT231(1))
                        SQL = SQL & ",J1093 = " & Val(wJISKT231(2))
                        SQL = SQL & ",J1101 = " & Val(wJISKT231(3))
                        SQL = SQL & ",J1102 = " & Val(wJISKT231(4))
                        SQL = SQL & ",J1103 = " & Val(wJISKT231(5))
                        SQL = SQL & ",J1111 = " & Val(wJISKT231(6))
                        SQL = SQL & ",J1112 = " & Val(wJISKT231(7))
                        SQL = SQL & ",J1113 = " & Val(wJISKT231(8))
                        SQL = SQL & ",J1121 = " & Val(wJISKT231(9))
                        SQL = SQL & ",J1122 = " & Val(wJISKT231(10))
                        SQL = SQL & ",J1123 = " & Val(wJISKT231(11))
                        SQL = SQL & ",J1131 = " & Val(wJISKT231(12))
                        SQL = SQL & ",J1132 = " & Val(wJISKT231(13))
                        SQL = SQL & ",J1133 = " & Val(wJISKT231(14))
                        SQL = SQL & ",J1141 = " & Val(wJISKT231(15))
                        SQL = SQL & ",J1142 = " & Val(wJISKT231(16))
                        SQL = SQL & ",J1143 = " & Val(wJISKT231(17))
                        SQL = SQL & ",J1151 = " & Val(wJISKT231(18))
                        SQL = SQL & ",J1152 = " & Val(wJISKT231(19))
                        SQL = SQL & ",J1153 = " & Val(wJISKT231(20))
                        SQL = SQL & ",J1161 = " & Val(wJISKT231(21))
                        SQL = SQL & ",J1162 = " & Val(wJISKT231(22))
                        SQL = SQL & ",J1163 = " & Val(wJISKT231(23))
                        ' J4121, J4122, J4131 and J4132 come from the single columns DATA05 to
                        ' DATA08 of the B02022 REC=02 record with the same year, TCD and HCD. They
                        ' are fetched with ワーク参照2 and a final argument of 1, not x + 1. Each of
                        ' these calls is made again for the INSERT, so the two statements do
                        ' separate lookups.
                        SQL = SQL & ",J4121 = " & Val(ワーク参照2("JISYFDW2" _
                                                                         , "DATA05", "様式=B02022 AND REC=02" +
                                                                                     " AND NENDO=" & JISYFDW2(0, x) +
                                                                                     " AND TCD=" & JISYFDW2(1, x) +
                                                                                     " AND HCD=" & JISYFDW2(2, x) _
                                                                         , 1))
                        SQL = SQL & ",J4122 = " & Val(ワーク参照2("JISYFDW2" _
                                                                         , "DATA06", "様式=B02022 AND REC=02" +
                                                                                     " AND NENDO=" & JISYFDW2(0, x) +
                                                                                     " AND TCD=" & JISYFDW2(1, x) +
                                                                                     " AND HCD=" & JISYFDW2(2, x) _
                                                                         , 1))
                        SQL = SQL & ",J4131 = " & Val(ワーク参照2("JISYFDW2" _
                                                                         , "DATA07", "様式=B02022 AND REC=02" +
                                                                                     " AND NENDO=" & JISYFDW2(0, x) +
                                                                                     " AND TCD=" & JISYFDW2(1, x) +
                                                                                     " AND HCD=" & JISYFDW2(2, x) _
                                                                         , 1))
                        SQL = SQL & ",J4132 = " & Val(ワーク参照2("JISYFDW2" _
                                                                         , "DATA08", "様式=B02022 AND REC=02" +
                                                                                     " AND NENDO=" & JISYFDW2(0, x) +
                                                                                     " AND TCD=" & JISYFDW2(1, x) +
                                                                                     " AND HCD=" & JISYFDW2(2, x) _
                                                                         , 1))
                        ' Every row this method writes ends with SEL 0, whether it is updated or
                        ' inserted.
                        SQL = SQL & ",SEL = 0"
                        ' CDATE receives today's date as quoted text in the current culture's
                        ' format.
                        SQL = SQL & ",CDATE = '" & DateTime.Today & "'"
                        SQL = SQL & " WHERE "
                        ' Matching on CHKKEY alone means two qualifying records with the same year
                        ' and HCD share one row. The later record's UPDATE overwrites what the
                        ' earlier one wrote.
                        SQL = SQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' The result is converted with CInt, and zero or less is taken to mean no
                        ' row had this key, so the INSERT below adds it. If the conversion fails,
                        ' the exception goes to the Catch.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            ' The INSERT names the same 130 columns the UPDATE sets. This column
                            ' list must stay in the same order as the value list that follows. A
                            ' new column has to be added to the UPDATE, to this list and to the
                            ' value list.
                            SQL = SQL & "Insert Into JISKT223"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J0401"
                            SQL = SQL & ",J0402"
                            SQL = SQL & ",J0403"
                            SQL = SQL & ",J0404"
                            SQL = SQL & ",J0407"
                            SQL = SQL & ",J0411"
                            SQL = SQL & ",J0412"
                            SQL = SQL & ",J0413"
                            SQL = SQL & ",J0414"
                            SQL = SQL & ",J0417"
                            SQL = SQL & ",J0421"
                            SQL = SQL & ",J0423"
                            SQL = SQL & ",J0424"
                            SQL = SQL & ",J0427"
                            SQL = SQL & ",J0451"
                            SQL = SQL & ",J0452"
                            SQL = SQL & ",J0453"
                            SQL = SQL & ",J0454"
                            SQL = SQL & ",J0457"
                            SQL = SQL & ",J0471"
                            SQL = SQL & ",J0472"
                            SQL = SQL & ",J0473"
                            SQL = SQL & ",J0474"
                            SQL = SQL & ",J0477"
                            SQL = SQL & ",J0481"
                            SQL = SQL & ",J0482"
                            SQL = SQL & ",J0483"
                            SQL = SQL & ",J0484"
                            SQL = SQL & ",J0487"
                            SQL = SQL & ",J0704"
                            SQL = SQL & ",J0705"
                            SQL = SQL & ",J0706"
                            SQL = SQL & ",J0707"
                            SQL = SQL & ",J0708"
                            SQL = SQL & ",J0709"
                            SQL = SQL & ",J0724"
                            SQL = SQL & ",J0725"
                            SQL = SQL & ",J0726"
                            SQL = SQL & ",J0727"
                            SQL = SQL & ",J0728"
                            SQL = SQL & ",J0729"
                            SQL = SQL & ",J0841"
                            SQL = SQL & ",J0842"
                            SQL = SQL & ",J0843"
                            SQL = SQL & ",J0851"
                            SQL = SQL & ",J0852"
                            SQL = SQL & ",J0853"
                            SQL = SQL & ",J0861"
                            SQL = SQL & ",J0862"
                            SQL = SQL & ",J0863"
                            SQL = SQL & ",J0871"
                            SQL = SQL & ",J0872"
                            SQL = SQL & ",J0873"
                            SQL = SQL & ",J0881"
                            SQL = SQL & ",J0882"
                            SQL = SQL & ",J0883"
                            SQL = SQL & ",J0891"
                            SQL = SQL & ",J0892"
                            SQL = SQL & ",J0893"
                            SQL = SQL & ",J0901"
                            SQL = SQL & ",J0902"
                            SQL = SQL & ",J0903"
                            SQL = SQL & ",J0911"
                            SQL = SQL & ",J0912"
                            SQL = SQL & ",J0913"
                            SQL = SQL & ",J1001"
                            SQL = SQL & ",J1002"
                            SQL = SQL & ",J1003"
                            SQL = SQL & ",J1004"
                            SQL = SQL & ",J1007"
                            SQL = SQL & ",J1011"
                            SQL = SQL & ",J1012"
                            SQL = SQL & ",J1013"
                            SQL = SQL & ",J1014"
                            SQL = SQL & ",J1017"
                            SQL = SQL & ",J1021"
                            SQL = SQL & ",J1023"
                            SQL = SQL & ",J1024"
                            SQL = SQL & ",J1027"
                            SQL = SQL & ",J1051"
                            SQL = SQL & ",J1052"
                            SQL = SQL & ",J1053"
                            SQL = SQL & ",J1054"
                            SQL = SQL & ",J1057"
                            SQL = SQL & ",J1071"
                            SQL = SQL & ",J1072"
                            SQL = SQL & ",J1073"
                            SQL = SQL & ",J1074"
                            SQL = SQL & ",J1077"
                            SQL = SQL & ",J1081"
                            SQL = SQL & ",J1082"
                            SQL = SQL & ",J1083"
                            SQL = SQL & ",J1084"
                            SQL = SQL & ",J1087"
                            SQL = SQL & ",J1091"
                            SQL = SQL & ",J1092"
                            SQL = SQL & ",J1093"
                            SQL = SQL & ",J1101"
                            SQL = SQL & ",J1102"
                            SQL = SQL & ",J1103"
                            SQL = SQL & ",J1111"
                            SQL = SQL & ",J1112"
                            SQL = SQL & ",J1113"
                            SQL = SQL & ",J1121"
                            SQL = SQL & ",J1122"
                            SQL = SQL & ",J1123"
                            SQL = SQL & ",J1131"
                            SQL = SQL & ",J1132"
                            SQL = SQL & ",J1133"
                            SQL = SQL & ",J1141"
                            SQL = SQL & ",J1142"
                            SQL = SQL & ",J1143"
                            SQL = SQL & ",J1151"
                            SQL = SQL & ",J1152"
                            SQL = SQL & ",J1153"
                            SQL = SQL & ",J1161"
                            SQL = SQL & ",J1162"
                            SQL = SQL & ",J1163"
                            SQL = SQL & ",J4121"
                            SQL = SQL & ",J4122"
                            SQL = SQL & ",J4131"
                            SQL = SQL & ",J4132"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            ' From here on, the values follow the column list one for one, using
                            ' the same sources and conversions as the UPDATE.
                            SQL = SQL & ") Values  ("
                            ' NENDO and CHKKEY are the only quoted text values apart from CDATE.
                            ' The numeric columns are not quoted.
                            SQL = SQL & " '" & WK開始年度 & "'"
                            SQL = SQL & ", null"
                            SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQL = SQL & "," & Val(JISYFDW2(2, x)).ToString("000")
                            ' DIV goes in as the literal 00, matching the DIV part of CHKKEY.
                            SQL = SQL & "," & "00"
                            SQL = SQL & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            ' Fields 8 to 36 fill J0401 to J0487, the same 29 fields as in the
                            ' UPDATE.
                            SQL = SQL & "," & Val(JISYFDW2(8, x))
                            SQL = SQL & "," & Val(JISYFDW2(9, x))
                            SQL = SQL & "," & Val(JISYFDW2(10, x))
                            SQL = SQL & "," & Val(JISYFDW2(11, x))
                            SQL = SQL & "," & Val(JISYFDW2(12, x))
                            SQL = SQL & "," & Val(JISYFDW2(13, x))
                            SQL = SQL & "," & Val(JISYFDW2(14, x))
                            SQL = SQL & "," & Val(JISYFDW2(15, x))
                            SQL = SQL & "," & Val(JISYFDW2(16, x))
                            SQL = SQL & "," & Val(JISYFDW2(17, x))
                            SQL = SQL & "," & Val(JISYFDW2(18, x))
                            SQL = SQL & "," & Val(JISYFDW2(19, x))
                            SQL = SQL & "," & Val(JISYFDW2(20, x))
                            SQL = SQL & "," & Val(JISYFDW2(21, x))
                            SQL = SQL & "," & Val(JISYFDW2(22, x))
                            SQL = SQL & "," & Val(JISYFDW2(23, x))
                            SQL = SQL & "," & Val(JISYFDW2(24, x))
                            SQL = SQL & "," & Val(JISYFDW2(25, x))
                            SQL = SQL & "," & Val(JISYFDW2(26, x))
                            SQL = SQL & "," & Val(JISYFDW2(27, x))
                            SQL = SQL & "," & Val(JISYFDW2(28, x))
                            SQL = SQL & "," & Val(JISYFDW2(29, x))
                            SQL = SQL & "," & Val(JISYFDW2(30, x))
                            SQL = SQL & "," & Val(JISYFDW2(31, x))
                            SQL = SQL & "," & Val(JISYFDW2(32, x))
                            SQL = SQL & "," & Val(JISYFDW2(33, x))
                            SQL = SQL & "," & Val(JISYFDW2(34, x))
                            SQL = SQL & "," & Val(JISYFDW2(35, x))
                            SQL = SQL & "," & Val(JISYFDW2(36, x))
                            ' Elements 24 to 35 of wJISKT221 fill J0704 to J0729.
                            SQL = SQL & "," & Val(wJISKT221(24))
                            SQL = SQL & "," & Val(wJISKT221(25))
                            SQL = SQL & "," & Val(wJISKT221(26))
                            SQL = SQL & "," & Val(wJISKT221(27))
                            SQL = SQL & "," & Val(wJISKT221(28))
                            SQL = SQL & "," & Val(wJISKT221(29))
                            SQL = SQL & "," & Val(wJISKT221(30))
                            SQL = SQL & "," & Val(wJISKT221(31))
                            SQL = SQL & "," & Val(wJISKT221(32))
                            SQL = SQL & "," & Val(wJISKT221(33))
                            SQL = SQL & "," & Val(wJISKT221(34))
                            SQL = SQL & "," & Val(wJISKT221(35))
                            ' Elements 0 to 23 of wJISKT222 fill J0841 to J0913.
                            SQL = SQL & "," & Val(wJISKT222(0))
                            SQL = SQL & "," & Val(wJISKT222(1))
                            SQL = SQL & "," & Val(wJISKT222(2))
                            SQL = SQL & "," & Val(wJISKT222(3))
                            SQL = SQL & "," & Val(wJISKT222(4))
                            SQL = SQL & "," & Val(wJISKT222(5))
                            SQL = SQL & "," & Val(wJISKT222(6))
                            SQL = SQL & "," & Val(wJISKT222(7))
                            SQL = SQL & "," & Val(wJISKT222(8))
                            SQL = SQL & "," & Val(wJISKT222(9))
                            SQL = SQL & "," & Val(wJISKT222(10))
                            SQL = SQL & "," & Val(wJISKT222(11))
                            SQL = SQL & "," & Val(wJISKT222(12))
                            SQL = SQL & "," & Val(wJISKT222(13))
                            SQL = SQL & "," & Val(wJISKT222(14))
                            SQL = SQL & "," & Val(wJISKT222(15))
                            SQL = SQL & "," & Val(wJISKT222(16))
                            SQL = SQL & "," & Val(wJISKT222(17))
                            SQL = SQL & "," & Val(wJISKT222(18))
                            SQL = SQL & "," & Val(wJISKT222(19))
                            SQL = SQL & "," & Val(wJISKT222(20))
                            SQL = SQL & "," & Val(wJISKT222(21))
                            SQL = SQL & "," & Val(wJISKT222(22))
                            SQL = SQL & "," & Val(wJISKT222(23))
                            ' Elements 0 to 28 of wJISKT223 fill J1001 to J1087.
                            SQL = SQL & "," & Val(wJISKT223(0))
                            SQL = SQL & "," & Val(wJISKT223(1))
                            SQL = SQL & "," & Val(wJISKT223(2))
                            SQL = SQL & "," & Val(wJISKT223(3))
                            SQL = SQL & "," & Val(wJISKT223(4))
                            SQL = SQL & "," & Val(wJISKT223(5))
                            SQL = SQL & "," & Val(wJISKT223(6))
                            SQL = SQL & "," & Val(wJISKT223(7))
                            SQL = SQL & "," & Val(wJISKT223(8))
                            SQL = SQL & "," & Val(wJISKT223(9))
                            SQL = SQL & "," & Val(wJISKT223(10))
                            SQL = SQL & "," & Val(wJISKT223(11))
                            SQL = SQL & "," & Val(wJISKT223(12))
                            SQL = SQL & "," & Val(wJISKT223(13))
                            SQL = SQL & "," & Val(wJISKT223(14))
                            SQL = SQL & "," & Val(wJISKT223(15))
                            SQL = SQL & "," & Val(wJISKT223(16))
                            SQL = SQL & "," & Val(wJISKT223(17))
                            SQL = SQL & "," & Val(wJISKT223(18))
                            SQL = SQL & "," & Val(wJISKT223(19))
                            SQL = SQL & "," & Val(wJISKT223(20))
                            SQL = SQL & "," & Val(wJISKT223(21))
                            SQL = SQL & "," & Val(wJISKT223(22))
                            SQL = SQL & "," & Val(wJISKT223(23))
                            SQL = SQL & "," & Val(wJISKT223(24))
                            SQL = SQL & "," & Val(wJISKT223(25))
                            SQL = SQL & "," & Val(wJISKT223(26))
                            SQL = SQL & "," & Val(wJISKT223(27))
                            SQL = SQL & "," & Val(wJISKT223(28))
                            ' Elements 0 to 23 of wJISKT231 fill J1091 to J1163.
                            SQL = SQL & "," & Val(wJISKT231(0))
                            SQL = SQL & "," & Val(wJISKT231(1))
                            SQL = SQL & "," & Val(wJISKT231(2))
                            SQL = SQL & "," & Val(wJISKT231(3))
                            SQL = SQL & "," & Val(wJISKT231(4))
                            SQL = SQL & "," & Val(wJISKT231(5))
                            SQL = SQL & "," & Val(wJISKT231(6))
                            SQL = SQL & "," & Val(wJISKT231(7))
                            SQL = SQL & "," & Val(wJISKT231(8))
                            SQL = SQL & "," & Val(wJISKT231(9))
                            SQL = SQL & "," & Val(wJISKT231(10))
                            SQL = SQL & "," & Val(wJISKT231(11))
                            SQL = SQL & "," & Val(wJISKT231(12))
                            SQL = SQL & "," & Val(wJISKT231(13))
                            SQL = SQL & "," & Val(wJISKT231(14))
                            SQL = SQL & "," & Val(wJISKT231(15))
                            SQL = SQL & "," & Val(wJISKT231(16))
                            SQL = SQL & "," & Val(wJISKT231(17))
                            SQL = SQL & "," & Val(wJISKT231(18))
                            SQL = SQL & "," & Val(wJISKT231(19))
                            SQL = SQL & "," & Val(wJISKT231(20))
                            SQL = SQL & "," & Val(wJISKT231(21))
                            SQL = SQL & "," & Val(wJISKT231(22))
                            SQL = SQL & "," & Val(wJISKT231(23))
                            ' These four lookups repeat the ones made for the UPDATE, with the
                            ' same filters, and fill J4121 to J4132.
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2" _
                                                                    , "DATA05", "様式=B02022 AND REC=02" +
                                                                                " AND NENDO=" & JISYFDW2(0, x) +
                                                                                " AND TCD=" & JISYFDW2(1, x) +
                                                                                " AND HCD=" & JISYFDW2(2, x) _
                                                                    , 1))
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2" _
                                                                    , "DATA06", "様式=B02022 AND REC=02" +
                                                                                " AND NENDO=" & JISYFDW2(0, x) +
                                                                                " AND TCD=" & JISYFDW2(1, x) +
                                                                                " AND HCD=" & JISYFDW2(2, x) _
                                                                    , 1))
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2" _
                                                                    , "DATA07", "様式=B02022 AND REC=02" +
                                                                                " AND NENDO=" & JISYFDW2(0, x) +
                                                                                " AND TCD=" & JISYFDW2(1, x) +
                                                                                " AND HCD=" & JISYFDW2(2, x) _
                                                                    , 1))
                            SQL = SQL & "," & Val(ワーク参照2("JISYFDW2" _
                                                                    , "DATA08", "様式=B02022 AND REC=02" +
                                                                                " AND NENDO=" & JISYFDW2(0, x) +
                                                                                " AND TCD=" & JISYFDW2(1, x) +
                                                                                " AND HCD=" & JISYFDW2(2, x) _
                                                                    , 1))
                            ' SEL 0 and today's date close the value list, in step with the last
                            ' two names in the column list.
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & DateTime.Today & "'"
                            SQL = SQL & ")"
                            ' The return value of the INSERT is not checked here, and the loop
                            ' moves on to the next record.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception from the loop, the lookups or the SQL calls is rethrown with the
            ' method name in front of its message and the original as the inner exception. Rows
            ' already written for earlier records are not undone by this method.
            Throw New Exception("DJIYB02023 " & ex.Message, ex)
        End Try
        ' Reached only after the scan ends without an exception. This includes the case where no
        ' record qualified or passed the ワーク有 check.
        gRET = True
        Return gRET
    End Function

End Class
