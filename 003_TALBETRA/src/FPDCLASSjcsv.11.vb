' Exports rows of the JISK04B table for one NENDO and TCD to a CSV file in code page 932
' (Shift_JIS). The function builds a filtered, sorted query, writes a fixed header, then streams
' each reader row into one CSV line, looking up the insurer name in 保険者マスタ along the way. In the
' Finally block, a file with no data rows is deleted; otherwise the rows written are added to the
' shared JISCNT counter.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    Public Function JK04BCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLine As String = ""
        Dim isOpen As Boolean = False
        Dim rowCount As Integer = 0
        strSQL = "SELECT "
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        strSQL &= ",tb1.J0011 As tb1_J0011"
        strSQL &= ",tb1.J0012 As tb1_J0012"
        strSQL &= ",tb1.J0021 As tb1_J0021"
        strSQL &= ",tb1.J0071 As tb1_J0071"
        strSQL &= ",tb1.J0072 As tb1_J0072"
        strSQL &= ",tb1.J0031 As tb1_J0031"
        strSQL &= ",tb1.J0032 As tb1_J0032"
        strSQL &= ",tb1.J0081 As tb1_J0081"
        strSQL &= ",tb1.J0082 As tb1_J0082"
        strSQL &= ",tb1.J0061 As tb1_J0061"
        strSQL &= ",tb1.J0062 As tb1_J0062"
        strSQL &= ",tb1.J0041 As tb1_J0041"
        strSQL &= ",tb1.J0042 As tb1_J0042"
        strSQL &= " from JISK04B As tb1 "
        ' With g選択=0, only the single HCD passed in is selected. With g選択=1, every HCD whose
        ' 保険者マスタ.SEL is 1 is selected. Codes are passed through Val, so "13" becomes 13 and
        ' non-numeric text becomes 0. HCD is then limited to 1 through 887.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  and  " & CStr(g選択) & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & CStr(g選択) & "=1)) and tb1.HCD between 001 and 887 "
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        JK04BCV = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opening the file overwrites any existing one. Because this happens before the Try, a
        ' failure to open escapes without reaching the Finally cleanup.
        Dim writer As New StreamWriter(pPATH, False, enc)
        isOpen = True
        Try
            Dim header As String = ""
            header &= """年度"""
            header &= ",""保険者番号"""
            header &= ",""保険者名"""
            header &= ",""J0011"""
            header &= ",""J0012"""
            header &= ",""J0021"""
            header &= ",""J0071"""
            header &= ",""J0072"""
            header &= ",""J0031"""
            header &= ",""J0032"""
            header &= ",""J0081"""
            header &= ",""J0082"""
            header &= ",""J0061"""
            header &= ",""J0062"""
            header &= ",""J0041"""
            header &= ",""J0042"""
            writer.WriteLine(header)
            reader = DBJ.ExecuteSql2(strSQL, -1)
            If reader.HasRows Then
                While reader.Read()
                    strLine = ""
                    strLine = strLine & """" & GetWareki2(CStr(reader("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is written unquoted and zero-padded to three digits, so 5 becomes "005".
                    strLine = strLine & "," & Val(reader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD/HCD filter. A non-empty name is
                    ' quoted, with any embedded double quotes doubled; an empty result leaves the
                    ' field blank.
                    strLine = strLine & "," & If(Refer("保険者マスタ", "HNM", CStr("TCD=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD"))) <> "", """" & Replace(Refer("保険者マスタ", "HNM", CStr("TCD=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD"))), """", """""") & """", "")
                    ' The J values are appended raw, without quoting or escaping.
                    strLine = CStr(strLine & "," & reader("tb1_J0011"))
                    strLine = CStr(strLine & "," & reader("tb1_J0012"))
                    strLine = CStr(strLine & "," & reader("tb1_J0021"))
                    strLine = CStr(strLine & "," & reader("tb1_J0071"))
                    strLine = CStr(strLine & "," & reader("tb1_J0072"))
                    strLine = CStr(strLine & "," & reader("tb1_J0031"))
                    strLine = CStr(strLine & "," & reader("tb1_J0032"))
                    strLine = CStr(strLine & "," & reader("tb1_J0081"))
                    strLine = CStr(strLine & "," & reader("tb1_J0082"))
                    strLine = CStr(strLine & "," & reader("tb1_J0061"))
                    strLine = CStr(strLine & "," & reader("tb1_J0062"))
                    strLine = CStr(strLine & "," & reader("tb1_J0041"))
                    strLine = CStr(strLine & "," & reader("tb1_J0042"))
                    ' The finished line passes through CNM_CUT before it is written.
                    writer.WriteLine(CNM_CUT(strLine))
                    rowCount = rowCount + 1
                End While
            End If
            ' Clearing isOpen after Close keeps the Finally block from closing the writer a second
            ' time.
            writer.Close()
            isOpen = False
        Catch ex As Exception
            ' Errors are rethrown with the function name as a prefix, keeping the original as the
            ' inner exception, so the function never returns False.
            Throw New Exception("JK04BCV " & ex.Message, ex)
        Finally
            If isOpen Then
                writer.Close()
            End If
            ' This also runs after an exception. With zero data rows, the file is deleted even
            ' though a header was written; otherwise rowCount, including partial counts, is added
            ' to JISCNT.
            If rowCount = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + rowCount
            End If
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        JK04BCV = True
    End Function
End Class
