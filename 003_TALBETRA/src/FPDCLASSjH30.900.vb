' Seven near-identical functions each read the rows of table JBNC13 for one year and one
' prefecture number and append them to the class-wide work array JBNWK, with the class counter
' OUTCNT as the entry index. Every function selects NENDO, TCD and HCD plus its own three data
' columns, and tags its rows with a fixed two-digit record identifier from 22 to 28. Field 3 of
' each entry holds a composite key built from the year, the prefecture code, a one-digit mapping
' of HCD and that identifier. Because all seven share OUTCNT and JBNWK, the order in which callers
' run them sets the order of entries in the array. Each returns True after a normal run and throws
' a wrapped exception on any failure.
Partial Public Class FPDCLASSjH30

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：出力データ（１件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD22(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader before disposing it.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        strSQL += ", tb1.JB3061 As tb1_JB3061"
        strSQL += ", tb1.JB3062 As tb1_JB3062"
        strSQL += ", tb1.JB3063 As tb1_JB3063"

        strSQL += " from JBNC13 As tb1 "

        ' The year goes in as a quoted literal with each single quote doubled, so an input such as
        ' 20'19 becomes '20''19' and stays inside the literal.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading numeric part of the argument and yields 0 for non-numeric
        ' text, so "13" and "13x" both filter on TCD=13 and an empty string filters on TCD=0.
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        ' Every normal exit reaches the True assignment at the end, so failures show up as
        ' exceptions rather than a False result; callers must catch rather than test the return
        ' value.
        JBC13FD22 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended and OUTCNT is left unchanged, yet the
            ' function still returns True.
            If rs.HasRows Then
                Do While rs.Read

                    ' NENDO is converted implicitly to Date only to take its four-digit year for
                    ' the key; a value that cannot convert throws and is reported through the
                    ' Catch.
                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    ' Maps HCD to one digit: 999 gives 9, 888 gives 8, and 0 or any other value
                    ' gives 0, so HCD 5 and HCD 0 produce the same key digit.
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    ' Fixed identifier for this function's rows; parsing "22" and formatting it
                    ' with "00" yields "22" again.
                    Dim strレコード識別 As String = Integer.Parse("22").ToString("00")

                    ' Entries are written from OUTCNT+1 onward, so each call appends after
                    ' whatever earlier calls stored.
                    OUTCNT += 1
                    ' ReDim Preserve may only resize the last dimension, so the field dimension
                    ' must stay 200 in every function; the array grows by one entry for each row
                    ' read.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    ' Field 0 keeps the raw NENDO value from the reader, not the Date conversion.
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    ' Integer.Parse receives the column value as text; TCD 1 becomes "01" here,
                    ' and HCD 7 becomes "007" on the next line.
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    ' For a NENDO in 2023, TCD 13 and HCD 999 this gives "2023" & "13" & "9" &
                    ' "22" = "202313922"; TCD 5 would be padded to "05".
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    ' Fields 4 to 6 take the three data columns this function selects, in
                    ' select-list order.
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3061")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3062")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3063")

                Loop
            End If

        Catch ex As System.Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception, so the failing record type can be identified.
            Throw New System.Exception("JBC13FD22 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the reader even when reading throws.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD22 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：出力データ（２件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD23(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Differs from JBC13FD22 only in selecting JB3071 to JB3073 and tagging rows 23; the
        ' filter and key layout are the same.
        strSQL += ", tb1.JB3071 As tb1_JB3071"
        strSQL += ", tb1.JB3072 As tb1_JB3072"
        strSQL += ", tb1.JB3073 As tb1_JB3073"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD23 = False

        Try

            ' Rows appended before a read failure stay in JBNWK and stay counted in OUTCNT,
            ' because the exception leaves both as they were when it was thrown.
            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    ' Identifier 23 becomes the last two characters of the key in field 3.
                    Dim strレコード識別 As String = Integer.Parse("23").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3071")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3072")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3073")

                Loop
            End If

        Catch ex As System.Exception
            ' The message prefix names this function, so a failure here can be told apart from the
            ' same failure in the sibling functions.
            Throw New System.Exception("JBC13FD23 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD23 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：相談記録（３件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD24(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Selects JB3081 to JB3083 for record type 24.
        strSQL += ", tb1.JB3081 As tb1_JB3081"
        strSQL += ", tb1.JB3082 As tb1_JB3082"
        strSQL += ", tb1.JB3083 As tb1_JB3083"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD24 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    ' An HCD of 888 yields key digit 8, so a 2023 row with TCD 13 gets the key
                    ' "202313824" below.
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    Dim strレコード識別 As String = Integer.Parse("24").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3081")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3082")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3083")

                Loop
            End If

        Catch ex As System.Exception
            ' Wraps and rethrows, so the True assignment after the Try is skipped on failure.
            Throw New System.Exception("JBC13FD24 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD24 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：相談記録（４件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD25(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Selects JB4011 to JB4013; rows are tagged 25.
        strSQL += ", tb1.JB4011 As tb1_JB4011"
        strSQL += ", tb1.JB4012 As tb1_JB4012"
        strSQL += ", tb1.JB4013 As tb1_JB4013"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD25 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    Dim strレコード識別 As String = Integer.Parse("25").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    ' A null or non-integer TCD makes this line throw, which ends the loop and is
                    ' wrapped by the Catch.
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB4011")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB4012")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB4013")

                Loop
            End If

        Catch ex As System.Exception
            ' The prefix names this function so the failing record type can be identified.
            Throw New System.Exception("JBC13FD25 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD25 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：相談記録（５件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD26(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Selects JB4021 to JB4023; rows are tagged 26.
        strSQL += ", tb1.JB4021 As tb1_JB4021"
        strSQL += ", tb1.JB4022 As tb1_JB4022"
        strSQL += ", tb1.JB4023 As tb1_JB4023"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD26 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    ' Identifier 26 keeps these entries distinct in field 3 from the entries of
                    ' the other functions for the same year, prefecture and HCD digit.
                    Dim strレコード識別 As String = Integer.Parse("26").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB4021")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB4022")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB4023")

                Loop
            End If

        Catch ex As System.Exception
            ' The prefix names this function so the failing record type can be identified.
            Throw New System.Exception("JBC13FD26 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD26 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：通所（６件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD27(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Selects JB4031 to JB4033; rows are tagged 27.
        strSQL += ", tb1.JB4031 As tb1_JB4031"
        strSQL += ", tb1.JB4032 As tb1_JB4032"
        strSQL += ", tb1.JB4033 As tb1_JB4033"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD27 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    Dim strレコード識別 As String = Integer.Parse("27").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    ' Rows whose HCD values both map to 0, such as 1 and 2, get identical keys
                    ' here; field 2 still holds the full three-digit HCD that tells them apart.
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB4031")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB4032")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB4033")

                Loop
            End If

        Catch ex As System.Exception
            ' The prefix names this function so the failing record type can be identified.
            Throw New System.Exception("JBC13FD27 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC13FD27 = True

    End Function

    '// **************************************************************************************************
    '// * 取得処理（ＲＥＣ２００）
    '// *     処理済件数      ：通所（７件目）
    '// * 　　引数			：pﾈﾝﾄﾞ=年度, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ=都道府県番号
    '// * 　　返り値		：True=OK,False=NG
    '// **************************************************************************************************
    Public Function JBC13FD28(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '---------------------------------------------------------------------------
        strSQL = ""
        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"

        strSQL += ", tb1.HCD As tb1_HCD"

        ' Selects JB4041 to JB4043; rows are tagged 28.
        strSQL += ", tb1.JB4041 As tb1_JB4041"
        strSQL += ", tb1.JB4042 As tb1_JB4042"
        strSQL += ", tb1.JB4043 As tb1_JB4043"

        strSQL += " from JBNC13 As tb1 "

        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""

        JBC13FD28 = False

        Try

            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then
                Do While rs.Read

                    Dim str作成年月日 As Date = rs.Item("tb1_NENDO")
                    Dim str保護者コード As String = CStr(If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0))))
                    ' Identifier 28 is the highest tag set in these functions, so its entries end
                    ' their keys in "28".
                    Dim strレコード識別 As String = Integer.Parse("28").ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = str作成年月日.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & str保護者コード & strレコード識別
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB4041")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB4042")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB4043")

                Loop
            End If

        Catch ex As System.Exception
            ' The prefix names this function so the failing record type can be identified.
            Throw New System.Exception("JBC13FD28 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped; the number of rows appended may be zero.
        JBC13FD28 = True

    End Function

End Class
