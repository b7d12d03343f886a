' Turns prepared rows of the class-level two-dimensional array JISYFDW2 into annual rows of the
' database table JISY093, for REC=01 entries of form Y07043 whose year lies in the given range.
' Each such entry gives 43 figures from its own columns. Two companion entries, with REC=02 and
' REC=03 for the same year, TCD and HCD, are fetched through ワーク参照1 and give 37 and 39 more. A
' key, CHKKEY, built from year, prefecture and insurer, drives an upsert through dbj.ExecuteSql5:
' an UPDATE matched on that key runs first, and an INSERT with the same values follows when
' nothing was updated. JISYFDW2 has to be filled before the call.
Imports System.Data.SqlClient
Imports System.Text.Encoding


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes one annual statistics row in JISY093 for each prepared REC=01 row of form Y07043
    ''' whose year falls between the two bounds. It returns False only when JISYFDW2 is Nothing. Any
    ''' error during the scan is rethrown, so a finished scan returns True even when no row
    ''' qualified.
    ''' </summary>
    Public Function DJIY07043(ByVal g開始年度 As String, _
                              ByVal g終了年度 As String, _
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the year as eight digits in yyyyMMdd form, always the first of January. It is only
        ' cut into pieces to build the slash-separated text that Date.Parse reads. A negative
        ' offset in column 0, such as "-5", gives 1995.
        Dim wNendo As String

        ' False is kept only for the early exit below.
        DJIY07043 = False

        ' Every failure inside ends up in the one Catch below, whether Date.Parse rejects text, an
        ' index runs past the end of a short array, or the database reports an error. This method
        ' opens no transaction of its own, so rows written for earlier entries before the failure
        ' are not undone here.
        Try

            ' Without prepared rows there is nothing to write, and the function returns False
            ' without touching the database.
            If JISYFDW2 Is Nothing Then
                ' Leaving here skips the label at the end of the method, which is why the function
                ' value stays False on this path.
                Exit Function
            End If

            ' One text buffer is reused for every statement the scan builds, the UPDATE and the
            ' INSERT of each qualifying row alike.
            Dim wVal As String
            ' Starting empty means the buffer holds no text before the first qualifying row, even
            ' before the reset inside the condition.
            wVal = ""
            ' The first dimension indexes columns and the second indexes rows.
            For y = 0 To JISYFDW2.GetLength(1) - 1

                ' The first row whose column 0 is Nothing or empty ends the scan. Rows after it
                ' are never read, so prepared rows have to be contiguous from row 0.
                If JISYFDW2(0, y) Is Nothing Then
                    ' Exit For still falls through to the GoTo after the loop, so a scan cut short
                    ' by an end marker returns True like a full one.
                    Exit For
                End If

                ' A cell that holds only spaces is not equal to "" and passes this test. Its year
                ' then comes out as 2000, because Val reads it as 0.
                If JISYFDW2(0, y) = "" Then
                    Exit For
                End If

                ' These are columns 8 to 87 of the current row, 80 values, but only the first 43
                ' (indexes 0 to 42) are written below. The first dimension must reach index 87 or
                ' this line throws.
                Dim strData() As String = {JISYFDW2(8, y), _
                                           JISYFDW2(9, y), _
                                           JISYFDW2(10, y), _
                                           JISYFDW2(11, y), _
                                           JISYFDW2(12, y), _
                                           JISYFDW2(13, y), _
                                           JISYFDW2(14, y), _
                                           JISYFDW2(15, y), _
                                           JISYFDW2(16, y), _
                                           JISYFDW2(17, y), _
                                           JISYFDW2(18, y), _
                                           JISYFDW2(19, y), _
                                           JISYFDW2(20, y), _
                                           JISYFDW2(21, y), _
                                           JISYFDW2(22, y), _
                                           JISYFDW2(23, y), _
                                           JISYFDW2(24, y), _
                                           JISYFDW2(25, y), _
                                           JISYFDW2(26, y), _
                                           JISYFDW2(27, y), _
                                           JISYFDW2(28, y), _
                                           JISYFDW2(29, y), _
                                           JISYFDW2(30, y), _
                                           JISYFDW2(31, y), _
                                           JISYFDW2(32, y), _
                                           JISYFDW2(33, y), _
                                           JISYFDW2(34, y), _
                                           JISYFDW2(35, y), _
                                           JISYFDW2(36, y), _
                                           JISYFDW2(37, y), _
                                           JISYFDW2(38, y), _
                                           JISYFDW2(39, y), _
                                           JISYFDW2(40, y), _
                                           JISYFDW2(41, y), _
                                           JISYFDW2(42, y), _
                                           JISYFDW2(43, y), _
                                           JISYFDW2(44, y), _
                                           JISYFDW2(45, y), _
                                           JISYFDW2(46, y), _
                                           JISYFDW2(47, y), _
                                           JISYFDW2(48, y), _
                                           JISYFDW2(49, y), _
                                           JISYFDW2(50, y), _
                                           JISYFDW2(51, y), _
                                           JISYFDW2(52, y), _
                                           JISYFDW2(53, y), _
                                           JISYFDW2(54, y), _
                                           JISYFDW2(55, y), _
                                           JISYFDW2(56, y), _
                                           JISYFDW2(57, y), _
                                           JISYFDW2(58, y), _
                                           JISYFDW2(59, y), _
                                           JISYFDW2(60, y), _
                                           JISYFDW2(61, y), _
                                           JISYFDW2(62, y), _
                                           JISYFDW2(63, y), _
                                           JISYFDW2(64, y), _
                                           JISYFDW2(65, y), _
                                           JISYFDW2(66, y), _
                                           JISYFDW2(67, y), _
                                           JISYFDW2(68, y), _
                                           JISYFDW2(69, y), _
                                           JISYFDW2(70, y), _
                                           JISYFDW2(71, y), _
                                           JISYFDW2(72, y), _
                                           JISYFDW2(73, y), _
                                           JISYFDW2(74, y), _
                                           JISYFDW2(75, y), _
                                           JISYFDW2(76, y), _
                                           JISYFDW2(77, y), _
                                           JISYFDW2(78, y), _
                                           JISYFDW2(79, y), _
                                           JISYFDW2(80, y), _
                                           JISYFDW2(81, y), _
                                           JISYFDW2(82, y), _
                                           JISYFDW2(83, y), _
                                           JISYFDW2(84, y), _
                                           JISYFDW2(85, y), _
                                           JISYFDW2(86, y), _
                                           JISYFDW2(87, y)}

                ' Column 0 holds the year as an offset from 2000, so "18" gives "20180101". Text
                ' that Val cannot read becomes 0, which gives the year 2000.
                wNendo = (Val(JISYFDW2(0, y)) + 2000).ToString("0000") & "0101"
                ' Declared inside the loop, so each row gets its own value. For instance, where
                ' the current culture writes short dates as yyyy/MM/dd, column 0 of "18" gives
                ' wnen "2018/01/01", which passes the bounds "2017/01/01" and "2018/12/31".
                Dim wnen As String

                ' The Date is turned back into a String in the current culture's date format. That
                ' text is what gets compared, written to NENDO and parsed again for the key.
                wnen = Date.Parse(wNendo.Substring(0, 4) & "/" & wNendo.Substring(4, 2) & "/" & wNendo.Substring(6, 2))


                ' wnen and both bounds are strings, so this is a text comparison. It orders years
                ' correctly only while the bounds use the same date text form as wnen. Both bounds
                ' are inclusive, and only REC=01 rows of form Y07043 start a write.
                If JISYFDW2(7, y) = "Y07043" And JISYFDW2(3, y) = "01" And _
                    wnen >= g開始年度 And _
                    wnen <= g終了年度 Then

                    ' The buffer is cleared per qualifying row so statements from an earlier row
                    ' cannot carry over.
                    wVal = ""
                    ' The prefecture comes from the parameter, so every row written in one call
                    ' shares it, whatever column 1 of the source row holds. It is used as given,
                    ' without padding. With a three-digit insurer code, "1" gives a 16-character
                    ' key and "01" gives a different 17-character key.
                    Dim 都道府県番号 As String
                    ' The insurer code is kept as raw text from column 2. The key and HCD pass it
                    ' through Val and a three-digit format, but ワーク有 and the two lookups use the
                    ' text unchanged. So "7" and "007" build the same key but are checked and
                    ' looked up as different text.
                    Dim 保険者番号 As String
                    '**** 2018/12/02 独自改修 ADD START ****
                    Dim 月 As String
                    ' The key is built once per qualifying row and used both to find the row and
                    ' to store it, so the UPDATE and INSERT always agree on it.
                    Dim wCHKKEY As String
                    '**** 2018/12/02 独自改修 ADD E N D  ****

                    都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    保険者番号 = JISYFDW2(2, y)
                    '**** 2018/12/02 独自改修 ADD START ****
                    月 = "00"
                    ' The key is the four-digit year, six zeros, the prefecture parameter, the
                    ' insurer code as three digits, and month "00". With year 2018,
                    ' prefecture "13" and insurer "001" it is "20180000001300100". The UPDATE
                    ' matches on this key alone, so every writer of these rows has to build it the
                    ' same way. wnen is parsed again at this point, so it has to read back in the
                    ' current culture.
                    wCHKKEY = Date.Parse(wnen).ToString("yyyy") & "000000" & 都道府県番号 & Val(保険者番号).ToString("000") & Int32.Parse(月).ToString("00")
                    '**** 2018/12/02 独自改修 ADD E N D  ****

                    If ワーク有(JISYFDW2(2, y), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Reached only for insurers that pass the check above; other rows write
                        ' nothing. The REC=02 and REC=03 rows are matched on this row's own year,
                        ' TCD and HCD, not on the prefecture parameter. They must yield at least
                        ' 37 and 39 values respectively, or the indexing below throws and the
                        ' whole call fails.
                        Dim lSYarr() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043 AND REC=02 AND NENDO=" & JISYFDW2(0, y) & " AND TCD=" & JISYFDW2(1, y) & " AND HCD=" & JISYFDW2(2, y), y + 1)
                        ' Both lookups put column 0 into the condition as it stands, that is the
                        ' year offset and not wnen, together with column 1 rather than the
                        ' prefecture parameter, all unquoted. Both pass y + 1, the index of the
                        ' row after the current one, as their last argument.
                        Dim lSRarr() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043 AND REC=03 AND NENDO=" & JISYFDW2(0, y) & " AND TCD=" & JISYFDW2(1, y) & " AND HCD=" & JISYFDW2(2, y), y + 1)

                        ' The buffer starts empty again right before the UPDATE is built, so the
                        ' statement holds only the SET list and the WHERE condition appended
                        ' below.
                        wVal = ""

                        ' The UPDATE is tried first, and its result decides below whether the
                        ' INSERT runs. A key that is already stored is rewritten in place instead
                        ' of being added a second time.
                        wVal = wVal & "UPDATE JISY093"
                        wVal = wVal & "   SET "
                        ' NENDO receives the date text of wnen in quotes, in the current culture's
                        ' format, and not the offset from column 0. The INSERT writes the same
                        ' text, so what is stored follows the culture the program runs under.
                        wVal = wVal & "NENDO = '" & wnen & "'"
                        ' Month is null for this annual row, matching the "00" month inside the
                        ' key.
                        wVal = wVal & ",TUKI = null"
                        ' TCD is written unquoted from the prefecture parameter, not from the row.
                        ' HCD is padded to three digits, so "7" becomes "007".
                        wVal = wVal & ",TCD = " & 都道府県番号
                        ' A code that Val cannot read gives "000". The key gets the same 000 from
                        ' the same Val step, so HCD and CHKKEY stay consistent.
                        wVal = wVal & ",HCD = " & Val(JISYFDW2(2, y)).ToString("000")
                        ' DIV is written as an unquoted 00, the same value the INSERT uses.
                        wVal = wVal & ",DIV = 00"
                        ' CHKKEY is set to the same value the WHERE clause matches on, so an
                        ' update never moves a row to another key.
                        wVal = wVal & ",CHKKEY = '" & wCHKKEY & "'"
                        ' Only this first value and the last one are divided by 100000000, so
                        ' "250000000" is stored as 2.5. The INSERT divides at the same two
                        ' positions and has to keep doing so.
                        wVal = wVal & ",J0001 = " & Val(strData(0)) / 100000000           '1
                        ' From here the columns take strData entries strictly by position, with
                        ' strData(1) to strData(42) going to J0011 through J0062. The column names
                        ' skip numbers ending in 0 and 4 (J0014, J0020, J0024 and so on), so an
                        ' index and a column number are not in step. Moving one line shifts every
                        ' later figure into the wrong column.
                        wVal = wVal & ",J0011 = " & Val(strData(1))          '2
                        ' Each Val result is a Double, appended as an unquoted number. Val reads
                        ' only up to the first character it cannot use, so a cell of "1,234" is
                        ' stored as 1, and "12.5" is stored as 12.5.
                        wVal = wVal & ",J0012 = " & Val(strData(2))          '3
                        wVal = wVal & ",J0013 = " & Val(strData(3))          '4
                        wVal = wVal & ",J0015 = " & Val(strData(4))          '5
                        wVal = wVal & ",J0016 = " & Val(strData(5))          '6
                        wVal = wVal & ",J0017 = " & Val(strData(6))          '7
                        wVal = wVal & ",J0018 = " & Val(strData(7))          '8
                        wVal = wVal & ",J0019 = " & Val(strData(8))          '9
                        wVal = wVal & ",J0021 = " & Val(strData(9))          '10
                        wVal = wVal & ",J0022 = " & Val(strData(10))         '11
                        wVal = wVal & ",J0023 = " & Val(strData(11))         '12
                        wVal = wVal & ",J0025 = " & Val(strData(12))         '13
                        wVal = wVal & ",J0026 = " & Val(strData(13))         '14
                        wVal = wVal & ",J0027 = " & Val(strData(14))         '15
                        wVal = wVal & ",J0028 = " & Val(strData(15))         '16
                        wVal = wVal & ",J0029 = " & Val(strData(16))         '17
                        wVal = wVal & ",J0031 = " & Val(strData(17))         '18
                        wVal = wVal & ",J0032 = " & Val(strData(18))         '19
                        wVal = wVal & ",J0033 = " & Val(strData(19))         '20
                        wVal = wVal & ",J0035 = " & Val(strData(20))         '21
                        wVal = wVal & ",J0036 = " & Val(strData(21))         '22
                        wVal = wVal & ",J0037 = " & Val(strData(22))         '23
                        wVal = wVal & ",J0038 = " & Val(strData(23))         '24
                        wVal = wVal & ",J0039 = " & Val(strData(24))         '25
                        wVal = wVal & ",J0041 = " & Val(strData(25))         '26
                        wVal = wVal & ",J0042 = " & Val(strData(26))         '27
                        wVal = wVal & ",J0043 = " & Val(strData(27))         '28
                        wVal = wVal & ",J0045 = " & Val(strData(28))         '29
                        wVal = wVal & ",J0046 = " & Val(strData(29))         '30
                        wVal = wVal & ",J0047 = " & Val(strData(30))         '31
                        wVal = wVal & ",J0048 = " & Val(strData(31))         '32
                        wVal = wVal & ",J0049 = " & Val(strData(32))         '33
                        wVal = wVal & ",J0051 = " & Val(strData(33))         '34
                        wVal = wVal & ",J0052 = " & Val(strData(34))         '35
                        wVal = wVal & ",J0053 = " & Val(strData(35))         '36
                        wVal = wVal & ",J0055 = " & Val(strData(36))         '37
                        wVal = wVal & ",J0056 = " & Val(strData(37))         '38
                        wVal = wVal & ",J0057 = " & Val(strData(38))         '39
                        wVal = wVal & ",J0058 = " & Val(strData(39))         '40
                        wVal = wVal & ",J0059 = " & Val(strData(40))         '41
                        wVal = wVal & ",J0061 = " & Val(strData(41))         '42
                        ' strData(42) comes from column 50 of the source row, since index i of
                        ' strData is column i + 8. The next columns take their values from the
                        ' REC=02 entry instead of this row.
                        wVal = wVal & ",J0062 = " & Val(strData(42))         '43
                        ' Val turns an empty, missing or non-numeric cell into 0, so blanks are
                        ' stored as 0 rather than null.
                        wVal = wVal & ",J0071 = " & Val(lSYarr(0))            '65
                        ' lSYarr(0) to lSYarr(36) go in order to J0071 through J0122. In this
                        ' block the names skip every number ending in 0, 4 or 7 (J0074, J0077,
                        ' J0080 and so on), so only the position in the list ties a value to its
                        ' column.
                        wVal = wVal & ",J0072 = " & Val(lSYarr(1))            '66
                        wVal = wVal & ",J0073 = " & Val(lSYarr(2))            '67
                        wVal = wVal & ",J0075 = " & Val(lSYarr(3))            '68
                        wVal = wVal & ",J0076 = " & Val(lSYarr(4))            '69
                        wVal = wVal & ",J0078 = " & Val(lSYarr(5))            '70
                        wVal = wVal & ",J0079 = " & Val(lSYarr(6))            '71
                        wVal = wVal & ",J0081 = " & Val(lSYarr(7))            '72
                        wVal = wVal & ",J0082 = " & Val(lSYarr(8))            '73
                        wVal = wVal & ",J0083 = " & Val(lSYarr(9))            '74
                        wVal = wVal & ",J0085 = " & Val(lSYarr(10))            '75
                        wVal = wVal & ",J0086 = " & Val(lSYarr(11))            '76
                        wVal = wVal & ",J0088 = " & Val(lSYarr(12))            '77
                        wVal = wVal & ",J0089 = " & Val(lSYarr(13))            '78
                        wVal = wVal & ",J0091 = " & Val(lSYarr(14))            '79
                        wVal = wVal & ",J0092 = " & Val(lSYarr(15))            '80
                        wVal = wVal & ",J0093 = " & Val(lSYarr(16))            '81
                        wVal = wVal & ",J0095 = " & Val(lSYarr(17))            '82
                        wVal = wVal & ",J0096 = " & Val(lSYarr(18))            '83
                        wVal = wVal & ",J0098 = " & Val(lSYarr(19))            '84
                        wVal = wVal & ",J0099 = " & Val(lSYarr(20))            '85
                        wVal = wVal & ",J0101 = " & Val(lSYarr(21))            '86
                        wVal = wVal & ",J0102 = " & Val(lSYarr(22))            '87
                        wVal = wVal & ",J0103 = " & Val(lSYarr(23))            '88
                        wVal = wVal & ",J0105 = " & Val(lSYarr(24))            '89
                        wVal = wVal & ",J0106 = " & Val(lSYarr(25))            '90
                        wVal = wVal & ",J0108 = " & Val(lSYarr(26))            '91
                        wVal = wVal & ",J0109 = " & Val(lSYarr(27))            '92
                        wVal = wVal & ",J0111 = " & Val(lSYarr(28))            '93
                        wVal = wVal & ",J0112 = " & Val(lSYarr(29))            '94
                        wVal = wVal & ",J0113 = " & Val(lSYarr(30))            '95
                        wVal = wVal & ",J0115 = " & Val(lSYarr(31))            '96
                        wVal = wVal & ",J0116 = " & Val(lSYarr(32))            '97
                        wVal = wVal & ",J0118 = " & Val(lSYarr(33))            '98
                        wVal = wVal & ",J0119 = " & Val(lSYarr(34))            '99
                        wVal = wVal & ",J0121 = " & Val(lSYarr(35))            '100
                        wVal = wVal & ",J0122 = " & Val(lSYarr(36))            '101
                        ' lSRarr(0) to lSRarr(38) go to J0131 through J0193. Numbering jumps from
                        ' J0152 to J0161 and from J0182 to J0191, and within each run some numbers
                        ' are skipped. As in the blocks above, position alone pairs a value with
                        ' its column.
                        wVal = wVal & ",J0131 = " & Val(lSRarr(0))            '102
                        wVal = wVal & ",J0132 = " & Val(lSRarr(1))            '103
                        wVal = wVal & ",J0133 = " & Val(lSRarr(2))            '103
                        wVal = wVal & ",J0135 = " & Val(lSRarr(3))            '104
                        wVal = wVal & ",J0136 = " & Val(lSRarr(4))            '105
                        wVal = wVal & ",J0137 = " & Val(lSRarr(5))            '106
                        wVal = wVal & ",J0138 = " & Val(lSRarr(6))            '107
                        wVal = wVal & ",J0139 = " & Val(lSRarr(7))            '108
                        wVal = wVal & ",J0141 = " & Val(lSRarr(8))            '109
                        wVal = wVal & ",J0142 = " & Val(lSRarr(9))            '110
                        wVal = wVal & ",J0143 = " & Val(lSRarr(10))            '111
                        wVal = wVal & ",J0145 = " & Val(lSRarr(11))            '112
                        wVal = wVal & ",J0146 = " & Val(lSRarr(12))            '113
                        wVal = wVal & ",J0147 = " & Val(lSRarr(13))            '114
                        wVal = wVal & ",J0148 = " & Val(lSRarr(14))            '115
                        wVal = wVal & ",J0149 = " & Val(lSRarr(15))            '116
                        wVal = wVal & ",J0151 = " & Val(lSRarr(16))            '117
                        wVal = wVal & ",J0152 = " & Val(lSRarr(17))            '118
                        wVal = wVal & ",J0161 = " & Val(lSRarr(18))            '119
                        wVal = wVal & ",J0162 = " & Val(lSRarr(19))            '120
                        wVal = wVal & ",J0163 = " & Val(lSRarr(20))            '121
                        wVal = wVal & ",J0165 = " & Val(lSRarr(21))            '122
                        wVal = wVal & ",J0166 = " & Val(lSRarr(22))            '123
                        wVal = wVal & ",J0167 = " & Val(lSRarr(23))            '124
                        wVal = wVal & ",J0168 = " & Val(lSRarr(24))            '125
                        wVal = wVal & ",J0169 = " & Val(lSRarr(25))            '126
                        wVal = wVal & ",J0171 = " & Val(lSRarr(26))            '127
                        wVal = wVal & ",J0172 = " & Val(lSRarr(27))            '128
                        wVal = wVal & ",J0173 = " & Val(lSRarr(28))            '129
                        wVal = wVal & ",J0175 = " & Val(lSRarr(29))            '130
                        wVal = wVal & ",J0176 = " & Val(lSRarr(30))            '131
                        wVal = wVal & ",J0177 = " & Val(lSRarr(31))            '132
                        wVal = wVal & ",J0178 = " & Val(lSRarr(32))            '133
                        wVal = wVal & ",J0179 = " & Val(lSRarr(33))            '134
                        wVal = wVal & ",J0181 = " & Val(lSRarr(34))            '135
                        wVal = wVal & ",J0182 = " & Val(lSRarr(35))            '136
                        wVal = wVal & ",J0191 = " & Val(lSRarr(36))            '137
                        wVal = wVal & ",J0192 = " & Val(lSRarr(37))            '138
                        ' This last value is divided like J0001, and the INSERT matches it.
                        wVal = wVal & ",J0193 = " & Val(lSRarr(38)) / 100000000            '139
                        ' Every write resets SEL to 0 and stamps CDATE with today's date, without
                        ' a time part.
                        wVal = wVal & ",SEL = 0"
                        ' The date goes into the SQL as quoted text in the current culture's
                        ' format, so the database has to accept that form. The INSERT stamps CDATE
                        ' the same way.
                        wVal = wVal & ",CDATE = '" & CDate(Date.Today) & "'"
                        wVal = wVal & " WHERE "
                        ' The condition tests CHKKEY alone. Every stored row that carries this key
                        ' gets the same values, and NENDO, TCD and HCD are set here, not matched.
                        wVal = wVal & "CHKKEY = '" & wCHKKEY & "'"
                        ' A result of zero or less is taken to mean no row carries this key, and
                        ' the same values are then inserted. An existing row is overwritten column
                        ' by column, never merged with earlier figures.
                        If CInt(dbj.ExecuteSql5(wVal)) <= 0 Then
                            ' The buffer is cleared so the INSERT does not start with the UPDATE
                            ' text.
                            wVal = ""
                            ' The INSERT names 127 columns: the six key columns, then the 119
                            ' figure columns in the same order as the UPDATE, then SEL and CDATE.
                            wVal = wVal & "Insert Into JISY093"
                            wVal = wVal & "  ("
                            wVal = wVal & "NENDO"
                            wVal = wVal & ",TUKI"
                            wVal = wVal & ",TCD"
                            wVal = wVal & ",HCD"
                            wVal = wVal & ",DIV"
                            wVal = wVal & ",CHKKEY"
                            wVal = wVal & ",J0001"           '1
                            wVal = wVal & ",J0011"          '2
                            wVal = wVal & ",J0012"          '3
                            wVal = wVal & ",J0013"          '4
                            wVal = wVal & ",J0015"          '5
                            wVal = wVal & ",J0016"          '6
                            wVal = wVal & ",J0017"          '7
                            wVal = wVal & ",J0018"          '8
                            wVal = wVal & ",J0019"          '9
                            wVal = wVal & ",J0021"          '10
                            wVal = wVal & ",J0022"         '11
                            wVal = wVal & ",J0023"         '12
                            wVal = wVal & ",J0025"         '13
                            wVal = wVal & ",J0026"         '14
                            wVal = wVal & ",J0027"         '15
                            wVal = wVal & ",J0028"         '16
                            wVal = wVal & ",J0029"         '17
                            wVal = wVal & ",J0031"         '18
                            wVal = wVal & ",J0032"         '19
                            wVal = wVal & ",J0033"         '20
                            wVal = wVal & ",J0035"         '21
                            wVal = wVal & ",J0036"         '22
                            wVal = wVal & ",J0037"         '23
                            wVal = wVal & ",J0038"         '24
                            wVal = wVal & ",J0039"         '25
                            wVal = wVal & ",J0041"         '26
                            wVal = wVal & ",J0042"         '27
                            wVal = wVal & ",J0043"         '28
                            wVal = wVal & ",J0045"         '29
                            wVal = wVal & ",J0046"         '30
                            wVal = wVal & ",J0047"         '31
                            wVal = wVal & ",J0048"         '32
                            wVal = wVal & ",J0049"         '33
                            wVal = wVal & ",J0051"         '34
                            wVal = wVal & ",J0052"         '35
                            wVal = wVal & ",J0053"         '36
                            wVal = wVal & ",J0055"         '37
                            wVal = wVal & ",J0056"         '38
                            wVal = wVal & ",J0057"         '39
                            wVal = wVal & ",J0058"         '40
                            wVal = wVal & ",J0059"         '41
                            wVal = wVal & ",J0061"         '42
                            wVal = wVal & ",J0062"         '43
                            ' The REC=02 columns start here, right after J0062. In the values list
                            ' they line up with lSYarr(0) onward.
                            wVal = wVal & ",J0071"            '65
                            wVal = wVal & ",J0072"            '66
                            wVal = wVal & ",J0073"            '67
                            wVal = wVal & ",J0075"            '68
                            wVal = wVal & ",J0076"            '69
                            wVal = wVal & ",J0078"            '70
                            wVal = wVal & ",J0079"            '71
                            wVal = wVal & ",J0081"            '72
                            wVal = wVal & ",J0082"            '73
                            wVal = wVal & ",J0083"            '74
                            wVal = wVal & ",J0085"            '75
                            wVal = wVal & ",J0086"            '76
                            wVal = wVal & ",J0088"            '77
                            wVal = wVal & ",J0089"            '78
                            wVal = wVal & ",J0091"            '79
                            wVal = wVal & ",J0092"            '80
                            wVal = wVal & ",J0093"            '81
                            wVal = wVal & ",J0095"            '82
                            wVal = wVal & ",J0096"            '83
                            wVal = wVal & ",J0098"            '84
                            wVal = wVal & ",J0099"            '85
                            wVal = wVal & ",J0101"            '86
                            wVal = wVal & ",J0102"            '87
                            wVal = wVal & ",J0103"            '88
                            wVal = wVal & ",J0105"            '89
                            wVal = wVal & ",J0106"            '90
                            wVal = wVal & ",J0108"            '91
                            wVal = wVal & ",J0109"            '92
                            wVal = wVal & ",J0111"            '93
                            wVal = wVal & ",J0112"            '94
                            wVal = wVal & ",J0113"            '95
                            wVal = wVal & ",J0115"            '96
                            wVal = wVal & ",J0116"            '97
                            wVal = wVal & ",J0118"            '98
                            wVal = wVal & ",J0119"            '99
                            wVal = wVal & ",J0121"            '100
                            wVal = wVal & ",J0122"            '101
                            ' The REC=03 columns start at J0131. In the values list they line up
                            ' with lSRarr(0) onward.
                            wVal = wVal & ",J0131"            '102
                            wVal = wVal & ",J0132"            '103
                            wVal = wVal & ",J0133"            '103
                            wVal = wVal & ",J0135"            '104
                            wVal = wVal & ",J0136"            '105
                            wVal = wVal & ",J0137"            '106
                            wVal = wVal & ",J0138"            '107
                            wVal = wVal & ",J0139"            '108
                            wVal = wVal & ",J0141"            '109
                            wVal = wVal & ",J0142"            '110
                            wVal = wVal & ",J0143"            '111
                            wVal = wVal & ",J0145"            '112
                            wVal = wVal & ",J0146"            '113
                            wVal = wVal & ",J0147"            '114
                            wVal = wVal & ",J0148"            '115
                            wVal = wVal & ",J0149"            '116
                            wVal = wVal & ",J0151"            '117
                            wVal = wVal & ",J0152"            '118
                            wVal = wVal & ",J0161"            '119
                            wVal = wVal & ",J0162"            '120
                            wVal = wVal & ",J0163"            '121
                            wVal = wVal & ",J0165"            '122
                            wVal = wVal & ",J0166"            '123
                            wVal = wVal & ",J0167"            '124
                            wVal = wVal & ",J0168"            '125
                            wVal = wVal & ",J0169"            '126
                            wVal = wVal & ",J0171"            '127
                            wVal = wVal & ",J0172"            '128
                            wVal = wVal & ",J0173"            '129
                            wVal = wVal & ",J0175"            '130
                            wVal = wVal & ",J0176"            '131
                            wVal = wVal & ",J0177"            '132
                            wVal = wVal & ",J0178"            '133
                            wVal = wVal & ",J0179"            '134
                            wVal = wVal & ",J0181"            '135
                            wVal = wVal & ",J0182"            '136
                            wVal = wVal & ",J0191"            '137
                            wVal = wVal & ",J0192"            '138
                            wVal = wVal & ",J0193"            '139
                            ' SEL and CDATE close the column list. Their values are the last two
                            ' appended, "0" and today's date.
                            wVal = wVal & ",SEL"
                            wVal = wVal & ",CDATE"
                            ' The same buffer goes on with the values, so the whole INSERT reaches
                            ' ExecuteSql5 as one text in a single call.
                            wVal = wVal & ") Values  ("
                            ' Values follow the column list above one for one. Adding, removing or
                            ' moving a column means changing both lists and the UPDATE together.
                            wVal = wVal & " '" & wnen & "'"

                            ' TUKI is inserted as null, as in the UPDATE, so a new row and an
                            ' overwritten one carry the same month value.
                            wVal = wVal & ", null"
                            ' The prefecture text is placed bare, so it has to be a numeric
                            ' literal the database accepts. An empty parameter leaves two commas
                            ' in a row, and the statement is no longer valid SQL.
                            wVal = wVal & "," & 都道府県番号
                            ' Formatted as in the UPDATE. A code above 999 keeps all its digits,
                            ' so 1234 gives "1234".
                            wVal = wVal & "," & Val(JISYFDW2(2, y)).ToString("000")
                            ' The unquoted 00 is the same literal the UPDATE sets for DIV.
                            wVal = wVal & "," & "00"
                            ' The key is quoted exactly as in the WHERE clause of the UPDATE. A
                            ' later call for the same year, prefecture and insurer therefore finds
                            ' this row and updates it.
                            wVal = wVal & ",'" & wCHKKEY & "'"

                            ' This must divide the same way as J0001 in the UPDATE, or the two
                            ' paths store different figures.
                            wVal = wVal & "," & Val(strData(0)) / 100000000              '1
                            ' strData(1) to strData(42) follow in order, each as an unquoted Val
                            ' result, matching J0011 to J0062 in the column list.
                            wVal = wVal & "," & Val(strData(1))              '2
                            wVal = wVal & "," & Val(strData(2))             '3
                            wVal = wVal & "," & Val(strData(3))            '4
                            wVal = wVal & "," & Val(strData(4))            '5
                            wVal = wVal & "," & Val(strData(5))            '6
                            wVal = wVal & "," & Val(strData(6))            '7
                            wVal = wVal & "," & Val(strData(7))            '8
                            wVal = wVal & "," & Val(strData(8))            '9
                            wVal = wVal & "," & Val(strData(9))            '10
                            wVal = wVal & "," & Val(strData(10))           '11
                            wVal = wVal & "," & Val(strData(11))           '12
                            wVal = wVal & "," & Val(strData(12))           '13
                            wVal = wVal & "," & Val(strData(13))           '14
                            wVal = wVal & "," & Val(strData(14))           '15
                            wVal = wVal & "," & Val(strData(15))           '16
                            wVal = wVal & "," & Val(strData(16))           '17
                            wVal = wVal & "," & Val(strData(17))           '18
                            wVal = wVal & "," & Val(strData(18))           '19
                            wVal = wVal & "," & Val(strData(19))           '20
                            wVal = wVal & "," & Val(strData(20))           '21
                            wVal = wVal & "," & Val(strData(21))           '22
                            wVal = wVal & "," & Val(strData(22))           '23
                            wVal = wVal & "," & Val(strData(23))           '24
                            wVal = wVal & "," & Val(strData(24))           '25
                            wVal = wVal & "," & Val(strData(25))           '26
                            wVal = wVal & "," & Val(strData(26))           '27
                            wVal = wVal & "," & Val(strData(27))           '28
                            wVal = wVal & "," & Val(strData(28))           '29
                            wVal = wVal & "," & Val(strData(29))           '30
                            wVal = wVal & "," & Val(strData(30))           '31
                            wVal = wVal & "," & Val(strData(31))           '32
                            wVal = wVal & "," & Val(strData(32))           '33
                            wVal = wVal & "," & Val(strData(33))           '34
                            wVal = wVal & "," & Val(strData(34))           '35
                            wVal = wVal & "," & Val(strData(35))           '36
                            wVal = wVal & "," & Val(strData(36))           '37
                            wVal = wVal & "," & Val(strData(37))           '38
                            wVal = wVal & "," & Val(strData(38))           '39
                            wVal = wVal & "," & Val(strData(39))           '40
                            wVal = wVal & "," & Val(strData(40))           '41
                            wVal = wVal & "," & Val(strData(41))           '42
                            wVal = wVal & "," & Val(strData(42))           '43
                            ' The REC=02 values begin here, lSYarr(0) to lSYarr(36), matching
                            ' J0071 to J0122.
                            wVal = wVal & "," & Val(lSYarr(0))      '65
                            wVal = wVal & "," & Val(lSYarr(1))      '66
                            wVal = wVal & "," & Val(lSYarr(2))      '67
                            wVal = wVal & "," & Val(lSYarr(3))      '68
                            wVal = wVal & "," & Val(lSYarr(4))      '69
                            wVal = wVal & "," & Val(lSYarr(5))      '70
                            wVal = wVal & "," & Val(lSYarr(6))      '71
                            wVal = wVal & "," & Val(lSYarr(7))      '72
                            wVal = wVal & "," & Val(lSYarr(8))      '73
                            wVal = wVal & "," & Val(lSYarr(9))      '74
                            wVal = wVal & "," & Val(lSYarr(10))      '75
                            wVal = wVal & "," & Val(lSYarr(11))      '76
                            wVal = wVal & "," & Val(lSYarr(12))      '77
                            wVal = wVal & "," & Val(lSYarr(13))      '78
                            wVal = wVal & "," & Val(lSYarr(14))      '79
                            wVal = wVal & "," & Val(lSYarr(15))      '80
                            wVal = wVal & "," & Val(lSYarr(16))      '81
                            wVal = wVal & "," & Val(lSYarr(17))      '82
                            wVal = wVal & "," & Val(lSYarr(18))      '83
                            wVal = wVal & "," & Val(lSYarr(19))      '84
                            wVal = wVal & "," & Val(lSYarr(20))      '85
                            wVal = wVal & "," & Val(lSYarr(21))      '86
                            wVal = wVal & "," & Val(lSYarr(22))      '87
                            wVal = wVal & "," & Val(lSYarr(23))      '88
                            wVal = wVal & "," & Val(lSYarr(24))      '89
                            wVal = wVal & "," & Val(lSYarr(25))      '90
                            wVal = wVal & "," & Val(lSYarr(26))      '91
                            wVal = wVal & "," & Val(lSYarr(27))      '92
                            wVal = wVal & "," & Val(lSYarr(28))      '93
                            wVal = wVal & "," & Val(lSYarr(29))      '94
                            wVal = wVal & "," & Val(lSYarr(30))      '95
                            wVal = wVal & "," & Val(lSYarr(31))      '96
                            wVal = wVal & "," & Val(lSYarr(32))      '97
                            wVal = wVal & "," & Val(lSYarr(33))      '98
                            wVal = wVal & "," & Val(lSYarr(34))      '99
                            wVal = wVal & "," & Val(lSYarr(35))      '100
                            wVal = wVal & "," & Val(lSYarr(36))      '101
                            ' The REC=03 values begin here, lSRarr(0) to lSRarr(37) as read,
                            ' matching J0131 to J0192.
                            wVal = wVal & "," & Val(lSRarr(0))      '102
                            wVal = wVal & "," & Val(lSRarr(1))      '103
                            wVal = wVal & "," & Val(lSRarr(2))      '103
                            wVal = wVal & "," & Val(lSRarr(3))      '104
                            wVal = wVal & "," & Val(lSRarr(4))      '105
                            wVal = wVal & "," & Val(lSRarr(5))      '106
                            wVal = wVal & "," & Val(lSRarr(6))      '107
                            wVal = wVal & "," & Val(lSRarr(7))      '108
                            wVal = wVal & "," & Val(lSRarr(8))      '109
                            wVal = wVal & "," & Val(lSRarr(9))      '110
                            wVal = wVal & "," & Val(lSRarr(10))      '111
                            wVal = wVal & "," & Val(lSRarr(11))      '112
                            wVal = wVal & "," & Val(lSRarr(12))      '113
                            wVal = wVal & "," & Val(lSRarr(13))      '114
                            wVal = wVal & "," & Val(lSRarr(14))      '115
                            wVal = wVal & "," & Val(lSRarr(15))      '116
                            wVal = wVal & "," & Val(lSRarr(16))      '117
                            wVal = wVal & "," & Val(lSRarr(17))      '118
                            wVal = wVal & "," & Val(lSRarr(18))      '119
                            wVal = wVal & "," & Val(lSRarr(19))      '120
                            wVal = wVal & "," & Val(lSRarr(20))      '121
                            wVal = wVal & "," & Val(lSRarr(21))      '122
                            wVal = wVal & "," & Val(lSRarr(22))      '123
                            wVal = wVal & "," & Val(lSRarr(23))      '124
                            wVal = wVal & "," & Val(lSRarr(24))      '125
                            wVal = wVal & "," & Val(lSRarr(25))      '126
                            wVal = wVal & "," & Val(lSRarr(26))      '127
                            wVal = wVal & "," & Val(lSRarr(27))      '128
                            wVal = wVal & "," & Val(lSRarr(28))      '129
                            wVal = wVal & "," & Val(lSRarr(29))      '130
                            wVal = wVal & "," & Val(lSRarr(30))      '131
                            wVal = wVal & "," & Val(lSRarr(31))      '132
                            wVal = wVal & "," & Val(lSRarr(32))      '133
                            wVal = wVal & "," & Val(lSRarr(33))      '134
                            wVal = wVal & "," & Val(lSRarr(34))      '135
                            wVal = wVal & "," & Val(lSRarr(35))      '136
                            wVal = wVal & "," & Val(lSRarr(36))      '137
                            wVal = wVal & "," & Val(lSRarr(37))      '138
                            ' This must divide the same way as J0193 in the UPDATE.
                            wVal = wVal & "," & Val(lSRarr(38)) / 100000000      '139
                            ' SEL starts at 0 on insert, the same value the UPDATE sets.
                            wVal = wVal & "," & "0"
                            ' CDATE is formatted the same way as in the UPDATE, as quoted date
                            ' text in the current culture.
                            wVal = wVal & ", '" & CDate(Date.Today) & "'"
                            wVal = wVal & ")"
                            ' The INSERT's result does not change what happens next. Control moves
                            ' on to the next source row whether or not a row was added.
                            If CInt(dbj.ExecuteSql5(wVal)) > 0 Then
                            End If
                        End If
                    End If
                End If
            Next

            ' Falling through to the label is the only path that returns True.
            GoTo EXIT_FPDCLASS

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner one.
            Throw New Exception("DJIY07043 " & ex.Message, ex)
        End Try

' Control reaches this label after the loop ends normally. The early Exit Function jumps past it
' and the Catch always throws, so neither of those paths arrives here.
EXIT_FPDCLASS:
        DJIY07043 = True

    End Function

End Class
