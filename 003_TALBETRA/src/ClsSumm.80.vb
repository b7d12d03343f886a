' Fills the JB05031, JB05032 and JB05042 tables for one NENDO and TCD by building SQL text,
' running it through db and reading results with OdbcDataReader. JB53集6 empties the work table
' JISY07WK2 and refills it with J0041 and J0045 summed per HCD from JISY07WK. JB53集3 and JB53集7
' read JISY07WK2, grouped by J0002 or by TCD, so they see whatever it last held. JB54集0 clears the
' year's JB05041 and JB05042 rows and all of JISY07WK, then writes one key row to JB05042. Each
' method rethrows errors prefixed with its own name and returns True only when nothing threw.
Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "JB53（国民健康保険事業状況（年額なし））"
    ''' <summary>
    ''' JB53集3/大区分別の件数・集計をJB05031に登録する
    ''' </summary>
    ''' <returns></returns>
    Public Function JB53集3() As Boolean
        ' The reader stays open while db.ExecuteSql runs each insert, and the Finally block
        ' disposes it even when a statement fails.
        Dim dA8 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select"
        strSQL += " Count(*) As CNT"
        strSQL += ",tb1.J0002"
        strSQL += ",Sum(tb1.J0041) As J0041"
        strSQL += ",Sum(tb1.J0045) As J0045"
        strSQL += " From JISY07WK2 As tb1"
        ' gﾈﾝﾄﾞ is formatted with "yyyy" below, so it is a date; here its default string form is
        ' quoted, and NENDO must match that form for rows to be found.
        strSQL += " Where tb1.NENDO ='" & Me.gﾈﾝﾄﾞ & "'"
        strSQL += "   And tb1.TCD =" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL += " Group By tb1.J0002"
        strSQL += " Order By tb1.J0002"
        strSQL += ";"

        Try
            dA8 = db.ExecuteSql2(strSQL)

            If dA8.HasRows Then
                ' The loop runs while Read returns True, so each grouped row gives exactly one
                ' insert; the HasRows check only skips empty results.
                Do Until dA8.Read <> True

                    'JB05031
                    gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")
                    gchkkey += dA8("J0002")

                    strSQL2 = "Insert Into JB05031 ("
                    strSQL2 += " NENDO"
                    strSQL2 += ",TCD"
                    strSQL2 += ",HCD"
                    strSQL2 += ",DIV"
                    strSQL2 += ",CHKKEY"
                    strSQL2 += ",JB0002"
                    strSQL2 += ",JB0010"
                    strSQL2 += ",JB0011"
                    strSQL2 += ",JB0012"
                    strSQL2 += ",JB0013"
                    strSQL2 += ",JB0014"
                    strSQL2 += ")"
                    strSQL2 += " Values("
                    strSQL2 += " '" & Me.gﾈﾝﾄﾞ & "'"
                    strSQL2 += "," & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSQL2 += "," & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strSQL2 += "," & Me.gdiv
                    strSQL2 += ",'" & gchkkey & "'"
                    strSQL2 += ",'" & dA8("J0002") & "'"
                    ' The 大名称 looked up for this J0002 has its single quotes doubled so it can sit
                    ' inside the quoted SQL literal.
                    strSQL2 += ",'" & Refer("附表大区分", "大名称", "NENDO ='" & Me.gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & dA8("J0002") & "'", "").Replace("'", "''") & "'"
                    strSQL2 += "," & dA8("CNT")
                    strSQL2 += "," & dA8("J0041")
                    strSQL2 += "," & dA8("J0045")
                    ' JB0014 is worked out in VB as the difference of the two sums; J0041 1000 and
                    ' J0045 300 store 700.
                    strSQL2 += "," & (dA8("J0041") - dA8("J0045"))
                    strSQL2 += ");"

                    db.ExecuteSql(strSQL2)

                Loop
            End If

            rtn = True

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JB53集3 " & ex.Message, ex)
        Finally
            If dA8 IsNot Nothing Then
                dA8.Dispose()
            End If
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' JB53集6/保険者別集計ワークファイルを作成する
    ''' </summary>
    ''' <returns></returns>
    Public Function JB53集6() As Boolean
        Dim dA8 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        'ワークファイルを削除する
        strSQL = "Delete From JISY07WK2;"
        ' This delete runs before the Try, so a failure here reaches the caller without the
        ' "JB53集6" prefix.
        db.ExecuteSql(strSQL)

        strSQL2 = "Select"
        strSQL2 += " tb1.NENDO"
        strSQL2 += ",tb1.TCD"
        strSQL2 += ",tb1.HCD"
        strSQL2 += ",Sum(tb1.J0041) As J0041"
        strSQL2 += ",Sum(tb1.J0045) As J0045"
        strSQL2 += " From JISY07WK As tb1"
        strSQL2 += " Where tb1.NENDO ='" & Me.gﾈﾝﾄﾞ & "'"
        strSQL2 += "   And tb1.TCD =" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Grouping by NENDO, TCD and HCD within one year and TCD yields one work row per HCD, in
        ' HCD order.
        strSQL2 += " Group By tb1.NENDO , tb1.TCD , tb1.HCD"
        strSQL2 += " Order By tb1.HCD"
        strSQL2 += ";"

        Try
            dA8 = db.ExecuteSql2(strSQL2)

            If dA8.HasRows Then

                Do Until dA8.Read <> True
                    'ワークファイルを作成する
                    strSQL2 = "Insert Into JISY07WK2 ("
                    strSQL2 += " NENDO"
                    strSQL2 += ",TCD"
                    strSQL2 += ",HCD"
                    strSQL2 += ",J0041"
                    strSQL2 += ",J0045"
                    strSQL2 += ")"
                    strSQL2 += " Values("
                    strSQL2 += " '" & dA8("NENDO") & "'"
                    strSQL2 += "," & dA8("TCD")
                    strSQL2 += "," & dA8("HCD")
                    strSQL2 += "," & dA8("J0041")
                    strSQL2 += "," & dA8("J0045")
                    strSQL2 += ");"

                    db.ExecuteSql(strSQL2)
                Loop
            End If

            rtn = True

        Catch ex As Exception
            Throw New Exception("JB53集6 " & ex.Message, ex)
        Finally
            If dA8 IsNot Nothing Then
                dA8.Dispose()
            End If
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' JB53集7/全体
    ''' </summary>
    ''' <returns></returns>
    Public Function JB53集7() As Boolean
        Dim dA8 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select"
        strSQL += " Count(*) As CNT"
        strSQL += ",tb1.TCD"
        strSQL += ",Sum(tb1.J0041) As J0041"
        strSQL += ",Sum(tb1.J0045) As J0045"
        strSQL += " From JISY07WK2 As tb1"
        strSQL += " Where tb1.NENDO ='" & Me.gﾈﾝﾄﾞ & "'"
        strSQL += "   And tb1.TCD =" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL += " Group By tb1.TCD"
        strSQL += ";"

        Try
            ' The query is grouped by TCD and filtered to a single TCD, so the loop runs at most
            ' once, and CNT is the number of JISY07WK2 rows for that year and TCD.
            dA8 = db.ExecuteSql2(strSQL)

            If dA8.HasRows Then

                Do Until dA8.Read <> True
                    'JB05032
                    strSQL2 = "Update JB05032 Set"
                    strSQL2 += " JB001101 =" & dA8("CNT")
                    strSQL2 += ",JB001102 = 0"
                    strSQL2 += ",JB001103 =" & dA8("CNT")
                    strSQL2 += ",JB001201 =" & dA8("J0041")
                    strSQL2 += ",JB001202 = 0"
                    strSQL2 += ",JB001203 =" & dA8("J0041")
                    strSQL2 += ",JB001301 =" & dA8("J0045")
                    strSQL2 += ",JB001302 = 0"
                    strSQL2 += ",JB001303 =" & dA8("J0045")
                    ' As in JB53集3, the difference is computed in VB; 1000 and 300 give 700 in
                    ' both JB001401 and JB001403.
                    strSQL2 += ",JB001401 =" & (dA8("J0041") - dA8("J0045"))
                    strSQL2 += ",JB001402 = 0"
                    strSQL2 += ",JB001403 =" & (dA8("J0041") - dA8("J0045"))
                    strSQL2 += " Where NENDO ='" & Me.gﾈﾝﾄﾞ & "'"
                    strSQL2 += "   And TCD=" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSQL2 += ";"

                    db.ExecuteSql(strSQL2)
                Loop
            End If

            rtn = True

        Catch ex As Exception
            Throw New Exception("JB53集7 " & ex.Message, ex)
        Finally
            If dA8 IsNot Nothing Then
                dA8.Dispose()
            End If
        End Try

        Return rtn
    End Function

#End Region

#Region "JB54（国民健康保険事業状況（年額なし））"

    ''' <summary>
    ''' JB54集0/対象年度のレコードをいったん削除してから登録する
    ''' </summary>
    ''' <returns></returns>
    Public Function JB54集0() As Boolean
        Dim rtn As Boolean = False
        ' Unlike JB53集3, the key ends with gdiv as two digits instead of J0002; gdiv 1 adds "01".
        gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & Me.gdiv.ToString("d2")

        Try
            '対象年度のレコードをいったん削除する
            Dim strsql As String
            ' One call sends three statements. The year and TCD rows are cleared from JB05041 and
            ' JB05042, but JISY07WK is emptied for every year.
            strsql = "Delete From JB05041 Where NENDO ='" & Me.gﾈﾝﾄﾞ & "' And TCD =" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strsql += "Delete From JB05042 Where NENDO ='" & Me.gﾈﾝﾄﾞ & "' And TCD =" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strsql += "Delete From JISY07WK;"

            db.ExecuteSql(strsql)

            ' Only the key columns are given, so every other JB05042 column takes its table
            ' default until a later update sets it.
            strsql = "Insert Into JB05042 ("
            strsql += " NENDO"
            strsql += ",TCD"
            strsql += ",HCD"
            strsql += ",DIV"
            strsql += ",CHKKEY"
            strsql += ")"
            strsql += " Values("
            strsql += " '" & Me.gﾈﾝﾄﾞ & "'"
            strsql += "," & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            strsql += "," & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            strsql += "," & Me.gdiv.ToString()
            strsql += ",'" & gchkkey & "'"
            strsql += ");"

            db.ExecuteSql(strsql)

            rtn = True

        Catch ex As Exception
            ' No reader is opened here, so there is nothing to dispose and no Finally block is
            ' needed.
            Throw New Exception("JB54集0 " & ex.Message, ex)
        End Try

        Return rtn
    End Function

#End Region

End Class
