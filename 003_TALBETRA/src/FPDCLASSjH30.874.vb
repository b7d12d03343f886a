' Loads one group of nine columns from a yearly table, filtered by year, a numeric code and a
' division, and appends each matching row as a new column of the shared two-dimensional work array
' JBNWK, advancing the shared counter OUTCNT. The five methods differ in three ways: which nine
' columns they read, the fixed two-digit suffix on the key they build ("07" through "11"), and the
' table (the last reads JB050012, the others JB05001). Each call appends after whatever earlier
' calls left, so rows accumulate in call order and the caller decides when OUTCNT and JBNWK start
' afresh. Any failure is rethrown with the method name prefixed.
Partial Public Class FPDCLASSjH30
    '-----------------------------
    Public Function JB52FD27(pDIV As Integer,
                              pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reads JB1071 to JB1080, without JB1074, for the given year, code and division. It
        ' appends one JBNWK column per row and returns True when it finishes; failures leave by
        ' exception, not by a False result.
        Dim readOdbcTable As Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        'DBからデータを取り込む。
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB1071 As tb1_JB1071"
        strSQL &= ", tb1.JB1072 As tb1_JB1072"
        strSQL &= ", tb1.JB1073 As tb1_JB1073"
        strSQL &= ", tb1.JB1075 As tb1_JB1075"
        strSQL &= ", tb1.JB1076 As tb1_JB1076"
        strSQL &= ", tb1.JB1077 As tb1_JB1077"
        strSQL &= ", tb1.JB1078 As tb1_JB1078"
        strSQL &= ", tb1.JB1080 As tb1_JB1080"
        strSQL &= ", tb1.JB1079 As tb1_JB1079"
        strSQL &= " from JB05001 As tb1 "
        ' The year is quoted with any single quote doubled. The code goes through Val, so "13"
        ' becomes 13 and non-numeric text becomes 0. The division is inserted as its integer
        ' digits.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  "   and   tb1.DIV=" & pDIV
        JB52FD27 = False
        ' If ExecuteSql2 throws, readOdbcTable is still Nothing, which is why the Finally checks
        ' it before calling Dispose.
        Try
            'データテーブル作成
            readOdbcTable = dbj.ExecuteSql2(strSQL)
            'テーブル存在チェック
            If readOdbcTable.HasRows Then
                ' With no rows the HasRows test skips this loop, so nothing is appended and OUTCNT
                ' is unchanged. For each row, NENDO is converted implicitly to a Date so that only
                ' its four-digit year feeds the key; a value that cannot convert throws and is
                ' rewrapped by the Catch.
                While readOdbcTable.Read
                    '指定年度の年号
                    Dim TSNEN As Date = readOdbcTable.Item("tb1_NENDO")
                    Dim HCD3 As String
                    ' HCD collapses to one key digit: 999 gives "9", 888 gives "8", and 0 or any
                    ' other code gives "0". The Integer assigned is kept in its string form.
                    If readOdbcTable.Item("tb1_HCD") = 0 Then
                        HCD3 = 0
                    ElseIf readOdbcTable.Item("tb1_HCD") = 999 Then
                        HCD3 = 9
                    ElseIf readOdbcTable.Item("tb1_HCD") = 888 Then
                        HCD3 = 8
                    Else
                        HCD3 = 0
                    End If
                    ' Integer.Parse on 7 yields 7, formatted "07". This suffix keeps keys built
                    ' here apart from those of the sibling methods, which use "08" to "11".
                    Dim SRBNJ As String = Integer.Parse(7).ToString("00")
                    ' OUTCNT is incremented before storing, so each row fills the column numbered
                    ' by the new count; starting from 0, the first row lands in column 1.
                    OUTCNT = OUTCNT + 1
                    'ワーク配列に格納
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = readOdbcTable.Item("tb1_NENDO")
                    ' The field's string form is parsed and padded with "00", so 5 becomes "05"
                    ' while 123 stays "123". HCD on the next line is padded to three digits the
                    ' same way.
                    JBNWK(1, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_HCD")).ToString("000")
                    ' The key joins the four-digit year, the two-digit code, the HCD digit and the
                    ' suffix. With TCD 5 and HCD 999 it is the year followed by "05907".
                    JBNWK(3, OUTCNT) = TSNEN.ToString("yyyy") & Val(readOdbcTable.Item("tb1_TCD")).ToString("00") & HCD3 & SRBNJ
                    ' Slots 4 to 12 take the nine columns in SELECT order, so JB1080 goes to slot
                    ' 11 and JB1079 to slot 12.
                    JBNWK(4, OUTCNT) = readOdbcTable.Item("tb1_JB1071")
                    JBNWK(5, OUTCNT) = readOdbcTable.Item("tb1_JB1072")
                    JBNWK(6, OUTCNT) = readOdbcTable.Item("tb1_JB1073")
                    JBNWK(7, OUTCNT) = readOdbcTable.Item("tb1_JB1075")
                    JBNWK(8, OUTCNT) = readOdbcTable.Item("tb1_JB1076")
                    JBNWK(9, OUTCNT) = readOdbcTable.Item("tb1_JB1077")
                    JBNWK(10, OUTCNT) = readOdbcTable.Item("tb1_JB1078")
                    JBNWK(11, OUTCNT) = readOdbcTable.Item("tb1_JB1080")
                    JBNWK(12, OUTCNT) = readOdbcTable.Item("tb1_JB1079")
                End While
            End If
        Catch ex As Exception
            ' The message gains the method name and the original exception is kept as inner, so a
            ' caller can tell which loader failed.
            Throw New Exception("JB52FD27 " + ex.Message, ex)
        Finally
            If readOdbcTable IsNot Nothing Then
                ' Runs on success and on failure, releasing the reader before the method returns
                ' or the exception propagates.
                readOdbcTable.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including when no rows matched.
        JB52FD27 = True
    End Function
    '-----------------------------
    Public Function JB52FD28(pDIV As Integer,
                              pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as JB52FD27, over JB1081 to JB1090 without JB1084 of JB05001, with suffix
        ' "08". New columns follow any that earlier calls appended.
        Dim readOdbcTable As Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        'DBからデータを取り込む。
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB1081 As tb1_JB1081"
        strSQL &= ", tb1.JB1082 As tb1_JB1082"
        strSQL &= ", tb1.JB1083 As tb1_JB1083"
        strSQL &= ", tb1.JB1085 As tb1_JB1085"
        strSQL &= ", tb1.JB1086 As tb1_JB1086"
        strSQL &= ", tb1.JB1087 As tb1_JB1087"
        strSQL &= ", tb1.JB1088 As tb1_JB1088"
        strSQL &= ", tb1.JB1090 As tb1_JB1090"
        strSQL &= ", tb1.JB1089 As tb1_JB1089"
        strSQL &= " from JB05001 As tb1 "
        ' The filter is built exactly as in JB52FD27, so the same arguments select the same rows
        ' and only the column group differs.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  "   and   tb1.DIV=" & pDIV
        JB52FD28 = False
        Try
            'データテーブル作成
            readOdbcTable = dbj.ExecuteSql2(strSQL)
            'テーブル存在チェック
            If readOdbcTable.HasRows Then
                ' No rows means no loop, no change to OUTCNT, and still a True result.
                While readOdbcTable.Read
                    '指定年度の年号
                    Dim TSNEN As Date = readOdbcTable.Item("tb1_NENDO")
                    Dim HCD3 As String
                    ' 999 maps to "9" and 888 to "8"; everything else, 0 included, maps to "0".
                    If readOdbcTable.Item("tb1_HCD") = 0 Then
                        HCD3 = 0
                    ElseIf readOdbcTable.Item("tb1_HCD") = 999 Then
                        HCD3 = 9
                    ElseIf readOdbcTable.Item("tb1_HCD") = 888 Then
                        HCD3 = 8
                    Else
                        HCD3 = 0
                    End If
                    ' With suffix "08", TCD 13 and HCD 888 give a key ending "13808".
                    Dim SRBNJ As String = Integer.Parse(8).ToString("00")

                    ' This shares the counter with the other loaders, so the column index
                    ' continues from wherever the last call stopped.
                    OUTCNT = OUTCNT + 1
                    'ワーク配列に格納
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = readOdbcTable.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = TSNEN.ToString("yyyy") & Val(readOdbcTable.Item("tb1_TCD")).ToString("00") & HCD3 & SRBNJ
                    ' JB1090 lands in slot 11 ahead of JB1089 in slot 12, following the SELECT
                    ' order.
                    JBNWK(4, OUTCNT) = readOdbcTable.Item("tb1_JB1081")
                    JBNWK(5, OUTCNT) = readOdbcTable.Item("tb1_JB1082")
                    JBNWK(6, OUTCNT) = readOdbcTable.Item("tb1_JB1083")
                    JBNWK(7, OUTCNT) = readOdbcTable.Item("tb1_JB1085")
                    JBNWK(8, OUTCNT) = readOdbcTable.Item("tb1_JB1086")
                    JBNWK(9, OUTCNT) = readOdbcTable.Item("tb1_JB1087")
                    JBNWK(10, OUTCNT) = readOdbcTable.Item("tb1_JB1088")
                    JBNWK(11, OUTCNT) = readOdbcTable.Item("tb1_JB1090")
                    JBNWK(12, OUTCNT) = readOdbcTable.Item("tb1_JB1089")
                End While
            End If
        Catch ex As Exception
            ' The prefix names this method, and the inner exception keeps the original cause.
            Throw New Exception("JB52FD28 " + ex.Message, ex)
        Finally
            If readOdbcTable IsNot Nothing Then
                readOdbcTable.Dispose()
            End If
        End Try

        ' The result is True only after the reader has been disposed without error.
        JB52FD28 = True
    End Function
    '-----------------------------
    Public Function JB52FD29(pDIV As Integer,
                              pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow again, over JB1091 to JB1100 without JB1094 of JB05001, with suffix "09".
        Dim readOdbcTable As Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        'DBからデータを取り込む。
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB1091 As tb1_JB1091"
        strSQL &= ", tb1.JB1092 As tb1_JB1092"
        strSQL &= ", tb1.JB1093 As tb1_JB1093"
        strSQL &= ", tb1.JB1095 As tb1_JB1095"
        strSQL &= ", tb1.JB1096 As tb1_JB1096"
        strSQL &= ", tb1.JB1097 As tb1_JB1097"
        strSQL &= ", tb1.JB1098 As tb1_JB1098"
        strSQL &= ", tb1.JB1100 As tb1_JB1100"
        strSQL &= ", tb1.JB1099 As tb1_JB1099"
        strSQL &= " from JB05001 As tb1 "
        ' Quote doubling for the year and Val for the code work as in the first method; for
        ' example, a code of "07" becomes 7 in the SQL.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  "   and   tb1.DIV=" & pDIV
        JB52FD29 = False
        Try
            'データテーブル作成
            readOdbcTable = dbj.ExecuteSql2(strSQL)
            'テーブル存在チェック
            If readOdbcTable.HasRows Then
                While readOdbcTable.Read
                    '指定年度の年号
                    Dim TSNEN As Date = readOdbcTable.Item("tb1_NENDO")
                    Dim HCD3 As String
                    ' HCD 0, 999 and 888 map to "0", "9" and "8"; other codes also map to "0", so
                    ' they share a key with 0 when year and code match.
                    If readOdbcTable.Item("tb1_HCD") = 0 Then
                        HCD3 = 0
                    ElseIf readOdbcTable.Item("tb1_HCD") = 999 Then
                        HCD3 = 9
                    ElseIf readOdbcTable.Item("tb1_HCD") = 888 Then
                        HCD3 = 8
                    Else
                        HCD3 = 0
                    End If
                    ' "09" here: TCD 1 with HCD 0 ends the key with "01009".
                    Dim SRBNJ As String = Integer.Parse(9).ToString("00")

                    ' The increment comes before ReDim so that the new column exists before any
                    ' slot is written.
                    OUTCNT = OUTCNT + 1
                    'ワーク配列に格納
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = readOdbcTable.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = TSNEN.ToString("yyyy") & Val(readOdbcTable.Item("tb1_TCD")).ToString("00") & HCD3 & SRBNJ
                    ' Slot 11 receives JB1100 and slot 12 JB1099, in SELECT order.
                    JBNWK(4, OUTCNT) = readOdbcTable.Item("tb1_JB1091")
                    JBNWK(5, OUTCNT) = readOdbcTable.Item("tb1_JB1092")
                    JBNWK(6, OUTCNT) = readOdbcTable.Item("tb1_JB1093")
                    JBNWK(7, OUTCNT) = readOdbcTable.Item("tb1_JB1095")
                    JBNWK(8, OUTCNT) = readOdbcTable.Item("tb1_JB1096")
                    JBNWK(9, OUTCNT) = readOdbcTable.Item("tb1_JB1097")
                    JBNWK(10, OUTCNT) = readOdbcTable.Item("tb1_JB1098")
                    JBNWK(11, OUTCNT) = readOdbcTable.Item("tb1_JB1100")
                    JBNWK(12, OUTCNT) = readOdbcTable.Item("tb1_JB1099")
                End While
            End If
        Catch ex As Exception
            ' The failure is rewrapped with this method's name; the reader is still disposed by
            ' the Finally.
            Throw New Exception("JB52FD29 " + ex.Message, ex)
        Finally
            If readOdbcTable IsNot Nothing Then
                readOdbcTable.Dispose()
            End If
        End Try

        ' The True result does not depend on whether any row was appended.
        JB52FD29 = True
    End Function
    '-----------------------------
    Public Function JB52FD30(pDIV As Integer,
                              pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, over JB1101 to JB1110 without JB1104 of JB05001, with suffix "10".
        Dim readOdbcTable As Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        'DBからデータを取り込む。
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB1101 As tb1_JB1101"
        strSQL &= ", tb1.JB1102 As tb1_JB1102"
        strSQL &= ", tb1.JB1103 As tb1_JB1103"
        strSQL &= ", tb1.JB1105 As tb1_JB1105"
        strSQL &= ", tb1.JB1106 As tb1_JB1106"
        strSQL &= ", tb1.JB1107 As tb1_JB1107"
        strSQL &= ", tb1.JB1108 As tb1_JB1108"
        strSQL &= ", tb1.JB1110 As tb1_JB1110"
        strSQL &= ", tb1.JB1109 As tb1_JB1109"
        strSQL &= " from JB05001 As tb1 "
        ' Same filter as the other loaders; only the nine selected columns change.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  "   and   tb1.DIV=" & pDIV
        JB52FD30 = False
        Try
            'データテーブル作成
            readOdbcTable = dbj.ExecuteSql2(strSQL)
            'テーブル存在チェック
            If readOdbcTable.HasRows Then
                While readOdbcTable.Read
                    '指定年度の年号
                    Dim TSNEN As Date = readOdbcTable.Item("tb1_NENDO")
                    Dim HCD3 As String
                    ' The HCD digit is "9" for 999, "8" for 888, and "0" otherwise.
                    If readOdbcTable.Item("tb1_HCD") = 0 Then
                        HCD3 = 0
                    ElseIf readOdbcTable.Item("tb1_HCD") = 999 Then
                        HCD3 = 9
                    ElseIf readOdbcTable.Item("tb1_HCD") = 888 Then
                        HCD3 = 8
                    Else
                        HCD3 = 0
                    End If
                    ' 10 already has two digits, so "00" adds no padding; TCD 22 with HCD 0 ends
                    ' the key "22010".
                    Dim SRBNJ As String = Integer.Parse(10).ToString("00")

                    ' Rows keep appending to the shared array after earlier loaders' columns.
                    OUTCNT = OUTCNT + 1
                    'ワーク配列に格納
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = readOdbcTable.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = TSNEN.ToString("yyyy") & Val(readOdbcTable.Item("tb1_TCD")).ToString("00") & HCD3 & SRBNJ
                    ' As in the other methods, slot 11 holds JB1110 and slot 12 holds JB1109.
                    JBNWK(4, OUTCNT) = readOdbcTable.Item("tb1_JB1101")
                    JBNWK(5, OUTCNT) = readOdbcTable.Item("tb1_JB1102")
                    JBNWK(6, OUTCNT) = readOdbcTable.Item("tb1_JB1103")
                    JBNWK(7, OUTCNT) = readOdbcTable.Item("tb1_JB1105")
                    JBNWK(8, OUTCNT) = readOdbcTable.Item("tb1_JB1106")
                    JBNWK(9, OUTCNT) = readOdbcTable.Item("tb1_JB1107")
                    JBNWK(10, OUTCNT) = readOdbcTable.Item("tb1_JB1108")
                    JBNWK(11, OUTCNT) = readOdbcTable.Item("tb1_JB1110")
                    JBNWK(12, OUTCNT) = readOdbcTable.Item("tb1_JB1109")
                End While
            End If
        Catch ex As Exception
            ' The method name goes in the message and the original exception is kept inside.
            Throw New Exception("JB52FD30 " + ex.Message, ex)
        Finally
            If readOdbcTable IsNot Nothing Then
                readOdbcTable.Dispose()
            End If
        End Try

        ' Set only after the reader loop and disposal have finished without an exception.
        JB52FD30 = True
    End Function
    '-----------------------------
    Public Function JB52FD31(pDIV As Integer,
                              pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, but it reads from JB050012 instead of JB05001, covering JB1111 to JB1120
        ' without JB1114, with suffix "11".
        Dim readOdbcTable As Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        'DBからデータを取り込む。
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB1111 As tb1_JB1111"
        strSQL &= ", tb1.JB1112 As tb1_JB1112"
        strSQL &= ", tb1.JB1113 As tb1_JB1113"
        strSQL &= ", tb1.JB1115 As tb1_JB1115"
        strSQL &= ", tb1.JB1116 As tb1_JB1116"
        strSQL &= ", tb1.JB1117 As tb1_JB1117"
        strSQL &= ", tb1.JB1118 As tb1_JB1118"
        strSQL &= ", tb1.JB1120 As tb1_JB1120"
        strSQL &= ", tb1.JB1119 As tb1_JB1119"
        strSQL &= " from JB050012 As tb1 "
        ' The filter matches the other loaders, but it is applied to JB050012, so the rows found
        ' can differ from the four JB05001 reads.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  "   and   tb1.DIV=" & pDIV
        JB52FD31 = False
        Try
            'データテーブル作成
            readOdbcTable = dbj.ExecuteSql2(strSQL)
            'テーブル存在チェック
            If readOdbcTable.HasRows Then
                While readOdbcTable.Read
                    '指定年度の年号
                    Dim TSNEN As Date = readOdbcTable.Item("tb1_NENDO")
                    Dim HCD3 As String
                    ' The same three-way HCD mapping as the other loaders applies to this table's
                    ' rows.
                    If readOdbcTable.Item("tb1_HCD") = 0 Then
                        HCD3 = 0
                    ElseIf readOdbcTable.Item("tb1_HCD") = 999 Then
                        HCD3 = 9
                    ElseIf readOdbcTable.Item("tb1_HCD") = 888 Then
                        HCD3 = 8
                    Else
                        HCD3 = 0
                    End If
                    ' "11" closes the suffix series; TCD 40 with HCD 888 ends the key "40811".
                    Dim SRBNJ As String = Integer.Parse(11).ToString("00")

                    ' Columns appended here follow those added by any earlier loader calls.
                    OUTCNT = OUTCNT + 1
                    'ワーク配列に格納
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = readOdbcTable.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(readOdbcTable.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = TSNEN.ToString("yyyy") & Val(readOdbcTable.Item("tb1_TCD")).ToString("00") & HCD3 & SRBNJ
                    ' JB1120 goes to slot 11 and JB1119 to slot 12, in SELECT order.
                    JBNWK(4, OUTCNT) = readOdbcTable.Item("tb1_JB1111")
                    JBNWK(5, OUTCNT) = readOdbcTable.Item("tb1_JB1112")
                    JBNWK(6, OUTCNT) = readOdbcTable.Item("tb1_JB1113")
                    JBNWK(7, OUTCNT) = readOdbcTable.Item("tb1_JB1115")
                    JBNWK(8, OUTCNT) = readOdbcTable.Item("tb1_JB1116")
                    JBNWK(9, OUTCNT) = readOdbcTable.Item("tb1_JB1117")
                    JBNWK(10, OUTCNT) = readOdbcTable.Item("tb1_JB1118")
                    JBNWK(11, OUTCNT) = readOdbcTable.Item("tb1_JB1120")
                    JBNWK(12, OUTCNT) = readOdbcTable.Item("tb1_JB1119")
                End While
            End If
        Catch ex As Exception
            ' The message is prefixed with this method's name and the inner exception is kept.
            Throw New Exception("JB52FD31 " + ex.Message, ex)
        Finally
            If readOdbcTable IsNot Nothing Then
                readOdbcTable.Dispose()
            End If
        End Try

        ' Returned only when the query and all appends finish without throwing.
        JB52FD31 = True
    End Function
    '-----------------------------
End Class
