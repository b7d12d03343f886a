' Reads rows for one NENDO and TCD from ODBC tables through dbj and writes them as comma-separated
' lines in Shift_JIS (code page 932). JB52FD37 and JB52FD38 write no file themselves. Each appends
' its rows to the shared JBNWK buffer and advances the shared OUTCNT, and JB52FD39 later writes
' columns 0 to OUTCNT of that buffer sorted by key, so the fill calls must run first. JB53FD01 and
' JB53FD02 query and write directly, resetting OUTCNT to a plain line count. The file writers add
' their line count to the shared JISCNT, and each method rethrows any failure with its own name
' prefixed.
Imports System.Data.Odbc
Imports System.Math
Imports System
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    'ファイル作成用

    '集計用

    'CSV取込件数用

    Public Function JB52FD37(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Appends each JB050012 row matching NENDO, TCD and DIV to JBNWK as one more column, so
        ' rows from repeated calls accumulate instead of replacing earlier ones. The result is
        ' True whenever no exception escapes, including when nothing matched; failures are
        ' rethrown, never reported as False.
        Dim dr As OdbcDataReader = Nothing
        Dim wSql As String = ""

        wSql = "Select "
        wSql = wSql & " tb1.NENDO As tb1_NENDO"
        wSql = wSql & ", tb1.TCD As tb1_TCD"
        wSql = wSql & ", tb1.HCD As tb1_HCD"
        '---JB1171---()
        wSql = wSql & ", tb1.JB1171 As tb1_JB1171"
        '---JB1172---()
        wSql = wSql & ", tb1.JB1172 As tb1_JB1172"
        '---JB1173---()
        wSql = wSql & ", tb1.JB1173 As tb1_JB1173"
        '---JB1175---()
        wSql = wSql & ", tb1.JB1175 As tb1_JB1175"
        '---JB1176---()
        wSql = wSql & ", tb1.JB1176 As tb1_JB1176"
        '---JB1177---()
        wSql = wSql & ", tb1.JB1177 As tb1_JB1177"
        '---JB1178---()
        wSql = wSql & ", tb1.JB1178 As tb1_JB1178"
        '---JB1180---()
        wSql = wSql & ", tb1.JB1180 As tb1_JB1180"
        '---JB1179---()
        wSql = wSql & ", tb1.JB1179 As tb1_JB1179"
        wSql = wSql & " from JB050012 As tb1 "
        ' The NENDO text is quoted with any single quote doubled. TCD goes through Val, so leading
        ' digits are kept and text without them becomes 0 ("13" gives 13, "abc" gives 0). DIV is
        ' an Integer and is inserted as is.
        wSql = wSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                      "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                      "  and   tb1.DIV=" & pDIV


        Try
            JB52FD37 = False

            ' The reader returned by dbj.ExecuteSql2 is disposed in the Finally block whether the
            ' loop completes or throws.
            dr = dbj.ExecuteSql2(wSql)

            Dim dt0 As DateTime = Nothing
            Dim wHCD As String = ""
            Dim wHMB As String = ""

            If dr.HasRows Then
                Do While dr.Read
                    dt0 = dr("tb1_NENDO")

                    ' HCD 999 maps to the digit 9 and 888 to 8; 0 and every other value map to 0,
                    ' so in the key HCD 0 and any unlisted code look alike.
                    wHCD = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    ' A fixed two-digit suffix "17" marks rows from this method in the key;
                    ' JB52FD38 uses "18".
                    wHMB = Int32.Parse(17).ToString("00")

                    ' OUTCNT is incremented before use, so it holds the index of the last filled
                    ' column; starting from -1, the first row lands in column 0, where JB52FD39
                    ' begins reading.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so rows are stored as
                    ' columns while the first dimension stays at slots 0 to 200, of which 0 to 12
                    ' are filled.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000")

                    ' Slot 3 is the key JB52FD39 sorts by: four-digit year, two-digit TCD, the HCD
                    ' digit and the suffix. NENDO 2023-04-01, TCD 5 and HCD 999 give "2023" & "05"
                    ' & "9" & "17" = "202305917". Slots 4 to 12 keep the select order, with JB1180
                    ' before JB1179.
                    JBNWK(3, OUTCNT) = dt0.ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & wHCD & wHMB
                    '---JB1171---
                    JBNWK(4, OUTCNT) = dr("tb1_JB1171")
                    '---JB1172---
                    JBNWK(5, OUTCNT) = dr("tb1_JB1172")
                    '---JB1173---
                    JBNWK(6, OUTCNT) = dr("tb1_JB1173")
                    '---JB1175---
                    JBNWK(7, OUTCNT) = dr("tb1_JB1175")
                    '---JB1176---
                    JBNWK(8, OUTCNT) = dr("tb1_JB1176")
                    '---JB1177---
                    JBNWK(9, OUTCNT) = dr("tb1_JB1177")
                    '---JB1178---
                    JBNWK(10, OUTCNT) = dr("tb1_JB1178")
                    '---JB1180---
                    JBNWK(11, OUTCNT) = dr("tb1_JB1180")
                    '---JB1179---
                    JBNWK(12, OUTCNT) = dr("tb1_JB1179")
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception; only the message gains the
            ' method name.
            Throw New Exception("JB52FD37 " & ex.Message, ex)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        JB52FD37 = True

    End Function


    ''' <summary>
    ''' Follows the same steps as JB52FD37, but on the JB1281 to JB1290 columns. Their values go
    ''' into the same slots 4 to 12, so JB52FD39 writes both sets as one table, told apart only by
    ''' the key suffix.
    ''' </summary>
    Public Function JB52FD38(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim wSql As String = ""

        wSql = "Select "
        wSql = wSql & " tb1.NENDO As tb1_NENDO"
        wSql = wSql & ", tb1.TCD As tb1_TCD"
        wSql = wSql & ", tb1.HCD As tb1_HCD"
        '---JB1281---()
        wSql = wSql & ", tb1.JB1281 As tb1_JB1281"
        '---JB1282---()
        wSql = wSql & ", tb1.JB1282 As tb1_JB1282"
        '---JB1283---()
        wSql = wSql & ", tb1.JB1283 As tb1_JB1283"
        '---JB1285---()
        wSql = wSql & ", tb1.JB1285 As tb1_JB1285"
        '---JB1286---()
        wSql = wSql & ", tb1.JB1286 As tb1_JB1286"
        '---JB1287---()
        wSql = wSql & ", tb1.JB1287 As tb1_JB1287"
        '---JB1288---()
        wSql = wSql & ", tb1.JB1288 As tb1_JB1288"
        '---JB1290---()
        wSql = wSql & ", tb1.JB1290 As tb1_JB1290"
        '---JB1289---()
        wSql = wSql & ", tb1.JB1289 As tb1_JB1289"
        wSql = wSql & " from JB050012 As tb1 "
        wSql = wSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                      "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                      "  and   tb1.DIV=" & pDIV


        Try
            JB52FD38 = False

            dr = dbj.ExecuteSql2(wSql)

            Dim dt0 As DateTime = Nothing
            Dim wHCD As String = ""
            Dim wHMB As String = ""

            If dr.HasRows Then
                Do While dr.Read
                    dt0 = dr("tb1_NENDO")

                    wHCD = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    ' Because the suffix is the last part of the key, "18" rows follow the "17"
                    ' rows only when year, TCD and HCD digit are equal. "202305018" still sorts
                    ' before "202305917".
                    wHMB = Int32.Parse(18).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000")

                    JBNWK(3, OUTCNT) = dt0.ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & wHCD & wHMB
                    '---JB1281---
                    JBNWK(4, OUTCNT) = dr("tb1_JB1281")
                    '---JB1282---
                    JBNWK(5, OUTCNT) = dr("tb1_JB1282")
                    '---JB1283---
                    JBNWK(6, OUTCNT) = dr("tb1_JB1283")
                    '---JB1285---
                    JBNWK(7, OUTCNT) = dr("tb1_JB1285")
                    '---JB1286---
                    JBNWK(8, OUTCNT) = dr("tb1_JB1286")
                    '---JB1287---
                    JBNWK(9, OUTCNT) = dr("tb1_JB1287")
                    '---JB1288---
                    JBNWK(10, OUTCNT) = dr("tb1_JB1288")
                    '---JB1290---
                    JBNWK(11, OUTCNT) = dr("tb1_JB1290")
                    '---JB1289---
                    JBNWK(12, OUTCNT) = dr("tb1_JB1289")
                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JB52FD38 " & ex.Message, ex)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        JB52FD38 = True

    End Function


    ''' <summary>
    ''' Writes the buffered JBNWK columns 0 to OUTCNT to pPATH as lines ordered by their slot-3 key,
    ''' then adds the row count to JISCNT or deletes the file when nothing was buffered.
    ''' </summary>
    Public Function JB52FD39(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim wSql As String = ""

        ' Resetting the arrays to one empty element discards entries from an earlier call. When
        ' OUTCNT is -1, that single empty element is the only row the table receives.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        Dim file_flg As Boolean = False

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        JB52FD39 = False

        ' Code page 932 is Shift_JIS; all three file-writing methods here use it.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' An append flag of False overwrites any existing file at pPATH.
        Dim writer As StreamWriter = New StreamWriter(pPATH, False, enc)
        file_flg = True

        Try
            '年度単位、都道府県単位で JB52FD39
            For ix As Integer = 0 To OUTCNT
                wSql = ""
                ' Although the variable is named wSql, it holds a CSV line: the key, then slots 4
                ' to 12 joined by commas, with no quoting.
                wSql = wSql & JBNWK(3, ix)
                '---JB1171---
                wSql = wSql & "," & JBNWK(4, ix)
                '---JB1172---
                wSql = wSql & "," & JBNWK(5, ix)
                '---JB1173---
                wSql = wSql & "," & JBNWK(6, ix)
                '---JB1175---
                wSql = wSql & "," & JBNWK(7, ix)
                '---JB1176---
                wSql = wSql & "," & JBNWK(8, ix)
                '---JB1177---
                wSql = wSql & "," & JBNWK(9, ix)
                '---JB1178---
                wSql = wSql & "," & JBNWK(10, ix)
                '---JB1180---
                wSql = wSql & "," & JBNWK(11, ix)
                '---JB1179---
                wSql = wSql & "," & JBNWK(12, ix)

                ReDim Preserve keys0(ix)
                ReDim Preserve keys1(ix)
                ReDim Preserve keys2(ix)
                ReDim Preserve keys3(ix)
                ReDim Preserve keys4(ix)
                ReDim Preserve keys5(ix)
                ReDim Preserve ary(ix)

                ' Only keys1 gets a value. The other key arrays are resized just so their lengths
                ' match ary, and entries after index 0 stay Nothing.
                keys1(ix) = JBNWK(3, ix)

                ary(ix) = wSql

            Next

            'データの入れ物となるTableを作成
            Dim dt As New System.Data.DataTable("wTable")

            'TableにColumnを作成
            '保管用(20)
            dt.Columns.Add("DATA")
            'KEY(7)
            dt.Columns.Add("KEY1")
            dt.Columns.Add("KEY2")
            dt.Columns.Add("KEY3")
            dt.Columns.Add("KEY4")

            'データを追加する
            For ix As Integer = 0 To ary.Length - 1
                ' ary has OUTCNT + 1 entries after the loop above (one when OUTCNT is -1), and the
                ' key arrays have the same length, so every index read here exists.
                dt.Rows.Add(
            ary(ix), keys1(ix), keys2(ix), keys3(ix), keys4(ix)
            )
            Next
            dt.AcceptChanges()


            'Viewの作成
            Dim view As New DataView(dt)

            '並び替えの設定 Sort = "列名　昇順/降順指定子, 列名　'列名 ASC, 列名 DESC',Sort = 'Year DESC, Revenue ASC'
            view.Sort = "KEY1 ASC"

            'レコードの表示
            For Each drView As DataRowView In view
                writer.WriteLine(CNM_CUT(drView.Item("DATA")))
            Next

            writer.Close()

        Catch ex As Exception

            Throw New Exception("JB52FD39 " & ex.Message, ex)
        Finally
            ' Finally also runs when an exception is rethrown, so the close, the empty-file
            ' deletion and the JISCNT update happen on failure too.
            If file_flg = True Then
                writer.Close()
            End If
            ' OUTCNT = -1 means no row was buffered, and the file created above is removed.
            ' Otherwise OUTCNT + 1, the row count, is added to JISCNT.
            If OUTCNT = -1 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

        JB52FD39 = True
    End Function


    Public Function JB53FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one line per JB05031 row for the given NENDO and TCD straight to pPATH, in NENDO,
        ' TCD, JB0002 order, replacing any existing file. OUTCNT is reset to 0 and here counts
        ' written lines, so any JBNWK column index it held is lost.
        Dim dr As OdbcDataReader = Nothing
        Dim wSql As String = ""
        Dim wLine As String = ""
        Dim file_flg As Boolean = False
        Dim file_flg2 As Boolean = False

        wSql = "select "
        wSql = wSql & " tb1.NENDO As tb1_NENDO"
        wSql = wSql & ",tb1.TCD As tb1_TCD"
        wSql = wSql & ",tb1.JB0002 As tb1_JB0002"
        wSql = wSql & ",tb1.JB0010 As tb1_JB0010"
        wSql = wSql & ",tb1.JB0011 As tb1_JB0011"
        wSql = wSql & ",tb1.JB0012 As tb1_JB0012"
        wSql = wSql & ",tb1.JB0013 As tb1_JB0013"
        wSql = wSql & ",tb1.JB0014 As tb1_JB0014"
        wSql = wSql & " from JB05031 As tb1 "
        wSql = wSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                      "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        wSql = wSql & " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        JB53FD01 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As StreamWriter = New StreamWriter(pPATH, False, enc)
        file_flg = True
        Try
            Dim dt0 As DateTime = Nothing
            Dim wHCD As String = ""
            Dim wNENDO As String = ""
            Dim wTCD As String = ""

            OUTCNT = 0

            dr = dbj.ExecuteSql2(wSql)

            If dr.HasRows Then
                Do While dr.Read

                    dt0 = dr("tb1_NENDO")
                    wNENDO = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    wTCD = Val(dr("tb1_TCD")).ToString("00")
                    wHCD = dr("tb1_JB0002")

                    wLine = ""
                    ' The key is the four-digit year, two-digit TCD and three-digit JB0002: NENDO
                    ' 2023-04-01, TCD 13 and JB0002 7 give "202313007". NENDO is turned to text
                    ' and parsed again, so it must be a form DateTime.Parse accepts. The four
                    ' numeric fields after JB0010 pass through Val and are written as plain
                    ' numbers.
                    wLine = wLine & DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_JB0002")).ToString("000")

                    '---JB0010---
                    If Not IsDBNull(dr("tb1_JB0010")) Then
                        If dr("tb1_JB0010") <> "" Then
                            wLine = wLine & ",""" & dr("tb1_JB0010") & """"
                        Else
                            wLine = wLine & ","
                        End If
                    Else
                        wLine = wLine & ","
                    End If
                    '---JB0011---
                    wLine = wLine & "," & Val(dr("tb1_JB0011"))
                    '---JB0012---
                    wLine = wLine & "," & Val(dr("tb1_JB0012"))
                    '---JB0013---
                    wLine = wLine & "," & Val(dr("tb1_JB0013"))
                    '---JB0014---
                    wLine = wLine & "," & Val(dr("tb1_JB0014"))


                    'データを出力する
                    writer.WriteLine(CNM_CUT(wLine))
                    ' The Finally block uses a count of 0 to decide that the file is empty.
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            writer.Close()
            ' Clearing file_flg after a successful close stops the Finally block from closing
            ' again; it stays True only when something above throws.
            file_flg = False

        Catch ex As Exception
            Throw New Exception("JB53FD01 " & ex.Message, ex)
        Finally
            If file_flg = True Then
                writer.Close()
            End If
            ' file_flg2 is never set in this method, so a run that wrote no line deletes the file
            ' it just created. Otherwise the line count is added to JISCNT.
            If file_flg2 = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try


        JB53FD01 = True
    End Function
    ''' <summary>
    ''' Appends one line per pairing of a JB05032 row with a 番号表 row whose NO is 3. Opening pPATH
    ''' with append True means that, after JB53FD01 on the same path, these lines follow its
    ''' JB0002-keyed ones, and a missing file is created.
    ''' </summary>
    Public Function JB53FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim wSql As String = ""
        Dim wLine As String = ""
        Dim file_flg As Boolean = False
        Dim file_flg2 As Boolean = False

        wSql = "select "
        wSql = wSql & " tb1.NENDO As tb1_NENDO"
        wSql = wSql & ",tb1.TCD As tb1_TCD"
        wSql = wSql & ",tb1.JB001101 As tb1_JB001101"
        wSql = wSql & ",tb1.JB001102 As tb1_JB001102"
        wSql = wSql & ",tb1.JB001103 As tb1_JB001103"
        wSql = wSql & ",tb1.JB001201 As tb1_JB001201"
        wSql = wSql & ",tb1.JB001202 As tb1_JB001202"
        wSql = wSql & ",tb1.JB001203 As tb1_JB001203"
        wSql = wSql & ",tb1.JB001301 As tb1_JB001301"
        wSql = wSql & ",tb1.JB001302 As tb1_JB001302"
        wSql = wSql & ",tb1.JB001303 As tb1_JB001303"
        wSql = wSql & ",tb1.JB001401 As tb1_JB001401"
        wSql = wSql & ",tb1.JB001402 As tb1_JB001402"
        wSql = wSql & ",tb1.JB001403 As tb1_JB001403"
        wSql = wSql & ",tb2.NO As tb2_NO"
        wSql = wSql & " from JB05032 As tb1 "
        wSql = wSql & ",番号表 As tb2"
        ' No condition links 番号表 to tb1, so each tb1 row is repeated once for every 番号表 row whose
        ' NO is 3.
        wSql = wSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                      "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                      "   and   tb2.NO=3 "

        wSql = wSql & " ORDER BY NENDO ASC , TCD ASC , NO ASC "

        JB53FD02 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As StreamWriter = New StreamWriter(pPATH, True, enc)
        file_flg = True
        ' file_flg2 keeps the Finally block from deleting the file, since it may already hold
        ' lines from an earlier writer even when this query returns nothing.
        file_flg2 = True
        Try
            Dim dt0 As DateTime = Nothing
            Dim wHCD As String = ""
            Dim wNENDO As String = ""
            Dim wTCD As String = ""

            OUTCNT = 0

            dr = dbj.ExecuteSql2(wSql)

            If dr.HasRows Then
                Do While dr.Read

                    dt0 = dr("tb1_NENDO")
                    wNENDO = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    wTCD = Val(dr("tb1_TCD")).ToString("00")
                    ' tb2_NO also picks the column names read below. NO 3, formatted as "03",
                    ' turns "tb1_JB0011" into "tb1_JB001103", so of the twelve JB00 columns
                    ' selected only the four ending in 03 are read.
                    wHCD = dr("tb2_NO")
                    Dim B As String = CStr(999)

                    wLine = ""
                    ' The key ends in a fixed 999 instead of a table value: NENDO 2023-04-01 and
                    ' TCD 13 give "202313999".
                    wLine = wLine & DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(999).ToString("000")

                    '99907は空文字列
                    wLine = wLine & "," & ""

                    '---JB0011---
                    wLine = wLine & "," & Val(dr("tb1_JB0011" & Int32.Parse(dr("tb2_NO")).ToString("00")))
                    '---JB0012---
                    wLine = wLine & "," & Val(dr("tb1_JB0012" & Int32.Parse(dr("tb2_NO")).ToString("00")))
                    '---JB0013---
                    wLine = wLine & "," & Val(dr("tb1_JB0013" & Int32.Parse(dr("tb2_NO")).ToString("00")))
                    '---JB0014---
                    wLine = wLine & "," & Val(dr("tb1_JB0014" & Int32.Parse(dr("tb2_NO")).ToString("00")))


                    'データを出力する
                    writer.WriteLine(CNM_CUT(wLine))
                    ' Counts lines written here; the count is added to JISCNT in Finally.
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            writer.Close()
            file_flg = False

        Catch ex As Exception
            Throw New Exception("JB53FD02 " & ex.Message, ex)
        Finally
            If file_flg = True Then
                writer.Close()
            End If
            ' With file_flg2 True this test is always false, so the else branch runs and adds this
            ' call's count to JISCNT, even when the count is 0.
            If file_flg2 = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try


        JB53FD02 = True
    End Function

End Class
