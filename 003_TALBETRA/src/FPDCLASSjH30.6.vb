' Copies yearly form NC11 figures from the class-level two-dimensional array JISYFDW2 into the
' table JISNC11, with one table record for each matching record-01 row. For each row in the year
' range, ワーク有 checks the insurer code against the master list for the given prefecture. ワーク参照1
' then reads the four companion records 02 to 05. The row's 31 figures and 23 from each companion
' go into one statement, sent as plain text through the class-level object dbj. An UPDATE matched
' on CHKKEY runs first, and an INSERT with the same values follows only when ExecuteSql5 returns
' zero or less for it.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Handles only record-01 rows of form NC11 whose year lies in the given range and whose
    ''' insurer is on the prefecture's selected master list. Records 02 to 05 are never looped over;
    ''' they are only fetched as companions of a matching 01 row.
    ''' </summary>
    Public Function DJIN0C01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' False is returned only when JISYFDW2 is Nothing. A loop that completes returns True even
        ' if no row matched.
        DJIN0C01 = False

        ' The Nothing check sits inside the Try but leaves with Return. Its False therefore skips
        ' both the Catch and the final True assignment at the end of the method.
        Try
            ' JISYFDW2 is a class-level array filled outside this method. The code here only reads
            ' its cells and never writes back to it.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            ' One buffer is reused for every statement. It is emptied before each UPDATE and again
            ' before each INSERT, so text built for one row never carries into the statement for
            ' the next.
            Dim sql As String = ""

            ' Rows run along the second dimension and fields along the first, so JISYFDW2(f, i) is
            ' field f of row i.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first row whose year field is Nothing or empty ends the loop, so no row
                ' after it is ever read.
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                End If

                If JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                '◆年度
                Dim tempTo As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The year field counts years from 2000, so "5" becomes "20050101" and then 1
                ' January 2005. A blank or non-numeric value reads as 0, which gives the year
                ' 2000. wNENDO is a String, so the date is held as text in the current culture's
                ' format. The range check that follows compares that text with the start and end
                ' arguments as strings, so the arguments must use the same format for the check to
                ' follow date order.
                Dim wNENDO As String = DateTime.Parse(tempTo.Substring(0, 4) & "/" & tempTo.Substring(4, 2) & "/" & tempTo.Substring(6, 2))

                '◆様式=NC11 レコード=01 
                If JISYFDW2(7, i) = "NC11" And JISYFDW2(3, i) = "01" And
                                   wNENDO >= g開始年度 And wNENDO <= g終了年度 Then

                    '都道府県
                    Dim w都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    ' Yearly records have no month, so the month part of the key is always "00".
                    Dim w月 As String = "00"
                    ' For example, year 2005, prefecture "13" and insurer "123" give
                    ' "20050000001312300". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim wCHKKEY As String = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & w都道府県 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w月).ToString("00")
                    ' Single quotes are doubled so the key can sit inside a SQL string literal in
                    ' both the SET and the WHERE clause.
                    Dim wCHKKEYLiteral As String = wCHKKEY.Replace("'", "''")

                    '◆保険者コードがマスタ保険者と一致するか
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        '検索データの取出
                        Dim D02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' D03 to D05 use the same filter as D02 with only REC changed. The filter
                        ' joins the raw row fields without quotes, so NENDO is compared with the
                        ' year count as stored in the row, such as "5", not with the converted
                        ' date in wNENDO.
                        Dim D03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The year, prefecture and insurer conditions stay the same in all four
                        ' calls. This ties sections 2 to 5 to the same key values as the section-1
                        ' row being processed.
                        Dim D04() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' All four calls pass the same i + 1, the index just after the current
                        ' row. All four lookups run before any of their results is read.
                        Dim D05() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=05 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)


                        ' The four lookups above search by this row's year, its own prefecture
                        ' field and its insurer code, and are given i + 1. Each returned array
                        ' must hold at least 23 elements, because D02 to D05 are indexed 0 to 22
                        ' below. A shorter array throws, and the Catch then ends the whole run.
                        sql = ""

                        ' Every figure goes through Val, so an empty or non-numeric cell is stored
                        ' as 0 rather than raising an error. Section 1 takes row fields 8 to 38
                        ' and has the J104x and J105x groups that sections 2 to 5 do not.
                        sql = sql & "UPDATE JISNC11"
                        ' The SET assignments follow the same column order as the INSERT column
                        ' list below, so the two statements can be compared line by line when a
                        ' column is added or removed.
                        sql = sql & "   SET "

                        ' NENDO receives the quoted text of wNENDO, the culture-formatted date
                        ' built from the year count. For a count of "5" this is the text for 1
                        ' January 2005, not "5" and not "2005".
                        sql = sql & "NENDO = '" & wNENDO & "'"
                        sql = sql & ",TUKI = null"
                        ' TCD and the key both come from the prefecture argument, not from the
                        ' row's own prefecture field, which only drives the lookups.
                        sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The insurer code is zero-padded to three digits, so "7" becomes "007",
                        ' and it is written without quotes.
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' Yearly records always carry DIV 0 and a null TUKI.
                        sql = sql & ",DIV = 00"
                        ' CHKKEY is set to the same literal the WHERE clause matches on. On any
                        ' record the UPDATE finds, the key therefore stays as it was and never
                        ' moves to another value.
                        sql = sql & ",CHKKEY = '" & wCHKKEYLiteral & "'"
                        ' Row fields 8 to 38 map in order onto the section-1 columns. Field 8
                        ' feeds J1011, field 19 feeds J1041, and field 38 feeds J1096.
                        sql = sql & ",J1011 = " & Val(JISYFDW2(8, i))
                        sql = sql & ",J1012 = " & Val(JISYFDW2(9, i))
                        sql = sql & ",J1013 = " & Val(JISYFDW2(10, i))
                        sql = sql & ",J1016 = " & Val(JISYFDW2(11, i))
                        sql = sql & ",J1021 = " & Val(JISYFDW2(12, i))
                        sql = sql & ",J1022 = " & Val(JISYFDW2(13, i))
                        sql = sql & ",J1023 = " & Val(JISYFDW2(14, i))
                        sql = sql & ",J1026 = " & Val(JISYFDW2(15, i))
                        ' The J103x group has three columns, starting at J1032 with field 16;
                        ' there is no J1031. Sections 2 to 5 follow the same pattern with J?032,
                        ' J?033 and J?036.
                        sql = sql & ",J1032 = " & Val(JISYFDW2(16, i))
                        sql = sql & ",J1033 = " & Val(JISYFDW2(17, i))
                        sql = sql & ",J1036 = " & Val(JISYFDW2(18, i))
                        sql = sql & ",J1041 = " & Val(JISYFDW2(19, i))
                        sql = sql & ",J1042 = " & Val(JISYFDW2(20, i))
                        sql = sql & ",J1043 = " & Val(JISYFDW2(21, i))
                        sql = sql & ",J1046 = " & Val(JISYFDW2(22, i))
                        sql = sql & ",J1051 = " & Val(JISYFDW2(23, i))
                        sql = sql & ",J1052 = " & Val(JISYFDW2(24, i))
                        sql = sql & ",J1053 = " & Val(JISYFDW2(25, i))
                        sql = sql & ",J1056 = " & Val(JISYFDW2(26, i))
                        sql = sql & ",J1061 = " & Val(JISYFDW2(27, i))
                        sql = sql & ",J1062 = " & Val(JISYFDW2(28, i))
                        sql = sql & ",J1063 = " & Val(JISYFDW2(29, i))
                        sql = sql & ",J1066 = " & Val(JISYFDW2(30, i))
                        sql = sql & ",J1081 = " & Val(JISYFDW2(31, i))
                        sql = sql & ",J1082 = " & Val(JISYFDW2(32, i))
                        sql = sql & ",J1083 = " & Val(JISYFDW2(33, i))
                        sql = sql & ",J1086 = " & Val(JISYFDW2(34, i))
                        sql = sql & ",J1091 = " & Val(JISYFDW2(35, i))
                        sql = sql & ",J1092 = " & Val(JISYFDW2(36, i))
                        sql = sql & ",J1093 = " & Val(JISYFDW2(37, i))
                        ' Field 38 is the highest row field read. The array's first dimension must
                        ' have at least 39 entries, or this index throws and the Catch ends the
                        ' run.
                        sql = sql & ",J1096 = " & Val(JISYFDW2(38, i))
                        ' Each companion array fills one section in the same layout. Index 0 is
                        ' J?011, index 10 is J?036, index 11 jumps to J?061, and index 22 is
                        ' J?096. Section 3 uses D03, section 4 uses D04 and section 5 uses D05,
                        ' with only the first digit of the column name changed.
                        sql = sql & ",J2011 = " & Val(D02(0))
                        sql = sql & ",J2012 = " & Val(D02(1))
                        sql = sql & ",J2013 = " & Val(D02(2))
                        sql = sql & ",J2016 = " & Val(D02(3))
                        sql = sql & ",J2021 = " & Val(D02(4))
                        sql = sql & ",J2022 = " & Val(D02(5))
                        sql = sql & ",J2023 = " & Val(D02(6))
                        sql = sql & ",J2026 = " & Val(D02(7))
                        sql = sql & ",J2032 = " & Val(D02(8))
                        sql = sql & ",J2033 = " & Val(D02(9))
                        sql = sql & ",J2036 = " & Val(D02(10))
                        sql = sql & ",J2061 = " & Val(D02(11))
                        sql = sql & ",J2062 = " & Val(D02(12))
                        sql = sql & ",J2063 = " & Val(D02(13))
                        sql = sql & ",J2066 = " & Val(D02(14))
                        sql = sql & ",J2081 = " & Val(D02(15))
                        sql = sql & ",J2082 = " & Val(D02(16))
                        sql = sql & ",J2083 = " & Val(D02(17))
                        sql = sql & ",J2086 = " & Val(D02(18))
                        sql = sql & ",J2091 = " & Val(D02(19))
                        sql = sql & ",J2092 = " & Val(D02(20))
                        sql = sql & ",J2093 = " & Val(D02(21))
                        sql = sql & ",J2096 = " & Val(D02(22))
                        ' Val reads characters until the first one it cannot use, so "12abc" is
                        ' stored as 12 and "1,234" as 1. It always treats the period as the
                        ' decimal point, so "12.5" is read as 12.5 in any culture.
                        sql = sql & ",J3011 = " & Val(D03(0))
                        sql = sql & ",J3012 = " & Val(D03(1))
                        sql = sql & ",J3013 = " & Val(D03(2))
                        sql = sql & ",J3016 = " & Val(D03(3))
                        sql = sql & ",J3021 = " & Val(D03(4))
                        sql = sql & ",J3022 = " & Val(D03(5))
                        sql = sql & ",J3023 = " & Val(D03(6))
                        sql = sql & ",J3026 = " & Val(D03(7))
                        sql = sql & ",J3032 = " & Val(D03(8))
                        sql = sql & ",J3033 = " & Val(D03(9))
                        sql = sql & ",J3036 = " & Val(D03(10))
                        sql = sql & ",J3061 = " & Val(D03(11))
                        sql = sql & ",J3062 = " & Val(D03(12))
                        sql = sql & ",J3063 = " & Val(D03(13))
                        sql = sql & ",J3066 = " & Val(D03(14))
                        sql = sql & ",J3081 = " & Val(D03(15))
                        sql = sql & ",J3082 = " & Val(D03(16))
                        sql = sql & ",J3083 = " & Val(D03(17))
                        sql = sql & ",J3086 = " & Val(D03(18))
                        sql = sql & ",J3091 = " & Val(D03(19))
                        sql = sql & ",J3092 = " & Val(D03(20))
                        sql = sql & ",J3093 = " & Val(D03(21))
                        sql = sql & ",J3096 = " & Val(D03(22))
                        ' The statement is fully built before ExecuteSql5 is called. If D04, or
                        ' any other array, has fewer than 23 elements, the missing index throws
                        ' and nothing is written for this row.
                        sql = sql & ",J4011 = " & Val(D04(0))
                        sql = sql & ",J4012 = " & Val(D04(1))
                        sql = sql & ",J4013 = " & Val(D04(2))
                        sql = sql & ",J4016 = " & Val(D04(3))
                        sql = sql & ",J4021 = " & Val(D04(4))
                        sql = sql & ",J4022 = " & Val(D04(5))
                        sql = sql & ",J4023 = " & Val(D04(6))
                        sql = sql & ",J4026 = " & Val(D04(7))
                        sql = sql & ",J4032 = " & Val(D04(8))
                        sql = sql & ",J4033 = " & Val(D04(9))
                        sql = sql & ",J4036 = " & Val(D04(10))
                        sql = sql & ",J4061 = " & Val(D04(11))
                        sql = sql & ",J4062 = " & Val(D04(12))
                        sql = sql & ",J4063 = " & Val(D04(13))
                        sql = sql & ",J4066 = " & Val(D04(14))
                        sql = sql & ",J4081 = " & Val(D04(15))
                        sql = sql & ",J4082 = " & Val(D04(16))
                        sql = sql & ",J4083 = " & Val(D04(17))
                        sql = sql & ",J4086 = " & Val(D04(18))
                        sql = sql & ",J4091 = " & Val(D04(19))
                        sql = sql & ",J4092 = " & Val(D04(20))
                        sql = sql & ",J4093 = " & Val(D04(21))
                        sql = sql & ",J4096 = " & Val(D04(22))
                        ' D05 holds the last 23 figures. After D05(22) the only columns left are
                        ' SEL and CDATE.
                        sql = sql & ",J5011 = " & Val(D05(0))
                        sql = sql & ",J5012 = " & Val(D05(1))
                        sql = sql & ",J5013 = " & Val(D05(2))
                        sql = sql & ",J5016 = " & Val(D05(3))
                        sql = sql & ",J5021 = " & Val(D05(4))
                        sql = sql & ",J5022 = " & Val(D05(5))
                        sql = sql & ",J5023 = " & Val(D05(6))
                        sql = sql & ",J5026 = " & Val(D05(7))
                        sql = sql & ",J5032 = " & Val(D05(8))
                        sql = sql & ",J5033 = " & Val(D05(9))
                        sql = sql & ",J5036 = " & Val(D05(10))
                        sql = sql & ",J5061 = " & Val(D05(11))
                        sql = sql & ",J5062 = " & Val(D05(12))
                        sql = sql & ",J5063 = " & Val(D05(13))
                        sql = sql & ",J5066 = " & Val(D05(14))
                        sql = sql & ",J5081 = " & Val(D05(15))
                        sql = sql & ",J5082 = " & Val(D05(16))
                        sql = sql & ",J5083 = " & Val(D05(17))
                        sql = sql & ",J5086 = " & Val(D05(18))
                        sql = sql & ",J5091 = " & Val(D05(19))
                        sql = sql & ",J5092 = " & Val(D05(20))
                        sql = sql & ",J5093 = " & Val(D05(21))
                        sql = sql & ",J5096 = " & Val(D05(22))
                        ' This SEL is a JISNC11 column. It is separate from the SEL=1 condition
                        ' passed to ワーク有, which filters the insurer master list.
                        sql = sql & ",SEL = 0"
                        ' Each write resets SEL to 0 and sets CDATE to today's date, written as
                        ' text in the current culture's date format.
                        sql = sql & ",CDATE = '" & Date.Today & "'"

                        ' If the matched record was itself written by this method, its NENDO, TCD,
                        ' HCD and DIV already equal the values set here. In that case only the
                        ' figures, SEL and CDATE actually change.
                        sql = sql & " WHERE "
                        ' The key is compared as a quoted string, so a record matches only when
                        ' its stored CHKKEY has exactly the same characters, such as
                        ' "20050000001312300".
                        sql = sql & "CHKKEY = '" & wCHKKEYLiteral & "'"

                        ' The UPDATE matches on CHKKEY alone. If ExecuteSql5 returns zero or less,
                        ' a new record is inserted; otherwise the insert is skipped. When two
                        ' imported rows share a key, the later row's figures are the ones left in
                        ' the table.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            ' The INSERT reuses wNENDO, wCHKKEYLiteral and the same Val
                            ' conversions as the UPDATE. A record inserted here therefore holds
                            ' the same data an update would have written.
                            sql = ""

                            ' The column list and the value list must stay in the same order. That
                            ' order is six key columns, then 31 section-1 figures, then 23 figures
                            ' each from D02 to D05, then SEL and CDATE, for 131 in all. Adding or
                            ' removing a figure means changing the UPDATE, this list and the
                            ' values together.
                            sql = sql & "Insert Into JISNC11"
                            sql = sql & "  ("
                            sql = sql & "NENDO"
                            sql = sql & ",TUKI"
                            sql = sql & ",TCD"
                            sql = sql & ",HCD"
                            sql = sql & ",DIV"
                            sql = sql & ",CHKKEY"
                            sql = sql & ",J1011"
                            sql = sql & ",J1012"
                            sql = sql & ",J1013"
                            sql = sql & ",J1016"
                            sql = sql & ",J1021"
                            sql = sql & ",J1022"
                            sql = sql & ",J1023"
                            sql = sql & ",J1026"
                            sql = sql & ",J1032"
                            sql = sql & ",J1033"
                            sql = sql & ",J1036"
                            sql = sql & ",J1041"
                            sql = sql & ",J1042"
                            sql = sql & ",J1043"
                            sql = sql & ",J1046"
                            sql = sql & ",J1051"
                            sql = sql & ",J1052"
                            sql = sql & ",J1053"
                            sql = sql & ",J1056"
                            sql = sql & ",J1061"
                            sql = sql & ",J1062"
                            sql = sql & ",J1063"
                            sql = sql & ",J1066"
                            sql = sql & ",J1081"
                            sql = sql & ",J1082"
                            sql = sql & ",J1083"
                            sql = sql & ",J1086"
                            sql = sql & ",J1091"
                            sql = sql & ",J1092"
                            sql = sql & ",J1093"
                            sql = sql & ",J1096"
                            ' J2011 is the 38th column: six key columns plus 31 section-1 columns
                            ' come before it. D02(0) must take the 38th place in the Values list.
                            sql = sql & ",J2011"
                            sql = sql & ",J2012"
                            sql = sql & ",J2013"
                            sql = sql & ",J2016"
                            sql = sql & ",J2021"
                            sql = sql & ",J2022"
                            sql = sql & ",J2023"
                            sql = sql & ",J2026"
                            sql = sql & ",J2032"
                            sql = sql & ",J2033"
                            sql = sql & ",J2036"
                            sql = sql & ",J2061"
                            sql = sql & ",J2062"
                            sql = sql & ",J2063"
                            sql = sql & ",J2066"
                            sql = sql & ",J2081"
                            sql = sql & ",J2082"
                            sql = sql & ",J2083"
                            sql = sql & ",J2086"
                            sql = sql & ",J2091"
                            sql = sql & ",J2092"
                            sql = sql & ",J2093"
                            sql = sql & ",J2096"
                            ' J3011 is the 61st column (37 plus 23 section-2 columns come before
                            ' it), so D03(0) must be the 61st value.
                            sql = sql & ",J3011"
                            sql = sql & ",J3012"
                            sql = sql & ",J3013"
                            sql = sql & ",J3016"
                            sql = sql & ",J3021"
                            sql = sql & ",J3022"
                            sql = sql & ",J3023"
                            sql = sql & ",J3026"
                            sql = sql & ",J3032"
                            sql = sql & ",J3033"
                            sql = sql & ",J3036"
                            sql = sql & ",J3061"
                            sql = sql & ",J3062"
                            sql = sql & ",J3063"
                            sql = sql & ",J3066"
                            sql = sql & ",J3081"
                            sql = sql & ",J3082"
                            sql = sql & ",J3083"
                            sql = sql & ",J3086"
                            sql = sql & ",J3091"
                            sql = sql & ",J3092"
                            sql = sql & ",J3093"
                            sql = sql & ",J3096"
                            ' J4011 is the 84th column, so D04(0) must be the 84th value.
                            sql = sql & ",J4011"
                            sql = sql & ",J4012"
                            sql = sql & ",J4013"
                            sql = sql & ",J4016"
                            sql = sql & ",J4021"
                            sql = sql & ",J4022"
                            sql = sql & ",J4023"
                            sql = sql & ",J4026"
                            sql = sql & ",J4032"
                            sql = sql & ",J4033"
                            sql = sql & ",J4036"
                            sql = sql & ",J4061"
                            sql = sql & ",J4062"
                            sql = sql & ",J4063"
                            sql = sql & ",J4066"
                            sql = sql & ",J4081"
                            sql = sql & ",J4082"
                            sql = sql & ",J4083"
                            sql = sql & ",J4086"
                            sql = sql & ",J4091"
                            sql = sql & ",J4092"
                            sql = sql & ",J4093"
                            sql = sql & ",J4096"
                            ' J5011 is the 107th column, so D05(0) must be the 107th value.
                            ' D05(22) lands in the 129th place.
                            sql = sql & ",J5011"
                            sql = sql & ",J5012"
                            sql = sql & ",J5013"
                            sql = sql & ",J5016"
                            sql = sql & ",J5021"
                            sql = sql & ",J5022"
                            sql = sql & ",J5023"
                            sql = sql & ",J5026"
                            sql = sql & ",J5032"
                            sql = sql & ",J5033"
                            sql = sql & ",J5036"
                            sql = sql & ",J5061"
                            sql = sql & ",J5062"
                            sql = sql & ",J5063"
                            sql = sql & ",J5066"
                            sql = sql & ",J5081"
                            sql = sql & ",J5082"
                            sql = sql & ",J5083"
                            sql = sql & ",J5086"
                            sql = sql & ",J5091"
                            sql = sql & ",J5092"
                            sql = sql & ",J5093"
                            sql = sql & ",J5096"
                            ' SEL and CDATE are the 130th and 131st columns. They take the literal
                            ' 0 and today's date at the end of the Values list.
                            sql = sql & ",SEL"
                            sql = sql & ",CDATE"
                            ' Each value fragment below brings its own leading comma, except the
                            ' first. The list must therefore stay a single unbroken sequence with
                            ' no empty entries.
                            sql = sql & ") Values  ("

                            ' The Values list names no columns, so each value is tied to its
                            ' column only by its position. For example, the sixth value must be
                            ' the quoted key because CHKKEY is the sixth column.
                            sql = sql & " '" & wNENDO & "'"
                            sql = sql & ", null"
                            ' Val drops leading zeros, so a prefecture argument of "013" is
                            ' written here as 13. The key built earlier keeps "013" unchanged.
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql = sql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is written as the bare text 00, matching the DIV = 00 in the
                            ' UPDATE.
                            sql = sql & "," & "00"
                            sql = sql & ",'" & wCHKKEYLiteral & "'"
                            sql = sql & "," & Val(JISYFDW2(8, i))
                            sql = sql & "," & Val(JISYFDW2(9, i))
                            sql = sql & "," & Val(JISYFDW2(10, i))
                            sql = sql & "," & Val(JISYFDW2(11, i))
                            sql = sql & "," & Val(JISYFDW2(12, i))
                            sql = sql & "," & Val(JISYFDW2(13, i))
                            sql = sql & "," & Val(JISYFDW2(14, i))
                            sql = sql & "," & Val(JISYFDW2(15, i))
                            sql = sql & "," & Val(JISYFDW2(16, i))
                            sql = sql & "," & Val(JISYFDW2(17, i))
                            sql = sql & "," & Val(JISYFDW2(18, i))
                            sql = sql & "," & Val(JISYFDW2(19, i))
                            sql = sql & "," & Val(JISYFDW2(20, i))
                            sql = sql & "," & Val(JISYFDW2(21, i))
                            sql = sql & "," & Val(JISYFDW2(22, i))
                            sql = sql & "," & Val(JISYFDW2(23, i))
                            sql = sql & "," & Val(JISYFDW2(24, i))
                            sql = sql & "," & Val(JISYFDW2(25, i))
                            sql = sql & "," & Val(JISYFDW2(26, i))
                            sql = sql & "," & Val(JISYFDW2(27, i))
                            sql = sql & "," & Val(JISYFDW2(28, i))
                            sql = sql & "," & Val(JISYFDW2(29, i))
                            sql = sql & "," & Val(JISYFDW2(30, i))
                            sql = sql & "," & Val(JISYFDW2(31, i))
                            sql = sql & "," & Val(JISYFDW2(32, i))
                            sql = sql & "," & Val(JISYFDW2(33, i))
                            sql = sql & "," & Val(JISYFDW2(34, i))
                            sql = sql & "," & Val(JISYFDW2(35, i))
                            sql = sql & "," & Val(JISYFDW2(36, i))
                            sql = sql & "," & Val(JISYFDW2(37, i))
                            sql = sql & "," & Val(JISYFDW2(38, i))
                            ' From here the values repeat the SET clause's order: D02(0) to
                            ' D02(22), then D03, D04 and D05 the same way. This matches the column
                            ' positions given above.
                            sql = sql & "," & Val(D02(0))
                            sql = sql & "," & Val(D02(1))
                            sql = sql & "," & Val(D02(2))
                            sql = sql & "," & Val(D02(3))
                            sql = sql & "," & Val(D02(4))
                            sql = sql & "," & Val(D02(5))
                            sql = sql & "," & Val(D02(6))
                            sql = sql & "," & Val(D02(7))
                            sql = sql & "," & Val(D02(8))
                            sql = sql & "," & Val(D02(9))
                            sql = sql & "," & Val(D02(10))
                            sql = sql & "," & Val(D02(11))
                            sql = sql & "," & Val(D02(12))
                            sql = sql & "," & Val(D02(13))
                            sql = sql & "," & Val(D02(14))
                            sql = sql & "," & Val(D02(15))
                            sql = sql & "," & Val(D02(16))
                            sql = sql & "," & Val(D02(17))
                            sql = sql & "," & Val(D02(18))
                            sql = sql & "," & Val(D02(19))
                            sql = sql & "," & Val(D02(20))
                            sql = sql & "," & Val(D02(21))
                            sql = sql & "," & Val(D02(22))
                            sql = sql & "," & Val(D03(0))
                            sql = sql & "," & Val(D03(1))
                            sql = sql & "," & Val(D03(2))
                            sql = sql & "," & Val(D03(3))
                            sql = sql & "," & Val(D03(4))
                            sql = sql & "," & Val(D03(5))
                            sql = sql & "," & Val(D03(6))
                            sql = sql & "," & Val(D03(7))
                            sql = sql & "," & Val(D03(8))
                            sql = sql & "," & Val(D03(9))
                            sql = sql & "," & Val(D03(10))
                            sql = sql & "," & Val(D03(11))
                            sql = sql & "," & Val(D03(12))
                            sql = sql & "," & Val(D03(13))
                            sql = sql & "," & Val(D03(14))
                            sql = sql & "," & Val(D03(15))
                            sql = sql & "," & Val(D03(16))
                            sql = sql & "," & Val(D03(17))
                            sql = sql & "," & Val(D03(18))
                            sql = sql & "," & Val(D03(19))
                            sql = sql & "," & Val(D03(20))
                            sql = sql & "," & Val(D03(21))
                            sql = sql & "," & Val(D03(22))
                            sql = sql & "," & Val(D04(0))
                            sql = sql & "," & Val(D04(1))
                            sql = sql & "," & Val(D04(2))
                            sql = sql & "," & Val(D04(3))
                            sql = sql & "," & Val(D04(4))
                            sql = sql & "," & Val(D04(5))
                            sql = sql & "," & Val(D04(6))
                            sql = sql & "," & Val(D04(7))
                            sql = sql & "," & Val(D04(8))
                            sql = sql & "," & Val(D04(9))
                            sql = sql & "," & Val(D04(10))
                            sql = sql & "," & Val(D04(11))
                            sql = sql & "," & Val(D04(12))
                            sql = sql & "," & Val(D04(13))
                            sql = sql & "," & Val(D04(14))
                            sql = sql & "," & Val(D04(15))
                            sql = sql & "," & Val(D04(16))
                            sql = sql & "," & Val(D04(17))
                            sql = sql & "," & Val(D04(18))
                            sql = sql & "," & Val(D04(19))
                            sql = sql & "," & Val(D04(20))
                            sql = sql & "," & Val(D04(21))
                            sql = sql & "," & Val(D04(22))
                            sql = sql & "," & Val(D05(0))
                            sql = sql & "," & Val(D05(1))
                            sql = sql & "," & Val(D05(2))
                            sql = sql & "," & Val(D05(3))
                            sql = sql & "," & Val(D05(4))
                            sql = sql & "," & Val(D05(5))
                            sql = sql & "," & Val(D05(6))
                            sql = sql & "," & Val(D05(7))
                            sql = sql & "," & Val(D05(8))
                            sql = sql & "," & Val(D05(9))
                            sql = sql & "," & Val(D05(10))
                            sql = sql & "," & Val(D05(11))
                            sql = sql & "," & Val(D05(12))
                            sql = sql & "," & Val(D05(13))
                            sql = sql & "," & Val(D05(14))
                            sql = sql & "," & Val(D05(15))
                            sql = sql & "," & Val(D05(16))
                            sql = sql & "," & Val(D05(17))
                            sql = sql & "," & Val(D05(18))
                            sql = sql & "," & Val(D05(19))
                            sql = sql & "," & Val(D05(20))
                            sql = sql & "," & Val(D05(21))
                            sql = sql & "," & Val(D05(22))
                            ' SEL is the literal 0 here as well, so inserted and updated records
                            ' both end with SEL 0.
                            sql = sql & "," & "0"
                            ' Date.Today is read again for each statement rather than once per
                            ' call. A run that crosses midnight can therefore give its records
                            ' different CDATE values.
                            sql = sql & ", '" & Date.Today & "'"
                            sql = sql & ")"

                            ' The return value of this call is not used. The loop moves to the
                            ' next row whatever the result, and only an exception stops the run.
                            dbj.ExecuteSql5(sql)

                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' Any failure stops the remaining rows and rethrows with the method name in front of
            ' the message, keeping the original as the inner exception. This method does not undo
            ' records already written during the call.
            Throw New Exception("DJIN0C01 " & ex.Message, ex)
        End Try

        '正常終了
        DJIN0C01 = True

    End Function

End Class
