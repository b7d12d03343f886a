' Loads Y08022 records from the shared two-dimensional string array JISYFDW2 into table JISY0912A,
' one row per CHKKEY. DJIY08022 scans the array one column at a time and keeps a record only if
' its form code, sub-code and derived year pass the checks. ワーク有 must also find the record's
' insurer code in 保険者マスタ with SEL=1. For each kept record, ワーク参照1 supplies two companion arrays,
' filtered as REC=02 and REC=03, which are merged with the record's own data cells into one row.
' The row is sent first as an UPDATE matched on CHKKEY, and only when that reports no rows is the
' same data sent as an INSERT. JISYFDW2 must be filled before the call, and a Nothing array makes
' the function return False.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

#Region "介護実績 (2014/10～) 国保 02"
    ''' <summary>
    ''' 介護実績（国保）
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県保険者番号</param>
    ''' <returns>True/False</returns>
    ''' <remarks>地域密着型サービス等給付費（国民健康保険分）</remarks>
    Public Function DJIY08022(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' F only becomes True after the loop, and every failure inside the Try is rethrown. The
        ' only False result is therefore the early return for a Nothing JISYFDW2. A completed scan
        ' returns True even when no column matched and nothing was written.
        Dim F As Boolean = False

        ' Statements run one column at a time with no rollback in this method. An exception
        ' partway through leaves the UPDATE or INSERT of earlier columns already executed when the
        ' Catch rethrows.
        Try

            '///////////////////////////////////////////////////////////////
            ' 厚生労働省調査
            '
            '  1.サービス／受給者
            '///////////////////////////////////////////////////////////////
            If JISYFDW2 Is Nothing Then Return False
            '2014/12/24―指定行の既存データ上書き・指定行への新規データ追加

            '### I/Fデータを走査してレコード作成
            Dim strSQL As String = ""
            ' The second dimension indexes records and the first indexes fields. Row 0 feeds the
            ' year, row 1 the TCD part of the companion filters, row 2 the insurer code, row 3 the
            ' sub-code and row 7 the form code. Rows 8 to 87 hold the data cells.
            For c1 = 0 To JISYFDW2.GetLength(1) - 1
                ' An empty or Nothing year cell ends the scan at that column. Records must
                ' therefore be packed from column 0 with no gaps, because filled columns after the
                ' first blank one are never read.
                If JISYFDW2(0, c1) Is Nothing OrElse JISYFDW2(0, c1) = "" Then
                    Exit For
                End If
                ' ifd(i) is JISYFDW2(8 + i, c1), so the 80 entries cover rows 8 to 87. The
                ' statements below write ifd(0) through ifd(42), that is rows 8 to 50. For
                ' example, ifd(4) is row 12 and lands in J0015, because the J column numbers skip
                ' values such as J0014.
                Dim ifd() As String = {JISYFDW2(8, c1), JISYFDW2(9, c1), JISYFDW2(10, c1), JISYFDW2(11, c1), JISYFDW2(12, c1), JISYFDW2(13, c1), JISYFDW2(14, c1), JISYFDW2(15, c1), JISYFDW2(16, c1), JISYFDW2(17, c1),
                                       JISYFDW2(18, c1), JISYFDW2(19, c1), JISYFDW2(20, c1), JISYFDW2(21, c1), JISYFDW2(22, c1), JISYFDW2(23, c1), JISYFDW2(24, c1), JISYFDW2(25, c1), JISYFDW2(26, c1), JISYFDW2(27, c1),
                                       JISYFDW2(28, c1), JISYFDW2(29, c1), JISYFDW2(30, c1), JISYFDW2(31, c1), JISYFDW2(32, c1), JISYFDW2(33, c1), JISYFDW2(34, c1), JISYFDW2(35, c1), JISYFDW2(36, c1), JISYFDW2(37, c1),
                                       JISYFDW2(38, c1), JISYFDW2(39, c1), JISYFDW2(40, c1), JISYFDW2(41, c1), JISYFDW2(42, c1), JISYFDW2(43, c1), JISYFDW2(44, c1), JISYFDW2(45, c1), JISYFDW2(46, c1), JISYFDW2(47, c1),
                                       JISYFDW2(48, c1), JISYFDW2(49, c1), JISYFDW2(50, c1), JISYFDW2(51, c1), JISYFDW2(52, c1), JISYFDW2(53, c1), JISYFDW2(54, c1), JISYFDW2(55, c1), JISYFDW2(56, c1), JISYFDW2(57, c1),
                                       JISYFDW2(58, c1), JISYFDW2(59, c1), JISYFDW2(60, c1), JISYFDW2(61, c1), JISYFDW2(62, c1), JISYFDW2(63, c1), JISYFDW2(64, c1), JISYFDW2(65, c1), JISYFDW2(66, c1), JISYFDW2(67, c1),
                                       JISYFDW2(68, c1), JISYFDW2(69, c1), JISYFDW2(70, c1), JISYFDW2(71, c1), JISYFDW2(72, c1), JISYFDW2(73, c1), JISYFDW2(74, c1), JISYFDW2(75, c1), JISYFDW2(76, c1), JISYFDW2(77, c1),
                                       JISYFDW2(78, c1), JISYFDW2(79, c1), JISYFDW2(80, c1), JISYFDW2(81, c1), JISYFDW2(82, c1), JISYFDW2(83, c1), JISYFDW2(84, c1), JISYFDW2(85, c1), JISYFDW2(86, c1), JISYFDW2(87, c1)}

                ' The year cell is an offset from 2000: Val("14") is 14, plus 2000 gives 2014,
                ' which is formatted "0000" and followed by "0101" to give "20140101". A
                ' non-numeric cell gives Val 0 and year 2000. The year must stay four digits for
                ' the fixed offsets on the next line. A cell of "10000" yields "120000101", which
                ' splits into "1200/00/10", and Date.Parse throws on month 00.
                Dim Nendo2 As String = ((Val(JISYFDW2(0, c1)) + 2000).ToString("0000") + "0101")
                ' Date.Parse turns "2014/01/01" into a Date, which is then stored in a String.
                ' Nendo therefore holds that date as text in the current culture's date format.
                ' This text is what gets compared with the bounds and what is written into NENDO.
                Dim Nendo As String = Date.Parse(Nendo2.Substring(0, 4) & "/" & Nendo2.Substring(4, 2) & "/" & Nendo2.Substring(6, 2))

                ' Nendo, g開始年度 and g終了年度 are all Strings, so the range check is a text comparison,
                ' not a date comparison. The bounds must be in the same textual date format as
                ' Nendo to select the intended years. The sub-code must equal "01" exactly, so "1"
                ' does not match, and the form code must be exactly "Y08022".
                If JISYFDW2(7, c1) = "Y08022" And JISYFDW2(3, c1) = "01" And Nendo >= g開始年度 And Nendo <= g終了年度 Then
                    '上書き先頭（年度・都道府県保険者番号・帳票種類)
                    Dim CHKKEY1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' CHKKEY2 passes through Int32.Parse and ToString("00"), so the key always
                    ' ends in "00", matching the DIV value written to the row. CHKKEY1 is the
                    ' prefecture argument exactly as passed, while the TCD column goes through
                    ' Val. As a result "01" and "1" give different keys but the same TCD value.
                    Dim CHKKEY2 As String = "00"
                    ' Date.Parse reads Nendo back in the same culture, so the year here is the one
                    ' computed above. For example, 2014, "01" and "123" give "20140000000112300".
                    ' Two in-range records with the same key write the same row, and the later one
                    ' wins. The insurer code goes into the key as three digits, so "5" and "005"
                    ' give the same key.
                    Dim itemCHKKEY As String = Date.Parse(Nendo).ToString("yyyy") & "000000" & CHKKEY1 & Val(JISYFDW2(2, c1)).ToString("000") & Int32.Parse(CHKKEY2).ToString("00")

                    '対象の保険者であれば
                    If ワーク有(JISYFDW2(2, c1), "保険者マスタ", "HCD", "SEL=1") Then

                        'J0071～J0122 第1階層
                        Dim dataJSEI011 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022 AND REC=02 AND NENDO=" & JISYFDW2(0, c1) & " AND TCD=" & JISYFDW2(1, c1) & " AND HCD=" & JISYFDW2(2, c1), c1 + 1)

                        'J0131～J0193 第2階層
                        Dim dataJSEI012 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08022 AND REC=03 AND NENDO=" & JISYFDW2(0, c1) & " AND TCD=" & JISYFDW2(1, c1) & " AND HCD=" & JISYFDW2(2, c1), c1 + 1)

                        'データ更新
                        strSQL = ""
                        ' The UPDATE is built by string concatenation and matched only on CHKKEY.
                        ' The SET list also rewrites the key columns and CHKKEY with the values
                        ' they were derived from. A matching row is therefore overwritten in full,
                        ' including SEL reset to 0 and CDATE set to today.
                        strSQL &= "UPDATE JISY0912A"
                        ' Each following line appends one ", column = value" pair, and only the
                        ' first pair has no leading comma. NENDO must stay first, or the SET list
                        ' would start with a comma.
                        strSQL &= "   SET "
                        ' Nendo is quoted as the culture-formatted date text from above, so the
                        ' database must accept that format when converting it into NENDO.
                        strSQL &= "NENDO = '" & Nendo & "'"                                '年度
                        ' TUKI is set to null in both the UPDATE and the INSERT, so rows written
                        ' here never carry a month.
                        strSQL &= ",TUKI = null"                                             '月
                        ' Val drops leading zeros, so a prefecture argument of "01" is written
                        ' here as 1 while CHKKEY keeps "01". The INSERT uses the same Val form, so
                        ' both paths write the same TCD.
                        strSQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)                           '都道府県保険者番号
                        ' The insurer code is padded to three digits but written without quotes,
                        ' so the SQL text carries it as a numeric literal such as 005. Codes above
                        ' 999 keep all their digits, so 1234 stays 1234.
                        strSQL &= ",HCD = " & Val(JISYFDW2(2, c1)).ToString("000")         '保険者番号
                        ' DIV is written as the literal 00. The INSERT puts the characters 00 in
                        ' the same position, and CHKKEY's trailing "00" matches it.
                        strSQL &= ",DIV = 00"                                              '内訳項目
                        ' Single quotes in the key are doubled before it is wrapped in quotes,
                        ' exactly as in the WHERE clause and the INSERT. The key text must be
                        ' identical in all three places for a later run's UPDATE to find the row.
                        strSQL &= ",CHKKEY = '" & itemCHKKEY.Replace("'", "''") & "'"         'CHKKEY
                        '以下、介護給付費等実績分
                        strSQL &= ",J0001 = " & Val(ifd(0)) / 100000000                     'J01
                        ' The J0001 value divides ifd(0) by 100000000, so 250000000 becomes 2.5.
                        ' From J0011 onward, each column takes Val of its cell unchanged. The
                        ' INSERT applies the same scaling to its J01 value, and the two must
                        ' change together.
                        strSQL &= ",J0011 = " & Val(ifd(1))                                 'J02
                        ' Val reads the leading numeric part of a cell and yields 0 for an empty
                        ' or non-numeric one, so a blank data cell writes 0, not NULL.
                        strSQL &= ",J0012 = " & Val(ifd(2))                                 'J03
                        strSQL &= ",J0013 = " & Val(ifd(3))                                 'J04
                        ' The trailing labels run J01, J02, J03, J04 and then J06, skipping J05,
                        ' J11, J15 and similar. The column names skip J0014, J0020 and so on. The
                        ' ifd index, the label and the column name therefore advance at different
                        ' rates, and each line must be kept as a matched triple.
                        strSQL &= ",J0015 = " & Val(ifd(4))                                 'J06
                        strSQL &= ",J0016 = " & Val(ifd(5))                                 'J07
                        strSQL &= ",J0017 = " & Val(ifd(6))                                 'J08
                        strSQL &= ",J0018 = " & Val(ifd(7))                                 'J09
                        strSQL &= ",J0019 = " & Val(ifd(8))                                 'J10
                        strSQL &= ",J0021 = " & Val(ifd(9))                                 'J12
                        strSQL &= ",J0022 = " & Val(ifd(10))                                'J13
                        strSQL &= ",J0023 = " & Val(ifd(11))                                'J14
                        strSQL &= ",J0025 = " & Val(ifd(12))                                'J16
                        strSQL &= ",J0026 = " & Val(ifd(13))                                'J17
                        strSQL &= ",J0027 = " & Val(ifd(14))                                'J18
                        strSQL &= ",J0028 = " & Val(ifd(15))                                'J19
                        strSQL &= ",J0029 = " & Val(ifd(16))                                'J20
                        strSQL &= ",J0031 = " & Val(ifd(17))                                'J22
                        strSQL &= ",J0032 = " & Val(ifd(18))                                'J23
                        strSQL &= ",J0033 = " & Val(ifd(19))                                'J24
                        strSQL &= ",J0035 = " & Val(ifd(20))                                'J26
                        strSQL &= ",J0036 = " & Val(ifd(21))                                'J27
                        strSQL &= ",J0037 = " & Val(ifd(22))                                'J28
                        strSQL &= ",J0038 = " & Val(ifd(23))                                'J29
                        strSQL &= ",J0039 = " & Val(ifd(24))                                'J30
                        strSQL &= ",J0041 = " & Val(ifd(25))                                'J32
                        strSQL &= ",J0042 = " & Val(ifd(26))                                'J33
                        strSQL &= ",J0043 = " & Val(ifd(27))                                'J34
                        strSQL &= ",J0045 = " & Val(ifd(28))                                'J36
                        strSQL &= ",J0046 = " & Val(ifd(29))                                'J37
                        strSQL &= ",J0047 = " & Val(ifd(30))                                'J38
                        strSQL &= ",J0048 = " & Val(ifd(31))                                'J39
                        strSQL &= ",J0049 = " & Val(ifd(32))                                'J40
                        strSQL &= ",J0051 = " & Val(ifd(33))                                'J42
                        strSQL &= ",J0052 = " & Val(ifd(34))                                'J43
                        strSQL &= ",J0053 = " & Val(ifd(35))                                'J44
                        strSQL &= ",J0055 = " & Val(ifd(36))                                'J46
                        strSQL &= ",J0056 = " & Val(ifd(37))                                'J47
                        strSQL &= ",J0057 = " & Val(ifd(38))                                'J48
                        strSQL &= ",J0058 = " & Val(ifd(39))                                'J49
                        strSQL &= ",J0059 = " & Val(ifd(40))                                'J50
                        strSQL &= ",J0061 = " & Val(ifd(41))                                'J52
                        ' ifd(42), which is row 50 of the record, is the last cell taken from the
                        ' record itself. The remaining data columns come from the two companion
                        ' arrays returned by ワーク参照1.
                        strSQL &= ",J0062 = " & Val(ifd(42))                                'J53
                        '以下、第１階層
                        strSQL &= ",J0071 = " & Val(dataJSEI011(0))                         'J56 (R)
                        ' The first companion array supplies J0071 to J0122 from its indexes 0 to
                        ' 36, so it must hold at least 37 elements. A shorter array raises
                        ' IndexOutOfRangeException, and a Nothing result raises
                        ' NullReferenceException. Either way the Catch rethrows it and the scan
                        ' stops.
                        strSQL &= ",J0072 = " & Val(dataJSEI011(1))                         'J57 (R)
                        strSQL &= ",J0073 = " & Val(dataJSEI011(2))                         'J58 (R)
                        ' Column names here advance in groups of three, then two, then two: J0071
                        ' to J0073, J0075 to J0076, then J0078 to J0079. J0074, J0077 and J0080
                        ' are skipped, while the array index rises by exactly one per line.
                        strSQL &= ",J0075 = " & Val(dataJSEI011(3))                         'J60 (R)
                        strSQL &= ",J0076 = " & Val(dataJSEI011(4))                         'J61 (R)
                        strSQL &= ",J0078 = " & Val(dataJSEI011(5))                         'J63 (R)
                        strSQL &= ",J0079 = " & Val(dataJSEI011(6))                         'J64 (R)
                        strSQL &= ",J0081 = " & Val(dataJSEI011(7))                         'J66 (R)
                        strSQL &= ",J0082 = " & Val(dataJSEI011(8))                         'J67 (R)
                        strSQL &= ",J0083 = " & Val(dataJSEI011(9))                         'J68 (R)
                        strSQL &= ",J0085 = " & Val(dataJSEI011(10))                        'J70 (R)
                        strSQL &= ",J0086 = " & Val(dataJSEI011(11))                        'J71 (R)
                        strSQL &= ",J0088 = " & Val(dataJSEI011(12))                        'J73 (R)
                        strSQL &= ",J0089 = " & Val(dataJSEI011(13))                        'J74 (R)
                        strSQL &= ",J0091 = " & Val(dataJSEI011(14))                        'J76 (R)
                        strSQL &= ",J0092 = " & Val(dataJSEI011(15))                        'J77 (R)
                        strSQL &= ",J0093 = " & Val(dataJSEI011(16))                        'J78 (R)
                        strSQL &= ",J0095 = " & Val(dataJSEI011(17))                        'J80 (R)
                        strSQL &= ",J0096 = " & Val(dataJSEI011(18))                        'J81 (R)
                        strSQL &= ",J0098 = " & Val(dataJSEI011(19))                        'J83 (R)
                        strSQL &= ",J0099 = " & Val(dataJSEI011(20))                        'J84 (R)
                        strSQL &= ",J0101 = " & Val(dataJSEI011(21))                        'J86 (R)
                        strSQL &= ",J0102 = " & Val(dataJSEI011(22))                        'J87 (R)
                        strSQL &= ",J0103 = " & Val(dataJSEI011(23))                        'J88 (R)
                        strSQL &= ",J0105 = " & Val(dataJSEI011(24))                        'J90 (R)
                        strSQL &= ",J0106 = " & Val(dataJSEI011(25))                        'J91 (R)
                        strSQL &= ",J0108 = " & Val(dataJSEI011(26))                        'J93 (R)
                        strSQL &= ",J0109 = " & Val(dataJSEI011(27))                        'J94 (R)
                        strSQL &= ",J0111 = " & Val(dataJSEI011(28))                        'J96 (R)
                        strSQL &= ",J0112 = " & Val(dataJSEI011(29))                        'J97 (R)
                        strSQL &= ",J0113 = " & Val(dataJSEI011(30))                        'J98 (R)
                        strSQL &= ",J0115 = " & Val(dataJSEI011(31))                        'J100 (R)
                        strSQL &= ",J0116 = " & Val(dataJSEI011(32))                        'J101 (R)
                        strSQL &= ",J0118 = " & Val(dataJSEI011(33))                        'J103 (R)
                        strSQL &= ",J0119 = " & Val(dataJSEI011(34))                        'J104 (R)
                        strSQL &= ",J0121 = " & Val(dataJSEI011(35))                        'J106 (R)
                        ' J0122 takes index 36, the last value read from the first companion
                        ' array. Adding a column here means adding the same name and value at
                        ' matching positions in the INSERT's column and value lists.
                        strSQL &= ",J0122 = " & Val(dataJSEI011(36))                        'J107 (R)
                        '以下、第２階層
                        strSQL &= ",J0131 = " & Val(dataJSEI012(0))                         'J110sub (R)
                        ' The second companion array supplies J0131 to J0193 from its indexes 0 to
                        ' 38, so it needs at least 39 elements. As with the first array, a shorter
                        ' or Nothing array throws and the Catch rethrows.
                        strSQL &= ",J0132 = " & Val(dataJSEI012(1))                         'J111sub (R)
                        strSQL &= ",J0133 = " & Val(dataJSEI012(2))                         'J112sub (R)
                        strSQL &= ",J0135 = " & Val(dataJSEI012(3))                         'J114sub (R)
                        strSQL &= ",J0136 = " & Val(dataJSEI012(4))                         'J115sub (R)
                        strSQL &= ",J0137 = " & Val(dataJSEI012(5))                         'J116sub (R)
                        strSQL &= ",J0138 = " & Val(dataJSEI012(6))                         'J117sub (R)
                        strSQL &= ",J0139 = " & Val(dataJSEI012(7))                         'J118sub (R)
                        strSQL &= ",J0141 = " & Val(dataJSEI012(8))                         'J120sub (R)
                        strSQL &= ",J0142 = " & Val(dataJSEI012(9))                         'J121sub (R)
                        strSQL &= ",J0143 = " & Val(dataJSEI012(10))                        'J122sub (R)
                        strSQL &= ",J0145 = " & Val(dataJSEI012(11))                        'J124sub (R)
                        strSQL &= ",J0146 = " & Val(dataJSEI012(12))                        'J125sub (R)
                        strSQL &= ",J0147 = " & Val(dataJSEI012(13))                        'J126sub (R)
                        strSQL &= ",J0148 = " & Val(dataJSEI012(14))                        'J127sub (R)
                        strSQL &= ",J0149 = " & Val(dataJSEI012(15))                        'J128sub (R)
                        strSQL &= ",J0151 = " & Val(dataJSEI012(16))                        'J130sub (R)
                        strSQL &= ",J0152 = " & Val(dataJSEI012(17))                        'J131sub (R)
                        ' The columns jump from J0152 to J0161 while the index continues from 17
                        ' to 18, so index 18 lands in J0161, not J0153. The same jump happens
                        ' later from J0182 to J0191 at indexes 35 and 36.
                        strSQL &= ",J0161 = " & Val(dataJSEI012(18))                        'J134sub (R)
                        strSQL &= ",J0162 = " & Val(dataJSEI012(19))                        'J135sub (R)
                        strSQL &= ",J0163 = " & Val(dataJSEI012(20))                        'J136sub (R)
                        strSQL &= ",J0165 = " & Val(dataJSEI012(21))                        'J138sub (R)
                        strSQL &= ",J0166 = " & Val(dataJSEI012(22))                        'J139sub (R)
                        strSQL &= ",J0167 = " & Val(dataJSEI012(23))                        'J140sub (R)
                        strSQL &= ",J0168 = " & Val(dataJSEI012(24))                        'J141sub (R)
                        strSQL &= ",J0169 = " & Val(dataJSEI012(25))                        'J142sub (R)
                        strSQL &= ",J0171 = " & Val(dataJSEI012(26))                        'J144sub (R)
                        strSQL &= ",J0172 = " & Val(dataJSEI012(27))                        'J145sub (R)
                        strSQL &= ",J0173 = " & Val(dataJSEI012(28))                        'J146sub (R)
                        strSQL &= ",J0175 = " & Val(dataJSEI012(29))                        'J148sub (R)
                        strSQL &= ",J0176 = " & Val(dataJSEI012(30))                        'J149sub (R)
                        strSQL &= ",J0177 = " & Val(dataJSEI012(31))                        'J150sub (R)
                        strSQL &= ",J0178 = " & Val(dataJSEI012(32))                        'J151sub (R)
                        strSQL &= ",J0179 = " & Val(dataJSEI012(33))                        'J152sub (R)
                        strSQL &= ",J0181 = " & Val(dataJSEI012(34))                        'J154sub (R)
                        strSQL &= ",J0182 = " & Val(dataJSEI012(35))                        'J155sub (R)
                        strSQL &= ",J0191 = " & Val(dataJSEI012(36))                        'J158sub (R)
                        strSQL &= ",J0192 = " & Val(dataJSEI012(37))                        'J159sub (R)
                        ' J0193 gets the same division by 100000000 as J0001, so 300000000 becomes
                        ' 3. It is the only companion value that is scaled, and the INSERT repeats
                        ' the scaling in its last data position.
                        strSQL &= ",J0193 = " & Val(dataJSEI012(38)) / 100000000            'J160sub (R)
                        '以下、作成情報
                        strSQL &= ",SEL = 0"                                               'SEL
                        ' CDATE is Date.Today concatenated into a quoted literal, so its text
                        ' follows the current culture's date format, like NENDO. Each rerun
                        ' refreshes CDATE and resets SEL to 0 on every matched row.
                        strSQL &= ",CDATE = '" & Date.Today & "'"                          '作成日付
                        strSQL &= " WHERE "
                        ' The WHERE clause matches only on CHKKEY, so the key columns written in
                        ' SET play no part in matching. Any rows sharing this CHKKEY are all
                        ' overwritten with the same values.
                        strSQL &= "CHKKEY = '" & itemCHKKEY.Replace("'", "''") & "'"

                        'データが更新されなければ
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                            'データ作成
                            strSQL = ""
                            ' The INSERT runs only when the UPDATE's result, converted with CInt,
                            ' is 0 or less, meaning no row had this CHKKEY. Its column list and
                            ' value list are positional, so each name here pairs with the value at
                            ' the same position further down.
                            strSQL &= "Insert Into JISY0912A"
                            ' The same comma rule as the UPDATE applies: NENDO opens the column
                            ' list without a comma, and every later name starts with one.
                            strSQL &= "  ("
                            strSQL &= "NENDO"
                            strSQL &= ",TUKI"
                            strSQL &= ",TCD"
                            strSQL &= ",HCD"
                            strSQL &= ",DIV"
                            ' The key columns come first, in the same order as the key values that
                            ' follow: NENDO, TUKI, TCD, HCD, DIV and CHKKEY.
                            strSQL &= ",CHKKEY"
                            '以下、介護給付費等実績分
                            strSQL &= ",J0001"                                             'J01
                            ' These data column names repeat the UPDATE's SET list in the same
                            ' order and with the same gaps. A column added there needs its name
                            ' here and its value at the matching position below.
                            strSQL &= ",J0011"                                             'J02
                            strSQL &= ",J0012"                                             'J03
                            strSQL &= ",J0013"                                             'J04
                            strSQL &= ",J0015"                                             'J06
                            strSQL &= ",J0016"                                             'J07
                            strSQL &= ",J0017"                                             'J08
                            strSQL &= ",J0018"                                             'J09
                            strSQL &= ",J0019"                                             'J10
                            strSQL &= ",J0021"                                             'J12
                            strSQL &= ",J0022"                                             'J13
                            strSQL &= ",J0023"                                             'J14
                            strSQL &= ",J0025"                                             'J16
                            strSQL &= ",J0026"                                             'J17
                            strSQL &= ",J0027"                                             'J18
                            strSQL &= ",J0028"                                             'J19
                            strSQL &= ",J0029"                                             'J20
                            strSQL &= ",J0031"                                             'J22
                            strSQL &= ",J0032"                                             'J23
                            strSQL &= ",J0033"                                             'J24
                            strSQL &= ",J0035"                                             'J26
                            strSQL &= ",J0036"                                             'J27
                            strSQL &= ",J0037"                                             'J28
                            strSQL &= ",J0038"                                             'J29
                            strSQL &= ",J0039"                                             'J30
                            strSQL &= ",J0041"                                             'J32
                            strSQL &= ",J0042"                                             'J33
                            strSQL &= ",J0043"                                             'J34
                            strSQL &= ",J0045"                                             'J36
                            strSQL &= ",J0046"                                             'J37
                            strSQL &= ",J0047"                                             'J38
                            strSQL &= ",J0048"                                             'J39
                            strSQL &= ",J0049"                                             'J40
                            strSQL &= ",J0051"                                             'J42
                            strSQL &= ",J0052"                                             'J43
                            strSQL &= ",J0053"                                             'J44
                            strSQL &= ",J0055"                                             'J46
                            strSQL &= ",J0056"                                             'J47
                            strSQL &= ",J0057"                                             'J48
                            strSQL &= ",J0058"                                             'J49
                            strSQL &= ",J0059"                                             'J50
                            strSQL &= ",J0061"                                             'J52
                            strSQL &= ",J0062"                                             'J53
                            '以下、第１階層
                            strSQL &= ",J0071"                                             'J56 (R)
                            ' These are the first-tier columns J0071 to J0122, 37 names in the
                            ' same three-two-two gap pattern. They are matched one for one by
                            ' indexes 0 to 36 of the first companion array.
                            strSQL &= ",J0072"                                             'J57 (R)
                            strSQL &= ",J0073"                                             'J58 (R)
                            strSQL &= ",J0075"                                             'J60 (R)
                            strSQL &= ",J0076"                                             'J61 (R)
                            strSQL &= ",J0078"                                             'J63 (R)
                            strSQL &= ",J0079"                                             'J64 (R)
                            strSQL &= ",J0081"                                             'J66 (R)
                            strSQL &= ",J0082"                                             'J67 (R)
                            strSQL &= ",J0083"                                             'J68 (R)
                            strSQL &= ",J0085"                                             'J70 (R)
                            strSQL &= ",J0086"                                             'J71 (R)
                            strSQL &= ",J0088"                                             'J73 (R)
                            strSQL &= ",J0089"                                             'J74 (R)
                            strSQL &= ",J0091"                                             'J76 (R)
                            strSQL &= ",J0092"                                             'J77 (R)
                            strSQL &= ",J0093"                                             'J78 (R)
                            strSQL &= ",J0095"                                             'J80 (R)
                            strSQL &= ",J0096"                                             'J81 (R)
                            strSQL &= ",J0098"                                             'J83 (R)
                            strSQL &= ",J0099"                                             'J84 (R)
                            strSQL &= ",J0101"                                             'J86 (R)
                            strSQL &= ",J0102"                                             'J87 (R)
                            strSQL &= ",J0103"                                             'J88 (R)
                            strSQL &= ",J0105"                                             'J90 (R)
                            strSQL &= ",J0106"                                             'J91 (R)
                            strSQL &= ",J0108"                                             'J93 (R)
                            strSQL &= ",J0109"                                             'J94 (R)
                            strSQL &= ",J0111"                                             'J96 (R)
                            strSQL &= ",J0112"                                             'J97 (R)
                            strSQL &= ",J0113"                                             'J98 (R)
                            strSQL &= ",J0115"                                             'J100 (R)
                            strSQL &= ",J0116"                                             'J101 (R)
                            strSQL &= ",J0118"                                             'J103 (R)
                            strSQL &= ",J0119"                                             'J104 (R)
                            strSQL &= ",J0121"                                             'J106 (R)
                            strSQL &= ",J0122"                                             'J107 (R)
                            '以下、第２階層
                            strSQL &= ",J0131"                                             'J110sub (R)
                            ' These are the second-tier columns J0131 to J0193, 39 names including
                            ' the jumps to J0161 and J0191. They are matched by indexes 0 to 38 of
                            ' the second companion array.
                            strSQL &= ",J0132"                                             'J111sub (R)
                            strSQL &= ",J0133"                                             'J112sub (R)
                            strSQL &= ",J0135"                                             'J114sub (R)
                            strSQL &= ",J0136"                                             'J115sub (R)
                            strSQL &= ",J0137"                                             'J116sub (R)
                            strSQL &= ",J0138"                                             'J117sub (R)
                            strSQL &= ",J0139"                                             'J118sub (R)
                            strSQL &= ",J0141"                                             'J120sub (R)
                            strSQL &= ",J0142"                                             'J121sub (R)
                            strSQL &= ",J0143"                                             'J122sub (R)
                            strSQL &= ",J0145"                                             'J124sub (R)
                            strSQL &= ",J0146"                                             'J125sub (R)
                            strSQL &= ",J0147"                                             'J126sub (R)
                            strSQL &= ",J0148"                                             'J127sub (R)
                            strSQL &= ",J0149"                                             'J128sub (R)
                            strSQL &= ",J0151"                                             'J130sub (R)
                            strSQL &= ",J0152"                                             'J131sub (R)
                            strSQL &= ",J0161"                                             'J134sub (R)
                            strSQL &= ",J0162"                                             'J135sub (R)
                            strSQL &= ",J0163"                                             'J136sub (R)
                            strSQL &= ",J0165"                                             'J138sub (R)
                            strSQL &= ",J0166"                                             'J139sub (R)
                            strSQL &= ",J0167"                                             'J140sub (R)
                            strSQL &= ",J0168"                                             'J141sub (R)
                            strSQL &= ",J0169"                                             'J142sub (R)
                            strSQL &= ",J0171"                                             'J144sub (R)
                            strSQL &= ",J0172"                                             'J145sub (R)
                            strSQL &= ",J0173"                                             'J146sub (R)
                            strSQL &= ",J0175"                                             'J148sub (R)
                            strSQL &= ",J0176"                                             'J149sub (R)
                            strSQL &= ",J0177"                                             'J150sub (R)
                            strSQL &= ",J0178"                                             'J151sub (R)
                            strSQL &= ",J0179"                                             'J152sub (R)
                            strSQL &= ",J0181"                                             'J154sub (R)
                            strSQL &= ",J0182"                                             'J155sub (R)
                            strSQL &= ",J0191"                                             'J158sub (R)
                            strSQL &= ",J0192"                                             'J159sub (R)
                            strSQL &= ",J0193"                                             'J160sub (R)
                            '以下、作成情報
                            strSQL &= ",SEL"                                               'SEL
                            ' SEL and CDATE close the column list, and the value list ends with 0
                            ' and today's date in the same order.
                            strSQL &= ",CDATE"                                             '作成日付
                            ' This closes the names and opens the values. The first value, the
                            ' quoted NENDO, likewise has no leading comma.
                            strSQL &= ") Values  ("
                            ' NENDO is the same quoted date text the UPDATE writes. TUKI is null,
                            ' and TCD and HCD use the same Val-derived forms as in the UPDATE, so
                            ' an inserted row holds exactly what a later UPDATE would write.
                            strSQL &= " '" & Nendo & "'"                                        '年度
                            strSQL &= ", null"                                                     '月
                            strSQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)                                   '都道府県保険者番号
                            strSQL &= "," & Val(JISYFDW2(2, c1)).ToString("000")                '保険者番号
                            ' DIV is appended as the characters 00, the same value the UPDATE
                            ' writes as a literal, and it agrees with CHKKEY's trailing "00".
                            strSQL &= "," & "00"                                               '内訳項目
                            ' CHKKEY is quoted with doubled quotes exactly as in the UPDATE's
                            ' WHERE clause. The next run's UPDATE then finds this row instead of
                            ' inserting a second one.
                            strSQL &= ",'" & itemCHKKEY.Replace("'", "''") & "'"
                            '以下、介護給付費等実績分
                            strSQL &= "," & Val(ifd(0)) / 100000000                             'J01
                            ' The J01 value just before this line is divided by 100000000, like
                            ' J0001 in the UPDATE. From here on, each value is Val of the next ifd
                            ' cell, in the order of the column names.
                            strSQL &= "," & Val(ifd(1))                                         'J02
                            strSQL &= "," & Val(ifd(2))                                         'J03
                            strSQL &= "," & Val(ifd(3))                                         'J04
                            strSQL &= "," & Val(ifd(4))                                         'J06
                            strSQL &= "," & Val(ifd(5))                                         'J07
                            strSQL &= "," & Val(ifd(6))                                         'J08
                            strSQL &= "," & Val(ifd(7))                                         'J09
                            strSQL &= "," & Val(ifd(8))                                         'J10
                            strSQL &= "," & Val(ifd(9))                                         'J12
                            strSQL &= "," & Val(ifd(10))                                        'J13
                            strSQL &= "," & Val(ifd(11))                                        'J14
                            strSQL &= "," & Val(ifd(12))                                        'J16
                            strSQL &= "," & Val(ifd(13))                                        'J17
                            strSQL &= "," & Val(ifd(14))                                        'J18
                            strSQL &= "," & Val(ifd(15))                                        'J19
                            strSQL &= "," & Val(ifd(16))                                        'J20
                            strSQL &= "," & Val(ifd(17))                                        'J22
                            strSQL &= "," & Val(ifd(18))                                        'J23
                            strSQL &= "," & Val(ifd(19))                                        'J24
                            strSQL &= "," & Val(ifd(20))                                        'J26
                            strSQL &= "," & Val(ifd(21))                                        'J27
                            strSQL &= "," & Val(ifd(22))                                        'J28
                            strSQL &= "," & Val(ifd(23))                                        'J29
                            strSQL &= "," & Val(ifd(24))                                        'J30
                            strSQL &= "," & Val(ifd(25))                                        'J32
                            strSQL &= "," & Val(ifd(26))                                        'J33
                            strSQL &= "," & Val(ifd(27))                                        'J34
                            strSQL &= "," & Val(ifd(28))                                        'J36
                            strSQL &= "," & Val(ifd(29))                                        'J37
                            strSQL &= "," & Val(ifd(30))                                        'J38
                            strSQL &= "," & Val(ifd(31))                                        'J39
                            strSQL &= "," & Val(ifd(32))                                        'J40
                            strSQL &= "," & Val(ifd(33))                                        'J42
                            strSQL &= "," & Val(ifd(34))                                        'J43
                            strSQL &= "," & Val(ifd(35))                                        'J44
                            strSQL &= "," & Val(ifd(36))                                        'J46
                            strSQL &= "," & Val(ifd(37))                                        'J47
                            strSQL &= "," & Val(ifd(38))                                        'J48
                            strSQL &= "," & Val(ifd(39))                                        'J49
                            strSQL &= "," & Val(ifd(40))                                        'J50
                            strSQL &= "," & Val(ifd(41))                                        'J52
                            ' ifd(42) is the last record cell, and its position must match J0062,
                            ' the last name in the first data block of the column list.
                            strSQL &= "," & Val(ifd(42))                                        'J53
                            '以下、第１階層
                            strSQL &= "," & Val(dataJSEI011(0))                                 'J56 (R)
                            ' These are the first companion values, indexes 0 to 36, in the order
                            ' of the J0071 to J0122 names.
                            strSQL &= "," & Val(dataJSEI011(1))                                 'J57 (R)
                            strSQL &= "," & Val(dataJSEI011(2))                                 'J58 (R)
                            strSQL &= "," & Val(dataJSEI011(3))                                 'J60 (R)
                            strSQL &= "," & Val(dataJSEI011(4))                                 'J61 (R)
                            strSQL &= "," & Val(dataJSEI011(5))                                 'J63 (R)
                            strSQL &= "," & Val(dataJSEI011(6))                                 'J64 (R)
                            strSQL &= "," & Val(dataJSEI011(7))                                 'J66 (R)
                            strSQL &= "," & Val(dataJSEI011(8))                                 'J67 (R)
                            strSQL &= "," & Val(dataJSEI011(9))                                 'J68 (R)
                            strSQL &= "," & Val(dataJSEI011(10))                                'J70 (R)
                            strSQL &= "," & Val(dataJSEI011(11))                                'J71 (R)
                            strSQL &= "," & Val(dataJSEI011(12))                                'J73 (R)
                            strSQL &= "," & Val(dataJSEI011(13))                                'J74 (R)
                            strSQL &= "," & Val(dataJSEI011(14))                                'J76 (R)
                            strSQL &= "," & Val(dataJSEI011(15))                                'J77 (R)
                            strSQL &= "," & Val(dataJSEI011(16))                                'J78 (R)
                            strSQL &= "," & Val(dataJSEI011(17))                                'J80 (R)
                            strSQL &= "," & Val(dataJSEI011(18))                                'J81 (R)
                            strSQL &= "," & Val(dataJSEI011(19))                                'J83 (R)
                            strSQL &= "," & Val(dataJSEI011(20))                                'J84 (R)
                            strSQL &= "," & Val(dataJSEI011(21))                                'J86 (R)
                            strSQL &= "," & Val(dataJSEI011(22))                                'J87 (R)
                            strSQL &= "," & Val(dataJSEI011(23))                                'J88 (R)
                            strSQL &= "," & Val(dataJSEI011(24))                                'J90 (R)
                            strSQL &= "," & Val(dataJSEI011(25))                                'J91 (R)
                            strSQL &= "," & Val(dataJSEI011(26))                                'J93 (R)
                            strSQL &= "," & Val(dataJSEI011(27))                                'J94 (R)
                            strSQL &= "," & Val(dataJSEI011(28))                                'J96 (R)
                            strSQL &= "," & Val(dataJSEI011(29))                                'J97 (R)
                            strSQL &= "," & Val(dataJSEI011(30))                                'J98 (R)
                            strSQL &= "," & Val(dataJSEI011(31))                                'J100 (R)
                            strSQL &= "," & Val(dataJSEI011(32))                                'J101 (R)
                            strSQL &= "," & Val(dataJSEI011(33))                                'J103 (R)
                            strSQL &= "," & Val(dataJSEI011(34))                                'J104 (R)
                            strSQL &= "," & Val(dataJSEI011(35))                                'J106 (R)
                            strSQL &= "," & Val(dataJSEI011(36))                                'J107 (R)
                            '以下、第２階層
                            strSQL &= "," & Val(dataJSEI012(0))                                 'J110sub (R)
                            ' These are the second companion values, indexes 0 to 38, in the order
                            ' of the J0131 to J0193 names. Index 18 goes to J0161 and index 36 to
                            ' J0191, as in the UPDATE.
                            strSQL &= "," & Val(dataJSEI012(1))                                 'J111sub (R)
                            strSQL &= "," & Val(dataJSEI012(2))                                 'J112sub (R)
                            strSQL &= "," & Val(dataJSEI012(3))                                 'J114sub (R)
                            strSQL &= "," & Val(dataJSEI012(4))                                 'J115sub (R)
                            strSQL &= "," & Val(dataJSEI012(5))                                 'J116sub (R)
                            strSQL &= "," & Val(dataJSEI012(6))                                 'J117sub (R)
                            strSQL &= "," & Val(dataJSEI012(7))                                 'J118sub (R)
                            strSQL &= "," & Val(dataJSEI012(8))                                 'J120sub (R)
                            strSQL &= "," & Val(dataJSEI012(9))                                 'J121sub (R)
                            strSQL &= "," & Val(dataJSEI012(10))                                'J122sub (R)
                            strSQL &= "," & Val(dataJSEI012(11))                                'J124sub (R)
                            strSQL &= "," & Val(dataJSEI012(12))                                'J125sub (R)
                            strSQL &= "," & Val(dataJSEI012(13))                                'J126sub (R)
                            strSQL &= "," & Val(dataJSEI012(14))                                'J127sub (R)
                            strSQL &= "," & Val(dataJSEI012(15))                                'J128sub (R)
                            strSQL &= "," & Val(dataJSEI012(16))                                'J130sub (R)
                            strSQL &= "," & Val(dataJSEI012(17))                                'J131sub (R)
                            strSQL &= "," & Val(dataJSEI012(18))                                'J134sub (R)
                            strSQL &= "," & Val(dataJSEI012(19))                                'J135sub (R)
                            strSQL &= "," & Val(dataJSEI012(20))                                'J136sub (R)
                            strSQL &= "," & Val(dataJSEI012(21))                                'J138sub (R)
                            strSQL &= "," & Val(dataJSEI012(22))                                'J139sub (R)
                            strSQL &= "," & Val(dataJSEI012(23))                                'J140sub (R)
                            strSQL &= "," & Val(dataJSEI012(24))                                'J141sub (R)
                            strSQL &= "," & Val(dataJSEI012(25))                                'J142sub (R)
                            strSQL &= "," & Val(dataJSEI012(26))                                'J144sub (R)
                            strSQL &= "," & Val(dataJSEI012(27))                                'J145sub (R)
                            strSQL &= "," & Val(dataJSEI012(28))                                'J146sub (R)
                            strSQL &= "," & Val(dataJSEI012(29))                                'J148sub (R)
                            strSQL &= "," & Val(dataJSEI012(30))                                'J149sub (R)
                            strSQL &= "," & Val(dataJSEI012(31))                                'J150sub (R)
                            strSQL &= "," & Val(dataJSEI012(32))                                'J151sub (R)
                            strSQL &= "," & Val(dataJSEI012(33))                                'J152sub (R)
                            strSQL &= "," & Val(dataJSEI012(34))                                'J154sub (R)
                            strSQL &= "," & Val(dataJSEI012(35))                                'J155sub (R)
                            strSQL &= "," & Val(dataJSEI012(36))                                'J158sub (R)
                            strSQL &= "," & Val(dataJSEI012(37))                                'J159sub (R)
                            ' J0193's value is divided by 100000000 here as in the UPDATE, so
                            ' 300000000 becomes 3.
                            strSQL &= "," & Val(dataJSEI012(38)) / 100000000                    'J160sub (R)
                            '以下、作成情報
                            strSQL &= "," & "0"                                                'SEL
                            ' CDATE gets today's date as culture-formatted text, the same as the
                            ' UPDATE writes.
                            strSQL &= ", '" & Date.Today & "'"                                 '作成日付
                            ' The statement now holds 6 key values, 43 record values, 37 and 39
                            ' companion values, and SEL and CDATE. That is 127 values in all,
                            ' matching the 127 names in the column list.
                            strSQL &= ")"

                            Dim ret As Integer = CInt(dbj.ExecuteSql5(strSQL))
                        End If

                    End If
                End If

            Next

        Catch ex As Exception
            ' Any exception from parsing, indexing or the database calls is wrapped in a new
            ' Exception whose message starts with "DJIY08022 ". Its InnerException keeps the
            ' original error. The columns after the failing one are not processed.
            Throw New Exception("DJIY08022 " & ex.Message, ex)
        End Try
        ' This is reached only after the loop ends, either at the first blank year cell or after
        ' the last column. True therefore means the scan completed, not that any row was written.
        F = True
        Return F

    End Function

#End Region

End Class
