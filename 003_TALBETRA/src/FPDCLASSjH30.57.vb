' Copies rows of the two-dimensional string array JISYFDW2, indexed as (column, row), into table
' JISY07011 with an UPDATE and, when needed, an INSERT per row. DJIY06011Z11 reads rows in order
' until the first row with a blank column 0. It keeps a row only when column 7 is "Y06011Z", the
' year text derived from column 0 lies within the given bounds, and ワーク有 accepts the row's column
' 2 value for the given prefecture number. Each kept row gets a CHKKEY built from year,
' prefecture, column 2 and "02". Its nine groups of four columns and its two total columns fill
' the J2 fields. SQL runs through dbj.ExecuteSql5, and the name lookups go through Refer.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and otherwise returns True after the loop. An
    ''' error inside does not produce False; it surfaces as a wrapped exception. The prefecture
    ''' number is pasted into the SQL text and into the key exactly as given, without quotes, so it
    ''' must be numeric text for the statements to parse.
    ''' </summary>
    Public Function DJIY06011Z11(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Try
            ' Without the array there is nothing to write, and this is the only path that returns
            ' False.
            If JISYFDW2 Is Nothing = True Then
                Return False
            End If
            ' wSQL is reused for both statements of every row and is cleared before each statement
            ' is built.
            Dim wSQL As String = ""
            ' Dimension 1 of JISYFDW2 counts rows and dimension 0 counts columns, so ix picks a
            ' row and the first index picks a column everywhere below.
            For ix As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop stops at the first row whose column 0 is Nothing or empty. Rows after
                ' it are never read, even if they hold data.
                If JISYFDW2(0, ix) Is Nothing = True OrElse JISYFDW2(0, ix) = "" Then Exit For

                ' Column 0 is read as an offset from 2000: Val("23") gives 23, adding 2000 gives
                ' 2023, and the "0000" format plus the "0101" suffix gives "20230101". Because the
                ' cell is known to be non-empty here, non-numeric text makes Val return 0, and the
                ' row becomes "20000101".
                Dim w年度 As String = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") & "0101"
                ' The slices rebuild "2023/01/01", which DateTime.Parse turns into a date.
                ' Assigning that date to a String stores it in the current culture's text format,
                ' and this text is what NENDO, the range test and the Refer conditions receive.
                Dim a年度 As String = DateTime.Parse(w年度.Substring(0, 4) & "/" &
                                                     w年度.Substring(4, 2) & "/" &
                                                     w年度.Substring(6, 2))

                ' a年度 is compared with the bounds as strings, not as dates, so g開始年度 and g終了年度
                ' must use the same text format as a年度 for the range to select the intended years.
                ' And evaluates all three tests, even when the first one fails.
                If JISYFDW2(7, ix) = "Y06011Z" And
                    a年度 >= g開始年度 And
                    a年度 <= g終了年度 Then
                    ' The prefecture number doubles as the office-code part of CHKKEY.
                    Dim w事業所記号コード_みなし As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Fixed at "2". In the key, Integer.Parse and the "00" format pad it to "02",
                    ' while DIV gets its 2 from a separate literal.
                    Dim w証券区分 As String = CStr(2)

                    ' CHKKEY is year + "000000" + prefecture + column 2 as three digits + "02".
                    ' For year 2023, prefecture "13" and column 2 "5", it is "20230000001300502".
                    ' Parsing a年度 again under the same culture returns the year. CHKKEY is the
                    ' only condition of the UPDATE, so rows that share year, prefecture and column
                    ' 2 overwrite one another in table order.
                    Dim wCHKKEY As String = DateTime.Parse(a年度).ToString("yyyy") & "000000" & w事業所記号コード_みなし & Val(JISYFDW2(2, ix)).ToString("000") & Integer.Parse(w証券区分).ToString("00")

                    ' The row is written only when ワーク有 returns True for column 2, given the table
                    ' name, the HCD column and the condition that TCD equals the prefecture with
                    ' SEL=1. Otherwise the row is skipped with no message.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' Group k of the nine spans the four columns starting at 4k+4, holding
                        ' code, persons, amount and count, so group 1 uses columns 8 to 11 and
                        ' group 9 uses 40 to 43. The codes are held in variables because each is
                        ' split and looked up several times on both paths.
                        Dim w年齢計1名称 As String = JISYFDW2(8, ix)
                        Dim w年齢計2名称 As String = JISYFDW2(12, ix)
                        Dim w年齢計3名称 As String = JISYFDW2(16, ix)
                        Dim w年齢計4名称 As String = JISYFDW2(20, ix)
                        Dim w年齢計5名称 As String = JISYFDW2(24, ix)
                        Dim w年齢計6名称 As String = JISYFDW2(28, ix)
                        Dim w年齢計7名称 As String = JISYFDW2(32, ix)
                        Dim w年齢計8名称 As String = JISYFDW2(36, ix)
                        Dim w年齢計9名称 As String = JISYFDW2(40, ix)

                        ' The UPDATE is always tried first, and its result decides whether the
                        ' INSERT below runs.
                        wSQL = ""
                        wSQL &= "UPDATE JISY07011"
                        wSQL &= "   SET "
                        ' NENDO receives the quoted, culture-formatted date text, not the
                        ' four-digit year.
                        wSQL &= "NENDO = '" & a年度 & "'"            '年度
                        wSQL &= ",TUKI = null"                       '月分
                        wSQL &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                '都道府県番号
                        ' HCD is column 2 formatted to three digits, so "5" is written as 005
                        ' without quotes. Val makes a non-numeric cell 000.
                        wSQL &= ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")    '保険者番号
                        wSQL &= ",DIV = " & CStr(2)                             '確定区分
                        wSQL &= ",CHKKEY = '" & wCHKKEY & "'"
                        ' Single quotes are doubled so that the code stays inside the SQL string
                        ' literal.
                        wSQL &= ",J200101 = '" & Replace(JISYFDW2(8, ix), "'", "''") & "'" '１年齢計1システムコード
                        ' Mid cuts the code into three two-character pieces: "123456" gives "12",
                        ' "34" and "56", and a four-character code gives "12", "34" and "". A
                        ' blank code gives three empty strings. A Nothing cell makes .Trim throw,
                        ' and the Catch below wraps that error.
                        wSQL &= ",J200201 = '" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計1中分類
                        wSQL &= ",J200301 = '" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計1細分類
                        wSQL &= ",J200401 = '" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計1内訳
                        ' Refer is searched with the full trimmed code as CD, not one of its
                        ' pieces, together with the year text and 区分=2. Quotes in the returned
                        ' text are doubled. A blank code writes an empty string and skips the
                        ' lookup.
                        If w年度.Trim <> "" And w年齢計1名称.Trim <> "" Then
                            wSQL &= ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計1名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計1事業名２桁
                        Else
                            wSQL &= ",J204001 = ''" '１年齢計1事業名２桁
                        End If
                        ' Val turns empty or non-numeric text into 0 and reads only leading
                        ' digits, so "12a" gives 12.
                        wSQL &= ",J204101 = " & Val(JISYFDW2(9, ix))      '１年齢計1人員
                        ' The amount column is divided by 100000 before it is written. "2500000"
                        ' becomes 25, and "1234" becomes 0.01234, written in the Double's default
                        ' text form.
                        wSQL &= ",J204401 = " & (Val(JISYFDW2(10, ix)) / 100000) '１年齢計1給付額
                        wSQL &= ",J204501 = " & Val(JISYFDW2(11, ix))     '１年齢計1件数

                        ' Group 2 repeats the group 1 pattern on columns 12 to 15, with its own
                        ' Refer lookup.
                        wSQL &= ",J200102 = '" & Replace(JISYFDW2(12, ix), "'", "''") & "'" '１年齢計2システムコード
                        wSQL &= ",J200202 = '" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計2中分類
                        wSQL &= ",J200302 = '" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計2細分類
                        wSQL &= ",J200402 = '" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計2内訳
                        If w年度.Trim <> "" And w年齢計2名称.Trim <> "" Then
                            wSQL &= ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計2名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計2事業名２桁
                        Else
                            wSQL &= ",J204002 = ''" '１年齢計2事業名２桁
                        End If
                        wSQL &= ",J204102 = " & Val(JISYFDW2(13, ix))      '１年齢計2人員
                        wSQL &= ",J204402 = " & (Val(JISYFDW2(14, ix)) / 100000)   '１年齢計2給付額
                        wSQL &= ",J204502 = " & Val(JISYFDW2(15, ix))      '１年齢計2件数

                        ' Group 3 uses columns 16 to 19.
                        wSQL &= ",J200103 = '" & Replace(JISYFDW2(16, ix), "'", "''") & "'" '１年齢計3システムコード
                        wSQL &= ",J200203 = '" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計3中分類
                        wSQL &= ",J200303 = '" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計3細分類
                        wSQL &= ",J200403 = '" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計3内訳
                        If w年度.Trim <> "" And w年齢計3名称.Trim <> "" Then
                            wSQL &= ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計3名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計3事業名２桁
                        Else
                            wSQL &= ",J204003 = ''" '１年齢計3事業名２桁
                        End If
                        wSQL &= ",J204103 = " & Val(JISYFDW2(17, ix))      '１年齢計3人員
                        wSQL &= ",J204403 = " & (Val(JISYFDW2(18, ix)) / 100000)   '１年齢計3給付額
                        wSQL &= ",J204503 = " & Val(JISYFDW2(19, ix))      '１年齢計3件数

                        ' Group 4 uses columns 20 to 23.
                        wSQL &= ",J200104 = '" & Replace(JISYFDW2(20, ix), "'", "''") & "'" '１年齢計4システムコード
                        wSQL &= ",J200204 = '" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計4中分類
                        wSQL &= ",J200304 = '" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計4細分類
                        wSQL &= ",J200404 = '" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計4内訳
                        If w年度.Trim <> "" And w年齢計4名称.Trim <> "" Then
                            wSQL &= ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計4名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計4事業名２桁
                        Else
                            wSQL &= ",J204004 = ''" '１年齢計4事業名２桁
                        End If
                        wSQL &= ",J204104 = " & Val(JISYFDW2(21, ix))      '１年齢計4人員
                        wSQL &= ",J204404 = " & (Val(JISYFDW2(22, ix)) / 100000)   '１年齢計4給付額
                        wSQL &= ",J204504 = " & Val(JISYFDW2(23, ix))      '１年齢計4件数

                        ' Group 5 uses columns 24 to 27.
                        wSQL &= ",J200105 = '" & Replace(JISYFDW2(24, ix), "'", "''") & "'" '１年齢計5システムコード
                        wSQL &= ",J200205 = '" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計5中分類
                        wSQL &= ",J200305 = '" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計5細分類
                        wSQL &= ",J200405 = '" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計5内訳
                        If w年度.Trim <> "" And w年齢計5名称.Trim <> "" Then
                            wSQL &= ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計5名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計5事業名２桁
                        Else
                            wSQL &= ",J204005 = ''" '１年齢計5事業名２桁
                        End If
                        wSQL &= ",J204105 = " & Val(JISYFDW2(25, ix))      '１年齢計5人員
                        wSQL &= ",J204405 = " & (Val(JISYFDW2(26, ix)) / 100000)   '１年齢計5給付額
                        wSQL &= ",J204505 = " & Val(JISYFDW2(27, ix))      '１年齢計5件数

                        ' Group 6 uses columns 28 to 31.
                        wSQL &= ",J200106 = '" & Replace(JISYFDW2(28, ix), "'", "''") & "'" '１年齢計6システムコード
                        wSQL &= ",J200206 = '" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計6中分類
                        wSQL &= ",J200306 = '" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計6細分類
                        wSQL &= ",J200406 = '" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計6内訳
                        If w年度.Trim <> "" And w年齢計6名称.Trim <> "" Then
                            wSQL &= ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計6名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計6事業名２桁
                        Else
                            wSQL &= ",J204006 = ''" '１年齢計6事業名２桁
                        End If
                        wSQL &= ",J204106 = " & Val(JISYFDW2(29, ix))      '１年齢計6人員
                        wSQL &= ",J204406 = " & (Val(JISYFDW2(30, ix)) / 100000)   '１年齢計6給付額
                        wSQL &= ",J204506 = " & Val(JISYFDW2(31, ix))      '１年齢計6件数

                        ' Group 7 uses columns 32 to 35.
                        wSQL &= ",J200107 = '" & Replace(JISYFDW2(32, ix), "'", "''") & "'" '１年齢計7システムコード
                        wSQL &= ",J200207 = '" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計7中分類
                        wSQL &= ",J200307 = '" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計7細分類
                        wSQL &= ",J200407 = '" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計7内訳
                        If w年度.Trim <> "" And w年齢計7名称.Trim <> "" Then
                            wSQL &= ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計7名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計7事業名２桁
                        Else
                            wSQL &= ",J204007 = ''" '１年齢計7事業名２桁
                        End If
                        wSQL &= ",J204107 = " & Val(JISYFDW2(33, ix))      '１年齢計7人員
                        wSQL &= ",J204407 = " & (Val(JISYFDW2(34, ix)) / 100000)   '１年齢計7給付額
                        wSQL &= ",J204507 = " & Val(JISYFDW2(35, ix))      '１年齢計7件数

                        ' Group 8 uses columns 36 to 39.
                        wSQL &= ",J200108 = '" & Replace(JISYFDW2(36, ix), "'", "''") & "'" '１年齢計8システムコード
                        wSQL &= ",J200208 = '" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計8中分類
                        wSQL &= ",J200308 = '" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計8細分類
                        wSQL &= ",J200408 = '" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計8内訳
                        If w年度.Trim <> "" And w年齢計8名称.Trim <> "" Then
                            wSQL &= ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計8名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計8事業名２桁
                        Else
                            wSQL &= ",J204008 = ''" '１年齢計8事業名２桁
                        End If
                        wSQL &= ",J204108 = " & Val(JISYFDW2(37, ix))      '１年齢計8人員
                        wSQL &= ",J204408 = " & (Val(JISYFDW2(38, ix)) / 100000)   '１年齢計8給付額
                        wSQL &= ",J204508 = " & Val(JISYFDW2(39, ix))      '１年齢計8件数

                        ' Group 9 uses columns 40 to 43, the last group before the totals.
                        wSQL &= ",J200109 = '" & Replace(JISYFDW2(40, ix), "'", "''") & "'" '１年齢計9システムコード
                        wSQL &= ",J200209 = '" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 1, 2).Replace("'", "''"), "") & "'" '１年齢計9中分類
                        wSQL &= ",J200309 = '" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 3, 2).Replace("'", "''"), "") & "'" '１年齢計9細分類
                        wSQL &= ",J200409 = '" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 5, 2).Replace("'", "''"), "") & "'" '１年齢計9内訳
                        If w年度.Trim <> "" And w年齢計9名称.Trim <> "" Then
                            wSQL &= ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計9名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１年齢計9事業名２桁
                        Else
                            wSQL &= ",J204009 = ''" '１年齢計9事業名２桁
                        End If
                        wSQL &= ",J204109 = " & Val(JISYFDW2(41, ix))      '１年齢計9人員
                        wSQL &= ",J204409 = " & (Val(JISYFDW2(42, ix)) / 100000)   '１年齢計9給付額
                        wSQL &= ",J204509 = " & Val(JISYFDW2(43, ix))      '１年齢計9件数

                        ' Columns 44 and 45 go straight into the two totals. They are taken as
                        ' given, not summed from the nine groups here.
                        wSQL &= ",J2201 = " & Val(JISYFDW2(44, ix))        '計_計人員
                        wSQL &= ",J2205 = " & Val(JISYFDW2(45, ix))        '計_計件数

                        ' Every write, update or insert, sets SEL back to 0.
                        wSQL &= ",SEL = 0"
                        ' CDATE receives today's date as culture-formatted text, built the same
                        ' way on the INSERT path.
                        wSQL &= ",CDATE = '" & DateTime.Today & "'"
                        wSQL &= " WHERE "
                        ' CHKKEY alone selects which existing row gets overwritten.
                        wSQL &= "CHKKEY = '" & wCHKKEY & "'"

                        ' When CInt of ExecuteSql5's result is zero or less, the same data is
                        ' inserted instead. The two statements together therefore write or create
                        ' one row per CHKKEY. A result that CInt cannot convert raises an error
                        ' that the Catch wraps.
                        If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then
                            wSQL = ""
                            ' The column list must keep the same order and count as the VALUES
                            ' list, which starts with the year text. A single shift would store
                            ' each value under its neighbour's column.
                            wSQL &= "Insert Into JISY07011"
                            wSQL &= "  ("
                            wSQL &= "NENDO"       '年度
                            wSQL &= ",TUKI"       '月分
                            wSQL &= ",TCD"        '都道府県番号
                            wSQL &= ",HCD"        '保険者番号
                            wSQL &= ",DIV"        '確定区分
                            wSQL &= ",CHKKEY"
                            ' Each group lists code, three pieces, looked-up name, persons, amount
                            ' and count, in the same order as the UPDATE's SET pairs.
                            wSQL &= ",J200101"    '１COLUMN_NAME
                            wSQL &= ",J200201"    '１中分類
                            wSQL &= ",J200301"    '１細分類
                            wSQL &= ",J200401"    '１内訳
                            wSQL &= ",J204001"    '１事業名2桁
                            wSQL &= ",J204101"    '１人員
                            wSQL &= ",J204401"    '１給付額
                            wSQL &= ",J204501"    '１件数

                            wSQL &= ",J200102"    '１COLUMN_NAME
                            wSQL &= ",J200202"    '１中分類
                            wSQL &= ",J200302"    '１細分類
                            wSQL &= ",J200402"    '１内訳
                            wSQL &= ",J204002"    '１事業名2桁
                            wSQL &= ",J204102"    '１人員
                            wSQL &= ",J204402"    '１給付額
                            wSQL &= ",J204502"    '１件数

                            wSQL &= ",J200103"    '１COLUMN_NAME
                            wSQL &= ",J200203"    '１中分類
                            wSQL &= ",J200303"    '１細分類
                            wSQL &= ",J200403"    '１内訳
                            wSQL &= ",J204003"    '１事業名2桁
                            wSQL &= ",J204103"    '１人員
                            wSQL &= ",J204403"    '１給付額
                            wSQL &= ",J204503"    '１件数

                            wSQL &= ",J200104"    '１COLUMN_NAME
                            wSQL &= ",J200204"    '１中分類
                            wSQL &= ",J200304"    '１細分類
                            wSQL &= ",J200404"    '１内訳
                            wSQL &= ",J204004"    '１事業名2桁
                            wSQL &= ",J204104"    '１人員
                            wSQL &= ",J204404"    '１給付額
                            wSQL &= ",J204504"    '１件数

                            wSQL &= ",J200105"    '１COLUMN_NAME
                            wSQL &= ",J200205"    '１中分類
                            wSQL &= ",J200305"    '１細分類
                            wSQL &= ",J200405"    '１内訳
                            wSQL &= ",J204005"    '１事業名2桁
                            wSQL &= ",J204105"    '１人員
                            wSQL &= ",J204405"    '１給付額
                            wSQL &= ",J204505"    '１件数

                            wSQL &= ",J200106"    '１COLUMN_NAME
                            wSQL &= ",J200206"    '１中分類
                            wSQL &= ",J200306"    '１細分類
                            wSQL &= ",J200406"    '１内訳
                            wSQL &= ",J204006"    '１事業名2桁
                            wSQL &= ",J204106"    '１人員
                            wSQL &= ",J204406"    '１給付額
                            wSQL &= ",J204506"    '１件数

                            wSQL &= ",J200107"    '１COLUMN_NAME
                            wSQL &= ",J200207"    '１中分類
                            wSQL &= ",J200307"    '１細分類
                            wSQL &= ",J200407"    '１内訳
                            wSQL &= ",J204007"    '１事業名2桁
                            wSQL &= ",J204107"    '１人員
                            wSQL &= ",J204407"    '１給付額
                            wSQL &= ",J204507"    '１件数

                            wSQL &= ",J200108"    '１COLUMN_NAME
                            wSQL &= ",J200208"    '１中分類
                            wSQL &= ",J200308"    '１細分類
                            wSQL &= ",J200408"    '１内訳
                            wSQL &= ",J204008"    '１事業名2桁
                            wSQL &= ",J204108"    '１人員
                            wSQL &= ",J204408"    '１給付額
                            wSQL &= ",J204508"    '１件数

                            wSQL &= ",J200109"    '１COLUMN_NAME
                            wSQL &= ",J200209"    '１中分類
                            wSQL &= ",J200309"    '１細分類
                            wSQL &= ",J200409"    '１内訳
                            wSQL &= ",J204009"    '１事業名2桁
                            wSQL &= ",J204109"    '１人員
                            wSQL &= ",J204409"    '１給付額
                            wSQL &= ",J204509"    '１件数

                            ' The two totals follow the ninth group, matching the position of
                            ' columns 44 and 45 in the VALUES list.
                            wSQL &= ",J2201"    '計_計人員
                            wSQL &= ",J2205"    '計_計件数

                            ' SEL and CDATE close the list, just as they close the UPDATE.
                            wSQL &= ",SEL"
                            wSQL &= ",CDATE"
                            wSQL &= ") Values  ("

                            ' The VALUES mirror the UPDATE expressions one for one. Any change to
                            ' a SET expression above must be repeated here, or updated and
                            ' inserted rows will differ.
                            wSQL &= " '" & a年度 & "'"           '年度
                            wSQL &= ", null" '月分
                            wSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                   '都道府県番号
                            wSQL &= "," & Val(JISYFDW2(2, ix)).ToString("000") '保険者番号
                            wSQL &= "," & CStr(2)    '確定区分
                            wSQL &= ",'" & wCHKKEY & "'"
                            ' Group 1 values come from columns 8 to 11, built exactly as in the
                            ' UPDATE.
                            wSQL &= ", '" & Replace(JISYFDW2(8, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計1名称.Trim <> "", Mid(w年齢計1名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            ' Refer runs again here instead of reusing the UPDATE's result, so
                            ' each non-blank code costs two lookups on the insert path.
                            If w年度.Trim <> "" And w年齢計1名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計1名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(9, ix)) '１人員
                            ' The same division by 100000 as in the UPDATE, so "2500000" is stored
                            ' as 25 on both paths.
                            wSQL &= "," & (Val(JISYFDW2(10, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(11, ix)) '１件数

                            ' Group 2 values come from columns 12 to 15, and later groups step by
                            ' four columns in the same way.
                            wSQL &= ", '" & Replace(JISYFDW2(12, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計2名称.Trim <> "", Mid(w年齢計2名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計2名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計2名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(13, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(14, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(15, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(16, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計3名称.Trim <> "", Mid(w年齢計3名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計3名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計3名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(17, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(18, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(19, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(20, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計4名称.Trim <> "", Mid(w年齢計4名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計4名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計4名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(21, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(22, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(23, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(24, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計5名称.Trim <> "", Mid(w年齢計5名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計5名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計5名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(25, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(26, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(27, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(28, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計6名称.Trim <> "", Mid(w年齢計6名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計6名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計6名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(29, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(30, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(31, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(32, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計7名称.Trim <> "", Mid(w年齢計7名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計7名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計7名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(33, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(34, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(35, ix)) '１件数

                            wSQL &= ", '" & Replace(JISYFDW2(36, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計8名称.Trim <> "", Mid(w年齢計8名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計8名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計8名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(37, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(38, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(39, ix)) '１件数

                            ' Group 9 values come from columns 40 to 43.
                            wSQL &= ", '" & Replace(JISYFDW2(40, ix), "'", "''") & "'"  '１COLUMN_NAME
                            wSQL &= ",'" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 1, 2).Replace("'", "''"), "") & "'" '１中分類
                            wSQL &= ",'" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 3, 2).Replace("'", "''"), "") & "'" '１細分類
                            wSQL &= ",'" & If(w年齢計9名称.Trim <> "", Mid(w年齢計9名称, 5, 2).Replace("'", "''"), "") & "'" '１内訳
                            If w年度.Trim <> "" And w年齢計9名称.Trim <> "" Then
                                wSQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & a年度 & "' AND 区分=2 AND CD='" & w年齢計9名称.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '１事業名2桁
                            Else
                                wSQL &= ",''" '１事業名2桁
                            End If
                            wSQL &= "," & Val(JISYFDW2(41, ix)) '１人員
                            wSQL &= "," & (Val(JISYFDW2(42, ix)) / 100000) '１給付額
                            wSQL &= "," & Val(JISYFDW2(43, ix)) '１件数

                            ' The totals come from columns 44 and 45, unchanged apart from Val.
                            wSQL &= "," & Val(JISYFDW2(44, ix)) '計_計人員
                            wSQL &= "," & Val(JISYFDW2(45, ix)) '計_計件数

                            ' SEL is inserted as 0, matching the value the UPDATE sets.
                            wSQL &= "," & "0"
                            ' CDATE takes today's date in the same text form as the UPDATE uses.
                            wSQL &= ", '" & DateTime.Today & "'"
                            wSQL &= ")"

                            ' The INSERT's result also passes through CInt, so a result that
                            ' cannot be converted raises an error caught below.
                            Dim wCnt As Integer = CInt(dbj.ExecuteSql5(wSQL))

                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' Any error, whether from parsing, a Nothing cell or the SQL, is rethrown with the
            ' method name in front and the original exception as InnerException. Nothing here
            ' undoes rows written before the error.
            Throw New Exception("DJIY06011Z11 " & ex.Message, ex)
        End Try

        ' True is returned after the loop whether or not any row passed the filters.
        Return True

    End Function

End Class
