' Five loaders each read the JB05001 records that match a year, a TCD and a DIV, and append one
' row per record to the shared two-dimensional array JBNWK, advancing the shared counter OUTCNT.
' Each method selects a different block of columns (JB1021–JB1030 up to JB1061–JB1070) into the
' same slots 4 to 12. Each also stamps slot 3 with a nine-character key whose last two digits, 02
' to 06, tell the blocks apart. Nothing here resets OUTCNT or JBNWK, so calling several of them in
' sequence stacks their rows in call order. All of them query through dbj.ExecuteSql2 and rethrow
' any failure with the method name prefixed to the message.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JBNWK row per matching record, using the JB102x columns and sequence code 02. It
    ''' returns True whenever it finishes, even when no record matches, and reports failure only by
    ''' throwing.
    ''' </summary>
    Public Function JB52FD22(pDIV As Integer, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        '*****************************
        'SQL生成（基本情報）
        '*****************************
        SQLSTR = "Select "
        ' Every column gets a tb1_ alias, and the loop reads values back by those alias names, so
        ' renaming an alias here means changing the matching drj.Item call below.
        SQLSTR &= " tb1.NENDO As tb1_NENDO"                        '年度
        SQLSTR &= ", tb1.TCD As tb1_TCD"                           '都道府県コード
        SQLSTR &= ", tb1.HCD As tb1_HCD"                           '品種・テーブルコード
        SQLSTR &= ", tb1.JB1021 As tb1_JB1021"          '算出場所1
        SQLSTR &= ", tb1.JB1022 As tb1_JB1022"          '出荷場所1
        SQLSTR &= ", tb1.JB1023 As tb1_JB1023"          '受渡場所1
        SQLSTR &= ", tb1.JB1025 As tb1_JB1025"          '算出場所2
        SQLSTR &= ", tb1.JB1026 As tb1_JB1026"          '出荷場所2
        SQLSTR &= ", tb1.JB1027 As tb1_JB1027"          '受渡場所2
        SQLSTR &= ", tb1.JB1028 As tb1_JB1028"          '点検記録
        ' JB1030 is selected before JB1029, and slots 11 and 12 below follow the same order.
        SQLSTR &= ", tb1.JB1030 As tb1_JB1030"          '風袋算出場所
        SQLSTR &= ", tb1.JB1029 As tb1_JB1029"          '点検順序
        '                    FROM句
        '                        テーブル名　    JB05001
        SQLSTR &= " from JB05001 As tb1 "
        '                    WHERE句
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=" & pDIV

        ' Set to False first and switched to True only after the Try block completes; an exception
        ' leaves the method before that point.
        JB52FD22 = False

        Try

            ' The reader returned here stays open until the Finally block disposes it.
            drj = dbj.ExecuteSql2(SQLSTR)

            ' With no rows, nothing is appended and OUTCNT is unchanged.
            If drj.HasRows() = True Then
                Do Until drj.Read() = False

                    ' NENDO is converted to Date so that only its four-digit year feeds the slot 3
                    ' key. A value that cannot convert throws, and the Catch below wraps it.
                    Dim wk年度 As Date = drj.Item("tb1_NENDO")
                    Dim wk品種 As String
                    ' HCD 999 maps to 9 and 888 maps to 8; 0 and any other code map to 0. The
                    ' Integer result becomes a one-character string, so HCD 5 and HCD 0 give the
                    ' same key digit.
                    wk品種 = If(drj.Item("tb1_HCD") = 0, 0, If(drj.Item("tb1_HCD") = 999, 9, If(drj.Item("tb1_HCD") = 888, 8, 0)))
                    ' Fixed two-digit sequence code for this method, "02", which matches the
                    ' JB102x column block.
                    Dim wk次数 As String = Int32.Parse(2).ToString("00")

                    ' OUTCNT is advanced before writing, so the new row lands at the incremented
                    ' index and OUTCNT afterwards equals the last index written.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, so the first bound must
                    ' stay 200 in every method that grows JBNWK. The array is reallocated and its
                    ' contents carried over once per row.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = drj.Item("tb1_NENDO")                 '年度
                    ' TCD and HCD are stored zero-padded: TCD 7 becomes "07" and HCD 999 stays
                    ' "999". A value that is not an integer makes Int32.Parse throw.
                    JBNWK(1, OUTCNT) = Int32.Parse(drj.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(drj.Item("tb1_HCD")).ToString("000")                 '品種・テーブルコード
                    ' The key is year, two-digit TCD, HCD digit and sequence. For example, a 2023
                    ' NENDO with TCD 13 and HCD 999 gives "2023" & "13" & "9" & "02" =
                    ' "202313902".
                    JBNWK(3, OUTCNT) = wk年度.ToString("yyyy") & Val(drj.Item("tb1_TCD")).ToString("00") & wk品種 & wk次数
                    ' Slots 4 to 12 receive the column values in select order, without conversion
                    ' or padding.
                    JBNWK(4, OUTCNT) = drj.Item("tb1_JB1021")           '算出場所1
                    JBNWK(5, OUTCNT) = drj.Item("tb1_JB1022")           '出荷場所1
                    JBNWK(6, OUTCNT) = drj.Item("tb1_JB1023")           '受渡場所1
                    JBNWK(7, OUTCNT) = drj.Item("tb1_JB1025")           '算出場所2
                    JBNWK(8, OUTCNT) = drj.Item("tb1_JB1026")           '出荷場所2
                    JBNWK(9, OUTCNT) = drj.Item("tb1_JB1027")           '受渡場所2
                    JBNWK(10, OUTCNT) = drj.Item("tb1_JB1028")           '点検記録
                    JBNWK(11, OUTCNT) = drj.Item("tb1_JB1030")           '風袋算出場所
                    JBNWK(12, OUTCNT) = drj.Item("tb1_JB1029")           '点検順序

                Loop
            End If
        Catch ex As Exception
            ' The caught exception is kept as the inner exception, and the method name leads the
            ' message so a caller can tell which column block failed.
            Throw New Exception("JB52FD22 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The null check covers an ExecuteSql2 call that threw
            ' before drj was assigned.
            If drj IsNot Nothing Then
                drj.Dispose()
            End If
        End Try

        JB52FD22 = True
    End Function

    ''' <summary>
    ''' Same steps as JB52FD22, but it reads the JB103x columns and writes sequence code 03. Its
    ''' rows follow any rows that earlier calls left in JBNWK.
    ''' </summary>
    Public Function JB52FD23(pDIV As Integer, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        '*****************************
        'SQL生成（基本情報）
        '*****************************
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"                        '年度
        SQLSTR &= ", tb1.TCD As tb1_TCD"                           '都道府県コード
        SQLSTR &= ", tb1.HCD As tb1_HCD"                           '品種・テーブルコード
        SQLSTR &= ", tb1.JB1031 As tb1_JB1031"          '算出場所1
        SQLSTR &= ", tb1.JB1032 As tb1_JB1032"          '出荷場所1
        SQLSTR &= ", tb1.JB1033 As tb1_JB1033"          '受渡場所1
        SQLSTR &= ", tb1.JB1035 As tb1_JB1035"          '算出場所2
        SQLSTR &= ", tb1.JB1036 As tb1_JB1036"          '出荷場所2
        SQLSTR &= ", tb1.JB1037 As tb1_JB1037"          '受渡場所2
        SQLSTR &= ", tb1.JB1038 As tb1_JB1038"          '点検記録
        ' JB1040 again precedes JB1039, so slot 11 takes JB1040 and slot 12 takes JB1039.
        SQLSTR &= ", tb1.JB1040 As tb1_JB1040"          '風袋算出場所
        SQLSTR &= ", tb1.JB1039 As tb1_JB1039"          '点検順序
        '                    FROM句
        '                        テーブル名　    JB05001
        SQLSTR &= " from JB05001 As tb1 "
        '                    WHERE句
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=" & pDIV

        JB52FD23 = False

        Try

            drj = dbj.ExecuteSql2(SQLSTR)

            If drj.HasRows() = True Then
                Do Until drj.Read() = False

                    Dim wk年度 As Date = drj.Item("tb1_NENDO")
                    Dim wk品種 As String
                    ' Uses the same HCD mapping as the sibling methods; changing the digits in one
                    ' place only would make the keys from different blocks inconsistent.
                    wk品種 = If(drj.Item("tb1_HCD") = 0, 0, If(drj.Item("tb1_HCD") = 999, 9, If(drj.Item("tb1_HCD") = 888, 8, 0)))
                    ' Sequence code "03"; with TCD 13, HCD 888 and a 2023 year, the key becomes
                    ' "202313803".
                    Dim wk次数 As String = Int32.Parse(3).ToString("00")

                    ' Counts on from the value left by any earlier loader, so row indexes stay
                    ' unique across the whole sequence of calls.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = drj.Item("tb1_NENDO")                 '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(drj.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(drj.Item("tb1_HCD")).ToString("000")                 '品種・テーブルコード
                    JBNWK(3, OUTCNT) = wk年度.ToString("yyyy") & Val(drj.Item("tb1_TCD")).ToString("00") & wk品種 & wk次数
                    JBNWK(4, OUTCNT) = drj.Item("tb1_JB1031")           '算出場所1
                    JBNWK(5, OUTCNT) = drj.Item("tb1_JB1032")           '出荷場所1
                    JBNWK(6, OUTCNT) = drj.Item("tb1_JB1033")           '受渡場所1
                    JBNWK(7, OUTCNT) = drj.Item("tb1_JB1035")           '算出場所2
                    JBNWK(8, OUTCNT) = drj.Item("tb1_JB1036")           '出荷場所2
                    JBNWK(9, OUTCNT) = drj.Item("tb1_JB1037")           '受渡場所2
                    JBNWK(10, OUTCNT) = drj.Item("tb1_JB1038")           '点検記録
                    JBNWK(11, OUTCNT) = drj.Item("tb1_JB1040")           '風袋算出場所
                    JBNWK(12, OUTCNT) = drj.Item("tb1_JB1039")           '点検順序

                Loop
            End If
        Catch ex As Exception
            ' Message prefix identifies the JB103x block.
            Throw New Exception("JB52FD23 " & ex.Message, ex)
        Finally
            If drj IsNot Nothing Then
                drj.Dispose()
            End If
        End Try

        JB52FD23 = True
    End Function

    ''' <summary>
    ''' Same steps again for the JB104x columns, with sequence code 04.
    ''' </summary>
    Public Function JB52FD24(pDIV As Integer, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        '*****************************
        'SQL生成（基本情報）
        '*****************************
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"                        '年度
        SQLSTR &= ", tb1.TCD As tb1_TCD"                           '都道府県コード
        SQLSTR &= ", tb1.HCD As tb1_HCD"                           '品種・テーブルコード
        SQLSTR &= ", tb1.JB1041 As tb1_JB1041"          '算出場所1
        SQLSTR &= ", tb1.JB1042 As tb1_JB1042"          '出荷場所1
        SQLSTR &= ", tb1.JB1043 As tb1_JB1043"          '受渡場所1
        SQLSTR &= ", tb1.JB1045 As tb1_JB1045"          '算出場所2
        SQLSTR &= ", tb1.JB1046 As tb1_JB1046"          '出荷場所2
        SQLSTR &= ", tb1.JB1047 As tb1_JB1047"          '受渡場所2
        SQLSTR &= ", tb1.JB1048 As tb1_JB1048"          '点検記録
        ' Slot order for this block is likewise JB1050 then JB1049.
        SQLSTR &= ", tb1.JB1050 As tb1_JB1050"          '風袋算出場所
        SQLSTR &= ", tb1.JB1049 As tb1_JB1049"          '点検順序
        '                    FROM句
        '                        テーブル名　    JB05001
        SQLSTR &= " from JB05001 As tb1 "
        '                    WHERE句
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=" & pDIV

        JB52FD24 = False

        Try

            drj = dbj.ExecuteSql2(SQLSTR)

            If drj.HasRows() = True Then
                Do Until drj.Read() = False

                    Dim wk年度 As Date = drj.Item("tb1_NENDO")
                    Dim wk品種 As String
                    wk品種 = If(drj.Item("tb1_HCD") = 0, 0, If(drj.Item("tb1_HCD") = 999, 9, If(drj.Item("tb1_HCD") = 888, 8, 0)))
                    ' Sequence code "04"; HCD 0 with TCD 1 in 2023 gives "202301004".
                    Dim wk次数 As String = Int32.Parse(4).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = drj.Item("tb1_NENDO")                 '年度
                    ' Int32.Parse receives the column value through an implicit string conversion,
                    ' so a TCD of 1 is stored as "01".
                    JBNWK(1, OUTCNT) = Int32.Parse(drj.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(drj.Item("tb1_HCD")).ToString("000")                 '品種・テーブルコード
                    JBNWK(3, OUTCNT) = wk年度.ToString("yyyy") & Val(drj.Item("tb1_TCD")).ToString("00") & wk品種 & wk次数
                    JBNWK(4, OUTCNT) = drj.Item("tb1_JB1041")           '算出場所1
                    JBNWK(5, OUTCNT) = drj.Item("tb1_JB1042")           '出荷場所1
                    JBNWK(6, OUTCNT) = drj.Item("tb1_JB1043")           '受渡場所1
                    JBNWK(7, OUTCNT) = drj.Item("tb1_JB1045")           '算出場所2
                    JBNWK(8, OUTCNT) = drj.Item("tb1_JB1046")           '出荷場所2
                    JBNWK(9, OUTCNT) = drj.Item("tb1_JB1047")           '受渡場所2
                    JBNWK(10, OUTCNT) = drj.Item("tb1_JB1048")           '点検記録
                    JBNWK(11, OUTCNT) = drj.Item("tb1_JB1050")           '風袋算出場所
                    JBNWK(12, OUTCNT) = drj.Item("tb1_JB1049")           '点検順序

                Loop
            End If
        Catch ex As Exception
            ' Message prefix identifies the JB104x block.
            Throw New Exception("JB52FD24 " & ex.Message, ex)
        Finally
            If drj IsNot Nothing Then
                drj.Dispose()
            End If
        End Try

        JB52FD24 = True
    End Function

    ''' <summary>
    ''' Same steps for the JB105x columns, with sequence code 05.
    ''' </summary>
    Public Function JB52FD25(pDIV As Integer, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        '*****************************
        'SQL生成（基本情報）
        '*****************************
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"                        '年度
        SQLSTR &= ", tb1.TCD As tb1_TCD"                           '都道府県コード
        SQLSTR &= ", tb1.HCD As tb1_HCD"                           '品種・テーブルコード
        SQLSTR &= ", tb1.JB1051 As tb1_JB1051"          '算出場所1
        SQLSTR &= ", tb1.JB1052 As tb1_JB1052"          '出荷場所1
        SQLSTR &= ", tb1.JB1053 As tb1_JB1053"          '受渡場所1
        SQLSTR &= ", tb1.JB1055 As tb1_JB1055"          '算出場所2
        SQLSTR &= ", tb1.JB1056 As tb1_JB1056"          '出荷場所2
        SQLSTR &= ", tb1.JB1057 As tb1_JB1057"          '受渡場所2
        SQLSTR &= ", tb1.JB1058 As tb1_JB1058"          '点検記録
        ' JB1060 precedes JB1059 here too.
        SQLSTR &= ", tb1.JB1060 As tb1_JB1060"          '風袋算出場所
        SQLSTR &= ", tb1.JB1059 As tb1_JB1059"          '点検順序
        '                    FROM句
        '                        テーブル名　    JB05001
        SQLSTR &= " from JB05001 As tb1 "
        '                    WHERE句
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=" & pDIV

        JB52FD25 = False

        Try

            drj = dbj.ExecuteSql2(SQLSTR)

            If drj.HasRows() = True Then
                Do Until drj.Read() = False

                    Dim wk年度 As Date = drj.Item("tb1_NENDO")
                    Dim wk品種 As String
                    wk品種 = If(drj.Item("tb1_HCD") = 0, 0, If(drj.Item("tb1_HCD") = 999, 9, If(drj.Item("tb1_HCD") = 888, 8, 0)))
                    ' Sequence code "05"; only this value and the column names distinguish this
                    ' method's rows from the others.
                    Dim wk次数 As String = Int32.Parse(5).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' The first bound of 200 is shared with every other loader here and must match
                    ' for Preserve to succeed.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = drj.Item("tb1_NENDO")                 '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(drj.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(drj.Item("tb1_HCD")).ToString("000")                 '品種・テーブルコード
                    JBNWK(3, OUTCNT) = wk年度.ToString("yyyy") & Val(drj.Item("tb1_TCD")).ToString("00") & wk品種 & wk次数
                    JBNWK(4, OUTCNT) = drj.Item("tb1_JB1051")           '算出場所1
                    JBNWK(5, OUTCNT) = drj.Item("tb1_JB1052")           '出荷場所1
                    JBNWK(6, OUTCNT) = drj.Item("tb1_JB1053")           '受渡場所1
                    JBNWK(7, OUTCNT) = drj.Item("tb1_JB1055")           '算出場所2
                    JBNWK(8, OUTCNT) = drj.Item("tb1_JB1056")           '出荷場所2
                    JBNWK(9, OUTCNT) = drj.Item("tb1_JB1057")           '受渡場所2
                    JBNWK(10, OUTCNT) = drj.Item("tb1_JB1058")           '点検記録
                    JBNWK(11, OUTCNT) = drj.Item("tb1_JB1060")           '風袋算出場所
                    JBNWK(12, OUTCNT) = drj.Item("tb1_JB1059")           '点検順序

                Loop
            End If
        Catch ex As Exception
            ' Message prefix identifies the JB105x block.
            Throw New Exception("JB52FD25 " & ex.Message, ex)
        Finally
            If drj IsNot Nothing Then
                drj.Dispose()
            End If
        End Try

        JB52FD25 = True
    End Function

    ''' <summary>
    ''' Same steps for the JB106x columns, with sequence code 06.
    ''' </summary>
    Public Function JB52FD26(pDIV As Integer, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        '*****************************
        'SQL生成（基本情報）
        '*****************************
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"                        '年度
        SQLSTR &= ", tb1.TCD As tb1_TCD"                           '都道府県コード
        SQLSTR &= ", tb1.HCD As tb1_HCD"                           '品種・テーブルコード
        SQLSTR &= ", tb1.JB1061 As tb1_JB1061"          '算出場所1
        SQLSTR &= ", tb1.JB1062 As tb1_JB1062"          '出荷場所1
        SQLSTR &= ", tb1.JB1063 As tb1_JB1063"          '受渡場所1
        SQLSTR &= ", tb1.JB1065 As tb1_JB1065"          '算出場所2
        SQLSTR &= ", tb1.JB1066 As tb1_JB1066"          '出荷場所2
        SQLSTR &= ", tb1.JB1067 As tb1_JB1067"          '受渡場所2
        SQLSTR &= ", tb1.JB1068 As tb1_JB1068"          '点検記録
        ' JB1070 precedes JB1069, so slot 11 takes JB1070.
        SQLSTR &= ", tb1.JB1070 As tb1_JB1070"          '風袋算出場所
        SQLSTR &= ", tb1.JB1069 As tb1_JB1069"          '点検順序
        '                    FROM句
        '                        テーブル名　    JB05001
        SQLSTR &= " from JB05001 As tb1 "
        '                    WHERE句
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=" & pDIV

        JB52FD26 = False

        Try

            drj = dbj.ExecuteSql2(SQLSTR)

            If drj.HasRows() = True Then
                Do Until drj.Read() = False

                    Dim wk年度 As Date = drj.Item("tb1_NENDO")
                    Dim wk品種 As String
                    wk品種 = If(drj.Item("tb1_HCD") = 0, 0, If(drj.Item("tb1_HCD") = 999, 9, If(drj.Item("tb1_HCD") = 888, 8, 0)))
                    ' Sequence code "06"; with TCD 13, HCD 999 and a 2023 year, the key becomes
                    ' "202313906".
                    Dim wk次数 As String = Int32.Parse(6).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = drj.Item("tb1_NENDO")                 '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(drj.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(drj.Item("tb1_HCD")).ToString("000")                 '品種・テーブルコード
                    ' Val on TCD returns a Double, and formatting it with "00" pads one-digit
                    ' codes the same way the Int32 formatting in slot 1 does.
                    JBNWK(3, OUTCNT) = wk年度.ToString("yyyy") & Val(drj.Item("tb1_TCD")).ToString("00") & wk品種 & wk次数
                    JBNWK(4, OUTCNT) = drj.Item("tb1_JB1061")           '算出場所1
                    JBNWK(5, OUTCNT) = drj.Item("tb1_JB1062")           '出荷場所1
                    JBNWK(6, OUTCNT) = drj.Item("tb1_JB1063")           '受渡場所1
                    JBNWK(7, OUTCNT) = drj.Item("tb1_JB1065")           '算出場所2
                    JBNWK(8, OUTCNT) = drj.Item("tb1_JB1066")           '出荷場所2
                    JBNWK(9, OUTCNT) = drj.Item("tb1_JB1067")           '受渡場所2
                    JBNWK(10, OUTCNT) = drj.Item("tb1_JB1068")           '点検記録
                    JBNWK(11, OUTCNT) = drj.Item("tb1_JB1070")           '風袋算出場所
                    JBNWK(12, OUTCNT) = drj.Item("tb1_JB1069")           '点検順序

                Loop
            End If
        Catch ex As Exception
            ' Message prefix identifies the JB106x block.
            Throw New Exception("JB52FD26 " & ex.Message, ex)
        Finally
            ' Disposal happens before the exception rethrown in the Catch reaches the caller.
            If drj IsNot Nothing Then
                drj.Dispose()
            End If
        End Try

        JB52FD26 = True
    End Function

End Class
