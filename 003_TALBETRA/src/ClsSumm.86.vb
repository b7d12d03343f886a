' Builds the JB05 summary tables from ODBC data for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JB5A集0 clears earlier JB05101/JB05102 rows and JISY07WK, then writes a JB05102
' header row. JB59集1 expands each qualifying JISY07032 row into JISY07WK detail rows. JB59集3 and
' JB59集7 total JISY07WK2 by category and by prefecture. Each function either returns True or
' rethrows the error with its own name prefixed, and several read or set the shared gchkkey.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText2(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    'JB59（日本結核病学会加入促進協力強化費）
    Public Function JB59集1() As Boolean
        ' Starts False, so the caller sees True only after every source row has been processed.
        Dim ODR As OdbcDataReader = Nothing
        JB59集1 = False
        Dim SQL As String
        Dim SQLU As String
        Dim SQLI As String = ""

        SQL = "Select"
        SQL = SQL & " tb1.*"
        SQL = SQL & " From JISY07032 As tb1"
        SQL = SQL & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Takes only HCD 300 to 887 with DIV 0 or 1, and only where the matching 報告マスタ row has
        ' J_ADD = 1.
        SQL = SQL & "   And tb1.HCD Between 300 And 887"
        SQL = SQL & "   And (tb1.DIV = 00 Or tb1.DIV = 01)"
        SQL = SQL & "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        SQL = SQL & " Order By tb1.HCD"
        SQL = SQL & ";"

        Try
            ODR = db.ExecuteSql2(SQL)
            If ODR.HasRows Then
                Do Until ODR.Read = False

                    SQLU = ""
                    SQLI = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    ' This prefix stays fixed for the row: year, prefecture, HCD and DIV 0. Each
                    ' slot below appends its own values and closing ");" to it.
                    SQLI = SQLI & " Values('" & ODR("NENDO") & "'," & ODR("TCD") & "," & ODR("HCD") & ",0,"

                    ' Each of the seven numbered slots (suffix 01 to 07) gives one JISY07WK row,
                    ' but only when its J3041 amount is nonzero. The J3002 text goes to J0002,
                    ' J0040 is blank, and the J3041/J3045 pair goes to J0041/J0045. For example,
                    ' if only slots 01 and 03 are nonzero, SQLU holds two inserts.
                    If (ODR("J304101")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300201")) & "','',"& ODR("J304101") & "," & ODR("J304501") & ");"
                    End If
                    If (ODR("J304102")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300202")) & "','',"& ODR("J304102") & "," & ODR("J304502") & ");"
                    End If
                    If (ODR("J304103")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300203")) & "','',"& ODR("J304103") & "," & ODR("J304503") & ");"
                    End If
                    If (ODR("J304104")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300204")) & "','',"& ODR("J304104") & "," & ODR("J304504") & ");"
                    End If
                    If (ODR("J304105")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300205")) & "','',"& ODR("J304105") & "," & ODR("J304505") & ");"
                    End If
                    If (ODR("J304106")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300206")) & "','',"& ODR("J304106") & "," & ODR("J304506") & ");"
                    End If
                    If (ODR("J304107")) <> 0 Then
                        SQLU = SQLU & SQLI & "'" & SqlText2(ODR("J300207")) & "','',"& ODR("J304107") & "," & ODR("J304507") & ");"
                    End If

                    ' All inserts for one source row run in a single call, and rows whose seven
                    ' slots are all zero send nothing.
                    If SQLU <> "" Then
                        db.ExecuteSql(SQLU)
                    End If
                Loop
            End If
            JB59集1 = True

        Catch ex As Exception
            Throw New Exception("JB59集1 " & ex.Message, ex)

        Finally
            ' Releases the reader on success and on failure alike.
            If ODR IsNot Nothing Then ODR.Dispose()

        End Try

    End Function

    '総括表（大区分２．１１．１３）
    Public Function JB59集3() As Boolean
        ' Writes one JB05091 row per J0002 category in JISY07WK2, holding its row count, the two
        ' sums and their difference.
        Dim ODR As OdbcDataReader = Nothing
        JB59集3 = False
        Dim SQL As String
        SQL = "Select"
        SQL = SQL & " Count(*) As CNT"
        SQL = SQL & ",tb1.J0002"
        SQL = SQL & ",Sum(tb1.J0041) As J0041"
        SQL = SQL & ",Sum(tb1.J0045) As J0045"
        SQL = SQL & " From JISY07WK2 As tb1"
        SQL = SQL & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        SQL = SQL & " Group By tb1.J0002"
        SQL = SQL & " Order By tb1.J0002"
        SQL = SQL & ";"

        Try
            ODR = db.ExecuteSql2(SQL)
            If ODR.HasRows Then
                Do Until ODR.Read = False

                    ' The key is the four-digit year, "000000", the two-digit prefecture and the
                    ' three-digit insurer number, followed by the category. For example,
                    ' prefecture 1 and insurer 5 give "…00000001005" and then J0002. It also
                    ' overwrites the shared gchkkey.
                    gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) + ODR("J0002")
                    SQL = "Insert Into JB05091 ("
                    SQL = SQL & " NENDO"
                    SQL = SQL & ",TCD"
                    SQL = SQL & ",HCD"
                    SQL = SQL & ",DIV"
                    SQL = SQL & ",CHKKEY"
                    SQL = SQL & ",JB0002"
                    SQL = SQL & ",JB0010"
                    SQL = SQL & ",JB0011"
                    SQL = SQL & ",JB0012"
                    SQL = SQL & ",JB0013"
                    SQL = SQL & ",JB0014"
                    SQL = SQL & ")"
                    SQL = SQL & " Values("
                    SQL = SQL & " '" & gﾈﾝﾄﾞ & "'"
                    SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    SQL = SQL & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    SQL = SQL & "," & gdiv
                    SQL = SQL & ",'" & SqlText2(gchkkey) & "'"
                    SQL = SQL & ",'" & SqlText2(ODR("J0002")) & "'"
                    ' Looks up the category name in 附表大区分 for this year with 区分 = 2, passing "" as
                    ' the last argument.
                    SQL = SQL & ",'" & SqlText2(Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & SqlText2(ODR("J0002")) & "'", "")) & "'"
                    SQL = SQL & "," & ODR("CNT")
                    SQL = SQL & "," & ODR("J0041")
                    SQL = SQL & "," & ODR("J0045")
                    ' JB0014 is the J0041 sum minus the J0045 sum; for example, 1000 and 300 give
                    ' 700.
                    SQL = SQL & "," & (ODR("J0041") - ODR("J0045"))
                    SQL = SQL & ");"
                    db.ExecuteSql(SQL)
                Loop
            End If
            JB59集3 = True

        Catch ex As Exception
            Throw New Exception("JB59集3 " & ex.Message, ex)

        Finally
            If ODR IsNot Nothing Then ODR.Dispose()

        End Try
    End Function

    '総括表
    Public Function JB59集7() As Boolean
        ' Puts the totals for the whole prefecture into the existing JB05092 row rather than
        ' inserting one, so JB5A集0 must have created that row first.
        Dim ODR As OdbcDataReader = Nothing
        JB59集7 = False
        Dim SQL As String
        SQL = "Select"
        SQL = SQL & " Count(*) As CNT"
        SQL = SQL & ",tb1.TCD"
        SQL = SQL & ",Sum(tb1.J0041) As J0041"
        SQL = SQL & ",Sum(tb1.J0045) As J0045"
        SQL = SQL & " From JISY07WK2 As tb1"
        SQL = SQL & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The filter already fixes TCD, so grouping by it gives at most one row and the loop runs
        ' once at most.
        SQL = SQL & " Group By tb1.TCD"
        SQL = SQL & ";"

        Try
            ODR = db.ExecuteSql2(SQL)
            If ODR.HasRows Then
                Do Until ODR.Read = False
                    SQL = "Update JB05092 Set"
                    SQL = SQL & " JB0911 =" & ODR("CNT")
                    SQL = SQL & ",JB0912 =" & ODR("J0041")
                    SQL = SQL & ",JB0913 =" & ODR("J0045")
                    SQL = SQL & ",JB0914 =" & (ODR("J0041") - ODR("J0045"))
                    ' Matches on year and prefecture only, so it updates every JB05092 row for
                    ' that pair whatever its HCD or DIV.
                    SQL = SQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    SQL = SQL & "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    SQL = SQL & ";"
                    db.ExecuteSql(SQL)
                Loop
            End If
            JB59集7 = True

        Catch ex As Exception
            Throw New Exception("JB59集7 " & ex.Message, ex)

        Finally
            If ODR IsNot Nothing Then ODR.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Resets the output for the year and prefecture and creates the JB05102 header row that JB59集7
    ''' later updates.
    ''' </summary>
    Public Function JB5A集0() As Boolean
        JB5A集0 = False
        ' Same layout as the key in JB59集3, but ending with the two-digit gdiv instead of a
        ' category; this value is stored as the header's CHKKEY and left in gchkkey.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Try
            Dim SQL As String
            SQL = "Delete From JB05101 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            SQL = SQL & "Delete From JB05102 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            ' Empties JISY07WK for every year and prefecture, not only the current pair, before
            ' new detail rows are added.
            SQL = SQL & "Delete From JISY07WK;"
            db.ExecuteSql(SQL)

            ' Runs after the deletes, so running this again leaves one header row per year and
            ' prefecture.
            SQL = "Insert Into JB05102 ("
            SQL = SQL & " NENDO"
            SQL = SQL & ",TCD"
            SQL = SQL & ",HCD"
            SQL = SQL & ",DIV"
            SQL = SQL & ",CHKKEY"
            SQL = SQL & ")"
            SQL = SQL & " Values("
            SQL = SQL & " '" & gﾈﾝﾄﾞ & "'"
            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            SQL = SQL & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            SQL = SQL & "," & gdiv.ToString
            SQL = SQL & ",'" & gchkkey & "'"
            SQL = SQL & ");"
            db.ExecuteSql(SQL)

            JB5A集0 = True

        Catch ex As Exception
            Throw New Exception("JB5A集0 " & ex.Message, ex)

        End Try

    End Function

End Class
