' Exports one CSV file per call from the JISY06 table: the rows for one fiscal year and prefecture
' code, limited either to a single insurer or to insurers flagged in 保険者マスタ. JY0500HCV builds the
' query, writes a quoted header line, then streams each reader row into a Shift_JIS line of 79
' fields (year, insurer number, insurer name, and 76 J columns). The SELECT list, the header and
' the row-building block must keep the same column order. A file that ends up with no data rows is
' deleted, and the row count is added to the shared JISCNT total.
Imports System.Data.Odbc
Imports System.Data.OleDb
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 picks the insurer filter: 0 means only the insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 means every
    ''' insurer whose 保険者マスタ SEL is 1, and in that mode pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ has no effect on the result.
    ''' pPATH is overwritten. The function returns True whenever it finishes, even with zero rows;
    ''' failures reach the caller as exceptions, not as False.
    ''' </summary>
    Function JY0500HCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dtOdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw As System.IO.StreamWriter
        Dim sEncoding As System.Text.Encoding
        ' Tracks whether the writer still needs closing, so the Finally block closes it only on
        ' the exception path and never closes it twice.
        Dim csvOPEN As Boolean = False
        ' Counts data rows written, not counting the header; it decides whether the file is
        ' deleted and how much is added to JISCNT.
        Dim cnt As Integer = 0

        ' Every column is aliased with a tb1_ prefix, and the reader lookups below use those
        ' aliases. A new column must be added here, in the header and in the row block, all in the
        ' same position.
        strSQL = "SELECT "
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        strSQL &= ",tb1.J0011 As tb1_J0011"
        strSQL &= ",tb1.J0012 As tb1_J0012"
        strSQL &= ",tb1.J0013 As tb1_J0013"
        strSQL &= ",tb1.J0016 As tb1_J0016"
        strSQL &= ",tb1.J0021 As tb1_J0021"
        strSQL &= ",tb1.J0022 As tb1_J0022"
        strSQL &= ",tb1.J0023 As tb1_J0023"
        strSQL &= ",tb1.J0026 As tb1_J0026"
        strSQL &= ",tb1.J0032 As tb1_J0032"
        strSQL &= ",tb1.J0042 As tb1_J0042"
        strSQL &= ",tb1.J0051 As tb1_J0051"
        strSQL &= ",tb1.J0052 As tb1_J0052"
        strSQL &= ",tb1.J0053 As tb1_J0053"
        strSQL &= ",tb1.J0056 As tb1_J0056"
        strSQL &= ",tb1.J0061 As tb1_J0061"
        strSQL &= ",tb1.J0062 As tb1_J0062"
        strSQL &= ",tb1.J0063 As tb1_J0063"
        strSQL &= ",tb1.J0066 As tb1_J0066"
        strSQL &= ",tb1.J0071 As tb1_J0071"
        strSQL &= ",tb1.J0072 As tb1_J0072"
        strSQL &= ",tb1.J0073 As tb1_J0073"
        strSQL &= ",tb1.J0076 As tb1_J0076"
        strSQL &= ",tb1.J0081 As tb1_J0081"
        strSQL &= ",tb1.J0082 As tb1_J0082"
        strSQL &= ",tb1.J0083 As tb1_J0083"
        strSQL &= ",tb1.J0086 As tb1_J0086"
        strSQL &= ",tb1.J0091 As tb1_J0091"
        strSQL &= ",tb1.J0092 As tb1_J0092"
        strSQL &= ",tb1.J0093 As tb1_J0093"
        strSQL &= ",tb1.J0096 As tb1_J0096"
        strSQL &= ",tb1.J0101 As tb1_J0101"
        strSQL &= ",tb1.J0102 As tb1_J0102"
        strSQL &= ",tb1.J0103 As tb1_J0103"
        strSQL &= ",tb1.J0106 As tb1_J0106"
        strSQL &= ",tb1.J0111 As tb1_J0111"
        strSQL &= ",tb1.J0112 As tb1_J0112"
        strSQL &= ",tb1.J0113 As tb1_J0113"
        strSQL &= ",tb1.J0114 As tb1_J0114"
        strSQL &= ",tb1.J0115 As tb1_J0115"
        strSQL &= ",tb1.J0121 As tb1_J0121"
        strSQL &= ",tb1.J0122 As tb1_J0122"
        strSQL &= ",tb1.J0123 As tb1_J0123"
        strSQL &= ",tb1.J0124 As tb1_J0124"
        strSQL &= ",tb1.J0125 As tb1_J0125"
        strSQL &= ",tb1.J0132 As tb1_J0132"
        strSQL &= ",tb1.J0142 As tb1_J0142"
        strSQL &= ",tb1.J0151 As tb1_J0151"
        strSQL &= ",tb1.J0152 As tb1_J0152"
        strSQL &= ",tb1.J0153 As tb1_J0153"
        strSQL &= ",tb1.J0154 As tb1_J0154"
        strSQL &= ",tb1.J0155 As tb1_J0155"
        strSQL &= ",tb1.J0161 As tb1_J0161"
        strSQL &= ",tb1.J0162 As tb1_J0162"
        strSQL &= ",tb1.J0163 As tb1_J0163"
        strSQL &= ",tb1.J0164 As tb1_J0164"
        strSQL &= ",tb1.J0165 As tb1_J0165"
        strSQL &= ",tb1.J0171 As tb1_J0171"
        strSQL &= ",tb1.J0172 As tb1_J0172"
        strSQL &= ",tb1.J0173 As tb1_J0173"
        strSQL &= ",tb1.J0174 As tb1_J0174"
        strSQL &= ",tb1.J0175 As tb1_J0175"
        strSQL &= ",tb1.J0181 As tb1_J0181"
        strSQL &= ",tb1.J0182 As tb1_J0182"
        strSQL &= ",tb1.J0183 As tb1_J0183"
        strSQL &= ",tb1.J0184 As tb1_J0184"
        strSQL &= ",tb1.J0185 As tb1_J0185"
        strSQL &= ",tb1.J0191 As tb1_J0191"
        strSQL &= ",tb1.J0192 As tb1_J0192"
        strSQL &= ",tb1.J0193 As tb1_J0193"
        strSQL &= ",tb1.J0194 As tb1_J0194"
        strSQL &= ",tb1.J0195 As tb1_J0195"
        strSQL &= ",tb1.J0201 As tb1_J0201"
        strSQL &= ",tb1.J0202 As tb1_J0202"
        strSQL &= ",tb1.J0203 As tb1_J0203"
        strSQL &= ",tb1.J0204 As tb1_J0204"
        strSQL &= ",tb1.J0205 As tb1_J0205"

        strSQL &= " from JISY06 As tb1 "

        ' The year is compared as text, and single quotes are doubled so they cannot end the
        ' literal, e.g. 20'1 becomes '20''1'.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns the prefecture text into a number, and non-numeric text becomes 0.
        ' InvariantCulture keeps a period as the decimal mark whatever the machine locale.
        strSQL &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        strSQL &= " and  " & "((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        ' g選択 is written into the SQL as a number, so with 0 the first branch reads "0=0" (true)
        ' and the second "0=1" (false), giving HCD = the given insurer. With 1 the first branch is
        ' false, and only rows whose insurer has SEL=1 in 保険者マスタ pass.
        strSQL &= " and  " & g選択 & "=0 or " & " "
        ' The subquery matches on both TCD and HCD of the current row, so the same insurer number
        ' under another prefecture is not considered.
        strSQL &= " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " "
        strSQL &= " and  " & "HCD=tb1.HCD)=1 "
        strSQL &= " and  " & g選択 & "=1)) "
        'ＩＮ
        strSQL &= " and tb1.HCD between 001 and 299 "
        strSQL &= " and  " & "tb1.DIV=01 "


        ' Sorting by year and then insurer gives a stable output order, e.g. HCD 2 before HCD 15.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY0500HCV = False

        ' Code page 932 is Japanese Shift_JIS, so the file is written in that encoding rather than
        ' UTF-8.
        sEncoding = System.Text.Encoding.GetEncoding(932)
        ' The False argument truncates any existing file at pPATH. The writer is opened before the
        ' Try, so a failure here propagates directly and no cleanup runs.
        sw = New System.IO.StreamWriter(pPATH, False, sEncoding)
        csvOPEN = True

        Try
            'ヘッダを出力する
            strOUT = ""
            strOUT &= """" & "年度" & """"
            strOUT &= "," & """" & "保険者番号" & """"
            strOUT &= "," & """" & "保険者名" & """"
            strOUT &= "," & """" & "J0011" & """"
            strOUT &= "," & """" & "J0012" & """"
            strOUT &= "," & """" & "J0013" & """"
            strOUT &= "," & """" & "J0016" & """"
            strOUT &= "," & """" & "J0021" & """"
            strOUT &= "," & """" & "J0022" & """"
            strOUT &= "," & """" & "J0023" & """"
            strOUT &= "," & """" & "J0026" & """"
            strOUT &= "," & """" & "J0032" & """"
            strOUT &= "," & """" & "J0042" & """"
            strOUT &= "," & """" & "J0051" & """"
            strOUT &= "," & """" & "J0052" & """"
            strOUT &= "," & """" & "J0053" & """"
            strOUT &= "," & """" & "J0056" & """"
            strOUT &= "," & """" & "J0061" & """"
            strOUT &= "," & """" & "J0062" & """"
            strOUT &= "," & """" & "J0063" & """"
            strOUT &= "," & """" & "J0066" & """"
            strOUT &= "," & """" & "J0071" & """"
            strOUT &= "," & """" & "J0072" & """"
            strOUT &= "," & """" & "J0073" & """"
            strOUT &= "," & """" & "J0076" & """"
            strOUT &= "," & """" & "J0081" & """"
            strOUT &= "," & """" & "J0082" & """"
            strOUT &= "," & """" & "J0083" & """"
            strOUT &= "," & """" & "J0086" & """"
            strOUT &= "," & """" & "J0091" & """"
            strOUT &= "," & """" & "J0092" & """"
            strOUT &= "," & """" & "J0093" & """"
            strOUT &= "," & """" & "J0096" & """"
            strOUT &= "," & """" & "J0101" & """"
            strOUT &= "," & """" & "J0102" & """"
            strOUT &= "," & """" & "J0103" & """"
            strOUT &= "," & """" & "J0106" & """"
            strOUT &= "," & """" & "J0111" & """"
            strOUT &= "," & """" & "J0112" & """"
            strOUT &= "," & """" & "J0113" & """"
            strOUT &= "," & """" & "J0114" & """"
            strOUT &= "," & """" & "J0115" & """"
            strOUT &= "," & """" & "J0121" & """"
            strOUT &= "," & """" & "J0122" & """"
            strOUT &= "," & """" & "J0123" & """"
            strOUT &= "," & """" & "J0124" & """"
            strOUT &= "," & """" & "J0125" & """"
            strOUT &= "," & """" & "J0132" & """"
            strOUT &= "," & """" & "J0142" & """"
            strOUT &= "," & """" & "J0151" & """"
            strOUT &= "," & """" & "J0152" & """"
            strOUT &= "," & """" & "J0153" & """"
            strOUT &= "," & """" & "J0154" & """"
            strOUT &= "," & """" & "J0155" & """"
            strOUT &= "," & """" & "J0161" & """"
            strOUT &= "," & """" & "J0162" & """"
            strOUT &= "," & """" & "J0163" & """"
            strOUT &= "," & """" & "J0164" & """"
            strOUT &= "," & """" & "J0165" & """"
            strOUT &= "," & """" & "J0171" & """"
            strOUT &= "," & """" & "J0172" & """"
            strOUT &= "," & """" & "J0173" & """"
            strOUT &= "," & """" & "J0174" & """"
            strOUT &= "," & """" & "J0175" & """"
            strOUT &= "," & """" & "J0181" & """"
            strOUT &= "," & """" & "J0182" & """"
            strOUT &= "," & """" & "J0183" & """"
            strOUT &= "," & """" & "J0184" & """"
            strOUT &= "," & """" & "J0185" & """"
            strOUT &= "," & """" & "J0191" & """"
            strOUT &= "," & """" & "J0192" & """"
            strOUT &= "," & """" & "J0193" & """"
            strOUT &= "," & """" & "J0194" & """"
            strOUT &= "," & """" & "J0195" & """"
            strOUT &= "," & """" & "J0201" & """"
            strOUT &= "," & """" & "J0202" & """"
            strOUT &= "," & """" & "J0203" & """"
            strOUT &= "," & """" & "J0204" & """"
            strOUT &= "," & """" & "J0205" & """"

            sw.WriteLine(strOUT)

            ' The reader is created only after the header is written, so a query failure still
            ' leaves a header-only file, which the Finally block deletes because cnt is 0.
            dtOdbcReader = DBJ.ExecuteSql2(strSQL, -1)
            ' When there are no rows the loop is skipped and cnt stays 0, so the file is removed
            ' later.
            If dtOdbcReader.HasRows = True Then
                'ＳＱＬを実行する
                While dtOdbcReader.Read
                    strOUT = ""
                    ' The year goes through GetWareki2 with the pattern ggJJ年度 and is written as a
                    ' quoted text field.
                    strOUT &= """" & GetWareki2(CStr(dtOdbcReader("tb1_NENDO")), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits, e.g. 7 becomes "007" and
                    ' 123 stays "123"; it is written unquoted.
                    strOUT &= "," & Val(dtOdbcReader("tb1_HCD")).ToString("000")
                    ' The insurer name is looked up in 保険者マスタ by this row's TCD and HCD. A
                    ' non-empty name is quoted with inner quotes doubled (A"B becomes "A""B"), and
                    ' an empty result leaves the field empty. Refer is called twice per row, once
                    ' for the test and once for the value.
                    strOUT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dtOdbcReader("tb1_TCD") & " AND " & "HCD" & "=" & dtOdbcReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dtOdbcReader("tb1_TCD") & " AND " & "HCD" & "=" & dtOdbcReader("tb1_HCD")), """", """""") & """", "")
                    ' The J values are appended as the reader returns them, without quotes or
                    ' formatting, so their text form depends on the column type.
                    strOUT &= "," & dtOdbcReader("tb1_J0011")
                    strOUT &= "," & dtOdbcReader("tb1_J0012")
                    strOUT &= "," & dtOdbcReader("tb1_J0013")
                    strOUT &= "," & dtOdbcReader("tb1_J0016")
                    strOUT &= "," & dtOdbcReader("tb1_J0021")
                    strOUT &= "," & dtOdbcReader("tb1_J0022")
                    strOUT &= "," & dtOdbcReader("tb1_J0023")
                    strOUT &= "," & dtOdbcReader("tb1_J0026")
                    strOUT &= "," & dtOdbcReader("tb1_J0032")
                    strOUT &= "," & dtOdbcReader("tb1_J0042")
                    strOUT &= "," & dtOdbcReader("tb1_J0051")
                    strOUT &= "," & dtOdbcReader("tb1_J0052")
                    strOUT &= "," & dtOdbcReader("tb1_J0053")
                    strOUT &= "," & dtOdbcReader("tb1_J0056")
                    strOUT &= "," & dtOdbcReader("tb1_J0061")
                    strOUT &= "," & dtOdbcReader("tb1_J0062")
                    strOUT &= "," & dtOdbcReader("tb1_J0063")
                    strOUT &= "," & dtOdbcReader("tb1_J0066")
                    strOUT &= "," & dtOdbcReader("tb1_J0071")
                    strOUT &= "," & dtOdbcReader("tb1_J0072")
                    strOUT &= "," & dtOdbcReader("tb1_J0073")
                    strOUT &= "," & dtOdbcReader("tb1_J0076")
                    strOUT &= "," & dtOdbcReader("tb1_J0081")
                    strOUT &= "," & dtOdbcReader("tb1_J0082")
                    strOUT &= "," & dtOdbcReader("tb1_J0083")
                    strOUT &= "," & dtOdbcReader("tb1_J0086")
                    strOUT &= "," & dtOdbcReader("tb1_J0091")
                    strOUT &= "," & dtOdbcReader("tb1_J0092")
                    strOUT &= "," & dtOdbcReader("tb1_J0093")
                    strOUT &= "," & dtOdbcReader("tb1_J0096")
                    strOUT &= "," & dtOdbcReader("tb1_J0101")
                    strOUT &= "," & dtOdbcReader("tb1_J0102")
                    strOUT &= "," & dtOdbcReader("tb1_J0103")
                    strOUT &= "," & dtOdbcReader("tb1_J0106")
                    strOUT &= "," & dtOdbcReader("tb1_J0111")
                    strOUT &= "," & dtOdbcReader("tb1_J0112")
                    strOUT &= "," & dtOdbcReader("tb1_J0113")
                    strOUT &= "," & dtOdbcReader("tb1_J0114")
                    strOUT &= "," & dtOdbcReader("tb1_J0115")
                    strOUT &= "," & dtOdbcReader("tb1_J0121")
                    strOUT &= "," & dtOdbcReader("tb1_J0122")
                    strOUT &= "," & dtOdbcReader("tb1_J0123")
                    strOUT &= "," & dtOdbcReader("tb1_J0124")
                    strOUT &= "," & dtOdbcReader("tb1_J0125")
                    strOUT &= "," & dtOdbcReader("tb1_J0132")
                    strOUT &= "," & dtOdbcReader("tb1_J0142")
                    strOUT &= "," & dtOdbcReader("tb1_J0151")
                    strOUT &= "," & dtOdbcReader("tb1_J0152")
                    strOUT &= "," & dtOdbcReader("tb1_J0153")
                    strOUT &= "," & dtOdbcReader("tb1_J0154")
                    strOUT &= "," & dtOdbcReader("tb1_J0155")
                    strOUT &= "," & dtOdbcReader("tb1_J0161")
                    strOUT &= "," & dtOdbcReader("tb1_J0162")
                    strOUT &= "," & dtOdbcReader("tb1_J0163")
                    strOUT &= "," & dtOdbcReader("tb1_J0164")
                    strOUT &= "," & dtOdbcReader("tb1_J0165")
                    strOUT &= "," & dtOdbcReader("tb1_J0171")
                    strOUT &= "," & dtOdbcReader("tb1_J0172")
                    strOUT &= "," & dtOdbcReader("tb1_J0173")
                    strOUT &= "," & dtOdbcReader("tb1_J0174")
                    strOUT &= "," & dtOdbcReader("tb1_J0175")
                    strOUT &= "," & dtOdbcReader("tb1_J0181")
                    strOUT &= "," & dtOdbcReader("tb1_J0182")
                    strOUT &= "," & dtOdbcReader("tb1_J0183")
                    strOUT &= "," & dtOdbcReader("tb1_J0184")
                    strOUT &= "," & dtOdbcReader("tb1_J0185")
                    strOUT &= "," & dtOdbcReader("tb1_J0191")
                    strOUT &= "," & dtOdbcReader("tb1_J0192")
                    strOUT &= "," & dtOdbcReader("tb1_J0193")
                    strOUT &= "," & dtOdbcReader("tb1_J0194")
                    strOUT &= "," & dtOdbcReader("tb1_J0195")
                    strOUT &= "," & dtOdbcReader("tb1_J0201")
                    strOUT &= "," & dtOdbcReader("tb1_J0202")
                    strOUT &= "," & dtOdbcReader("tb1_J0203")
                    strOUT &= "," & dtOdbcReader("tb1_J0204")
                    strOUT &= "," & dtOdbcReader("tb1_J0205")

                    ' CNM_CUT is applied to data lines only; the header line is written unchanged.
                    sw.WriteLine(CNM_CUT(strOUT))
                    cnt += 1
                End While

            End If
            ' Closing here on the normal path flushes the file. Clearing csvOPEN then tells the
            ' Finally block not to close it again.
            sw.Close()
            csvOPEN = False

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' InnerException. The Finally block still runs before the exception leaves.
            Throw New Exception("JY0500HCV " & ex.Message, ex)
        Finally
            ' Only on the exception path is the writer still open; closing it releases the file so
            ' it can be deleted just below.
            If csvOPEN = True Then
                sw.Close()
            End If
            ' Zero rows means the file holds at most the header, so it is removed. If an exception
            ' stops the loop after some rows, cnt is above 0, the partial file stays, and its rows
            ' are still counted.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total across calls; each successful file adds its data row
                ' count, e.g. 40 rows raises it by 40.
                JISCNT = JISCNT + cnt
            End If
            ' The reader is Nothing when the query step never returned, so it is checked before
            ' disposing.
            If Not (dtOdbcReader Is Nothing) Then
                dtOdbcReader.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown, including the zero-row case where the file
        ' has already been deleted.
        JY0500HCV = True
    End Function

End Class
