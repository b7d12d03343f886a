' Copies, totals and stamps rows for one NENDO/TCD pair, built as SQL text from the globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv. Rows are read through an ODBC reader from db.ExecuteSql2,
' and writes go out through db.ExecuteSql. JB5B集0 clears JB05111, JB05112 and all of JISY07WK,
' then inserts a JB05112 row keyed by gchkkey, so it must run before JB5A集1 fills JISY07WK, or
' those rows are erased. JB5A集1 spreads each JISY07032 row over up to seven JISY07WK rows, while
' JB5A集3 and JB5A集7 total JISY07WK2 into JB05101 inserts and a JB05102 update. JB5B集0 and JB5A集3
' both overwrite the shared gchkkey.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Selects JISY07032 rows with HCD from 300 to 887 inclusive and DIV 0, keeping only those
    ''' whose 報告マスタ row for the same TCD and HCD has J_ADD = 1. Rows are taken in HCD order.
    ''' </summary>
    Public Function JB5A集1() As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim ExecStatus As Boolean = False
        Dim strSQL, strValue As String
        Dim strSQL2 As String = ""

        strSQL = "Select"
        strSQL &= " tb1.*"
        strSQL &= " From JISY07032 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= "   And tb1.HCD Between 300 And 887"
        strSQL &= "   And tb1.DIV = 00"
        strSQL &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        strSQL &= " Order By tb1.HCD"
        strSQL &= ";"
        Try
            reader = db.ExecuteSql2(strSQL)
            If reader.HasRows Then
                ' Read returns False after the last row, so the loop body runs once for each
                ' selected row.
                Do Until reader.Read = False
                    ' Reset for each source row so that inserts built for an earlier row are not
                    ' run again.
                    strValue = ""
                    ' Prefix shared by all seven slots, fixed through DIV 0; each slot then
                    ' appends J0002, an empty J0040, J0041 and J0045.
                    strSQL2 = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    strSQL2 &= " Values('" & reader.Item("NENDO") & "'," & reader.Item("TCD") & "," & reader.Item("HCD") & ",0,"
                    ' Slots 01 to 07 yield a row only when their J4041nn value is nonzero. If only
                    ' J404102 and J404105 are nonzero, strValue holds two ';'-terminated inserts,
                    ' which take J400202/J404502 and J400205/J404505.
                    If reader.Item("J404101") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400201")) & "','',"  & reader.Item("J404101") & "," & reader.Item("J404501") & ");"
                    End If
                    If reader.Item("J404102") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400202")) & "','',"  & reader.Item("J404102") & "," & reader.Item("J404502") & ");"
                    End If
                    If reader.Item("J404103") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400203")) & "','',"  & reader.Item("J404103") & "," & reader.Item("J404503") & ");"
                    End If
                    If reader.Item("J404104") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400204")) & "','',"  & reader.Item("J404104") & "," & reader.Item("J404504") & ");"
                    End If
                    If reader.Item("J404105") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400205")) & "','',"  & reader.Item("J404105") & "," & reader.Item("J404505") & ");"
                    End If
                    If reader.Item("J404106") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400206")) & "','',"  & reader.Item("J404106") & "," & reader.Item("J404506") & ");"
                    End If
                    If reader.Item("J404107") <> 0 Then
                        strValue &= strSQL2 & "'" & QuoteLiteral(reader.Item("J400207")) & "','',"  & reader.Item("J404107") & "," & reader.Item("J404507") & ");"
                    End If
                    ' All inserts for one source row go in a single call, and the call is skipped
                    ' when all seven slots are zero.
                    If strValue <> "" Then db.ExecuteSql(strValue)
                Loop
            End If
            ' Set only after every row is processed. Because the Catch rethrows, the function
            ' returns True whenever it returns at all.
            ExecStatus = True
        Catch ex As Exception
            Throw New Exception("JB5A集1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an insert
            ' throws.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        JB5A集1 = ExecStatus
    End Function
    ''' <summary>
    ''' Counts JISY07WK2 rows and sums J0041 and J0045 per J0002, then writes one JB05101 row per
    ''' group.
    ''' </summary>
    Public Function JB5A集3() As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim ExecStatus As Boolean = False
        Dim strSQL, strSQL2 As String

        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.J0002"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= " Group By tb1.J0002"
        strSQL &= " Order By tb1.J0002"
        strSQL &= ";"
        Try
            reader = db.ExecuteSql2(strSQL)
            If reader.HasRows Then
                Do Until reader.Read = False
                    ' The key is the year of gﾈﾝﾄﾞ, then "000000", then TCD padded to two digits,
                    ' then gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three, combined with J0002. With TCD 5 and
                    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 7 the middle reads "000000" "05" "007". Unlike JB5B集0, no gdiv
                    ' suffix is appended.
                    gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) + reader.Item("J0002")
                    strSQL2 = "Insert Into JB05101 ("
                    strSQL2 &= " NENDO"
                    strSQL2 &= ",TCD"
                    strSQL2 &= ",HCD"
                    strSQL2 &= ",DIV"
                    strSQL2 &= ",CHKKEY"
                    strSQL2 &= ",JB0002"
                    strSQL2 &= ",JB0010"
                    strSQL2 &= ",JB0011"
                    strSQL2 &= ",JB0012"
                    strSQL2 &= ",JB0013"
                    strSQL2 &= ",JB0014"
                    strSQL2 &= ")"
                    strSQL2 &= " Values("
                    strSQL2 &= " '" & gﾈﾝﾄﾞ & "'"
                    strSQL2 &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSQL2 &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strSQL2 &= "," & gdiv
                    strSQL2 &= ",'" & QuoteLiteral(gchkkey) & "'"
                    strSQL2 &= ",'" & QuoteLiteral(reader.Item("J0002")) & "'"
                    ' JB0010 is the 大名称 that Refer finds in 附表大区分 for this NENDO, 区分 = 2 and 大CD
                    ' equal to the group's J0002.
                    strSQL2 &= ",'" & QuoteLiteral(Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & QuoteLiteral(reader.Item("J0002")) & "'", "")) & "'"
                    strSQL2 &= "," & reader.Item("CNT")
                    strSQL2 &= "," & reader.Item("J0041")
                    strSQL2 &= "," & reader.Item("J0045")
                    ' JB0014 is the difference of the two sums, for example 1200 − 300 = 900.
                    strSQL2 &= "," & (reader.Item("J0041") - reader.Item("J0045"))
                    strSQL2 &= ");"
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ExecStatus = True
        Catch ex As Exception
            Throw New Exception("JB5A集3 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        JB5A集3 = ExecStatus
    End Function
    ''' <summary>
    ''' Because the WHERE clause fixes TCD, grouping by TCD yields at most one row, so at most one
    ''' JB05102 update is issued.
    ''' </summary>
    Public Function JB5A集7() As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim ExecStatus As Boolean = False
        Dim strSQL, strSQL2 As String
        Dim i11Sum1 As Decimal
        Dim i11Sum2 As Decimal
        Dim i11Sum3 As Decimal
        Dim i11Sum4 As Decimal

        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.TCD"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= " Group By tb1.TCD"
        strSQL &= ";"

        ' Totals of JB0911 to JB0914 across JB05072, JB05082 and JB05092 for this NENDO/TCD. They
        ' are computed before the Try, so a failure here is not prefixed with the function name.
        i11Sum1 = Refer2("JB05072", "JB0911", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05082", "JB0911", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05092", "JB0911", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        i11Sum2 = Refer2("JB05072", "JB0912", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05082", "JB0912", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05092", "JB0912", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        i11Sum3 = Refer2("JB05072", "JB0913", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05082", "JB0913", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05092", "JB0913", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        i11Sum4 = Refer2("JB05072", "JB0914", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05082", "JB0914", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") +
                  Refer2("JB05092", "JB0914", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        Try
            reader = db.ExecuteSql2(strSQL)
            If reader.HasRows Then
                Do Until reader.Read = False
                    ' JB0911–JB0914 take this table's count, sums and difference, and
                    ' JB1011–JB1014 add the three-table totals: CNT 4 with i11Sum1 10 gives JB1011
                    ' = 14. If no JB05102 row matches, nothing changes.
                    strSQL2 = "Update JB05102 Set"
                    strSQL2 &= " JB0911 =" & reader.Item("CNT")
                    strSQL2 &= ",JB0912 =" & reader.Item("J0041")
                    strSQL2 &= ",JB0913 =" & reader.Item("J0045")
                    strSQL2 &= ",JB0914 =" & (reader.Item("J0041") - reader.Item("J0045"))
                    strSQL2 &= ",JB1011 =" & (reader.Item("CNT") + i11Sum1)
                    strSQL2 &= ",JB1012 =" & (reader.Item("J0041") + i11Sum2)
                    strSQL2 &= ",JB1013 =" & (reader.Item("J0045") + i11Sum3)
                    strSQL2 &= ",JB1014 =" & ((reader.Item("J0041") - reader.Item("J0045")) + i11Sum4)
                    strSQL2 &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    strSQL2 &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSQL2 &= ";"
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ExecStatus = True
        Catch ex As Exception
            Throw New Exception("JB5A集7 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        JB5A集7 = ExecStatus
    End Function
    Public Function JB5B集0() As Boolean
        Dim ExecStatus As Boolean = False
        Dim strSQL As String

        ' Same key layout as JB5A集3 but ending with gdiv padded to two digits, for example gdiv 1
        ' gives "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Try
            ' Three deletes go in one batch. The first two are limited to the current NENDO and
            ' TCD, but JISY07WK is emptied entirely.
            strSQL = "Delete From JB05111 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strSQL &= "Delete From JB05112 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strSQL &= "Delete From JISY07WK;"
            db.ExecuteSql(strSQL)
            ' The new JB05112 row carries only the key columns; no reader is opened here, so no
            ' Finally is needed.
            strSQL = "Insert Into JB05112 ("
            strSQL &= " NENDO"
            strSQL &= ",TCD"
            strSQL &= ",HCD"
            strSQL &= ",DIV"
            strSQL &= ",CHKKEY"
            strSQL &= ")"
            strSQL &= " Values("
            strSQL &= " '" & gﾈﾝﾄﾞ & "'"
            strSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strSQL &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strSQL &= "," & gdiv.ToString
            strSQL &= ",'" & gchkkey & "'"
            strSQL &= ");"
            db.ExecuteSql(strSQL)
            ExecStatus = True
        Catch ex As Exception
            Throw New Exception("JB5B集0 " & ex.Message, ex)
        End Try
        JB5B集0 = ExecStatus
    End Function
End Class
