' Copies rows from tables JBNC11 and JBNC11A into the work array JBNWK, one new column per
' database row. Each of the seven functions JBC11FD03 to JBC11FD09 selects NENDO, TCD, HCD and a
' fixed set of three or four value columns for one NENDO and one TCD. For each row it advances the
' counter OUTCNT, widens JBNWK and writes the keys and values into that new column. Slot 3 holds a
' composite key built from the year, TCD, a one-digit code derived from HCD, and a two-digit
' number that identifies the function (03 to 09). OUTCNT and JBNWK are not declared here and every
' function appends to the same pair, so entries pile up in call order and are never cleared.
' Errors are rethrown with the function name as a prefix, and any reader obtained is disposed.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '------------------------------------------------------------------------------------------------
    '　寡婦等ひとり親の特例
    '------------------------------------------------------------------------------------------------
    '   寡婦等のひとり親の特例(2) 
    '------------------------------------------------------------------------------------------------


    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD03(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if
        ' ExecuteSql2 throws, and the Finally check allows for that.
        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'JB1032      JBNC11.JB1032            (ひとり親)所得の額
        SQL = "Select "
        ' Every column gets a tb1_ alias and the row loop reads values only through these aliases,
        ' so renaming an alias means changing the matching Item call too.
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        SQL = SQL + ", tb1.JB1032 As tb1_JB1032"
        SQL = SQL + ", tb1.JB1033 As tb1_JB1033"
        SQL = SQL + ", tb1.JB1036 As tb1_JB1036"
        SQL = SQL + " from JBNC11 As tb1 "
        ' The year goes in as a quoted literal with each single quote doubled, so an input of 2018
        ' gives NENDO='2018'. The second argument passes through Val, which yields a number (13
        ' for "13", 0 for empty or non-numeric text), so a number rather than raw text reaches the
        ' TCD comparison.
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' False is set first, but there is no early exit and the Catch rethrows, so a caller only
        ' ever sees True on a normal return; failure arrives as an exception instead.
        JBC11FD03 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            ' The reader returned here is owned by this function and is disposed in the Finally
            ' block whether the loop finishes or throws.
            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            ' With no matching rows nothing is appended, OUTCNT keeps its value, and the function
            ' still returns True.
            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False
                    ' NENDO is converted to Date so its four-digit year can start the key in slot
                    ' 3; a value that cannot convert raises an exception, which the Catch
                    ' rethrows.
                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    ' HCD maps to the one-digit code used in the key: 999 gives "9", 888 gives
                    ' "8", and 0 or any other value gives "0". The Integer literals become String
                    ' on assignment.
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    Dim pHBANGO As String
                    ' Integer.Parse turns 3 into text and parses it back, then ToString("00") pads
                    ' it to "03"; this fixed number marks each entry as coming from this function,
                    ' with FD04 to FD09 using 04 to 09.
                    pHBANGO = Integer.Parse(3).ToString("00")

                    ' The counter is incremented before use, so the first row of a call lands one
                    ' column past whatever the previous call wrote.
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so the first stays 0 to
                    ' 200 while the column count grows by one per row; columns already written
                    ' keep their contents.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Slot 0 keeps NENDO as read, unformatted. Slots 1 and 2 hold TCD padded to
                    ' two digits and HCD padded to three, so a TCD of 5 becomes "05" and an HCD of
                    ' 0 becomes "000".
                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")


                    ' Composite key of year, two-digit TCD, HCD code and function number. For
                    ' NENDO in 2018, TCD 13 and HCD 999: "2018" + "13" + "9" + "03" = "201813903".
                    ' Any HCD other than 888 or 999 yields the same digit "0".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    ' This function fills only slots 4 to 6, with JB1032, JB1033 and JB1036 in
                    ' that order; slot 7 of the new column is not written here, unlike FD04 to
                    ' FD09.
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1032")
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1033")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1036")

                Loop

            End If


        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message gains the
            ' function name as a prefix. Columns appended before the failing row stay in JBNWK,
            ' and OUTCNT is not rolled back.
            Throw New Exception("JBC11FD03 " & ex.Message, ex)

        Finally

            ' Runs on success and on failure; the Nothing check covers the case where ExecuteSql2
            ' threw before a reader was assigned.
            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        ' Reached only when no exception escaped, so a normal return is always True.
        JBC11FD03 = True


    End Function


    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD04(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""


        'JB1041      JBNC11.JB1041            (ひとり親)扶養親族の数(上欄)
        'JB1042      JBNC11.JB1042            (ひとり親)扶養親族の数(中欄)
        'JB1043      JBNC11.JB1043            (ひとり親)扶養親族の数(下欄)
        'JB1046      JBNC11.JB1046            (ひとり親)源泉徴収額
        SQL = "Select "
        ' Same query shape as JBC11FD03 over JBNC11, but with four value columns: JB1041, JB1042,
        ' JB1043 and JB1046.
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        SQL = SQL + ", tb1.JB1041 As tb1_JB1041"
        SQL = SQL + ", tb1.JB1042 As tb1_JB1042"
        SQL = SQL + ", tb1.JB1043 As tb1_JB1043"
        SQL = SQL + ", tb1.JB1046 As tb1_JB1046"
        SQL = SQL + " from JBNC11 As tb1 "
        ' Val skips leading spaces, so an input of " 7" produces TCD=7; the year is quoted with
        ' single quotes doubled.
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' As in each function here, this False is never returned, because the only normal exit is
        ' the True assignment at the end.
        JBC11FD04 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    ' A row with HCD 888 gets the digit "8"; 0 and unlisted codes share "0".
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号


                    Dim pHBANGO As String
                    ' Gives "04", the number that tags this function's entries in the slot 3 key.
                    pHBANGO = Integer.Parse(4).ToString("00")

                    ' Each row read adds one column, so a call that reads n rows raises OUTCNT by
                    ' exactly n.
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2019, TCD 1 and HCD 888: "2019" + "01" + "8" + "04" =
                    ' "201901804".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    ' Slots 4 to 7 take JB1041, JB1042, JB1043 and JB1046 in select order.
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1041")
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1042")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1043")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1046")

                Loop

            End If


        Catch ex As Exception
            ' The message is prefixed with JBC11FD04, and rows already appended by this call
            ' remain in JBNWK.
            Throw New Exception("JBC11FD04 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        ' Only a call that completed the loop without an exception gets here.
        JBC11FD04 = True

    End Function

    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD05(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""


        'JB1051      JBNC11.JB1051            (ひとり親)所
        'JB1053      JBNC11.JB1053            (ひとり親)雑(総合譲渡用は内枠)
        'JB1052      JBNC11.JB1052            (ひとり親)所(総合譲渡用は内枠)
        'JB1056      JBNC11.JB1056            (ひとり親)特別控除額
        SQL = "Select "
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        ' Value columns for this function are JB1051, JB1052, JB1053 and JB1056, taken from JBNC11
        ' with the same NENDO and TCD filter.
        SQL = SQL + ", tb1.JB1051 As tb1_JB1051"
        SQL = SQL + ", tb1.JB1052 As tb1_JB1052"
        SQL = SQL + ", tb1.JB1053 As tb1_JB1053"
        SQL = SQL + ", tb1.JB1056 As tb1_JB1056"
        SQL = SQL + " from JBNC11 As tb1 "
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' The False here is overwritten at the end; errors leave the function by the rethrow
        ' rather than by a False result.
        JBC11FD05 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    ' HCD 0 and any unlisted HCD both give "0", so such rows share a key in slot 3
                    ' and differ only in slot 2.
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    'JB1051      JBNC11.JB1051            (ひとり親)所
                    'JB1053      JBNC11.JB1053            (ひとり親)雑(総合譲渡用は内枠)
                    'JB1052      JBNC11.JB1052            (ひとり親)所(総合譲渡用は内枠)
                    'JB1056      JBNC11.JB1056            (ひとり親)特別控除額

                    Dim pHBANGO As String
                    ' Gives "05" for the last two digits of the slot 3 key.
                    pHBANGO = Integer.Parse(5).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2018, TCD 13 and HCD 0: "2018" + "13" + "0" + "05" =
                    ' "201813005". An HCD of 12 would give the same key.
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1051")
                    ' Slot 5 takes JB1052 and slot 6 takes JB1053, following the select order
                    ' rather than the order of the column notes above.
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1052")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1053")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1056")
                Loop

            End If


        Catch ex As Exception
            ' The wrapped message starts with JBC11FD05, so the failing function can be found from
            ' the message alone.
            Throw New Exception("JBC11FD05 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        JBC11FD05 = True

    End Function
    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD06(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""


        'JB1061      JBNC11.JB1061            (ひとり親)所
        'JB1063      JBNC11.JB1063            (ひとり親)雑(総合譲渡用は内枠)
        'JB1062      JBNC11.JB1062            (ひとり親)所(総合譲渡用は内枠)
        'JB1066      JBNC11.JB1066            (ひとり親)特別控除額

        SQL = "Select "
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        ' Value columns are JB1061, JB1062, JB1063 and JB1066 from JBNC11.
        SQL = SQL + ", tb1.JB1061 As tb1_JB1061"
        SQL = SQL + ", tb1.JB1062 As tb1_JB1062"
        SQL = SQL + ", tb1.JB1063 As tb1_JB1063"
        SQL = SQL + ", tb1.JB1066 As tb1_JB1066"
        SQL = SQL + " from JBNC11 As tb1 "
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD06 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    'JB1061      JBNC11.JB1061            (ひとり親)所
                    'JB1063      JBNC11.JB1063            (ひとり親)雑(総合譲渡用は内枠)
                    'JB1062      JBNC11.JB1062            (ひとり親)所(総合譲渡用は内枠)
                    'JB1066      JBNC11.JB1066            (ひとり親)特別控除額


                    Dim pHBANGO As String
                    ' Gives "06" as the function number in the key.
                    pHBANGO = Integer.Parse(6).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2020, TCD 40 and HCD 999: "2020" + "40" + "9" + "06" =
                    ' "202040906".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1061")
                    ' Slots 5 and 6 hold JB1062 and JB1063 in that order, the same slot layout as
                    ' JBC11FD05.
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1062")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1063")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1066")

                Loop

            End If


        Catch ex As Exception
            ' Partial output stays in JBNWK after a failure, because nothing here undoes the
            ' columns already appended.
            Throw New Exception("JBC11FD06 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        JBC11FD06 = True

    End Function

    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD07(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""


        'JB1081      JBNC11.JB1081            (ひとり親)所
        'JB1083      JBNC11.JB1083            (ひとり親)雑(総合譲渡用は内枠)
        'JB1082      JBNC11.JB1082            (ひとり親)所(総合譲渡用は内枠)
        'JB1086      JBNC11.JB1086            (ひとり親)特別控除額
        SQL = "Select "
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        ' Value columns are JB1081, JB1082, JB1083 and JB1086 from JBNC11.
        SQL = SQL + ", tb1.JB1081 As tb1_JB1081"
        SQL = SQL + ", tb1.JB1082 As tb1_JB1082"
        SQL = SQL + ", tb1.JB1083 As tb1_JB1083"
        SQL = SQL + ", tb1.JB1086 As tb1_JB1086"
        SQL = SQL + " from JBNC11 As tb1 "
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD07 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    'JB1081      JBNC11.JB1081            (ひとり親)所
                    'JB1083      JBNC11.JB1083            (ひとり親)雑(総合譲渡用は内枠)
                    'JB1082      JBNC11.JB1082            (ひとり親)所(総合譲渡用は内枠)
                    'JB1086      JBNC11.JB1086            (ひとり親)特別控除額

                    Dim pHBANGO As String
                    ' Gives "07" as the function number in the key.
                    pHBANGO = Integer.Parse(7).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2018, TCD 27 and HCD 888: "2018" + "27" + "8" + "07" =
                    ' "201827807".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1081")
                    ' Slot 5 is JB1082 and slot 6 is JB1083, matching the select order.
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1082")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1083")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1086")

                Loop

            End If


        Catch ex As Exception
            ' The message is prefixed with JBC11FD07, and the original exception stays available
            ' as the inner exception.
            Throw New Exception("JBC11FD07 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        JBC11FD07 = True

    End Function

    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD08(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'JB1091      JBNC11.JB1091            (ひとり親)所
        'JB1093      JBNC11.JB1093            (ひとり親)雑(総合譲渡用は内枠)
        'JB1092      JBNC11.JB1092            (ひとり親)所(総合譲渡用は内枠)
        'JB1096      JBNC11.JB1096            (ひとり親)
        SQL = "Select "
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        ' Value columns are JB1091, JB1092, JB1093 and JB1096 from JBNC11.
        SQL = SQL + ", tb1.JB1091 As tb1_JB1091"
        SQL = SQL + ", tb1.JB1092 As tb1_JB1092"
        SQL = SQL + ", tb1.JB1093 As tb1_JB1093"
        SQL = SQL + ", tb1.JB1096 As tb1_JB1096"
        SQL = SQL + " from JBNC11 As tb1 "
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' The False here is overwritten at the end; the function gives no other result than True
        ' or an exception.
        JBC11FD08 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    'JB1091      JBNC11.JB1091            (ひとり親)所
                    'JB1093      JBNC11.JB1093            (ひとり親)雑(総合譲渡用は内枠)
                    'JB1092      JBNC11.JB1092            (ひとり親)所(総合譲渡用は内枠)
                    'JB1096      JBNC11.JB1096            (ひとり親)
                    Dim pHBANGO As String
                    ' Gives "08" as the function number in the key.
                    pHBANGO = Integer.Parse(8).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2019, TCD 13 and HCD 5: "2019" + "13" + "0" + "08" =
                    ' "201913008".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1091")
                    ' Slots 5 and 6 hold JB1092 and JB1093; slot 7 takes JB1096.
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1092")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1093")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1096")

                Loop

            End If


        Catch ex As Exception
            ' The message is prefixed with JBC11FD08, and rows written before the error keep their
            ' columns.
            Throw New Exception("JBC11FD08 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        ' Only a call that completed the loop without an exception gets here.
        JBC11FD08 = True

    End Function

    '------------------------------------------------------------------------------------------------
    '寡婦等のひとり親の特例
    '------------------------------------------------------------------------------------------------
    Public Function JBC11FD09(ByVal pﾈﾝﾄﾞ As String, _
                                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HITORIOYAtreader As OdbcDataReader = Nothing

        Dim SQL As String = ""

        'JB1101      JBNC11A.JB1101            給与所得金額
        'JB1103      JBNC11A.JB1103            その他の雑所得
        'JB1106      JBNC11A.JB1106            所得合計
        'JB1102      JBNC11A.JB1102            給与所得控除後の金額
        SQL = "Select "
        SQL = SQL + " tb1.NENDO As tb1_NENDO"
        SQL = SQL + ", tb1.TCD As tb1_TCD"
        SQL = SQL + ", tb1.HCD As tb1_HCD"
        SQL = SQL + ", tb1.JB1101 As tb1_JB1101"
        SQL = SQL + ", tb1.JB1102 As tb1_JB1102"
        SQL = SQL + ", tb1.JB1103 As tb1_JB1103"
        SQL = SQL + ", tb1.JB1106 As tb1_JB1106"
        ' Only this function reads JBNC11A rather than JBNC11; the filter, aliases and slot layout
        ' stay the same.
        SQL = SQL + " from JBNC11A As tb1 "
        SQL = SQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' The False here is overwritten at the end; errors leave the function by the rethrow
        ' rather than by a False result.
        JBC11FD09 = False
        '----< ﾃﾞｰﾀ取得 >----

        Try

            HITORIOYAtreader = dbj.ExecuteSql2(SQL)

            If HITORIOYAtreader.HasRows = True Then

                Do Until HITORIOYAtreader.Read = False

                    Dim wNENDO As Date = HITORIOYAtreader.Item("tb1_NENDO")
                    '賦課方式番号
                    Dim pBANGO As String
                    If HITORIOYAtreader.Item("tb1_HCD") = 0 Then
                        pBANGO = 0

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 999 Then
                        pBANGO = 9

                    ElseIf HITORIOYAtreader.Item("tb1_HCD") = 888 Then
                        pBANGO = 8
                    Else
                        pBANGO = 0
                    End If
                    '所得番号
                    'JB1101      JBNC11A.JB1101            給与所得金額
                    'JB1103      JBNC11A.JB1103            その他の雑所得
                    'JB1106      JBNC11A.JB1106            所得合計
                    'JB1102      JBNC11A.JB1102            給与所得控除後の金額

                    Dim pHBANGO As String
                    ' Gives "09", the highest function number used in the slot 3 key.
                    pHBANGO = Integer.Parse(9).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = HITORIOYAtreader.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(HITORIOYAtreader.Item("tb1_HCD")).ToString("000")
                    ' For NENDO in 2018, TCD 13 and HCD 999: "2018" + "13" + "9" + "09" =
                    ' "201813909".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") + Val(HITORIOYAtreader.Item("tb1_TCD")).ToString("00") + pBANGO + pHBANGO
                    ' Slots 4 to 7 take JB1101, JB1102, JB1103 and JB1106 in select order.
                    JBNWK(4, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1101")
                    JBNWK(5, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1102")
                    JBNWK(6, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1103")
                    JBNWK(7, OUTCNT) = HITORIOYAtreader.Item("tb1_JB1106")

                Loop

            End If


        Catch ex As Exception
            ' The message is prefixed with JBC11FD09, and any columns already appended by this
            ' call remain in JBNWK.
            Throw New Exception("JBC11FD09 " & ex.Message, ex)

        Finally

            If HITORIOYAtreader IsNot Nothing Then
                HITORIOYAtreader.Dispose()
            End If

        End Try


        ' Only a call that completed the loop without an exception gets here, so the result is
        ' True.
        JBC11FD09 = True

    End Function




    '------------------------------------------------------------------------------------------------
    'END
    '------------------------------------------------------------------------------------------------
End Class
