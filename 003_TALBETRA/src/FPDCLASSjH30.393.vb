' Reads yearly rows from table JISY07032 for one prefecture code, and optionally one insurer code,
' over a range of years. Each row becomes one new column of the shared two-dimensional array
' JISYFDW, with the shared counter OUTCNT advanced to match. Each column holds fixed-width text:
' header fields at indexes 0–6, four space-padded text fields at 47–50, and 13-character signed
' numbers at 77–102. OUTCNT and JISYFDW are not reset here, so repeated calls keep appending after
' earlier results.
Option Explicit On
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years are compared as quoted text with single quotes doubled. Both codes
    ''' pass through Val, so they are compared as numbers: "07" becomes 7, and text that is not a
    ''' number becomes 0. An empty insurer code selects every insurer that passes the other filters.
    ''' </summary>
    Public Function DJOY060323(ByVal g開始年度 As String, ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by these
        ' aliases, so a renamed alias must be renamed in both places.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J3021 As tb1_J3021"
        strSQL += ", tb1.J3031 As tb1_J3031"
        strSQL += ", tb1.J300101 As tb1_J300101"
        strSQL += ", tb1.J304101 As tb1_J304101"
        strSQL += ", tb1.J304201 As tb1_J304201"
        strSQL += ", tb1.J304401 As tb1_J304401"
        strSQL += ", tb1.J304501 As tb1_J304501"
        strSQL += ", tb1.J304701 As tb1_J304701"
        strSQL += ", tb1.J304801 As tb1_J304801"
        strSQL += ", tb1.J300102 As tb1_J300102"
        strSQL += ", tb1.J304102 As tb1_J304102"
        strSQL += ", tb1.J304202 As tb1_J304202"
        strSQL += ", tb1.J304402 As tb1_J304402"
        strSQL += ", tb1.J304502 As tb1_J304502"
        strSQL += ", tb1.J304702 As tb1_J304702"
        strSQL += ", tb1.J304802 As tb1_J304802"
        strSQL += ", tb1.J300103 As tb1_J300103"
        strSQL += ", tb1.J304103 As tb1_J304103"
        strSQL += ", tb1.J304203 As tb1_J304203"
        strSQL += ", tb1.J304403 As tb1_J304403"
        strSQL += ", tb1.J304503 As tb1_J304503"
        strSQL += ", tb1.J304703 As tb1_J304703"
        strSQL += ", tb1.J304803 As tb1_J304803"
        strSQL += ", tb1.J300104 As tb1_J300104"
        strSQL += ", tb1.J304104 As tb1_J304104"
        strSQL += ", tb1.J304204 As tb1_J304204"
        strSQL += ", tb1.J304404 As tb1_J304404"
        strSQL += ", tb1.J304504 As tb1_J304504"
        strSQL += ", tb1.J304704 As tb1_J304704"
        strSQL += ", tb1.J304804 As tb1_J304804"
        strSQL += " from JISY07032 As tb1 "
        ' Rows are kept only when the insurer exists in 保険者マスタ, its 報告マスタ J_FPD equals 1, its HCD
        ' is not 901 through 914, and DIV is 01. If no 報告マスタ row exists, the comparison yields
        ' NULL in SQL and the row is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " &
                              " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and " &
                              " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                              "and" &
                              "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                              " " &
                              "and" &
                              "   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                              "  and   HCD=tb1.HCD)=1 and " &
                              " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                              "  and " &
                              "  tb1.DIV=01"
        Else
            ' This is the same filter set as the other branch, plus an exact numeric match on HCD.
            strSQL = strSQL & " where " &
                              " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and " &
                              " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                              "  and" &
                              "   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                              "and" &
                              "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                              " " &
                              "and" &
                              "   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                              "  and   HCD=tb1.HCD)=1 and " &
                              " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                              "  and " &
                              "  tb1.DIV=01 "
        End If

        ' The result stays False only until EXITPATH is reached; any failure is rethrown instead
        ' of returning False.
        DJOY060323 = False
        Try
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, neither OUTCNT nor JISYFDW changes, and the function still
            ' returns True.
            If dbReader.HasRows = True Then
                Do While dbReader.Read
                    Dim w_datNENDO As Date
                    w_datNENDO = dbReader("tb1_NENDO")

                    ' OUTCNT is raised before the resize, so each row lands at the new count.
                    ' Starting from 0, the first row fills column 1 and column 0 is never written
                    ' here. ReDim Preserve can grow only the last dimension, which is why rows run
                    ' along the second index while field slots stay fixed at 0–200.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)

                    ' NENDO must parse as a date, and only its two-digit year is kept: 2023-04-01
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to 2 digits and HCD to 3 digits, so TCD 7 gives "07" and HCD
                    ' 45 gives "045".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' This field is the run date, not a stored value, so the same data gives
                    ' different output on different days.
                    JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")
                    ' DIV is read from 保険者マスタ by the row's HCD and TCD, inserted unquoted. Val
                    ' turns the result into a number, formatted with at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a fixed 84-space filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Signed 13-character layout: a sign character, then the absolute value padded
                    ' to 12 digits. A value of 1234 gives "0000000001234", and -1234 gives
                    ' "-000000001234". The format has no decimal places, so no fraction is shown.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000"))
                    ' The value is padded with spaces until LenB reaches 10. A value whose LenB is
                    ' 10 or more is stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J300101")) < 10, dbReader("tb1_J300101") & New String(" ", 10 - LenB(dbReader("tb1_J300101"))), dbReader("tb1_J300101"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J304101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J304201") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304201"))).ToString("000000000000"))
                    ' The J3044 fields are scaled by 100000 before formatting and always get a "0"
                    ' prefix from their absolute value, so a negative value loses its sign. For
                    ' example, 1.5 becomes 150000, stored as "0000000150000".
                    JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304401") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J304501") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J304701") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304701"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J304801") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304801"))).ToString("000000000000"))

                    ' The second group follows the same layout. Group n (1–4) puts its text field
                    ' at 46+n and its six numbers at 79+6(n-1) through 84+6(n-1).
                    JISYFDW(48, OUTCNT) = If(LenB(dbReader("tb1_J300102")) < 10, dbReader("tb1_J300102") & New String(" ", 10 - LenB(dbReader("tb1_J300102"))), dbReader("tb1_J300102"))
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J304102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dbReader("tb1_J304202") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304202"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304402") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J304502") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dbReader("tb1_J304702") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304702"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J304802") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304802"))).ToString("000000000000"))

                    ' The third group fills text slot 49 and numeric slots 91–96.
                    JISYFDW(49, OUTCNT) = If(LenB(dbReader("tb1_J300103")) < 10, dbReader("tb1_J300103") & New String(" ", 10 - LenB(dbReader("tb1_J300103"))), dbReader("tb1_J300103"))
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J304103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dbReader("tb1_J304203") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304203"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304403") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J304503") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dbReader("tb1_J304703") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304703"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J304803") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304803"))).ToString("000000000000"))


                    ' The fourth group fills text slot 50 and numeric slots 97–102, the highest
                    ' slot this function writes.
                    JISYFDW(50, OUTCNT) = If(LenB(dbReader("tb1_J300104")) < 10, dbReader("tb1_J300104") & New String(" ", 10 - LenB(dbReader("tb1_J300104"))), dbReader("tb1_J300104"))
                    JISYFDW(97, OUTCNT) = If(dbReader("tb1_J304104") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dbReader("tb1_J304204") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304204"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304404") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(100, OUTCNT) = If(dbReader("tb1_J304504") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dbReader("tb1_J304704") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304704"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dbReader("tb1_J304804") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304804"))).ToString("000000000000"))

                Loop
            End If
            ' Leaving the Try by GoTo still runs Finally first, so the reader is disposed before
            ' True is returned.
            GoTo EXITPATH
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception for tracing.
            Throw New Exception("DJOY060323 " & ex.Message, ex)
        Finally
            ' dbReader stays Nothing if ExecuteSql2 throws, so the check prevents a second error
            ' from hiding the first.
            If Not dbReader Is Nothing Then dbReader.Dispose()
        End Try

EXITPATH:
        ' This point is reached only when reading finishes without an exception, whether or not
        ' any rows matched.
        DJOY060323 = True

    End Function

End Class
