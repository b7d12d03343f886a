' Builds export rows from table JISY07011 for a range of years and one prefecture code, optionally
' narrowed to one insurer code, and writes them as padded text into the two-dimensional array
' JISYFDW. DJOY06011105 runs one main query, then for each row a second query on JISY07012 to
' fetch one more amount, and puts each value in a fixed column index. SqlNumber7 checks the code
' arguments before they are pasted into the SQL text. OUTCNT and JISYFDW are not declared here, so
' rows from each call are added after whatever those already hold. Option Strict Off is what lets
' reader values be compared with 0 and converted without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Partial Public Class FPDCLASSjH30

    'エクスポートデータ作成
    Public Function DJOY06011105(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean

        ' Set to True only after the whole loop finishes; any failure leaves the method by an
        ' exception instead.
        Dim DJOY06011105Ret As Boolean
        Dim DJOY06011105dbread As OdbcDataReader = Nothing
        ' Reader for the per-row JISY07012 lookup. It is declared outside the loop so it can be
        ' disposed on the next pass and again in Finally.
        Dim DJOY06011105dbread2 As OdbcDataReader = Nothing
        Dim DJOY06011105SQL As String = ""
        Dim SQL As String = ""

        ''出力データ収集
        DJOY06011105SQL = "Select "
        ' Every column gets a tb1_ alias, and the loop reads values back only by those aliases, so
        ' renaming an alias here means changing the matching reader call below.
        DJOY06011105SQL += " tb1.NENDO As tb1_NENDO"
        DJOY06011105SQL += ", tb1.TCD As tb1_TCD"
        DJOY06011105SQL += ", tb1.HCD As tb1_HCD"
        DJOY06011105SQL += ", tb1.J1321 As tb1_J1321"
        DJOY06011105SQL += ", tb1.J1331 As tb1_J1331"
        DJOY06011105SQL += ", tb1.J134101 As tb1_J134101"
        DJOY06011105SQL += ", tb1.J134501 As tb1_J134501"
        DJOY06011105SQL += ", tb1.J134102 As tb1_J134102"
        DJOY06011105SQL += ", tb1.J134502 As tb1_J134502"
        DJOY06011105SQL += ", tb1.J134103 As tb1_J134103"
        DJOY06011105SQL += ", tb1.J134503 As tb1_J134503"
        DJOY06011105SQL += ", tb1.J134104 As tb1_J134104"
        DJOY06011105SQL += ", tb1.J134504 As tb1_J134504"
        DJOY06011105SQL += ", tb1.J134105 As tb1_J134105"
        DJOY06011105SQL += ", tb1.J134505 As tb1_J134505"
        DJOY06011105SQL += ", tb1.J134106 As tb1_J134106"
        DJOY06011105SQL += ", tb1.J134506 As tb1_J134506"
        DJOY06011105SQL += ", tb1.J134107 As tb1_J134107"
        DJOY06011105SQL += ", tb1.J134507 As tb1_J134507"
        DJOY06011105SQL += ", tb1.J134108 As tb1_J134108"
        DJOY06011105SQL += ", tb1.J134508 As tb1_J134508"
        DJOY06011105SQL += ", tb1.J134109 As tb1_J134109"
        DJOY06011105SQL += ", tb1.J134509 As tb1_J134509"
        DJOY06011105SQL += ", tb1.NENDO  As tb1_NENDO "
        DJOY06011105SQL += ", tb1.TCD  As tb1_TCD "
        DJOY06011105SQL += ", tb1.HCD  As tb1_HCD "
        DJOY06011105SQL += ", tb1.J1501 As tb1_J1501"
        DJOY06011105SQL += ", tb1.J1505 As tb1_J1505"
        DJOY06011105SQL += ", tb1.J1511 As tb1_J1511"
        DJOY06011105SQL += ", tb1.J1515 As tb1_J1515"
        DJOY06011105SQL += " from JISY07011 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. Otherwise the next branch
        ' adds tb1.HCD as a filter. The two WHERE clauses differ only in that filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are quoted with single quotes doubled. Codes go through SqlNumber7, so a
            ' non-numeric code throws before any query runs. Rows must also exist in 保険者マスタ and
            ' have J_FPD=1 in 報告マスタ. Insurer codes 901 to 914 are excluded, and only the requested
            ' DIV is kept.
            DJOY06011105SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & SqlNumber7(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.DIV=" & gDIV
        Else
            DJOY06011105SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & SqlNumber7(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and  " & " tb1.HCD=" & SqlNumber7(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.DIV=" & gDIV
        End If

        DJOY06011105Ret = False

        Try
            'クエリ実行
            DJOY06011105dbread = dbj.ExecuteSql2(DJOY06011105SQL)
            ' With no matching rows nothing is appended, OUTCNT is unchanged, and the method still
            ' returns True.
            If DJOY06011105dbread.HasRows Then
                While DJOY06011105dbread.Read()

                    ' The year value is kept as a DateTime so it can be formatted as yyyy/MM/dd to
                    ' match NENDO in JISY07012.
                    Dim DJOY06011105NENDO As DateTime = DJOY06011105dbread("tb1_NENDO")
                    SQL = ""
                    SQL += "SELECT t1.J1491 As t1_J1491"
                    SQL += " FROM JISY07012 As t1"
                    SQL += " WHERE " & " t1.NENDO='" & DJOY06011105NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DJOY06011105dbread("tb1_TCD") & " AND t1.HCD=" & DJOY06011105dbread("tb1_HCD")
                    SQL += " AND t1.DIV=" & gDIV
                    ' Each pass opens a new reader. Disposing the previous one here stops the
                    ' readers from every earlier row staying open until Finally.
                    If DJOY06011105dbread2 IsNot Nothing Then DJOY06011105dbread2.Dispose()
                    DJOY06011105dbread2 = dbj.ExecuteSql2(SQL)
                    ' tb2(0) stays "0" when JISY07012 has no matching row or J1491 is NULL.
                    Dim tb2(1) As String
                    tb2(0) = "0"

                    ' Only the first matching JISY07012 row is used. Any others are ignored.
                    If DJOY06011105dbread2.HasRows AndAlso DJOY06011105dbread2.Read() Then
                        If IsDBNull(DJOY06011105dbread2("t1_J1491")) = False Then
                            tb2(0) = DJOY06011105dbread2("t1_J1491")
                        End If
                    End If

                    Dim 繰越未済額 As String = tb2(0)
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, so the first stays at 201
                    ' slots (0 to 200). Row OUTCNT becomes the new last row, with existing rows
                    ' kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The value is turned into text and parsed again, and only the last two digits
                    ' of the year are written.
                    JISYFDW(0, OUTCNT) = Date.Parse(DJOY06011105dbread("tb1_NENDO")).ToString("yy")
                    ' Val gives a Double, which is zero-padded, so a prefecture code of 7 becomes
                    ' "07". The next line pads the insurer code to three digits, so 12 becomes
                    ' "012".
                    JISYFDW(1, OUTCNT) = Val(DJOY06011105dbread("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(DJOY06011105dbread("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ by HCD and TCD. It is written as a
                    ' single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DJOY06011105dbread("tb1_HCD") & " and TCD=" & DJOY06011105dbread("tb1_TCD"))).ToString("0")
                    ' Column 6 is filled with 84 spaces. Columns 7 to 76 are not set by this
                    ' method.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)
                    ' Each amount becomes 13 characters: a sign character ("0" when zero or more,
                    ' "-" when negative) followed by the absolute value padded to 12 digits. So
                    ' 1500 gives "0000000001500" and -1500 gives "-000000001500". The same pattern
                    ' is repeated through column 101.
                    JISYFDW(77, OUTCNT) = If(DJOY06011105dbread("tb1_J1321") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1321"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(DJOY06011105dbread("tb1_J1331") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1331"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DJOY06011105dbread("tb1_J134101") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DJOY06011105dbread("tb1_J134501") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134501"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DJOY06011105dbread("tb1_J134102") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134102"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DJOY06011105dbread("tb1_J134502") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134502"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(DJOY06011105dbread("tb1_J134103") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134103"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DJOY06011105dbread("tb1_J134503") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134503"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(DJOY06011105dbread("tb1_J134104") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134104"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(DJOY06011105dbread("tb1_J134504") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134504"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(DJOY06011105dbread("tb1_J134105") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134105"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(DJOY06011105dbread("tb1_J134505") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134505"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(DJOY06011105dbread("tb1_J134106") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134106"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(DJOY06011105dbread("tb1_J134506") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134506"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(DJOY06011105dbread("tb1_J134107") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134107"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(DJOY06011105dbread("tb1_J134507") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134507"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(DJOY06011105dbread("tb1_J134108") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134108"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(DJOY06011105dbread("tb1_J134508") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134508"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(DJOY06011105dbread("tb1_J134109") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134109"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(DJOY06011105dbread("tb1_J134509") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J134509"))).ToString("000000000000"))
                    ' 繰越未済額 is a String, so the comparison with 0 relies on late-bound conversion.
                    ' With no JISY07012 value it stays "0" and the column becomes "0000000000000".
                    JISYFDW(97, OUTCNT) = If(繰越未済額 >= 0, "0" & Math.Abs(Decimal.Parse(繰越未済額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(繰越未済額)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(DJOY06011105dbread("tb1_J1501") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1501"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(DJOY06011105dbread("tb1_J1505") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1505"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(DJOY06011105dbread("tb1_J1511") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1511"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(DJOY06011105dbread("tb1_J1515") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY06011105dbread("tb1_J1515"))).ToString("000000000000"))
                End While
            End If
        Catch ex As System.Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner exception. The Finally block still disposes both readers before the exception
            ' reaches the caller.
            Throw New System.Exception("DJOY06011105 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one it was opened under.
            If DJOY06011105dbread2 IsNot Nothing Then DJOY06011105dbread2.Dispose()
            ''クエリー閉じる
            If DJOY06011105dbread IsNot Nothing Then
                DJOY06011105dbread.Dispose()
            End If

        End Try

        ' Reached only when no exception was raised, so callers find failures by catching, not by
        ' checking for False.
        DJOY06011105Ret = True
        Return DJOY06011105Ret
    End Function

    ''' <summary>
    ''' Used only to check codes before they are joined into SQL text unquoted. For example, " 13 "
    ''' returns "13", while "13a" or an empty string throws ArgumentException.
    ''' </summary>
    Private Shared Function SqlNumber7(ByVal value As String) As String
        ' Trimming comes before the pattern test, so surrounding spaces are accepted and removed.
        ' A Nothing value fails at the ToString call with NullReferenceException.
        Dim text As String = value.ToString().Trim()
        ' An optional leading minus followed by one or more digits is the only form accepted.
        ' Decimal points, signs after the digits and spaces inside the value are rejected.
        If Not Regex.IsMatch(text, "^-?[0-9]+$") Then
            Throw New System.ArgumentException("Invalid numeric code: " & value)
        End If
        Return text
    End Function

End Class
