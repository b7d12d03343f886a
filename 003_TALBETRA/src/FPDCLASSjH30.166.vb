' Builds or refreshes one row per insurer in table JISY08KF732 from the two-dimensional work array
' JISYFDW2, with one column per record. DJIY070311F13 walks those columns and keeps those of the
' requested form, row 3 equal to "01" and a year inside the given range. For each kept column
' whose HCD passes ワーク有, it gathers four more arrays through ワーク参照1 for REC 02, 04, 06 and 08. It
' writes them with an UPDATE keyed on KBN and CHKKEY, and inserts the same values when no row was
' updated. SQL引用符二重化 doubles single quotes in the text values placed inside SQL quotes.
Partial Public Class FPDCLASSjH30

    '**********************************************************************************
    'メソッド名     : Function DJIY070311F13
    '処理概要       : 事業集計TBL作成
    '引き数         : g開始年度,g終了年度,gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,g様式,g区分
    '戻り値         : Boolean
    ''**********************************************************************************
    Public Function DJIY070311F13(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal g様式 As String,
                                  ByVal g区分 As String) As Boolean


        ' Starts as False so that the early exit for a missing work array returns False. Only a
        ' run that finishes without an exception reaches the True at the end, and it does so even
        ' when no column matched.
        DJIY070311F13 = False


        Try

            '事業所存在無
            If JISYFDW2 Is Nothing Then
                DJIY070311F13 = False
                Exit Function
            End If

            Dim SQLtxt As String = ""
            Dim 日付 As String
            Dim 基準日 As String

            Dim gKBN As String
            ' gKBN holds the same value as g区分. The WHERE clause uses gKBN while the SET and
            ' VALUES lists use g区分, so the key column and the written value always agree.
            gKBN = g区分

            ' Walks the second dimension, one column L per record. Row 0 is the year offset from
            ' 2000, row 1 the TCD, row 2 the HCD and row 7 the form.
            For L As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column whose year cell is Nothing or empty ends the loop, so no column
                ' after it is processed.
                If IsNothing(JISYFDW2(0, L)) = True OrElse JISYFDW2(0, L) = "" Then Exit For

                日付 = (Val(JISYFDW2(0, L)) + 2000).ToString("0000") & "0101"
                基準日 = CStr(Date.Parse(日付.Substring(0, 4) & "/" & 日付.Substring(4, 2) & "/" & 日付.Substring(6, 2)))

                ' For example, year "25" gives 日付 "20250101" and 基準日 as CStr of 1 January 2025 in
                ' the current culture. The range test compares this text with g開始年度 and g終了年度 as
                ' strings, so the caller's bounds must be in the same text form for the order to
                ' match date order. Only columns of form g様式 whose row 3 is "01" pass.
                If JISYFDW2(7, L) = g様式 And JISYFDW2(3, L) = "01" And
                   基準日 >= g開始年度 And 基準日 <= g終了年度 Then

                    'CHKKEY
                    Dim gKEY1 As String
                    Dim gKEY2 As String
                    Dim gKEY3 As String
                    Dim gKEY4 As String

                    ' The prefecture string goes into the key exactly as given, e.g. "13", while
                    ' the TCD column below gets its numeric value.
                    gKEY1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    gKEY2 = "00"
                    gKEY3 = gKBN
                    ' For example, year 2025, prefecture "13" and insurer "001" give
                    ' "20250000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    gKEY4 = Date.Parse(基準日).ToString("yyyy") & "000000" &
                            gKEY1 & Val(JISYFDW2(2, L)).ToString("000") &
                            Integer.Parse(gKEY2).ToString("00")

                    ' Only HCDs that ワーク有 accepts against 保険者マスタ with SEL=1 are written. Other
                    ' columns are skipped without any SQL.
                    If ワーク有(JISYFDW2(2, L), "保険者マスタ", "HCD", "SEL=1") Then

                        ' The four lookups share the year, TCD and HCD of the current column and
                        ' differ only in REC (02, 04, 06, 08), with L + 1 passed as the last
                        ' argument to each. The first two arrays must reach index 27 and the last
                        ' two index 24, or the index error ends the run through the Catch.
                        Dim 事業所 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02" &
                                                                                  " AND NENDO=" & JISYFDW2(0, L) &
                                                                                  " AND TCD=" & JISYFDW2(1, L) &
                                                                                  " AND HCD=" & JISYFDW2(2, L), L + 1)

                        Dim 受診状況 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04" &
                                                                                  " AND NENDO=" & JISYFDW2(0, L) &
                                                                                  " AND TCD=" & JISYFDW2(1, L) &
                                                                                  " AND HCD=" & JISYFDW2(2, L), L + 1)

                        Dim 対象一般 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06" &
                                                                                  " AND NENDO=" & JISYFDW2(0, L) &
                                                                                  " AND TCD=" & JISYFDW2(1, L) &
                                                                                  " AND HCD=" & JISYFDW2(2, L), L + 1)

                        Dim 対象退職 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08" &
                                                                                  " AND NENDO=" & JISYFDW2(0, L) &
                                                                                  " AND TCD=" & JISYFDW2(1, L) &
                                                                                  " AND HCD=" & JISYFDW2(2, L), L + 1)

                        ' The UPDATE rewrites every column of the row matching KBN and CHKKEY.
                        ' Rerunning for the same year, prefecture, insurer and 区分 therefore
                        ' refreshes that row instead of adding a second one.
                        SQLtxt = ""
                        SQLtxt &= "UPDATE JISY08KF732"
                        SQLtxt &= "   SET "
                        SQLtxt &= "NENDO = '" & 基準日 & "'"
                        SQLtxt &= ",TUKI = null"
                        ' TCD takes the numeric value of the prefecture string, so "01" is written
                        ' as 1 while the key keeps "01".
                        SQLtxt &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written unquoted as the three-digit text of its value, e.g. "5"
                        ' becomes 005, matching the three digits used in the key.
                        SQLtxt &= ",HCD = " & Val(JISYFDW2(2, L)).ToString("000")
                        SQLtxt &= ",DIV = 00"
                        ' Only KBN and CHKKEY go through SQL引用符二重化. NENDO and CDATE are quoted
                        ' without it, and the numeric columns come from Val.
                        SQLtxt &= ",KBN = '" & SQL引用符二重化(g区分) & "'"
                        SQLtxt &= ",CHKKEY = '" & SQL引用符二重化(gKEY4) & "'"
                        ' J0151 scales row 78 of the column down by 100000000; for example,
                        ' 250000000 becomes 2.5.
                        SQLtxt &= ",J0151 = " & Val(JISYFDW2(78, L)) / 100000000
                        SQLtxt &= ",J1501 = " & Val(事業所(20)) '60歳以上一般(受診者数)A-①
                        SQLtxt &= ",J1502 = " & Val(事業所(21)) '30-39歳(40歳未満)一般(受診者数)B
                        SQLtxt &= ",J1503 = " & Val(事業所(22)) '30-39歳(40歳未満)一般(受診者数)うち 35歳～39歳A-②
                        SQLtxt &= ",J1504 = " & Val(事業所(23)) '40-49歳(40歳以上50歳未満)一般(受診者数)C-②
                        SQLtxt &= ",J1505 = " & Val(事業所(24)) '50-59歳(50歳以上60歳未満)一般(受診者数)C-③
                        SQLtxt &= ",J1506 = " & Val(事業所(25)) '40-59歳(40歳以上60歳未満)一般(受診者数)C-①
                        SQLtxt &= ",J1508 = " & Val(事業所(26)) '計(30-74歳計)一般(受診者数)A+B+C-①
                        SQLtxt &= ",J1509 = " & Val(事業所(27)) '75歳以上 一般(受診者数)
                        SQLtxt &= ",J2501 = " & Val(受診状況(20)) '60歳以上受診状況(うち感染者)A-①
                        SQLtxt &= ",J2502 = " & Val(受診状況(21)) '30-39歳(40歳未満)受診状況(うち感染者)B
                        SQLtxt &= ",J2503 = " & Val(受診状況(22)) '30-39歳(40歳未満)受診状況(うち感染者)うち 35歳～39歳A-②
                        SQLtxt &= ",J2504 = " & Val(受診状況(23)) '40-49歳(40歳以上50歳未満)受診状況(うち感染者)C-②
                        SQLtxt &= ",J2505 = " & Val(受診状況(24)) '50-59歳(50歳以上60歳未満)受診状況(うち感染者)C-③
                        SQLtxt &= ",J2506 = " & Val(受診状況(25)) '40-59歳(40歳以上60歳未満)受診状況(うち感染者)C-①
                        SQLtxt &= ",J2508 = " & Val(受診状況(26)) '計(30-74歳計)受診状況(うち感染者)
                        SQLtxt &= ",J2509 = " & Val(受診状況(27)) '75歳以上 受診状況(うち感染者)
                        SQLtxt &= ",J3501 = " & Val(対象一般(18)) '40歳以上一般(受診者数)D-②
                        SQLtxt &= ",J3502 = " & Val(対象一般(19)) '40-49歳 一般(受診者数)
                        SQLtxt &= ",J3503 = " & Val(対象一般(20)) '50-59歳 一般(受診者数)
                        SQLtxt &= ",J3504 = " & Val(対象一般(21)) '60歳以上75歳未満 一般(受診者数)
                        SQLtxt &= ",J3505 = " & Val(対象一般(22)) '40歳以上74歳以下 一般(受診者数)D-①
                        SQLtxt &= ",J3508 = " & Val(対象一般(23)) '計(40-74歳計)一般(受診者数)B-②+D-①
                        SQLtxt &= ",J3509 = " & Val(対象一般(24)) '75歳以上 一般(受診者数)
                        SQLtxt &= ",J4501 = " & Val(対象退職(18)) '40歳以上退職者(うち感染者)D-②
                        SQLtxt &= ",J4502 = " & Val(対象退職(19)) '40-49歳 退職者(うち感染者)
                        SQLtxt &= ",J4503 = " & Val(対象退職(20)) '50-59歳 退職者(うち感染者)
                        SQLtxt &= ",J4504 = " & Val(対象退職(21)) '60歳以上75歳未満 退職者(うち感染者)
                        SQLtxt &= ",J4505 = " & Val(対象退職(22)) '40歳以上74歳以下 退職者(うち感染者)D-①
                        SQLtxt &= ",J4508 = " & Val(対象退職(23)) '計(40-74歳計)退職者(うち感染者)B-②+D-①
                        SQLtxt &= ",J4509 = " & Val(対象退職(24)) '75歳以上 退職者(うち感染者)
                        ' SEL is reset to 0 and CDATE set to today's date text on every write,
                        ' whether by UPDATE or INSERT.
                        SQLtxt &= ",SEL = 0"
                        SQLtxt &= ",CDATE = '" & Date.Today & "'"
                        SQLtxt &= " WHERE "
                        SQLtxt &= "KBN = '" & SQL引用符二重化(gKBN) & "'"
                        SQLtxt &= " AND CHKKEY = '" & SQL引用符二重化(gKEY4) & "'"

                        ' The result of ExecuteSql5 is treated as the count of updated rows. Zero
                        ' or less means no row had this KBN and CHKKEY, so the same values are
                        ' inserted instead.
                        If CInt(dbj.ExecuteSql5(SQLtxt)) <= 0 Then

                            '追加SQL
                            SQLtxt = ""
                            ' This column list must stay in step with the VALUES list below, which
                            ' repeats the UPDATE values in the same order. Adding a J column means
                            ' adding it to the SET list, this list and the VALUES list together.
                            SQLtxt &= "Insert Into JISY08KF732"
                            SQLtxt &= "  ("
                            SQLtxt &= "NENDO"
                            SQLtxt &= ",TUKI"
                            SQLtxt &= ",TCD"
                            SQLtxt &= ",HCD"
                            SQLtxt &= ",DIV"
                            SQLtxt &= ",KBN"
                            SQLtxt &= ",CHKKEY"
                            SQLtxt &= ",J0151"
                            SQLtxt &= ",J1501"
                            SQLtxt &= ",J1502"
                            SQLtxt &= ",J1503"
                            SQLtxt &= ",J1504"
                            SQLtxt &= ",J1505"
                            SQLtxt &= ",J1506"
                            SQLtxt &= ",J1508"
                            SQLtxt &= ",J1509"
                            SQLtxt &= ",J2501"
                            SQLtxt &= ",J2502"
                            SQLtxt &= ",J2503"
                            SQLtxt &= ",J2504"
                            SQLtxt &= ",J2505"
                            SQLtxt &= ",J2506"
                            SQLtxt &= ",J2508"
                            SQLtxt &= ",J2509"
                            SQLtxt &= ",J3501"
                            SQLtxt &= ",J3502"
                            SQLtxt &= ",J3503"
                            SQLtxt &= ",J3504"
                            SQLtxt &= ",J3505"
                            SQLtxt &= ",J3508"
                            SQLtxt &= ",J3509"
                            SQLtxt &= ",J4501"
                            SQLtxt &= ",J4502"
                            SQLtxt &= ",J4503"
                            SQLtxt &= ",J4504"
                            SQLtxt &= ",J4505"
                            SQLtxt &= ",J4508"
                            SQLtxt &= ",J4509"
                            SQLtxt &= ",SEL"
                            SQLtxt &= ",CDATE"
                            SQLtxt &= ") Values  ("
                            SQLtxt &= " '" & 基準日 & "'"
                            SQLtxt &= ", null"
                            SQLtxt &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQLtxt &= "," & Val(JISYFDW2(2, L)).ToString("000")
                            SQLtxt &= "," & "00"
                            SQLtxt &= ", '" & SQL引用符二重化(g区分) & "'"
                            SQLtxt &= ",'" & SQL引用符二重化(gKEY4) & "'"
                            SQLtxt &= "," & Val(JISYFDW2(78, L)) / 100000000
                            SQLtxt &= "," & Val(事業所(20)) '60歳以上一般(受診者数)A-①
                            SQLtxt &= "," & Val(事業所(21)) '30-39歳(40歳未満)一般(受診者数)B
                            SQLtxt &= "," & Val(事業所(22)) '30-39歳(40歳未満)一般(受診者数)うち 35歳～39歳A-②
                            SQLtxt &= "," & Val(事業所(23)) '40-49歳(40歳以上50歳未満)一般(受診者数)C-②
                            SQLtxt &= "," & Val(事業所(24)) '50-59歳(50歳以上60歳未満)一般(受診者数)C-③
                            SQLtxt &= "," & Val(事業所(25)) '40-59歳(40歳以上60歳未満)一般(受診者数)C-①
                            SQLtxt &= "," & Val(事業所(26)) '計(30-74歳計)一般(受診者数)A+B+C-①
                            SQLtxt &= "," & Val(事業所(27)) '75歳以上 一般(受診者数)
                            SQLtxt &= "," & Val(受診状況(20)) '60歳以上受診状況(うち感染者)A-①
                            SQLtxt &= "," & Val(受診状況(21)) '30-39歳(40歳未満)受診状況(うち感染者)B
                            SQLtxt &= "," & Val(受診状況(22)) '30-39歳(40歳未満)受診状況(うち感染者)うち 35歳～39歳A-②
                            SQLtxt &= "," & Val(受診状況(23)) '40-49歳(40歳以上50歳未満)受診状況(うち感染者)C-②
                            SQLtxt &= "," & Val(受診状況(24)) '50-59歳(50歳以上60歳未満)受診状況(うち感染者)C-③
                            SQLtxt &= "," & Val(受診状況(25)) '40-59歳(40歳以上60歳未満)受診状況(うち感染者)C-①
                            SQLtxt &= "," & Val(受診状況(26)) '計(30-74歳計)受診状況(うち感染者)
                            SQLtxt &= "," & Val(受診状況(27)) '75歳以上 受診状況(うち感染者)
                            SQLtxt &= "," & Val(対象一般(18)) '40歳以上一般(受診者数)D-②
                            SQLtxt &= "," & Val(対象一般(19)) '40-49歳 一般(受診者数)
                            SQLtxt &= "," & Val(対象一般(20)) '50-59歳 一般(受診者数)
                            SQLtxt &= "," & Val(対象一般(21)) '60歳以上75歳未満 一般(受診者数)
                            SQLtxt &= "," & Val(対象一般(22)) '40歳以上74歳以下 一般(受診者数)D-①
                            SQLtxt &= "," & Val(対象一般(23)) '計(40-74歳計)一般(受診者数)B-②+D-①
                            SQLtxt &= "," & Val(対象一般(24)) '75歳以上 一般(受診者数)
                            SQLtxt &= "," & Val(対象退職(18)) '40歳以上退職者(うち感染者)D-②
                            SQLtxt &= "," & Val(対象退職(19)) '40-49歳 退職者(うち感染者)
                            SQLtxt &= "," & Val(対象退職(20)) '50-59歳 退職者(うち感染者)
                            SQLtxt &= "," & Val(対象退職(21)) '60歳以上75歳未満 退職者(うち感染者)
                            SQLtxt &= "," & Val(対象退職(22)) '40歳以上74歳以下 退職者(うち感染者)D-①
                            SQLtxt &= "," & Val(対象退職(23)) '計(40-74歳計)退職者(うち感染者)B-②+D-①
                            SQLtxt &= "," & Val(対象退職(24)) '75歳以上 退職者(うち感染者)
                            ' As in the UPDATE, the new row gets SEL 0 and today's date as CDATE.
                            SQLtxt &= "," & "0"
                            SQLtxt &= ", '" & Date.Today & "'"
                            SQLtxt &= ")"

                            Dim 件数 As Integer = CInt(dbj.ExecuteSql5(SQLtxt))

                        End If

                    End If
                End If

            Next


        Catch ex As Exception
            ' Any error in the loop, including index and parse failures or a failed SQL call, is
            ' rethrown with the method name and g区分 before the message and the original as the
            ' inner exception. A failure therefore never returns False; the caller receives an
            ' exception instead.
            Throw New Exception("DJIY070311F13(" & g区分 & ") " & ex.Message, ex)
        End Try

        DJIY070311F13 = True

    End Function

    ''' <summary>
    ''' Returns "" for Nothing and otherwise doubles each single quote, e.g. "O'K" becomes "O''K",
    ''' so the value can sit inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function SQL引用符二重化(ByVal 値 As String) As String
        If 値 Is Nothing Then Return ""
        Return 値.Replace("'", "''")
    End Function


End Class
