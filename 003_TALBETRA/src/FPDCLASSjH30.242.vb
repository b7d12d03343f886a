' Copies Y08031F header records that fall in a given year range from the JISYFDW2 work array into
' the JISY09F32 table, one row per year, prefecture and insurer. DJIY08031F15 walks the array's
' records in order and keeps type-01 rows in range whose insurer passes ワーク有. For each kept row it
' gathers the REC 02, 04, 06 and 08 companion values through ワーク参照1 and writes them with an UPDATE
' on CHKKEY, followed by an INSERT when no row changed. Option Strict Off lets the parsed DateTime
' be stored in a String and lets Val results join SQL text without explicit conversion.
Option Strict Off

Partial Public Class FPDCLASSjH30

    '***************************************************************
    '*   処理名 : 入力データ>>特定健診等の実施結果（様式第３－１～第３－３号）
    '*                           ----- 事 業 主 が 行 う 健 診 結 果 結 果 -----
    '*
    '*       戻り値          True    := 正常終了
    '*                       False   := 異常終了
    '*************************************************************** 
    '様式Y08031F
    Public Function DJIY08031F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' r becomes True only after the loop finishes; any exception leaves through the Catch, so
        ' callers see either True or an exception.
        Dim r As Boolean = False                 ' 戻り値

        Try
            ' With no work array the function returns False without touching the database.
            If JISYFDW2 Is Nothing Then
                r = False
                Exit Function
            End If

            Dim SQLSTR As String = ""
            ' Records run along the second dimension, and the first dimension holds the fields:
            ' column 0 the year, 2 the insurer code, 3 the record number, 7 the form code and 78 a
            ' raw amount.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1  'ワークエリアのデータ数分ループ 
                ' The first record with an empty year ends the scan, so records after a gap are
                ' never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then       '年度Nullならば
                    Exit For
                End If

                ' The stored year is a two-digit offset from 2000: "25" gives 2025 and NENDO
                ' "20250101"; a non-numeric year gives Val 0 and thus 2000.
                Dim NENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' NENDOD is a String holding the parsed date in the current culture's format. The
                ' range test below therefore compares text against g開始年度 and g終了年度, which must use
                ' the same format to order correctly.
                Dim NENDOD As String = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))

                ' Only the type-01 Y08031F record in range starts a write; other rows of the form
                ' are reached through the lookups below.
                If JISYFDW2(7, i) = "Y08031F" And JISYFDW2(3, i) = "01" And NENDOD >= g開始年度 And NENDOD <= g終了年度 Then
                    Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim DIV As String = "00"
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim CHKKEY As String = DateTime.Parse(NENDOD).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(DIV).ToString("00")
                    ' Example key: year 2025, prefecture "13" and insurer "5" give "2025" &
                    ' "000000" & "13" & "005" & "00" = "20250000001300500". The prefecture is used
                    ' in the key as passed, while the TCD column gets its Val, so "13" and "013"
                    ' give different keys for the same column value. Nothing is written unless
                    ' ワーク有 returns True for this record's insurer code.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                        Dim w1() As String
                        Dim w2() As String
                        Dim w3() As String
                        Dim w4() As String
                        ' Each lookup filters by the same year, prefecture and insurer as the
                        ' current record and passes i + 1, the position just after it, to pick the
                        ' companion row with REC 02, 04, 06 or 08.
                        w1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        w2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        w3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        w4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08031F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        SQLSTR = ""
                        SQLSTR &= "UPDATE JISY09F32"         '          特定健診等の実施結果（様式第３－１～第３－３号）
                        SQLSTR &= "   SET "
                        SQLSTR &= "NENDO = '" & NENDOD & "'"
                        SQLSTR &= ",TUKI = null"
                        SQLSTR &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        SQLSTR &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQLSTR &= ",DIV = " & "00"
                        SQLSTR &= ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' Column 78 is divided by 10^8, so 250000000 becomes 2.5; non-numeric text
                        ' yields 0.
                        SQLSTR &= ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000

                        ' Array positions map onto column numbers with gaps: w1(6) fills J1508,
                        ' and w3(5) fills J3508. w1 and w2 need at least eight values and w3 and
                        ' w4 at least seven; a shorter array raises an exception that ends the
                        ' whole run.
                        SQLSTR &= ",J1501 = " & Val(w1(0))
                        SQLSTR &= ",J1502 = " & Val(w1(1))
                        SQLSTR &= ",J1503 = " & Val(w1(2))
                        SQLSTR &= ",J1504 = " & Val(w1(3))
                        SQLSTR &= ",J1505 = " & Val(w1(4))
                        SQLSTR &= ",J1506 = " & Val(w1(5))
                        SQLSTR &= ",J1508 = " & Val(w1(6))
                        SQLSTR &= ",J1509 = " & Val(w1(7))

                        SQLSTR &= ",J2501 = " & Val(w2(0))
                        SQLSTR &= ",J2502 = " & Val(w2(1))
                        SQLSTR &= ",J2503 = " & Val(w2(2))
                        SQLSTR &= ",J2504 = " & Val(w2(3))
                        SQLSTR &= ",J2505 = " & Val(w2(4))
                        SQLSTR &= ",J2506 = " & Val(w2(5))
                        SQLSTR &= ",J2508 = " & Val(w2(6))
                        SQLSTR &= ",J2509 = " & Val(w2(7))

                        SQLSTR &= ",J3501 = " & Val(w3(0))
                        SQLSTR &= ",J3502 = " & Val(w3(1))
                        SQLSTR &= ",J3503 = " & Val(w3(2))
                        SQLSTR &= ",J3504 = " & Val(w3(3))
                        SQLSTR &= ",J3505 = " & Val(w3(4))
                        SQLSTR &= ",J3508 = " & Val(w3(5))
                        SQLSTR &= ",J3509 = " & Val(w3(6))

                        SQLSTR &= ",J4501 = " & Val(w4(0))
                        SQLSTR &= ",J4502 = " & Val(w4(1))
                        SQLSTR &= ",J4503 = " & Val(w4(2))
                        SQLSTR &= ",J4504 = " & Val(w4(3))
                        SQLSTR &= ",J4505 = " & Val(w4(4))
                        SQLSTR &= ",J4508 = " & Val(w4(5))
                        SQLSTR &= ",J4509 = " & Val(w4(6))

                        ' SEL is reset to 0 on every write, and CDATE gets today's date as text in
                        ' the current culture's format.
                        SQLSTR &= ",SEL = " & "0"
                        SQLSTR &= ",CDATE = '" & DateTime.Today & "'"
                        SQLSTR &= " WHERE "
                        SQLSTR &= "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' The UPDATE targets any row with this CHKKEY. A count of zero or less
                        ' means no row matched, so the same values are inserted instead, and
                        ' repeated runs overwrite rows rather than duplicate them.
                        Dim adR As Integer = dbj.ExecuteSql5(SQLSTR)
                        If adR <= 0 Then
                            SQLSTR = ""
                            SQLSTR &= "Insert Into JISY09F32"         '          特定健診等の実施結果（様式第３－１～第３－３号）
                            SQLSTR &= "  ("
                            SQLSTR &= "NENDO"
                            SQLSTR &= ",TUKI"
                            SQLSTR &= ",TCD"
                            SQLSTR &= ",HCD"
                            SQLSTR &= ",DIV"
                            SQLSTR &= ",CHKKEY"

                            SQLSTR &= ",J0151"

                            SQLSTR &= ",J1501"
                            SQLSTR &= ",J1502"
                            SQLSTR &= ",J1503"
                            SQLSTR &= ",J1504"
                            SQLSTR &= ",J1505"
                            SQLSTR &= ",J1506"
                            SQLSTR &= ",J1508"
                            SQLSTR &= ",J1509"

                            SQLSTR &= ",J2501"
                            SQLSTR &= ",J2502"
                            SQLSTR &= ",J2503"
                            SQLSTR &= ",J2504"
                            SQLSTR &= ",J2505"
                            SQLSTR &= ",J2506"
                            SQLSTR &= ",J2508"
                            SQLSTR &= ",J2509"

                            SQLSTR &= ",J3501"
                            SQLSTR &= ",J3502"
                            SQLSTR &= ",J3503"
                            SQLSTR &= ",J3504"
                            SQLSTR &= ",J3505"
                            SQLSTR &= ",J3508"
                            SQLSTR &= ",J3509"

                            SQLSTR &= ",J4501"
                            SQLSTR &= ",J4502"
                            SQLSTR &= ",J4503"
                            SQLSTR &= ",J4504"
                            SQLSTR &= ",J4505"
                            SQLSTR &= ",J4508"
                            SQLSTR &= ",J4509"

                            SQLSTR &= ",SEL"
                            SQLSTR &= ",CDATE"

                            SQLSTR &= ") Values  ("

                            ' Values follow the column list above in the same order and use the
                            ' same expressions as the UPDATE, so both paths store identical rows.
                            SQLSTR &= " '" & NENDOD & "'"         ' NENDO
                            SQLSTR &= ", null"         ' TUKI
                            SQLSTR &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) 'TCD
                            SQLSTR &= "," & Val(JISYFDW2(2, i)).ToString("000") ' HCD
                            SQLSTR &= "," & "00" ' DIV
                            SQLSTR &= ",'" & CHKKEY.Replace("'", "''") & "'" ' CHKKEY

                            SQLSTR &= "," & Val(JISYFDW2(78, i)) / 100000000   ' J0151

                            SQLSTR &= "," & Val(w1(0))
                            SQLSTR &= "," & Val(w1(1))
                            SQLSTR &= "," & Val(w1(2))
                            SQLSTR &= "," & Val(w1(3))
                            SQLSTR &= "," & Val(w1(4))
                            SQLSTR &= "," & Val(w1(5))
                            SQLSTR &= "," & Val(w1(6))
                            SQLSTR &= "," & Val(w1(7))

                            SQLSTR &= "," & Val(w2(0))
                            SQLSTR &= "," & Val(w2(1))
                            SQLSTR &= "," & Val(w2(2))
                            SQLSTR &= "," & Val(w2(3))
                            SQLSTR &= "," & Val(w2(4))
                            SQLSTR &= "," & Val(w2(5))
                            SQLSTR &= "," & Val(w2(6))
                            SQLSTR &= "," & Val(w2(7))

                            SQLSTR &= "," & Val(w3(0))
                            SQLSTR &= "," & Val(w3(1))
                            SQLSTR &= "," & Val(w3(2))
                            SQLSTR &= "," & Val(w3(3))
                            SQLSTR &= "," & Val(w3(4))
                            SQLSTR &= "," & Val(w3(5))
                            SQLSTR &= "," & Val(w3(6))

                            SQLSTR &= "," & Val(w4(0))
                            SQLSTR &= "," & Val(w4(1))
                            SQLSTR &= "," & Val(w4(2))
                            SQLSTR &= "," & Val(w4(3))
                            SQLSTR &= "," & Val(w4(4))
                            SQLSTR &= "," & Val(w4(5))
                            SQLSTR &= "," & Val(w4(6))

                            SQLSTR &= "," & "0"   '  SEL
                            SQLSTR &= ", '" & DateTime.Today & "'"   '  CDATE 
                            SQLSTR &= ")"
                            ' The insert's row count is not checked.
                            Dim Ret As Integer = dbj.ExecuteSql5(SQLSTR)

                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Rows written by earlier iterations are not undone by this
            ' method.
            Throw New Exception("DJIY08031F15 " & ex.Message, ex)
        End Try
        r = True
        Return r
    End Function

End Class
