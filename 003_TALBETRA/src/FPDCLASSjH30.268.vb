' Loads municipal national health insurance figures from the in-memory table JISYFDW2 into
' JISKT224, one database row per insurer and year. DJIYB02024 walks JISYFDW2 one record at a time
' and keeps only records of form B02021 with code 02 that fall inside the requested year range.
' For each one whose insurer passes the ワーク有 check, it gathers extra values from the form B02022
' and B02023 records for the same year, prefecture and insurer through ワーク参照1 and ワーク参照2. It then
' writes them with an UPDATE keyed on CHKKEY and falls back to an INSERT when the update result is
' zero or less.
Partial Public Class FPDCLASSjH30

    '--------------------------------------
    '市町村国保データの取り込み(B02024)
    '--------------------------------------
    Public Function DJIYB02024(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only on the early exit below; every other path either returns
        ' True at the end or throws.
        DJIYB02024 = False

        Try
            ' Without the work table there is nothing to read, so the method returns False without
            ' touching the database.
            If JISYFDW2 Is Nothing = True Then
                DJIYB02024 = False
                Exit Function
            End If

            ' The same buffer holds the UPDATE text and then, when needed, the INSERT text, so it
            ' is cleared before each is built.
            Dim sKEY As String = ""

            ' Each record is one index of the second dimension, and its fields are read through
            ' the first dimension: field 0 is the year, 1 the prefecture, 2 the insurer, 3 and 7
            ' the codes tested below, and 37 to 65 the figures.
            For ix = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan ends at the first record whose year field is Nothing or empty, so
                ' records after such a gap are never read, and the method still returns True.
                If JISYFDW2(0, ix) Is Nothing = True Then
                    Exit For
                End If
                If JISYFDW2(0, ix) = "" Then
                    Exit For
                End If

                '返戻年月度=年度
                Dim p返戻年月度 As String = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") & "0101"
                ' The year cell is read as years after 2000, so "23" gives "20230101", which
                ' parses as 2023-01-01. Assigning that Date to a String uses the current culture's
                ' date format, so p年度 is culture-dependent text.
                Dim p年度 As String = DateTime.Parse(p返戻年月度.Substring(0, 4) & "/" & p返戻年月度.Substring(4, 2) & "/" & p返戻年月度.Substring(6, 2))


                ' The year test compares strings, not dates, so g開始年度 and g終了年度 must be in the
                ' same text form as p年度 for the range to work.
                If JISYFDW2(7, ix) = "B02021" And JISYFDW2(3, ix) = "02" And p年度 >= g開始年度 And p年度 <= g終了年度 Then

                    ' The stored prefecture comes from the argument, not from the record's own
                    ' prefecture field; that field is still used to match the B02022 and B02023
                    ' lookups.
                    Dim p相手県のトドウフケン As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim p相手県のDIV As String = "00"
                    ' For year 2023, prefecture "13" and insurer "101", the key is
                    ' "20230000001310100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim pCHKKEY As String = DateTime.Parse(p年度).ToString("yyyy") & "000000" & p相手県のトドウフケン & Val(JISYFDW2(2, ix)).ToString("000") & Integer.Parse(p相手県のDIV).ToString("00")

                    ' The record is written only when this call returns True for the insurer code,
                    ' the "保険者マスタ" table, the "HCD" column and a filter on the argument prefecture
                    ' with SEL=1. Otherwise the record is skipped silently.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' The search starts just after the current record (ix + 1). The S1 result
                        ' must hold at least 48 elements, because indexes 36 to 47 are read below.
                        Dim S1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02022 AND REC=01 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), ix + 1)
                        ' S2 is read at indexes 0 to 23, so it must hold at least 24 elements. A
                        ' shorter array throws and aborts the whole run through the Catch below.
                        Dim S2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02023 AND REC=04 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), ix + 1)

                        sKEY = ""
                        sKEY = sKEY & "UPDATE JISKT224"
                        sKEY = sKEY & "   SET "
                        ' NENDO is stored as the culture-formatted date text from p年度, quoted.
                        sKEY = sKEY & "NENDO = '" & p年度 & "'"
                        sKEY = sKEY & ",TUKI = null"
                        ' Val drops leading zeros here, so "01" is written as 1, while CHKKEY
                        ' keeps the prefecture text exactly as passed.
                        sKEY = sKEY & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The insurer is padded to three digits but not quoted, so "5" goes in as
                        ' the literal 005.
                        sKEY = sKEY & ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")
                        sKEY = sKEY & ",DIV = " & "00"
                        ' Doubling single quotes keeps the key from ending the SQL string early.
                        sKEY = sKEY & ",CHKKEY = '" & pCHKKEY.Replace("'", "''") & "'"
                        ' Fields 37 to 65 map in order onto J0491 through J0577, 29 columns. Val
                        ' turns an empty or non-numeric cell into 0 and keeps only a leading
                        ' number, so "12a" becomes 12.
                        sKEY = sKEY & ",J0491 = " & Val(JISYFDW2(37, ix))
                        sKEY = sKEY & ",J0492 = " & Val(JISYFDW2(38, ix))
                        sKEY = sKEY & ",J0493 = " & Val(JISYFDW2(39, ix))
                        sKEY = sKEY & ",J0494 = " & Val(JISYFDW2(40, ix))
                        sKEY = sKEY & ",J0497 = " & Val(JISYFDW2(41, ix))
                        sKEY = sKEY & ",J0501 = " & Val(JISYFDW2(42, ix))
                        sKEY = sKEY & ",J0502 = " & Val(JISYFDW2(43, ix))
                        sKEY = sKEY & ",J0503 = " & Val(JISYFDW2(44, ix))
                        sKEY = sKEY & ",J0504 = " & Val(JISYFDW2(45, ix))
                        sKEY = sKEY & ",J0507 = " & Val(JISYFDW2(46, ix))
                        sKEY = sKEY & ",J0511 = " & Val(JISYFDW2(47, ix))
                        sKEY = sKEY & ",J0513 = " & Val(JISYFDW2(48, ix))
                        sKEY = sKEY & ",J0514 = " & Val(JISYFDW2(49, ix))
                        sKEY = sKEY & ",J0517 = " & Val(JISYFDW2(50, ix))
                        sKEY = sKEY & ",J0541 = " & Val(JISYFDW2(51, ix))
                        sKEY = sKEY & ",J0542 = " & Val(JISYFDW2(52, ix))
                        sKEY = sKEY & ",J0543 = " & Val(JISYFDW2(53, ix))
                        sKEY = sKEY & ",J0544 = " & Val(JISYFDW2(54, ix))
                        sKEY = sKEY & ",J0547 = " & Val(JISYFDW2(55, ix))
                        sKEY = sKEY & ",J0561 = " & Val(JISYFDW2(56, ix))
                        sKEY = sKEY & ",J0562 = " & Val(JISYFDW2(57, ix))
                        sKEY = sKEY & ",J0563 = " & Val(JISYFDW2(58, ix))
                        sKEY = sKEY & ",J0564 = " & Val(JISYFDW2(59, ix))
                        sKEY = sKEY & ",J0567 = " & Val(JISYFDW2(60, ix))
                        sKEY = sKEY & ",J0571 = " & Val(JISYFDW2(61, ix))
                        sKEY = sKEY & ",J0572 = " & Val(JISYFDW2(62, ix))
                        sKEY = sKEY & ",J0573 = " & Val(JISYFDW2(63, ix))
                        sKEY = sKEY & ",J0574 = " & Val(JISYFDW2(64, ix))
                        sKEY = sKEY & ",J0577 = " & Val(JISYFDW2(65, ix))
                        ' S1 elements 36 to 47 fill J0734 to J0739 and then J0754 to J0759.
                        sKEY = sKEY & ",J0734 = " & Val(S1(36))
                        sKEY = sKEY & ",J0735 = " & Val(S1(37))
                        sKEY = sKEY & ",J0736 = " & Val(S1(38))
                        sKEY = sKEY & ",J0737 = " & Val(S1(39))
                        sKEY = sKEY & ",J0738 = " & Val(S1(40))
                        sKEY = sKEY & ",J0739 = " & Val(S1(41))
                        sKEY = sKEY & ",J0754 = " & Val(S1(42))
                        sKEY = sKEY & ",J0755 = " & Val(S1(43))
                        sKEY = sKEY & ",J0756 = " & Val(S1(44))
                        sKEY = sKEY & ",J0757 = " & Val(S1(45))
                        sKEY = sKEY & ",J0758 = " & Val(S1(46))
                        sKEY = sKEY & ",J0759 = " & Val(S1(47))
                        ' S2 elements 0 to 23 fill J0921 through J0993 in groups of three.
                        sKEY = sKEY & ",J0921 = " & Val(S2(0))
                        sKEY = sKEY & ",J0922 = " & Val(S2(1))
                        sKEY = sKEY & ",J0923 = " & Val(S2(2))
                        sKEY = sKEY & ",J0931 = " & Val(S2(3))
                        sKEY = sKEY & ",J0932 = " & Val(S2(4))
                        sKEY = sKEY & ",J0933 = " & Val(S2(5))
                        sKEY = sKEY & ",J0941 = " & Val(S2(6))
                        sKEY = sKEY & ",J0942 = " & Val(S2(7))
                        sKEY = sKEY & ",J0943 = " & Val(S2(8))
                        sKEY = sKEY & ",J0951 = " & Val(S2(9))
                        sKEY = sKEY & ",J0952 = " & Val(S2(10))
                        sKEY = sKEY & ",J0953 = " & Val(S2(11))
                        sKEY = sKEY & ",J0961 = " & Val(S2(12))
                        sKEY = sKEY & ",J0962 = " & Val(S2(13))
                        sKEY = sKEY & ",J0963 = " & Val(S2(14))
                        sKEY = sKEY & ",J0971 = " & Val(S2(15))
                        sKEY = sKEY & ",J0972 = " & Val(S2(16))
                        sKEY = sKEY & ",J0973 = " & Val(S2(17))
                        sKEY = sKEY & ",J0981 = " & Val(S2(18))
                        sKEY = sKEY & ",J0982 = " & Val(S2(19))
                        sKEY = sKEY & ",J0983 = " & Val(S2(20))
                        sKEY = sKEY & ",J0991 = " & Val(S2(21))
                        sKEY = sKEY & ",J0992 = " & Val(S2(22))
                        sKEY = sKEY & ",J0993 = " & Val(S2(23))
                        ' Each of these four lookups reads one column, DATA09 to DATA12, from the
                        ' B02022 record with REC=02 for the same year, prefecture and insurer.
                        sKEY = sKEY & ",J4141 = " & Val(ワーク参照2("JISYFDW2", "DATA09", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                        sKEY = sKEY & ",J4142 = " & Val(ワーク参照2("JISYFDW2", "DATA10", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                        sKEY = sKEY & ",J4151 = " & Val(ワーク参照2("JISYFDW2", "DATA11", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                        sKEY = sKEY & ",J4152 = " & Val(ワーク参照2("JISYFDW2", "DATA12", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))

                        ' Every write resets SEL to 0. CDATE gets today's date in the current
                        ' culture's text form.
                        sKEY = sKEY & ",SEL = " & 0
                        sKEY = sKEY & ",CDATE = '" & Date.Today & "'"
                        ' The match is on CHKKEY alone, so every existing row with that key is
                        ' overwritten with this record's values.
                        sKEY = sKEY & " WHERE "
                        sKEY = sKEY & "CHKKEY = '" & pCHKKEY.Replace("'", "''") & "'"

                        ' This makes the write an upsert: when the UPDATE result is zero or less,
                        ' the row is assumed missing and inserted. Because the key drops the DIV
                        ' and month detail, a later record with the same year, prefecture and
                        ' insurer overwrites an earlier one.
                        If CInt(dbj.ExecuteSql5(sKEY)) <= 0 Then

                            sKEY = ""
                            ' The column list must stay in the same order and count as the values
                            ' list below, 77 entries each; adding a column means adding its value
                            ' at the same position.
                            sKEY = sKEY & "Insert Into JISKT224"
                            sKEY = sKEY & "  ("
                            sKEY = sKEY & "NENDO"
                            sKEY = sKEY & ",TUKI"
                            sKEY = sKEY & ",TCD"
                            sKEY = sKEY & ",HCD"
                            sKEY = sKEY & ",DIV"
                            sKEY = sKEY & ",CHKKEY"
                            sKEY = sKEY & ",J0491"
                            sKEY = sKEY & ",J0492"
                            sKEY = sKEY & ",J0493"
                            sKEY = sKEY & ",J0494"
                            sKEY = sKEY & ",J0497"
                            sKEY = sKEY & ",J0501"
                            sKEY = sKEY & ",J0502"
                            sKEY = sKEY & ",J0503"
                            sKEY = sKEY & ",J0504"
                            sKEY = sKEY & ",J0507"
                            sKEY = sKEY & ",J0511"
                            sKEY = sKEY & ",J0513"
                            sKEY = sKEY & ",J0514"
                            sKEY = sKEY & ",J0517"
                            sKEY = sKEY & ",J0541"
                            sKEY = sKEY & ",J0542"
                            sKEY = sKEY & ",J0543"
                            sKEY = sKEY & ",J0544"
                            sKEY = sKEY & ",J0547"
                            sKEY = sKEY & ",J0561"
                            sKEY = sKEY & ",J0562"
                            sKEY = sKEY & ",J0563"
                            sKEY = sKEY & ",J0564"
                            sKEY = sKEY & ",J0567"
                            sKEY = sKEY & ",J0571"
                            sKEY = sKEY & ",J0572"
                            sKEY = sKEY & ",J0573"
                            sKEY = sKEY & ",J0574"
                            sKEY = sKEY & ",J0577"
                            sKEY = sKEY & ",J0734"
                            sKEY = sKEY & ",J0735"
                            sKEY = sKEY & ",J0736"
                            sKEY = sKEY & ",J0737"
                            sKEY = sKEY & ",J0738"
                            sKEY = sKEY & ",J0739"
                            sKEY = sKEY & ",J0754"
                            sKEY = sKEY & ",J0755"
                            sKEY = sKEY & ",J0756"
                            sKEY = sKEY & ",J0757"
                            sKEY = sKEY & ",J0758"
                            sKEY = sKEY & ",J0759"
                            sKEY = sKEY & ",J0921"
                            sKEY = sKEY & ",J0922"
                            sKEY = sKEY & ",J0923"
                            sKEY = sKEY & ",J0931"
                            sKEY = sKEY & ",J0932"
                            sKEY = sKEY & ",J0933"
                            sKEY = sKEY & ",J0941"
                            sKEY = sKEY & ",J0942"
                            sKEY = sKEY & ",J0943"
                            sKEY = sKEY & ",J0951"
                            sKEY = sKEY & ",J0952"
                            sKEY = sKEY & ",J0953"
                            sKEY = sKEY & ",J0961"
                            sKEY = sKEY & ",J0962"
                            sKEY = sKEY & ",J0963"
                            sKEY = sKEY & ",J0971"
                            sKEY = sKEY & ",J0972"
                            sKEY = sKEY & ",J0973"
                            sKEY = sKEY & ",J0981"
                            sKEY = sKEY & ",J0982"
                            sKEY = sKEY & ",J0983"
                            sKEY = sKEY & ",J0991"
                            sKEY = sKEY & ",J0992"
                            sKEY = sKEY & ",J0993"
                            sKEY = sKEY & ",J4141"
                            sKEY = sKEY & ",J4142"
                            sKEY = sKEY & ",J4151"
                            sKEY = sKEY & ",J4152"
                            sKEY = sKEY & ",SEL"
                            sKEY = sKEY & ",CDATE"
                            sKEY = sKEY & ") Values  ("
                            ' The values repeat the UPDATE's conversions exactly, so an inserted
                            ' row and an updated row for the same record are identical.
                            sKEY = sKEY & " '" & p年度 & "'"
                            sKEY = sKEY & ", null"
                            sKEY = sKEY & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sKEY = sKEY & "," & Val(JISYFDW2(2, ix)).ToString("000")
                            sKEY = sKEY & "," & "00"
                            sKEY = sKEY & ",'" & pCHKKEY.Replace("'", "''") & "'"
                            sKEY = sKEY & "," & Val(JISYFDW2(37, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(38, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(39, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(40, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(41, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(42, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(43, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(44, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(45, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(46, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(47, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(48, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(49, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(50, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(51, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(52, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(53, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(54, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(55, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(56, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(57, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(58, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(59, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(60, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(61, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(62, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(63, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(64, ix))
                            sKEY = sKEY & "," & Val(JISYFDW2(65, ix))
                            sKEY = sKEY & "," & Val(S1(36))
                            sKEY = sKEY & "," & Val(S1(37))
                            sKEY = sKEY & "," & Val(S1(38))
                            sKEY = sKEY & "," & Val(S1(39))
                            sKEY = sKEY & "," & Val(S1(40))
                            sKEY = sKEY & "," & Val(S1(41))
                            sKEY = sKEY & "," & Val(S1(42))
                            sKEY = sKEY & "," & Val(S1(43))
                            sKEY = sKEY & "," & Val(S1(44))
                            sKEY = sKEY & "," & Val(S1(45))
                            sKEY = sKEY & "," & Val(S1(46))
                            sKEY = sKEY & "," & Val(S1(47))
                            sKEY = sKEY & "," & Val(S2(0))
                            sKEY = sKEY & "," & Val(S2(1))
                            sKEY = sKEY & "," & Val(S2(2))
                            sKEY = sKEY & "," & Val(S2(3))
                            sKEY = sKEY & "," & Val(S2(4))
                            sKEY = sKEY & "," & Val(S2(5))
                            sKEY = sKEY & "," & Val(S2(6))
                            sKEY = sKEY & "," & Val(S2(7))
                            sKEY = sKEY & "," & Val(S2(8))
                            sKEY = sKEY & "," & Val(S2(9))
                            sKEY = sKEY & "," & Val(S2(10))
                            sKEY = sKEY & "," & Val(S2(11))
                            sKEY = sKEY & "," & Val(S2(12))
                            sKEY = sKEY & "," & Val(S2(13))
                            sKEY = sKEY & "," & Val(S2(14))
                            sKEY = sKEY & "," & Val(S2(15))
                            sKEY = sKEY & "," & Val(S2(16))
                            sKEY = sKEY & "," & Val(S2(17))
                            sKEY = sKEY & "," & Val(S2(18))
                            sKEY = sKEY & "," & Val(S2(19))
                            sKEY = sKEY & "," & Val(S2(20))
                            sKEY = sKEY & "," & Val(S2(21))
                            sKEY = sKEY & "," & Val(S2(22))
                            sKEY = sKEY & "," & Val(S2(23))
                            ' These four lookups are run again rather than reused from the UPDATE,
                            ' so an inserted record costs eight ワーク参照2 calls.
                            sKEY = sKEY & "," & Val(ワーク参照2("JISYFDW2", "DATA09", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                            sKEY = sKEY & "," & Val(ワーク参照2("JISYFDW2", "DATA10", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                            sKEY = sKEY & "," & Val(ワーク参照2("JISYFDW2", "DATA11", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                            sKEY = sKEY & "," & Val(ワーク参照2("JISYFDW2", "DATA12", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))
                            sKEY = sKEY & "," & 0
                            sKEY = sKEY & ", '" & Date.Today & "'"
                            sKEY = sKEY & ")"

                            ' Each statement runs on its own, and this method opens no
                            ' transaction, so records written before a later failure stay in the
                            ' table.
                            Dim pRet As Integer = dbj.ExecuteSql5(sKEY)

                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, including a short S1 or S2 array, is rethrown with the method name in
            ' front of the message and the original exception kept as the inner exception.
            Throw New Exception("DJIYB02024 " & ex.Message, ex)
        End Try

        ' True is reached only after the scan ends, whether at the last index or at the first
        ' empty year field.
        DJIYB02024 = True

    End Function

End Class
