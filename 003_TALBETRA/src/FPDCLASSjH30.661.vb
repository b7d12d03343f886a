' Builds one output record for each qualifying DIV 17 row of JISY08F31B that falls in a year range
' and prefecture, optionally narrowed to one insurer. DJOY07036F04 walks those rows. For each one
' it reads the DIV 18 row of JISY08F31B and the JISY08F32B row that share its NENDO, TCD and HCD.
' Values from all three sources are formatted into fixed-width text slots in a new column of the
' shared array JISYFDW. The shared counter OUTCNT tracks how many columns are filled, so it and
' JISYFDW must stay in step across calls.
Option Explicit On

Imports System
Imports Microsoft

Imports System.Data.OleDb
Imports System.Data.Odbc

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml

Partial Public Class FPDCLASSjH30

    '実行NO=227 2019/05/09
    '実行NO=242 2019/05/20
    '実行NO=318 2019/08/14
    '報告1_特定受診者数集計表（法第18条第3項に基づく報告）
    '実行NO=343 2019/10/10
    '実行NO=369 2020/02/13
    '保険者マスタ

    '-----------------------------------------------------------------------------
    'DJOY07036F04
    '法第18条第3項に基づく報告様式（医療時等の実施による特定健康診査の状況）⇒FPD時の部分。
    '-----------------------------------------------------------------------------
    Public Function DJOY07036F04(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim ds1 As OdbcDataReader = Nothing
        Dim ds2 As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim wSql As String = ""

        ' The outer query reads the DIV 17 row: its year, prefecture and insurer codes, the J0001
        ' value and the nine amounts J0011 to J0019 that fill slots 47 and 77 to 85.
        sSql = "Select "
        sSql &= " tb1.NENDO As tb1_NENDO"
        sSql &= ", tb1.TCD As tb1_TCD"
        sSql &= ", tb1.HCD As tb1_HCD"
        sSql &= ", tb1.J0001 As tb1_J0001"
        sSql &= ", tb1.J0011 As tb1_J0011"
        sSql &= ", tb1.J0012 As tb1_J0012"
        sSql &= ", tb1.J0013 As tb1_J0013"
        sSql &= ", tb1.J0014 As tb1_J0014"
        sSql &= ", tb1.J0015 As tb1_J0015"
        sSql &= ", tb1.J0016 As tb1_J0016"
        sSql &= ", tb1.J0017 As tb1_J0017"
        sSql &= ", tb1.J0018 As tb1_J0018"
        sSql &= ", tb1.J0019 As tb1_J0019"
        sSql &= ", tb1.NENDO  As tb1_NENDO "
        sSql &= ", tb1.TCD  As tb1_TCD "
        sSql &= ", tb1.HCD  As tb1_HCD "
        sSql &= " from JISY08F31B As tb1 "
        ' With an empty insurer number, every insurer of the prefecture qualifies. It must exist
        ' in 保険者マスタ, have J_FPD = 1 in 報告マスタ, and have an HCD outside 901 to 914. Otherwise HCD
        ' must also equal the given number. Single quotes in the year bounds are doubled before
        ' they are put in quotes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sSql &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "  and   tb1.DIV=17" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sSql &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "   and   tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                "   and   tb1.DIV=17" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        rc = False

        Try
            ' The reader is walked once, forward only. With no rows, no record is added and the
            ' function still returns True.
            ds1 = dbj.ExecuteSql2(sSql)
            If ds1.HasRows = True Then
                While ds1.Read = True
                    ' NENDO is held as a Date so it can be written back as yyyy/MM/dd in both
                    ' lookups, e.g. the first of April 2019 becomes '2019/04/01'.
                    Dim wNENDO As Date = ds1("tb1_NENDO")
                    wSql = ""
                    wSql &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    wSql &= " FROM JISY08F31B As t1"
                    wSql &= " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & ds1("tb1_TCD") & " AND t1.HCD=" & ds1("tb1_HCD")
                    ' 1+17 selects DIV 18, the companion row for the same year, prefecture and
                    ' insurer.
                    wSql &= " AND t1.DIV=1+17"
                    ' Each lookup replaces the previous reader, so the old one is disposed first.
                    ' The last one is released in Finally.
                    If ds2 IsNot Nothing Then ds2.Dispose()
                    ds2 = dbj.ExecuteSql2(wSql)
                    ' Eleven slots are made and 0 to 9 are used. Only the listed indexes start as
                    ' "0", so slots 0 (J0001) and 7 (J0017) start as Nothing.
                    Dim G1 As String() = New String(10) {}
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        G1(k) = "0"
                    Next
                    ' With no matching row, every G1 entry keeps its start value.
                    If ds2.HasRows = True AndAlso ds2.Read = True Then
                        ' Only the first returned row is read. Each non-null column overwrites its
                        ' slot, and a null column leaves the slot at its start value.
                        If IsDBNull(ds2("t1_J0001")) = False Then
                            G1(0) = ds2("t1_J0001")
                        End If
                        If IsDBNull(ds2("t1_J0011")) = False Then
                            G1(1) = ds2("t1_J0011")
                        End If
                        If IsDBNull(ds2("t1_J0012")) = False Then
                            G1(2) = ds2("t1_J0012")
                        End If
                        If IsDBNull(ds2("t1_J0013")) = False Then
                            G1(3) = ds2("t1_J0013")
                        End If
                        If IsDBNull(ds2("t1_J0014")) = False Then
                            G1(4) = ds2("t1_J0014")
                        End If
                        If IsDBNull(ds2("t1_J0015")) = False Then
                            G1(5) = ds2("t1_J0015")
                        End If
                        If IsDBNull(ds2("t1_J0016")) = False Then
                            G1(6) = ds2("t1_J0016")
                        End If
                        If IsDBNull(ds2("t1_J0017")) = False Then
                            G1(7) = ds2("t1_J0017")
                        End If
                        If IsDBNull(ds2("t1_J0018")) = False Then
                            G1(8) = ds2("t1_J0018")
                        End If
                        If IsDBNull(ds2("t1_J0019")) = False Then
                            G1(9) = ds2("t1_J0019")
                        End If
                    End If
                    ' This lookup has no DIV condition, so whichever row is returned first for the
                    ' year, prefecture and insurer supplies the values.
                    wSql = ""
                    wSql &= "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    wSql &= " FROM JISY08F32B As t1"
                    wSql &= " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & ds1("tb1_TCD") & " AND t1.HCD=" & ds1("tb1_HCD")
                    If ds2 IsNot Nothing Then ds2.Dispose()
                    ds2 = dbj.ExecuteSql2(wSql)
                    ' Nine slots are made and 0 to 7 are used. All of them start as "0", so a
                    ' missing row or null column yields a zero amount in slots 95 to 102.
                    Dim G2 As String() = New String(8) {}
                    For k As Integer = 0 To 7
                        G2(k) = "0"
                    Next
                    If ds2.HasRows = True AndAlso ds2.Read = True Then
                        If IsDBNull(ds2("t1_J2501")) = False Then
                            G2(0) = ds2("t1_J2501")
                        End If
                        If IsDBNull(ds2("t1_J2502")) = False Then
                            G2(1) = ds2("t1_J2502")
                        End If
                        If IsDBNull(ds2("t1_J2503")) = False Then
                            G2(2) = ds2("t1_J2503")
                        End If
                        If IsDBNull(ds2("t1_J2504")) = False Then
                            G2(3) = ds2("t1_J2504")
                        End If
                        If IsDBNull(ds2("t1_J2505")) = False Then
                            G2(4) = ds2("t1_J2505")
                        End If
                        If IsDBNull(ds2("t1_J2506")) = False Then
                            G2(5) = ds2("t1_J2506")
                        End If
                        If IsDBNull(ds2("t1_J2508")) = False Then
                            G2(6) = ds2("t1_J2508")
                        End If
                        If IsDBNull(ds2("t1_J2509")) = False Then
                            G2(7) = ds2("t1_J2509")
                        End If
                    End If

                    ' The values are copied into locals named by column. G1 feeds slots 48 and 86
                    ' to 94, and G2 feeds slots 95 to 102.
                    Dim J_0001 As String = G1(0)
                    Dim J_0011 As String = G1(1)
                    Dim J_0012 As String = G1(2)
                    Dim J_0013 As String = G1(3)
                    Dim J_0014 As String = G1(4)
                    Dim J_0015 As String = G1(5)
                    Dim J_0016 As String = G1(6)
                    Dim J_0017 As String = G1(7)
                    Dim J_0018 As String = G1(8)
                    Dim J_0019 As String = G1(9)
                    Dim J_2501 As String = G2(0)
                    Dim J_2502 As String = G2(1)
                    Dim J_2503 As String = G2(2)
                    Dim J_2504 As String = G2(3)
                    Dim J_2505 As String = G2(4)
                    Dim J_2506 As String = G2(5)
                    Dim J_2508 As String = G2(6)
                    Dim J_2509 As String = G2(7)

                    ' OUTCNT is raised before use, so the new record lands at the raised index and
                    ' records from earlier rows or calls stay in place.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last bound, so the first bound must stay
                    ' 200 wherever JISYFDW is sized. Each growth copies the whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The first three slots are the year's last two digits, the prefecture code as
                    ' two digits and the insurer code as three. For example, NENDO 2019/04/01, TCD
                    ' 7 and HCD 12 give "19", "07" and "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(ds1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(ds1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(ds1("tb1_HCD")).ToString("000")
                    ' Every record written by this method carries the fixed code "04" in slot 3.
                    JISYFDW(3, OUTCNT) = "04"
                    ' Slot 4 is the run date as six digits: two-digit year, then month, then day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns an empty or non-numeric Refer2 result into 0. The "0" format
                    ' writes at least one digit with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ds1("tb1_HCD") & " and TCD=" & ds1("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' J0001 is padded on the right with spaces until LenB reports 10. A value
                    ' already at 10 or more is kept unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(ds1("tb1_J0001")) < 10, ds1("tb1_J0001") & New String(" ", 10 - LenB(ds1("tb1_J0001"))), ds1("tb1_J0001"))
                    ' Each amount becomes a 13-character field: "0" for zero or positive values,
                    ' "-" for negative ones, then the absolute value as 12 digits. For example, 42
                    ' gives "0000000000042" and -5 gives "-000000000005".
                    JISYFDW(77, OUTCNT) = If(ds1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0011"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(ds1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0012"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(ds1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0013"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(ds1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0014"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(ds1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0015"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0015")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(ds1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0016"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0016")))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, e.g. 0.12345 becomes 12345 and
                    ' is written as "0000000012345". Any fraction left after scaling is rounded by
                    ' the integer format.
                    JISYFDW(83, OUTCNT) = If(ds1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(ds1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0018"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(ds1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(ds1("tb1_J0019"))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(ds1("tb1_J0019")))).ToString("000000000000"))
                    ' Slot 48 pads the companion row's J0001 the same way as slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(J_0001) < 10, J_0001 & New String(" ", 10 - LenB(J_0001)), J_0001)
                    ' An amount missing through a missing row or a null column is "0" here and is
                    ' written as zero.
                    JISYFDW(86, OUTCNT) = If(J_0011 >= 0, "0" & Math.Abs(Decimal.Parse(J_0011)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0011))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J_0012 >= 0, "0" & Math.Abs(Decimal.Parse(J_0012)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0012))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J_0013 >= 0, "0" & Math.Abs(Decimal.Parse(J_0013)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0013))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J_0014 >= 0, "0" & Math.Abs(Decimal.Parse(J_0014)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0014))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J_0015 >= 0, "0" & Math.Abs(Decimal.Parse(J_0015)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0015))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J_0016 >= 0, "0" & Math.Abs(Decimal.Parse(J_0016)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0016))).ToString("000000000000"))
                    ' The companion row's J0017 gets the same 100000 scaling as slot 83, so both
                    ' fields use one unit.
                    JISYFDW(92, OUTCNT) = If(J_0017 >= 0, "0" & Math.Abs(Decimal.Parse(J_0017 * 100000)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0017 * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J_0018 >= 0, "0" & Math.Abs(Decimal.Parse(J_0018)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0018))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J_0019 >= 0, "0" & Math.Abs(Decimal.Parse(J_0019)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_0019))).ToString("000000000000"))
                    ' Slots 95 to 102 take J2501 to J2506, J2508 and J2509 from JISY08F32B, in
                    ' that order, each as a signed 13-character field.
                    JISYFDW(95, OUTCNT) = If(J_2501 >= 0, "0" & Math.Abs(Decimal.Parse(J_2501)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2501))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J_2502 >= 0, "0" & Math.Abs(Decimal.Parse(J_2502)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2502))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J_2503 >= 0, "0" & Math.Abs(Decimal.Parse(J_2503)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2503))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J_2504 >= 0, "0" & Math.Abs(Decimal.Parse(J_2504)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2504))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J_2505 >= 0, "0" & Math.Abs(Decimal.Parse(J_2505)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2505))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J_2506 >= 0, "0" & Math.Abs(Decimal.Parse(J_2506)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2506))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J_2508 >= 0, "0" & Math.Abs(Decimal.Parse(J_2508)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2508))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J_2509 >= 0, "0" & Math.Abs(Decimal.Parse(J_2509)).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(J_2509))).ToString("000000000000"))


                End While
            End If

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller sees where the failure came from.
            Throw New Exception("DJOY07036F04 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure, so neither reader is left open when an
            ' exception leaves the method.
            If ds2 IsNot Nothing Then ds2.Dispose()
            If Not ds1 Is Nothing Then
                ds1.Dispose()
            End If
        End Try
        ' Every failure is rethrown, so whenever the function returns, it returns True.
        rc = True
        Return rc
    End Function
    '-----------------------------------------------------------------------------

End Class
