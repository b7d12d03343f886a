' Exports one year's rows of table JISY061 for one prefecture to a CSV file, with one line per
' insurer code, and returns True when the export finishes. JY0501CV builds a SELECT whose filter
' switches on g選択, writes a quoted header line, and then writes each row. Each row holds a
' Japanese-era year label, a zero-padded insurer code, an insurer name taken from 保険者マスタ, and the
' raw J columns. The Finally block closes the writer if it is still open. It deletes the file when
' no data row was written, and otherwise adds the row count to JISCNT.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Any failure inside the Try comes back as an exception whose message starts with "JY0501CV ",
    ''' so a normal return is always True. The column order is repeated in three places: the SELECT
    ''' list, the header line and the row builder. Each holds three leading fields plus the same 76
    ''' J columns, so a column added or moved must change all three together, or the values will
    ''' shift under the wrong headers.
    ''' </summary>
    Public Function JY0501CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim readCSV As Boolean = False

        ' Stays Nothing until ExecuteSql2 returns, and the Finally block checks for this before it
        ' disposes.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim strJS As String = ""

        ' True while the StreamWriter is open and not yet closed by the normal path, so the
        ' Finally block knows whether it must close the writer.
        Dim csv出力s As Boolean = False
        ' Number of data rows written. It decides whether the file is deleted or the total is
        ' carried into JISCNT.
        Dim cnt As Integer = 0
        sqlstr = "SELECT "
        sqlstr = sqlstr & " tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0011 As tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 As tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0013 As tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0016 As tb1_J0016"
        sqlstr = sqlstr & ",tb1.J0021 As tb1_J0021"
        sqlstr = sqlstr & ",tb1.J0022 As tb1_J0022"
        sqlstr = sqlstr & ",tb1.J0023 As tb1_J0023"
        sqlstr = sqlstr & ",tb1.J0026 As tb1_J0026"
        sqlstr = sqlstr & ",tb1.J0032 As tb1_J0032"
        sqlstr = sqlstr & ",tb1.J0042 As tb1_J0042"
        sqlstr = sqlstr & ",tb1.J0051 As tb1_J0051"
        sqlstr = sqlstr & ",tb1.J0052 As tb1_J0052"
        sqlstr = sqlstr & ",tb1.J0053 As tb1_J0053"
        sqlstr = sqlstr & ",tb1.J0056 As tb1_J0056"
        sqlstr = sqlstr & ",tb1.J0061 As tb1_J0061"
        sqlstr = sqlstr & ",tb1.J0062 As tb1_J0062"
        sqlstr = sqlstr & ",tb1.J0063 As tb1_J0063"
        sqlstr = sqlstr & ",tb1.J0066 As tb1_J0066"
        sqlstr = sqlstr & ",tb1.J0071 As tb1_J0071"
        sqlstr = sqlstr & ",tb1.J0072 As tb1_J0072"
        sqlstr = sqlstr & ",tb1.J0073 As tb1_J0073"
        sqlstr = sqlstr & ",tb1.J0076 As tb1_J0076"
        sqlstr = sqlstr & ",tb1.J0081 As tb1_J0081"
        sqlstr = sqlstr & ",tb1.J0082 As tb1_J0082"
        sqlstr = sqlstr & ",tb1.J0083 As tb1_J0083"
        sqlstr = sqlstr & ",tb1.J0086 As tb1_J0086"
        sqlstr = sqlstr & ",tb1.J0091 As tb1_J0091"
        sqlstr = sqlstr & ",tb1.J0092 As tb1_J0092"
        sqlstr = sqlstr & ",tb1.J0093 As tb1_J0093"
        sqlstr = sqlstr & ",tb1.J0096 As tb1_J0096"
        sqlstr = sqlstr & ",tb1.J0101 As tb1_J0101"
        sqlstr = sqlstr & ",tb1.J0102 As tb1_J0102"
        sqlstr = sqlstr & ",tb1.J0103 As tb1_J0103"
        sqlstr = sqlstr & ",tb1.J0106 As tb1_J0106"
        sqlstr = sqlstr & ",tb1.J0111 As tb1_J0111"
        sqlstr = sqlstr & ",tb1.J0112 As tb1_J0112"
        sqlstr = sqlstr & ",tb1.J0113 As tb1_J0113"
        sqlstr = sqlstr & ",tb1.J0114 As tb1_J0114"
        sqlstr = sqlstr & ",tb1.J0115 As tb1_J0115"
        sqlstr = sqlstr & ",tb1.J0121 As tb1_J0121"
        sqlstr = sqlstr & ",tb1.J0122 As tb1_J0122"
        sqlstr = sqlstr & ",tb1.J0123 As tb1_J0123"
        sqlstr = sqlstr & ",tb1.J0124 As tb1_J0124"
        sqlstr = sqlstr & ",tb1.J0125 As tb1_J0125"
        sqlstr = sqlstr & ",tb1.J0132 As tb1_J0132"
        sqlstr = sqlstr & ",tb1.J0142 As tb1_J0142"
        sqlstr = sqlstr & ",tb1.J0151 As tb1_J0151"
        sqlstr = sqlstr & ",tb1.J0152 As tb1_J0152"
        sqlstr = sqlstr & ",tb1.J0153 As tb1_J0153"
        sqlstr = sqlstr & ",tb1.J0154 As tb1_J0154"
        sqlstr = sqlstr & ",tb1.J0155 As tb1_J0155"
        sqlstr = sqlstr & ",tb1.J0161 As tb1_J0161"
        sqlstr = sqlstr & ",tb1.J0162 As tb1_J0162"
        sqlstr = sqlstr & ",tb1.J0163 As tb1_J0163"
        sqlstr = sqlstr & ",tb1.J0164 As tb1_J0164"
        sqlstr = sqlstr & ",tb1.J0165 As tb1_J0165"
        sqlstr = sqlstr & ",tb1.J0171 As tb1_J0171"
        sqlstr = sqlstr & ",tb1.J0172 As tb1_J0172"
        sqlstr = sqlstr & ",tb1.J0173 As tb1_J0173"
        sqlstr = sqlstr & ",tb1.J0174 As tb1_J0174"
        sqlstr = sqlstr & ",tb1.J0175 As tb1_J0175"
        sqlstr = sqlstr & ",tb1.J0181 As tb1_J0181"
        sqlstr = sqlstr & ",tb1.J0182 As tb1_J0182"
        sqlstr = sqlstr & ",tb1.J0183 As tb1_J0183"
        sqlstr = sqlstr & ",tb1.J0184 As tb1_J0184"
        sqlstr = sqlstr & ",tb1.J0185 As tb1_J0185"
        sqlstr = sqlstr & ",tb1.J0191 As tb1_J0191"
        sqlstr = sqlstr & ",tb1.J0192 As tb1_J0192"
        sqlstr = sqlstr & ",tb1.J0193 As tb1_J0193"
        sqlstr = sqlstr & ",tb1.J0194 As tb1_J0194"
        sqlstr = sqlstr & ",tb1.J0195 As tb1_J0195"
        sqlstr = sqlstr & ",tb1.J0201 As tb1_J0201"
        sqlstr = sqlstr & ",tb1.J0202 As tb1_J0202"
        sqlstr = sqlstr & ",tb1.J0203 As tb1_J0203"
        sqlstr = sqlstr & ",tb1.J0204 As tb1_J0204"
        sqlstr = sqlstr & ",tb1.J0205 As tb1_J0205"
        ' The aliases tb1_xxx are the keys the row builder uses to read DR, so an alias can only
        ' be renamed together with its DR lookup.
        sqlstr = sqlstr & " from JISY061 As tb1 "

        ' pﾈﾝﾄﾞ is put in quotes with its single quotes doubled, while the prefecture and insurer
        ' numbers go through Val, so text that is not numeric becomes 0. g選択 is written in as a
        ' literal, which makes one OR branch a constant test. For g選択=0 and insurer "305", the
        ' filter reads "(tb1.HCD=305 and 0=0 or (...)=1 and 0=1)", so only code 305 is kept. For
        ' g選択=1, it keeps every insurer whose master row has SEL=1. Any other value of g選択 matches
        ' no rows. AND binds tighter than OR, so the two branches group correctly without extra
        ' parentheses.
        sqlstr = sqlstr & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                     & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                     & " and " _
                     & " (" _
                     & "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or " _
                     & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                     & " and " & " HCD=tb1.HCD)=1 " _
                     & " and " & " " & g選択 & "=1)" _
                     & ") and tb1.HCD between 300 and 887 " _
                     & " and " & " tb1.DIV=00 "
        ' NENDO is fixed by the filter, so the lines come out in ascending insurer-code order.
        sqlstr = sqlstr & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        readCSV = False


        ' The file is written with code page 932. Anything that reads the CSV must decode it with
        ' the same code page.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. The writer is opened
        ' outside the Try, so a failure to open the file is thrown as it is, without the "JY0501CV
        ' " prefix and without the Finally cleanup.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, enc)
        csv出力s = True

        Try
            'タイトル行
            strJS = ""
            ' The header labels are quoted, while the J values in the data rows are written
            ' unquoted.
            strJS = strJS & """年度"""
            strJS = strJS & ",""保険者番号"""
            strJS = strJS & ",""保険者名"""
            strJS = strJS & ",""J0011"""
            strJS = strJS & ",""J0012"""
            strJS = strJS & ",""J0013"""
            strJS = strJS & ",""J0016"""
            strJS = strJS & ",""J0021"""
            strJS = strJS & ",""J0022"""
            strJS = strJS & ",""J0023"""
            strJS = strJS & ",""J0026"""
            strJS = strJS & ",""J0032"""
            strJS = strJS & ",""J0042"""
            strJS = strJS & ",""J0051"""
            strJS = strJS & ",""J0052"""
            strJS = strJS & ",""J0053"""
            strJS = strJS & ",""J0056"""
            strJS = strJS & ",""J0061"""
            strJS = strJS & ",""J0062"""
            strJS = strJS & ",""J0063"""
            strJS = strJS & ",""J0066"""
            strJS = strJS & ",""J0071"""
            strJS = strJS & ",""J0072"""
            strJS = strJS & ",""J0073"""
            strJS = strJS & ",""J0076"""
            strJS = strJS & ",""J0081"""
            strJS = strJS & ",""J0082"""
            strJS = strJS & ",""J0083"""
            strJS = strJS & ",""J0086"""
            strJS = strJS & ",""J0091"""
            strJS = strJS & ",""J0092"""
            strJS = strJS & ",""J0093"""
            strJS = strJS & ",""J0096"""
            strJS = strJS & ",""J0101"""
            strJS = strJS & ",""J0102"""
            strJS = strJS & ",""J0103"""
            strJS = strJS & ",""J0106"""
            strJS = strJS & ",""J0111"""
            strJS = strJS & ",""J0112"""
            strJS = strJS & ",""J0113"""
            strJS = strJS & ",""J0114"""
            strJS = strJS & ",""J0115"""
            strJS = strJS & ",""J0121"""
            strJS = strJS & ",""J0122"""
            strJS = strJS & ",""J0123"""
            strJS = strJS & ",""J0124"""
            strJS = strJS & ",""J0125"""
            strJS = strJS & ",""J0132"""
            strJS = strJS & ",""J0142"""
            strJS = strJS & ",""J0151"""
            strJS = strJS & ",""J0152"""
            strJS = strJS & ",""J0153"""
            strJS = strJS & ",""J0154"""
            strJS = strJS & ",""J0155"""
            strJS = strJS & ",""J0161"""
            strJS = strJS & ",""J0162"""
            strJS = strJS & ",""J0163"""
            strJS = strJS & ",""J0164"""
            strJS = strJS & ",""J0165"""
            strJS = strJS & ",""J0171"""
            strJS = strJS & ",""J0172"""
            strJS = strJS & ",""J0173"""
            strJS = strJS & ",""J0174"""
            strJS = strJS & ",""J0175"""
            strJS = strJS & ",""J0181"""
            strJS = strJS & ",""J0182"""
            strJS = strJS & ",""J0183"""
            strJS = strJS & ",""J0184"""
            strJS = strJS & ",""J0185"""
            strJS = strJS & ",""J0191"""
            strJS = strJS & ",""J0192"""
            strJS = strJS & ",""J0193"""
            strJS = strJS & ",""J0194"""
            strJS = strJS & ",""J0195"""
            strJS = strJS & ",""J0201"""
            strJS = strJS & ",""J0202"""
            strJS = strJS & ",""J0203"""
            strJS = strJS & ",""J0204"""
            strJS = strJS & ",""J0205"""
            sw.WriteLine(strJS)

            ' The -1 argument is passed to ExecuteSql2 as it stands. The reader returned here is
            ' read only forward, once.
            DR = DBJ.ExecuteSql2(sqlstr, -1)
            ' With no rows, only the header is written and cnt stays 0, so the Finally block
            ' deletes the file.
            If DR.HasRows Then
                Do Until Not DR.Read
                    strJS = ""
                    ' The stored NENDO is turned into an era label by GetWareki2 with the pattern
                    ' "ggJJ年度", and the label is wrapped in double quotes.
                    strJS = strJS & """" & GetWareki2(DR("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val returns a Double, and the format "000" pads it to three digits. For
                    ' example, 305 gives "305" and 5 would give "005".
                    strJS = strJS & "," & Val(DR("tb1_HCD")).ToString("000")
                    ' Refer looks up HNM in 保険者マスタ for this row's TCD and HCD, and the same lookup
                    ' runs twice. A name that is not empty has its double quotes doubled and is
                    ' then wrapped in quotes, so a name holding a comma stays one field. An empty
                    ' result leaves an empty field, not "".
                    strJS = strJS & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")), """", """""") & """", "")
                    ' The J values are added as DR returns them, with no quoting or formatting, so
                    ' a database null gives an empty field.
                    strJS = strJS & "," & DR("tb1_J0011")
                    strJS = strJS & "," & DR("tb1_J0012")
                    strJS = strJS & "," & DR("tb1_J0013")
                    strJS = strJS & "," & DR("tb1_J0016")
                    strJS = strJS & "," & DR("tb1_J0021")
                    strJS = strJS & "," & DR("tb1_J0022")
                    strJS = strJS & "," & DR("tb1_J0023")
                    strJS = strJS & "," & DR("tb1_J0026")
                    strJS = strJS & "," & DR("tb1_J0032")
                    strJS = strJS & "," & DR("tb1_J0042")
                    strJS = strJS & "," & DR("tb1_J0051")
                    strJS = strJS & "," & DR("tb1_J0052")
                    strJS = strJS & "," & DR("tb1_J0053")
                    strJS = strJS & "," & DR("tb1_J0056")
                    strJS = strJS & "," & DR("tb1_J0061")
                    strJS = strJS & "," & DR("tb1_J0062")
                    strJS = strJS & "," & DR("tb1_J0063")
                    strJS = strJS & "," & DR("tb1_J0066")
                    strJS = strJS & "," & DR("tb1_J0071")
                    strJS = strJS & "," & DR("tb1_J0072")
                    strJS = strJS & "," & DR("tb1_J0073")
                    strJS = strJS & "," & DR("tb1_J0076")
                    strJS = strJS & "," & DR("tb1_J0081")
                    strJS = strJS & "," & DR("tb1_J0082")
                    strJS = strJS & "," & DR("tb1_J0083")
                    strJS = strJS & "," & DR("tb1_J0086")
                    strJS = strJS & "," & DR("tb1_J0091")
                    strJS = strJS & "," & DR("tb1_J0092")
                    strJS = strJS & "," & DR("tb1_J0093")
                    strJS = strJS & "," & DR("tb1_J0096")
                    strJS = strJS & "," & DR("tb1_J0101")
                    strJS = strJS & "," & DR("tb1_J0102")
                    strJS = strJS & "," & DR("tb1_J0103")
                    strJS = strJS & "," & DR("tb1_J0106")
                    strJS = strJS & "," & DR("tb1_J0111")
                    strJS = strJS & "," & DR("tb1_J0112")
                    strJS = strJS & "," & DR("tb1_J0113")
                    strJS = strJS & "," & DR("tb1_J0114")
                    strJS = strJS & "," & DR("tb1_J0115")
                    strJS = strJS & "," & DR("tb1_J0121")
                    strJS = strJS & "," & DR("tb1_J0122")
                    strJS = strJS & "," & DR("tb1_J0123")
                    strJS = strJS & "," & DR("tb1_J0124")
                    strJS = strJS & "," & DR("tb1_J0125")
                    strJS = strJS & "," & DR("tb1_J0132")
                    strJS = strJS & "," & DR("tb1_J0142")
                    strJS = strJS & "," & DR("tb1_J0151")
                    strJS = strJS & "," & DR("tb1_J0152")
                    strJS = strJS & "," & DR("tb1_J0153")
                    strJS = strJS & "," & DR("tb1_J0154")
                    strJS = strJS & "," & DR("tb1_J0155")
                    strJS = strJS & "," & DR("tb1_J0161")
                    strJS = strJS & "," & DR("tb1_J0162")
                    strJS = strJS & "," & DR("tb1_J0163")
                    strJS = strJS & "," & DR("tb1_J0164")
                    strJS = strJS & "," & DR("tb1_J0165")
                    strJS = strJS & "," & DR("tb1_J0171")
                    strJS = strJS & "," & DR("tb1_J0172")
                    strJS = strJS & "," & DR("tb1_J0173")
                    strJS = strJS & "," & DR("tb1_J0174")
                    strJS = strJS & "," & DR("tb1_J0175")
                    strJS = strJS & "," & DR("tb1_J0181")
                    strJS = strJS & "," & DR("tb1_J0182")
                    strJS = strJS & "," & DR("tb1_J0183")
                    strJS = strJS & "," & DR("tb1_J0184")
                    strJS = strJS & "," & DR("tb1_J0185")
                    strJS = strJS & "," & DR("tb1_J0191")
                    strJS = strJS & "," & DR("tb1_J0192")
                    strJS = strJS & "," & DR("tb1_J0193")
                    strJS = strJS & "," & DR("tb1_J0194")
                    strJS = strJS & "," & DR("tb1_J0195")
                    strJS = strJS & "," & DR("tb1_J0201")
                    strJS = strJS & "," & DR("tb1_J0202")
                    strJS = strJS & "," & DR("tb1_J0203")
                    strJS = strJS & "," & DR("tb1_J0204")
                    strJS = strJS & "," & DR("tb1_J0205")
                    ' The whole line goes through CNM_CUT before it is written. The header at the
                    ' top does not go through it.
                    sw.WriteLine(CNM_CUT(strJS))
                    cnt = cnt + 1
                Loop
            End If
            ' This is the normal close. It runs before the flag is cleared, so the Finally block
            ' will not close the writer a second time.
            sw.Close()
            csv出力s = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the prefix tells which export
            ' failed.
            Throw New Exception("JY0501CV " & ex.Message, ex)
        Finally
            ' This closes the writer only when the Try ended before the normal close, so the file
            ' handle is released before the file can be deleted below.
            If csv出力s Then sw.Close()
            ' The file is removed only when no data row was written, so a header-only file never
            ' stays behind. If an exception stops the loop after some rows, cnt is above 0, so the
            ' partly written file is kept and those rows are still added to JISCNT.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not reset here, so it keeps a running total across successive calls.
                JISCNT = JISCNT + cnt
            End If

            ' The reader is disposed on both the success path and the failure path.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        ' Control only reaches this line when no exception escaped, so the function reports
        ' success with True.
        readCSV = True
        Return readCSV
    End Function

End Class
