' Writes per-insurer annual report figures from the in-memory work table JISYFDW2 into the
' JISKT222 table, one row for each qualifying work record. DJIYB02022 walks the work records in
' order. It keeps those of form B02021 with field 3 equal to "01", a year inside the given range
' and an insurer that passes the ワーク有 check for the prefecture. For each record it keeps, it
' gathers more figures through ワーク参照1 and ワーク参照2. Those lookups are given the name of the same
' work table and a condition built from the record's year, prefecture and insurer fields. It then
' writes one row keyed by year, prefecture code and insurer code: an UPDATE on that key first, and
' an INSERT only when the update's result is zero or less. JISYFDW2 must be loaded before the
' call, and every statement goes through dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業年報の保険者ごとのデータの書込み（20,21,22号）jis22
    ''' </summary>
    Public Function DJIYB02022(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function returns False only when the work table is missing. A failure during the
        ' writes is rethrown rather than returned as False.
        DJIYB02022 = False
        ' Date.Parse, every lookup and both statements run inside this block, so an exception from
        ' any of them on any record goes to the single Catch below. No record is retried or
        ' skipped on error.
        Try

            'ワークデータ無  
            If JISYFDW2 Is Nothing Then
                ' Without a work table, nothing is read or written.
                DJIYB02022 = False
                ' Exit Function returns the value already held in DJIYB02022, which is False here,
                ' without entering the loop or running any statement.
                Exit Function
            End If

            ' One statement buffer serves every record and both statement kinds. It is set back to
            ' empty before each UPDATE and before each INSERT, so no text carries over from a
            ' previous record or statement.
            Dim sql_strsec As String = ""
            ' The work table is indexed as (field, record), so its second dimension counts the
            ' records.
            For ix = 0 To JISYFDW2.GetLength(1) - 1 'ワーク件数

                ' The first record with an empty year field ends the loop. Later records are not
                ' processed, and the function still returns True.
                If JISYFDW2(0, ix) Is Nothing = True OrElse JISYFDW2(0, ix) = "" Then
                    Exit For
                End If

                ' Work field 0 is added to 2000 and January 1 is appended. For example, "18" gives
                ' 2018 and AID_UPD "20180101". Val reads non-numeric text as 0, which gives year
                ' 2000.
                Dim AID_UPD = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") + "0101"
                ' AID_RESULT holds the parsed date converted back to text in the current culture.
                ' The range test below therefore compares strings, not dates. g開始年度 and g終了年度 must
                ' use the same text form, or the comparison will not follow date order.
                Dim AID_RESULT As String = Date.Parse(AID_UPD.Substring(0, 4) + "/" + AID_UPD.Substring(4, 2) + "/" + AID_UPD.Substring(6, 2))
                '範囲内の年度
                If JISYFDW2(7, ix) = "B02021" And JISYFDW2(3, ix) = "01" And AID_RESULT >= g開始年度 And AID_RESULT <= g終了年度 Then

                    ' The key has three parts. The prefecture text passed in, a fixed two-digit
                    ' division and the full key built from them with the year and insurer code.
                    ' The same full key is written to CHKKEY and matched in the WHERE clause, so
                    ' the key alone decides whether a row is updated or inserted.
                    Dim チェックキー1 As String
                    Dim チェックキー2 As String
                    ' Example: a parsed year of 2018, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "13" and work field 2 "5"
                    ' give "2018" + "000000" + "13" + "005" + "00" = "20180000001300500". The
                    ' prefecture part is the raw text, while TCD is written through Val. A
                    ' prefecture text of "013" therefore gives a different key from "13" but the
                    ' same TCD value 13.
                    Dim チェックキー3 As String
                    チェックキー1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    チェックキー2 = "00"
                    チェックキー3 = Date.Parse(AID_RESULT).ToString("yyyy") + "000000" + チェックキー1 + Val(JISYFDW2(2, ix)).ToString("000") + Integer.Parse(チェックキー2).ToString("00")

                    ' An insurer that fails the ワーク有 check against 保険者マスタ for this prefecture with
                    ' SEL=1 is skipped without error.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") = True Then
                        ' These lookups filter on the prefecture in work field 1, while TCD and
                        ' the key are written from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each returned array must be
                        ' long enough for the indexes read below: up to 23 for B02022, B02023 and
                        ' B02023_4_7, and up to 57 for B02021. A shorter or missing array raises
                        ' an exception, which ends the whole run and leaves the remaining records
                        ' unwritten.
                        Dim B02022 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02022 AND REC=01 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), ix + 1)
                        ' Each lookup condition embeds the raw text of work fields 0, 1 and 2 of
                        ' the current record. It does not use the padded HCD or the four-digit
                        ' year that are written to the row.
                        Dim B02023 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02023 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), ix + 1)
                        ' The record being processed is itself of form B02021 with field 3 "01".
                        ' This lookup asks for record 04 of the same form, which shares the year,
                        ' prefecture and insurer fields.
                        Dim B02021 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02021 AND REC=04 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), ix + 1)
                        ' B02023 is read twice, with REC=02 above and REC=07 here. The two arrays
                        ' feed separate column groups, J0761 to J0833 and J3091 to J3163.
                        Dim B02023_4_7 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02023 AND REC=07 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), ix + 1)

                        ' Each record is written update-first, against the row with the computed
                        ' CHKKEY. CHKKEY is set to the same value it is matched on, so an existing
                        ' row's key never changes.
                        sql_strsec = ""
                        ' The UPDATE matches on CHKKEY only. A row with this key is overwritten in
                        ' every listed column, including NENDO, TCD and HCD, whatever those
                        ' columns held before.
                        sql_strsec += "UPDATE JISKT222"
                        sql_strsec += "   SET "
                        ' NENDO receives AID_RESULT in quotes. That is the full date text for
                        ' January 1 of the year, not the bare four-digit year used in the key.
                        sql_strsec += "NENDO = '" + AID_RESULT + "'"
                        ' TUKI is written as SQL null on every update, so any month value already
                        ' stored in a matching row is cleared.
                        sql_strsec += ",TUKI = " + "null"
                        ' Val turns the prefecture text into a number, so "13" is written as 13.
                        ' Text that Val cannot read becomes 0.
                        sql_strsec += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The insurer code is padded to three digits and written without quotes,
                        ' so work field 2 "5" becomes the literal 005. ToString("000") rounds, so
                        ' "4.6" also gives 005.
                        sql_strsec += ",HCD = " + Val(JISYFDW2(2, ix)).ToString("000")
                        ' DIV 00 and the last two digits of the key both come from the fixed value
                        ' "00" in チェックキー2.
                        sql_strsec += ",DIV = " + "00"
                        ' The same EscapeSqlLiteral call on チェックキー3 is used here, in the WHERE
                        ' clause and in the INSERT. The stored key text and the matched key text
                        ' are therefore produced the same way.
                        sql_strsec += ",CHKKEY = '" + EscapeSqlLiteral(チェックキー3) + "'"
                        ' Val turns empty or non-numeric text into 0, so a missing figure is
                        ' stored as 0, not null. Work fields 47 to 75 map in order onto these 29
                        ' columns.
                        sql_strsec += ",J0311 = " & Val(JISYFDW2(47, ix))
                        ' These reads go straight into the current record, so the work table's
                        ' first dimension must reach at least index 75 or an exception ends the
                        ' run. The J033x group has four columns, J0331, J0333, J0334 and J0337, so
                        ' it uses work fields 57 to 60.
                        sql_strsec += ",J0312 = " & Val(JISYFDW2(48, ix))
                        sql_strsec += ",J0313 = " & Val(JISYFDW2(49, ix))
                        sql_strsec += ",J0314 = " & Val(JISYFDW2(50, ix))
                        sql_strsec += ",J0317 = " & Val(JISYFDW2(51, ix))
                        sql_strsec += ",J0321 = " & Val(JISYFDW2(52, ix))
                        sql_strsec += ",J0322 = " & Val(JISYFDW2(53, ix))
                        sql_strsec += ",J0323 = " & Val(JISYFDW2(54, ix))
                        sql_strsec += ",J0324 = " & Val(JISYFDW2(55, ix))
                        sql_strsec += ",J0327 = " & Val(JISYFDW2(56, ix))
                        sql_strsec += ",J0331 = " & Val(JISYFDW2(57, ix))
                        sql_strsec += ",J0333 = " & Val(JISYFDW2(58, ix))
                        sql_strsec += ",J0334 = " & Val(JISYFDW2(59, ix))
                        sql_strsec += ",J0337 = " & Val(JISYFDW2(60, ix))
                        sql_strsec += ",J0361 = " & Val(JISYFDW2(61, ix))
                        sql_strsec += ",J0362 = " & Val(JISYFDW2(62, ix))
                        sql_strsec += ",J0363 = " & Val(JISYFDW2(63, ix))
                        sql_strsec += ",J0364 = " & Val(JISYFDW2(64, ix))
                        sql_strsec += ",J0367 = " & Val(JISYFDW2(65, ix))
                        sql_strsec += ",J0381 = " & Val(JISYFDW2(66, ix))
                        sql_strsec += ",J0382 = " & Val(JISYFDW2(67, ix))
                        sql_strsec += ",J0383 = " & Val(JISYFDW2(68, ix))
                        sql_strsec += ",J0384 = " & Val(JISYFDW2(69, ix))
                        sql_strsec += ",J0387 = " & Val(JISYFDW2(70, ix))
                        sql_strsec += ",J0391 = " & Val(JISYFDW2(71, ix))
                        sql_strsec += ",J0392 = " & Val(JISYFDW2(72, ix))
                        sql_strsec += ",J0393 = " & Val(JISYFDW2(73, ix))
                        sql_strsec += ",J0394 = " & Val(JISYFDW2(74, ix))
                        sql_strsec += ",J0397 = " & Val(JISYFDW2(75, ix))
                        ' Fields 12 to 23 of the B02022 record 01 array go to the J067x and J069x
                        ' columns in order.
                        sql_strsec += ",J0674 = " & Val(B02022(12))
                        ' Indexes 12 to 17 fill J0674 to J0679, and indexes 18 to 23 fill J0694 to
                        ' J0699. Indexes 0 to 11 of this array are not read in this function.
                        sql_strsec += ",J0675 = " & Val(B02022(13))
                        sql_strsec += ",J0676 = " & Val(B02022(14))
                        sql_strsec += ",J0677 = " & Val(B02022(15))
                        sql_strsec += ",J0678 = " & Val(B02022(16))
                        sql_strsec += ",J0679 = " & Val(B02022(17))
                        sql_strsec += ",J0694 = " & Val(B02022(18))
                        sql_strsec += ",J0695 = " & Val(B02022(19))
                        sql_strsec += ",J0696 = " & Val(B02022(20))
                        sql_strsec += ",J0697 = " & Val(B02022(21))
                        sql_strsec += ",J0698 = " & Val(B02022(22))
                        sql_strsec += ",J0699 = " & Val(B02022(23))
                        ' The whole B02023 record 02 array, indexes 0 to 23, maps in order onto
                        ' J0761 to J0833.
                        sql_strsec += ",J0761 = " & Val(B02023(0))
                        ' The indexes fill three columns at a time, J07x1 to J07x3, in eight
                        ' groups from J076x to J083x. Index 0 goes to J0761 and index 23 goes to
                        ' J0833.
                        sql_strsec += ",J0762 = " & Val(B02023(1))
                        sql_strsec += ",J0763 = " & Val(B02023(2))
                        sql_strsec += ",J0771 = " & Val(B02023(3))
                        sql_strsec += ",J0772 = " & Val(B02023(4))
                        sql_strsec += ",J0773 = " & Val(B02023(5))
                        sql_strsec += ",J0781 = " & Val(B02023(6))
                        sql_strsec += ",J0782 = " & Val(B02023(7))
                        sql_strsec += ",J0783 = " & Val(B02023(8))
                        sql_strsec += ",J0791 = " & Val(B02023(9))
                        sql_strsec += ",J0792 = " & Val(B02023(10))
                        sql_strsec += ",J0793 = " & Val(B02023(11))
                        sql_strsec += ",J0801 = " & Val(B02023(12))
                        sql_strsec += ",J0802 = " & Val(B02023(13))
                        sql_strsec += ",J0803 = " & Val(B02023(14))
                        sql_strsec += ",J0811 = " & Val(B02023(15))
                        sql_strsec += ",J0812 = " & Val(B02023(16))
                        sql_strsec += ",J0813 = " & Val(B02023(17))
                        sql_strsec += ",J0821 = " & Val(B02023(18))
                        sql_strsec += ",J0822 = " & Val(B02023(19))
                        sql_strsec += ",J0823 = " & Val(B02023(20))
                        sql_strsec += ",J0831 = " & Val(B02023(21))
                        sql_strsec += ",J0832 = " & Val(B02023(22))
                        sql_strsec += ",J0833 = " & Val(B02023(23))
                        ' Fields 29 to 57 of the B02021 record 04 array map in order onto these
                        ' columns.
                        sql_strsec += ",J3001 = " & Val(B02021(29))
                        ' The indexes fill groups of columns ending in 1, 2, 3, 4 and 7. The J302x
                        ' group has only J3021, J3023, J3024 and J3027, so it takes four indexes,
                        ' 39 to 42.
                        sql_strsec += ",J3002 = " & Val(B02021(30))
                        sql_strsec += ",J3003 = " & Val(B02021(31))
                        sql_strsec += ",J3004 = " & Val(B02021(32))
                        sql_strsec += ",J3007 = " & Val(B02021(33))
                        sql_strsec += ",J3011 = " & Val(B02021(34))
                        sql_strsec += ",J3012 = " & Val(B02021(35))
                        sql_strsec += ",J3013 = " & Val(B02021(36))
                        sql_strsec += ",J3014 = " & Val(B02021(37))
                        sql_strsec += ",J3017 = " & Val(B02021(38))
                        sql_strsec += ",J3021 = " & Val(B02021(39))
                        sql_strsec += ",J3023 = " & Val(B02021(40))
                        sql_strsec += ",J3024 = " & Val(B02021(41))
                        sql_strsec += ",J3027 = " & Val(B02021(42))
                        sql_strsec += ",J3051 = " & Val(B02021(43))
                        sql_strsec += ",J3052 = " & Val(B02021(44))
                        sql_strsec += ",J3053 = " & Val(B02021(45))
                        sql_strsec += ",J3054 = " & Val(B02021(46))
                        sql_strsec += ",J3057 = " & Val(B02021(47))
                        sql_strsec += ",J3071 = " & Val(B02021(48))
                        sql_strsec += ",J3072 = " & Val(B02021(49))
                        sql_strsec += ",J3073 = " & Val(B02021(50))
                        sql_strsec += ",J3074 = " & Val(B02021(51))
                        sql_strsec += ",J3077 = " & Val(B02021(52))
                        sql_strsec += ",J3081 = " & Val(B02021(53))
                        sql_strsec += ",J3082 = " & Val(B02021(54))
                        sql_strsec += ",J3083 = " & Val(B02021(55))
                        sql_strsec += ",J3084 = " & Val(B02021(56))
                        sql_strsec += ",J3087 = " & Val(B02021(57))
                        ' Indexes 0 to 23 of the B02023 record 07 array map in order onto J3091 to
                        ' J3163.
                        sql_strsec += ",J3091 = " & Val(B02023_4_7(0))
                        ' As with the record 02 array, the indexes fill three columns at a time in
                        ' eight groups, from J309x to J316x.
                        sql_strsec += ",J3092 = " & Val(B02023_4_7(1))
                        sql_strsec += ",J3093 = " & Val(B02023_4_7(2))
                        sql_strsec += ",J3101 = " & Val(B02023_4_7(3))
                        sql_strsec += ",J3102 = " & Val(B02023_4_7(4))
                        sql_strsec += ",J3103 = " & Val(B02023_4_7(5))
                        sql_strsec += ",J3111 = " & Val(B02023_4_7(6))
                        sql_strsec += ",J3112 = " & Val(B02023_4_7(7))
                        sql_strsec += ",J3113 = " & Val(B02023_4_7(8))
                        sql_strsec += ",J3121 = " & Val(B02023_4_7(9))
                        sql_strsec += ",J3122 = " & Val(B02023_4_7(10))
                        sql_strsec += ",J3123 = " & Val(B02023_4_7(11))
                        sql_strsec += ",J3131 = " & Val(B02023_4_7(12))
                        sql_strsec += ",J3132 = " & Val(B02023_4_7(13))
                        sql_strsec += ",J3133 = " & Val(B02023_4_7(14))
                        sql_strsec += ",J3141 = " & Val(B02023_4_7(15))
                        sql_strsec += ",J3142 = " & Val(B02023_4_7(16))
                        sql_strsec += ",J3143 = " & Val(B02023_4_7(17))
                        sql_strsec += ",J3151 = " & Val(B02023_4_7(18))
                        sql_strsec += ",J3152 = " & Val(B02023_4_7(19))
                        sql_strsec += ",J3153 = " & Val(B02023_4_7(20))
                        sql_strsec += ",J3161 = " & Val(B02023_4_7(21))
                        sql_strsec += ",J3162 = " & Val(B02023_4_7(22))
                        sql_strsec += ",J3163 = " & Val(B02023_4_7(23))
                        ' Each of these four values is its own lookup, and the same lookups run
                        ' again for the insert. They pass 1 as the last argument, where the array
                        ' lookups pass ix + 1.
                        sql_strsec += ",J4101 = " & Val(ワーク参照2("JISYFDW2", "DATA01", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                        ' DATA01 to DATA04 of the B02022 record 02 row go to J4101, J4102, J4111
                        ' and J4112. Each call repeats the same condition text and changes only
                        ' the column name.
                        sql_strsec += ",J4102 = " & Val(ワーク参照2("JISYFDW2", "DATA02", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                        sql_strsec += ",J4111 = " & Val(ワーク参照2("JISYFDW2", "DATA03", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                        ' Val turns each lookup result into a number, so an empty or non-numeric
                        ' text result is stored as 0, like the array values.
                        sql_strsec += ",J4112 = " & Val(ワーク参照2("JISYFDW2", "DATA04", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                        ' Every write, update or insert, resets SEL to 0. CDATE is set to today's
                        ' date converted to text in the current culture.
                        sql_strsec += ",SEL = 0"
                        ' Date.Today has no time part, so converting it to text gives only the
                        ' date, which is placed in quotes.
                        sql_strsec += ",CDATE = '" & Date.Today & "'"
                        sql_strsec += " WHERE "
                        ' NENDO, TCD and HCD play no part in the match. Every row whose CHKKEY
                        ' equals this text is updated.
                        sql_strsec += "CHKKEY = '" + EscapeSqlLiteral(チェックキー3) + "'"
                        ' A later record that produces the same key updates the row written for an
                        ' earlier one, so the last such record's figures remain. For example, work
                        ' field 2 values "5" and "05" both give the insurer part "005".
                        Dim iRtn As Integer = dbj.ExecuteSql5(sql_strsec)

                        ' If the update returns zero or less, the same key and values are
                        ' inserted. A positive result skips the insert. The insert's own result is
                        ' not checked.
                        If iRtn <= 0 Then
                            ' The buffer is emptied here so that the INSERT text does not follow
                            ' the UPDATE text that was just executed.
                            sql_strsec = ""
                            ' The column list and the value list below must match in order and
                            ' count. Both mirror the SET clause of the update, so a column added
                            ' to one of the three must be added to all of them.
                            sql_strsec += "Insert Into JISKT222"
                            ' This path builds the full row from the same four local arrays that
                            ' the update used, so no array lookup runs a second time.
                            sql_strsec += "  ("
                            sql_strsec += "NENDO"
                            sql_strsec += ",TUKI"
                            sql_strsec += ",TCD"
                            sql_strsec += ",HCD"
                            sql_strsec += ",DIV"
                            sql_strsec += ",CHKKEY"
                            ' Columns 7 to 35 of the list, J0311 to J0397, take work fields 47 to
                            ' 75.
                            sql_strsec += ",J0311"
                            sql_strsec += ",J0312"
                            sql_strsec += ",J0313"
                            sql_strsec += ",J0314"
                            sql_strsec += ",J0317"
                            sql_strsec += ",J0321"
                            sql_strsec += ",J0322"
                            sql_strsec += ",J0323"
                            sql_strsec += ",J0324"
                            sql_strsec += ",J0327"
                            sql_strsec += ",J0331"
                            sql_strsec += ",J0333"
                            sql_strsec += ",J0334"
                            sql_strsec += ",J0337"
                            sql_strsec += ",J0361"
                            sql_strsec += ",J0362"
                            sql_strsec += ",J0363"
                            sql_strsec += ",J0364"
                            sql_strsec += ",J0367"
                            sql_strsec += ",J0381"
                            sql_strsec += ",J0382"
                            sql_strsec += ",J0383"
                            sql_strsec += ",J0384"
                            sql_strsec += ",J0387"
                            sql_strsec += ",J0391"
                            sql_strsec += ",J0392"
                            sql_strsec += ",J0393"
                            sql_strsec += ",J0394"
                            sql_strsec += ",J0397"
                            ' Columns 36 to 47 take B02022 record 01 indexes 12 to 23.
                            sql_strsec += ",J0674"
                            sql_strsec += ",J0675"
                            sql_strsec += ",J0676"
                            sql_strsec += ",J0677"
                            sql_strsec += ",J0678"
                            sql_strsec += ",J0679"
                            sql_strsec += ",J0694"
                            sql_strsec += ",J0695"
                            sql_strsec += ",J0696"
                            sql_strsec += ",J0697"
                            sql_strsec += ",J0698"
                            sql_strsec += ",J0699"
                            ' Columns 48 to 71 take B02023 record 02 indexes 0 to 23.
                            sql_strsec += ",J0761"
                            sql_strsec += ",J0762"
                            sql_strsec += ",J0763"
                            sql_strsec += ",J0771"
                            sql_strsec += ",J0772"
                            sql_strsec += ",J0773"
                            sql_strsec += ",J0781"
                            sql_strsec += ",J0782"
                            sql_strsec += ",J0783"
                            sql_strsec += ",J0791"
                            sql_strsec += ",J0792"
                            sql_strsec += ",J0793"
                            sql_strsec += ",J0801"
                            sql_strsec += ",J0802"
                            sql_strsec += ",J0803"
                            sql_strsec += ",J0811"
                            sql_strsec += ",J0812"
                            sql_strsec += ",J0813"
                            sql_strsec += ",J0821"
                            sql_strsec += ",J0822"
                            sql_strsec += ",J0823"
                            sql_strsec += ",J0831"
                            sql_strsec += ",J0832"
                            sql_strsec += ",J0833"
                            ' Columns 72 to 100 take B02021 record 04 indexes 29 to 57.
                            sql_strsec += ",J3001"
                            sql_strsec += ",J3002"
                            sql_strsec += ",J3003"
                            sql_strsec += ",J3004"
                            sql_strsec += ",J3007"
                            sql_strsec += ",J3011"
                            sql_strsec += ",J3012"
                            sql_strsec += ",J3013"
                            sql_strsec += ",J3014"
                            sql_strsec += ",J3017"
                            sql_strsec += ",J3021"
                            sql_strsec += ",J3023"
                            sql_strsec += ",J3024"
                            sql_strsec += ",J3027"
                            sql_strsec += ",J3051"
                            sql_strsec += ",J3052"
                            sql_strsec += ",J3053"
                            sql_strsec += ",J3054"
                            sql_strsec += ",J3057"
                            sql_strsec += ",J3071"
                            sql_strsec += ",J3072"
                            sql_strsec += ",J3073"
                            sql_strsec += ",J3074"
                            sql_strsec += ",J3077"
                            sql_strsec += ",J3081"
                            sql_strsec += ",J3082"
                            sql_strsec += ",J3083"
                            sql_strsec += ",J3084"
                            sql_strsec += ",J3087"
                            ' Columns 101 to 124 take B02023 record 07 indexes 0 to 23.
                            sql_strsec += ",J3091"
                            sql_strsec += ",J3092"
                            sql_strsec += ",J3093"
                            sql_strsec += ",J3101"
                            sql_strsec += ",J3102"
                            sql_strsec += ",J3103"
                            sql_strsec += ",J3111"
                            sql_strsec += ",J3112"
                            sql_strsec += ",J3113"
                            sql_strsec += ",J3121"
                            sql_strsec += ",J3122"
                            sql_strsec += ",J3123"
                            sql_strsec += ",J3131"
                            sql_strsec += ",J3132"
                            sql_strsec += ",J3133"
                            sql_strsec += ",J3141"
                            sql_strsec += ",J3142"
                            sql_strsec += ",J3143"
                            sql_strsec += ",J3151"
                            sql_strsec += ",J3152"
                            sql_strsec += ",J3153"
                            sql_strsec += ",J3161"
                            sql_strsec += ",J3162"
                            sql_strsec += ",J3163"
                            ' Columns 125 to 128 take the four single-value lookups. SEL and CDATE
                            ' close the list as columns 129 and 130.
                            sql_strsec += ",J4101"
                            sql_strsec += ",J4102"
                            sql_strsec += ",J4111"
                            sql_strsec += ",J4112"
                            sql_strsec += ",SEL"
                            sql_strsec += ",CDATE"
                            ' The value list that follows must supply exactly 130 values, in the
                            ' same order as the column list.
                            sql_strsec += ") Values  ("
                            ' NENDO receives the same culture-formatted date text as in the
                            ' update, so rows written either way hold the same form.
                            sql_strsec += " '" + AID_RESULT + "'"
                            ' Values 2 to 5 match the update: null TUKI, the numeric prefecture,
                            ' the three-digit unquoted insurer code and division 00.
                            sql_strsec += ", " + "null"
                            sql_strsec += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql_strsec += "," + Val(JISYFDW2(2, ix)).ToString("000")
                            sql_strsec += "," + "00"
                            sql_strsec += ",'" + EscapeSqlLiteral(チェックキー3) + "'"
                            ' Values 7 to 35 read work fields 47 to 75 through Val, as the update
                            ' does, so an inserted row and an updated row hold the same numbers
                            ' for the same record.
                            sql_strsec += "," & Val(JISYFDW2(47, ix))
                            sql_strsec += "," & Val(JISYFDW2(48, ix))
                            sql_strsec += "," & Val(JISYFDW2(49, ix))
                            sql_strsec += "," & Val(JISYFDW2(50, ix))
                            sql_strsec += "," & Val(JISYFDW2(51, ix))
                            sql_strsec += "," & Val(JISYFDW2(52, ix))
                            sql_strsec += "," & Val(JISYFDW2(53, ix))
                            sql_strsec += "," & Val(JISYFDW2(54, ix))
                            sql_strsec += "," & Val(JISYFDW2(55, ix))
                            sql_strsec += "," & Val(JISYFDW2(56, ix))
                            sql_strsec += "," & Val(JISYFDW2(57, ix))
                            sql_strsec += "," & Val(JISYFDW2(58, ix))
                            sql_strsec += "," & Val(JISYFDW2(59, ix))
                            sql_strsec += "," & Val(JISYFDW2(60, ix))
                            sql_strsec += "," & Val(JISYFDW2(61, ix))
                            sql_strsec += "," & Val(JISYFDW2(62, ix))
                            sql_strsec += "," & Val(JISYFDW2(63, ix))
                            sql_strsec += "," & Val(JISYFDW2(64, ix))
                            sql_strsec += "," & Val(JISYFDW2(65, ix))
                            sql_strsec += "," & Val(JISYFDW2(66, ix))
                            sql_strsec += "," & Val(JISYFDW2(67, ix))
                            sql_strsec += "," & Val(JISYFDW2(68, ix))
                            sql_strsec += "," & Val(JISYFDW2(69, ix))
                            sql_strsec += "," & Val(JISYFDW2(70, ix))
                            sql_strsec += "," & Val(JISYFDW2(71, ix))
                            sql_strsec += "," & Val(JISYFDW2(72, ix))
                            sql_strsec += "," & Val(JISYFDW2(73, ix))
                            sql_strsec += "," & Val(JISYFDW2(74, ix))
                            sql_strsec += "," & Val(JISYFDW2(75, ix))
                            ' Values 36 to 47 come from B02022 indexes 12 to 23.
                            sql_strsec += "," & Val(B02022(12))
                            sql_strsec += "," & Val(B02022(13))
                            sql_strsec += "," & Val(B02022(14))
                            sql_strsec += "," & Val(B02022(15))
                            sql_strsec += "," & Val(B02022(16))
                            sql_strsec += "," & Val(B02022(17))
                            sql_strsec += "," & Val(B02022(18))
                            sql_strsec += "," & Val(B02022(19))
                            sql_strsec += "," & Val(B02022(20))
                            sql_strsec += "," & Val(B02022(21))
                            sql_strsec += "," & Val(B02022(22))
                            sql_strsec += "," & Val(B02022(23))
                            ' Values 48 to 71 come from B02023 record 02 indexes 0 to 23.
                            sql_strsec += "," & Val(B02023(0))
                            sql_strsec += "," & Val(B02023(1))
                            sql_strsec += "," & Val(B02023(2))
                            sql_strsec += "," & Val(B02023(3))
                            sql_strsec += "," & Val(B02023(4))
                            sql_strsec += "," & Val(B02023(5))
                            sql_strsec += "," & Val(B02023(6))
                            sql_strsec += "," & Val(B02023(7))
                            sql_strsec += "," & Val(B02023(8))
                            sql_strsec += "," & Val(B02023(9))
                            sql_strsec += "," & Val(B02023(10))
                            sql_strsec += "," & Val(B02023(11))
                            sql_strsec += "," & Val(B02023(12))
                            sql_strsec += "," & Val(B02023(13))
                            sql_strsec += "," & Val(B02023(14))
                            sql_strsec += "," & Val(B02023(15))
                            sql_strsec += "," & Val(B02023(16))
                            sql_strsec += "," & Val(B02023(17))
                            sql_strsec += "," & Val(B02023(18))
                            sql_strsec += "," & Val(B02023(19))
                            sql_strsec += "," & Val(B02023(20))
                            sql_strsec += "," & Val(B02023(21))
                            sql_strsec += "," & Val(B02023(22))
                            sql_strsec += "," & Val(B02023(23))
                            ' Values 72 to 100 come from B02021 record 04 indexes 29 to 57.
                            sql_strsec += "," & Val(B02021(29))
                            sql_strsec += "," & Val(B02021(30))
                            sql_strsec += "," & Val(B02021(31))
                            sql_strsec += "," & Val(B02021(32))
                            sql_strsec += "," & Val(B02021(33))
                            sql_strsec += "," & Val(B02021(34))
                            sql_strsec += "," & Val(B02021(35))
                            sql_strsec += "," & Val(B02021(36))
                            sql_strsec += "," & Val(B02021(37))
                            sql_strsec += "," & Val(B02021(38))
                            sql_strsec += "," & Val(B02021(39))
                            sql_strsec += "," & Val(B02021(40))
                            sql_strsec += "," & Val(B02021(41))
                            sql_strsec += "," & Val(B02021(42))
                            sql_strsec += "," & Val(B02021(43))
                            sql_strsec += "," & Val(B02021(44))
                            sql_strsec += "," & Val(B02021(45))
                            sql_strsec += "," & Val(B02021(46))
                            sql_strsec += "," & Val(B02021(47))
                            sql_strsec += "," & Val(B02021(48))
                            sql_strsec += "," & Val(B02021(49))
                            sql_strsec += "," & Val(B02021(50))
                            sql_strsec += "," & Val(B02021(51))
                            sql_strsec += "," & Val(B02021(52))
                            sql_strsec += "," & Val(B02021(53))
                            sql_strsec += "," & Val(B02021(54))
                            sql_strsec += "," & Val(B02021(55))
                            sql_strsec += "," & Val(B02021(56))
                            sql_strsec += "," & Val(B02021(57))
                            ' Values 101 to 124 come from B02023 record 07 indexes 0 to 23.
                            sql_strsec += "," & Val(B02023_4_7(0))
                            sql_strsec += "," & Val(B02023_4_7(1))
                            sql_strsec += "," & Val(B02023_4_7(2))
                            sql_strsec += "," & Val(B02023_4_7(3))
                            sql_strsec += "," & Val(B02023_4_7(4))
                            sql_strsec += "," & Val(B02023_4_7(5))
                            sql_strsec += "," & Val(B02023_4_7(6))
                            sql_strsec += "," & Val(B02023_4_7(7))
                            sql_strsec += "," & Val(B02023_4_7(8))
                            sql_strsec += "," & Val(B02023_4_7(9))
                            sql_strsec += "," & Val(B02023_4_7(10))
                            sql_strsec += "," & Val(B02023_4_7(11))
                            sql_strsec += "," & Val(B02023_4_7(12))
                            sql_strsec += "," & Val(B02023_4_7(13))
                            sql_strsec += "," & Val(B02023_4_7(14))
                            sql_strsec += "," & Val(B02023_4_7(15))
                            sql_strsec += "," & Val(B02023_4_7(16))
                            sql_strsec += "," & Val(B02023_4_7(17))
                            sql_strsec += "," & Val(B02023_4_7(18))
                            sql_strsec += "," & Val(B02023_4_7(19))
                            sql_strsec += "," & Val(B02023_4_7(20))
                            sql_strsec += "," & Val(B02023_4_7(21))
                            sql_strsec += "," & Val(B02023_4_7(22))
                            sql_strsec += "," & Val(B02023_4_7(23))
                            ' These four calls repeat the lookups made while building the UPDATE
                            ' text. On this path each of the four values is fetched twice, with
                            ' the same condition and the same last argument 1.
                            sql_strsec += "," & Val(ワーク参照2("JISYFDW2", "DATA01", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                            sql_strsec += "," & Val(ワーク参照2("JISYFDW2", "DATA02", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                            sql_strsec += "," & Val(ワーク参照2("JISYFDW2", "DATA03", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                            sql_strsec += "," & Val(ワーク参照2("JISYFDW2", "DATA04", "様式=B02022 AND REC=02 AND NENDO=" + JISYFDW2(0, ix) + " AND TCD=" + JISYFDW2(1, ix) + " AND HCD=" + JISYFDW2(2, ix), 1))
                            ' SEL is written as 0, matching the update, so a newly inserted row
                            ' starts with the same SEL value as a rewritten one.
                            sql_strsec += "," + "0"
                            ' CDATE is built the same way as in the update, as today's date text
                            ' in quotes.
                            sql_strsec += ", '" & Date.Today & "'"
                            sql_strsec += ")"
                            ' This call's result replaces the update's result in iRtn, and the
                            ' loop then moves on to the next work record.
                            iRtn = dbj.ExecuteSql5(sql_strsec)
                        End If
                    End If
                End If

            Next ix

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception. Rows already written for earlier records are not undone
            ' here.
            Throw New Exception("DJIYB02022 " + ex.Message, ex)
        End Try

        ' True is also returned when no record matched the form, the year range or the insurer
        ' check.
        DJIYB02022 = True

    End Function

End Class
