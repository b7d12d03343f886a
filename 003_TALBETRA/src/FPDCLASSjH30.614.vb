' Builds fixed-width report records from the JISY08KF731 and JISY08KF732 tables and appends them
' to the shared array JISYFDW, one column per record, with OUTCNT as the running record count.
' DJOY070321F04 first selects the DIV 17 summary rows for a range of NENDO, one TCD and one KBN,
' optionally narrowed to a single HCD. For each summary row it reads the matching DIV 18 row of
' JISY08KF731 and the matching JISY08KF732 row. It then writes padded count fields and signed
' 13-character amount fields into fixed slots of the new record. Readers come from dbj.ExecuteSql2
' and are disposed before reuse and again in Finally.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Math
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record to JISYFDW per matching summary row, so repeated calls add records after
    ''' whatever OUTCNT already counts. String arguments are quoted with single quotes doubled. The
    ''' TCD and HCD arguments go through Val, so text without a leading number becomes 0. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD of the TCD. The function returns only True; any failure
    ''' leaves as an exception instead.
    ''' </summary>
    Public Function DJOY070321F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String _
                             , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim RS2 As OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim wSQL2 As String = ""

        wSQL = "Select "
        wSQL = wSQL & " tb1.NENDO As tb1_NENDO"
        wSQL = wSQL & ", tb1.TCD As tb1_TCD"
        wSQL = wSQL & ", tb1.HCD As tb1_HCD"
        wSQL = wSQL & ", tb1.J0001 As tb1_J0001"
        wSQL = wSQL & ", tb1.J0011 As tb1_J0011"
        wSQL = wSQL & ", tb1.J0012 As tb1_J0012"
        wSQL = wSQL & ", tb1.J0013 As tb1_J0013"
        wSQL = wSQL & ", tb1.J0014 As tb1_J0014"
        wSQL = wSQL & ", tb1.J0015 As tb1_J0015"
        wSQL = wSQL & ", tb1.J0016 As tb1_J0016"
        wSQL = wSQL & ", tb1.J0017 As tb1_J0017"
        wSQL = wSQL & ", tb1.J0018 As tb1_J0018"
        wSQL = wSQL & ", tb1.J0019 As tb1_J0019"
        wSQL = wSQL & ", tb1.NENDO  As tb1_NENDO "
        wSQL = wSQL & ", tb1.TCD  As tb1_TCD "
        wSQL = wSQL & ", tb1.HCD  As tb1_HCD "
        wSQL = wSQL & ", tb1.KBN  As tb1_KBN "
        wSQL = wSQL & ", tb1.KBN As tb1_KBN"
        wSQL = wSQL & " from JISY08KF731 As tb1 "

        ' The two branches differ only in the extra tb1.HCD filter, so a change to any other
        ' condition must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            wSQL = wSQL & " where"
            wSQL = wSQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            wSQL = wSQL & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
            wSQL = wSQL & " and " & "  tb1.DIV=17" & " "

            wSQL = wSQL & "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "

            ' The scalar subquery yields NULL when 報告マスタ has no row for the TCD and HCD, so such
            ' rows are dropped along with those whose J_FPD is not 1.
            wSQL = wSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" & " "

            ' HCD codes 901 through 914 are excluded, compared as text literals.
            wSQL = wSQL & "and" & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
            wSQL = wSQL & "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            wSQL = wSQL & " where"
            wSQL = wSQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            wSQL = wSQL & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
            wSQL = wSQL & "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
            wSQL = wSQL & "  and " & "  tb1.DIV=17" & " "

            wSQL = wSQL & "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "

            wSQL = wSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" & " "

            wSQL = wSQL & "and" & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
            wSQL = wSQL & "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' Overwritten at the end; on an exception the function leaves through the Throw, so this
        ' value is never returned.
        DJOY070321F04 = False

        Try

            ' The query has no ORDER BY, so the order of records added to JISYFDW follows whatever
            ' order the database returns.
            RS = dbj.ExecuteSql2(wSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    ' Converted to Date so the detail queries can format it as yyyy/MM/dd; the /
                    ' in that pattern is the current culture's date separator.
                    Dim tb1_NENDO As Date = RS("tb1_NENDO")
                    wSQL2 = ""
                    wSQL2 = wSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    wSQL2 = wSQL2 & " FROM JISY08KF731 As t1"
                    wSQL2 = wSQL2 & " WHERE"
                    wSQL2 = wSQL2 & " " & " t1.NENDO='" & tb1_NENDO.ToString("yyyy/MM/dd") & "' "
                    wSQL2 = wSQL2 & "AND" & " t1.TCD=" & RS("tb1_TCD")
                    wSQL2 = wSQL2 & " AND" & " t1.HCD=" & RS("tb1_HCD")
                    wSQL2 = wSQL2 & " AND" & " t1.KBN   = '" & RS("tb1_KBN") & "'"
                    ' DIV 1+17 is 18, the detail row paired with the DIV 17 summary row on the
                    ' same NENDO, TCD, HCD and KBN.
                    wSQL2 = wSQL2 & " AND" & " t1.DIV=1+17"

                    ' Releases the reader left by the previous iteration's second query before a
                    ' new one is opened; on the first pass RS2 is Nothing.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(wSQL2)
                    ' Amount elements keep "0" when there is no detail row or the column is
                    ' NULL.
                    Dim WK_治養(10) As String
                    ' k Mod 10 is nonzero only for k from 1 to 9, so element 0, the count, is not
                    ' preset and stays Nothing when the detail row is missing or its J0001 is
                    ' NULL; element 10 is never used.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then WK_治養(k) = "0"
                    Next
                    ' Only the first matching row is read; any further matches are ignored.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        '療養Fルーチン　Start ---------------------------------------------------
                        If Not IsDBNull(RS2("t1_J0001")) Then WK_治養(0) = RS2("t1_J0001")
                        If Not IsDBNull(RS2("t1_J0011")) Then WK_治養(1) = RS2("t1_J0011")
                        If Not IsDBNull(RS2("t1_J0012")) Then WK_治養(2) = RS2("t1_J0012")
                        If Not IsDBNull(RS2("t1_J0013")) Then WK_治養(3) = RS2("t1_J0013")
                        If Not IsDBNull(RS2("t1_J0014")) Then WK_治養(4) = RS2("t1_J0014")
                        If Not IsDBNull(RS2("t1_J0015")) Then WK_治養(5) = RS2("t1_J0015")
                        If Not IsDBNull(RS2("t1_J0016")) Then WK_治養(6) = RS2("t1_J0016")
                        If Not IsDBNull(RS2("t1_J0017")) Then WK_治養(7) = RS2("t1_J0017")
                        If Not IsDBNull(RS2("t1_J0018")) Then WK_治養(8) = RS2("t1_J0018")
                        If Not IsDBNull(RS2("t1_J0019")) Then WK_治養(9) = RS2("t1_J0019")

                    Else
                    End If

                    wSQL2 = ""
                    ' J2507 is not selected, so the eight values fill elements 0 to 7 with J2508
                    ' and J2509 in 6 and 7.
                    wSQL2 = wSQL2 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    wSQL2 = wSQL2 & " FROM JISY08KF732 As t1"
                    wSQL2 = wSQL2 & " WHERE"
                    wSQL2 = wSQL2 & " " & " t1.NENDO='" & tb1_NENDO.ToString("yyyy/MM/dd") & "' "
                    wSQL2 = wSQL2 & "AND" & " t1.TCD=" & RS("tb1_TCD")
                    wSQL2 = wSQL2 & " AND" & " t1.HCD=" & RS("tb1_HCD")
                    wSQL2 = wSQL2 & " AND" & " t1.KBN   = '" & RS("tb1_KBN") & "'"


                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(wSQL2)
                    ' Unlike WK_治養, every used element starts at "0", so a missing JISY08KF732 row
                    ' yields zero amounts for slots 95 to 102.
                    Dim WK_単突(8) As String
                    For k As Integer = 0 To 7
                        WK_単突(k) = "0"
                    Next
                    If RS2.HasRows AndAlso RS2.Read() Then
                        '被保険者台帳情報　Start ---------------------------------------------------
                        If Not IsDBNull(RS2("t1_J2501")) Then WK_単突(0) = RS2("t1_J2501")
                        If Not IsDBNull(RS2("t1_J2502")) Then WK_単突(1) = RS2("t1_J2502")
                        If Not IsDBNull(RS2("t1_J2503")) Then WK_単突(2) = RS2("t1_J2503")
                        If Not IsDBNull(RS2("t1_J2504")) Then WK_単突(3) = RS2("t1_J2504")
                        If Not IsDBNull(RS2("t1_J2505")) Then WK_単突(4) = RS2("t1_J2505")
                        If Not IsDBNull(RS2("t1_J2506")) Then WK_単突(5) = RS2("t1_J2506")
                        If Not IsDBNull(RS2("t1_J2508")) Then WK_単突(6) = RS2("t1_J2508")
                        If Not IsDBNull(RS2("t1_J2509")) Then WK_単突(7) = RS2("t1_J2509")

                        '被保険者台帳情報　End ---------------------------------------------------

                    Else
                    End If


                    '療養Fルーチン　Start ---------------------------------------------------
                    Dim w_J0001 As String = WK_治養(0)
                    Dim w_J0011 As String = WK_治養(1)
                    Dim w_J0012 As String = WK_治養(2)
                    Dim w_J0013 As String = WK_治養(3)
                    Dim w_J0014 As String = WK_治養(4)
                    Dim w_J0015 As String = WK_治養(5)
                    Dim w_J0016 As String = WK_治養(6)
                    Dim w_J0017 As String = WK_治養(7)
                    Dim w_J0018 As String = WK_治養(8)
                    Dim w_J0019 As String = WK_治養(9)

                    Dim w_J2501 As String = WK_単突(0)
                    Dim w_J2502 As String = WK_単突(1)
                    Dim w_J2503 As String = WK_単突(2)
                    Dim w_J2504 As String = WK_単突(3)
                    Dim w_J2505 As String = WK_単突(4)
                    Dim w_J2506 As String = WK_単突(5)
                    Dim w_J2508 As String = WK_単突(6)
                    Dim w_J2509 As String = WK_単突(7)


                    ' The record for this summary row lives at column OUTCNT after the increment;
                    ' OUTCNT persists across calls.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so the field dimension
                    ' stays fixed at 200 and each record is a column; slots not assigned below,
                    ' such as 7 to 46, stay Nothing in a new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the last two digits of the year.
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")
                    ' TCD 7 becomes "07" and HCD 12 becomes "012"; a value wider than the pattern
                    ' is written in full, not cut.
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "04"

                    ' Uses today's date, not NENDO, so the same data gives a different slot 4 on
                    ' another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Looked up by HCD and TCD. An empty result gives Val 0, so "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")    '広域区分

                    ' Slot 6 is filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Pads J0001 on the right with spaces to 10 units as LenB measures them; a
                    ' longer value is kept whole.
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & Space(10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001")) '受療者（夜間加算）保険患者の件数  

                    ' Each amount becomes a sign character, "0" for zero or positive and "-" for
                    ' negative, then the absolute value in 12 digits: 1234 gives 0000000001234 and
                    ' -56 gives -000000000056. The pattern has no decimals, so any fraction is
                    ' rounded off.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 gives 0000000012345;
                    ' digits past the fifth decimal are rounded off.
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))

                    ' Taken from the DIV 18 detail row, whereas slot 47 holds the summary row's
                    ' value.
                    JISYFDW(48, OUTCNT) = If(LenB(w_J0001) < 10, w_J0001 & Space(10 - LenB(w_J0001)), w_J0001) '件数合計

                    ' Slots 86 to 94 repeat the layout of 77 to 85 using the DIV 18 values; the
                    ' string is compared with 0 numerically because Option Strict is Off.
                    JISYFDW(86, OUTCNT) = If(w_J0011 >= 0, "0" & Abs(Decimal.Parse(w_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011)).ToString("000000000000")) '広域分

                    JISYFDW(87, OUTCNT) = If(w_J0012 >= 0, "0" & Abs(Decimal.Parse(w_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012)).ToString("000000000000")) '都道府県分

                    JISYFDW(88, OUTCNT) = If(w_J0013 >= 0, "0" & Abs(Decimal.Parse(w_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013)).ToString("000000000000")) '本支庁分

                    JISYFDW(89, OUTCNT) = If(w_J0014 >= 0, "0" & Abs(Decimal.Parse(w_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014)).ToString("000000000000")) '政令市分

                    JISYFDW(90, OUTCNT) = If(w_J0015 >= 0, "0" & Abs(Decimal.Parse(w_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015)).ToString("000000000000")) '市町村分

                    JISYFDW(91, OUTCNT) = If(w_J0016 >= 0, "0" & Abs(Decimal.Parse(w_J0016)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016)).ToString("000000000000")) '国保組合

                    ' Same 100000 scaling as slot 83, applied to the detail row's J0017.
                    JISYFDW(92, OUTCNT) = If(w_J0017 >= 0, "0" & Abs(Decimal.Parse(w_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0017 * 100000)).ToString("000000000000")) '単独組合

                    JISYFDW(93, OUTCNT) = If(w_J0018 >= 0, "0" & Abs(Decimal.Parse(w_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018)).ToString("000000000000")) '共組分

                    JISYFDW(94, OUTCNT) = If(w_J0019 >= 0, "0" & Abs(Decimal.Parse(w_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019)).ToString("000000000000")) 'AQ以外

                    ' Slots 95 to 102 take the JISY08KF732 values in selection order, so J2508
                    ' lands in 101 and J2509 in 102.
                    JISYFDW(95, OUTCNT) = If(w_J2501 >= 0, "0" & Abs(Decimal.Parse(w_J2501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2501)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(w_J2502 >= 0, "0" & Abs(Decimal.Parse(w_J2502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2502)).ToString("000000000000")) '手診

                    JISYFDW(97, OUTCNT) = If(w_J2503 >= 0, "0" & Abs(Decimal.Parse(w_J2503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2503)).ToString("000000000000")) '手技

                    JISYFDW(98, OUTCNT) = If(w_J2504 >= 0, "0" & Abs(Decimal.Parse(w_J2504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2504)).ToString("000000000000")) '処置

                    JISYFDW(99, OUTCNT) = If(w_J2505 >= 0, "0" & Abs(Decimal.Parse(w_J2505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2505)).ToString("000000000000")) '注射

                    JISYFDW(100, OUTCNT) = If(w_J2506 >= 0, "0" & Abs(Decimal.Parse(w_J2506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2506)).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(w_J2508 >= 0, "0" & Abs(Decimal.Parse(w_J2508)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2508)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(w_J2509 >= 0, "0" & Abs(Decimal.Parse(w_J2509)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J2509)).ToString("000000000000"))

                    '療養Fルーチン　End ---------------------------------------------------

                Loop
            Else
            End If

        Catch ex As Exception
            ' Prefixes the function name and keeps the original exception as the inner one, so the
            ' caller sees which routine failed and why.
            Throw New Exception("DJOY070321F04 " & ex.Message, ex)
        Finally
            ' Runs whether the loop finished or threw; RS2 may still hold the last detail reader.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If Not (RS Is Nothing) Then RS.Dispose()

        End Try

        ' Reached only when no exception occurred, including when the summary query returned no
        ' rows and nothing was appended.
        DJOY070321F04 = True

    End Function


End Class
