' Writes comma-separated report lines from database rows into a Shift-JIS text file, with one
' method per record type. Each method queries either JB06011 filtered by HCD 888 or JB06012
' filtered by HCD 999, for a given NENDO and TCD. It turns each row into a line keyed by the year
' of NENDO, the two-digit TCD and a fixed three-digit code, then writes that line to pPATH. The
' methods share the class counters OUTCNT, which each call resets and fills with its own line
' count, and JISCNT, which accumulates those counts across calls. JB62FD01 alone creates or
' overwrites the file, and it deletes the file again when it wrote nothing; the other methods
' append, so if JB62FD01 runs after them on the same path, their lines are lost.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Exports one line per JB06011 row matching the year, the numeric TCD and HCD 888, appending
    ''' eight value columns under code 806. It returns True whenever it returns at all, because any
    ''' failure inside the Try leaves as an exception, so callers never receive False.
    ''' </summary>
    Public Function JB61FD26(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        ' Tracks whether SW is still open, so that Finally closes it only when an exception
        ' skipped the normal Close.
        Dim bln As Boolean = False
        ' When True, Finally keeps the file even if this call wrote no line; every method here
        ' except JB62FD01 sets it True.
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB61FD26 As System.Data.Odbc.OdbcDataReader = Nothing

        '実質労働日数表
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0061 As tb1_JB0061"
        stn = stn & ",tb1.JB0062 As tb1_JB0062"
        stn = stn & ",tb1.JB0063 As tb1_JB0063"
        stn = stn & ",tb1.JB0064 As tb1_JB0064"
        stn = stn & ",tb1.JB0065 As tb1_JB0065"
        stn = stn & ",tb1.JB0066 As tb1_JB0066"
        stn = stn & ",tb1.JB0067 As tb1_JB0067"
        stn = stn & ",tb1.JB0068 As tb1_JB0068"
        stn = stn & " from JB06011 As tb1 "
        ' Single quotes in the year are doubled so that the value stays inside its SQL string
        ' literal.
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only the leading number of the text, so "13" gives 13 and text with no leading
        ' digits gives 0; the result goes into the SQL unquoted, as a numeric comparison.
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=888 "

        ' This False is overwritten with True at the end; a failed run ends by throwing, not by
        ' returning this value.
        JB61FD26 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' With append True, existing content at pPATH is kept, new lines go at its end, and a
        ' missing file is created. The constructor sits before the Try, so if it fails, neither
        ' the message wrapping nor the Finally cleanup runs, and OUTCNT and JISCNT stay untouched.
        SW = New System.IO.StreamWriter(pPATH, True, enc)
        bln = True
        blnE = True

        Try

            ' OUTCNT is shared at class level and reset on each call, so that it holds only this
            ' method's lines when Finally adds it into JISCNT.
            OUTCNT = 0

            jJB61FD26 = dbj.ExecuteSql2(stn)
            If jJB61FD26.HasRows = True Then

                Do While jJB61FD26.Read
                    ' NENDO is converted to Date here; a value that cannot be converted throws and
                    ' ends the export through the Catch block.
                    Dim dtNENDO As Date = jJB61FD26("tb1_NENDO")

                    OutString = ""

                    ' The key is the four-digit year of NENDO, then TCD padded to at least two
                    ' digits, then the fixed code 806. For example, a NENDO in 2023 with TCD 1
                    ' gives "202301806", while TCD 123 stays "123". NENDO is turned into text and
                    ' re-parsed with Date.Parse, so its text form must parse under the current
                    ' culture.
                    OutString = OutString & Date.Parse(jJB61FD26("tb1_NENDO")).ToString("yyyy") & Val(jJB61FD26.Item("tb1_TCD")).ToString("00") & "806"
                    ' Each value passes through Val and is written as a plain number, for example
                    ' 12.5 becomes "12.5"; the order of these lines fixes the field order of the
                    ' record.
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0061"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0062"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0063"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0064"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0065"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0066"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0067"))
                    OutString = OutString & "," & Val(jJB61FD26.Item("tb1_JB0068"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing inside the Try flushes the buffered lines before Finally inspects the file,
            ' and clearing bln afterwards prevents a second Close.
            SW.Close()
            bln = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' the message so the caller can tell which export failed.
            Throw New Exception("JB61FD26 " & ex.Message, ex)
        Finally
            ' This is true only when an exception skipped the Close above, so the file handle is
            ' released on failure too.
            If bln = True Then
                SW.Close()
            End If

            ' Because blnE is True here, this branch never deletes. Every call therefore adds its
            ' count to JISCNT, including a partial count when an exception stopped the loop after
            ' some lines were written.
            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is still Nothing if ExecuteSql2 threw, hence the check before Dispose.
            If jJB61FD26 IsNot Nothing Then
                jJB61FD26.Dispose()
            End If
        End Try

        ' This is reached only when no exception escaped the Try.
        JB61FD26 = True
    End Function

    ''' <summary>
    ''' Follows the same flow as JB61FD26, but takes JB06011 columns JB0071 to JB0073 under code
    ''' 807, appending three values per line.
    ''' </summary>
    Public Function JB61FD27(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        Dim bln As Boolean = False
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB61FD27 As System.Data.Odbc.OdbcDataReader = Nothing

        '給与支払状況表
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0071 As tb1_JB0071"
        stn = stn & ",tb1.JB0072 As tb1_JB0072"
        stn = stn & ",tb1.JB0073 As tb1_JB0073"
        stn = stn & " from JB06011 As tb1 "
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=888 "

        JB61FD27 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SW = New System.IO.StreamWriter(pPATH, True, enc)
        bln = True
        blnE = True

        Try

            OUTCNT = 0

            jJB61FD27 = dbj.ExecuteSql2(stn)
            If jJB61FD27.HasRows = True Then

                Do While jJB61FD27.Read
                    Dim dtNENDO As Date = jJB61FD27("tb1_NENDO")

                    OutString = ""

                    ' For example, a NENDO in 2023 with TCD 13 gives the key "202313807", followed
                    ' by three comma-separated values.
                    OutString = OutString & Date.Parse(jJB61FD27("tb1_NENDO")).ToString("yyyy") & Val(jJB61FD27.Item("tb1_TCD")).ToString("00") & "807"
                    OutString = OutString & "," & Val(jJB61FD27.Item("tb1_JB0071"))
                    OutString = OutString & "," & Val(jJB61FD27.Item("tb1_JB0072"))
                    OutString = OutString & "," & Val(jJB61FD27.Item("tb1_JB0073"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            SW.Close()
            bln = False

        Catch ex As Exception
            Throw New Exception("JB61FD27 " & ex.Message, ex)
        Finally
            If bln = True Then
                SW.Close()
            End If

            ' blnE is True, so an empty result leaves the existing file in place and adds 0 to
            ' JISCNT.
            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jJB61FD27 IsNot Nothing Then
                jJB61FD27.Dispose()
            End If
        End Try

        JB61FD27 = True
    End Function

    ''' <summary>
    ''' Same pattern for JB06011 columns JB0081 to JB0083 with HCD 888, written under code 808.
    ''' </summary>
    Public Function JB61FD28(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        Dim bln As Boolean = False
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB61FD28 As System.Data.Odbc.OdbcDataReader = Nothing

        '外国人雇用状況表
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0081 As tb1_JB0081"
        stn = stn & ",tb1.JB0082 As tb1_JB0082"
        stn = stn & ",tb1.JB0083 As tb1_JB0083"
        stn = stn & " from JB06011 As tb1 "
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=888 "

        JB61FD28 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SW = New System.IO.StreamWriter(pPATH, True, enc)
        bln = True
        blnE = True

        Try

            OUTCNT = 0

            jJB61FD28 = dbj.ExecuteSql2(stn)
            If jJB61FD28.HasRows = True Then

                Do While jJB61FD28.Read
                    Dim dtNENDO As Date = jJB61FD28("tb1_NENDO")

                    OutString = ""

                    ' The 808 code is what separates these lines from the other record types that
                    ' share the same year and TCD prefix in the file.
                    OutString = OutString & Date.Parse(jJB61FD28("tb1_NENDO")).ToString("yyyy") & Val(jJB61FD28.Item("tb1_TCD")).ToString("00") & "808"
                    OutString = OutString & "," & Val(jJB61FD28.Item("tb1_JB0081"))
                    OutString = OutString & "," & Val(jJB61FD28.Item("tb1_JB0082"))
                    OutString = OutString & "," & Val(jJB61FD28.Item("tb1_JB0083"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            SW.Close()
            bln = False

        Catch ex As Exception
            Throw New Exception("JB61FD28 " & ex.Message, ex)
        Finally
            If bln = True Then
                SW.Close()
            End If

            ' As in the other appending methods, blnE is True here, so this condition never
            ' deletes the file.
            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jJB61FD28 IsNot Nothing Then
                jJB61FD28.Dispose()
            End If
        End Try

        JB61FD28 = True
    End Function

    ''' <summary>
    ''' Same pattern for JB06011 columns JB0091 to JB0093, written under code 809 so that its lines
    ''' stay distinct from the 808 lines.
    ''' </summary>
    Public Function JB61FD29(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        Dim bln As Boolean = False
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB61FD29 As System.Data.Odbc.OdbcDataReader = Nothing

        '外国人雇用状況表
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0091 As tb1_JB0091"
        stn = stn & ",tb1.JB0092 As tb1_JB0092"
        stn = stn & ",tb1.JB0093 As tb1_JB0093"
        stn = stn & " from JB06011 As tb1 "
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=888 "

        JB61FD29 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SW = New System.IO.StreamWriter(pPATH, True, enc)
        bln = True
        blnE = True

        Try

            OUTCNT = 0

            jJB61FD29 = dbj.ExecuteSql2(stn)
            If jJB61FD29.HasRows = True Then

                Do While jJB61FD29.Read
                    Dim dtNENDO As Date = jJB61FD29("tb1_NENDO")

                    OutString = ""

                    ' Only the trailing code 809 and the three value columns set this record apart
                    ' from the other JB06011 records.
                    OutString = OutString & Date.Parse(jJB61FD29("tb1_NENDO")).ToString("yyyy") & Val(jJB61FD29.Item("tb1_TCD")).ToString("00") & "809"
                    OutString = OutString & "," & Val(jJB61FD29.Item("tb1_JB0091"))
                    OutString = OutString & "," & Val(jJB61FD29.Item("tb1_JB0092"))
                    OutString = OutString & "," & Val(jJB61FD29.Item("tb1_JB0093"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            SW.Close()
            bln = False

        Catch ex As Exception
            Throw New Exception("JB61FD29 " & ex.Message, ex)
        Finally
            If bln = True Then
                SW.Close()
            End If

            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jJB61FD29 IsNot Nothing Then
                jJB61FD29.Dispose()
            End If
        End Try

        JB61FD29 = True
    End Function


    ''' <summary>
    ''' Reads JB06012 with HCD 999 and writes five columns, JB0014 to JB0018, under code 901. Unlike
    ''' the other methods, it creates or truncates pPATH and leaves blnE False, so an empty result
    ''' removes the file.
    ''' </summary>
    Public Function JB62FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        Dim bln As Boolean = False
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB62FD01 As System.Data.Odbc.OdbcDataReader = Nothing

        '労働保険料徴収状況表(一般拠出金）
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0014 As tb1_JB0014"
        stn = stn & ",tb1.JB0015 As tb1_JB0015"
        stn = stn & ",tb1.JB0016 As tb1_JB0016"
        stn = stn & ",tb1.JB0017 As tb1_JB0017"
        stn = stn & ",tb1.JB0018 As tb1_JB0018"
        stn = stn & " from JB06012 As tb1 "
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=999 "

        JB62FD01 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' With append False, any existing content at pPATH is discarded, so lines written earlier
        ' to the same path by the appending methods are lost.
        SW = New System.IO.StreamWriter(pPATH, False, enc)
        bln = True

        Try

            OUTCNT = 0

            jJB62FD01 = dbj.ExecuteSql2(stn)
            If jJB62FD01.HasRows = True Then

                Do While jJB62FD01.Read
                    Dim dtNENDO As Date = jJB62FD01("tb1_NENDO")

                    OutString = ""

                    OutString = OutString & Date.Parse(jJB62FD01("tb1_NENDO")).ToString("yyyy") & Val(jJB62FD01.Item("tb1_TCD")).ToString("00") & "901"
                    OutString = OutString & "," & Val(jJB62FD01.Item("tb1_JB0014"))
                    OutString = OutString & "," & Val(jJB62FD01.Item("tb1_JB0015"))
                    OutString = OutString & "," & Val(jJB62FD01.Item("tb1_JB0016"))
                    OutString = OutString & "," & Val(jJB62FD01.Item("tb1_JB0017"))
                    OutString = OutString & "," & Val(jJB62FD01.Item("tb1_JB0018"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            SW.Close()
            bln = False

        Catch ex As Exception
            Throw New Exception("JB62FD01 " & ex.Message, ex)
        Finally
            If bln = True Then
                SW.Close()
            End If

            ' blnE is False here, so a call that wrote no line deletes the file it just created.
            ' For example, no matching JB06012 row leaves no file at pPATH and JISCNT unchanged.
            ' If an exception occurs before the first line, the file is deleted and the exception
            ' then propagates.
            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jJB62FD01 IsNot Nothing Then
                jJB62FD01.Dispose()
            End If
        End Try

        JB62FD01 = True
    End Function

    ''' <summary>
    ''' Reads JB06012 with HCD 999 and appends JB0021, JB0022 and JB0024 to JB0028, seven values,
    ''' under code 902. Because it appends, its lines follow whatever JB62FD01 left at pPATH.
    ''' </summary>
    Public Function JB62FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stn As String = ""
        Dim OutString As String = ""
        Dim bln As Boolean = False
        Dim blnE As Boolean = False
        Dim SW As System.IO.StreamWriter ' ﾌｧｲﾙ書込用Stream
        Dim jJB62FD02 As System.Data.Odbc.OdbcDataReader = Nothing

        '労働保険料徴収状況表(第１種特別拠出金）
        'SQL作成
        stn = "select "
        stn = stn & " tb1.NENDO As tb1_NENDO"
        stn = stn & ",tb1.TCD As tb1_TCD"
        stn = stn & ",tb1.JB0021 As tb1_JB0021"
        stn = stn & ",tb1.JB0022 As tb1_JB0022"
        stn = stn & ",tb1.JB0024 As tb1_JB0024"
        stn = stn & ",tb1.JB0025 As tb1_JB0025"
        stn = stn & ",tb1.JB0026 As tb1_JB0026"
        stn = stn & ",tb1.JB0027 As tb1_JB0027"
        stn = stn & ",tb1.JB0028 As tb1_JB0028"
        stn = stn & " from JB06012 As tb1 "
        stn = stn & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stn = stn & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stn = stn & "   and   tb1.HCD=999 "

        JB62FD02 = False
        'SQL実行
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Unlike JB62FD01, this opens in append mode and sets blnE, so its output never replaces
        ' or deletes the file.
        SW = New System.IO.StreamWriter(pPATH, True, enc)
        bln = True
        blnE = True

        Try

            OUTCNT = 0

            jJB62FD02 = dbj.ExecuteSql2(stn)
            If jJB62FD02.HasRows = True Then

                Do While jJB62FD02.Read
                    Dim dtNENDO As Date = jJB62FD02("tb1_NENDO")

                    OutString = ""

                    ' For example, a NENDO in 2023 with TCD 1 gives "202301902", followed by seven
                    ' comma-separated values.
                    OutString = OutString & Date.Parse(jJB62FD02("tb1_NENDO")).ToString("yyyy") & Val(jJB62FD02.Item("tb1_TCD")).ToString("00") & "902"
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0021"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0022"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0024"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0025"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0026"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0027"))
                    OutString = OutString & "," & Val(jJB62FD02.Item("tb1_JB0028"))

                    ' レコード書込み
                    SW.WriteLine(CNM_CUT(OutString))

                    '出力カウンタ加算
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            SW.Close()
            bln = False

        Catch ex As Exception
            Throw New Exception("JB62FD02 " & ex.Message, ex)
        Finally
            If bln = True Then
                SW.Close()
            End If

            ' With blnE True, an empty result keeps the file written by earlier calls and simply
            ' adds 0 to JISCNT.
            If blnE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jJB62FD02 IsNot Nothing Then
                jJB62FD02.Dispose()
            End If
        End Try

        JB62FD02 = True
    End Function

End Class
