' Reads JISY09F32 rows for a range of NENDO values and one TCD, optionally narrowed to one HCD,
' and appends each row as a new record in the shared JISYFDW array. The shared counter OUTCNT is
' incremented per row, so records from earlier calls are kept and new ones follow them. Each
' record holds zero-padded header fields, a space block and eight signed 13-character amount
' fields.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class FPDCLASSjH30

    Function DJOY08031F02(g開始年度 As String, g終了年度 As String, _
 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) _
 As Boolean

        Dim DR As OdbcDataReader = Nothing

        Dim wSqlSelect As String = ""


        ' The selected columns are aliased with a tb1_ prefix, and the reader loop below reads
        ' them by those alias names.
        wSqlSelect = "Select "
        wSqlSelect &= " tb1.NENDO As tb1_NENDO"
        wSqlSelect &= ", tb1.TCD As tb1_TCD"
        wSqlSelect &= ", tb1.HCD As tb1_HCD"
        wSqlSelect &= ", tb1.J1501 As tb1_J1501"
        wSqlSelect &= ", tb1.J1502 As tb1_J1502"
        wSqlSelect &= ", tb1.J1503 As tb1_J1503"
        wSqlSelect &= ", tb1.J1504 As tb1_J1504"
        wSqlSelect &= ", tb1.J1505 As tb1_J1505"
        wSqlSelect &= ", tb1.J1506 As tb1_J1506"
        wSqlSelect &= ", tb1.J1508 As tb1_J1508"
        wSqlSelect &= ", tb1.J1509 As tb1_J1509"

        wSqlSelect &= " from JISY09F32 As tb1 "

        ' With an empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, every HCD under the TCD is read. It must have a matching row
        ' in 保険者マスタ and a 報告マスタ J_FPD equal to 1, and HCD values 901 through 914 are left out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            wSqlSelect &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & "   and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & "   and   HCD=tb1.HCD)=1 " _
                & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, with tb1.HCD also pinned to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
            wSqlSelect &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                & "   and   tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & "   and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & "   and   HCD=tb1.HCD)=1 " _
                & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Any failure is rethrown, so a call that returns always yields True, including when no
        ' rows match and OUTCNT stays unchanged.
        DJOY08031F02 = False
        Try

            DR = dbj.ExecuteSql2(wSqlSelect)

            If DR.HasRows Then

                Do While DR.Read

                    Dim h_D開始年月日 As Date = DR("tb1_NENDO")

                    OUTCNT += 1

                    ' ReDim Preserve can only grow the last dimension, so slots 0 to 200 stay
                    ' fixed per record and only the record count grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' NENDO is parsed as a date and cut to a two-digit year.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(DR("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to two digits, for example 7 becomes "07". HCD below is padded
                    ' to three digits, for example 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(DR("tb1_TCD")).ToString("00")

                    JISYFDW(2, OUTCNT) = Val(DR("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "02"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ for this row's HCD and TCD and written as one
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR("tb1_HCD") & " and TCD=" & DR("tb1_TCD"))).ToString("0")

                    JISYFDW(6, OUTCNT) = Space(84)


                    ' データの設定
                    JISYFDW(77, OUTCNT) = If(DR("tb1_J1501") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1501"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1501"))).ToString("000000000000"))
                    ' Each amount is written as a sign character, "0" or "-", followed by the
                    ' absolute value in 12 digits. For example, -1234 becomes "-000000001234" and
                    ' 56 becomes "0000000000056".
                    JISYFDW(78, OUTCNT) = If(DR("tb1_J1502") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1502"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DR("tb1_J1503") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1503"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DR("tb1_J1504") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1504"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DR("tb1_J1505") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DR("tb1_J1506") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1506"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1506"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(DR("tb1_J1508") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1508"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1508"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DR("tb1_J1509") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J1509"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J1509"))).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY08031F02 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop finishes or throws.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        DJOY08031F02 = True

    End Function

End Class
