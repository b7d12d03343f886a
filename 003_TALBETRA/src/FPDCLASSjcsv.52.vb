' Exports rows of JISY07001C for one year and prefecture to a CSV file. Each insurer code from 1
' to 299 gets one line, after a header row. A line holds the year formatted by GetWareki2, a
' three-digit insurer code, the insurer name from 保険者マスタ and fifteen value columns. JY060BCV
' builds the query and streams the reader's rows through CNM_CUT into the file. Its Finally block
' closes the writer if still open, deletes the file when no row was written, and otherwise adds
' the row count to the shared JISCNT.
Option Strict Off
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    Public Function JY060BCV(ByVal g選択 As Integer,
    ByVal pPATH As String,
    ByVal pﾈﾝﾄﾞ As String,
    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
    ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim drjis As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wstr As String = ""

        SQL = "SELECT "
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J5222 As tb1_J5222"
        SQL += ",tb1.J5223 As tb1_J5223"
        SQL += ",tb1.J5225 As tb1_J5225"
        SQL += ",tb1.J5241 As tb1_J5241"
        SQL += ",tb1.J5252 As tb1_J5252"
        SQL += ",tb1.J5264 As tb1_J5264"
        SQL += ",tb1.J5211 As tb1_J5211"
        SQL += ",tb1.J5212 As tb1_J5212"
        SQL += ",tb1.J5214 As tb1_J5214"
        SQL += ",tb1.J5301 As tb1_J5301"
        SQL += ",tb1.J5302 As tb1_J5302"
        SQL += ",tb1.J5303 As tb1_J5303"
        SQL += ",tb1.J5311 As tb1_J5311"
        SQL += ",tb1.J5312 As tb1_J5312"
        SQL += ",tb1.J5313 As tb1_J5313"
        SQL += " from JISY07001C As tb1 "
        ' g選択 is embedded as a literal, so only one branch can hold. For example, with g選択=0 and
        ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "12", only HCD=12 matches. With g選択=1, every insurer whose 保険者マスタ SEL is 1
        ' matches. Either way, HCD must fall in 1–299.
        SQL += " where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "' " _
            & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and  (" + _
                "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                    & " and  " & g選択 & "=0" _
                    & " or  " _
                    & "(select SEL from 保険者マスタ where TCD=tb1.TCD " _
                        & " and  HCD=tb1.HCD)=1 " _
                        & " and  " & g選択 & "=1" _
                    & ")" _
                & ")" _
                & " and tb1.HCD between 001 and 299 "

        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY060BCV = False

        ' The file is written with code page 932 and overwritten (append is False) on each run.
        Const WSO As Integer = 932
        Dim sw As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(WSO))
        ' WHIF stays True until the normal-path Close, so Finally closes the writer only when an
        ' exception skipped that Close.
        Dim WHIF As Boolean = True
        Dim wcnt As Integer = 0
        Try

            Dim wcsv As String = ""

            wcsv = ""
            ' The header is written before the query runs, so a query with no rows still leaves a
            ' header-only file until Finally removes it.
            wcsv += """" & "年度" & """"
            wcsv += "," & """" & "保険者番号" & """"
            wcsv += "," & """" & "保険者名" & """"
            wcsv += "," & """" & "J5222" & """"
            wcsv += "," & """" & "J5223" & """"
            wcsv += "," & """" & "J5225" & """"
            wcsv += "," & """" & "J5241" & """"
            wcsv += "," & """" & "J5252" & """"
            wcsv += "," & """" & "J5264" & """"
            wcsv += "," & """" & "J5211" & """"
            wcsv += "," & """" & "J5212" & """"
            wcsv += "," & """" & "J5214" & """"
            wcsv += "," & """" & "J5301" & """"
            wcsv += "," & """" & "J5302" & """"
            wcsv += "," & """" & "J5303" & """"
            wcsv += "," & """" & "J5311" & """"
            wcsv += "," & """" & "J5312" & """"
            wcsv += "," & """" & "J5313" & """"

            sw.WriteLine(wcsv)

            drjis = DBJ.ExecuteSql2(SQL, -1)
            If drjis.HasRows = True Then

                ' The loop reads until Read returns False, so every returned row becomes one line.
                Do Until drjis.Read <> True

                    wstr = ""
                    wstr += """" & GetWareki2(drjis("tb1_NENDO"), "ggJJ年度") + """"
                    ' Val and the "000" format pad the code, so HCD 5 becomes "005".
                    wstr += "," & Val(drjis("tb1_HCD")).ToString("000")
                    ' The name is looked up by Refer, once to test and once to write. A non-empty
                    ' result is quoted. An empty result leaves the column blank with no quotes.
                    wstr += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & drjis("tb1_TCD") & " AND " &
                                                                "HCD" & "=" & drjis("tb1_HCD")) <> "",
                                                                """" & Refer("保険者マスタ", "HNM",
                                                                "TCD=" & drjis("tb1_TCD") & " AND " &
                                                                "HCD" & "=" & drjis("tb1_HCD")) + """", "")
                    wstr += "," & drjis("tb1_J5222")
                    wstr += "," & drjis("tb1_J5223")
                    wstr += "," & drjis("tb1_J5225")
                    wstr += "," & drjis("tb1_J5241")
                    wstr += "," & drjis("tb1_J5252")
                    wstr += "," & drjis("tb1_J5264")
                    wstr += "," & drjis("tb1_J5211")
                    wstr += "," & drjis("tb1_J5212")
                    wstr += "," & drjis("tb1_J5214")
                    wstr += "," & drjis("tb1_J5301")
                    wstr += "," & drjis("tb1_J5302")
                    wstr += "," & drjis("tb1_J5303")
                    wstr += "," & drjis("tb1_J5311")
                    wstr += "," & drjis("tb1_J5312")
                    wstr += "," & drjis("tb1_J5313")


                    ' Each line is passed through CNM_CUT before it is written.
                    sw.WriteLine(CNM_CUT(wstr))

                    wcnt += 1

                Loop

            End If
            sw.Close()
            WHIF = False

        Catch ex As Exception
            Throw New Exception("JY060BCV " + ex.Message, ex)
        Finally
            If WHIF = True Then
                sw.Close()
            End If
            ' This also runs when an exception propagates. A zero count removes the file, and any
            ' other count is added to JISCNT.
            If wcnt = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += wcnt
            End If
            If drjis IsNot Nothing Then
                drjis.Dispose()
            End If
        End Try

        ' Exceptions are rethrown with the function name prefixed, so a normal return always
        ' yields True.
        JY060BCV = True

    End Function


End Class
