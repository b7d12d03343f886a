' Exports one year's rows of the JISNC12 table for one prefecture to a Shift JIS CSV file at
' pPATH, either for a single insurer or for every insurer flagged in 保険者マスタ, depending on g選択. A
' header row is written first. The query then runs through DBJ.ExecuteSql2, and each result row
' becomes one CSV line, with the insurer name looked up per row. If no data rows are written the
' file is removed; otherwise the row count is added to JISCNT. Failures are rethrown with the
' function name prefixed.
Option Explicit On
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjcsv
    '============================================================================
    '   機能　　：JIS年度データ出力
    '============================================================================
    Public Function JN0C2CV(ByVal g選択 As Integer, ByVal pPATH As String,
                            ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cVar As String = ""
        ' True only while the writer is open and not yet closed by the normal path, so Finally
        ' closes it once, and only when an exception interrupted the write.
        Dim fileflg As Boolean = False

        ' Counts data lines written, not the header; Finally uses it to decide whether the file is
        ' kept.
        Dim reccnt As Integer = 0

        ' The select list order must match the header built below: three leading columns plus 42 J
        ' columns, 45 fields per line.
        sql = "SELECT "
        sql &= " tb1.TCD As tb1_TCD"
        sql &= ",tb1.NENDO As tb1_NENDO"
        sql &= ",tb1.HCD As tb1_HCD"
        sql &= ",tb1.J1014 As tb1_J1014"
        sql &= ",tb1.J1015 As tb1_J1015"
        sql &= ",tb1.J1016 As tb1_J1016"
        sql &= ",tb1.J1017 As tb1_J1017"
        sql &= ",tb1.J1040 As tb1_J1040"
        sql &= ",tb1.J1018 As tb1_J1018"
        sql &= ",tb1.J1041 As tb1_J1041"
        sql &= ",tb1.J1019 As tb1_J1019"
        sql &= ",tb1.J1042 As tb1_J1042"
        sql &= ",tb1.J6014 As tb1_J6014"
        sql &= ",tb1.J6015 As tb1_J6015"
        sql &= ",tb1.J6016 As tb1_J6016"
        sql &= ",tb1.J6017 As tb1_J6017"
        sql &= ",tb1.J6040 As tb1_J6040"
        sql &= ",tb1.J6018 As tb1_J6018"
        sql &= ",tb1.J6041 As tb1_J6041"
        sql &= ",tb1.J6019 As tb1_J6019"
        sql &= ",tb1.J2014 As tb1_J2014"
        sql &= ",tb1.J2015 As tb1_J2015"
        sql &= ",tb1.J2016 As tb1_J2016"
        sql &= ",tb1.J2017 As tb1_J2017"
        sql &= ",tb1.J2040 As tb1_J2040"
        sql &= ",tb1.J2018 As tb1_J2018"
        sql &= ",tb1.J2041 As tb1_J2041"
        sql &= ",tb1.J2019 As tb1_J2019"
        sql &= ",tb1.J3014 As tb1_J3014"
        sql &= ",tb1.J3015 As tb1_J3015"
        sql &= ",tb1.J3016 As tb1_J3016"
        sql &= ",tb1.J3017 As tb1_J3017"
        sql &= ",tb1.J3040 As tb1_J3040"
        sql &= ",tb1.J3018 As tb1_J3018"
        sql &= ",tb1.J3041 As tb1_J3041"
        sql &= ",tb1.J3019 As tb1_J3019"
        sql &= ",tb1.J4014 As tb1_J4014"
        sql &= ",tb1.J4015 As tb1_J4015"
        sql &= ",tb1.J4016 As tb1_J4016"
        sql &= ",tb1.J4017 As tb1_J4017"
        sql &= ",tb1.J4040 As tb1_J4040"
        sql &= ",tb1.J4018 As tb1_J4018"
        sql &= ",tb1.J4041 As tb1_J4041"
        sql &= ",tb1.J4019 As tb1_J4019"
        sql &= ",tb1.J7014 As tb1_J7014"
        sql &= " from JISNC12 As tb1 "
        ' The year is quoted with embedded single quotes doubled, while the prefecture and insurer
        ' numbers pass through Val, so "012" becomes 12. With g選択=0 only rows whose HCD equals
        ' that insurer number match; with g選択=1 the insurer number is ignored and rows whose
        ' insurer has SEL=1 in 保険者マスタ match. Any other g選択 value matches nothing. Either way HCD
        ' is limited to 1 through 887.
        sql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " &
             g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " &
             g選択 & "=1)) and tb1.HCD between 001 and 887 "
        ' NENDO is fixed by the filter, so lines come out in insurer-number order.
        sql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JN0C2CV = False
        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten; the writer is created
        ' before Try, so a failure to open it is not wrapped by the Catch below.
        Dim objStreamWriter As New StreamWriter(pPATH, False, enc)
        fileflg = True
        Try
            'ヘッダを書く 
            cVar = ""
            ' Every header field is quoted; the first three are year, insurer number and insurer
            ' name.
            cVar &= """年度"""
            cVar &= ",""保険者番号"""
            cVar &= ",""保険者名"""
            cVar &= ",""J1014"""
            cVar &= ",""J1015"""
            cVar &= ",""J1016"""
            cVar &= ",""J1017"""
            cVar &= ",""J1040"""
            cVar &= ",""J1018"""
            cVar &= ",""J1041"""
            cVar &= ",""J1019"""
            cVar &= ",""J1042"""
            cVar &= ",""J6014"""
            cVar &= ",""J6015"""
            cVar &= ",""J6016"""
            cVar &= ",""J6017"""
            cVar &= ",""J6040"""
            cVar &= ",""J6018"""
            cVar &= ",""J6041"""
            cVar &= ",""J6019"""
            cVar &= ",""J2014"""
            cVar &= ",""J2015"""
            cVar &= ",""J2016"""
            cVar &= ",""J2017"""
            cVar &= ",""J2040"""
            cVar &= ",""J2018"""
            cVar &= ",""J2041"""
            cVar &= ",""J2019"""
            cVar &= ",""J3014"""
            cVar &= ",""J3015"""
            cVar &= ",""J3016"""
            cVar &= ",""J3017"""
            cVar &= ",""J3040"""
            cVar &= ",""J3018"""
            cVar &= ",""J3041"""
            cVar &= ",""J3019"""
            cVar &= ",""J4014"""
            cVar &= ",""J4015"""
            cVar &= ",""J4016"""
            cVar &= ",""J4017"""
            cVar &= ",""J4040"""
            cVar &= ",""J4018"""
            cVar &= ",""J4041"""
            cVar &= ",""J4019"""
            cVar &= ",""J7014"""
            objStreamWriter.WriteLine(cVar)

            objReader = DBJ.ExecuteSql2(sql, -1)
            '該当データの読込
            If objReader.HasRows = True Then
                ' Rows are read one at a time, and the reader stays open until Finally disposes
                ' it.
                Do While objReader.Read
                    cVar = ""
                    '""年度"",""保険者番号"",""保険者名"",""J1014""
                    cVar &= """" & GetWareki2(CStr(objReader("tb1_NENDO")), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits, so 5 becomes "005".
                    cVar &= "," & Val(objReader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition, once to test for a non-empty
                    ' name and once to write it. Embedded double quotes are doubled so a name
                    ' containing a quote stays a single CSV field; an empty name leaves the field
                    ' empty and unquoted.
                    cVar &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objReader("tb1_TCD") & " AND " & "HCD" & "=" & objReader("tb1_HCD")) <> "",
                        """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & objReader("tb1_TCD") & " AND " & "HCD" & "=" & objReader("tb1_HCD")), """", """""") & """", "")
                    ' The J values are appended unquoted, in the same order as the header.
                    cVar &= "," & objReader("tb1_J1014")
                    cVar &= "," & objReader("tb1_J1015")
                    cVar &= "," & objReader("tb1_J1016")
                    cVar &= "," & objReader("tb1_J1017")
                    cVar &= "," & objReader("tb1_J1040")
                    cVar &= "," & objReader("tb1_J1018")
                    cVar &= "," & objReader("tb1_J1041")
                    cVar &= "," & objReader("tb1_J1019")
                    cVar &= "," & objReader("tb1_J1042")
                    cVar &= "," & objReader("tb1_J6014")
                    cVar &= "," & objReader("tb1_J6015")
                    cVar &= "," & objReader("tb1_J6016")
                    cVar &= "," & objReader("tb1_J6017")
                    cVar &= "," & objReader("tb1_J6040")
                    cVar &= "," & objReader("tb1_J6018")
                    cVar &= "," & objReader("tb1_J6041")
                    cVar &= "," & objReader("tb1_J6019")
                    cVar &= "," & objReader("tb1_J2014")
                    cVar &= "," & objReader("tb1_J2015")
                    cVar &= "," & objReader("tb1_J2016")
                    cVar &= "," & objReader("tb1_J2017")
                    cVar &= "," & objReader("tb1_J2040")
                    cVar &= "," & objReader("tb1_J2018")
                    cVar &= "," & objReader("tb1_J2041")
                    cVar &= "," & objReader("tb1_J2019")
                    cVar &= "," & objReader("tb1_J3014")
                    cVar &= "," & objReader("tb1_J3015")
                    cVar &= "," & objReader("tb1_J3016")
                    cVar &= "," & objReader("tb1_J3017")
                    cVar &= "," & objReader("tb1_J3040")
                    cVar &= "," & objReader("tb1_J3018")
                    cVar &= "," & objReader("tb1_J3041")
                    cVar &= "," & objReader("tb1_J3019")
                    cVar &= "," & objReader("tb1_J4014")
                    cVar &= "," & objReader("tb1_J4015")
                    cVar &= "," & objReader("tb1_J4016")
                    cVar &= "," & objReader("tb1_J4017")
                    cVar &= "," & objReader("tb1_J4040")
                    cVar &= "," & objReader("tb1_J4018")
                    cVar &= "," & objReader("tb1_J4041")
                    cVar &= "," & objReader("tb1_J4019")
                    cVar &= "," & objReader("tb1_J7014")
                    ' The assembled line passes through CNM_CUT before it is written.
                    objStreamWriter.WriteLine(CNM_CUT(cVar))
                    reccnt += 1
                Loop
            End If
            ' Closing here on the normal path flushes the data, and clearing fileflg keeps Finally
            ' from closing the writer again.
            objStreamWriter.Close()
            fileflg = False

' Leaving Try by GoTo still runs Finally, after which execution continues at EXITPROC.
GoTo EXITPROC
        Catch ex As System.Exception
            ' The original exception is kept as the inner exception.
            Throw New System.Exception("JN0C2CV " & ex.Message, ex)
        Finally
            If fileflg = True Then
                objStreamWriter.Close()
            End If
            '出力レコードがなければファイル削除
            If reccnt = 0 And File.Exists(pPATH) Then
                ' A file holding only the header line is deleted, so an empty result leaves no
                ' file behind.
                File.Delete(pPATH)
            Else
                ' Adds this call's data line count to JISCNT.
                JISCNT += reccnt
            End If
            ' The reader is disposed whether or not the loop finished.
            If Not (objReader Is Nothing) Then objReader.Dispose()
        End Try
EXITPROC:
        ' Reached only on the normal path, so a caller that gets a value gets True, even when no
        ' rows were found and the file was deleted.
        JN0C2CV = True
    End Function


End Class
