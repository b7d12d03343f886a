' Builds fixed-layout output records from the yearly rows of JISY08F21A. DJOY07025F08 selects the
' DIV 35 rows for a year range and a gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, optionally narrowed to one gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For
' each of those rows it looks up the DIV 36 row of the same table and the JISY08F22A row with the
' same NENDO, TCD and HCD. Each result becomes one record in the class-level array JISYFDW, which
' grows through the class-level counter OUTCNT, so repeated calls append after earlier ones. Text
' becomes space-padded slots and numbers become 13-character signed, zero-padded strings. The two
' Shared helpers check caller input before it is spliced into the main query.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row has been appended. Any failure is rethrown as a wrapped
    ''' exception, so a caller never actually receives the False set at the start. The year bounds
    ''' go into quoted literals, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be plain digits because
    ''' they are placed in the query unquoted.
    ''' </summary>
    Public Function DJOY07025F08(
      g開始年度 As String,
        g終了年度 As String,
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' RS1 walks the main selection. RS2 is reused for both per-row lookups; it is disposed
        ' before each reuse and again in Finally.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim RS2 As Odbc.OdbcDataReader = Nothing
        Dim SQL1 As String = ""
        Dim SQL2 As String = ""

        SQL1 = "Select "
        SQL1 += " tb1.NENDO As tb1_NENDO"
        SQL1 += ", tb1.TCD As tb1_TCD"
        SQL1 += ", tb1.HCD As tb1_HCD"
        SQL1 += ", tb1.J0001 As tb1_J0001"
        SQL1 += ", tb1.J0011 As tb1_J0011"
        SQL1 += ", tb1.J0012 As tb1_J0012"
        SQL1 += ", tb1.J0013 As tb1_J0013"
        SQL1 += ", tb1.J0014 As tb1_J0014"
        SQL1 += ", tb1.J0015 As tb1_J0015"
        SQL1 += ", tb1.J0017 As tb1_J0017"
        SQL1 += ", tb1.J0018 As tb1_J0018"
        SQL1 += ", tb1.J0019 As tb1_J0019"
        SQL1 += ", tb1.NENDO  As tb1_NENDO "
        SQL1 += ", tb1.TCD  As tb1_TCD "
        SQL1 += ", tb1.HCD  As tb1_HCD "
        SQL1 += " from JISY08F21A As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes this branch and covers every HCD for the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ;
        ' Nothing also counts, because VB compares Nothing equal to "". Both branches keep only
        ' DIV 35 rows that meet three conditions: their HCD/TCD pair exists in 保険者マスタ, their 報告マスタ
        ' row has J_FPD = 1, and their HCD is not '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The mix of + and & still joins plain text, because & binds looser than + and every +
            ' operand here is a String. A numeric operand placed in a + piece would instead be
            ' tried as addition.
            SQL1 = SQL1 _
                + " where " _
                + " tb1.NENDO between '" + SqlTextLiteral4(g開始年度) + "' and '" + SqlTextLiteral4(g終了年度) + "' " _
                + "  and " _
                + "  tb1.TCD=" + SqlNumericCode2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) + " " _
                + " and " _
                + "  tb1.DIV=" & 35 _
                & " and " _
                + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                + " and " _
                + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                + "  and " _
                + "  HCD=tb1.HCD)=" & 1 & " and " _
                + " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" _
                + " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                + " tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' SqlNumericCode2 trims and digit-checks the value, so " 12 " becomes 12 and "A1"
            ' throws ArgumentException before any query runs.
            SQL1 = SQL1 _
                 + " where " _
                 + " tb1.NENDO between '" & SqlTextLiteral4(g開始年度) & "' and '" & SqlTextLiteral4(g終了年度) & "' " _
                 + "  and " _
                 + "  tb1.TCD=" + SqlNumericCode2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                 + "  and " _
                 + "  tb1.HCD=" + SqlNumericCode2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                 + "  and " _
                 + "  tb1.DIV=" & 35 _
                 & " and " _
                 + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 + " and " _
                 + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                + "  and " _
                 + "  HCD=tb1.HCD)=" & 1 & " and " _
                 + " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" _
                + " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                + " tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        DJOY07025F08 = False

        Try

            ' The OdbcDataReader is forward-only, so each main row is fully handled inside the
            ' loop before Read moves on.
            RS1 = dbj.ExecuteSql2(SQL1)

            ' With no rows the loop is skipped; the method still returns True and adds nothing to
            ' JISYFDW.
            If RS1.HasRows Then

                Do Until RS1.Read = False

                    ' TNENDO keys both lookups. In ToString("yyyy/MM/dd") the / is replaced by the
                    ' current culture's date separator, so the literal sent depends on that
                    ' setting.
                    Dim TNENDO As Date = RS1("tb1_NENDO")

                    SQL2 = ""
                    SQL2 += "SELECT t1.J0001 As t1_J0001"
                    SQL2 += ",t1.J0011 As t1_J0011"
                    SQL2 += ",t1.J0012 As t1_J0012"
                    SQL2 += ",t1.J0013 As t1_J0013"
                    SQL2 += ",t1.J0014 As t1_J0014"
                    SQL2 += ",t1.J0015 As t1_J0015"
                    SQL2 += ",t1.J0017 As t1_J0017"
                    SQL2 += ",t1.J0018 As t1_J0018"
                    SQL2 += ",t1.J0019 As t1_J0019"
                    SQL2 += " FROM JISY08F21A As t1"
                    SQL2 += " WHERE " _
                          + " t1.NENDO='" & TNENDO.ToString("yyyy/MM/dd") & "'" _
                          + " AND t1.TCD=" & RS1("tb1_TCD") _
                          & " AND t1.HCD=" & RS1("tb1_HCD")

                    ' This lookup reads the DIV 36 row of the same table for the same NENDO, TCD
                    ' and HCD.
                    SQL2 += " AND t1.DIV=1+35"
                    ' Disposing the previous reader before reassigning keeps at most one lookup
                    ' reader open alongside RS1.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SQL2)
                    ' Index 0 is J0001, 1 to 5 are J0011 to J0015, and 6 to 8 are J0017 to J0019.
                    ' Entries 0 and 6 are not preset to "0" by the loop below.
                    Dim TW1(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        TW1(k) = "0"
                    Next

                    ' Only the first matching row is read. A null column leaves its TW1 entry at
                    ' its start value.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        If Not IsDBNull(RS2("t1_J0001")) Then TW1(0) = RS2("t1_J0001")
                        If Not IsDBNull(RS2("t1_J0011")) Then TW1(1) = RS2("t1_J0011")
                        If Not IsDBNull(RS2("t1_J0012")) Then TW1(2) = RS2("t1_J0012")
                        If Not IsDBNull(RS2("t1_J0013")) Then TW1(3) = RS2("t1_J0013")
                        If Not IsDBNull(RS2("t1_J0014")) Then TW1(4) = RS2("t1_J0014")
                        If Not IsDBNull(RS2("t1_J0015")) Then TW1(5) = RS2("t1_J0015")
                        If Not IsDBNull(RS2("t1_J0017")) Then TW1(6) = RS2("t1_J0017")
                        If Not IsDBNull(RS2("t1_J0018")) Then TW1(7) = RS2("t1_J0018")
                        If Not IsDBNull(RS2("t1_J0019")) Then TW1(8) = RS2("t1_J0019")
                    End If

                    SQL2 = ""
                    SQL2 += "SELECT t1.J4501 As t1_J4501"
                    SQL2 += ",t1.J4502 As t1_J4502"
                    SQL2 += ",t1.J4503 As t1_J4503"
                    SQL2 += ",t1.J4504 As t1_J4504"
                    SQL2 += ",t1.J4505 As t1_J4505"
                    SQL2 += ",t1.J4508 As t1_J4508"
                    SQL2 += ",t1.J4509 As t1_J4509"
                    ' This lookup has no DIV filter, so whichever JISY08F22A row the reader
                    ' returns first for the key is used.
                    SQL2 += " FROM JISY08F22A As t1"
                    SQL2 += " WHERE " _
                            + " t1.NENDO='" & TNENDO.ToString("yyyy/MM/dd") & "'" _
                            + " AND t1.TCD=" & RS1("tb1_TCD") _
                            & " AND t1.HCD=" & RS1("tb1_HCD")
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SQL2)
                    ' Index 0 to 4 are J4501 to J4505, 5 is J4508 and 6 is J4509. All start at
                    ' "0", so a missing row yields zeros.
                    Dim TW2(7) As String
                    For k As Integer = 0 To 6
                        TW2(k) = "0"
                    Next

                    ' Only the first matching JISY08F22A row is read. A null column leaves its TW2
                    ' entry at its start value.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        If Not IsDBNull(RS2("t1_J4501")) Then TW2(0) = RS2("t1_J4501")
                        If Not IsDBNull(RS2("t1_J4502")) Then TW2(1) = RS2("t1_J4502")
                        If Not IsDBNull(RS2("t1_J4503")) Then TW2(2) = RS2("t1_J4503")
                        If Not IsDBNull(RS2("t1_J4504")) Then TW2(3) = RS2("t1_J4504")
                        If Not IsDBNull(RS2("t1_J4505")) Then TW2(4) = RS2("t1_J4505")
                        If Not IsDBNull(RS2("t1_J4508")) Then TW2(5) = RS2("t1_J4508")
                        If Not IsDBNull(RS2("t1_J4509")) Then TW2(6) = RS2("t1_J4509")
                    End If

                    Dim TW1_0 As String = TW1(0)
                    Dim TW1_1 As String = TW1(1)
                    Dim TW1_2 As String = TW1(2)
                    Dim TW1_3 As String = TW1(3)
                    Dim TW1_4 As String = TW1(4)
                    Dim TW1_5 As String = TW1(5)
                    Dim TW1_6 As String = TW1(6)
                    Dim TW1_7 As String = TW1(7)
                    Dim TW1_8 As String = TW1(8)

                    Dim TW2_0 As String = TW2(0)
                    Dim TW2_1 As String = TW2(1)
                    Dim TW2_2 As String = TW2(2)
                    Dim TW2_3 As String = TW2(3)
                    Dim TW2_4 As String = TW2(4)
                    Dim TW2_5 As String = TW2(5)
                    Dim TW2_6 As String = TW2(6)

                    ' OUTCNT is not reset here, so each new record lands after whatever earlier
                    ' calls added. ReDim Preserve can only grow the last dimension, which is why
                    ' records are indexed by the second dimension and the 201 field slots stay
                    ' fixed.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slots 0 to 6 form the header: two-digit year of NENDO, TCD padded to two
                    ' digits, HCD padded to three, the constant "08", today's date as yyMMdd, DIV
                    ' from 保険者マスタ, and 84 spaces. A code of 7 gives "07" in slot 1 and "007" in
                    ' slot 2.
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(RS1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(RS1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Val reads the leading number of what Refer2 returns for this HCD/TCD pair,
                    ' so a non-numeric result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' A value shorter than 10 by LenB is padded on the right with spaces up to 10;
                    ' a longer value passes through unchanged rather than being cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS1("tb1_J0001")) < 10,
                        RS1("tb1_J0001") & New String(" "c, 10 - LenB(RS1("tb1_J0001"))),
                         RS1("tb1_J0001"))

                    ' Each amount becomes a sign character, "0" for zero or more and "-"
                    ' otherwise, followed by the absolute value as 12 zero-padded digits. For
                    ' example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format rounds off any fraction, and a value needing more than 12 digits
                    ' lengthens the string.
                    JISYFDW(77, OUTCNT) = If(RS1("tb1_J0011") >= 0,
                                   "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0011"))).ToString("000000000000"),
                                   "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS1("tb1_J0012") >= 0,
                                   "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0012"))).ToString("000000000000"),
                                   "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS1("tb1_J0013") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0013"))).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS1("tb1_J0014") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0014"))).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS1("tb1_J0015") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0015"))).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, turning five decimal places
                    ' into whole digits: 0.12345 becomes 12345 and is written "0000000012345".
                    JISYFDW(82, OUTCNT) = If(RS1("tb1_J0017") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0017") * 100000)).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(RS1("tb1_J0018") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0018"))).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS1("tb1_J0019") >= 0,
                                    "0" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0019"))).ToString("000000000000"),
                                    "-" & System.Math.Abs(Decimal.Parse(RS1("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 and 85 to 92 repeat the layout of slots 47 and 77 to 84, using the
                    ' DIV 36 lookup instead. Those values arrive as strings, so CDbl supplies the
                    ' sign test, and slot 90 scales by 100000 like slot 82.
                    JISYFDW(48, OUTCNT) = If(LenB(TW1_0) < 10,
                        TW1_0 & New String(" "c, 10 - LenB(TW1_0)),
                         TW1_0)
                    JISYFDW(85, OUTCNT) = If(CDbl(TW1_1) >= 0,
                                   "0" & System.Math.Abs(Decimal.Parse(TW1_1)).ToString("000000000000"),
                                   "-" & System.Math.Abs(Decimal.Parse(TW1_1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(TW1_2) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_2)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(TW1_3) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_3)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(TW1_4) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_4)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(TW1_5) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_5)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(TW1_6) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(CDbl(TW1_6) * 100000)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(CDbl(TW1_6) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(TW1_7) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_7)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(TW1_8) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW1_8)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW1_8)).ToString("000000000000"))

                    ' Slots 93 to 99 hold the seven JISY08F22A amounts in TW2 order with the same
                    ' 13-character signing. When no row was found, each slot reads
                    ' "0000000000000".
                    JISYFDW(93, OUTCNT) = If(CDbl(TW2_0) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_0)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_0)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(TW2_1) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_1)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_1)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(TW2_2) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_2)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(TW2_3) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_3)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(TW2_4) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_4)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(TW2_5) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_5)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_5)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(TW2_6) >= 0,
                                "0" & System.Math.Abs(Decimal.Parse(TW2_6)).ToString("000000000000"),
                                "-" & System.Math.Abs(Decimal.Parse(TW2_6)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as
            ' InnerException, so a caller can tell which extraction raised it.
            Throw New Exception("DJOY07025F08 " + ex.Message, ex)
        Finally
            ' Finally runs on success and failure alike, releasing the last lookup reader before
            ' the main one.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS1 IsNot Nothing Then RS1.Dispose()
        End Try

        DJOY07025F08 = True

    End Function

    ''' <summary>
    ''' Prepares a value for use inside single quotes. Nothing becomes an empty string, any
    ''' backslash is rejected with ArgumentException, and each single quote is doubled, so "20'20"
    ''' becomes "20''20".
    ''' </summary>
    Private Shared Function SqlTextLiteral4(value As String) As String
        If value Is Nothing Then Return ""
        If value.Contains("\") Then Throw New ArgumentException("Invalid value: " & value)
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts only ASCII digits after trimming and returns the trimmed text for unquoted use. " 13
    ''' " gives "13", while Nothing, blanks, "-1" or "1.5" throw ArgumentException.
    ''' </summary>
    Private Shared Function SqlNumericCode2(value As String) As String
        Dim v As String = If(value, "").Trim()
        If v.Length = 0 Then Throw New ArgumentException("Invalid code: " & value)
        For Each c As Char In v
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("Invalid code: " & value)
        Next
        Return v
    End Function

End Class
