' Builds yearly rows in JISY08F22D from the work array JISYFDW2, whose second index is the row and
' first index the field. Each row of form Y07023F with field 3 equal to "01" and a year inside the
' given range is taken, if its insurer code is in the insurer master. The method then reads the
' matching 02, 04, 06 and 08 records for the same year, TCD and HCD. Their numbers are copied into
' the table, updating the row that has the same CHKKEY, or inserting one when no row was updated.
Partial Public Class FPDCLASSjH30

    Public Function DJIY07023F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim wFlg As Boolean     '// 関数戻り値用
        Dim wSQL As String      '// パラメータークエリー用

        Dim bYMD As String

        Dim wHym As String
        Dim wHin As String
        Dim wChkSql As String
        Dim sRec02 As String()
        Dim sRec04 As String()
        Dim sRec06 As String()
        Dim sRec08 As String()
        Dim wCnt As Integer


        Try
            wFlg = False
            ' With no work array the method returns False and runs no SQL.
            If (JISYFDW2 Is Nothing) Then
                wFlg = False
                GoTo Exit_Function
            End If

            wSQL = ""
            ' Scanning stops at the first row whose field 0 is empty, so rows after a gap are
            ' never processed.
            For row As Integer = 0 To JISYFDW2.GetLength(1) - 1

                If (JISYFDW2(0, row) Is Nothing OrElse JISYFDW2(0, row) = "") Then
                    Exit For
                End If

                ' Field 0 holds a two-digit year, so "25" gives "20250101", while a non-numeric
                ' value gives year 2000 through Val.
                bYMD = (Val(JISYFDW2(0, row)) + 2000).ToString("0000") & "0101"
                ' The parsed date is assigned back to a String, so bYMD holds the runtime's
                ' culture-formatted date text, not yyyyMMdd; this text is what NENDO receives.
                bYMD = DateTime.Parse(bYMD.Substring(0, 4) & "/" & bYMD.Substring(4, 2) & "/" & bYMD.Substring(6, 2))

                ' The range test compares strings, so the start and end values must be in the same
                ' date text format as bYMD for the order to hold.
                If (JISYFDW2(7, row) = "Y07023F" And JISYFDW2(3, row) = "01") And (bYMD >= g開始年度 And bYMD <= g終了年度) Then

                    ' The prefecture parameter goes into the key unchanged, and the division part
                    ' is always "00".
                    wHym = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    wHin = "00"
                    ' For example, 2025, "13" and "123" give "20250000001312300". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    wChkSql = System.DateTime.Parse(bYMD).ToString("yyyy") & "000000" & wHym & Val(JISYFDW2(2, row)).ToString("000") & Integer.Parse(wHin).ToString("00")

                    '//保険者番号が保険者マスタに登録されているか
                    If (ワーク有(JISYFDW2(2, row), "保険者マスタ", "HCD", "SEL=1")) Then

                        ' All four lookups use the same year, TCD and HCD filter and differ only
                        ' by REC. Each result is indexed directly below, so an array that is
                        ' Nothing or shorter than the highest position used throws. The highest
                        ' position is 27 for 02 and 04, and 24 for 06 and 08. That error is then
                        ' rethrown from the Catch.
                        sRec02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=02 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                        sRec04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=04 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                        sRec06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=06 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                        sRec08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=08 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)

                        ' The UPDATE is tried first and matches on CHKKEY, so a row with the same
                        ' year, prefecture text and insurer is overwritten rather than duplicated.
                        wSQL = ""
                        wSQL = wSQL & "UPDATE JISY08F22D"
                        wSQL = wSQL + "   SET "
                        wSQL = wSQL & "NENDO = '" & bYMD & "'"
                        wSQL = wSQL & ",TUKI = null"
                        ' TCD is stored as the numeric value padded to two digits, while the key
                        ' uses the parameter text. For example, "5" and "05" give the same TCD but
                        ' different keys.
                        wSQL = wSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, row)).ToString("000")
                        wSQL = wSQL & ",DIV = 00"
                        ' Single quotes are doubled so the key stays a valid SQL string literal;
                        ' the key is rewritten with the value it was matched on.
                        wSQL = wSQL & ",CHKKEY = '" & wChkSql.Replace("'", "''") & "'"
                        ' Field 78 is scaled down by 10^8, so "250000000" is stored as 2.5.
                        wSQL = wSQL & ",J0151 = " & Val(JISYFDW2(78, row)) / 100000000
                        ' Record 02 positions 20 to 27 map to J1501 to J1506, J1508 and J1509, and
                        ' record 04 uses the same positions for the J25xx columns.
                        wSQL = wSQL & ",J1501 = " & Val(sRec02(20))
                        wSQL = wSQL & ",J1502 = " & Val(sRec02(21))
                        wSQL = wSQL & ",J1503 = " & Val(sRec02(22))
                        wSQL = wSQL & ",J1504 = " & Val(sRec02(23))
                        wSQL = wSQL & ",J1505 = " & Val(sRec02(24))
                        wSQL = wSQL & ",J1506 = " & Val(sRec02(25))
                        wSQL = wSQL & ",J1508 = " & Val(sRec02(26))
                        wSQL = wSQL & ",J1509 = " & Val(sRec02(27))
                        wSQL = wSQL & ",J2501 = " & Val(sRec04(20))
                        wSQL = wSQL & ",J2502 = " & Val(sRec04(21))
                        wSQL = wSQL & ",J2503 = " & Val(sRec04(22))
                        wSQL = wSQL & ",J2504 = " & Val(sRec04(23))
                        wSQL = wSQL & ",J2505 = " & Val(sRec04(24))
                        wSQL = wSQL & ",J2506 = " & Val(sRec04(25))
                        wSQL = wSQL & ",J2508 = " & Val(sRec04(26))
                        wSQL = wSQL & ",J2509 = " & Val(sRec04(27))
                        ' Records 06 and 08 use positions 18 to 24, seven values each, for J3501
                        ' to J3505, J3508 and J3509 and the matching J45xx columns.
                        wSQL = wSQL & ",J3501 = " & Val(sRec06(18))
                        wSQL = wSQL & ",J3502 = " & Val(sRec06(19))
                        wSQL = wSQL & ",J3503 = " & Val(sRec06(20))
                        wSQL = wSQL & ",J3504 = " & Val(sRec06(21))
                        wSQL = wSQL & ",J3505 = " & Val(sRec06(22))
                        wSQL = wSQL & ",J3508 = " & Val(sRec06(23))
                        wSQL = wSQL & ",J3509 = " & Val(sRec06(24))
                        wSQL = wSQL & ",J4501 = " & Val(sRec08(18))
                        wSQL = wSQL & ",J4502 = " & Val(sRec08(19))
                        wSQL = wSQL & ",J4503 = " & Val(sRec08(20))
                        wSQL = wSQL & ",J4504 = " & Val(sRec08(21))
                        wSQL = wSQL & ",J4505 = " & Val(sRec08(22))
                        wSQL = wSQL & ",J4508 = " & Val(sRec08(23))
                        wSQL = wSQL & ",J4509 = " & Val(sRec08(24))
                        ' SEL is reset to 0 whenever a row is written, on both the update and the
                        ' insert path.
                        wSQL = wSQL & ",SEL = 0"
                        ' Today's date is written as quoted text in the runtime's date format.
                        wSQL = wSQL & ",CDATE = '" & DateTime.Today & "'"
                        wSQL = wSQL & " WHERE "
                        wSQL = wSQL & "CHKKEY = '" & wChkSql.Replace("'", "''") & "'"
                        ' The result is treated as a count of updated rows: zero or less means no
                        ' row had this key, so a new one is inserted.
                        If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then
                            wSQL = ""
                            ' The column list must stay in the same order as the values list that
                            ' follows. Adding a column needs matching changes in the UPDATE, this
                            ' list and the values.
                            wSQL = wSQL & "Insert Into JISY08F22D"
                            wSQL = wSQL & "  ("
                            wSQL = wSQL & "NENDO"
                            wSQL = wSQL & ",TUKI"
                            wSQL = wSQL & ",TCD"
                            wSQL = wSQL & ",HCD"
                            wSQL = wSQL & ",DIV"
                            wSQL = wSQL & ",CHKKEY"
                            wSQL = wSQL & ",J0151"
                            wSQL = wSQL & ",J1501"
                            wSQL = wSQL & ",J1502"
                            wSQL = wSQL & ",J1503"
                            wSQL = wSQL & ",J1504"
                            wSQL = wSQL & ",J1505"
                            wSQL = wSQL & ",J1506"
                            wSQL = wSQL & ",J1508"
                            wSQL = wSQL & ",J1509"
                            wSQL = wSQL & ",J2501"
                            wSQL = wSQL & ",J2502"
                            wSQL = wSQL & ",J2503"
                            wSQL = wSQL & ",J2504"
                            wSQL = wSQL & ",J2505"
                            wSQL = wSQL & ",J2506"
                            wSQL = wSQL & ",J2508"
                            wSQL = wSQL & ",J2509"
                            wSQL = wSQL & ",J3501"
                            wSQL = wSQL & ",J3502"
                            wSQL = wSQL & ",J3503"
                            wSQL = wSQL & ",J3504"
                            wSQL = wSQL & ",J3505"
                            wSQL = wSQL & ",J3508"
                            wSQL = wSQL & ",J3509"
                            wSQL = wSQL & ",J4501"
                            wSQL = wSQL & ",J4502"
                            wSQL = wSQL & ",J4503"
                            wSQL = wSQL & ",J4504"
                            wSQL = wSQL & ",J4505"
                            wSQL = wSQL & ",J4508"
                            wSQL = wSQL & ",J4509"
                            wSQL = wSQL & ",SEL"
                            wSQL = wSQL & ",CDATE"
                            wSQL = wSQL & ") Values  ("
                            wSQL = wSQL & " '" & bYMD & "'"
                            wSQL = wSQL & ", null"
                            wSQL = wSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            wSQL = wSQL & "," & Val(JISYFDW2(2, row)).ToString("000")
                            wSQL = wSQL & "," & "00"
                            wSQL = wSQL & ",'" & wChkSql.Replace("'", "''") & "'"
                            ' Uses the same scaling by 10^8 as the UPDATE, so both paths store
                            ' equal values for J0151.
                            wSQL = wSQL & "," & Val(JISYFDW2(78, row)) / 100000000
                            wSQL = wSQL & "," & Val(sRec02(20))
                            wSQL = wSQL & "," & Val(sRec02(21))
                            wSQL = wSQL & "," & Val(sRec02(22))
                            wSQL = wSQL & "," & Val(sRec02(23))
                            wSQL = wSQL & "," & Val(sRec02(24))
                            wSQL = wSQL & "," & Val(sRec02(25))
                            wSQL = wSQL & "," & Val(sRec02(26))
                            wSQL = wSQL & "," & Val(sRec02(27))
                            wSQL = wSQL & "," & Val(sRec04(20))
                            wSQL = wSQL & "," & Val(sRec04(21))
                            wSQL = wSQL & "," & Val(sRec04(22))
                            wSQL = wSQL & "," & Val(sRec04(23))
                            wSQL = wSQL & "," & Val(sRec04(24))
                            wSQL = wSQL & "," & Val(sRec04(25))
                            wSQL = wSQL & "," & Val(sRec04(26))
                            wSQL = wSQL & "," & Val(sRec04(27))
                            wSQL = wSQL & "," & Val(sRec06(18))
                            wSQL = wSQL & "," & Val(sRec06(19))
                            wSQL = wSQL & "," & Val(sRec06(20))
                            wSQL = wSQL & "," & Val(sRec06(21))
                            wSQL = wSQL & "," & Val(sRec06(22))
                            wSQL = wSQL & "," & Val(sRec06(23))
                            wSQL = wSQL & "," & Val(sRec06(24))
                            wSQL = wSQL & "," & Val(sRec08(18))
                            wSQL = wSQL & "," & Val(sRec08(19))
                            wSQL = wSQL & "," & Val(sRec08(20))
                            wSQL = wSQL & "," & Val(sRec08(21))
                            wSQL = wSQL & "," & Val(sRec08(22))
                            wSQL = wSQL & "," & Val(sRec08(23))
                            wSQL = wSQL & "," & Val(sRec08(24))
                            wSQL = wSQL & "," & "0"
                            wSQL = wSQL & ", '" & DateTime.Today & "'"
                            wSQL = wSQL & ")"
                            wCnt = dbj.ExecuteSql5(wSQL)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. Because of this, a failure never returns False; False comes only from a
            ' missing work array.
            Throw New Exception("DJIY07023F13 " & ex.Message, ex)
        End Try

        ' Reached when the loop ends without error, so True is returned even if no row matched the
        ' form, range or insurer checks.
        wFlg = True

Exit_Function:
        Return wFlg
    End Function

End Class
