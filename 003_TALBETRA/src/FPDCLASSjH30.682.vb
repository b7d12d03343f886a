' Builds fixed-width output records from insurer yearly figures and appends them as new columns of
' the JISYFDW array, with OUTCNT as the column counter. DJOY07041F06 selects DIV 26 rows of
' JISY08F41 for a NENDO range and one TCD, optionally narrowed to one HCD. For each row it runs
' two more lookups keyed on the same NENDO, TCD and HCD: the DIV 27 row of JISY08F41 and the row
' of JISY08F42. It then writes header fields and sign-prefixed, zero-padded amounts into the next
' column. NumericCode7 checks that every code spliced unquoted into SQL is all digits. The method
' returns True when it completes; any failure inside its Try block is rethrown with the method
' name prefixed.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ' 共通関数ＤＬＬ

    Public Function DJOY07041F06(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
						   ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
						   ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' OdbcDataReader1 drives the outer loop. OdbcDataReader2 is reused for each follow-up
        ' query, so it is disposed before each reassignment and again in Finally.
        Dim OdbcDataReader1 As Odbc.OdbcDataReader = Nothing
        Dim OdbcDataReader2 As Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim SQLtxt1 As String = ""

        ' TCD is always checked, but HCD only when it is given, because an empty HCD means every
        ' insurer in the TCD. These calls sit before the Try, so a bad code raises NumericCode7's
        ' ArgumentException as it is, without the method-name prefix.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = NumericCode7(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = NumericCode7(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")
        End If

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.J0001 As tb1_J0001"
        SQLtxt += ", tb1.J0011 As tb1_J0011"
        SQLtxt += ", tb1.J0012 As tb1_J0012"
        SQLtxt += ", tb1.J0013 As tb1_J0013"
        SQLtxt += ", tb1.J0014 As tb1_J0014"
        SQLtxt += ", tb1.J0015 As tb1_J0015"
        SQLtxt += ", tb1.J0017 As tb1_J0017"
        SQLtxt += ", tb1.J0018 As tb1_J0018"
        SQLtxt += ", tb1.J0019 As tb1_J0019"
        SQLtxt += ", tb1.NENDO  As tb1_NENDO "
        SQLtxt += ", tb1.TCD  As tb1_TCD "
        SQLtxt += ", tb1.HCD  As tb1_HCD "
        SQLtxt += " from JISY08F41 As tb1 "
        ' The two branches differ only by the HCD condition. Year bounds are quoted with single
        ' quotes doubled. Codes go in unquoted because NumericCode7 has already reduced them to
        ' trimmed digits; for example, " 13 " becomes tb1.TCD=13.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' In SQL, the 報告マスタ subquery yields NULL when no row matches, and NULL=1 is not true,
            ' so such insurers are left out just like those whose J_FPD is not 1. HCD values 901
            ' to 914 are excluded as quoted text.
            SQLtxt += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                      "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                      "  and   tb1.DIV=26" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
                         "   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLtxt += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                      "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                      "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                      "   and   tb1.DIV=26" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
                         "   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Every exception leaves through the rethrow below, so a normal return always passes
        ' OKEXIT and yields True.
        DJOY07041F06 = False

        Try

            OdbcDataReader1 = dbj.ExecuteSql2(SQLtxt)

            If OdbcDataReader1.HasRows = True Then

                ' Each outer row adds exactly one new JISYFDW column, even when both follow-up
                ' lookups find nothing.
                Do Until OdbcDataReader1.Read = False

                    Dim WK_NENDO As Date

                    ' Under Option Strict Off the column value is converted to Date implicitly. In
                    ' the "yyyy/MM/dd" format used below, "/" is the current culture's date
                    ' separator.
                    WK_NENDO = OdbcDataReader1("tb1_NENDO")

                    SQLtxt1 = ""
                    SQLtxt1 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLtxt1 += " FROM JISY08F41 As t1"
                    ' The row's own TCD and HCD pass through NumericCode7 again. Here an empty or
                    ' non-digit code throws inside the Try and comes out wrapped.
                    SQLtxt1 += " WHERE  t1.NENDO='" & WK_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_TCD")), "TCD") & " AND t1.HCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_HCD")), "HCD")
                    ' DIV 1+26 is 27, the companion row of the DIV 26 row being processed.
                    SQLtxt1 += " AND t1.DIV=1+26"

                    ' The previous reader must be released before the variable points to a new
                    ' one.
                    If OdbcDataReader2 IsNot Nothing Then OdbcDataReader2.Dispose()
                    OdbcDataReader2 = dbj.ExecuteSql2(SQLtxt1)

                    ' Slots keep their start value when there is no row or the column is DBNull.
                    Dim WK_ZJA21(9) As String
                    ' Slots 0 and 6 (J0001 and J0017) are not preset, so they stay Nothing when no
                    ' row or a DBNull is read. Slot 9 is never used.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        WK_ZJA21(k) = "0"
                    Next
                    Dim wsJ0001 As String, wsJ0011 As String, wsJ0012 As String, wsJ0013 As String, wsJ0014 As String, wsJ0015 As String, wsJ0017 As String, wsJ0018 As String, wsJ0019 As String

                    ' Only the first matching row is read, and any further rows are ignored.
                    If OdbcDataReader2.HasRows = True AndAlso OdbcDataReader2.Read() Then
                        If IsDBNull(OdbcDataReader2("t1_J0001")) = False Then WK_ZJA21(0) = OdbcDataReader2("t1_J0001")
                        If IsDBNull(OdbcDataReader2("t1_J0011")) = False Then WK_ZJA21(1) = OdbcDataReader2("t1_J0011")
                        If IsDBNull(OdbcDataReader2("t1_J0012")) = False Then WK_ZJA21(2) = OdbcDataReader2("t1_J0012")
                        If IsDBNull(OdbcDataReader2("t1_J0013")) = False Then WK_ZJA21(3) = OdbcDataReader2("t1_J0013")
                        If IsDBNull(OdbcDataReader2("t1_J0014")) = False Then WK_ZJA21(4) = OdbcDataReader2("t1_J0014")
                        If IsDBNull(OdbcDataReader2("t1_J0015")) = False Then WK_ZJA21(5) = OdbcDataReader2("t1_J0015")
                        If IsDBNull(OdbcDataReader2("t1_J0017")) = False Then WK_ZJA21(6) = OdbcDataReader2("t1_J0017")
                        If IsDBNull(OdbcDataReader2("t1_J0018")) = False Then WK_ZJA21(7) = OdbcDataReader2("t1_J0018")
                        If IsDBNull(OdbcDataReader2("t1_J0019")) = False Then WK_ZJA21(8) = OdbcDataReader2("t1_J0019")
                    End If

                    SQLtxt1 = ""
                    SQLtxt1 += "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SQLtxt1 += " FROM JISY08F42 As t1"
                    SQLtxt1 += " WHERE  t1.NENDO='" & WK_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_TCD")), "TCD") & " AND t1.HCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_HCD")), "HCD")

                    If OdbcDataReader2 IsNot Nothing Then OdbcDataReader2.Dispose()
                    OdbcDataReader2 = dbj.ExecuteSql2(SQLtxt1)

                    ' All seven used slots start at "0". Slot 7 is never used.
                    Dim WK_ZJA22(7) As String
                    For k As Integer = 0 To 6
                        WK_ZJA22(k) = "0"
                    Next
                    If OdbcDataReader2.HasRows = True AndAlso OdbcDataReader2.Read() Then
                        If IsDBNull(OdbcDataReader2("t1_J3501")) = False Then WK_ZJA22(0) = OdbcDataReader2("t1_J3501")
                        If IsDBNull(OdbcDataReader2("t1_J3502")) = False Then WK_ZJA22(1) = OdbcDataReader2("t1_J3502")
                        If IsDBNull(OdbcDataReader2("t1_J3503")) = False Then WK_ZJA22(2) = OdbcDataReader2("t1_J3503")
                        If IsDBNull(OdbcDataReader2("t1_J3504")) = False Then WK_ZJA22(3) = OdbcDataReader2("t1_J3504")
                        If IsDBNull(OdbcDataReader2("t1_J3505")) = False Then WK_ZJA22(4) = OdbcDataReader2("t1_J3505")
                        If IsDBNull(OdbcDataReader2("t1_J3508")) = False Then WK_ZJA22(5) = OdbcDataReader2("t1_J3508")
                        If IsDBNull(OdbcDataReader2("t1_J3509")) = False Then WK_ZJA22(6) = OdbcDataReader2("t1_J3509")
                    End If


                    wsJ0001 = WK_ZJA21(0)
                    wsJ0011 = WK_ZJA21(1)
                    wsJ0012 = WK_ZJA21(2)
                    wsJ0013 = WK_ZJA21(3)
                    wsJ0014 = WK_ZJA21(4)
                    wsJ0015 = WK_ZJA21(5)
                    wsJ0017 = WK_ZJA21(6)
                    wsJ0018 = WK_ZJA21(7)
                    wsJ0019 = WK_ZJA21(8)

                    Dim WK_J3501 As String = WK_ZJA22(0)
                    Dim WK_J3502 As String = WK_ZJA22(1)
                    Dim WK_J3503 As String = WK_ZJA22(2)
                    Dim WK_J3504 As String = WK_ZJA22(3)
                    Dim WK_J3505 As String = WK_ZJA22(4)
                    Dim WK_J3508 As String = WK_ZJA22(5)
                    Dim WK_J3509 As String = WK_ZJA22(6)

                    ' ReDim Preserve can only resize the last dimension. That is why each record
                    ' is a column (second index) and the 201 field slots (0 to 200) form the fixed
                    ' first dimension. The counter is raised before use, so the record goes just
                    ' past the columns already filled.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header fields: two-digit year of NENDO, TCD padded to 2 digits, and HCD
                    ' padded to 3. For example, TCD "1" and HCD "7" become "01" and "007".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcDataReader1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(OdbcDataReader1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcDataReader1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    ' Field 4 is the run date, not a data date, so output differs from day to day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val returns 0 for text that does not start with a number, so a missing or
                    ' non-numeric DIV lookup result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_HCD")), "HCD") & " and TCD=" & NumericCode7(CStr(OdbcDataReader1("tb1_TCD")), "TCD"))).ToString("0")
                    ' Field 6 is 84 blanks. The fields between 6 and 47 are not set here.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Pads with spaces until LenB reaches 10. A value whose LenB is already 10 or
                    ' more is kept unchanged and is not cut. For example, LenB 6 gets 4 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcDataReader1("tb1_J0001")) < 10,
                        OdbcDataReader1("tb1_J0001") & New String(" ", (10 - LenB(OdbcDataReader1("tb1_J0001")))), OdbcDataReader1("tb1_J0001"))
                    ' Each amount is 13 characters: "0" for zero or positive, or "-" for negative,
                    ' then the absolute value as 12 digits. The format has no decimal places, so
                    ' any fraction is rounded. For example, -1234 gives "-000000001234" and 56
                    ' gives "0000000000056". Fields 77 to 84 come from the DIV 26 row itself.
                    JISYFDW(77, OUTCNT) = If(OdbcDataReader1("tb1_J0011") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0011"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcDataReader1("tb1_J0012") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0012"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcDataReader1("tb1_J0013") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0013"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcDataReader1("tb1_J0014") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0014"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcDataReader1("tb1_J0015") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0015"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, keeping five decimal places as
                    ' whole digits. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(OdbcDataReader1("tb1_J0017") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0017") * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdbcDataReader1("tb1_J0018") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0018"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbcDataReader1("tb1_J0019") >= 0,
                                         "0" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0019"))).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(OdbcDataReader1("tb1_J0019"))).ToString("000000000000"))


                    ' Fields 48 and 85 to 92 repeat the same layout for the DIV 27 companion
                    ' values, or for the defaults when that row is missing.
                    JISYFDW(48, OUTCNT) = If(LenB(wsJ0001) < 10,
                                         wsJ0001 & New String(" ", (10 - LenB(wsJ0001))), wsJ0001)
                    ' With Option Strict Off, comparing a string to 0 converts the string to a
                    ' number. Non-numeric text throws an InvalidCastException, which the Catch
                    ' below wraps.
                    JISYFDW(85, OUTCNT) = If(wsJ0011 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wsJ0012 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wsJ0013 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wsJ0014 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wsJ0015 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0015)).ToString("000000000000"))
                    ' Same ×100000 scaling as field 82, here applied to the companion J0017 value.
                    JISYFDW(90, OUTCNT) = If(wsJ0017 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wsJ0018 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wsJ0019 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(wsJ0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(wsJ0019)).ToString("000000000000"))


                    ' Fields 93 to 99 hold the JISY08F42 values in the same 13-character signed
                    ' layout. Missing or DBNull values come out as "0000000000000".
                    JISYFDW(93, OUTCNT) = If(WK_J3501 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3501)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(WK_J3502 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3502)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(WK_J3503 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3503)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(WK_J3504 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3504)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(WK_J3505 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3505)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(WK_J3508 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3508)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(WK_J3509 >= 0,
                                         "0" & Math.Abs(Decimal.Parse(WK_J3509)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(WK_J3509)).ToString("000000000000"))

                Loop
            End If
            ' Jumping out of the Try still runs Finally first, so both readers are disposed before
            ' True is set.
            GoTo OKEXIT
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException. Because
            ' of this, no path returns False.
            Throw New Exception("DJOY07041F06 " & ex.Message, ex)
        Finally
            ' The inner reader is released before the outer one.
            If OdbcDataReader2 IsNot Nothing Then OdbcDataReader2.Dispose()
            If Not OdbcDataReader1 Is Nothing Then
                OdbcDataReader1.Dispose()
            End If
        End Try

OKEXIT:
        DJOY07041F06 = True
    End Function

    ''' <summary>
    ''' Trims the text, treats Nothing as empty, and rejects empty text or any character outside
    ''' ASCII 0 to 9, so signs, spaces inside the code and decimal points all fail. It returns the
    ''' trimmed digits; for example, " 042 " gives "042". The name argument becomes the exception's
    ''' ParamName.
    ''' </summary>
    Private Shared Function NumericCode7(ByVal value As String, ByVal name As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("Numeric code expected.", name)
        End If
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Numeric code expected.", name)
            End If
        Next
        Return s
    End Function


End Class
