' Exports JISY10 rows for a year range and one TCD, optionally narrowed to one HCD, to a
' fixed-width Shift JIS text file with one line per row. DJOY09001 builds the SQL text, opens the
' output file for overwrite and reads rows through dbj.ExecuteSql2. For each row it writes a
' header block, forty signed 13-character amount fields and trailing spaces. Per-row calls to
' Refer and Refer2 take a replacement HCD and a DIV digit from 保険者マスタ. OUTCNT and JISCNT are state
' shared across the class: OUTCNT counts the lines this call writes and is added to JISCNT, while
' a call that writes no lines deletes the file instead.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System
Imports System.Linq
Imports System.Web
Imports System.IO.Compression
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Every exception is rethrown wrapped, so a caller gets True or an exception and never sees
    ''' False. Year bounds go into the SQL as quoted strings. TCD and HCD go in as numbers through
    ''' Val. An empty HCD argument selects every qualifying HCD under the TCD.
    ''' </summary>
    Function DJOY09001(ByVal g開始年度 As String,
                       ByVal g終了年度 As String,
                       ByVal gPATH As String,
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                       ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside Try so that Finally can release the reader whether or not the row loop
        ' finishes.
        Dim rhd As OdbcDataReader = Nothing
        Dim sSQL As String = ""

        Dim DetailData As String = ""

        ' Every column gets a tb1_ alias, and the row loop reads the values by these alias names,
        ' so an alias changed here must also be changed there.
        sSQL = "select "
        sSQL += " tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.J0051 as tb1_J0051"
        sSQL += ",tb1.J0061 as tb1_J0061"
        sSQL += ",tb1.J0071 as tb1_J0071"
        sSQL += ",tb1.J0081 as tb1_J0081"
        sSQL += ",tb1.J0082 as tb1_J0082"
        sSQL += ",tb1.J0111 as tb1_J0111"
        sSQL += ",tb1.J0121 as tb1_J0121"
        sSQL += ",tb1.J0131 as tb1_J0131"
        sSQL += ",tb1.J0132 as tb1_J0132"
        sSQL += ",tb1.J0133 as tb1_J0133"
        sSQL += ",tb1.J0161 as tb1_J0161"
        sSQL += ",tb1.J0162 as tb1_J0162"
        sSQL += ",tb1.J0211 as tb1_J0211"
        sSQL += ",tb1.J0221 as tb1_J0221"
        sSQL += ",tb1.J0231 as tb1_J0231"
        sSQL += ",tb1.J0232 as tb1_J0232"
        sSQL += ",tb1.J0233 as tb1_J0233"
        sSQL += ",tb1.J0261 as tb1_J0261"
        sSQL += ",tb1.J0262 as tb1_J0262"
        sSQL += ",tb1.J0311 as tb1_J0311"
        sSQL += ",tb1.J0321 as tb1_J0321"
        sSQL += ",tb1.J0331 as tb1_J0331"
        sSQL += ",tb1.J0332 as tb1_J0332"
        sSQL += ",tb1.J0333 as tb1_J0333"
        sSQL += ",tb1.J0361 as tb1_J0361"
        sSQL += ",tb1.J0362 as tb1_J0362"
        sSQL += ",tb1.J0411 as tb1_J0411"
        sSQL += ",tb1.J0421 as tb1_J0421"
        sSQL += ",tb1.J0431 as tb1_J0431"
        sSQL += ",tb1.J0432 as tb1_J0432"
        sSQL += ",tb1.J0433 as tb1_J0433"
        sSQL += ",tb1.J0461 as tb1_J0461"
        sSQL += ",tb1.J0462 as tb1_J0462"
        sSQL += ",tb1.J0511 as tb1_J0511"
        sSQL += ",tb1.J0521 as tb1_J0521"
        sSQL += ",tb1.J0531 as tb1_J0531"
        sSQL += ",tb1.J0532 as tb1_J0532"
        sSQL += ",tb1.J0533 as tb1_J0533"
        sSQL += ",tb1.J0561 as tb1_J0561"
        sSQL += ",tb1.J0562 as tb1_J0562"

        sSQL += " from JISY10 as tb1 "
        ' The two branches are identical apart from the tb1.HCD condition that the second one
        ' adds.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row is kept only when its year is in range, its TCD matches, the same TCD/HCD pair
            ' exists in 保険者マスタ, that pair's 報告マスタ J_FPD equals 1, HCD is none of 901 to 914, and
            ' DIV is 0. Single quotes in the year strings are doubled so they stay inside the
            ' literals. Val("05") gives 5, so the SQL reads tb1.TCD=5.
            sSQL += " where " &
                          " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'  " &
                          " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                          "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                          "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                          "and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   " &
                          "and   tb1.DIV=00"
        Else
            ' Same filters as the branch above, plus HCD equal to Val of the argument; for
            ' example, "012" becomes tb1.HCD=12.
            sSQL += " where " &
                          " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'  " &
                          " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                          " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                          "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                          "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                          "and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   " &
                          "and   tb1.DIV=00 "
        End If

        ' Sorting by TCD and then HCD fixes the order of the lines in the output file.
        sSQL += " ORDER BY TCD ASC , HCD ASC "

        DJOY09001 = False

        ' Declared outside Try so that Finally can dispose it after a failure.
        Dim objFileStrm As StreamWriter = Nothing
        Try

            'Shift JISコードの指定
            Dim sjisEnc As Encoding =
                Encoding.GetEncoding(932)

            ' Reset before the file is opened so that the Finally block judges only this call's
            ' line count.
            OUTCNT = 0

            ' The append argument is False, so any existing file at gPATH is replaced rather than
            ' extended.
            objFileStrm = New StreamWriter(
                 gPATH,
                   False,   '上書き(False),追加(True)
                 sjisEnc)

            rhd = dbj.ExecuteSql2(sSQL)

            ' With no rows the loop is skipped, OUTCNT stays 0, and Finally deletes the empty
            ' file.
            If rhd.HasRows = True Then

                While (rhd.Read())
                    Dim DD_宛先 As Date = rhd("tb1_NENDO")

                    Dim jis As String
                    ' Looks up OLDHCD for this row's HCD and TCD pair. A result of "0" counts as
                    ' no value.
                    jis = Refer("保険者マスタ", "OLDHCD", "HCD=" & rhd("tb1_HCD") & " and TCD=" & rhd("tb1_TCD"))
                    If jis = "0" Then
                        jis = ""
                    End If
                    ' A non-empty OLDHCD replaces the row's HCD in the record; for example, OLDHCD
                    ' 45 is written as "045".
                    Dim hcdxxx As String = If(jis <> "", jis, rhd("tb1_HCD"))


                    ' The header block is 16 characters when every value fits its width: a 2-digit
                    ' year, a 2-digit TCD, a 3-digit HCD or OLDHCD, the constant "01", today's
                    ' date as yyMMdd and one DIV digit.
                    DetailData = ""
                    ' NENDO is parsed as a date and only the last two digits of its year are
                    ' written.
                    DetailData += Date.Parse(rhd("tb1_NENDO")).ToString("yy")
                    ' The "00" format pads TCD to two digits, so 5 becomes "05". A value above 99
                    ' would widen the header and shift every later column.
                    DetailData += Val(rhd("tb1_TCD")).ToString("00")
                    ' With TCD 13 and HCD 7, header positions 3 to 7 read "13007".
                    DetailData += Val(hcdxxx).ToString("000")
                    DetailData += "01"
                    ' This is the run date, not a value from the row, so runs on different days
                    ' produce different files from the same data.
                    DetailData += Date.Today.ToString("yyMMdd")
                    ' A second lookup in 保険者マスタ fetches DIV for the same pair. Val turns an empty
                    ' or non-numeric result into 0, which is written as "0".
                    DetailData += Val(Refer2("保険者マスタ", "DIV", "HCD=" & rhd("tb1_HCD") & " and TCD=" & rhd("tb1_TCD"))).ToString("0")
                    ' The 84 spaces bring the record to column 100, where the amount fields start.
                    DetailData += New String(" ", 84)
                    ' Each amount field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value in 12 digits. The
                    ' format has no decimal point, so fractions are rounded to whole numbers. For
                    ' example, -1234 becomes "-000000001234" and 56 becomes "0000000000056".
                    ' Magnitudes of 10^12 or more produce a wider field.
                    DetailData += If(rhd("tb1_J0051") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0051"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0051"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0061") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0061"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0061"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0071") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0071"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0071"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0081") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0081"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0081"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0082") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0082"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0082"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0111") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0111"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0111"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0121") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0121"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0121"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0131") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0131"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0131"))).ToString("000000000000"))
                    ' The fields ending in 32 are multiplied by 100000000 before formatting, so
                    ' eight decimal places survive as digits. For example, 0.12345678 becomes
                    ' 12345678 and is written "0000012345678". Only magnitudes below 10000 fit in
                    ' the 12 digits.
                    DetailData += If(rhd("tb1_J0132") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0132") * 100000000)).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0132") * 100000000)).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0133") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0133"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0133"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0161") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0161"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0161"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0162") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0162"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0162"))).ToString("000000000000"))

                    ' This group and the three after it (03, 04 and 05) each hold seven fields in
                    ' the same suffix order: 11, 21, 31, 32, 33, 61 and 62.
                    DetailData += If(rhd("tb1_J0211") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0211"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0211"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0221") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0221"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0221"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0231") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0231"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0231"))).ToString("000000000000"))
                    ' This field is scaled by 100000000, like J0132 above.
                    DetailData += If(rhd("tb1_J0232") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0232") * 100000000)).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0232") * 100000000)).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0233") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0233"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0233"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0261") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0261"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0261"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0262") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0262"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0262"))).ToString("000000000000"))

                    DetailData += If(rhd("tb1_J0311") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0311"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0311"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0321") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0321"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0321"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0331") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0331"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0331"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0332") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0332") * 100000000)).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0332") * 100000000)).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0333") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0333"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0333"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0361") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0361"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0361"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0362") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0362"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0362"))).ToString("000000000000"))

                    DetailData += If(rhd("tb1_J0411") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0411"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0411"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0421") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0421"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0421"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0431") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0431"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0431"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0432") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0432") * 100000000)).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0432") * 100000000)).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0433") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0433"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0433"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0461") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0461"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0461"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0462") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0462"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0462"))).ToString("000000000000"))

                    DetailData += If(rhd("tb1_J0511") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0511"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0511"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0521") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0521"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0521"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0531") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0531"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0531"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0532") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0532") * 100000000)).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0532") * 100000000)).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0533") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0533"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0533"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0561") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0561"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0561"))).ToString("000000000000"))
                    DetailData += If(rhd("tb1_J0562") >= 0,
                                "0" & Math.Abs(Decimal.Parse(rhd("tb1_J0562"))).ToString("000000000000"),
                                "-" & Math.Abs(Decimal.Parse(rhd("tb1_J0562"))).ToString("000000000000"))

                    ' After 12 + 4×7 = 40 amount fields of 13 characters, the record ends at
                    ' column 620. The 404 spaces bring it to 1024 characters. Every character is a
                    ' digit, a space or "-", which are single bytes in Shift JIS, so the record is
                    ' 1024 bytes when every value fits its width.
                    DetailData += New String(" ", 404)
                    ' vbNewLine appends CR LF, so each line takes 1026 bytes in the file.
                    DetailData += vbNewLine

                    ' Each row is written as soon as it is built, so if a later row fails, the
                    ' lines already written stay in the file and are counted in Finally.
                    objFileStrm.Write(DetailData)
                    OUTCNT += 1
                End While
            End If

            ' Closing inside Try flushes the buffer, so a write error at this point is still
            ' wrapped by the Catch. The Dispose in Finally then has nothing left to do.
            objFileStrm.Close()

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as
            ' InnerException. Finally still runs before the new exception leaves the method.
            Throw New Exception("DJOY09001 " & ex.Message, ex)
        Finally
            ' The writer must be released before the delete below, because an open handle on the
            ' file would make File.Delete fail.
            If objFileStrm IsNot Nothing Then objFileStrm.Dispose()
            ' This also runs after an exception. A call that wrote no lines removes the file the
            ' StreamWriter created. Otherwise the lines written, including those before a failure,
            ' are added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' Releases the reader on both the success path and the failure path.
            If rhd IsNot Nothing Then
                rhd.Dispose()
                rhd = Nothing
            End If
        End Try
        ' Reached only when no exception has left the Try block.
        DJOY09001 = True
    End Function

End Class
