' Builds SQL text and runs it through the shared db helper to fill summary tables for the year in
' gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JB56集1 reads JISY07002 and writes one JISY07WK row for each
' non-zero numbered slot. JB56集3 and JB56集7 aggregate JISY07WK2, inserting per-J0002 rows into
' JB05061 or updating JB05062 totals. JB57集0 deletes all of JISY07WK, so running it after JB56集1
' would discard that method's rows. Each method returns True or throws an exception that carries
' its own name.
Imports System.Data.Odbc

Partial Public Class ClsSumm


    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into an empty string, and doubling single
    ''' quotes keeps the value inside a quoted SQL literal, so ab'c becomes ab''c.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Dim text As String = "" & value
        Return text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' 集0 (未接続６－３・６－４追加分)
    ''' </summary>
    ''' <returns></returns>
    Public Function JB56集1() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim swWk As Boolean = False
        Dim strSQL, strSql1 As String
        Dim strInsertSQL As String = ""
        Try
            strSQL = "Select"
            strSQL &= " tb1.*"
            strSQL &= " From JISY07002 As tb1"
            strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
            strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Only HCD 1 through 299 with DIV 0 are read; the literal 00 compares as the number 0.
            strSQL &= "   And tb1.HCD Between 1 And 299"
            strSQL &= "   And tb1.DIV = 00"
            '未接続６－３・６－４追加分のみ抽出
            strSQL &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
            strSQL &= " Order By tb1.HCD"
            strSQL &= ";"
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                Do Until myReader.Read = False
                    strSql1 = ""
                    ' The same statement prefix is reused for each slot, so every row written here
                    ' gets DIV 0 and an empty J0040.
                    strInsertSQL = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    strInsertSQL &= " Values('" & myReader("NENDO") & "'," & myReader("TCD") & "," & myReader("HCD") & ",0,"

                    ' Slots 01 to 09 are checked the same way, and only a non-zero J4041nn
                    ' produces a row. For example, if only J404101 and J404103 are non-zero,
                    ' strSql1 ends up holding two Insert statements, for slots 01 and 03.
                    If myReader("J404101") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400201")) & "','',"
                        strSql1 &= myReader("J404101") & "," & myReader("J404501") & ");"
                    End If

                    If myReader("J404102") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400202")) & "','',"
                        strSql1 &= myReader("J404102") & "," & myReader("J404502") & ");"
                    End If

                    If myReader("J404103") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400203")) & "','',"
                        strSql1 &= myReader("J404103") & "," & myReader("J404503") & ");"
                    End If

                    If myReader("J404104") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400204")) & "','',"
                        strSql1 &= myReader("J404104") & "," & myReader("J404504") & ");"
                    End If

                    If myReader("J404105") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400205")) & "','',"
                        strSql1 &= myReader("J404105") & "," & myReader("J404505") & ");"
                    End If

                    If myReader("J404106") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400206")) & "','',"
                        strSql1 &= myReader("J404106") & "," & myReader("J404506") & ");"
                    End If

                    If myReader("J404107") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400207")) & "','',"
                        strSql1 &= myReader("J404107") & "," & myReader("J404507") & ");"
                    End If

                    If myReader("J404108") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400208")) & "','',"
                        strSql1 &= myReader("J404108") & "," & myReader("J404508") & ");"
                    End If

                    If myReader("J404109") <> 0 Then
                        strSql1 &= strInsertSQL & "'" & SqlText(myReader("J400209")) & "','',"
                        strSql1 &= myReader("J404109") & "," & myReader("J404509") & ");"
                    End If

                    ' All inserts for one source row are sent as one batch. A row with all nine
                    ' slots zero sends nothing.
                    If strSql1 <> "" Then
                        db.ExecuteSql(strSql1)
                    End If
                Loop
            End If
            ' This is reached only when every row was processed. Any error leaves through the
            ' Catch, so the method never returns False.
            swWk = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB56集1 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return swWk
    End Function
    ''' <summary>
    ''' 集3 (事業系法人)
    ''' </summary>
    ''' <returns></returns>
    Public Function JB56集3() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim swWk As Boolean = False
        Dim strSQL, strSql1 As String

        '================== 事業系法人 ==================
        strSQL = "Select"
        ' Each J0002 group yields a row count and two sums, and these become JB0012 to JB0014
        ' below.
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
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                Do Until myReader.Read = False
                    ' The key joins the four-digit year, six zeros, the TCD padded to two digits,
                    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three, and the raw J0002. For example, TCD 5 and 12
                    ' give "05" and "012".
                    gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + myReader("J0002")
                    strSql1 = "Insert Into JB05061 ("
                    strSql1 &= " NENDO"
                    strSql1 &= ",TCD"
                    strSql1 &= ",HCD"
                    strSql1 &= ",DIV"
                    strSql1 &= ",CHKKEY"
                    strSql1 &= ",JB0002"
                    strSql1 &= ",JB0010"
                    strSql1 &= ",JB0011"
                    strSql1 &= ",JB0012"
                    strSql1 &= ",JB0013"
                    strSql1 &= ",JB0014"
                    strSql1 &= ")"
                    strSql1 &= " Values("
                    strSql1 &= " '" & gﾈﾝﾄﾞ & "'"
                    strSql1 &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSql1 &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strSql1 &= "," & gdiv
                    strSql1 &= ",'" & SqlText(gchkkey) & "'"
                    strSql1 &= ",'" & SqlText(myReader("J0002")) & "'"
                    ' The name is looked up in 附表大区分 for the same year, 区分 2, and 大CD equal to
                    ' this J0002, then quoted for the insert.
                    strSql1 &= ",'" & SqlText(Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & SqlText(myReader("J0002")) & "'", "")) & "'"
                    strSql1 &= "," & myReader("CNT")
                    strSql1 &= "," & myReader("J0041")
                    strSql1 &= "," & myReader("J0045")
                    ' Subtraction binds tighter than &, so the difference is computed before
                    ' concatenation. Sums of 300 and 120 write 180.
                    strSql1 &= "," & myReader("J0041") - myReader("J0045")
                    strSql1 &= ");"

                    ' One JB05061 row is inserted for each J0002 group.
                    db.ExecuteSql(strSql1)
                Loop
            End If

            swWk = True

        Catch ex As Exception
            Throw New Exception("JB56集3 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return swWk
    End Function
    ''' <summary> 
    ''' 集7 都道府県計 (未接続合算)
    ''' </summary>
    ''' <returns></returns>
    Public Function JB56集7() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim swWk As Boolean = False
        Dim strSQL, strSql1 As String
        Dim db001103, db0912, db0913, db0914 As Decimal

        '未接続集計
        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.TCD"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The filter already fixes a single TCD, so grouping by TCD yields at most one row.
        strSQL &= " Group By tb1.TCD"
        strSQL &= ";"

        ' Each figure adds one column from JB05032, JB05042 and JB05052 for this year and TCD.
        ' These lookups run before the Try, so an error here is not prefixed with the method name.
        db001103 = Refer2("JB05032", "JB001103", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05042", "JB0911", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05052", "JB0911", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        db0912 = Refer2("JB05032", "JB001203", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05042", "JB0912", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05052", "JB0912", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        db0913 = Refer2("JB05032", "JB001303", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05042", "JB0913", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05052", "JB0913", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        db0914 = Refer2("JB05032", "JB001403", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05042", "JB0914", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") + Refer2("JB05052", "JB0914", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        Try
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                Do Until myReader.Read = False

                    '都道府県
                    strSql1 = "Update JB05062 Set"
                    ' JB0911 to JB0914 take only the JISY07WK2 totals, with JB0914 as J0041 minus
                    ' J0045.
                    strSql1 &= " JB0911 =" & myReader("CNT")
                    strSql1 &= ",JB0912 =" & myReader("J0041")
                    strSql1 &= ",JB0913 =" & myReader("J0045")
                    strSql1 &= ",JB0914 =" & myReader("J0041") - myReader("J0045")
                    '未接続
                    strSql1 &= ",JB1011 =" & myReader("CNT") + db001103
                    strSql1 &= ",JB1012 =" & myReader("J0041") + db0912
                    strSql1 &= ",JB1013 =" & myReader("J0045") + db0913
                    ' This is evaluated left to right as (J0041 − J0045) + db0914. Values 50, 20
                    ' and 5 give 35.
                    strSql1 &= ",JB1014 =" & myReader("J0041") - myReader("J0045") + db0914

                    ' Every JB05062 row for this year and TCD is updated. If none exist, the
                    ' statement changes nothing.
                    strSql1 &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    strSql1 &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSql1 &= ";"
                    db.ExecuteSql(strSql1)

                Loop
            End If

            swWk = True

        Catch ex As Exception
            Throw New Exception("JB56集7 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return swWk
    End Function
    ''' <summary>
    ''' 集0 
    ''' </summary>
    ''' <returns></returns>
    Public Function JB57集0() As Boolean
        Dim swWk As Boolean = False
        Dim sqlstr As String
        ' Unlike JB56集3, the key ends with gdiv padded to two digits. For example, TCD 5, 12 and
        ' gdiv 0 end in "0501200".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Try
            'JB05071作成（市区町村・広域・都道府県・設置者の数字くくり）
            sqlstr = "Delete From JB05071 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            sqlstr &= "Delete From JB05072 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            sqlstr &= "Delete From JISY07WK;" 'ワークテーブルｸﾘｱ

            ' The three deletes run together as one call before the new key row is inserted.
            db.ExecuteSql(sqlstr)

            ' Only the key columns are inserted, so any other JB05072 columns start with their
            ' defaults.
            sqlstr = "Insert Into JB05072 ("
            sqlstr &= " NENDO"
            sqlstr &= ",TCD"
            sqlstr &= ",HCD"
            sqlstr &= ",DIV"
            sqlstr &= ",CHKKEY"
            sqlstr &= ")"
            sqlstr &= " Values("
            sqlstr &= " '" & gﾈﾝﾄﾞ & "'"
            sqlstr &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            sqlstr &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            sqlstr &= "," & gdiv.ToString
            sqlstr &= ",'" & gchkkey & "'"
            sqlstr &= ");"

            db.ExecuteSql(sqlstr)

            swWk = True

        Catch ex As Exception
            Throw New Exception("JB57集0 " & ex.Message, ex)

        End Try

        ' The method returns True or throws. No reader is opened here, so there is nothing to
        ' release in a Finally block.
        Return swWk

    End Function

End Class
