' Builds output records in the shared JISYFDW array from JISY08F31 rows with DIV 26, within a
' NENDO range, for one TCD and, optionally, one HCD. For each selected row, the method reads the
' DIV 27 row of JISY08F31 and a JISY08F32 row that share its NENDO, TCD and HCD. It writes the
' three sets of values into one new column of JISYFDW, as fixed-width text. OUTCNT is the shared
' counter that marks the last filled column. Each value spliced into SQL without quotes goes
' through NumericLiteral4 first, and text values have their single quotes doubled.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Globalization
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' NumberStyles.Number with the invariant culture accepts a leading sign, a decimal point,
    ''' thousands separators and surrounding spaces, and writes the value back without separators,
    ''' so "1,234" becomes "1234" and " 26 " becomes "26". Any non-numeric input, including an empty
    ''' string, throws a FormatException. That means only a number can be concatenated into the
    ''' unquoted SQL comparisons that use this result.
    ''' </summary>
    Private Shared Function NumericLiteral4(ByVal value As String) As String
        Return Decimal.Parse(value, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The year bounds are compared as quoted text in BETWEEN, while the TCD and HCD are compared
    ''' as numbers. An empty HCD selects every HCD of the TCD. When all matching rows are written
    ''' the result is True; any failure throws instead of returning.
    ''' </summary>
    Public Function DJOY07031F06(ByVal g開始年度 As String, ByVal g終了年度 As String, _
  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objCmd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim objCmd1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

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

        strSQL = strSQL & " from JISY08F31 As tb1 "

        ' In this branch no HCD filter is applied. In both branches, a row is kept only if a
        ' 保険者マスタ row exists for its HCD and TCD, and the 報告マスタ J_FPD for that pair equals 1. If no
        ' 報告マスタ row exists, the scalar subquery yields NULL, the comparison is not true, and the
        ' row is dropped. HCDs 901 through 914 are always excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                   & " and   tb1.TCD=" & NumericLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                   & " and   tb1.DIV=26" _
                   & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                   & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Here the caller's HCD is added as an unquoted numeric comparison, while the
            ' exclusion list still compares HCD with quoted text.
            strSQL = strSQL & " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                   & " and   tb1.TCD=" & NumericLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                   & " and   tb1.HCD=" & NumericLiteral4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.DIV=26" _
                   & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                   & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07031F06 = False
        Try

            ' This outer reader stays open while the inner queries below run, one per row.
            objCmd = dbj.ExecuteSql2(strSQL)
            If objCmd.HasRows = True Then
                While objCmd.Read()

                    ' The inner queries use this NENDO as text in the yyyy/MM/dd format. The / in
                    ' a custom format is the current culture's date separator, so the literal
                    ' follows that culture.
                    Dim ListNENDO As Date = objCmd.Item("tb1_NENDO") '年度

                    strSQL1 = ""
                    strSQL1 = strSQL1 & "SELECT "
                    strSQL1 = strSQL1 & "t1.J0001 As t1_J0001"
                    strSQL1 = strSQL1 & ",t1.J0011 As t1_J0011"
                    strSQL1 = strSQL1 & ",t1.J0012 As t1_J0012"
                    strSQL1 = strSQL1 & ",t1.J0013 As t1_J0013"
                    strSQL1 = strSQL1 & ",t1.J0014 As t1_J0014"
                    strSQL1 = strSQL1 & ",t1.J0015 As t1_J0015"
                    strSQL1 = strSQL1 & ",t1.J0017 As t1_J0017"
                    strSQL1 = strSQL1 & ",t1.J0018 As t1_J0018"
                    strSQL1 = strSQL1 & ",t1.J0019 As t1_J0019"
                    strSQL1 = strSQL1 & " FROM JISY08F31 As t1"
                    strSQL1 = strSQL1 & " WHERE "
                    strSQL1 = strSQL1 & " t1.NENDO='" & ListNENDO.ToString("yyyy/MM/dd") & "'"
                    strSQL1 = strSQL1 & " AND t1.TCD=" & NumericLiteral4(objCmd.Item("tb1_TCD"))
                    strSQL1 = strSQL1 & " AND t1.HCD=" & NumericLiteral4(objCmd.Item("tb1_HCD"))
                    ' DIV 27 selects the companion row stored under the same NENDO, TCD and HCD as
                    ' the DIV 26 row being read.
                    strSQL1 = strSQL1 & " AND t1.DIV=1+26"

                    ' The previous inner reader is disposed before each new query, so at most one
                    ' inner reader is open at a time.
                    If objCmd1 IsNot Nothing Then objCmd1.Dispose()
                    objCmd1 = dbj.ExecuteSql2(strSQL1)

                    ' A missing row or a NULL column leaves an amount slot at "0", so an absent
                    ' lookup value is written as zero.
                    Dim J0000(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        J0000(k) = "0"
                    Next
                    ' Only the first returned row is read. J0001 goes to slot 0, J0011 to J0015 go
                    ' to slots 1 to 5, J0017 to slot 6, J0018 to slot 7 and J0019 to slot 8.
                    If objCmd1.HasRows = True AndAlso objCmd1.Read() = True Then
                        If IsDBNull(objCmd1.Item("t1_J0001")) = False Then : J0000(0) = objCmd1.Item("t1_J0001") : End If
                        If IsDBNull(objCmd1.Item("t1_J0011")) = False Then : J0000(1) = objCmd1.Item("t1_J0011") : End If
                        If IsDBNull(objCmd1.Item("t1_J0012")) = False Then : J0000(2) = objCmd1.Item("t1_J0012") : End If
                        If IsDBNull(objCmd1.Item("t1_J0013")) = False Then : J0000(3) = objCmd1.Item("t1_J0013") : End If
                        If IsDBNull(objCmd1.Item("t1_J0014")) = False Then : J0000(4) = objCmd1.Item("t1_J0014") : End If
                        If IsDBNull(objCmd1.Item("t1_J0015")) = False Then : J0000(5) = objCmd1.Item("t1_J0015") : End If
                        If IsDBNull(objCmd1.Item("t1_J0017")) = False Then : J0000(6) = objCmd1.Item("t1_J0017") : End If
                        If IsDBNull(objCmd1.Item("t1_J0018")) = False Then : J0000(7) = objCmd1.Item("t1_J0018") : End If
                        If IsDBNull(objCmd1.Item("t1_J0019")) = False Then : J0000(8) = objCmd1.Item("t1_J0019") : End If
                    End If

                    ' This lookup has no DIV condition, so if several rows share the key,
                    ' whichever row comes first is used.
                    strSQL1 = ""
                    strSQL1 = strSQL1 & "SELECT "
                    strSQL1 = strSQL1 & "t1.J3501 As t1_J3501"
                    strSQL1 = strSQL1 & ",t1.J3502 As t1_J3502"
                    strSQL1 = strSQL1 & ",t1.J3503 As t1_J3503"
                    strSQL1 = strSQL1 & ",t1.J3504 As t1_J3504"
                    strSQL1 = strSQL1 & ",t1.J3505 As t1_J3505"
                    strSQL1 = strSQL1 & ",t1.J3508 As t1_J3508"
                    strSQL1 = strSQL1 & ",t1.J3509 As t1_J3509"
                    strSQL1 = strSQL1 & " FROM JISY08F32 As t1"
                    strSQL1 = strSQL1 & " WHERE "
                    strSQL1 = strSQL1 & " t1.NENDO='" & ListNENDO.ToString("yyyy/MM/dd") & "'"
                    strSQL1 = strSQL1 & " AND t1.TCD=" & NumericLiteral4(objCmd.Item("tb1_TCD"))
                    strSQL1 = strSQL1 & " AND t1.HCD=" & NumericLiteral4(objCmd.Item("tb1_HCD"))
                    If objCmd1 IsNot Nothing Then objCmd1.Dispose()
                    objCmd1 = dbj.ExecuteSql2(strSQL1)

                    ' Every slot read below starts at "0". J3501 to J3505 fill slots 0 to 4, J3508
                    ' fills slot 5 and J3509 fills slot 6.
                    Dim J3500(7) As String
                    For k As Integer = 0 To 6
                        J3500(k) = "0"
                    Next
                    If objCmd1.HasRows = True AndAlso objCmd1.Read() = True Then
                        If IsDBNull(objCmd1.Item("t1_J3501")) = False Then : J3500(0) = objCmd1.Item("t1_J3501") : End If
                        If IsDBNull(objCmd1.Item("t1_J3502")) = False Then : J3500(1) = objCmd1.Item("t1_J3502") : End If
                        If IsDBNull(objCmd1.Item("t1_J3503")) = False Then : J3500(2) = objCmd1.Item("t1_J3503") : End If
                        If IsDBNull(objCmd1.Item("t1_J3504")) = False Then : J3500(3) = objCmd1.Item("t1_J3504") : End If
                        If IsDBNull(objCmd1.Item("t1_J3505")) = False Then : J3500(4) = objCmd1.Item("t1_J3505") : End If
                        If IsDBNull(objCmd1.Item("t1_J3508")) = False Then : J3500(5) = objCmd1.Item("t1_J3508") : End If
                        If IsDBNull(objCmd1.Item("t1_J3509")) = False Then : J3500(6) = objCmd1.Item("t1_J3509") : End If
                    End If

                    Dim 代行請求件数A As String = J0000(0)
                    Dim 代行請求件数B As String = J0000(1)
                    Dim 代行請求件数C As String = J0000(2)
                    Dim 代行請求件数D As String = J0000(3)
                    Dim 代行請求件数E As String = J0000(4)
                    Dim 代行請求件数F As String = J0000(5)
                    Dim 代行請求件数G As String = J0000(6)
                    Dim 代行請求件数H As String = J0000(7)
                    Dim 代行請求件数I As String = J0000(8)

                    Dim 一般件数A As String = J3500(0)
                    Dim 一般件数B As String = J3500(1)
                    Dim 一般件数C As String = J3500(2)
                    Dim 一般件数D As String = J3500(3)
                    Dim 一般件数E As String = J3500(4)
                    Dim 一般件数F As String = J3500(5)
                    Dim 一般件数G As String = J3500(6)

                    ' OUTCNT is raised before the resize, so this row is written at the new
                    ' OUTCNT. ReDim Preserve may only grow the last dimension, so each row keeps
                    ' 201 slots (0 to 200) and the array gains one column per row.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 holds the two-digit year of NENDO. Slots 1 and 2 hold TCD and HCD
                    ' zero-padded to two and three digits: a TCD of 5 gives "05" and an HCD of 7
                    ' gives "007". Wider values keep all their digits.
                    JISYFDW(0, OUTCNT) = Date.Parse(objCmd.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(objCmd.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(objCmd.Item("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "06"
                    ' Slot 4 is the date of the run, not a stored value, so two runs on different
                    ' days produce different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup is by HCD and TCD. Val turns a non-numeric result into 0, and a
                    ' value above 9 prints more than one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & NumericLiteral4(objCmd.Item("tb1_HCD")) & " and TCD=" & NumericLiteral4(objCmd.Item("tb1_TCD")))).ToString("0")
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' When LenB is below 10, J0001 is padded on the right with 10 minus LenB
                    ' spaces. When LenB is 10 or more, the value is kept whole and not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objCmd.Item("tb1_J0001")) < 10, objCmd.Item("tb1_J0001") & New String(" "c, 10 - LenB((objCmd.Item("tb1_J0001")))), objCmd.Item("tb1_J0001"))
                    ' Each amount is written as a 13-character field: a sign character ("0" for
                    ' zero or positive, "-" for negative) followed by the absolute value as 12
                    ' zero-padded digits. So 1234 becomes "0000000001234" and -56 becomes
                    ' "-000000000056". The format has no decimal places, so any fraction is
                    ' rounded away.
                    JISYFDW(77, OUTCNT) = If(objCmd.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objCmd.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objCmd.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objCmd.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objCmd.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits: 1.5 becomes 150000, written as "0000000150000".
                    JISYFDW(82, OUTCNT) = If(objCmd.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objCmd.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objCmd.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmd.Item("tb1_J0019"))).ToString("000000000000"))


                    ' The DIV 27 values fill slot 48 and slots 85 to 92 with the same layouts as
                    ' slots 47 and 77 to 84. These values are strings, and Option Strict Off
                    ' compares them with 0 numerically, so "0" gives "0000000000000".
                    JISYFDW(48, OUTCNT) = If(LenB(代行請求件数A) < 10, 代行請求件数A & New String(" "c, 10 - LenB((代行請求件数A))), 代行請求件数A)
                    JISYFDW(85, OUTCNT) = If(代行請求件数B >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数B)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(代行請求件数C >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数C)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(代行請求件数D >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数D)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(代行請求件数E >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数E)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(代行請求件数F >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数F)).ToString("000000000000"))
                    ' Slot G is scaled by 100000 in the same way as J0017 in slot 82.
                    JISYFDW(90, OUTCNT) = If(代行請求件数G >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数G * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数G * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(代行請求件数H >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数H)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数H)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(代行請求件数I >= 0, "0" & Math.Abs(Decimal.Parse(代行請求件数I)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(代行請求件数I)).ToString("000000000000"))

                    ' The JISY08F32 values fill slots 93 to 99, all unscaled, in the same signed
                    ' 13-character layout.
                    JISYFDW(93, OUTCNT) = If(一般件数A >= 0, "0" & Math.Abs(Decimal.Parse(一般件数A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数A)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(一般件数B >= 0, "0" & Math.Abs(Decimal.Parse(一般件数B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数B)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(一般件数C >= 0, "0" & Math.Abs(Decimal.Parse(一般件数C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数C)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(一般件数D >= 0, "0" & Math.Abs(Decimal.Parse(一般件数D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数D)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(一般件数E >= 0, "0" & Math.Abs(Decimal.Parse(一般件数E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数E)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(一般件数F >= 0, "0" & Math.Abs(Decimal.Parse(一般件数F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数F)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(一般件数G >= 0, "0" & Math.Abs(Decimal.Parse(一般件数G)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(一般件数G)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' InnerException. The caller therefore gets this exception, not a False result.
            Throw New Exception("DJOY07031F06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed here on success and on failure. This also covers the inner
            ' reader left open by the last loop pass.
            If objCmd1 IsNot Nothing Then objCmd1.Dispose()
            If Not objCmd Is Nothing Then
                objCmd.Dispose()
            End If

        End Try

        ' True is returned even when no row matched; in that case OUTCNT and JISYFDW are left as
        ' they were.
        DJOY07031F06 = True
    End Function


End Class
