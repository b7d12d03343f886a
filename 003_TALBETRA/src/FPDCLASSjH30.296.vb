' Reads yearly amount rows from the JISNC13 table for one prefecture code, optionally for one
' insurer code, and lays each row out as a fixed-width record in the shared JISYFDW array. OUTCNT
' holds the index of the last filled record, and callers read both after a True return. For every
' row, header fields fill slots 0 to 6 and twenty-four signed amounts fill slots 77 to 100. Each
' row also makes one extra Refer2 lookup for the insurer's DIV value.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing.Image
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as text in a BETWEEN clause. The prefecture and insurer codes
    ''' go through Val, so non-numeric text becomes 0. An empty insurer code selects the
    ''' all-insurers query.
    ''' </summary>
    Public Function DJON0C031(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' -1 means no records. Each row read raises it by one, so after the loop it is the last
        ' valid record index; for example, 3 rows leave OUTCNT = 2.
        OUTCNT = -1

        ' Records sit in the second dimension because ReDim Preserve can only grow the last one,
        ' while the 201 slots per record stay fixed. With no rows the array keeps this single
        ' empty record.
        ReDim JISYFDW(200, 0)

        ''ヘッダー部---------------------------------------------------------
        sql = "Select "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J1011 As tb1_J1011"
        sql &= ", tb1.J1012 As tb1_J1012"
        sql &= ", tb1.J1013 As tb1_J1013"
        sql &= ", tb1.J1021 As tb1_J1021"
        sql &= ", tb1.J1022 As tb1_J1022"
        sql &= ", tb1.J1023 As tb1_J1023"
        sql &= ", tb1.J1031 As tb1_J1031"
        sql &= ", tb1.J1032 As tb1_J1032"
        sql &= ", tb1.J1033 As tb1_J1033"
        sql &= ", tb1.J1041 As tb1_J1041"
        sql &= ", tb1.J1042 As tb1_J1042"
        sql &= ", tb1.J1043 As tb1_J1043"
        sql &= ", tb1.J1051 As tb1_J1051"
        sql &= ", tb1.J1052 As tb1_J1052"
        sql &= ", tb1.J1053 As tb1_J1053"
        sql &= ", tb1.J1061 As tb1_J1061"
        sql &= ", tb1.J1062 As tb1_J1062"
        sql &= ", tb1.J1063 As tb1_J1063"
        sql &= ", tb1.J1071 As tb1_J1071"
        sql &= ", tb1.J1072 As tb1_J1072"
        sql &= ", tb1.J1073 As tb1_J1073"
        sql &= ", tb1.J1081 As tb1_J1081"
        sql &= ", tb1.J1082 As tb1_J1082"
        sql &= ", tb1.J1083 As tb1_J1083"

        sql &= " from JISNC13 As tb1 "
        ' Both branches apply the same filters: the year range, the prefecture, an insurer that
        ' exists in 保険者マスタ for the same prefecture, a J_FPD flag of 1 in 報告マスタ, and insurer codes
        ' other than 0, 888 and 999. The else branch also pins a single insurer code.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql &= " where " & " " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
         & "  and " & " " _
         & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
         & "and  " _
         & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" _
         & " and TCD=tb1.TCD) " _
         & " and  " _
         & " (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
         & "   and  " _
         & " HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>000 " & "and tb1.HCD<>888 " & "and tb1.HCD<>999)"


        Else
            sql &= " where " & " " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
         & "  and" & " " _
         & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
         & "  and" & " " _
         & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
         & "and   " _
         & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" _
         & " and TCD=tb1.TCD) " _
         & " and  " _
         & " (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
         & "   and  " _
         & " HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>000 " & "and tb1.HCD<>888 " & "and tb1.HCD<>999) "


        End If

        DJON0C031 = False
        Try
            ' Any failure here or in the row loop, such as an unparsable date or amount, is
            ' rethrown below with the method name prefixed.
            ODR = dbj.ExecuteSql2(sql)
            If (ODR.HasRows) Then

                Do While ODR.Read

                    Dim w_開始年月, w_有効年月, w_開始年度, w_有効年度 As Date

                    w_開始年度 = ODR!tb1_NENDO

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO must parse as a date, and only its two-digit year is kept.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(ODR!tb1_NENDO).ToString("yy")
                    ' Codes are zero-padded to fixed widths; for example, TCD 7 becomes "07" and
                    ' HCD 45 becomes "045".
                    JISYFDW(1, OUTCNT) = Val(ODR!tb1_TCD).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(ODR!tb1_HCD).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' Refer2 is filtered by this row's own codes. Val turns its result into a
                    ' number, so an empty or non-numeric DIV is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ODR!tb1_HCD & " and TCD=" & ODR!tb1_TCD)).ToString("0")
                    ' Slot 6 is a filler of 84 spaces. Slots 7 to 76 are not written here and stay
                    ' Nothing.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Each amount becomes 13 characters: "0" for zero or positive or "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, -1234
                    ' gives "-000000001234" and 500 gives "0000000000500". The 24 columns map in
                    ' select order to slots 77 through 100.
                    JISYFDW(77, OUTCNT) = If(ODR!tb1_J1011 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1011)).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(ODR!tb1_J1012 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1012)).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(ODR!tb1_J1013 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1013)).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(ODR!tb1_J1021 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1021)).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(ODR!tb1_J1022 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1022)).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(ODR!tb1_J1023 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1023)).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(ODR!tb1_J1031 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1031)).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(ODR!tb1_J1032 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1032)).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(ODR!tb1_J1033 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1033)).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = If(ODR!tb1_J1041 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1041)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(ODR!tb1_J1042 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1042)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(ODR!tb1_J1043 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1043)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(ODR!tb1_J1051 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1051)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(ODR!tb1_J1052 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1052)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(ODR!tb1_J1053 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1053)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(ODR!tb1_J1061 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1061)).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(ODR!tb1_J1062 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1062)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(ODR!tb1_J1063 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1063)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(ODR!tb1_J1071 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1071)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(ODR!tb1_J1072 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1072)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(ODR!tb1_J1073 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1073)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(ODR!tb1_J1081 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1081)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(ODR!tb1_J1082 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1082)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(ODR!tb1_J1083 >= 0, "0", "-") & Math.Abs(Decimal.Parse(ODR!tb1_J1083)).ToString("000000000000")

                Loop

            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, so the caller sees which method
            ' failed without losing the first stack.
            Throw New Exception("DJON0C031 " & ex.Message, ex)

        Finally
            ' Runs on success and on error, so the reader is closed whichever way the method
            ' exits.
            If ODR IsNot Nothing Then
                ODR.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, including when the query returned no rows, in
        ' which case OUTCNT is still -1.
        DJON0C031 = True
    End Function

End Class
