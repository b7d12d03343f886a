' Reads rows of table JB05000 for one year value and one numeric code, and stores each row as a
' column of the shared array JBNWK. OUTCNT holds the index of the last filled column. JB51FD01
' resets both; JB51FD02 to JB51FD05 only append, so calling JB51FD01 first and the rest after it
' gathers all five column blocks into one buffer. In every appended column, slots 0 to 3 hold the
' year, the padded TCD, the padded HCD and a composite key; the key's last two digits (01 to 05)
' name the method that produced it. Slots from 4 upward hold that method's columns, and failures
' are rethrown with the method name prefixed.
Partial Public Class FPDCLASSjH30

    '関数名    :JB51FD01
    '処理概要  :SQL文をOUTPUT
    '返り値    :
    '備考      :
    Public Function JB51FD01(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        JB51FD01 = False
        'SQL出力データカウンター初期化
        Dim objCommand As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ADOQuery As String
        ADOQuery = ""
        ' Starting at -1 means the first row gets index 0 after the increment in the loop. Only
        ' this method resets the counter; the other four methods continue from wherever it stands.
        OUTCNT = -1
        ' Discards whatever the array held before. The row index is the last dimension because
        ' ReDim Preserve can only resize the last dimension, so rows can be appended while the 201
        ' field slots per row stay fixed.
        ReDim JBNWK(200, 0)

        ' The reader is indexed below by the tb1_ aliases, so renaming or adding a column here
        ' needs the matching Item lookup changed as well.
        ADOQuery = "Select "
        ADOQuery &= " tb1.NENDO As tb1_NENDO"
        ADOQuery &= ", tb1.TCD As tb1_TCD"
        ADOQuery &= ", tb1.HCD As tb1_HCD"
        ADOQuery &= ", tb1.JB0011 As tb1_JB0011"
        ADOQuery &= ", tb1.JB0012 As tb1_JB0012"
        ADOQuery &= ", tb1.JB0013 As tb1_JB0013"
        ADOQuery &= ", tb1.JB0015 As tb1_JB0015"
        ADOQuery &= ", tb1.JB0016 As tb1_JB0016"
        ADOQuery &= ", tb1.JB0017 As tb1_JB0017"
        ADOQuery &= ", tb1.JB0018 As tb1_JB0018"
        ADOQuery &= ", tb1.JB0019 As tb1_JB0019"
        ADOQuery &= ", tb1.JB0020 As tb1_JB0020"
        ADOQuery &= ", tb1.JB0021 As tb1_JB0021"
        ADOQuery &= ", tb1.JB0022 As tb1_JB0022"
        ADOQuery &= " from JB05000 As tb1 "
        ' The year is compared as quoted text, with each single quote doubled as SQL string
        ' literals require; for example O'X is sent as O''X.
        ADOQuery &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads the leading number of the text and yields 0 when there is none. So "13"
        ' filters on TCD=13, while an empty or non-numeric code filters on TCD=0.
        ADOQuery &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            '件数取得sql実行
            objCommand = dbj.ExecuteSql2(ADOQuery)
            ' An empty result skips the loop, leaves JBNWK and OUTCNT as reset above, and the
            ' method still returns True.
            If objCommand.HasRows Then
                While objCommand.Read
                    'データが存在する場合卯

                    '年度の取得
                    Dim S年度 As Date = objCommand.Item("tb1_NENDO")

                    '本家方
                    Dim H本家方 As String = If(objCommand.Item("tb1_HCD") = 0, 0, If(objCommand.Item("tb1_HCD") = 999, 9, If(objCommand.Item("tb1_HCD") = 888, 8, 0)))

                    'SQL出力データカウンターセット
                    Dim p種別 = Integer.Parse(1).ToString("00")
                    '配列拡張
                    OUTCNT = OUTCNT + 1
                    ' Grows the array by one row per record and keeps the earlier rows. On the
                    ' first record OUTCNT is 0, so the size stays as reset.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCommand.Item("tb1_NENDO")
                    ' The TCD value is parsed as an integer and padded to two digits, so 5 becomes
                    ' "05". A value that is not a whole number throws and is reported through the
                    ' Catch below.
                    JBNWK(1, OUTCNT) = Integer.Parse(objCommand.Item("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 7 becomes "007" and 999 stays "999".
                    JBNWK(2, OUTCNT) = Integer.Parse(objCommand.Item("tb1_HCD")).ToString("000")
                    ' The composite key is the four-digit year of the NENDO value, the two-digit
                    ' TCD, one digit from HCD (999 gives 9, 888 gives 8, anything else 0) and the
                    ' two-digit type. For TCD 5, HCD 999 and this method's type 01, the part after
                    ' the year is "05901". NENDO must convert to a Date above or the row fails.
                    JBNWK(3, OUTCNT) = S年度.ToString("yyyy") & Val(objCommand.Item("tb1_TCD")).ToString("00") & H本家方 & p種別
                    ' Slots 4 to 14 take the selected value columns in the same order as the
                    ' select list.
                    JBNWK(4, OUTCNT) = objCommand.Item("tb1_JB0011")
                    JBNWK(5, OUTCNT) = objCommand.Item("tb1_JB0012")
                    JBNWK(6, OUTCNT) = objCommand.Item("tb1_JB0013")
                    JBNWK(7, OUTCNT) = objCommand.Item("tb1_JB0015")
                    JBNWK(8, OUTCNT) = objCommand.Item("tb1_JB0016")
                    JBNWK(9, OUTCNT) = objCommand.Item("tb1_JB0017")
                    JBNWK(10, OUTCNT) = objCommand.Item("tb1_JB0018")
                    JBNWK(11, OUTCNT) = objCommand.Item("tb1_JB0019")
                    JBNWK(12, OUTCNT) = objCommand.Item("tb1_JB0020")
                    JBNWK(13, OUTCNT) = objCommand.Item("tb1_JB0021")
                    JBNWK(14, OUTCNT) = objCommand.Item("tb1_JB0022")

                End While

            End If
        Catch ex As Exception

            ' Wraps any database or conversion failure with the method name, so the caller can
            ' tell which of the five reads failed. The original exception stays available as
            ' InnerException.
            Throw New Exception("JB51FD01 " + ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure. It is still Nothing when
            ' ExecuteSql2 threw before returning one.
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped, so callers see either True or an exception,
        ' never the False set at entry.
        JB51FD01 = True
    End Function
    '関数名    :JB51FD02
    '処理概要  :SQL文をOUTPUT
    '返り値    :
    '備考      :
    Public Function JB51FD02(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        JB51FD02 = False

        Dim objCommand As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ADOQuery As String
        ADOQuery = ""
        ' Uses the same filter as JB51FD01 with a different column block. JBNWK and OUTCNT are not
        ' reset here, so rows are appended after whatever is already buffered.
        ADOQuery = "Select "
        ADOQuery &= " tb1.NENDO As tb1_NENDO"
        ADOQuery &= ", tb1.TCD As tb1_TCD"
        ADOQuery &= ", tb1.HCD As tb1_HCD"
        ADOQuery &= ", tb1.JB0051 As tb1_JB0051"
        ADOQuery &= ", tb1.JB0052 As tb1_JB0052"
        ADOQuery &= ", tb1.JB0053 As tb1_JB0053"
        ADOQuery &= ", tb1.JB0055 As tb1_JB0055"
        ADOQuery &= ", tb1.JB0056 As tb1_JB0056"
        ADOQuery &= ", tb1.JB0057 As tb1_JB0057"
        ADOQuery &= ", tb1.JB0058 As tb1_JB0058"
        ADOQuery &= ", tb1.JB0059 As tb1_JB0059"
        ADOQuery &= ", tb1.JB0060 As tb1_JB0060"
        ADOQuery &= ", tb1.JB0062 As tb1_JB0062"
        ADOQuery &= ", tb1.JB0063 As tb1_JB0063"
        ADOQuery &= ", tb1.JB0061 As tb1_JB0061"
        ADOQuery &= " from JB05000 As tb1 "
        ADOQuery &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ADOQuery &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            '件数取得sql実行

            objCommand = dbj.ExecuteSql2(ADOQuery)
            If objCommand.HasRows Then
                While objCommand.Read
                    'データが存在する場合卯

                    '年度の取得
                    Dim S年度 As Date = objCommand.Item("tb1_NENDO")

                    '本家方
                    Dim H本家方 As String = If(objCommand.Item("tb1_HCD") = 0, 0, If(objCommand.Item("tb1_HCD") = 999, 9, If(objCommand.Item("tb1_HCD") = 888, 8, 0)))

                    'SQL出力データカウンターセット
                    Dim p種別 = Integer.Parse(2).ToString("00")
                    '配列拡張
                    OUTCNT = OUTCNT + 1
                    ' Appends after existing rows. For example, if JB51FD01 left OUTCNT at 2, the
                    ' first row here lands at index 3.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = objCommand.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(objCommand.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(objCommand.Item("tb1_HCD")).ToString("000")
                    ' Uses the same key layout as JB51FD01 but with type 02. A record read by both
                    ' methods therefore gets two keys that differ only in their last two digits.
                    JBNWK(3, OUTCNT) = S年度.ToString("yyyy") & Val(objCommand.Item("tb1_TCD")).ToString("00") & H本家方 & p種別
                    JBNWK(4, OUTCNT) = objCommand.Item("tb1_JB0051")
                    JBNWK(5, OUTCNT) = objCommand.Item("tb1_JB0052")
                    JBNWK(6, OUTCNT) = objCommand.Item("tb1_JB0053")
                    JBNWK(7, OUTCNT) = objCommand.Item("tb1_JB0055")
                    JBNWK(8, OUTCNT) = objCommand.Item("tb1_JB0056")
                    JBNWK(9, OUTCNT) = objCommand.Item("tb1_JB0057")
                    JBNWK(10, OUTCNT) = objCommand.Item("tb1_JB0058")
                    JBNWK(11, OUTCNT) = objCommand.Item("tb1_JB0059")
                    JBNWK(12, OUTCNT) = objCommand.Item("tb1_JB0060")
                    JBNWK(13, OUTCNT) = objCommand.Item("tb1_JB0062")
                    JBNWK(14, OUTCNT) = objCommand.Item("tb1_JB0063")
                    ' Slot 15 receives JB0061, the last column in the select list, so this method
                    ' fills slots 4 to 15, one slot more than JB51FD01.
                    JBNWK(15, OUTCNT) = objCommand.Item("tb1_JB0061")

                End While

            End If
        Catch ex As Exception

            ' Same wrapping as in JB51FD01, with this method's name in front of the message.
            Throw New Exception("JB51FD02 " + ex.Message, ex)

        Finally
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

        End Try

        ' As in JB51FD01, any failure has already left through the rethrow, so reaching here means
        ' every row was buffered.
        JB51FD02 = True
    End Function
    '関数名    :JB51FD03
    '処理概要  :SQL文をOUTPUT
    '返り値    :
    '備考      :
    Public Function JB51FD03(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        JB51FD03 = False

        Dim objCommand As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ADOQuery As String
        ADOQuery = ""
        ' Third column block, appended with type 03. Apart from the selected columns and the type,
        ' it matches JB51FD01 step for step but without the reset.
        ADOQuery = "Select "
        ADOQuery &= " tb1.NENDO As tb1_NENDO"
        ADOQuery &= ", tb1.TCD As tb1_TCD"
        ADOQuery &= ", tb1.HCD As tb1_HCD"
        ADOQuery &= ", tb1.JB0071 As tb1_JB0071"
        ADOQuery &= ", tb1.JB0072 As tb1_JB0072"
        ADOQuery &= ", tb1.JB0073 As tb1_JB0073"
        ADOQuery &= ", tb1.JB0075 As tb1_JB0075"
        ADOQuery &= ", tb1.JB0076 As tb1_JB0076"
        ADOQuery &= ", tb1.JB0077 As tb1_JB0077"
        ADOQuery &= ", tb1.JB0078 As tb1_JB0078"
        ADOQuery &= ", tb1.JB0079 As tb1_JB0079"
        ADOQuery &= ", tb1.JB0080 As tb1_JB0080"
        ADOQuery &= ", tb1.JB0081 As tb1_JB0081"
        ADOQuery &= ", tb1.JB0082 As tb1_JB0082"
        ADOQuery &= " from JB05000 As tb1 "
        ADOQuery &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ADOQuery &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            '件数取得sql実行

            objCommand = dbj.ExecuteSql2(ADOQuery)
            If objCommand.HasRows Then
                While objCommand.Read
                    'データが存在する場合卯

                    '年度の取得
                    Dim S年度 As Date = objCommand.Item("tb1_NENDO")

                    '本家方
                    Dim H本家方 As String = If(objCommand.Item("tb1_HCD") = 0, 0, If(objCommand.Item("tb1_HCD") = 999, 9, If(objCommand.Item("tb1_HCD") = 888, 8, 0)))

                    'SQL出力データカウンターセット
                    Dim p種別 = Integer.Parse(3).ToString("00")
                    '配列拡張
                    OUTCNT = OUTCNT + 1
                    ' The row index continues from the count left by the earlier methods.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = objCommand.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(objCommand.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(objCommand.Item("tb1_HCD")).ToString("000")
                    ' The key ends in 03 here. For example, TCD 12 and HCD 888 give "12803" after
                    ' the year.
                    JBNWK(3, OUTCNT) = S年度.ToString("yyyy") & Val(objCommand.Item("tb1_TCD")).ToString("00") & H本家方 & p種別
                    JBNWK(4, OUTCNT) = objCommand.Item("tb1_JB0071")
                    JBNWK(5, OUTCNT) = objCommand.Item("tb1_JB0072")
                    JBNWK(6, OUTCNT) = objCommand.Item("tb1_JB0073")
                    JBNWK(7, OUTCNT) = objCommand.Item("tb1_JB0075")
                    JBNWK(8, OUTCNT) = objCommand.Item("tb1_JB0076")
                    JBNWK(9, OUTCNT) = objCommand.Item("tb1_JB0077")
                    JBNWK(10, OUTCNT) = objCommand.Item("tb1_JB0078")
                    JBNWK(11, OUTCNT) = objCommand.Item("tb1_JB0079")
                    JBNWK(12, OUTCNT) = objCommand.Item("tb1_JB0080")
                    JBNWK(13, OUTCNT) = objCommand.Item("tb1_JB0081")
                    ' Slots 4 to 14 are filled in select order, the same span as JB51FD01.
                    JBNWK(14, OUTCNT) = objCommand.Item("tb1_JB0082")

                End While

            End If
        Catch ex As Exception

            Throw New Exception("JB51FD03 " + ex.Message, ex)

        Finally
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

        End Try

        JB51FD03 = True
    End Function
    '関数名    :JB51FD04
    '処理概要  :SQL文をOUTPUT
    '返り値    :
    '備考      :
    Public Function JB51FD04(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        JB51FD04 = False

        Dim objCommand As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ADOQuery As String
        ADOQuery = ""
        ' Fourth column block, with nine value columns, so only slots 4 to 12 are written for
        ' these rows.
        ADOQuery = "Select "
        ADOQuery &= " tb1.NENDO As tb1_NENDO"
        ADOQuery &= ", tb1.TCD As tb1_TCD"
        ADOQuery &= ", tb1.HCD As tb1_HCD"
        ADOQuery &= ", tb1.JB0091 As tb1_JB0091"
        ADOQuery &= ", tb1.JB0092 As tb1_JB0092"
        ADOQuery &= ", tb1.JB0093 As tb1_JB0093"
        ADOQuery &= ", tb1.JB0095 As tb1_JB0095"
        ADOQuery &= ", tb1.JB0096 As tb1_JB0096"
        ADOQuery &= ", tb1.JB0097 As tb1_JB0097"
        ADOQuery &= ", tb1.JB0098 As tb1_JB0098"
        ADOQuery &= ", tb1.JB0099 As tb1_JB0099"
        ADOQuery &= ", tb1.JB0101 As tb1_JB0101"
        ADOQuery &= " from JB05000 As tb1 "
        ADOQuery &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ADOQuery &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            '件数取得sql実行

            objCommand = dbj.ExecuteSql2(ADOQuery)
            If objCommand.HasRows Then
                While objCommand.Read
                    'データが存在する場合卯

                    '年度の取得
                    Dim S年度 As Date = objCommand.Item("tb1_NENDO")

                    '本家方
                    Dim H本家方 As String = If(objCommand.Item("tb1_HCD") = 0, 0, If(objCommand.Item("tb1_HCD") = 999, 9, If(objCommand.Item("tb1_HCD") = 888, 8, 0)))

                    'SQL出力データカウンターセット
                    Dim p種別 = Integer.Parse(4).ToString("00")
                    '配列拡張
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = objCommand.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(objCommand.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(objCommand.Item("tb1_HCD")).ToString("000")
                    ' The key ends in 04. An HCD of 0, or any code other than 999 and 888, gives
                    ' the digit 0; for example, TCD 3 and HCD 5 give "03004" after the year.
                    JBNWK(3, OUTCNT) = S年度.ToString("yyyy") & Val(objCommand.Item("tb1_TCD")).ToString("00") & H本家方 & p種別
                    JBNWK(4, OUTCNT) = objCommand.Item("tb1_JB0091")
                    JBNWK(5, OUTCNT) = objCommand.Item("tb1_JB0092")
                    JBNWK(6, OUTCNT) = objCommand.Item("tb1_JB0093")
                    JBNWK(7, OUTCNT) = objCommand.Item("tb1_JB0095")
                    JBNWK(8, OUTCNT) = objCommand.Item("tb1_JB0096")
                    JBNWK(9, OUTCNT) = objCommand.Item("tb1_JB0097")
                    JBNWK(10, OUTCNT) = objCommand.Item("tb1_JB0098")
                    JBNWK(11, OUTCNT) = objCommand.Item("tb1_JB0099")
                    ' JB0101 goes to slot 12, directly after JB0099 in slot 11.
                    JBNWK(12, OUTCNT) = objCommand.Item("tb1_JB0101")

                End While

            End If
        Catch ex As Exception

            Throw New Exception("JB51FD04 " + ex.Message, ex)

        Finally
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

        End Try

        JB51FD04 = True
    End Function
    '関数名    :JB51FD05
    '処理概要  :SQL文をOUTPUT
    '返り値    :
    '備考      :
    Public Function JB51FD05(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        JB51FD05 = False

        Dim objCommand As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ADOQuery As String
        ADOQuery = ""
        ' Fifth column block, with type 05. Like JB51FD02 to JB51FD04, it appends to the buffer
        ' state left by earlier calls.
        ADOQuery = "Select "
        ADOQuery &= " tb1.NENDO As tb1_NENDO"
        ADOQuery &= ", tb1.TCD As tb1_TCD"
        ADOQuery &= ", tb1.HCD As tb1_HCD"
        ADOQuery &= ", tb1.JB0111 As tb1_JB0111"
        ADOQuery &= ", tb1.JB0112 As tb1_JB0112"
        ADOQuery &= ", tb1.JB0113 As tb1_JB0113"
        ADOQuery &= ", tb1.JB0115 As tb1_JB0115"
        ADOQuery &= ", tb1.JB0116 As tb1_JB0116"
        ADOQuery &= ", tb1.JB0117 As tb1_JB0117"
        ADOQuery &= ", tb1.JB0118 As tb1_JB0118"
        ADOQuery &= ", tb1.JB0119 As tb1_JB0119"
        ADOQuery &= ", tb1.JB0121 As tb1_JB0121"
        ADOQuery &= " from JB05000 As tb1 "
        ADOQuery &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ADOQuery &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            '件数取得sql実行

            objCommand = dbj.ExecuteSql2(ADOQuery)
            If objCommand.HasRows Then
                While objCommand.Read
                    'データが存在する場合卯

                    '年度の取得
                    Dim S年度 As Date = objCommand.Item("tb1_NENDO")

                    '本家方
                    Dim H本家方 As String = If(objCommand.Item("tb1_HCD") = 0, 0, If(objCommand.Item("tb1_HCD") = 999, 9, If(objCommand.Item("tb1_HCD") = 888, 8, 0)))

                    'SQL出力データカウンターセット
                    Dim p種別 = Integer.Parse(5).ToString("00")
                    '配列拡張
                    OUTCNT = OUTCNT + 1
                    ' Appends one more row after everything buffered so far, keeping earlier rows.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCommand.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(objCommand.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(objCommand.Item("tb1_HCD")).ToString("000")
                    ' The key ends in 05, so rows from this block sort after the same record's
                    ' rows from the other four methods when ordered by key.
                    JBNWK(3, OUTCNT) = S年度.ToString("yyyy") & Val(objCommand.Item("tb1_TCD")).ToString("00") & H本家方 & p種別
                    JBNWK(4, OUTCNT) = objCommand.Item("tb1_JB0111")
                    JBNWK(5, OUTCNT) = objCommand.Item("tb1_JB0112")
                    JBNWK(6, OUTCNT) = objCommand.Item("tb1_JB0113")
                    JBNWK(7, OUTCNT) = objCommand.Item("tb1_JB0115")
                    JBNWK(8, OUTCNT) = objCommand.Item("tb1_JB0116")
                    JBNWK(9, OUTCNT) = objCommand.Item("tb1_JB0117")
                    JBNWK(10, OUTCNT) = objCommand.Item("tb1_JB0118")
                    JBNWK(11, OUTCNT) = objCommand.Item("tb1_JB0119")
                    ' Slot 12 is set to the literal 0 for every row of this block rather than read
                    ' from the table. This shifts JB0121 to slot 13.
                    JBNWK(12, OUTCNT) = 0
                    JBNWK(13, OUTCNT) = objCommand.Item("tb1_JB0121")


                End While

            End If
        Catch ex As Exception

            ' Same wrapping as the other methods, with this method's name in front of the message.
            Throw New Exception("JB51FD05 " + ex.Message, ex)

        Finally
            If Not objCommand Is Nothing Then
                objCommand.Dispose()
            End If

        End Try

        ' Returns True once all matching rows are appended; zero matching rows also ends here with
        ' True.
        JB51FD05 = True
    End Function
End Class
