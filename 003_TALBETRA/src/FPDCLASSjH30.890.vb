' Seven near-identical methods each query JBNC11A or JBNC11 for one NENDO and one TCD. Each
' appends every returned row as a new column of the class-level two-dimensional array JBNWK and
' advances the shared counter OUTCNT. None of them resets either field, so calling several in turn
' stacks their rows one after another. Slot 3 of each column holds a composite key whose last two
' characters are a code fixed per method, "10" through "16", which tells their rows apart. Every
' method runs its SQL through dbj.ExecuteSql2, disposes the reader in Finally and rethrows any
' failure with its own name prefixed to the message.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads JB1111, JB1112, JB1113 and JB1116 from JBNC11A and tags each key with "10"; the other
    ''' methods in this class follow the same steps.
    ''' </summary>
    Public Function JBC11FD10(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB1111 As tb1_JB1111"
        strSQL = strSQL & ", tb1.JB1112 As tb1_JB1112"
        strSQL = strSQL & ", tb1.JB1113 As tb1_JB1113"
        strSQL = strSQL & ", tb1.JB1116 As tb1_JB1116"
        strSQL = strSQL & " from JBNC11A As tb1 "
        ' The NENDO text goes inside quotes with each single quote doubled, so it cannot close the
        ' literal early. The TCD text passes through Val, so "07" becomes 7, "7abc" becomes 7 and
        ' non-numeric text becomes 0; only a number reaches the SQL.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        ' Set to False first, but the Catch always rethrows, so a caller sees either True or an
        ' exception.
        JBC11FD10 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is appended and OUTCNT is unchanged, yet the method
            ' still returns True.
            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    ' The NENDO column must convert to a Date here; only its year is used, in the
                    ' key in slot 3.
                    wNENDO = dr!tb1_NENDO
                    ' Maps HCD to one character, which becomes text on assignment to the String: 0
                    ' gives "0", 999 gives "9", 888 gives "8", and any other value also gives "0".
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' Always "10" in this method; it becomes the last two characters of the key.
                    wNO = Int32.Parse(10).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so the first stays at 0
                    ' to 200 and JBNWK must already have that first bound. The whole array is
                    ' copied for each row. The row lands in the column numbered by the incremented
                    ' OUTCNT, so columns left by earlier calls keep their data.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Slot 0 holds NENDO as read, slot 1 holds TCD padded to two digits (7 gives
                    ' "07") and slot 2 holds HCD padded to three (8 gives "008").
                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    ' For a row with TCD 7 and HCD 999 the key is the four-digit year followed by
                    ' "07", "9" and "10", nine characters in all. A TCD above 99 prints three
                    ' digits and lengthens the key.
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    ' Slots 4 to 7 take the four selected JB columns in select order; this method
                    ' never writes slots 8 to 200.
                    JBNWK(4, OUTCNT) = dr!tb1_JB1111
                    JBNWK(5, OUTCNT) = dr!tb1_JB1112
                    JBNWK(6, OUTCNT) = dr!tb1_JB1113
                    JBNWK(7, OUTCNT) = dr!tb1_JB1116

                Loop
            End If

        Catch ex As Exception
            ' Wraps any failure, including a conversion error on one row, with the method name.
            ' Rows appended before the failure stay in JBNWK, and OUTCNT stays advanced even for a
            ' column that was only partly filled.
            Throw New Exception("JBC11FD10 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                ' Runs on success and on failure, so the reader is released before the method
                ' returns or the wrapped exception propagates.
                dr.Dispose()
            End If
        End Try

        JBC11FD10 = True
    End Function

    ''' <summary>
    ''' Same steps as JBC11FD10 against JBNC11A, reading JB1121, JB1122, JB1123 and JB1126 and
    ''' tagging keys with "11".
    ''' </summary>
    Public Function JBC11FD11(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB1121 As tb1_JB1121"
        strSQL = strSQL & ", tb1.JB1122 As tb1_JB1122"
        strSQL = strSQL & ", tb1.JB1123 As tb1_JB1123"
        strSQL = strSQL & ", tb1.JB1126 As tb1_JB1126"
        strSQL = strSQL & " from JBNC11A As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD11 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' "11" marks this method's rows; for TCD 7 and HCD 888 the key is the year
                    ' followed by "07", "8" and "11".
                    wNO = Int32.Parse(11).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ' Numbering continues after whatever columns earlier calls left, because
                    ' OUTCNT is shared by every method here.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB1121
                    JBNWK(5, OUTCNT) = dr!tb1_JB1122
                    JBNWK(6, OUTCNT) = dr!tb1_JB1123
                    JBNWK(7, OUTCNT) = dr!tb1_JB1126

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC11FD11 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        JBC11FD11 = True
    End Function

    ''' <summary>
    ''' Same steps against JBNC11A, with columns JB1131, JB1132, JB1133 and JB1136 and code "12".
    ''' </summary>
    Public Function JBC11FD12(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB1131 As tb1_JB1131"
        strSQL = strSQL & ", tb1.JB1132 As tb1_JB1132"
        strSQL = strSQL & ", tb1.JB1133 As tb1_JB1133"
        strSQL = strSQL & ", tb1.JB1136 As tb1_JB1136"
        strSQL = strSQL & " from JBNC11A As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD12 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    ' An HCD such as 5 falls to the last branch and gives "0", the same as HCD 0,
                    ' so the key does not distinguish the two.
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' Fixed at "12" for every row this method reads.
                    wNO = Int32.Parse(12).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB1131
                    JBNWK(5, OUTCNT) = dr!tb1_JB1132
                    JBNWK(6, OUTCNT) = dr!tb1_JB1133
                    JBNWK(7, OUTCNT) = dr!tb1_JB1136

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC11FD12 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        JBC11FD12 = True
    End Function

    ''' <summary>
    ''' Reads table JBNC11 rather than JBNC11A, using the same where clause, with columns JB2011,
    ''' JB2012, JB2013 and JB2016 and code "13".
    ''' </summary>
    Public Function JBC11FD13(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB2011 As tb1_JB2011"
        strSQL = strSQL & ", tb1.JB2012 As tb1_JB2012"
        strSQL = strSQL & ", tb1.JB2013 As tb1_JB2013"
        strSQL = strSQL & ", tb1.JB2016 As tb1_JB2016"
        strSQL = strSQL & " from JBNC11 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD13 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' Fixed at "13" for every row this method reads.
                    wNO = Int32.Parse(13).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB2011
                    JBNWK(5, OUTCNT) = dr!tb1_JB2012
                    JBNWK(6, OUTCNT) = dr!tb1_JB2013
                    JBNWK(7, OUTCNT) = dr!tb1_JB2016

                Loop
            End If

        Catch ex As Exception
            ' The prefix names this method, so a caller can tell which of the seven queries
            ' failed.
            Throw New Exception("JBC11FD13 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        JBC11FD13 = True
    End Function

    ''' <summary>
    ''' Same steps as JBC11FD13 against JBNC11, with columns JB2021, JB2022, JB2023 and JB2026 and
    ''' code "14".
    ''' </summary>
    Public Function JBC11FD14(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB2021 As tb1_JB2021"
        strSQL = strSQL & ", tb1.JB2022 As tb1_JB2022"
        strSQL = strSQL & ", tb1.JB2023 As tb1_JB2023"
        strSQL = strSQL & ", tb1.JB2026 As tb1_JB2026"
        strSQL = strSQL & " from JBNC11 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD14 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    wNO = Int32.Parse(14).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    ' For TCD 12 and HCD 0 the key is the year followed by "12", "0" and "14".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB2021
                    JBNWK(5, OUTCNT) = dr!tb1_JB2022
                    JBNWK(6, OUTCNT) = dr!tb1_JB2023
                    JBNWK(7, OUTCNT) = dr!tb1_JB2026

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC11FD14 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        JBC11FD14 = True
    End Function

    ''' <summary>
    ''' Selects only three data columns, JB2032, JB2033 and JB2036, so it fills slots 4 to 6. Slot 7
    ''' of its columns keeps the default value left by ReDim.
    ''' </summary>
    Public Function JBC11FD15(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB2032 As tb1_JB2032"
        strSQL = strSQL & ", tb1.JB2033 As tb1_JB2033"
        strSQL = strSQL & ", tb1.JB2036 As tb1_JB2036"
        strSQL = strSQL & " from JBNC11 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD15 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' Fixed at "15" for every row this method reads.
                    wNO = Int32.Parse(15).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB2032
                    JBNWK(5, OUTCNT) = dr!tb1_JB2033
                    ' The last data slot written here is 6; the other methods also write slot 7.
                    JBNWK(6, OUTCNT) = dr!tb1_JB2036

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC11FD15 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        JBC11FD15 = True
    End Function

    ''' <summary>
    ''' Same steps against JBNC11, with columns JB2061, JB2062, JB2063 and JB2066 and code "16".
    ''' </summary>
    Public Function JBC11FD16(ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '******　項目 ******

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.JB2061 As tb1_JB2061"
        strSQL = strSQL & ", tb1.JB2062 As tb1_JB2062"
        strSQL = strSQL & ", tb1.JB2063 As tb1_JB2063"
        strSQL = strSQL & ", tb1.JB2066 As tb1_JB2066"
        strSQL = strSQL & " from JBNC11 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))

        JBC11FD16 = False

        Try

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                Do While dr.Read()

                    ' B本体
                    Dim wNENDO As Date
                    Dim wHCD As String
                    Dim wNO As String

                    wNENDO = dr!tb1_NENDO
                    wHCD = If(dr!tb1_HCD = 0, 0, If(dr!tb1_HCD = 999, 9, If(dr!tb1_HCD = 888, 8, 0)))
                    ' Fixed at "16" for every row this method reads.
                    wNO = Int32.Parse(16).ToString("00")

                    'ITEM ｶｳﾝﾄ & ｾｯﾄ
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = dr!tb1_NENDO
                    JBNWK(1, OUTCNT) = Int32.Parse(dr!tb1_TCD).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(dr!tb1_HCD).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(dr!tb1_TCD).ToString("00") & wHCD & wNO
                    JBNWK(4, OUTCNT) = dr!tb1_JB2061
                    JBNWK(5, OUTCNT) = dr!tb1_JB2062
                    JBNWK(6, OUTCNT) = dr!tb1_JB2063
                    JBNWK(7, OUTCNT) = dr!tb1_JB2066

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("JBC11FD16 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when the query and the conversions on every row succeeded.
        JBC11FD16 = True
    End Function

End Class
