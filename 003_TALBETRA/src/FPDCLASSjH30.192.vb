' Copies rows of form Y07041, record type 01, from the shared two-dimensional array JISYFDW2 into
' table JISY0814, one database row per year and insurer, identified by CHKKEY. DJIY07041 walks the
' array row by row. It keeps rows whose year lies between the two bounds and whose HCD passes the
' ワーク有 check against 保険者マスタ. For each kept row it fetches the matching REC=02 and REC=03 value
' sets through ワーク参照1. Each kept row is written with an UPDATE on CHKKEY, and the same values are
' inserted when the update reports no rows. Option Strict Off is relied on: a parsed Date is
' stored in a String, and strings are compared with >= and <=.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Partial Public Class FPDCLASSjH30
    '------------------------------------------------------------------------------------
    '   受領データ（データ要素テーブルセット）
    '------------------------------------------------------------------------------------
    Public Function DJIY07041(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '---------------------------------------------------------
        Dim wRET As Boolean = False
        ' Any exception from parsing, the lookups or the database is wrapped with the method name
        ' and rethrown, so the caller gets False only when JISYFDW2 is Nothing; every other
        ' failure arrives as an exception.
        Try
            ' With no array to read, nothing is written and False is returned; this is the only
            ' path that returns False.
            If JISYFDW2 Is Nothing Then
                wRET = False
                Return wRET
            Else
                ' wid holds each SQL statement in turn; it is reset before the update and again
                ' before the insert.
                Dim wid As String = ""
                ' JISYFDW2 is indexed (field, row): dimension 1 counts rows, and dimension 0 holds
                ' the fields, of which 0 to 87 are read here.
                For row1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose field 0 is Nothing or empty ends the scan, so any filled
                    ' rows after it are never processed.
                    If JISYFDW2(0, row1) Is Nothing OrElse JISYFDW2(0, row1) = "" Then
                        Exit For
                    End If

                    ' Fields 8 to 87 are gathered into DATA, 80 values in all; DATA(0) to DATA(43)
                    ' are the ones written below, in order, to J0001 through J0063.
                    Dim DATA() As String = {JISYFDW2(8, row1), JISYFDW2(9, row1), JISYFDW2(10, row1), JISYFDW2(11, row1), JISYFDW2(12, row1),
                                            JISYFDW2(13, row1), JISYFDW2(14, row1), JISYFDW2(15, row1), JISYFDW2(16, row1), JISYFDW2(17, row1),
                                            JISYFDW2(18, row1), JISYFDW2(19, row1), JISYFDW2(20, row1), JISYFDW2(21, row1), JISYFDW2(22, row1),
                                            JISYFDW2(23, row1), JISYFDW2(24, row1), JISYFDW2(25, row1), JISYFDW2(26, row1), JISYFDW2(27, row1),
                                            JISYFDW2(28, row1), JISYFDW2(29, row1), JISYFDW2(30, row1), JISYFDW2(31, row1), JISYFDW2(32, row1),
                                            JISYFDW2(33, row1), JISYFDW2(34, row1), JISYFDW2(35, row1), JISYFDW2(36, row1), JISYFDW2(37, row1),
                                            JISYFDW2(38, row1), JISYFDW2(39, row1), JISYFDW2(40, row1), JISYFDW2(41, row1), JISYFDW2(42, row1),
                                            JISYFDW2(43, row1), JISYFDW2(44, row1), JISYFDW2(45, row1), JISYFDW2(46, row1), JISYFDW2(47, row1),
                                            JISYFDW2(48, row1), JISYFDW2(49, row1), JISYFDW2(50, row1), JISYFDW2(51, row1), JISYFDW2(52, row1),
                                            JISYFDW2(53, row1), JISYFDW2(54, row1), JISYFDW2(55, row1), JISYFDW2(56, row1), JISYFDW2(57, row1),
                                            JISYFDW2(58, row1), JISYFDW2(59, row1), JISYFDW2(60, row1), JISYFDW2(61, row1), JISYFDW2(62, row1),
                                            JISYFDW2(63, row1), JISYFDW2(64, row1), JISYFDW2(65, row1), JISYFDW2(66, row1), JISYFDW2(67, row1),
                                            JISYFDW2(68, row1), JISYFDW2(69, row1), JISYFDW2(70, row1), JISYFDW2(71, row1), JISYFDW2(72, row1),
                                            JISYFDW2(73, row1), JISYFDW2(74, row1), JISYFDW2(75, row1), JISYFDW2(76, row1), JISYFDW2(77, row1),
                                            JISYFDW2(78, row1), JISYFDW2(79, row1), JISYFDW2(80, row1), JISYFDW2(81, row1), JISYFDW2(82, row1),
                                            JISYFDW2(83, row1), JISYFDW2(84, row1), JISYFDW2(85, row1), JISYFDW2(86, row1), JISYFDW2(87, row1)}

                    ' Field 0 is read as a count of years after 2000 and padded to eight-digit
                    ' yyyyMMdd text for 1 January. Example: "18" gives 2018 and "20180101". Val
                    ' turns non-numeric text into 0, which gives "20000101".
                    Dim wDNENDO As String = (Val(JISYFDW2(0, row1)) + 2000).ToString("0000") + "0101"
                    ' The text is split into "2018/01/01" and parsed. Assigning the Date to a
                    ' String converts it with the current culture's date format, so the exact text
                    ' of wNENDO, and the string comparisons next, depend on that culture.
                    Dim wNENDO As String = Date.Parse(wDNENDO.Substring(0, 4) + "/" + wDNENDO.Substring(4, 2) + "/" + wDNENDO.Substring(6, 2))
                    ' Rows are kept only for form Y07041 with field 3 equal to "01". The year
                    ' bounds are compared as strings, not dates, so the caller must pass them in
                    ' the same text format as wNENDO. And evaluates every condition without
                    ' short-circuiting.
                    If JISYFDW2(7, row1) = "Y07041" And JISYFDW2(3, row1) = "01" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                        ' The prefecture number comes from the parameter, not from the row. It
                        ' goes into CHKKEY and TCD, while the lookups further down filter on the
                        ' row's own field 1.
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV is fixed at "00" for every row, and the same literal is written to
                        ' the DIV column in both statements.
                        Dim wDIV As String = "00"
                        ' The key is the year, six zeros, the prefecture number, the HCD from
                        ' column 2 as three digits, then DIV. Example: year 2018, prefecture "13"
                        ' and HCD "005" give "20180000001300500". "5" and "005" produce the same
                        ' key.
                        Dim wCHKKEY As String = Date.Parse(wNENDO).ToString("yyyy") + "000000" + wTCD + Val(JISYFDW2(2, row1)).ToString("000") + Integer.Parse(wDIV).ToString("00")

                        '表示対象者のとき
                        If ワーク有(JISYFDW2(2, row1), "保険者マスタ", "HCD", "SEL=1") = True Then
                            '集計済取得
                            Dim s受診状況() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041 AND REC=02 AND NENDO=" & JISYFDW2(0, row1) & " AND TCD=" & JISYFDW2(1, row1) & " AND HCD=" & JISYFDW2(2, row1), row1 + 1)
                            ' Both lookups use the row's raw fields 0, 1 and 2 in their filters
                            ' and pass row1 + 1 as the last argument. s受診状況 (REC=02) is read at
                            ' indexes 0 to 37 and s後期高齢性状 (REC=03) at indexes 0 to 38 below, so
                            ' each returned array needs at least that many elements or the
                            ' indexing throws.
                            Dim s後期高齢性状() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041 AND REC=03 AND NENDO=" & JISYFDW2(0, row1) & " AND TCD=" & JISYFDW2(1, row1) & " AND HCD=" & JISYFDW2(2, row1), row1 + 1)

                            ' The update sets every column, key columns included, to the values
                            ' the insert below would use, so running again for the same CHKKEY
                            ' overwrites the earlier row.
                            wid = ""
                            wid += "UPDATE JISY0814"
                            wid += "   SET "
                            wid += "NENDO = '" & wNENDO & "'"
                            wid += ",TUKI = null"
                            ' TCD is written unquoted as a number, so "13" becomes 13 and a
                            ' leading zero is lost, as in "07" becoming 7.
                            wid += ",TCD = " & Val(wTCD)
                            ' HCD is written unquoted as three-digit text, e.g. "5" gives 005,
                            ' matching the digits used inside CHKKEY.
                            wid += ",HCD = " & Val(JISYFDW2(2, row1)).ToString("000")
                            wid += ",DIV = " & "00"
                            ' Doubling any single quote, for instance one in the caller's
                            ' prefecture text, keeps the key inside a single SQL string literal.
                            wid += ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' DATA(0) is divided by 100,000,000 before storing; example:
                            ' "250000000" is stored as 2.5. The quotient is a Double concatenated
                            ' as text.
                            wid += ",J0001 = " & (Val(DATA(0)) / 100000000)
                            ' The remaining DATA values go in unscaled. Val reads only a leading
                            ' number, so "12abc" gives 12 and an empty value gives 0.
                            wid += ",J0011 = " & Val(DATA(1))
                            wid += ",J0012 = " & Val(DATA(2))
                            wid += ",J0013 = " & Val(DATA(3))
                            wid += ",J0015 = " & Val(DATA(4))
                            wid += ",J0016 = " & Val(DATA(5))
                            wid += ",J0017 = " & Val(DATA(6))
                            wid += ",J0018 = " & Val(DATA(7))
                            wid += ",J0019 = " & Val(DATA(8))
                            wid += ",J0021 = " & Val(DATA(9))
                            wid += ",J0022 = " & Val(DATA(10))
                            wid += ",J0023 = " & Val(DATA(11))
                            wid += ",J0025 = " & Val(DATA(12))
                            wid += ",J0026 = " & Val(DATA(13))
                            wid += ",J0027 = " & Val(DATA(14))
                            wid += ",J0028 = " & Val(DATA(15))
                            wid += ",J0029 = " & Val(DATA(16))
                            wid += ",J0031 = " & Val(DATA(17))
                            wid += ",J0032 = " & Val(DATA(18))
                            wid += ",J0033 = " & Val(DATA(19))
                            wid += ",J0035 = " & Val(DATA(20))
                            wid += ",J0036 = " & Val(DATA(21))
                            wid += ",J0037 = " & Val(DATA(22))
                            wid += ",J0038 = " & Val(DATA(23))
                            wid += ",J0039 = " & Val(DATA(24))
                            wid += ",J0041 = " & Val(DATA(25))
                            wid += ",J0042 = " & Val(DATA(26))
                            wid += ",J0043 = " & Val(DATA(27))
                            wid += ",J0045 = " & Val(DATA(28))
                            wid += ",J0046 = " & Val(DATA(29))
                            wid += ",J0047 = " & Val(DATA(30))
                            wid += ",J0048 = " & Val(DATA(31))
                            wid += ",J0049 = " & Val(DATA(32))
                            wid += ",J0051 = " & Val(DATA(33))
                            wid += ",J0052 = " & Val(DATA(34))
                            wid += ",J0053 = " & Val(DATA(35))
                            wid += ",J0055 = " & Val(DATA(36))
                            wid += ",J0056 = " & Val(DATA(37))
                            wid += ",J0057 = " & Val(DATA(38))
                            wid += ",J0058 = " & Val(DATA(39))
                            wid += ",J0059 = " & Val(DATA(40))
                            wid += ",J0061 = " & Val(DATA(41))
                            wid += ",J0062 = " & Val(DATA(42))
                            wid += ",J0063 = " & Val(DATA(43))


                            ' J0071 onward take the REC=02 values in array order. The column
                            ' numbers skip some values (there is no J0074, J0077 or J0080), so
                            ' position in the array, not the column name, decides which value
                            ' lands where.
                            wid += ",J0071 = " & Val(s受診状況(0))
                            wid += ",J0072 = " & Val(s受診状況(1))
                            wid += ",J0073 = " & Val(s受診状況(2))
                            wid += ",J0075 = " & Val(s受診状況(3))
                            wid += ",J0076 = " & Val(s受診状況(4))
                            wid += ",J0078 = " & Val(s受診状況(5))
                            wid += ",J0079 = " & Val(s受診状況(6))
                            wid += ",J0081 = " & Val(s受診状況(7))
                            wid += ",J0082 = " & Val(s受診状況(8))
                            wid += ",J0083 = " & Val(s受診状況(9))
                            wid += ",J0085 = " & Val(s受診状況(10))
                            wid += ",J0086 = " & Val(s受診状況(11))
                            wid += ",J0088 = " & Val(s受診状況(12))
                            wid += ",J0089 = " & Val(s受診状況(13))
                            wid += ",J0091 = " & Val(s受診状況(14))
                            wid += ",J0092 = " & Val(s受診状況(15))
                            wid += ",J0093 = " & Val(s受診状況(16))
                            wid += ",J0095 = " & Val(s受診状況(17))
                            wid += ",J0096 = " & Val(s受診状況(18))
                            wid += ",J0098 = " & Val(s受診状況(19))
                            wid += ",J0099 = " & Val(s受診状況(20))
                            wid += ",J0101 = " & Val(s受診状況(21))
                            wid += ",J0102 = " & Val(s受診状況(22))
                            wid += ",J0103 = " & Val(s受診状況(23))
                            wid += ",J0105 = " & Val(s受診状況(24))
                            wid += ",J0106 = " & Val(s受診状況(25))
                            wid += ",J0108 = " & Val(s受診状況(26))
                            wid += ",J0109 = " & Val(s受診状況(27))
                            wid += ",J0111 = " & Val(s受診状況(28))
                            wid += ",J0112 = " & Val(s受診状況(29))
                            wid += ",J0113 = " & Val(s受診状況(30))
                            wid += ",J0115 = " & Val(s受診状況(31))
                            wid += ",J0116 = " & Val(s受診状況(32))
                            wid += ",J0118 = " & Val(s受診状況(33))
                            wid += ",J0119 = " & Val(s受診状況(34))
                            wid += ",J0121 = " & Val(s受診状況(35))
                            wid += ",J0122 = " & Val(s受診状況(36))
                            wid += ",J0123 = " & Val(s受診状況(37))


                            ' J0131 onward take the REC=03 values in array order, from index 0 up
                            ' to 38.
                            wid += ",J0131 = " & Val(s後期高齢性状(0))
                            wid += ",J0132 = " & Val(s後期高齢性状(1))
                            wid += ",J0133 = " & Val(s後期高齢性状(2))
                            wid += ",J0135 = " & Val(s後期高齢性状(3))
                            wid += ",J0136 = " & Val(s後期高齢性状(4))
                            wid += ",J0137 = " & Val(s後期高齢性状(5))
                            wid += ",J0138 = " & Val(s後期高齢性状(6))
                            wid += ",J0139 = " & Val(s後期高齢性状(7))
                            wid += ",J0141 = " & Val(s後期高齢性状(8))
                            wid += ",J0142 = " & Val(s後期高齢性状(9))
                            wid += ",J0143 = " & Val(s後期高齢性状(10))
                            wid += ",J0145 = " & Val(s後期高齢性状(11))
                            wid += ",J0146 = " & Val(s後期高齢性状(12))
                            wid += ",J0147 = " & Val(s後期高齢性状(13))
                            wid += ",J0148 = " & Val(s後期高齢性状(14))
                            wid += ",J0149 = " & Val(s後期高齢性状(15))
                            wid += ",J0151 = " & Val(s後期高齢性状(16))
                            wid += ",J0152 = " & Val(s後期高齢性状(17))
                            wid += ",J0161 = " & Val(s後期高齢性状(18))
                            wid += ",J0162 = " & Val(s後期高齢性状(19))
                            wid += ",J0163 = " & Val(s後期高齢性状(20))
                            wid += ",J0165 = " & Val(s後期高齢性状(21))
                            wid += ",J0166 = " & Val(s後期高齢性状(22))
                            wid += ",J0167 = " & Val(s後期高齢性状(23))
                            wid += ",J0168 = " & Val(s後期高齢性状(24))
                            wid += ",J0169 = " & Val(s後期高齢性状(25))
                            wid += ",J0171 = " & Val(s後期高齢性状(26))
                            wid += ",J0172 = " & Val(s後期高齢性状(27))
                            wid += ",J0173 = " & Val(s後期高齢性状(28))
                            wid += ",J0175 = " & Val(s後期高齢性状(29))
                            wid += ",J0176 = " & Val(s後期高齢性状(30))
                            wid += ",J0177 = " & Val(s後期高齢性状(31))
                            wid += ",J0178 = " & Val(s後期高齢性状(32))
                            wid += ",J0179 = " & Val(s後期高齢性状(33))
                            wid += ",J0181 = " & Val(s後期高齢性状(34))
                            wid += ",J0182 = " & Val(s後期高齢性状(35))
                            wid += ",J0191 = " & Val(s後期高齢性状(36))
                            wid += ",J0192 = " & Val(s後期高齢性状(37))
                            ' The last REC=03 value, index 38, is scaled down by 100,000,000 like
                            ' J0001.
                            wid += ",J0193 = " & (Val(s後期高齢性状(38)) / 100000000)

                            ' Every written row gets SEL = 0, whether it was updated or inserted.
                            wid += ",SEL = 0"

                            ' Concatenating CDate(Date.Today) gives today's date, quoted, in the
                            ' current culture's format; Today has no time part, so only the date
                            ' appears.
                            wid += ",CDATE = '" & CDate(Date.Today) & "'"


                            wid += " WHERE "
                            ' The update matches on CHKKEY alone, so every row carrying this key
                            ' receives these values.
                            wid += "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                            ' The return of ExecuteSql5 is treated as the number of rows changed;
                            ' the insert below runs when it is zero or less.
                            Dim reccnt5 As Integer = dbj.ExecuteSql5(wid)

                            ' Zero or less means no row had this CHKKEY, so the row is inserted
                            ' instead.
                            If reccnt5 <= 0 Then
                                wid = ""
                                wid += "Insert Into JISY0814"
                                wid += "  ("
                                wid += "NENDO"
                                wid += ",TUKI"
                                wid += ",TCD"
                                wid += ",HCD"
                                wid += ",DIV"
                                wid += ",CHKKEY"


                                ' These three column lists must keep the same order and count as
                                ' the values appended below: 44 DATA values, then 38 REC=02
                                ' values, then 39 REC=03 values.
                                wid += ",J0001,J0011,J0012,J0013,J0015,J0016,J0017,J0018,J0019,J0021,J0022,J0023,J0025,J0026,J0027,J0028,J0029,J0031,J0032,J0033,J0035,J0036,J0037,J0038,J0039,J0041,J0042,J0043,J0045,J0046,J0047,J0048,J0049,J0051,J0052,J0053,J0055,J0056,J0057,J0058,J0059,J0061,J0062,J0063"
                                wid += ",J0071,J0072,J0073,J0075,J0076,J0078,J0079,J0081,J0082,J0083,J0085,J0086,J0088,J0089,J0091,J0092,J0093,J0095,J0096,J0098,J0099,J0101,J0102,J0103,J0105,J0106,J0108,J0109,J0111,J0112,J0113,J0115,J0116,J0118,J0119,J0121,J0122,J0123"
                                wid += ",J0131,J0132,J0133,J0135,J0136,J0137,J0138,J0139,J0141,J0142,J0143,J0145,J0146,J0147,J0148,J0149,J0151,J0152,J0161,J0162,J0163,J0165,J0166,J0167,J0168,J0169,J0171,J0172,J0173,J0175,J0176,J0177,J0178,J0179,J0181,J0182,J0191,J0192,J0193"
                                wid += ",SEL,CDATE"
                                wid += ") Values  ("
                                ' The values repeat the update's conversions exactly, so an
                                ' inserted row and an updated row built from the same input hold
                                ' the same data.
                                wid += " " + "'" + wNENDO + "'"
                                ' TUKI is null in both statements.
                                wid += ", null"
                                wid += "," & Val(wTCD)
                                wid += "," & Val(JISYFDW2(2, row1)).ToString("000")
                                wid += "," & "00"
                                wid += ",'" & wCHKKEY.Replace("'", "''") & "'"


                                ' This uses the same scaling as J0001 in the update: divided by
                                ' 100,000,000.
                                wid += "," & (Val(DATA(0)) / 100000000)
                                wid += "," & Val(DATA(1))
                                wid += "," & Val(DATA(2))
                                wid += "," & Val(DATA(3))
                                wid += "," & Val(DATA(4))
                                wid += "," & Val(DATA(5))
                                wid += "," & Val(DATA(6))
                                wid += "," & Val(DATA(7))
                                wid += "," & Val(DATA(8))
                                wid += "," & Val(DATA(9))
                                wid += "," & Val(DATA(10))
                                wid += "," & Val(DATA(11))
                                wid += "," & Val(DATA(12))
                                wid += "," & Val(DATA(13))
                                wid += "," & Val(DATA(14))
                                wid += "," & Val(DATA(15))
                                wid += "," & Val(DATA(16))
                                wid += "," & Val(DATA(17))
                                wid += "," & Val(DATA(18))
                                wid += "," & Val(DATA(19))
                                wid += "," & Val(DATA(20))
                                wid += "," & Val(DATA(21))
                                wid += "," & Val(DATA(22))
                                wid += "," & Val(DATA(23))
                                wid += "," & Val(DATA(24))
                                wid += "," & Val(DATA(25))
                                wid += "," & Val(DATA(26))
                                wid += "," & Val(DATA(27))
                                wid += "," & Val(DATA(28))
                                wid += "," & Val(DATA(29))
                                wid += "," & Val(DATA(30))
                                wid += "," & Val(DATA(31))
                                wid += "," & Val(DATA(32))
                                wid += "," & Val(DATA(33))
                                wid += "," & Val(DATA(34))
                                wid += "," & Val(DATA(35))
                                wid += "," & Val(DATA(36))
                                wid += "," & Val(DATA(37))
                                wid += "," & Val(DATA(38))
                                wid += "," & Val(DATA(39))
                                wid += "," & Val(DATA(40))
                                wid += "," & Val(DATA(41))
                                wid += "," & Val(DATA(42))
                                wid += "," & Val(DATA(43))


                                ' These are the REC=02 values, indexes 0 to 37, in the order of
                                ' the second column list.
                                wid += "," & Val(s受診状況(0))
                                wid += "," & Val(s受診状況(1))
                                wid += "," & Val(s受診状況(2))
                                wid += "," & Val(s受診状況(3))
                                wid += "," & Val(s受診状況(4))
                                wid += "," & Val(s受診状況(5))
                                wid += "," & Val(s受診状況(6))
                                wid += "," & Val(s受診状況(7))
                                wid += "," & Val(s受診状況(8))
                                wid += "," & Val(s受診状況(9))
                                wid += "," & Val(s受診状況(10))
                                wid += "," & Val(s受診状況(11))
                                wid += "," & Val(s受診状況(12))
                                wid += "," & Val(s受診状況(13))
                                wid += "," & Val(s受診状況(14))
                                wid += "," & Val(s受診状況(15))
                                wid += "," & Val(s受診状況(16))
                                wid += "," & Val(s受診状況(17))
                                wid += "," & Val(s受診状況(18))
                                wid += "," & Val(s受診状況(19))
                                wid += "," & Val(s受診状況(20))
                                wid += "," & Val(s受診状況(21))
                                wid += "," & Val(s受診状況(22))
                                wid += "," & Val(s受診状況(23))
                                wid += "," & Val(s受診状況(24))
                                wid += "," & Val(s受診状況(25))
                                wid += "," & Val(s受診状況(26))
                                wid += "," & Val(s受診状況(27))
                                wid += "," & Val(s受診状況(28))
                                wid += "," & Val(s受診状況(29))
                                wid += "," & Val(s受診状況(30))
                                wid += "," & Val(s受診状況(31))
                                wid += "," & Val(s受診状況(32))
                                wid += "," & Val(s受診状況(33))
                                wid += "," & Val(s受診状況(34))
                                wid += "," & Val(s受診状況(35))
                                wid += "," & Val(s受診状況(36))
                                wid += "," & Val(s受診状況(37))


                                ' These are the REC=03 values, indexes 0 to 38, in the order of
                                ' the third column list.
                                wid += "," & Val(s後期高齢性状(0))
                                wid += "," & Val(s後期高齢性状(1))
                                wid += "," & Val(s後期高齢性状(2))
                                wid += "," & Val(s後期高齢性状(3))
                                wid += "," & Val(s後期高齢性状(4))
                                wid += "," & Val(s後期高齢性状(5))
                                wid += "," & Val(s後期高齢性状(6))
                                wid += "," & Val(s後期高齢性状(7))
                                wid += "," & Val(s後期高齢性状(8))
                                wid += "," & Val(s後期高齢性状(9))
                                wid += "," & Val(s後期高齢性状(10))
                                wid += "," & Val(s後期高齢性状(11))
                                wid += "," & Val(s後期高齢性状(12))
                                wid += "," & Val(s後期高齢性状(13))
                                wid += "," & Val(s後期高齢性状(14))
                                wid += "," & Val(s後期高齢性状(15))
                                wid += "," & Val(s後期高齢性状(16))
                                wid += "," & Val(s後期高齢性状(17))
                                wid += "," & Val(s後期高齢性状(18))
                                wid += "," & Val(s後期高齢性状(19))
                                wid += "," & Val(s後期高齢性状(20))
                                wid += "," & Val(s後期高齢性状(21))
                                wid += "," & Val(s後期高齢性状(22))
                                wid += "," & Val(s後期高齢性状(23))
                                wid += "," & Val(s後期高齢性状(24))
                                wid += "," & Val(s後期高齢性状(25))
                                wid += "," & Val(s後期高齢性状(26))
                                wid += "," & Val(s後期高齢性状(27))
                                wid += "," & Val(s後期高齢性状(28))
                                wid += "," & Val(s後期高齢性状(29))
                                wid += "," & Val(s後期高齢性状(30))
                                wid += "," & Val(s後期高齢性状(31))
                                wid += "," & Val(s後期高齢性状(32))
                                wid += "," & Val(s後期高齢性状(33))
                                wid += "," & Val(s後期高齢性状(34))
                                wid += "," & Val(s後期高齢性状(35))
                                wid += "," & Val(s後期高齢性状(36))
                                wid += "," & Val(s後期高齢性状(37))
                                ' J0193 is scaled by 100,000,000, as in the update.
                                wid += "," & (Val(s後期高齢性状(38)) / 100000000)

                                ' SEL and CDATE come last, matching the final pair in the column
                                ' list.
                                wid += "," & "0"
                                wid += ", '" & CDate(DateTime.Today) & "'"
                                wid += ")"
                                ' The loop continues to the next row whatever the insert returns.
                                Dim reccnt As Integer = dbj.ExecuteSql5(wid)
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so callers can see which routine failed and why.
            Throw New Exception("DJIY07041 " + ex.Message, ex)
        End Try

        ' This is reached after the scan ends, whether or not any row matched or was written.
        wRET = True

        Return wRET
    End Function
End Class
