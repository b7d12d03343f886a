' Exports summary rows of table JISY10公 as comma-separated lines into a text file in code page 932
' (Shift_JIS), one method per output record number. Each method selects the rows for one year
' value and one numeric area code, with HCD 999 and a fixed DIV. For each row it builds a
' nine-character key from the year, the two-digit code, category 9 and the method's own record
' number. It then appends that row's figures and writes the line through CNM_CUT. J09002公FD01 is
' the only method that truncates the file and the only one that can delete it when no row was
' written; the others append. OUTCNT is reset by each method and added to the shared JISCNT, and
' Option Strict Off lets reader values pass straight into DateTime.Parse and Date variables
' without casts.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09001公FD04()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09001公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        ' True while the writer is open and still needs closing; it is cleared only after the
        ' normal Close, so Finally closes the writer only when an exception cut the Try body
        ' short.
        Dim OutFILEFG As Boolean = False
        ' When this stays False, Finally deletes the file if no line was written; this method sets
        ' it to True, so an empty result leaves the appended file in place.
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        strSQL = strSQL & ",tb1.J0411 As tb1_J0411"
        strSQL = strSQL & ",tb1.J0421 As tb1_J0421"
        strSQL = strSQL & ",tb1.J0431 As tb1_J0431"
        strSQL = strSQL & ",tb1.J0432 As tb1_J0432"
        strSQL = strSQL & ",tb1.J0433 As tb1_J0433"
        strSQL = strSQL & ",tb1.J0461 As tb1_J0461"
        strSQL = strSQL & ",tb1.J0462 As tb1_J0462"

        strSQL = strSQL & " from JISY10公 As tb1 "
        ' Quotes in the year text are doubled so they cannot end the SQL literal, and the area
        ' code goes in as a number through Val, e.g. "07" becomes 7 and a non-numeric text becomes
        ' 0.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=00 "

        ' Every failure below is rethrown rather than returned, so a caller only ever receives
        ' True; a False result is never seen.
        J09001公FD04 = False

        ' Opens in append mode (True), so lines from earlier calls on the same path are kept; the
        ' constructor sits outside Try, so an open failure escapes unwrapped and skips the Finally
        ' logic, leaving OUTCNT and JISCNT untouched.
        Dim writer As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OutFILEFG = True
        Buf_record = True
        Try

            '件数設定
            OUTCNT = 0


            ' Runs only after the file is open; an error here reaches Finally with OUTCNT still 0.
            RsD = dbj.ExecuteSql2(strSQL)

            ' The loop reads until Read returns False, writing one line per matching row; with no
            ' rows nothing is written and OUTCNT stays 0.
            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")

                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""


                    ' Parses the year value and keeps only its four-digit year, e.g. a date of
                    ' 2023-04-01 gives "2023"; a value that cannot be parsed throws and aborts the
                    ' export.
                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")
                    ' Pads the area code to at least two digits, e.g. 1 gives "01" and 13 gives
                    ' "13"; a three-digit value such as 123 stays "123", which lengthens the key.
                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")
                    ' Always the category 9 from the legend above, whatever the row holds.
                    w_jigyokubun = "9"
                    w_jihyo_number = "04"


                    strOUT = ""
                    ' Key is year, area code, category and record number joined without
                    ' separators, e.g. "2023" & "13" & "9" & "04" gives "202313904".
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    ' Val turns each figure into a Double, so it is printed without padding or
                    ' grouping, e.g. 1500 prints as "1500"; text with trailing non-digits keeps
                    ' only its leading number.
                    strOUT = strOUT & "," & Val(RsD("tb1_J0411"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0421"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0431"))
                    ' J0432 is concatenated as the raw column value, not through Val, so any text
                    ' it holds is written as-is.
                    strOUT = strOUT & "," & RsD("tb1_J0432")
                    strOUT = strOUT & "," & Val(RsD("tb1_J0433"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0461"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0462"))


                    ' Each line is passed through CNM_CUT before being written.
                    writer.WriteLine(CNM_CUT(strOUT))

                    ' OUTCNT counts only lines actually written, so after a mid-loop failure it
                    ' holds the rows finished so far.
                    OUTCNT = OUTCNT + 1

                Loop

            End If

            ' Closing here flushes the buffered text to disk before the flag is cleared.
            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            ' Wraps the error with the method name in front of its message and keeps the original
            ' as the inner exception; the Finally block still runs before it propagates.
            Throw New Exception("J09001公FD04 " & ex.Message, ex)

        Finally

            ' Reached with the flag set only on the exception path, where the writer was not
            ' closed yet.
            If OutFILEFG = True Then
                writer.Close()
            End If

            ' Because Buf_record is True here, the delete branch never runs and the count is
            ' always added, including a partial count after a mid-loop failure.
            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' Disposes the reader whether or not the loop finished; it is Nothing only if
            ' ExecuteSql2 threw before returning.
            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        ' Only reached when no exception escaped, so the Boolean result carries no failure
        ' information.
        J09001公FD04 = True


    End Function
    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09001公FD05()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09001公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim OutFILEFG As Boolean = False
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        strSQL = strSQL & ",tb1.J0511 As tb1_J0511"
        strSQL = strSQL & ",tb1.J0521 As tb1_J0521"
        strSQL = strSQL & ",tb1.J0531 As tb1_J0531"
        strSQL = strSQL & ",tb1.J0532 As tb1_J0532"
        strSQL = strSQL & ",tb1.J0533 As tb1_J0533"
        strSQL = strSQL & ",tb1.J0561 As tb1_J0561"
        strSQL = strSQL & ",tb1.J0562 As tb1_J0562"

        strSQL = strSQL & " from JISY10公 As tb1 "
        ' Same filter as J09001公FD04, with DIV fixed at 00, so both record numbers come from the
        ' same rows.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=00 "

        J09001公FD05 = False

        ' Appends like J09001公FD04, so its lines follow whatever is already in the file at pPATH.
        Dim writer As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OutFILEFG = True
        ' Set True so an empty result never deletes the shared file from this method.
        Buf_record = True
        Try

            '件数設定
            OUTCNT = 0


            ' The query text is built before the writer opens, but runs only once the file exists.
            RsD = dbj.ExecuteSql2(strSQL)

            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")


                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""

                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")
                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")
                    w_jigyokubun = "9"
                    ' Record number 05 is the last two characters of the key, e.g. "202313905".
                    w_jihyo_number = "05"


                    strOUT = ""
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    strOUT = strOUT & "," & Val(RsD("tb1_J0511"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0521"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0531"))
                    ' J0532 bypasses Val like J0432 does in J09001公FD04, so its text goes out
                    ' unchanged.
                    strOUT = strOUT & "," & RsD("tb1_J0532")
                    strOUT = strOUT & "," & Val(RsD("tb1_J0533"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0561"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0562"))

                    ' Written in the same column order as the select list, so the key is followed
                    ' by seven figures.
                    writer.WriteLine(CNM_CUT(strOUT))

                    OUTCNT = OUTCNT + 1

                Loop

            End If

            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            ' The method name prefix tells which of the record exports failed when several run in
            ' sequence.
            Throw New Exception("J09001公FD05 " & ex.Message, ex)

        Finally

            If OutFILEFG = True Then
                writer.Close()
            End If

            ' With Buf_record True, only the count branch is taken, adding this call's OUTCNT to
            ' JISCNT.
            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        J09001公FD05 = True


    End Function
    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09001公FD06()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09001公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim OutFILEFG As Boolean = False
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        ' Only three figures follow the key for this record number, all passed through Val.
        strSQL = strSQL & ",tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ",tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ",tb1.J0071 As tb1_J0071"

        strSQL = strSQL & " from JISY10公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=00 "

        J09001公FD06 = False

        ' Append mode again; the file keeps lines from earlier calls on the same path.
        Dim writer As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OutFILEFG = True
        Buf_record = True
        Try

            '件数設定
            OUTCNT = 0


            RsD = dbj.ExecuteSql2(strSQL)

            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")


                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""

                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")
                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")
                    w_jigyokubun = "9"
                    ' Record number 06 in the key.
                    w_jihyo_number = "06"


                    strOUT = ""
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    ' Each figure is printed as a plain Double after Val, e.g. 0 prints as "0".
                    strOUT = strOUT & "," & Val(RsD("tb1_J0051"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0061"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0071"))


                    writer.WriteLine(CNM_CUT(strOUT))

                    OUTCNT = OUTCNT + 1

                Loop

            End If

            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            Throw New Exception("J09001公FD06 " & ex.Message, ex)

        Finally

            If OutFILEFG = True Then
                writer.Close()
            End If

            ' JISCNT grows by the lines this call wrote; it is never reset within these methods.
            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        J09001公FD06 = True


    End Function
    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09001公FD07()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09001公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim OutFILEFG As Boolean = False
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        ' Two figures only for this record number.
        strSQL = strSQL & ",tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 As tb1_J0082"

        strSQL = strSQL & " from JISY10公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=00 "

        J09001公FD07 = False

        Dim writer As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OutFILEFG = True
        Buf_record = True
        Try

            '件数設定
            OUTCNT = 0


            RsD = dbj.ExecuteSql2(strSQL)

            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")


                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""

                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")
                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")
                    w_jigyokubun = "9"
                    ' Record number 07 in the key.
                    w_jihyo_number = "07"


                    strOUT = ""
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    strOUT = strOUT & "," & Val(RsD("tb1_J0081"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0082"))

                    ' The line holds the key and two comma-separated figures before CNM_CUT is
                    ' applied.
                    writer.WriteLine(CNM_CUT(strOUT))

                    OUTCNT = OUTCNT + 1

                Loop

            End If

            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            Throw New Exception("J09001公FD07 " & ex.Message, ex)

        Finally

            If OutFILEFG = True Then
                writer.Close()
            End If

            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Same counting as the other appending methods: this call's OUTCNT is added to the
                ' running total.
                JISCNT = JISCNT + OUTCNT
            End If

            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        J09001公FD07 = True


    End Function
    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09002公FD01()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09002公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim OutFILEFG As Boolean = False
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        strSQL = strSQL & ",tb1.J0211 As tb1_J0211"
        strSQL = strSQL & ",tb1.J0221 As tb1_J0221"
        strSQL = strSQL & ",tb1.J0231 As tb1_J0231"
        strSQL = strSQL & ",tb1.J0232 As tb1_J0232"
        strSQL = strSQL & ",tb1.J0233 As tb1_J0233"
        strSQL = strSQL & ",tb1.J0261 As tb1_J0261"
        strSQL = strSQL & ",tb1.J0262 As tb1_J0262"

        strSQL = strSQL & " from JISY10公 As tb1 "
        ' DIV is 01 here, unlike the J09001 methods, so these records come from different rows of
        ' the same table.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=01 "

        J09002公FD01 = False

        ' Opens with append False, so any existing file at pPATH is overwritten; if the appending
        ' methods target the same path, they have to run after this one or their lines are lost.
        Dim writer As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))

        ' Buf_record is not set here and stays False, which lets Finally delete the file when no
        ' line was written.
        OutFILEFG = True
        Try

            '件数設定
            OUTCNT = 0


            RsD = dbj.ExecuteSql2(strSQL)

            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")

                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""


                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")


                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")


                    w_jigyokubun = "9"


                    ' Record number 01 in the key.
                    w_jihyo_number = "01"


                    strOUT = ""
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    strOUT = strOUT & "," & Val(RsD("tb1_J0211"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0221"))


                    strOUT = strOUT & "," & Val(RsD("tb1_J0231"))
                    ' J0232 is written raw, without Val.
                    strOUT = strOUT & "," & RsD("tb1_J0232")
                    strOUT = strOUT & "," & Val(RsD("tb1_J0233"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0261"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0262"))


                    ' The line holds the key and seven figures before CNM_CUT is applied.
                    writer.WriteLine(CNM_CUT(strOUT))

                    OUTCNT = OUTCNT + 1


                Loop


            End If

            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            Throw New Exception("J09002公FD01 " & ex.Message, ex)

        Finally

            If OutFILEFG = True Then
                writer.Close()
            End If

            ' The constructor always creates the file, so with zero rows, or a query failure
            ' before the first row, it exists and is deleted; once at least one line is written,
            ' the file is kept and the count is added.
            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        J09002公FD01 = True


    End Function
    '/* ﾃﾞｰﾀ書き込み                                               */
    '/*                                                                 */
    '/* 機能　　: ファイルの書き込みを行います。                        */
    '/* 書式　　: _J09002公FD02()                                       */
    '/* 備考　　:                                                       */
    '/*-----------------------------------------------------------------*/

    Public Function J09002公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RsD As Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim OutFILEFG As Boolean = False
        Dim Buf_record As Boolean = False

        strSQL = ""

        strSQL = strSQL & "select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"

        strSQL = strSQL & ",tb1.J0311 As tb1_J0311"
        strSQL = strSQL & ",tb1.J0321 As tb1_J0321"
        strSQL = strSQL & ",tb1.J0331 As tb1_J0331"
        strSQL = strSQL & ",tb1.J0332 As tb1_J0332"
        strSQL = strSQL & ",tb1.J0333 As tb1_J0333"
        strSQL = strSQL & ",tb1.J0361 As tb1_J0361"
        strSQL = strSQL & ",tb1.J0362 As tb1_J0362"

        strSQL = strSQL & " from JISY10公 As tb1 "
        ' DIV 01 as in J09002公FD01, with the J03 columns instead of J02.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                          "  and   tb1.HCD=999 " & _
                          "  and   tb1.DIV=01 "

        J09002公FD02 = False

        ' Appends, so it adds to the file J09002公FD01 created if both use the same path; if that
        ' method deleted an empty file, this call creates a new one.
        Dim writer As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OutFILEFG = True
        ' Set True so this method never deletes the file, even with no rows.
        Buf_record = True
        Try

            '件数設定
            OUTCNT = 0


            RsD = dbj.ExecuteSql2(strSQL)

            If RsD.HasRows Then

                Do Until RsD.Read = False

                    Dim tb1_NENDO As Date = RsD("tb1_NENDO")


                    '●●事業　　:1公立
                    '●○事業　　:2公社
                    '○●事業　　:3下水
                    '○○事業　　:9その他

                    Dim w_jigyo As String = ""
                    Dim w_todoufuken_code As String = ""
                    Dim w_jigyokubun As String = ""
                    Dim w_jihyo_number As String = ""
                    Dim w_kokyu_yotou As String = ""

                    w_jigyo = DateTime.Parse(RsD("tb1_NENDO")).ToString("yyyy")


                    w_todoufuken_code = Val(RsD("tb1_TCD")).ToString("00")


                    w_jigyokubun = "9"


                    ' Record number 02 in the key.
                    w_jihyo_number = "02"


                    strOUT = ""
                    strOUT = strOUT & w_jigyo & w_todoufuken_code & w_jigyokubun & w_jihyo_number


                    strOUT = strOUT & "," & Val(RsD("tb1_J0311"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0321"))


                    strOUT = strOUT & "," & Val(RsD("tb1_J0331"))
                    ' J0332 is written raw, without Val.
                    strOUT = strOUT & "," & RsD("tb1_J0332")
                    strOUT = strOUT & "," & Val(RsD("tb1_J0333"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0361"))
                    strOUT = strOUT & "," & Val(RsD("tb1_J0362"))


                    writer.WriteLine(CNM_CUT(strOUT))

                    OUTCNT = OUTCNT + 1


                Loop


            End If

            writer.Close()
            OutFILEFG = False

        Catch ex As Exception

            Throw New Exception("J09002公FD02 " & ex.Message, ex)

        Finally

            If OutFILEFG = True Then
                writer.Close()
            End If

            ' With Buf_record True, only the count branch runs, even when OUTCNT is 0.
            If Buf_record = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If RsD IsNot Nothing Then
                RsD.Dispose()
            End If

        End Try


        J09002公FD02 = True


    End Function
End Class
