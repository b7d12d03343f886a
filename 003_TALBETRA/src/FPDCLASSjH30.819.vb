' Writes the 消費税集計表（公社） records for record codes 06 through 11, with one function per code, to a
' comma-separated text file in code page 932 (Shift_JIS). Each function selects the HCD=999 rows
' of JISY0923公 that match the given NENDO and TCD. For each row it builds a line from a
' nine-character key (four-digit year, two-digit TCD, flag "9", two-digit record code) followed by
' that code's amount columns, and appends the line to pPATH. The writer opens in append mode, so
' calling the functions in sequence on one path stacks their lines in call order. They share the
' class-level counters OUTCNT, which each call resets, and JISCNT, which grows across calls. A
' failure is rethrown wrapped with the function name; otherwise the function returns True.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ０６
    ''' </summary>
    Public Function J07024公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so the Finally can dispose the reader; it stays Nothing if the
        ' query throws before returning one.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0055 As tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 As tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 As tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 As tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 As tb1_J0059"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        ' NENDO is quoted with its apostrophes doubled, so O'X becomes 'O''X'. TCD goes in as a
        ' bare number through Val, so "13" gives 13 and non-numeric text gives 0.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        ' This False is overwritten at the end, and the Catch always rethrows, so a caller sees
        ' either True or an exception.
        J07024公FD06 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a failure to open pPATH propagates unwrapped and
        ' leaves OUTCNT and JISCNT unchanged. Append mode keeps existing content and creates a
        ' missing file, even when no rows follow.
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            ' OUTCNT is class-level and is reset here so that it counts only the lines this call
            ' writes.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQLSTR)
            ' On an empty result nothing is written and OUTCNT stays 0, but the file opened above
            ' still exists.
            If dr.HasRows Then
                Do While (dr.Read())
                    ' The conversion runs for every row; a NENDO that is not a date raises an
                    ' error, which the Catch wraps.
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    ' Only the four-digit year of NENDO goes into the key. DateTime.Parse reads
                    ' the string using the current culture.
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    ' Val returns a Double and "00" pads it, so 7 gives "07" and 47 gives "47"; a
                    ' three-digit value such as 123 stays "123" and widens the key.
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    ' Every line written by these six functions carries the constant flag "9".
                    Dim s更正減額修正フラグ As String = "9"
                    Dim sレコード区分 As String = "06"
                    strWRITE = ""
                    ' With TCD 7 the key is the year followed by "07", "9" and "06", giving nine
                    ' characters with no separator between the parts.
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    ' Each amount follows a comma as Val's number turned into text, with no
                    ' padding or quoting, so 1500 becomes ",1500". J0054 is not read, so seven
                    ' amounts follow the key.
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0051"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0052"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0053"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0055"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0056"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0057"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0058"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0059"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    ' The counter rises only after WriteLine returns, so a line whose write throws
                    ' is not counted.
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            ' Closing inside the Try flushes the buffer, so a flush error is caught and wrapped
            ' here. Clearing the flag stops the Finally from closing the writer again.
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07024公FD06 " & ex.Message, ex)
        Finally
            ' On the failure path the writer is still open; closing it flushes the lines written
            ' before the error.
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            ' bolOUTCNTADD was set True before the Try, so the Else branch runs and JISCNT gains
            ' this call's OUTCNT, including lines written before an exception.
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file and the counters are handled.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This is reached only when no exception escaped the Try.
        J07024公FD06 = True    'Return値
    End Function

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ０７
    ''' </summary>
    Public Function J07024公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as J07024公FD06, but each row yields record code 07 with two amounts.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' Only J0061 and J0062 are read, and they become the line's two amount fields in this
        ' order.
        SQLSTR = SQLSTR & ",tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        ' The filter is the same as in the other five functions, so for a given NENDO and TCD all
        ' six read the same rows.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07024公FD07 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' In append mode, lines written earlier to the same path, for example by J07024公FD06, stay
        ' ahead of this function's lines.
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            ' Each call starts OUTCNT from zero while JISCNT keeps the total across calls.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQLSTR)
            ' If several rows match HCD 999 for the NENDO and TCD, each becomes its own line.
            If dr.HasRows Then
                Do While (dr.Read())
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s更正減額修正フラグ As String = "9"
                    Dim sレコード区分 As String = "07"
                    strWRITE = ""
                    ' With TCD 13 the key is the year followed by "13", "9" and "07".
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0061"))
                    ' Values 100 and 0 give the tail ",100,0".
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0062"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            ' Closing the writer flushes its buffer; the flag tells the Finally not to close it
            ' again.
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            Throw New Exception("J07024公FD07 " & ex.Message, ex)
        Finally
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            ' As in J07024公FD06, the Else branch adds this call's OUTCNT to JISCNT.
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' The function returns True on completion; errors surface only as the wrapped exception.
        J07024公FD07 = True    'Return値
    End Function

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ０８
    ''' </summary>
    Public Function J07024公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, producing record code 08 with seven amounts.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' Of J0071 through J0079, J0074 and J0077 are not read, so seven amounts follow the key.
        SQLSTR = SQLSTR & ",tb1.J0071 As tb1_J0071"
        SQLSTR = SQLSTR & ",tb1.J0072 As tb1_J0072"
        SQLSTR = SQLSTR & ",tb1.J0073 As tb1_J0073"
        SQLSTR = SQLSTR & ",tb1.J0075 As tb1_J0075"
        SQLSTR = SQLSTR & ",tb1.J0076 As tb1_J0076"
        SQLSTR = SQLSTR & ",tb1.J0078 As tb1_J0078"
        SQLSTR = SQLSTR & ",tb1.J0079 As tb1_J0079"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07024公FD08 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' All six functions write code page 932, so a file built by calling several of them has
        ' one encoding throughout.
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            OUTCNT = 0
            ' The query string is complete before the writer opens, so only the query and the row
            ' handling run inside the Try.
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then
                Do While (dr.Read())
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    ' A NENDO that cannot be parsed throws on the CDate line before this line
                    ' runs.
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s更正減額修正フラグ As String = "9"
                    Dim sレコード区分 As String = "08"
                    strWRITE = ""
                    ' The key comes first, and the amounts are added after it, each preceded by a
                    ' comma.
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0071"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0072"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0073"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0075"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0076"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0078"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0079"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            ' The wrapped message starts with "J07024公FD08 ", which identifies the failing
            ' function.
            Throw New Exception("J07024公FD08 " & ex.Message, ex)
        Finally
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            ' JISCNT is increased even when this call wrote zero lines, by zero in that case.
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07024公FD08 = True    'Return値
    End Function

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ０９
    ''' </summary>
    Public Function J07024公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, producing record code 09 from J0081 through J0089.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' As in J07024公FD08, the fourth and seventh columns of the group (J0084, J0087) are not
        ' read.
        SQLSTR = SQLSTR & ",tb1.J0081 As tb1_J0081"
        SQLSTR = SQLSTR & ",tb1.J0082 As tb1_J0082"
        SQLSTR = SQLSTR & ",tb1.J0083 As tb1_J0083"
        SQLSTR = SQLSTR & ",tb1.J0085 As tb1_J0085"
        SQLSTR = SQLSTR & ",tb1.J0086 As tb1_J0086"
        SQLSTR = SQLSTR & ",tb1.J0088 As tb1_J0088"
        SQLSTR = SQLSTR & ",tb1.J0089 As tb1_J0089"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07024公FD09 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try; if this throws, no reader exists and the Finally never runs.
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then
                Do While (dr.Read())
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    ' The year comes from the same NENDO value that CDate checked on the line
                    ' above.
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s更正減額修正フラグ As String = "9"
                    Dim sレコード区分 As String = "09"
                    strWRITE = ""
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    ' The amount order in the line matches the select list: J0081, J0082, J0083,
                    ' J0085, J0086, J0088, J0089.
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0081"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0082"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0083"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0085"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0086"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0088"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0089"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            ' After a successful close, the Finally only counts and disposes.
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            Throw New Exception("J07024公FD09 " & ex.Message, ex)
        Finally
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is Nothing only when the query threw before returning it.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07024公FD09 = True    'Return値
    End Function

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ１０
    ''' </summary>
    Public Function J07024公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, producing record code 10 from J0091 through J0099.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0091 As tb1_J0091"
        SQLSTR = SQLSTR & ",tb1.J0092 As tb1_J0092"
        SQLSTR = SQLSTR & ",tb1.J0093 As tb1_J0093"
        SQLSTR = SQLSTR & ",tb1.J0095 As tb1_J0095"
        SQLSTR = SQLSTR & ",tb1.J0096 As tb1_J0096"
        SQLSTR = SQLSTR & ",tb1.J0098 As tb1_J0098"
        SQLSTR = SQLSTR & ",tb1.J0099 As tb1_J0099"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07024公FD10 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appending places code 10 lines after any lines already in pPATH.
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then
                Do While (dr.Read())
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    ' TCD 1 gives "01", so the key stays nine characters for one- and two-digit
                    ' codes.
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s更正減額修正フラグ As String = "9"
                    Dim sレコード区分 As String = "10"
                    strWRITE = ""
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    ' The tail has seven comma-prefixed amounts, for example ",0,0,0,0,0,0,0" when
                    ' all seven are zero.
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0091"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0092"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0093"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0095"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0096"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0098"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0099"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception for diagnosis.
            Throw New Exception("J07024公FD10 " & ex.Message, ex)
        Finally
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Returns True after the Finally has closed the file and updated JISCNT.
        J07024公FD10 = True    'Return値
    End Function

    ''' <summary>
    ''' 消費税集計表（公社）ファイルの作成ＦＤ１１
    ''' </summary>
    Public Function J07024公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, producing record code 11 from J0101 through J0109.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""           'SQL文字列
        Dim strWRITE As String = ""
        Dim bolFILEOPEN As Boolean = False
        Dim bolOUTCNTADD As Boolean = False
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0101 As tb1_J0101"
        SQLSTR = SQLSTR & ",tb1.J0102 As tb1_J0102"
        SQLSTR = SQLSTR & ",tb1.J0103 As tb1_J0103"
        SQLSTR = SQLSTR & ",tb1.J0105 As tb1_J0105"
        SQLSTR = SQLSTR & ",tb1.J0106 As tb1_J0106"
        SQLSTR = SQLSTR & ",tb1.J0108 As tb1_J0108"
        SQLSTR = SQLSTR & ",tb1.J0109 As tb1_J0109"
        SQLSTR = SQLSTR & " from JISY0923公 As tb1 "
        ' NENDO is compared as quoted text and TCD as a number, using the same conversions as the
        ' other functions.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07024公FD11 = False    'Return値
        Dim objFILE As System.IO.StreamWriter = Nothing
        '出力ファイルオープン
        Dim objENCODING As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        objFILE = New System.IO.StreamWriter(pPATH, True, objENCODING)
        bolFILEOPEN = True
        bolOUTCNTADD = True     '件数カウントをする
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then
                Do While (dr.Read())
                    Dim wkICHIJI As Date = CDate(dr("tb1_NENDO"))
                    Dim s年度 As String = DateTime.Parse(CStr(dr("tb1_NENDO"))).ToString("yyyy")
                    Dim s都道府県コード As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s更正減額修正フラグ As String = "9"
                    ' "11" is the highest record code these functions write.
                    Dim sレコード区分 As String = "11"
                    strWRITE = ""
                    strWRITE = strWRITE & s年度 & s都道府県コード & s更正減額修正フラグ & sレコード区分
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0101"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0102"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0103"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0105"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0106"))
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0108"))
                    ' J0109 is the last field; no trailing comma follows it.
                    strWRITE = strWRITE & "," & Val(dr("tb1_J0109"))
                    'データ書き込み
                    objFILE.WriteLine(CNM_CUT(strWRITE))
                    ' After the loop, OUTCNT equals the number of lines this call wrote, which the
                    ' Finally adds to JISCNT.
                    OUTCNT = OUTCNT + 1
                Loop
            Else
            End If
            objFILE.Close()
            bolFILEOPEN = False

        Catch ex As Exception
            Throw New Exception("J07024公FD11 " & ex.Message, ex)
        Finally
            If bolFILEOPEN = True Then
                objFILE.Close()
            End If
            If bolOUTCNTADD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '処理件数のカウントアップ
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposing the reader ends this call's use of it; nothing else in these functions
            ' holds the reader.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07024公FD11 = True    'Return値
    End Function

End Class
