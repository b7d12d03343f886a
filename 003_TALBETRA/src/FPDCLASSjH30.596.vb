' Builds fixed-width output records for sheet 06 from yearly cost data. An outer query selects the
' DIV 26 rows of JISY08KF731 for a year range, a prefecture and a KBN, optionally narrowed to one
' insurer. For each such row, two follow-up queries fetch the DIV 27 row of the same table and the
' JISY08KF732 row with the same NENDO, TCD, HCD and KBN. The three sources are formatted into one
' column of the shared JISYFDW array, which gains one column per row as the class counter OUTCNT
' is incremented, so records accumulate across calls. Option Strict Off is relied on below, where
' strings are compared with numbers and numbers are passed to Decimal.Parse through late-bound
' conversion.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class FPDCLASSjH30

    '県国保計画作成シート
    Public Function DJOY070311F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim dr2 As Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim tSQL As String = ""

        ' Each column is aliased with a tb1_ prefix, and the reader lookups further down address
        ' the columns by these aliases.
        sSQL = "Select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ", tb1.TCD As tb1_TCD"
        sSQL = sSQL & ", tb1.HCD As tb1_HCD"
        sSQL = sSQL & ", tb1.J0001 As tb1_J0001"
        sSQL = sSQL & ", tb1.J0011 As tb1_J0011"
        sSQL = sSQL & ", tb1.J0012 As tb1_J0012"
        sSQL = sSQL & ", tb1.J0013 As tb1_J0013"
        sSQL = sSQL & ", tb1.J0014 As tb1_J0014"
        sSQL = sSQL & ", tb1.J0015 As tb1_J0015"
        sSQL = sSQL & ", tb1.J0017 As tb1_J0017"
        sSQL = sSQL & ", tb1.J0018 As tb1_J0018"
        sSQL = sSQL & ", tb1.J0019 As tb1_J0019"
        sSQL = sSQL & ", tb1.NENDO  As tb1_NENDO "
        sSQL = sSQL & ", tb1.TCD  As tb1_TCD "
        sSQL = sSQL & ", tb1.HCD  As tb1_HCD "
        sSQL = sSQL & ", tb1.KBN  As tb1_KBN "
        sSQL = sSQL & ", tb1.KBN As tb1_KBN"

        sSQL = sSQL & " from JISY08KF731 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that HCD
        ' is kept.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year and KBN strings are quoted with their single quotes doubled, while the
            ' prefecture code goes through Val, so only its leading number reaches the SQL
            ' (Val("13abc") gives 13). Rows must be DIV 26, have an entry in 保険者マスタ, have J_FPD =
            ' 1 in 報告マスタ, and not have an HCD from 901 to 914.
            sSQL = sSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & " " & "  and" & " " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & "  and" & " " & "  tb1.DIV=26" & "" & " and" & " " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & " " & " and" & " " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " " & "  and" & " " & "  HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " & "  and" & " " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the all-insurer branch plus a numeric HCD match; Val("013") gives 13,
            ' so leading zeros in the insurer number do not matter.
            sSQL = sSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & " " & "  and" & " " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and" & " " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and" & " " & "  tb1.DIV=26" & "" & " and" & " " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & " " & " and" & " " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " " & "  and" & " " & "  HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " & "  and" & " " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        DJOY070311F06 = False

        Try

            '実績データ取得
            dr = dbj.ExecuteSql2(sSQL)
            ' With no matching rows nothing is appended and OUTCNT is left unchanged.
            If dr.HasRows Then
                Do While dr.Read
                    ' The year is kept as a DateTime so the follow-up queries can match the exact
                    ' NENDO value as yyyy/MM/dd text.
                    Dim wNENDO As DateTime = CType(dr("tb1_NENDO"), DateTime)

                    '実績データ取得１
                    tSQL = ""
                    tSQL = tSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    tSQL = tSQL & " FROM JISY08KF731 As t1"
                    ' TCD and HCD are inserted exactly as the outer reader returned them, and KBN
                    ' is quoted, so the follow-up row shares the key of the current outer row.
                    tSQL = tSQL & " WHERE " & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr.Item("tb1_TCD") & " AND t1.HCD=" & dr.Item("tb1_HCD") & " AND t1.KBN   = '" & dr.Item("tb1_KBN") & "'"
                    ' 1+26 evaluates to 27 in SQL, so this picks the DIV 27 companion of the DIV
                    ' 26 row being processed.
                    tSQL = tSQL & " AND" & " t1.DIV=1+26"
                    ' Only one follow-up reader is open at a time; the previous one is released
                    ' before the next query runs.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(tSQL)
                    ' An entry keeps its start value when the query returns no row or the column
                    ' is DBNull. Slot 9 is never filled.
                    Dim 実績５(9) As String
                    ' Slots 0 and 6 are not preset, so they stay Nothing when no value is read for
                    ' them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        実績５(k) = "0"
                    Next
                    ' Only the first row is read if the query returns several.
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J0001")) Then
                            実績５(0) = (dr2("t1_J0001")) '事務費・賃金(給料)
                        End If
                        If Not IsDBNull(dr2("t1_J0011")) Then
                            実績５(1) = (dr2("t1_J0011")) '事務費・賃金(旅費)
                        End If
                        If Not IsDBNull(dr2("t1_J0012")) Then
                            実績５(2) = (dr2("t1_J0012")) '事務費・賃金(需用費)
                        End If
                        If Not IsDBNull(dr2("t1_J0013")) Then
                            実績５(3) = (dr2("t1_J0013")) '事務費・賃金(役務費)
                        End If
                        If Not IsDBNull(dr2("t1_J0014")) Then
                            実績５(4) = (dr2("t1_J0014")) '事務費・賃金(委託料)
                        End If
                        If Not IsDBNull(dr2("t1_J0015")) Then
                            実績５(5) = (dr2("t1_J0015")) '事務費・賃金(その他)
                        End If
                        If Not IsDBNull(dr2("t1_J0017")) Then
                            実績５(6) = (dr2("t1_J0017")) 'システム改修費(金額)
                        End If
                        If Not IsDBNull(dr2("t1_J0018")) Then
                            実績５(7) = (dr2("t1_J0018")) 'システム改修費(基盤構築)
                        End If
                        If Not IsDBNull(dr2("t1_J0019")) Then
                            実績５(8) = (dr2("t1_J0019")) 'システム改修費(標準化対応)
                        End If
                    End If

                    '実績データ取得２
                    tSQL = ""
                    tSQL = tSQL & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    tSQL = tSQL & " FROM JISY08KF732 As t1"
                    tSQL = tSQL & " WHERE " & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr.Item("tb1_TCD") & " AND t1.HCD=" & dr.Item("tb1_HCD") & " AND t1.KBN   = '" & dr.Item("tb1_KBN") & "'"
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(tSQL)
                    ' Eight slots, of which only 0 to 6 are preset and used.
                    Dim 実績６(7) As String
                    For k As Integer = 0 To 6
                        実績６(k) = "0"
                    Next
                    ' Missing row or DBNull columns leave the preset "0", which keeps the later
                    ' numeric comparisons and Decimal.Parse calls working.
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J3501")) Then
                            実績６(0) = (dr2("t1_J3501")) 'データヘルスコラボヘルス事業費（都道府県）（健診)
                        End If
                        If Not IsDBNull(dr2("t1_J3502")) Then
                            実績６(1) = (dr2("t1_J3502")) 'データヘルスコラボヘルス事業費（都道府県）（重症化予防）
                        End If
                        If Not IsDBNull(dr2("t1_J3503")) Then
                            実績６(2) = (dr2("t1_J3503")) 'データヘルスコラボヘルス事業費（都道府県）（ＫＤＢ・データ分析）
                        End If
                        If Not IsDBNull(dr2("t1_J3504")) Then
                            実績６(3) = (dr2("t1_J3504")) 'データヘルスコラボヘルス事業費（都道府県）（システム最適化）
                        End If
                        If Not IsDBNull(dr2("t1_J3505")) Then
                            実績６(4) = (dr2("t1_J3505")) 'データヘルスコラボヘルス事業費（都道府県）（その他）
                        End If
                        If Not IsDBNull(dr2("t1_J3508")) Then
                            実績６(5) = (dr2("t1_J3508")) 'ヘルスケアポイント事業費（都道府県）（ｐ件数)
                        End If
                        If Not IsDBNull(dr2("t1_J3509")) Then
                            実績６(6) = (dr2("t1_J3509")) 'ヘルスケアポイント事業費（都道府県）（事業費用)
                        End If
                    End If

                    ' The two arrays are copied into one named local per output field, in the same
                    ' order as the fields they feed.
                    Dim I５_1 As String : I５_1 = 実績５(0) '事務費・賃金(給料)
                    Dim I５_2 As String : I５_2 = 実績５(1) '事務費・賃金(旅費)
                    Dim I５_3 As String : I５_3 = 実績５(2) '事務費・賃金(需用費)
                    Dim I５_4 As String : I５_4 = 実績５(3) '事務費・賃金(役務費)
                    Dim I５_5 As String : I５_5 = 実績５(4) '事務費・賃金(委託料)
                    Dim I５_6 As String : I５_6 = 実績５(5) '事務費・賃金(その他)
                    Dim I５_7 As String : I５_7 = 実績５(6) 'システム改修費(金額)
                    Dim I５_8 As String : I５_8 = 実績５(7) 'システム改修費(基盤構築)
                    Dim I５_9 As String : I５_9 = 実績５(8) 'システム改修費(標準化対応)
                    Dim I６_1 As String : I６_1 = 実績６(0) 'データヘルスコラボヘルス事業費（都道府県）（健診)
                    Dim I６_2 As String : I６_2 = 実績６(1) 'データヘルスコラボヘルス事業費（都道府県）（重症化予防）
                    Dim I６_3 As String : I６_3 = 実績６(2) 'データヘルスコラボヘルス事業費（都道府県）（ＫＤＢ・データ分析）
                    Dim I６_4 As String : I６_4 = 実績６(3) 'データヘルスコラボヘルス事業費（都道府県）（システム最適化）
                    Dim I６_5 As String : I６_5 = 実績６(4) 'データヘルスコラボヘルス事業費（都道府県）（その他）
                    Dim I６_6 As String : I６_6 = 実績６(5) 'ヘルスケアポイント事業費（都道府県）（ｐ件数)
                    Dim I６_7 As String : I６_7 = 実績６(6) 'ヘルスケアポイント事業費（都道府県）（事業費用)

                    '出力 
                    OUTCNT += 1        '出力件数(初期値0)
                    ' ReDim Preserve can only change the last dimension, so every code path that
                    ' appends to JISYFDW must keep the first bound at 200 (fields 0 to 200). Each
                    ' record sits in the column numbered by the incremented OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year is kept, so 2024/04/01 becomes "24".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yy") '年度
                    ' The codes are zero-padded to fixed widths, for example TCD 3 becomes "03"
                    ' and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00") '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "06" 'ｼｰﾄ番号
                    ' This field always takes the run date, not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '前回データ更新日
                    ' The insurer division is looked up by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' J0001 is padded with trailing spaces up to a LenB length of 10; values of
                    ' length 10 or more are passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & New String(" ", 10 - LenB(dr("tb1_J0001"))), dr("tb1_J0001"))
                    ' Each amount becomes a sign character plus a 12-digit absolute value: 5678
                    ' gives "0000000005678" and -1234 gives "-000000001234". The format has no
                    ' decimal places, so any fraction is rounded off.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes 150000 and
                    ' is written as "0000000150000".
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 and 85 to 92 repeat the layout of 47 and 77 to 84, but take their
                    ' values from the DIV 27 row instead of the outer DIV 26 row.
                    JISYFDW(48, OUTCNT) = If(LenB(I５_1) < 10, I５_1 & New String(" ", 10 - LenB(I５_1)), I５_1)   '都道府県→国保連合会　事業ｺｰﾄﾞ別出力　事務費・賃金(給料)
                    ' The string is compared with 0 numerically, so "0" (the preset) yields
                    ' "0000000000000" and a non-numeric string raises a conversion error.
                    JISYFDW(85, OUTCNT) = If(I５_2 >= 0, "0" & Abs(Decimal.Parse(I５_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_2)).ToString("000000000000")) '事務費・賃金(旅費)
                    JISYFDW(86, OUTCNT) = If(I５_3 >= 0, "0" & Abs(Decimal.Parse(I５_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_3)).ToString("000000000000")) '事務費・賃金(需用費)
                    JISYFDW(87, OUTCNT) = If(I５_4 >= 0, "0" & Abs(Decimal.Parse(I５_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_4)).ToString("000000000000")) '事務費・賃金(役務費)
                    JISYFDW(88, OUTCNT) = If(I５_5 >= 0, "0" & Abs(Decimal.Parse(I５_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_5)).ToString("000000000000")) '事務費・賃金(委託料)
                    JISYFDW(89, OUTCNT) = If(I５_6 >= 0, "0" & Abs(Decimal.Parse(I５_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_6)).ToString("000000000000")) '事務費・賃金(その他)
                    ' The same ×100000 scaling as field 82 applies to this DIV 27 value.
                    JISYFDW(90, OUTCNT) = If(I５_7 >= 0, "0" & Abs(Decimal.Parse(I５_7 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_7 * 100000)).ToString("000000000000")) 'システム改修費(金額)
                    JISYFDW(91, OUTCNT) = If(I５_8 >= 0, "0" & Abs(Decimal.Parse(I５_8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_8)).ToString("000000000000")) 'システム改修費(基盤構築)
                    JISYFDW(92, OUTCNT) = If(I５_9 >= 0, "0" & Abs(Decimal.Parse(I５_9)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I５_9)).ToString("000000000000")) 'システム改修費(標準化対応)

                    ' Fields 93 to 99 carry the seven JISY08KF732 values in query order, all
                    ' unscaled and in the same signed 13-character form.
                    JISYFDW(93, OUTCNT) = If(I６_1 >= 0, "0" & Abs(Decimal.Parse(I６_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(I６_2 >= 0, "0" & Abs(Decimal.Parse(I６_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(I６_3 >= 0, "0" & Abs(Decimal.Parse(I６_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(I６_4 >= 0, "0" & Abs(Decimal.Parse(I６_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(I６_5 >= 0, "0" & Abs(Decimal.Parse(I６_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(I６_6 >= 0, "0" & Abs(Decimal.Parse(I６_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(I６_7 >= 0, "0" & Abs(Decimal.Parse(I６_7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(I６_7)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure, including a parse error on a single field, stops the loop and is
            ' rethrown with the function name prefixed and the original kept as the inner
            ' exception. Columns already appended to JISYFDW stay there.
            Throw New Exception("DJOY070311F06 " & ex.Message, ex)
        Finally
            ' Both readers are released whether the loop finishes or throws.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr Is Nothing = False Then
                dr.Dispose()
            End If
        End Try

        ' Normal completion always returns True; failures reach the caller as exceptions, not as
        ' False.
        Return True

    End Function

End Class
