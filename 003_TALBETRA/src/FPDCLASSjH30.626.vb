' Turns rows of JISY08F111 into records of string fields in the class-level array JISYFDW, one
' record per matched row. DJOY07032F08 selects the DIV 35 rows for a year range and a prefecture
' code, optionally limited to one insurer code. For each row it reads the DIV 36 row and the
' JISY08F112 row that share its NENDO, TCD and HCD, then formats all three into padded text and
' sign-plus-12-digit amount fields. OUTCNT and JISYFDW outlive each call, so every call appends
' after any records already present. DigitsOnly checks the two codes that are spliced into the SQL
' without quotes.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Security

Partial Public Class FPDCLASSjH30

    '-- 2014/04/04 受領委任
    Function DJOY07032F08(ByVal g開始年度 As String, g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function returns True once every matched row has been appended. Any failure inside
        ' the Try is rethrown wrapped, so False never reaches a caller. An invalid code rejected
        ' by DigitsOnly raises its ArgumentException before the Try, unwrapped.
        Dim dr_Renamed As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F111 As tb1 "
        ' Without an insurer code, every insurer under the prefecture qualifies. Both branches
        ' also require DIV 35, an insurer master row with the same HCD and TCD, a 報告マスタ J_FPD of
        ' 1, and an HCD outside 901 to 914. The year bounds are quoted with apostrophes doubled,
        ' while the codes go in as bare digits.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & DigitsOnly(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.DIV=35" & " and " & "  EXISTS" & "(" & "SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD" & ")" & "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD" & ")" & "=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & DigitsOnly(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.HCD=" & DigitsOnly(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.DIV=35" & " and " & "  EXISTS" & "(" & "SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD" & ")" & "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD" & ")" & "=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
        End If

        DJOY07032F08 = False
        Try
            dr_Renamed = dbj.ExecuteSql2(strSQL)
            If dr_Renamed.HasRows Then
                Do While dr_Renamed.Read()
                    ' NENDO is reused, formatted yyyy/MM/dd, as the exact-match key of both lookup
                    ' queries below.
                    Dim NENDO As Date = dr_Renamed("tb1_NENDO")
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY08F111 As t1"
                    strSQL2 = strSQL2 & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr_Renamed("tb1_TCD") & " AND t1.HCD=" & dr_Renamed("tb1_HCD")
                    ' The comparison row is the DIV 36 row for the same year, prefecture and
                    ' insurer.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+35"
                    ' Disposes the previous iteration's reader before opening a new one, so at
                    ' most one lookup reader is held at a time; the Finally disposes the last one.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(strSQL2)
                    ' When no comparison or reference row is found, every amount slot stays "0". Only
                    ' the first matching row is read.
                    Dim GLG(9) As String
                    ' Slots 0 and 6 are not set here, so they hold Nothing unless the comparison
                    ' row supplies J0001 and J0017; slot 9 is never written.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        GLG(k) = "0"
                    Next
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J0001")) Then GLG(0) = dr2("t1_J0001")
                        If Not IsDBNull(dr2("t1_J0011")) Then GLG(1) = dr2("t1_J0011")
                        If Not IsDBNull(dr2("t1_J0012")) Then GLG(2) = dr2("t1_J0012")
                        If Not IsDBNull(dr2("t1_J0013")) Then GLG(3) = dr2("t1_J0013")
                        If Not IsDBNull(dr2("t1_J0014")) Then GLG(4) = dr2("t1_J0014")
                        If Not IsDBNull(dr2("t1_J0015")) Then GLG(5) = dr2("t1_J0015")
                        If Not IsDBNull(dr2("t1_J0017")) Then GLG(6) = dr2("t1_J0017")
                        If Not IsDBNull(dr2("t1_J0018")) Then GLG(7) = dr2("t1_J0018")
                        If Not IsDBNull(dr2("t1_J0019")) Then GLG(8) = dr2("t1_J0019")
                    End If
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    strSQL2 = strSQL2 & " FROM JISY08F112 As t1"
                    strSQL2 = strSQL2 & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr_Renamed("tb1_TCD") & " AND t1.HCD=" & dr_Renamed("tb1_HCD")
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    ' Reference amounts come from JISY08F112 under the same key. All seven slots
                    ' default to "0" when there is no row or a column is NULL.
                    dr2 = dbj.ExecuteSql2(strSQL2)
                    Dim GLA(7) As String
                    For k As Integer = 0 To 6
                        GLA(k) = "0"
                    Next
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J4501")) Then GLA(0) = dr2("t1_J4501")
                        If Not IsDBNull(dr2("t1_J4502")) Then GLA(1) = dr2("t1_J4502")
                        If Not IsDBNull(dr2("t1_J4503")) Then GLA(2) = dr2("t1_J4503")
                        If Not IsDBNull(dr2("t1_J4504")) Then GLA(3) = dr2("t1_J4504")
                        If Not IsDBNull(dr2("t1_J4505")) Then GLA(4) = dr2("t1_J4505")
                        If Not IsDBNull(dr2("t1_J4508")) Then GLA(5) = dr2("t1_J4508")
                        If Not IsDBNull(dr2("t1_J4509")) Then GLA(6) = dr2("t1_J4509")
                    End If
                    ' wa_J0011 to wa_J0016 hold J0001 and then J0011 to J0015 in turn, while
                    ' wa_J0017 to wa_J0019 hold the columns of the same name.
                    Dim wa_J0011 As String = GLG(0)
                    Dim wa_J0012 As String = GLG(1)
                    Dim wa_J0013 As String = GLG(2)
                    Dim wa_J0014 As String = GLG(3)
                    Dim wa_J0015 As String = GLG(4)
                    Dim wa_J0016 As String = GLG(5)
                    Dim wa_J0017 As String = GLG(6)
                    Dim wa_J0018 As String = GLG(7)
                    Dim wa_J0019 As String = GLG(8)

                    Dim wa_J4501 As String = GLA(0)
                    Dim wa_J4502 As String = GLA(1)
                    Dim wa_J4503 As String = GLA(2)
                    Dim wa_J4504 As String = GLA(3)
                    Dim wa_J4505 As String = GLA(4)
                    Dim wa_J4508 As String = GLA(5)
                    Dim wa_J4509 As String = GLA(6)

                    ' ReDim Preserve can only grow the last dimension, so the field index stays
                    ' fixed at 0 to 200 and the record index grows. Each record therefore has 201
                    ' field slots, of which this method writes 0 to 6, 47, 48 and 77 to 99.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is written as two digits, so a NENDO of 2013/04/01 gives "13". The
                    ' prefecture code is zero-padded to two digits (1 gives "01") and the insurer
                    ' code to three digits (12 gives "012").
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr_Renamed("tb1_NENDO")).ToString("yy")              '年度
                    JISYFDW(1, OUTCNT) = Val(dr_Renamed("tb1_TCD")).ToString("00")      '都道府県
                    JISYFDW(2, OUTCNT) = Val(dr_Renamed("tb1_HCD")).ToString("000")   '保険者
                    JISYFDW(3, OUTCNT) = "08"                    '票番号
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")                    '作成処理年月日
                    '-- 2014/08/07
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_Renamed("tb1_HCD") & " and TCD=" & dr_Renamed("tb1_TCD"))).ToString("0")                    '事業主区分
                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Pads J0001 on the right with spaces until its LenB reaches 10; a longer
                    ' value is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr_Renamed("tb1_J0001")) < 10, dr_Renamed("tb1_J0001") & New String(" ", 10 - LenB(dr_Renamed("tb1_J0001"))), dr_Renamed("tb1_J0001"))                    '会社名
                    ' Each amount becomes a sign character plus the absolute value in 12 digits.
                    ' The sign is "0" for zero or positive and "-" for negative, so 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The format rounds to a
                    ' whole number and does not cut a value longer than 12 digits.
                    JISYFDW(77, OUTCNT) = If(dr_Renamed("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr_Renamed("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr_Renamed("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr_Renamed("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr_Renamed("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 becomes
                    ' "0000000012345". The same scaling applies to wa_J0017 in field 90.
                    JISYFDW(82, OUTCNT) = If(dr_Renamed("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr_Renamed("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr_Renamed("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_Renamed("tb1_J0019"))).ToString("000000000000"))

                    ' Field 48 and fields 85 to 92 carry the DIV 36 comparison row, in the same
                    ' layout that field 47 and fields 77 to 84 use for the DIV 35 row.
                    JISYFDW(48, OUTCNT) = If(LenB(wa_J0011) < 10, wa_J0011 & New String(" ", 10 - LenB(wa_J0011)), wa_J0011)                    '会社名
                    JISYFDW(85, OUTCNT) = If(wa_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0012)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wa_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0013)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wa_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0014)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wa_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0015)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wa_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0016)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wa_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wa_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wa_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J0019)).ToString("000000000000"))
                    ' Fields 93 to 99 carry the JISY08F112 row; when there is no such row, each
                    ' encodes zero as "0000000000000".
                    JISYFDW(93, OUTCNT) = If(wa_J4501 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wa_J4502 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wa_J4503 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wa_J4504 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wa_J4505 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wa_J4508 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wa_J4509 >= 0, "0" & Math.Abs(Decimal.Parse(wa_J4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa_J4509)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original as the inner
            ' exception, so the caller can see where the failure came from.
            Throw New Exception("DJOY07032F08 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, disposing whichever readers were opened.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr_Renamed IsNot Nothing Then
                dr_Renamed.Dispose()
            End If
        End Try
        ' Reached only when the Try finished without an exception.
        DJOY07032F08 = True
    End Function

    ''' <summary>
    ''' Accepts only a non-empty string of ASCII digits 0 to 9 and returns it unchanged, so it can
    ''' be placed in SQL as a bare numeric literal. "13" passes, while "", "1a", "-1" or full-width
    ''' digits throw ArgumentException with a message naming DJOY07032F08.
    ''' </summary>
    Private Shared Function DigitsOnly(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Throw New ArgumentException("DJOY07032F08 invalid code")
        End If
        For Each c As Char In value
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY07032F08 invalid code")
            End If
        Next
        Return value
    End Function
End Class
