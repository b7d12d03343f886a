' Builds fixed-width export records for insurers by reading the DIV 35 rows of JISY08F21C for a
' range of years and one prefecture, optionally narrowed to one insurer. For each such row it
' looks up the DIV 36 row of the same table and the JISY08F22C row with the same year, prefecture
' and insurer. It then appends one record to the shared array JISYFDW, using the shared counter
' OUTCNT as the record index. Because OUTCNT is only ever incremented, each call adds records
' after any already stored by earlier calls. Queries run through dbj.ExecuteSql2, and the insurer
' division comes from Refer2.
Option Explicit On
Imports System
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '○被保険者状況
    Public Function DJOY07022F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL_TEXT As String
        Dim mySqlDR1 As Odbc.OdbcDataReader = Nothing
        Dim mySqlDR2 As Odbc.OdbcDataReader = Nothing
        ' Holds the year of the outer row as a Date, so the inner queries can match NENDO by
        ' formatted date text.
        Dim r1_date As Date
        SQL_TEXT = ""
        SQL_TEXT = ""
        SQL_TEXT += "Select "
        SQL_TEXT += " tb1.NENDO As tb1_NENDO"
        SQL_TEXT += ", tb1.TCD As tb1_TCD"
        SQL_TEXT += ", tb1.HCD As tb1_HCD"
        SQL_TEXT += ", tb1.J0001 As tb1_J0001"
        SQL_TEXT += ", tb1.J0011 As tb1_J0011"
        SQL_TEXT += ", tb1.J0012 As tb1_J0012"
        SQL_TEXT += ", tb1.J0013 As tb1_J0013"
        SQL_TEXT += ", tb1.J0014 As tb1_J0014"
        SQL_TEXT += ", tb1.J0015 As tb1_J0015"
        SQL_TEXT += ", tb1.J0017 As tb1_J0017"
        SQL_TEXT += ", tb1.J0018 As tb1_J0018"
        SQL_TEXT += ", tb1.J0019 As tb1_J0019"
        SQL_TEXT += ", tb1.NENDO  As tb1_NENDO "
        SQL_TEXT += ", tb1.TCD  As tb1_TCD "
        SQL_TEXT += ", tb1.HCD  As tb1_HCD "
        SQL_TEXT += " from JISY08F21C As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise the filter also
        ' adds HCD. Only the year bounds have single quotes doubled. TCD and HCD are inserted as
        ' bare literals, so they must be numeric text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Keeps only rows whose insurer exists in 保険者マスタ and whose 報告マスタ J_FPD flag is 1, and
            ' drops insurer codes 901 to 914.
            SQL_TEXT += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                "  " & _
            " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
            " " & _
            " and   tb1.DIV=35" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL_TEXT += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
            "  " & _
            " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & _
             " and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " & _
             " and   tb1.DIV=35" & _
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' On success the result is set to True at the end. A failure leaves through the rethrow in
        ' the Catch block instead, so a caller never receives this False.
        DJOY07022F08 = False

        Try
            ' The outer reader stays open while the inner readers run in the loop below, so the
            ' connection behind ExecuteSql2 must allow more than one open reader.
            mySqlDR1 = dbj.ExecuteSql2(SQL_TEXT)
            If mySqlDR1.HasRows Then
                Do While mySqlDR1.Read
                    r1_date = mySqlDR1("tb1_NENDO")
                    SQL_TEXT = ""
                    ' Same table as the outer query, but DIV 36 (1+35) for the same year,
                    ' prefecture and insurer. It supplies the second block of the same nine
                    ' columns.
                    SQL_TEXT += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL_TEXT += " FROM JISY08F21C As t1"
                    SQL_TEXT += " WHERE " & _
                                " t1.NENDO='" & r1_date.ToString("yyyy/MM/dd") & "'" & _
                                " AND t1.TCD=" & mySqlDR1("tb1_TCD") & _
                                " AND t1.HCD=" & mySqlDR1("tb1_HCD") & _
                                " AND t1.DIV=1+35"
                    ' Disposes the reader from the previous iteration or query before it is
                    ' replaced. Otherwise each loop pass would leave a reader open.
                    If mySqlDR2 IsNot Nothing Then mySqlDR2.Dispose()
                    mySqlDR2 = dbj.ExecuteSql2(SQL_TEXT)
                    Dim w_t1(9) As String
                    ' The Mod 10 test skips only k = 0, so indexes 1 to 8 default to "0". Index 0
                    ' (J0001) stays Nothing when no DIV 36 row exists or when its J0001 is NULL.
                    For k As Integer = 0 To 8
                        If k Mod 10 <> 0 Then w_t1(k) = "0"
                    Next
                    ' Only the first matching row is read. Columns that are missing or NULL keep
                    ' their defaults.
                    If mySqlDR2.HasRows AndAlso mySqlDR2.Read() Then
                        If Not IsDBNull(mySqlDR2("t1_J0001")) Then w_t1(0) = mySqlDR2("t1_J0001")
                        If Not IsDBNull(mySqlDR2("t1_J0011")) Then w_t1(1) = mySqlDR2("t1_J0011")
                        If Not IsDBNull(mySqlDR2("t1_J0012")) Then w_t1(2) = mySqlDR2("t1_J0012")
                        If Not IsDBNull(mySqlDR2("t1_J0013")) Then w_t1(3) = mySqlDR2("t1_J0013")
                        If Not IsDBNull(mySqlDR2("t1_J0014")) Then w_t1(4) = mySqlDR2("t1_J0014")
                        If Not IsDBNull(mySqlDR2("t1_J0015")) Then w_t1(5) = mySqlDR2("t1_J0015")
                        If Not IsDBNull(mySqlDR2("t1_J0017")) Then w_t1(6) = mySqlDR2("t1_J0017")
                        If Not IsDBNull(mySqlDR2("t1_J0018")) Then w_t1(7) = mySqlDR2("t1_J0018")
                        If Not IsDBNull(mySqlDR2("t1_J0019")) Then w_t1(8) = mySqlDR2("t1_J0019")
                    End If

                    SQL_TEXT = ""
                    ' Reads seven columns from JISY08F22C for the same year, prefecture and
                    ' insurer, with no DIV filter. As before, only the first row is used.
                    SQL_TEXT += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL_TEXT += " FROM JISY08F22C As t1"
                    SQL_TEXT += " WHERE " & _
                                " t1.NENDO='" & r1_date.ToString("yyyy/MM/dd") & "'" & _
                                " AND t1.TCD=" & mySqlDR1("tb1_TCD") & _
                                " AND t1.HCD=" & mySqlDR1("tb1_HCD")
                    If mySqlDR2 IsNot Nothing Then mySqlDR2.Dispose()
                    mySqlDR2 = dbj.ExecuteSql2(SQL_TEXT)
                    Dim w_t2(7) As String
                    ' Every slot here defaults to "0", so an absent row produces zero-valued
                    ' fields rather than an empty string for Decimal.Parse.
                    For k As Integer = 0 To 6
                        w_t2(k) = "0"
                    Next
                    If mySqlDR2.HasRows AndAlso mySqlDR2.Read() Then
                        If Not IsDBNull(mySqlDR2("t1_J4501")) Then w_t2(0) = mySqlDR2("t1_J4501")
                        If Not IsDBNull(mySqlDR2("t1_J4502")) Then w_t2(1) = mySqlDR2("t1_J4502")
                        If Not IsDBNull(mySqlDR2("t1_J4503")) Then w_t2(2) = mySqlDR2("t1_J4503")
                        If Not IsDBNull(mySqlDR2("t1_J4504")) Then w_t2(3) = mySqlDR2("t1_J4504")
                        If Not IsDBNull(mySqlDR2("t1_J4505")) Then w_t2(4) = mySqlDR2("t1_J4505")
                        If Not IsDBNull(mySqlDR2("t1_J4508")) Then w_t2(5) = mySqlDR2("t1_J4508")
                        If Not IsDBNull(mySqlDR2("t1_J4509")) Then w_t2(6) = mySqlDR2("t1_J4509")
                    End If

                    Dim w_t1_J0001 As String = w_t1(0)
                    Dim w_t1_J0011 As String = w_t1(1)
                    Dim w_t1_J0012 As String = w_t1(2)
                    Dim w_t1_J0013 As String = w_t1(3)
                    Dim w_t1_J0014 As String = w_t1(4)
                    Dim w_t1_J0015 As String = w_t1(5)
                    Dim w_t1_J0017 As String = w_t1(6)
                    Dim w_t1_J0018 As String = w_t1(7)
                    Dim w_t1_J0019 As String = w_t1(8)

                    Dim w_t2_J4501 As String = w_t2(0)
                    Dim w_t2_J4502 As String = w_t2(1)
                    Dim w_t2_J4503 As String = w_t2(2)
                    Dim w_t2_J4504 As String = w_t2(3)
                    Dim w_t2_J4505 As String = w_t2(4)
                    Dim w_t2_J4508 As String = w_t2(5)
                    Dim w_t2_J4509 As String = w_t2(6)

                    ' Grows the second dimension so that each record is one column of JISYFDW.
                    ' ReDim Preserve can only change the last dimension, which is why the record
                    ' counter is placed there.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year of NENDO. For example, a NENDO of 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(mySqlDR1("tb1_NENDO"))).ToString("yy")

                    ' Zero-pads the prefecture to two digits and the insurer to three, so TCD 1
                    ' becomes "01" and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(mySqlDR1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(mySqlDR1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up the insurer's DIV in 保険者マスタ. Val turns a missing or non-numeric
                    ' result into 0, which is then written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & mySqlDR1("tb1_HCD") & " and TCD=" & mySqlDR1("tb1_TCD"))).ToString("0")

                    ' Slot 6 is 84 blanks, and slots 7 to 46 and 49 to 76 are never assigned here.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Right-pads J0001 with spaces to a width of 10 as counted by LenB. A value
                    ' that is already 10 or longer is stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(mySqlDR1("tb1_J0001")) < 10, mySqlDR1("tb1_J0001") & New String(" "c, 10 - LenB(mySqlDR1("tb1_J0001"))), mySqlDR1("tb1_J0001"))
                    ' Each numeric field is a sign character followed by the 12-digit absolute
                    ' value. "0" marks zero or positive and "-" marks negative. For example, -1234
                    ' becomes "-000000001234" and 56 becomes "0000000000056". A fractional part is
                    ' rounded away by the format.
                    JISYFDW(77, OUTCNT) = If(mySqlDR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(mySqlDR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(mySqlDR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(mySqlDR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(mySqlDR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as digits. For example, 0.12345 becomes "0000000012345".
                    JISYFDW(82, OUTCNT) = If(mySqlDR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(mySqlDR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(mySqlDR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(mySqlDR1("tb1_J0019")))).ToString("000000000000"))

                    ' The same layout as slots 47 and 77 to 84, built from the DIV 36 values. The
                    ' >= 0 tests compare String values against a number, which depends on those
                    ' strings converting to numbers.
                    JISYFDW(48, OUTCNT) = If(LenB(w_t1_J0001) < 10, w_t1_J0001 & New String(" "c, 10 - LenB(w_t1_J0001)), w_t1_J0001)
                    JISYFDW(85, OUTCNT) = If(w_t1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w_t1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w_t1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w_t1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w_t1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0015)).ToString("000000000000"))
                    ' Uses the same 100000 scaling as slot 82, applied to the DIV 36 J0017 value.
                    JISYFDW(90, OUTCNT) = If(w_t1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(w_t1_J0017 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(w_t1_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w_t1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w_t1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0019)).ToString("000000000000"))

                    ' Slots 93 to 99 carry the seven JISY08F22C values in the same
                    ' sign-plus-12-digit layout, with "0" defaults when that table had no row.
                    JISYFDW(93, OUTCNT) = If(w_t2_J4501 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w_t2_J4502 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w_t2_J4503 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w_t2_J4504 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w_t2_J4505 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w_t2_J4508 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w_t2_J4509 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J4509)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Wraps any failure with the method name as a prefix and keeps the original as the
            ' inner exception. Records appended before the failure stay in JISYFDW, and OUTCNT
            ' remains advanced.
            Throw New Exception("DJOY07022F08 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. It closes the last inner reader and then the outer
            ' one, each only if it was opened.
            If mySqlDR2 IsNot Nothing Then mySqlDR2.Dispose()
            If mySqlDR1 IsNot Nothing Then
                mySqlDR1.Dispose()
            End If
        End Try
        ' Reached only when the query and the loop finished without an exception, including the
        ' case where no rows matched and nothing was appended.
        DJOY07022F08 = True

    End Function

End Class
