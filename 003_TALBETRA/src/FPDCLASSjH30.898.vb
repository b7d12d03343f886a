' Loads rows of table JBNC13 for one NENDO and one TCD into the shared two-dimensional work array
' JBNWK, with each method reading its own group of three JB columns, from JB1081–JB1083 through
' JB2061–JB2063. Every method builds the same SELECT, runs it through dbj.ExecuteSql2 and, for
' each row read, advances the shared counter OUTCNT and grows JBNWK's second dimension to match.
' It then writes seven slots: the raw NENDO, a two-digit TCD, a three-digit HCD, a composed key
' and the three JB values. OUTCNT and JBNWK are class state and nothing here resets them, so
' successive calls append after one another's rows and the caller decides the starting point and
' the order of calls. The methods differ only in the columns read and the two-digit key suffix, 08
' to 14.
Imports System.Linq


Imports System.Web
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

#Region "JBC13FD08 JBNC13事前調査コード　運用コード８"
    ''' <summary>
    ''' Returns True once every matching row is appended to JBNWK. A database or conversion failure
    ''' leaves through the rethrown exception instead, so a normal return only ever yields True.
    ''' </summary>
    Public Function JBC13FD08(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD08 JBNC13事前調査コード　運用コード８

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' Columns are aliased with the tb1_ prefix so the reader loop can address them by those
        ' names.
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB1081 As tb1_JB1081"
        sql += ", tb1.JB1082 As tb1_JB1082"
        sql += ", tb1.JB1083 As tb1_JB1083"

        sql += " from JBNC13 As tb1 "

        ' NENDO is compared as text with each single quote doubled. TCD is compared as a bare
        ' number via Val, which reads leading digits only: "13" gives 13, "13x" gives 13 and "x"
        ' gives 0, which matches TCD 0.
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' Stays False until the Try block completes; the assignment of True after the Try only
        ' runs when no exception escapes.
        JBC13FD08 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            ' With no matching rows nothing is appended, and OUTCNT and JBNWK stay as they were.
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    ' NENDO is converted to a Date so its year can be formatted as four digits for
                    ' the key; a value that cannot convert raises an exception that is rethrown
                    ' below.
                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    ' HCD is mapped to a single key digit: 999 gives 9, 888 gives 8, and 0 or any
                    ' other value gives 0.
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' This method's fixed suffix is formatted as "08". After this line, OUTCNT is
                    ' advanced before use and ReDim Preserve resizes only the last dimension,
                    ' which keeps all earlier rows while the first dimension stays at slots 0 to
                    ' 200. The new row therefore lands at the new OUTCNT.
                    Dim HRYCD As String = Integer.Parse(8).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Only slots 0 to 6 of the row are written here; slots 7 to 200 of the new
                    ' column keep their default value.
                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    ' TCD and HCD are normalised to fixed widths, so TCD 5 becomes "05" and HCD 8
                    ' becomes "008".
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    ' The key joins the year, the two-digit TCD, the HCD digit and the suffix. A
                    ' NENDO in 2023 with TCD 5 and HCD 999 gives "2023"&"05"&"9"&"08" =
                    ' "202305908"; with HCD 123 the key is "202305008".
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB1081 to JB1083 fill slots 4 to 6 as read, without formatting.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB1081")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB1082")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB1083")
                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JBC13FD08 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                ' Runs on success and on failure alike, so the reader is released before the
                ' method returns or the exception propagates.
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD08 = True
    End Function
#End Region

#Region "JBC13FD09 JBNC13事前調査コード　運用コード９"
    ''' <summary>
    ''' Same flow as JBC13FD08, but it reads JB2011 to JB2013 and appends the key suffix "09"; its
    ''' rows land after any already present in JBNWK.
    ''' </summary>
    Public Function JBC13FD09(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD09 JBNC13事前調査コード　運用コード９

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2011 As tb1_JB2011"
        sql += ", tb1.JB2012 As tb1_JB2012"
        sql += ", tb1.JB2013 As tb1_JB2013"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' The same Val rule applies, so a prefecture argument of "09" matches TCD 9.
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD09 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "09". A 2024 NENDO with TCD 13 and HCD 888 gives the key
                    ' "202413809".
                    Dim HRYCD As String = Integer.Parse(9).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2011 to JB2013 take slots 4 to 6 of the new row.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2011")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2012")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2013")
                End While
            End If

        Catch ex As Exception
            ' The "JBC13FD09 " prefix tells which of these near-identical queries failed.
            Throw New Exception("JBC13FD09 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD09 = True
    End Function
#End Region

#Region "JBC13FD10 JBNC13事前調査コード　運用コード１０"
    ''' <summary>
    ''' Reads JB2021 to JB2023 under the same NENDO and TCD filter and appends each row to JBNWK
    ''' after OUTCNT's current position.
    ''' </summary>
    Public Function JBC13FD10(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD10 JBNC13事前調査コード　運用コード１０

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2021 As tb1_JB2021"
        sql += ", tb1.JB2022 As tb1_JB2022"
        sql += ", tb1.JB2023 As tb1_JB2023"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD10 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "10", so the "00" format adds no padding. With TCD 7, HCD 0
                    ' and a 2023 NENDO, the key is "202307010".
                    Dim HRYCD As String = Integer.Parse(10).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    ' A stored HCD of 999 becomes "999" here, while the key keeps only its mapped
                    ' digit 9.
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2021 to JB2023 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2021")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2022")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2023")
                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD10 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD10 = True
    End Function
#End Region

#Region "JBC13FD11 JBNC13事前調査コード　運用コード１１"
    ''' <summary>
    ''' Reads JB2031 to JB2033 and appends them with the key suffix "11"; all other steps match
    ''' JBC13FD08.
    ''' </summary>
    Public Function JBC13FD11(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD11 JBNC13事前調査コード　運用コード１１

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2031 As tb1_JB2031"
        sql += ", tb1.JB2032 As tb1_JB2032"
        sql += ", tb1.JB2033 As tb1_JB2033"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD11 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "11". An HCD of 500 falls to Case Else, so a 2022 NENDO with
                    ' TCD 1 gives "202201011".
                    Dim HRYCD As String = Integer.Parse(11).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2031 to JB2033 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2031")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2032")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2033")
                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD11 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD11 = True
    End Function
#End Region

#Region "JBC13FD12 JBNC13事前調査コード　運用コード１２"
    ''' <summary>
    ''' Reads JB2041 to JB2043 and appends them with the key suffix "12", continuing JBNWK from the
    ''' current OUTCNT.
    ''' </summary>
    Public Function JBC13FD12(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD12 JBNC13事前調査コード　運用コード１２

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2041 As tb1_JB2041"
        sql += ", tb1.JB2042 As tb1_JB2042"
        sql += ", tb1.JB2043 As tb1_JB2043"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD12 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "12". A 2021 NENDO with TCD 3 and HCD 888 gives "202103812".
                    Dim HRYCD As String = Integer.Parse(12).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2041 to JB2043 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2041")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2042")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2043")
                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD12 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD12 = True
    End Function
#End Region

#Region "JBC13FD13 JBNC13事前調査コード　運用コード１３"
    ''' <summary>
    ''' Reads JB2051 to JB2053 and appends them with the key suffix "13".
    ''' </summary>
    Public Function JBC13FD13(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD13 JBNC13事前調査コード　運用コード１３

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2051 As tb1_JB2051"
        sql += ", tb1.JB2052 As tb1_JB2052"
        sql += ", tb1.JB2053 As tb1_JB2053"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD13 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "13". A 2023 NENDO with TCD 40 and HCD 0 gives "202340013".
                    Dim HRYCD As String = Integer.Parse(13).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2051 to JB2053 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2051")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2052")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2053")
                End While
            End If

        Catch ex As Exception
            Throw New Exception("JBC13FD13 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                myReader_jb13.Dispose()
            End If
        End Try

        JBC13FD13 = True
    End Function
#End Region

#Region "JBC13FD14 JBNC13事前調査コード　運用コード１４"
    ''' <summary>
    ''' Reads JB2061 to JB2063 and appends them with the key suffix "14"; it is the last of the
    ''' seven column groups handled here.
    ''' </summary>
    Public Function JBC13FD14(ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'JBC13FD14 JBNC13事前調査コード　運用コード１４

        Dim myReader_jb13 As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB2061 As tb1_JB2061"
        sql += ", tb1.JB2062 As tb1_JB2062"
        sql += ", tb1.JB2063 As tb1_JB2063"

        sql += " from JBNC13 As tb1 "

        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC13FD14 = False

        Try
            'SQL実行
            myReader_jb13 = dbj.ExecuteSql2(sql)
            If myReader_jb13.HasRows Then

                While myReader_jb13.Read

                    Dim RECNENDO As Date = myReader_jb13("tb1_NENDO")
                    Dim SHTCD As String
                    Select Case myReader_jb13("tb1_HCD")
                        Case 0 : SHTCD = 0
                        Case 999 : SHTCD = 9
                        Case 888 : SHTCD = 8
                        Case Else : SHTCD = 0
                    End Select
                    ' The suffix is "14". A 2024 NENDO with TCD 2 and HCD 999 gives "202402914".
                    Dim HRYCD As String = Integer.Parse(14).ToString("00")

                    'レコード数カウント
                    OUTCNT += 1
                    'レコード数分配列拡張
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader_jb13("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader_jb13("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader_jb13("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = RECNENDO.ToString("yyyy") & Val(myReader_jb13("tb1_TCD")).ToString("00") & SHTCD & HRYCD

                    ' JB2061 to JB2063 fill slots 4 to 6.
                    JBNWK(4, OUTCNT) = myReader_jb13("tb1_JB2061")
                    JBNWK(5, OUTCNT) = myReader_jb13("tb1_JB2062")
                    JBNWK(6, OUTCNT) = myReader_jb13("tb1_JB2063")
                End While
            End If

        Catch ex As Exception
            ' The wrapped message starts with "JBC13FD14 ", and the cause stays available as the
            ' inner exception.
            Throw New Exception("JBC13FD14 " & ex.Message, ex)
        Finally
            'close
            If myReader_jb13 IsNot Nothing Then
                ' Disposal happens on every exit path from the Try, including after a rethrow.
                myReader_jb13.Dispose()
            End If
        End Try

        ' Reached only after the reader is disposed and no exception escaped, so True signals that
        ' every matching row is in JBNWK.
        JBC13FD14 = True
    End Function
#End Region
End Class
