' Seven functions, JBC11FD17 through JBC11FD23, each read one group of columns from table JBNC11
' for a single NENDO and TCD. For every matching row they append one column to the shared
' two-dimensional array JBNWK and advance the shared counter OUTCNT. Each appended column holds
' the raw NENDO, the zero-padded TCD and HCD, and a composite key built from the year, TCD, a
' one-digit HCD code and a fixed record number from 17 to 23, followed by three or four data
' values. Rows are added with ReDim Preserve, so calling several of these in turn builds up their
' rows in JBNWK in call order. Errors are rethrown with the function name added in front.
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得１７
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD17(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose of it; it
        ' stays Nothing if the query call throws, and the Finally check allows for that.
        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        ' Each selected column gets a tb1_ alias, and the loop below reads every value by that
        ' alias, so changing an alias here means changing the matching rs.Item name as well.
        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' JB2081, JB2082, JB2083 and JB2086 become slots 4 to 7 of the appended JBNWK column, in
        ' this order.
        wk_sql = wk_sql & ", tb1.JB2081 As tb1_JB2081"
        wk_sql = wk_sql & ", tb1.JB2082 As tb1_JB2082"
        wk_sql = wk_sql & ", tb1.JB2083 As tb1_JB2083"
        wk_sql = wk_sql & ", tb1.JB2086 As tb1_JB2086"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' NENDO is compared as a quoted string with any single quote doubled, while TCD is
        ' inserted as a bare number from Val, which reads the leading digits: "13" gives 13, "13x"
        ' gives 13, and text with no leading digits gives 0.
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD17 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, so the loop
                ' handles every matching row; when nothing matches, HasRows skips the loop, OUTCNT
                ' and JBNWK stay untouched, and the function still returns True.
                Do Until rs.Read <> True
                    ' NENDO must convert to Date here; only its year is used, as the first four
                    ' characters of the key in slot 3.
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    ' The nested If yields an integer that is stored as a one-character string:
                    ' HCD 999 gives "9", 888 gives "8", and 0 or any other value gives "0"; this
                    ' digit becomes the seventh character of the key.
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' The literal 17 is turned into text, parsed back and formatted with "00", so
                    ' wk_Record_No is always "17"; it forms the last two characters of the key.
                    Dim wk_Record_No As String = Int32.Parse(17).ToString("00")

                    ' OUTCNT is raised before the resize so that the new row lands in a fresh
                    ' column at index OUTCNT; rows added earlier, by this function or a sibling,
                    ' keep their lower indexes.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first dimension
                    ' stays fixed at 0 to 200 and each matched row becomes one column of 201
                    ' slots, of which these functions fill 0 to 7; Preserve keeps the contents of
                    ' earlier columns.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    ' TCD is padded to two digits, so 5 becomes "05" and 13 stays "13";
                    ' Int32.Parse relies on the Item value converting implicitly to text.
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 5 becomes "005" and 999 stays "999"; slot
                    ' 2 keeps the full code, while slot 3 carries only its one-digit form.
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    ' The key joins the four-digit year, TCD padded to two digits through Val, the
                    ' HCD digit and the record number: for a NENDO whose year is YYYY, with TCD 13
                    ' and HCD 999, this stores YYYY & "13" & "9" & "17", a nine-character string
                    ' ending in "13917".
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    ' Slots 4 to 7 take the selected values exactly as the reader returns them,
                    ' with no formatting.
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB2081")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB2082")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB2083")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB2086")
                Loop
            End If
        Catch ex As Exception
            ' The new exception puts the function name in front of the message and keeps the
            ' original as InnerException; rows appended before the failure stay in JBNWK and are
            ' counted in OUTCNT.
            Throw New Exception("JBC11FD17 " & ex.Message, ex)
        Finally
            ' rs is Nothing when the query call threw before returning a reader, so disposal
            ' happens only when a reader was obtained, and it also runs after an error has been
            ' rethrown.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Every error leaves through the rethrow above, so reaching this line means the query ran
        ' and each matched row was appended, which includes the case of no rows.
        JBC11FD17 = True
    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得１８
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD18(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' Same layout as JBC11FD17, but with the JB209x group: JB2091, JB2092, JB2093 and JB2096
        ' fill slots 4 to 7.
        wk_sql = wk_sql & ", tb1.JB2091 As tb1_JB2091"
        wk_sql = wk_sql & ", tb1.JB2092 As tb1_JB2092"
        wk_sql = wk_sql & ", tb1.JB2093 As tb1_JB2093"
        wk_sql = wk_sql & ", tb1.JB2096 As tb1_JB2096"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD18 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' Record number "18" marks the rows appended here, so their slot 3 key differs
                    ' from the rows of JBC11FD17 even when NENDO, TCD and HCD are the same.
                    Dim wk_Record_No As String = Int32.Parse(18).ToString("00")

                    ' Because the counter is shared, if OUTCNT is 2 on entry and one row matches,
                    ' that row goes into column 3 and OUTCNT ends at 3.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB2091")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB2092")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB2093")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB2096")
                Loop
            End If
        Catch ex As Exception
            ' The prefix "JBC11FD18 " identifies this function in the rethrown message.
            Throw New Exception("JBC11FD18 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD18 = True
    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得１９
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD19(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' This function reads the JB301x group: JB3011, JB3012, JB3013 and JB3016 fill slots 4 to
        ' 7.
        wk_sql = wk_sql & ", tb1.JB3011 As tb1_JB3011"
        wk_sql = wk_sql & ", tb1.JB3012 As tb1_JB3012"
        wk_sql = wk_sql & ", tb1.JB3013 As tb1_JB3013"
        wk_sql = wk_sql & ", tb1.JB3016 As tb1_JB3016"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD19 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    ' An HCD of 888 becomes "8" here, so with TCD 7 the key reads the year & "07"
                    ' & "8" & "19".
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    Dim wk_Record_No As String = Int32.Parse(19).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3011")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3012")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3013")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB3016")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD19 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD19 = True

    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得２０
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD20(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' This function reads the JB302x group: JB3021, JB3022, JB3023 and JB3026 fill slots 4 to
        ' 7.
        wk_sql = wk_sql & ", tb1.JB3021 As tb1_JB3021"
        wk_sql = wk_sql & ", tb1.JB3022 As tb1_JB3022"
        wk_sql = wk_sql & ", tb1.JB3023 As tb1_JB3023"
        wk_sql = wk_sql & ", tb1.JB3026 As tb1_JB3026"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD20 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' The record number "20" ends the key of every row appended by this function.
                    Dim wk_Record_No As String = Int32.Parse(20).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' The array grows by one column per matched row, so a query that matches three
                    ' rows triggers three resizes and raises OUTCNT by three.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3021")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3022")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3023")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB3026")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD20 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD20 = True

    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得２１
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD21(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' Only three data columns are selected here, JB3032, JB3033 and JB3036, unlike the four
        ' selected by each sibling function.
        wk_sql = wk_sql & ", tb1.JB3032 As tb1_JB3032"
        wk_sql = wk_sql & ", tb1.JB3033 As tb1_JB3033"
        wk_sql = wk_sql & ", tb1.JB3036 As tb1_JB3036"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD21 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' The record number "21" ends the key of every row appended here.
                    Dim wk_Record_No As String = Int32.Parse(21).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3032")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3033")
                    ' JB3036 goes to slot 6, and slot 7 is not written for rows from this
                    ' function, so it keeps the default value it got when ReDim Preserve added the
                    ' column.
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3036")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD21 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD21 = True

    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得２２
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD22(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' This function reads the JB306x group: JB3061, JB3062, JB3063 and JB3066 fill slots 4 to
        ' 7.
        wk_sql = wk_sql & ", tb1.JB3061 As tb1_JB3061"
        wk_sql = wk_sql & ", tb1.JB3062 As tb1_JB3062"
        wk_sql = wk_sql & ", tb1.JB3063 As tb1_JB3063"
        wk_sql = wk_sql & ", tb1.JB3066 As tb1_JB3066"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD22 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    ' An HCD such as 100, which is neither 0, 888 nor 999, yields "0", the same
                    ' digit as HCD 0, so the key alone does not tell the two apart; slot 2 still
                    ' keeps "100".
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' The record number "22" ends the key of every row appended here.
                    Dim wk_Record_No As String = Int32.Parse(22).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3061")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3062")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3063")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB3066")
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD22 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD22 = True

    End Function
    '========================================================================================
    '　機能：ＪＢＣ１１ファイルから取得２３
    '　戻値：TRUE-OK,False-NG
    '========================================================================================
    Public Function JBC11FD23(ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim wk_sql As String = ""

        wk_sql = "Select "
        wk_sql = wk_sql & " tb1.NENDO As tb1_NENDO"
        wk_sql = wk_sql & ", tb1.TCD As tb1_TCD"
        wk_sql = wk_sql & ", tb1.HCD As tb1_HCD"
        ' This function reads the JB308x group: JB3081, JB3082, JB3083 and JB3086 fill slots 4 to
        ' 7.
        wk_sql = wk_sql & ", tb1.JB3081 As tb1_JB3081"
        wk_sql = wk_sql & ", tb1.JB3082 As tb1_JB3082"
        wk_sql = wk_sql & ", tb1.JB3083 As tb1_JB3083"
        wk_sql = wk_sql & ", tb1.JB3086 As tb1_JB3086"
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD begin
        wk_sql = wk_sql & " from JBNC11 As tb1 "
        '2023/04/11 標準版　NETでのJBC帳票作成対応 ADD end

        wk_sql = wk_sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        wk_sql = wk_sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC11FD23 = False
        Try
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD begin
            rs = dbj.ExecuteSql2(wk_sql, True)
            '2023/04/11 標準版　NETでのJBC帳票作成対応 UPD end

            If rs.HasRows = True Then
                Do Until rs.Read <> True
                    Dim wk_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim wk_HCD As String
                    wk_HCD = If(rs.Item("tb1_HCD") = 0, 0, If(rs.Item("tb1_HCD") = 999, 9, If(rs.Item("tb1_HCD") = 888, 8, 0)))
                    ' The record number "23" is the highest of the seven record numbers used by
                    ' these functions.
                    Dim wk_Record_No As String = Int32.Parse(23).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = rs.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(rs.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(rs.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wk_NENDO.ToString("yyyy") & Val(rs.Item("tb1_TCD")).ToString("00") & wk_HCD & wk_Record_No
                    JBNWK(4, OUTCNT) = rs.Item("tb1_JB3081")
                    JBNWK(5, OUTCNT) = rs.Item("tb1_JB3082")
                    JBNWK(6, OUTCNT) = rs.Item("tb1_JB3083")
                    JBNWK(7, OUTCNT) = rs.Item("tb1_JB3086")
                Loop
            End If
        Catch ex As Exception
            ' The prefix "JBC11FD23 " identifies this function in the rethrown message.
            Throw New Exception("JBC11FD23 " & ex.Message, ex)
        Finally
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        JBC11FD23 = True

    End Function

End Class
