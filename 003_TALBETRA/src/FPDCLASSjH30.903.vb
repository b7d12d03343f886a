' Seven readers query table JBNC13 for one year and prefecture and append each matching row as a
' new column of the shared table JBNWK, counting the columns in OUTCNT. They differ only in the
' item number (43 to 49) written into the key and in the three value columns copied into slots 4
' to 6. All of them share OUTCNT and JBNWK, so successive calls add rows in call order, and
' nothing here resets either one. Each query runs through dbj.ExecuteSql2, and the reader it
' returns is disposed before the method returns or rethrows.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '***********************************************************************************
    Public Function JBC13FD43(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reads item 43 (JB6031 to JB6033) for one year and prefecture and appends one row per
        ' match. Returns True when the read finishes, including when nothing matches. Any failure
        ' is rethrown, so False never reaches a caller.
        Dim SqlRd As OdbcDataReader = Nothing
        ' The query is built by concatenation. Each column gets a tb1_ alias, and the reader is
        ' indexed by those aliases, so renaming a column means changing both the Select line and
        ' the line that reads it.
        Dim SqlCmd01 As String = ""
        ' Filled by an implicit conversion from the reader's Object value. This compiles only
        ' because Option Strict is not on in this file.
        Dim SQLNENDO1 As Date
        ' Holds the one key digit taken from HCD, which is built separately for each row.
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        ' These three value columns go to slots 4, 5 and 6 in this order.
        SqlCmd01 = SqlCmd01 & ", tb1.JB6031 As tb1_JB6031"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6032 As tb1_JB6032"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6033 As tb1_JB6033"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        ' Quotes in the year are doubled to keep the literal closed. The prefecture goes through
        ' Val, so "01" becomes 1, "13abc" becomes 13, and empty or non-numeric text becomes 0.
        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' The function name is also the return variable. Its value is read only when the function
        ' ends without an exception.
        JBC13FD43 = False
        Try
            ' The call sits inside the Try, so a failure there also goes through the Catch
            ' wrapper. If it returned Nothing, HasRows would throw, that exception would be
            ' wrapped the same way, and the Finally would skip Dispose.
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            ' An empty result skips the loop, leaves OUTCNT and JBNWK unchanged, and still returns
            ' True.
            If SqlRd.HasRows = True Then
                ' Rows are appended in the order the reader returns them. The query has no Order
                ' By, so the database decides that order.
                While SqlRd.Read

                    ' NENDO must convert to Date. A value that does not aborts the read at this
                    ' row.
                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    ' Only 0, 888 and 999 are told apart. Every other area code collapses to "0",
                    ' so such rows share a key with area 0 for the same year, prefecture and item.
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    ' Item number inside the key, fixed per reader (43 to 49).
                    Dim wk1 As String = Integer.Parse(43).ToString("00")

                    ' Incremented before the row is filled, so a failure later in this row still
                    ' leaves the count advanced past a partly filled row.
                    OUTCNT = OUTCNT + 1
                    ' The first bound must be 200 in every reader. Changing it while rows exist
                    ' makes ReDim Preserve throw.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Slot 0 keeps NENDO as read, while the key in slot 3 uses only its four-digit
                    ' year.
                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    ' TCD 7 becomes "07". A longer value is not cut, so 123 stays "123".
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    ' Padded to three digits, e.g. 5 becomes "005".
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    ' Nine characters: four-digit year, two-digit prefecture, one area digit,
                    ' two-digit item. Example: a NENDO in 2018, TCD 13 and HCD 999 give
                    ' "201813943".
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    ' A database null cannot be converted to String and aborts the loop. Rows
                    ' already appended stay in the table.
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6031")
                    ' Slots 5 and 6 follow the same null rule as slot 4. Slots 7 to 200 of the new
                    ' column are not written by these readers.
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6032")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6033")

                End While
            End If

        Catch ex As Exception
            ' Prefixes the reader's name and keeps the original as the inner exception.
            Throw New Exception("JBC13FD43 " & ex.Message, ex)
        Finally
            ' Runs before the exception leaves, so the reader is disposed on both the normal and
            ' the failing path.
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        ' Reached only when the loop ends without an exception. By then the Finally has already
        ' disposed the reader.
        JBC13FD43 = True

    End Function
    '***********************************************************************************
    Public Function JBC13FD44(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 44, reading JB6041 to JB6043.
        Dim SqlRd As OdbcDataReader = Nothing
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6041 As tb1_JB6041"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6042 As tb1_JB6042"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6043 As tb1_JB6043"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        ' Val never fails, so a bad prefecture argument raises no error. It only makes the query
        ' select rows with TCD 0.
        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD44 = False
        Try
            ' Each reader opens its own result set and closes it in its Finally, so the seven
            ' readers can be called one after another.
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    ' The key ends in "44", so a row from this reader and a row from item 43 with
                    ' the same year, prefecture and area digit differ only in their last two
                    ' characters.
                    Dim wk1 As String = Integer.Parse(44).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve builds a new array and copies the old contents into it.
                    ' Appending n rows therefore copies the whole table n times.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6041")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6042")
                    ' The third value column for item 44 always lands in slot 6, the same slot the
                    ' other readers use for their third column.
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6043")

                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD44 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        JBC13FD44 = True

    End Function

    '***********************************************************************************
    Public Function JBC13FD45(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 45, reading JB6051 to JB6053.
        Dim SqlRd As OdbcDataReader = Nothing
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6051 As tb1_JB6051"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6052 As tb1_JB6052"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6053 As tb1_JB6053"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD45 = False
        Try
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    ' The literal 45 is turned into a String, parsed back to 45 and formatted as
                    ' "45". A one-digit item such as 5 would come out as "05".
                    Dim wk1 As String = Integer.Parse(45).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    ' Example: a NENDO in 2020, TCD 1 and HCD 888 give "2020" & "01" & "8" & "45",
                    ' which is "202001845".
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6051")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6052")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6053")

                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD45 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        JBC13FD45 = True

    End Function

    '***********************************************************************************
    Public Function JBC13FD46(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 46, reading JB6061 to JB6063.
        Dim SqlRd As OdbcDataReader = Nothing
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6061 As tb1_JB6061"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6062 As tb1_JB6062"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6063 As tb1_JB6063"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD46 = False
        Try
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    ' HCD 5 yields "0", the same key digit as HCD 0. Slot 2 still holds "005", so
                    ' only that slot tells the two rows apart.
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    Dim wk1 As String = Integer.Parse(46).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    ' Slot 1 goes through Integer.Parse, while the key uses Val. For a
                    ' whole-number TCD both give the same two digits.
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6061")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6062")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6063")

                End While
            End If

        Catch ex As Exception
            ' The message carries the reader's name, so a caller can see which of the seven
            ' readers failed without opening the inner exception.
            Throw New Exception("JBC13FD46 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        ' True means every returned row was appended. It does not say how many rows were appended;
        ' the change in OUTCNT shows that.
        JBC13FD46 = True

    End Function

    '***********************************************************************************
    Public Function JBC13FD47(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 47, reading JB6071 to JB6073.
        Dim SqlRd As OdbcDataReader = Nothing
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6071 As tb1_JB6071"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6072 As tb1_JB6072"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6073 As tb1_JB6073"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD47 = False
        Try
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    ' Item 47 in the key marks these rows as coming from JB6071 to JB6073.
                    Dim wk1 As String = Integer.Parse(47).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    ' Only the year part of NENDO reaches the key. Two NENDO values in the same
                    ' year therefore give the same first four characters.
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6071")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6072")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6073")

                End While
            End If

        Catch ex As Exception
            ' The inner exception keeps the original type and stack, which the wrapping Exception
            ' would otherwise hide.
            Throw New Exception("JBC13FD47 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        ' Reached after the Finally has disposed the reader.
        JBC13FD47 = True

    End Function

    '***********************************************************************************
    Public Function JBC13FD48(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 48, reading JB6081 to JB6083.
        Dim SqlRd As OdbcDataReader = Nothing
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6081 As tb1_JB6081"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6082 As tb1_JB6082"
        SqlCmd01 = SqlCmd01 & ", tb1.JB6083 As tb1_JB6083"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD48 = False
        Try
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    ' A NENDO that cannot become a Date throws here, before OUTCNT is raised, so
                    ' no partial column is left for that row.
                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    Dim wk1 As String = Integer.Parse(48).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    ' TCD 0, which an empty prefecture argument selects, is written as "00".
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB6081")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB6082")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB6083")

                End While
            End If

        Catch ex As Exception
            ' Rows appended before the failure stay in JBNWK, and OUTCNT keeps counting them.
            Throw New Exception("JBC13FD48 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        ' Reached only on a finished read.
        JBC13FD48 = True

    End Function

    '***********************************************************************************
    Public Function JBC13FD49(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same steps as JBC13FD43, for item 49. Its columns are JB7011 to JB7013, so they do not
        ' follow the JB60n pattern of the other six readers.
        Dim SqlRd As OdbcDataReader = Nothing
        ' The query text is built the same way as in the other six readers. Only the three value
        ' columns differ.
        Dim SqlCmd01 As String = ""
        Dim SQLNENDO1 As Date
        Dim wkHCD As String

        SqlCmd01 = "Select "
        SqlCmd01 = SqlCmd01 & " tb1.NENDO As tb1_NENDO"
        SqlCmd01 = SqlCmd01 & ", tb1.TCD As tb1_TCD"
        SqlCmd01 = SqlCmd01 & ", tb1.HCD As tb1_HCD"
        SqlCmd01 = SqlCmd01 & ", tb1.JB7011 As tb1_JB7011"
        SqlCmd01 = SqlCmd01 & ", tb1.JB7012 As tb1_JB7012"
        SqlCmd01 = SqlCmd01 & ", tb1.JB7013 As tb1_JB7013"
        SqlCmd01 = SqlCmd01 & " from JBNC13 As tb1 "

        ' Year quoting and the Val conversion of the prefecture work as in JBC13FD43.
        SqlCmd01 = SqlCmd01 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD49 = False
        Try
            SqlRd = dbj.ExecuteSql2(SqlCmd01)

            If SqlRd.HasRows = True Then
                While SqlRd.Read

                    SQLNENDO1 = SqlRd("tb1_NENDO") '年度
                    ' The same area-digit mapping as the other readers: 999 gives "9", 888 gives
                    ' "8", and every other value gives "0".
                    wkHCD = If(SqlRd("tb1_HCD") = 0, "0", If(SqlRd("tb1_HCD") = 999, "9", If(SqlRd("tb1_HCD") = 888, "8", "0")))
                    Dim wk1 As String = Integer.Parse(49).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = SqlRd("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(SqlRd("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(SqlRd("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = SQLNENDO1.ToString("yyyy") & Val(SqlRd("tb1_TCD")).ToString("00") & wkHCD & wk1
                    ' JB7011 goes to slot 4, like the first value column of every other reader, so
                    ' later code can read slots 4 to 6 without knowing the item.
                    JBNWK(4, OUTCNT) = SqlRd("tb1_JB7011")
                    JBNWK(5, OUTCNT) = SqlRd("tb1_JB7012")
                    JBNWK(6, OUTCNT) = SqlRd("tb1_JB7013")

                End While
            End If

        Catch ex As Exception
            ' The prefix "JBC13FD49 " goes in front of the original message.
            Throw New Exception("JBC13FD49 " & ex.Message, ex)
        Finally
            If SqlRd IsNot Nothing Then
                SqlRd.Dispose()
            End If
        End Try
        ' After this call, OUTCNT counts all rows appended by every reader called since it was
        ' last set elsewhere.
        JBC13FD49 = True

    End Function

End Class
