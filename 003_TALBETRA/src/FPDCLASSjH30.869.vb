' Four near-identical loaders read rows of table JB05001 for one NENDO, TCD and DIV, and append
' each row as a new column of the shared two-dimensional JBNWK array, raising the shared OUTCNT
' counter each time. JB52FD04 to JB52FD07 differ only in which JB10n1–JB10n9 column group they
' select and in the two-digit code, 04 to 07, that they build into slot 3. Because every call
' appends, the order in which a caller runs them fixes the order of rows in JBNWK. Each returns
' True after a successful read, including when no rows match, and rethrows any failure prefixed
' with its own name.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Appends one JBNWK column per JB05001 row matching all three arguments, taking values from
    ''' the JB1041–JB1049 group; JB1044 is not selected.
    ''' </summary>
    Public Function JB52FD04(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objCMD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO" _
                        & ", tb1.TCD As tb1_TCD" _
                        & ", tb1.HCD As tb1_HCD" _
                        & ", tb1.JB1041 As tb1_JB1041" _
                        & ", tb1.JB1042 As tb1_JB1042" _
                        & ", tb1.JB1043 As tb1_JB1043" _
                        & ", tb1.JB1045 As tb1_JB1045" _
                        & ", tb1.JB1046 As tb1_JB1046" _
                        & ", tb1.DIV As tb1_DIV" _
                        & ", tb1.JB1047 As tb1_JB1047" _
                        & ", tb1.JB1048 As tb1_JB1048" _
                        & ", tb1.JB1049 As tb1_JB1049"

        strSQL = strSQL & " from JB05001 As tb1 "
        ' pﾈﾝﾄﾞ is quoted as text with any single quotes doubled, while pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes
        ' through Val and is inlined as a number: leading digits are kept and text with no leading
        ' digit gives 0, so "13" and "13x" both become 13.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
           & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
           & " and   tb1.DIV=" & pDIV & ""


        JB52FD04 = False
        Try
            ' The reader is held in objCMD so that the Finally block can dispose it even when a
            ' row conversion fails part way through.
            objCMD = dbj.ExecuteSql2(strSQL)
            If objCMD.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop.
                Do Until objCMD.Read <> True

                    Dim HS_YEAR As Date
                    Dim ﾄﾄﾞｳﾌｹﾝ_CD As String
                    Dim KJYOTAI As String

                    ' NENDO is converted implicitly to Date here and only its year is used later.
                    ' The next statement maps HCD 0 to "0", 999 to "9", 888 to "8" and any other
                    ' value to "0".
                    HS_YEAR = objCMD.Item("tb1_NENDO")
                    ﾄﾄﾞｳﾌｹﾝ_CD = If(objCMD.Item("tb1_HCD") = 0, 0, If(objCMD.Item("tb1_HCD") = 999, 9, If(objCMD.Item("tb1_HCD") = 888, 8, 0)))
                    ' Integer.Parse parses the text "4" and ToString("00") pads it, so KJYOTAI is
                    ' always "04" in this method.
                    KJYOTAI = Integer.Parse(4).ToString("00")

                    ' The counter is raised before the resize, so the new row's column index
                    ' equals the updated count. Nothing here resets it, so repeated calls keep
                    ' appending.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows run along
                    ' the second index while the first stays fixed at 0–200; this method fills
                    ' only slots 0–11.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCMD.Item("tb1_NENDO")                         '年度
                    ' Integer.Parse needs integer text, so a TCD that is not a whole number
                    ' throws, and the Catch below rewraps it; a TCD of 1 becomes "01".
                    JBNWK(1, OUTCNT) = Integer.Parse(objCMD.Item("tb1_TCD")).ToString("00")       '都道県
                    ' HCD is padded to three digits, so 7 gives "007".
                    JBNWK(2, OUTCNT) = Integer.Parse(objCMD.Item("tb1_HCD")).ToString("000")
                    ' The key is the four-digit year, then the two-digit TCD, then the one-digit
                    ' HCD code, then KJYOTAI. For TCD 13 and HCD 999 it ends in "13904".
                    JBNWK(3, OUTCNT) = HS_YEAR.ToString("yyyy") & Val(objCMD.Item("tb1_TCD")).ToString("00") & ﾄﾄﾞｳﾌｹﾝ_CD & KJYOTAI
                    JBNWK(4, OUTCNT) = objCMD.Item("tb1_JB1041")
                    JBNWK(5, OUTCNT) = objCMD.Item("tb1_JB1042")
                    JBNWK(6, OUTCNT) = objCMD.Item("tb1_JB1043")
                    JBNWK(7, OUTCNT) = objCMD.Item("tb1_JB1045")
                    JBNWK(8, OUTCNT) = objCMD.Item("tb1_JB1046")
                    ' The query already restricts DIV to pDIV, so the choice is made per call.
                    ' Slot 9 gets JB1047 only for DIV 1, 4, 5 or 6, and slot 10 gets JB1048 only
                    ' for 1 or 4. With pDIV 5, slot 9 is filled and slot 10 is 0.
                    JBNWK(9, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                           objCMD.Item("tb1_DIV") = 4 Or _
                                           objCMD.Item("tb1_DIV") = 5 Or _
                                           objCMD.Item("tb1_DIV") = 6, objCMD.Item("tb1_JB1047"), 0))
                    JBNWK(10, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                            objCMD.Item("tb1_DIV") = 4, objCMD.Item("tb1_JB1048"), 0))
                    JBNWK(11, OUTCNT) = objCMD.Item("tb1_JB1049")

                Loop
            End If
        Catch objException As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner one, so callers can tell which loader failed.
            Throw New Exception("JB52FD04 " & objException.Message, objException)
        Finally
            ' objCMD stays Nothing if ExecuteSql2 threw, and this check skips Dispose in that
            ' case.
            If Not objCMD Is Nothing Then
                objCMD.Dispose()
            End If
        End Try
        ' This line is reached only without an exception. An empty result also returns True and
        ' adds no rows.
        Return True

    End Function


    ''' <summary>
    ''' Works like JB52FD04 but reads the JB1051–JB1059 group, without JB1054, and stamps rows with
    ''' the code "05".
    ''' </summary>
    Public Function JB52FD05(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objCMD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO" _
                        & ", tb1.TCD As tb1_TCD" _
                        & ", tb1.HCD As tb1_HCD" _
                        & ", tb1.JB1051 As tb1_JB1051" _
                        & ", tb1.JB1052 As tb1_JB1052" _
                        & ", tb1.JB1053 As tb1_JB1053" _
                        & ", tb1.JB1055 As tb1_JB1055" _
                        & ", tb1.JB1056 As tb1_JB1056" _
                        & ", tb1.DIV As tb1_DIV" _
                        & ", tb1.JB1057 As tb1_JB1057" _
                        & ", tb1.JB1058 As tb1_JB1058" _
                        & ", tb1.JB1059 As tb1_JB1059"

        strSQL = strSQL & " from JB05001 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
           & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
           & " and   tb1.DIV=" & pDIV & ""


        JB52FD05 = False
        Try
            objCMD = dbj.ExecuteSql2(strSQL)
            If objCMD.HasRows = True Then
                Do Until objCMD.Read <> True

                    Dim HS_YEAR As Date
                    Dim ﾄﾄﾞｳﾌｹﾝ_CD As String
                    Dim KJYOTAI As String

                    HS_YEAR = objCMD.Item("tb1_NENDO")
                    ﾄﾄﾞｳﾌｹﾝ_CD = If(objCMD.Item("tb1_HCD") = 0, 0, If(objCMD.Item("tb1_HCD") = 999, 9, If(objCMD.Item("tb1_HCD") = 888, 8, 0)))
                    ' This yields "05", so the key in slot 3 ends in 05 instead of 04.
                    KJYOTAI = Integer.Parse(5).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' Each row grows the shared array by one column, so rows from this call follow
                    ' any rows left by earlier calls.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCMD.Item("tb1_NENDO")                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(objCMD.Item("tb1_TCD")).ToString("00")       '都道県
                    JBNWK(2, OUTCNT) = Integer.Parse(objCMD.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = HS_YEAR.ToString("yyyy") & Val(objCMD.Item("tb1_TCD")).ToString("00") & ﾄﾄﾞｳﾌｹﾝ_CD & KJYOTAI
                    JBNWK(4, OUTCNT) = objCMD.Item("tb1_JB1051")
                    JBNWK(5, OUTCNT) = objCMD.Item("tb1_JB1052")
                    JBNWK(6, OUTCNT) = objCMD.Item("tb1_JB1053")
                    JBNWK(7, OUTCNT) = objCMD.Item("tb1_JB1055")
                    JBNWK(8, OUTCNT) = objCMD.Item("tb1_JB1056")
                    ' For pDIV 2 or 3 neither condition matches, so slots 9 and 10 both become 0.
                    JBNWK(9, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                           objCMD.Item("tb1_DIV") = 4 Or _
                                           objCMD.Item("tb1_DIV") = 5 Or _
                                           objCMD.Item("tb1_DIV") = 6, objCMD.Item("tb1_JB1057"), 0))
                    JBNWK(10, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                            objCMD.Item("tb1_DIV") = 4, objCMD.Item("tb1_JB1058"), 0))
                    JBNWK(11, OUTCNT) = objCMD.Item("tb1_JB1059")

                Loop
            End If
        Catch objException As Exception
            ' The prefix names this loader so failures can be traced to the JB105x columns.
            Throw New Exception("JB52FD05 " & objException.Message, objException)
        Finally
            If Not objCMD Is Nothing Then
                objCMD.Dispose()
            End If
        End Try
        Return True

    End Function


    ''' <summary>
    ''' Works like JB52FD04 but reads the JB1061–JB1069 group, without JB1064, and stamps rows with
    ''' the code "06".
    ''' </summary>
    Public Function JB52FD06(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objCMD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO" _
                        & ", tb1.TCD As tb1_TCD" _
                        & ", tb1.HCD As tb1_HCD" _
                        & ", tb1.JB1061 As tb1_JB1061" _
                        & ", tb1.JB1062 As tb1_JB1062" _
                        & ", tb1.JB1063 As tb1_JB1063" _
                        & ", tb1.JB1065 As tb1_JB1065" _
                        & ", tb1.JB1066 As tb1_JB1066" _
                        & ", tb1.DIV As tb1_DIV" _
                        & ", tb1.JB1067 As tb1_JB1067" _
                        & ", tb1.JB1068 As tb1_JB1068" _
                        & ", tb1.JB1069 As tb1_JB1069"

        strSQL = strSQL & " from JB05001 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
           & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
           & " and   tb1.DIV=" & pDIV & ""


        JB52FD06 = False
        Try
            objCMD = dbj.ExecuteSql2(strSQL)
            If objCMD.HasRows = True Then
                Do Until objCMD.Read <> True

                    Dim HS_YEAR As Date
                    Dim ﾄﾄﾞｳﾌｹﾝ_CD As String
                    Dim KJYOTAI As String

                    ' With HCD 888 the code becomes "8", so for TCD 1 the key after the year reads
                    ' "01806".
                    HS_YEAR = objCMD.Item("tb1_NENDO")
                    ﾄﾄﾞｳﾌｹﾝ_CD = If(objCMD.Item("tb1_HCD") = 0, 0, If(objCMD.Item("tb1_HCD") = 999, 9, If(objCMD.Item("tb1_HCD") = 888, 8, 0)))
                    ' This yields "06" for every row of this loader.
                    KJYOTAI = Integer.Parse(6).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCMD.Item("tb1_NENDO")                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(objCMD.Item("tb1_TCD")).ToString("00")       '都道県
                    JBNWK(2, OUTCNT) = Integer.Parse(objCMD.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = HS_YEAR.ToString("yyyy") & Val(objCMD.Item("tb1_TCD")).ToString("00") & ﾄﾄﾞｳﾌｹﾝ_CD & KJYOTAI
                    JBNWK(4, OUTCNT) = objCMD.Item("tb1_JB1061")
                    JBNWK(5, OUTCNT) = objCMD.Item("tb1_JB1062")
                    JBNWK(6, OUTCNT) = objCMD.Item("tb1_JB1063")
                    JBNWK(7, OUTCNT) = objCMD.Item("tb1_JB1065")
                    JBNWK(8, OUTCNT) = objCMD.Item("tb1_JB1066")
                    ' pDIV 6 keeps JB1067 in slot 9 but writes 0 to slot 10.
                    JBNWK(9, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                           objCMD.Item("tb1_DIV") = 4 Or _
                                           objCMD.Item("tb1_DIV") = 5 Or _
                                           objCMD.Item("tb1_DIV") = 6, objCMD.Item("tb1_JB1067"), 0))
                    JBNWK(10, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                            objCMD.Item("tb1_DIV") = 4, objCMD.Item("tb1_JB1068"), 0))
                    JBNWK(11, OUTCNT) = objCMD.Item("tb1_JB1069")

                Loop
            End If
        Catch objException As Exception
            ' The prefix names this loader so failures can be traced to the JB106x columns.
            Throw New Exception("JB52FD06 " & objException.Message, objException)
        Finally
            If Not objCMD Is Nothing Then
                objCMD.Dispose()
            End If
        End Try
        Return True

    End Function


    ''' <summary>
    ''' Works like JB52FD04 but reads the JB1071–JB1079 group, without JB1074, and stamps rows with
    ''' the code "07".
    ''' </summary>
    Public Function JB52FD07(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objCMD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO" _
                        & ", tb1.TCD As tb1_TCD" _
                        & ", tb1.HCD As tb1_HCD" _
                        & ", tb1.JB1071 As tb1_JB1071" _
                        & ", tb1.JB1072 As tb1_JB1072" _
                        & ", tb1.JB1073 As tb1_JB1073" _
                        & ", tb1.JB1075 As tb1_JB1075" _
                        & ", tb1.JB1076 As tb1_JB1076" _
                        & ", tb1.DIV As tb1_DIV" _
                        & ", tb1.JB1077 As tb1_JB1077" _
                        & ", tb1.JB1078 As tb1_JB1078" _
                        & ", tb1.JB1079 As tb1_JB1079"

        strSQL = strSQL & " from JB05001 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
           & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
           & " and   tb1.DIV=" & pDIV & ""


        JB52FD07 = False
        Try
            objCMD = dbj.ExecuteSql2(strSQL)
            If objCMD.HasRows = True Then
                Do Until objCMD.Read <> True

                    Dim HS_YEAR As Date
                    Dim ﾄﾄﾞｳﾌｹﾝ_CD As String
                    Dim KJYOTAI As String

                    HS_YEAR = objCMD.Item("tb1_NENDO")
                    ﾄﾄﾞｳﾌｹﾝ_CD = If(objCMD.Item("tb1_HCD") = 0, 0, If(objCMD.Item("tb1_HCD") = 999, 9, If(objCMD.Item("tb1_HCD") = 888, 8, 0)))
                    ' This yields "07", the last of the four loader codes.
                    KJYOTAI = Integer.Parse(7).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ' The array is resized once per row, so a large result grows it one column at
                    ' a time while keeping earlier contents.
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = objCMD.Item("tb1_NENDO")                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(objCMD.Item("tb1_TCD")).ToString("00")       '都道県
                    JBNWK(2, OUTCNT) = Integer.Parse(objCMD.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = HS_YEAR.ToString("yyyy") & Val(objCMD.Item("tb1_TCD")).ToString("00") & ﾄﾄﾞｳﾌｹﾝ_CD & KJYOTAI
                    JBNWK(4, OUTCNT) = objCMD.Item("tb1_JB1071")
                    JBNWK(5, OUTCNT) = objCMD.Item("tb1_JB1072")
                    JBNWK(6, OUTCNT) = objCMD.Item("tb1_JB1073")
                    JBNWK(7, OUTCNT) = objCMD.Item("tb1_JB1075")
                    JBNWK(8, OUTCNT) = objCMD.Item("tb1_JB1076")
                    ' pDIV 1 or 4 keeps both JB1077 here and JB1078 in slot 10.
                    JBNWK(9, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                           objCMD.Item("tb1_DIV") = 4 Or _
                                           objCMD.Item("tb1_DIV") = 5 Or _
                                           objCMD.Item("tb1_DIV") = 6, objCMD.Item("tb1_JB1077"), 0))
                    JBNWK(10, OUTCNT) = (If(objCMD.Item("tb1_DIV") = 1 Or _
                                            objCMD.Item("tb1_DIV") = 4, objCMD.Item("tb1_JB1078"), 0))
                    JBNWK(11, OUTCNT) = objCMD.Item("tb1_JB1079")

                Loop
            End If
        Catch objException As Exception
            ' The prefix names this loader so failures can be traced to the JB107x columns.
            Throw New Exception("JB52FD07 " & objException.Message, objException)
        Finally
            If Not objCMD Is Nothing Then
                objCMD.Dispose()
            End If
        End Try
        ' As in the other loaders, success returns True whether or not any rows were appended.
        Return True

    End Function

End Class
