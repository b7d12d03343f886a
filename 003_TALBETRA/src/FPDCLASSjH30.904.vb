' Reads one year's rows for one numeric TCD from table JBNC13 and appends each row to the shared
' two-dimensional array JBNWK, advancing the shared counter OUTCNT. The seven functions differ
' only in which trio of JB70x1 to JB70x3 columns they read and in the two-digit suffix, 50 to 56,
' that ends the key built in slot 3. Each call grows JBNWK past the current OUTCNT, and nothing
' here resets OUTCNT or JBNWK, so calling several of them in sequence collects all their rows side
' by side in one array. Option Strict Off is what lets the reader's Object values be compared,
' parsed and assigned without explicit casts.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row is appended. Any failure in the query or in converting
    ''' a row is rethrown wrapped, so the caller gets either True or an exception, never False. Rows
    ''' appended before a failure stay in JBNWK, and OUTCNT stays advanced.
    ''' </summary>
    Public Function JBC13FD50(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7021 As tb1_JB7021"
        SQL += ", tb1.JB7022 As tb1_JB7022"
        SQL += ", tb1.JB7023 As tb1_JB7023"
        SQL += " from JBNC13 As tb1 "
        ' The year goes in as a quoted literal with each single quote doubled, so it cannot end
        ' the literal early. The second argument passes through Val, so only its leading number is
        ' used: "13" and "13x" both become 13, and a non-numeric value becomes 0.
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD50 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    ' NENDO is converted implicitly to DateTime, so it must hold a date or a value
                    ' that converts to one. Only its year is used later, in the slot-3 key.
                    SOUDATE = dbReader("tb1_NENDO")

                    ' Maps HCD to one key digit: 999 gives "9", 888 gives "8", and 0 or any other
                    ' code gives "0". The Integer result is stored as text because HCD5 is a
                    ' String.
                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Fixed suffix "50" for this function. Each sibling uses its own number from
                    ' 51 to 56.
                    ZNO2 = Integer.Parse(50).ToString("00")

                    ' OUTCNT is incremented before writing. If it starts at 0, the first row lands
                    ' in column 1 and column 0 is not written here.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension, so the first bound must
                    ' stay 200 wherever JBNWK is resized. The array grows by one column per row,
                    ' and each resize copies the existing contents.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Slots 0 to 6 of the new column hold one output row. Higher slots are not
                    ' written by these functions.
                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    ' TCD and HCD are zero-padded to two and three digits: 7 becomes "07" and 5
                    ' becomes "005". A NULL in either column makes the conversion throw.
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' Key layout is a four-digit year, a two-digit TCD, the HCD digit and the
                    ' suffix. A row with year YYYY, TCD 7 and HCD 999 gives YYYY followed by "07",
                    ' "9" and "50", nine characters in all.
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    ' The three JB702x values are stored as read, without formatting.
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7021")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7022")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7023")

                End While

            End If

        Catch ex As Exception
            ' The function name is prefixed so the caller can tell which sibling query failed. The
            ' original exception is kept as the inner exception.
            Throw New Exception("JBC13FD50 " + ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the reader is released before any exception
            ' leaves the method.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        ' Reached only when no exception was thrown, including when the query matched no rows and
        ' nothing was appended.
        JBC13FD50 = True
        Return JBC13FD50

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50, but reads the JB7031 to JB7033 trio. Its rows follow any already
    ''' placed in JBNWK by earlier calls.
    ''' </summary>
    Public Function JBC13FD51(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7031 As tb1_JB7031"
        SQL += ", tb1.JB7032 As tb1_JB7032"
        SQL += ", tb1.JB7033 As tb1_JB7033"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD51 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' The suffix "51" marks rows from this trio. Keys built by different functions
                    ' for the same year, TCD and HCD therefore differ only in their last two
                    ' digits.
                    ZNO2 = Integer.Parse(51).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    ' Slots 4 to 6 always hold the trio in x1, x2, x3 order. The suffix in slot 3
                    ' is the only part of a column that shows which trio it came from.
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7031")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7032")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7033")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD51 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        JBC13FD51 = True
        Return JBC13FD51

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50 for the JB7041 to JB7043 trio, ending each key with "52".
    ''' </summary>
    Public Function JBC13FD52(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7041 As tb1_JB7041"
        SQL += ", tb1.JB7042 As tb1_JB7042"
        SQL += ", tb1.JB7043 As tb1_JB7043"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD52 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    ' HCD is read three times here and compared late-bound, so a value such as 888
                    ' first fails the 0 test, then the 999 test, and yields "8".
                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ZNO2 = Integer.Parse(52).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7041")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7042")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7043")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD52 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        JBC13FD52 = True
        Return JBC13FD52

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50 for the JB7051 to JB7053 trio, ending each key with "53".
    ''' </summary>
    Public Function JBC13FD53(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7051 As tb1_JB7051"
        SQL += ", tb1.JB7052 As tb1_JB7052"
        SQL += ", tb1.JB7053 As tb1_JB7053"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD53 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ZNO2 = Integer.Parse(53).ToString("00")

                    OUTCNT += 1
                    ' The row is counted and the array resized before any slot is filled. If a
                    ' conversion below fails, the new column stays partly empty.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7051")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7052")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7053")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD53 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        JBC13FD53 = True
        Return JBC13FD53

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50 for the JB7061 to JB7063 trio, ending each key with "54".
    ''' </summary>
    Public Function JBC13FD54(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7061 As tb1_JB7061"
        SQL += ", tb1.JB7062 As tb1_JB7062"
        SQL += ", tb1.JB7063 As tb1_JB7063"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD54 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ZNO2 = Integer.Parse(54).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' The TCD goes through Val here but through Integer.Parse in slot 1. For
                    ' whole-number values both give the same two-digit text, such as "07".
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7061")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7062")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7063")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD54 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        JBC13FD54 = True
        Return JBC13FD54

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50 for the JB7071 to JB7073 trio, ending each key with "55".
    ''' </summary>
    Public Function JBC13FD55(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7071 As tb1_JB7071"
        SQL += ", tb1.JB7072 As tb1_JB7072"
        SQL += ", tb1.JB7073 As tb1_JB7073"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD55 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Integer.Parse of the constant 55 yields 55, and "00" formatting keeps it as
                    ' "55", so the suffix is always two digits.
                    ZNO2 = Integer.Parse(55).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7071")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7072")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7073")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD55 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        JBC13FD55 = True
        Return JBC13FD55

    End Function

    ''' <summary>
    ''' Same steps as JBC13FD50 for the JB7081 to JB7083 trio, ending each key with "56". It is the
    ''' last of the seven suffixes.
    ''' </summary>
    Public Function JBC13FD56(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'SQL文の作成
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.JB7081 As tb1_JB7081"
        SQL += ", tb1.JB7082 As tb1_JB7082"
        SQL += ", tb1.JB7083 As tb1_JB7083"
        SQL += " from JBNC13 As tb1 "
        SQL += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC13FD56 = False

        Try
            dbReader = dbj.ExecuteSql2(SQL)

            Dim SOUDATE As DateTime
            Dim HCD5 As String
            Dim ZNO2 As String

            '取得レコードをコレクションに格納
            If dbReader.HasRows Then

                While dbReader.Read()

                    SOUDATE = dbReader("tb1_NENDO")

                    HCD5 = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ZNO2 = Integer.Parse(56).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SOUDATE.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & HCD5 & ZNO2
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB7081")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB7082")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB7083")

                End While

            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD56 " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        ' As in the other six functions, True here means only that no exception occurred, not that
        ' any row was found.
        JBC13FD56 = True
        Return JBC13FD56

    End Function

End Class
