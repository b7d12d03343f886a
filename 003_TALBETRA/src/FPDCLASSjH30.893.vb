' Seven functions each read one group of planning-master columns for a single year and prefecture
' code, and append one row per record to the shared two-dimensional array JBNWK, raising the
' shared counter OUTCNT. All seven query through dbj.ExecuteSql2 and share one row layout. They
' differ only in the columns read, the table (JBNC11, or JBNC11A for JBC11FD37) and the item
' number, 31 to 37, written into the key. None of them resets JBNWK or OUTCNT, so calling several
' in a row stacks their rows in call order. Option Strict Off lets the reader's Object values
' convert and compare implicitly, and every field assignment here relies on that.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    '計画マスタ（導水施設）を読込む   PJBNJ11v
    Public Function JBC11FD31(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Appends one JBNWK row for each JBNC11 record of the given year and prefecture code.
        ' Returns True even when nothing matches. Any failure is raised as an exception that
        ' starts with the method name, so False is never returned.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        ' The tb1_ aliases are the names the loop reads back through dbR.Item, so renaming a
        ' column here means changing the matching Item call as well.
        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB5011 As tb1_JB5011"
        selSql &= ", tb1.JB5012 As tb1_JB5012"
        selSql &= ", tb1.JB5013 As tb1_JB5013"
        selSql &= ", tb1.JB5016 As tb1_JB5016"
        selSql &= " from JBNC11 As tb1 "
        ' The year goes in as a quoted literal, so its quotes are doubled. The prefecture code
        ' goes in bare, and Val keeps it numeric: text with no leading digits becomes 0.
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD31 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            ' With no matching rows the loop is skipped, and JBNWK and OUTCNT stay exactly as they
            ' were on entry.
            If dbR.HasRows Then
                Do Until dbR.Read = False
                    ' NENDO is converted to Date implicitly. Text that the current culture cannot
                    ' read as a date throws here, before OUTCNT moves, so no row is added for that
                    ' record.
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    ' Sub-code digit of the key. HCD 0 gives "0", 999 gives "9" and 888 gives "8".
                    ' Every other HCD also gives "0".
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    ' Item number "31" marks this record type in the key. Each sibling method uses
                    ' its own number, 32 to 37.
                    Dim strKOMOKU As String = Integer.Parse(31).ToString("00")

                    ' The counter is raised before the row is written, so the first row of a call
                    ' lands one index above the counter's value on entry. When OUTCNT starts at 0,
                    ' index 0 of the second dimension stays unused.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows sit in
                    ' the second index. If a later field conversion throws, this counted row is
                    ' left half-filled.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    ' Converted with the current culture's date format, unlike column 3, which
                    ' takes only the year.
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    ' Two-digit prefecture code, so 5 becomes "05" and 13 stays "13". The key
                    ' below builds the same digits through Val instead, so the two agree only for
                    ' whole numbers. A value such as 5.5 makes Integer.Parse throw, while Val
                    ' would accept it.
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    ' Zero-padded, so HCD 7 becomes "007". A value that is not an integer makes
                    ' Integer.Parse throw.
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    ' Combined key: year, two-digit prefecture, sub-code digit, item number. For
                    ' example, year 2018, TCD 5 and HCD 999 give "2018" & "05" & "9" & "31" =
                    ' "201805931".
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    ' The value columns are copied as the reader returns them, with no formatting
                    ' and no null check.
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5011")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5012")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5013")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB5016")
                Loop
            End If
        Catch ex As Exception
            ' Keeps the original exception as the inner one. Rows appended before the failure stay
            ' in JBNWK and OUTCNT.
            Throw New Exception("JBC11FD31 " & ex.Message, ex)
        Finally
            ' Runs both on success and on rethrow, so the reader is always released.
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        ' This line is reached only when the Try block finished without an exception.
        JBC11FD31 = True

    End Function
    '計画マスタ（導水施設予定）を読込む   PJBNJ11v
    Public Function JBC11FD32(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps as JBC11FD31, with the JB502x columns and item number 32.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        ' JB5021 to JB5023 and JB5026 go to columns 4 to 7 in that order, the same slots JBC11FD31
        ' uses for its JB501x columns. Only the item number in the key tells these rows apart from
        ' those.
        selSql &= ", tb1.JB5021 As tb1_JB5021"
        selSql &= ", tb1.JB5022 As tb1_JB5022"
        selSql &= ", tb1.JB5023 As tb1_JB5023"
        selSql &= ", tb1.JB5026 As tb1_JB5026"
        selSql &= " from JBNC11 As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val reads leading digits and skips spaces, so "05" and " 5" both filter on TCD=5, and
        ' "13abc" filters on 13.
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD32 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    ' Under Option Strict Off, Integer.Parse receives the literal as text and
                    ' gives back 32, so strKOMOKU is "32".
                    Dim strKOMOKU As String = Integer.Parse(32).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' Each pass copies the whole array into a new one with one more row. The first
                    ' dimension keeps 201 slots (0 to 200), and these methods fill only 0 to 7.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    ' For example, year 2019, TCD 13 and HCD 0 give "2019" & "13" & "0" & "32" =
                    ' "201913032".
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5021")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5022")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5023")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB5026")
                Loop
            End If
        Catch ex As Exception
            ' All seven readers build their message the same way, so the method name at its start
            ' is what shows which one failed.
            Throw New Exception("JBC11FD32 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        JBC11FD32 = True

    End Function
    '計画マスタ（給水区域内人口）を読込む   PJBNJ11v
    Public Function JBC11FD33(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps with item number 33. It reads only three value columns, so column 7 of these
        ' rows is left Nothing.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB5032 As tb1_JB5032"
        selSql &= ", tb1.JB5033 As tb1_JB5033"
        ' Only three value columns are selected here, and there is no JB5031.
        selSql &= ", tb1.JB5036 As tb1_JB5036"
        selSql &= " from JBNC11 As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD33 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    Dim strKOMOKU As String = Integer.Parse(33).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5032")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5033")
                    ' JB5036 lands in column 6 here, while every sibling puts its x6 column in
                    ' column 7. The item number in the key therefore decides how columns 6 and 7
                    ' of a row are read.
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5036")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD33 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        ' As in the other readers, True here only means the query and every row conversion went
        ' through. The number of rows added has to be read from the change in OUTCNT.
        JBC11FD33 = True

    End Function
    '計画マスタ（沈澱池汚泥排出量）を読込む   PJBNJ11v
    Public Function JBC11FD34(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps with the JB506x columns and item number 34.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB5061 As tb1_JB5061"
        selSql &= ", tb1.JB5062 As tb1_JB5062"
        selSql &= ", tb1.JB5063 As tb1_JB5063"
        selSql &= ", tb1.JB5066 As tb1_JB5066"
        selSql &= " from JBNC11 As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD34 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    ' HCD values other than 0, 888 and 999 all collapse to "0". An HCD of 5 and an
                    ' HCD of 0 therefore produce the same key for the same year and prefecture,
                    ' and only column 2 keeps the full code.
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    Dim strKOMOKU As String = Integer.Parse(34).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    ' For example, year 2020, TCD 1 and HCD 888 give "2020" & "01" & "8" & "34" =
                    ' "202001834".
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5061")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5062")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5063")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB5066")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD34 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        JBC11FD34 = True

    End Function
    '計画マスタ（労働力１次）を読込む   PJBNJ11v
    Public Function JBC11FD35(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps with the JB508x columns and item number 35.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB5081 As tb1_JB5081"
        selSql &= ", tb1.JB5082 As tb1_JB5082"
        selSql &= ", tb1.JB5083 As tb1_JB5083"
        selSql &= ", tb1.JB5086 As tb1_JB5086"
        selSql &= " from JBNC11 As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD35 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    Dim strKOMOKU As String = Integer.Parse(35).ToString("00")

                    ' OUTCNT is shared with the other readers, so rows from this call follow
                    ' whatever earlier calls already appended.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5081")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5082")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5083")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB5086")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD35 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        JBC11FD35 = True

    End Function
    '計画マスタ（労働力２次）を読込む   PJBNJ11v
    Public Function JBC11FD36(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps with the JB509x columns and item number 36.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB5091 As tb1_JB5091"
        selSql &= ", tb1.JB5092 As tb1_JB5092"
        selSql &= ", tb1.JB5093 As tb1_JB5093"
        selSql &= ", tb1.JB5096 As tb1_JB5096"
        selSql &= " from JBNC11 As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD36 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            ' HasRows is checked first, but a Read that returns False would end the loop at once
            ' anyway, so an empty result ends the same way either way.
            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    Dim strKOMOKU As String = Integer.Parse(36).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB5091")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB5092")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB5093")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB5096")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD36 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        JBC11FD36 = True

    End Function
    '計画マスタ（取水所）を読込む   PJBNJ11v
    Public Function JBC11FD37(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same steps with item number 37, but this one reads table JBNC11A and the JB601x columns.
        Dim dbR As Odbc.OdbcDataReader = Nothing
        Dim selSql As String = ""

        selSql = "Select "
        selSql &= " tb1.NENDO As tb1_NENDO"
        selSql &= ", tb1.TCD As tb1_TCD"
        selSql &= ", tb1.HCD As tb1_HCD"
        selSql &= ", tb1.JB6011 As tb1_JB6011"
        selSql &= ", tb1.JB6012 As tb1_JB6012"
        selSql &= ", tb1.JB6013 As tb1_JB6013"
        selSql &= ", tb1.JB6016 As tb1_JB6016"
        ' JBNC11A must expose NENDO, TCD and HCD under the same names as JBNC11, because the
        ' filter and the key building below are unchanged.
        selSql &= " from JBNC11A As tb1 "
        selSql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        selSql &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD37 = False

        Try

            ' JBNWへセット
            dbR = dbj.ExecuteSql2(selSql)

            If dbR.HasRows Then
                Do Until dbR.Read = False
                    Dim dtmNENDO As Date = dbR.Item("tb1_NENDO")
                    Dim strHUKA As String
                    strHUKA = If(dbR.Item("tb1_HCD") = 0, 0, If(dbR.Item("tb1_HCD") = 999, 9, If(dbR.Item("tb1_HCD") = 888, 8, 0)))

                    Dim strKOMOKU As String = Integer.Parse(37).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbR.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbR.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbR.Item("tb1_HCD")).ToString("000")
                    ' For example, year 2018, TCD 47 and HCD 0 give "2018" & "47" & "0" & "37" =
                    ' "201847037".
                    JBNWK(3, OUTCNT) = dtmNENDO.ToString("yyyy") & Val(dbR.Item("tb1_TCD")).ToString("00") & strHUKA & strKOMOKU
                    JBNWK(4, OUTCNT) = dbR.Item("tb1_JB6011")
                    JBNWK(5, OUTCNT) = dbR.Item("tb1_JB6012")
                    JBNWK(6, OUTCNT) = dbR.Item("tb1_JB6013")
                    JBNWK(7, OUTCNT) = dbR.Item("tb1_JB6016")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD37 " & ex.Message, ex)
        Finally
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If
        End Try

        ' When this returns True, the rows from this call sit above any earlier rows in JBNWK, up
        ' to index OUTCNT.
        JBC11FD37 = True

    End Function
End Class
