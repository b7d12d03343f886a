' Both functions export rows of one table (JISY12 or JISY21) into a CSV file encoded with code
' page 932. The rows are filtered by year, TCD and HCD. Each function writes a fixed quoted
' header, runs one query and writes one line per row. A line holds the year from GetWareki2, the
' HCD zero-padded to three digits, the HNM name looked up in 保険者マスタ, and then the J columns in
' header order. If no data line is written, the file is deleted; otherwise the line count is added
' to the shared JISCNT. Each function returns True when it finishes and otherwise rethrows with
' its own name prefixed.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text


Partial Public Class FPDCLASSjcsv


    '**************************************************************
    '*　処理概要   :  jiskyu0112.csv作成処理
    '*　戻り値     : 
    '*　パラメータ : 
    '*
    '**************************************************************
    Public Function JY112CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader stays Nothing until the query runs, so Finally disposes it only if it was
        ' actually opened.
        Dim FcReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim buf As String = ""
        ' Counts the data lines written. Finally reads it to decide whether to delete the file or
        ' add the count to JISCNT.
        Dim AllRecordCnt As Integer = 0

        SQLSTR = "SELECT "

        ' The loop reads columns back through these tb1_ aliases, so renaming or dropping a column
        ' here needs the matching FcReader key and header label changed too.
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J0091 As tb1_J0091"
        SQLSTR &= ",tb1.J0092 As tb1_J0092"
        SQLSTR &= ",tb1.J0101 As tb1_J0101"
        SQLSTR &= ",tb1.J0102 As tb1_J0102"
        SQLSTR &= ",tb1.J0111 As tb1_J0111"
        SQLSTR &= ",tb1.J0112 As tb1_J0112"
        SQLSTR &= ",tb1.J0114 As tb1_J0114"
        SQLSTR &= ",tb1.J0115 As tb1_J0115"
        SQLSTR &= ",tb1.J0161 As tb1_J0161"
        SQLSTR &= ",tb1.J0162 As tb1_J0162"
        SQLSTR &= ",tb1.J0221 As tb1_J0221"
        SQLSTR &= ",tb1.J0222 As tb1_J0222"
        SQLSTR &= ",tb1.J0181 As tb1_J0181"
        SQLSTR &= ",tb1.J0182 As tb1_J0182"
        SQLSTR &= ",tb1.J0184 As tb1_J0184"
        SQLSTR &= ",tb1.J0185 As tb1_J0185"
        '2018/06/20 各２?分を追加 START
        SQLSTR &= ",tb1.J0121 As tb1_J0121"
        SQLSTR &= ",tb1.J0122 As tb1_J0122"
        SQLSTR &= ",tb1.J0301 As tb1_J0301"
        SQLSTR &= ",tb1.J0302 As tb1_J0302"
        '2018/06/20 各２?分を追加 END
        SQLSTR &= ",tb1.J0141 As tb1_J0141"
        SQLSTR &= ",tb1.J0142 As tb1_J0142"
        SQLSTR &= ",tb1.J0144 As tb1_J0144"
        SQLSTR &= ",tb1.J0145 As tb1_J0145"
        SQLSTR &= ",tb1.J0501 As tb1_J0501"
        SQLSTR &= ",tb1.J0502 As tb1_J0502"
        SQLSTR &= ",tb1.J0511 As tb1_J0511"
        SQLSTR &= ",tb1.J0512 As tb1_J0512"
        SQLSTR &= ",tb1.J0521 As tb1_J0521"
        SQLSTR &= ",tb1.J0522 As tb1_J0522"
        '2018/06/20 各２?分を追加 START
        SQLSTR &= ",tb1.J0524 As tb1_J0524"
        SQLSTR &= ",tb1.J0525 As tb1_J0525"
        '2018/06/20 各２?分を追加 END

        SQLSTR &= " from JISY12 As tb1 "
        ' NENDO is quoted with single quotes doubled, and TCD and HCD go through Val, so text such
        ' as "abc" becomes 0. Because AND binds tighter than OR, g選択=0 with HCD "305" keeps only
        ' HCD=305, and g選択=1 keeps every HCD whose 保険者マスタ row for the same TCD has SEL=1. Any
        ' other g選択 matches nothing. The 300 to 887 range and DIV=01 apply in both modes.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                   & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                   & " and " & g選択 & "=0" _
                   & " or " _
                   & " (select SEL from 保険者マスタ where" _
                   & " TCD=tb1.TCD " _
                   & " and " _
                   & " HCD=tb1.HCD)=1 " _
                   & " and " & g選択 & "=1))" _
                   & " and tb1.HCD between 300 and 887" _
                   & " and tb1.DIV =01"

        ' Lines come out grouped by year, then in ascending HCD order.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function never actually returns False, because every failure is rethrown from the
        ' Catch. A caller sees either True or an exception.
        JY112CV = False

        Dim utf8_0_enc As Encoding = Encoding.GetEncoding(932)
        ' Opening with append False overwrites any existing file. The writer is created before the
        ' Try, so a bad path throws without the function-name prefix and without the delete in
        ' Finally.
        Dim W_FILE As New StreamWriter(pPATH, False, utf8_0_enc)

        Dim FileJustClose As Boolean = False

        ' True while the writer is still open. It is cleared only after the normal Close, so
        ' Finally closes the writer only on the error path.
        FileJustClose = True


        Try

            '定型設定
            buf = ""

            ' Three fixed labels, then one quoted J name per column. This list must keep the same
            ' order as the SELECT and the loop, or values end up under the wrong header.
            buf = buf & """" & "年度" & """"
            buf = buf & "," & """" & "保険者番号" & """"
            buf = buf & "," & """" & "保険者名" & """"

            buf = buf & "," & """" & "J0091" & """"
            buf = buf & "," & """" & "J0092" & """"
            buf = buf & "," & """" & "J0101" & """"
            buf = buf & "," & """" & "J0102" & """"
            buf = buf & "," & """" & "J0111" & """"
            buf = buf & "," & """" & "J0112" & """"

            buf = buf & "," & """" & "J0114" & """"
            buf = buf & "," & """" & "J0115" & """"
            buf = buf & "," & """" & "J0161" & """"
            buf = buf & "," & """" & "J0162" & """"
            buf = buf & "," & """" & "J0221" & """"
            buf = buf & "," & """" & "J0222" & """"

            buf = buf & "," & """" & "J0181" & """"
            buf = buf & "," & """" & "J0182" & """"
            buf = buf & "," & """" & "J0184" & """"
            buf = buf & "," & """" & "J0185" & """"
            '2018/06/20 各２?分を追加 START
            buf = buf & "," & """" & "J0121" & """"
            buf = buf & "," & """" & "J0122" & """"
            buf = buf & "," & """" & "J0301" & """"
            buf = buf & "," & """" & "J0302" & """"
            '2018/06/20 各２?分を追加 END
            buf = buf & "," & """" & "J0141" & """"
            buf = buf & "," & """" & "J0142" & """"

            buf = buf & "," & """" & "J0144" & """"
            buf = buf & "," & """" & "J0145" & """"

            buf = buf & "," & """" & "J0501" & """"
            buf = buf & "," & """" & "J0502" & """"
            buf = buf & "," & """" & "J0511" & """"
            buf = buf & "," & """" & "J0512" & """"
            buf = buf & "," & """" & "J0521" & """"
            buf = buf & "," & """" & "J0522" & """"

            '2018/06/20 各２?分を追加 START
            buf = buf & "," & """" & "J0524" & """"
            buf = buf & "," & """" & "J0525" & """"
            '2018/06/20 各２?分を追加 END

            W_FILE.WriteLine(buf)

            ' The query runs only after the header is in the writer. If it fails, the count is
            ' still 0, so Finally deletes the header-only file.
            FcReader = DBJ.ExecuteSql2(SQLSTR, -1)
            ' With no rows the file holds just the header, and Finally removes it.
            If FcReader.HasRows = True Then

                Do While FcReader.Read()

                    buf = ""
                    ' The year column is whatever GetWareki2 returns for NENDO with the format
                    ' "ggJJ年度", wrapped in double quotes.
                    buf = buf & """" & GetWareki2(CStr(FcReader("tb1_NENDO")), "ggJJ年度") & """"
                    ' Val gives a Double, and the "000" format pads it, so 305 becomes "305". The
                    ' WHERE range 300 to 887 means the result is always exactly three digits.
                    buf = buf & "," & Val(FcReader("tb1_HCD")).ToString("000")
                    ' Refer is called twice per row with the same table, column and condition. A
                    ' non-empty name is quoted with inner quotes doubled, so a"b becomes "a""b";
                    ' an empty result leaves the field blank.
                    buf = buf & "," & If(Refer("保険者マスタ", "HNM", CStr("TCD=" & FcReader("tb1_TCD") & " AND " & "HCD" & "=" & FcReader("tb1_HCD"))) <> "", """" & Replace(Refer("保険者マスタ", "HNM", CStr("TCD=" & FcReader("tb1_TCD") & " AND " & "HCD" & "=" & FcReader("tb1_HCD"))), """", """""") & """", "")

                    ' J values are appended unquoted, exactly as the reader returns them.
                    buf &= "," & FcReader("tb1_J0091")
                    buf &= "," & FcReader("tb1_J0092")
                    buf &= "," & FcReader("tb1_J0101")
                    buf &= "," & FcReader("tb1_J0102")
                    buf &= "," & FcReader("tb1_J0111")
                    buf &= "," & FcReader("tb1_J0112")

                    buf &= "," & FcReader("tb1_J0114")
                    buf &= "," & FcReader("tb1_J0115")
                    buf &= "," & FcReader("tb1_J0161")
                    buf &= "," & FcReader("tb1_J0162")
                    buf &= "," & FcReader("tb1_J0221")
                    buf &= "," & FcReader("tb1_J0222")
                    buf &= "," & FcReader("tb1_J0181")
                    buf &= "," & FcReader("tb1_J0182")

                    buf &= "," & FcReader("tb1_J0184")
                    buf &= "," & FcReader("tb1_J0185")
                    '2018/06/20 各２?分を追加 START
                    buf &= "," & FcReader("tb1_J0121")
                    buf &= "," & FcReader("tb1_J0122")
                    buf &= "," & FcReader("tb1_J0301")
                    buf &= "," & FcReader("tb1_J0302")
                    '2018/06/20 各２?分を追加 END
                    buf &= "," & FcReader("tb1_J0141")
                    buf &= "," & FcReader("tb1_J0142")

                    buf &= "," & FcReader("tb1_J0144")
                    buf &= "," & FcReader("tb1_J0145")

                    buf &= "," & FcReader("tb1_J0501")
                    buf &= "," & FcReader("tb1_J0502")
                    buf &= "," & FcReader("tb1_J0511")
                    buf &= "," & FcReader("tb1_J0512")
                    buf &= "," & FcReader("tb1_J0521")
                    buf &= "," & FcReader("tb1_J0522")
                    '2018/06/20 各２?分を追加 START
                    buf &= "," & FcReader("tb1_J0524")
                    buf &= "," & FcReader("tb1_J0525")
                    '2018/06/20 各２?分を追加 END
                    W_FILE.WriteLine(CNM_CUT(buf))

                    ' The count rises only after a line has been handed to the writer.
                    AllRecordCnt += 1

                Loop
            End If

            ' Closing here flushes the file before Finally checks the count.
            W_FILE.Close()
            FileJustClose = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the function name.
            Throw New Exception("JY112CV " & ex.Message, ex)
        Finally
            ' Closes the writer on the error path so the file can still be deleted.
            If FileJustClose Then W_FILE.Close()

            ' This also runs after a failure. If some lines were written before the error, the
            ' partial file stays and its count is still added to JISCNT before the exception
            ' propagates.
            If AllRecordCnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls, so it totals lines from every export run on
                ' this instance.
                JISCNT += AllRecordCnt
            End If

            ' The reader is disposed last, after the file decision.
            If FcReader IsNot Nothing Then FcReader.Dispose()
        End Try

        ' Reached only when no exception escaped the Try.
        JY112CV = True

    End Function

    '**************************************************************
    '*　処理概要   :  JY21CSV作成処理
    '*　戻り値     : 
    '*　パラメータ : 
    '*
    '**************************************************************
    Public Function JY21CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as JY112CV, but it reads JISY21 and writes its own column set.
        Dim FcReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim buf As String = ""
        Dim AllRecordCnt As Integer = 0

        SQLSTR = "SELECT "

        ' Columns are selected in a fixed order that is not numeric (J0014 before J0013, J0081
        ' after J0031). The header and the loop repeat this exact order.
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J0011 As tb1_J0011"
        SQLSTR &= ",tb1.J0012 As tb1_J0012"
        SQLSTR &= ",tb1.J0014 As tb1_J0014"
        SQLSTR &= ",tb1.J0013 As tb1_J0013"
        SQLSTR &= ",tb1.J0016 As tb1_J0016"
        SQLSTR &= ",tb1.J0031 As tb1_J0031"
        SQLSTR &= ",tb1.J0081 As tb1_J0081"
        SQLSTR &= ",tb1.J0032 As tb1_J0032"
        SQLSTR &= ",tb1.J0082 As tb1_J0082"
        SQLSTR &= ",tb1.J0034 As tb1_J0034"
        SQLSTR &= ",tb1.J0084 As tb1_J0084"
        SQLSTR &= ",tb1.J0033 As tb1_J0033"
        SQLSTR &= ",tb1.J0083 As tb1_J0083"
        SQLSTR &= ",tb1.J0036 As tb1_J0036"
        SQLSTR &= ",tb1.J0086 As tb1_J0086"
        SQLSTR &= ",tb1.J0041 As tb1_J0041"
        SQLSTR &= ",tb1.J0042 As tb1_J0042"
        SQLSTR &= ",tb1.J0044 As tb1_J0044"
        SQLSTR &= ",tb1.J0043 As tb1_J0043"
        SQLSTR &= ",tb1.J0046 As tb1_J0046"
        SQLSTR &= ",tb1.J0051 As tb1_J0051"
        SQLSTR &= ",tb1.J0052 As tb1_J0052"
        SQLSTR &= ",tb1.J0054 As tb1_J0054"
        SQLSTR &= ",tb1.J0053 As tb1_J0053"
        SQLSTR &= ",tb1.J0056 As tb1_J0056"
        SQLSTR &= ",tb1.J0061 As tb1_J0061"
        SQLSTR &= ",tb1.J0062 As tb1_J0062"
        SQLSTR &= ",tb1.J0064 As tb1_J0064"
        SQLSTR &= ",tb1.J0063 As tb1_J0063"
        SQLSTR &= ",tb1.J0066 As tb1_J0066"
        SQLSTR &= ",tb1.J0071 As tb1_J0071"
        SQLSTR &= ",tb1.J0072 As tb1_J0072"
        SQLSTR &= ",tb1.J0074 As tb1_J0074"
        SQLSTR &= ",tb1.J0073 As tb1_J0073"
        SQLSTR &= ",tb1.J0076 As tb1_J0076"

        SQLSTR &= " from JISY21 As tb1 "
        ' Same filter as JY112CV, with one difference: there is no DIV condition, so every DIV
        ' value for the year, TCD and HCD is exported.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                   & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                   & " and " & g選択 & "=0" _
                   & " or " _
                   & " (select SEL from 保険者マスタ where" _
                   & " TCD=tb1.TCD " _
                   & " and " _
                   & " HCD=tb1.HCD)=1 " _
                   & " and " & g選択 & "=1))" _
                   & " and tb1.HCD between 300 and 887 "

        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY21CV = False

        Dim utf8_0_enc As Encoding = Encoding.GetEncoding(932)
        ' As in JY112CV, the file is overwritten in code page 932 and opened outside the Try.
        Dim W_FILE As New StreamWriter(pPATH, False, utf8_0_enc)

        Dim FileJustClose As Boolean = False

        FileJustClose = True


        Try

            '定型設定
            buf = ""

            ' This header list must stay in the same order as the SELECT above and the reads
            ' below.
            buf = buf & """" & "年度" & """"
            buf = buf & "," & """" & "保険者番号" & """"
            buf = buf & "," & """" & "保険者名" & """"

            buf = buf & "," & """" & "J0011" & """"
            buf = buf & "," & """" & "J0012" & """"
            buf = buf & "," & """" & "J0014" & """"
            buf = buf & "," & """" & "J0013" & """"
            buf = buf & "," & """" & "J0016" & """"
            buf = buf & "," & """" & "J0031" & """"

            buf = buf & "," & """" & "J0081" & """"
            buf = buf & "," & """" & "J0032" & """"
            buf = buf & "," & """" & "J0082" & """"
            buf = buf & "," & """" & "J0034" & """"
            buf = buf & "," & """" & "J0084" & """"
            buf = buf & "," & """" & "J0033" & """"

            buf = buf & "," & """" & "J0083" & """"
            buf = buf & "," & """" & "J0036" & """"
            buf = buf & "," & """" & "J0086" & """"
            buf = buf & "," & """" & "J0041" & """"
            buf = buf & "," & """" & "J0042" & """"
            buf = buf & "," & """" & "J0044" & """"

            buf = buf & "," & """" & "J0043" & """"
            buf = buf & "," & """" & "J0046" & """"

            buf = buf & "," & """" & "J0051" & """"
            buf = buf & "," & """" & "J0052" & """"
            buf = buf & "," & """" & "J0054" & """"
            buf = buf & "," & """" & "J0053" & """"
            buf = buf & "," & """" & "J0056" & """"
            buf = buf & "," & """" & "J0061" & """"

            buf = buf & "," & """" & "J0062" & """"
            buf = buf & "," & """" & "J0064" & """"
            buf = buf & "," & """" & "J0063" & """"
            buf = buf & "," & """" & "J0066" & """"
            buf = buf & "," & """" & "J0071" & """"
            buf = buf & "," & """" & "J0072" & """"

            buf = buf & "," & """" & "J0074" & """"
            buf = buf & "," & """" & "J0073" & """"
            buf = buf & "," & """" & "J0076" & """"

            W_FILE.WriteLine(buf)

            ' If the query fails here, only the header has been written, and Finally deletes the
            ' file.
            FcReader = DBJ.ExecuteSql2(SQLSTR, -1)
            If FcReader.HasRows = True Then

                Do While FcReader.Read()

                    buf = ""
                    buf = buf & """" & GetWareki2(CStr(FcReader("tb1_NENDO")), "ggJJ年度") & """"
                    buf = buf & "," & Val(FcReader("tb1_HCD")).ToString("000")
                    ' The name lookup and quoting work the same as in JY112CV: two Refer calls per
                    ' row, and a blank field when nothing is found.
                    buf = buf & "," & If(Refer("保険者マスタ", "HNM", CStr("TCD=" & FcReader("tb1_TCD") & " AND " & "HCD" & "=" & FcReader("tb1_HCD"))) <> "", """" & Replace(Refer("保険者マスタ", "HNM", CStr("TCD=" & FcReader("tb1_TCD") & " AND " & "HCD" & "=" & FcReader("tb1_HCD"))), """", """""") & """", "")

                    buf &= "," & FcReader("tb1_J0011")
                    buf &= "," & FcReader("tb1_J0012")
                    buf &= "," & FcReader("tb1_J0014")
                    buf &= "," & FcReader("tb1_J0013")
                    buf &= "," & FcReader("tb1_J0016")
                    buf &= "," & FcReader("tb1_J0031")

                    buf &= "," & FcReader("tb1_J0081")
                    buf &= "," & FcReader("tb1_J0032")
                    buf &= "," & FcReader("tb1_J0082")
                    buf &= "," & FcReader("tb1_J0034")
                    buf &= "," & FcReader("tb1_J0084")
                    buf &= "," & FcReader("tb1_J0033")

                    buf &= "," & FcReader("tb1_J0083")
                    buf &= "," & FcReader("tb1_J0036")
                    buf &= "," & FcReader("tb1_J0086")
                    buf &= "," & FcReader("tb1_J0041")
                    buf &= "," & FcReader("tb1_J0042")
                    buf &= "," & FcReader("tb1_J0044")

                    buf &= "," & FcReader("tb1_J0043")

                    buf &= "," & FcReader("tb1_J0046")

                    buf &= "," & FcReader("tb1_J0051")
                    buf &= "," & FcReader("tb1_J0052")
                    buf &= "," & FcReader("tb1_J0054")
                    buf &= "," & FcReader("tb1_J0053")
                    buf &= "," & FcReader("tb1_J0056")
                    buf &= "," & FcReader("tb1_J0061")


                    buf &= "," & FcReader("tb1_J0062")
                    buf &= "," & FcReader("tb1_J0064")
                    buf &= "," & FcReader("tb1_J0063")
                    buf &= "," & FcReader("tb1_J0066")
                    buf &= "," & FcReader("tb1_J0071")
                    buf &= "," & FcReader("tb1_J0072")

                    buf &= "," & FcReader("tb1_J0074")
                    buf &= "," & FcReader("tb1_J0073")
                    buf &= "," & FcReader("tb1_J0076")

                    ' Data lines pass through CNM_CUT and the header does not, matching JY112CV.
                    W_FILE.WriteLine(CNM_CUT(buf))

                    AllRecordCnt += 1

                Loop
            End If

            W_FILE.Close()
            FileJustClose = False

        Catch ex As Exception
            Throw New Exception("JY21CV " & ex.Message, ex)
        Finally
            If FileJustClose Then W_FILE.Close()

            ' The zero-count delete and JISCNT accumulation follow the same rules as JY112CV,
            ' including keeping a partial file after a mid-loop failure.
            If AllRecordCnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += AllRecordCnt
            End If

            If FcReader IsNot Nothing Then FcReader.Dispose()
        End Try

        ' True is returned only when the whole export completed without an exception.
        JY21CV = True

    End Function

End Class
