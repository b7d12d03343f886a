' Reads rows of table JBNC13 for one year and one prefecture number and appends them to the shared
' two-dimensional work array JBNWK, with OUTCNT as its running row count. The seven functions work
' the same way and differ only in the three source columns they select and in the two-digit number
' 36 to 42 that they build into the code field. Each output row holds the year, the zero-padded
' prefecture and report numbers, a composite code, and the three selected values in slots 4 to 6.
' Rows are only appended, so the caller must set OUTCNT and JBNWK up first, and the order of calls
' sets the order of the rows. Errors are rethrown with the function name added in front.
Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD36(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is set to Nothing so that the Finally block can tell whether ExecuteSql2
        ' returned a reader before it disposes of it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' The year is read into a Date so that ToString("yyyy") can take its four-digit year; each
        ' NENDO value read from the table must convert to Date, or the row fails and the whole
        ' call throws.
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        ' The aliases are prefixed with tb1_ and are the names the loop later uses to index the
        ' reader, so any alias changed here must also be changed where the reader is read.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        strSQL = strSQL & ", tb1.JB5041 As tb1_JB5041"
        strSQL = strSQL & ", tb1.JB5042 As tb1_JB5042"
        strSQL = strSQL & ", tb1.JB5043 As tb1_JB5043"
        strSQL = strSQL & " from JBNC13 As tb1 "

        ' The year is compared as a quoted string, and doubling each single quote keeps a quote
        ' inside the value from ending the literal early.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture text into a number that is placed without quotes, so "13" and
        ' "13abc" both filter on 13, and text that does not start with a digit filters on 0.
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' False is set first, but every exception is rethrown below, so callers see a failure as
        ' an exception and not as a False result.
        JBC13FD36 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            ' With no matching rows, OUTCNT and JBNWK stay exactly as they were before the call.
            If dr.HasRows() Then
                ' Each row maps HCD 0 to "0", 999 to "9", 888 to "8" and any other value to "0";
                ' 回数 is always "36" in this function, because Int32.Parse receives 36 turned into
                ' text and "00" keeps two digits.
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(36).ToString("00")          '回数
                    ' The counter goes up before the array grows, so data rows start at column 1,
                    ' and each call continues after the rows that earlier calls left behind.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the 201 fields per row
                    ' (0 to 200) stay fixed while the row count grows one row at a time.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    ' TCD is parsed and padded to two digits, so 5 becomes "05"; HCD on the next
                    ' line is padded to three digits, so 7 becomes "007".
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' The code joins the four-digit year, the two-digit prefecture, the one-digit
                    ' 対象 and the two-digit 回数; for example, TCD 5 and HCD 888 give the year
                    ' followed by "05", "8" and "36", which is nine characters in all.
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    ' Slots 4 to 6 hold the three selected columns as read, and this function
                    ' leaves slots 7 to 200 of the new row empty.
                    JBNWK(4, OUTCNT) = dr("tb1_JB5041")
                    JBNWK(5, OUTCNT) = dr("tb1_JB5042")
                    JBNWK(6, OUTCNT) = dr("tb1_JB5043")
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the function name is
            ' added to the front of the message so the caller can tell which of the seven
            ' functions failed.
            Throw New Exception("JBC13FD36 " & ex.Message.ToString, ex)

        Finally
            ' The reader is disposed of both after a normal end and when an exception is rethrown.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' True is returned whenever the query and the loop finish, including when no rows matched.
        JBC13FD36 = True
        Return (JBC13FD36)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD37(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' The filter and the code-building steps match JBC13FD36; only these three columns and the
        ' 回数 value "37" differ.
        strSQL = strSQL & ", tb1.JB5051 As tb1_JB5051"
        strSQL = strSQL & ", tb1.JB5052 As tb1_JB5052"
        strSQL = strSQL & ", tb1.JB5053 As tb1_JB5053"
        strSQL = strSQL & " from JBNC13 As tb1 "

        ' The year filter must keep the same quote doubling as the other functions, because the
        ' year is placed into the SQL text as a string literal.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD37 = False
        Try
            ' ExecuteSql2 is expected to return an open reader for the query text; if it throws,
            ' the Finally block finds dr still Nothing and skips disposal.
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                ' The loop reads until Read returns False, so each matching row adds exactly one
                ' row to JBNWK.
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(37).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ' Growing the array by one row for each record copies the existing rows each
                    ' time, so a call that returns many rows grows the array step by step.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' With TCD 13 and HCD 0, the code is the year followed by "13", "0" and "37".
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB5051")
                    JBNWK(5, OUTCNT) = dr("tb1_JB5052")
                    JBNWK(6, OUTCNT) = dr("tb1_JB5053")
                Loop
            End If

        Catch ex As Exception
            ' The function name in the message is the only part that tells this function's
            ' failures apart from those of its siblings.
            Throw New Exception("JBC13FD37 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        JBC13FD37 = True
        Return (JBC13FD37)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD38(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String
        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' These three columns fill slots 4, 5 and 6 of each appended row, in this same order.
        strSQL = strSQL & ", tb1.JB5061 As tb1_JB5061"
        strSQL = strSQL & ", tb1.JB5062 As tb1_JB5062"
        strSQL = strSQL & ", tb1.JB5063 As tb1_JB5063"
        strSQL = strSQL & " from JBNC13 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        JBC13FD38 = False
        Try
            ' Rows already appended by earlier calls stay in JBNWK if this query or one of its
            ' rows fails.
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(38).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' When HCD is 999, 対象 is "9", so TCD 1 gives the year followed by "01", "9"
                    ' and "38".
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB5061")
                    JBNWK(5, OUTCNT) = dr("tb1_JB5062")
                    JBNWK(6, OUTCNT) = dr("tb1_JB5063")
                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD38 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reaching this line means every selected row has been appended and OUTCNT now holds the
        ' index of the last row.
        JBC13FD38 = True
        Return (JBC13FD38)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD39(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' Like the other functions, this one reads only NENDO, TCD, HCD and three value columns,
        ' and selects no other columns from JBNC13.
        strSQL = strSQL & ", tb1.JB5071 As tb1_JB5071"
        strSQL = strSQL & ", tb1.JB5072 As tb1_JB5072"
        strSQL = strSQL & ", tb1.JB5073 As tb1_JB5073"
        strSQL = strSQL & " from JBNC13 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' A prefecture argument that Val reads as 0 filters on TCD=0 and gives no rows unless such
        ' rows exist.
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD39 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(39).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ' Field 200 is the highest index in each row; the first dimension must not be
                    ' made smaller than the highest slot that other code writes.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' The code is always year, prefecture, 対象 and then "39", so any two rows from
                    ' this function with the same year, prefecture and 対象 get the same code.
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB5071")
                    JBNWK(5, OUTCNT) = dr("tb1_JB5072")
                    JBNWK(6, OUTCNT) = dr("tb1_JB5073")
                Loop
            End If

        Catch ex As Exception
            ' Any error in a single row, such as a NENDO that does not convert to Date, stops the
            ' whole call here.
            Throw New Exception("JBC13FD39 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        JBC13FD39 = True
        Return (JBC13FD39)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD40(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' The selected columns change from function to function, but the output slots stay 4 to 6,
        ' so the meaning of those slots depends on which function appended the row.
        strSQL = strSQL & ", tb1.JB5081 As tb1_JB5081"
        strSQL = strSQL & ", tb1.JB5082 As tb1_JB5082"
        strSQL = strSQL & ", tb1.JB5083 As tb1_JB5083"
        strSQL = strSQL & " from JBNC13 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD40 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(40).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' An HCD value other than 0, 888 or 999 still gives 対象 "0", so such rows share
                    ' their code with rows whose HCD is 0.
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB5081")
                    JBNWK(5, OUTCNT) = dr("tb1_JB5082")
                    JBNWK(6, OUTCNT) = dr("tb1_JB5083")
                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD40 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        JBC13FD40 = True
        Return (JBC13FD40)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD41(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' This function is the first to read columns whose names begin JB60, after the JB50
        ' columns read by the functions before it.
        strSQL = strSQL & ", tb1.JB6011 As tb1_JB6011"
        strSQL = strSQL & ", tb1.JB6012 As tb1_JB6012"
        strSQL = strSQL & ", tb1.JB6013 As tb1_JB6013"
        strSQL = strSQL & " from JBNC13 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD41 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(41).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    ' The year part comes from the Date form of NENDO, while field 0 keeps the raw
                    ' NENDO value as the reader returned it.
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB6011")
                    JBNWK(5, OUTCNT) = dr("tb1_JB6012")
                    JBNWK(6, OUTCNT) = dr("tb1_JB6013")
                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD41 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        JBC13FD41 = True
        Return (JBC13FD41)

    End Function

    '******************************************************************************
    '処理概要:事業所データ取得
    '引き数  ：pﾈﾝﾄﾞ      -- (INP)収集年度
    '*         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  -- (INP)都道府県
    '処理説明：事業所データ取得
    '戻り値  ：True  - 正常
    '*         False - 異常
    '******************************************************************************
    Public Function JBC13FD42(ByVal pﾈﾝﾄﾞ As String, _
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim 年度 As Date
        Dim 対象 As String
        Dim 回数 As String

        '********************
        '事業所基本
        '********************
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"             '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                '都道府県
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                '報告書
        ' The last function in the set selects the JB602 columns and marks its rows with "42".
        strSQL = strSQL & ", tb1.JB6021 As tb1_JB6021"
        strSQL = strSQL & ", tb1.JB6022 As tb1_JB6022"
        strSQL = strSQL & ", tb1.JB6023 As tb1_JB6023"
        strSQL = strSQL & " from JBNC13 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD42 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows() Then
                Do Until Not dr.Read
                    年度 = dr("tb1_NENDO")
                    対象 = If(dr("tb1_HCD") = 0, 0, If(dr("tb1_HCD") = 999, 9, If(dr("tb1_HCD") = 888, 8, 0)))
                    回数 = Int32.Parse(42).ToString("00")          '回数
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dr("tb1_NENDO")             '年度
                    ' Field 1 uses Int32.Parse on the raw TCD while the code uses Val on it, so a
                    ' TCD with a fractional part would be read differently by the two steps.
                    JBNWK(1, OUTCNT) = Int32.Parse(dr("tb1_TCD")).ToString("00")  '都道府県
                    JBNWK(2, OUTCNT) = Int32.Parse(dr("tb1_HCD")).ToString("000") '報告書
                    JBNWK(3, OUTCNT) = 年度.ToString("yyyy") & _
                                    Val(dr("tb1_TCD")).ToString("00") & 対象 & 回数 'コ－ド
                    JBNWK(4, OUTCNT) = dr("tb1_JB6021")
                    JBNWK(5, OUTCNT) = dr("tb1_JB6022")
                    JBNWK(6, OUTCNT) = dr("tb1_JB6023")
                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD42 " & ex.Message.ToString, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' A caller that runs all seven functions in turn gets one appended row per matching record
        ' from each function, all in the same array.
        JBC13FD42 = True
        Return (JBC13FD42)

    End Function

End Class
