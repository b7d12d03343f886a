' Imports the yearly rows of a staged two-dimensional string table into JISY06, updating the
' record that has the same CHKKEY or inserting one. DJIY0500H walks JISYFDW2 row by row. It keeps
' only rows marked "Y05H" with "01" in field 3 whose converted year lies between the two bounds,
' and writes them only when ワーク有 returns True for the insurer code. Each record takes 34 values
' from the row itself (fields 8 to 41) and 42 more from the array ワーク参照1 returns for the same
' year, TCD and HCD. JISYFDW2 must be filled before the call. The prefecture number passed in, not
' the row's own field 1, goes into the stored TCD and CHKKEY.
Imports System
Imports Microsoft.Reporting.WebForms
Imports System.Web

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the loop ends or
    ''' throws a wrapped exception. The two bounds are compared as text against the date string
    ''' built for each row, so they must use that same format for the range to follow calendar
    ''' order.
    ''' </summary>
    Public Function DJIY0500H(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as False so that the early jump to endr, which skips the later True assignment,
        ' reports failure.
        DJIY0500H = False

        Try
            ' Without this check, GetLength below would throw and the caller would get a wrapped
            ' exception instead of False.
            If JISYFDW2 Is Nothing Then
                DJIY0500H = False
                GoTo endr
            End If

            Dim strSQL As String = ""

            'コントロールチェック～データテーブル更新
            Dim cnt As Integer = JISYFDW2.GetLength(1) - 1
            Dim i As Integer
            ' JISYFDW2 is indexed as (field, row), so the second dimension gives the row count and
            ' cnt is the last row index.
            For i = 0 To cnt

                ' The first row whose field 0 is Nothing or empty ends the whole import, so filled
                ' rows after a blank one are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' Field 0 holds a year counted from 2000. Val reads its leading digits, so "19"
                ' gives 2019 and then "20190101". Text that Val cannot read gives 0, which becomes
                ' 2000.
                Dim s年度 As String
                '年度は西暦に変換する
                s年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' CStr of a Date whose time is midnight gives the short date in the current
                ' culture, for example "2019/01/01" under a Japanese culture. This text is checked
                ' against the bounds, stored in NENDO and parsed again for the key year, so it
                ' must parse back under the same culture.
                Dim s和暦年度 = CStr(Date.Parse(s年度.Substring(0, 4) & "/" & s年度.Substring(4, 2) & "/" & s年度.Substring(6, 2)))

                '取込み対象の年度か確認
                If JISYFDW2(7, i) = "Y05H" And JISYFDW2(3, i) = "01" And s和暦年度 >= g開始年度 And s和暦年度 <= g終了年度 Then

                    Dim strTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer 1 is converted to the string "1". It is stored as DIV and written
                    ' into the key as "01". strTCD goes into the key exactly as passed, while the
                    ' TCD column gets Val of it, so "13" and "013" store the same TCD under
                    ' different keys. Example: year 2019, TCD "13" and HCD "5" give "2019" &
                    ' "000000" & "13" & "005" & "01" = "20190000001300501".
                    Dim strDIV As String = 1
                    ' The UPDATE matches on CHKKEY alone, so this key identifies a yearly record.
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim strCHKKEY As String = (Date.Parse(s和暦年度).ToString("yyyy") & "000000" & strTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(strDIV).ToString("00"))

                    'マスタ存在チェック
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") = True Then

                        'ワークにデータが存在
                        Dim arData() As String
                        ' The filter uses the row's raw year field and its own TCD (field 1), not
                        ' the converted year or the parameter, and it passes i + 1 as the last
                        ' argument. Indices 0 to 41 are read below, so a shorter array throws
                        ' here. That ends the import, and rows already written stay written.
                        arData = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y05H AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        'WHERE項目をプライマリキーのみにする

                        'キーが同じレコードが存在する場合はデータの更新
                        '無ければインサート
                        strSQL = ""
                        ' The UPDATE rewrites every column, the key columns included, while
                        ' matching on CHKKEY only. A second import of the same year, prefecture
                        ' and insurer therefore replaces the whole earlier record and resets SEL
                        ' and CDATE.
                        strSQL = strSQL & "UPDATE JISY06"
                        strSQL = strSQL & "   SET "
                        ' NENDO gets the quoted date text from above, and TUKI is cleared, because
                        ' these records are yearly.
                        strSQL = strSQL & "NENDO = '" & s和暦年度 & "'"
                        strSQL = strSQL & ",TUKI = null"
                        ' TCD is written unquoted as a number, so "013" and "13" both store 13.
                        strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is padded to three digits but left unquoted, so the statement
                        ' carries a numeric literal such as 005.
                        strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        strSQL = strSQL & ",DIV = " & strDIV
                        strSQL = strSQL & ",CHKKEY = '" & strCHKKEY.Replace("'", "''") & "'"
                        ' Fields 8 to 41 map in order to J0011 through J0106. Val turns blank or
                        ' non-numeric cells into 0, so a missing value writes 0 instead of
                        ' stopping the row.
                        strSQL = strSQL & ",J0011 = " & Val(JISYFDW2(8, i))
                        strSQL = strSQL & ",J0012 = " & Val(JISYFDW2(9, i))
                        strSQL = strSQL & ",J0013 = " & Val(JISYFDW2(10, i))
                        strSQL = strSQL & ",J0016 = " & Val(JISYFDW2(11, i))
                        strSQL = strSQL & ",J0021 = " & Val(JISYFDW2(12, i))
                        strSQL = strSQL & ",J0022 = " & Val(JISYFDW2(13, i))
                        strSQL = strSQL & ",J0023 = " & Val(JISYFDW2(14, i))
                        strSQL = strSQL & ",J0026 = " & Val(JISYFDW2(15, i))
                        strSQL = strSQL & ",J0032 = " & Val(JISYFDW2(16, i))
                        strSQL = strSQL & ",J0042 = " & Val(JISYFDW2(17, i))
                        strSQL = strSQL & ",J0051 = " & Val(JISYFDW2(18, i))
                        strSQL = strSQL & ",J0052 = " & Val(JISYFDW2(19, i))
                        strSQL = strSQL & ",J0053 = " & Val(JISYFDW2(20, i))
                        strSQL = strSQL & ",J0056 = " & Val(JISYFDW2(21, i))
                        strSQL = strSQL & ",J0061 = " & Val(JISYFDW2(22, i))
                        strSQL = strSQL & ",J0062 = " & Val(JISYFDW2(23, i))
                        strSQL = strSQL & ",J0063 = " & Val(JISYFDW2(24, i))
                        strSQL = strSQL & ",J0066 = " & Val(JISYFDW2(25, i))
                        strSQL = strSQL & ",J0071 = " & Val(JISYFDW2(26, i))
                        strSQL = strSQL & ",J0072 = " & Val(JISYFDW2(27, i))
                        strSQL = strSQL & ",J0073 = " & Val(JISYFDW2(28, i))
                        strSQL = strSQL & ",J0076 = " & Val(JISYFDW2(29, i))
                        strSQL = strSQL & ",J0081 = " & Val(JISYFDW2(30, i))
                        strSQL = strSQL & ",J0082 = " & Val(JISYFDW2(31, i))
                        strSQL = strSQL & ",J0083 = " & Val(JISYFDW2(32, i))
                        strSQL = strSQL & ",J0086 = " & Val(JISYFDW2(33, i))
                        strSQL = strSQL & ",J0091 = " & Val(JISYFDW2(34, i))
                        strSQL = strSQL & ",J0092 = " & Val(JISYFDW2(35, i))
                        strSQL = strSQL & ",J0093 = " & Val(JISYFDW2(36, i))
                        strSQL = strSQL & ",J0096 = " & Val(JISYFDW2(37, i))
                        strSQL = strSQL & ",J0101 = " & Val(JISYFDW2(38, i))
                        strSQL = strSQL & ",J0102 = " & Val(JISYFDW2(39, i))
                        strSQL = strSQL & ",J0103 = " & Val(JISYFDW2(40, i))
                        strSQL = strSQL & ",J0106 = " & Val(JISYFDW2(41, i))
                        ' arData elements 0 to 41 map in order to J0111 through J0205. The INSERT
                        ' below uses the same mapping, and the two must change together.
                        strSQL = strSQL & ",J0111 = " & Val(arData(0))
                        strSQL = strSQL & ",J0112 = " & Val(arData(1))
                        strSQL = strSQL & ",J0113 = " & Val(arData(2))
                        strSQL = strSQL & ",J0114 = " & Val(arData(3))
                        strSQL = strSQL & ",J0115 = " & Val(arData(4))
                        strSQL = strSQL & ",J0121 = " & Val(arData(5))
                        strSQL = strSQL & ",J0122 = " & Val(arData(6))
                        strSQL = strSQL & ",J0123 = " & Val(arData(7))
                        strSQL = strSQL & ",J0124 = " & Val(arData(8))
                        strSQL = strSQL & ",J0125 = " & Val(arData(9))
                        strSQL = strSQL & ",J0132 = " & Val(arData(10))
                        strSQL = strSQL & ",J0142 = " & Val(arData(11))
                        strSQL = strSQL & ",J0151 = " & Val(arData(12))
                        strSQL = strSQL & ",J0152 = " & Val(arData(13))
                        strSQL = strSQL & ",J0153 = " & Val(arData(14))
                        strSQL = strSQL & ",J0154 = " & Val(arData(15))
                        strSQL = strSQL & ",J0155 = " & Val(arData(16))
                        strSQL = strSQL & ",J0161 = " & Val(arData(17))
                        strSQL = strSQL & ",J0162 = " & Val(arData(18))
                        strSQL = strSQL & ",J0163 = " & Val(arData(19))
                        strSQL = strSQL & ",J0164 = " & Val(arData(20))
                        strSQL = strSQL & ",J0165 = " & Val(arData(21))
                        strSQL = strSQL & ",J0171 = " & Val(arData(22))
                        strSQL = strSQL & ",J0172 = " & Val(arData(23))
                        strSQL = strSQL & ",J0173 = " & Val(arData(24))
                        strSQL = strSQL & ",J0174 = " & Val(arData(25))
                        strSQL = strSQL & ",J0175 = " & Val(arData(26))
                        strSQL = strSQL & ",J0181 = " & Val(arData(27))
                        strSQL = strSQL & ",J0182 = " & Val(arData(28))
                        strSQL = strSQL & ",J0183 = " & Val(arData(29))
                        strSQL = strSQL & ",J0184 = " & Val(arData(30))
                        strSQL = strSQL & ",J0185 = " & Val(arData(31))
                        strSQL = strSQL & ",J0191 = " & Val(arData(32))
                        strSQL = strSQL & ",J0192 = " & Val(arData(33))
                        strSQL = strSQL & ",J0193 = " & Val(arData(34))
                        strSQL = strSQL & ",J0194 = " & Val(arData(35))
                        strSQL = strSQL & ",J0195 = " & Val(arData(36))
                        strSQL = strSQL & ",J0201 = " & Val(arData(37))
                        strSQL = strSQL & ",J0202 = " & Val(arData(38))
                        strSQL = strSQL & ",J0203 = " & Val(arData(39))
                        strSQL = strSQL & ",J0204 = " & Val(arData(40))
                        strSQL = strSQL & ",J0205 = " & Val(arData(41))
                        ' Every import leaves the record with SEL set to 0, whether it was updated
                        ' or inserted.
                        strSQL = strSQL & ",SEL = " & "0"
                        ' Today's date has a midnight time, so it converts to short-date text in
                        ' the current culture and is written quoted.
                        strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                        strSQL = strSQL & " WHERE "
                        ' The key is escaped by doubling single quotes, exactly as in the SET
                        ' clause, so the WHERE compares against the same text that gets stored.
                        strSQL = strSQL & "CHKKEY = '" & strCHKKEY.Replace("'", "''") & "'"
                        ' The UPDATE runs first so that a key already in JISY06 is overwritten in
                        ' place. Only when CInt of the ExecuteSql5 result is zero or less does the
                        ' INSERT run.
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                            strSQL = ""
                            ' The 84 names in this list must stay in the same order as the 84
                            ' values that start after "Values". A new column has to be added at
                            ' the same position in both lists and in the UPDATE.
                            strSQL = strSQL & "Insert Into JISY06"
                            strSQL = strSQL & "  ("
                            strSQL = strSQL & "NENDO"
                            strSQL = strSQL & ",TUKI"
                            strSQL = strSQL & ",TCD"
                            strSQL = strSQL & ",HCD"
                            strSQL = strSQL & ",DIV"
                            strSQL = strSQL & ",CHKKEY"
                            strSQL = strSQL & ",J0011"
                            strSQL = strSQL & ",J0012"
                            strSQL = strSQL & ",J0013"
                            strSQL = strSQL & ",J0016"
                            strSQL = strSQL & ",J0021"
                            strSQL = strSQL & ",J0022"
                            strSQL = strSQL & ",J0023"
                            strSQL = strSQL & ",J0026"
                            strSQL = strSQL & ",J0032"
                            strSQL = strSQL & ",J0042"
                            strSQL = strSQL & ",J0051"
                            strSQL = strSQL & ",J0052"
                            strSQL = strSQL & ",J0053"
                            strSQL = strSQL & ",J0056"
                            strSQL = strSQL & ",J0061"
                            strSQL = strSQL & ",J0062"
                            strSQL = strSQL & ",J0063"
                            strSQL = strSQL & ",J0066"
                            strSQL = strSQL & ",J0071"
                            strSQL = strSQL & ",J0072"
                            strSQL = strSQL & ",J0073"
                            strSQL = strSQL & ",J0076"
                            strSQL = strSQL & ",J0081"
                            strSQL = strSQL & ",J0082"
                            strSQL = strSQL & ",J0083"
                            strSQL = strSQL & ",J0086"
                            strSQL = strSQL & ",J0091"
                            strSQL = strSQL & ",J0092"
                            strSQL = strSQL & ",J0093"
                            strSQL = strSQL & ",J0096"
                            strSQL = strSQL & ",J0101"
                            strSQL = strSQL & ",J0102"
                            strSQL = strSQL & ",J0103"
                            strSQL = strSQL & ",J0106"
                            strSQL = strSQL & ",J0111"
                            strSQL = strSQL & ",J0112"
                            strSQL = strSQL & ",J0113"
                            strSQL = strSQL & ",J0114"
                            strSQL = strSQL & ",J0115"
                            strSQL = strSQL & ",J0121"
                            strSQL = strSQL & ",J0122"
                            strSQL = strSQL & ",J0123"
                            strSQL = strSQL & ",J0124"
                            strSQL = strSQL & ",J0125"
                            strSQL = strSQL & ",J0132"
                            strSQL = strSQL & ",J0142"
                            strSQL = strSQL & ",J0151"
                            strSQL = strSQL & ",J0152"
                            strSQL = strSQL & ",J0153"
                            strSQL = strSQL & ",J0154"
                            strSQL = strSQL & ",J0155"
                            strSQL = strSQL & ",J0161"
                            strSQL = strSQL & ",J0162"
                            strSQL = strSQL & ",J0163"
                            strSQL = strSQL & ",J0164"
                            strSQL = strSQL & ",J0165"
                            strSQL = strSQL & ",J0171"
                            strSQL = strSQL & ",J0172"
                            strSQL = strSQL & ",J0173"
                            strSQL = strSQL & ",J0174"
                            strSQL = strSQL & ",J0175"
                            strSQL = strSQL & ",J0181"
                            strSQL = strSQL & ",J0182"
                            strSQL = strSQL & ",J0183"
                            strSQL = strSQL & ",J0184"
                            strSQL = strSQL & ",J0185"
                            strSQL = strSQL & ",J0191"
                            strSQL = strSQL & ",J0192"
                            strSQL = strSQL & ",J0193"
                            strSQL = strSQL & ",J0194"
                            strSQL = strSQL & ",J0195"
                            strSQL = strSQL & ",J0201"
                            strSQL = strSQL & ",J0202"
                            strSQL = strSQL & ",J0203"
                            strSQL = strSQL & ",J0204"
                            strSQL = strSQL & ",J0205"
                            strSQL = strSQL & ",SEL"
                            strSQL = strSQL & ",CDATE"
                            strSQL = strSQL & ") Values  ("
                            ' The values mirror the UPDATE: the same date text, a null month, the
                            ' numeric TCD and the unquoted three-digit HCD.
                            strSQL = strSQL & " '" & s和暦年度 & "'"
                            strSQL = strSQL & ", " & "null"
                            strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL = strSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL = strSQL & "," & strDIV
                            ' The key is escaped the same way as in the UPDATE, so the next
                            ' import's WHERE finds the record inserted here.
                            strSQL = strSQL & ",'" & strCHKKEY.Replace("'", "''") & "'"
                            ' These are again fields 8 to 41, then arData 0 to 41, in the order of
                            ' the column list above.
                            strSQL = strSQL & "," & Val(JISYFDW2(8, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(9, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(10, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(11, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(12, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(13, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(14, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(15, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(16, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(17, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(18, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(19, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(20, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(21, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(22, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(23, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(24, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(25, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(26, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(27, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(28, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(29, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(30, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(31, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(32, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(33, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(34, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(35, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(36, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(37, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(38, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(39, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(40, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(41, i))
                            ' arData starts here at J0111. Moving one line shifts every later
                            ' value into the wrong column without any error.
                            strSQL = strSQL & "," & Val(arData(0))
                            strSQL = strSQL & "," & Val(arData(1))
                            strSQL = strSQL & "," & Val(arData(2))
                            strSQL = strSQL & "," & Val(arData(3))
                            strSQL = strSQL & "," & Val(arData(4))
                            strSQL = strSQL & "," & Val(arData(5))
                            strSQL = strSQL & "," & Val(arData(6))
                            strSQL = strSQL & "," & Val(arData(7))
                            strSQL = strSQL & "," & Val(arData(8))
                            strSQL = strSQL & "," & Val(arData(9))
                            strSQL = strSQL & "," & Val(arData(10))
                            strSQL = strSQL & "," & Val(arData(11))
                            strSQL = strSQL & "," & Val(arData(12))
                            strSQL = strSQL & "," & Val(arData(13))
                            strSQL = strSQL & "," & Val(arData(14))
                            strSQL = strSQL & "," & Val(arData(15))
                            strSQL = strSQL & "," & Val(arData(16))
                            strSQL = strSQL & "," & Val(arData(17))
                            strSQL = strSQL & "," & Val(arData(18))
                            strSQL = strSQL & "," & Val(arData(19))
                            strSQL = strSQL & "," & Val(arData(20))
                            strSQL = strSQL & "," & Val(arData(21))
                            strSQL = strSQL & "," & Val(arData(22))
                            strSQL = strSQL & "," & Val(arData(23))
                            strSQL = strSQL & "," & Val(arData(24))
                            strSQL = strSQL & "," & Val(arData(25))
                            strSQL = strSQL & "," & Val(arData(26))
                            strSQL = strSQL & "," & Val(arData(27))
                            strSQL = strSQL & "," & Val(arData(28))
                            strSQL = strSQL & "," & Val(arData(29))
                            strSQL = strSQL & "," & Val(arData(30))
                            strSQL = strSQL & "," & Val(arData(31))
                            strSQL = strSQL & "," & Val(arData(32))
                            strSQL = strSQL & "," & Val(arData(33))
                            strSQL = strSQL & "," & Val(arData(34))
                            strSQL = strSQL & "," & Val(arData(35))
                            strSQL = strSQL & "," & Val(arData(36))
                            strSQL = strSQL & "," & Val(arData(37))
                            strSQL = strSQL & "," & Val(arData(38))
                            strSQL = strSQL & "," & Val(arData(39))
                            strSQL = strSQL & "," & Val(arData(40))
                            strSQL = strSQL & "," & Val(arData(41))
                            ' SEL and CDATE get the same values the UPDATE would give, so a new
                            ' record matches an updated one.
                            strSQL = strSQL & "," & "0"
                            strSQL = strSQL & ", '" & Date.Today & "'"
                            strSQL = strSQL & ")"

                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                            End If

                        End If 'strSQLインサート

                    End If
                End If

            Next

        Catch ex As Exception
            ' Every failure in the loop is rethrown with the method name in front and the original
            ' as inner exception. This includes date parsing, the short array, ワーク有, ワーク参照1 and
            ' ExecuteSql5. Rows written before the failure are not undone here.
            Throw New Exception("DJIY0500H " & ex.Message, ex)
        End Try

        ' Reached after the loop ends even when no row passed the filters, so True does not mean
        ' any record was written.
        DJIY0500H = True
' The label sits after the True assignment, so the jump from the Nothing check leaves the result
' False.
endr:
    End Function

End Class
