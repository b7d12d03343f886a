' Copies summary figures from the work array JISYFDW2 into the table JISY08KF712 for one 様式 and a
' range of years. Each row in the array must pass four tests before it is used: column 7 equals
' g様式, column 3 is "01", its year falls in the range, and ワーク有 finds its HCD in 保険者マスタ with SEL=1.
' For each such row, four related records are fetched through ワーク参照1. Their fields, plus column 78
' of the row itself, are turned into numbers with Val and written as one row keyed by KBN and
' CHKKEY. An UPDATE is tried first, and an INSERT with the same values follows when it reports no
' row.
Imports System.Web
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Only rows with REC "01" are written, one summary row per insurer, year and 区分.
    ''' </summary>
    Function DJIY070112F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        DJIY070112F15 = False
        ' The Try covers the whole loop, so a failure in a lookup, a date parse, an array index or
        ' an SQL call leaves through the Catch below rather than returning False.
        Try
            ' A missing table returns False without throwing, while errors during processing throw
            ' instead.
            If JISYFDW2 Is Nothing Then
                DJIY070112F15 = False
                Exit Function
            End If
            Dim SQL As String = ""
            ' The first index is the column and the second is the row, so JISYFDW2(c, i) is column
            ' c of row i, and the loop runs over rows.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first empty or Nothing year cell ends the loop. Rows after a blank one are
                ' never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' A two-digit offset from 2000 becomes January 1st of that year, so "18" gives
                ' "20180101".
                Dim wNEN_BAN As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is stored back into a String, so wNENDO holds the date's text
                ' form, and that text is what the range test and the NENDO column receive.
                Dim wNENDO As String = Date.Parse(wNEN_BAN.Substring(0, 4) & "/" & wNEN_BAN.Substring(4, 2) & "/" & wNEN_BAN.Substring(6, 2))
                ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be written
                ' in the same text form as wNENDO for the bounds to work.
                If JISYFDW2(7, i) = g様式 And
                    JISYFDW2(3, i) = "01" And
                    wNENDO >= g開始年度 And
                    wNENDO <= g終了年度 Then

                    '==== 様式08 国保連Data=================================================================================================================
                    Dim s国保連_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim s国保連_DIV As String = "00"     '年次月次区分=全て00
                    Dim s国保連_KBN As String = g区分    '様式
                    ' Example for year 2018: "2018" & "000000" & the prefecture text & the HCD as
                    ' three digits & "00", the same form as the HCD column.
                    Dim s国保連_CHKKEY As String = Date.Parse(wNENDO).ToString("yyyy") &       '0-3  年度(年:実西暦)
                                 "000000" &                                                    '4-9  適用月
                                 s国保連_TCD &                                                 '10-20  都道府県番号
                                 Val(JISYFDW2(2, i)).ToString("000") &                         '22-29  保険者番号
                                 Integer.Parse(s国保連_DIV).ToString("00")                     '30-31  識別コード

                    ' A row whose HCD is not found by this check is skipped and nothing is written
                    ' for it. The filters below use the raw cells of columns 0, 1 and 2 (the
                    ' two-digit year, TCD and HCD), not wNENDO or the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ parameter.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        ' Four related records share this row's 様式, year, TCD and HCD, and differ
                        ' only in REC 03, 06, 09 and 12. The first two are read from index 10 to
                        ' 17 and the last two from 9 to 15. A shorter array throws and stops the
                        ' whole run.
                        Dim wJISY08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim wJISY09() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim wJISY10() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=09 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim wJISY11() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '==== ｶﾗ値の更新 =======================================================================================================================
                        SQL = ""
                        ' The UPDATE also sets KBN and CHKKEY, to the same values its WHERE
                        ' matches on, so a matched row keeps its key while every other listed
                        ' column is replaced.
                        SQL = SQL & "UPDATE JISY08KF712"
                        SQL = SQL & "   SET "
                        ' NENDO is written as quoted text, taken from wNENDO's date text rather
                        ' than from the two-digit year cell.
                        SQL = SQL & "NENDO = '" & wNENDO & "'"
                        SQL = SQL & ",TUKI = null"
                        ' TCD is written through Val, unquoted, so leading zeros are dropped: "01"
                        ' becomes 1. CHKKEY, by contrast, carries the parameter's text unchanged.
                        SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD goes through Val and is then padded to three digits, so "7" becomes
                        ' 007. It is placed without quotes.
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                  ' JISY08.保険者番号
                        SQL = SQL & ",DIV = " & "00"                                               ' s年次月次区分=全て00
                        ' Text values are passed through SqlText and then quoted, while every
                        ' numeric value below is produced by Val.
                        SQL = SQL & ",KBN = '" & SqlText(g区分) & "'"                           ' JISY08.様式
                        SQL = SQL & ",CHKKEY = '" & SqlText(s国保連_CHKKEY) & "'"

                        ' Column 78 is scaled down by 100,000,000, so 250000000 is stored as 2.5.
                        SQL = SQL & ",J0151 = " & (Val(JISYFDW2(78, i)) / 100000000)
                        ' Val reads leading digits and gives 0 for empty or non-numeric text, so
                        ' "12abc" gives 12 and "" gives 0. A blank field is written as 0, not
                        ' null. Indexes 10 to 15 fill J1501 to J1506, and 16 and 17 skip ahead to
                        ' J1508 and J1509. No column ending in 07 is written in any group.
                        SQL = SQL & ",J1501 = " & Val(wJISY08(10))
                        SQL = SQL & ",J1502 = " & Val(wJISY08(11))
                        SQL = SQL & ",J1503 = " & Val(wJISY08(12))
                        SQL = SQL & ",J1504 = " & Val(wJISY08(13))
                        SQL = SQL & ",J1505 = " & Val(wJISY08(14))
                        SQL = SQL & ",J1506 = " & Val(wJISY08(15))

                        SQL = SQL & ",J1508 = " & Val(wJISY08(16))
                        SQL = SQL & ",J1509 = " & Val(wJISY08(17))

                        ' The REC 06 record uses the same offsets as REC 03: 10 to 15, then 16 and
                        ' 17.
                        SQL = SQL & ",J2501 = " & Val(wJISY09(10))
                        SQL = SQL & ",J2502 = " & Val(wJISY09(11))
                        SQL = SQL & ",J2503 = " & Val(wJISY09(12))
                        SQL = SQL & ",J2504 = " & Val(wJISY09(13))
                        SQL = SQL & ",J2505 = " & Val(wJISY09(14))
                        SQL = SQL & ",J2506 = " & Val(wJISY09(15))

                        SQL = SQL & ",J2508 = " & Val(wJISY09(16))
                        SQL = SQL & ",J2509 = " & Val(wJISY09(17))

                        ' The REC 09 and REC 12 groups start one index lower, at 9. They fill only
                        ' x501 to x505, plus x508 and x509 from indexes 14 and 15, so they have no
                        ' x506 column.
                        SQL = SQL & ",J3501 = " & Val(wJISY10(9))
                        SQL = SQL & ",J3502 = " & Val(wJISY10(10))
                        SQL = SQL & ",J3503 = " & Val(wJISY10(11))
                        SQL = SQL & ",J3504 = " & Val(wJISY10(12))
                        SQL = SQL & ",J3505 = " & Val(wJISY10(13))

                        SQL = SQL & ",J3508 = " & Val(wJISY10(14))
                        SQL = SQL & ",J3509 = " & Val(wJISY10(15))

                        SQL = SQL & ",J4501 = " & Val(wJISY11(9))
                        SQL = SQL & ",J4502 = " & Val(wJISY11(10))
                        SQL = SQL & ",J4503 = " & Val(wJISY11(11))
                        SQL = SQL & ",J4504 = " & Val(wJISY11(12))
                        SQL = SQL & ",J4505 = " & Val(wJISY11(13))

                        SQL = SQL & ",J4508 = " & Val(wJISY11(14))
                        SQL = SQL & ",J4509 = " & Val(wJISY11(15))

                        ' SEL is written as 0 by both the UPDATE and the INSERT.
                        SQL = SQL & ",SEL = 0"
                        ' The date is turned into text by the current culture's format and quoted,
                        ' so the stored text depends on that culture.
                        SQL = SQL & ",CDATE = '" & CDate(Date.Today) & "'"

                        ' Only KBN and CHKKEY are matched. Because CHKKEY already holds the year,
                        ' the TCD text, the three-digit HCD and DIV, there is one target row per
                        ' such combination and 区分.
                        SQL = SQL & " WHERE "
                        SQL = SQL & "KBN = '" & SqlText(s国保連_KBN) & "'"
                        SQL = SQL & " AND CHKKEY = '" & SqlText(s国保連_CHKKEY) & "'"
                        ' An UPDATE matched on KBN and CHKKEY runs first. A result of zero or less
                        ' is taken as "no row yet" and the same values are inserted instead.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then

                            '==== ｶﾗ値のINSERT ================================================================================================================
                            SQL = ""
                            ' The column list here must stay in the same order as the values list
                            ' below, and any column added here also needs a matching SET clause in
                            ' the UPDATE above.
                            SQL = SQL & "Insert Into JISY08KF712"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",KBN"
                            SQL = SQL & ",CHKKEY"

                            SQL = SQL & ",J0151"
                            SQL = SQL & ",J1501"
                            SQL = SQL & ",J1502"
                            SQL = SQL & ",J1503"
                            SQL = SQL & ",J1504"
                            SQL = SQL & ",J1505"
                            SQL = SQL & ",J1506"

                            SQL = SQL & ",J1508"
                            SQL = SQL & ",J1509"

                            SQL = SQL & ",J2501"
                            SQL = SQL & ",J2502"
                            SQL = SQL & ",J2503"
                            SQL = SQL & ",J2504"
                            SQL = SQL & ",J2505"
                            SQL = SQL & ",J2506"

                            SQL = SQL & ",J2508"
                            SQL = SQL & ",J2509"

                            SQL = SQL & ",J3501"
                            SQL = SQL & ",J3502"
                            SQL = SQL & ",J3503"
                            SQL = SQL & ",J3504"
                            SQL = SQL & ",J3505"

                            SQL = SQL & ",J3508"
                            SQL = SQL & ",J3509"

                            SQL = SQL & ",J4501"
                            SQL = SQL & ",J4502"
                            SQL = SQL & ",J4503"
                            SQL = SQL & ",J4504"
                            SQL = SQL & ",J4505"

                            SQL = SQL & ",J4508"
                            SQL = SQL & ",J4509"

                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            SQL = SQL & ") Values  ("
                            ' The values follow the column list one for one, and each uses the
                            ' same expression as the corresponding SET clause in the UPDATE.
                            SQL = SQL & " '" & wNENDO & "'"
                            SQL = SQL & ", null"
                            SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQL = SQL & "," & "00"                                              ' s年次月次区分=全て00
                            SQL = SQL & ", '" & SqlText(g区分) & "'"                       ' JISY08.様式
                            SQL = SQL & ",'" & SqlText(s国保連_CHKKEY) & "'"

                            ' The same scaling by 100,000,000 applies here, so the inserted J0151
                            ' matches what the UPDATE would have written.
                            SQL = SQL & "," & (Val(JISYFDW2(78, i)) / 100000000)
                            SQL = SQL & "," & Val(wJISY08(10))
                            SQL = SQL & "," & Val(wJISY08(11))
                            SQL = SQL & "," & Val(wJISY08(12))
                            SQL = SQL & "," & Val(wJISY08(13))
                            SQL = SQL & "," & Val(wJISY08(14))
                            SQL = SQL & "," & Val(wJISY08(15))

                            SQL = SQL & "," & Val(wJISY08(16))
                            SQL = SQL & "," & Val(wJISY08(17))

                            SQL = SQL & "," & Val(wJISY09(10))
                            SQL = SQL & "," & Val(wJISY09(11))
                            SQL = SQL & "," & Val(wJISY09(12))
                            SQL = SQL & "," & Val(wJISY09(13))
                            SQL = SQL & "," & Val(wJISY09(14))
                            SQL = SQL & "," & Val(wJISY09(15))

                            SQL = SQL & "," & Val(wJISY09(16))
                            SQL = SQL & "," & Val(wJISY09(17))

                            SQL = SQL & "," & Val(wJISY10(9))
                            SQL = SQL & "," & Val(wJISY10(10))
                            SQL = SQL & "," & Val(wJISY10(11))
                            SQL = SQL & "," & Val(wJISY10(12))
                            SQL = SQL & "," & Val(wJISY10(13))

                            SQL = SQL & "," & Val(wJISY10(14))
                            SQL = SQL & "," & Val(wJISY10(15))

                            SQL = SQL & "," & Val(wJISY11(9))
                            SQL = SQL & "," & Val(wJISY11(10))
                            SQL = SQL & "," & Val(wJISY11(11))
                            SQL = SQL & "," & Val(wJISY11(12))
                            SQL = SQL & "," & Val(wJISY11(13))

                            SQL = SQL & "," & Val(wJISY11(14))
                            SQL = SQL & "," & Val(wJISY11(15))

                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & CDate(Date.Today) & "'"
                            SQL = SQL & ")"
                            Dim wCNT As Integer = CInt(dbj.ExecuteSql5(SQL))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message is prefixed with the function name and g区分, and the original is kept as
            ' the inner exception. Rows written before the failure are not rolled back here.
            Throw New Exception("DJIY070112F15(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' True is reached only after the loop ends, including when no row matched the year range
        ' or 様式.
        DJIY070112F15 = True
    End Function

End Class
