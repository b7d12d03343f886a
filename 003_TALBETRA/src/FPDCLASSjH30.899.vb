' Reads the JBNC13 rows that match one NENDO and one TCD and appends each row to the class's JBNWK
' work array as a new column, advancing the OUTCNT counter. Each of the seven functions selects
' NENDO, TCD and HCD plus its own trio of JB columns, and stamps its rows with a two-digit heading
' code equal to its suffix, 15 through 21. None of them resets JBNWK or OUTCNT, so calling several
' in turn stacks their rows in call order. Each one either returns True after reading every row or
' throws an exception whose message starts with its own name.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports System.IO.StreamWriter
Imports System.Drawing.Printing

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 商品ＣＤ１５
    ''' </summary>
    Public Function JBC13FD15(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is declared outside Try so the Finally block can dispose of it however the
        ' query and loop end; it stays Nothing if ExecuteSql2 itself throws.
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        ' The tb1_* aliases are the names the loop reads back, so renaming a column on one side
        ' means renaming it on the other.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB2071 As tb1_JB2071"
        strSQL &= ", tb1.JB2072 As tb1_JB2072"
        strSQL &= ", tb1.JB2073 As tb1_JB2073"
        strSQL &= " from JBNC13 As tb1 "
        ' The NENDO argument becomes a quoted literal with each single quote doubled, so O'X
        ' becomes 'O''X'. The TCD argument passes through Val, which keeps only a leading number:
        ' "13" gives 13, "12ab" gives 12, and a blank or non-numeric string gives 0. A bad code
        ' therefore filters on TCD=0 and does not fail.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' False is set first, but the Catch always rethrows, so a caller only ever gets True or an
        ' exception.
        JBC13FD15 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended, OUTCNT is unchanged, and the function
            ' still returns True.
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    ' gCd is a one-digit group taken from HCD: 0 gives 0, 999 gives 9, 888 gives
                    ' 8, and every other value also gives 0. For example, HCD 5 and HCD 0 share
                    ' the digit 0. The integer result is stored in the String gCd as "0", "8" or
                    ' "9".
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' k becomes the last two characters of the key in slot 3, which is built as
                    ' the year, the two-digit TCD, gCd and k. For TCD 7 and HCD 888, the key is
                    ' the four-digit year of NENDO followed by "07", "8" and "15", nine characters
                    ' in all.
                    k = (15).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ' OUTCNT is raised before the ReDim, so each record lands one column past the
                    ' last one written. Preserve lets only the last bound change, so once JBNWK
                    ' exists the 200 must equal its first bound. Each row reallocates and copies
                    ' the whole array.
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    ' Slot 0 keeps NENDO as the reader returned it, while thatDate, converted from
                    ' the same value, supplies only the year for the key.
                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    ' Slots 1 and 2 are zero-padded text: TCD 7 becomes "07" and HCD 5 becomes
                    ' "005". Integer.Parse works on the value's string form, so a value that is
                    ' not a whole number throws partway through the row.
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ                                            ↓大分類
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    ' Slots 4 to 6 take the three selected columns without conversion; slots 7 to
                    ' 200 of the row are not written here.
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB2071")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB2072")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB2073")

                Loop
            End If

        Catch ex As Exception
            ' If a row fails after OUTCNT was raised, that partly filled column and every earlier
            ' one stay in JBNWK. Only the message changes, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JBC13FD15 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        ' Reached only when every row has been read without error.
        JBC13FD15 = True

    End Function
    ''' <summary>
    ''' 商品ＣＤ１６
    ''' </summary>
    Public Function JBC13FD16(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        ' This function has the same shape as JBC13FD15 and differs only in selecting JB2081 to
        ' JB2083 and using heading code "16". A change to the key layout or the slot order has to
        ' be made in all seven functions alike.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB2081 As tb1_JB2081"
        strSQL &= ", tb1.JB2082 As tb1_JB2082"
        strSQL &= ", tb1.JB2083 As tb1_JB2083"
        strSQL &= " from JBNC13 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD16 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    ' Any HCD other than 0, 999 or 888 still yields group digit 0, so such rows
                    ' get the same key as HCD 0 rows with the same year and TCD.
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' For TCD 42 and HCD 999, the key written below ends with "42", "9" and "16".
                    k = (16).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    ' JB2081, JB2082 and JB2083 fill slots 4, 5 and 6 in that order.
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB2081")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB2082")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB2083")

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD16 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        JBC13FD16 = True

    End Function
    ''' <summary>
    ''' 商品ＣＤ１７
    ''' </summary>
    Public Function JBC13FD17(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB3011 As tb1_JB3011"
        strSQL &= ", tb1.JB3012 As tb1_JB3012"
        strSQL &= ", tb1.JB3013 As tb1_JB3013"
        strSQL &= " from JBNC13 As tb1 "
        ' The TCD filter is numeric and unquoted, so the database compares the column as a number.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD17 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' A row with TCD 3 and HCD 0 gets the key year, "03", "0" and "17".
                    k = (17).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ' Rows are appended, not merged, so two calls for the same NENDO and TCD
                    ' produce duplicate columns.
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB3011")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB3012")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB3013")

                Loop
            End If

        Catch ex As Exception
            ' The function name in the message tells the caller which of the seven readers failed.
            Throw New Exception("JBC13FD17 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        JBC13FD17 = True

    End Function
    ''' <summary>
    ''' 商品ＣＤ１８
    ''' </summary>
    Public Function JBC13FD18(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB3021 As tb1_JB3021"
        strSQL &= ", tb1.JB3022 As tb1_JB3022"
        strSQL &= ", tb1.JB3023 As tb1_JB3023"
        strSQL &= " from JBNC13 As tb1 "
        ' The filter uses the same NENDO and TCD pair as its siblings, so one call of each
        ' function covers the same set of records.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD18 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    ' HCD is compared against 0, 999 and 888 through late binding on the reader's
                    ' object value, before any padding is applied.
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' This function's heading code is "18".
                    k = (18).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    ' JB3021 to JB3023 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB3021")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB3022")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB3023")

                Loop
            End If

        Catch ex As Exception
            ' Rows appended before the failure are not removed.
            Throw New Exception("JBC13FD18 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        JBC13FD18 = True

    End Function
    ''' <summary>
    ''' 商品ＣＤ１９
    ''' </summary>
    Public Function JBC13FD19(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB3031 As tb1_JB3031"
        strSQL &= ", tb1.JB3032 As tb1_JB3032"
        strSQL &= ", tb1.JB3033 As tb1_JB3033"
        strSQL &= " from JBNC13 As tb1 "
        ' The argument names are passed straight into the NENDO and TCD conditions, with the same
        ' quoting and Val handling as above.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD19 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            ' HasRows is tested first, so an empty result skips the loop entirely.
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' This function's heading code is "19", so its keys end in "19".
                    k = (19).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    ' NENDO goes into slot 0 unformatted, while the key in slot 3 uses only its
                    ' four-digit year.
                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB3031")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB3032")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB3033")

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD19 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        ' A True result means the loop finished; it does not show that any row was appended.
        JBC13FD19 = True

    End Function

    ''' <summary>
    ''' 商品ＣＤ２０
    ''' </summary>
    Public Function JBC13FD20(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB3041 As tb1_JB3041"
        strSQL &= ", tb1.JB3042 As tb1_JB3042"
        strSQL &= ", tb1.JB3043 As tb1_JB3043"
        strSQL &= " from JBNC13 As tb1 "
        ' The selection differs from JBC13FD15 only in the trio JB3041 to JB3043.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD20 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            ' When rows exist, each one read adds exactly one column to JBNWK.
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' This function's heading code is "20".
                    k = (20).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ' Reallocation happens once per row, so the cost grows with the number of rows
                    ' already held.
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    ' JB3041 to JB3043 go to slots 4 to 6 exactly as read.
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB3041")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB3042")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB3043")


                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD20 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        ' Set only after the reader has been disposed in Finally.
        JBC13FD20 = True

    End Function
    ''' <summary>
    ''' 商品ＣＤ２１
    ''' </summary>
    Public Function JBC13FD21(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim supplyDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim impCode As String
        Dim cd_no As String
        Dim gCd As String
        Dim k As String
        Dim teCatDtl As String

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.JB3051 As tb1_JB3051"
        strSQL &= ", tb1.JB3052 As tb1_JB3052"
        strSQL &= ", tb1.JB3053 As tb1_JB3053"
        strSQL &= " from JBNC13 As tb1 "
        ' This query reads JB3051 to JB3053, the last trio in this group of functions.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD21 = False

        Try

            supplyDr = _
              dbj.ExecuteSql2(strSQL)
            If supplyDr.HasRows Then
                '全部取得
                Do Until Not supplyDr.Read
                    '取得 
                    Dim thatDate As Date = supplyDr("tb1_NENDO")
                    gCd = If(supplyDr("tb1_HCD") = 0, 0, If(supplyDr("tb1_HCD") = 999, 9, If(supplyDr("tb1_HCD") = 888, 8, 0)))

                    ' The heading code here is "21", giving keys such as year, "07", "0" and "21"
                    ' for TCD 7 and HCD 0.
                    k = (21).ToString("00")   '見出しＣＤ

                    '書き込み
                    Me.OUTCNT = Me.OUTCNT + 1
                    ' The counter step and the array growth stay paired so that OUTCNT always
                    ' names the last column in use.
                    ReDim Preserve JBNWK(200, Me.OUTCNT)

                    JBNWK(0, OUTCNT) = supplyDr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(supplyDr("tb1_TCD")).ToString("00")    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(supplyDr("tb1_HCD")).ToString("000")
                    '見出しＣＤ
                    JBNWK(3, OUTCNT) = thatDate.ToString("yyyy") & Val(supplyDr("tb1_TCD")).ToString("00") & gCd & k
                    ' JB3051 to JB3053 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = supplyDr("tb1_JB3051")
                    JBNWK(5, OUTCNT) = supplyDr("tb1_JB3052")
                    JBNWK(6, OUTCNT) = supplyDr("tb1_JB3053")

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("JBC13FD21 " & ex.Message, ex)
        Finally
            If Not supplyDr Is Nothing Then
                supplyDr.Dispose()
            End If
        End Try


        ' Returned only after every matching row has been appended.
        JBC13FD21 = True

    End Function


End Class
