' Copies Y0801 records from the class's two-dimensional work array JISYFDW2 into table JISY091
' through dbj.ExecuteSql5. DJIY0801 walks the array record by record and keeps each record whose
' field 7 is "Y0801", whose field 3 is "01" and whose year lies in the caller's range. It joins
' that record with three companion records (REC 02, 03 and 04), which ワーク参照1 fetches from the same
' array. Each kept record becomes one JISY091 row, addressed by a built text key CHKKEY. An UPDATE
' is tried first, and an INSERT follows only when the update reports no row. JISYFDW2 must be
' filled before the call; when it is Nothing the function returns False and touches no table.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once the loop finishes. Any exception
    ''' inside is rethrown wrapped, so a failed row never shows up as False. g開始年度 and g終了年度 are
    ''' compared as text with the date string built from each record. They must therefore use the
    ''' same short-date form that CStr produces under the current culture, for example "2018/01/01"
    ''' under a Japanese culture.
    ''' </summary>
    Public Function DJIY0801(ByVal g開始年度 As String, _
                             ByVal g終了年度 As String, _
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts False so that the early GoTo EXITPOINT returns False; only the normal end of the
        ' Try reaches the assignment of True.
        Dim wRTN As Boolean = False
        Dim sSql As String
        Dim catDATA() As String
        Dim diDATA() As String
        Dim dwDATA() As String
        Dim stDATA() As String

        Try
            ' With no work array there is nothing to copy, and jumping to EXITPOINT passes over
            ' wRTN = True.
            If JISYFDW2 Is Nothing Then
                wRTN = False
                GoTo EXITPOINT
            End If
            sSql = ""

            ' Dimension 1 indexes records and dimension 0 indexes the fields of one record, so
            ' JISYFDW2(k, RCcnt) is field k of record RCcnt.
            For RCcnt = 0 To JISYFDW2.GetLength(1) - 1
                ' A null or empty year field marks the end of the filled records; any records
                ' stored after the first blank one are never read.
                If JISYFDW2(0, RCcnt) Is Nothing OrElse JISYFDW2(0, RCcnt) = "" Then Exit For

                ' Fields 8 through 87, 80 values, are copied before the record is filtered. Every
                ' record up to the first blank one therefore needs at least 88 fields, even if it
                ' is skipped later. The statements below read catDATA(0) through catDATA(42),
                ' which come from fields 8 to 50.
                catDATA = {JISYFDW2(8, RCcnt), JISYFDW2(9, RCcnt), JISYFDW2(10, RCcnt),
                           JISYFDW2(11, RCcnt), JISYFDW2(12, RCcnt), JISYFDW2(13, RCcnt), JISYFDW2(14, RCcnt),
                           JISYFDW2(15, RCcnt), JISYFDW2(16, RCcnt), JISYFDW2(17, RCcnt), JISYFDW2(18, RCcnt),
                           JISYFDW2(19, RCcnt), JISYFDW2(20, RCcnt), JISYFDW2(21, RCcnt), JISYFDW2(22, RCcnt),
                           JISYFDW2(23, RCcnt), JISYFDW2(24, RCcnt), JISYFDW2(25, RCcnt), JISYFDW2(26, RCcnt),
                           JISYFDW2(27, RCcnt), JISYFDW2(28, RCcnt), JISYFDW2(29, RCcnt), JISYFDW2(30, RCcnt),
                           JISYFDW2(31, RCcnt), JISYFDW2(32, RCcnt), JISYFDW2(33, RCcnt), JISYFDW2(34, RCcnt),
                           JISYFDW2(35, RCcnt), JISYFDW2(36, RCcnt), JISYFDW2(37, RCcnt), JISYFDW2(38, RCcnt),
                           JISYFDW2(39, RCcnt), JISYFDW2(40, RCcnt), JISYFDW2(41, RCcnt), JISYFDW2(42, RCcnt),
                           JISYFDW2(43, RCcnt), JISYFDW2(44, RCcnt), JISYFDW2(45, RCcnt), JISYFDW2(46, RCcnt),
                           JISYFDW2(47, RCcnt), JISYFDW2(48, RCcnt), JISYFDW2(49, RCcnt), JISYFDW2(50, RCcnt),
                           JISYFDW2(51, RCcnt), JISYFDW2(52, RCcnt), JISYFDW2(53, RCcnt), JISYFDW2(54, RCcnt),
                           JISYFDW2(55, RCcnt), JISYFDW2(56, RCcnt), JISYFDW2(57, RCcnt), JISYFDW2(58, RCcnt),
                           JISYFDW2(59, RCcnt), JISYFDW2(60, RCcnt), JISYFDW2(61, RCcnt), JISYFDW2(62, RCcnt),
                           JISYFDW2(63, RCcnt), JISYFDW2(64, RCcnt), JISYFDW2(65, RCcnt), JISYFDW2(66, RCcnt),
                           JISYFDW2(67, RCcnt), JISYFDW2(68, RCcnt), JISYFDW2(69, RCcnt), JISYFDW2(70, RCcnt),
                           JISYFDW2(71, RCcnt), JISYFDW2(72, RCcnt), JISYFDW2(73, RCcnt), JISYFDW2(74, RCcnt),
                           JISYFDW2(75, RCcnt), JISYFDW2(76, RCcnt), JISYFDW2(77, RCcnt), JISYFDW2(78, RCcnt),
                           JISYFDW2(79, RCcnt), JISYFDW2(80, RCcnt), JISYFDW2(81, RCcnt), JISYFDW2(82, RCcnt),
                           JISYFDW2(83, RCcnt), JISYFDW2(84, RCcnt), JISYFDW2(85, RCcnt), JISYFDW2(86, RCcnt),
                           JISYFDW2(87, RCcnt)}

                ' Field 0 holds a year offset from 2000: Val("18") gives 18, plus 2000 is 2018,
                ' formatted "2018" and suffixed "0101", giving "20180101". A non-numeric field
                ' gives Val 0 and so the year 2000; a four-digit field such as "2018" would give
                ' 4018.
                Dim wHi As String = (Val(JISYFDW2(0, RCcnt)) + 2000).ToString("0000") + "0101"
                ' The eight digits are split into "2018/01/01", parsed, and turned back into text
                ' with CStr. CStr uses the current culture's short date and drops the midnight
                ' time. This text is what NENDO receives and what the range check compares.
                Dim sDate As String = CStr(Date.Parse(wHi.Substring(0, 4) + "/" + wHi.Substring(4, 2) + "/" + wHi.Substring(6, 2)))
                Dim sTCD, sHCD, sCHKKEY As String


                ' Both bounds are inclusive. The comparison is between strings, not dates, so it
                ' orders correctly only while both sides share one zero-padded layout such as
                ' yyyy/MM/dd.
                If JISYFDW2(7, RCcnt) = "Y0801" And JISYFDW2(3, RCcnt) = "01" And sDate >= g開始年度 And sDate <= g終了年度 Then
                    ' The key and the TCD column come from the parameter, not from field 1. Two
                    ' qualifying records in one year that differ only in field 1 therefore get the
                    ' same CHKKEY, and the later one overwrites the row written for the earlier.
                    sTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The HCD part of the key is fixed: Integer.Parse("00").ToString("00") gives
                    ' "00", the last two characters of every key built here.
                    sHCD = "00"
                    ' The key is the four-digit year, six zeros, the raw gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ text, column
                    ' 2 as three digits and "00". For 2018, "13" and "005" it is
                    ' "20180000001300500". "5" and "005" in column 2 give the same key.
                    sCHKKEY = Date.Parse(sDate).ToString("yyyy") + "000000" + sTCD + Val(JISYFDW2(2, RCcnt)).ToString("000") + Integer.Parse(sHCD).ToString("00")

                    ' The record is written only when ワーク有 returns True for field 2 against
                    ' 保険者マスタ, column HCD and condition SEL=1. Otherwise the record is passed over
                    ' silently and the function still returns True.
                    If ワーク有(JISYFDW2(2, RCcnt), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The three lookups take the REC 02, 03 and 04 companions of this record
                        ' from JISYFDW2. They filter on NENDO, TCD and HCD taken from fields 0, 1
                        ' and 2, and pass RCcnt + 1 as the last argument. The statements below
                        ' index diDATA up to 36, dwDATA up to 38 and stDATA(0), so each result
                        ' must hold that many elements. A shorter or missing result throws and
                        ' ends the whole run through the Catch.
                        diDATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801 AND REC=02 AND NENDO=" & JISYFDW2(0, RCcnt) & " AND TCD=" & JISYFDW2(1, RCcnt) & " AND HCD=" & JISYFDW2(2, RCcnt), RCcnt + 1)
                        dwDATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801 AND REC=03 AND NENDO=" & JISYFDW2(0, RCcnt) & " AND TCD=" & JISYFDW2(1, RCcnt) & " AND HCD=" & JISYFDW2(2, RCcnt), RCcnt + 1)
                        stDATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801 AND REC=04 AND NENDO=" & JISYFDW2(0, RCcnt) & " AND TCD=" & JISYFDW2(1, RCcnt) & " AND HCD=" & JISYFDW2(2, RCcnt), RCcnt + 1)

                        ' The UPDATE comes first so that rerunning the import over the same years
                        ' replaces earlier rows instead of adding duplicates.
                        sSql = ""
                        sSql += "UPDATE JISY091"
                        sSql += "   SET "
                        ' NENDO is stored as the quoted date text built above, such as
                        ' '2018/01/01', and TUKI is set to null in both the UPDATE and the INSERT.
                        sSql += "NENDO = '" & sDate & "'"
                        sSql += ",TUKI = null"
                        ' TCD and HCD are written unquoted: Val("13") gives 13, and an HCD field
                        ' of "5" is written as 005.
                        sSql += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
                        sSql += ",HCD = " & Val(JISYFDW2(2, RCcnt)).ToString("000") & ""
                        ' DIV is written as 00, matching the fixed "00" ending of the key.
                        sSql += ",DIV = 00"
                        ' Doubling single quotes keeps the key inside its SQL literal; the same
                        ' escaped key is used again in the WHERE clause and in the INSERT.
                        sSql += ",CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"
                        ' J0001 and J0193 are the only values divided by 100000000:
                        ' Val("250000000") is 250000000, which gives 2.5. Val reads a blank or
                        ' non-numeric field as 0, so an empty cell is written as 0 rather than
                        ' null.
                        sSql += ",J0001 = " & Val(catDATA(0)) / 100000000 & ""
                        ' J0011 onward take catDATA(1) to catDATA(42) in order, that is fields 9
                        ' to 50. The column numbering skips values such as J0014 and J0020, so
                        ' position in catDATA, not the column name, decides which field lands in
                        ' which column.
                        sSql += ",J0011 = " & Val(catDATA(1)) & ""
                        sSql += ",J0012 = " & Val(catDATA(2)) & ""
                        sSql += ",J0013 = " & Val(catDATA(3)) & ""
                        sSql += ",J0015 = " & Val(catDATA(4)) & ""
                        sSql += ",J0016 = " & Val(catDATA(5)) & ""
                        sSql += ",J0017 = " & Val(catDATA(6)) & ""
                        sSql += ",J0018 = " & Val(catDATA(7)) & ""
                        sSql += ",J0019 = " & Val(catDATA(8)) & ""
                        sSql += ",J0021 = " & Val(catDATA(9)) & ""
                        sSql += ",J0022 = " & Val(catDATA(10)) & ""
                        sSql += ",J0023 = " & Val(catDATA(11)) & ""
                        sSql += ",J0025 = " & Val(catDATA(12)) & ""
                        sSql += ",J0026 = " & Val(catDATA(13)) & ""
                        sSql += ",J0027 = " & Val(catDATA(14)) & ""
                        sSql += ",J0028 = " & Val(catDATA(15)) & ""
                        sSql += ",J0029 = " & Val(catDATA(16)) & ""
                        sSql += ",J0031 = " & Val(catDATA(17)) & ""
                        sSql += ",J0032 = " & Val(catDATA(18)) & ""
                        sSql += ",J0033 = " & Val(catDATA(19)) & ""
                        sSql += ",J0035 = " & Val(catDATA(20)) & ""
                        sSql += ",J0036 = " & Val(catDATA(21)) & ""
                        sSql += ",J0037 = " & Val(catDATA(22)) & ""
                        sSql += ",J0038 = " & Val(catDATA(23)) & ""
                        sSql += ",J0039 = " & Val(catDATA(24)) & ""
                        sSql += ",J0041 = " & Val(catDATA(25)) & ""
                        sSql += ",J0042 = " & Val(catDATA(26)) & ""
                        sSql += ",J0043 = " & Val(catDATA(27)) & ""
                        sSql += ",J0045 = " & Val(catDATA(28)) & ""
                        sSql += ",J0046 = " & Val(catDATA(29)) & ""
                        sSql += ",J0047 = " & Val(catDATA(30)) & ""
                        sSql += ",J0048 = " & Val(catDATA(31)) & ""
                        sSql += ",J0049 = " & Val(catDATA(32)) & ""
                        sSql += ",J0051 = " & Val(catDATA(33)) & ""
                        sSql += ",J0052 = " & Val(catDATA(34)) & ""
                        sSql += ",J0053 = " & Val(catDATA(35)) & ""
                        sSql += ",J0055 = " & Val(catDATA(36)) & ""
                        sSql += ",J0056 = " & Val(catDATA(37)) & ""
                        sSql += ",J0057 = " & Val(catDATA(38)) & ""
                        sSql += ",J0058 = " & Val(catDATA(39)) & ""
                        sSql += ",J0059 = " & Val(catDATA(40)) & ""
                        sSql += ",J0061 = " & Val(catDATA(41)) & ""
                        sSql += ",J0062 = " & Val(catDATA(42)) & ""
                        ' J0071 to J0122 take diDATA(0) to diDATA(36), the REC 02 record, in the
                        ' same positional way.
                        sSql += ",J0071 = " & Val(diDATA(0)) & ""
                        sSql += ",J0072 = " & Val(diDATA(1)) & ""
                        sSql += ",J0073 = " & Val(diDATA(2)) & ""
                        sSql += ",J0075 = " & Val(diDATA(3)) & ""
                        sSql += ",J0076 = " & Val(diDATA(4)) & ""
                        sSql += ",J0078 = " & Val(diDATA(5)) & ""
                        sSql += ",J0079 = " & Val(diDATA(6)) & ""
                        sSql += ",J0081 = " & Val(diDATA(7)) & ""
                        sSql += ",J0082 = " & Val(diDATA(8)) & ""
                        sSql += ",J0083 = " & Val(diDATA(9)) & ""
                        sSql += ",J0085 = " & Val(diDATA(10)) & ""
                        sSql += ",J0086 = " & Val(diDATA(11)) & ""
                        sSql += ",J0088 = " & Val(diDATA(12)) & ""
                        sSql += ",J0089 = " & Val(diDATA(13)) & ""
                        sSql += ",J0091 = " & Val(diDATA(14)) & ""
                        sSql += ",J0092 = " & Val(diDATA(15)) & ""
                        sSql += ",J0093 = " & Val(diDATA(16)) & ""
                        sSql += ",J0095 = " & Val(diDATA(17)) & ""
                        sSql += ",J0096 = " & Val(diDATA(18)) & ""
                        sSql += ",J0098 = " & Val(diDATA(19)) & ""
                        sSql += ",J0099 = " & Val(diDATA(20)) & ""
                        sSql += ",J0101 = " & Val(diDATA(21)) & ""
                        sSql += ",J0102 = " & Val(diDATA(22)) & ""
                        sSql += ",J0103 = " & Val(diDATA(23)) & ""
                        sSql += ",J0105 = " & Val(diDATA(24)) & ""
                        sSql += ",J0106 = " & Val(diDATA(25)) & ""
                        sSql += ",J0108 = " & Val(diDATA(26)) & ""
                        sSql += ",J0109 = " & Val(diDATA(27)) & ""
                        sSql += ",J0111 = " & Val(diDATA(28)) & ""
                        sSql += ",J0112 = " & Val(diDATA(29)) & ""
                        sSql += ",J0113 = " & Val(diDATA(30)) & ""
                        sSql += ",J0115 = " & Val(diDATA(31)) & ""
                        sSql += ",J0116 = " & Val(diDATA(32)) & ""
                        sSql += ",J0118 = " & Val(diDATA(33)) & ""
                        sSql += ",J0119 = " & Val(diDATA(34)) & ""
                        sSql += ",J0121 = " & Val(diDATA(35)) & ""
                        sSql += ",J0122 = " & Val(diDATA(36)) & ""
                        ' J0131 to J0192 take dwDATA(0) to dwDATA(37) from the REC 03 record, and
                        ' dwDATA(38) feeds J0193 below.
                        sSql += ",J0131 = " & Val(dwDATA(0)) & ""
                        sSql += ",J0132 = " & Val(dwDATA(1)) & ""
                        sSql += ",J0133 = " & Val(dwDATA(2)) & ""
                        sSql += ",J0135 = " & Val(dwDATA(3)) & ""
                        sSql += ",J0136 = " & Val(dwDATA(4)) & ""
                        sSql += ",J0137 = " & Val(dwDATA(5)) & ""
                        sSql += ",J0138 = " & Val(dwDATA(6)) & ""
                        sSql += ",J0139 = " & Val(dwDATA(7)) & ""
                        sSql += ",J0141 = " & Val(dwDATA(8)) & ""
                        sSql += ",J0142 = " & Val(dwDATA(9)) & ""
                        sSql += ",J0143 = " & Val(dwDATA(10)) & ""
                        sSql += ",J0145 = " & Val(dwDATA(11)) & ""
                        sSql += ",J0146 = " & Val(dwDATA(12)) & ""
                        sSql += ",J0147 = " & Val(dwDATA(13)) & ""
                        sSql += ",J0148 = " & Val(dwDATA(14)) & ""
                        sSql += ",J0149 = " & Val(dwDATA(15)) & ""
                        sSql += ",J0151 = " & Val(dwDATA(16)) & ""
                        sSql += ",J0152 = " & Val(dwDATA(17)) & ""
                        sSql += ",J0161 = " & Val(dwDATA(18)) & ""
                        sSql += ",J0162 = " & Val(dwDATA(19)) & ""
                        sSql += ",J0163 = " & Val(dwDATA(20)) & ""
                        sSql += ",J0165 = " & Val(dwDATA(21)) & ""
                        sSql += ",J0166 = " & Val(dwDATA(22)) & ""
                        sSql += ",J0167 = " & Val(dwDATA(23)) & ""
                        sSql += ",J0168 = " & Val(dwDATA(24)) & ""
                        sSql += ",J0169 = " & Val(dwDATA(25)) & ""
                        sSql += ",J0171 = " & Val(dwDATA(26)) & ""
                        sSql += ",J0172 = " & Val(dwDATA(27)) & ""
                        sSql += ",J0173 = " & Val(dwDATA(28)) & ""
                        sSql += ",J0175 = " & Val(dwDATA(29)) & ""
                        sSql += ",J0176 = " & Val(dwDATA(30)) & ""
                        sSql += ",J0177 = " & Val(dwDATA(31)) & ""
                        sSql += ",J0178 = " & Val(dwDATA(32)) & ""
                        sSql += ",J0179 = " & Val(dwDATA(33)) & ""
                        sSql += ",J0181 = " & Val(dwDATA(34)) & ""
                        sSql += ",J0182 = " & Val(dwDATA(35)) & ""
                        sSql += ",J0191 = " & Val(dwDATA(36)) & ""
                        sSql += ",J0192 = " & Val(dwDATA(37)) & ""
                        sSql += ",J0193 = " & Val(dwDATA(38)) / 100000000 & ""
                        ' The ten input flags come from the first ten characters of stDATA(0), one
                        ' digit each. For "1020000001" the flags are 1, 0, 2, 0, 0, 0, 0, 0, 0, 1,
                        ' and a non-digit character gives 0. A value shorter than ten characters
                        ' makes Substring throw, and the Catch turns that into a failure of the
                        ' whole call.
                        sSql += ",入力フラグ01 = " & Val(stDATA(0).Substring(0, 1))
                        sSql += ",入力フラグ02 = " & Val(stDATA(0).Substring(1, 1))
                        sSql += ",入力フラグ03 = " & Val(stDATA(0).Substring(2, 1))
                        sSql += ",入力フラグ04 = " & Val(stDATA(0).Substring(3, 1))
                        sSql += ",入力フラグ05 = " & Val(stDATA(0).Substring(4, 1))
                        sSql += ",入力フラグ06 = " & Val(stDATA(0).Substring(5, 1))
                        sSql += ",入力フラグ07 = " & Val(stDATA(0).Substring(6, 1))
                        sSql += ",入力フラグ08 = " & Val(stDATA(0).Substring(7, 1))
                        sSql += ",入力フラグ09 = " & Val(stDATA(0).Substring(8, 1))
                        sSql += ",入力フラグ10 = " & Val(stDATA(0).Substring(9, 1))
                        ' Every row written gets SEL = 0 and CDATE set to today's date as
                        ' culture-formatted text, on update as well as on insert.
                        sSql += ",SEL = 0"
                        sSql += ",CDATE = '" & CStr(Date.Today) & "'"
                        ' The row is matched by CHKKEY alone, so every existing row carrying the
                        ' key is overwritten.
                        sSql += " WHERE "
                        sSql += "CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"
                        ' The result of ExecuteSql5, converted with CInt, is treated as a count of
                        ' updated rows. Zero or less means no row has this key yet, so the INSERT
                        ' below creates it; any other result ends the work for this record.
                        If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
                            sSql = ""
                            ' The column list and the VALUES list must keep the same order and
                            ' length. They should also match the UPDATE above, so that a new row
                            ' and an updated row carry the same content; adding a column means
                            ' editing all three places.
                            sSql += "Insert Into JISY091"
                            sSql += "  ("
                            sSql += "NENDO"
                            sSql += ",TUKI"
                            sSql += ",TCD"
                            sSql += ",HCD"
                            sSql += ",DIV"
                            sSql += ",CHKKEY"
                            sSql += ",J0001"
                            sSql += ",J0011"
                            sSql += ",J0012"
                            sSql += ",J0013"
                            sSql += ",J0015"
                            sSql += ",J0016"
                            sSql += ",J0017"
                            sSql += ",J0018"
                            sSql += ",J0019"
                            sSql += ",J0021"
                            sSql += ",J0022"
                            sSql += ",J0023"
                            sSql += ",J0025"
                            sSql += ",J0026"
                            sSql += ",J0027"
                            sSql += ",J0028"
                            sSql += ",J0029"
                            sSql += ",J0031"
                            sSql += ",J0032"
                            sSql += ",J0033"
                            sSql += ",J0035"
                            sSql += ",J0036"
                            sSql += ",J0037"
                            sSql += ",J0038"
                            sSql += ",J0039"
                            sSql += ",J0041"
                            sSql += ",J0042"
                            sSql += ",J0043"
                            sSql += ",J0045"
                            sSql += ",J0046"
                            sSql += ",J0047"
                            sSql += ",J0048"
                            sSql += ",J0049"
                            sSql += ",J0051"
                            sSql += ",J0052"
                            sSql += ",J0053"
                            sSql += ",J0055"
                            sSql += ",J0056"
                            sSql += ",J0057"
                            sSql += ",J0058"
                            sSql += ",J0059"
                            sSql += ",J0061"
                            sSql += ",J0062"
                            sSql += ",J0071"
                            sSql += ",J0072"
                            sSql += ",J0073"
                            sSql += ",J0075"
                            sSql += ",J0076"
                            sSql += ",J0078"
                            sSql += ",J0079"
                            sSql += ",J0081"
                            sSql += ",J0082"
                            sSql += ",J0083"
                            sSql += ",J0085"
                            sSql += ",J0086"
                            sSql += ",J0088"
                            sSql += ",J0089"
                            sSql += ",J0091"
                            sSql += ",J0092"
                            sSql += ",J0093"
                            sSql += ",J0095"
                            sSql += ",J0096"
                            sSql += ",J0098"
                            sSql += ",J0099"
                            sSql += ",J0101"
                            sSql += ",J0102"
                            sSql += ",J0103"
                            sSql += ",J0105"
                            sSql += ",J0106"
                            sSql += ",J0108"
                            sSql += ",J0109"
                            sSql += ",J0111"
                            sSql += ",J0112"
                            sSql += ",J0113"
                            sSql += ",J0115"
                            sSql += ",J0116"
                            sSql += ",J0118"
                            sSql += ",J0119"
                            sSql += ",J0121"
                            sSql += ",J0122"
                            sSql += ",J0131"
                            sSql += ",J0132"
                            sSql += ",J0133"
                            sSql += ",J0135"
                            sSql += ",J0136"
                            sSql += ",J0137"
                            sSql += ",J0138"
                            sSql += ",J0139"
                            sSql += ",J0141"
                            sSql += ",J0142"
                            sSql += ",J0143"
                            sSql += ",J0145"
                            sSql += ",J0146"
                            sSql += ",J0147"
                            sSql += ",J0148"
                            sSql += ",J0149"
                            sSql += ",J0151"
                            sSql += ",J0152"
                            sSql += ",J0161"
                            sSql += ",J0162"
                            sSql += ",J0163"
                            sSql += ",J0165"
                            sSql += ",J0166"
                            sSql += ",J0167"
                            sSql += ",J0168"
                            sSql += ",J0169"
                            sSql += ",J0171"
                            sSql += ",J0172"
                            sSql += ",J0173"
                            sSql += ",J0175"
                            sSql += ",J0176"
                            sSql += ",J0177"
                            sSql += ",J0178"
                            sSql += ",J0179"
                            sSql += ",J0181"
                            sSql += ",J0182"
                            sSql += ",J0191"
                            sSql += ",J0192"
                            sSql += ",J0193"
                            sSql += ",入力フラグ01"
                            sSql += ",入力フラグ02"
                            sSql += ",入力フラグ03"
                            sSql += ",入力フラグ04"
                            sSql += ",入力フラグ05"
                            sSql += ",入力フラグ06"
                            sSql += ",入力フラグ07"
                            sSql += ",入力フラグ08"
                            sSql += ",入力フラグ09"
                            sSql += ",入力フラグ10"
                            sSql += ",SEL"
                            sSql += ",CDATE"
                            sSql += ") Values  ("
                            ' The values follow the column list one for one: NENDO as the date
                            ' text, TUKI null, then TCD, HCD and DIV exactly as in the UPDATE.
                            sSql += " '" & sDate & "'"
                            sSql += ", null"
                            sSql += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
                            sSql += "," & Val(JISYFDW2(2, RCcnt)).ToString("000") & ""
                            sSql += "," & "00" & ""
                            sSql += ",'" & sCHKKEY.Replace("'", "''") & "'"
                            ' The value sources are the same as in the UPDATE: catDATA, then
                            ' diDATA, then dwDATA, with J0001 and J0193 again divided by
                            ' 100000000.
                            sSql += "," & Val(catDATA(0)) / 100000000 & ""
                            sSql += "," & Val(catDATA(1)) & ""
                            sSql += "," & Val(catDATA(2)) & ""
                            sSql += "," & Val(catDATA(3)) & ""
                            sSql += "," & Val(catDATA(4)) & ""
                            sSql += "," & Val(catDATA(5)) & ""
                            sSql += "," & Val(catDATA(6)) & ""
                            sSql += "," & Val(catDATA(7)) & ""
                            sSql += "," & Val(catDATA(8)) & ""
                            sSql += "," & Val(catDATA(9)) & ""
                            sSql += "," & Val(catDATA(10)) & ""
                            sSql += "," & Val(catDATA(11)) & ""
                            sSql += "," & Val(catDATA(12)) & ""
                            sSql += "," & Val(catDATA(13)) & ""
                            sSql += "," & Val(catDATA(14)) & ""
                            sSql += "," & Val(catDATA(15)) & ""
                            sSql += "," & Val(catDATA(16)) & ""
                            sSql += "," & Val(catDATA(17)) & ""
                            sSql += "," & Val(catDATA(18)) & ""
                            sSql += "," & Val(catDATA(19)) & ""
                            sSql += "," & Val(catDATA(20)) & ""
                            sSql += "," & Val(catDATA(21)) & ""
                            sSql += "," & Val(catDATA(22)) & ""
                            sSql += "," & Val(catDATA(23)) & ""
                            sSql += "," & Val(catDATA(24)) & ""
                            sSql += "," & Val(catDATA(25)) & ""
                            sSql += "," & Val(catDATA(26)) & ""
                            sSql += "," & Val(catDATA(27)) & ""
                            sSql += "," & Val(catDATA(28)) & ""
                            sSql += "," & Val(catDATA(29)) & ""
                            sSql += "," & Val(catDATA(30)) & ""
                            sSql += "," & Val(catDATA(31)) & ""
                            sSql += "," & Val(catDATA(32)) & ""
                            sSql += "," & Val(catDATA(33)) & ""
                            sSql += "," & Val(catDATA(34)) & ""
                            sSql += "," & Val(catDATA(35)) & ""
                            sSql += "," & Val(catDATA(36)) & ""
                            sSql += "," & Val(catDATA(37)) & ""
                            sSql += "," & Val(catDATA(38)) & ""
                            sSql += "," & Val(catDATA(39)) & ""
                            sSql += "," & Val(catDATA(40)) & ""
                            sSql += "," & Val(catDATA(41)) & ""
                            sSql += "," & Val(catDATA(42)) & ""
                            sSql += "," & Val(diDATA(0)) & ""
                            sSql += "," & Val(diDATA(1)) & ""
                            sSql += "," & Val(diDATA(2)) & ""
                            sSql += "," & Val(diDATA(3)) & ""
                            sSql += "," & Val(diDATA(4)) & ""
                            sSql += "," & Val(diDATA(5)) & ""
                            sSql += "," & Val(diDATA(6)) & ""
                            sSql += "," & Val(diDATA(7)) & ""
                            sSql += "," & Val(diDATA(8)) & ""
                            sSql += "," & Val(diDATA(9)) & ""
                            sSql += "," & Val(diDATA(10)) & ""
                            sSql += "," & Val(diDATA(11)) & ""
                            sSql += "," & Val(diDATA(12)) & ""
                            sSql += "," & Val(diDATA(13)) & ""
                            sSql += "," & Val(diDATA(14)) & ""
                            sSql += "," & Val(diDATA(15)) & ""
                            sSql += "," & Val(diDATA(16)) & ""
                            sSql += "," & Val(diDATA(17)) & ""
                            sSql += "," & Val(diDATA(18)) & ""
                            sSql += "," & Val(diDATA(19)) & ""
                            sSql += "," & Val(diDATA(20)) & ""
                            sSql += "," & Val(diDATA(21)) & ""
                            sSql += "," & Val(diDATA(22)) & ""
                            sSql += "," & Val(diDATA(23)) & ""
                            sSql += "," & Val(diDATA(24)) & ""
                            sSql += "," & Val(diDATA(25)) & ""
                            sSql += "," & Val(diDATA(26)) & ""
                            sSql += "," & Val(diDATA(27)) & ""
                            sSql += "," & Val(diDATA(28)) & ""
                            sSql += "," & Val(diDATA(29)) & ""
                            sSql += "," & Val(diDATA(30)) & ""
                            sSql += "," & Val(diDATA(31)) & ""
                            sSql += "," & Val(diDATA(32)) & ""
                            sSql += "," & Val(diDATA(33)) & ""
                            sSql += "," & Val(diDATA(34)) & ""
                            sSql += "," & Val(diDATA(35)) & ""
                            sSql += "," & Val(diDATA(36)) & ""
                            sSql += "," & Val(dwDATA(0)) & ""
                            sSql += "," & Val(dwDATA(1)) & ""
                            sSql += "," & Val(dwDATA(2)) & ""
                            sSql += "," & Val(dwDATA(3)) & ""
                            sSql += "," & Val(dwDATA(4)) & ""
                            sSql += "," & Val(dwDATA(5)) & ""
                            sSql += "," & Val(dwDATA(6)) & ""
                            sSql += "," & Val(dwDATA(7)) & ""
                            sSql += "," & Val(dwDATA(8)) & ""
                            sSql += "," & Val(dwDATA(9)) & ""
                            sSql += "," & Val(dwDATA(10)) & ""
                            sSql += "," & Val(dwDATA(11)) & ""
                            sSql += "," & Val(dwDATA(12)) & ""
                            sSql += "," & Val(dwDATA(13)) & ""
                            sSql += "," & Val(dwDATA(14)) & ""
                            sSql += "," & Val(dwDATA(15)) & ""
                            sSql += "," & Val(dwDATA(16)) & ""
                            sSql += "," & Val(dwDATA(17)) & ""
                            sSql += "," & Val(dwDATA(18)) & ""
                            sSql += "," & Val(dwDATA(19)) & ""
                            sSql += "," & Val(dwDATA(20)) & ""
                            sSql += "," & Val(dwDATA(21)) & ""
                            sSql += "," & Val(dwDATA(22)) & ""
                            sSql += "," & Val(dwDATA(23)) & ""
                            sSql += "," & Val(dwDATA(24)) & ""
                            sSql += "," & Val(dwDATA(25)) & ""
                            sSql += "," & Val(dwDATA(26)) & ""
                            sSql += "," & Val(dwDATA(27)) & ""
                            sSql += "," & Val(dwDATA(28)) & ""
                            sSql += "," & Val(dwDATA(29)) & ""
                            sSql += "," & Val(dwDATA(30)) & ""
                            sSql += "," & Val(dwDATA(31)) & ""
                            sSql += "," & Val(dwDATA(32)) & ""
                            sSql += "," & Val(dwDATA(33)) & ""
                            sSql += "," & Val(dwDATA(34)) & ""
                            sSql += "," & Val(dwDATA(35)) & ""
                            sSql += "," & Val(dwDATA(36)) & ""
                            sSql += "," & Val(dwDATA(37)) & ""
                            sSql += "," & Val(dwDATA(38)) / 100000000 & ""
                            ' These are the same ten single-character flags as in the UPDATE, and
                            ' they carry the same ten-character requirement on stDATA(0).
                            sSql += "," & Val(stDATA(0).Substring(0, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(1, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(2, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(3, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(4, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(5, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(6, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(7, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(8, 1)) & ""
                            sSql += "," & Val(stDATA(0).Substring(9, 1)) & ""
                            ' SEL is inserted as 0 and CDATE as today's date, matching the UPDATE.
                            sSql += "," & "0" & ""
                            sSql += ", '" & CStr(Date.Today) & "'"
                            sSql += ")"
                            ' The insert's return value is not read; only an exception from
                            ' ExecuteSql5 stops the loop.
                            dbj.ExecuteSql5(sSql)
                        End If

                    End If
                End If


            Next RCcnt

        Catch ex As Exception
            ' Any failure aborts the records not yet processed, for example a missing companion
            ' record or a short flag string. The message is prefixed with "DJIY0801 " and the
            ' original exception is kept as InnerException.
            Throw New Exception("DJIY0801 " + ex.Message, ex)
        End Try

        ' Reached only when the loop ends normally, whether or not any record qualified; a run
        ' that writes nothing still returns True.
        wRTN = True
EXITPOINT:
        Return wRTN
    End Function


End Class
