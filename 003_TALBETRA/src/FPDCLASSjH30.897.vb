' Seven functions each read one group of three columns (JB10n1 to JB10n3, where n is the
' function's number) from table JBNC13 for one year and prefecture code. Each appends the matching
' rows to the shared two-dimensional work array JBNWK and advances the shared index OUTCNT. Only
' JBC13FD01 clears the array and resets OUTCNT, so it has to run first; JBC13FD02 to JBC13FD07
' keep adding after whatever is already stored. Every stored row has the same layout: year,
' two-digit prefecture code, three-digit HCD, a built key, then the three selected values. The key
' ends in a group number from 01 to 07, which tells the rows of each function apart.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Loads columns JB1011 to JB1013 and starts a fresh result set, so rows left from any earlier
    ''' run are discarded. The function returns True when reading finishes; a failure reaches the
    ''' caller as an exception, not as a False result.
    ''' </summary>
    Public Function JBC13FD01(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD01 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' -1 means no row stored yet. Each row increments it before writing, so the first row
        ' lands in column 0 and OUTCNT ends as the index of the last filled column; the row count
        ' is OUTCNT + 1.
        OUTCNT = -1
        '   ﾜｰｸｸﾘｱ
        ReDim JBNWK(200, 0)

        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        ' The tb1_ aliases are the names rs(...) looks up below, so renaming a selected column
        ' means changing those lookups as well.
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1011 As tb1_JB1011"
        strSQL += ", tb1.JB1012 As tb1_JB1012"
        strSQL += ", tb1.JB1013 As tb1_JB1013"
        strSQL += " from JBNC13 As tb1 "
        ' Single quotes in the year are doubled so the value stays inside the SQL string literal;
        ' NENDO is compared as text.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading numeric part of the argument, so "13" gives 13 and a
        ' non-numeric string gives 0, which is spliced in unquoted as a number.
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD01 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    ' NENDO has to convert to a Date here; only its four-digit year is used, in
                    ' the key, while field 0 keeps the raw column value.
                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    ' HCD is reduced to one key digit: 999 becomes 9, 888 becomes 8, and any other
                    ' value, including 0, becomes 0. The Integer result turns into a String on
                    ' assignment.
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Fixed group number for this function: the literal 1 is parsed and padded to
                    ' "01".
                    Dim strNO As String = (Integer.Parse(1)).ToString("00")


                    ' ReDim Preserve can grow only the last dimension of a multidimensional array.
                    ' That is why each record is stored as a column JBNWK(field, row) with 201
                    ' field slots, and why the row index is the second subscript.
                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    ' Zero-padding gives fixed widths: TCD 1 is stored as "01", and on the next
                    ' line HCD 5 is stored as "005".
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    ' The key is the four-digit year, then the two-digit prefecture, the HCD digit
                    ' and the group number, nine characters in all. For prefecture 13 and HCD 999
                    ' here it is the year followed by "13", "9" and "01".
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    ' Fields 4 to 6 take the three selected values as read, in SELECT order.
                    JBNWK(4, OUTCNT) = rs("tb1_JB1011")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1012")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1013")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the function name is put in
            ' front of the message so the caller can tell which of the seven queries failed.
            Throw New Exception("JBC13FD01 " & ex.Message, ex)

        Finally
            ' Disposing in Finally releases the reader on both the success and the exception path;
            ' rs is still Nothing if ExecuteSql2 threw before returning.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Reached only when no exception escaped; an empty result still returns True and leaves
        ' OUTCNT and JBNWK unchanged.
        JBC13FD01 = True

    End Function

    ''' <summary>
    ''' Same query and row layout as JBC13FD01, but for columns JB1021 to JB1023 with group number
    ''' 02. It does not reset OUTCNT or JBNWK, so its rows go after those already stored; without a
    ''' prior JBC13FD01 call it builds on whatever state the array holds.
    ''' </summary>
    Public Function JBC13FD02(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD02 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        ' Only the three selected columns differ between the seven functions; keep these aliases
        ' in step with fields 4 to 6 below.
        strSQL += ", tb1.JB1021 As tb1_JB1021"
        strSQL += ", tb1.JB1022 As tb1_JB1022"
        strSQL += ", tb1.JB1023 As tb1_JB1023"
        strSQL += " from JBNC13 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD02 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    ' Same one-digit HCD mapping: 888 gives "8" and 5 gives "0".
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 02. With prefecture 13 and HCD 888 the key is the year followed
                    ' by "13", "8" and "02".
                    Dim strNO As String = (Integer.Parse(2)).ToString("00")


                    ' Continues from the index left by earlier calls. If JBC13FD01 stored 3 rows
                    ' (OUTCNT 2), the first row read here goes to column 3.
                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1021")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1022")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1023")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            ' The "JBC13FD02" prefix separates this failure from the other six functions, which
            ' share the same message shape.
            Throw New Exception("JBC13FD02 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        JBC13FD02 = True

    End Function

    ''' <summary>
    ''' Appends rows for columns JB1031 to JB1033 with group number 03, after whatever JBNWK already
    ''' holds.
    ''' </summary>
    Public Function JBC13FD03(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD03 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1031 As tb1_JB1031"
        strSQL += ", tb1.JB1032 As tb1_JB1032"
        strSQL += ", tb1.JB1033 As tb1_JB1033"
        strSQL += " from JBNC13 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' A prefecture argument of "07" becomes 7 in the query and comes back from TCD as 7, which
        ' field 1 stores as "07".
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD03 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 03 for every key built by this function.
                    Dim strNO As String = (Integer.Parse(3)).ToString("00")


                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    ' The HCD value must parse as an integer; 12 is stored as "012", while the key
                    ' digit from the mapping above is "0".
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    ' Two rows with the same year, prefecture and HCD digit produce the same key
                    ' here; only the group number separates them from rows of the other functions.
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1031")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1032")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1033")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD03 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        JBC13FD03 = True

    End Function

    ''' <summary>
    ''' Appends rows for columns JB1041 to JB1043 with group number 04; OUTCNT and JBNWK are left as
    ''' earlier calls set them.
    ''' </summary>
    Public Function JBC13FD04(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD04 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1041 As tb1_JB1041"
        strSQL += ", tb1.JB1042 As tb1_JB1042"
        strSQL += ", tb1.JB1043 As tb1_JB1043"
        strSQL += " from JBNC13 As tb1 "
        ' The year argument is quoted and its quotes doubled, exactly as in the other six queries.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD04 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 04.
                    Dim strNO As String = (Integer.Parse(4)).ToString("00")


                    ' ReDim Preserve keeps every field of earlier rows, including rows stored by
                    ' the previous functions, while adding one column.
                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1041")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1042")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1043")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            ' The "JBC13FD04" prefix identifies this query in the rethrown message.
            Throw New Exception("JBC13FD04 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        JBC13FD04 = True

    End Function

    ''' <summary>
    ''' Appends rows for columns JB1051 to JB1053 with group number 05, after the rows already
    ''' stored.
    ''' </summary>
    Public Function JBC13FD05(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD05 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1051 As tb1_JB1051"
        strSQL += ", tb1.JB1052 As tb1_JB1052"
        strSQL += ", tb1.JB1053 As tb1_JB1053"
        strSQL += " from JBNC13 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD05 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    ' HCD values other than 0, 888 and 999 all share key digit 0, so the key
                    ' cannot tell them apart; field 2 keeps the full three-digit value.
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 05.
                    Dim strNO As String = (Integer.Parse(5)).ToString("00")

                    ' Each read row adds exactly one column to JBNWK; a query with no rows adds
                    ' none.
                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1051")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1052")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1053")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            ' The "JBC13FD05" prefix identifies this query in the rethrown message.
            Throw New Exception("JBC13FD05 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        JBC13FD05 = True

    End Function

    ''' <summary>
    ''' Appends rows for columns JB1061 to JB1063 with group number 06, continuing from the current
    ''' OUTCNT.
    ''' </summary>
    Public Function JBC13FD06(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD06 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1061 As tb1_JB1061"
        strSQL += ", tb1.JB1062 As tb1_JB1062"
        strSQL += ", tb1.JB1063 As tb1_JB1063"
        strSQL += " from JBNC13 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD06 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 06.
                    Dim strNO As String = (Integer.Parse(6)).ToString("00")

                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    ' With prefecture 1 and HCD 888 this key is the year followed by "01", "8" and
                    ' "06".
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1061")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1062")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1063")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD06 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        JBC13FD06 = True

    End Function

    ''' <summary>
    ''' Appends rows for columns JB1071 to JB1073 with group number 07, the last group. After
    ''' JBC13FD01 to JBC13FD07 have run in order, JBNWK holds all seven groups and OUTCNT + 1 is the
    ''' total row count.
    ''' </summary>
    Public Function JBC13FD07(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'IN-----------------------------------------------
        '   pﾈﾝﾄﾞ : 年度
        '   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県番号
        'OUT----------------------------------------------
        '   戻り値：True(正常終了)
        '------------------------------------------------
        'JBC13FD07 = 建設総合ｺﾝｻﾙﾀﾝﾄ

        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""


        '   SQL ﾜｰｸｼｰﾄ SELECT

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1071 As tb1_JB1071"
        strSQL += ", tb1.JB1072 As tb1_JB1072"
        strSQL += ", tb1.JB1073 As tb1_JB1073"
        strSQL += " from JBNC13 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        '   戻り値を初期化
        JBC13FD07 = False

        Try

            '   SELECT実行
            rs = dbj.ExecuteSql2(strSQL)

            '   データあるときは読込む
            If rs.HasRows = True Then
                '   データ取得
                Do Until rs.Read = False

                    Dim dteNENDO As Date = rs("tb1_NENDO")
                    Dim strHCD As String = If(rs("tb1_HCD") = 0, 0, If(rs("tb1_HCD") = 999, 9, If(rs("tb1_HCD") = 888, 8, 0)))
                    ' Group number 07.
                    Dim strNO As String = (Integer.Parse(7)).ToString("00")

                    OUTCNT = OUTCNT + 1
                    '   ﾜｰｸ配列を拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    '   該当レコードを配列に格納
                    JBNWK(0, OUTCNT) = rs("tb1_NENDO")                             '   報告書年度
                    JBNWK(1, OUTCNT) = (Integer.Parse(rs("tb1_TCD"))).ToString("00") '   都道府県番号
                    JBNWK(2, OUTCNT) = (Integer.Parse(rs("tb1_HCD"))).ToString("000") '   標本抽出番号
                    ' Built the same way as the other keys, so the year, prefecture and HCD digit
                    ' stay aligned across all seven groups.
                    JBNWK(3, OUTCNT) = dteNENDO.ToString("yyyy") & (Val(rs("tb1_TCD"))).ToString("00") & strHCD & strNO '   ｷｰ
                    JBNWK(4, OUTCNT) = rs("tb1_JB1071")                               '   行番号
                    JBNWK(5, OUTCNT) = rs("tb1_JB1072")                               '   職員数
                    JBNWK(6, OUTCNT) = rs("tb1_JB1073")                               '   行番号
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD07 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' As in the other functions, True means the read completed, even when it found no rows.
        JBC13FD07 = True

    End Function

End Class
