' Builds output records by reading rows of JISY08F41C with DIV 17 for a year range and prefecture.
' For each row it also reads the matching DIV 18 row of the same table and the matching row of
' JISY08F42C. DJOY07043F04 runs the outer query through dbj.ExecuteSql2, and for every outer row
' it runs two follow-up queries on one reused reader, disposing it before each new query. The
' values are formatted into the shared two-dimensional array JISYFDW, whose second index is the
' record number kept in OUTCNT. Neither is reset here, so each call appends after any records
' already present. When a follow-up row is missing, its amount fields come out as zero.
Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Globalization
Imports System.Web
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record to JISYFDW for each row of JISY08F41C with DIV=17 in the given year range
    ''' and prefecture. Returns True when the loop ends and rethrows any failure. A blank insurer
    ''' number selects every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY07043F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' SS holds the outer DIV 17 rows for the whole loop, while SSD is reused for both
        ' follow-up queries of each row and must be disposed before it is reassigned.
        Dim SS As OdbcDataReader = Nothing
        Dim SSD As OdbcDataReader = Nothing
        ' SQL is the outer query, and SQLD is rebuilt from empty for each follow-up query.
        Dim SQL As String = String.Empty
        Dim SQLD As String = String.Empty

        ' Selects the year, prefecture and insurer keys and the ten J00xx fields; the keys are
        ' read back by their tb1_ aliases to build the follow-up queries and the record header.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0016 As tb1_J0016"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY08F41C As tb1 "

        ' Both branches exclude HCD 901 to 914 and require J_FPD=1 in 報告マスタ, so an insurer given
        ' outright is still dropped if it fails either test.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are compared as quoted text and the prefecture is inserted through
            ' SqlNumber, so each value passes through SqlText or SqlNumber before it is
            ' concatenated.
            SQL = SQL & " where " _
            & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " _
            & "  and   tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) _
            & "  and   tb1.DIV=17" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus an HCD match, so only the given insurer's rows
            ' in the range are read.
            SQL = SQL & " where " _
            & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " _
            & "  and   tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) & " " _
            & "  and   tb1.HCD=" & SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()) & " " _
            & "  and   tb1.DIV=17" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07043F04 = False

        Try
            ' Runs the outer query and keeps its reader open for the whole loop, while the
            ' follow-up queries are issued through the same dbj.
            SS = dbj.ExecuteSql2(SQL)

            ' With no matching rows nothing is appended, and the function still returns True.
            If SS.HasRows Then
                Do Until SS.Read() = False
                    ' The reader value is converted to Date here and reused as the date key of
                    ' both follow-up queries.
                    Dim wNENDO As Date = SS("tb1_NENDO")

                    ' Reads the same year, prefecture and insurer again with DIV 18 (1+17) to fill
                    ' fields 48 and 86 to 94.
                    SQLD = ""
                    SQLD = SQLD & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLD = SQLD & " FROM JISY08F41C As t1"
                    SQLD = SQLD & " WHERE "
                    ' The "/" in this format is replaced by the current culture's date separator.
                    SQLD = SQLD & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SS("tb1_TCD")
                    ' TCD and HCD go into the query unquoted, exactly as the reader returns them.
                    SQLD = SQLD & " AND t1.HCD=" & SS("tb1_HCD")
                    ' The database evaluates 1+17 as 18.
                    SQLD = SQLD & " AND t1.DIV=1+17"

                    ' Disposes the reader left over from the previous row's JISY08F42C query
                    ' before SSD is reassigned.
                    If SSD IsNot Nothing Then SSD.Dispose()
                    SSD = dbj.ExecuteSql2(SQLD)

                    Dim wJ0001 As String
                    Dim wJ0011 As String
                    Dim wJ0012 As String
                    Dim wJ0013 As String
                    Dim wJ0014 As String
                    Dim wJ0015 As String
                    Dim wJ0016 As String
                    Dim wJ0017 As String
                    Dim wJ0018 As String
                    Dim wJ0019 As String
                    ' wARY has eleven slots (0 to 10). Slots 0 to 9 map to J0001 and J0011 to
                    ' J0019, in that order.
                    Dim wARY(10) As String
                    For k As Integer = 0 To 9
                        ' k Mod 10 is 0 only for k = 0, so wARY(0) (J0001) starts as Nothing while
                        ' slots 1 to 9 start as "0". Without a DIV 18 row, each of those amounts
                        ' formats as zero, for example "0" gives "0000000000000".
                        If k Mod 10 <> 0 Then wARY(k) = "0"
                    Next
                    ' Only the first matching row is read, and a NULL column keeps its default.
                    If SSD.HasRows AndAlso SSD.Read() Then
                        If IsDBNull(SSD("t1_J0001")) = False Then
                            wARY(0) = SSD("t1_J0001")
                        End If
                        If IsDBNull(SSD("t1_J0011")) = False Then
                            wARY(1) = SSD("t1_J0011")
                        End If
                        If IsDBNull(SSD("t1_J0012")) = False Then
                            wARY(2) = SSD("t1_J0012")
                        End If
                        If IsDBNull(SSD("t1_J0013")) = False Then
                            wARY(3) = SSD("t1_J0013")
                        End If
                        If IsDBNull(SSD("t1_J0014")) = False Then
                            wARY(4) = SSD("t1_J0014")
                        End If
                        If IsDBNull(SSD("t1_J0015")) = False Then
                            wARY(5) = SSD("t1_J0015")
                        End If
                        If IsDBNull(SSD("t1_J0016")) = False Then
                            wARY(6) = SSD("t1_J0016")
                        End If
                        If IsDBNull(SSD("t1_J0017")) = False Then
                            wARY(7) = SSD("t1_J0017")
                        End If
                        If IsDBNull(SSD("t1_J0018")) = False Then
                            wARY(8) = SSD("t1_J0018")
                        End If
                        If IsDBNull(SSD("t1_J0019")) = False Then
                            wARY(9) = SSD("t1_J0019")
                        End If
                    End If
                    ' JISY08F42C has no DIV filter and no J2507 column, so J2508 and J2509 land in
                    ' fields 101 and 102 right after J2506.
                    SQLD = ""
                    SQLD = SQLD & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    SQLD = SQLD & " FROM JISY08F42C As t1"
                    SQLD = SQLD & " WHERE "
                    ' Keyed by the same formatted date, prefecture and insurer as the DIV 18
                    ' query.
                    SQLD = SQLD & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SS("tb1_TCD")
                    SQLD = SQLD & " AND t1.HCD=" & SS("tb1_HCD")

                    ' Disposes the DIV 18 reader before SSD is reused for the JISY08F42C query.
                    If SSD IsNot Nothing Then SSD.Dispose()
                    SSD = dbj.ExecuteSql2(SQLD)

                    Dim wJ2501 As String
                    Dim wJ2502 As String
                    Dim wJ2503 As String
                    Dim wJ2504 As String
                    Dim wJ2505 As String
                    Dim wJ2506 As String
                    Dim wJ2508 As String
                    Dim wJ2509 As String
                    ' All eight slots start as "0", so a missing row or a NULL column formats as
                    ' zero in fields 95 to 102.
                    Dim wARY2(8) As String
                    For k As Integer = 0 To 7
                        wARY2(k) = "0"
                    Next
                    ' As with the DIV 18 query, only the first row returned is used, since this
                    ' query has no DIV filter.
                    If SSD.HasRows AndAlso SSD.Read() Then
                        If IsDBNull(SSD("t1_J2501")) = False Then
                            wARY2(0) = SSD("t1_J2501")
                        End If
                        If IsDBNull(SSD("t1_J2502")) = False Then
                            wARY2(1) = SSD("t1_J2502")
                        End If
                        If IsDBNull(SSD("t1_J2503")) = False Then
                            wARY2(2) = SSD("t1_J2503")
                        End If
                        If IsDBNull(SSD("t1_J2504")) = False Then
                            wARY2(3) = SSD("t1_J2504")
                        End If
                        If IsDBNull(SSD("t1_J2505")) = False Then
                            wARY2(4) = SSD("t1_J2505")
                        End If
                        If IsDBNull(SSD("t1_J2506")) = False Then
                            wARY2(5) = SSD("t1_J2506")
                        End If
                        If IsDBNull(SSD("t1_J2508")) = False Then
                            wARY2(6) = SSD("t1_J2508")
                        End If
                        If IsDBNull(SSD("t1_J2509")) = False Then
                            wARY2(7) = SSD("t1_J2509")
                        End If
                    End If

                    wJ0001 = wARY(0)
                    wJ0011 = wARY(1)
                    wJ0012 = wARY(2)
                    wJ0013 = wARY(3)
                    wJ0014 = wARY(4)
                    wJ0015 = wARY(5)
                    wJ0016 = wARY(6)
                    wJ0017 = wARY(7)
                    wJ0018 = wARY(8)
                    wJ0019 = wARY(9)

                    wJ2501 = wARY2(0)
                    wJ2502 = wARY2(1)
                    wJ2503 = wARY2(2)
                    wJ2504 = wARY2(3)
                    wJ2505 = wARY2(4)
                    wJ2506 = wARY2(5)
                    wJ2508 = wARY2(6)
                    wJ2509 = wARY2(7)


                    ' OUTCNT is incremented before the array grows, so this record is stored at
                    ' the new upper bound OUTCNT.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why the record
                    ' number is the second index. Fields not assigned below stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year, e.g. a NENDO of 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(SS("tb1_NENDO")).ToString("yy")                      '_年度
                    ' Zero-padded to at least two digits, e.g. 1 gives "01". Longer numbers are
                    ' not cut.
                    JISYFDW(1, OUTCNT) = Val(SS("tb1_TCD")).ToString("00")                               '_都道府県コード
                    ' Zero-padded to at least three digits, e.g. 5 gives "005". 1234 stays "1234".
                    JISYFDW(2, OUTCNT) = Val(SS("tb1_HCD")).ToString("000")                              '_保険者番号
                    ' Fixed data kind for every record written by this method.
                    JISYFDW(3, OUTCNT) = "04"                                                            '_データ区分
                    ' Stamp of the run date, not the data year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup is keyed by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SS("tb1_HCD") & " and TCD=" & SS("tb1_TCD"))).ToString("0")     '_区分
                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                            '_空白
                    ' Pads with spaces up to a LenB of 10. Values already at 10 or more are kept
                    ' whole, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(SS("tb1_J0001")) < 10, SS("tb1_J0001") & New String(" "c, 10 - LenB(SS("tb1_J0001"))), SS("tb1_J0001"))
                    ' Signed amount: a sign character ("0" for zero or positive, "-" for negative)
                    ' plus 12 zero-padded digits of the absolute value. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". Fractions are rounded off.
                    ' Values over 12 digits make the field longer than 13.
                    JISYFDW(77, OUTCNT) = If(SS("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0011"))).ToString("000000000000"))
                    ' Fields 78 to 82 repeat the signed 13-character format, unscaled, for J0012
                    ' to J0016.
                    JISYFDW(78, OUTCNT) = If(SS("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(SS("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(SS("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(SS("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(SS("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 so five decimal places survive the integer format.
                    ' For example, 0.12345 gives "0000000012345". Digits beyond the fifth are
                    ' rounded.
                    JISYFDW(83, OUTCNT) = If(SS("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 return to the unscaled format after the scaled J0017.
                    JISYFDW(84, OUTCNT) = If(SS("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(SS("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SS("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 and 86 to 94 mirror 47 and 77 to 85 in the same order and format,
                    ' but take the DIV 18 values.
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & New String(" "c, 10 - LenB(wJ0001)), wJ0001)
                    ' Comparing a string with 0 converts the string to a number, so the default
                    ' "0" takes the first branch. A value that is not numeric raises an error
                    ' here, and the Catch rethrows it.
                    JISYFDW(86, OUTCNT) = If(wJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wJ0016 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0016)).ToString("000000000000"))
                    ' The 100000 scale applies here as it does in field 83; for example, a DIV 18
                    ' J0017 of "0.5" gives "0000000050000".
                    JISYFDW(92, OUTCNT) = If(wJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"))

                    ' Fields 95 to 102 format J2501 to J2506, J2508 and J2509 in the same signed
                    ' way. If no JISY08F42C row exists, each of these fields becomes
                    ' "0000000000000".
                    JISYFDW(95, OUTCNT) = If(wJ2501 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2501)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(wJ2502 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2502)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If(wJ2503 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2503)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If(wJ2504 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2504)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(wJ2505 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2505)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If(wJ2506 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2506)).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(wJ2508 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2508)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(wJ2509 >= 0, "0" & Math.Abs(Decimal.Parse(wJ2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ2509)).ToString("000000000000"))

                Loop
            End If
            ' The Finally block still disposes SS before control reaches JUMP.
            GoTo JUMP
        Catch ex As Exception
            ' Records appended before the failure stay in JISYFDW, and OUTCNT still counts them.
            Throw New Exception("DJOY07043F04 " & ex.Message, ex)
        Finally
            ' Also disposes the last follow-up reader, which the loop leaves open after its final
            ' row.
            If SSD IsNot Nothing Then SSD.Dispose()
            If SS IsNot Nothing Then
                SS.Dispose()
            End If
        End Try
JUMP:
        ' Reached only after the loop completes, so True does not mean that any record was
        ' written.
        DJOY07043F04 = True
    End Function

End Class
