' Builds fixed-width output rows in the JISYFDW array from JISY08F21B records with DIV 35, one
' array column per matching NENDO, TCD and HCD. DJOY07026F08 selects the base rows for a NENDO
' range and a TCD, optionally narrowed to one HCD. For each base row it runs two follow-up lookups
' on the same keys: the DIV 36 row of JISY08F21B and the JISY08F22B row. Base, follow-up and
' JISY08F22B values fill separate slot ranges of that column, and each numeric value is written as
' a sign character plus twelve digits. ToSqlInteger checks the numeric codes before they are
' spliced into the SQL text.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column per qualifying base row, continuing from the current OUTCNT, so
    ''' earlier columns are kept between calls. Returns True when it completes; any query or
    ''' conversion failure comes out as an exception instead.
    ''' </summary>
    Public Function DJOY07026F08(ByVal g開始年度 As String, ByVal g終了年度 As String, _
    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odr As OdbcDataReader = Nothing
        Dim odr2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F21B As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ covers every HCD under the TCD; otherwise tb1.HCD must equal it.
        ' Both branches keep only DIV 35 rows whose HCD/TCD pair exists in 保険者マスタ, whose 報告マスタ
        ' J_FPD is 1, and whose HCD is not '901' through '914'. Year bounds are quoted with single
        ' quotes doubled. ToSqlInteger runs here, before the Try, so a non-numeric code throws an
        ' unwrapped ArgumentException and no query is sent.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                 & "   and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") _
                 & "  and   tb1.DIV=35" _
       & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
   & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                 & "   and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") _
                 & "   and   tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") _
                & "   and   tb1.DIV=35" _
       & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
   & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try
            ' Only the assignment after the Try block sets the result to True.
            DJOY07026F08 = False

            odr = dbj.ExecuteSql2(strSQL)
            If odr.HasRows = True Then
                Do Until odr.Read() <> True

                    ' The reader value is cast to Date and then formatted as yyyy/MM/dd, so both
                    ' follow-up queries compare NENDO as that literal text.
                    Dim DateWk As Date = CType(odr("tb1_NENDO"), Date)
                    strSQL2 = ""
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 += " FROM JISY08F21B As t1"
                    strSQL2 += " WHERE " _
                & " t1.NENDO='" & DateWk.ToString("yyyy/MM/dd") & "'" _
                & " AND t1.TCD=" & odr("tb1_TCD") _
                & " AND t1.HCD=" & odr("tb1_HCD")
                    ' 1+35 evaluates to 36 in SQL, so this fetches the companion DIV 36 row for
                    ' the same keys rather than the base row again.
                    strSQL2 += " AND t1.DIV=1+35"

                    ' Releases the reader from the previous iteration before the variable is
                    ' replaced. The Finally block disposes whichever reader is left last.
                    If odr2 IsNot Nothing Then odr2.Dispose()
                    odr2 = dbj.ExecuteSql2(strSQL2)
                    ' vf holds ten slots, 0 to 9; the loop below fills only slots 0 to 8.
                    Dim vf(9) As String
                    For k As Integer = 0 To 8
                        ' Because 0 Mod 10 is 0, only slots 1 to 8 get the "0" default, and vf(0)
                        ' stays Nothing unless the lookup supplies it.
                        If k Mod 10 <> 0 Then vf(k) = "0"
                    Next
                    ' Only the first matching row is read. A missing row or a NULL column leaves
                    ' that slot at its default, so the numeric fields below format as zero.
                    If odr2.HasRows = True AndAlso odr2.Read() Then

                        If IsDBNull(odr2("t1_J0001")) <> True Then vf(0) = odr2("t1_J0001")
                        If IsDBNull(odr2("t1_J0011")) <> True Then vf(1) = odr2("t1_J0011")
                        If IsDBNull(odr2("t1_J0012")) <> True Then vf(2) = odr2("t1_J0012")
                        If IsDBNull(odr2("t1_J0013")) <> True Then vf(3) = odr2("t1_J0013")
                        If IsDBNull(odr2("t1_J0014")) <> True Then vf(4) = odr2("t1_J0014")
                        If IsDBNull(odr2("t1_J0015")) <> True Then vf(5) = odr2("t1_J0015")
                        If IsDBNull(odr2("t1_J0017")) <> True Then vf(6) = odr2("t1_J0017")
                        If IsDBNull(odr2("t1_J0018")) <> True Then vf(7) = odr2("t1_J0018")
                        If IsDBNull(odr2("t1_J0019")) <> True Then vf(8) = odr2("t1_J0019")

                    End If

                    strSQL2 = ""
                    strSQL2 += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    ' No DIV condition applies to JISY08F22B; the first row for the keys is taken.
                    strSQL2 += " FROM JISY08F22B As t1"
                    strSQL2 += " WHERE " _
                & " t1.NENDO='" & DateWk.ToString("yyyy/MM/dd") & "'" _
                & " AND t1.TCD=" & odr("tb1_TCD") _
                & " AND t1.HCD=" & odr("tb1_HCD")

                    If odr2 IsNot Nothing Then odr2.Dispose()
                    odr2 = dbj.ExecuteSql2(strSQL2)
                    ' All seven used slots, 0 to 6, default to "0" so an absent row or NULL column
                    ' yields zero fields.
                    Dim sumf(7) As String
                    For k As Integer = 0 To 6
                        sumf(k) = "0"
                    Next
                    If odr2.HasRows = True AndAlso odr2.Read() Then

                        If IsDBNull(odr2("t1_J4501")) <> True Then sumf(0) = odr2("t1_J4501")
                        If IsDBNull(odr2("t1_J4502")) <> True Then sumf(1) = odr2("t1_J4502")
                        If IsDBNull(odr2("t1_J4503")) <> True Then sumf(2) = odr2("t1_J4503")
                        If IsDBNull(odr2("t1_J4504")) <> True Then sumf(3) = odr2("t1_J4504")
                        If IsDBNull(odr2("t1_J4505")) <> True Then sumf(4) = odr2("t1_J4505")
                        If IsDBNull(odr2("t1_J4508")) <> True Then sumf(5) = odr2("t1_J4508")
                        If IsDBNull(odr2("t1_J4509")) <> True Then sumf(6) = odr2("t1_J4509")

                    End If

                    Dim vf0 As String = vf(0)
                    Dim vf1 As String = vf(1)
                    Dim vf2 As String = vf(2)
                    Dim vf3 As String = vf(3)
                    Dim vf4 As String = vf(4)
                    Dim vf5 As String = vf(5)
                    Dim vf6 As String = vf(6)
                    Dim vf7 As String = vf(7)
                    Dim vf8 As String = vf(8)
                    Dim sumf0 As String = sumf(0)
                    Dim sumf1 As String = sumf(1)
                    Dim sumf2 As String = sumf(2)
                    Dim sumf3 As String = sumf(3)
                    Dim sumf4 As String = sumf(4)
                    Dim sumf5 As String = sumf(5)
                    Dim sumf6 As String = sumf(6)

                    ' ReDim Preserve may only change the last dimension, so the 201 slots per row
                    ' stay fixed while OUTCNT grows by one and earlier columns survive.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO, for example 2021/04/01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(CType(odr("tb1_NENDO"), String)).ToString("yy")
                    ' Val then "00" zero-pads the code, for example 5 gives "05"; the HCD below
                    ' pads to three digits the same way.
                    JISYFDW(1, OUTCNT) = Val(odr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(odr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"

                    ' Today's date, so the same data produces a different value on a different run
                    ' day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV of the matching 保険者マスタ entry, reduced to a whole number by Val and the
                    ' "0" format.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odr("tb1_HCD") & " and TCD=" & odr("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Pads J0001 with spaces until LenB reports 10. A value already at 10 or more
                    ' is copied unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(CType(odr("tb1_J0001"), String)) < 10, odr("tb1_J0001") & New String(" "c, 10 - LenB(CType(odr("tb1_J0001"), String))), odr("tb1_J0001"))
                    ' Each numeric slot is a sign character plus the absolute value in twelve
                    ' digits: 567 gives "0000000000567", and -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(odr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(odr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(odr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(odr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(odr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, for example 0.12345 becomes
                    ' 12345, written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(odr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(odr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(odr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odr("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 and 85 to 92 mirror 47 and 77 to 84, but they take their values
                    ' from the DIV 36 row.
                    JISYFDW(48, OUTCNT) = If(LenB(vf0) < 10, vf0 & New String(" "c, 10 - LenB(vf0)), vf0)
                    JISYFDW(85, OUTCNT) = If(vf1 >= 0, "0" & Math.Abs(Decimal.Parse(vf1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(vf2 >= 0, "0" & Math.Abs(Decimal.Parse(vf2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(vf3 >= 0, "0" & Math.Abs(Decimal.Parse(vf3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(vf4 >= 0, "0" & Math.Abs(Decimal.Parse(vf4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(vf5 >= 0, "0" & Math.Abs(Decimal.Parse(vf5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf5)).ToString("000000000000"))
                    ' The same 100000 scaling as slot 82 applies to the DIV 36 counterpart of
                    ' J0017.
                    JISYFDW(90, OUTCNT) = If(vf6 >= 0, "0" & Math.Abs(Decimal.Parse(vf6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(vf7 >= 0, "0" & Math.Abs(Decimal.Parse(vf7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(vf8 >= 0, "0" & Math.Abs(Decimal.Parse(vf8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vf8)).ToString("000000000000"))

                    ' Slots 93 to 99 hold the seven JISY08F22B values in select order, J4501
                    ' through J4509.
                    JISYFDW(93, OUTCNT) = If(sumf0 >= 0, "0" & Math.Abs(Decimal.Parse(sumf0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf0)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(sumf1 >= 0, "0" & Math.Abs(Decimal.Parse(sumf1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf1)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(sumf2 >= 0, "0" & Math.Abs(Decimal.Parse(sumf2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(sumf3 >= 0, "0" & Math.Abs(Decimal.Parse(sumf3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(sumf4 >= 0, "0" & Math.Abs(Decimal.Parse(sumf4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(sumf5 >= 0, "0" & Math.Abs(Decimal.Parse(sumf5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf5)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(sumf6 >= 0, "0" & Math.Abs(Decimal.Parse(sumf6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sumf6)).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one.
            Throw New Exception("DJOY07026F08 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so neither reader stays open after the method
            ' exits.
            If odr2 IsNot Nothing Then odr2.Dispose()

            If Not (odr Is Nothing) Then
                odr.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped, so a caller never receives False.
        DJOY07026F08 = True
    End Function

    ''' <summary>
    ''' Parses with invariant culture and NumberStyles.Integer, which accepts surrounding whitespace
    ''' and a leading sign. The result is the canonical text, for example " 013" gives "13", so only
    ''' digits and a sign reach the SQL.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As String, ByVal name As String) As String
        Dim n As Long
        If Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            ' Empty, fractional or out-of-range input fails the parse, and the parameter name is
            ' attached to the exception.
            Throw New ArgumentException("Not an integer value.", name)
        End If
        Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
