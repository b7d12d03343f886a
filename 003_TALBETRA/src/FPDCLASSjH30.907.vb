' Each of the seven functions exports one record layout from the JBNG table for one year and one
' prefecture number, reading only rows with HCD equal to 999, and appends comma-separated lines to
' a Shift_JIS text file. All of them follow the same steps: build a SELECT, open the writer in
' append mode, run the query through dbj.ExecuteSql2, write one line per row, then close the
' writer. Each line starts with a key made of the four-digit year, the two-digit prefecture
' number, a fixed "9" and a two-digit code from "03" to "09" that differs per function. OUTCNT is
' reset at the start of every call and counts the lines that call writes, while JISCNT accumulates
' those counts across calls. Errors are rethrown with the function name in front, and a normal
' return is always True.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)13</remarks>
    Public Function JBG公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        ' JISWK stays True from the moment the writer is opened until the normal path closes it,
        ' so Finally can tell whether it still has to close the writer.
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        ' The tb1_ aliases are the names the loop reads the columns by, so renaming a column here
        ' means changing the matching Item lookup below.
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.JB0031 As tb1_JB0031"
        strSQL += ",tb1.JB0032 As tb1_JB0032"
        strSQL += ",tb1.JB0033 As tb1_JB0033"
        strSQL += ",tb1.JB0034 As tb1_JB0034"
        strSQL += ",tb1.JB0035 As tb1_JB0035"
        strSQL += " from JBNG As tb1 "
        ' Only the year is placed inside quotes, with each single quote doubled so the value
        ' cannot end the literal early. The prefecture goes through Val, so "13" becomes 13, "07"
        ' becomes 7, and "" or any non-numeric text becomes 0.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        ' Callers only ever see True or an exception, because this value is replaced before every
        ' normal return.
        rtn = False

        ' Code page 932 is the Japanese Shift_JIS encoding, so the export file is written in that
        ' encoding.
        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        ' The True argument opens the file for appending and creates it when absent, so calling
        ' several of these functions with one path builds a single file in call order. The writer
        ' is created before the Try, so a bad path or a locked file throws here without the name
        ' prefix and without running Finally.
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            ' OUTCNT is reset on every call, so afterwards it holds only this call's line count.
            OUTCNT = 0

            ' The reader stays open while the loop reads it and is released only in Finally.
            DRJ = dbj.ExecuteSql2(strSQL)

            ' When no row matches, nothing is written and OUTCNT stays 0.
            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    ' The year value is converted to text and parsed as a date in the current
                    ' culture, and only the four-digit year is kept: a stored 2023/04/01 gives
                    ' "2023". Text that does not parse as a date throws FormatException, which
                    ' aborts the export.
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    ' Val followed by ToString("00") pads the prefecture to two digits, so 1 gives
                    ' "01" and 13 stays "13". A number of 100 or more would give three digits and
                    ' shift every later position in the key.
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    Dim VWJIGYOU As String = "03"

                    strDAT = ""

                    ' The nine-character key joins year, prefecture, the fixed "9" and this
                    ' function's code "03": year 2023 with prefecture 1 gives 202301903.
                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    ' Val turns each amount into a Double, and & writes it in the default number
                    ' format with no padding or separators. A value of 1500 is written as 1500,
                    ' and each line ends up as the key followed by five comma-separated numbers.
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0031"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0032"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0033"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0034"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0035"))

                    ' Each finished line passes through CNM_CUT before it is written. Lines
                    ' already written stay in the file if a later row fails, because Finally still
                    ' closes the writer and flushes them.
                    outstm.WriteLine(CNM_CUT(strDAT))

                    ' The count rises only after the write succeeds, so OUTCNT equals the number
                    ' of lines this call added.
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            ' Clearing JISWK right after the normal Close stops Finally from closing the writer a
            ' second time.
            outstm.Close() : JISWK = False

        Catch ex As Exception

            ' The original exception is kept as InnerException and the function name is placed in
            ' front of its message, so the caller can tell which export failed.
            Throw New Exception("JBG公FD03 " & ex.Message, ex)

        Finally

            ' This is reached only when an exception skipped the normal Close. Closing here
            ' flushes buffered lines and frees the file before the exception propagates.
            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            ' The reader is disposed after the file has been handled, whether or not reading
            ' finished.
            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD03 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)14</remarks>
    Public Function JBG公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.JB0041 As tb1_JB0041"
        strSQL += ",tb1.JB0042 As tb1_JB0042"
        strSQL += ",tb1.JB0043 As tb1_JB0043"
        strSQL += ",tb1.JB0044 As tb1_JB0044"
        strSQL += ",tb1.JB0045 As tb1_JB0045"
        strSQL += " from JBNG As tb1 "
        ' The filter is the same as in the other exports: the year is quoted with doubled quotes,
        ' the prefecture is passed as a number through Val, and HCD must be 999. Only the JB004x
        ' columns read here differ.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        ' Because the file is opened for appending, running JBG公FD03 and then this function on one
        ' path puts the 03 lines first and the 04 lines after them.
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' The code "04" ends the key, so year 2023 with prefecture 13 gives 202313904.
                    Dim VWJIGYOU As String = "04"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    ' Five amounts follow the key, in column order JB0041 to JB0045.
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0041"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0042"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0043"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0044"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0045"))

                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            ' The normal Close clears JISWK, which leaves only the reader to be released in
            ' Finally.
            outstm.Close() : JISWK = False

        Catch ex As Exception

            ' A failure anywhere in the query or the loop surfaces with the "JBG公FD04 " prefix and
            ' the original exception kept inside.
            Throw New Exception("JBG公FD04 " & ex.Message, ex)

        Finally

            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD04 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)15</remarks>
    Public Function JBG公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.JB0051 As tb1_JB0051"
        strSQL += ",tb1.JB0052 As tb1_JB0052"
        strSQL += ",tb1.JB0053 As tb1_JB0053"
        strSQL += ",tb1.JB0054 As tb1_JB0054"
        strSQL += ",tb1.JB0055 As tb1_JB0055"
        strSQL += " from JBNG As tb1 "
        ' This query reads the JB005x columns, using the same year, prefecture and HCD 999 filter
        ' as the other exports.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' Code "05" gives keys such as 202347905 for year 2023 and prefecture 47.
                    Dim VWJIGYOU As String = "05"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0051"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0052"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0053"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0054"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0055"))

                    ' One line is written per row, so two matching rows give two lines and an
                    ' OUTCNT of 2.
                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            outstm.Close() : JISWK = False

        Catch ex As Exception

            Throw New Exception("JBG公FD05 " & ex.Message, ex)

        Finally

            ' The writer is closed here only when the loop or the query threw before the normal
            ' Close.
            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            ' The reader is released on both the success and the failure path.
            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD05 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)16</remarks>
    Public Function JBG公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.JB0061 As tb1_JB0061"
        strSQL += ",tb1.JB0062 As tb1_JB0062"
        strSQL += ",tb1.JB0063 As tb1_JB0063"
        strSQL += ",tb1.JB0064 As tb1_JB0064"
        strSQL += ",tb1.JB0065 As tb1_JB0065"
        strSQL += " from JBNG As tb1 "
        ' This query reads the JB006x columns, using the same filter as the other exports.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' Code "06" gives keys such as 202301906 for year 2023 and prefecture 1.
                    Dim VWJIGYOU As String = "06"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0061"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0062"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0063"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0064"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0065"))

                    ' Each line is the key plus five amounts, JB0061 to JB0065.
                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            outstm.Close() : JISWK = False

        Catch ex As Exception

            ' The function name prefix identifies this export in the rethrown message.
            Throw New Exception("JBG公FD06 " & ex.Message, ex)

        Finally

            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD06 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)17</remarks>
    Public Function JBG公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.JB0071 As tb1_JB0071"
        strSQL += ",tb1.JB0072 As tb1_JB0072"
        strSQL += ",tb1.JB0073 As tb1_JB0073"
        ' Only four amount columns are read here: JB0071, JB0072, JB0073 and JB0075.
        strSQL += ",tb1.JB0075 As tb1_JB0075"
        strSQL += " from JBNG As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' Code "07" gives keys such as 202313907 for year 2023 and prefecture 13.
                    Dim VWJIGYOU As String = "07"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0071"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0072"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0073"))
                    ' Lines from this function carry four amounts after the key, one fewer than
                    ' the 03 to 06 layouts.
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0075"))

                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            outstm.Close() : JISWK = False

        Catch ex As Exception

            Throw New Exception("JBG公FD07 " & ex.Message, ex)

        Finally

            ' The close in Finally flushes any lines written before a failure.
            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD07 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    ''' <remarks>負担金)13~17</remarks>
    Public Function JBG公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' This layout reads the JB013x columns, skipping JB0134, although its key code is "08".
        strSQL += ",tb1.JB0131 As tb1_JB0131"
        strSQL += ",tb1.JB0132 As tb1_JB0132"
        strSQL += ",tb1.JB0133 As tb1_JB0133"
        strSQL += ",tb1.JB0135 As tb1_JB0135"
        strSQL += " from JBNG As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' Code "08" gives keys such as 202301908 for year 2023 and prefecture 1.
                    Dim VWJIGYOU As String = "08"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0131"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0132"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0133"))
                    ' Each line is the key followed by four amounts, in the order JB0131, JB0132,
                    ' JB0133 and JB0135.
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0135"))

                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            outstm.Close() : JISWK = False

        Catch ex As Exception

            ' The message prefix names this export so the caller can tell it apart from the others
            ' writing to the same file.
            Throw New Exception("JBG公FD08 " & ex.Message, ex)

        Finally

            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        rtn = True

        JBG公FD08 = rtn

    End Function
    ''' <summary>
    ''' 公共事業費用返還金予定額及び実績額
    ''' </summary>
    ''' <param name="pPATH">出力パス名</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <returns></returns>
    Public Function JBG公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean
        Dim DRJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strDAT As String = ""
        Dim JISWK As Boolean = False
        Dim DRJ_OPEN As Boolean = False

        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' Only three amount columns are read: JB0082, JB0083 and JB0085.
        strSQL += ",tb1.JB0082 As tb1_JB0082"
        strSQL += ",tb1.JB0083 As tb1_JB0083"
        strSQL += ",tb1.JB0085 As tb1_JB0085"
        strSQL += " from JBNG As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "
        rtn = False

        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(932)
        Dim outstm As New System.IO.StreamWriter(pPATH, True, enc)

        JISWK = True : DRJ_OPEN = True

        Try

            OUTCNT = 0

            DRJ = dbj.ExecuteSql2(strSQL)

            If DRJ.HasRows Then
                Do While DRJ.Read()

                    Dim WORKDATE As Date
                    WORKDATE = DRJ.Item("tb1_NENDO")
                    Dim VWNEN As String = Date.Parse(DRJ.Item("tb1_NENDO")).ToString("yyyy")
                    Dim VWTODOUFUKENCD As String = Val(DRJ.Item("tb1_TCD")).ToString("00")
                    Dim VWTEISEIKBN As String = "9"
                    ' Code "09" gives keys such as 202313909 for year 2023 and prefecture 13.
                    Dim VWJIGYOU As String = "09"

                    strDAT = ""

                    strDAT = strDAT & VWNEN & VWTODOUFUKENCD & VWTEISEIKBN & VWJIGYOU

                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0082"))
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0083"))
                    ' Lines from this function have the key plus three amounts, the shortest
                    ' layout in this group.
                    strDAT = strDAT & "," & Val(DRJ.Item("tb1_JB0085"))

                    ' Writing through the shared append-mode writer keeps these lines after any
                    ' lines that earlier calls wrote to the same path.
                    outstm.WriteLine(CNM_CUT(strDAT))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            outstm.Close() : JISWK = False

        Catch ex As Exception

            ' The original exception stays as InnerException beneath the "JBG公FD09 " message.
            Throw New Exception("JBG公FD09 " & ex.Message, ex)

        Finally

            If JISWK = True Then outstm.Close

            If DRJ_OPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT '更新回数(累積)
            End If

            If DRJ IsNot Nothing Then DRJ.Dispose()

        End Try

        ' Reaching this line means the query and every write completed, so the result is True.
        rtn = True

        JBG公FD09 = rtn

    End Function

End Class
