' Writes one row into table JISY09F22 for each record in the work array JISYFDW2 that qualifies. A
' record qualifies when it has form Y08021F, record type 01, a year inside the given range, and an
' insurer code selected in 保険者マスタ. For each such record it collects four detail records of types
' 02, 04, 06 and 08 through ワーク参照1. It then builds a key from the year, the prefecture parameter,
' the insurer code and a fixed division, tries an UPDATE by that key, and falls back to an INSERT.
' JISYFDW2 must be filled before the call, dbj runs the statements, and any error is rethrown
' wrapped.
Partial Public Class FPDCLASSjH30

    '人間ドック等実施状況_データセット（Y08021F、10101F）データファイル出力
    Public Function DJIY08021F15(
            ByVal g開始年度 As String,
            ByVal g終了年度 As String,
            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
            ) As Boolean
        ' The result stays False unless the loop finishes without an exception.
        Dim r As Boolean = False
        Try
            'データが取得されていない場合は正常終了
            If JISYFDW2 Is Nothing Then
                ' With no work data this leaves without touching the table, and the function
                ' returns False.
                r = False
                Exit Function
            End If
            Dim strSQL As String = ""
            Dim gNENDO As String
            Dim w年度 As String
            Dim wTCD As String
            Dim wDIV As String
            Dim pNENDO As String
            Dim pTUKI As String
            Dim pTCD As String
            Dim pHCD As String
            Dim CHKKEY As String
            Dim wNhhh As String()
            Dim wNkkk As String()
            Dim wNmmm As String()
            Dim wNnnn As String()
            ' Records are the columns of the second dimension. Row 0 holds the year, 1 the
            ' record's TCD, 2 HCD, 3 the record type, 7 the form name and 78 the amount. The scan
            ' stops at the first column whose year cell is Nothing or empty, so later columns are
            ' never read.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                '終了判定
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' A two-digit year becomes a January 1 date text, e.g. "18" gives 2018 and
                ' "20180101".
                gNENDO = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' w年度 is a String, so the parsed date is stored as its current-culture text. The
                ' range test below compares that text with the parameters as strings, so the
                ' parameters must be given in the same text form.
                w年度 = Date.Parse(gNENDO.Substring(0, 4) & "/" & gNENDO.Substring(4, 2) & "/" & gNENDO.Substring(6, 2))
                '出力対象期間内である場合
                If JISYFDW2(7, i) = "Y08021F" And JISYFDW2(3, i) = "01" And w年度 >= g開始年度 And w年度 <= g終了年度 Then
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    '新規作成なので区分を01から00に
                    wDIV = "00"
                    ' The month part sits at the end as zeros, e.g. "2018000000".
                    pNENDO = Date.Parse(w年度).ToString("yyyy") & "000000"   '月が末尾になるように修正
                    pTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    pHCD = JISYFDW2(2, i)
                    ' wDIV is always "00" here, so pTUKI is always "00" and the key always ends in
                    ' "00".
                    pTUKI = Integer.Parse(wDIV).ToString("00")
                    ' Example key: "2018000000" & "13" & "101" & "00". TCD comes from the
                    ' parameter, not the record. HCD is the text as stored, while the HCD column
                    ' is reformatted to three digits.
                    CHKKEY = pNENDO & pTCD & pHCD & pTUKI
                    ' Only insurers for which ワーク有 finds this HCD in 保険者マスタ with SEL=1 get a row.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Detail lookups filter on the record's own TCD, which may differ from the
                        ' parameter written to the table.
                        wNhhh = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The REC value picks the detail record type. Each call passes i + 1 as
                        ' its last argument, together with the same year, TCD and HCD filter as
                        ' the record being processed.
                        wNkkk = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        wNmmm = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        wNnnn = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The arrays are read by fixed positions: wNhhh and wNkkk use 20 to 27,
                        ' and wNmmm and wNnnn use 18 to 24. Each returned array must be long
                        ' enough for those indexes, or the access throws and the wrapped exception
                        ' ends the run.
                        strSQL = ""
                        ' The UPDATE rewrites every column, including NENDO, TCD, HCD and CHKKEY.
                        ' Running the function again for the same key therefore overwrites the
                        ' earlier row rather than adding one.
                        strSQL &= "UPDATE JISY09F22"
                        strSQL &= "   SET "
                        strSQL &= "NENDO = '" & w年度 & "'"
                        ' TUKI is stored as null, even though the key carries "00" in that
                        ' position.
                        strSQL &= ",TUKI = null"
                        ' Val drops leading zeros, so a parameter "01" is written as 1 while the
                        ' key keeps "01".
                        strSQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' For example, an HCD of "7" becomes "007". It is written without quotes,
                        ' just as DIV is written as the bare literal 00 on the next line.
                        strSQL &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        strSQL &= ",DIV = 00"
                        strSQL &= ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' The raw amount is scaled down by 10^8, e.g. 250000000 gives 2.5. The
                        ' text of the result follows the current culture.
                        strSQL &= ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000
                        ' Val turns text into a Double. It reads leading digits only, so "12abc"
                        ' gives 12 and text with no leading digits gives 0.
                        strSQL &= ",J1501 = " & Val(wNhhh(20))
                        strSQL &= ",J1502 = " & Val(wNhhh(21))
                        strSQL &= ",J1503 = " & Val(wNhhh(22))
                        strSQL &= ",J1504 = " & Val(wNhhh(23))
                        strSQL &= ",J1505 = " & Val(wNhhh(24))
                        strSQL &= ",J1506 = " & Val(wNhhh(25))
                        strSQL &= ",J1508 = " & Val(wNhhh(26))
                        strSQL &= ",J1509 = " & Val(wNhhh(27))
                        strSQL &= ",J2501 = " & Val(wNkkk(20))
                        strSQL &= ",J2502 = " & Val(wNkkk(21))
                        strSQL &= ",J2503 = " & Val(wNkkk(22))
                        strSQL &= ",J2504 = " & Val(wNkkk(23))
                        strSQL &= ",J2505 = " & Val(wNkkk(24))
                        strSQL &= ",J2506 = " & Val(wNkkk(25))
                        strSQL &= ",J2508 = " & Val(wNkkk(26))
                        strSQL &= ",J2509 = " & Val(wNkkk(27))
                        ' The third and fourth groups have no 06 column. Their last two values
                        ' move up one place, so index 23 feeds J3508 and index 24 feeds J3509.
                        strSQL &= ",J3501 = " & Val(wNmmm(18))
                        strSQL &= ",J3502 = " & Val(wNmmm(19))
                        strSQL &= ",J3503 = " & Val(wNmmm(20))
                        strSQL &= ",J3504 = " & Val(wNmmm(21))
                        strSQL &= ",J3505 = " & Val(wNmmm(22))
                        strSQL &= ",J3508 = " & Val(wNmmm(23))
                        strSQL &= ",J3509 = " & Val(wNmmm(24))
                        strSQL &= ",J4501 = " & Val(wNnnn(18))
                        strSQL &= ",J4502 = " & Val(wNnnn(19))
                        strSQL &= ",J4503 = " & Val(wNnnn(20))
                        strSQL &= ",J4504 = " & Val(wNnnn(21))
                        strSQL &= ",J4505 = " & Val(wNnnn(22))
                        strSQL &= ",J4508 = " & Val(wNnnn(23))
                        strSQL &= ",J4509 = " & Val(wNnnn(24))
                        ' Both the updated and the inserted rows get SEL 0. This is a column of
                        ' JISY09F22, not the SEL=1 filter used on 保険者マスタ.
                        strSQL &= ",SEL = 0"
                        ' Date.Today has no time part, so rows written on the same day carry the
                        ' same CDATE text.
                        strSQL &= ",CDATE = '" & Date.Today & "'"
                        strSQL &= " WHERE "
                        strSQL &= "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' Update first, keyed on CHKKEY. A result of zero or less falls through to
                        ' the insert, so the key must stay identical in both statements.
                        If dbj.ExecuteSql5(strSQL) <= 0 Then
                            ' strSQL is cleared before the INSERT is built, because the text of
                            ' the failed UPDATE is still in it.
                            strSQL = ""
                            strSQL &= "Insert Into JISY09F22"
                            strSQL &= "  ("
                            strSQL &= "NENDO"
                            strSQL &= ",TUKI"
                            strSQL &= ",TCD"
                            strSQL &= ",HCD"
                            strSQL &= ",DIV"
                            strSQL &= ",CHKKEY"
                            strSQL &= ",J0151"
                            strSQL &= ",J1501"
                            strSQL &= ",J1502"
                            strSQL &= ",J1503"
                            strSQL &= ",J1504"
                            strSQL &= ",J1505"
                            strSQL &= ",J1506"
                            strSQL &= ",J1508"
                            strSQL &= ",J1509"
                            strSQL &= ",J2501"
                            strSQL &= ",J2502"
                            strSQL &= ",J2503"
                            strSQL &= ",J2504"
                            strSQL &= ",J2505"
                            strSQL &= ",J2506"
                            strSQL &= ",J2508"
                            strSQL &= ",J2509"
                            strSQL &= ",J3501"
                            strSQL &= ",J3502"
                            strSQL &= ",J3503"
                            strSQL &= ",J3504"
                            strSQL &= ",J3505"
                            strSQL &= ",J3508"
                            strSQL &= ",J3509"
                            strSQL &= ",J4501"
                            strSQL &= ",J4502"
                            strSQL &= ",J4503"
                            strSQL &= ",J4504"
                            strSQL &= ",J4505"
                            strSQL &= ",J4508"
                            strSQL &= ",J4509"
                            strSQL &= ",SEL"
                            strSQL &= ",CDATE"
                            ' Values must stay in the same order as the column list above and
                            ' match the SET list of the update.
                            strSQL &= ") Values  ("
                            ' The year is quoted text, the same value that the UPDATE sets.
                            strSQL &= " '" & w年度 & "'"
                            strSQL &= ", null"
                            ' This uses the same Val conversion as the UPDATE, so the inserted TCD
                            ' matches the updated one, e.g. 1 for "01".
                            strSQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            '新規作成なので区分を01から00に
                            strSQL &= "," & "00"
                            strSQL &= ",'" & CHKKEY.Replace("'", "''") & "'"
                            ' This is the same scaling by 10^8 that the UPDATE applies to J0151.
                            strSQL &= "," & Val(JISYFDW2(78, i)) / 100000000
                            strSQL &= "," & Val(wNhhh(20))
                            strSQL &= "," & Val(wNhhh(21))
                            strSQL &= "," & Val(wNhhh(22))
                            strSQL &= "," & Val(wNhhh(23))
                            strSQL &= "," & Val(wNhhh(24))
                            strSQL &= "," & Val(wNhhh(25))
                            strSQL &= "," & Val(wNhhh(26))
                            strSQL &= "," & Val(wNhhh(27))
                            strSQL &= "," & Val(wNkkk(20))
                            strSQL &= "," & Val(wNkkk(21))
                            strSQL &= "," & Val(wNkkk(22))
                            strSQL &= "," & Val(wNkkk(23))
                            strSQL &= "," & Val(wNkkk(24))
                            strSQL &= "," & Val(wNkkk(25))
                            strSQL &= "," & Val(wNkkk(26))
                            strSQL &= "," & Val(wNkkk(27))
                            strSQL &= "," & Val(wNmmm(18))
                            strSQL &= "," & Val(wNmmm(19))
                            strSQL &= "," & Val(wNmmm(20))
                            strSQL &= "," & Val(wNmmm(21))
                            strSQL &= "," & Val(wNmmm(22))
                            strSQL &= "," & Val(wNmmm(23))
                            strSQL &= "," & Val(wNmmm(24))
                            strSQL &= "," & Val(wNnnn(18))
                            strSQL &= "," & Val(wNnnn(19))
                            strSQL &= "," & Val(wNnnn(20))
                            strSQL &= "," & Val(wNnnn(21))
                            strSQL &= "," & Val(wNnnn(22))
                            strSQL &= "," & Val(wNnnn(23))
                            strSQL &= "," & Val(wNnnn(24))
                            ' SEL is inserted as 0, which matches the UPDATE branch.
                            strSQL &= "," & "0"
                            ' CDATE is today's date as text in quotes, which matches the UPDATE.
                            strSQL &= ", '" & Date.Today & "'"
                            strSQL &= ")"
                            ' The insert's result is not checked.
                            dbj.ExecuteSql5(strSQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Rows already written for earlier records are not rolled back here. The message is
            ' prefixed with the function name.
            Throw New Exception("DJIY08021F15 " & ex.Message, ex)
        End Try
        ' True is returned even when no record matched the range.
        r = True
        ' Reaching this line means every qualifying record was written without an exception being
        ' raised.
        Return r
    End Function


End Class
