' Pulls figures for one year and one TCD code out of the JBNC11A and JBNC12 tables and stages them
' as rows in the shared two-dimensional work array JBNWK, where the shared OUTCNT holds the last
' used row index (-1 when empty). JBC11FD45 to JBC11FD48 each append one row per matching record
' and never reset that state, so consecutive calls build up one batch. JBC11FD49 then writes that
' whole batch as sorted comma-separated lines to a Shift-JIS file and adds the row count to
' JISCNT. JBC12FD01 starts a new batch by resetting OUTCNT and JBNWK before it fills them from
' JBNC12. Each row holds the year, the TCD code, the HCD code and a composed code number, followed
' by its amounts.
Option Strict Off
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30

    '集計データを返す（市町村別歳出決算状況調：歳入歳出)
    Public Function JBC11FD45(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Appends one JBNWK row for each JBNC11A record that matches the year and TCD, with three
        ' amounts in columns 4 to 6 and column 7 left unset. It returns True on success and
        ' otherwise rethrows, so False never reaches the caller.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        'SQL文の設定
        ss = "Select "
        ss = ss & " tb1.NENDO As tb1_NENDO"
        ss = ss & ", tb1.TCD As tb1_TCD"
        ss = ss & ", tb1.HCD As tb1_HCD"
        ss = ss & ", tb1.JB7032 As tb1_JB7032" '直接診療義務経費    
        ss = ss & ", tb1.JB7033 As tb1_JB7033" '基金償還        
        ss = ss & ", tb1.JB7036 As tb1_JB7036" '繰出金           
        ss = ss & " from JBNC11A As tb1 "
        ' The year goes in as a quoted literal with each single quote doubled. TCD goes through
        ' Val, so non-numeric text becomes 0 and "13a" becomes 13, which keeps this clause
        ' numeric.
        ss = ss & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'データベースをオープンする
        JBC11FD45 = False
        Try
            'SQL実行
            dr = dbj.ExecuteSql2(ss)
            If dr.HasRows Then
                Do While dr.Read
                    ' NENDO is converted to Date implicitly under Option Strict Off. Only its
                    ' four-digit year is used, to start the code number, and a value that cannot
                    ' convert throws and is rethrown below.
                    Dim tmp_Nen As Date = dr("tb1_NENDO")
                    Dim tmp_Hcd As String
                    ' HCD is reduced to one digit: 999 gives 9, 888 gives 8, and 0 or any other
                    ' code gives 0.
                    tmp_Hcd = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    ' This suffix ties the code number to this method and is always "45".
                    Dim iCMN As String = Integer.Parse(CInt(45)).ToString("00")
                    ' OUTCNT is -1 for an empty batch, so the first record lands at index 0. Only
                    ' the last dimension is grown, since it is the only one ReDim Preserve may
                    ' change, and earlier rows are kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO") '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(dr("tb1_TCD")).ToString("00") '更正NO
                    JBNWK(2, OUTCNT) = Integer.Parse(dr("tb1_HCD")).ToString("000") 'の報告書
                    ' The code number is the year, then the two-digit TCD, then the HCD digit,
                    ' then the suffix. For example, year 2018, TCD 5 and HCD 999 give "2018" &
                    ' "05" & "9" & "45" = "201805945".
                    JBNWK(3, OUTCNT) = tmp_Nen.ToString("yyyy") & _
                                       Val(dr("tb1_TCD")).ToString("00") & _
                                       tmp_Hcd & _
                                       iCMN : 'コードNo
                    JBNWK(4, OUTCNT) = dr("tb1_JB7032") '直接診療義務経費    
                    JBNWK(5, OUTCNT) = dr("tb1_JB7033") '基金償還        
                    JBNWK(6, OUTCNT) = dr("tb1_JB7036") '繰出金           
                Loop
            End If
            JBC11FD45 = True
        Catch ex As Exception
            ' The method-name prefix shows which of these near-identical queries failed, and the
            ' original exception is kept as InnerException.
            Throw New Exception("JBC11FD45 " & ex.Message, ex)
        Finally
            'データベースをクローズする
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function
    '集計データを返す（国民健康保険特別会計予算執行調：一般及び退職被保険者等）
    Public Function JBC11FD46(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as JBC11FD45 but fills four amounts in columns 4 to 7 and uses
        ' suffix "46". Its rows follow any rows already staged.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        'SQL文の設定
        ss = "Select "
        ss = ss & " tb1.NENDO As tb1_NENDO"
        ss = ss & ", tb1.TCD As tb1_TCD"
        ss = ss & ", tb1.HCD As tb1_HCD"
        ss = ss & ", tb1.JB7061 As tb1_JB7061" '総務費             
        ss = ss & ", tb1.JB7062 As tb1_JB7062" '事業費納付金        
        ss = ss & ", tb1.JB7063 As tb1_JB7063" '保健事業費          
        ss = ss & ", tb1.JB7066 As tb1_JB7066" '繰出金              
        ss = ss & " from JBNC11A As tb1 "
        ss = ss & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'データベースをオープンする
        JBC11FD46 = False
        Try
            'SQL実行
            dr = dbj.ExecuteSql2(ss)
            If dr.HasRows Then
                Do While dr.Read
                    Dim tmp_Nen As Date = dr("tb1_NENDO")
                    Dim tmp_Hcd As String
                    tmp_Hcd = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    ' The suffix is always "46". For example, year 2018, TCD 13 and HCD 0 give the
                    ' code number "201813046".
                    Dim iCMN As String = Integer.Parse(CInt(46)).ToString("00")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO") '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(dr("tb1_TCD")).ToString("00") '更正NO
                    JBNWK(2, OUTCNT) = Integer.Parse(dr("tb1_HCD")).ToString("000") 'の報告書
                    JBNWK(3, OUTCNT) = tmp_Nen.ToString("yyyy") & _
                                       Val(dr("tb1_TCD")).ToString("00") & _
                                       tmp_Hcd & _
                                       iCMN : 'コードNo
                    JBNWK(4, OUTCNT) = dr("tb1_JB7061") '総務費             
                    JBNWK(5, OUTCNT) = dr("tb1_JB7062") '事業費納付金        
                    JBNWK(6, OUTCNT) = dr("tb1_JB7063") '保健事業費          
                    JBNWK(7, OUTCNT) = dr("tb1_JB7066") '繰出金           
                Loop
            End If
            JBC11FD46 = True
        Catch ex As Exception
            Throw New Exception("JBC11FD46 " & ex.Message, ex)
        Finally
            'データベースをクローズする
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function
    '集計データを返す（国民健康保険特別会計予算執行調：老人保健拠出金）
    Public Function JBC11FD47(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same appending flow with four amounts in columns 4 to 7 and suffix "47".
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        'SQL文の設定
        ss = "Select "
        ss = ss & " tb1.NENDO As tb1_NENDO"
        ss = ss & ", tb1.TCD As tb1_TCD"
        ss = ss & ", tb1.HCD As tb1_HCD"
        ss = ss & ", tb1.JB7081 As tb1_JB7081" '医療費拠出金
        ss = ss & ", tb1.JB7082 As tb1_JB7082" '事務費拠出金
        ss = ss & ", tb1.JB7083 As tb1_JB7083" '審査支払手数料
        ss = ss & ", tb1.JB7086 As tb1_JB7086" '繰出金
        ss = ss & " from JBNC11A As tb1 "
        ss = ss & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'データベースをオープンする
        JBC11FD47 = False
        Try
            'SQL実行
            dr = dbj.ExecuteSql2(ss)
            If dr.HasRows Then
                Do While dr.Read
                    Dim tmp_Nen As Date = dr("tb1_NENDO")
                    Dim tmp_Hcd As String
                    tmp_Hcd = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    Dim iCMN As String = Integer.Parse(CInt(47)).ToString("00")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO") '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(dr("tb1_TCD")).ToString("00") '更正NO
                    JBNWK(2, OUTCNT) = Integer.Parse(dr("tb1_HCD")).ToString("000") 'の報告書
                    JBNWK(3, OUTCNT) = tmp_Nen.ToString("yyyy") & _
                                       Val(dr("tb1_TCD")).ToString("00") & _
                                       tmp_Hcd & _
                                       iCMN : 'コードNo
                    JBNWK(4, OUTCNT) = dr("tb1_JB7081") '医療費拠出金
                    JBNWK(5, OUTCNT) = dr("tb1_JB7082") '事務費拠出金
                    JBNWK(6, OUTCNT) = dr("tb1_JB7083") '審査支払手数料
                    JBNWK(7, OUTCNT) = dr("tb1_JB7086") '繰出金
                Loop
            End If
            JBC11FD47 = True
        Catch ex As Exception
            Throw New Exception("JBC11FD47 " & ex.Message, ex)
        Finally
            'データベースをクローズする
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function
    '集計データを返す（国民健康保険特別会計予算執行調：介護保険拠出金）
    Public Function JBC11FD48(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same appending flow with four amounts in columns 4 to 7 and suffix "48".
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        'SQL文の設定
        ss = "Select "
        ss = ss & " tb1.NENDO As tb1_NENDO"
        ss = ss & ", tb1.TCD As tb1_TCD"
        ss = ss & ", tb1.HCD As tb1_HCD"
        ss = ss & ", tb1.JB7091 As tb1_JB7091" '保険給付費拠出金
        ss = ss & ", tb1.JB7092 As tb1_JB7092" '事務費拠出金    
        ss = ss & ", tb1.JB7093 As tb1_JB7093" '地域支援事業支援    
        ss = ss & ", tb1.JB7096 As tb1_JB7096" '繰出金          
        ss = ss & " from JBNC11A As tb1 "
        ss = ss & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'データベースをオープンする
        JBC11FD48 = False
        Try
            'SQL実行
            dr = dbj.ExecuteSql2(ss)
            If dr.HasRows Then
                Do While dr.Read
                    Dim tmp_Nen As Date = dr("tb1_NENDO")
                    Dim tmp_Hcd As String
                    ' An HCD such as 123 maps to 0, just like HCD 0 itself. Such a row therefore
                    ' gets the same code number as an HCD 0 row with the same year and TCD, and
                    ' only the HCD sort key tells them apart.
                    tmp_Hcd = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    Dim iCMN As String = Integer.Parse(CInt(48)).ToString("00")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO") '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(dr("tb1_TCD")).ToString("00") '更正NO
                    JBNWK(2, OUTCNT) = Integer.Parse(dr("tb1_HCD")).ToString("000") 'の報告書
                    JBNWK(3, OUTCNT) = tmp_Nen.ToString("yyyy") & _
                                       Val(dr("tb1_TCD")).ToString("00") & _
                                       tmp_Hcd & _
                                       iCMN : 'コードNo
                    JBNWK(4, OUTCNT) = dr("tb1_JB7091") '保険給付費拠出金
                    JBNWK(5, OUTCNT) = dr("tb1_JB7092") '事務費拠出金
                    JBNWK(6, OUTCNT) = dr("tb1_JB7093") '地域支援事業支援
                    JBNWK(7, OUTCNT) = dr("tb1_JB7096") '繰出金
                Loop
            End If
            JBC11FD48 = True
        Catch ex As Exception
            Throw New Exception("JBC11FD48 " & ex.Message, ex)
        Finally
            'データベースをクローズする
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function
    '集計データを返す（国民健康保険特別会計予算執行調：諸支出金）
    Public Function JBC11FD49(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes staged rows 0 to OUTCNT of JBNWK to pPATH, one line per row made of the code
        ' number and columns 4 to 7, after sorting. It reads nothing from the database.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        ' The key arrays and ary each start as one empty element. When OUTCNT is -1 the loop below
        ' does not run, so a single empty row is sorted and written, and Finally then deletes the
        ' file.
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0)
        ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0) : ReDim ary(0)
        Dim blnOpened As Boolean = False
        keys0(0) = "" : keys1(0) = "" : keys2(0) = "" : keys3(0) = ""
        keys4(0) = "" : keys5(0) = "" : ary(0) = ""
        JBC11FD49 = False
        'ファイルをオープンする
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before Try, so a bad path throws straight to the caller without the
        ' method-name prefix and without the JISCNT update.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, False, ENC)
        blnOpened = True
        Try
            For ii As Integer = 0 To OUTCNT
                ss = ""
                ss = ss & JBNWK(3, ii) 'コードNo
                ss = ss & "," & JBNWK(4, ii)
                ss = ss & "," & JBNWK(5, ii)
                ss = ss & "," & JBNWK(6, ii)
                ss = ss & "," & JBNWK(7, ii)
                ' Every parallel array is grown to index ii, so position i in each of them
                ' describes the same row when the table is built.
                ReDim Preserve keys0(ii)
                ReDim Preserve keys1(ii)
                ReDim Preserve keys2(ii)
                ReDim Preserve keys3(ii)
                ReDim Preserve keys4(ii)
                ReDim Preserve keys5(ii)
                ReDim Preserve ary(ii)
                keys1(ii) = JBNWK(0, ii) '年度
                keys2(ii) = JBNWK(1, ii) '更正NO
                keys3(ii) = JBNWK(2, ii) 'の報告書
                keys4(ii) = JBNWK(3, ii) 'コードNo
                ary(ii) = ss
            Next

            'ソート
            Dim dt As New System.Data.DataTable("wTable")
            Dim dv As System.Data.DataView
            Dim i As Integer
            ' Columns added without a type are String columns, so the sort below compares text.
            ' Zero-padded TCD and HCD codes therefore sort in numeric order, while the year order
            ' depends on how its value reads as text.
            dt.Columns.Add("DATA")
            dt.Columns.Add("KEY1")
            dt.Columns.Add("KEY2")
            dt.Columns.Add("KEY3")
            dt.Columns.Add("KEY4")

            For i = 0 To ary.Length - 1
                dt.Rows.Add(ary(i), keys1(i), keys2(i), keys3(i), keys4(i))
            Next
            dt.AcceptChanges()
            dv = New System.Data.DataView(dt)
            '行番号,コードno
            dv.Sort = "KEY1 ASC,KEY2 ASC,KEY3 DESC,KEY4 ASC"
            For Each drv As System.Data.DataRowView In dv
                sw.WriteLine(CNM_CUT(drv("DATA")))
            Next
            sw.Close()
            JBC11FD49 = True
        Catch ex As Exception
            Throw New Exception("JBC11FD49 " & ex.Message, ex)
        Finally
            'ファイルをクローズする
            If blnOpened = True Then sw.Close()
            ' An empty batch leaves no file behind. Otherwise the staged row count OUTCNT+1 is
            ' added to JISCNT, even after a failed write, because this code runs in Finally.
            If OUTCNT = -1 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function

    '集計データを返す（世帯更正の請求状況：項目数（2）（2））
    Public Function JBC12FD01(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts a new batch from JBNC12 instead of appending, so whatever JBNWK held before is
        ' discarded first.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ss As String = ""
        ' Resetting OUTCNT to -1 with a single empty row makes the first record land at index 0,
        ' which matches the 0 to OUTCNT range that JBC11FD49 writes.
        OUTCNT = -1
        ReDim JBNWK(200, 0)
        'SQL文の設定
        ss = "Select "
        ss = ss & " tb1.NENDO As tb1_NENDO"
        ss = ss & ", tb1.TCD As tb1_TCD"
        ss = ss & ", tb1.HCD As tb1_HCD"
        ss = ss & ", tb1.JB1014 As tb1_JB1014"
        ss = ss & ", tb1.JB1015 As tb1_JB1015"
        ss = ss & ", tb1.JB1016 As tb1_JB1016"
        ss = ss & ", tb1.JB1017 As tb1_JB1017"
        ss = ss & ", tb1.JB1018 As tb1_JB1018"
        ss = ss & ", tb1.JB1019 As tb1_JB1019"
        ss = ss & ", tb1.JB1040 As tb1_JB1040"
        ss = ss & ", tb1.JB1041 As tb1_JB1041"
        ss = ss & ", tb1.JB1042 As tb1_JB1042"
        ss = ss & " from JBNC12 As tb1 "
        ss = ss & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'データベースをオープンする
        JBC12FD01 = False
        Try
            'SQL実行
            dr = dbj.ExecuteSql2(ss)
            If dr.HasRows Then
                Do While dr.Read
                    Dim tmp_Nen As Date = dr("tb1_NENDO")
                    Dim tmp_Hcd As String
                    tmp_Hcd = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    ' The suffix is always "01". For example, year 2018, TCD 5 and HCD 888 give
                    ' "201805801".
                    Dim iCMN As String = Integer.Parse(CInt(1)).ToString("00")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO") '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(dr("tb1_TCD")).ToString("00") '自治体情報
                    JBNWK(2, OUTCNT) = Integer.Parse(dr("tb1_HCD")).ToString("000") 'の報告書
                    JBNWK(3, OUTCNT) = tmp_Nen.ToString("yyyy") & _
                                       Val(dr("tb1_TCD")).ToString("00") & _
                                       tmp_Hcd & _
                                       iCMN : 'コードNo
                    ' Nine amounts fill columns 4 to 12, while JBC11FD49 writes only columns 3 to
                    ' 7.
                    JBNWK(4, OUTCNT) = dr("tb1_JB1014")
                    JBNWK(5, OUTCNT) = dr("tb1_JB1015")
                    JBNWK(6, OUTCNT) = dr("tb1_JB1016")
                    JBNWK(7, OUTCNT) = dr("tb1_JB1017")
                    JBNWK(8, OUTCNT) = dr("tb1_JB1018")
                    JBNWK(9, OUTCNT) = dr("tb1_JB1019")
                    JBNWK(10, OUTCNT) = dr("tb1_JB1040")
                    JBNWK(11, OUTCNT) = dr("tb1_JB1041")
                    JBNWK(12, OUTCNT) = dr("tb1_JB1042")

                Loop
            End If
            JBC12FD01 = True
        Catch ex As Exception
            Throw New Exception("JBC12FD01 " & ex.Message, ex)
        Finally
            'データベースをクローズする
            If Not dr Is Nothing Then dr.Dispose()
        End Try
    End Function
End Class
