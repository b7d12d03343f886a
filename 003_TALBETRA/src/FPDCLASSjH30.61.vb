' Copies records from the two-dimensional work array JISYFDW2 into table JISY07011 for one
' prefecture code, one g様式 value and one year range. DJIY06012111 walks the array column by
' column. It keeps a record only when field 7 equals g様式, field 3 is "01", the derived year lies
' in range and ワーク有 accepts the HCD. For each kept record it also fetches the matching REC=03 and
' REC=05 rows through ワーク参照1. It then runs an UPDATE keyed on a composed CHKKEY, and an INSERT of
' the same values when that UPDATE reports zero or less; every quoted text value passes through
' ToSqlLiteralText first.
Partial Public Class FPDCLASSjH30

    '高額介護合算療養費支給申請書 第二十一号(介護－非該当用、非世帯集計)
    Public Function DJIY06012111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal gDIV As Integer) As Boolean

        ' The result stays False only on the early exit below. Any record that completes the loop
        ' ends in True, and any exception inside the loop is rethrown rather than turned into
        ' False.
        DJIY06012111 = False

        Try
            ' Without the work array there is nothing to copy, so the method leaves with False
            ' before any SQL is built.
            If JISYFDW2 Is Nothing Then
                DJIY06012111 = False
                Exit Function
            End If

            Dim wSQL As String = ""

            ' The second dimension indexes records and the first indexes fields, so JISYFDW2(f, i)
            ' is field f of record i. Fields up to 42 of each record are read below.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' A blank or Nothing year field ends the whole loop, not just this record, so
                ' records stored after the first blank one are never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Field 0 holds a two-digit year offset. For example "21" gives Val 21, plus 2000
                ' gives 2021, formatted "2021", then "20210101" after the month and day are
                ' appended.
                Dim wNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000")
                wNENDO = wNENDO + "0101"
                ' The parsed Date is assigned to a String, so wNENDO20 holds the current culture's
                ' date text for 1 January of that year. That text is what the range checks, the
                ' NENDO column and the Refer lookups all receive.
                Dim wNENDO20 As String = Date.Parse(wNENDO.Substring(0, 4) + "/" + wNENDO.Substring(4, 2) + "/" + wNENDO.Substring(6, 2))

                ' Both conditions are evaluated because And does not short-circuit. Only records
                ' whose field 7 matches g様式 and whose field 3 is "01" go on; records of other
                ' types are reached later only through the ワーク参照1 calls.
                If Not (JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01") Then
                    Continue For
                End If

                ' Both sides are Strings, so this and the next test compare date text, not dates.
                ' g開始年度 and g終了年度 must therefore use the same text format that wNENDO20 gets from
                ' the culture, or the range filter will not match as intended.
                If wNENDO20 < g開始年度 Then
                    Continue For
                End If
                If wNENDO20 > g終了年度 Then
                    Continue For
                End If

                Dim wTDFK As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                ' The upsert key is the year, six zeros, the prefecture code, the HCD padded to
                ' three digits and gDIV padded to two. For example year 2021, prefecture "13", HCD
                ' "5" and gDIV 1 give "20210000001300501".
                Dim CHKKEY As String = Date.Parse(wNENDO20).ToString("yyyy") + "000000" + wTDFK + Val(JISYFDW2(2, i)).ToString("000") + gDIV.ToString("00")

                ' A record is skipped unless ワーク有 returns True for its HCD with the condition TCD
                ' equal to the requested prefecture and SEL=1. This happens before any SQL is run,
                ' so rejected records leave the table untouched.
                If Not ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") Then
                    Continue For
                End If

                ' Seven code fields sit at 10, 14, 18, 22, 26, 30 and 34, each followed by three
                ' numeric fields. A Nothing code makes the .Trim calls below throw, which the
                ' Catch wraps and rethrows.
                Dim w153 As String = JISYFDW2(10, i)
                Dim w154 As String = JISYFDW2(14, i)
                Dim w155 As String = JISYFDW2(18, i)
                Dim w156 As String = JISYFDW2(22, i)
                Dim w157 As String = JISYFDW2(26, i)
                Dim w158 As String = JISYFDW2(30, i)
                Dim w163 As String = JISYFDW2(34, i)


                ' ワーク参照1 is asked for rows with REC=03 and REC=05 that share this record's g様式,
                ' year, TCD and HCD, with i + 1 as its last argument. The code below reads indices
                ' 0 to 15 and 17 to 20, so each returned array needs at least 21 elements.
                Dim wPage3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=03 AND NENDO=" + JISYFDW2(0, i) + " AND TCD=" + JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i), i + 1)
                Dim wPage5() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=05 AND NENDO=" + JISYFDW2(0, i) + " AND TCD=" + JISYFDW2(1, i) + " AND HCD=" + JISYFDW2(2, i), i + 1)

                ' The UPDATE runs first and is matched only by CHKKEY. A record already stored for
                ' the same year, prefecture, HCD and gDIV is overwritten instead of duplicated.
                wSQL = ""
                wSQL = wSQL + "UPDATE JISY07011"
                wSQL = wSQL + "   SET "
                ' NENDO gets the culture-formatted date text, and TUKI is always cleared, since
                ' each row covers a whole year.
                wSQL = wSQL + "NENDO = '" + wNENDO20 + "'"
                wSQL = wSQL + ",TUKI = null"
                ' TCD is written unquoted as a number, while HCD is written as three zero-padded
                ' digits. This matches the padding used when building CHKKEY.
                wSQL = wSQL + ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                wSQL = wSQL + ",HCD = " + Val(JISYFDW2(2, i)).ToString("000")
                wSQL = wSQL + ",DIV = " & gDIV
                ' The key is escaped here and again in the WHERE clause so that both copies of
                ' CHKKEY match exactly.
                wSQL = wSQL + ",CHKKEY = '" + ToSqlLiteralText(CHKKEY) + "'"
                wSQL = wSQL + ",SEL = 0"
                ' CDATE receives today's date as text in the current culture's format, not in a
                ' fixed pattern.
                wSQL = wSQL + ",CDATE = '" & Date.Today & "'"
                wSQL = wSQL + ",J2021 = " & Val(JISYFDW2(8, i))
                wSQL = wSQL + ",J2031 = " & Val(JISYFDW2(9, i))
                ' First code group. The code is stored whole and then cut into two-character
                ' pieces at positions 1, 3 and 5: "123456" gives "12", "34" and "56", while "123"
                ' gives "12", "3" and "" because Mid past the end returns an empty string. A blank
                ' code gives three empty pieces.
                wSQL = wSQL + ",J200101 = '" + ToSqlLiteralText(JISYFDW2(10, i)) + "'"
                wSQL = wSQL + ",J200201 = '" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200301 = '" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200401 = '" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 5, 2), "")) + "'"
                ' Only a non-blank code gets a name from Refer, looked up in 附表事業名 by year, 区分=2
                ' and the trimmed code; the result is escaped because it is placed inside quotes.
                ' A blank code writes an empty string, so Refer is not called for it.
                If wNENDO20.Trim <> "" And w153.Trim <> "" Then
                    wSQL = wSQL + ",J204001 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w153.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204001 = ''"
                End If
                wSQL = wSQL + ",J204101 = " & Val(JISYFDW2(11, i))
                ' The second numeric field of each group is scaled down by 100000; for example
                ' "50000" is written as 0.5. The Double is turned into text by &, so its decimal
                ' separator follows the current culture.
                wSQL = wSQL + ",J204401 = " & Val(JISYFDW2(12, i)) / 100000
                wSQL = wSQL + ",J204501 = " & Val(JISYFDW2(13, i))
                ' Groups two to six repeat the first group's layout, with every source field index
                ' four higher than the group before and the column suffix counting 02 to 06.
                wSQL = wSQL + ",J200102 = '" + ToSqlLiteralText(JISYFDW2(14, i)) + "'"
                wSQL = wSQL + ",J200202 = '" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200302 = '" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200402 = '" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w154.Trim <> "" Then
                    wSQL = wSQL + ",J204002 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w154.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204002 = ''"
                End If
                wSQL = wSQL + ",J204102 = " & Val(JISYFDW2(15, i))
                wSQL = wSQL + ",J204402 = " & Val(JISYFDW2(16, i)) / 100000
                wSQL = wSQL + ",J204502 = " & Val(JISYFDW2(17, i))
                wSQL = wSQL + ",J200103 = '" + ToSqlLiteralText(JISYFDW2(18, i)) + "'"
                wSQL = wSQL + ",J200203 = '" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200303 = '" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200403 = '" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w155.Trim <> "" Then
                    wSQL = wSQL + ",J204003 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w155.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204003 = ''"
                End If
                wSQL = wSQL + ",J204103 = " & Val(JISYFDW2(19, i))
                wSQL = wSQL + ",J204403 = " & Val(JISYFDW2(20, i)) / 100000
                wSQL = wSQL + ",J204503 = " & Val(JISYFDW2(21, i))
                wSQL = wSQL + ",J200104 = '" + ToSqlLiteralText(JISYFDW2(22, i)) + "'"
                wSQL = wSQL + ",J200204 = '" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200304 = '" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200404 = '" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w156.Trim <> "" Then
                    wSQL = wSQL + ",J204004 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w156.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204004 = ''"
                End If
                wSQL = wSQL + ",J204104 = " & Val(JISYFDW2(23, i))
                wSQL = wSQL + ",J204404 = " & Val(JISYFDW2(24, i)) / 100000
                wSQL = wSQL + ",J204504 = " & Val(JISYFDW2(25, i))
                wSQL = wSQL + ",J200105 = '" + ToSqlLiteralText(JISYFDW2(26, i)) + "'"
                wSQL = wSQL + ",J200205 = '" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200305 = '" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200405 = '" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w157.Trim <> "" Then
                    wSQL = wSQL + ",J204005 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w157.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204005 = ''"
                End If
                wSQL = wSQL + ",J204105 = " & Val(JISYFDW2(27, i))
                wSQL = wSQL + ",J204405 = " & Val(JISYFDW2(28, i)) / 100000
                wSQL = wSQL + ",J204505 = " & Val(JISYFDW2(29, i))
                wSQL = wSQL + ",J200106 = '" + ToSqlLiteralText(JISYFDW2(30, i)) + "'"
                wSQL = wSQL + ",J200206 = '" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200306 = '" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200406 = '" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w158.Trim <> "" Then
                    wSQL = wSQL + ",J204006 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w158.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204006 = ''"
                End If
                wSQL = wSQL + ",J204106 = " & Val(JISYFDW2(31, i))
                wSQL = wSQL + ",J204406 = " & Val(JISYFDW2(32, i)) / 100000
                wSQL = wSQL + ",J204506 = " & Val(JISYFDW2(33, i))

                ' The seventh group uses fields 34 to 37 and column suffix 07, with the same piece
                ' splitting, Refer lookup and scaling as the other groups.
                wSQL = wSQL + ",J200107 = '" + ToSqlLiteralText(JISYFDW2(34, i)) + "'"
                wSQL = wSQL + ",J200207 = '" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 1, 2), "")) + "'"
                wSQL = wSQL + ",J200307 = '" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 3, 2), "")) + "'"
                wSQL = wSQL + ",J200407 = '" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 5, 2), "")) + "'"
                If wNENDO20.Trim <> "" And w163.Trim <> "" Then
                    wSQL = wSQL + ",J204007 = '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w163.Trim) + "'")) + "'"
                Else
                    wSQL = wSQL + ",J204007 = ''"
                End If
                wSQL = wSQL + ",J204107 = " & Val(JISYFDW2(35, i))
                wSQL = wSQL + ",J204407 = " & Val(JISYFDW2(36, i)) / 100000
                wSQL = wSQL + ",J204507 = " & Val(JISYFDW2(37, i))

                ' Fields 39 to 42 of the record itself are written as plain numbers to the J22xx
                ' columns.
                wSQL = wSQL + ",J2201 = " & Val(JISYFDW2(39, i))
                wSQL = wSQL + ",J2205 = " & Val(JISYFDW2(40, i))
                wSQL = wSQL + ",J2211 = " & Val(JISYFDW2(41, i))
                wSQL = wSQL + ",J2215 = " & Val(JISYFDW2(42, i))

                ' The REC=03 row fills the J23xx and J25xx columns. Elements 0 and 1 go to J2321
                ' and J2331; the pairs (2,3) through (14,15) go to J2341nn and J2345nn for nn from
                ' 01 to 07; and elements 17 to 20 go to J2501 to J2515.
                wSQL = wSQL + ",J2321 = " & Val(wPage3(0))
                wSQL = wSQL + ",J2331 = " & Val(wPage3(1))
                wSQL = wSQL + ",J234101 = " & Val(wPage3(2))
                wSQL = wSQL + ",J234501 = " & Val(wPage3(3))
                wSQL = wSQL + ",J234102 = " & Val(wPage3(4))
                wSQL = wSQL + ",J234502 = " & Val(wPage3(5))
                wSQL = wSQL + ",J234103 = " & Val(wPage3(6))
                wSQL = wSQL + ",J234503 = " & Val(wPage3(7))
                wSQL = wSQL + ",J234104 = " & Val(wPage3(8))
                wSQL = wSQL + ",J234504 = " & Val(wPage3(9))
                wSQL = wSQL + ",J234105 = " & Val(wPage3(10))
                wSQL = wSQL + ",J234505 = " & Val(wPage3(11))
                wSQL = wSQL + ",J234106 = " & Val(wPage3(12))
                wSQL = wSQL + ",J234506 = " & Val(wPage3(13))
                wSQL = wSQL + ",J234107 = " & Val(wPage3(14))
                wSQL = wSQL + ",J234507 = " & Val(wPage3(15))
                wSQL = wSQL + ",J2501 = " & Val(wPage3(17))
                wSQL = wSQL + ",J2505 = " & Val(wPage3(18))
                wSQL = wSQL + ",J2511 = " & Val(wPage3(19))
                wSQL = wSQL + ",J2515 = " & Val(wPage3(20))

                ' The REC=05 row is mapped with exactly the same index layout, into the J26xx and
                ' J28xx columns.
                wSQL = wSQL + ",J2621 = " & Val(wPage5(0))
                wSQL = wSQL + ",J2631 = " & Val(wPage5(1))
                wSQL = wSQL + ",J264101 = " & Val(wPage5(2))
                wSQL = wSQL + ",J264501 = " & Val(wPage5(3))
                wSQL = wSQL + ",J264102 = " & Val(wPage5(4))
                wSQL = wSQL + ",J264502 = " & Val(wPage5(5))
                wSQL = wSQL + ",J264103 = " & Val(wPage5(6))
                wSQL = wSQL + ",J264503 = " & Val(wPage5(7))
                wSQL = wSQL + ",J264104 = " & Val(wPage5(8))
                wSQL = wSQL + ",J264504 = " & Val(wPage5(9))
                wSQL = wSQL + ",J264105 = " & Val(wPage5(10))
                wSQL = wSQL + ",J264505 = " & Val(wPage5(11))
                wSQL = wSQL + ",J264106 = " & Val(wPage5(12))
                wSQL = wSQL + ",J264506 = " & Val(wPage5(13))
                wSQL = wSQL + ",J264107 = " & Val(wPage5(14))
                wSQL = wSQL + ",J264507 = " & Val(wPage5(15))
                wSQL = wSQL + ",J2801 = " & Val(wPage5(17))
                wSQL = wSQL + ",J2805 = " & Val(wPage5(18))
                wSQL = wSQL + ",J2811 = " & Val(wPage5(19))
                wSQL = wSQL + ",J2815 = " & Val(wPage5(20))

                ' Every row carrying this CHKKEY is updated, so if the table ever held duplicates,
                ' all of them would receive the same values.
                wSQL = wSQL + " WHERE "
                wSQL = wSQL + "CHKKEY = '" + ToSqlLiteralText(CHKKEY) + "'"

                ' A result that converts to zero or less is taken to mean no existing row was
                ' changed, and the row is created instead. CInt throws if the result cannot be
                ' converted, which ends the whole run through the Catch.
                If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then

                    wSQL = ""

                    ' Column order in this list must match the value order after "Values" position
                    ' by position; adding or moving a column means editing both lists and the
                    ' UPDATE above.
                    wSQL = wSQL + "Insert Into JISY07011"
                    wSQL = wSQL + "  ("
                    wSQL = wSQL + "NENDO" ' varchar(10) NOT NULL,
                    wSQL = wSQL + ",TUKI" ' varchar(2) NULL,
                    wSQL = wSQL + ",TCD" ' numeric(2) NOT NULL,
                    wSQL = wSQL + ",HCD" ' varchar(3) NOT NULL,
                    wSQL = wSQL + ",DIV" ' numeric NOT NULL,
                    wSQL = wSQL + ",CHKKEY" ' varchar(30) NOT NULL,
                    wSQL = wSQL + ",SEL" ' varchar(10) NULL,
                    wSQL = wSQL + ",CDATE" ' varchar(10) NULL,
                    wSQL = wSQL + ",J2021" ' numeric NULL,
                    wSQL = wSQL + ",J2031" ' numeric NULL,
                    wSQL = wSQL + ",J200101" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200201" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200301" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200401" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204001" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204101" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204401" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204501" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J200102" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200202" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200302" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200402" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204002" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204102" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204402" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204502" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J200103" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200203" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200303" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200403" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204003" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204103" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204403" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204503" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J200104" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200204" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200304" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200404" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204004" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204104" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204404" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204504" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J200105" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200205" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200305" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200405" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204005" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204105" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204405" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204505" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J200106" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200206" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200306" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200406" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204006" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204106" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204406" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204506" '	numeric(9,0)	NULL

                    wSQL = wSQL + ",J200107" '	varchar(5)	NULL
                    wSQL = wSQL + ",J200207" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200307" '	varchar(2)	NULL
                    wSQL = wSQL + ",J200407" '	varchar(2)	NULL
                    wSQL = wSQL + ",J204007" '	varchar(Max)	NULL
                    wSQL = wSQL + ",J204107" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J204407" '	numeric(9,4)	NULL
                    wSQL = wSQL + ",J204507" '	numeric(9,0)	NULL

                    wSQL = wSQL + ",J2201" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2205" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2211" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2215" '	numeric(9,0)	NULL

                    wSQL = wSQL + ",J2321" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2331" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234101" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234501" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234102" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234502" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234103" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234503" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234104" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234504" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234105" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234505" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234106" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234506" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234107" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J234507" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2501" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2505" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2511" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2515" '	numeric(9,0)	NULL

                    wSQL = wSQL + ",J2621" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2631" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264101" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264501" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264102" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264502" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264103" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264503" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264104" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264504" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264105" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264505" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264106" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264506" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264107" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J264507" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2801" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2805" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2811" '	numeric(9,0)	NULL
                    wSQL = wSQL + ",J2815" '	numeric(9,0)	NULL
                    ' The values repeat the UPDATE's derivations exactly: same year text, null
                    ' TUKI, unquoted TCD, padded HCD, gDIV and escaped CHKKEY. Any change to one
                    ' statement must be copied to the other, or updated and inserted rows will
                    ' differ.
                    wSQL = wSQL + ") Values  ("
                    wSQL = wSQL + " '" + wNENDO20 + "'"
                    wSQL = wSQL + ", null"
                    wSQL = wSQL + "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ ' TCD numeric(2) NOT NULL,
                    wSQL = wSQL + "," + Val(JISYFDW2(2, i)).ToString("000") ' HCD varchar(3) NOT NULL,
                    wSQL = wSQL + "," & gDIV ' DIV numeric NOT NULL,
                    wSQL = wSQL + ",'" + ToSqlLiteralText(CHKKEY) + "'" ' CHKKEY varchar(30) NOT NULL,
                    ' SEL is written as 0 here just as in the UPDATE, so new and refreshed rows
                    ' start in the same state.
                    wSQL = wSQL + "," + "0" ' SEL varchar(10) NULL,
                    wSQL = wSQL + ", '" & Date.Today & "'" ' CDATE varchar(10) NULL,
                    wSQL = wSQL + "," & Val(JISYFDW2(8, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(9, i))

                    ' The seven code groups follow in the same order and with the same splitting,
                    ' Refer lookup and scaling by 100000 as in the UPDATE.
                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(10, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w153.Trim <> "", Mid(w153, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w153.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w153.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(11, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(12, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(13, i))

                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(14, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w154.Trim <> "", Mid(w154, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w154.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w154.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(15, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(16, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(17, i))


                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(18, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w155.Trim <> "", Mid(w155, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w155.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w155.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(19, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(20, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(21, i))


                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(22, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w156.Trim <> "", Mid(w156, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w156.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w156.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(23, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(24, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(25, i))

                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(26, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w157.Trim <> "", Mid(w157, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w157.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w157.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(27, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(28, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(29, i))

                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(30, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w158.Trim <> "", Mid(w158, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w158.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w158.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(31, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(32, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(33, i))

                    wSQL = wSQL + ", '" + ToSqlLiteralText(JISYFDW2(34, i)) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 1, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 3, 2), "")) + "'"
                    wSQL = wSQL + ",'" + ToSqlLiteralText(If(w163.Trim <> "", Mid(w163, 5, 2), "")) + "'"
                    If wNENDO20.Trim <> "" And w163.Trim <> "" Then
                        wSQL = wSQL + ", '" + ToSqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + wNENDO20 + "' AND 区分=2 AND CD='" + ToSqlLiteralText(w163.Trim) + "'")) + "'"
                    Else
                        wSQL = wSQL + ",''"
                    End If
                    wSQL = wSQL + "," & Val(JISYFDW2(35, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(36, i)) / 100000
                    wSQL = wSQL + "," & Val(JISYFDW2(37, i))

                    ' Record fields 39 to 42 come next, matching J2201 to J2215 in the column
                    ' list.
                    wSQL = wSQL + "," & Val(JISYFDW2(39, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(40, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(41, i))
                    wSQL = wSQL + "," & Val(JISYFDW2(42, i))

                    ' The REC=03 values follow in the column order J2321, J2331, the
                    ' J2341nn/J2345nn pairs and then J2501 to J2515.
                    wSQL = wSQL + "," & Val(wPage3(0))
                    wSQL = wSQL + "," & Val(wPage3(1))
                    wSQL = wSQL + "," & Val(wPage3(2))
                    wSQL = wSQL + "," & Val(wPage3(3))
                    wSQL = wSQL + "," & Val(wPage3(4))
                    wSQL = wSQL + "," & Val(wPage3(5))
                    wSQL = wSQL + "," & Val(wPage3(6))
                    wSQL = wSQL + "," & Val(wPage3(7))
                    wSQL = wSQL + "," & Val(wPage3(8))
                    wSQL = wSQL + "," & Val(wPage3(9))
                    wSQL = wSQL + "," & Val(wPage3(10))
                    wSQL = wSQL + "," & Val(wPage3(11))
                    wSQL = wSQL + "," & Val(wPage3(12))
                    wSQL = wSQL + "," & Val(wPage3(13))
                    wSQL = wSQL + "," & Val(wPage3(14))
                    wSQL = wSQL + "," & Val(wPage3(15))
                    wSQL = wSQL + "," & Val(wPage3(17))
                    wSQL = wSQL + "," & Val(wPage3(18))
                    wSQL = wSQL + "," & Val(wPage3(19))
                    wSQL = wSQL + "," & Val(wPage3(20))

                    ' The REC=05 values close the list in the same order as the REC=03 block,
                    ' matching the J26xx and J28xx columns.
                    wSQL = wSQL + "," & Val(wPage5(0))
                    wSQL = wSQL + "," & Val(wPage5(1))
                    wSQL = wSQL + "," & Val(wPage5(2))
                    wSQL = wSQL + "," & Val(wPage5(3))
                    wSQL = wSQL + "," & Val(wPage5(4))
                    wSQL = wSQL + "," & Val(wPage5(5))
                    wSQL = wSQL + "," & Val(wPage5(6))
                    wSQL = wSQL + "," & Val(wPage5(7))
                    wSQL = wSQL + "," & Val(wPage5(8))
                    wSQL = wSQL + "," & Val(wPage5(9))
                    wSQL = wSQL + "," & Val(wPage5(10))
                    wSQL = wSQL + "," & Val(wPage5(11))
                    wSQL = wSQL + "," & Val(wPage5(12))
                    wSQL = wSQL + "," & Val(wPage5(13))
                    wSQL = wSQL + "," & Val(wPage5(14))
                    wSQL = wSQL + "," & Val(wPage5(15))
                    wSQL = wSQL + "," & Val(wPage5(17))
                    wSQL = wSQL + "," & Val(wPage5(18))
                    wSQL = wSQL + "," & Val(wPage5(19))
                    wSQL = wSQL + "," & Val(wPage5(20))

                    wSQL = wSQL + ")"

                    ' The INSERT's result is not checked. A failure only surfaces if ExecuteSql5
                    ' throws, in which case the Catch below stops the run.
                    dbj.ExecuteSql5(wSQL)

                End If

            Next i

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. Records already written before the failure stay in the table.
            Throw New Exception("DJIY06012111 " + ex.Message, ex)
        End Try

        ' True is returned once the loop ends, whether or not any record matched the filters or
        ' was written.
        Return (True)

    End Function

    ''' <summary>
    ''' Makes a string usable inside a single-quoted SQL literal by doubling each single quote.
    ''' Nothing is passed through as Nothing, and VB's + then treats it as an empty string, so the
    ''' SQL gets ''.
    ''' </summary>
    Private Shared Function ToSqlLiteralText(ByVal value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If
        ' For example "O'Neil" becomes "O''Neil", which the SQL parser reads back as the original
        ' text.
        Return value.Replace("'", "''")
    End Function


End Class
