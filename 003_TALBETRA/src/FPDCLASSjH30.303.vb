' Exports rows of JISNC2 for a range of NENDO values and one TCD, optionally narrowed to one HCD,
' as fixed-width Shift_JIS text lines, one line per row. DJON0C0B builds the query, reads the rows
' through dbj.ExecuteSql2, looks up extra values per row with Refer and Refer2, and writes each
' line to the file at gPATH. It shares class state: OUTCNT counts the lines written by the current
' call, and JISCNT accumulates those counts across calls. An output file left with zero lines,
' including after a failure, is deleted in the Finally block.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True whenever it returns normally; any failure is rethrown rather than reported
    ''' through the result. The year bounds are compared as quoted string literals, while the TCD
    ''' and HCD arguments pass through Val, so non-numeric text becomes 0 and only numbers reach the
    ''' SQL.
    ''' </summary>
    Public Function DJON0C0B(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                    ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean = False
        Dim DREADER11 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim OUTDATA As String = ""
        Dim sw As System.IO.StreamWriter = Nothing

        ' The 25 value columns J0011 to J0055 are aliased with a tb1_ prefix, and the write loop
        ' reads them by these aliases, so renaming one here needs the same change below.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0014 as tb1_J0014"
        SQL += ",tb1.J0015 as tb1_J0015"


        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0022 as tb1_J0022"
        SQL += ",tb1.J0023 as tb1_J0023"
        SQL += ",tb1.J0024 as tb1_J0024"
        SQL += ",tb1.J0025 as tb1_J0025"

        SQL += ",tb1.J0031 as tb1_J0031"
        SQL += ",tb1.J0032 as tb1_J0032"
        SQL += ",tb1.J0033 as tb1_J0033"
        SQL += ",tb1.J0034 as tb1_J0034"
        SQL += ",tb1.J0035 as tb1_J0035"

        SQL += ",tb1.J0041 as tb1_J0041"
        SQL += ",tb1.J0042 as tb1_J0042"
        SQL += ",tb1.J0043 as tb1_J0043"
        SQL += ",tb1.J0044 as tb1_J0044"
        SQL += ",tb1.J0045 as tb1_J0045"

        SQL += ",tb1.J0051 as tb1_J0051"
        SQL += ",tb1.J0052 as tb1_J0052"
        SQL += ",tb1.J0053 as tb1_J0053"
        SQL += ",tb1.J0054 as tb1_J0054"
        SQL += ",tb1.J0055 as tb1_J0055"


        SQL += " from JISNC2 as tb1 "
        ' Both branches share the same filters: the NENDO range, the TCD, a matching row in 保険者マスタ
        ' for the same HCD and TCD, J_FPD equal to 1 in 報告マスタ for that pair, and HCD not 0, 888 or
        ' 999. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD; otherwise only the HCD equal to its Val is
        ' kept. Doubling single quotes keeps a quote in a year argument from ending the literal
        ' early.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            SQL += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If
        ' Rows come out grouped by TCD and then HCD, which fixes the line order in the file.
        SQL += " ORDER BY TCD ASC , HCD ASC "
        Try
            Dim cEncoding As System.Text.Encoding
            cEncoding = System.Text.Encoding.GetEncoding(932) 'Shift_JIS
            ' Passing False for append means an existing file at gPATH is overwritten, not
            ' extended.
            sw = New System.IO.StreamWriter(gPATH, False, cEncoding)
            ' Reset on each call so that the Finally block sees only the lines written by this
            ' call.
            OUTCNT = 0
            ' The returned reader stays open through the loop and is disposed in the Finally
            ' block.
            DREADER11 = dbj.ExecuteSql2(SQL)

            Dim ret As String = ""
            ' When the query returns no rows, nothing is written and OUTCNT stays 0, so the empty
            ' file is removed in Finally.
            If DREADER11.HasRows Then
                While DREADER11.Read

                    Dim tb1_NENDO As DateTime = CDate(DREADER11("tb1_NENDO"))

                    ' The OLDHCD value for this row's HCD and TCD in 保険者マスタ, as returned by Refer;
                    ' a result of "0" is treated the same as no value.
                    Dim w保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & DREADER11("tb1_HCD") & " and TCD=" & DREADER11("tb1_TCD"))
                    If w保険者番号 = "0" Then w保険者番号 = ""
                    ' Falls back to the row's own HCD when there is no OLDHCD, so the insurer
                    ' field below is never blank.
                    Dim w保険者番号6桁 As String = If(w保険者番号 <> "", w保険者番号, DREADER11("tb1_HCD"))

                    'DIV情報
                    OUTDATA = ""
                    ' The line starts with a 100-character block when the insurer number has three
                    ' digits and DIV one: the two-digit year of NENDO, two-digit TCD, three-digit
                    ' insurer number, the constant 01, today's date as yyMMdd, one DIV digit and
                    ' 84 spaces. For example NENDO in 2021, TCD 7 and HCD 12 begin the line with
                    ' 21, 07, 012 and then 01.
                    OUTDATA = OUTDATA & DateTime.Parse(DREADER11("tb1_NENDO")).ToString("yy")
                    OUTDATA = OUTDATA & Val(DREADER11("tb1_TCD")).ToString("00")
                    ' The "000" format only pads: 12 becomes 012, while a longer number such as
                    ' 123456 is written in full and widens the line.
                    OUTDATA = OUTDATA & Val(w保険者番号6桁).ToString("000")
                    OUTDATA = OUTDATA & "01"
                    OUTDATA = OUTDATA & Date.Today.ToString("yyMMdd")
                    ' DIV is formatted with "0", so a DIV of 3 writes the single character 3, and
                    ' an empty or non-numeric result from Refer2 becomes 0 through Val.
                    OUTDATA = OUTDATA & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DREADER11("tb1_HCD") & " and TCD=" & DREADER11("tb1_TCD"))).ToString("0")
                    OUTDATA = OUTDATA & Space(84)

                    'J0011
                    'J0012
                    'J0013
                    'J0014
                    'J0015

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0011") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0011"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0011"))).ToString("000000000000"))
                    ' Each of the 25 value fields, J0011 before this one through J0055, takes 13
                    ' characters: a sign character, 0 for zero or positive and - for negative,
                    ' followed by the absolute value padded to 12 digits. For example 1234 becomes
                    ' 0000000001234 and -56 becomes -000000000056; a fractional value is rounded
                    ' to a whole number by the format.
                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0012") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0012"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0012"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0013") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0013"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0013"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0014") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0014"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0014"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0015") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0015"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0015"))).ToString("000000000000"))

                    'J0021
                    'J0022
                    'J0023
                    'J0024
                    'J0025

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0021") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0021"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0021"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0022") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0022"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0022"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0023") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0023"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0023"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0024") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0024"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0024"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0025") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0025"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0025"))).ToString("000000000000"))

                    'J0031
                    'J0032
                    'J0033
                    'J0034
                    'J0035

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0031") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0031"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0031"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0032") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0032"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0032"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0033") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0033"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0033"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0034") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0034"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0034"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0035") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0035"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0035"))).ToString("000000000000"))

                    'J0041
                    'J0042
                    'J0043
                    'J0044
                    'J0045

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0041") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0041"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0041"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0042") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0042"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0042"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0043") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0043"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0043"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0044") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0044"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0044"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0045") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0045"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0045"))).ToString("000000000000"))

                    'J0051
                    'J0052
                    'J0053
                    'J0054
                    'J0055

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0051") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0051"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0051"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0052") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0052"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0052"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0053") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0053"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0053"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0054") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0054"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0054"))).ToString("000000000000"))

                    OUTDATA = OUTDATA & If(DREADER11("tb1_J0055") >= 0,
                    "0" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0055"))).ToString("000000000000"),
                    "-" & Math.Abs(Decimal.Parse(DREADER11("tb1_J0055"))).ToString("000000000000"))

                    ' After 100 + 25 × 13 = 325 characters, this padding brings each line to 1024
                    ' characters before the line break.
                    OUTDATA = OUTDATA & Space(599)
                    ' Lines end with CR LF whatever the platform.
                    OUTDATA = OUTDATA & vbCrLf

                    sw.Write(OUTDATA)
                    ' Incremented only after the write returns, so OUTCNT matches the number of
                    ' lines passed to the writer.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the file before the Finally block checks OUTCNT; the second
            ' Close there has no further effect on an already closed writer.
            sw.Close()

        Catch ex As Exception
            ' Zeroing OUTCNT makes the Finally block delete a partly written file and keeps the
            ' failed call from adding anything to JISCNT.
            OUTCNT = 0
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJON0C0B " & ex.Message, ex)
        Finally

            ' This runs even after an exception. When no record was written, or an exception
            ' occurred, including when the
            ' query returned no rows, the file is deleted. Otherwise the count is added to JISCNT,
            ' which is never reset here and so totals across calls.
            If sw IsNot Nothing Then
                sw.Close()
            End If
            ' With OUTCNT at 0 but no file present, the Else branch runs and adds 0 to JISCNT,
            ' leaving it unchanged.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file has been closed and either deleted or
            ' counted.
            If DREADER11 IsNot Nothing Then
                DREADER11.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so r is never returned while still False.
        r = True
        Return r

    End Function

End Class
