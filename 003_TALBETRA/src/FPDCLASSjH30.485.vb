' Builds output records for data category 06 from the JISY08F11B and JISY08F12B tables and appends
' them to the shared JISYFDW array. DJOY07016F06 first selects driving rows filtered by year
' range, TCD, optional HCD and checks against two master tables. For each driving row it runs two
' follow-up queries for the same NENDO/TCD/HCD key, one for fifteen J0161 values and one for nine
' JISY08F12B columns. Each driving row becomes a new column of JISYFDW, counted by the shared
' OUTCNT, with numbers written as signed 13-character fields. DigitCodeLiteral2 validates codes
' before they are pasted unquoted into SQL.
Imports TALBETRA.All_Common
Imports TALBETRA.modCmd
Imports TALBETRA.ModCalcuration
Imports TALBETRA.modErrorHandler
Imports TALBETRA.modLbl_Chg
Imports TALBETRA.modString
Imports TALBETRA.modSystem
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Appends one JISYFDW entry for each qualifying JISY08F11B row whose NENDO lies between the
    ''' two year strings, for one TCD and optionally one HCD. An empty HCD argument, or Nothing,
    ''' which VB compares equal to "", selects every HCD of that TCD. Returns True once all rows are
    ''' written, including when none match. Failures inside the Try are rethrown with the method
    ''' name prefixed, so False is never returned.
    ''' </summary>
    Public Function DJOY07016F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn = False
        Dim OdbcDr As OdbcDataReader = Nothing
        Dim OdbcDr2 As OdbcDataReader = Nothing
        Dim buf As String = ""
        Dim buf2 As String = ""

        ' NENDO, TCD and HCD are selected twice under identical aliases. Both copies come from the
        ' same source columns, so lookups by alias below get the same values either way.
        buf = "Select "
        buf &= " tb1.NENDO As tb1_NENDO"
        buf &= ", tb1.TCD As tb1_TCD"
        buf &= ", tb1.HCD As tb1_HCD"
        buf &= ", tb1.J0001 As tb1_J0001"
        buf &= ", tb1.J0011 As tb1_J0011"
        buf &= ", tb1.J0012 As tb1_J0012"
        buf &= ", tb1.J0013 As tb1_J0013"
        buf &= ", tb1.J0014 As tb1_J0014"
        buf &= ", tb1.J0015 As tb1_J0015"
        buf &= ", tb1.J0016 As tb1_J0016"
        buf &= ", tb1.J0017 As tb1_J0017"
        buf &= ", tb1.J0018 As tb1_J0018"
        buf &= ", tb1.J0019 As tb1_J0019"
        buf &= ", tb1.NENDO  As tb1_NENDO "
        buf &= ", tb1.TCD  As tb1_TCD "
        buf &= ", tb1.HCD  As tb1_HCD "
        buf &= " from JISY08F11B As tb1 "
        ' Both branches share the same filters: the NENDO range, with apostrophes doubled so the
        ' strings stay inside their quotes, TCD equality and DIV=30. The HCD/TCD pair must exist
        ' in 保険者マスタ and have 報告マスタ J_FPD equal to 1. HCD must be outside 901–914. When 報告マスタ has
        ' no row for the pair, the subquery yields NULL and the row is dropped. The Else branch
        ' adds only an HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' TCD is inserted unquoted, so DigitCodeLiteral2 accepts only digits. A blank or
            ' non-digit TCD throws ArgumentException here, before the Try, so that exception does
            ' not carry the method-name prefix.
            buf &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & DigitCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and " _
                & "  tb1.DIV=30" _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                & "and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 " _
                & "and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' HCD is validated the same way as TCD and trimmed first, so " 12 " is emitted as 12.
            buf &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & DigitCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.HCD=" & DigitCodeLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.DIV=30" _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                & "and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 " _
                & "and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        rtn = False
        Try
            ' The driving reader stays open for the whole loop while the inner queries are issued.
            OdbcDr = CType(dbj.ExecuteSql2(buf), System.Data.Odbc.OdbcDataReader)
            ' With no matching rows the loop is skipped and nothing is appended to JISYFDW.
            If OdbcDr.HasRows Then
                Do Until OdbcDr.Read = False
                    ' NENDO is read as a Date and re-formatted as yyyy/MM/dd for the inner WHERE
                    ' clauses. For example, 1 April 2019 becomes '2019/04/01'.
                    Dim tNENDO As Date = OdbcDr.Item("tb1_NENDO")

                    buf2 = ""
                    ' Joins JISY08F11B to itself fifteen times on the same NENDO/TCD/HCD, with
                    ' each alias pinned to a different DIV. The single result row therefore
                    ' carries J0161 for all fifteen DIV values side by side.
                    buf2 &= "SELECT t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    buf2 &= " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6,JISY08F11B As t7,JISY08F11B As t8,JISY08F11B As t9,JISY08F11B As t10,JISY08F11B As t11,JISY08F11B As t12,JISY08F11B As t13,JISY08F11B As t14,JISY08F11B As t15"
                    buf2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    buf2 &= " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    buf2 &= " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    buf2 &= " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    buf2 &= " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    buf2 &= " AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD"
                    buf2 &= " AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD"
                    buf2 &= " AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD"
                    buf2 &= " AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD"
                    buf2 &= " AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD"
                    buf2 &= " AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD"
                    buf2 &= " AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD"
                    buf2 &= " AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD"
                    buf2 &= " AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD"
                    ' The key values come from the current driving row; TCD and HCD are inserted
                    ' unquoted, as the reader returns them.
                    buf2 &= " AND " _
                        & " t1.NENDO='" & tNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdbcDr.Item("tb1_TCD") & " AND t1.HCD=" & OdbcDr.Item("tb1_HCD")
                    ' DIVs are written as n+15, so t1 to t15 cover DIV 16 through 30, and t15 has
                    ' the driving row's own DIV 30. Every alias must match, so if any one of the
                    ' fifteen DIVs is missing, no row comes back and all fifteen values stay "0".
                    buf2 &= " AND t1.DIV=01+15 AND t2.DIV=02+15 AND t3.DIV=03+15 AND t4.DIV=04+15 AND t5.DIV=05+15 AND t6.DIV=06+15 AND t7.DIV=07+15 AND t8.DIV=08+15 AND t9.DIV=09+15 AND t10.DIV=10+15 AND t11.DIV=11+15 AND t12.DIV=12+15 AND t13.DIV=13+15 AND t14.DIV=14+15 AND t15.DIV=15+15"
                    ' Disposes the previous inner reader before replacing it, so only one inner
                    ' reader is open at a time.
                    If OdbcDr2 IsNot Nothing Then OdbcDr2.Dispose()
                    OdbcDr2 = CType(dbj.ExecuteSql2(buf2), System.Data.Odbc.OdbcDataReader)
                    ' Upper bound 15 gives sixteen slots, but only slots 0–14 are filled and read;
                    ' slot k holds the J0161 of DIV k+16.
                    Dim j0161(15) As String
                    For k As Integer = 0 To 14
                        j0161(k) = "0"
                    Next
                    ' When no row comes back, or a column is NULL, that entry stays "0" and is
                    ' written as zero.
                    If OdbcDr2.Read Then
                        If Not IsDBNull(OdbcDr2.Item("t1_J0161")) Then j0161(0) = OdbcDr2.Item("t1_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t2_J0161")) Then j0161(1) = OdbcDr2.Item("t2_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t3_J0161")) Then j0161(2) = OdbcDr2.Item("t3_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t4_J0161")) Then j0161(3) = OdbcDr2.Item("t4_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t5_J0161")) Then j0161(4) = OdbcDr2.Item("t5_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t6_J0161")) Then j0161(5) = OdbcDr2.Item("t6_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t7_J0161")) Then j0161(6) = OdbcDr2.Item("t7_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t8_J0161")) Then j0161(7) = OdbcDr2.Item("t8_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t9_J0161")) Then j0161(8) = OdbcDr2.Item("t9_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t10_J0161")) Then j0161(9) = OdbcDr2.Item("t10_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t11_J0161")) Then j0161(10) = OdbcDr2.Item("t11_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t12_J0161")) Then j0161(11) = OdbcDr2.Item("t12_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t13_J0161")) Then j0161(12) = OdbcDr2.Item("t13_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t14_J0161")) Then j0161(13) = OdbcDr2.Item("t14_J0161")
                        If Not IsDBNull(OdbcDr2.Item("t15_J0161")) Then j0161(14) = OdbcDr2.Item("t15_J0161")
                    End If

                    buf2 = ""
                    ' Reads nine columns from JISY08F12B for the same key, in this order into
                    ' slots 0–8: J2311, then J2501–J2506, J2508 and J2509. J2507 is not read.
                    buf2 &= "SELECT t1.J2311 As t1_J2311,t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    buf2 &= " FROM JISY08F12B As t1"
                    buf2 &= " WHERE " _
                        & " t1.NENDO='" & tNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdbcDr.Item("tb1_TCD") & " AND t1.HCD=" & OdbcDr.Item("tb1_HCD")
                    If OdbcDr2 IsNot Nothing Then OdbcDr2.Dispose()
                    OdbcDr2 = CType(dbj.ExecuteSql2(buf2), System.Data.Odbc.OdbcDataReader)
                    ' Upper bound 9 gives ten slots, of which 0–8 are used. Unmatched or NULL
                    ' values stay "0", as with j0161.
                    Dim j2511(9) As String
                    For k As Integer = 0 To 8
                        j2511(k) = "0"
                    Next
                    If OdbcDr2.Read Then
                        If Not IsDBNull(OdbcDr2.Item("t1_J2311")) Then j2511(0) = OdbcDr2.Item("t1_J2311")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2501")) Then j2511(1) = OdbcDr2.Item("t1_J2501")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2502")) Then j2511(2) = OdbcDr2.Item("t1_J2502")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2503")) Then j2511(3) = OdbcDr2.Item("t1_J2503")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2504")) Then j2511(4) = OdbcDr2.Item("t1_J2504")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2505")) Then j2511(5) = OdbcDr2.Item("t1_J2505")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2506")) Then j2511(6) = OdbcDr2.Item("t1_J2506")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2508")) Then j2511(7) = OdbcDr2.Item("t1_J2508")
                        If Not IsDBNull(OdbcDr2.Item("t1_J2509")) Then j2511(8) = OdbcDr2.Item("t1_J2509")
                    End If
                    ' Copies the arrays into named locals. The j2501 names are shifted by one:
                    ' j2501_1 holds J2311, and j2501_2 to j2501_9 hold J2501 onward.
                    Dim j0161_1 As String = j0161(0)
                    Dim j0161_2 As String = j0161(1)
                    Dim j0161_3 As String = j0161(2)
                    Dim j0161_4 As String = j0161(3)
                    Dim j0161_5 As String = j0161(4)
                    Dim j0161_6 As String = j0161(5)
                    Dim j0161_7 As String = j0161(6)
                    Dim j0161_8 As String = j0161(7)
                    Dim j0161_9 As String = j0161(8)
                    Dim j0161_10 As String = j0161(9)
                    Dim j0161_11 As String = j0161(10)
                    Dim j0161_12 As String = j0161(11)
                    Dim j0161_13 As String = j0161(12)
                    Dim j0161_14 As String = j0161(13)
                    Dim j0161_15 As String = j0161(14)
                    Dim j2501_1 As String = j2511(0)
                    Dim j2501_2 As String = j2511(1)
                    Dim j2501_3 As String = j2511(2)
                    Dim j2501_4 As String = j2511(3)
                    Dim j2501_5 As String = j2511(4)
                    Dim j2501_6 As String = j2511(5)
                    Dim j2501_7 As String = j2511(6)
                    Dim j2501_8 As String = j2511(7)
                    Dim j2501_9 As String = j2511(8)

                    ' OUTCNT and JISYFDW are shared with the rest of the class. Each driving row
                    ' increments OUTCNT first and then grows the second dimension to it, so the
                    ' new entry sits at index OUTCNT. Preserve keeps earlier entries and may only
                    ' change this last dimension. The first dimension is always 0–200 field slots.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year from NENDO, so a 2019 date gives "19". TCD is
                    ' zero-padded to two digits and HCD to three, so HCD 7 becomes "007".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcDr.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(OdbcDr.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcDr.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"   'データ区分
                    ' Run date: the current day in yyMMdd, so runs on different days produce
                    ' different field 4 values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV in 保険者マスタ for this HCD/TCD through Refer2. Val turns a
                    ' non-numeric result into 0, and format "0" writes it with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDr.Item("tb1_HCD") & " and TCD=" & OdbcDr.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method does not assign fields 7–46, 48–76 or
                    ' 110–200.
                    JISYFDW(6, OUTCNT) = New String(Chr(32), 84)
                    ' Right-pads J0001 with spaces to a width of 10 as measured by LenB. A value
                    ' whose LenB is 10 or more is stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcDr.Item("tb1_J0001")) < 10, OdbcDr.Item("tb1_J0001") & New String(Chr(32), 10 - LenB(OdbcDr.Item("tb1_J0001"))), OdbcDr.Item("tb1_J0001"))   '公費負担者番号
                    ' Signed numeric fields start with a sign character: "0" for zero or positive,
                    ' "-" for negative. The absolute value follows in twelve zero-padded digits,
                    ' 13 characters in all. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". The integer-only pattern rounds away any fraction.
                    JISYFDW(77, OUTCNT) = If(OdbcDr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcDr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcDr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcDr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcDr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(OdbcDr.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as digits. For example, 1.23456 is written "0000000123456".
                    JISYFDW(83, OUTCNT) = If(OdbcDr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbcDr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(OdbcDr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDr.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 86–100 take the fifteen J0161 values in DIV order 16–30, and fields
                    ' 101–109 take the nine JISY08F12B values, all in the same signed format. CDbl
                    ' decides the sign and Decimal.Parse supplies the digits.
                    JISYFDW(86, OUTCNT) = If(CDbl(j0161_1) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(j0161_2) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(j0161_3) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_3)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(j0161_4) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_4)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(j0161_5) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_5)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(j0161_6) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_6)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(j0161_7) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_7)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(j0161_8) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(j0161_9) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_9)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(j0161_10) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_10)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(j0161_11) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_11)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(j0161_12) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_12)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(j0161_13) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_13)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(j0161_14) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_14)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(j0161_15) >= 0, "0" & Math.Abs(Decimal.Parse(j0161_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j0161_15)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(j2501_1) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_1)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(j2501_2) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(j2501_3) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(j2501_4) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_4)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(j2501_5) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_5)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(j2501_6) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_6)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(j2501_7) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_7)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(j2501_8) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_8)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(j2501_9) >= 0, "0" & Math.Abs(Decimal.Parse(j2501_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2501_9)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure inside the query loop with the method name and keeps the original
            ' exception as InnerException.
            Throw New Exception("DJOY07016F06 " & ex.Message, ex)
        Finally
            If OdbcDr2 IsNot Nothing Then OdbcDr2.Dispose()
            ' The Finally block disposes the readers.
            If OdbcDr IsNot Nothing Then OdbcDr.Dispose()
        End Try

        ' Reached only when no exception escaped, so any completed run reports True, including one
        ' that matched no rows.
        rtn = True

        Return rtn
    End Function

    ''' <summary>
    ''' Makes a code fit to be pasted unquoted into SQL. Nothing is treated as empty and surrounding
    ''' whitespace is trimmed. The result must be one or more ASCII digits, otherwise
    ''' ArgumentException is thrown. For example, " 13" returns "13", while "1a" or "" throws.
    ''' </summary>
    Private Function DigitCodeLiteral2(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New ArgumentException("Code must be numeric.")
        For Each c As Char In s
            ' The comparison is against '0' to '9', so full-width and other Unicode digits are
            ' rejected, unlike with Char.IsDigit.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("Code must be numeric.")
        Next
        Return s
    End Function

End Class
