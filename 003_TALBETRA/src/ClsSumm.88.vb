' Builds summary rows for one year and one prefecture, selected by the shared fields gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Two matching method families read the work table JISY07WK2. The *6 methods
' insert one detail row per J0002 value, holding its row count, the sums of J0041 and J0045, and
' their difference. The *A methods write the same figures, totalled over the whole prefecture,
' into an existing header row by UPDATE. JB5C集0 clears JB05121 and JB05122 and inserts the JB05122
' header row, so it must run before JB5C集6 and JB5C集A. JB5D集0 clears JB05131 and JB05132 before
' JB5D集1 copies qualifying JISY11 rows into JB05131.
Option Explicit On

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsSumm

    '都道府県番号
    '年度度
    ''' <summary>
    '''事業区分別数値 大分類ごとの集計
    ''' </summary>
    Public Function JB5B集6() As Boolean
        ' The result starts False, but every failure below throws instead of returning, so a
        ' caller that gets a value always gets True.
        JB5B集6 = False
        Dim myda As Odbc.OdbcDataReader = Nothing


        ' Groups the work table by J0002 for the current year and prefecture, so each group
        ' becomes one output row. Ordering by J0002 makes the inserts run in code order. If
        ' nothing matches, no row is inserted and the method still returns True.
        Dim Gyou As String = "Select"
        Gyou += " Count(*) As CNT"
        Gyou += ",tb1.J0002"

        Gyou += ",Sum(tb1.J0041) As J0041"
        Gyou += ",Sum(tb1.J0045) As J0045"

        Gyou += " From JISY07WK2 As tb1"

        Gyou += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Gyou += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        Gyou += " Group By tb1.J0002"

        Gyou += " Order By tb1.J0002"

        Gyou += ";"

        Try
            myda = db.ExecuteSql2(Gyou)
            Dim Insert_Sql As String
            If myda.HasRows = True Then
                Do While myda.Read

                    ' The detail key follows the header layout: four-digit year, six zeros,
                    ' two-digit TCD and three-digit gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It then ends in the J0002 value
                    ' instead of the two-digit gdiv, so TCD 5 and number 7 give the year, then
                    ' 00000005007, then the code. The shared gchkkey is overwritten on every row.
                    gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) + myda("J0002")

                    Insert_Sql = "Insert Into JB05111 ("
                    Insert_Sql += " NENDO"
                    Insert_Sql += ",TCD"
                    Insert_Sql += ",HCD"
                    Insert_Sql += ",DIV"
                    Insert_Sql += ",CHKKEY"
                    Insert_Sql += ",JB0002"
                    Insert_Sql += ",JB0010"
                    Insert_Sql += ",JB0011"
                    Insert_Sql += ",JB0012"
                    Insert_Sql += ",JB0013"
                    Insert_Sql += ",JB0014"
                    Insert_Sql += ")"
                    Insert_Sql += " Values("
                    Insert_Sql += " '" & gﾈﾝﾄﾞ & "'"
                    Insert_Sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Insert_Sql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Insert_Sql += "," & gdiv

                    Insert_Sql += ",'" & gchkkey & "'"

                    Insert_Sql += ",'" & myda("J0002") & "'"

                    ' The name comes from 附表大区分 rows with 区分 = 2 and the same year and code. Its
                    ' single quotes are doubled so it can sit inside the quoted SQL literal.
                    Insert_Sql += ",'" & Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & myda("J0002") & "'", "").Replace("'", "''") & "'"

                    Insert_Sql += "," & myda("CNT")
                    Insert_Sql += "," & myda("J0041")
                    Insert_Sql += "," & myda("J0045")
                    ' Because & binds looser than -, the subtraction happens before concatenation,
                    ' so sums of 500 and 120 append ",380".
                    Insert_Sql += "," & myda("J0041") - myda("J0045")

                    Insert_Sql += ");"

                    db.ExecuteSql(Insert_Sql)

                Loop
            End If

            JB5B集6 = True

        Catch ex As Exception
            ' The method name is prefixed and the original exception is kept as the inner
            ' exception, so the caller can tell which aggregation step failed.
            Throw New Exception("JB5B集6 " & ex.Message, ex)
        Finally
            ' Disposing in Finally closes the reader even when an insert throws partway through
            ' the loop.
            If myda IsNot Nothing Then myda.Dispose()
        End Try

    End Function
    ''' <summary>
    '''事業区分別数値 合計
    ''' </summary>
    Public Function JB5B集A() As Boolean
        JB5B集A = False
        Dim myda As Odbc.OdbcDataReader = Nothing


        ' Grouping by TCD while the filter also fixes TCD yields at most one row: the
        ' prefecture-wide totals across all J0002 groups.
        Dim Gyou As String = "Select"
        Gyou += " Count(*) As CNT"
        Gyou += ",tb1.TCD"

        Gyou += ",Sum(tb1.J0041) As J0041"
        Gyou += ",Sum(tb1.J0045) As J0045"

        Gyou += " From JISY07WK2 As tb1"

        Gyou += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Gyou += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        Gyou += " Group By tb1.TCD"

        Gyou += ";"

        Try
            myda = db.ExecuteSql2(Gyou)
            Dim Update_Sql As String
            If myda.HasRows = True Then
                Do While myda.Read

                    ' An UPDATE only changes a row that already exists for this year and
                    ' prefecture. If no header row is present, the totals are not stored anywhere
                    ' and no error is raised.
                    Update_Sql = "Update JB05112 Set"
                    Update_Sql += " JB0911 =" & myda("CNT")

                    Update_Sql += ",JB0912 =" & myda("J0041")

                    Update_Sql += ",JB0913 =" & myda("J0045")

                    Update_Sql += ",JB0914 =" & myda("J0041") - myda("J0045")

                    Update_Sql += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Update_Sql += "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    Update_Sql += ";"

                    db.ExecuteSql(Update_Sql)

                Loop
            End If
            JB5B集A = True
        Catch ex As Exception
            Throw New Exception("JB5B集A " & ex.Message, ex)
        Finally
            If myda IsNot Nothing Then myda.Dispose()
        End Try

    End Function

    Public Function JB5C集0() As Boolean
        JB5C集0 = False
        ' Header key layout: four-digit year, six zeros, two-digit TCD, three-digit gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' two-digit gdiv. For example, TCD 5, number 7 and gdiv 3 give the year followed by
        ' 0000000500703.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Try

            ' Clears this year and prefecture's detail and header rows so that rerunning the JB5C
            ' steps does not duplicate them. JISY07WK is emptied with no filter, while the
            ' aggregations here read JISY07WK2.
            Dim Delete_Sql As String = "Delete From JB05121 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            Delete_Sql += "Delete From JB05122 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            Delete_Sql += "Delete From JISY07WK;"

            db.ExecuteSql(Delete_Sql)

            ' The variable is reused to insert the bare JB05122 header row that JB5C集A later fills
            ' by UPDATE. Without the preceding delete, a second header row would exist and both
            ' would receive the totals.
            Delete_Sql = "Insert Into JB05122 ("
            Delete_Sql += " NENDO"
            Delete_Sql += ",TCD"
            Delete_Sql += ",HCD"
            Delete_Sql += ",DIV"
            Delete_Sql += ",CHKKEY"
            Delete_Sql += ")"
            Delete_Sql += " Values("
            Delete_Sql += " '" & gﾈﾝﾄﾞ & "'"
            Delete_Sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            Delete_Sql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            Delete_Sql += "," & gdiv.ToString()

            Delete_Sql += ",'" & gchkkey & "'"
            Delete_Sql += ");"

            db.ExecuteSql(Delete_Sql)

            JB5C集0 = True
        Catch ex As Exception
            Throw New Exception("JB5C集0 " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    '''事業区分別数値 大分類ごとの集計
    ''' </summary>
    Public Function JB5C集6() As Boolean
        JB5C集6 = False
        Dim myda As Odbc.OdbcDataReader = Nothing


        ' Same aggregation as JB5B集6, but the rows go into JB05121, which JB5C集0 has just cleared
        ' for this year and prefecture.
        Dim Gyou As String = "Select"
        Gyou += " Count(*) As CNT"
        Gyou += ",tb1.J0002"

        Gyou += ",Sum(tb1.J0041) As J0041"
        Gyou += ",Sum(tb1.J0045) As J0045"

        Gyou += " From JISY07WK2 As tb1"

        Gyou += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Gyou += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        Gyou += " Group By tb1.J0002"

        Gyou += " Order By tb1.J0002"

        Gyou += ";"

        Try
            myda = db.ExecuteSql2(Gyou)
            Dim Insert_Sql As String
            If myda.HasRows = True Then
                Do While myda.Read

                    ' This replaces the header key that JB5C集0 left in gchkkey. After the loop,
                    ' the field holds the key of the last J0002 group.
                    gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) + myda("J0002")

                    Insert_Sql = "Insert Into JB05121 ("
                    Insert_Sql += " NENDO"
                    Insert_Sql += ",TCD"
                    Insert_Sql += ",HCD"
                    Insert_Sql += ",DIV"
                    Insert_Sql += ",CHKKEY"
                    Insert_Sql += ",JB0002"
                    Insert_Sql += ",JB0010"
                    Insert_Sql += ",JB0011"
                    Insert_Sql += ",JB0012"
                    Insert_Sql += ",JB0013"
                    Insert_Sql += ",JB0014"
                    Insert_Sql += ")"
                    Insert_Sql += " Values("
                    Insert_Sql += " '" & gﾈﾝﾄﾞ & "'"
                    Insert_Sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Insert_Sql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Insert_Sql += "," & gdiv

                    Insert_Sql += ",'" & gchkkey & "'"

                    Insert_Sql += ",'" & myda("J0002") & "'"

                    Insert_Sql += ",'" & Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & myda("J0002") & "'", "").Replace("'", "''") & "'"

                    Insert_Sql += "," & myda("CNT")
                    Insert_Sql += "," & myda("J0041")
                    Insert_Sql += "," & myda("J0045")
                    Insert_Sql += "," & myda("J0041") - myda("J0045")

                    Insert_Sql += ");"

                    db.ExecuteSql(Insert_Sql)

                Loop
            End If

            JB5C集6 = True
        Catch ex As Exception
            Throw New Exception("JB5C集6 " & ex.Message, ex)
        Finally
            If myda IsNot Nothing Then myda.Dispose()
        End Try

    End Function
    ''' <summary>
    '''事業区分別数値 合計
    ''' </summary>
    Public Function JB5C集A() As Boolean
        JB5C集A = False
        Dim myda As Odbc.OdbcDataReader = Nothing


        ' Gives prefecture-wide totals in at most one row, written into the JB05122 header row
        ' that JB5C集0 inserted.
        Dim Gyou As String = "Select"
        Gyou += " Count(*) As CNT"
        Gyou += ",tb1.TCD"

        Gyou += ",Sum(tb1.J0041) As J0041"
        Gyou += ",Sum(tb1.J0045) As J0045"

        Gyou += " From JISY07WK2 As tb1"

        Gyou += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Gyou += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        Gyou += " Group By tb1.TCD"

        Gyou += ";"

        Try
            myda = db.ExecuteSql2(Gyou)
            Dim Update_Sql As String
            If myda.HasRows = True Then
                Do While myda.Read

                    Update_Sql = "Update JB05122 Set"
                    Update_Sql += " JB0911 =" & myda("CNT")

                    Update_Sql += ",JB0912 =" & myda("J0041")

                    Update_Sql += ",JB0913 =" & myda("J0045")

                    Update_Sql += ",JB0914 =" & myda("J0041") - myda("J0045")

                    Update_Sql += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Update_Sql += "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    Update_Sql += ";"

                    db.ExecuteSql(Update_Sql)

                Loop
            End If
            JB5C集A = True
        Catch ex As Exception
            Throw New Exception("JB5C集A " & ex.Message, ex)
        Finally
            If myda IsNot Nothing Then myda.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' 該当年度、都道府県の附表集計表をクリア
    ''' </summary>
    Public Function JB5D集0() As Boolean
        JB5D集0 = False

        ' Both deletes go in one call. Running this before JB5D集1 keeps reruns from piling up
        ' duplicate JB05131 rows.
        Dim Gyou As String = "  Delete From JB05131 as tb1 "
        Gyou = Gyou & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & ";"
        Gyou = Gyou & "  Delete From JB05132 as tb1 "
        Gyou = Gyou & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & ";"

        Try
            db.ExecuteSql(Gyou)
            JB5D集0 = True
        Catch ex As Exception
            Throw New Exception("JB5D集0 " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' 附表の内容を集計
    ''' </summary>
    Public Function JB5D集1() As Boolean
        JB5D集1 = False
        Dim myda As Odbc.OdbcDataReader = Nothing

        ' Selects JISY11 rows for this year and prefecture with HCD from 1 to 299 (001 is just a
        ' numeric literal) whose 報告マスタ entry for the same TCD and HCD has J_ADD = 1. A row with no
        ' master entry compares as NULL and is left out.
        Dim Gyou As String = "select *"
        Gyou = Gyou & " from JISY11 as tb1"
        Gyou = Gyou & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD between 001 and 299 " & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        Try
            myda = db.ExecuteSql2(Gyou)
            If myda.HasRows = True Then
                Do While myda.Read()
                    Gyou = "insert into JB05131("
                    Gyou = Gyou & "  NENDO"
                    Gyou = Gyou & " ,TCD"
                    Gyou = Gyou & " ,HCD"
                    Gyou = Gyou & " ,DIV"
                    Gyou = Gyou & " ,CHKKEY"
                    Gyou = Gyou & " ,JB0011"
                    Gyou = Gyou & " ,JB0012"
                    Gyou = Gyou & ")"
                    Gyou = Gyou & " values("
                    ' NENDO, TCD, HCD and DIV are copied from the source row, whereas the JB5B and
                    ' JB5C inserts take them from the shared fields.
                    Gyou += " " & "'" + myda("NENDO") + "'"
                    Gyou += "," & myda("TCD")
                    Gyou += "," & myda("HCD")
                    Gyou += "," & myda("DIV")
                    ' The key is built like JB5C集0's, but from this row's values. It uses the
                    ' first four characters of gﾈﾝﾄﾞ's default string and 000000, then TCD padded
                    ' to two digits and HCD to three. Last comes the shared gdiv (not the row's
                    ' DIV) padded to two, so TCD 5, HCD 42 and gdiv 3 give 00000005 04203 after
                    ' the year.
                    Gyou += ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", myda("TCD")) & String.Format("{0:000}", myda("HCD")) & gdiv.ToString("00") & "'"

                    ' Since + binds tighter than &, each value takes part in the addition with 0
                    ' before it is appended, so J0301 = 12 appends ",12".
                    Gyou += "," & myda("J0301") + 0
                    Gyou += "," & myda("J0302") + 0

                    Gyou += ");"
                    db.ExecuteSql(Gyou)
                Loop
            End If
            JB5D集1 = True

        Catch ex As Exception
            Throw New Exception("JB5D集1 " & ex.Message, ex)
        Finally
            If myda IsNot Nothing Then myda.Dispose()

        End Try

    End Function


End Class
