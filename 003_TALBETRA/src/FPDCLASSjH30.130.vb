' Copies form Y07021F data from the two-dimensional work array JISYFDW2 into table JISY08F222,
' writing one row per matching record. Each array column is one record: field 0 holds a year
' offset from 2000, field 2 the insurer code, field 3 a record type and field 7 the form name.
' Type "01" records inside the year range drive each write, and the REC 03, 06, 09 and 12 records
' for the same year, prefecture and insurer supply the detail values through ワーク参照1. Each row is
' first updated by its check key and is inserted only when that update changes nothing, so
' rerunning the same years overwrites rows instead of duplicating them.
Partial Public Class FPDCLASSjH30

    Function DJIY07021F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY07021F15 = False
        Try

            ' Returns False only when the array was never loaded; a loaded array with no matching
            ' records still ends in True.
            If JISYFDW2 Is Nothing Then
                DJIY07021F15 = False
                Exit Function
            End If
            Dim SS As String = ""
            ' Dimension 1 counts records, so indexing is (field, record).
            For cnt As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with an empty year ends the scan, and any records after it are
                ' ignored.
                If JISYFDW2(0, cnt) Is Nothing OrElse JISYFDW2(0, cnt) = "" Then
                    Exit For
                End If

                ' Val of the year field plus 2000, so "18" becomes "20180101"; non-numeric text
                ' gives 0 and so "20000101".
                Dim 年度 As String = (Val(JISYFDW2(0, cnt)) + 2000).ToString("0000") + "0101"
                ' wNendo is 1 January of that year as text, formatted by CStr in the current
                ' culture; this text is what gets compared and stored.
                Dim wNendo As String = CStr(Date.Parse(年度.Substring(0, 4) + "/" + 年度.Substring(4, 2) + "/" + 年度.Substring(6, 2)))

                ' The year bounds are inclusive and compared as strings, so callers must pass them
                ' in the same date text format as wNendo.
                If JISYFDW2(7, cnt) = "Y07021F" And JISYFDW2(3, cnt) = "01" And wNendo >= g開始年度 And wNendo <= g終了年度 Then

                    ' TCD comes from the parameter, not from record field 1, and DIV is always
                    ' "00".
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim wDIV As String = "00"
                    ' The key is the 4-digit year, six zeros, the prefecture code as passed, the
                    ' insurer code as three digits, and "00". For year 2018, prefecture "13" and insurer
                    ' "001", it is "20180000001300100".
                    Dim wCHKKEY As String = Date.Parse(wNendo).ToString("yyyy") + "000000" + wTCD + Val(JISYFDW2(2, cnt)).ToString("000") + Integer.Parse(wDIV).ToString("00")

                    ' Records for which ワーク有 does not return True for the insurer code in field 2
                    ' are skipped without any message.
                    If ワーク有(JISYFDW2(2, cnt), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' All four lookups filter on the raw text of fields 0, 1 and 2 of the
                        ' current record and pass cnt + 1, while the values written to the table
                        ' are normalized versions.
                        Dim wT03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=03 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim wT06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=06 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim wT09() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=09 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                        Dim wT12() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=12 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)

                        ' SS is cleared so each record builds its own statement.
                        SS = ""
                        SS += "UPDATE JISY08F222"
                        SS += "   SET "
                        SS += "NENDO = '" & wNendo & "'"
                        SS += ",TUKI = null"
                        ' Val turns the prefecture text into a number, so "13" is written as 13,
                        ' while the check key keeps the text as passed.
                        SS += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        SS += ",HCD = " & Val(JISYFDW2(2, cnt)).ToString("000")
                        SS += ",DIV = 00"
                        SS += ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Field 78 is divided by 100,000,000, so 250000000 is stored as 2.5.
                        SS += ",J0151 = " & Val(JISYFDW2(78, cnt)) / 100000000
                        ' REC 03 and REC 06 each supply eight values, from indices 10 to 17, into
                        ' columns 01 to 06, 08 and 09.
                        SS += ",J1501 = " & Val(wT03(10))
                        SS += ",J1502 = " & Val(wT03(11))
                        SS += ",J1503 = " & Val(wT03(12))
                        SS += ",J1504 = " & Val(wT03(13))
                        SS += ",J1505 = " & Val(wT03(14))
                        SS += ",J1506 = " & Val(wT03(15))
                        SS += ",J1508 = " & Val(wT03(16))
                        SS += ",J1509 = " & Val(wT03(17))
                        SS += ",J2501 = " & Val(wT06(10))
                        SS += ",J2502 = " & Val(wT06(11))
                        SS += ",J2503 = " & Val(wT06(12))
                        SS += ",J2504 = " & Val(wT06(13))
                        SS += ",J2505 = " & Val(wT06(14))
                        SS += ",J2506 = " & Val(wT06(15))
                        SS += ",J2508 = " & Val(wT06(16))
                        SS += ",J2509 = " & Val(wT06(17))
                        ' REC 09 and REC 12 each supply seven values, from indices 9 to 15, into
                        ' columns 01 to 05, 08 and 09.
                        SS += ",J3501 = " & Val(wT09(9))
                        SS += ",J3502 = " & Val(wT09(10))
                        SS += ",J3503 = " & Val(wT09(11))
                        SS += ",J3504 = " & Val(wT09(12))
                        SS += ",J3505 = " & Val(wT09(13))
                        SS += ",J3508 = " & Val(wT09(14))
                        SS += ",J3509 = " & Val(wT09(15))
                        SS += ",J4501 = " & Val(wT12(9))
                        SS += ",J4502 = " & Val(wT12(10))
                        SS += ",J4503 = " & Val(wT12(11))
                        SS += ",J4504 = " & Val(wT12(12))
                        SS += ",J4505 = " & Val(wT12(13))
                        SS += ",J4508 = " & Val(wT12(14))
                        SS += ",J4509 = " & Val(wT12(15))
                        ' Every write resets SEL to 0 and stamps today's date as text.
                        SS += ",SEL = 0"
                        SS += ",CDATE = '" & Date.Today & "'"
                        SS += " WHERE "
                        SS += "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' The update runs first; a count of zero or less means no row has this key
                        ' yet.
                        Dim intcnt As Integer = dbj.ExecuteSql5(SS)
                        If intcnt <= 0 Then
                            ' The insert's column list and value list must stay in the same order,
                            ' so any J column added to one must be added to the other at the same
                            ' position.
                            SS = ""
                            SS += "Insert Into JISY08F222"
                            SS += "  ("
                            SS += "NENDO"
                            SS += ",TUKI"
                            SS += ",TCD"
                            SS += ",HCD"
                            SS += ",DIV"
                            SS += ",CHKKEY"
                            SS += ",J0151"
                            SS += ",J1501"
                            SS += ",J1502"
                            SS += ",J1503"
                            SS += ",J1504"
                            SS += ",J1505"
                            SS += ",J1506"
                            SS += ",J1508"
                            SS += ",J1509"
                            SS += ",J2501"
                            SS += ",J2502"
                            SS += ",J2503"
                            SS += ",J2504"
                            SS += ",J2505"
                            SS += ",J2506"
                            SS += ",J2508"
                            SS += ",J2509"
                            SS += ",J3501"
                            SS += ",J3502"
                            SS += ",J3503"
                            SS += ",J3504"
                            SS += ",J3505"
                            SS += ",J3508"
                            SS += ",J3509"
                            SS += ",J4501"
                            SS += ",J4502"
                            SS += ",J4503"
                            SS += ",J4504"
                            SS += ",J4505"
                            SS += ",J4508"
                            SS += ",J4509"
                            SS += ",SEL"
                            SS += ",CDATE"
                            SS += ") Values  ("
                            SS += " '" & wNendo & "'"
                            SS += ", null"
                            SS += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SS += "," & Val(JISYFDW2(2, cnt)).ToString("000")
                            SS += "," & "00"
                            SS += ",'" & wCHKKEY.Replace("'", "''") & "'"
                            SS += "," & Val(JISYFDW2(78, cnt)) / 100000000
                            SS += "," & Val(wT03(10))
                            SS += "," & Val(wT03(11))
                            SS += "," & Val(wT03(12))
                            SS += "," & Val(wT03(13))
                            SS += "," & Val(wT03(14))
                            SS += "," & Val(wT03(15))
                            SS += "," & Val(wT03(16))
                            SS += "," & Val(wT03(17))
                            SS += "," & Val(wT06(10))
                            SS += "," & Val(wT06(11))
                            SS += "," & Val(wT06(12))
                            SS += "," & Val(wT06(13))
                            SS += "," & Val(wT06(14))
                            SS += "," & Val(wT06(15))
                            SS += "," & Val(wT06(16))
                            SS += "," & Val(wT06(17))
                            SS += "," & Val(wT09(9))
                            SS += "," & Val(wT09(10))
                            SS += "," & Val(wT09(11))
                            SS += "," & Val(wT09(12))
                            SS += "," & Val(wT09(13))
                            SS += "," & Val(wT09(14))
                            SS += "," & Val(wT09(15))
                            SS += "," & Val(wT12(9))
                            SS += "," & Val(wT12(10))
                            SS += "," & Val(wT12(11))
                            SS += "," & Val(wT12(12))
                            SS += "," & Val(wT12(13))
                            SS += "," & Val(wT12(14))
                            SS += "," & Val(wT12(15))
                            SS += "," & "0"
                            SS += ", '" & Date.Today & "'"
                            SS += ")"
                            Dim intcnt1 As Integer = dbj.ExecuteSql5(SS)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed and the original exception kept as
            ' the inner exception, so database failures reach the caller as exceptions rather than
            ' as False.
            Throw New Exception("DJIY07021F15 " & ex.Message, ex)
        End Try
        ' Reached only after the loop finishes, even when no record was written.
        DJIY07021F15 = True
    End Function

End Class
