' Builds fixed-width output records from yearly rows in JISY07031 for one prefecture code and a
' year range, optionally narrowed to one insurer code. Rows are kept only if the insurer exists in
' 保険者マスタ, its 報告マスタ J_FPD flag is 1, its HCD is not 901–914, and DIV is 00. For each row, a second
' reader fetches J2191 from JISY07032. The row is then appended as a new column of the shared
' JISYFDW array, counted by OUTCNT. ToSqlIntegerLiteral turns the numeric codes into plain integer
' text before they are placed in the SQL.
Imports System.Data.Odbc
Imports System.Globalization


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends one JISYFDW record per matching row. Any failure is rethrown, so a normal return is
    ''' always True.
    ''' </summary>
    Function DJOY060313(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sdr As OdbcDataReader = Nothing
        Dim sdr2 As OdbcDataReader = Nothing
        Dim SQL_str As String = ""
        Dim sWHERE As String = ""

        SQL_str = "Select "
        SQL_str &= " tb1.NENDO As tb1_NENDO"
        SQL_str &= ", tb1.TCD As tb1_TCD"
        SQL_str &= ", tb1.HCD As tb1_HCD"
        SQL_str &= ", tb1.J200109 As tb1_J200109"
        SQL_str &= ", tb1.J204109 As tb1_J204109"
        SQL_str &= ", tb1.J204209 As tb1_J204209"
        SQL_str &= ", tb1.J204409 As tb1_J204409"
        SQL_str &= ", tb1.J204509 As tb1_J204509"
        SQL_str &= ", tb1.J204709 As tb1_J204709"
        SQL_str &= ", tb1.J204809 As tb1_J204809"
        SQL_str &= ", tb1.NENDO  As tb1_NENDO "
        SQL_str &= ", tb1.TCD  As tb1_TCD "
        SQL_str &= ", tb1.HCD  As tb1_HCD "
        SQL_str &= " from JISY07031 As tb1 "
        ' An empty insurer code selects every eligible insurer of the prefecture; otherwise that
        ' single HCD. Year bounds have apostrophes doubled, and non-numeric codes make
        ' ToSqlIntegerLiteral throw, which surfaces through the rethrow below.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL_str &=
 " where " &
 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
  "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
   " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
  "  and   tb1.DIV=00"

        Else
            SQL_str &=
 " where " &
 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
  "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
  "  and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
   " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
  "  and   tb1.DIV=00 "
        End If
        DJOY060313 = False

        Try
            sdr = dbj.ExecuteSql2(SQL_str)
            If sdr.HasRows = True Then
                While sdr.Read()

                    ' NENDO is read as a Date and written as yyyy/MM/dd so the child query matches
                    ' the same fiscal-year row.
                    Dim WK_NEDNODO As Date = sdr("tb1_NENDO")
                    sWHERE = ""
                    sWHERE &= "SELECT t1.J2191 As t1_J2191"
                    sWHERE &= " FROM JISY07032 As t1"
                    sWHERE &= " WHERE " & " t1.NENDO='" & WK_NEDNODO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & sdr("tb1_TCD") & " AND t1.HCD=" & sdr("tb1_HCD")
                    sWHERE &= " AND t1.DIV=00"
                    ' Only one child reader is open at a time; the last one is disposed in
                    ' Finally.
                    If sdr2 IsNot Nothing Then sdr2.Dispose()
                    sdr2 = dbj.ExecuteSql2(sWHERE)
                    ' Only index 0 is used. It stays Nothing when there is no child row or J2191
                    ' is null, so J2191 falls back to "0" and field 83 becomes "0000000000000".
                    Dim WK_J2191 As String() = New String(1) {}
                    If sdr2.HasRows = True AndAlso sdr2.Read() Then
                        If IsDBNull(sdr2("t1_J2191")) = False Then
                            WK_J2191(0) = sdr2("t1_J2191")
                        End If
                    End If
                    Dim J2191 As String = If(WK_J2191(0), "0")

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each record is a column
                    ' at index OUTCNT with 201 field slots.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year, e.g. 2021/04/01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(sdr("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(sdr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(sdr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val yields 0 for non-numeric text, so the field is a single digit such as
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & sdr("tb1_HCD") & " and TCD=" & sdr("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Pads to 10 bytes as counted by LenB, e.g. 7 bytes gets 3 trailing spaces;
                    ' longer values are kept whole.
                    JISYFDW(47, OUTCNT) = If(LenB(sdr("tb1_J200109")) < 10, sdr("tb1_J200109") & New String(" ", 10 - LenB(sdr("tb1_J200109"))), sdr("tb1_J200109"))
                    ' Sign character plus 12 digits: 1234 gives "0000000001234", -56 gives
                    ' "-000000000056". The format rounds away fractions.
                    JISYFDW(77, OUTCNT) = If(sdr("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sdr("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(sdr("tb1_J204209") >= 0, "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sdr("tb1_J204209"))).ToString("000000000000"))
                    ' Scaled by 100000 and written with "0" prefix, e.g. 0.12345 gives
                    ' "0000000012345"; Math.Abs leaves no minus sign.
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(80, OUTCNT) = If(sdr("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sdr("tb1_J204509"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(sdr("tb1_J204709") >= 0, "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sdr("tb1_J204709"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(sdr("tb1_J204809") >= 0, "0" & Math.Abs(Decimal.Parse(sdr("tb1_J204809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sdr("tb1_J204809"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(J2191 >= 0, "0" & Math.Abs(Decimal.Parse(J2191)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2191)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as inner.
            Throw New Exception("DJOY060313 " & ex.Message, ex)
        Finally
            If sdr2 IsNot Nothing Then sdr2.Dispose()
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If

        End Try
        DJOY060313 = True
    End Function

    ''' <summary>
    ''' Parses with invariant culture, allowing surrounding whitespace and a sign, e.g. " 013" gives
    ''' "13". Empty or non-digit text throws FormatException and out-of-range values throw
    ''' OverflowException.
    ''' </summary>
    Private Shared Function ToSqlIntegerLiteral(value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
