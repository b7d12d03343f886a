' Copies the form Y0501 settlement-statistics rows from the two-dimensional work array JISYFDW2
' into table JISY061, writing one table row for each matching array row. DJIY0501 reads the array
' rows in order and keeps those whose form code, month code and derived year text fall inside the
' caller's range. For each kept row it checks the insurer with ワーク有, then fetches 42 more values
' through ワーク参照1. It writes the row with an UPDATE keyed on the text CHKKEY, and runs an INSERT
' only when ExecuteSql5 reports no updated row. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

#Region "【全国統計用報告書】／（高齢者の医療の確保に関する法律）"

    '**********************************************************************
    '　処理名：決算統計　（Ｊ－Ｌｉｓ項目）
    '
    '　関数名：Public Function DJIY0501(g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) 
    '
    '　機能　：必要データを出力する
    '
    '　引数　：g開始年度　　：（I/ )開始年度
    '　　　　：g終了年度    ：（I/ )終了年度
    '　　　　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　：（I/ )都道府県番号
    '
    '　戻値　：　正終了：true
    '　　　　：　異常　：エラーメッセージ
    '**********************************************************************
    Public Function DJIY0501(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It is returned as False only on the JISYFDW2-is-Nothing path, and it
        ' becomes True once the loop finishes without an exception.
        Dim exitFlag As Boolean = False
        ' Holds the UPDATE text for a row and is then reused for that row's INSERT text.
        Dim sqlcmd As String = ""

        ' Any exception inside this block is rethrown with the method name prefixed. This includes
        ' an index past the end of sw06, a bad date parse or a failing statement. Callers
        ' therefore see a failure as an exception rather than as a False return.
        Try
            ' With no work array there is nothing to copy, so the method returns False without
            ' running any SQL.
            If JISYFDW2 Is Nothing Then
                exitFlag = False
                GoTo EXITSUB
            End If

            ' Dimension 0 indexes the fields of a row and dimension 1 indexes the rows.
            ' JISYFDW2(f, ix2) is field f of row ix2, and the loop runs over dimension 1.
            For ix2 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row with an empty year field ends the scan, and later rows are never
                ' read even if they hold data. The array must therefore be packed from index 0. In
                ' VB a Nothing string also compares equal to "".
                If JISYFDW2(0, ix2) Is Nothing OrElse JISYFDW2(0, ix2) = "" Then
                    Exit For
                End If

                ' Field 0 holds a year offset from 2000. For example, "18" gives 2018 and nen =
                ' "20180101". Val turns an empty or non-numeric field into 0, which gives the year
                ' 2000.
                Dim nen As String = (Val(JISYFDW2(0, ix2)) + 2000).ToString("0000") & "0101"
                ' nendo is 1 January of that year as text in the current culture's short date
                ' form, because CStr drops a midnight time. Under a Japanese culture this is
                ' "2018/01/01". The range test compares it with g開始年度 and g終了年度 as strings, so the
                ' bounds must use the same text form and digit widths.
                Dim nendo As String = CStr(DateTime.Parse(nen.Substring(0, 4) & "/" & nen.Substring(4, 2) & "/" & nen.Substring(6, 2)))
                'JISYFDW2(0)：報告年度
                '　　　　(1)：都道府県ｺｰﾄﾞ　1～47
                '　　　　(2)：保険者ｺｰﾄﾞ　国保連用5桁
                '　　　　(3)：月次コード　00～12
                '　　　　(4)：サブコード　01～　６歳未満(1～10)、高齢（11～99）
                '　　　　(7)：帳票タイプ　Y0501　決算統計 
                '　　　　(8)：レコードタイプ　00,01,02
                If JISYFDW2(7, ix2) = "Y0501" And JISYFDW2(3, ix2) = "01" And _
                   nendo >= g開始年度 And nendo <= g終了年度 Then
                    ' Reached only for Y0501 rows with month code 01 whose year text lies between
                    ' the bounds, both ends included. The key and the TCD column use the caller's
                    ' prefecture number, not the row's field 1.
                    Dim tcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division part of the key is fixed at "00". It goes through Integer.Parse
                    ' when the key is built, so it must stay a numeric string.
                    Dim div As String = "00"
                    ' For example, year 2018, prefecture "13" and insurer "12345" give
                    ' "2018000000131234500". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim chkkey As String = DateTime.Parse(nendo).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, ix2)).ToString("000") & Integer.Parse(div).ToString("00")

                    'マスタチェック
                    ''ﾄﾄﾞｳﾌｹﾝ,HOKENJAﾏｽﾀに登録されているか
                    If ワーク有(JISYFDW2(2, ix2), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' A row that fails the ワーク有 check runs no SQL at all; that check looks up
                        ' the insurer code in 保険者マスタ, filtered by the caller's prefecture and
                        ' SEL=1. The sw06 filter is built from this row's raw year, prefecture and
                        ' insurer fields, plus form Y0501 and REC=02, and the last argument passes
                        ' ix2 + 1. The code below reads sw06(0) through sw06(41), so a shorter
                        ' array raises an index error that stops the whole run.
                        Dim sw06 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0501 AND REC=02" &
                                                       " AND NENDO=" & JISYFDW2(0, ix2) &
                                                       " AND TCD=" & JISYFDW2(1, ix2) & " AND HCD=" & JISYFDW2(2, ix2), ix2 + 1)


                        '更新処理
                        sqlcmd = ""
                        ' The UPDATE rewrites every column of the table row whose CHKKEY matches,
                        ' including NENDO, TCD and HCD. A corrected input row for the same key
                        ' therefore replaces the earlier values in place.
                        sqlcmd = sqlcmd & "UPDATE JISY061"
                        sqlcmd = sqlcmd & "   SET "
                        ' NENDO receives the quoted, culture-formatted date text built above.
                        sqlcmd = sqlcmd & "NENDO = '" & nendo & "'"
                        sqlcmd = sqlcmd & ",TUKI = null"
                        ' Val turns the prefecture text into a number, so "05" is written as 5
                        ' while chkkey keeps "05".
                        sqlcmd = sqlcmd & ",TCD = " & Val(tcd)
                        ' The insurer code is padded to at least three digits and written without
                        ' quotes. For example, "5" becomes 005 and "12345" stays 12345.
                        sqlcmd = sqlcmd & ",HCD = " & Val(JISYFDW2(2, ix2)).ToString("000")
                        sqlcmd = sqlcmd & ",DIV = " & "00"
                        ' Apostrophes are doubled so the key stays one SQL string literal. The
                        ' WHERE clause uses the same escaped key.
                        sqlcmd = sqlcmd & ",CHKKEY = '" & chkkey.Replace("'", "''") & "'"

                        ' Row fields 8 through 41 map in order to the 34 columns J0011 to J0106.
                        ' Val gives 0 for an empty field and stops at the first character it
                        ' cannot read, so "1,200" is written as 1.
                        sqlcmd = sqlcmd & ",J0011 = " & Val(JISYFDW2(8, ix2))
                        sqlcmd = sqlcmd & ",J0012 = " & Val(JISYFDW2(9, ix2))
                        sqlcmd = sqlcmd & ",J0013 = " & Val(JISYFDW2(10, ix2))
                        sqlcmd = sqlcmd & ",J0016 = " & Val(JISYFDW2(11, ix2))
                        sqlcmd = sqlcmd & ",J0021 = " & Val(JISYFDW2(12, ix2))
                        sqlcmd = sqlcmd & ",J0022 = " & Val(JISYFDW2(13, ix2))
                        sqlcmd = sqlcmd & ",J0023 = " & Val(JISYFDW2(14, ix2))
                        sqlcmd = sqlcmd & ",J0026 = " & Val(JISYFDW2(15, ix2))
                        sqlcmd = sqlcmd & ",J0032 = " & Val(JISYFDW2(16, ix2))
                        sqlcmd = sqlcmd & ",J0042 = " & Val(JISYFDW2(17, ix2))
                        sqlcmd = sqlcmd & ",J0051 = " & Val(JISYFDW2(18, ix2))
                        sqlcmd = sqlcmd & ",J0052 = " & Val(JISYFDW2(19, ix2))
                        sqlcmd = sqlcmd & ",J0053 = " & Val(JISYFDW2(20, ix2))
                        sqlcmd = sqlcmd & ",J0056 = " & Val(JISYFDW2(21, ix2))
                        sqlcmd = sqlcmd & ",J0061 = " & Val(JISYFDW2(22, ix2))
                        sqlcmd = sqlcmd & ",J0062 = " & Val(JISYFDW2(23, ix2))
                        sqlcmd = sqlcmd & ",J0063 = " & Val(JISYFDW2(24, ix2))
                        sqlcmd = sqlcmd & ",J0066 = " & Val(JISYFDW2(25, ix2))
                        sqlcmd = sqlcmd & ",J0071 = " & Val(JISYFDW2(26, ix2))
                        sqlcmd = sqlcmd & ",J0072 = " & Val(JISYFDW2(27, ix2))
                        sqlcmd = sqlcmd & ",J0073 = " & Val(JISYFDW2(28, ix2))
                        sqlcmd = sqlcmd & ",J0076 = " & Val(JISYFDW2(29, ix2))
                        sqlcmd = sqlcmd & ",J0081 = " & Val(JISYFDW2(30, ix2))
                        sqlcmd = sqlcmd & ",J0082 = " & Val(JISYFDW2(31, ix2))
                        sqlcmd = sqlcmd & ",J0083 = " & Val(JISYFDW2(32, ix2))
                        sqlcmd = sqlcmd & ",J0086 = " & Val(JISYFDW2(33, ix2))
                        sqlcmd = sqlcmd & ",J0091 = " & Val(JISYFDW2(34, ix2))
                        sqlcmd = sqlcmd & ",J0092 = " & Val(JISYFDW2(35, ix2))
                        sqlcmd = sqlcmd & ",J0093 = " & Val(JISYFDW2(36, ix2))
                        sqlcmd = sqlcmd & ",J0096 = " & Val(JISYFDW2(37, ix2))
                        sqlcmd = sqlcmd & ",J0101 = " & Val(JISYFDW2(38, ix2))
                        sqlcmd = sqlcmd & ",J0102 = " & Val(JISYFDW2(39, ix2))
                        sqlcmd = sqlcmd & ",J0103 = " & Val(JISYFDW2(40, ix2))
                        sqlcmd = sqlcmd & ",J0106 = " & Val(JISYFDW2(41, ix2))
                        ' sw06(0) through sw06(41) map in order to the 42 columns J0111 to J0205.
                        ' The INSERT below uses the same order.
                        sqlcmd = sqlcmd & ",J0111 = " & Val(sw06(0))
                        sqlcmd = sqlcmd & ",J0112 = " & Val(sw06(1))
                        sqlcmd = sqlcmd & ",J0113 = " & Val(sw06(2))
                        sqlcmd = sqlcmd & ",J0114 = " & Val(sw06(3))
                        sqlcmd = sqlcmd & ",J0115 = " & Val(sw06(4))
                        sqlcmd = sqlcmd & ",J0121 = " & Val(sw06(5))
                        sqlcmd = sqlcmd & ",J0122 = " & Val(sw06(6))
                        sqlcmd = sqlcmd & ",J0123 = " & Val(sw06(7))
                        sqlcmd = sqlcmd & ",J0124 = " & Val(sw06(8))
                        sqlcmd = sqlcmd & ",J0125 = " & Val(sw06(9))
                        sqlcmd = sqlcmd & ",J0132 = " & Val(sw06(10))
                        sqlcmd = sqlcmd & ",J0142 = " & Val(sw06(11))
                        sqlcmd = sqlcmd & ",J0151 = " & Val(sw06(12))
                        sqlcmd = sqlcmd & ",J0152 = " & Val(sw06(13))
                        sqlcmd = sqlcmd & ",J0153 = " & Val(sw06(14))
                        sqlcmd = sqlcmd & ",J0154 = " & Val(sw06(15))
                        sqlcmd = sqlcmd & ",J0155 = " & Val(sw06(16))
                        sqlcmd = sqlcmd & ",J0161 = " & Val(sw06(17))
                        sqlcmd = sqlcmd & ",J0162 = " & Val(sw06(18))
                        sqlcmd = sqlcmd & ",J0163 = " & Val(sw06(19))
                        sqlcmd = sqlcmd & ",J0164 = " & Val(sw06(20))
                        sqlcmd = sqlcmd & ",J0165 = " & Val(sw06(21))
                        sqlcmd = sqlcmd & ",J0171 = " & Val(sw06(22))
                        sqlcmd = sqlcmd & ",J0172 = " & Val(sw06(23))
                        sqlcmd = sqlcmd & ",J0173 = " & Val(sw06(24))
                        sqlcmd = sqlcmd & ",J0174 = " & Val(sw06(25))
                        sqlcmd = sqlcmd & ",J0175 = " & Val(sw06(26))
                        sqlcmd = sqlcmd & ",J0181 = " & Val(sw06(27))
                        sqlcmd = sqlcmd & ",J0182 = " & Val(sw06(28))
                        sqlcmd = sqlcmd & ",J0183 = " & Val(sw06(29))
                        sqlcmd = sqlcmd & ",J0184 = " & Val(sw06(30))
                        sqlcmd = sqlcmd & ",J0185 = " & Val(sw06(31))
                        sqlcmd = sqlcmd & ",J0191 = " & Val(sw06(32))
                        sqlcmd = sqlcmd & ",J0192 = " & Val(sw06(33))
                        sqlcmd = sqlcmd & ",J0193 = " & Val(sw06(34))
                        sqlcmd = sqlcmd & ",J0194 = " & Val(sw06(35))
                        sqlcmd = sqlcmd & ",J0195 = " & Val(sw06(36))
                        sqlcmd = sqlcmd & ",J0201 = " & Val(sw06(37))
                        sqlcmd = sqlcmd & ",J0202 = " & Val(sw06(38))
                        sqlcmd = sqlcmd & ",J0203 = " & Val(sw06(39))
                        sqlcmd = sqlcmd & ",J0204 = " & Val(sw06(40))
                        sqlcmd = sqlcmd & ",J0205 = " & Val(sw06(41))
                        ' SEL is set to 0 on every write, whether the row is updated or inserted.
                        sqlcmd = sqlcmd & ",SEL = " & "0"
                        ' CDATE receives today's date as quoted text in the current culture's date
                        ' form, with no time part.
                        sqlcmd = sqlcmd & ",CDATE = '" & Date.Today & "'"
                        sqlcmd = sqlcmd & " WHERE "
                        ' CHKKEY alone selects the row. Two input rows in one run that build the
                        ' same key land on the same table row, and the later one's values remain.
                        sqlcmd = sqlcmd & "CHKKEY = '" & chkkey.Replace("'", "''") & "'"

                        ' A count of zero or less means no table row had this key, so control
                        ' falls through to the INSERT. A positive count jumps to NEXTSET and skips
                        ' the INSERT for this row.
                        If dbj.ExecuteSql5(sqlcmd) <= 0 Then
                            'データがない場合
                        Else
                            GoTo NEXTSET
                        End If

                        '挿入処理
                        sqlcmd = ""
                        ' This column list and the value list below must stay the same length and
                        ' order: 6 key columns, 34 row-field columns, 42 sw06 columns, then SEL
                        ' and CDATE, 84 in all. Adding a column to one list only shifts every
                        ' later value into the wrong column.
                        sqlcmd = sqlcmd & "Insert Into JISY061"
                        sqlcmd = sqlcmd & "  ("
                        sqlcmd = sqlcmd & "NENDO"
                        sqlcmd = sqlcmd & ",TUKI"
                        sqlcmd = sqlcmd & ",TCD"
                        sqlcmd = sqlcmd & ",HCD"
                        sqlcmd = sqlcmd & ",DIV"
                        sqlcmd = sqlcmd & ",CHKKEY"

                        sqlcmd = sqlcmd & ",J0011"
                        sqlcmd = sqlcmd & ",J0012"
                        sqlcmd = sqlcmd & ",J0013"
                        sqlcmd = sqlcmd & ",J0016"
                        sqlcmd = sqlcmd & ",J0021"
                        sqlcmd = sqlcmd & ",J0022"
                        sqlcmd = sqlcmd & ",J0023"
                        sqlcmd = sqlcmd & ",J0026"
                        sqlcmd = sqlcmd & ",J0032"
                        sqlcmd = sqlcmd & ",J0042"
                        sqlcmd = sqlcmd & ",J0051"
                        sqlcmd = sqlcmd & ",J0052"
                        sqlcmd = sqlcmd & ",J0053"
                        sqlcmd = sqlcmd & ",J0056"
                        sqlcmd = sqlcmd & ",J0061"
                        sqlcmd = sqlcmd & ",J0062"
                        sqlcmd = sqlcmd & ",J0063"
                        sqlcmd = sqlcmd & ",J0066"
                        sqlcmd = sqlcmd & ",J0071"
                        sqlcmd = sqlcmd & ",J0072"
                        sqlcmd = sqlcmd & ",J0073"
                        sqlcmd = sqlcmd & ",J0076"
                        sqlcmd = sqlcmd & ",J0081"
                        sqlcmd = sqlcmd & ",J0082"
                        sqlcmd = sqlcmd & ",J0083"
                        sqlcmd = sqlcmd & ",J0086"
                        sqlcmd = sqlcmd & ",J0091"
                        sqlcmd = sqlcmd & ",J0092"
                        sqlcmd = sqlcmd & ",J0093"
                        sqlcmd = sqlcmd & ",J0096"
                        sqlcmd = sqlcmd & ",J0101"
                        sqlcmd = sqlcmd & ",J0102"
                        sqlcmd = sqlcmd & ",J0103"
                        sqlcmd = sqlcmd & ",J0106"
                        sqlcmd = sqlcmd & ",J0111"
                        sqlcmd = sqlcmd & ",J0112"
                        sqlcmd = sqlcmd & ",J0113"
                        sqlcmd = sqlcmd & ",J0114"
                        sqlcmd = sqlcmd & ",J0115"
                        sqlcmd = sqlcmd & ",J0121"
                        sqlcmd = sqlcmd & ",J0122"
                        sqlcmd = sqlcmd & ",J0123"
                        sqlcmd = sqlcmd & ",J0124"
                        sqlcmd = sqlcmd & ",J0125"
                        sqlcmd = sqlcmd & ",J0132"
                        sqlcmd = sqlcmd & ",J0142"
                        sqlcmd = sqlcmd & ",J0151"
                        sqlcmd = sqlcmd & ",J0152"
                        sqlcmd = sqlcmd & ",J0153"
                        sqlcmd = sqlcmd & ",J0154"
                        sqlcmd = sqlcmd & ",J0155"
                        sqlcmd = sqlcmd & ",J0161"
                        sqlcmd = sqlcmd & ",J0162"
                        sqlcmd = sqlcmd & ",J0163"
                        sqlcmd = sqlcmd & ",J0164"
                        sqlcmd = sqlcmd & ",J0165"
                        sqlcmd = sqlcmd & ",J0171"
                        sqlcmd = sqlcmd & ",J0172"
                        sqlcmd = sqlcmd & ",J0173"
                        sqlcmd = sqlcmd & ",J0174"
                        sqlcmd = sqlcmd & ",J0175"
                        sqlcmd = sqlcmd & ",J0181"
                        sqlcmd = sqlcmd & ",J0182"
                        sqlcmd = sqlcmd & ",J0183"
                        sqlcmd = sqlcmd & ",J0184"
                        sqlcmd = sqlcmd & ",J0185"
                        sqlcmd = sqlcmd & ",J0191"
                        sqlcmd = sqlcmd & ",J0192"
                        sqlcmd = sqlcmd & ",J0193"
                        sqlcmd = sqlcmd & ",J0194"
                        sqlcmd = sqlcmd & ",J0195"
                        sqlcmd = sqlcmd & ",J0201"
                        sqlcmd = sqlcmd & ",J0202"
                        sqlcmd = sqlcmd & ",J0203"
                        sqlcmd = sqlcmd & ",J0204"
                        sqlcmd = sqlcmd & ",J0205"

                        sqlcmd = sqlcmd & ",SEL"
                        sqlcmd = sqlcmd & ",CDATE"
                        sqlcmd = sqlcmd & ") Values  ("
                        ' Each value follows the column order above and is converted the same way
                        ' as in the UPDATE. An inserted row therefore holds the same values an
                        ' update would have written.
                        sqlcmd = sqlcmd & " '" & nendo & "'"
                        ' TUKI is null, as in the UPDATE.
                        sqlcmd = sqlcmd & ", null"
                        sqlcmd = sqlcmd & "," & Val(tcd)
                        ' Uses the same unquoted, three-digit padding of the insurer code as the
                        ' UPDATE.
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(2, ix2)).ToString("000")
                        sqlcmd = sqlcmd & "," & "00"
                        ' Stores the escaped key, so later runs find this row through the UPDATE's
                        ' WHERE clause.
                        sqlcmd = sqlcmd & ",'" & chkkey.Replace("'", "''") & "'"
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(8, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(9, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(10, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(11, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(12, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(13, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(14, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(15, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(16, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(17, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(18, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(19, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(20, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(21, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(22, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(23, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(24, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(25, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(26, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(27, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(28, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(29, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(30, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(31, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(32, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(33, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(34, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(35, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(36, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(37, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(38, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(39, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(40, ix2))
                        sqlcmd = sqlcmd & "," & Val(JISYFDW2(41, ix2))
                        sqlcmd = sqlcmd & "," & Val(sw06(0))
                        sqlcmd = sqlcmd & "," & Val(sw06(1))
                        sqlcmd = sqlcmd & "," & Val(sw06(2))
                        sqlcmd = sqlcmd & "," & Val(sw06(3))
                        sqlcmd = sqlcmd & "," & Val(sw06(4))
                        sqlcmd = sqlcmd & "," & Val(sw06(5))
                        sqlcmd = sqlcmd & "," & Val(sw06(6))
                        sqlcmd = sqlcmd & "," & Val(sw06(7))
                        sqlcmd = sqlcmd & "," & Val(sw06(8))
                        sqlcmd = sqlcmd & "," & Val(sw06(9))
                        sqlcmd = sqlcmd & "," & Val(sw06(10))
                        sqlcmd = sqlcmd & "," & Val(sw06(11))
                        sqlcmd = sqlcmd & "," & Val(sw06(12))
                        sqlcmd = sqlcmd & "," & Val(sw06(13))
                        sqlcmd = sqlcmd & "," & Val(sw06(14))
                        sqlcmd = sqlcmd & "," & Val(sw06(15))
                        sqlcmd = sqlcmd & "," & Val(sw06(16))
                        sqlcmd = sqlcmd & "," & Val(sw06(17))
                        sqlcmd = sqlcmd & "," & Val(sw06(18))
                        sqlcmd = sqlcmd & "," & Val(sw06(19))
                        sqlcmd = sqlcmd & "," & Val(sw06(20))
                        sqlcmd = sqlcmd & "," & Val(sw06(21))
                        sqlcmd = sqlcmd & "," & Val(sw06(22))
                        sqlcmd = sqlcmd & "," & Val(sw06(23))
                        sqlcmd = sqlcmd & "," & Val(sw06(24))
                        sqlcmd = sqlcmd & "," & Val(sw06(25))
                        sqlcmd = sqlcmd & "," & Val(sw06(26))
                        sqlcmd = sqlcmd & "," & Val(sw06(27))
                        sqlcmd = sqlcmd & "," & Val(sw06(28))
                        sqlcmd = sqlcmd & "," & Val(sw06(29))
                        sqlcmd = sqlcmd & "," & Val(sw06(30))
                        sqlcmd = sqlcmd & "," & Val(sw06(31))
                        sqlcmd = sqlcmd & "," & Val(sw06(32))
                        sqlcmd = sqlcmd & "," & Val(sw06(33))
                        sqlcmd = sqlcmd & "," & Val(sw06(34))
                        sqlcmd = sqlcmd & "," & Val(sw06(35))
                        sqlcmd = sqlcmd & "," & Val(sw06(36))
                        sqlcmd = sqlcmd & "," & Val(sw06(37))
                        sqlcmd = sqlcmd & "," & Val(sw06(38))
                        sqlcmd = sqlcmd & "," & Val(sw06(39))
                        sqlcmd = sqlcmd & "," & Val(sw06(40))
                        sqlcmd = sqlcmd & "," & Val(sw06(41))


                        ' SEL is 0 and CDATE is today, matching the UPDATE.
                        sqlcmd = sqlcmd & "," & "0"
                        sqlcmd = sqlcmd & ", '" & Date.Today & "'"
                        sqlcmd = sqlcmd & ")"

                        Dim insCount As Integer = dbj.ExecuteSql5(sqlcmd)
' The update path and the insert path meet here before the loop moves to the next array row.
NEXTSET:
                    End If
                End If
            Next

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to its message. This method does not undo writes already made for earlier
            ' rows.
            Throw New Exception("DJIY0501 " & ex.Message, ex)
        End Try

        ' Reached once the loop ends, either at an empty year field or after the last row index.
        exitFlag = True

EXITSUB:
        ' Returns True after a completed scan, even when no row matched or nothing was written.
        Return exitFlag

    End Function
#End Region

End Class
