' Writes comma-separated text files in code page 932 (Shift JIS) for the class's export run.
' JBC13FD57 takes rows already held in the JBNWK work array, sorts them on four key columns
' through a DataView and writes them out. The three JBC2FD methods each read JBNC2 rows for one
' year and one TCD over ODBC and write one line per row. JBC2FD01 truncates the target file and
' the other two append to it, so JBC2FD01 must run first when the three share a path. Each method
' keeps its row count in the class-level OUTCNT and adds it to JISCNT in its Finally block.
Option Explicit On
Imports System.Data
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30
    ' 

    'jbc01---
    Public Function JBC13FD57(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strWrite As String = ""
        ' Reset the class-level key and data arrays to one empty slot each, so that entries from
        ' an earlier call cannot get into this sort.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        Dim dbFlg As Boolean = False
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        '======================================================================
        JBC13FD57 = False

        'WRITE files を作成する
        Dim sw As StreamWriter
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten; the writer is opened
        ' before Try, so a failure here reaches the caller without the method-name prefix.
        sw = New StreamWriter(pPATH, False, enc)
        dbFlg = True
        Try
            '
            For ii As Integer = 0 To OUTCNT
                strWrite = ""
                ' The written line holds JBNWK rows 3 to 6 joined by commas, for example values A,
                ' B, C, D give "A,B,C,D"; row 3 is also the fourth sort key.
                strWrite &= JBNWK(3, ii) : strWrite &= "," & JBNWK(4, ii) : strWrite &= "," & JBNWK(5, ii) : strWrite &= "," & JBNWK(6, ii)
                '
                ReDim Preserve keys0(ii)
                ReDim Preserve keys1(ii)
                ReDim Preserve keys2(ii)
                ReDim Preserve keys3(ii)
                ReDim Preserve keys4(ii)
                ReDim Preserve keys5(ii)
                ReDim Preserve ary(ii)
                '
                keys1(ii) = JBNWK(0, ii)
                keys2(ii) = JBNWK(1, ii)
                keys3(ii) = JBNWK(2, ii)
                keys4(ii) = JBNWK(3, ii)
                '
                ary(ii) = strWrite
            Next

            ' Each line is stored with its four keys in one row, so the parallel arrays are sorted
            ' together through a DataView.
            Dim dt = New DataTable("wTable")
            dt.Columns.Add("DATA")
            dt.Columns.Add("KEY1")
            dt.Columns.Add("KEY2")
            dt.Columns.Add("KEY3")
            dt.Columns.Add("KEY4")
            '
            For ix As Integer = 0 To ary.Length - 1
                dt.Rows.Add(ary(ix), keys1(ix), keys2(ix), keys3(ix), keys4(ix))
            Next
            dt.AcceptChanges()

            Dim dtw As DataView = New DataView(dt)
            ' The columns were added without a type, so they hold strings and the sort compares
            ' text: "10" comes before "9" in ascending order. KEY3 runs descending, so among lines
            ' equal on KEY1 and KEY2 the largest KEY3 text comes first.
            dtw.Sort = "KEY1 ASC,KEY2 ASC,KEY3 DESC,KEY4 ASC"
            '
            For Each drView As DataRowView In dtw
                ' Rows are read through the view, so they come out in sort order; only the DATA
                ' column is written.
                sw.WriteLine(CNM_CUT(drView("DATA")))
            Next
            '
            sw.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException; the Finally block still runs before the caller sees it.
            Throw New Exception("JBC13FD57 " & ex.Message, ex)
        Finally
            ' dbFlg is set True right after the writer is created, so the writer is closed here on
            ' both the normal and the failing path.
            If dbFlg = True Then
                sw.Close()
            End If
            ' With OUTCNT = -1 there was nothing to export, so the file is removed and JISCNT is
            ' left unchanged; otherwise OUTCNT + 1 lines are counted, also while an exception is
            ' being rethrown.
            If OUTCNT = -1 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)  ' ファイル削除
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        '======================================================================
        '正常
        JBC13FD57 = True

    End Function
    '
    'jbc01-
    Public Function JBC2FD01(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWrite As String = ""
        ' bufferFlg stays True until the writer has been closed inside Try, so the Finally block
        ' closes it only on the failing path.
        Dim bufferFlg As Boolean = False
        ' dbFlg is not set in this method, which lets the empty-result deletion below run;
        ' JBC2FD02 and JBC2FD11 set it True and so do not delete.
        Dim dbFlg As Boolean = False

        ' ************************************************
        '   履行（渡館） 出力形式
        ' ************************************************
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.JB0011 As tb1_JB0011"
        strSQL &= ",tb1.JB0012 As tb1_JB0012"
        strSQL &= ",tb1.JB0013 As tb1_JB0013"
        strSQL &= ",tb1.JB0014 As tb1_JB0014"
        strSQL &= ",tb1.JB0015 As tb1_JB0015"
        strSQL &= ",tb1.JB0021 As tb1_JB0021"
        strSQL &= ",tb1.JB0022 As tb1_JB0022"
        strSQL &= ",tb1.JB0023 As tb1_JB0023"
        strSQL &= ",tb1.JB0024 As tb1_JB0024"
        strSQL &= ",tb1.JB0025 As tb1_JB0025"
        strSQL &= " from JBNC2 As tb1 "
        '
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' HCD=999 picks the rows this method and JBC2FD02 export; JBC2FD11 reads HCD=888 with the
        ' same ten columns as here.
        strSQL &= "   and   tb1.HCD=999 "
        '
        JBC2FD01 = False
        'WRITE files を作成する
        Dim sw As StreamWriter
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append is False: this call starts the file afresh, and JBC2FD02 and JBC2FD11 then append
        ' to it.
        sw = New StreamWriter(pPATH, False, enc)
        bufferFlg = True
        Try
            ' OUTCNT counts written lines from zero; it is reset before the query, so a failed
            ' query leaves it at 0 for the Finally block.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read
                    Dim tb1_NENDO As Date = dr("tb1_NENDO")
                    '
                    strWrite = ""
                    ' Each line starts with a key made of the four-digit year of NENDO, the TCD
                    ' padded to two digits and the fixed code 901: TCD 7 gives "07", so the key
                    ' ends in "07901".
                    strWrite &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") : strWrite &= Val(dr("tb1_TCD")).ToString("00") : strWrite &= "901"
                    ' Val turns each column into a number, so a text value such as "012" is
                    ' written as 12.
                    strWrite &= "," & Val(dr("tb1_JB0011"))
                    strWrite &= "," & Val(dr("tb1_JB0012"))
                    strWrite &= "," & Val(dr("tb1_JB0013"))
                    strWrite &= "," & Val(dr("tb1_JB0014"))
                    strWrite &= "," & Val(dr("tb1_JB0015"))
                    strWrite &= "," & Val(dr("tb1_JB0021"))
                    strWrite &= "," & Val(dr("tb1_JB0022"))
                    strWrite &= "," & Val(dr("tb1_JB0023"))
                    strWrite &= "," & Val(dr("tb1_JB0024"))
                    strWrite &= "," & Val(dr("tb1_JB0025"))
                    '
                    sw.WriteLine(CNM_CUT(strWrite))
                    OUTCNT += 1
                Loop
            End If
            ' Closing here flushes the file before bufferFlg is cleared, so the Finally block does
            ' not close it a second time.
            sw.Close()
            bufferFlg = False

        Catch ex As Exception
            Throw New Exception("JBC2FD01 " & ex.Message, ex)
        Finally
            If bufferFlg = True Then
                sw.Close()
            End If
            ' When the query gave no rows, the file just created is deleted and no empty output is
            ' left behind; otherwise the written lines are added to JISCNT.
            If dbFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)  ' ファイル削除
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released on every path, including when the query or a row conversion
            ' throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        '======================================================================
        '正常
        JBC2FD01 = True

    End Function

    'jbc01-
    Public Function JBC2FD02(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWrite As String = ""
        Dim bufferFlg As Boolean = False
        Dim dbFlg As Boolean = False

        ' ************************************************
        '   退去（渡館） 出力形式
        ' ************************************************
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.JB0031 As tb1_JB0031"
        strSQL &= ",tb1.JB0032 As tb1_JB0032"
        strSQL &= ",tb1.JB0033 As tb1_JB0033"
        strSQL &= ",tb1.JB0034 As tb1_JB0034"
        strSQL &= ",tb1.JB0035 As tb1_JB0035"
        strSQL &= ",tb1.JB0041 As tb1_JB0041"
        strSQL &= ",tb1.JB0042 As tb1_JB0042"
        strSQL &= ",tb1.JB0043 As tb1_JB0043"
        strSQL &= ",tb1.JB0044 As tb1_JB0044"
        strSQL &= ",tb1.JB0045 As tb1_JB0045"
        strSQL &= ",tb1.JB0051 As tb1_JB0051"
        strSQL &= ",tb1.JB0052 As tb1_JB0052"
        strSQL &= ",tb1.JB0053 As tb1_JB0053"
        strSQL &= ",tb1.JB0054 As tb1_JB0054"
        strSQL &= ",tb1.JB0055 As tb1_JB0055"
        strSQL &= " from JBNC2 As tb1 "
        '
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSQL &= "   and   tb1.HCD=999 "
        '
        JBC2FD02 = False
        'WRITE files を作成する
        Dim sw As StreamWriter
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append is True, so these lines follow those written by JBC2FD01; if that method deleted
        ' an empty file, a new one is created here.
        sw = New StreamWriter(pPATH, True, enc)
        bufferFlg = True
        ' Setting dbFlg keeps the Finally block from deleting the file, which may already hold
        ' lines from JBC2FD01, even when this query returns nothing.
        dbFlg = True
        Try
            ' OUTCNT restarts at 0, so only this method's lines are added to JISCNT.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read
                    Dim tb1_NENDO As Date = dr("tb1_NENDO")
                    '
                    strWrite = ""
                    ' Same key layout as JBC2FD01 but with code 902, followed by fifteen values
                    ' from the JB003x, JB004x and JB005x columns.
                    strWrite &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") : strWrite &= Val(dr("tb1_TCD")).ToString("00") : strWrite &= "902"
                    strWrite &= "," & Val(dr("tb1_JB0031"))
                    strWrite &= "," & Val(dr("tb1_JB0032"))
                    strWrite &= "," & Val(dr("tb1_JB0033"))
                    strWrite &= "," & Val(dr("tb1_JB0034"))
                    strWrite &= "," & Val(dr("tb1_JB0035"))
                    strWrite &= "," & Val(dr("tb1_JB0041"))
                    strWrite &= "," & Val(dr("tb1_JB0042"))
                    strWrite &= "," & Val(dr("tb1_JB0043"))
                    strWrite &= "," & Val(dr("tb1_JB0044"))
                    strWrite &= "," & Val(dr("tb1_JB0045"))
                    strWrite &= "," & Val(dr("tb1_JB0051"))
                    strWrite &= "," & Val(dr("tb1_JB0052"))
                    strWrite &= "," & Val(dr("tb1_JB0053"))
                    strWrite &= "," & Val(dr("tb1_JB0054"))
                    strWrite &= "," & Val(dr("tb1_JB0055"))
                    '
                    sw.WriteLine(CNM_CUT(strWrite))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            bufferFlg = False

        Catch ex As Exception
            Throw New Exception("JBC2FD02 " & ex.Message, ex)
        Finally
            If bufferFlg = True Then
                sw.Close()
            End If
            If dbFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)  ' ファイル削除
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        '======================================================================
        '正常
        JBC2FD02 = True

    End Function
    'jbc01-
    Public Function JBC2FD11(ByVal pPATH As String, _
                             ByVal pﾈﾝﾄﾞ As String, _
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWrite As String = ""
        Dim bufferFlg As Boolean = False
        Dim dbFlg As Boolean = False

        ' ************************************************
        '   履行（相手官庁）  出力形式
        ' ************************************************
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.JB0011 As tb1_JB0011"
        strSQL &= ",tb1.JB0012 As tb1_JB0012"
        strSQL &= ",tb1.JB0013 As tb1_JB0013"
        strSQL &= ",tb1.JB0014 As tb1_JB0014"
        strSQL &= ",tb1.JB0015 As tb1_JB0015"
        strSQL &= ",tb1.JB0021 As tb1_JB0021"
        strSQL &= ",tb1.JB0022 As tb1_JB0022"
        strSQL &= ",tb1.JB0023 As tb1_JB0023"
        strSQL &= ",tb1.JB0024 As tb1_JB0024"
        strSQL &= ",tb1.JB0025 As tb1_JB0025"
        strSQL &= " from JBNC2 As tb1 "
        '
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' HCD=888 selects a different row set from the 999 used by JBC2FD01 and JBC2FD02, though
        ' the same ten columns are written.
        strSQL &= "   and   tb1.HCD=888 "
        '
        JBC2FD11 = False
        'WRITE files を作成する
        Dim sw As StreamWriter
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Appends like JBC2FD02, and dbFlg below keeps the shared file from being deleted when
        ' this query returns nothing.
        sw = New StreamWriter(pPATH, True, enc)
        bufferFlg = True
        dbFlg = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read
                    Dim tb1_NENDO As Date = dr("tb1_NENDO")
                    '
                    strWrite = ""
                    ' Key code 801 marks these lines; with TCD 12 the key ends in "12801".
                    strWrite &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") : strWrite &= Val(dr("tb1_TCD")).ToString("00") : strWrite &= "801"
                    strWrite &= "," & Val(dr("tb1_JB0011"))
                    strWrite &= "," & Val(dr("tb1_JB0012"))
                    strWrite &= "," & Val(dr("tb1_JB0013"))
                    strWrite &= "," & Val(dr("tb1_JB0014"))
                    strWrite &= "," & Val(dr("tb1_JB0015"))
                    strWrite &= "," & Val(dr("tb1_JB0021"))
                    strWrite &= "," & Val(dr("tb1_JB0022"))
                    strWrite &= "," & Val(dr("tb1_JB0023"))
                    strWrite &= "," & Val(dr("tb1_JB0024"))
                    strWrite &= "," & Val(dr("tb1_JB0025"))
                    '
                    sw.WriteLine(CNM_CUT(strWrite))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            bufferFlg = False

        Catch ex As Exception
            Throw New Exception("JBC2FD11 " & ex.Message, ex)
        Finally
            If bufferFlg = True Then
                sw.Close()
            End If
            If dbFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)  ' ファイル削除
            Else
                ' Lines written before an exception are counted too, since this branch also runs
                ' on the failing path.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        '======================================================================
        '正常
        JBC2FD11 = True

    End Function

End Class
