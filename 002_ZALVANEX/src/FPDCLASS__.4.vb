' Writes a Shift-JIS (code page 932) CSV of monthly figures for one TCD code and a range of
' months, taken from five tables joined on TUKI, TCD and HCD. The method builds the query text and
' opens the output file, then writes a quoted header line. It then streams the rows from
' dbj.ExecuteSql2 into the file, one line per row. For each row it formats the month with
' GetWareki2, looks up HNM through Refer and passes the finished line through CNM_CUT. The shared
' counter OUTCNT drives the end step: a file with no data rows is deleted, otherwise the count is
' added to HENCNT.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASS別添
    '
    '　＊＊＊　8320 様式３　＊＊＊
    '
    '作成: 2018.4.12
    Public Function HB01022CV(ByVal gS_TUKI As String, ByVal gE_TUKI As String, ByVal g選択 As Integer,
                              ByVal pPATH As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odrA As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim OutRec As String = ""

        ' Set once the writer is open and cleared after a normal close, so Finally closes the file
        ' only when the Try block did not.
        Dim FileOpenFlag As Boolean = False

        ' The order of this select list must match the header in buf and the order in which OutRec
        ' appends fields, because columns are written by position. Each alias carries its table
        ' prefix, such as tb5_H1061, so the reader can address every joined column by a unique
        ' name.
        SQL = "select "
        SQL += " tb1.TUKI As tb1_TUKI"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.HCD As tb1_HCD"

        SQL += ",tb1.H0091 As tb1_H0091"
        SQL += ",tb1.H0092 As tb1_H0092"
        SQL += ",tb1.H0094 As tb1_H0094"
        SQL += ",tb1.H0095 As tb1_H0095"
        SQL += ",tb5.H1061 As tb5_H1061"
        SQL += ",tb1.H0096 As tb1_H0096"
        SQL += ",tb5.H1062 As tb5_H1062"
        SQL += ",tb1.H0098 As tb1_H0098"
        SQL += ",tb5.H1063 As tb5_H1063"
        SQL += ",tb1.H0111 As tb1_H0111"
        SQL += ",tb1.H0112 As tb1_H0112"
        SQL += ",tb1.H0114 As tb1_H0114"
        SQL += ",tb1.H0115 As tb1_H0115"
        SQL += ",tb5.H1071 As tb5_H1071"
        SQL += ",tb1.H0116 As tb1_H0116"
        SQL += ",tb5.H1072 As tb5_H1072"
        SQL += ",tb1.H0118 As tb1_H0118"
        SQL += ",tb5.H1073 As tb5_H1073"
        SQL += ",tb5.H1081 As tb5_H1081"
        SQL += ",tb5.H1082 As tb5_H1082"
        SQL += ",tb5.H1083 As tb5_H1083"
        SQL += ",tb5.H1084 As tb5_H1084"
        SQL += ",tb5.H1085 As tb5_H1085"
        SQL += ",tb5.H1086 As tb5_H1086"
        SQL += ",tb5.H1087 As tb5_H1087"
        SQL += ",tb5.H1088 As tb5_H1088"
        SQL += ",tb5.H1091 As tb5_H1091"
        SQL += ",tb5.H1092 As tb5_H1092"
        SQL += ",tb5.H1093 As tb5_H1093"
        SQL += ",tb5.H1094 As tb5_H1094"
        SQL += ",tb5.H1095 As tb5_H1095"
        SQL += ",tb5.H1096 As tb5_H1096"
        SQL += ",tb5.H1097 As tb5_H1097"
        SQL += ",tb5.H1098 As tb5_H1098"
        SQL += ",tb2.H0674 As tb2_H0674"
        SQL += ",tb2.H0675 As tb2_H0675"
        SQL += ",tb2.H0676 As tb2_H0676"
        SQL += ",tb2.H0677 As tb2_H0677"
        SQL += ",tb2.H1101 As tb2_H1101"
        SQL += ",tb2.H0678 As tb2_H0678"
        SQL += ",tb2.H1102 As tb2_H1102"
        SQL += ",tb2.H0679 As tb2_H0679"
        SQL += ",tb2.H0694 As tb2_H0694"
        SQL += ",tb2.H0695 As tb2_H0695"
        SQL += ",tb2.H0696 As tb2_H0696"
        SQL += ",tb2.H0697 As tb2_H0697"
        SQL += ",tb2.H1111 As tb2_H1111"
        SQL += ",tb2.H0698 As tb2_H0698"
        SQL += ",tb2.H1112 As tb2_H1112"
        SQL += ",tb2.H0699 As tb2_H0699"
        SQL += ",tb3.H0704 As tb3_H0704"
        SQL += ",tb3.H0705 As tb3_H0705"
        SQL += ",tb3.H0706 As tb3_H0706"
        SQL += ",tb3.H0707 As tb3_H0707"
        SQL += ",tb3.H1121 As tb3_H1121"
        SQL += ",tb3.H0708 As tb3_H0708"
        SQL += ",tb3.H1122 As tb3_H1122"
        SQL += ",tb3.H0709 As tb3_H0709"
        SQL += ",tb3.H0724 As tb3_H0724"
        SQL += ",tb3.H0725 As tb3_H0725"
        SQL += ",tb3.H0726 As tb3_H0726"
        SQL += ",tb3.H0727 As tb3_H0727"
        SQL += ",tb3.H1131 As tb3_H1131"
        SQL += ",tb3.H0728 As tb3_H0728"
        SQL += ",tb3.H1132 As tb3_H1132"
        SQL += ",tb3.H0729 As tb3_H0729"
        SQL += ",tb4.H0734 As tb4_H0734"
        SQL += ",tb4.H0735 As tb4_H0735"
        SQL += ",tb4.H0736 As tb4_H0736"
        SQL += ",tb4.H0737 As tb4_H0737"
        SQL += ",tb4.H1141 As tb4_H1141"
        SQL += ",tb4.H0738 As tb4_H0738"
        SQL += ",tb4.H1142 As tb4_H1142"
        SQL += ",tb4.H0739 As tb4_H0739"
        SQL += ",tb4.H0754 As tb4_H0754"
        SQL += ",tb4.H0755 As tb4_H0755"
        SQL += ",tb4.H0756 As tb4_H0756"
        SQL += ",tb4.H0757 As tb4_H0757"
        SQL += ",tb4.H1151 As tb4_H1151"
        SQL += ",tb4.H0758 As tb4_H0758"
        SQL += ",tb4.H1152 As tb4_H1152"
        SQL += ",tb4.H0759 As tb4_H0759"
        SQL += ",tb5.H1161 As tb5_H1161"
        SQL += ",tb5.H1171 As tb5_H1171"

        ' All four joins are inner joins, so a TUKI/TCD/HCD key is exported only when HENKT12,
        ' HENKT122, HENKT123, HENKT124 and HENKT125 all hold a row for it.
        SQL += " from HENKT12 As tb1 "
        SQL += " inner join HENKT122 As tb2 On tb1.TUKI =  tb2.TUKI And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        SQL += " inner join HENKT123 As tb3 On tb1.TUKI =  tb3.TUKI And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        SQL += " inner join HENKT124 As tb4 On tb1.TUKI =  tb4.TUKI And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        SQL += " inner join HENKT125 As tb5 On tb1.TUKI =  tb5.TUKI And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' The months are compared inclusively as quoted text, with embedded quotes doubled. Val
        ' turns the code text into a number, so "13x" becomes 13 and text that does not start with
        ' a digit becomes 0. g選択 is pasted in as a literal and AND binds tighter than OR. With
        ' g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ="301", the filter reads (HCD=301 and 0=0) or (SEL=1 and 0=1), so
        ' only insurer 301 matches. With g選択=1, every insurer whose SEL is 1 matches. Any other
        ' value matches nothing. The HCD range of 300 to 887 applies to both branches.
        SQL = SQL & " where " _
         & " tb1.TUKI between '" & Replace(gS_TUKI, "'", "''") & "'" _
            & " and '" & Replace(gE_TUKI, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "   and   " & g選択 & "=0) or" _
            & "   (select SEL from 保険者マスタ where TCD=tb1.TCD " _
            & " and  HCD=tb1.HCD)=1   and   " & g選択 & "=1) and " _
            & " tb1.HCD between 300 and 887 "

        ' The rows come out grouped by month, and by insurer code within each month.
        SQL += " ORDER BY tb1.TUKI ASC , tb1.HCD ASC "

        ' A failure always leaves the method through the rethrown exception, so a normal return is
        ' always True.
        HB01022CV = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The second argument False overwrites any existing file at pPATH. The writer is created
        ' before the Try, so a failure to open the file escapes without the HB01022CV prefix and
        ' without the cleanup in Finally.
        Dim cpFILE As New StreamWriter(pPATH, False, enc)

        FileOpenFlag = True
        Try

            ' Each doubled quote inside a VB string literal yields one quote character, so every
            ' header name is written quoted. The header has 87 names: year-month, insurer number,
            ' insurer name, then 84 data columns.
            Dim buf As String = ""
            buf &= """年月"""
            buf &= ",""保険者番号"""
            buf &= ",""保険者名"""
            buf &= ",""H0091"""
            buf &= ",""H0092"""
            buf &= ",""H0094"""
            buf &= ",""H0095"""
            buf &= ",""H1061"""
            buf &= ",""H0096"""
            buf &= ",""H1062"""
            buf &= ",""H0098"""
            buf &= ",""H1063"""
            buf &= ",""H0111"""
            buf &= ",""H0112"""
            buf &= ",""H0114"""
            buf &= ",""H0115"""
            buf &= ",""H1071"""
            buf &= ",""H0116"""
            buf &= ",""H1072"""
            buf &= ",""H0118"""
            buf &= ",""H1073"""
            buf &= ",""H1081"""
            buf &= ",""H1082"""
            buf &= ",""H1083"""
            buf &= ",""H1084"""
            buf &= ",""H1085"""
            buf &= ",""H1086"""
            buf &= ",""H1087"""
            buf &= ",""H1088"""
            buf &= ",""H1091"""
            buf &= ",""H1092"""
            buf &= ",""H1093"""
            buf &= ",""H1094"""
            buf &= ",""H1095"""
            buf &= ",""H1096"""
            buf &= ",""H1097"""
            buf &= ",""H1098"""
            buf &= ",""H0674"""
            buf &= ",""H0675"""
            buf &= ",""H0676"""
            buf &= ",""H0677"""
            buf &= ",""H1101"""
            buf &= ",""H0678"""
            buf &= ",""H1102"""
            buf &= ",""H0679"""
            buf &= ",""H0694"""
            buf &= ",""H0695"""
            buf &= ",""H0696"""
            buf &= ",""H0697"""
            buf &= ",""H1111"""
            buf &= ",""H0698"""
            buf &= ",""H1112"""
            buf &= ",""H0699"""
            buf &= ",""H0704"""
            buf &= ",""H0705"""
            buf &= ",""H0706"""
            buf &= ",""H0707"""
            buf &= ",""H1121"""
            buf &= ",""H0708"""
            buf &= ",""H1122"""
            buf &= ",""H0709"""
            buf &= ",""H0724"""
            buf &= ",""H0725"""
            buf &= ",""H0726"""
            buf &= ",""H0727"""
            buf &= ",""H1131"""
            buf &= ",""H0728"""
            buf &= ",""H1132"""
            buf &= ",""H0729"""
            buf &= ",""H0734"""
            buf &= ",""H0735"""
            buf &= ",""H0736"""
            buf &= ",""H0737"""
            buf &= ",""H1141"""
            buf &= ",""H0738"""
            buf &= ",""H1142"""
            buf &= ",""H0739"""
            buf &= ",""H0754"""
            buf &= ",""H0755"""
            buf &= ",""H0756"""
            buf &= ",""H0757"""
            buf &= ",""H1151"""
            buf &= ",""H0758"""
            buf &= ",""H1152"""
            buf &= ",""H0759"""
            buf &= ",""H1161"""
            buf &= ",""H1171"""
            cpFILE.WriteLine(buf)

            ' OUTCNT is reset on each call because the Finally block uses it both to decide
            ' whether to delete the file and to add to HENCNT.
            OUTCNT = 0
            odrA = dbj.ExecuteSql2(SQL, -1)

            ' When the query returns no rows, only the header is written, and the Finally block
            ' then deletes the file because OUTCNT is still 0.
            If odrA.HasRows Then
                While odrA.Read

                    OutRec = ""
                    ' The month value is formatted by GetWareki2 with the pattern ggJJ年MM月 and
                    ' wrapped in quotes, matching the first header column.
                    OutRec &= """" & GetWareki2(odrA("tb1_TUKI"), "ggJJ年MM月") & """"

                    ' The insurer code is written unquoted.
                    OutRec &= "," & odrA("tb1_HCD")

                    ' The insurer name comes from a separate Refer lookup on 保険者マスタ for each row,
                    ' keyed by the row's TCD and HCD, and is written quoted.
                    OutRec &= ",""" & Refer("保険者マスタ", "HNM" _
                                            , "TCD=" & odrA("tb1_TCD") & " AND " & "HCD" & "=" & odrA("tb1_HCD")) & """"

                    ' The + operator binds tighter than &, so each column value is added to 0
                    ' before it is appended. The field therefore goes out as a number: a value of
                    ' 5 appends ",5". This holds for all 84 data columns below, which follow the
                    ' header order.
                    OutRec &= "," & odrA("tb1_H0091") + 0
                    OutRec &= "," & odrA("tb1_H0092") + 0
                    OutRec &= "," & odrA("tb1_H0094") + 0
                    OutRec &= "," & odrA("tb1_H0095") + 0
                    OutRec &= "," & odrA("tb5_H1061") + 0
                    OutRec &= "," & odrA("tb1_H0096") + 0
                    OutRec &= "," & odrA("tb5_H1062") + 0
                    OutRec &= "," & odrA("tb1_H0098") + 0
                    OutRec &= "," & odrA("tb5_H1063") + 0
                    OutRec &= "," & odrA("tb1_H0111") + 0
                    OutRec &= "," & odrA("tb1_H0112") + 0
                    OutRec &= "," & odrA("tb1_H0114") + 0
                    OutRec &= "," & odrA("tb1_H0115") + 0
                    OutRec &= "," & odrA("tb5_H1071") + 0
                    OutRec &= "," & odrA("tb1_H0116") + 0
                    OutRec &= "," & odrA("tb5_H1072") + 0
                    OutRec &= "," & odrA("tb1_H0118") + 0
                    OutRec &= "," & odrA("tb5_H1073") + 0
                    OutRec &= "," & odrA("tb5_H1081") + 0
                    OutRec &= "," & odrA("tb5_H1082") + 0
                    OutRec &= "," & odrA("tb5_H1083") + 0
                    OutRec &= "," & odrA("tb5_H1084") + 0
                    OutRec &= "," & odrA("tb5_H1085") + 0
                    OutRec &= "," & odrA("tb5_H1086") + 0
                    OutRec &= "," & odrA("tb5_H1087") + 0
                    OutRec &= "," & odrA("tb5_H1088") + 0
                    OutRec &= "," & odrA("tb5_H1091") + 0
                    OutRec &= "," & odrA("tb5_H1092") + 0
                    OutRec &= "," & odrA("tb5_H1093") + 0
                    OutRec &= "," & odrA("tb5_H1094") + 0
                    OutRec &= "," & odrA("tb5_H1095") + 0
                    OutRec &= "," & odrA("tb5_H1096") + 0
                    OutRec &= "," & odrA("tb5_H1097") + 0
                    OutRec &= "," & odrA("tb5_H1098") + 0
                    OutRec &= "," & odrA("tb2_H0674") + 0
                    OutRec &= "," & odrA("tb2_H0675") + 0
                    OutRec &= "," & odrA("tb2_H0676") + 0
                    OutRec &= "," & odrA("tb2_H0677") + 0
                    OutRec &= "," & odrA("tb2_H1101") + 0
                    OutRec &= "," & odrA("tb2_H0678") + 0
                    OutRec &= "," & odrA("tb2_H1102") + 0
                    OutRec &= "," & odrA("tb2_H0679") + 0
                    OutRec &= "," & odrA("tb2_H0694") + 0
                    OutRec &= "," & odrA("tb2_H0695") + 0
                    OutRec &= "," & odrA("tb2_H0696") + 0
                    OutRec &= "," & odrA("tb2_H0697") + 0
                    OutRec &= "," & odrA("tb2_H1111") + 0
                    OutRec &= "," & odrA("tb2_H0698") + 0
                    OutRec &= "," & odrA("tb2_H1112") + 0
                    OutRec &= "," & odrA("tb2_H0699") + 0
                    OutRec &= "," & odrA("tb3_H0704") + 0
                    OutRec &= "," & odrA("tb3_H0705") + 0
                    OutRec &= "," & odrA("tb3_H0706") + 0
                    OutRec &= "," & odrA("tb3_H0707") + 0
                    OutRec &= "," & odrA("tb3_H1121") + 0
                    OutRec &= "," & odrA("tb3_H0708") + 0
                    OutRec &= "," & odrA("tb3_H1122") + 0
                    OutRec &= "," & odrA("tb3_H0709") + 0
                    OutRec &= "," & odrA("tb3_H0724") + 0
                    OutRec &= "," & odrA("tb3_H0725") + 0
                    OutRec &= "," & odrA("tb3_H0726") + 0
                    OutRec &= "," & odrA("tb3_H0727") + 0
                    OutRec &= "," & odrA("tb3_H1131") + 0
                    OutRec &= "," & odrA("tb3_H0728") + 0
                    OutRec &= "," & odrA("tb3_H1132") + 0
                    OutRec &= "," & odrA("tb3_H0729") + 0
                    OutRec &= "," & odrA("tb4_H0734") + 0
                    OutRec &= "," & odrA("tb4_H0735") + 0
                    OutRec &= "," & odrA("tb4_H0736") + 0
                    OutRec &= "," & odrA("tb4_H0737") + 0
                    OutRec &= "," & odrA("tb4_H1141") + 0
                    OutRec &= "," & odrA("tb4_H0738") + 0
                    OutRec &= "," & odrA("tb4_H1142") + 0
                    OutRec &= "," & odrA("tb4_H0739") + 0
                    OutRec &= "," & odrA("tb4_H0754") + 0
                    OutRec &= "," & odrA("tb4_H0755") + 0
                    OutRec &= "," & odrA("tb4_H0756") + 0
                    OutRec &= "," & odrA("tb4_H0757") + 0
                    OutRec &= "," & odrA("tb4_H1151") + 0
                    OutRec &= "," & odrA("tb4_H0758") + 0
                    OutRec &= "," & odrA("tb4_H1152") + 0
                    OutRec &= "," & odrA("tb4_H0759") + 0
                    OutRec &= "," & odrA("tb5_H1161") + 0
                    OutRec &= "," & odrA("tb5_H1171") + 0

                    ' CNM_CUT is applied to the whole assembled line, not to single fields, just
                    ' before the line is written.
                    cpFILE.WriteLine(CNM_CUT(OutRec))
                    ' Only rows actually written are counted, so OUTCNT equals the number of data
                    ' lines in the file.
                    OUTCNT += 1
                End While
            End If

            ' The file is closed here on success and the flag is cleared, so the Finally block
            ' does not close it a second time.
            cpFILE.Close()
            FileOpenFlag = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can still reach the first cause.
            Throw New System.Exception("HB01022CV " + ex.Message, ex)
        Finally
            ' This close runs only when the loop or the query failed while the file was still
            ' open.
            If FileOpenFlag = True Then cpFILE.Close()
            ' The reader is closed whether the export succeeded or failed.
            If odrA IsNot Nothing Then odrA.Close()

            'ファイルがない・出力件数がゼロの時ファイル削除
            If OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                ' This cleanup also runs after an exception. A failure before any data row was
                ' written deletes the file. A failure after some rows were written keeps the
                ' partial file.
                System.IO.File.Delete(pPATH)
            Else
                ' HENCNT accumulates the written-row counts across calls, including the partial
                ' count of a call that failed midway.
                HENCNT += OUTCNT
            End If
        End Try

        ' This line is reached only when no exception was thrown.
        HB01022CV = True
    End Function

End Class
