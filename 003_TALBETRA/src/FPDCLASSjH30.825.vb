' Appends comma-separated lines for one NENDO and one numeric TCD to a text file in code page 932,
' with one method for each record type from 03 to 08. Each method queries JISY0832公 for rows with
' that NENDO, that TCD and HCD 999, then reads them through dbj.ExecuteSql2. Each row becomes one
' line: a key followed by that method's numeric columns. The key is the four-digit year of NENDO,
' then TCD padded to two digits, then a fixed "9", then the two-digit type code. Every method
' resets the class field OUTCNT when it starts and adds it to the running JISCNT total in its
' Finally block, so overlapping calls on one instance would mix their counts. The writer appends,
' so calling several methods in turn with one path builds a single file.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes type 03 lines from J0021 to J0029 without J0024, so each line has eight values after
    ''' the key. Whenever the method returns, the result is True. A failure after the file is opened
    ''' is rethrown with the method name added, so callers see exceptions, never False.
    ''' </summary>
    Public Function J07026公FD03(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        ' Starts as Nothing so that Finally can tell whether ExecuteSql2 produced a reader before
        ' disposing it.
        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        ' wF stays True from the moment the writer opens until the normal close, so Finally closes
        ' the writer only when an exception cut the Try short.
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0021 As tb1_J0021"
        w_Sql = w_Sql & ",tb1.J0022 As tb1_J0022"
        w_Sql = w_Sql & ",tb1.J0023 As tb1_J0023"
        w_Sql = w_Sql & ",tb1.J0025 As tb1_J0025"
        w_Sql = w_Sql & ",tb1.J0026 As tb1_J0026"
        w_Sql = w_Sql & ",tb1.J0027 As tb1_J0027"
        w_Sql = w_Sql & ",tb1.J0028 As tb1_J0028"
        w_Sql = w_Sql & ",tb1.J0029 As tb1_J0029"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        ' Apostrophes in the year parameter are doubled so the value stays a single SQL string
        ' literal. For example, O'x is sent as 'O''x'.
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the region parameter into a number, which is placed in the query without
        ' quotes. "13" gives 13 and "07" gives 7. Text with no leading digits gives 0, which
        ' matches only rows whose TCD is 0.
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD03 = False
        Dim yj As System.Text.Encoding
        ' Code page 932 is the Windows Japanese Shift_JIS encoding, so the output is written in it
        ' rather than in UTF-8.
        yj = System.Text.Encoding.GetEncoding(932)

        ' The file opens in append mode before the Try. Existing content is kept, and the file is
        ' created if it is missing, even when no rows match. An error while opening the path is
        ' not wrapped and leaves OUTCNT and JISCNT untouched.
        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            ' OUTCNT counts only the lines from this call. It is reset here and added to JISCNT in
            ' Finally.
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    ' NENDO must convert to a date, or the row throws. Only its year is kept,
                    ' formatted as four digits.
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits, so 7 becomes "07" and 13 stays "13". A
                    ' value of 100 or more makes the key longer.
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    Dim val_Syubetu As String = "03"

                    WR_LINE = ""
                    ' The key parts are joined with no separator. For example, TCD 7 with type 03
                    ' gives the year followed by "07903".
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    ' Each column goes through Val, which reads text up to its first non-numeric
                    ' character and returns 0 when there is no leading number. The resulting
                    ' Double is written in its default text form, so 12.5 appears as "12.5".
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0021"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0022"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0023"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0025"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0026"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0027"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0028"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0029"))

                    ' CNM_CUT is applied to the finished line, after the key and every value have
                    ' been joined.
                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            ' Closing here flushes the buffered lines on the normal path. Clearing wF afterwards
            ' stops Finally from closing the writer a second time.
            sw.Close()
            wF = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is added to
            ' the front of the message so the caller can tell which record type failed.
            Throw New Exception("J07026公FD03 " & ex.Message, ex)
        Finally
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                ' JISCNT builds up across successive calls. When a row fails partway through the
                ' loop, it still receives the lines written before the failure, because Finally
                ' runs before the exception leaves.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        J07026公FD03 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07026公FD03 for type 04, reading J0031 to J0039 without J0034. A
    ''' type 04 line for TCD 7 starts with the year and "07904".
    ''' </summary>
    Public Function J07026公FD04(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0031 As tb1_J0031"
        w_Sql = w_Sql & ",tb1.J0032 As tb1_J0032"
        w_Sql = w_Sql & ",tb1.J0033 As tb1_J0033"
        w_Sql = w_Sql & ",tb1.J0035 As tb1_J0035"
        w_Sql = w_Sql & ",tb1.J0036 As tb1_J0036"
        w_Sql = w_Sql & ",tb1.J0037 As tb1_J0037"
        w_Sql = w_Sql & ",tb1.J0038 As tb1_J0038"
        w_Sql = w_Sql & ",tb1.J0039 As tb1_J0039"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD04 = False
        Dim yj As System.Text.Encoding
        yj = System.Text.Encoding.GetEncoding(932)

        ' Because the writer appends, calling J07026公FD03 and then this method with one path puts
        ' the type 03 lines before the type 04 lines in the same file.
        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    Dim val_Syubetu As String = "04"

                    WR_LINE = ""
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0031"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0032"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0033"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0035"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0036"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0037"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0038"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0039"))

                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sw.Close()
            wF = False
        Catch ex As Exception
            ' The message prefix names this method, which distinguishes a type 04 failure from the
            ' identical code paths of the other types.
            Throw New Exception("J07026公FD04 " & ex.Message, ex)
        Finally
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        J07026公FD04 = True

    End Function

    ''' <summary>
    ''' Writes type 05 lines from J0041 to J0049 without J0044, so each line has eight values after
    ''' the key.
    ''' </summary>
    Public Function J07026公FD05(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0041 As tb1_J0041"
        w_Sql = w_Sql & ",tb1.J0042 As tb1_J0042"
        w_Sql = w_Sql & ",tb1.J0043 As tb1_J0043"
        w_Sql = w_Sql & ",tb1.J0045 As tb1_J0045"
        w_Sql = w_Sql & ",tb1.J0046 As tb1_J0046"
        w_Sql = w_Sql & ",tb1.J0047 As tb1_J0047"
        w_Sql = w_Sql & ",tb1.J0048 As tb1_J0048"
        w_Sql = w_Sql & ",tb1.J0049 As tb1_J0049"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD05 = False
        Dim yj As System.Text.Encoding
        yj = System.Text.Encoding.GetEncoding(932)

        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            ' With no matching rows, the loop is skipped: nothing is written, OUTCNT stays 0 and
            ' JISCNT is unchanged, but the appended file still exists.
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    Dim val_Syubetu As String = "05"

                    WR_LINE = ""
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0041"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0042"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0043"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0045"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0046"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0047"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0048"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0049"))

                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sw.Close()
            wF = False
        Catch ex As Exception
            Throw New Exception("J07026公FD05 " & ex.Message, ex)
        Finally
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        J07026公FD05 = True

    End Function

    ''' <summary>
    ''' Writes type 06 lines from J0051 to J0059 without J0054, so each line has eight values after
    ''' the key.
    ''' </summary>
    Public Function J07026公FD06(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0051 As tb1_J0051"
        w_Sql = w_Sql & ",tb1.J0052 As tb1_J0052"
        w_Sql = w_Sql & ",tb1.J0053 As tb1_J0053"
        w_Sql = w_Sql & ",tb1.J0055 As tb1_J0055"
        w_Sql = w_Sql & ",tb1.J0056 As tb1_J0056"
        w_Sql = w_Sql & ",tb1.J0057 As tb1_J0057"
        w_Sql = w_Sql & ",tb1.J0058 As tb1_J0058"
        w_Sql = w_Sql & ",tb1.J0059 As tb1_J0059"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD06 = False
        Dim yj As System.Text.Encoding
        yj = System.Text.Encoding.GetEncoding(932)

        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    ' DateTime.Parse reads the text of the NENDO value using the current culture.
                    ' A stored value whose text that culture cannot read makes the whole call fail
                    ' with the wrapped exception.
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    Dim val_Syubetu As String = "06"

                    WR_LINE = ""
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0051"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0052"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0053"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0055"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0056"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0057"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0058"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0059"))

                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sw.Close()
            wF = False
        Catch ex As Exception
            Throw New Exception("J07026公FD06 " & ex.Message, ex)
        Finally
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        J07026公FD06 = True

    End Function

    ''' <summary>
    ''' Writes type 07 lines that carry only J0061 and J0062, so each line has two values after the
    ''' key instead of the eight written by types 03 to 06.
    ''' </summary>
    Public Function J07026公FD07(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0061 As tb1_J0061"
        w_Sql = w_Sql & ",tb1.J0062 As tb1_J0062"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD07 = False
        Dim yj As System.Text.Encoding
        yj = System.Text.Encoding.GetEncoding(932)

        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    Dim val_Syubetu As String = "07"

                    WR_LINE = ""
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    ' Only two values follow the key. For example, when J0061 is 5 and J0062 reads
                    ' as 0, the line is the key followed by ",5,0".
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0061"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0062"))

                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sw.Close()
            wF = False
        Catch ex As Exception
            Throw New Exception("J07026公FD07 " & ex.Message, ex)
        Finally
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        J07026公FD07 = True

    End Function

    ''' <summary>
    ''' Writes type 08 lines from J0071, J0072, J0073, J0075, J0076, J0078 and J0079, skipping J0074
    ''' and J0077, so each line has seven values after the key.
    ''' </summary>
    Public Function J07026公FD08(ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String _
        , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
        ) As Boolean

        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_Sql As String = ""
        Dim WR_LINE As String = ""
        Dim wF As Boolean = False
        Dim wWW As Boolean = False

        w_Sql = "select "
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ",tb1.J0071 As tb1_J0071"
        w_Sql = w_Sql & ",tb1.J0072 As tb1_J0072"
        w_Sql = w_Sql & ",tb1.J0073 As tb1_J0073"
        w_Sql = w_Sql & ",tb1.J0075 As tb1_J0075"
        w_Sql = w_Sql & ",tb1.J0076 As tb1_J0076"
        w_Sql = w_Sql & ",tb1.J0078 As tb1_J0078"
        w_Sql = w_Sql & ",tb1.J0079 As tb1_J0079"
        w_Sql = w_Sql & " from JISY0832公 As tb1 "
        w_Sql = w_Sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        w_Sql = w_Sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        w_Sql = w_Sql & "   and   tb1.HCD=999 "

        J07026公FD08 = False
        Dim yj As System.Text.Encoding
        yj = System.Text.Encoding.GetEncoding(932)

        Dim sw As New System.IO.StreamWriter(pPATH, True, yj)
        wF = True
        wWW = True
        Try
            OUTCNT = 0
            RS2 = dbj.ExecuteSql2(w_Sql)
            If RS2.HasRows Then
                While RS2.Read

                    Dim w_wk As Date
                    w_wk = RS2("tb1_NENDO")
                    Dim val_NENDO As String = DateTime.Parse(RS2("tb1_NENDO")).ToString("yyyy")
                    Dim val_TCD As String = Val(RS2("tb1_TCD")).ToString("00")
                    Dim val_HCD As String = "9"
                    ' The type code is the last part of the key, so a type 08 line for TCD 13
                    ' starts with the year and "13908".
                    Dim val_Syubetu As String = "08"

                    WR_LINE = ""
                    WR_LINE = WR_LINE & val_NENDO & val_TCD & val_HCD & val_Syubetu

                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0071"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0072"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0073"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0075"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0076"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0078"))
                    WR_LINE = WR_LINE & "," & Val(RS2("tb1_J0079"))

                    sw.WriteLine(CNM_CUT(WR_LINE)) '２バイト文字切捨て対応
                    OUTCNT = OUTCNT + 1

                End While
            End If
            sw.Close()
            wF = False
        Catch ex As Exception
            Throw New Exception("J07026公FD08 " & ex.Message, ex)
        Finally
            ' If a row throws before the normal close, the writer is closed here, so lines already
            ' written are flushed and the file handle is released.
            If wF = True Then sw.Close()
            If wWW = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS2 Is Nothing Then
                RS2.Dispose()
            End If
        End Try

        ' This line is reached only when nothing threw, so a True result means every matching row
        ' was read and written.
        J07026公FD08 = True

    End Function
End Class
