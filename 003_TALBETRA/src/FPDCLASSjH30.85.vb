' Copies records from the two-dimensional work array JISYFDW2 into table JISY08K7, one table row
' per qualifying work record. It first tries an UPDATE keyed on KBN and CHKKEY and falls back to
' an INSERT when that update reports no rows. DJIY070112 walks the array's second dimension and
' keeps type "01" entries whose 様式 and year match the arguments. For each insurer accepted by ワーク有
' it pulls the matching 02, 03 and 04 records through ワーク参照1: the 01 record fills J0001 to J0063,
' the 02 record J0071 to J0123, the 03 record J0131 to J0193, and the 04 record's first value
' supplies ten input flags. JISYFDW2 and dbj are class-level state that must be ready before the
' call, and any error stops the loop and is rethrown.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '*  財政事情別点検調査報告書更新
    Public Function DJIY070112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                             , ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Every failure inside the loop, such as an index past the array's first dimension, a
        ' short flag string or a database error, lands in the single Catch below, so one bad
        ' record stops all the records after it.
        Try

            ' The False set here is returned only by the Nothing check below; every other exit
            ' either throws or reaches the True at the end.
            DJIY070112 = False
            ' A Nothing array is the only case that yields False. An allocated array whose first
            ' record is blank still returns True at the end without writing anything.
            If JISYFDW2 Is Nothing Then Return False

            ' One buffer is reused: it holds the UPDATE text first and is then overwritten with
            ' the INSERT text for the same record.
            Dim fsql As String = ""
            ' The first index picks a field and the second picks a record, so the loop steps
            ' through records along dimension 1.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' A blank or Nothing field 0 marks the end of the data, so any records stored
                ' after the first blank one are never processed.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then Exit For

                ' Fields 8 to 87 are copied, which is 80 values, and the SQL below reads only
                ' DATA(0) to DATA(43). Field 87 must exist in dimension 0, or the indexing throws
                ' and the whole call fails through the Catch.
                Dim DATA() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I),
                                        JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I),
                                        JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I),
                                        JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I),
                                        JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I),
                                        JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I),
                                        JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I),
                                        JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                ' The two-digit year in field 0 is widened to four digits and given January 1. For
                ' example "18" gives 18 + 2000 = 2018, so wND is "20180101". Val of text with no
                ' leading digits gives 0, so wND becomes "20000101".
                Dim wND As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' The "yyyy/MM/dd" text is parsed to a Date and then stored in a String, so NENDO
                ' holds that date written in the current culture's format, for example
                ' "2018/01/01" under a Japanese culture. The range test, the key and the NENDO
                ' column all depend on that text.
                Dim NENDO As String = Date.Parse(wND.Substring(0, 4) & "/" & wND.Substring(4, 2) & "/" & wND.Substring(6, 2))

                ' NENDO and both bounds are Strings, so the year range is an inclusive text
                ' comparison rather than a date comparison. And evaluates all four conditions.
                ' Only type "01" records of the requested 様式 start an output row; 02 to 04 records
                ' are reached only through the lookups below.
                If JISYFDW2(7, I) = g様式 And JISYFDW2(3, I) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then

                    ' The prefecture code for the key and the TCD column comes from the argument,
                    ' not from field 1. Field 1 is used only to find the 02 to 04 records.
                    Dim Itcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' "00" here must match the DIV literal written in both statements, because it
                    ' is also the last two characters of the key.
                    Dim Idiv As String = "00"
                    ' The WHERE clause filters on this value, and KBN is written from g区分 itself,
                    ' so the row that is found and the row that is written carry the same KBN.
                    Dim Ikbn As String = g区分
                    ' With year 2018, prefecture "13" and insurer "001" it is "20180000001300100".
                    ' The year comes from parsing NENDO back in the same culture. The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim Ikey As String = Date.Parse(NENDO).ToString("yyyy") & "000000" & Itcd & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(Idiv).ToString("00")

                    ' ワーク有 is checked with the raw insurer field, the "保険者マスタ" name, "HCD" and
                    ' "SEL=1". Records for which it does not return True are skipped without any
                    ' message.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The companion 02 record is selected by the same 様式, NENDO, TCD and HCD
                        ' as this 01 record, with the raw field text placed unquoted in the
                        ' filter, and I + 1 is passed as the last argument. Indexes 0 to 37 of the
                        ' result are read below.
                        Dim JISY002() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        ' The 03 record is found with the same filter, differing only by REC=03.
                        ' Indexes 0 to 38 of its result are read.
                        Dim JISY003() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        ' The 04 record is found with REC=04. Only element 0 is used, one
                        ' character at a time, for the ten input flags.
                        Dim JISY004() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                        ' Clearing the buffer keeps the previous record's INSERT text out of this
                        ' record's statement.
                        fsql = ""
                        fsql = fsql & "UPDATE JISY08K7"
                        fsql = fsql & "   SET "
                        ' NENDO goes in quoted as culture-formatted date text, so how the database
                        ' reads it depends on that format matching what the server accepts.
                        fsql = fsql & "NENDO = '" & NENDO & "'"
                        fsql = fsql & ",TUKI = null"
                        ' Val drops leading zeros, so a prefecture argument of "13" or "013" both
                        ' write 13, while the key keeps the argument text exactly as given.
                        fsql = fsql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The three-digit form is written unquoted, so "5" becomes the literal
                        ' 005, the same insurer value the key uses.
                        fsql = fsql & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        fsql = fsql & ",DIV = 00"
                        ' KBN and CHKKEY are the only values here that go through EscapeSqlText
                        ' before quoting. All the other values are numbers produced by Val.
                        fsql = fsql & ",KBN = '" & EscapeSqlText(g区分) & "'"
                        ' CHKKEY is rewritten with the same value the WHERE clause searches for,
                        ' so an updated row keeps its key.
                        fsql = fsql & ",CHKKEY = '" & EscapeSqlText(Ikey) & "'"
                        ' J0001 is stored divided by 100,000,000. For example "250000000" gives
                        ' 2.5, and an empty field gives 0.
                        fsql = fsql & ",J0001 = " & Val(DATA(0)) / 100000000
                        ' Val reads only the leading numeric part of the text, so "1,234" gives 1
                        ' and "abc" gives 0. A malformed field becomes a number instead of raising
                        ' an error. This holds for every value column below.
                        fsql = fsql & ",J0011 = " & Val(DATA(1))
                        fsql = fsql & ",J0012 = " & Val(DATA(2))
                        fsql = fsql & ",J0013 = " & Val(DATA(3))
                        fsql = fsql & ",J0015 = " & Val(DATA(4))
                        fsql = fsql & ",J0016 = " & Val(DATA(5))
                        fsql = fsql & ",J0017 = " & Val(DATA(6))
                        fsql = fsql & ",J0018 = " & Val(DATA(7))
                        fsql = fsql & ",J0019 = " & Val(DATA(8))
                        fsql = fsql & ",J0021 = " & Val(DATA(9))
                        fsql = fsql & ",J0022 = " & Val(DATA(10))
                        fsql = fsql & ",J0023 = " & Val(DATA(11))
                        fsql = fsql & ",J0025 = " & Val(DATA(12))
                        fsql = fsql & ",J0026 = " & Val(DATA(13))
                        fsql = fsql & ",J0027 = " & Val(DATA(14))
                        fsql = fsql & ",J0028 = " & Val(DATA(15))
                        fsql = fsql & ",J0029 = " & Val(DATA(16))
                        fsql = fsql & ",J0031 = " & Val(DATA(17))
                        fsql = fsql & ",J0032 = " & Val(DATA(18))
                        fsql = fsql & ",J0033 = " & Val(DATA(19))
                        fsql = fsql & ",J0035 = " & Val(DATA(20))
                        fsql = fsql & ",J0036 = " & Val(DATA(21))
                        fsql = fsql & ",J0037 = " & Val(DATA(22))
                        fsql = fsql & ",J0038 = " & Val(DATA(23))
                        fsql = fsql & ",J0039 = " & Val(DATA(24))
                        fsql = fsql & ",J0041 = " & Val(DATA(25))
                        fsql = fsql & ",J0042 = " & Val(DATA(26))
                        fsql = fsql & ",J0043 = " & Val(DATA(27))
                        fsql = fsql & ",J0045 = " & Val(DATA(28))
                        fsql = fsql & ",J0046 = " & Val(DATA(29))
                        fsql = fsql & ",J0047 = " & Val(DATA(30))
                        fsql = fsql & ",J0048 = " & Val(DATA(31))
                        fsql = fsql & ",J0049 = " & Val(DATA(32))
                        fsql = fsql & ",J0051 = " & Val(DATA(33))
                        fsql = fsql & ",J0052 = " & Val(DATA(34))
                        fsql = fsql & ",J0053 = " & Val(DATA(35))

                        ' Column names skip every number ending in 0 or 4, while the DATA index
                        ' rises by one. For example DATA(36) goes to J0055 and DATA(37) to J0056,
                        ' so the name cannot be worked out from the index.
                        fsql = fsql & ",J0055 = " & Val(DATA(36))
                        fsql = fsql & ",J0056 = " & Val(DATA(37))
                        fsql = fsql & ",J0057 = " & Val(DATA(38))
                        fsql = fsql & ",J0058 = " & Val(DATA(39))
                        fsql = fsql & ",J0059 = " & Val(DATA(40))
                        fsql = fsql & ",J0061 = " & Val(DATA(41))
                        fsql = fsql & ",J0062 = " & Val(DATA(42))
                        fsql = fsql & ",J0063 = " & Val(DATA(43))

                        ' The 02 record's values start at J0071 and also skip numbers ending in 4,
                        ' 7 and 0. Its 38 values, JISY002(0) to JISY002(37), end at J0123.
                        fsql = fsql & ",J0071 = " & Val(JISY002(0))
                        fsql = fsql & ",J0072 = " & Val(JISY002(1))
                        fsql = fsql & ",J0073 = " & Val(JISY002(2))

                        fsql = fsql & ",J0075 = " & Val(JISY002(3))
                        fsql = fsql & ",J0076 = " & Val(JISY002(4))

                        fsql = fsql & ",J0078 = " & Val(JISY002(5))
                        fsql = fsql & ",J0079 = " & Val(JISY002(6))

                        ' JISY002(7) goes to J0081: the column after J0079 is J0081, while the
                        ' index simply moves on by one.
                        fsql = fsql & ",J0081 = " & Val(JISY002(7))
                        fsql = fsql & ",J0082 = " & Val(JISY002(8))
                        fsql = fsql & ",J0083 = " & Val(JISY002(9))

                        fsql = fsql & ",J0085 = " & Val(JISY002(10))
                        fsql = fsql & ",J0086 = " & Val(JISY002(11))

                        fsql = fsql & ",J0088 = " & Val(JISY002(12))
                        fsql = fsql & ",J0089 = " & Val(JISY002(13))

                        fsql = fsql & ",J0091 = " & Val(JISY002(14))
                        fsql = fsql & ",J0092 = " & Val(JISY002(15))
                        fsql = fsql & ",J0093 = " & Val(JISY002(16))

                        fsql = fsql & ",J0095 = " & Val(JISY002(17))
                        fsql = fsql & ",J0096 = " & Val(JISY002(18))

                        fsql = fsql & ",J0098 = " & Val(JISY002(19))
                        fsql = fsql & ",J0099 = " & Val(JISY002(20))

                        fsql = fsql & ",J0101 = " & Val(JISY002(21))
                        fsql = fsql & ",J0102 = " & Val(JISY002(22))
                        fsql = fsql & ",J0103 = " & Val(JISY002(23))

                        fsql = fsql & ",J0105 = " & Val(JISY002(24))
                        fsql = fsql & ",J0106 = " & Val(JISY002(25))

                        fsql = fsql & ",J0108 = " & Val(JISY002(26))
                        fsql = fsql & ",J0109 = " & Val(JISY002(27))

                        fsql = fsql & ",J0111 = " & Val(JISY002(28))
                        fsql = fsql & ",J0112 = " & Val(JISY002(29))
                        fsql = fsql & ",J0113 = " & Val(JISY002(30))

                        fsql = fsql & ",J0115 = " & Val(JISY002(31))
                        fsql = fsql & ",J0116 = " & Val(JISY002(32))

                        fsql = fsql & ",J0118 = " & Val(JISY002(33))
                        fsql = fsql & ",J0119 = " & Val(JISY002(34))

                        fsql = fsql & ",J0121 = " & Val(JISY002(35))
                        fsql = fsql & ",J0122 = " & Val(JISY002(36))
                        fsql = fsql & ",J0123 = " & Val(JISY002(37))

                        '003
                        fsql = fsql & ",J0131 = " & Val(JISY003(0))
                        fsql = fsql & ",J0132 = " & Val(JISY003(1))
                        fsql = fsql & ",J0133 = " & Val(JISY003(2))

                        ' The 03 record's 39 values run from J0131 to J0193, with gaps at J0153 to
                        ' J0160 and J0183 to J0190, so JISY003(18) goes to J0161 and JISY003(36)
                        ' to J0191.
                        fsql = fsql & ",J0135 = " & Val(JISY003(3))
                        fsql = fsql & ",J0136 = " & Val(JISY003(4))
                        fsql = fsql & ",J0137 = " & Val(JISY003(5))
                        fsql = fsql & ",J0138 = " & Val(JISY003(6))
                        fsql = fsql & ",J0139 = " & Val(JISY003(7))

                        fsql = fsql & ",J0141 = " & Val(JISY003(8))
                        fsql = fsql & ",J0142 = " & Val(JISY003(9))
                        fsql = fsql & ",J0143 = " & Val(JISY003(10))

                        fsql = fsql & ",J0145 = " & Val(JISY003(11))
                        fsql = fsql & ",J0146 = " & Val(JISY003(12))
                        fsql = fsql & ",J0147 = " & Val(JISY003(13))
                        fsql = fsql & ",J0148 = " & Val(JISY003(14))
                        fsql = fsql & ",J0149 = " & Val(JISY003(15))

                        fsql = fsql & ",J0151 = " & Val(JISY003(16))
                        fsql = fsql & ",J0152 = " & Val(JISY003(17))

                        fsql = fsql & ",J0161 = " & Val(JISY003(18))
                        fsql = fsql & ",J0162 = " & Val(JISY003(19))
                        fsql = fsql & ",J0163 = " & Val(JISY003(20))

                        fsql = fsql & ",J0165 = " & Val(JISY003(21))
                        fsql = fsql & ",J0166 = " & Val(JISY003(22))
                        fsql = fsql & ",J0167 = " & Val(JISY003(23))
                        fsql = fsql & ",J0168 = " & Val(JISY003(24))
                        fsql = fsql & ",J0169 = " & Val(JISY003(25))

                        fsql = fsql & ",J0171 = " & Val(JISY003(26))
                        fsql = fsql & ",J0172 = " & Val(JISY003(27))
                        fsql = fsql & ",J0173 = " & Val(JISY003(28))

                        fsql = fsql & ",J0175 = " & Val(JISY003(29))
                        fsql = fsql & ",J0176 = " & Val(JISY003(30))
                        fsql = fsql & ",J0177 = " & Val(JISY003(31))
                        fsql = fsql & ",J0178 = " & Val(JISY003(32))
                        fsql = fsql & ",J0179 = " & Val(JISY003(33))

                        fsql = fsql & ",J0181 = " & Val(JISY003(34))
                        fsql = fsql & ",J0182 = " & Val(JISY003(35))

                        fsql = fsql & ",J0191 = " & Val(JISY003(36))
                        fsql = fsql & ",J0192 = " & Val(JISY003(37))
                        ' J0193 is the other column stored divided by 100,000,000, the same
                        ' scaling as J0001. For example "300000000" gives 3.
                        fsql = fsql & ",J0193 = " & Val(JISY003(38)) / 100000000

                        ' Each flag is one character of the 04 record's first value, read as a
                        ' digit. "1010000001" gives flags 1,0,1,0,0,0,0,0,0,1, and a non-digit
                        ' character gives 0. The text must be at least ten characters long and not
                        ' Nothing, or Substring throws and the call fails.
                        fsql = fsql & ",入力フラグ01 = " & Val(JISY004(0).Substring(0, 1))
                        fsql = fsql & ",入力フラグ02 = " & Val(JISY004(0).Substring(1, 1))
                        fsql = fsql & ",入力フラグ03 = " & Val(JISY004(0).Substring(2, 1))
                        fsql = fsql & ",入力フラグ04 = " & Val(JISY004(0).Substring(3, 1))
                        fsql = fsql & ",入力フラグ05 = " & Val(JISY004(0).Substring(4, 1))
                        fsql = fsql & ",入力フラグ06 = " & Val(JISY004(0).Substring(5, 1))
                        fsql = fsql & ",入力フラグ07 = " & Val(JISY004(0).Substring(6, 1))
                        fsql = fsql & ",入力フラグ08 = " & Val(JISY004(0).Substring(7, 1))
                        fsql = fsql & ",入力フラグ09 = " & Val(JISY004(0).Substring(8, 1))
                        fsql = fsql & ",入力フラグ10 = " & Val(JISY004(0).Substring(9, 1))

                        ' Each row written here gets SEL 0, whether it is updated or inserted.
                        fsql = fsql & ",SEL = 0"
                        ' CDATE gets today's date as quoted culture-formatted text, just like
                        ' NENDO.
                        fsql = fsql & ",CDATE = '" & Date.Today & "'"

                        ' The row is matched only by KBN and the composite key. The key already
                        ' holds year, prefecture, insurer and DIV, so each pair of KBN and key
                        ' stands for one output row.
                        fsql = fsql & " WHERE "
                        fsql = fsql & "KBN = '" & EscapeSqlText(Ikbn) & "'"
                        ' Because the key is built from the argument prefecture and the
                        ' three-digit insurer, two 01 records with the same year and insurer in
                        ' one run hit the same row, and the later one overwrites the earlier.
                        fsql = fsql & " AND CHKKEY = '" & EscapeSqlText(Ikey) & "'"


                        ' The update runs first, and its CInt result is read as the number of rows
                        ' changed. Zero or less means no row has this KBN and key, so the same
                        ' values are inserted instead. Both statements set the same columns from
                        ' the same sources, so either path leaves the row the same.
                        If CInt(dbj.ExecuteSql5(fsql)) <= 0 Then
                            '更新対象が存在しない場合には、インサート
                            fsql = ""
                            ' This column list must stay in the same order as the values list that
                            ' follows. A new column has to be added here, in the values, and in
                            ' the UPDATE SET list above, or the values land in the wrong columns.
                            fsql = fsql & "Insert Into JISY08K7"
                            fsql = fsql & "  ("
                            fsql = fsql & "NENDO"
                            fsql = fsql & ",TUKI"
                            fsql = fsql & ",TCD"
                            fsql = fsql & ",HCD"
                            fsql = fsql & ",DIV"
                            fsql = fsql & ",KBN"
                            fsql = fsql & ",CHKKEY"

                            ' The value columns follow in the same order as the SET list: the 01
                            ' data first, then the 02 data, then the 03 data, then the flags.
                            fsql = fsql & ",J0001"
                            fsql = fsql & ",J0011"
                            fsql = fsql & ",J0012"
                            fsql = fsql & ",J0013"
                            fsql = fsql & ",J0015"
                            fsql = fsql & ",J0016"
                            fsql = fsql & ",J0017"
                            fsql = fsql & ",J0018"
                            fsql = fsql & ",J0019"
                            fsql = fsql & ",J0021"
                            fsql = fsql & ",J0022"
                            fsql = fsql & ",J0023"
                            fsql = fsql & ",J0025"
                            fsql = fsql & ",J0026"
                            fsql = fsql & ",J0027"
                            fsql = fsql & ",J0028"
                            fsql = fsql & ",J0029"
                            fsql = fsql & ",J0031"
                            fsql = fsql & ",J0032"
                            fsql = fsql & ",J0033"
                            fsql = fsql & ",J0035"

                            fsql = fsql & ",J0036"
                            fsql = fsql & ",J0037"
                            fsql = fsql & ",J0038"
                            fsql = fsql & ",J0039"
                            fsql = fsql & ",J0041"
                            fsql = fsql & ",J0042"
                            fsql = fsql & ",J0043"
                            fsql = fsql & ",J0045"

                            fsql = fsql & ",J0046"
                            fsql = fsql & ",J0047"
                            fsql = fsql & ",J0048"
                            fsql = fsql & ",J0049"
                            fsql = fsql & ",J0051"
                            fsql = fsql & ",J0052"
                            fsql = fsql & ",J0053"
                            fsql = fsql & ",J0055"
                            fsql = fsql & ",J0056"
                            fsql = fsql & ",J0057"

                            fsql = fsql & ",J0058"
                            fsql = fsql & ",J0059"
                            fsql = fsql & ",J0061"
                            fsql = fsql & ",J0062"
                            fsql = fsql & ",J0063"

                            ' The 02 record's columns begin here. They must stay aligned with
                            ' JISY002(0) onward in the values list.
                            fsql = fsql & ",J0071"
                            fsql = fsql & ",J0072"
                            fsql = fsql & ",J0073"
                            fsql = fsql & ",J0075"
                            fsql = fsql & ",J0076"
                            fsql = fsql & ",J0078"
                            fsql = fsql & ",J0079"
                            fsql = fsql & ",J0081"

                            fsql = fsql & ",J0082"
                            fsql = fsql & ",J0083"
                            fsql = fsql & ",J0085"
                            fsql = fsql & ",J0086"
                            fsql = fsql & ",J0088"
                            fsql = fsql & ",J0089"
                            fsql = fsql & ",J0091"
                            fsql = fsql & ",J0092"
                            fsql = fsql & ",J0093"
                            fsql = fsql & ",J0095"

                            fsql = fsql & ",J0096"
                            fsql = fsql & ",J0098"
                            fsql = fsql & ",J0099"
                            fsql = fsql & ",J0101"
                            fsql = fsql & ",J0102"
                            fsql = fsql & ",J0103"
                            fsql = fsql & ",J0105"
                            fsql = fsql & ",J0106"
                            fsql = fsql & ",J0108"
                            fsql = fsql & ",J0109"

                            fsql = fsql & ",J0111"
                            fsql = fsql & ",J0112"
                            fsql = fsql & ",J0113"
                            fsql = fsql & ",J0115"
                            fsql = fsql & ",J0116"
                            fsql = fsql & ",J0118"
                            fsql = fsql & ",J0119"
                            fsql = fsql & ",J0121"
                            fsql = fsql & ",J0122"
                            fsql = fsql & ",J0123"

                            ' The 03 record's columns begin here. They match JISY003(0) to
                            ' JISY003(38) in the values list.
                            fsql = fsql & ",J0131"
                            fsql = fsql & ",J0132"
                            fsql = fsql & ",J0133"
                            fsql = fsql & ",J0135"
                            fsql = fsql & ",J0136"
                            fsql = fsql & ",J0137"
                            fsql = fsql & ",J0138"
                            fsql = fsql & ",J0139"

                            fsql = fsql & ",J0141"
                            fsql = fsql & ",J0142"
                            fsql = fsql & ",J0143"
                            fsql = fsql & ",J0145"
                            fsql = fsql & ",J0146"
                            fsql = fsql & ",J0147"
                            fsql = fsql & ",J0148"
                            fsql = fsql & ",J0149"
                            fsql = fsql & ",J0151"
                            fsql = fsql & ",J0152"

                            fsql = fsql & ",J0161"
                            fsql = fsql & ",J0162"
                            fsql = fsql & ",J0163"
                            fsql = fsql & ",J0165"
                            fsql = fsql & ",J0166"
                            fsql = fsql & ",J0167"
                            fsql = fsql & ",J0168"
                            fsql = fsql & ",J0169"
                            fsql = fsql & ",J0171"
                            fsql = fsql & ",J0172"

                            fsql = fsql & ",J0173"
                            fsql = fsql & ",J0175"
                            fsql = fsql & ",J0176"
                            fsql = fsql & ",J0177"
                            fsql = fsql & ",J0178"
                            fsql = fsql & ",J0179"
                            fsql = fsql & ",J0181"
                            fsql = fsql & ",J0182"

                            fsql = fsql & ",J0191"
                            fsql = fsql & ",J0192"
                            fsql = fsql & ",J0193"

                            ' The ten flag columns line up with character positions 0 to 9 of the
                            ' 04 record's first value.
                            fsql = fsql & ",入力フラグ01"
                            fsql = fsql & ",入力フラグ02"
                            fsql = fsql & ",入力フラグ03"
                            fsql = fsql & ",入力フラグ04"
                            fsql = fsql & ",入力フラグ05"
                            fsql = fsql & ",入力フラグ06"
                            fsql = fsql & ",入力フラグ07"
                            fsql = fsql & ",入力フラグ08"
                            fsql = fsql & ",入力フラグ09"
                            fsql = fsql & ",入力フラグ10"

                            fsql = fsql & ",SEL"
                            fsql = fsql & ",CDATE"
                            fsql = fsql & ") Values  ("
                            ' From here each value must sit at the same position as its column in
                            ' the list above: NENDO, then TUKI as null, then TCD, HCD, DIV, KBN
                            ' and CHKKEY.
                            fsql = fsql & " '" & NENDO & "'"
                            fsql = fsql & ", null"
                            ' TCD and HCD are built exactly as in the UPDATE, a plain Val
                            ' prefecture and an unquoted three-digit insurer, so an inserted row
                            ' matches one that would have been updated.
                            fsql = fsql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            fsql = fsql & "," & Val(JISYFDW2(2, I)).ToString("000")
                            fsql = fsql & "," & "00"
                            fsql = fsql & ", '" & EscapeSqlText(g区分) & "'"
                            fsql = fsql & ",'" & EscapeSqlText(Ikey) & "'"

                            ' J0001 gets the same divide-by-100,000,000 scaling as in the UPDATE.
                            fsql = fsql & "," & Val(DATA(0)) / 100000000

                            ' DATA(1) to DATA(43) follow in index order, matching J0011 to J0063
                            ' in the column list.
                            fsql = fsql & "," & Val(DATA(1))
                            fsql = fsql & "," & Val(DATA(2))
                            fsql = fsql & "," & Val(DATA(3))
                            fsql = fsql & "," & Val(DATA(4))
                            fsql = fsql & "," & Val(DATA(5))
                            fsql = fsql & "," & Val(DATA(6))
                            fsql = fsql & "," & Val(DATA(7))
                            fsql = fsql & "," & Val(DATA(8))
                            fsql = fsql & "," & Val(DATA(9))
                            fsql = fsql & "," & Val(DATA(10))
                            fsql = fsql & "," & Val(DATA(11))
                            fsql = fsql & "," & Val(DATA(12))
                            fsql = fsql & "," & Val(DATA(13))
                            fsql = fsql & "," & Val(DATA(14))
                            fsql = fsql & "," & Val(DATA(15))
                            fsql = fsql & "," & Val(DATA(16))
                            fsql = fsql & "," & Val(DATA(17))
                            fsql = fsql & "," & Val(DATA(18))
                            fsql = fsql & "," & Val(DATA(19))
                            fsql = fsql & "," & Val(DATA(20))

                            fsql = fsql & "," & Val(DATA(21))
                            fsql = fsql & "," & Val(DATA(22))
                            fsql = fsql & "," & Val(DATA(23))
                            fsql = fsql & "," & Val(DATA(24))
                            fsql = fsql & "," & Val(DATA(25))
                            fsql = fsql & "," & Val(DATA(26))
                            fsql = fsql & "," & Val(DATA(27))
                            fsql = fsql & "," & Val(DATA(28))

                            fsql = fsql & "," & Val(DATA(29))
                            fsql = fsql & "," & Val(DATA(30))

                            fsql = fsql & "," & Val(DATA(31))
                            fsql = fsql & "," & Val(DATA(32))
                            fsql = fsql & "," & Val(DATA(33))
                            fsql = fsql & "," & Val(DATA(34))
                            fsql = fsql & "," & Val(DATA(35))
                            fsql = fsql & "," & Val(DATA(36))
                            fsql = fsql & "," & Val(DATA(37))
                            fsql = fsql & "," & Val(DATA(38))
                            fsql = fsql & "," & Val(DATA(39))
                            fsql = fsql & "," & Val(DATA(40))

                            fsql = fsql & "," & Val(DATA(41))
                            fsql = fsql & "," & Val(DATA(42))
                            fsql = fsql & "," & Val(DATA(43))

                            ' JISY002(0) to JISY002(37) follow in index order, matching J0071 to
                            ' J0123.
                            fsql = fsql & "," & Val(JISY002(0))
                            fsql = fsql & "," & Val(JISY002(1))
                            fsql = fsql & "," & Val(JISY002(2))
                            fsql = fsql & "," & Val(JISY002(3))
                            fsql = fsql & "," & Val(JISY002(4))
                            fsql = fsql & "," & Val(JISY002(5))
                            fsql = fsql & "," & Val(JISY002(6))
                            fsql = fsql & "," & Val(JISY002(7))

                            fsql = fsql & "," & Val(JISY002(8))
                            fsql = fsql & "," & Val(JISY002(9))
                            fsql = fsql & "," & Val(JISY002(10))
                            fsql = fsql & "," & Val(JISY002(11))
                            fsql = fsql & "," & Val(JISY002(12))
                            fsql = fsql & "," & Val(JISY002(13))
                            fsql = fsql & "," & Val(JISY002(14))
                            fsql = fsql & "," & Val(JISY002(15))
                            fsql = fsql & "," & Val(JISY002(16))
                            fsql = fsql & "," & Val(JISY002(17))

                            fsql = fsql & "," & Val(JISY002(18))
                            fsql = fsql & "," & Val(JISY002(19))
                            fsql = fsql & "," & Val(JISY002(20))
                            fsql = fsql & "," & Val(JISY002(21))
                            fsql = fsql & "," & Val(JISY002(22))
                            fsql = fsql & "," & Val(JISY002(23))
                            fsql = fsql & "," & Val(JISY002(24))
                            fsql = fsql & "," & Val(JISY002(25))
                            fsql = fsql & "," & Val(JISY002(26))
                            fsql = fsql & "," & Val(JISY002(27))

                            fsql = fsql & "," & Val(JISY002(28))
                            fsql = fsql & "," & Val(JISY002(29))
                            fsql = fsql & "," & Val(JISY002(30))
                            fsql = fsql & "," & Val(JISY002(31))
                            fsql = fsql & "," & Val(JISY002(32))
                            fsql = fsql & "," & Val(JISY002(33))
                            fsql = fsql & "," & Val(JISY002(34))
                            fsql = fsql & "," & Val(JISY002(35))
                            fsql = fsql & "," & Val(JISY002(36))
                            fsql = fsql & "," & Val(JISY002(37))

                            ' JISY003(0) to JISY003(38) follow in index order, matching J0131 to
                            ' J0193.
                            fsql = fsql & "," & Val(JISY003(0))
                            fsql = fsql & "," & Val(JISY003(1))
                            fsql = fsql & "," & Val(JISY003(2))
                            fsql = fsql & "," & Val(JISY003(3))
                            fsql = fsql & "," & Val(JISY003(4))
                            fsql = fsql & "," & Val(JISY003(5))
                            fsql = fsql & "," & Val(JISY003(6))
                            fsql = fsql & "," & Val(JISY003(7))

                            fsql = fsql & "," & Val(JISY003(8))
                            fsql = fsql & "," & Val(JISY003(9))
                            fsql = fsql & "," & Val(JISY003(10))

                            fsql = fsql & "," & Val(JISY003(11))
                            fsql = fsql & "," & Val(JISY003(12))
                            fsql = fsql & "," & Val(JISY003(13))
                            fsql = fsql & "," & Val(JISY003(14))
                            fsql = fsql & "," & Val(JISY003(15))

                            fsql = fsql & "," & Val(JISY003(16))
                            fsql = fsql & "," & Val(JISY003(17))

                            fsql = fsql & "," & Val(JISY003(18))
                            fsql = fsql & "," & Val(JISY003(19))
                            fsql = fsql & "," & Val(JISY003(20))

                            fsql = fsql & "," & Val(JISY003(21))
                            fsql = fsql & "," & Val(JISY003(22))
                            fsql = fsql & "," & Val(JISY003(23))
                            fsql = fsql & "," & Val(JISY003(24))
                            fsql = fsql & "," & Val(JISY003(25))

                            fsql = fsql & "," & Val(JISY003(26))
                            fsql = fsql & "," & Val(JISY003(27))
                            fsql = fsql & "," & Val(JISY003(28))

                            fsql = fsql & "," & Val(JISY003(29))
                            fsql = fsql & "," & Val(JISY003(30))
                            fsql = fsql & "," & Val(JISY003(31))
                            fsql = fsql & "," & Val(JISY003(32))
                            fsql = fsql & "," & Val(JISY003(33))

                            fsql = fsql & "," & Val(JISY003(34))
                            fsql = fsql & "," & Val(JISY003(35))

                            fsql = fsql & "," & Val(JISY003(36))
                            fsql = fsql & "," & Val(JISY003(37))
                            ' The last 03 value gets the same divide-by-100,000,000 scaling as
                            ' J0193 in the UPDATE.
                            fsql = fsql & "," & Val(JISY003(38)) / 100000000

                            ' The same ten single-character reads as in the UPDATE fill the ten
                            ' flag columns. Text shorter than ten characters throws here too.
                            fsql = fsql & "," & Val(JISY004(0).Substring(0, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(1, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(2, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(3, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(4, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(5, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(6, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(7, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(8, 1))
                            fsql = fsql & "," & Val(JISY004(0).Substring(9, 1))

                            ' SEL and CDATE get the same values as in the UPDATE: 0 and today's
                            ' date text.
                            fsql = fsql & "," & "0"
                            fsql = fsql & ", '" & Date.Today & "'"
                            fsql = fsql & ")"

                            ' The INSERT runs only on the no-row-updated path, and the loop then
                            ' moves on to the next record.
                            Dim iRet As Integer = dbj.ExecuteSql5(fsql)
                        End If

                    End If

                End If

            Next I

        Catch ex As System.Exception
            ' The error is wrapped with the method name and g区分, and the original is kept as the
            ' inner exception. This method opens no transaction, so rows written before the
            ' failing record stay in the table.
            Throw New System.Exception("DJIY070112(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' True is reached after the loop finishes normally, even when no record passed the filters
        ' and nothing was written.
        DJIY070112 = True
    End Function

End Class
