' Copies the Y07022 records held in the two-dimensional string array JISYFDW2 into table
' JISY0812A, writing one row per CHKKEY. DJIY07022 walks the array record by record. It keeps
' records whose form code, field 3 and derived year text match the caller's range. Each kept
' record is joined with two companion records, which ワーク参照1 fetches under the same year,
' prefecture and insurer fields. Each record is written as an UPDATE keyed by CHKKEY, with an
' INSERT when the update reports no affected row, so repeated runs overwrite rows rather than
' duplicate them. JISYFDW2 must be filled before the call, and a Nothing array makes the method
' return False.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Web
Imports TALBETRA.CmnLib
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the scan finishes, whether or not any row was written, and False only when
    ''' JISYFDW2 is Nothing. The two year bounds are compared as text against the year string built
    ''' below, so they must use the same text format as that string. The prefecture number is copied
    ''' unchanged into CHKKEY but converted with Val for TCD, so "13" and "013" store the same TCD
    ''' yet produce different keys.
    ''' </summary>
    Public Function DJIY07022(ByVal g開始年度 As String, ByVal g終了年度 As String _
                             , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY07022 = False
        Try

            ' This guard is the only path that yields False; failures further down raise an
            ' exception instead.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            Dim wSQL As String = ""

            ' JISYFDW2 is indexed field first and record second, so this loop walks records.
            ' GetLength(1) is the record capacity, which can exceed the number of filled records.
            For ii As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record whose field 0 is empty or missing ends the scan, so filled
                ' records placed after such a gap are never read. Field 0 must be set on every
                ' record that should be processed.
                If JISYFDW2(0, ii) Is Nothing OrElse JISYFDW2(0, ii) = "" Then Exit For

                ' Copies fields 8 through 87 of the current record, so element n is field n + 8.
                ' The UPDATE and INSERT below read elements 0 to 43, in order, for J0001 to J0063.
                ' The first dimension of JISYFDW2 must have at least 88 entries, or the
                ' IndexOutOfRangeException raised here is rethrown by the Catch.
                Dim w保険事業の実施状況等 As String() = {JISYFDW2(8, ii), JISYFDW2(9, ii), JISYFDW2(10, ii), JISYFDW2(11, ii), JISYFDW2(12, ii), JISYFDW2(13, ii), JISYFDW2(14, ii), JISYFDW2(15, ii), JISYFDW2(16, ii), JISYFDW2(17, ii), JISYFDW2(18, ii), JISYFDW2(19, ii), JISYFDW2(20, ii), JISYFDW2(21, ii), JISYFDW2(22, ii), JISYFDW2(23, ii), JISYFDW2(24, ii), JISYFDW2(25, ii), JISYFDW2(26, ii), JISYFDW2(27, ii), JISYFDW2(28, ii), JISYFDW2(29, ii), JISYFDW2(30, ii), JISYFDW2(31, ii), JISYFDW2(32, ii), JISYFDW2(33, ii), JISYFDW2(34, ii), JISYFDW2(35, ii), JISYFDW2(36, ii), JISYFDW2(37, ii), JISYFDW2(38, ii), JISYFDW2(39, ii), JISYFDW2(40, ii), JISYFDW2(41, ii), JISYFDW2(42, ii), JISYFDW2(43, ii), JISYFDW2(44, ii), JISYFDW2(45, ii), JISYFDW2(46, ii), JISYFDW2(47, ii), JISYFDW2(48, ii), JISYFDW2(49, ii), JISYFDW2(50, ii), JISYFDW2(51, ii), JISYFDW2(52, ii), JISYFDW2(53, ii), JISYFDW2(54, ii), JISYFDW2(55, ii), JISYFDW2(56, ii), JISYFDW2(57, ii), JISYFDW2(58, ii), JISYFDW2(59, ii), JISYFDW2(60, ii), JISYFDW2(61, ii), JISYFDW2(62, ii), JISYFDW2(63, ii), JISYFDW2(64, ii), JISYFDW2(65, ii), JISYFDW2(66, ii), JISYFDW2(67, ii), JISYFDW2(68, ii), JISYFDW2(69, ii), JISYFDW2(70, ii), JISYFDW2(71, ii), JISYFDW2(72, ii), JISYFDW2(73, ii), JISYFDW2(74, ii), JISYFDW2(75, ii), JISYFDW2(76, ii), JISYFDW2(77, ii), JISYFDW2(78, ii), JISYFDW2(79, ii), JISYFDW2(80, ii), JISYFDW2(81, ii), JISYFDW2(82, ii), JISYFDW2(83, ii), JISYFDW2(84, ii), JISYFDW2(85, ii), JISYFDW2(86, ii), JISYFDW2(87, ii)}

                ' Field 0 holds a year offset from 2000: "18" gives Val 18, then 2018, then the
                ' key "20180101". Val turns empty or non-numeric text into 0, which gives
                ' "20000101". A field already holding a full year, such as "2018", would give
                ' 4018.
                Dim Key As String = (Val(JISYFDW2(0, ii)) + 2000).ToString("0000") & "0101"
                ' Rebuilds the key as "2018/01/01" and parses it, so the year always starts on
                ' January 1. Assigning the Date to a String stores its culture-formatted date
                ' text, and the range test, NENDO and CHKKEY all use that text afterwards.
                Dim 年度 As String = DateTime.Parse(Key.Substring(0, 4) & "/" & Key.Substring(4, 2) & "/" & Key.Substring(6, 2))

                ' A record is kept only when field 7 is Y07022, field 3 is "01" and the year text
                ' lies between the two bounds inclusive. The bounds test is a string comparison,
                ' not a date comparison, so it orders years correctly only while all three strings
                ' share one format.
                If JISYFDW2(7, ii) = "Y07022" And JISYFDW2(3, ii) = "01" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    ' The prefecture number comes from the caller, not from the record. Field 1 of
                    ' the record is used only in the companion-record filters, so every row
                    ' written by one call carries the same TCD.
                    Dim 都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The municipality part is fixed at "00". Integer.Parse followed by the "00"
                    ' format puts it back as the last two characters of CHKKEY.
                    Dim 市町村番号 = "00"
                    ' For example, 2018, "13" and "001" give "20180000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim CHKKEY = DateTime.Parse(年度).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, ii)).ToString("000") & Integer.Parse(市町村番号).ToString("00")
                    ' Doubling single quotes lets the key sit inside the quoted SQL literals used
                    ' by SET, WHERE and VALUES. Only the caller's prefecture text can bring a
                    ' quote into the key, because the other parts are formatted numbers.
                    Dim wCHKKEY As String = CStr(CHKKEY).Replace("'", "''")

                    '↓ワーク⇨データ
                    If ワーク有(JISYFDW2(2, ii), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' Fetches the companion record with REC=02 whose NENDO, TCD and HCD match
                        ' fields 0, 1 and 2 of the current record, passing ii + 1 as the last
                        ' argument. Its elements 0 to 37 feed J0071 to J0123. If the returned
                        ' array is shorter or Nothing, the indexing below throws and the whole
                        ' call ends through the Catch.
                        Dim W保険者別保険事業の状況0101 As String() = ワーク参照1("JISYFDW2", "DATA[]",
                                                   "様式=Y07022 AND REC=02 AND NENDO=" & JISYFDW2(0, ii) & " AND TCD=" & JISYFDW2(1, ii) & " AND HCD=" & JISYFDW2(2, ii), ii + 1)

                        ' Same lookup for the REC=03 record. Its elements 0 to 38 feed J0131 to
                        ' J0193, so the array needs at least 39 elements.
                        Dim W保険者別保険事業の状況0102 As String() = ワーク参照1("JISYFDW2", "DATA[]",
                                                   "様式=Y07022 AND REC=03 AND NENDO=" & JISYFDW2(0, ii) & " AND TCD=" & JISYFDW2(1, ii) & " AND HCD=" & JISYFDW2(2, ii), ii + 1)

                        ' wSQL is reset for each record so no text from the previous record's
                        ' statements carries into this one.
                        wSQL = ""
                        ' ↓データがあれば…
                        wSQL &= "UPDATE JISY0812A"
                        wSQL &= "   SET "

                        ' NENDO stores the quoted year text built above, and TUKI is always
                        ' written as null for these rows.
                        wSQL = wSQL & "NENDO = '" & 年度 & "'"
                        wSQL &= ",TUKI = null"

                        ' TCD is written as a bare number because Val drops leading zeros: a
                        ' prefecture number "01" is stored as 1, while CHKKEY keeps the caller's
                        ' original text.
                        wSQL = wSQL & ",TCD = " & Val(都道府県番号)
                        ' HCD is the insurer code normalised by Val and padded to three digits,
                        ' the same three digits that follow the prefecture number in CHKKEY; for
                        ' example, "5" gives 005. It is placed in the SQL without quotes.
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, ii)).ToString("000")
                        ' DIV is fixed at 00 on both the update path and the insert path.
                        wSQL &= ",DIV = 00"

                        ' CHKKEY is rewritten with the same value the WHERE clause matches, so an
                        ' updated row keeps its key.
                        wSQL = wSQL & ",CHKKEY = '" & wCHKKEY & "'"

                        ' J0001 is divided by 100,000,000 before storage, so a field value of
                        ' "250000000" is written as 2.5. The INSERT applies the same division, and
                        ' J0193 gets it too. Every other J column stores Val of its field
                        ' unchanged, with empty or non-numeric text becoming 0.
                        wSQL = wSQL & ",J0001 = " & Val(w保険事業の実施状況等(0)) / 100000000
                        ' Up to J0063, the J numbers skip those ending in 4 or 0 (J0014, J0020,
                        ' J0024, ...), while the array index advances by one per column. Adding or
                        ' removing a column here therefore shifts every later mapping, and the
                        ' change must be mirrored in both INSERT lists.
                        wSQL = wSQL & ",J0011 = " & Val(w保険事業の実施状況等(1))
                        wSQL = wSQL & ",J0012 = " & Val(w保険事業の実施状況等(2))
                        wSQL = wSQL & ",J0013 = " & Val(w保険事業の実施状況等(3))
                        wSQL = wSQL & ",J0015 = " & Val(w保険事業の実施状況等(4))
                        wSQL = wSQL & ",J0016 = " & Val(w保険事業の実施状況等(5))
                        wSQL = wSQL & ",J0017 = " & Val(w保険事業の実施状況等(6))
                        wSQL = wSQL & ",J0018 = " & Val(w保険事業の実施状況等(7))
                        wSQL = wSQL & ",J0019 = " & Val(w保険事業の実施状況等(8))
                        wSQL = wSQL & ",J0021 = " & Val(w保険事業の実施状況等(9))
                        wSQL = wSQL & ",J0022 = " & Val(w保険事業の実施状況等(10))
                        wSQL = wSQL & ",J0023 = " & Val(w保険事業の実施状況等(11))
                        wSQL = wSQL & ",J0025 = " & Val(w保険事業の実施状況等(12))
                        wSQL = wSQL & ",J0026 = " & Val(w保険事業の実施状況等(13))
                        wSQL = wSQL & ",J0027 = " & Val(w保険事業の実施状況等(14))
                        wSQL = wSQL & ",J0028 = " & Val(w保険事業の実施状況等(15))
                        wSQL = wSQL & ",J0029 = " & Val(w保険事業の実施状況等(16))
                        wSQL = wSQL & ",J0031 = " & Val(w保険事業の実施状況等(17))
                        wSQL = wSQL & ",J0032 = " & Val(w保険事業の実施状況等(18))
                        wSQL = wSQL & ",J0033 = " & Val(w保険事業の実施状況等(19))
                        wSQL = wSQL & ",J0035 = " & Val(w保険事業の実施状況等(20))
                        wSQL = wSQL & ",J0036 = " & Val(w保険事業の実施状況等(21))
                        wSQL = wSQL & ",J0037 = " & Val(w保険事業の実施状況等(22))
                        wSQL = wSQL & ",J0038 = " & Val(w保険事業の実施状況等(23))
                        wSQL = wSQL & ",J0039 = " & Val(w保険事業の実施状況等(24))
                        wSQL = wSQL & ",J0041 = " & Val(w保険事業の実施状況等(25))
                        wSQL = wSQL & ",J0042 = " & Val(w保険事業の実施状況等(26))
                        wSQL = wSQL & ",J0043 = " & Val(w保険事業の実施状況等(27))
                        wSQL = wSQL & ",J0045 = " & Val(w保険事業の実施状況等(28))
                        wSQL = wSQL & ",J0046 = " & Val(w保険事業の実施状況等(29))
                        wSQL = wSQL & ",J0047 = " & Val(w保険事業の実施状況等(30))
                        wSQL = wSQL & ",J0048 = " & Val(w保険事業の実施状況等(31))
                        wSQL = wSQL & ",J0049 = " & Val(w保険事業の実施状況等(32))
                        wSQL = wSQL & ",J0051 = " & Val(w保険事業の実施状況等(33))
                        wSQL = wSQL & ",J0052 = " & Val(w保険事業の実施状況等(34))
                        wSQL = wSQL & ",J0053 = " & Val(w保険事業の実施状況等(35))
                        wSQL = wSQL & ",J0055 = " & Val(w保険事業の実施状況等(36))
                        wSQL = wSQL & ",J0056 = " & Val(w保険事業の実施状況等(37))
                        wSQL = wSQL & ",J0057 = " & Val(w保険事業の実施状況等(38))
                        wSQL = wSQL & ",J0058 = " & Val(w保険事業の実施状況等(39))
                        wSQL = wSQL & ",J0059 = " & Val(w保険事業の実施状況等(40))
                        wSQL = wSQL & ",J0061 = " & Val(w保険事業の実施状況等(41))
                        wSQL = wSQL & ",J0062 = " & Val(w保険事業の実施状況等(42))
                        wSQL = wSQL & ",J0063 = " & Val(w保険事業の実施状況等(43))

                        ' J0071 to J0123 come from the REC=02 companion record, starting at
                        ' element 0. The numbering skips more positions here (J0074, J0077, J0080,
                        ' J0084, ...), so a column name does not reveal its element index.
                        wSQL = wSQL & ",J0071 = " & Val(W保険者別保険事業の状況0101(0))
                        wSQL = wSQL & ",J0072 = " & Val(W保険者別保険事業の状況0101(1))
                        wSQL = wSQL & ",J0073 = " & Val(W保険者別保険事業の状況0101(2))
                        wSQL = wSQL & ",J0075 = " & Val(W保険者別保険事業の状況0101(3))
                        wSQL = wSQL & ",J0076 = " & Val(W保険者別保険事業の状況0101(4))
                        wSQL = wSQL & ",J0078 = " & Val(W保険者別保険事業の状況0101(5))
                        wSQL = wSQL & ",J0079 = " & Val(W保険者別保険事業の状況0101(6))

                        wSQL = wSQL & ",J0081 = " & Val(W保険者別保険事業の状況0101(7))
                        wSQL = wSQL & ",J0082 = " & Val(W保険者別保険事業の状況0101(8))
                        wSQL = wSQL & ",J0083 = " & Val(W保険者別保険事業の状況0101(9))
                        wSQL = wSQL & ",J0085 = " & Val(W保険者別保険事業の状況0101(10))
                        wSQL = wSQL & ",J0086 = " & Val(W保険者別保険事業の状況0101(11))
                        wSQL = wSQL & ",J0088 = " & Val(W保険者別保険事業の状況0101(12))
                        wSQL = wSQL & ",J0089 = " & Val(W保険者別保険事業の状況0101(13))

                        wSQL = wSQL & ",J0091 = " & Val(W保険者別保険事業の状況0101(14))
                        wSQL = wSQL & ",J0092 = " & Val(W保険者別保険事業の状況0101(15))
                        wSQL = wSQL & ",J0093 = " & Val(W保険者別保険事業の状況0101(16))
                        wSQL = wSQL & ",J0095 = " & Val(W保険者別保険事業の状況0101(17))
                        wSQL = wSQL & ",J0096 = " & Val(W保険者別保険事業の状況0101(18))
                        wSQL = wSQL & ",J0098 = " & Val(W保険者別保険事業の状況0101(19))
                        wSQL = wSQL & ",J0099 = " & Val(W保険者別保険事業の状況0101(20))

                        wSQL = wSQL & ",J0101 = " & Val(W保険者別保険事業の状況0101(21))
                        wSQL = wSQL & ",J0102 = " & Val(W保険者別保険事業の状況0101(22))
                        wSQL = wSQL & ",J0103 = " & Val(W保険者別保険事業の状況0101(23))
                        wSQL = wSQL & ",J0105 = " & Val(W保険者別保険事業の状況0101(24))
                        wSQL = wSQL & ",J0106 = " & Val(W保険者別保険事業の状況0101(25))
                        wSQL = wSQL & ",J0108 = " & Val(W保険者別保険事業の状況0101(26))
                        wSQL = wSQL & ",J0109 = " & Val(W保険者別保険事業の状況0101(27))
                        wSQL = wSQL & ",J0111 = " & Val(W保険者別保険事業の状況0101(28))
                        wSQL = wSQL & ",J0112 = " & Val(W保険者別保険事業の状況0101(29))
                        wSQL = wSQL & ",J0113 = " & Val(W保険者別保険事業の状況0101(30))

                        wSQL = wSQL & ",J0115 = " & Val(W保険者別保険事業の状況0101(31))
                        wSQL = wSQL & ",J0116 = " & Val(W保険者別保険事業の状況0101(32))
                        wSQL = wSQL & ",J0118 = " & Val(W保険者別保険事業の状況0101(33))
                        wSQL = wSQL & ",J0119 = " & Val(W保険者別保険事業の状況0101(34))
                        wSQL = wSQL & ",J0121 = " & Val(W保険者別保険事業の状況0101(35))
                        wSQL = wSQL & ",J0122 = " & Val(W保険者別保険事業の状況0101(36))
                        wSQL = wSQL & ",J0123 = " & Val(W保険者別保険事業の状況0101(37))

                        ' J0131 to J0193 come from the REC=03 companion record, elements 0 to 38
                        ' in order. J0152 is followed directly by J0161, and J0182 by J0191.
                        wSQL = wSQL & ",J0131 = " & Val(W保険者別保険事業の状況0102(0))
                        wSQL = wSQL & ",J0132 = " & Val(W保険者別保険事業の状況0102(1))
                        wSQL = wSQL & ",J0133 = " & Val(W保険者別保険事業の状況0102(2))
                        wSQL = wSQL & ",J0135 = " & Val(W保険者別保険事業の状況0102(3))
                        wSQL = wSQL & ",J0136 = " & Val(W保険者別保険事業の状況0102(4))
                        wSQL = wSQL & ",J0137 = " & Val(W保険者別保険事業の状況0102(5))
                        wSQL = wSQL & ",J0138 = " & Val(W保険者別保険事業の状況0102(6))
                        wSQL = wSQL & ",J0139 = " & Val(W保険者別保険事業の状況0102(7))

                        wSQL = wSQL & ",J0141 = " & Val(W保険者別保険事業の状況0102(8))
                        wSQL = wSQL & ",J0142 = " & Val(W保険者別保険事業の状況0102(9))
                        wSQL = wSQL & ",J0143 = " & Val(W保険者別保険事業の状況0102(10))
                        wSQL = wSQL & ",J0145 = " & Val(W保険者別保険事業の状況0102(11))
                        wSQL = wSQL & ",J0146 = " & Val(W保険者別保険事業の状況0102(12))
                        wSQL = wSQL & ",J0147 = " & Val(W保険者別保険事業の状況0102(13))
                        wSQL = wSQL & ",J0148 = " & Val(W保険者別保険事業の状況0102(14))
                        wSQL = wSQL & ",J0149 = " & Val(W保険者別保険事業の状況0102(15))

                        wSQL = wSQL & ",J0151 = " & Val(W保険者別保険事業の状況0102(16))
                        wSQL = wSQL & ",J0152 = " & Val(W保険者別保険事業の状況0102(17))

                        wSQL = wSQL & ",J0161 = " & Val(W保険者別保険事業の状況0102(18))
                        wSQL = wSQL & ",J0162 = " & Val(W保険者別保険事業の状況0102(19))
                        wSQL = wSQL & ",J0163 = " & Val(W保険者別保険事業の状況0102(20))
                        wSQL = wSQL & ",J0165 = " & Val(W保険者別保険事業の状況0102(21))
                        wSQL = wSQL & ",J0166 = " & Val(W保険者別保険事業の状況0102(22))
                        wSQL = wSQL & ",J0167 = " & Val(W保険者別保険事業の状況0102(23))
                        wSQL = wSQL & ",J0168 = " & Val(W保険者別保険事業の状況0102(24))
                        wSQL = wSQL & ",J0169 = " & Val(W保険者別保険事業の状況0102(25))

                        wSQL = wSQL & ",J0171 = " & Val(W保険者別保険事業の状況0102(26))
                        wSQL = wSQL & ",J0172 = " & Val(W保険者別保険事業の状況0102(27))
                        wSQL = wSQL & ",J0173 = " & Val(W保険者別保険事業の状況0102(28))
                        wSQL = wSQL & ",J0175 = " & Val(W保険者別保険事業の状況0102(29))
                        wSQL = wSQL & ",J0176 = " & Val(W保険者別保険事業の状況0102(30))
                        wSQL = wSQL & ",J0177 = " & Val(W保険者別保険事業の状況0102(31))
                        wSQL = wSQL & ",J0178 = " & Val(W保険者別保険事業の状況0102(32))
                        wSQL = wSQL & ",J0179 = " & Val(W保険者別保険事業の状況0102(33))
                        wSQL = wSQL & ",J0181 = " & Val(W保険者別保険事業の状況0102(34))
                        wSQL = wSQL & ",J0182 = " & Val(W保険者別保険事業の状況0102(35))

                        wSQL = wSQL & ",J0191 = " & Val(W保険者別保険事業の状況0102(36))
                        wSQL = wSQL & ",J0192 = " & Val(W保険者別保険事業の状況0102(37))
                        ' The last REC=03 value gets the same division by 100,000,000 as J0001.
                        ' The INSERT repeats this division, so both paths store the same figure.
                        wSQL = wSQL & ",J0193 = " & Val(W保険者別保険事業の状況0102(38)) / 100000000

                        ' SEL is written as 0 on both paths, whatever value the row held before.
                        wSQL &= ",SEL = 0"

                        ' CDATE is today's date converted to text and quoted, so its stored form
                        ' follows the current culture's date format. It changes on every run, even
                        ' when the data does not.
                        wSQL = wSQL & ",CDATE = '" & Date.Today & "'"
                        wSQL &= " WHERE "
                        ' The update matches rows only on CHKKEY; no other column takes part in
                        ' the match.
                        wSQL = wSQL & "CHKKEY = '" & wCHKKEY & "'"

                        ' The result of ExecuteSql5 is converted with CInt and treated as an
                        ' affected-row count. A count of 0 or less means no row had this key, so
                        ' the same values are inserted instead. A result that cannot be converted
                        ' to an integer throws, and the call ends through the Catch.
                        If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then

                            ' The INSERT is built from scratch and fills the same 129 columns the
                            ' update sets: six key columns, 44 + 38 + 39 J columns, SEL and CDATE.
                            wSQL = ""
                            ' ↓データがない場合は登録…
                            wSQL &= "Insert Into JISY0812A"
                            wSQL &= "  ("
                            wSQL &= "NENDO"
                            wSQL &= ",TUKI"
                            wSQL &= ",TCD"
                            wSQL &= ",HCD"
                            wSQL &= ",DIV"
                            wSQL &= ",CHKKEY"
                            ' The column list must stay in exactly the same order as the VALUES
                            ' list below, because values are matched by position. J0001 to J0063
                            ' here pair with elements 0 to 43 of the first array.
                            wSQL &= ",J0001"
                            wSQL &= ",J0011"
                            wSQL &= ",J0012"
                            wSQL &= ",J0013"
                            wSQL &= ",J0015"
                            wSQL &= ",J0016"
                            wSQL &= ",J0017"
                            wSQL &= ",J0018"
                            wSQL &= ",J0019"
                            wSQL &= ",J0021"
                            wSQL &= ",J0022"
                            wSQL &= ",J0023"
                            wSQL &= ",J0025"
                            wSQL &= ",J0026"
                            wSQL &= ",J0027"
                            wSQL &= ",J0028"
                            wSQL &= ",J0029"
                            wSQL &= ",J0031"
                            wSQL &= ",J0032"
                            wSQL &= ",J0033"
                            wSQL &= ",J0035"
                            wSQL &= ",J0036"
                            wSQL &= ",J0037"
                            wSQL &= ",J0038"
                            wSQL &= ",J0039"
                            wSQL &= ",J0041"
                            wSQL &= ",J0042"
                            wSQL &= ",J0043"
                            wSQL &= ",J0045"
                            wSQL &= ",J0046"
                            wSQL &= ",J0047"
                            wSQL &= ",J0048"
                            wSQL &= ",J0049"
                            wSQL &= ",J0051"
                            wSQL &= ",J0052"
                            wSQL &= ",J0053"
                            wSQL &= ",J0055"
                            wSQL &= ",J0056"
                            wSQL &= ",J0057"
                            wSQL &= ",J0058"
                            wSQL &= ",J0059"
                            wSQL &= ",J0061"
                            wSQL &= ",J0062"
                            wSQL &= ",J0063"

                            ' J0071 to J0123 pair with elements 0 to 37 of the REC=02 array.
                            wSQL &= ",J0071"
                            wSQL &= ",J0072"
                            wSQL &= ",J0073"
                            wSQL &= ",J0075"
                            wSQL &= ",J0076"
                            wSQL &= ",J0078"
                            wSQL &= ",J0079"
                            wSQL &= ",J0081"
                            wSQL &= ",J0082"
                            wSQL &= ",J0083"
                            wSQL &= ",J0085"
                            wSQL &= ",J0086"
                            wSQL &= ",J0088"
                            wSQL &= ",J0089"
                            wSQL &= ",J0091"
                            wSQL &= ",J0092"
                            wSQL &= ",J0093"
                            wSQL &= ",J0095"
                            wSQL &= ",J0096"
                            wSQL &= ",J0098"
                            wSQL &= ",J0099"
                            wSQL &= ",J0101"
                            wSQL &= ",J0102"
                            wSQL &= ",J0103"
                            wSQL &= ",J0105"
                            wSQL &= ",J0106"
                            wSQL &= ",J0108"
                            wSQL &= ",J0109"
                            wSQL &= ",J0111"
                            wSQL &= ",J0112"
                            wSQL &= ",J0113"
                            wSQL &= ",J0115"
                            wSQL &= ",J0116"
                            wSQL &= ",J0118"
                            wSQL &= ",J0119"
                            wSQL &= ",J0121"
                            wSQL &= ",J0122"
                            wSQL &= ",J0123"

                            ' J0131 to J0193 pair with elements 0 to 38 of the REC=03 array.
                            wSQL &= ",J0131"
                            wSQL &= ",J0132"
                            wSQL &= ",J0133"
                            wSQL &= ",J0135"
                            wSQL &= ",J0136"
                            wSQL &= ",J0137"
                            wSQL &= ",J0138"
                            wSQL &= ",J0139"
                            wSQL &= ",J0141"
                            wSQL &= ",J0142"
                            wSQL &= ",J0143"
                            wSQL &= ",J0145"
                            wSQL &= ",J0146"
                            wSQL &= ",J0147"
                            wSQL &= ",J0148"
                            wSQL &= ",J0149"
                            wSQL &= ",J0151"
                            wSQL &= ",J0152"
                            wSQL &= ",J0161"
                            wSQL &= ",J0162"
                            wSQL &= ",J0163"
                            wSQL &= ",J0165"
                            wSQL &= ",J0166"
                            wSQL &= ",J0167"
                            wSQL &= ",J0168"
                            wSQL &= ",J0169"
                            wSQL &= ",J0171"
                            wSQL &= ",J0172"
                            wSQL &= ",J0173"
                            wSQL &= ",J0175"
                            wSQL &= ",J0176"
                            wSQL &= ",J0177"
                            wSQL &= ",J0178"
                            wSQL &= ",J0179"
                            wSQL &= ",J0181"
                            wSQL &= ",J0182"

                            wSQL &= ",J0191"
                            wSQL &= ",J0192"
                            wSQL &= ",J0193"

                            ' SEL and CDATE close both the column list and the value list, in the
                            ' same order.
                            wSQL &= ",SEL"
                            wSQL &= ",CDATE"
                            wSQL &= ") Values  ("
                            ' The values follow the column order: the quoted year text, null for
                            ' TUKI, Val of the prefecture number for TCD, the three-digit insurer
                            ' code for HCD, 00 for DIV and the escaped key. These are the same
                            ' values the update tried to set.
                            wSQL = wSQL & " '" & 年度 & "'"
                            wSQL &= ", null"
                            wSQL = wSQL & "," & Val(都道府県番号)
                            wSQL = wSQL & "," & Val(JISYFDW2(2, ii)).ToString("000")
                            wSQL = wSQL & "," & "00"
                            wSQL = wSQL & ",'" & wCHKKEY & "'"

                            ' Element 0 is divided by 100,000,000 as in the update, so "100000000"
                            ' becomes 1.
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(0)) / 100000000
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(1))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(2))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(3))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(4))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(5))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(6))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(7))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(8))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(9))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(10))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(11))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(12))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(13))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(14))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(15))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(16))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(17))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(18))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(19))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(20))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(21))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(22))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(23))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(24))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(25))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(26))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(27))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(28))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(29))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(30))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(31))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(32))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(33))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(34))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(35))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(36))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(37))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(38))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(39))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(40))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(41))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(42))
                            wSQL = wSQL & "," & Val(w保険事業の実施状況等(43))

                            ' REC=02 values, elements 0 to 37, in column order.
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(0))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(1))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(2))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(3))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(4))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(5))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(6))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(7))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(8))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(9))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(10))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(11))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(12))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(13))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(14))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(15))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(16))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(17))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(18))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(19))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(20))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(21))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(22))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(23))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(24))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(25))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(26))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(27))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(28))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(29))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(30))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(31))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(32))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(33))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(34))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(35))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(36))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0101(37))

                            ' REC=03 values, elements 0 to 38, in column order.
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(0))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(1))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(2))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(3))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(4))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(5))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(6))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(7))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(8))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(9))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(10))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(11))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(12))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(13))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(14))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(15))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(16))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(17))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(18))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(19))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(20))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(21))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(22))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(23))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(24))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(25))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(26))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(27))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(28))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(29))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(30))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(31))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(32))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(33))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(34))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(35))

                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(36))
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(37))
                            ' Same scaling as J0193 in the update, so a row inserted on a first
                            ' run and updated on later runs holds the same figure.
                            wSQL = wSQL & "," & Val(W保険者別保険事業の状況0102(38)) / 100000000

                            ' SEL is 0 and CDATE is today's date, as on the update path.
                            wSQL = wSQL & "," & "0"
                            wSQL = wSQL & ", '" & Date.Today & "'"
                            wSQL &= ")"

                            ' The insert's return value is discarded; only an exception from
                            ' ExecuteSql5 stops the loop.
                            dbj.ExecuteSql5(wSQL)
                        End If
                    End If
                End If

            Next ii
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original exception as
            ' InnerException. This includes index errors from short arrays and errors from the
            ' database calls. Rows already written for earlier records stay as written, because
            ' nothing here undoes them.
            Throw New Exception("DJIY07022 " & ex.Message, ex)
        End Try
        ' This line is reached when the scan stops at the first blank record or the end of the
        ' array. True means only that no exception occurred, not that any row was written.
        Return True
    End Function

End Class
