' Collects rows from the JB05000 and JB05001 tables for one NENDO value and one TCD value into the
' shared work array JBNWK, then writes them to a Shift_JIS CSV file sorted by key. JB52FD01 starts
' a batch by setting OUTCNT to -1 and shrinking JBNWK to one column. JB52FD02, JB52FD03 and
' JB51FD06 never reset either, so they append one column per database row after whatever is
' already there, raising OUTCNT as they go. Each column gets a key in slot 3 built from the year,
' the two-digit TCD, a digit derived from HCD and a fixed suffix (01, 02, 03 or 06) naming the
' loader. JB51FD07 then turns slots 3 to 15 of columns 0 to OUTCNT into comma-separated lines,
' writes them ordered by that key, and adds the row count to JISCNT.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Appends one JBNWK column per JB05000 row whose NENDO equals pﾈﾝﾄﾞ and whose TCD equals
    ''' Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). Single quotes in the year are doubled before it is embedded in the SQL
    ''' text, and Val turns a non-numeric TCD argument into 0.
    ''' </summary>
    Public Function JB51FD06(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""

        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB0131 As tb1_JB0131"
        SQL += ", tb1.JB0132 As tb1_JB0132"
        SQL += ", tb1.JB0133 As tb1_JB0133"
        SQL += ", tb1.JB0135 As tb1_JB0135"
        SQL += ", tb1.JB0136 As tb1_JB0136"
        SQL += ", tb1.JB0137 As tb1_JB0137"
        SQL += ", tb1.JB0141 As tb1_JB0141"
        SQL += " from JB05000 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' Any failure below is rethrown with the method name prefixed, so a caller receives either
        ' True or an exception.
        JB51FD06 = False

        Try
            cmd = dbj.ExecuteSql2(SQL)

            If cmd.HasRows Then
                Do Until Not cmd.Read
                    ' NENDO is read as a Date; only its four-digit year goes into the key, while
                    ' slot 0 keeps the raw value.
                    Dim YY As Date = cmd("tb1_NENDO")

                    ' 2023/08/08 タスク3226・4677対応 -------------------- START
                    Dim SIHARAI As String =
                        If(cmd("tb1_HCD") = 0, 0,
                        If(cmd("tb1_HCD") = 999, 9,
                        If(cmd("tb1_HCD") = 888, 8, 0)))
                    ' 2023/08/08 タスク3226・4677対応 -------------------- END

                    Dim DIV As String = Integer.Parse(6).ToString("00")

                    ' By now SIHARAI holds 9 for HCD 999, 8 for HCD 888, and 0 for HCD 0 or any
                    ' other value, and DIV is the fixed suffix 06 that marks rows from JB05000.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each database row
                    ' becomes a column of 201 slots, and OUTCNT is always the index of the newest
                    ' column.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = cmd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(cmd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(cmd("tb1_HCD")).ToString("000")
                    ' Worked example: year 2023, TCD 13 and HCD 999 give "2023" & "13" & "9" &
                    ' "06" = "202313906"; TCD 5 would be padded to "05".
                    JBNWK(3, OUTCNT) = YY.ToString("yyyy") &
                                   (Val(cmd("tb1_TCD")).ToString("00")) &
                                   SIHARAI & DIV

                    ' Slots 4 to 10 take JB0131 to JB0141. Slots 11 to 15, which JB51FD07 also
                    ' writes out, are not set for these rows.
                    JBNWK(4, OUTCNT) = cmd("tb1_JB0131")
                    JBNWK(5, OUTCNT) = cmd("tb1_JB0132")
                    JBNWK(6, OUTCNT) = cmd("tb1_JB0133")

                    JBNWK(7, OUTCNT) = cmd("tb1_JB0135")
                    JBNWK(8, OUTCNT) = cmd("tb1_JB0136")
                    JBNWK(9, OUTCNT) = cmd("tb1_JB0137")

                    JBNWK(10, OUTCNT) = cmd("tb1_JB0141")

                Loop
            End If

        Catch ex As Exception
            ' The Finally block still disposes the reader before the wrapped exception leaves the
            ' method.
            Throw New Exception("JB51FD06 " & ex.Message, ex)
        Finally
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

        JB51FD06 = True

    End Function

    ''' <summary>
    ''' Writes every collected JBNWK column from 0 to OUTCNT to pPATH, one CSV line each, in
    ''' ascending order of the slot-3 key.
    ''' </summary>
    Public Function JB51FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' The key arrays and ary are cut back to a single empty entry, so nothing from an earlier
        ' call is carried into this file.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        Dim open As Boolean = False

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        JB51FD07 = False

        ' Code page 932 is Shift_JIS, and False makes the writer overwrite any existing file at
        ' pPATH. Because the writer is created before the Try, a failure to open the file escapes
        ' without the method-name prefix.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objCsv As IO.StreamWriter = New IO.StreamWriter(pPATH, False, enc)

        ' open lets Finally close the writer even when an exception interrupts the writing.
        open = True

        Try

            ' When OUTCNT is -1 this loop does not run, and ary keeps its single empty entry.
            For RI As Integer = 0 To OUTCNT

                ' SQL holds a CSV line here, not a query. It is the key followed by slots 4 to 15,
                ' thirteen fields in all, joined with commas and no quoting.
                SQL = ""
                SQL += JBNWK(3, RI)

                SQL += "," & JBNWK(4, RI)
                SQL += "," & JBNWK(5, RI)
                SQL += "," & JBNWK(6, RI)

                SQL += "," & JBNWK(7, RI)
                SQL += "," & JBNWK(8, RI)
                SQL += "," & JBNWK(9, RI)

                SQL += "," & JBNWK(10, RI)

                SQL += "," & JBNWK(11, RI)
                SQL += "," & JBNWK(12, RI)
                SQL += "," & JBNWK(13, RI)

                SQL += "," & JBNWK(14, RI)
                SQL += "," & JBNWK(15, RI)

                ' Each array grows to RI+1 entries, so index RI lines up with column RI of JBNWK.
                ReDim Preserve keys0(RI)
                ReDim Preserve keys1(RI)
                ReDim Preserve keys2(RI)
                ReDim Preserve keys3(RI)
                ReDim Preserve keys4(RI)
                ReDim Preserve keys5(RI)
                ReDim Preserve ary(RI)

                ' keys1 repeats the line's leading key and becomes the sort column.
                keys1(RI) = JBNWK(3, RI)

                ary(RI) = SQL

            Next

            '出力する値を追加していく

            'DataTableを作成
            Dim t As System.Data.DataTable = New System.Data.DataTable("wTable")

            ' Columns added without a type hold strings, so KEY1 is compared as text. The
            ' zero-padded parts keep text order equal to numeric order, e.g. 202305006 before
            ' 202313906.
            t.Columns.Add("DATA")
            t.Columns.Add("KEY1")
            t.Columns.Add("KEY2")
            t.Columns.Add("KEY3")
            t.Columns.Add("KEY4")

            For i = 0 To ary.Length - 1
                '行を追加
                t.Rows.Add(New Object() {ary(i), keys1(i), keys2(i), keys3(i), keys4(i)})
            Next

            t.AcceptChanges()

            Dim dv As System.Data.DataView = New System.Data.DataView(t)
            ' Within one year and TCD, the HCD digit outranks the loader suffix: 202313001 <
            ' 202313006 < 202313901.
            dv.Sort = "KEY1 ASC"

            ' Iterating the DataView rather than the table is what gives the sorted order.
            For Each drv As System.Data.DataRowView In dv
                objCsv.WriteLine(CNM_CUT(drv("DATA")))
            Next

            ''クローズする
            objCsv.Close()

        Catch ex As Exception

            ' Finally still runs after this, so the file is closed, and either deleted or counted
            ' into JISCNT, even when writing fails.
            Throw New Exception("JB51FD07 " & ex.Message, ex)

        Finally

            ' On the normal path the writer was already closed in the Try; closing a StreamWriter
            ' a second time has no further effect.
            If open = True Then
                'クローズする
                objCsv.Close()
            End If

            ' With nothing collected (OUTCNT -1), the file just created is removed. Otherwise
            ' OUTCNT+1 lines were written and that number is added to JISCNT, e.g. OUTCNT 4 adds
            ' 5.
            If OUTCNT = -1 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If

        End Try

        JB51FD07 = True

    End Function

    ''' <summary>
    ''' Starts a new batch, then appends one column per JB05001 row that matches the year, Val of
    ''' the TCD argument and DIV = pDIV. Rows get key suffix 01 and fill slots 4 to 11 from JB1011
    ''' to JB1019.
    ''' </summary>
    Public Function JB52FD01(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' These resets discard everything collected before. The other loaders never reset, so they
        ' append after this call.
        OUTCNT = -1
        ' Column 0 stays empty until the first row fills it; OUTCNT -1 tells JB51FD07 there are no
        ' rows yet.
        ReDim JBNWK(200, 0)

        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB1011 As tb1_JB1011"
        SQL += ", tb1.JB1012 As tb1_JB1012"
        SQL += ", tb1.JB1013 As tb1_JB1013"
        SQL += ", tb1.JB1015 As tb1_JB1015"
        SQL += ", tb1.JB1016 As tb1_JB1016"

        SQL += ", tb1.DIV As tb1_DIV"

        SQL += ", tb1.JB1017 As tb1_JB1017"
        SQL += ", tb1.JB1018 As tb1_JB1018"
        SQL += ", tb1.JB1019 As tb1_JB1019"

        SQL += " from JB05001 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' pDIV is an Integer, so it goes into the SQL as a bare number.
        SQL += "   and   tb1.DIV=" & pDIV

        JB52FD01 = False

        Try

            cmd = dbj.ExecuteSql2(SQL)

            If cmd.HasRows Then
                Do Until Not cmd.Read
                    Dim YY As Date = cmd("tb1_NENDO")

                    ' 2023/08/08 タスク3226・4677対応 -------------------- START
                    Dim SIHARAI As String =
                        If(cmd("tb1_HCD") = 0, 0,
                        If(cmd("tb1_HCD") = 999, 9,
                        If(cmd("tb1_HCD") = 888, 8, 0)))
                    ' 2023/08/08 タスク3226・4677対応 -------------------- END

                    Dim DIV As String = Integer.Parse(1).ToString("00")

                    ' SIHARAI follows the same HCD mapping as JB51FD06. The key suffix is fixed at
                    ' 01 whatever pDIV is, while the row's DIV column decides slots 9 and 10
                    ' below.
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = cmd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(cmd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(cmd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = YY.ToString("yyyy") &
                                   (Val(cmd("tb1_TCD")).ToString("00")) &
                                   SIHARAI & DIV

                    JBNWK(4, OUTCNT) = cmd("tb1_JB1011")
                    JBNWK(5, OUTCNT) = cmd("tb1_JB1012")
                    JBNWK(6, OUTCNT) = cmd("tb1_JB1013")

                    JBNWK(7, OUTCNT) = cmd("tb1_JB1015")
                    JBNWK(8, OUTCNT) = cmd("tb1_JB1016")

                    ' 6.1.8以降① 新設の場合を追加
                    If cmd("tb1_DIV") = 1 Or
                        cmd("tb1_DIV") = 4 Or
                        cmd("tb1_DIV") = 5 Or
                        cmd("tb1_DIV") = 6 Then
                        ' Slot 9 gets JB1017 only when the row's DIV is 1, 4, 5 or 6; any other
                        ' DIV, e.g. 2, stores 0.
                        JBNWK(9, OUTCNT) = cmd("tb1_JB1017")
                    Else
                        JBNWK(9, OUTCNT) = 0
                    End If

                    If cmd("tb1_DIV") = 1 Or
                           cmd("tb1_DIV") = 4 Then
                        ' Slot 10 is narrower: JB1018 only for DIV 1 or 4. A DIV 5 or 6 row
                        ' therefore keeps JB1017 in slot 9 but gets 0 in slot 10.
                        JBNWK(10, OUTCNT) = cmd("tb1_JB1018")
                    Else
                        JBNWK(10, OUTCNT) = 0
                    End If

                    ' Slot 11 is always filled, so these rows set slots 4 to 11 and leave 12 to 15
                    ' unset.
                    JBNWK(11, OUTCNT) = cmd("tb1_JB1019")
                Loop

            End If

        Catch ex As Exception
            Throw New Exception("JB52FD01 " & ex.Message, ex)
        Finally
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

        JB52FD01 = True

    End Function

    ''' <summary>
    ''' Reads JB1021 to JB1029 from JB05001 with key suffix 02. It does not reset OUTCNT or JBNWK,
    ''' so its rows land after those already collected.
    ''' </summary>
    Public Function JB52FD02(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB1021 As tb1_JB1021"
        SQL += ", tb1.JB1022 As tb1_JB1022"
        SQL += ", tb1.JB1023 As tb1_JB1023"
        SQL += ", tb1.JB1025 As tb1_JB1025"
        SQL += ", tb1.JB1026 As tb1_JB1026"

        SQL += ", tb1.DIV As tb1_DIV"

        SQL += ", tb1.JB1027 As tb1_JB1027"
        SQL += ", tb1.JB1028 As tb1_JB1028"
        SQL += ", tb1.JB1029 As tb1_JB1029"

        SQL += " from JB05001 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL += "   and   tb1.DIV=" & pDIV

        JB52FD02 = False

        Try
            cmd = dbj.ExecuteSql2(SQL)

            If cmd.HasRows Then
                Do Until Not cmd.Read
                    Dim YY As Date = cmd("tb1_NENDO")

                    ' 2023/08/08 タスク3226・4677対応 -------------------- START
                    Dim SIHARAI As String =
                        If(cmd("tb1_HCD") = 0, 0,
                        If(cmd("tb1_HCD") = 999, 9,
                        If(cmd("tb1_HCD") = 888, 8, 0)))
                    ' 2023/08/08 タスク3226・4677対応 -------------------- END

                    Dim DIV As String = Integer.Parse(2).ToString("00")

                    ' Suffix 02 makes a row with the same year, TCD and HCD digit sort directly
                    ' after the matching JB52FD01 row in JB51FD07's output.
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = cmd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(cmd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(cmd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = YY.ToString("yyyy") &
                                   (Val(cmd("tb1_TCD")).ToString("00")) &
                                   SIHARAI & DIV

                    JBNWK(4, OUTCNT) = cmd("tb1_JB1021")
                    JBNWK(5, OUTCNT) = cmd("tb1_JB1022")
                    JBNWK(6, OUTCNT) = cmd("tb1_JB1023")

                    JBNWK(7, OUTCNT) = cmd("tb1_JB1025")
                    JBNWK(8, OUTCNT) = cmd("tb1_JB1026")

                    ' 6.1.8以降① 新設の場合を追加
                    If cmd("tb1_DIV") = 1 Or
                        cmd("tb1_DIV") = 4 Or
                        cmd("tb1_DIV") = 5 Or
                        cmd("tb1_DIV") = 6 Then
                        ' Same DIV rule as JB52FD01: JB1027 is kept for DIV 1, 4, 5 or 6, and
                        ' JB1028 in slot 10 only for DIV 1 or 4; other DIVs store 0.
                        JBNWK(9, OUTCNT) = cmd("tb1_JB1027")
                    Else
                        JBNWK(9, OUTCNT) = 0
                    End If

                    If cmd("tb1_DIV") = 1 Or
                           cmd("tb1_DIV") = 4 Then
                        JBNWK(10, OUTCNT) = cmd("tb1_JB1028")
                    Else
                        JBNWK(10, OUTCNT) = 0
                    End If

                    JBNWK(11, OUTCNT) = cmd("tb1_JB1029")
                Loop

            End If

        Catch ex As Exception
            Throw New Exception("JB52FD02 " & ex.Message, ex)
        Finally
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

        JB52FD02 = True

    End Function

    ''' <summary>
    ''' Reads JB1031 to JB1039 from JB05001 with key suffix 03, appending after rows already
    ''' collected without resetting OUTCNT or JBNWK.
    ''' </summary>
    Public Function JB52FD03(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB1031 As tb1_JB1031"
        SQL += ", tb1.JB1032 As tb1_JB1032"
        SQL += ", tb1.JB1033 As tb1_JB1033"
        SQL += ", tb1.JB1035 As tb1_JB1035"
        SQL += ", tb1.JB1036 As tb1_JB1036"

        SQL += ", tb1.DIV As tb1_DIV"

        SQL += ", tb1.JB1037 As tb1_JB1037"
        SQL += ", tb1.JB1038 As tb1_JB1038"
        SQL += ", tb1.JB1039 As tb1_JB1039"

        SQL += " from JB05001 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL += "   and   tb1.DIV=" & pDIV

        JB52FD03 = False

        Try
            cmd = dbj.ExecuteSql2(SQL)

            If cmd.HasRows Then
                Do Until Not cmd.Read
                    Dim YY As Date = cmd("tb1_NENDO")

                    ' 2023/08/08 タスク3226・4677対応 -------------------- START
                    Dim SIHARAI As String =
                        If(cmd("tb1_HCD") = 0, 0,
                        If(cmd("tb1_HCD") = 999, 9,
                        If(cmd("tb1_HCD") = 888, 8, 0)))
                    ' 2023/08/08 タスク3226・4677対応 -------------------- END

                    Dim DIV As String = Integer.Parse(3).ToString("00")

                    ' Suffix 03 places these rows after the 01 and 02 rows, and before the 06 rows
                    ' from JB51FD06, that share the same year, TCD and HCD digit.
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = cmd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(cmd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(cmd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = YY.ToString("yyyy") &
                                   (Val(cmd("tb1_TCD")).ToString("00")) &
                                   SIHARAI & DIV

                    JBNWK(4, OUTCNT) = cmd("tb1_JB1031")
                    JBNWK(5, OUTCNT) = cmd("tb1_JB1032")
                    JBNWK(6, OUTCNT) = cmd("tb1_JB1033")

                    JBNWK(7, OUTCNT) = cmd("tb1_JB1035")
                    JBNWK(8, OUTCNT) = cmd("tb1_JB1036")

                    ' 6.1.8以降① 新設の場合を追加
                    If cmd("tb1_DIV") = 1 Or
                        cmd("tb1_DIV") = 4 Or
                        cmd("tb1_DIV") = 5 Or
                        cmd("tb1_DIV") = 6 Then
                        ' DIV 1, 4, 5 or 6 keep JB1037 in slot 9, and slot 10 keeps JB1038 only
                        ' for DIV 1 or 4; other DIVs store 0 in each.
                        JBNWK(9, OUTCNT) = cmd("tb1_JB1037")
                    Else
                        JBNWK(9, OUTCNT) = 0
                    End If

                    If cmd("tb1_DIV") = 1 Or
                           cmd("tb1_DIV") = 4 Then
                        JBNWK(10, OUTCNT) = cmd("tb1_JB1038")
                    Else
                        JBNWK(10, OUTCNT) = 0
                    End If

                    JBNWK(11, OUTCNT) = cmd("tb1_JB1039")
                Loop

            End If

        Catch ex As Exception
            Throw New Exception("JB52FD03 " & ex.Message, ex)
        Finally
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

        JB52FD03 = True

    End Function

End Class
