' Exports one year's rows of the JISNG table for one prefecture code to a Shift_JIS CSV file,
' either for a single insurer number or for every insurer flagged in 保険者マスタ, depending on g選択.
' JN0GCV builds the SELECT, writes a quoted header row, then streams each reader row into one CSV
' line, adding the insurer name looked up from 保険者マスタ. After the loop it deletes the file if no
' data row was written; otherwise it adds the row count to the shared JISCNT counter.
Option Strict Off
Option Explicit On
imports TALBETRA.StrFunction
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the filter: 0 limits output to the single insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
    ''' every insurer whose SEL flag is 1; any other value matches no rows. pPATH is overwritten,
    ''' and the method returns True only on success, since failures are rethrown.
    ''' </summary>
    Public Function JN0GCV(ByVal g選択 As Integer,
                           ByVal pPATH As String,
                           ByVal pﾈﾝﾄﾞ As String,
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                           ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                           ) As Boolean


        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Ret As Boolean
        Dim WK_SQL As String = ""
        Dim cP As String = ""
        ' Counts data rows written. It decides in the Finally block whether the file is kept and
        ' how much JISCNT grows.
        Dim nCnt As Integer
        ' True while the writer still needs closing. The Finally block uses it to close the file
        ' when an exception skipped the normal Close.
        Dim C_open As Boolean

        WK_SQL = "SELECT "

        ' The J columns are selected in a non-numeric order (0131 series after 0075, 0121 before
        ' 0101). The header and row loops repeat exactly this order, so all three lists must be
        ' changed together.
        WK_SQL += " tb1.TCD As tb1_TCD"
        WK_SQL += ",tb1.NENDO As tb1_NENDO"
        WK_SQL += ",tb1.HCD As tb1_HCD"
        WK_SQL += ",tb1.J0011 As tb1_J0011"
        WK_SQL += ",tb1.J0012 As tb1_J0012"
        WK_SQL += ",tb1.J0013 As tb1_J0013"
        WK_SQL += ",tb1.J0014 As tb1_J0014"
        WK_SQL += ",tb1.J0015 As tb1_J0015"
        WK_SQL += ",tb1.J0021 As tb1_J0021"
        WK_SQL += ",tb1.J0022 As tb1_J0022"
        WK_SQL += ",tb1.J0023 As tb1_J0023"
        WK_SQL += ",tb1.J0024 As tb1_J0024"
        WK_SQL += ",tb1.J0025 As tb1_J0025"
        WK_SQL += ",tb1.J0031 As tb1_J0031"
        WK_SQL += ",tb1.J0032 As tb1_J0032"
        WK_SQL += ",tb1.J0033 As tb1_J0033"
        WK_SQL += ",tb1.J0034 As tb1_J0034"
        WK_SQL += ",tb1.J0035 As tb1_J0035"
        WK_SQL += ",tb1.J0041 As tb1_J0041"
        WK_SQL += ",tb1.J0042 As tb1_J0042"
        WK_SQL += ",tb1.J0043 As tb1_J0043"
        WK_SQL += ",tb1.J0044 As tb1_J0044"
        WK_SQL += ",tb1.J0045 As tb1_J0045"
        WK_SQL += ",tb1.J0051 As tb1_J0051"
        WK_SQL += ",tb1.J0052 As tb1_J0052"
        WK_SQL += ",tb1.J0053 As tb1_J0053"
        WK_SQL += ",tb1.J0054 As tb1_J0054"
        WK_SQL += ",tb1.J0055 As tb1_J0055"
        WK_SQL += ",tb1.J0061 As tb1_J0061"
        WK_SQL += ",tb1.J0062 As tb1_J0062"
        WK_SQL += ",tb1.J0063 As tb1_J0063"
        WK_SQL += ",tb1.J0064 As tb1_J0064"
        WK_SQL += ",tb1.J0065 As tb1_J0065"
        WK_SQL += ",tb1.J0071 As tb1_J0071"
        WK_SQL += ",tb1.J0072 As tb1_J0072"
        WK_SQL += ",tb1.J0073 As tb1_J0073"
        WK_SQL += ",tb1.J0075 As tb1_J0075"
        WK_SQL += ",tb1.J0131 As tb1_J0131"
        WK_SQL += ",tb1.J0132 As tb1_J0132"
        WK_SQL += ",tb1.J0133 As tb1_J0133"
        WK_SQL += ",tb1.J0135 As tb1_J0135"
        WK_SQL += ",tb1.J0082 As tb1_J0082"
        WK_SQL += ",tb1.J0083 As tb1_J0083"
        WK_SQL += ",tb1.J0085 As tb1_J0085"
        WK_SQL += ",tb1.J0091 As tb1_J0091"
        WK_SQL += ",tb1.J0092 As tb1_J0092"
        WK_SQL += ",tb1.J0093 As tb1_J0093"
        WK_SQL += ",tb1.J0095 As tb1_J0095"
        WK_SQL += ",tb1.J0121 As tb1_J0121"
        WK_SQL += ",tb1.J0122 As tb1_J0122"
        WK_SQL += ",tb1.J0123 As tb1_J0123"
        WK_SQL += ",tb1.J0125 As tb1_J0125"
        WK_SQL += ",tb1.J0101 As tb1_J0101"
        WK_SQL += ",tb1.J0102 As tb1_J0102"
        WK_SQL += ",tb1.J0103 As tb1_J0103"
        WK_SQL += ",tb1.J0105 As tb1_J0105"
        WK_SQL += ",tb1.J0111 As tb1_J0111"
        WK_SQL += ",tb1.J0112 As tb1_J0112"
        WK_SQL += ",tb1.J0113 As tb1_J0113"
        WK_SQL += ",tb1.J0115 As tb1_J0115"

        WK_SQL += " from JISNG As tb1 "


        ' The year is a quoted string with single quotes doubled. The codes go through Val, so
        ' non-numeric text becomes 0 and matches no row rather than breaking the SQL. AND binds
        ' tighter than OR, so the condition reads (HCD = number AND g選択 = 0) OR (SEL = 1 AND g選択 =
        ' 1). For example, g選択 = 0 with "12" keeps only HCD 12. The final range keeps HCD values 1
        ' through 299, because 001 is read as the number 1.
        WK_SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                                     & " and " _
                                     & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                                     & " and " _
                                     & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                                     & " and " & g選択 & "=0 or " _
                                     & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                                     & " and " _
                                     & " HCD=tb1.HCD)=1 " _
                                     & " and " & g選択 & "=1)" _
                                     & ")" _
                                     & " and " _
                                     & "tb1.HCD between 001 and 299 "
        ' Rows come out grouped by year and then by ascending insurer number, which is also the
        ' order of the CSV lines.
        WK_SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Ret is overwritten with True before the return, so callers only see True. Failures leave
        ' the method as the rethrown exception instead.
        Ret = False

        Dim writer As StreamWriter
        ' Code page 932 is Shift_JIS, so the Japanese header text and insurer names are written in
        ' that encoding.
        Dim cID As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is created before the Try. If opening fails, the exception skips both the
        ' "JN0GCV" prefix and the Finally cleanup.
        writer = New StreamWriter(pPATH, False, cID)
        C_open = True
        Try
            ' The header quotes every name. It is written as-is and is not passed through CNM_CUT
            ' like the data lines.
            cP = ""
            cP = cP & """" & "年度" & """"
            cP = cP & "," & """" & "保険者番号" & """"
            cP = cP & "," & """" & "保険者名" & """"
            cP = cP & "," & """" & "J0011" & """"
            cP = cP & "," & """" & "J0012" & """"
            cP = cP & "," & """" & "J0013" & """"
            cP = cP & "," & """" & "J0014" & """"
            cP = cP & "," & """" & "J0015" & """"
            cP = cP & "," & """" & "J0021" & """"
            cP = cP & "," & """" & "J0022" & """"
            cP = cP & "," & """" & "J0023" & """"
            cP = cP & "," & """" & "J0024" & """"
            cP = cP & "," & """" & "J0025" & """"
            cP = cP & "," & """" & "J0031" & """"
            cP = cP & "," & """" & "J0032" & """"
            cP = cP & "," & """" & "J0033" & """"
            cP = cP & "," & """" & "J0034" & """"
            cP = cP & "," & """" & "J0035" & """"
            cP = cP & "," & """" & "J0041" & """"
            cP = cP & "," & """" & "J0042" & """"
            cP = cP & "," & """" & "J0043" & """"
            cP = cP & "," & """" & "J0044" & """"
            cP = cP & "," & """" & "J0045" & """"
            cP = cP & "," & """" & "J0051" & """"
            cP = cP & "," & """" & "J0052" & """"
            cP = cP & "," & """" & "J0053" & """"
            cP = cP & "," & """" & "J0054" & """"
            cP = cP & "," & """" & "J0055" & """"
            cP = cP & "," & """" & "J0061" & """"
            cP = cP & "," & """" & "J0062" & """"
            cP = cP & "," & """" & "J0063" & """"
            cP = cP & "," & """" & "J0064" & """"
            cP = cP & "," & """" & "J0065" & """"
            cP = cP & "," & """" & "J0071" & """"
            cP = cP & "," & """" & "J0072" & """"
            cP = cP & "," & """" & "J0073" & """"
            cP = cP & "," & """" & "J0075" & """"
            cP = cP & "," & """" & "J0131" & """"
            cP = cP & "," & """" & "J0132" & """"
            cP = cP & "," & """" & "J0133" & """"
            cP = cP & "," & """" & "J0135" & """"
            cP = cP & "," & """" & "J0082" & """"
            cP = cP & "," & """" & "J0083" & """"
            cP = cP & "," & """" & "J0085" & """"
            cP = cP & "," & """" & "J0091" & """"
            cP = cP & "," & """" & "J0092" & """"
            cP = cP & "," & """" & "J0093" & """"
            cP = cP & "," & """" & "J0095" & """"
            cP = cP & "," & """" & "J0121" & """"
            cP = cP & "," & """" & "J0122" & """"
            cP = cP & "," & """" & "J0123" & """"
            cP = cP & "," & """" & "J0125" & """"
            cP = cP & "," & """" & "J0101" & """"
            cP = cP & "," & """" & "J0102" & """"
            cP = cP & "," & """" & "J0103" & """"
            cP = cP & "," & """" & "J0105" & """"
            cP = cP & "," & """" & "J0111" & """"
            cP = cP & "," & """" & "J0112" & """"
            cP = cP & "," & """" & "J0113" & """"
            cP = cP & "," & """" & "J0115" & """"

            writer.WriteLine(cP)

            ' The header is already on disk when the query runs. A query that returns nothing
            ' still reaches the Finally block with nCnt = 0.
            DR = DBJ.ExecuteSql2(WK_SQL, -1)

            If DR.HasRows = True Then

                While DR.Read

                    cP = ""
                    ' The year column is converted by GetWareki2 with the "ggJJ年度" pattern and
                    ' then quoted.
                    cP = cP & """" & GetWareki2(CStr(DR("tb1_NENDO")), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits and left unquoted, so 7 is
                    ' written as 007.
                    cP = cP & "," & Val(DR("tb1_HCD")).ToString("000")
                    ' Refer runs the same lookup twice, once to test for an empty name and once to
                    ' write it. A found name is quoted with inner double quotes doubled, so a"b
                    ' becomes "a""b". A missing name leaves an empty field.
                    cP = cP & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")), """", """""") & """", "")

                    ' J values are appended raw without quotes, so any comma inside a value would
                    ' shift the later columns.
                    cP = cP & "," & DR("tb1_J0011")
                    cP = cP & "," & DR("tb1_J0012")
                    cP = cP & "," & DR("tb1_J0013")
                    cP = cP & "," & DR("tb1_J0014")
                    cP = cP & "," & DR("tb1_J0015")
                    cP = cP & "," & DR("tb1_J0021")
                    cP = cP & "," & DR("tb1_J0022")
                    cP = cP & "," & DR("tb1_J0023")
                    cP = cP & "," & DR("tb1_J0024")
                    cP = cP & "," & DR("tb1_J0025")
                    cP = cP & "," & DR("tb1_J0031")
                    cP = cP & "," & DR("tb1_J0032")
                    cP = cP & "," & DR("tb1_J0033")
                    cP = cP & "," & DR("tb1_J0034")
                    cP = cP & "," & DR("tb1_J0035")
                    cP = cP & "," & DR("tb1_J0041")
                    cP = cP & "," & DR("tb1_J0042")
                    cP = cP & "," & DR("tb1_J0043")
                    cP = cP & "," & DR("tb1_J0044")
                    cP = cP & "," & DR("tb1_J0045")
                    cP = cP & "," & DR("tb1_J0051")
                    cP = cP & "," & DR("tb1_J0052")
                    cP = cP & "," & DR("tb1_J0053")
                    cP = cP & "," & DR("tb1_J0054")
                    cP = cP & "," & DR("tb1_J0055")
                    cP = cP & "," & DR("tb1_J0061")
                    cP = cP & "," & DR("tb1_J0062")
                    cP = cP & "," & DR("tb1_J0063")
                    cP = cP & "," & DR("tb1_J0064")
                    cP = cP & "," & DR("tb1_J0065")
                    cP = cP & "," & DR("tb1_J0071")
                    cP = cP & "," & DR("tb1_J0072")
                    cP = cP & "," & DR("tb1_J0073")
                    cP = cP & "," & DR("tb1_J0075")
                    cP = cP & "," & DR("tb1_J0131")
                    cP = cP & "," & DR("tb1_J0132")
                    cP = cP & "," & DR("tb1_J0133")
                    cP = cP & "," & DR("tb1_J0135")
                    cP = cP & "," & DR("tb1_J0082")
                    cP = cP & "," & DR("tb1_J0083")
                    cP = cP & "," & DR("tb1_J0085")
                    cP = cP & "," & DR("tb1_J0091")
                    cP = cP & "," & DR("tb1_J0092")
                    cP = cP & "," & DR("tb1_J0093")
                    cP = cP & "," & DR("tb1_J0095")
                    cP = cP & "," & DR("tb1_J0121")
                    cP = cP & "," & DR("tb1_J0122")
                    cP = cP & "," & DR("tb1_J0123")
                    cP = cP & "," & DR("tb1_J0125")
                    cP = cP & "," & DR("tb1_J0101")
                    cP = cP & "," & DR("tb1_J0102")
                    cP = cP & "," & DR("tb1_J0103")
                    cP = cP & "," & DR("tb1_J0105")
                    cP = cP & "," & DR("tb1_J0111")
                    cP = cP & "," & DR("tb1_J0112")
                    cP = cP & "," & DR("tb1_J0113")
                    cP = cP & "," & DR("tb1_J0115")

                    ' Only data lines pass through CNM_CUT before being written.
                    writer.WriteLine(CNM_CUT(cP))

                    nCnt = nCnt + 1

                End While

            End If

            ' On the normal path the writer is closed here and C_open is cleared, so the Finally
            ' block does not close it a second time.
            writer.Close()
            C_open = False
        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and the method name is added to
            ' the message so the caller can tell which export failed.
            Throw New Exception("JN0GCV " & ex.Message, ex)
        Finally
            If C_open = True Then
                writer.Close()
            End If
            ' A file holding only the header is removed, for example when the query returns no
            ' rows or an error occurs before the first row. If some rows were written before an
            ' exception, the partial file is kept and those rows are still added to JISCNT.
            If nCnt = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + nCnt
            End If
            ' The reader is released on every path that reached the query, including when an
            ' exception is being rethrown.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

        ' Reaching this line means the header and all rows were written without an exception.
        Ret = True
        Return Ret

    End Function


End Class
