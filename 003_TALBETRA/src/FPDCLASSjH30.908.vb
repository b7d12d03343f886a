' Exports yearly aggregate rows from the JBNG and JISK04B公 tables into a comma-separated text file
' encoded in code page 932 (Shift_JIS), with one method per record kind. Each method selects the
' rows for one year and one TCD, with HCD fixed at 999. For each row it builds a key field from a
' four-digit year, a two-digit TCD, the digit 9 and a two-character kind code, appends the
' selected numeric columns, passes the line through CNM_CUT and writes it. The methods share two
' counters: OUTCNT, which each method resets to 0 and uses to count its own lines, and JISCNT,
' which keeps a running total across calls. JK41B公FD01 opens the file for overwrite while all the
' others append, so for one path FD01 has to run first or the lines already written are lost; FD01
' is also the only method that deletes the file when it wrote nothing.
Imports TALBETRA.CMNDB
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FPDCLASSjH30

#Region "その他"
    ''' <summary>
    ''' 水環境しきい１０の報告年度出力
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JBG公FD10(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader stays Nothing until the query runs, so the Finally block can tell whether
        ' there is a reader to dispose.
        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        ' bl is True while the writer is open and not yet closed, which keeps the Finally block
        ' from closing it twice; errChk is set True below, which keeps this method out of the
        ' delete-empty-file branch.
        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '  抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        stb += ",tb1.JB0091 As tb1_JB0091"
        stb += ",tb1.JB0092 As tb1_JB0092"
        stb += ",tb1.JB0093 As tb1_JB0093"
        stb += ",tb1.JB0095 As tb1_JB0095"
        stb += " from JBNG As tb1 "
        ' The year is embedded as a quoted literal with its single quotes doubled, and the TCD
        ' goes through Val, so "ab" becomes 0 and "13x" becomes 13; only summary rows with HCD 999
        ' are selected.
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim blRet As Boolean = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' True opens pPATH for append and creates it if absent, so these lines follow whatever an
        ' earlier call such as JK41B公FD01 already wrote.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            ' OUTCNT is shared with the other export methods, so it has to be reset here before
            ' this method's lines are counted.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    ' Only the four-digit year of NENDO is kept; a value Date.Parse cannot read
                    ' throws and ends the export through the Catch below.
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Val followed by the "00" format pads a single-digit TCD, so 5 becomes "05".
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    Dim ACD As String = "10"

                    ' The key has no separators: for TCD 5 and kind 10 it is the four year digits
                    ' followed by "05910", nine characters in all.
                    wbuf = ""
                    wbuf += strNENDO

                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    ' Each value goes through Val and gets a leading comma, so values 3, 0, 12 and
                    ' 7 give the key followed by ",3,0,12,7".
                    wbuf += "," & Val(dr("tb1_JB0091"))
                    wbuf += "," & Val(dr("tb1_JB0092"))
                    wbuf += "," & Val(dr("tb1_JB0093"))
                    wbuf += "," & Val(dr("tb1_JB0095"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    ' Counts only lines actually written; the Finally block adds this count to
                    ' JISCNT.
                    OUTCNT += 1
                Loop

            End If

            ' Closing inside the Try flushes the buffered lines, and clearing bl afterwards stops
            ' the Finally block from closing the writer again.
            sw.Close()
            bl = False

        Catch oExcept As Exception

            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception, so the caller can tell which export failed; no value is returned on this
            ' path.
            Throw New Exception("JBG公FD10 " & oExcept.Message, oExcept)

        Finally
            ' Reached with bl still True only when an exception left the writer open; closing it
            ' releases the file.
            If bl = True Then
                sw.Close()
            End If

            ' Because errChk is True here, the else branch always runs and this method's count,
            ' even zero, is added to JISCNT.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                ' Runs on both the normal and the failing path, so the reader is released even
                ' when the query or a row conversion throws.
                dr.Dispose()
            End If

        End Try

        ' True is returned whenever the method completes, so failures reach the caller only as the
        ' rethrown exception.
        Return True

    End Function


    ''' <summary>
    ''' 水環境しきい１１の報告年度出力
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JBG公FD11(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '  抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        ' Kind 11 writes JB0121, JB0122, JB0123 and JB0125, in that order after the key.
        stb += ",tb1.JB0121 As tb1_JB0121"
        stb += ",tb1.JB0122 As tb1_JB0122"
        stb += ",tb1.JB0123 As tb1_JB0123"
        stb += ",tb1.JB0125 As tb1_JB0125"
        stb += " from JBNG As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim blRet As Boolean = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Appends to pPATH like the other kinds, so its lines land after those already written by
        ' earlier calls on the same path.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' Gives the key the suffix "911" after the TCD, e.g. year digits then "13911"
                    ' for TCD 13.
                    Dim ACD As String = "11"

                    wbuf = ""
                    wbuf += strNENDO

                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    wbuf += "," & Val(dr("tb1_JB0121"))
                    wbuf += "," & Val(dr("tb1_JB0122"))
                    wbuf += "," & Val(dr("tb1_JB0123"))
                    wbuf += "," & Val(dr("tb1_JB0125"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    OUTCNT += 1
                Loop

            End If

            sw.Close()
            bl = False

        Catch oExcept As Exception

            ' The wrapped message starts with this method's name so a failure of kind 11 can be
            ' told apart from the other kinds.
            Throw New Exception("JBG公FD11 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' errChk is True, so an empty result never deletes the shared file here; JISCNT just
            ' grows by zero.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 水環境しきい１２の報告年度出力
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JBG公FD12(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '  抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        ' Kind 12 writes JB0101, JB0102, JB0103 and JB0105, in that order after the key.
        stb += ",tb1.JB0101 As tb1_JB0101"
        stb += ",tb1.JB0102 As tb1_JB0102"
        stb += ",tb1.JB0103 As tb1_JB0103"
        stb += ",tb1.JB0105 As tb1_JB0105"
        stb += " from JBNG As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim blRet As Boolean = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append mode keeps the lines of the methods that ran before this one on the same file.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' The key ends in "912" after the two-digit TCD.
                    Dim ACD As String = "12"

                    wbuf = ""
                    wbuf += strNENDO

                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    wbuf += "," & Val(dr("tb1_JB0101"))
                    wbuf += "," & Val(dr("tb1_JB0102"))
                    wbuf += "," & Val(dr("tb1_JB0103"))
                    wbuf += "," & Val(dr("tb1_JB0105"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    ' One increment per written line, so OUTCNT equals the number of rows the
                    ' query returned once the loop ends normally.
                    OUTCNT += 1
                Loop

            End If

            sw.Close()
            bl = False

        Catch oExcept As Exception

            Throw New Exception("JBG公FD12 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' With errChk True the delete branch is never taken, so JISCNT receives this method's
            ' count even when it is zero.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 水環境しきい１３の報告年度出力
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JBG公FD13(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '  抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        ' Kind 13 writes JB0111, JB0112, JB0113 and JB0115, in that order after the key.
        stb += ",tb1.JB0111 As tb1_JB0111"
        stb += ",tb1.JB0112 As tb1_JB0112"
        stb += ",tb1.JB0113 As tb1_JB0113"
        stb += ",tb1.JB0115 As tb1_JB0115"
        stb += " from JBNG As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim blRet As Boolean = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Opened for append, so existing content in pPATH is kept and these lines follow it.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' The key ends in "913" after the two-digit TCD.
                    Dim ACD As String = "13"

                    wbuf = ""
                    wbuf += strNENDO

                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    wbuf += "," & Val(dr("tb1_JB0111"))
                    wbuf += "," & Val(dr("tb1_JB0112"))
                    wbuf += "," & Val(dr("tb1_JB0113"))
                    wbuf += "," & Val(dr("tb1_JB0115"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    OUTCNT += 1
                Loop

            End If

            sw.Close()
            bl = False

        Catch oExcept As Exception

            ' Wraps the failure with this method's name; the Finally block still closes the writer
            ' and disposes the reader.
            Throw New Exception("JBG公FD13 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' The count, possibly zero, is added to JISCNT because errChk is True.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 総量規制（事業場分類・100番台・報告年度）
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JK41B公FD01(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim blRet As Boolean = False
        Dim bl As Boolean = False
        ' errChk is never set True in this method, so the Finally block deletes the file whenever
        ' no row was written.
        Dim errChk As Boolean = False

        '   抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        stb += ",tb1.J0011 As tb1_J0011"
        stb += ",tb1.J0012 As tb1_J0012"
        ' Reads JISK04B公 instead of JBNG, with the same year, TCD and HCD 999 filter.
        stb += " from JISK04B公 As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        blRet = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' False opens pPATH for overwrite and truncates earlier content, so this method starts a
        ' fresh file, and calling it after the append methods would discard their lines.
        Dim sw As New StreamWriter(pPATH, False, enc)
        bl = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' Kind 01 has a two-character code, so the key ends in "901" after the TCD,
                    ' e.g. year digits then "05901" for TCD 5.
                    Dim ACD As String = "01"

                    wbuf = ""
                    wbuf += strNENDO
                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    ' Two values follow the key, so 4 and 0 give the key followed by ",4,0".
                    wbuf += "," & Val(dr("tb1_J0011"))
                    wbuf += "," & Val(dr("tb1_J0012"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    OUTCNT += 1
                Loop

            End If

            ' Closes and flushes before the Finally block, which may delete the file and must not
            ' find it still open.
            sw.Close()
            bl = False

        Catch oExcept As Exception

            Throw New Exception("JK41B公FD01 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' With no rows, OUTCNT stays 0, so the file just created is deleted and JISCNT is left
            ' unchanged; this also happens when the query throws before any line is written, since
            ' the writer is closed just above.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                ' Releases the reader on every path, including after the file has been deleted.
                dr.Dispose()
            End If

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 総量規制（事業場分類・100番台・報告年度）
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JK41B公FD02(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim blRet As Boolean = False
        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '   抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        ' Kind 02 has a single value column, J0021, so each line is the key and one field.
        stb += ",tb1.J0021 As tb1_J0021"
        stb += " from JISK04B公 As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        blRet = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Opened for append with errChk set True, so it adds to the file started by JK41B公FD01 and
        ' never deletes it.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' The key ends in "902" after the two-digit TCD.
                    Dim ACD As String = "02"

                    wbuf = ""
                    wbuf += strNENDO
                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    wbuf += "," & Val(dr("tb1_J0021"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    OUTCNT += 1
                Loop

            End If

            sw.Close()
            bl = False

        Catch oExcept As Exception

            Throw New Exception("JK41B公FD02 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' The else branch always runs here, so JISCNT grows by this method's count, even when
            ' that count is zero.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 総量規制（事業場分類・100番台・報告年度）
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JK41B公FD03(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim stb As String = ""
        Dim wbuf As String = ""

        Dim blRet As Boolean = False
        Dim bl As Boolean = False
        Dim errChk As Boolean = False

        '   抽出条件の合計
        stb = "select "
        stb += " tb1.NENDO As tb1_NENDO"
        stb += ",tb1.TCD As tb1_TCD"
        ' Kind 03 writes J0071 and J0072, in that order after the key.
        stb += ",tb1.J0071 As tb1_J0071"
        stb += ",tb1.J0072 As tb1_J0072"
        stb += " from JISK04B公 As tb1 "
        stb += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        blRet = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Appends to the same file as the other kinds, so its lines follow those of kinds 01 and
        ' 02 when called after them.
        Dim sw As New StreamWriter(pPATH, True, enc)
        bl = True
        errChk = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb)

            If dr.HasRows = True Then

                Do While dr.Read()

                    Dim wd As Date = dr("tb1_NENDO")
                    Dim strNENDO As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim strTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim HCD As String = "9"
                    ' The key ends in "903" after the two-digit TCD.
                    Dim ACD As String = "03"

                    wbuf = ""
                    wbuf += strNENDO
                    wbuf += strTCD
                    wbuf += HCD
                    wbuf += ACD
                    wbuf += "," & Val(dr("tb1_J0071"))
                    wbuf += "," & Val(dr("tb1_J0072"))

                    'データの書き込み()
                    sw.WriteLine(CNM_CUT(wbuf))

                    OUTCNT += 1
                Loop

            End If

            sw.Close()
            bl = False

        Catch oExcept As Exception

            Throw New Exception("JK41B公FD03 " & oExcept.Message, oExcept)

        Finally
            If bl = True Then
                sw.Close()
            End If

            ' errChk is True, so an empty result keeps the file and adds zero to JISCNT.
            If errChk = False And OUTCNT = 0 Then
                'データのないファイルを削除
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' データリーダーの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' Returns True once the method completes; an error surfaces only as the wrapped exception
        ' from the Catch above.
        Return True

    End Function

#End Region


End Class
