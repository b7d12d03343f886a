' Reads rows of table JBNC13 for one NENDO and one TCD and appends each row as a new column of the
' shared two-dimensional array JBNWK, advancing the shared counter OUTCNT. The seven functions
' follow the same steps. They differ only in which three value columns they select and in the
' two-digit suffix, 29 to 35, that ends the key built in slot 3. OUTCNT is never reset here, so
' each call adds after whatever earlier calls left, and rows keep the order in which the functions
' are called. Any failure in the query or in a row is rethrown with the function name in front of
' the message.
Option Explicit On 

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

#Region "★JBC130_"

    ''' <summary>
    ''' Returns True once every matching row is appended, and also when no row matches. On failure
    ''' it raises instead of returning, so a caller never gets False back. Slot layout per row: 0 is
    ''' the raw NENDO, 1 is the two-digit TCD, 2 is the three-digit HCD, 3 is the key, and 4 to 6
    ''' hold JB4051 to JB4053.
    ''' </summary>
    Public Function JBC13FD29(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Opened by dbj.ExecuteSql2 and disposed in the Finally block, including when the query or
        ' a row conversion throws.
        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB4051 As tb1_JB4051"
        sqlstr &= ", tb1.JB4052 As tb1_JB4052"
        sqlstr &= ", tb1.JB4053 As tb1_JB4053"

        sqlstr &= " from JBNC13 As tb1 "

        ' Doubling each single quote keeps the year text inside the quoted literal. NENDO is
        ' compared as text.
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only the leading number of the text, so "13" and "13x" both give 13. Text with
        ' no leading digits gives 0, which then matches rows whose TCD is 0.
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD29 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            ' With no matching rows the loop is skipped, nothing is appended and OUTCNT stays as
            ' it was.
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    ' The column value is converted to Date so that only its year is used in the
                    ' key below. A value that can't be read as a date throws, and the Catch
                    ' rethrows it.
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    ' Reduces HCD to one digit for the key: 999 gives 9, 888 gives 8, and 0 or any
                    ' other value gives 0. The Integer result is stored as its text.
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    ' Fixed suffix "29" that marks the keys of rows added by this function.
                    wJBJKBN = Integer.Parse(29).ToString("00")


                    ' OUTCNT is raised before the writes, so after the loop it holds the index of
                    ' the last filled column.
                    OUTCNT = OUTCNT + 1
                    ' With Preserve only the last dimension may change, so the first bound has to
                    ' stay 200 wherever JBNWK is resized. Existing columns keep their values, and
                    ' only slots 0 to 6 of the new column are filled here.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    ' Two-digit TCD: for example 7 becomes "07", and a value of 100 or more keeps
                    ' all its digits.
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    ' Three-digit HCD: for example 5 becomes "005" and 999 stays "999".
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    ' The key is the four-digit year, the two-digit TCD, the HCD digit and the
                    ' suffix. For TCD 7 and HCD 999 the part after the year is "07" & "9" & "29",
                    ' that is "07929", nine characters in all while TCD is below 100.
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    ' Slots 4 to 6 take the three selected values as read, with no conversion.
                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB4051")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB4052")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB4053")

                Loop
            End If
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the function name in the message
            ' shows which of the seven failed.
            Throw New Exception("JBC13FD29 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try block.
        JBC13FD29 = True
    End Function
    ''' <summary>
    ''' Same steps as JBC13FD29, except that slots 4 to 6 come from JB4061 to JB4063 and the key
    ''' ends in "30".
    ''' </summary>
    Public Function JBC13FD30(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB4061 As tb1_JB4061"
        sqlstr &= ", tb1.JB4062 As tb1_JB4062"
        sqlstr &= ", tb1.JB4063 As tb1_JB4063"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' The TCD filter is numeric, so the parameter text is never quoted here.
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD30 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    ' Suffix "30": for TCD 12 and HCD 888 the key after the year becomes "12830".
                    wJBJKBN = Integer.Parse(30).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ' Each row adds one column, so a call matching three rows raises OUTCNT by
                    ' three.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB4061")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB4062")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB4063")

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD30 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        JBC13FD30 = True
    End Function
    ''' <summary>
    ''' Same steps again, with slots 4 to 6 from JB4071 to JB4073 and the key ending in "31".
    ''' </summary>
    Public Function JBC13FD31(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB4071 As tb1_JB4071"
        sqlstr &= ", tb1.JB4072 As tb1_JB4072"
        sqlstr &= ", tb1.JB4073 As tb1_JB4073"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD31 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    ' HCD values other than 999 and 888 collapse to 0. For TCD 3, HCD 0 and HCD 42
                    ' both give "03031" after the year, while slot 2 still tells them apart as
                    ' "000" and "042".
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    wJBJKBN = Integer.Parse(31).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB4071")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB4072")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB4073")

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD31 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        JBC13FD31 = True
    End Function
    ''' <summary>
    ''' Same steps, with slots 4 to 6 from JB4081 to JB4083 and the key ending in "32".
    ''' </summary>
    Public Function JBC13FD32(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB4081 As tb1_JB4081"
        sqlstr &= ", tb1.JB4082 As tb1_JB4082"
        sqlstr &= ", tb1.JB4083 As tb1_JB4083"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD32 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    wJBJKBN = Integer.Parse(32).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ' Columns appended by this call follow directly after those from any earlier
                    ' call, because the same OUTCNT is used.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB4081")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB4082")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB4083")

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD32 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        JBC13FD32 = True
    End Function
    ''' <summary>
    ''' Same steps, with slots 4 to 6 from JB5011 to JB5013 and the key ending in "33".
    ''' </summary>
    Public Function JBC13FD33(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB5011 As tb1_JB5011"
        sqlstr &= ", tb1.JB5012 As tb1_JB5012"
        sqlstr &= ", tb1.JB5013 As tb1_JB5013"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD33 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    wJBJKBN = Integer.Parse(33).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    ' For TCD 45 and HCD 999 the part after the year is "45933".
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB5011")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB5012")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB5013")

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD33 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        JBC13FD33 = True
    End Function
    ''' <summary>
    ''' Same steps, with slots 4 to 6 from JB5021 to JB5023 and the key ending in "34".
    ''' </summary>
    Public Function JBC13FD34(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB5021 As tb1_JB5021"
        sqlstr &= ", tb1.JB5022 As tb1_JB5022"
        sqlstr &= ", tb1.JB5023 As tb1_JB5023"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD34 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    ' The same one-digit mapping as in the sibling functions, so keys from all
                    ' seven line up apart from their suffix.
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    wJBJKBN = Integer.Parse(34).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB5021")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB5022")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB5023")

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC13FD34 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        JBC13FD34 = True
    End Function
    ''' <summary>
    ''' Same steps, with slots 4 to 6 from JB5031 to JB5033 and the key ending in "35".
    ''' </summary>
    Public Function JBC13FD35(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim JBC13dr As OdbcDataReader = Nothing

        Dim sqlstr As String = ""
        sqlstr = "Select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"

        sqlstr &= ", tb1.JB5031 As tb1_JB5031"
        sqlstr &= ", tb1.JB5032 As tb1_JB5032"
        sqlstr &= ", tb1.JB5033 As tb1_JB5033"

        sqlstr &= " from JBNC13 As tb1 "

        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC13FD35 = False

        Try
            JBC13dr = dbj.ExecuteSql2(sqlstr)
            If JBC13dr.HasRows Then
                Do While JBC13dr.Read()


                    Dim wNENDO As Date
                    wNENDO = JBC13dr("tb1_NENDO")

                    Dim wHCD As String
                    wHCD = If(JBC13dr("tb1_HCD") = 0, 0, If(JBC13dr("tb1_HCD") = 999, 9, If(JBC13dr("tb1_HCD") = 888, 8, 0)))

                    Dim wJBJKBN As String
                    ' "35" is the highest suffix among the seven functions.
                    wJBJKBN = Integer.Parse(35).ToString("00")


                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = JBC13dr("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(JBC13dr("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(JBC13dr("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(JBC13dr("tb1_TCD")).ToString("00") & wHCD & wJBJKBN

                    JBNWK(4, OUTCNT) = JBC13dr("tb1_JB5031")
                    JBNWK(5, OUTCNT) = JBC13dr("tb1_JB5032")
                    JBNWK(6, OUTCNT) = JBC13dr("tb1_JB5033")

                Loop
            End If
        Catch ex As Exception
            ' As in the sibling functions, the message starts with this function's name and the
            ' caught exception stays attached.
            Throw New Exception("JBC13FD35 " & ex.Message, ex)
        Finally
            If JBC13dr IsNot Nothing Then
                JBC13dr.Dispose()
            End If
        End Try
        ' On return OUTCNT points at the last column this call appended, or is unchanged if no row
        ' matched.
        JBC13FD35 = True
    End Function
#End Region
End Class
