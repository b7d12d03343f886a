' Extracts yearly insurer records of division 45 for one prefecture code and a year range,
' optionally narrowed to one insurer code, and appends each as a fixed-format row to the class's
' two-dimensional JISYFDW buffer. The main query filters JISY08KF721 against the insurer and
' report master tables, and for each resulting row a second query fetches matching values from
' JISY08KF722. OUTCNT grows by one per row and serves as the row's index, so rows accumulate
' across calls until something else resets them. DigitsOnly checks the codes that are spliced into
' the SQL without quotes.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it finishes, so failures show up only as exceptions. An empty insurer
    ''' code selects every qualifying insurer for the prefecture, while a non-empty one must be
    ''' digits only. The year bounds and KBN are quoted with doubled apostrophes, and BETWEEN makes
    ''' the year range inclusive at both ends.
    ''' </summary>
    Function DJOY070211F09(ByVal g開始年度 As String, _
                           ByVal g終了年度 As String, _
                           ByVal gKBN As String, _
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                           ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As OdbcDataReader = Nothing
        Dim cmd2 As OdbcDataReader = Nothing

        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' This check runs before the Try, so a non-numeric prefecture code raises a plain
        ' ArgumentException without the method-name prefix added in the Catch.
        Dim tcd As String = DigitsOnly(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")

        'データベースから抽出する-------------------------------------------------------------------------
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
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & ", tb1.KBN As tb1_KBN"
        SQL = SQL & " from JISY08KF721 As tb1 "

        ' Both branches apply the same filters: DIV 45, insurer present in 保険者マスタ for the same
        ' TCD, 報告マスタ J_FPD equal to 1, HCD not 901 through 914, and matching KBN. Only the Else
        ' branch adds an HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " & _
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and " & _
                    "  tb1.TCD=" & tcd & " " & _
                    "  and " & _
                    "  tb1.DIV=45" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                    "  and " & _
                    "  HCD=tb1.HCD)=1" & _
                    " and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                    "  and " & _
                    "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            SQL = SQL & " where " & _
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and " & _
                    "  tb1.TCD=" & tcd & " " & _
                    "  and " & _
                    "  tb1.HCD=" & DigitsOnly(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") & " " & _
                    "  and " & _
                    "  tb1.DIV=45" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                    "  and " & _
                    "  HCD=tb1.HCD)=1" & _
                    " and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                    "  and " & _
                    "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        Try
            cmd = dbj.ExecuteSql2(SQL)

            Dim 年度 As Date

            ' With no rows, nothing is appended and OUTCNT stays unchanged.
            If cmd.HasRows Then
                Do Until Not cmd.Read
                    年度 = cmd("tb1_NENDO")

                    SQL2 = ""
                    SQL2 = SQL2 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SQL2 = SQL2 & " FROM JISY08KF722 As t1"
                    ' NENDO is matched as text formatted yyyy/MM/dd from the date read above,
                    ' while TCD and HCD are inserted unquoted exactly as read from the first
                    ' reader.
                    SQL2 = SQL2 & " WHERE " & _
                            " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cmd("tb1_TCD") & " AND t1.HCD=" & cmd("tb1_HCD") & " AND t1.KBN   = '" & Replace(cmd("tb1_KBN").ToString(), "'", "''") & "'"

                    ' Disposing the previous reader before opening the next keeps one secondary
                    ' reader open at a time, and the last one is disposed in Finally.
                    If cmd2 IsNot Nothing Then cmd2.Dispose()
                    cmd2 = dbj.ExecuteSql2(SQL2)

                    ' Values default to "0", so a missing JISY08KF722 row or a null column still
                    ' formats as zero below. Only the first matching row is read.
                    Dim cF() As String = New String(7) {"0", "0", "0", "0", "0", "0", "0", "0"}
                    If cmd2.HasRows AndAlso cmd2.Read() Then
                        If Not IsDBNull(cmd2("t1_J3501")) Then cF(0) = cmd2("t1_J3501")
                        If Not IsDBNull(cmd2("t1_J3502")) Then cF(1) = cmd2("t1_J3502")
                        If Not IsDBNull(cmd2("t1_J3503")) Then cF(2) = cmd2("t1_J3503")
                        If Not IsDBNull(cmd2("t1_J3504")) Then cF(3) = cmd2("t1_J3504")
                        If Not IsDBNull(cmd2("t1_J3505")) Then cF(4) = cmd2("t1_J3505")
                        If Not IsDBNull(cmd2("t1_J3508")) Then cF(5) = cmd2("t1_J3508")
                        If Not IsDBNull(cmd2("t1_J3509")) Then cF(6) = cmd2("t1_J3509")
                    End If
                    Dim J3501 As String = cF(0)
                    Dim J3502 As String = cF(1)
                    Dim J3503 As String = cF(2)
                    Dim J3504 As String = cF(3)
                    Dim J3505 As String = cF(4)
                    Dim J3508 As String = cF(5)
                    Dim J3509 As String = cF(6)

                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, which is why rows are the
                    ' second index. Each new row lands at the incremented OUTCNT, so index 0 is
                    ' never filled here.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 5 form a header. They hold the two-digit year (2019-04-01 gives
                    ' "19"), TCD padded to two digits, HCD padded to three, the constant "09",
                    ' today's date as yyMMdd, and the insurer's DIV from 保険者マスタ via Refer2,
                    ' written as a whole number.
                    JISYFDW(CInt(0), OUTCNT) = Date.Parse(cmd("tb1_NENDO")).ToString("yy")
                    JISYFDW(CInt(1), OUTCNT) = (Val(cmd("tb1_TCD"))).ToString("00")
                    JISYFDW(CInt(2), OUTCNT) = (Val(cmd("tb1_HCD"))).ToString("000")
                    JISYFDW(CInt(3), OUTCNT) = "09"
                    JISYFDW(CInt(4), OUTCNT) = Date.Today.ToString("yyMMdd")
                    JISYFDW(CInt(5), OUTCNT) = (Val(Refer2("保険者マスタ" _
                                                       , "DIV" _
                                                       , "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD")) _
                                                  )).ToString("0")

                    ' Field 6 is a block of 84 spaces. Fields 7 to 46 and 48 to 76 are not set by
                    ' this method.
                    JISYFDW(CInt(6), OUTCNT) = New String(" "c, 84)

                    ' Pads J0001 with spaces until LenB reaches 10, so a LenB of 6 gets four
                    ' spaces appended. Values at 10 or more are kept whole.
                    JISYFDW(CInt(47), OUTCNT) = If(LenB(cmd("tb1_J0001")) < 10, (cmd("tb1_J0001") & New String(" "c, 10 - LenB(cmd("tb1_J0001")))), cmd("tb1_J0001"))

                    ' Each amount becomes a 13-character signed field: "0" or "-", followed by the
                    ' absolute value in 12 zero-padded digits. For example, 1234 gives
                    ' 0000000001234 and -1234 gives -000000001234.
                    JISYFDW(CInt(77), OUTCNT) = If(cmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(CInt(78), OUTCNT) = If(cmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(CInt(79), OUTCNT) = If(cmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(CInt(80), OUTCNT) = If(cmd("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(CInt(81), OUTCNT) = If(cmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and is written as 0000000012345.
                    JISYFDW(CInt(82), OUTCNT) = If(cmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(CInt(83), OUTCNT) = If(cmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(CInt(84), OUTCNT) = If(cmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 85 to 91 use the same signed layout for the JISY08KF722 values. Their
                    ' strings are compared numerically with 0 because Option Strict is Off.
                    JISYFDW(CInt(85), OUTCNT) = If(J3501 >= 0, "0" & Math.Abs(Decimal.Parse(J3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3501)).ToString("000000000000"))
                    JISYFDW(CInt(86), OUTCNT) = If(J3502 >= 0, "0" & Math.Abs(Decimal.Parse(J3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3502)).ToString("000000000000"))
                    JISYFDW(CInt(87), OUTCNT) = If(J3503 >= 0, "0" & Math.Abs(Decimal.Parse(J3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3503)).ToString("000000000000"))
                    JISYFDW(CInt(88), OUTCNT) = If(J3504 >= 0, "0" & Math.Abs(Decimal.Parse(J3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3504)).ToString("000000000000"))
                    JISYFDW(CInt(89), OUTCNT) = If(J3505 >= 0, "0" & Math.Abs(Decimal.Parse(J3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3505)).ToString("000000000000"))
                    JISYFDW(CInt(90), OUTCNT) = If(J3508 >= 0, "0" & Math.Abs(Decimal.Parse(J3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3508)).ToString("000000000000"))
                    JISYFDW(CInt(91), OUTCNT) = If(J3509 >= 0, "0" & Math.Abs(Decimal.Parse(J3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3509)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJOY070211F09 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the readers are released even when an exception
            ' is rethrown.
            If cmd2 IsNot Nothing Then cmd2.Dispose()
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the trimmed code when it is non-empty and made only of ASCII digits 0 to 9, so it
    ''' can be placed unquoted in SQL; for " 07 " it returns "07". Null, blank, signs, decimal
    ''' points and full-width digits raise an ArgumentException that names the parameter.
    ''' </summary>
    Private Shared Function DigitsOnly(ByVal value As String, ByVal paramName As String) As String
        Dim s As String = If(value Is Nothing, "", value.Trim())
        If s.Length = 0 Then
            Throw New ArgumentException("A numeric code is required.", paramName)
        End If
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("The code must consist of digits only.", paramName)
            End If
        Next
        Return s
    End Function

End Class
