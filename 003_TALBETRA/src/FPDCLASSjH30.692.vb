' Builds fixed-layout output records from JISY08F41C rows and appends them to the class-level
' two-dimensional array JISYFDW, with OUTCNT counting the records. A filtering query selects DIV
' 26 rows for a year range and a prefecture, and can be narrowed to one insurer. For each selected
' row, two follow-up queries keyed by the same NENDO, TCD and HCD fetch the DIV 27 row of the same
' table and the JISY08F42C row. Values from all three sources are formatted into fixed-width
' strings at set field indexes. OUTCNT and JISYFDW are not reset here, so repeated calls keep
' appending records.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Net.Mail

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as quoted text against NENDO. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted as a
    ''' number. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every insurer. The function returns True when the loop
    ''' completes, and any failure is rethrown.
    ''' </summary>
    Function DJOY07043F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim swSQL As String
        Dim OdDr As OdbcDataReader = Nothing
        Dim OdDr2 As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim DtDate As DateTime
        ' The select list carries the key columns and the row's own J values, which fill output
        ' fields 47 and 77 to 84.
        swSQL = "Select "
        swSQL = swSQL & " tb1.NENDO As tb1_NENDO"
        swSQL = swSQL & ", tb1.TCD As tb1_TCD"
        swSQL = swSQL & ", tb1.HCD As tb1_HCD"
        swSQL = swSQL & ", tb1.J0001 As tb1_J0001"
        swSQL = swSQL & ", tb1.J0011 As tb1_J0011"
        swSQL = swSQL & ", tb1.J0012 As tb1_J0012"
        swSQL = swSQL & ", tb1.J0013 As tb1_J0013"
        swSQL = swSQL & ", tb1.J0014 As tb1_J0014"
        swSQL = swSQL & ", tb1.J0015 As tb1_J0015"
        swSQL = swSQL & ", tb1.J0017 As tb1_J0017"
        swSQL = swSQL & ", tb1.J0018 As tb1_J0018"
        swSQL = swSQL & ", tb1.J0019 As tb1_J0019"

        swSQL = swSQL & ", tb1.NENDO  As tb1_NENDO "
        swSQL = swSQL & ", tb1.TCD  As tb1_TCD "
        swSQL = swSQL & ", tb1.HCD  As tb1_HCD "

        swSQL = swSQL & " from JISY08F41C As tb1 "
        ' With no insurer number, the query takes every insurer of the prefecture that has a
        ' 保険者マスタ row and a 報告マスタ J_FPD of 1. If no 報告マスタ row exists, the comparison is unknown and
        ' the row is dropped. HCD codes 901 through 914 are excluded by text comparison.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            swSQL = swSQL & " where " _
            & " tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "' " _
            & "  and " _
            & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & "  and " _
            & "  tb1.DIV=26" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This filter matches the one above but also fixes HCD to the given insurer.
            swSQL = swSQL & " where " _
            & " tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "' " _
            & "  and " _
            & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & "  and " _
            & "  tb1.HCD=" & SqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & "  and " _
            & "  tb1.DIV=26" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If




        ' The Catch block rethrows, so the caller sees either True or an exception, never False.
        DJOY07043F06 = False
        Try

            OdDr = dbj.ExecuteSql2(swSQL)
            If OdDr.HasRows = True Then
                While OdDr.Read
                    ' NENDO must convert to a date. It is rewritten as yyyy/MM/dd text so the
                    ' follow-up queries match the same year. The slash in that format is the
                    ' current culture's date separator.
                    DtDate = CDate(OdDr("tb1_NENDO"))
                    '別表１－１
                    SqlStr = ""
                    ' The follow-up query reads the row with DIV 1+26 = 27 for the same year,
                    ' prefecture and insurer. Only its first row is used.
                    SqlStr = SqlStr & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlStr = SqlStr & " FROM JISY08F41C As t1"
                    SqlStr = SqlStr & " WHERE " _
                    & " t1.NENDO='" & DtDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdDr("tb1_TCD") & " AND t1.HCD=" & OdDr("tb1_HCD")
                    SqlStr = SqlStr & " AND" _
                    & " t1.DIV=1+26"
                    ' The previous follow-up reader is disposed before reassignment, so at most
                    ' one such reader is open alongside OdDr.
                    If OdDr2 IsNot Nothing Then OdDr2.Dispose()
                    OdDr2 = dbj.ExecuteSql2(SqlStr)
                    ' When no row matches or a column is null, an element keeps its start value
                    ' ("0" for those read by Decimal.Parse) and is written as zero below; the same
                    ' holds for hifuyo when the JISY08F42C row is missing.
                    Dim tuuchi As String() = New String(9) {}
                    ' Index 9 is never written. Indexes 0 and 6 (J0001, J0017) are not preset to
                    ' "0" and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        tuuchi(k) = "0"
                    Next
                    If OdDr2.HasRows AndAlso OdDr2.Read() Then
                        If Not IsDBNull(OdDr2("t1_J0001")) Then tuuchi(0) = OdDr2("t1_J0001")
                        If Not IsDBNull(OdDr2("t1_J0011")) Then tuuchi(1) = OdDr2("t1_J0011")
                        If Not IsDBNull(OdDr2("t1_J0012")) Then tuuchi(2) = OdDr2("t1_J0012")
                        If Not IsDBNull(OdDr2("t1_J0013")) Then tuuchi(3) = OdDr2("t1_J0013")
                        If Not IsDBNull(OdDr2("t1_J0014")) Then tuuchi(4) = OdDr2("t1_J0014")
                        If Not IsDBNull(OdDr2("t1_J0015")) Then tuuchi(5) = OdDr2("t1_J0015")
                        If Not IsDBNull(OdDr2("t1_J0017")) Then tuuchi(6) = OdDr2("t1_J0017")
                        If Not IsDBNull(OdDr2("t1_J0018")) Then tuuchi(7) = OdDr2("t1_J0018")
                        If Not IsDBNull(OdDr2("t1_J0019")) Then tuuchi(8) = OdDr2("t1_J0019")
                    End If
                    '別表２－１
                    SqlStr = ""
                    ' This query has no DIV filter, and only the first matching JISY08F42C row is
                    ' read.
                    SqlStr = SqlStr & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SqlStr = SqlStr & " FROM JISY08F42C As t1"
                    SqlStr = SqlStr & " WHERE " _
                    & " t1.NENDO='" & DtDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdDr("tb1_TCD") & " AND t1.HCD=" & OdDr("tb1_HCD")
                    If OdDr2 IsNot Nothing Then OdDr2.Dispose()
                    OdDr2 = dbj.ExecuteSql2(SqlStr)
                    ' The array has eight elements, but only indexes 0 to 6 are filled.
                    Dim hifuyo As String() = New String(7) {}
                    For k As Integer = 0 To 6
                        hifuyo(k) = "0"
                    Next
                    If OdDr2.HasRows AndAlso OdDr2.Read() Then
                        If Not IsDBNull(OdDr2("t1_J3501")) Then hifuyo(0) = OdDr2("t1_J3501")
                        If Not IsDBNull(OdDr2("t1_J3502")) Then hifuyo(1) = OdDr2("t1_J3502")
                        If Not IsDBNull(OdDr2("t1_J3503")) Then hifuyo(2) = OdDr2("t1_J3503")
                        If Not IsDBNull(OdDr2("t1_J3504")) Then hifuyo(3) = OdDr2("t1_J3504")
                        If Not IsDBNull(OdDr2("t1_J3505")) Then hifuyo(4) = OdDr2("t1_J3505")
                        If Not IsDBNull(OdDr2("t1_J3508")) Then hifuyo(5) = OdDr2("t1_J3508")
                        If Not IsDBNull(OdDr2("t1_J3509")) Then hifuyo(6) = OdDr2("t1_J3509")
                    End If

                    '変数
                    Dim t1_J0001 As String = tuuchi(0)
                    Dim t1_J0011 As String = tuuchi(1)
                    Dim t1_J0012 As String = tuuchi(2)
                    Dim t1_J0013 As String = tuuchi(3)
                    Dim t1_J0014 As String = tuuchi(4)
                    Dim t1_J0015 As String = tuuchi(5)
                    Dim t1_J0017 As String = tuuchi(6)
                    Dim t1_J0018 As String = tuuchi(7)
                    Dim t1_J0019 As String = tuuchi(8)

                    Dim hifu_J3501 As String = hifuyo(0)
                    Dim hifu_J3502 As String = hifuyo(1)
                    Dim hifu_J3503 As String = hifuyo(2)
                    Dim hifu_J3504 As String = hifuyo(3)
                    Dim hifu_J3505 As String = hifuyo(4)
                    Dim hifu_J3508 As String = hifuyo(5)
                    Dim hifu_J3509 As String = hifuyo(6)

                    ' OUTCNT is incremented before writing, so the newest record's column index
                    ' always equals OUTCNT.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last dimension. The field bound must
                    ' therefore stay 200 wherever JISYFDW is redimensioned, which allows field
                    ' indexes 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, so a year ending in 07 gives "07".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdDr("tb1_NENDO")).ToString("yy")
                    ' The code is zero-padded to two digits, so 5 gives "05". Val turns
                    ' non-numeric text into 0.
                    JISYFDW(1, OUTCNT) = Val(OdDr("tb1_TCD")).ToString("00")
                    ' The insurer code is zero-padded to three digits, so 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(OdDr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    ' Field 4 is the run date as yyMMdd, not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup is by HCD and TCD. A non-numeric result becomes 0 through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdDr("tb1_HCD") & " and TCD=" & OdDr("tb1_TCD"))).ToString("0")
                    ' Field 6 is a fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' J0001 is padded with spaces to a length of 10 as measured by LenB. Longer
                    ' values are kept whole, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(OdDr("tb1_J0001")) < 10, OdDr("tb1_J0001") & New String(" ", 10 - LenB(OdDr("tb1_J0001"))), OdDr("tb1_J0001"))
                    ' Each amount becomes a sign character plus 12 digits of its absolute value.
                    ' For example, -1234 gives "-000000001234", and both 500 and 0 get a "0" sign.
                    ' Values wider than 12 digits widen the field instead of being cut.
                    JISYFDW(77, OUTCNT) = If(OdDr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdDr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdDr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdDr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdDr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and then "0000000012345". Fractional digits left after scaling are rounded
                    ' away by the format.
                    JISYFDW(82, OUTCNT) = If(OdDr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdDr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdDr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OdDr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdDr("tb1_J0019"))).ToString("000000000000"))
                    ' Field 48 pads the DIV 27 row's J0001 the same way field 47 pads the main
                    ' row's.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10, t1_J0001 & New String(" ", 10 - LenB(t1_J0001)), t1_J0001)
                    ' CDbl decides the sign and Decimal.Parse supplies the digits. Each text value
                    ' must therefore parse as a number in the current culture, or the whole call
                    ' fails through the Catch.
                    JISYFDW(85, OUTCNT) = If(CDbl(t1_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(t1_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(t1_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(t1_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(t1_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"))
                    ' The DIV 27 J0017 is scaled by 100000 exactly like field 82.
                    JISYFDW(90, OUTCNT) = If(CDbl(t1_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t1_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t1_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(t1_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(t1_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"))

                    ' Fields 93 to 99 take the JISY08F42C values in the order J3501 to J3505, then
                    ' J3508 and J3509, using the same sign-plus-12-digit layout.
                    JISYFDW(93, OUTCNT) = If(CDbl(hifu_J3501) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(hifu_J3502) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(hifu_J3503) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(hifu_J3504) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(hifu_J3505) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(hifu_J3508) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(hifu_J3509) >= 0, "0" & Math.Abs(Decimal.Parse(hifu_J3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hifu_J3509)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07043F06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw.
            If OdDr2 IsNot Nothing Then OdDr2.Dispose()
            If Not OdDr Is Nothing Then
                OdDr.Dispose()
            End If
        End Try
        ' This line is reached only when no exception occurred, including when the filtering query
        ' returned no rows.
        DJOY07043F06 = True
    End Function


End Class
