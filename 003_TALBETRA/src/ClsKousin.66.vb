' Rebuilds the work table JISY07WK from rows of JISY08F21C that match the year in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J060122更21 first empties the work table, then reads the qualifying rows
' through db.ExecuteSql2, and for each row builds and runs one INSERT through db.ExecuteSql.
' Several inserted amounts come from Refer2 lookups that combine a row's DIV with its partner row
' at DIV+18. Keys and text columns are copied, derived totals are computed, and the remaining
' amount columns are written as zero.
Partial Public Class ClsKousin

#Region "帳票データ出力処理（1000-4999） "

    '****************************************************************************
    '*　機能：帳票変換 
    '*          
    '*----------------------------------------------------------------------------
    '****************************************************************************
    Public Function J060122更21(gikbn1 As Integer) As Boolean

        ' reader1 starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned a reader before disposing it.
        Dim reader1 As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strSQL2 As String
        ' bln stays False unless the whole loop completes; on failure the function leaves through
        ' the rethrow rather than returning False.
        Dim bln As Boolean = False

        '再作成するのでワーク全件を削除する
        db.ExecuteSql("Delete From JISY07WK")

        ' Every selected column gets a tb1_ alias, and the insert loop reads values back only by
        ' those aliases, so a renamed alias must be changed in both places.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"

        strSQL = strSQL & " from JISY08F21C as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so it chooses the branch: with 0, only the
        ' HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with 1, every HCD whose 保険者マスタ row has SEL = 1 is
        ' taken; with any other value, no row matches. Rows must also have a non-empty J0010, an
        ' HCD from 300 to 887, a DIV from 1 to 18, and a non-zero J0011 on themselves or on the
        ' partner row at DIV+18. If the partner row is absent, that subquery yields null and the
        ' comparison is not true.
        strSQL = strSQL & "  where " _
            & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
         & " and  " _
         & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
         & " and  " _
         & " " & gikbn1.ToString & " = 0)" _
         & " or " _
         & "( " _
         & "(select SEL from 保険者マスタ where " _
         & " TCD = tb1.TCD " _
         & " and  HCD = tb1.HCD)" _
         & "  = 1 " _
         & " and  " _
         & " " & gikbn1.ToString & "= 1)) " _
         & " and  tb1.J0010<>'' " _
         & " and  tb1.HCD between 300 and 887 " _
         & " and  tb1.DIV between 01 and 18 " _
        & " and  (tb1.J0011<>0 " _
            & " or " _
            & " ( (select J0011 from JISY08F21C where " _
                & " NENDO = tb1.NENDO " _
                & " and  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD " _
                & " and  DIV = tb1.DIV+18) <>0)) "

        ' The delete runs before this Try, so a failing delete propagates without the
        ' function-name prefix.
        Try
            reader1 = db.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped, the work table stays empty, and the
            ' function still returns True.
            If reader1.HasRows = True Then

                Do Until reader1.Read = False
                    ' Each row becomes its own INSERT statement, executed while reader1 is still
                    ' open on the select.
                    strSQL2 = "insert into JISY07WK("
                    strSQL2 = strSQL2 & "  NENDO"
                    strSQL2 = strSQL2 & " ,TUKI"
                    strSQL2 = strSQL2 & " ,TCD"
                    strSQL2 = strSQL2 & " ,HCD"
                    strSQL2 = strSQL2 & " ,DIV"
                    strSQL2 = strSQL2 & " ,CHKKEY"
                    strSQL2 = strSQL2 & " ,J0001"
                    strSQL2 = strSQL2 & " ,J0002"
                    strSQL2 = strSQL2 & " ,J0003"
                    strSQL2 = strSQL2 & " ,J0004"
                    strSQL2 = strSQL2 & " ,J0040"
                    strSQL2 = strSQL2 & " ,J0041"
                    strSQL2 = strSQL2 & " ,J0042"
                    strSQL2 = strSQL2 & " ,J0044"
                    strSQL2 = strSQL2 & " ,J0045"
                    strSQL2 = strSQL2 & " ,J0341"
                    strSQL2 = strSQL2 & " ,J0345"
                    strSQL2 = strSQL2 & " ,J0641"
                    strSQL2 = strSQL2 & " ,J0645"
                    strSQL2 = strSQL2 & " ,J0041SORT"
                    '  ｢J0011-J0014｣は印刷時に算出
                    strSQL2 = strSQL2 & ")"
                    ' In the values below, J0041, J0341 and J0641 each add two Refer2 lookups of
                    ' J0011-J0014 in JISY08KF721, one at the row's DIV and one at DIV+18, using
                    ' KBN 7224, 7225 and 7226 respectively. For example, DIV 5 is paired with DIV
                    ' 23. J0041SORT is this row's J0011 minus J0014, plus the Refer2 of
                    ' J0011-J0014 on the DIV+18 row of JISY08F21C itself. CHKKEY, J0001 to J0004
                    ' and J0010 have their single quotes doubled before being quoted.
                    strSQL2 = strSQL2 & " values("


                    '      NENDO,
                    strSQL2 = strSQL2 & " '" & reader1("tb1_NENDO") & "'"

                    'TUKI,
                    strSQL2 = strSQL2 & "," & IIf(IsDBNull(reader1("tb1_TUKI")), "null", "'" & reader1("tb1_TUKI") & "'")

                    'TCD,
                    strSQL2 = strSQL2 & "," & reader1("tb1_TCD").ToString

                    'HCD,
                    strSQL2 = strSQL2 & "," & reader1("tb1_HCD").ToString

                    'DIV,
                    strSQL2 = strSQL2 & ",'" & reader1("tb1_DIV") & "'"

                    'CHKKEY,
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_CHKKEY") & "", "'", "''") & "'"

                    'J0001,
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_J0001") & "", "'", "''") & "'"

                    'J0002,
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_J0002") & "", "'", "''") & "'"

                    'J0003,
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_J0003") & "", "'", "''") & "'"

                    'J0004
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_J0004") & "", "'", "''") & "'"

                    'J0040,
                    strSQL2 = strSQL2 & ",'" & Replace(reader1("tb1_J0010") & "", "'", "''") & "'"

                    'J0041,
                    strSQL2 = strSQL2 & "," & (Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & reader1("tb1_DIV") & " And KBN = '7224'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & (reader1("tb1_DIV") + 18) & " And KBN = '7224'", "") + 0)

                    'J0042,
                    strSQL2 = strSQL2 & ",0"

                    'J0044,
                    strSQL2 = strSQL2 & ",'" & (reader1("tb1_J0017") + 0) & "'"

                    'J0045,
                    strSQL2 = strSQL2 & ",0"

                    'J0341
                    strSQL2 = strSQL2 & "," & (Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & reader1("tb1_DIV") & " And KBN = '7225'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & (reader1("tb1_DIV") + 18) & " And KBN = '7225'", "") + 0)

                    'J0345,
                    strSQL2 = strSQL2 & ",0"

                    'J0641,
                    strSQL2 = strSQL2 & "," & (Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & reader1("tb1_DIV") & " And KBN = '7226'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & (reader1("tb1_DIV") + 18) & " And KBN = '7226'", "") + 0)

                    'J0645
                    strSQL2 = strSQL2 & ",0"

                    'J0041SORT
                    strSQL2 = strSQL2 & "," & (reader1("tb1_J0011") - reader1("tb1_J0014") + Refer2("JISY08F21C", "J0011-J0014", "NENDO = '" & reader1("tb1_NENDO") & "' And TCD = " & reader1("tb1_TCD") & " And HCD = " & reader1("tb1_HCD") & " And DIV = " & (reader1("tb1_DIV") + 18), "") + 0)

                    ' The trailing semicolon ends the statement after the closing parenthesis of
                    ' the values list.
                    strSQL2 = strSQL2 & ");"


                    ' No transaction is begun in this function, so rows inserted before a later
                    ' failure are not rolled back here.
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            bln = True
        Catch ex As Exception
            ' The rethrown exception puts the function name in front of the message and keeps the
            ' original as InnerException.
            Throw New Exception("J060122更21 " & ex.Message, ex)
        Finally
            ' Disposing in Finally closes the reader whether the loop ended normally or by
            ' exception.
            If reader1 IsNot Nothing Then reader1.Dispose()
        End Try

        ' True means the delete and all inserts ran; failures never reach this line.
        Return bln
    End Function


#End Region

End Class
