' Queries JISY09F32 for rows with NENDO in a given range and a given TCD, optionally narrowed to
' one HCD, and appends each row as one fixed-width record to the shared JISYFDW array. Rows are
' kept only if their HCD/TCD pair is in 保険者マスタ, 報告マスタ.J_FPD is 1 for that pair, and HCD is not
' '901' to '914'. The shared counter OUTCNT indexes the records, so repeated calls add to earlier
' results rather than replacing them. Callers get either True or an exception that carries the
' function name.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    Public Function DJOY08031F06(g開始年度 As String, g終了年度 As String,
                                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbSELECT As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        ' The year bounds go through SqlText and are quoted in the SQL. The TCD goes through
        ' SqlNumber and is concatenated without quotes.
        Dim s開始年度 As String = SqlText(g開始年度)
        Dim s終了年度 As String = SqlText(g終了年度)
        Dim sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J3501 As tb1_J3501"
        SQLSTR = SQLSTR & ", tb1.J3502 As tb1_J3502"
        SQLSTR = SQLSTR & ", tb1.J3503 As tb1_J3503"
        SQLSTR = SQLSTR & ", tb1.J3504 As tb1_J3504"
        SQLSTR = SQLSTR & ", tb1.J3505 As tb1_J3505"
        SQLSTR = SQLSTR & ", tb1.J3508 As tb1_J3508"
        SQLSTR = SQLSTR & ", tb1.J3509 As tb1_J3509"

        SQLSTR = SQLSTR & " from JISY09F32 As tb1 "
        ' An empty HCD argument returns every HCD for the TCD. Otherwise an exact HCD match is
        ' added. All other filters are the same in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR = SQLSTR & " where "
            SQLSTR = SQLSTR & " tb1.NENDO between '" & s開始年度 & "' and '" & s終了年度 & "'"
            SQLSTR = SQLSTR & "   and   tb1.TCD=" & sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            SQLSTR = SQLSTR & " and "
            ' The scalar subquery on 報告マスタ must give J_FPD = 1. If no row matches, it yields NULL,
            ' the comparison is not true, and the row is dropped.
            SQLSTR = SQLSTR & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQLSTR = SQLSTR & " " & "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   " &
                "and   HCD=tb1.HCD)=1"
            ' HCD is compared as text against each excluded code.
            SQLSTR = SQLSTR & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " &
                "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLSTR = SQLSTR & " where "
            SQLSTR = SQLSTR & " tb1.NENDO between '" & s開始年度 & "' and '" & s終了年度 & "'"
            SQLSTR = SQLSTR & "   and   tb1.TCD=" & sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            SQLSTR = SQLSTR & "   and   tb1.HCD=" & SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            SQLSTR = SQLSTR & " and "
            SQLSTR = SQLSTR & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQLSTR = SQLSTR & " " & "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   " &
                "and   HCD=tb1.HCD)=1"
            SQLSTR = SQLSTR & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " &
                "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY08031F06 = False
        Try
            dbSELECT = dbj.ExecuteSql2(SQLSTR)

            ' With no matching rows, nothing is appended and OUTCNT is left as it was.
            If dbSELECT.HasRows Then
                Do Until dbSELECT.Read = False
                    Dim d年度 As Date = dbSELECT("tb1_NENDO")
                    ' OUTCNT is incremented before the resize, so the new record goes in the
                    ' column just added. ReDim Preserve can only grow the last dimension, which is
                    ' why records are columns and fields 0 to 200 are rows.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year taken from NENDO, e.g. a NENDO in 2021 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbSELECT("tb1_NENDO")).ToString("yy")
                    ' Val then zero-pad, e.g. TCD 7 gives "07" and HCD 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(dbSELECT("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbSELECT("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is read from 保険者マスタ for the same HCD/TCD and formatted as a single
                    ' digit. Val turns a non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbSELECT("tb1_HCD") & " and TCD=" & dbSELECT("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces. Fields 7 to 76 are not set by this
                    ' function.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Each amount becomes 13 characters: "0" or "-" followed by the 12-digit
                    ' absolute value, e.g. -1234 gives "-000000001234" and 56 gives
                    ' "0000000000056".
                    JISYFDW(77, OUTCNT) = If(dbSELECT("tb1_J3501") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3501"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbSELECT("tb1_J3502") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3502"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbSELECT("tb1_J3503") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3503"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbSELECT("tb1_J3504") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3504"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbSELECT("tb1_J3505") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3505"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbSELECT("tb1_J3508") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3508"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3508"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbSELECT("tb1_J3509") >= 0, "0" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3509"))).ToString("000000000000"), "-" &
                     Abs(Decimal.Parse(dbSELECT("tb1_J3509"))).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Rethrows with the function name prefixed and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY08031F06 " & ex.Message, ex)
        Finally
            ' Runs whether or not reading fails, so the reader is disposed after an error too.
            If dbSELECT IsNot Nothing Then
                dbSELECT.Dispose()
            End If
        End Try

        ' Reached only if no exception occurred.
        DJOY08031F06 = True
    End Function

End Class
