' Exports prefecture-level totals from table JB06012 as comma-separated lines, with one function
' per section (suffixes 903 through 909). Each function takes an output path, a fiscal year and a
' prefecture number. It selects the rows with HCD=999 for that year and prefecture and appends one
' Shift_JIS line per row to the file. A line starts with a key made of the year, the two-digit
' prefecture number and the section suffix, followed by that section's numeric columns. The
' functions share the class fields OUTCNT, reset and counted per call, and JISCNT, which
' accumulates those counts, so calling several of them with one path builds one file and one
' running total.
Imports System.Web
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.Mail
Imports System.IO


Partial Public Class FPDCLASSjH30
    '介護予防事業
    '地域での自立した日常生活の支援事業(配食)
    Public Function JB62FD03(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 903: seven columns, JB0031, JB0032 and JB0034 through JB0038; JB0033 is
        ' not selected. Returns True when it finishes; any failure reaches the caller as an
        ' exception.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        ' The query text is built by string concatenation, so the two filter values are escaped or
        ' converted below rather than passed as parameters.
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0031 As tb1_JB0031" ''購入
        Wcmd += ",tb1.JB0032 As tb1_JB0032" ''交付時（金額）の平均単価
        Wcmd += ",tb1.JB0034 As tb1_JB0034" ''一か月未満の配食
        Wcmd += ",tb1.JB0035 As tb1_JB0035" ''一人一食
        Wcmd += ",tb1.JB0036 As tb1_JB0036" ''一人二食
        Wcmd += ",tb1.JB0037 As tb1_JB0037" ''一人三食
        Wcmd += ",tb1.JB0038 As tb1_JB0038" ''配食した件数の暫定値
        Wcmd += " from JB06012 As tb1 "
        ' Doubling single quotes keeps the year inside its SQL literal. Val turns the prefecture
        ' string into a number, placed unquoted: "13" gives 13, "13x" gives 13, and "abc" gives 0,
        ' so that query looks for TCD=0.
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        ' Append mode (True) lets successive calls add lines to the same file instead of
        ' overwriting it. Code page 932 is Shift_JIS. The writer is created before the Try, so if
        ' opening fails the error has no JB62FD03 prefix and the Finally block does not run.
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        ' er stays True until the writer has been closed normally, which tells the Finally block
        ' whether it still has to close it.
        er = True
        ad = True
        Try
            ' OUTCNT is a class field, so it is reset here and holds only this call's line count
            ' when the Finally block adds it to JISCNT.
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            ' With no matching rows nothing is written, but the file has already been created or
            ' opened by the writer and OUTCNT stays 0.
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    ' This assignment needs NENDO to convert to a Date; a value that cannot
                    ' convert throws and ends the export through the Catch.
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Key example: NENDO 2021-04-01 gives "2021", TCD 7 gives "07" through the
                    ' "00" format, then "903", so the line starts "202107903".
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "903"
                    wT += "," & Val(OdR("tb1_JB0031")) ''購入
                    wT += "," & Val(OdR("tb1_JB0032")) ''交付時（金額）の平均単価
                    wT += "," & Val(OdR("tb1_JB0034")) ''一か月未満の配食
                    wT += "," & Val(OdR("tb1_JB0035")) ''一人一食
                    wT += "," & Val(OdR("tb1_JB0036")) ''一人二食
                    wT += "," & Val(OdR("tb1_JB0037")) ''一人三食
                    wT += "," & Val(OdR("tb1_JB0038")) ''配食した件数の暫定値

                    ' The whole assembled line, key and values, goes through CNM_CUT before it is
                    ' written.
                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            er = False
            ' The jump leaves the Try block, so the Finally block runs first; ENDORI is reached
            ' only when no exception occurred.
            GoTo ENDORI
        Catch ex As Exception
            ' Rewraps the error with the method name in front of its message and keeps the
            ' original as the inner exception. Because this rethrows, ENDORI is skipped.
            Throw New Exception("JB62FD03 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            ' ad is set to True before the Try, so this test is False and the Else branch runs. On
            ' a failure part-way through, the lines already written are still added to JISCNT.
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, on success and on failure. It is still Nothing if
            ' ExecuteSql2 threw before returning it.
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        ' wRET becomes True only here, after a normal exit from the Try, so any value this
        ' function returns is True.
        wRET = True

        Return wRET
    End Function
    '安否確認のための見守りの実施 
    Public Function JB62FD04(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 904: the same flow as JB62FD03 with the single column JB0041.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0041 As tb1_JB0041" ''家族等（家族・親族）
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Example: year 2021, prefecture 13 and JB0041 = 5 produce "202113904,5".
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "904"
                    wT += "," & Val(OdR("tb1_JB0041")) ''家族等（家族・親族）

                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closing here flushes the buffered lines to disk before er is cleared.
            writer.Close()
            er = False
            GoTo ENDORI
        Catch ex As Exception
            Throw New Exception("JB62FD04 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not reset by any of these functions; it keeps growing across calls
                ' until other code clears it.
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        Return wRET
    End Function
    '新しい生活様式の普及支援
    Public Function JB62FD05(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 905: the same flow with the single column JB0051.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0051 As tb1_JB0051" ''回数（実績）
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Suffix 905 identifies this section within a file that may hold lines from
                    ' the other functions.
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "905"
                    wT += "," & Val(OdR("tb1_JB0051")) ''回数（実績）

                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            er = False
            ' GoTo is the only way out of the Try besides an exception; Finally still runs before
            ' ENDORI.
            GoTo ENDORI
        Catch ex As Exception
            Throw New Exception("JB62FD05 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        Return wRET
    End Function
    '重度認知症疾患治療研究事業
    Public Function JB62FD06(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 906: the same flow with the single column JB0061.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0061 As tb1_JB0061" ''実績人数
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Val turns each database value into a number before it is joined into the
                    ' line, so values appear as plain numbers, e.g. 12 rather than padded text.
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "906"
                    wT += "," & Val(OdR("tb1_JB0061")) ''実績人数

                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            er = False
            GoTo ENDORI
        Catch ex As Exception
            Throw New Exception("JB62FD06 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            ' The file is kept whether or not rows were written; with ad True, the delete branch
            ' is not taken.
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        Return wRET
    End Function
    '介護予防・生活支援(旧：住み慣れた地域での自立した生活を支える総合的な支援事業)
    Public Function JB62FD07(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 907 with six columns, JB0073 through JB0078, in that order after the key.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0073 As tb1_JB0073" ''配食（実績）
        Wcmd += ",tb1.JB0074 As tb1_JB0074" ''安否確認（実績）
        Wcmd += ",tb1.JB0075 As tb1_JB0075" ''生活支援（実績）①栄養改善
        Wcmd += ",tb1.JB0076 As tb1_JB0076" ''生活支援（実績）②外出支援
        Wcmd += ",tb1.JB0077 As tb1_JB0077" ''生活支援（実績）③家の中の環境整備
        Wcmd += ",tb1.JB0078 As tb1_JB0078" ''生活支援（実績）④認知症に関する利用者への直接的支援（レスパイト）
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Example: year 2022, prefecture 1 and values 3,0,2,1,0,4 give
                    ' "202201907,3,0,2,1,0,4".
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "907"
                    wT += "," & Val(OdR("tb1_JB0073")) ''配食（実績）
                    wT += "," & Val(OdR("tb1_JB0074")) ''安否確認（実績）
                    wT += "," & Val(OdR("tb1_JB0075")) ''生活支援（実績）①栄養改善
                    wT += "," & Val(OdR("tb1_JB0076")) ''生活支援（実績）②外出支援
                    wT += "," & Val(OdR("tb1_JB0077")) ''生活支援（実績）③家の中の環境整備
                    wT += "," & Val(OdR("tb1_JB0078")) ''生活支援（実績）④認知症に関する利用者への直接的支援（レスパイト）

                    ' Lines are written in the order the reader returns rows; the query has no
                    ' ORDER BY.
                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            er = False
            GoTo ENDORI
        Catch ex As Exception
            Throw New Exception("JB62FD07 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        Return wRET
    End Function
    '在宅医療・介護連携推進（旧：在宅医療・介護連携推進事業）
    Public Function JB62FD08(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 908: JB0081 and JB0083 through JB0088, seven columns; JB0082 is not
        ' selected.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0081 As tb1_JB0081" ''1 地域の医療・介護の資源の把握 
        Wcmd += ",tb1.JB0083 As tb1_JB0083" ''3 切れ目ない在宅医療と在宅介護の提供体制の構築推進 
        Wcmd += ",tb1.JB0084 As tb1_JB0084" ''4 医療・介護関係者の情報共有の支援 
        Wcmd += ",tb1.JB0085 As tb1_JB0085" ''5 在宅医療・介護連携に関する相談支援 
        Wcmd += ",tb1.JB0086 As tb1_JB0086" ''6 医療・介護関係者の研修 
        Wcmd += ",tb1.JB0087 As tb1_JB0087" ''7 地域住民への普及啓発 
        Wcmd += ",tb1.JB0088 As tb1_JB0088" ''8 在宅医療・介護連携の推進に関する関係市町村の連携 
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' Suffix 908 follows the four-digit year and two-digit prefecture, making a
                    ' nine-character key when TCD is between 0 and 99.
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "908"
                    wT += "," & Val(OdR("tb1_JB0081")) ''1 地域の医療・介護の資源の把握 
                    wT += "," & Val(OdR("tb1_JB0083")) ''3 切れ目ない在宅医療と在宅介護の提供体制の構築推進 
                    wT += "," & Val(OdR("tb1_JB0084")) ''4 医療・介護関係者の情報共有の支援 
                    wT += "," & Val(OdR("tb1_JB0085")) ''5 在宅医療・介護連携に関する相談支援 
                    wT += "," & Val(OdR("tb1_JB0086")) ''6 医療・介護関係者の研修 
                    wT += "," & Val(OdR("tb1_JB0087")) ''7 地域住民への普及啓発 
                    wT += "," & Val(OdR("tb1_JB0088")) ''8 在宅医療・介護連携の推進に関する関係市町村の連携 

                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' If the loop throws before this line, er is still True and the Finally block closes
            ' the writer instead.
            writer.Close()
            er = False
            GoTo ENDORI
        Catch ex As Exception
            Throw New Exception("JB62FD08 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        Return wRET
    End Function
    '費用上限額ルール・高額介護サービス費　2019 年度廃止
    Public Function JB62FD09(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 909: JB0091 and JB0093 through JB0098, seven columns; JB0092 is not
        ' selected.
        Dim OdR As OdbcDataReader = Nothing
        Dim wRET As Boolean = False
        Dim Wcmd As String = ""
        Dim wT As String = ""
        Dim er As Boolean = False
        Dim ad As Boolean = False
        Wcmd = "select "
        Wcmd += " tb1.NENDO As tb1_NENDO" ''事業年度
        Wcmd += ",tb1.TCD As tb1_TCD" ''都道府県番号
        Wcmd += ",tb1.JB0091 As tb1_JB0091" ''多段階設定 
        Wcmd += ",tb1.JB0093 As tb1_JB0093" ''自己負担額の算定実績 
        Wcmd += ",tb1.JB0094 As tb1_JB0094" ''現物給付化の実績 
        Wcmd += ",tb1.JB0095 As tb1_JB0095" ''償還給付の申請に当たっての資料表示 
        Wcmd += ",tb1.JB0096 As tb1_JB0096" ''参考資料の送付 
        Wcmd += ",tb1.JB0097 As tb1_JB0097" ''窓口における相談支援 
        Wcmd += ",tb1.JB0098 As tb1_JB0098" ''個別制度の周知 
        Wcmd += " from JB06012 As tb1 "
        Wcmd += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "   ''自治体計
        wRET = False

        Dim sjisEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjisEnc)
        er = True
        ad = True
        Try
            OUTCNT = 0
            OdR = dbj.ExecuteSql2(Wcmd)
            If OdR.HasRows Then
                Do Until OdR.Read = False
                    Dim wleveldate As Date = OdR("tb1_NENDO")
                    wT = ""
                    ' The column order in the line follows the order of these appends, not the
                    ' column numbers.
                    wT += Date.Parse(OdR("tb1_NENDO")).ToString("yyyy") + Val(OdR("tb1_TCD")).ToString("00") + "909"
                    wT += "," & Val(OdR("tb1_JB0091")) ''多段階設定 
                    wT += "," & Val(OdR("tb1_JB0093")) ''自己負担額の算定実績 
                    wT += "," & Val(OdR("tb1_JB0094")) ''現物給付化の実績 
                    wT += "," & Val(OdR("tb1_JB0095")) ''償還給付の申請に当たっての資料表示 
                    wT += "," & Val(OdR("tb1_JB0096")) ''参考資料の送付 
                    wT += "," & Val(OdR("tb1_JB0097")) ''窓口における相談支援 
                    wT += "," & Val(OdR("tb1_JB0098")) ''個別制度の周知 

                    writer.WriteLine(CNM_CUT(wT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            er = False
            GoTo ENDORI
        Catch ex As Exception
            ' Callers can tell which section failed from the "JB62FD09 " prefix on the message.
            Throw New Exception("JB62FD09 " & ex.Message, ex)
        Finally
            If er = True Then
                writer.Close()
            End If
            If ad = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If OdR IsNot Nothing Then
                OdR.Dispose()
            End If
        End Try
ENDORI:
        wRET = True

        ' A caller running several sections in turn stops at the first exception; lines already
        ' appended by earlier calls stay in the file.
        Return wRET
    End Function
End Class
