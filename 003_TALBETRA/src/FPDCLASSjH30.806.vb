' Exports rows of table JISY083公 to a comma-separated file in code page 932 (Shift_JIS), with one
' method for each aggregation code from "06" to "11", each selecting its own group of J-columns.
' Every method filters rows by the year text and a numeric TCD where HCD=999. Each writes one line
' per matching row: a key built from year, TCD, a fixed "9" and the code, then the selected
' values. The file is opened in append mode, so calling several methods with one path stacks their
' lines in call order. Each call resets the class-level OUTCNT to its own line count and adds that
' count to the running JISCNT total.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Web
Imports System.Text
Imports System.IO
Imports System.IO.Compression

Partial Public Class FPDCLASSjH30

#Region "  JISY083公 (J07016公) CSVファイル作成置き場  "
    ''' <summary>
    ''' Writes the code-"06" lines for the given year and TCD, carrying the nine values J0051 to
    ''' J0059. Returns True when it completes; a failure in the query or the writing reaches the
    ''' caller as a wrapped exception, not as a False result.
    ''' </summary>
    Public Function J07016公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        ' Becomes the last two characters of each line key; it tells this method's lines apart
        ' from those of FD07 to FD11 when they share one file.
        Const HIXTUKE As String = "06"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0051 As tb1_J0051"
        SQL &= ",tb1.J0052 As tb1_J0052"
        SQL &= ",tb1.J0053 As tb1_J0053"
        SQL &= ",tb1.J0054 As tb1_J0054"
        SQL &= ",tb1.J0055 As tb1_J0055"
        SQL &= ",tb1.J0056 As tb1_J0056"
        SQL &= ",tb1.J0057 As tb1_J0057"
        SQL &= ",tb1.J0058 As tb1_J0058"
        SQL &= ",tb1.J0059 As tb1_J0059"

        SQL &= " from JISY083公 As tb1 "

        ' The year is embedded as a quoted literal with apostrophes doubled. TCD goes through Val,
        ' so it is emitted as a number: "13" becomes 13, and text that does not start with digits
        ' becomes 0. Only HCD=999 rows are selected, and the output marks them with the single
        ' digit "9".
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD06 = False

        Const delim As String = ","
        ' The writer is opened before the Try, so a failure here, such as a missing directory,
        ' escapes unwrapped and leaves OUTCNT and JISCNT untouched. The True argument appends,
        ' which keeps lines already written to the same path.
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        ' FP records that the writer is still open, so the Finally block closes it only when the
        ' normal path did not.
        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    ' The year part comes from parsing NENDO as a date and keeping its four-digit
                    ' year. NENDO must therefore convert to a parsable date; otherwise the Catch
                    ' wraps and rethrows the error.
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 7 gives "07" and 47 stays "47". With a
                    ' four-digit year the key is 4+2+1+2 = 9 characters, for example yyyy + "07" +
                    ' "9" + "06". A three-digit TCD widens it by one.
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    ' The key contains no delimiter; each value follows with a leading comma,
                    ' giving ten fields here. Val returns a Double, so a stored 12 prints as "12"
                    ' and 1.5 as "1.5".
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0051"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0052"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0053"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0054"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0055"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0056"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0057"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0058"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0059"))

                    ' The assembled line passes through CNM_CUT before writing. The count rises
                    ' only after the write call returns, so OUTCNT matches the lines handed to the
                    ' writer.
                    sw.WriteLine(CNM_CUT(strLineW))

                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing here flushes the buffered text; clearing FP afterwards keeps the Finally
            ' block from closing the writer a second time.
            sw.Close()
            FP = False

        Catch ex As Exception
            ' The method-name prefix shows the caller which exporter failed, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J07016公FD06 " & ex.Message, ex)
        Finally
            ' FP is still True only when an exception skipped the normal close, so the file handle
            ' is released before the error propagates.
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' Adds this call's count to JISCNT, the running total across exporter calls. On a
                ' failed call, this adds the lines written before the failure.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, after the file is closed; it is Nothing when
            ' ExecuteSql2 threw before returning.
            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function

    ''' <summary>
    ''' Same flow for code "07", but with only two values, J0061 and J0062, so each line has three
    ''' fields.
    ''' </summary>
    Public Function J07016公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        ' Key example: TCD 5 gives yyyy + "05" + "9" + "07".
        Const HIXTUKE As String = "07"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0061 As tb1_J0061"
        SQL &= ",tb1.J0062 As tb1_J0062"

        SQL &= " from JISY083公 As tb1 "

        ' The same filter as FD06, so for one year and TCD this method reads the same HCD=999 rows
        ' and emits different columns from them.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD07 = False

        Const delim As String = ","
        ' Appending lets this method add its lines after FD06's lines when both receive the same
        ' path.
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    ' Parsing fails on a NENDO value that is not a recognisable date; the error
                    ' then arrives prefixed with "J07016公FD07".
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0061"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0062"))

                    ' Each matching row yields exactly one line, so two matching rows give two
                    ' code-"07" lines.
                    sw.WriteLine(CNM_CUT(strLineW))

                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            FP = False

        Catch ex As Exception
            ' The message prefix names this method so failures can be traced within a batch of
            ' calls.
            Throw New Exception("J07016公FD07 " & ex.Message, ex)
        Finally
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' Adding to JISCNT in Finally keeps the total current even when this call fails
                ' partway.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Code "08" lines carry seven values: J0071 to J0073, J0075, J0076, J0078 and J0079. J0074 and
    ''' J0077 are not selected, so the fields after the key total seven, not nine.
    ''' </summary>
    Public Function J07016公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        Const HIXTUKE As String = "08"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0071 As tb1_J0071"
        SQL &= ",tb1.J0072 As tb1_J0072"
        SQL &= ",tb1.J0073 As tb1_J0073"
        SQL &= ",tb1.J0075 As tb1_J0075"
        SQL &= ",tb1.J0076 As tb1_J0076"
        SQL &= ",tb1.J0078 As tb1_J0078"
        SQL &= ",tb1.J0079 As tb1_J0079"

        SQL &= " from JISY083公 As tb1 "

        ' The apostrophe doubling turns an input such as ab'c into the literal 'ab''c', which
        ' keeps the quoted year as one string.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD08 = False

        Const delim As String = ","
        ' Code page 932 holds the year and numbers as single-byte characters, so each line's byte
        ' length equals its character count.
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    ' Val on a value such as "3.0" yields 3, which pads to "03".
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0071"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0072"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0073"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0075"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0076"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0078"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0079"))

                    ' Values appear in SELECT order, so the seventh field after the key is J0079.
                    sw.WriteLine(CNM_CUT(strLineW))

                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            FP = False

        Catch ex As Exception
            Throw New Exception("J07016公FD08 " & ex.Message, ex)
        Finally
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' After FD06, FD07 and FD08 have run, JISCNT has grown by the sum of their three
                ' OUTCNT values.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Code "09" lines carry J0081 to J0083, J0085, J0086, J0088 and J0089, with the same gaps at
    ''' positions 4 and 7 as FD08.
    ''' </summary>
    Public Function J07016公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        Const HIXTUKE As String = "09"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0081 As tb1_J0081"
        SQL &= ",tb1.J0082 As tb1_J0082"
        SQL &= ",tb1.J0083 As tb1_J0083"
        SQL &= ",tb1.J0085 As tb1_J0085"
        SQL &= ",tb1.J0086 As tb1_J0086"
        SQL &= ",tb1.J0088 As tb1_J0088"
        SQL &= ",tb1.J0089 As tb1_J0089"

        SQL &= " from JISY083公 As tb1 "

        ' A TCD of "13abc" passes Val as 13, because Val stops at the first non-numeric character.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD09 = False

        Const delim As String = ","
        ' If another exporter left this path open with its writer unclosed, this open can fail
        ' before the Try.
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    ' The "00" format acts on the Double that Val returns; a fractional TCD such
                    ' as 7.6 rounds to "08".
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0081"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0082"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0083"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0085"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0086"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0088"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0089"))

                    sw.WriteLine(CNM_CUT(strLineW))

                    ' OUTCNT is read by the Finally block, so its value there equals the loop
                    ' passes that completed.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            FP = False

        Catch ex As Exception
            ' Wrapping keeps the original exception as the inner exception, so its stack trace is
            ' still reachable.
            Throw New Exception("J07016公FD09 " & ex.Message, ex)
        Finally
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is never reset here; the caller must zero it before a new series if a
                ' fresh total is wanted.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Code "10" lines carry J0091 to J0093, J0095, J0096, J0098 and J0099.
    ''' </summary>
    Public Function J07016公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        Const HIXTUKE As String = "10"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0091 As tb1_J0091"
        SQL &= ",tb1.J0092 As tb1_J0092"
        SQL &= ",tb1.J0093 As tb1_J0093"
        SQL &= ",tb1.J0095 As tb1_J0095"
        SQL &= ",tb1.J0096 As tb1_J0096"
        SQL &= ",tb1.J0098 As tb1_J0098"
        SQL &= ",tb1.J0099 As tb1_J0099"

        SQL &= " from JISY083公 As tb1 "

        ' HCD is compared as the number 999, with no quotes, unlike the year literal.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD10 = False

        Const delim As String = ","
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    ' Only the year of the parsed NENDO reaches the output; month and day are
                    ' dropped.
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0091"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0092"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0093"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0095"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0096"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0098"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0099"))

                    sw.WriteLine(CNM_CUT(strLineW))

                    ' The counter tracks lines for this call only; the file may already hold lines
                    ' from earlier calls.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            FP = False

        Catch ex As Exception
            ' Catching Exception also wraps parse and conversion errors from the row loop, not
            ' just database errors.
            Throw New Exception("J07016公FD10 " & ex.Message, ex)
        Finally
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' The total grows by zero when the query matches no rows, leaving the file
                ' unchanged.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Code "11" lines carry J0101 to J0103, J0105, J0106, J0108 and J0109. The column numbers move
    ''' to four digits after the "0", but the same seven-value pattern holds.
    ''' </summary>
    Public Function J07016公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RSJY083 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLineW As String = ""

        Const HIXTUKE As String = "11"    ' 被保険者集計コード

        Dim FP As Boolean = False
        Dim bolBegin As Boolean = False

        SQL = "select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"

        SQL &= ",tb1.J0101 As tb1_J0101"
        SQL &= ",tb1.J0102 As tb1_J0102"
        SQL &= ",tb1.J0103 As tb1_J0103"
        SQL &= ",tb1.J0105 As tb1_J0105"
        SQL &= ",tb1.J0106 As tb1_J0106"
        SQL &= ",tb1.J0108 As tb1_J0108"
        SQL &= ",tb1.J0109 As tb1_J0109"

        SQL &= " from JISY083公 As tb1 "

        ' An empty year string becomes the literal '', which matches only rows whose NENDO equals
        ' an empty string.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
          "  and   tb1.HCD=999 "

        J07016公FD11 = False

        Const delim As String = ","
        ' The last exporter in the region appends after whatever the earlier ones wrote to this
        ' path.
        Dim sw As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        FP = True
        bolBegin = True
        Try
            '書込件数をゼロクリアする
            OUTCNT = 0
            '2)データの書込み
            RSJY083 = dbj.ExecuteSql2(SQL)

            If RSJY083.HasRows Then
                Do Until RSJY083.Read() = False
                    'CSVファイル1レコード作成
                    Dim DT As Date = RSJY083("tb1_NENDO")
                    Dim ws_NENDO As String = DateTime.Parse(RSJY083("tb1_NENDO")).ToString("yyyy")
                    Dim ws_TCD As String = Val(RSJY083("tb1_TCD")).ToString("00")
                    Dim ws_HCD As String = "9"
                    Dim ws_KBN As String = HIXTUKE

                    strLineW = ""
                    ' Key example for this method: TCD 1 gives yyyy + "01" + "9" + "11".
                    strLineW = strLineW & ws_NENDO & ws_TCD & ws_HCD & ws_KBN
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0101"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0102"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0103"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0105"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0106"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0108"))
                    strLineW = strLineW & delim & Val(RSJY083("tb1_J0109"))

                    sw.WriteLine(CNM_CUT(strLineW))

                    ' When HasRows is False the loop is skipped, OUTCNT stays 0 and nothing is
                    ' appended.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            FP = False

        Catch ex As Exception
            ' Any exception from the loop or the close reaches the caller with this prefix.
            Throw New Exception("J07016公FD11 " & ex.Message, ex)
        Finally
            If FP = True Then
                sw.Close()
            End If
            If bolBegin = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' This adds the last of the six counts to JISCNT when the full series runs.
                JISCNT = JISCNT + OUTCNT
            End If

            ' Disposing the reader releases it whether the call succeeded or failed.
            If Not RSJY083 Is Nothing Then
                RSJY083.Dispose()
            End If
        End Try

        '----------------------------------------------------------------------------
        Return True
    End Function
#End Region

End Class
