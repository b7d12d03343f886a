' Exports one year's rows of JISK042B for one prefecture to a Shift_JIS CSV file. Rows come either
' from a single insurer number or from every insurer flagged SEL=1 in 保険者マスタ, and insurer numbers
' are limited to 300 to 887. JK0405BCV builds the query, writes a fixed header, then turns each
' reader row into a line that includes the insurer name looked up from 保険者マスタ. Written rows are
' added to the shared JISCNT counter; when no row is written the file is deleted.
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class FPDCLASSjcsv

    Public Function JK0405BCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim csvstr As String = ""
        Dim writeFlag As Boolean = False
        Dim cnt As Integer = 0
        sqlstr = "SELECT "
        sqlstr += " tb1.TCD As tb1_TCD"
        sqlstr += ",tb1.NENDO As tb1_NENDO"
        sqlstr += ",tb1.HCD As tb1_HCD"
        sqlstr += ",tb1.J0011 As tb1_J0011"
        sqlstr += ",tb1.J0012 As tb1_J0012"
        sqlstr += ",tb1.J0071 As tb1_J0071"
        sqlstr += ",tb1.J0072 As tb1_J0072"
        sqlstr += ",tb1.J0051 As tb1_J0051"
        sqlstr += ",tb1.J0052 As tb1_J0052"
        sqlstr += ",tb1.J0111 As tb1_J0111"
        sqlstr += ",tb1.J0112 As tb1_J0112"
        sqlstr += ",tb1.J0031 As tb1_J0031"
        sqlstr += ",tb1.J0032 As tb1_J0032"
        sqlstr += ",tb1.J0091 As tb1_J0091"
        sqlstr += ",tb1.J0092 As tb1_J0092"
        sqlstr += ",tb1.J0061 As tb1_J0061"
        sqlstr += ",tb1.J0062 As tb1_J0062"
        sqlstr += ",tb1.J0121 As tb1_J0121"
        sqlstr += ",tb1.J0122 As tb1_J0122"

        sqlstr += " from JISK042B As tb1 "

        ' Only the year is quoted text, with single quotes doubled. Both codes go through Val, so
        ' "13" gives 13 and a blank string gives 0. With g選択 as 0 only the given insurer is kept;
        ' with 1, insurers whose master row has SEL=1 are kept and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored.
        sqlstr += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
               & " and " _
               & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
               & " and " _
               & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
               & " and " _
               & " " & g選択 & "=0 " _
               & " or " _
               & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
               & " and " _
               & " HCD=tb1.HCD)=1 " _
               & " and " _
               & " " & g選択 & "=1)) " _
               & " and tb1.HCD between 300 and 887 "
        sqlstr += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JK0405BCV = False
        Dim cSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try with append off, so an existing file is overwritten and an open
        ' failure bypasses the Catch below; writeFlag marks the writer as still open.
        Dim sw As IO.StreamWriter = New IO.StreamWriter(pPATH, False, cSjis)
        writeFlag = True

        Try

            'ﾀｲﾄﾙ出力
            Dim s As String = ""
            ' Nineteen header columns, matching the nineteen fields each data row writes, in the
            ' same order.
            s += """" & "年度" & """"
            s += "," & """" & "保険者番号" & """"
            s += "," & """" & "保険者名" & """"
            s += "," & """" & "J0011" & """"
            s += "," & """" & "J0012" & """"
            s += "," & """" & "J0071" & """"
            s += "," & """" & "J0072" & """"
            s += "," & """" & "J0051" & """"
            s += "," & """" & "J0052" & """"
            s += "," & """" & "J0111" & """"
            s += "," & """" & "J0112" & """"
            s += "," & """" & "J0031" & """"
            s += "," & """" & "J0032" & """"
            s += "," & """" & "J0091" & """"
            s += "," & """" & "J0092" & """"
            s += "," & """" & "J0061" & """"
            s += "," & """" & "J0062" & """"
            s += "," & """" & "J0121" & """"
            s += "," & """" & "J0122" & """"

            sw.WriteLine(s)

            r = DBJ.ExecuteSql2(sqlstr, -1)

            If r.HasRows = True Then

                Do While r.Read()

                    csvstr = ""

                    csvstr += """" & GetWareki2(r("tb1_NENDO"), "ggJJ年度") & """"

                    ' Zero-padded to three digits, e.g. HCD 5 becomes 005.
                    csvstr += "," & Val(r("tb1_HCD")).ToString("000")
                    ' The name is quoted with embedded double quotes doubled; an empty lookup
                    ' result leaves the field empty and unquoted.
                    csvstr += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & r("tb1_TCD") & " AND " & "HCD" & "=" & r("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & r("tb1_TCD") & " AND " & "HCD" & "=" & r("tb1_HCD")), """", """""") & """", "")

                    csvstr += "," & r("tb1_J0011")
                    csvstr += "," & r("tb1_J0012")
                    csvstr += "," & r("tb1_J0071")
                    csvstr += "," & r("tb1_J0072")
                    csvstr += "," & r("tb1_J0051")
                    csvstr += "," & r("tb1_J0052")
                    csvstr += "," & r("tb1_J0111")
                    csvstr += "," & r("tb1_J0112")
                    csvstr += "," & r("tb1_J0031")
                    csvstr += "," & r("tb1_J0032")
                    csvstr += "," & r("tb1_J0091")
                    csvstr += "," & r("tb1_J0092")
                    csvstr += "," & r("tb1_J0061")
                    csvstr += "," & r("tb1_J0062")
                    csvstr += "," & r("tb1_J0121")
                    csvstr += "," & r("tb1_J0122")

                    'ﾃﾞｰﾀ出力
                    sw.WriteLine(CNM_CUT(csvstr))

                    cnt += 1

                Loop

            End If

            sw.Close()
            writeFlag = False

        Catch ex As Exception

            ' Wraps the error with the method name and keeps the original as inner exception, so
            ' the function returns, with True, only when nothing was thrown.
            Throw New Exception("JK0405BCV" & " " & ex.Message, ex)

        Finally

            ' Closes the writer only if the Try did not reach its own Close, and releases the file
            ' before the delete below.
            If writeFlag = True Then
                sw.Close()
            End If

            ' This also runs after an exception, so rows written before a failure are still
            ' counted; a header-only file is removed.
            If cnt = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If

            If Not (r Is Nothing) Then
                r.Dispose()
            End If

        End Try

        JK0405BCV = True

    End Function

End Class
