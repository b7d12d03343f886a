' Exports the JISY041 rows for one year as a CSV file in code page 932, either for a single
' insurer or for every insurer flagged in the insurer master. JY03CV builds the query, writes a
' fixed header, then writes one line per row: the year converted through GetWareki2, a three-digit
' insurer number, the insurer name looked up through Refer, and the thirty J values. Its Finally
' block closes the writer. It then deletes the file when no row was written, and otherwise adds
' the row count to the running total JISCNT.
Imports System.IO

Partial Public Class FPDCLASSjcsv


    '----------------------------------------------
    'Ｊ04　要介護認定状況被保険者台帳情報
    '----------------------------------------------
    Public Function JY03CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim csv_data As String = ""
        ' Records whether the writer still needs closing, so the Finally block does not close it a
        ' second time after the normal path.
        Dim sw_open As Boolean = False

        ' Drives the end decision: zero deletes the output file, and any other value is added to
        ' JISCNT.
        Dim p_rec_count As Integer = 0
        '	[ＳＱＬ設定]
        SQL = "SELECT "
        ' Each column is aliased with a tb1_ prefix, and the loop reads the row by these alias
        ' names.
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0021 As tb1_J0021"
        SQL += ",tb1.J0022 As tb1_J0022"
        SQL += ",tb1.J0031 As tb1_J0031"
        SQL += ",tb1.J0032 As tb1_J0032"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += ",tb1.J0051 As tb1_J0051"
        SQL += ",tb1.J0052 As tb1_J0052"
        SQL += ",tb1.J0061 As tb1_J0061"
        SQL += ",tb1.J0062 As tb1_J0062"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += ",tb1.J0072 As tb1_J0072"
        SQL += ",tb1.J0081 As tb1_J0081"
        SQL += ",tb1.J0082 As tb1_J0082"
        SQL += ",tb1.J0091 As tb1_J0091"
        SQL += ",tb1.J0092 As tb1_J0092"
        SQL += ",tb1.J0101 As tb1_J0101"
        SQL += ",tb1.J0102 As tb1_J0102"
        SQL += ",tb1.J0111 As tb1_J0111"
        SQL += ",tb1.J0112 As tb1_J0112"
        SQL += ",tb1.J0121 As tb1_J0121"
        SQL += ",tb1.J0122 As tb1_J0122"
        SQL += ",tb1.J0131 As tb1_J0131"
        SQL += ",tb1.J0132 As tb1_J0132"
        SQL += ",tb1.J0141 As tb1_J0141"
        SQL += ",tb1.J0142 As tb1_J0142"
        SQL += ",tb1.J0151 As tb1_J0151"
        SQL += ",tb1.J0152 As tb1_J0152"

        SQL += " from JISY041 As tb1 "
        ' The year is quoted with apostrophes doubled. The prefecture and insurer numbers pass
        ' through Val, so non-numeric text becomes 0. g選択 is pasted in as a literal. For example,
        ' g選択=0 with insurer "301" yields "HCD=301 and 0=0", which selects that insurer only.
        ' g選択=1 selects every insurer whose master SEL is 1. Any other value makes both branches
        ' false, so no rows are returned. The final range limits HCD to 300–887.
        SQL += " where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "' " _
             & " and  tb1.TCD=" + Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() + " " _
             & " and  ((tb1.HCD=" + Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() + "  and " & g選択 & "=0) or " _
             & " ((select SEL from 保険者マスタ where TCD=tb1.TCD " _
             & " and  HCD=tb1.HCD)=1  and " & g選択 & "=1))" _
             & " and tb1.HCD between 300 and 887 "

        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY03CV = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try, so a failure here propagates without reaching the Finally block.
        ' False means an existing file at pPATH is overwritten.
        Dim f As New System.IO.StreamWriter(pPATH, False, enc)

        sw_open = True
        Try
            ' The header has 33 quoted labels, in the same order the loop writes the fields.
            Dim o = ""
            o += """年度"""
            o += ",""保険者番号"""
            o += ",""保険者名"""
            o += ",""J0011"""
            o += ",""J0012"""
            o += ",""J0021"""
            o += ",""J0022"""
            o += ",""J0031"""
            o += ",""J0032"""
            o += ",""J0041"""
            o += ",""J0042"""
            o += ",""J0051"""
            o += ",""J0052"""
            o += ",""J0061"""
            o += ",""J0062"""
            o += ",""J0071"""
            o += ",""J0072"""
            o += ",""J0081"""
            o += ",""J0082"""
            o += ",""J0091"""
            o += ",""J0092"""
            o += ",""J0101"""
            o += ",""J0102"""
            o += ",""J0111"""
            o += ",""J0112"""
            o += ",""J0121"""
            o += ",""J0122"""
            o += ",""J0131"""
            o += ",""J0132"""
            o += ",""J0141"""
            o += ",""J0142"""
            o += ",""J0151"""
            o += ",""J0152"""
            f.WriteLine(o)

            DR = DBJ.ExecuteSql2(SQL, -1)
            If DR.HasRows Then
                Do While DR.Read
                    csv_data = ""
                    ' Only the year and the insurer name are wrapped in quotes; the other fields
                    ' are written unquoted.
                    csv_data += """" & GetWareki2(CStr(DR("tb1_NENDO")), "ggJJ年度") & """" '年度 

                    ' Formats the number to three digits, e.g. 5 becomes "005". Every row that
                    ' passes the 300–887 filter already has three digits.
                    csv_data += "," & Val(DR("tb1_HCD")).ToString("000")                    '保険者番号 
                    ' Refer runs twice per row, once to test for an empty name and once to write
                    ' it. An empty result leaves the field blank rather than writing an empty pair
                    ' of quotes.
                    csv_data += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) & """", "") '保険者名 
                    csv_data += "," & DR("tb1_J0011")                                       'J0011
                    csv_data += "," & DR("tb1_J0012")                                       'J0012
                    csv_data += "," & DR("tb1_J0021")                                       'J0021
                    csv_data += "," & DR("tb1_J0022")                                       'J0022
                    csv_data += "," & DR("tb1_J0031")                                       'J0031
                    csv_data += "," & DR("tb1_J0032")                                       'J0032
                    csv_data += "," & DR("tb1_J0041")                                       'J0041
                    csv_data += "," & DR("tb1_J0042")                                       'J0042
                    csv_data += "," & DR("tb1_J0051")                                       'J0051
                    csv_data += "," & DR("tb1_J0052")                                       'J0052
                    csv_data += "," & DR("tb1_J0061")                                       'J0061
                    csv_data += "," & DR("tb1_J0062")                                       'J0062
                    csv_data += "," & DR("tb1_J0071")                                       'J0071
                    csv_data += "," & DR("tb1_J0072")                                       'J0072
                    csv_data += "," & DR("tb1_J0081")                                       'J0081
                    csv_data += "," & DR("tb1_J0082")                                       'J0082
                    csv_data += "," & DR("tb1_J0091")                                       'J0091
                    csv_data += "," & DR("tb1_J0092")                                       'J0092
                    csv_data += "," & DR("tb1_J0101")                                       'J0101
                    csv_data += "," & DR("tb1_J0102")                                       'J0102
                    csv_data += "," & DR("tb1_J0111")                                       'J0111
                    csv_data += "," & DR("tb1_J0112")                                       'J0112
                    csv_data += "," & DR("tb1_J0121")                                       'J0121
                    csv_data += "," & DR("tb1_J0122")                                       'J0122
                    csv_data += "," & DR("tb1_J0131")                                       'J0131
                    csv_data += "," & DR("tb1_J0132")                                       'J0132
                    csv_data += "," & DR("tb1_J0141")                                       'J0141
                    csv_data += "," & DR("tb1_J0142")                                       'J0142
                    csv_data += "," & DR("tb1_J0151")                                       'J0151
                    csv_data += "," & DR("tb1_J0152")                                       'J0152

                    ' The row is counted only after its line has been written.
                    f.WriteLine(CNM_CUT(csv_data))
                    p_rec_count = p_rec_count + 1
                Loop
            End If
            f.Close()
            sw_open = False
            ' Leaves the Try through the Finally block and then reaches the line that sets the
            ' result to True.
            GoTo PROC_EXIT
        Catch ex As Exception
            ' Adds the function name to the message and keeps the original as the inner exception.
            ' The caller therefore gets an exception, not a False result.
            Throw New Exception("JY03CV " + ex.Message, ex)
        Finally
            If sw_open = True Then
                f.Close()
            End If
            ' Removes a file that holds only the header, so a query that matches nothing leaves no
            ' file behind.
            If p_rec_count = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + p_rec_count
            End If

            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

PROC_EXIT:
        ' Reached only when no exception occurred, so a normal return is always True.
        JY03CV = True
    End Function
End Class
