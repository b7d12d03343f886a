' Fills the work table JISY07WK for one year and prefecture from JISY08F111. The table is emptied
' first. Matching JISY08F111 rows are then read with an ODBC reader, and each row becomes one
' inserted row whose amounts are sums from JISY08KF731 for KBN 7321, 7322 and 7323. Every figure
' pairs the row's own DIV with the row at DIV+18, so DIV 5 is paired with DIV 23. The year,
' prefecture and insurer keys come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsKousin
    '----------------------------------------------------------
    ' 対象月における後期高齢者情報を JISY08F111から作成する
    ' 令和5年度分の変更
    '2022.12
    '-----------------------------------------------------------
#Disable Warning BC42105 ' この関数には値が返されません
#Disable Warning BC42106 ' 関数からの戻り値は関数のパス上にありません
    ''' <summary>
    ''' Returns True once every selected row has been inserted; a failure in the query or the loop
    ''' is rethrown, so the caller sees either True or an exception. gikbn1 chooses the insurers: 0
    ''' means only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means those with SEL = 1 in 保険者マスタ. Any other value matches
    ''' no row, which leaves JISY07WK empty and still returns True.
    ''' </summary>
    Public Function J060121更31(gikbn1 As Integer) As Boolean
#Enable Warning BC42106 ' 関数からの戻り値は関数のパス上にありません
#Enable Warning BC42105 ' この関数には値が返されません
        Dim sql As String
        Dim rs As OdbcDataReader = Nothing

        J060121更31 = False

        '既存データを削除
        db.ExecuteSql("Delete From JISY07WK")

        sql = "select "
        ' SELECT章
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        ' FROM～WHERE章
        sql = sql & " from JISY08F111 as tb1"
        ' A row needs a non-empty J0010, HCD from 300 to 887 and DIV from 01 to 18. The J0011 test
        ' also keeps a row whose own J0011 is zero if its DIV+18 partner has a non-zero J0011, so
        ' DIV 3 is kept when DIV 21 has J0011 = 5.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
            & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" _
            & " where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.J0010<>'' " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV between 01 and 18 " _
            & " and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F111 where " _
            & " NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and " _
            & " DIV = tb1.DIV+18) <>0)) "

        Try

            rs = db.ExecuteSql2(sql)
            If rs.HasRows Then

                Do While rs.Read
                    ' 月決定第71表更正 a6
                    sql = "insert into JISY07WK("
                    sql = sql & "  NENDO"
                    sql = sql & " ,TUKI"
                    sql = sql & " ,TCD"
                    sql = sql & " ,HCD"
                    sql = sql & " ,DIV"
                    sql = sql & " ,CHKKEY"
                    sql = sql & " ,J0001"
                    sql = sql & " ,J0002"
                    sql = sql & " ,J0003"
                    sql = sql & " ,J0004"
                    sql = sql & " ,J0040"
                    sql = sql & " ,J0041"
                    sql = sql & " ,J0042"
                    sql = sql & " ,J0044"
                    sql = sql & " ,J0045"
                    sql = sql & " ,J0341"
                    sql = sql & " ,J0345"
                    sql = sql & " ,J0641"
                    sql = sql & " ,J0645"
                    sql = sql & " ,J0041SORT"
                    sql = sql & ")"
                    sql = sql & " values("
                    sql = sql & " '" & rs("tb1_NENDO") & "'"
                    ' A null TUKI is written as SQL null rather than as a quoted value.
                    sql = sql & "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & rs("tb1_TUKI") & "'")
                    sql = sql & "," & rs("tb1_TCD").ToString
                    sql = sql & "," & rs("tb1_HCD").ToString
                    sql = sql & ",'" & rs("tb1_DIV") & "'"
                    sql = sql & ",'" & rs("tb1_CHKKEY") & "'"
                    ' Concatenating with "" turns a DBNull text field into an empty string, and
                    ' doubling each apostrophe keeps the quoted literal intact.
                    sql = sql & ",'" & Replace(rs("tb1_J0001") & "", "'", "''") & "'"
                    sql = sql & ",'" & Replace(rs("tb1_J0002") & "", "'", "''") & "'"
                    sql = sql & ",'" & Replace(rs("tb1_J0003") & "", "'", "''") & "'"
                    sql = sql & ",'" & Replace(rs("tb1_J0004") & "", "'", "''") & "'"
                    sql = sql & ",'" & Replace(rs("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 adds the J0011-J0014 value from JISY08KF731 with KBN 7321 at DIV and
                    ' at DIV+18. Because + binds tighter than &, both DIV+18 and the sum are
                    ' computed before they are appended.
                    sql = sql & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") _
                        & " And KBN = '7321'", "") _
                        + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") + 18 _
                        & " And KBN = '7321'", "") + 0
                    ' J0042 is written as 0 here, as are J0045, J0345 and J0645 below.
                    sql = sql & ",0"
                    ' J0044 takes J0017 with + 0 applied and is then quoted.
                    sql = sql & ",'" & rs("tb1_J0017") + 0 & "'"
                    sql = sql & ",0"
                    ' J0341 repeats the same DIV plus DIV+18 sum, but for KBN 7322.
                    sql = sql & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") _
                        & " And KBN = '7322'", "") _
                        + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") + 18 _
                        & " And KBN = '7322'", "") + 0
                    sql = sql & ",0"
                    ' J0641 does the same for KBN 7323.
                    sql = sql & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") _
                        & " And KBN = '7323'", "") _
                        + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" _
                        & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                        & " And HCD = " & rs("tb1_HCD") _
                        & " And DIV = " & rs("tb1_DIV") + 18 _
                        & " And KBN = '7323'", "") + 0
                    sql = sql & ",0"
                    ' 月末現在後期高齢者-31>=0 のはずだが念のため
                    sql = sql & "," & rs("tb1_J0011") - rs("tb1_J0014") + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" _
                    & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") _
                    & " And HCD = " & rs("tb1_HCD") _
                    & " And DIV = " & rs("tb1_DIV") + 18, "") + 0
                    sql = sql & ");"

                    ' Each row is inserted as soon as it is built, while the reader is still open.
                    db.ExecuteSql(sql)

                Loop

            End If

            J060121更31 = True

        Catch ex As Exception

            ' The message is prefixed with the function name, and the caught exception is kept as
            ' InnerException.
            Throw New Exception("J060121更31 " & ex.Message, ex)

        Finally

            'レコードセットを閉じる
            If rs IsNot Nothing Then
                ' The reader is disposed whether the loop finishes or throws; it is still Nothing
                ' if ExecuteSql2 itself failed.
                rs.Dispose()
            End If

        End Try

    End Function

End Class
