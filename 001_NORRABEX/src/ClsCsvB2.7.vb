' Exports rows of the JISKT02 table for one year and prefecture to a Shift-JIS CSV file with a
' quoted header line and one line per insurer row. JB02CV2 builds the SELECT text, opens the file
' and runs the query through dbj.ExecuteSql2. Each row is formatted with GetWareki2 for the year,
' a three-digit insurer number and the insurer name looked up in 保険者マスタ through Refer, and is
' passed through CNM_CUT before it is written. The Finally block then deletes the file if no row
' was written or an error occurred; otherwise it adds the written row count to the shared BETCNT
' counter.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsCsvB2

#Region "ＣＳＶ出力"  'Add 2018/07/20

    ''' <summary>
    ''' ＣＳＶ出力
    ''' </summary>
    Public Function JB02CV2(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result is set to False first and to True only at the end, and every failure inside
        ' the Try is rethrown, so a caller sees either True or an exception.
        Dim ds As Odbc.OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim buf As String = ""
        Dim fileOpen As Boolean = False
        ' Hcnt counts data lines written; it decides both the empty-file deletion and the amount
        ' added to BETCNT.
        Dim Hcnt As Integer = 0

        strsql = "SELECT "
        strsql &= " tb1.TCD As tb1_TCD"
        strsql &= ",tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.HCD As tb1_HCD"
        strsql &= ",tb1.J0004 As tb1_J0004"
        strsql &= ",tb1.J0014 As tb1_J0014"
        strsql &= ",tb1.J0101 As tb1_J0101"
        strsql &= ",tb1.J0105 As tb1_J0105"
        strsql &= ",tb1.J0102 As tb1_J0102"
        strsql &= ",tb1.J0103 As tb1_J0103"
        strsql &= ",tb1.J0294 As tb1_J0294"
        strsql &= ",tb1.J0005 As tb1_J0005"
        strsql &= ",tb1.J0015 As tb1_J0015"
        strsql &= ",tb1.J0121 As tb1_J0121"
        strsql &= ",tb1.J0122 As tb1_J0122"
        strsql &= ",tb1.J0123 As tb1_J0123"
        strsql &= ",tb1.J0124 As tb1_J0124"
        strsql &= ",tb1.J0295 As tb1_J0295"
        strsql &= ",tb1.J0061 As tb1_J0061"
        strsql &= ",tb1.J0062 As tb1_J0062"
        strsql &= ",tb1.J0063 As tb1_J0063"
        strsql &= ",tb1.J0064 As tb1_J0064"
        strsql &= ",tb1.J0065 As tb1_J0065"
        strsql &= ",tb1.J0071 As tb1_J0071"
        strsql &= ",tb1.J0072 As tb1_J0072"
        strsql &= ",tb1.J0073 As tb1_J0073"
        strsql &= ",tb1.J0074 As tb1_J0074"
        strsql &= ",tb1.J0075 As tb1_J0075"
        strsql &= ",tb1.J0081 As tb1_J0081"
        strsql &= ",tb1.J0082 As tb1_J0082"
        strsql &= ",tb1.J0083 As tb1_J0083"
        strsql &= ",tb1.J0084 As tb1_J0084"
        strsql &= ",tb1.J0085 As tb1_J0085"
        strsql &= ",tb1.J0141 As tb1_J0141"
        strsql &= ",tb1.J0142 As tb1_J0142"
        strsql &= ",tb1.J0143 As tb1_J0143"
        strsql &= ",tb1.J0144 As tb1_J0144"
        strsql &= ",tb1.J0145 As tb1_J0145"
        strsql &= ",tb1.J0091 As tb1_J0091"
        strsql &= ",tb1.J0092 As tb1_J0092"
        strsql &= ",tb1.J0093 As tb1_J0093"
        strsql &= ",tb1.J0094 As tb1_J0094"
        strsql &= ",tb1.J0095 As tb1_J0095"
        strsql &= " from JISKT02 As tb1 "
        ' The g選択 value is pasted in as a literal, so one branch always becomes a constant test.
        ' With g選択=0 and insurer "301", the filter reads "HCD=301 and 0=0", and the 保険者マスタ branch
        ' ends "=1 and 0=1", which is false. With 1, only insurers whose master row has SEL=1
        ' pass. Any other value matches no rows. Val turns non-numeric text into 0.
        strsql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &
                            " and " &
                            " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " & " and " & g選択 & "=0) or " &
                            " ((select SEL from 保険者マスタ where TCD=tb1.TCD " &
                                " and " &
                                " HCD=tb1.HCD)=1 " & " and " & g選択 & "=1))" &
                            " and tb1.HCD between 300 and 887 "
        ' Rows come out grouped by year and then by ascending insurer number, which is the line
        ' order in the file.
        strsql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JB02CV2 = False
        ' Code page 932 is Shift_JIS, so the Japanese header and name text are written in that
        ' encoding.
        Dim EncSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created outside the Try with append off, so an existing file is
        ' overwritten. If creation fails, the exception escapes without the "JB02CV2" prefix and
        ' the Finally cleanup does not run.
        Dim swFile As New System.IO.StreamWriter(pPATH, False, EncSjis)
        fileOpen = True
        Try
            Dim strTitle As String = ""
            ' Header labels are all quoted; in data lines only the year and the insurer name are
            ' quoted.
            strTitle &= """" & "年度" & """"
            strTitle &= ",""" & "保険者番号" & """"
            strTitle &= ",""" & "保険者名" & """"
            strTitle &= ",""" & "J0014" & """"
            strTitle &= ",""" & "J0024" & """"
            strTitle &= ",""" & "J0101" & """"
            strTitle &= ",""" & "J0105" & """"
            strTitle &= ",""" & "J0102" & """"
            strTitle &= ",""" & "J0103" & """"
            strTitle &= ",""" & "J0054" & """"
            strTitle &= ",""" & "J0015" & """"
            strTitle &= ",""" & "J0025" & """"
            strTitle &= ",""" & "J0121" & """"
            strTitle &= ",""" & "J0122" & """"
            strTitle &= ",""" & "J0123" & """"
            strTitle &= ",""" & "J0124" & """"
            strTitle &= ",""" & "J0055" & """"
            strTitle &= ",""" & "J0061" & """"
            strTitle &= ",""" & "J0062" & """"
            strTitle &= ",""" & "J0063" & """"
            strTitle &= ",""" & "J0064" & """"
            strTitle &= ",""" & "J0065" & """"
            strTitle &= ",""" & "J0071" & """"
            strTitle &= ",""" & "J0072" & """"
            strTitle &= ",""" & "J0073" & """"
            strTitle &= ",""" & "J0074" & """"
            strTitle &= ",""" & "J0075" & """"
            strTitle &= ",""" & "J0081" & """"
            strTitle &= ",""" & "J0082" & """"
            strTitle &= ",""" & "J0083" & """"
            strTitle &= ",""" & "J0084" & """"
            strTitle &= ",""" & "J0085" & """"
            strTitle &= ",""" & "J0141" & """"
            strTitle &= ",""" & "J0142" & """"
            strTitle &= ",""" & "J0143" & """"
            strTitle &= ",""" & "J0144" & """"
            strTitle &= ",""" & "J0145" & """"
            strTitle &= ",""" & "J0091" & """"
            strTitle &= ",""" & "J0092" & """"
            strTitle &= ",""" & "J0093" & """"
            strTitle &= ",""" & "J0094" & """"
            strTitle &= ",""" & "J0095" & """"
            swFile.WriteLine(strTitle)

            ds = dbj.ExecuteSql2(strsql, -1)
            If ds.HasRows Then
                While ds.Read = True
                    buf = ""
                    ' A year stored as "2019/01/01" is first moved five months to 2019/06/01
                    ' before the era-year conversion; every other year is converted as stored.
                    If ds("tb1_NENDO") = "2019/01/01" Then
                        buf &= """" & GetWareki2(DateAdd("M", 5, ds("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        buf &= """" & GetWareki2(ds("tb1_NENDO"), "ggJJ年度") & """"
                    End If
                    ' The "000" format zero-pads the number, but the query's 300 to 887 range
                    ' already gives three digits, e.g. 305 becomes "305".
                    buf &= "," & Val(ds("tb1_HCD")).ToString("000")
                    ' An empty name gives an empty, unquoted field, so the column count stays the
                    ' same.
                    buf &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")) & """", "")
                    ' The remaining values follow in SELECT order, unquoted and unformatted.
                    buf &= "," & ds("tb1_J0004")
                    buf &= "," & ds("tb1_J0014")
                    buf &= "," & ds("tb1_J0101")
                    buf &= "," & ds("tb1_J0105")
                    buf &= "," & ds("tb1_J0102")
                    buf &= "," & ds("tb1_J0103")
                    buf &= "," & ds("tb1_J0294")
                    buf &= "," & ds("tb1_J0005")
                    buf &= "," & ds("tb1_J0015")
                    buf &= "," & ds("tb1_J0121")
                    buf &= "," & ds("tb1_J0122")
                    buf &= "," & ds("tb1_J0123")
                    buf &= "," & ds("tb1_J0124")
                    buf &= "," & ds("tb1_J0295")
                    buf &= "," & ds("tb1_J0061")
                    buf &= "," & ds("tb1_J0062")
                    buf &= "," & ds("tb1_J0063")
                    buf &= "," & ds("tb1_J0064")
                    buf &= "," & ds("tb1_J0065")
                    buf &= "," & ds("tb1_J0071")
                    buf &= "," & ds("tb1_J0072")
                    buf &= "," & ds("tb1_J0073")
                    buf &= "," & ds("tb1_J0074")
                    buf &= "," & ds("tb1_J0075")
                    buf &= "," & ds("tb1_J0081")
                    buf &= "," & ds("tb1_J0082")
                    buf &= "," & ds("tb1_J0083")
                    buf &= "," & ds("tb1_J0084")
                    buf &= "," & ds("tb1_J0085")
                    buf &= "," & ds("tb1_J0141")
                    buf &= "," & ds("tb1_J0142")
                    buf &= "," & ds("tb1_J0143")
                    buf &= "," & ds("tb1_J0144")
                    buf &= "," & ds("tb1_J0145")
                    buf &= "," & ds("tb1_J0091")
                    buf &= "," & ds("tb1_J0092")
                    buf &= "," & ds("tb1_J0093")
                    buf &= "," & ds("tb1_J0094")
                    buf &= "," & ds("tb1_J0095")
                    swFile.WriteLine(CNM_CUT(buf))

                    ' The count rises only after WriteLine returns, so a row whose write throws is
                    ' not counted.
                    Hcnt += 1

                End While
            End If
            ds.Dispose()
            swFile.Close()
            fileOpen = False
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JB02CV2 " & ex.Message, ex)
        Finally
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
            ' wErr captures whether the normal close was skipped, before the close below changes
            ' nothing else but the stream.
            Dim wErr As Boolean = fileOpen
            If fileOpen Then
                swFile.Close()
            End If
            ' A file holding only the header (no data rows) is removed. If rows were written
            ' before an exception, the partial file is removed too and those rows are not counted.
            If (Hcnt = 0 Or wErr) And System.IO.File.Exists(pPATH) = True Then
                Call System.IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                BETCNT = BETCNT + Hcnt
            End If
        End Try

        ' Reached only when no exception propagated, after the file has been kept or deleted.
        JB02CV2 = True

    End Function

#End Region


End Class
