' Reads rows of table JB050012 for one NENDO, TCD and DIV and appends each row as a new column of
' the class-level two-dimensional JBNWK array, advancing the shared OUTCNT counter. The five
' functions run the same filter and mapping; they differ only in which nine data columns they
' select and in the two-digit suffix, 12 to 16, that ends the slot 3 key. No function clears JBNWK
' or resets OUTCNT, so calling several in a row stacks their rows in call order. OUTCNT always
' ends as the index of the last filled column. Each returns True on success and rethrows any
' failure with its own name added to the front of the message.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' pDIV and the numeric value of pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ go into the SQL as bare numbers, while pﾈﾝﾄﾞ
    ''' goes in as a quoted literal. The result is only ever True, because every error leaves
    ''' through the Catch as an exception.
    ''' </summary>
    Public Function JB52FD32(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim SQL As String
        Dim ADOR As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.JB1121 As tb1_JB1121"
        SQL = SQL & ", tb1.JB1122 As tb1_JB1122"
        SQL = SQL & ", tb1.JB1123 As tb1_JB1123"
        SQL = SQL & ", tb1.JB1125 As tb1_JB1125"
        SQL = SQL & ", tb1.JB1126 As tb1_JB1126"
        SQL = SQL & ", tb1.JB1127 As tb1_JB1127"
        SQL = SQL & ", tb1.JB1128 As tb1_JB1128"
        SQL = SQL & ", tb1.JB1130 As tb1_JB1130"
        SQL = SQL & ", tb1.JB1129 As tb1_JB1129"
        SQL = SQL & " from JB050012 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so the value stays inside the literal; for example
        ' O'X is sent as 'O''X'.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only the leading numeric part of the string. So " 07" gives 7, and text with
        ' no leading digits gives 0, which filters on TCD 0 instead of raising an error.
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.DIV=" & pDIV

        rc = False

        Try
            'SQLの実行
            ADOR = dbj.ExecuteSql2(SQL)

            ' An empty result skips the loop and leaves JBNWK and OUTCNT exactly as they were.
            If ADOR.HasRows Then
                Do Until Not ADOR.Read
                    Dim NENDO As Date = ADOR("tb1_NENDO")
                    ' Maps HCD to one key digit: 999 gives 9, 888 gives 8, and 0 or any other code
                    ' gives 0. With Option Strict Off, the integer result is converted to its
                    ' string form.
                    Dim HCD As String = If(ADOR("tb1_HCD") = 0, 0, If(ADOR("tb1_HCD") = 999, 9, If(ADOR("tb1_HCD") = 888, 8, 0)))
                    ' Fixed suffix that marks rows built by this function in the slot 3 key.
                    Dim SS As String = Integer.Parse(12).ToString("00")
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each row is stored as a
                    ' column. The first index, 0 to 200, is the field slot, and the second is the
                    ' row number. Incrementing OUTCNT before the ReDim makes the newly added
                    ' column the one written below.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = ADOR("tb1_NENDO")
                    ' Zero-padded to two digits, so TCD 7 becomes 07. Slot 2 pads HCD to three
                    ' digits, so 5 becomes 005.
                    JBNWK(1, OUTCNT) = Integer.Parse(ADOR("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(ADOR("tb1_HCD")).ToString("000")
                    ' Key is the four-digit year, then two-digit TCD, then the HCD digit, then the
                    ' suffix. For TCD 7 and HCD 888 this gives the year followed by 07812.
                    JBNWK(3, OUTCNT) = NENDO.ToString("yyyy") &
                        Val(ADOR("tb1_TCD")).ToString("00") & HCD & SS
                    JBNWK(4, OUTCNT) = ADOR("tb1_JB1121")
                    JBNWK(5, OUTCNT) = ADOR("tb1_JB1122")
                    JBNWK(6, OUTCNT) = ADOR("tb1_JB1123")
                    JBNWK(7, OUTCNT) = ADOR("tb1_JB1125")
                    JBNWK(8, OUTCNT) = ADOR("tb1_JB1126")
                    JBNWK(9, OUTCNT) = ADOR("tb1_JB1127")
                    JBNWK(10, OUTCNT) = ADOR("tb1_JB1128")
                    ' The last two values are stored in select-list order, so the column numbered
                    ' 30 lands in slot 11 before the column numbered 29 in slot 12.
                    JBNWK(11, OUTCNT) = ADOR("tb1_JB1130")
                    JBNWK(12, OUTCNT) = ADOR("tb1_JB1129")

                Loop
            End If

        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the function name in the message
            ' shows which of the five failed.
            Throw New Exception("JB52FD32 " & ex.Message, ex)

        Finally
            ' ADOR is still Nothing if ExecuteSql2 threw, so the check avoids a null dereference.
            ' Disposing here releases the reader on both the success and the failure path.
            If ADOR IsNot Nothing Then
                ADOR.Dispose()
            End If
        End Try

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Same filter, key and slot layout as JB52FD32, but it reads the JB1131 to JB1140 column group
    ''' and tags keys with suffix 13.
    ''' </summary>
    Public Function JB52FD33(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim SQL As String
        Dim ADOR As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.JB1131 As tb1_JB1131"
        SQL = SQL & ", tb1.JB1132 As tb1_JB1132"
        SQL = SQL & ", tb1.JB1133 As tb1_JB1133"
        SQL = SQL & ", tb1.JB1135 As tb1_JB1135"
        SQL = SQL & ", tb1.JB1136 As tb1_JB1136"
        SQL = SQL & ", tb1.JB1137 As tb1_JB1137"
        SQL = SQL & ", tb1.JB1138 As tb1_JB1138"
        SQL = SQL & ", tb1.JB1140 As tb1_JB1140"
        SQL = SQL & ", tb1.JB1139 As tb1_JB1139"
        SQL = SQL & " from JB050012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.DIV=" & pDIV

        rc = False

        Try
            'SQLの実行
            ADOR = dbj.ExecuteSql2(SQL)

            If ADOR.HasRows Then
                Do Until Not ADOR.Read
                    Dim NENDO As Date = ADOR("tb1_NENDO")
                    Dim HCD As String = If(ADOR("tb1_HCD") = 0, 0, If(ADOR("tb1_HCD") = 999, 9, If(ADOR("tb1_HCD") = 888, 8, 0)))
                    ' Slots 0 to 2 can be identical to rows from the sibling functions, so suffix
                    ' 13 is what tells these rows apart in the slot 3 key.
                    Dim SS As String = Integer.Parse(13).ToString("00")
                    OUTCNT += 1
                    ' OUTCNT carries on from whatever earlier calls left, so these rows follow any
                    ' rows already in JBNWK.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = ADOR("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(ADOR("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(ADOR("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = NENDO.ToString("yyyy") &
                        Val(ADOR("tb1_TCD")).ToString("00") & HCD & SS
                    JBNWK(4, OUTCNT) = ADOR("tb1_JB1131")
                    JBNWK(5, OUTCNT) = ADOR("tb1_JB1132")
                    JBNWK(6, OUTCNT) = ADOR("tb1_JB1133")
                    JBNWK(7, OUTCNT) = ADOR("tb1_JB1135")
                    JBNWK(8, OUTCNT) = ADOR("tb1_JB1136")
                    JBNWK(9, OUTCNT) = ADOR("tb1_JB1137")
                    JBNWK(10, OUTCNT) = ADOR("tb1_JB1138")
                    ' As in the other functions, the column numbered 40 goes to slot 11 ahead of
                    ' the column numbered 39 in slot 12.
                    JBNWK(11, OUTCNT) = ADOR("tb1_JB1140")
                    JBNWK(12, OUTCNT) = ADOR("tb1_JB1139")

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JB52FD33 " & ex.Message, ex)

        Finally
            If ADOR IsNot Nothing Then
                ' Runs before the exception from the Catch propagates, so the reader is not left
                ' open on failure.
                ADOR.Dispose()
            End If
        End Try

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Reads the JB1141 to JB1150 group into the same slots 4 to 12 and uses suffix 14.
    ''' </summary>
    Public Function JB52FD34(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim SQL As String
        Dim ADOR As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.JB1141 As tb1_JB1141"
        SQL = SQL & ", tb1.JB1142 As tb1_JB1142"
        SQL = SQL & ", tb1.JB1143 As tb1_JB1143"
        SQL = SQL & ", tb1.JB1145 As tb1_JB1145"
        SQL = SQL & ", tb1.JB1146 As tb1_JB1146"
        SQL = SQL & ", tb1.JB1147 As tb1_JB1147"
        SQL = SQL & ", tb1.JB1148 As tb1_JB1148"
        SQL = SQL & ", tb1.JB1150 As tb1_JB1150"
        SQL = SQL & ", tb1.JB1149 As tb1_JB1149"
        SQL = SQL & " from JB050012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.DIV=" & pDIV

        rc = False

        Try
            'SQLの実行
            ADOR = dbj.ExecuteSql2(SQL)

            If ADOR.HasRows Then
                Do Until Not ADOR.Read
                    Dim NENDO As Date = ADOR("tb1_NENDO")
                    ' A row with HCD 999 gives key digit 9, so with TCD 13 the key reads as the
                    ' year followed by 13914.
                    Dim HCD As String = If(ADOR("tb1_HCD") = 0, 0, If(ADOR("tb1_HCD") = 999, 9, If(ADOR("tb1_HCD") = 888, 8, 0)))
                    ' Suffix 14 occupies the last two characters of the slot 3 key.
                    Dim SS As String = Integer.Parse(14).ToString("00")
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = ADOR("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(ADOR("tb1_TCD")).ToString("00")
                    ' Integer.Parse receives the column value converted to a string, so a
                    ' non-integer HCD raises an exception that the Catch rewraps.
                    JBNWK(2, OUTCNT) = Integer.Parse(ADOR("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = NENDO.ToString("yyyy") &
                        Val(ADOR("tb1_TCD")).ToString("00") & HCD & SS
                    JBNWK(4, OUTCNT) = ADOR("tb1_JB1141")
                    JBNWK(5, OUTCNT) = ADOR("tb1_JB1142")
                    JBNWK(6, OUTCNT) = ADOR("tb1_JB1143")
                    JBNWK(7, OUTCNT) = ADOR("tb1_JB1145")
                    JBNWK(8, OUTCNT) = ADOR("tb1_JB1146")
                    JBNWK(9, OUTCNT) = ADOR("tb1_JB1147")
                    JBNWK(10, OUTCNT) = ADOR("tb1_JB1148")
                    JBNWK(11, OUTCNT) = ADOR("tb1_JB1150")
                    JBNWK(12, OUTCNT) = ADOR("tb1_JB1149")

                Loop
            End If

        Catch ex As Exception
            ' The message gains the JB52FD34 prefix, with the original exception kept as
            ' InnerException.
            Throw New Exception("JB52FD34 " & ex.Message, ex)

        Finally
            If ADOR IsNot Nothing Then
                ADOR.Dispose()
            End If
        End Try

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Reads the JB1151 to JB1160 group and uses suffix 15; otherwise identical to its siblings.
    ''' </summary>
    Public Function JB52FD35(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim SQL As String
        Dim ADOR As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.JB1151 As tb1_JB1151"
        SQL = SQL & ", tb1.JB1152 As tb1_JB1152"
        SQL = SQL & ", tb1.JB1153 As tb1_JB1153"
        SQL = SQL & ", tb1.JB1155 As tb1_JB1155"
        SQL = SQL & ", tb1.JB1156 As tb1_JB1156"
        SQL = SQL & ", tb1.JB1157 As tb1_JB1157"
        SQL = SQL & ", tb1.JB1158 As tb1_JB1158"
        SQL = SQL & ", tb1.JB1160 As tb1_JB1160"
        SQL = SQL & ", tb1.JB1159 As tb1_JB1159"
        SQL = SQL & " from JB050012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.DIV=" & pDIV

        rc = False

        Try
            'SQLの実行
            ADOR = dbj.ExecuteSql2(SQL)

            If ADOR.HasRows Then
                Do Until Not ADOR.Read
                    Dim NENDO As Date = ADOR("tb1_NENDO")
                    ' HCD values other than 0, 888 or 999 collapse to digit 0, so such rows share
                    ' a key with HCD 0 rows of the same year and TCD.
                    Dim HCD As String = If(ADOR("tb1_HCD") = 0, 0, If(ADOR("tb1_HCD") = 999, 9, If(ADOR("tb1_HCD") = 888, 8, 0)))
                    ' Suffix 15 marks rows from this function.
                    Dim SS As String = Integer.Parse(15).ToString("00")
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = ADOR("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(ADOR("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(ADOR("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = NENDO.ToString("yyyy") &
                        Val(ADOR("tb1_TCD")).ToString("00") & HCD & SS
                    JBNWK(4, OUTCNT) = ADOR("tb1_JB1151")
                    JBNWK(5, OUTCNT) = ADOR("tb1_JB1152")
                    JBNWK(6, OUTCNT) = ADOR("tb1_JB1153")
                    JBNWK(7, OUTCNT) = ADOR("tb1_JB1155")
                    JBNWK(8, OUTCNT) = ADOR("tb1_JB1156")
                    JBNWK(9, OUTCNT) = ADOR("tb1_JB1157")
                    JBNWK(10, OUTCNT) = ADOR("tb1_JB1158")
                    JBNWK(11, OUTCNT) = ADOR("tb1_JB1160")
                    ' The column numbered 59 is stored after the one numbered 60, following the
                    ' select list.
                    JBNWK(12, OUTCNT) = ADOR("tb1_JB1159")

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JB52FD35 " & ex.Message, ex)

        Finally
            If ADOR IsNot Nothing Then
                ADOR.Dispose()
            End If
        End Try

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Reads the JB1161 to JB1170 group and uses suffix 16, the last of the five functions.
    ''' </summary>
    Public Function JB52FD36(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim SQL As String
        Dim ADOR As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.JB1161 As tb1_JB1161"
        SQL = SQL & ", tb1.JB1162 As tb1_JB1162"
        SQL = SQL & ", tb1.JB1163 As tb1_JB1163"
        SQL = SQL & ", tb1.JB1165 As tb1_JB1165"
        SQL = SQL & ", tb1.JB1166 As tb1_JB1166"
        SQL = SQL & ", tb1.JB1167 As tb1_JB1167"
        SQL = SQL & ", tb1.JB1168 As tb1_JB1168"
        SQL = SQL & ", tb1.JB1170 As tb1_JB1170"
        SQL = SQL & ", tb1.JB1169 As tb1_JB1169"
        SQL = SQL & " from JB050012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.DIV=" & pDIV

        rc = False

        Try
            'SQLの実行
            ADOR = dbj.ExecuteSql2(SQL)

            If ADOR.HasRows Then
                Do Until Not ADOR.Read
                    Dim NENDO As Date = ADOR("tb1_NENDO")
                    Dim HCD As String = If(ADOR("tb1_HCD") = 0, 0, If(ADOR("tb1_HCD") = 999, 9, If(ADOR("tb1_HCD") = 888, 8, 0)))
                    ' Suffix 16 ends the slot 3 key for this function's rows.
                    Dim SS As String = Integer.Parse(16).ToString("00")
                    OUTCNT += 1
                    ' Each call grows JBNWK by one column per row read, so the array size tracks
                    ' the total rows appended across all calls.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = ADOR("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(ADOR("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(ADOR("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = NENDO.ToString("yyyy") &
                        Val(ADOR("tb1_TCD")).ToString("00") & HCD & SS
                    JBNWK(4, OUTCNT) = ADOR("tb1_JB1161")
                    JBNWK(5, OUTCNT) = ADOR("tb1_JB1162")
                    JBNWK(6, OUTCNT) = ADOR("tb1_JB1163")
                    JBNWK(7, OUTCNT) = ADOR("tb1_JB1165")
                    JBNWK(8, OUTCNT) = ADOR("tb1_JB1166")
                    JBNWK(9, OUTCNT) = ADOR("tb1_JB1167")
                    JBNWK(10, OUTCNT) = ADOR("tb1_JB1168")
                    JBNWK(11, OUTCNT) = ADOR("tb1_JB1170")
                    JBNWK(12, OUTCNT) = ADOR("tb1_JB1169")

                Loop
            End If

        Catch ex As Exception
            ' The function name is added to the front of the message, and the original exception
            ' stays attached as InnerException.
            Throw New Exception("JB52FD36 " & ex.Message, ex)

        Finally
            If ADOR IsNot Nothing Then
                ADOR.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, which is why the function never returns False.
        rc = True
        Return rc
    End Function

End Class
