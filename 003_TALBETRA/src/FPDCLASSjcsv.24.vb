' Exports rows of table JISY061 for one NENDO and one TCD to a CSV file encoded in Shift_JIS. The
' file gets one quoted header line, then one line per matching row: the NENDO value formatted by
' GetWareki2, the HCD as three digits, the HNM value looked up in 保険者マスタ, and 76 J columns copied
' as read. JY0501HCV builds the SQL text, opens the output file, writes the header and streams the
' reader rows. Its Finally block then either deletes a file that received no data rows or adds the
' row count to JISCNT. Errors are rethrown with the function name prefixed, so a normal return
' always reports True.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjcsv

#Region "JY0501HCV"
    ''' <summary>
    ''' g選択 picks the HCD filter mode (0 or 1). pPATH is overwritten. pﾈﾝﾄﾞ is compared as text
    ''' against NENDO. pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are converted with Val before they reach the
    ''' SQL.
    ''' </summary>
    Public Function JY0501HCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim strTextLine As String = ""
        ' Tracks whether fstream still needs closing, so the Finally block closes it only on paths
        ' where the normal Close was not reached.
        Dim FileOpen As Boolean = False

        ' Counts data rows only, not the header line. A final value of zero makes the Finally
        ' block delete the output file.
        Dim writeCnt As Integer = 0

        ' The column order here, the header labels and the row-building lines must stay in step.
        ' The tb1_ aliases are the names the reader lookups use below.
        strSql = "SELECT "
        strSql &= " tb1.TCD As tb1_TCD"
        strSql &= ",tb1.NENDO As tb1_NENDO"
        strSql &= ",tb1.HCD As tb1_HCD"
        strSql &= ",tb1.J0011 As tb1_J0011"
        strSql &= ",tb1.J0012 As tb1_J0012"
        strSql &= ",tb1.J0013 As tb1_J0013"
        strSql &= ",tb1.J0016 As tb1_J0016"
        strSql &= ",tb1.J0021 As tb1_J0021"
        strSql &= ",tb1.J0022 As tb1_J0022"
        strSql &= ",tb1.J0023 As tb1_J0023"
        strSql &= ",tb1.J0026 As tb1_J0026"
        strSql &= ",tb1.J0032 As tb1_J0032"
        strSql &= ",tb1.J0042 As tb1_J0042"
        strSql &= ",tb1.J0051 As tb1_J0051"
        strSql &= ",tb1.J0052 As tb1_J0052"
        strSql &= ",tb1.J0053 As tb1_J0053"
        strSql &= ",tb1.J0056 As tb1_J0056"
        strSql &= ",tb1.J0061 As tb1_J0061"
        strSql &= ",tb1.J0062 As tb1_J0062"
        strSql &= ",tb1.J0063 As tb1_J0063"
        strSql &= ",tb1.J0066 As tb1_J0066"
        strSql &= ",tb1.J0071 As tb1_J0071"
        strSql &= ",tb1.J0072 As tb1_J0072"
        strSql &= ",tb1.J0073 As tb1_J0073"
        strSql &= ",tb1.J0076 As tb1_J0076"
        strSql &= ",tb1.J0081 As tb1_J0081"
        strSql &= ",tb1.J0082 As tb1_J0082"
        strSql &= ",tb1.J0083 As tb1_J0083"
        strSql &= ",tb1.J0086 As tb1_J0086"
        strSql &= ",tb1.J0091 As tb1_J0091"
        strSql &= ",tb1.J0092 As tb1_J0092"
        strSql &= ",tb1.J0093 As tb1_J0093"
        strSql &= ",tb1.J0096 As tb1_J0096"
        strSql &= ",tb1.J0101 As tb1_J0101"
        strSql &= ",tb1.J0102 As tb1_J0102"
        strSql &= ",tb1.J0103 As tb1_J0103"
        strSql &= ",tb1.J0106 As tb1_J0106"
        strSql &= ",tb1.J0111 As tb1_J0111"
        strSql &= ",tb1.J0112 As tb1_J0112"
        strSql &= ",tb1.J0113 As tb1_J0113"
        strSql &= ",tb1.J0114 As tb1_J0114"
        strSql &= ",tb1.J0115 As tb1_J0115"
        strSql &= ",tb1.J0121 As tb1_J0121"
        strSql &= ",tb1.J0122 As tb1_J0122"
        strSql &= ",tb1.J0123 As tb1_J0123"
        strSql &= ",tb1.J0124 As tb1_J0124"
        strSql &= ",tb1.J0125 As tb1_J0125"
        strSql &= ",tb1.J0132 As tb1_J0132"
        strSql &= ",tb1.J0142 As tb1_J0142"
        strSql &= ",tb1.J0151 As tb1_J0151"
        strSql &= ",tb1.J0152 As tb1_J0152"
        strSql &= ",tb1.J0153 As tb1_J0153"
        strSql &= ",tb1.J0154 As tb1_J0154"
        strSql &= ",tb1.J0155 As tb1_J0155"
        strSql &= ",tb1.J0161 As tb1_J0161"
        strSql &= ",tb1.J0162 As tb1_J0162"
        strSql &= ",tb1.J0163 As tb1_J0163"
        strSql &= ",tb1.J0164 As tb1_J0164"
        strSql &= ",tb1.J0165 As tb1_J0165"
        strSql &= ",tb1.J0171 As tb1_J0171"
        strSql &= ",tb1.J0172 As tb1_J0172"
        strSql &= ",tb1.J0173 As tb1_J0173"
        strSql &= ",tb1.J0174 As tb1_J0174"
        strSql &= ",tb1.J0175 As tb1_J0175"
        strSql &= ",tb1.J0181 As tb1_J0181"
        strSql &= ",tb1.J0182 As tb1_J0182"
        strSql &= ",tb1.J0183 As tb1_J0183"
        strSql &= ",tb1.J0184 As tb1_J0184"
        strSql &= ",tb1.J0185 As tb1_J0185"
        strSql &= ",tb1.J0191 As tb1_J0191"
        strSql &= ",tb1.J0192 As tb1_J0192"
        strSql &= ",tb1.J0193 As tb1_J0193"
        strSql &= ",tb1.J0194 As tb1_J0194"
        strSql &= ",tb1.J0195 As tb1_J0195"
        strSql &= ",tb1.J0201 As tb1_J0201"
        strSql &= ",tb1.J0202 As tb1_J0202"
        strSql &= ",tb1.J0203 As tb1_J0203"
        strSql &= ",tb1.J0204 As tb1_J0204"
        strSql &= ",tb1.J0205 As tb1_J0205"
        strSql &= " from JISY061 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled, and Nothing becomes "". Val turns the other two
        ' parameters into numbers, for example "13" gives 13 and "abc" gives 0. AND binds tighter
        ' than OR, so with g選択=0 the text reads "0=0" / "0=1" and only rows whose HCD equals the
        ' parameter are kept. With 1 the HCD parameter is ignored and rows whose master SEL is 1
        ' are kept. Any other value makes both branches false and returns no rows.
        strSql &= " where tb1.NENDO='" & If(pﾈﾝﾄﾞ, "").Replace("'", "''") & "' " _
                     & " and " _
                     & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                     & " and " _
                     & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                       & " and " _
                       & " " & g選択 & "=0 or " _
                       & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                       & " and " _
                       & " HCD=tb1.HCD)=1 " _
                       & " and " _
                       & " " & g選択 & "=1)) and tb1.HCD between 300 and 887 " _
                       & " and " _
                       & " tb1.DIV=01 "

        ' NENDO is already fixed by the filter, so the output is in effect ordered by HCD.
        strSql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Set before any work, but every failure below is rethrown, so the caller only ever sees
        ' True or an exception.
        JY0501HCV = False
        ' Code page 932 is Shift_JIS. The header text and all data lines are written in that
        ' encoding.
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False means any existing file at pPATH is replaced. The writer is created outside the
        ' Try, so an error opening it propagates unwrapped and the Finally cleanup does not run.
        Dim fstream As New System.IO.StreamWriter(pPATH, False, sjis)
        FileOpen = True

        Try
            strTextLine = ""

            'ﾍｯﾀﾞｰ
            strTextLine = strTextLine & """年度"""
            strTextLine = strTextLine & ",""保険者番号"""
            strTextLine = strTextLine & ",""保険者名"""
            ' Header labels for the J columns are the raw column names in SELECT order. They are
            ' quoted, while the J values in the data rows are not.
            strTextLine = strTextLine & ",""J0011"""
            strTextLine = strTextLine & ",""J0012"""
            strTextLine = strTextLine & ",""J0013"""
            strTextLine = strTextLine & ",""J0016"""
            strTextLine = strTextLine & ",""J0021"""
            strTextLine = strTextLine & ",""J0022"""
            strTextLine = strTextLine & ",""J0023"""
            strTextLine = strTextLine & ",""J0026"""
            strTextLine = strTextLine & ",""J0032"""
            strTextLine = strTextLine & ",""J0042"""
            strTextLine = strTextLine & ",""J0051"""
            strTextLine = strTextLine & ",""J0052"""
            strTextLine = strTextLine & ",""J0053"""
            strTextLine = strTextLine & ",""J0056"""
            strTextLine = strTextLine & ",""J0061"""
            strTextLine = strTextLine & ",""J0062"""
            strTextLine = strTextLine & ",""J0063"""
            strTextLine = strTextLine & ",""J0066"""
            strTextLine = strTextLine & ",""J0071"""
            strTextLine = strTextLine & ",""J0072"""
            strTextLine = strTextLine & ",""J0073"""
            strTextLine = strTextLine & ",""J0076"""
            strTextLine = strTextLine & ",""J0081"""
            strTextLine = strTextLine & ",""J0082"""
            strTextLine = strTextLine & ",""J0083"""
            strTextLine = strTextLine & ",""J0086"""
            strTextLine = strTextLine & ",""J0091"""
            strTextLine = strTextLine & ",""J0092"""
            strTextLine = strTextLine & ",""J0093"""
            strTextLine = strTextLine & ",""J0096"""
            strTextLine = strTextLine & ",""J0101"""
            strTextLine = strTextLine & ",""J0102"""
            strTextLine = strTextLine & ",""J0103"""
            strTextLine = strTextLine & ",""J0106"""
            strTextLine = strTextLine & ",""J0111"""
            strTextLine = strTextLine & ",""J0112"""
            strTextLine = strTextLine & ",""J0113"""
            strTextLine = strTextLine & ",""J0114"""
            strTextLine = strTextLine & ",""J0115"""
            strTextLine = strTextLine & ",""J0121"""
            strTextLine = strTextLine & ",""J0122"""
            strTextLine = strTextLine & ",""J0123"""
            strTextLine = strTextLine & ",""J0124"""
            strTextLine = strTextLine & ",""J0125"""
            strTextLine = strTextLine & ",""J0132"""
            strTextLine = strTextLine & ",""J0142"""
            strTextLine = strTextLine & ",""J0151"""
            strTextLine = strTextLine & ",""J0152"""
            strTextLine = strTextLine & ",""J0153"""
            strTextLine = strTextLine & ",""J0154"""
            strTextLine = strTextLine & ",""J0155"""
            strTextLine = strTextLine & ",""J0161"""
            strTextLine = strTextLine & ",""J0162"""
            strTextLine = strTextLine & ",""J0163"""
            strTextLine = strTextLine & ",""J0164"""
            strTextLine = strTextLine & ",""J0165"""
            strTextLine = strTextLine & ",""J0171"""
            strTextLine = strTextLine & ",""J0172"""
            strTextLine = strTextLine & ",""J0173"""
            strTextLine = strTextLine & ",""J0174"""
            strTextLine = strTextLine & ",""J0175"""
            strTextLine = strTextLine & ",""J0181"""
            strTextLine = strTextLine & ",""J0182"""
            strTextLine = strTextLine & ",""J0183"""
            strTextLine = strTextLine & ",""J0184"""
            strTextLine = strTextLine & ",""J0185"""
            strTextLine = strTextLine & ",""J0191"""
            strTextLine = strTextLine & ",""J0192"""
            strTextLine = strTextLine & ",""J0193"""
            strTextLine = strTextLine & ",""J0194"""
            strTextLine = strTextLine & ",""J0195"""
            strTextLine = strTextLine & ",""J0201"""
            strTextLine = strTextLine & ",""J0202"""
            strTextLine = strTextLine & ",""J0203"""
            strTextLine = strTextLine & ",""J0204"""
            strTextLine = strTextLine & ",""J0205"""
            ' The header goes out as built, without the CNM_CUT pass that data rows get.
            fstream.WriteLine(strTextLine)

            ' The query runs only after the header is written. An empty result therefore leaves a
            ' header-only file, which the Finally block deletes.
            dbReader = DBJ.ExecuteSql2(strSql, -1)
            ' With no rows the loop is skipped and writeCnt stays 0.
            If dbReader.HasRows = True Then
                Do While dbReader.Read()
                    strTextLine = ""
                    ' The first field is GetWareki2's rendering of NENDO with pattern ggJJ年度,
                    ' wrapped in double quotes.
                    strTextLine = strTextLine & """" & GetWareki2(dbReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then "000" pads to three digits, so 45 would become "045". The HCD range
                    ' in the query keeps values at 300–887, so for example 305 is written as
                    ' "305".
                    strTextLine = strTextLine & "," & Val(dbReader("tb1_HCD")).ToString("000")
                    ' Refer is called twice per row with the same condition: once to test for an
                    ' empty result and once to fetch the value. A non-empty HNM is quoted. An
                    ' empty one leaves the field blank with no quotes. The condition is built from
                    ' the reader's TCD and HCD values, unquoted.
                    strTextLine = strTextLine & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dbReader("tb1_TCD") & " AND " _
                                                & "HCD" & "=" & dbReader("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & dbReader("tb1_TCD") & " AND " _
                                                & "HCD" & "=" & dbReader("tb1_HCD")) & """", "")
                    ' J values are appended as the reader returns them, with no quoting or
                    ' formatting. A value containing a comma would therefore shift later fields.
                    strTextLine &= "," & dbReader("tb1_J0011")
                    strTextLine &= "," & dbReader("tb1_J0012")
                    strTextLine &= "," & dbReader("tb1_J0013")
                    strTextLine &= "," & dbReader("tb1_J0016")
                    strTextLine &= "," & dbReader("tb1_J0021")
                    strTextLine &= "," & dbReader("tb1_J0022")
                    strTextLine &= "," & dbReader("tb1_J0023")
                    strTextLine &= "," & dbReader("tb1_J0026")
                    strTextLine &= "," & dbReader("tb1_J0032")
                    strTextLine &= "," & dbReader("tb1_J0042")
                    strTextLine &= "," & dbReader("tb1_J0051")
                    strTextLine &= "," & dbReader("tb1_J0052")
                    strTextLine &= "," & dbReader("tb1_J0053")
                    strTextLine &= "," & dbReader("tb1_J0056")
                    strTextLine &= "," & dbReader("tb1_J0061")
                    strTextLine &= "," & dbReader("tb1_J0062")
                    strTextLine &= "," & dbReader("tb1_J0063")
                    strTextLine &= "," & dbReader("tb1_J0066")
                    strTextLine &= "," & dbReader("tb1_J0071")
                    strTextLine &= "," & dbReader("tb1_J0072")
                    strTextLine &= "," & dbReader("tb1_J0073")
                    strTextLine &= "," & dbReader("tb1_J0076")
                    strTextLine &= "," & dbReader("tb1_J0081")
                    strTextLine &= "," & dbReader("tb1_J0082")
                    strTextLine &= "," & dbReader("tb1_J0083")
                    strTextLine &= "," & dbReader("tb1_J0086")
                    strTextLine &= "," & dbReader("tb1_J0091")
                    strTextLine &= "," & dbReader("tb1_J0092")
                    strTextLine &= "," & dbReader("tb1_J0093")
                    strTextLine &= "," & dbReader("tb1_J0096")
                    strTextLine &= "," & dbReader("tb1_J0101")
                    strTextLine &= "," & dbReader("tb1_J0102")
                    strTextLine &= "," & dbReader("tb1_J0103")
                    strTextLine &= "," & dbReader("tb1_J0106")
                    strTextLine &= "," & dbReader("tb1_J0111")
                    strTextLine &= "," & dbReader("tb1_J0112")
                    strTextLine &= "," & dbReader("tb1_J0113")
                    strTextLine &= "," & dbReader("tb1_J0114")
                    strTextLine &= "," & dbReader("tb1_J0115")
                    strTextLine &= "," & dbReader("tb1_J0121")
                    strTextLine &= "," & dbReader("tb1_J0122")
                    strTextLine &= "," & dbReader("tb1_J0123")
                    strTextLine &= "," & dbReader("tb1_J0124")
                    strTextLine &= "," & dbReader("tb1_J0125")
                    strTextLine &= "," & dbReader("tb1_J0132")
                    strTextLine &= "," & dbReader("tb1_J0142")
                    strTextLine &= "," & dbReader("tb1_J0151")
                    strTextLine &= "," & dbReader("tb1_J0152")
                    strTextLine &= "," & dbReader("tb1_J0153")
                    strTextLine &= "," & dbReader("tb1_J0154")
                    strTextLine &= "," & dbReader("tb1_J0155")
                    strTextLine &= "," & dbReader("tb1_J0161")
                    strTextLine &= "," & dbReader("tb1_J0162")
                    strTextLine &= "," & dbReader("tb1_J0163")
                    strTextLine &= "," & dbReader("tb1_J0164")
                    strTextLine &= "," & dbReader("tb1_J0165")
                    strTextLine &= "," & dbReader("tb1_J0171")
                    strTextLine &= "," & dbReader("tb1_J0172")
                    strTextLine &= "," & dbReader("tb1_J0173")
                    strTextLine &= "," & dbReader("tb1_J0174")
                    strTextLine &= "," & dbReader("tb1_J0175")
                    strTextLine &= "," & dbReader("tb1_J0181")
                    strTextLine &= "," & dbReader("tb1_J0182")
                    strTextLine &= "," & dbReader("tb1_J0183")
                    strTextLine &= "," & dbReader("tb1_J0184")
                    strTextLine &= "," & dbReader("tb1_J0185")
                    strTextLine &= "," & dbReader("tb1_J0191")
                    strTextLine &= "," & dbReader("tb1_J0192")
                    strTextLine &= "," & dbReader("tb1_J0193")
                    strTextLine &= "," & dbReader("tb1_J0194")
                    strTextLine &= "," & dbReader("tb1_J0195")
                    strTextLine &= "," & dbReader("tb1_J0201")
                    strTextLine &= "," & dbReader("tb1_J0202")
                    strTextLine &= "," & dbReader("tb1_J0203")
                    strTextLine &= "," & dbReader("tb1_J0204")
                    strTextLine &= "," & dbReader("tb1_J0205")
                    ' Each data line passes through CNM_CUT before writing. writeCnt is
                    ' incremented only after WriteLine returns.
                    fstream.WriteLine(CNM_CUT(strTextLine))
                    writeCnt = writeCnt + 1
                Loop
            End If
            ' Closing here and clearing FileOpen keeps the Finally block from closing the writer a
            ' second time on the normal path.
            fstream.Close()
            FileOpen = False

        Catch ex As Exception
            ' The original exception is kept as InnerException. Only the message gains the
            ' function-name prefix.
            Throw New Exception("JY0501HCV " & ex.Message, ex)
        Finally
            ' Reached on the error path when rows were being read, so the file handle is released
            ' before the delete check.
            If FileOpen = True Then
                fstream.Close()
            End If
            ' A zero count means the file holds only the header, or nothing useful because an
            ' error hit before the first row, so it is removed. If an error occurs after some rows
            ' were written, the partial file is kept and its count is still added before the
            ' exception continues.
            If writeCnt = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not local to this function, so it accumulates data-row counts across
                ' calls.
                JISCNT = JISCNT + writeCnt
            End If
            ' dbReader stays Nothing when the query itself failed, hence the check before Dispose.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including the zero-row case where the file
        ' has just been deleted.
        JY0501HCV = True
    End Function

#End Region

End Class
