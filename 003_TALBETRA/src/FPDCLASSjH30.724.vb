' Option Strict Off lets the late-bound comparisons such as RS(...) >= 0 and the String-to-number
' conversions below compile. The code builds fixed-format export records for one prefecture and a
' range of years. Each qualifying row of JISY09F11 with DIV 53 is read from the outer reader. For
' that row the code looks up the DIV 54 row of JISY09F11 and a row of JISY09F12 with the same
' NENDO, TCD and HCD. It then appends one column of formatted strings to the shared JISYFDW array,
' counted by OUTCNT.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once all matching rows are appended to JISYFDW, or throws; callers never
    ''' receive the False set below from a failure. Rows are added after whatever OUTCNT already
    ''' counts, so repeated calls accumulate rather than replace.
    ''' </summary>
    Public Function DJOY0801F08(g開始年度 As String, g終了年度 As String,
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim RS As OdbcDataReader = Nothing
        ' RS2 is reused for both nested queries per outer row and stays open while RS is still
        ' being read.
        Dim RS2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"             '事業個所数
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"             '国負担金額
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"             '都道府県負担-建設国保
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"             '負担金-建設国保
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"             '実施事業費（農業集落排水施設整備事業を除く）
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"             '農業集落排水施設整備事業
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"             '実施主体数
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"             '施設数
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"             '区域の人口
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY09F11 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that HCD
        ' is taken. Both branches keep only DIV 53 rows whose insurer exists in 保険者マスタ, whose
        ' 報告マスタ row has J_FPD = 1, and whose HCD is outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL _
                & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                & " and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and " _
                & "  tb1.DIV=53 " _
                & "and  " _
                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and " _
                & " HCD=tb1.HCD)=1 " _
                & "and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Val turns the prefecture and insurer numbers into numbers before they are spliced
            ' in, so text such as "07" becomes 7 and text that is not numeric becomes 0. The year
            ' bounds are quoted strings with single quotes doubled.
            strSQL = strSQL _
                & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                & " and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                & " and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " _
                & " and " _
                & "  tb1.DIV=53 " _
                & "and  " _
                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and " _
                & " HCD=tb1.HCD)=1 " _
                & "and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY0801F08 = False

        Try

            RS = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped, nothing is appended, and the method still
            ' returns True.
            If RS.HasRows Then

                Do Until RS.Read = False

                    Dim wbf As Date
                    ' NENDO is read as a Date and rewritten as yyyy/MM/dd so the companion queries
                    ' match the outer row's year exactly.
                    wbf = CType(RS("tb1_NENDO"), Date)
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY09F11 As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                                & " t1.NENDO='" & wbf.ToString("yyyy/MM/dd") & "'" _
                                & " AND t1.TCD=" & RS("tb1_TCD") _
                                & " AND t1.HCD=" & RS("tb1_HCD")
                    ' DIV 1+53, that is 54, selects the companion row of the DIV 53 row being
                    ' read.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+53"

                    ' The previous reader is disposed before the reference is replaced; the
                    ' Finally block disposes the last one.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(strSQL2)

                    ' Slots 0–8 are used. An amount stays "0" when no companion row exists or
                    ' the column is DBNull.
                    Dim sho(9) As String
                    For k As Integer = 0 To 8
                        If k Mod 10 <> 0 Then sho(k) = "0"
                    Next
                    ' Only the first companion row is read; any further rows with the same keys
                    ' are ignored.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        If IsDBNull(RS2("t1_J0001")) = False Then sho(0) = RS2("t1_J0001")
                        If IsDBNull(RS2("t1_J0011")) = False Then sho(1) = RS2("t1_J0011")
                        If IsDBNull(RS2("t1_J0012")) = False Then sho(2) = RS2("t1_J0012")
                        If IsDBNull(RS2("t1_J0013")) = False Then sho(3) = RS2("t1_J0013")
                        If IsDBNull(RS2("t1_J0014")) = False Then sho(4) = RS2("t1_J0014")
                        If IsDBNull(RS2("t1_J0015")) = False Then sho(5) = RS2("t1_J0015")
                        If IsDBNull(RS2("t1_J0017")) = False Then sho(6) = RS2("t1_J0017")
                        If IsDBNull(RS2("t1_J0018")) = False Then sho(7) = RS2("t1_J0018")
                        If IsDBNull(RS2("t1_J0019")) = False Then sho(8) = RS2("t1_J0019")
                    End If

                    ' The second lookup reads JISY09F12 with the same NENDO, TCD and HCD and no
                    ' DIV filter.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    strSQL2 = strSQL2 & " FROM JISY09F12 As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                                & " t1.NENDO='" & wbf.ToString("yyyy/MM/dd") & "'" _
                                & " AND t1.TCD=" & RS("tb1_TCD") _
                                & " AND t1.HCD=" & RS("tb1_HCD")

                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(strSQL2)

                    ' Slots 0–6 are used, with the same "0" rule as sho.
                    Dim sho2(7) As String
                    ' Every slot from 0 to 6 starts as "0", so a missing JISY09F12 row or a DBNull
                    ' column is later formatted as "0000000000000".
                    For k As Integer = 0 To 6
                        sho2(k) = "0"
                    Next
                    If RS2.HasRows AndAlso RS2.Read() Then
                        If IsDBNull(RS2("t1_J4501")) = False Then sho2(0) = RS2("t1_J4501")
                        If IsDBNull(RS2("t1_J4502")) = False Then sho2(1) = RS2("t1_J4502")
                        If IsDBNull(RS2("t1_J4503")) = False Then sho2(2) = RS2("t1_J4503")
                        If IsDBNull(RS2("t1_J4504")) = False Then sho2(3) = RS2("t1_J4504")
                        If IsDBNull(RS2("t1_J4505")) = False Then sho2(4) = RS2("t1_J4505")
                        If IsDBNull(RS2("t1_J4508")) = False Then sho2(5) = RS2("t1_J4508")
                        If IsDBNull(RS2("t1_J4509")) = False Then sho2(6) = RS2("t1_J4509")
                    End If
                    Dim k1 As String = sho(0)
                    Dim k2 As String = sho(1)
                    Dim k3 As String = sho(2)
                    Dim n1 As String = sho(3)
                    Dim n2 As String = sho(4)
                    Dim n3 As String = sho(5)
                    Dim n4 As String = sho(6)
                    Dim n5 As String = sho(7)
                    Dim n6 As String = sho(8)
                    Dim t1 As String = sho2(0)
                    Dim t2 As String = sho2(1)
                    Dim t3 As String = sho2(2)
                    Dim t4 As String = sho2(3)
                    Dim t5 As String = sho2(4)
                    Dim t6 As String = sho2(5)
                    Dim t7 As String = sho2(6)

                    ' OUTCNT is class state, so its value before this increment decides which
                    ' column of JISYFDW the record goes into.
                    OUTCNT += 1

                    ' ReDim Preserve can only grow the last dimension, so the row count is the
                    ' second index and each record has fixed field slots 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept; a NENDO of 2018-04-01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")

                    ' The prefecture code is zero-padded to two digits and the insurer code to
                    ' three; for example, TCD 7 gives "07" and HCD 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")

                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")

                    ' Every record from this method carries the fixed record kind "08" and the day
                    ' of the run as yyMMdd.
                    JISYFDW(3, OUTCNT) = "08"

                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' The DIV column of the insurer's 保険者マスタ row, as returned by Refer2, is passed
                    ' through Val and written as a whole number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")

                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    '事業個所数
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & New String(" "c, 10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001"))

                    '国負担金額
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))

                    '都道府県負担-建設国保
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))

                    '負担金-建設国保
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))

                    '実施事業費（農業集落排水施設整備事業を除く）
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))

                    '農業集落排水施設整備事業
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))

                    '実施主体数
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))

                    '施設数
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))

                    '区域の人口
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))


                    '平成16年度改革
                    JISYFDW(48, OUTCNT) = If(LenB(k1) < 10, k1 & New String(" "c, 10 - LenB(k1)), k1)
                    ' Fields 85 to 92 come from the DIV 54 companion row and use the same
                    ' 13-character signed layout. The string compared with 0 is converted to a
                    ' number under Option Strict Off.
                    JISYFDW(85, OUTCNT) = If(k2 >= 0, "0" & Abs(Decimal.Parse(k2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(k2)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(k3 >= 0, "0" & Abs(Decimal.Parse(k3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(k3)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(n1 >= 0, "0" & Abs(Decimal.Parse(n1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(n2 >= 0, "0" & Abs(Decimal.Parse(n2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n2)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(n3 >= 0, "0" & Abs(Decimal.Parse(n3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n3)).ToString("000000000000"))
                    ' As in field 82, the companion's count is scaled by 100000 before formatting.
                    JISYFDW(90, OUTCNT) = If(n4 >= 0, "0" & Abs(Decimal.Parse(n4 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n4 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(n5 >= 0, "0" & Abs(Decimal.Parse(n5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n5)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(n6 >= 0, "0" & Abs(Decimal.Parse(n6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(n6)).ToString("000000000000"))

                    ' Fields 93 to 99 come from the JISY09F12 row in the order J4501 to J4505,
                    ' then J4508 and J4509. Slots without data give "0000000000000".
                    JISYFDW(93, OUTCNT) = If(t1 >= 0, "0" & Abs(Decimal.Parse(t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t2 >= 0, "0" & Abs(Decimal.Parse(t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(t3 >= 0, "0" & Abs(Decimal.Parse(t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t4 >= 0, "0" & Abs(Decimal.Parse(t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t5 >= 0, "0" & Abs(Decimal.Parse(t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t6 >= 0, "0" & Abs(Decimal.Parse(t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t7 >= 0, "0" & Abs(Decimal.Parse(t7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t7)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Any failure, including a parse error on a field, ends the whole run. The message is
            ' prefixed with the method name and the original exception is kept as the inner one.
            ' Records appended before the failure remain in JISYFDW and stay counted in OUTCNT.
            Throw New Exception("DJOY0801F08 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS IsNot Nothing Then RS.Dispose()

        End Try

        ' This is reached only when no exception escaped, so True means every matching row was
        ' appended.
        DJOY0801F08 = True

    End Function
End Class
