' Selects yearly amount rows from JISY09F22A for a year range and one prefecture, optionally
' narrowed to one insurer, and turns each row into a fixed-position text record. Rows are kept
' only when the insurer exists in 保険者マスタ for the same TCD, its 報告マスタ J_FPD is 1, and HCD is not
' 901 to 914. OUTCNT and JISYFDW are not declared in this method, so each call appends records
' after those already held. Option Strict Off lets the late-bound DR.Item values be compared and
' converted without casts.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '***********************
    ' 支援金納付額集計表二   PG-ID: DJOY08022F02
    '***********************
    Function DJOY08022F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SqlStr As String
        ' Starting at Nothing lets the Finally block test DR even when ExecuteSql2 throws before
        ' assigning it.
        Dim DR As OdbcDataReader = Nothing

        SqlStr = ""
        SqlStr = "Select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ", tb1.TCD As tb1_TCD"
        SqlStr &= ", tb1.HCD As tb1_HCD"
        SqlStr &= ", tb1.J1501 As tb1_J1501"
        SqlStr &= ", tb1.J1502 As tb1_J1502"
        SqlStr &= ", tb1.J1503 As tb1_J1503"
        SqlStr &= ", tb1.J1504 As tb1_J1504"
        SqlStr &= ", tb1.J1505 As tb1_J1505"
        SqlStr &= ", tb1.J1506 As tb1_J1506"
        SqlStr &= ", tb1.J1508 As tb1_J1508"
        SqlStr &= ", tb1.J1509 As tb1_J1509"

        SqlStr &= " from JISY09F22A As tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture; otherwise
        ' the query is narrowed to a single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with single quotes doubled, so 2010 and 2015 give between
            ' '2010' and '2015'. The prefecture number keeps only its digits and is compared
            ' unquoted, so "1-3" becomes TCD=13.
            SqlStr &= " where " & " tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                      "   and   tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(AddressOf Char.IsDigit).ToArray()) & _
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & _
                      " and TCD=tb1.TCD)" & _
                      "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                      "   and   HCD=tb1.HCD)=1 and " & _
                      " (tb1.HCD<>'901' and " & _
                      "tb1.HCD<>'902' and " & _
                      "tb1.HCD<>'903' and " & _
                      "tb1.HCD<>'904' and " & _
                      "tb1.HCD<>'905' and " & _
                      "tb1.HCD<>'906' and " & _
                      "tb1.HCD<>'907' and " & _
                      "tb1.HCD<>'908' and " & _
                      "tb1.HCD<>'909' and " & _
                      "tb1.HCD<>'910' and " & _
                      "tb1.HCD<>'911' and " & _
                      "tb1.HCD<>'912' and " & _
                      "tb1.HCD<>'913' and " & _
                      "tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch, plus the insurer number reduced to its digits, so "
            ' 05" becomes HCD=05.
            SqlStr &= " where " & " tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                      "   and   tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(AddressOf Char.IsDigit).ToArray()) & _
                      "   and   tb1.HCD=" & New String(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString.Where(AddressOf Char.IsDigit).ToArray()) & _
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & _
                      " and TCD=tb1.TCD)" & _
                      "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                      "   and   HCD=tb1.HCD)=1 and " & _
                      " (tb1.HCD<>'901' and " & _
                      "tb1.HCD<>'902' and " & _
                      "tb1.HCD<>'903' and " & _
                      "tb1.HCD<>'904' and " & _
                      "tb1.HCD<>'905' and " & _
                      "tb1.HCD<>'906' and " & _
                      "tb1.HCD<>'907' and " & _
                      "tb1.HCD<>'908' and " & _
                      "tb1.HCD<>'909' and " & _
                      "tb1.HCD<>'910' and " & _
                      "tb1.HCD<>'911' and " & _
                      "tb1.HCD<>'912' and " & _
                      "tb1.HCD<>'913' and " & _
                      "tb1.HCD<>'914') "
        End If

        DJOY08022F02 = False
        Try
            DR = dbj.ExecuteSql2(SqlStr)
            If DR.HasRows Then
                While DR.Read
                    '事業（H25改正版）
                    Dim tmp_Date As Date = DR.Item("tb1_NENDO")
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only resize the last dimension, so records are indexed by
                    ' OUTCNT in the second index, each with field slots 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is read as a date and cut to a two-digit year, so a year starting
                    ' 2013-04-01 gives "13".
                    JISYFDW(0, OUTCNT) = Date.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(DR.Item("tb1_TCD")).ToString("00")
                    ' Val drops any padding before formatting, so HCD "5" becomes "005", as TCD
                    ' "7" became "07".
                    JISYFDW(2, OUTCNT) = Val(DR.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up in the insurer master by this row's HCD and TCD and written
                    ' as a single digit without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    ' Slot 6 holds 84 spaces; slots 7 to 76 are not set here.
                    JISYFDW(6, OUTCNT) = (New String(" "c, 84))
                    ' Each amount becomes 13 characters: "0" for zero or positive or "-" for
                    ' negative, then the absolute value in 12 digits, so -1234 gives
                    ' "-000000001234" and 5678 gives "0000000005678". Slots 78 to 84 repeat this
                    ' for J1502 to J1506, J1508 and J1509.
                    JISYFDW(77, OUTCNT) = If(DR.Item("tb1_J1501") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(DR.Item("tb1_J1502") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DR.Item("tb1_J1503") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DR.Item("tb1_J1504") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DR.Item("tb1_J1505") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DR.Item("tb1_J1506") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1506"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(DR.Item("tb1_J1508") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1508"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DR.Item("tb1_J1509") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J1509"))).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The method name is prefixed and the original kept as inner exception, so a failure
            ' reaches the caller as an exception rather than as a False result.
            Throw New Exception("DJOY08022F02 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the rows were read fully or an exception interrupted
            ' them.
            If Not DR Is Nothing Then DR.Dispose()

        End Try
        ' True is reached even when the query returns no rows, in which case nothing is appended
        ' and OUTCNT is unchanged.
        DJOY08022F02 = True
    End Function

End Class
