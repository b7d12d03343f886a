' Turns records held in the two-dimensional work array JISYFDW2 into rows of table JISY08F212, one
' row for each record whose form is Y08032F, whose record type is 01 and whose year falls in the
' given range. For each such record whose insurer code passes the ワーク有 check against 保険者マスタ, it
' pulls the matching 02, 04, 06 and 08 detail records through ワーク参照1. It then builds a key from
' year, prefecture and insurer, and updates the row with that key. When the update touches
' nothing, it inserts a new row instead. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30


    'JISY08F212 高額介護サービス費等給付状況
    Public Function DJIY08032F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as False so that the early exit below reports failure; only a completed loop
        ' reaches the True at the end.
        DJIY08032F15 = False
        Try
            Dim sql As String
            ' With no work array there is nothing to write, so the method returns False without
            ' touching the table.
            If JISYFDW2 Is Nothing = True Then
                DJIY08032F15 = False
                Exit Function
            End If
            sql = ""
            ' Each column of the array is one record: row 0 holds its year offset from 2000, row 1
            ' the prefecture, row 2 the insurer code, row 3 the record type and row 7 the form id,
            ' as the filters and lookups below use them.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column with a missing or blank year ends the scan, so records after a
                ' gap are never written.
                If JISYFDW2(0, i) Is Nothing = True Then Exit For
                If JISYFDW2(0, i) = "" Then Exit For
                ' Example: "29" gives 29 + 2000 = 2029, formatted as "2029" and followed by
                ' "0101", giving "20290101". Val yields 0 for non-numeric text, which gives
                ' "20000101".
                Dim 変換年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The string is split into "2029/01/01" and parsed. The resulting date is stored
                ' back as text in the current culture's date format, and that text feeds the range
                ' check, the key and the NENDO column.
                Dim NENDO As String = System.DateTime.Parse(変換年月日.Substring(0, 4) & "/" & 変換年月日.Substring(4, 2) & "/" & 変換年月日.Substring(6, 2))
                Dim gTCD As String
                Dim gHCD As String
                Dim CKEY1 As String
                ' The year test compares text, not dates, so g開始年度 and g終了年度 must be in the same
                ' text format as NENDO for the range to select correctly.
                If JISYFDW2(7, i) = "Y08032F" And JISYFDW2(3, i) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then
                    gTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division code is fixed at "00" and becomes both the last two digits of
                    ' the key and the DIV column.
                    gHCD = "00"
                    ' Example: year 2029, prefecture "13" and insurer "101" give
                    ' "20290000001310100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    CKEY1 = System.DateTime.Parse(NENDO).ToString("yyyy") & "000000" & gTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(gHCD).ToString("00")
                    Dim ARRY1() As String = Nothing
                    Dim ARRY2() As String = Nothing
                    Dim ARRY3() As String = Nothing
                    Dim ARRY4() As String = Nothing
                    ' Records whose insurer code fails this check against 保険者マスタ with SEL=1 are
                    ' skipped, so no row is written for them.
                    If (ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1")) Then
                        ' Each detail fetch filters on the same year, prefecture and insurer as
                        ' the 01 record, taking the prefecture from the record's row 1, while the
                        ' table row stores the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ passed in. If a fetch returns
                        ' Nothing or fewer values than are indexed below, the indexing throws and
                        ' the Catch wraps the error.
                        ARRY1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ARRY2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ARRY3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ARRY4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)



                        ' The update sets every column, including the key itself, and matches on
                        ' CHKKEY alone, so each key maps to one row.
                        sql = ""
                        sql = sql & "UPDATE JISY08F212"
                        sql = sql & "   SET "
                        sql = sql & "NENDO = '" & NENDO & "'"
                        sql = sql & ",TUKI = null"
                        sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        sql = sql & ",HCD = " & (Val(JISYFDW2(2, i))).ToString("000")
                        sql = sql & ",DIV = 00"
                        sql = sql & ",CHKKEY = '" & SqlText(CKEY1) & "'"
                        ' Row 78 is divided by 100000000; for example, 250000000 becomes 2.5. The
                        ' insert repeats this same value.
                        sql = sql & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000 'b2
                        ' The 02 record supplies eight values, in order, to J1501 through J1506,
                        ' J1508 and J1509, and the 04 record does the same for the J25 columns.
                        ' Val turns blank or non-numeric entries into 0.
                        sql = sql & ",J1501 = " & Val(ARRY1(0))
                        sql = sql & ",J1502 = " & Val(ARRY1(1))
                        sql = sql & ",J1503 = " & Val(ARRY1(2))
                        sql = sql & ",J1504 = " & Val(ARRY1(3))
                        sql = sql & ",J1505 = " & Val(ARRY1(4))
                        sql = sql & ",J1506 = " & Val(ARRY1(5))
                        sql = sql & ",J1508 = " & Val(ARRY1(6))
                        sql = sql & ",J1509 = " & Val(ARRY1(7))
                        sql = sql & ",J2501 = " & Val(ARRY2(0))
                        sql = sql & ",J2502 = " & Val(ARRY2(1))
                        sql = sql & ",J2503 = " & Val(ARRY2(2))
                        sql = sql & ",J2504 = " & Val(ARRY2(3))
                        sql = sql & ",J2505 = " & Val(ARRY2(4))
                        sql = sql & ",J2506 = " & Val(ARRY2(5))
                        sql = sql & ",J2508 = " & Val(ARRY2(6))
                        sql = sql & ",J2509 = " & Val(ARRY2(7))
                        ' The 06 and 08 records supply seven values each, with no J3506 or J4506
                        ' column, so their sixth value goes to J3508 and J4508.
                        sql = sql & ",J3501 = " & Val(ARRY3(0))
                        sql = sql & ",J3502 = " & Val(ARRY3(1))
                        sql = sql & ",J3503 = " & Val(ARRY3(2))
                        sql = sql & ",J3504 = " & Val(ARRY3(3))
                        sql = sql & ",J3505 = " & Val(ARRY3(4))
                        sql = sql & ",J3508 = " & Val(ARRY3(5))
                        sql = sql & ",J3509 = " & Val(ARRY3(6))
                        sql = sql & ",J4501 = " & Val(ARRY4(0))
                        sql = sql & ",J4502 = " & Val(ARRY4(1))
                        sql = sql & ",J4503 = " & Val(ARRY4(2))
                        sql = sql & ",J4504 = " & Val(ARRY4(3))
                        sql = sql & ",J4505 = " & Val(ARRY4(4))
                        sql = sql & ",J4508 = " & Val(ARRY4(5))
                        sql = sql & ",J4509 = " & Val(ARRY4(6))

                        ' Each written row gets SEL = 0 and today's date in CDATE, with the date
                        ' embedded as text in the current culture's format.
                        sql = sql & ",SEL = 0"
                        sql = sql & ",CDATE = '" & Date.Today & "'"
                        sql = sql & " WHERE "
                        sql = sql & "CHKKEY = '" & SqlText(CKEY1) & "'"
                        ' A result of zero or fewer affected rows is taken to mean no row has this
                        ' key yet, so an insert with the same values follows.
                        If dbj.ExecuteSql5(sql) <= 0 Then
                            sql = ""
                            ' The column order here must match the value order below exactly,
                            ' since the values are matched by position.
                            sql = sql & "Insert Into JISY08F212"
                            sql = sql & "  ("
                            sql = sql & "NENDO"
                            sql = sql & ",TUKI"
                            sql = sql & ",TCD"
                            sql = sql & ",HCD"
                            sql = sql & ",DIV"
                            sql = sql & ",CHKKEY"
                            sql = sql & ",J0151"
                            sql = sql & ",J1501"
                            sql = sql & ",J1502"
                            sql = sql & ",J1503"
                            sql = sql & ",J1504"
                            sql = sql & ",J1505"
                            sql = sql & ",J1506"
                            sql = sql & ",J1508"
                            sql = sql & ",J1509"
                            sql = sql & ",J2501"
                            sql = sql & ",J2502"
                            sql = sql & ",J2503"
                            sql = sql & ",J2504"
                            sql = sql & ",J2505"
                            sql = sql & ",J2506"
                            sql = sql & ",J2508"
                            sql = sql & ",J2509"
                            sql = sql & ",J3501"
                            sql = sql & ",J3502"
                            sql = sql & ",J3503"
                            sql = sql & ",J3504"
                            sql = sql & ",J3505"
                            sql = sql & ",J3508"
                            sql = sql & ",J3509"
                            sql = sql & ",J4501"
                            sql = sql & ",J4502"
                            sql = sql & ",J4503"
                            sql = sql & ",J4504"
                            sql = sql & ",J4505"
                            sql = sql & ",J4508"
                            sql = sql & ",J4509"
                            sql = sql & ",SEL"
                            sql = sql & ",CDATE"
                            sql = sql & ") Values  ("
                            sql = sql & " '" & NENDO & "'"
                            sql = sql & ", null"
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            sql = sql & "," & (Val(JISYFDW2(2, i))).ToString("000")
                            sql = sql & "," & "00"
                            sql = sql & ",'" & SqlText(CKEY1) & "'"
                            sql = sql & "," & Val(JISYFDW2(78, i)) / 100000000 'b2
                            sql = sql & "," & Val(ARRY1(0))
                            sql = sql & "," & Val(ARRY1(1))
                            sql = sql & "," & Val(ARRY1(2))
                            sql = sql & "," & Val(ARRY1(3))
                            sql = sql & "," & Val(ARRY1(4))
                            sql = sql & "," & Val(ARRY1(5))
                            sql = sql & "," & Val(ARRY1(6))
                            sql = sql & "," & Val(ARRY1(7))
                            sql = sql & "," & Val(ARRY2(0))
                            sql = sql & "," & Val(ARRY2(1))
                            sql = sql & "," & Val(ARRY2(2))
                            sql = sql & "," & Val(ARRY2(3))
                            sql = sql & "," & Val(ARRY2(4))
                            sql = sql & "," & Val(ARRY2(5))
                            sql = sql & "," & Val(ARRY2(6))
                            sql = sql & "," & Val(ARRY2(7))
                            sql = sql & "," & Val(ARRY3(0))
                            sql = sql & "," & Val(ARRY3(1))
                            sql = sql & "," & Val(ARRY3(2))
                            sql = sql & "," & Val(ARRY3(3))
                            sql = sql & "," & Val(ARRY3(4))
                            sql = sql & "," & Val(ARRY3(5))
                            sql = sql & "," & Val(ARRY3(6))
                            sql = sql & "," & Val(ARRY4(0))
                            sql = sql & "," & Val(ARRY4(1))
                            sql = sql & "," & Val(ARRY4(2))
                            sql = sql & "," & Val(ARRY4(3))
                            sql = sql & "," & Val(ARRY4(4))
                            sql = sql & "," & Val(ARRY4(5))
                            sql = sql & "," & Val(ARRY4(6))

                            sql = sql & "," & "0"
                            sql = sql & ", '" & Date.Today & "'"
                            sql = sql & ")"
                            ' The insert's result is not checked, and the loop continues with the
                            ' next column either way.
                            dbj.ExecuteSql5(sql)
                        End If

                    End If

                End If
            Next
        Catch ex As Exception
            ' Any failure, including a parse or index error, stops the scan at the current record.
            ' It is rethrown with the method name prefixed and the original exception kept as the
            ' inner exception.
            Throw New Exception("DJIY08032F15 " & ex.Message, ex)
        End Try
        ' True is returned once the scan ends, even when no record matched.
        DJIY08032F15 = True
    End Function


End Class
