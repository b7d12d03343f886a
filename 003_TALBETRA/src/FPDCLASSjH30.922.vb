' Exports the JISY12 rows for one prefecture and a span of years to a fixed-width Shift JIS text
' file, one 1024-character line per row. The method builds a filtered SQL query and runs it
' through dbj.ExecuteSql2. For each row it looks up the insurer's OLDHCD and DIV with Refer and
' Refer2, writes the line, and counts it in OUTCNT. When it finishes, it either deletes an empty
' file or adds this call's count to the running total JISCNT.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True when the export finishes; any failure is rethrown with the method name in
    ''' front, so callers get an exception rather than a False result.
    ''' </summary>
    Public Function DJOY1120(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so that Finally can dispose it whether or not the query ran.
        Dim readJY12 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim WDATA As String = ""

        ' The order of this select list does not fix the file layout; the layout comes from the
        ' order in which the Write loop appends the columns, and that order differs from this one.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0222 as tb1_J0222"
        strSQL = strSQL & ",tb1.J0301 as tb1_J0301"
        strSQL = strSQL & ",tb1.J0302 as tb1_J0302"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0144 as tb1_J0144"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0501 as tb1_J0501"
        strSQL = strSQL & ",tb1.J0502 as tb1_J0502"
        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0512 as tb1_J0512"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0522 as tb1_J0522"
        strSQL = strSQL & ",tb1.J0524 as tb1_J0524"
        strSQL = strSQL & ",tb1.J0525 as tb1_J0525"
        strSQL = strSQL & " from JISY12 as tb1 "
        ' The two branches differ only in the extra HCD filter used when an insurer number is
        ' given. Quotes in the year bounds are doubled. The prefecture and insurer inputs go
        ' through Val, so "12a" becomes 12. Both branches keep a row only when all of these hold:
        ' the insurer exists in 保険者マスタ for the same TCD, its 報告マスタ J_FPD equals 1, HCD is not 901
        ' to 914, and DIV is 01. If 報告マスタ has no row, the subquery yields NULL and the row is
        ' dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                             & "  and " _
                             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                             & "and " _
                             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                             & " " _
                             & "and " _
                             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             & " and   HCD=tb1.HCD)=1" _
                             & " and " _
                             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                             & " and tb1.DIV = 01"
        Else
            strSQL = strSQL & " where " _
                             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                             & "  and " _
                             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                             & "  and " _
                             & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                             & "and " _
                             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                             & " " _
                             & "and " _
                             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             & " and   HCD=tb1.HCD)=1" _
                             & " and " _
                             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                             & " and tb1.DIV = 01"
        End If

        ' Sorting by TCD and then HCD groups the output lines by prefecture and then by insurer.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "

        DJOY1120 = False

        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift JIS. Every character written below is a digit, a minus sign
            ' or a space, so each one takes one byte and the character counts equal the byte
            ' counts.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            ' Reset before the file is opened, so the check in Finally sees only the lines written
            ' by this call.
            OUTCNT = 0
            ' The False argument overwrites any existing file at gPATH instead of appending to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            readJY12 = dbj.ExecuteSql2(strSQL)

            ' With no rows, nothing is written, OUTCNT stays 0, and Finally deletes the empty
            ' file.
            If readJY12.HasRows Then
                Do While readJY12.Read

                    Dim wNENDO As Date = readJY12!tb1_NENDO
                    Dim NENDO As String = DateTime.Parse(readJY12!tb1_NENDO).ToString("yy")
                    Dim TCD As String = Val(readJY12!tb1_TCD).ToString("00")
                    ' An OLDHCD of "0" is treated as having no old code. For example, OLDHCD "0"
                    ' with tb1_HCD 45 falls back to 45, which then becomes "045".
                    Dim HCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & readJY12!tb1_HCD & " and TCD=" & readJY12!tb1_TCD)
                    If HCD = "0" Then
                        HCD = ""
                    End If
                    Dim wHCD As String = If(HCD <> "", HCD, readJY12!tb1_HCD)
                    ' The "000" format pads to three digits, so 7 becomes "007"; a value of 1000
                    ' or more would give four digits.
                    Dim CHCD As String = Val(wHCD).ToString("000")
                    Dim nowdate As String = Date.Today.ToString("yyMMdd")
                    Dim DIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readJY12!tb1_HCD & " and TCD=" & readJY12!tb1_TCD)).ToString("0")

                    ' Header layout: 2-digit year, 2-digit TCD, 3-digit HCD, the literal "01", the
                    ' 6-digit run date and a 1-digit DIV. With the 84 spaces that follow, this
                    ' comes to 2+2+3+2+6+1+84 = 100 characters.
                    WDATA = ""
                    ' DateTime.Parse uses the current culture. A NENDO that parses to a date in
                    ' 2021 gives "21".
                    WDATA = WDATA & DateTime.Parse(readJY12!tb1_NENDO).ToString("yy")
                    WDATA = WDATA & Val(readJY12!tb1_TCD).ToString("00")
                    WDATA = WDATA & Val(wHCD).ToString("000")
                    WDATA = WDATA & "01"
                    WDATA = WDATA & Date.Today.ToString("yyMMdd")
                    ' Refer2 is queried again here, and the "0" format gives one digit only while
                    ' DIV stays below 10.
                    WDATA = WDATA & Val(Refer2("保険者マスタ", "DIV", "HCD=" & readJY12!tb1_HCD & " and TCD=" & readJY12!tb1_TCD)).ToString("0")
                    WDATA = WDATA & New String(" ", 84) 'ダミー

                    ' Each amount takes 13 characters: a sign character ("0" when zero or
                    ' positive, "-" when negative) followed by the absolute value zero-padded to
                    ' 12 digits. For example, -1234 becomes "-000000001234" and 56 becomes
                    ' "0000000000056". The format drops any fraction by rounding, and a magnitude
                    ' of 10^12 or more gives extra digits and lengthens the line.
                    WDATA = WDATA & If(readJY12!tb1_J0091 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0091)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0091)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0092 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0092)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0092)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0101 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0101)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0101)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0102 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0102)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0102)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0111 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0111)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0111)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0112 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0112)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0112)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0114 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0114)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0114)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0115 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0115)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0115)).ToString("000000000000").ToString())
                    ' From here on, the column order (J0161/J0162, then J0221/J0222, then
                    ' J0181...) sets the field positions in the file, so reordering these lines
                    ' moves the fields.
                    WDATA = WDATA & If(readJY12!tb1_J0161 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0161)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0161)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0162 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0162)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0162)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0221 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0221)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0221)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0222 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0222)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0222)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0181 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0181)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0181)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0182 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0182)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0182)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0184 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0184)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0184)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0185 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0185)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0185)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0121 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0121)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0121)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0122 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0122)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0122)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0301 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0301)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0301)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0302 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0302)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0302)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0141 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0141)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0141)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0142 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0142)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0142)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0144 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0144)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0144)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0145 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0145)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0145)).ToString("000000000000").ToString())
                    ' The 32 amount fields, including this block, take 32 × 13 = 416 characters
                    ' after the 100-character header.
                    WDATA = WDATA & If(readJY12!tb1_J0501 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0501)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0501)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0502 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0502)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0502)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0511 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0511)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0511)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0512 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0512)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0512)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0521 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0521)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0521)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0522 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0522)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0522)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0524 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0524)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0524)).ToString("000000000000").ToString())
                    WDATA = WDATA & If(readJY12!tb1_J0525 >= 0, "0" + Math.Abs(Decimal.Parse(readJY12!tb1_J0525)).ToString("000000000000").ToString(), "-" + Math.Abs(Decimal.Parse(readJY12!tb1_J0525)).ToString("000000000000").ToString())

                    ' These 508 trailing spaces bring each record to 100 + 416 + 508 = 1024
                    ' characters before the line break.
                    WDATA = WDATA & New String(" ", 508) 'ダミー

                    ' The line ending is appended by hand because the line goes out through Write
                    ' rather than WriteLine.
                    WDATA += ControlChars.CrLf

                    sw.Write(WDATA)

                    ' Counts written lines; Finally reads this to decide whether to keep or delete
                    ' the file.
                    OUTCNT += 1

                Loop
            End If

            ' Closing here flushes the buffered text on the normal path; the Dispose in Finally
            ' also covers the error path.
            sw.Close()

        Catch ex As Exception
            ' Wraps the error with the method name and keeps the original as InnerException.
            Throw New Exception("DJOY1120 " & ex.Message, ex)
        Finally
            ' The writer must release the file handle before File.Delete below can remove the
            ' file.
            If sw IsNot Nothing Then sw.Dispose()
            ' A file with no lines is deleted. Otherwise the count joins JISCNT, and this also
            ' happens when an error interrupts after some lines were written, so that partial file
            ' is kept and counted.
            If (OUTCNT = 0) And (File.Exists(gPATH)) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, after the file has been handled.
            If readJY12 IsNot Nothing Then
                readJY12.Dispose()
            End If

        End Try

        ' Reached only when no exception was raised above.
        DJOY1120 = True

        Exit Function

    End Function


End Class
