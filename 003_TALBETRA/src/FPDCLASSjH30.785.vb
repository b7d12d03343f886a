' Exports rows of table JISY101 as a fixed-width text file in the Shift_JIS code page. The rows
' are limited to a range of years and one prefecture code, and optionally to one insurer code. The
' query is built first and keeps only rows whose insurer exists in 保険者マスタ, whose 報告マスタ J_FPD flag
' is 1, whose HCD is not 901–914 and whose DIV is 1. Each row becomes one line of 1024 characters:
' a 100-character header, eighteen 13-character signed amounts and 690 trailing spaces. The class
' fields OUTCNT and JISCNT hold this call's line count and a running total across calls, and an
' empty result deletes the file instead of being counted.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    '機能：性質別分類帳出力(交付データ)
    '返り：True(成功),False(失敗)
    Public Function DJOY09012(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""

        '選択した都道府県・保険者の性質別分類帳を求める

        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0211 as tb1_J0211"
        SQL = SQL & ",tb1.J0221 as tb1_J0221"
        SQL = SQL & ",tb1.J0231 as tb1_J0231"
        SQL = SQL & ",tb1.J0232 as tb1_J0232"
        SQL = SQL & ",tb1.J0233 as tb1_J0233"
        SQL = SQL & ",tb1.J0311 as tb1_J0311"
        SQL = SQL & ",tb1.J0321 as tb1_J0321"
        SQL = SQL & ",tb1.J0331 as tb1_J0331"
        SQL = SQL & ",tb1.J0332 as tb1_J0332"
        SQL = SQL & ",tb1.J0333 as tb1_J0333"
        SQL = SQL & ",tb1.J0511 as tb1_J0511"
        SQL = SQL & ",tb1.J0521 as tb1_J0521"
        SQL = SQL & ",tb1.J0531 as tb1_J0531"
        SQL = SQL & ",tb1.J0532 as tb1_J0532"
        SQL = SQL & ",tb1.J0533 as tb1_J0533"
        SQL = SQL & " from JISY101 as tb1 "
        ' An empty insurer code selects every insurer of the prefecture, and any other value also
        ' pins HCD. The year bounds are quoted with single quotes doubled, so BETWEEN compares
        ' them as text. The SQL is built before the Try block, so a non-numeric prefecture or
        ' insurer code throws from SqlIntegerLiteral4 unwrapped and before any file is created.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & _
                " tb1.TCD=" & SqlIntegerLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and  " & _
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                 " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and  " & _
                " tb1.DIV=01"
        Else
            SQL = SQL & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & _
                " tb1.TCD=" & SqlIntegerLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                "  and  " &
                " tb1.HCD=" & SqlIntegerLiteral4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and  " & _
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                 " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and  " & _
                " tb1.DIV=01 "
        End If
        ' Lines come out grouped by prefecture and then by insurer code. The order of years within
        ' one insurer is left to the database.
        SQL = SQL & " ORDER BY TCD ASC , HCD ASC "

        ' A normal return is always True, because every failure leaves through the wrapped
        ' exception thrown in the Catch block.
        DJOY09012 = False
        Dim sr As System.IO.StreamWriter = Nothing
        Try
            Dim e As Encoding = Encoding.GetEncoding(932)
            ' OUTCNT is reset on each call because the Finally block uses it to decide whether to
            ' keep the file.
            OUTCNT = 0
            ' Passing False for append overwrites any existing file at gPATH.
            sr = New System.IO.StreamWriter(gPATH, False, e)
            dr = dbj.ExecuteSql2(SQL)
            ' With no rows nothing is written, OUTCNT stays 0, and the Finally block deletes the
            ' empty file.
            If dr.HasRows Then
                While dr.Read()
                    Dim SEIREKINEN As Date = dr("tb1_NENDO")

                    ' When the insurer master holds a nonzero OLDHCD, that code replaces the
                    ' current HCD in the output. A result of "0" is treated as having no old code.
                    Dim ocd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    If ocd = "0" Then ocd = ""

                    Dim hcds As String = If(ocd <> "", ocd, dr("tb1_HCD"))

                    ' Header layout: 2-digit year, 2-digit prefecture, 3-digit insurer, the
                    ' literal "01", the 6-digit run date (yyMMdd) and a 1-digit DIV. That makes 16
                    ' characters.
                    strOUT = ""
                    'レコード種別
                    strOUT = strOUT & Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    strOUT = strOUT & Val(dr("tb1_TCD")).ToString("00")
                    ' Val turns the code into a number, which is zero-padded to three digits, so
                    ' "5" becomes "005". A code above 999 would widen the line.
                    strOUT = strOUT & Val(hcds).ToString("000")
                    strOUT = strOUT & "01"
                    strOUT = strOUT & Date.Today.ToString("yyMMdd")

                    ' The DIV looked up from the insurer master is written as a single digit. Any
                    ' value of 10 or more would shift every later column.
                    strOUT = strOUT & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' 84 spaces bring the header from 16 to 100 characters.
                    strOUT = strOUT & New String(" "c, 84)

                    '(単位:円)
                    'J0051  前期高齢者納付金・後期高齢者支援金等納付額（人)
                    If dr("tb1_J0051") >= 0 Then
                        ' Every amount takes 13 characters: "0" for zero or positive and "-" for
                        ' negative, followed by the absolute value padded to 12 digits. For
                        ' example, -1234 becomes "-000000001234". Any fraction is rounded away by
                        ' the format.
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    End If

                    'J0061  前期高齢者納付金・後期高齢者支援金等納付額（金額）
                    If dr("tb1_J0061") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    End If

                    'J0071  前期高齢者納付金・後期高齢者支援金等納付額（権利）
                    If dr("tb1_J0071") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    End If

                    'J0211 前期高齢者納付金等．精算金決算額（人)
                    If dr("tb1_J0211") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0211"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0211"))).ToString("000000000000")
                    End If

                    'J0221 前期高齢者納付金等．精算金決算額（金額）
                    If dr("tb1_J0221") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0221"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0221"))).ToString("000000000000")
                    End If

                    'J0231 後期高齢者納付金等．精算金決算額（人)
                    If dr("tb1_J0231") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0231"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0231"))).ToString("000000000000")
                    End If

                    'J0232 後期高齢者納付金等．精算金決算額（金額）
                    If dr("tb1_J0232") >= 0 Then
                        ' This amount is multiplied by 100000000 before formatting, so a stored
                        ' 0.25 is written as "0000025000000".
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0232") * 100000000)).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0232") * 100000000)).ToString("000000000000")
                    End If

                    'J0233 後期高齢者納付金等．精算金決算額（権利）
                    If dr("tb1_J0233") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0233"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0233"))).ToString("000000000000")
                    End If

                    'J0311 後期高齢者医療制度．事務費拠出金決算額（人)
                    If dr("tb1_J0311") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0311"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0311"))).ToString("000000000000")
                    End If

                    'J0321  後期高齢者医療制度．事務費拠出金決算額（金額）
                    If dr("tb1_J0321") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0321"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0321"))).ToString("000000000000")
                    End If

                    'J0331 国民健康保険団体連合会運営費拠出金決算額（人)
                    If dr("tb1_J0331") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0331"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0331"))).ToString("000000000000")
                    End If

                    'J0332  国民健康保険団体連合会運営費拠出金決算額（金額）
                    If dr("tb1_J0332") >= 0 Then
                        ' Scaled by 100000000 the same way as J0232.
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0332") * 100000000)).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0332") * 100000000)).ToString("000000000000")
                    End If

                    'J0333 国民健康保険団体連合会運営費拠出金決算額（権利)
                    If dr("tb1_J0333") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0333"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0333"))).ToString("000000000000")
                    End If

                    'J0511  診療側給付金Ⅰ決算額（人)
                    If dr("tb1_J0511") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0511"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0511"))).ToString("000000000000")
                    End If

                    'J0521 診療側給付金Ⅰ決算額（金額）
                    If dr("tb1_J0521") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0521"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0521"))).ToString("000000000000")
                    End If

                    'J0531
                    If dr("tb1_J0531") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0531"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0531"))).ToString("000000000000")
                    End If

                    'J0532
                    If dr("tb1_J0532") >= 0 Then
                        ' Scaled by 100000000 the same way as J0232.
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0532") * 100000000)).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0532") * 100000000)).ToString("000000000000")
                    End If

                    'J0533
                    If dr("tb1_J0533") >= 0 Then
                        strOUT = strOUT & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0533"))).ToString("000000000000")
                    Else
                        strOUT = strOUT & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0533"))).ToString("000000000000")
                    End If

                    ' 100 header characters plus 18 amounts × 13 gives 334. The 690 spaces pad the
                    ' line to 1024 characters.
                    strOUT = strOUT & New String(" "c, 690)

                    ' vbNewLine is CR+LF, and every character is ASCII, so each record takes 1026
                    ' bytes in the file.
                    strOUT = strOUT & vbNewLine
                    sr.Write(strOUT)
                    ' Counted only after the line has been handed to the writer.
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sr.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException for the caller.
            Throw New Exception("DJOY09012 " & ex.Message, ex)
        Finally
            ' The writer has to be released before the deletion below, because an open handle
            ' would block File.Delete.
            If sr IsNot Nothing Then sr.Dispose()
            ' This runs whether or not an exception occurred. A file with no lines is removed, and
            ' otherwise this call's count is added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file decision, and only if ExecuteSql2
            ' returned one.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Reached only when the Try block finishes without an exception.
        DJOY09012 = True

    End Function

    ''' <summary>
    ''' Turns a code into the canonical digits of a Long so that only integer text enters the SQL.
    ''' NumberStyles.Integer allows surrounding spaces and a leading sign, so " 07" becomes "7".
    ''' Empty, non-numeric or out-of-range input throws instead of returning.
    ''' </summary>
    Private Shared Function SqlIntegerLiteral4(ByVal value As String) As String
        Return Long.Parse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture) _
            .ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
