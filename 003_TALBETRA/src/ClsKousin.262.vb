' Rebuilds the JISY07WK work table from JISY08F41 rows for the current year and prefecture. It
' empties the table, selects qualifying insurer rows, and inserts one work row for each selected
' row. For each row, three amounts are looked up in JISY08KF741 under KBN codes 7411, 7412 and
' 7413, each summed over the row's DIV and its DIV+18 partner. J0010 and J0017 are copied across,
' and the remaining amount columns are written as zero. The shared db object and the globals
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call.
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsKousin
#Region "JIS出力"
    ''' <summary>
    ''' 申請確定から呼ばれる
    ''' </summary>
    Public Function J060111更41(ByVal gikbn1 As Integer) As Boolean
        Dim tr1 As OdbcDataReader = Nothing
        Dim ss As String
        '受取クリア
        db.ExecuteSql("Delete From JISY07WK")
        'JISY08F41　　<-	　保険者マスタ
        ss = "select "
        ss = ss & " tb1.NENDO as tb1_NENDO"
        ss = ss & ",tb1.TUKI as tb1_TUKI"
        ss = ss & ",tb1.TCD as tb1_TCD"
        ss = ss & ",tb1.HCD as tb1_HCD"
        ss = ss & ",tb1.DIV as tb1_DIV"
        ss = ss & ",tb1.CHKKEY as tb1_CHKKEY"
        ss = ss & ",tb1.J0001 as tb1_J0001"
        ss = ss & ",tb1.J0002 as tb1_J0002"
        ss = ss & ",tb1.J0003 as tb1_J0003"
        ss = ss & ",tb1.J0004 as tb1_J0004"
        ss = ss & ",tb1.J0010 as tb1_J0010"
        ss = ss & ",tb1.J0017 as tb1_J0017"
        ss = ss & ",tb1.J0011 as tb1_J0011"
        ss = ss & ",tb1.J0014 as tb1_J0014"


        ss = ss & " from JISY08F41 as tb1"
        ' gikbn1 = 0 takes only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; gikbn1 = 1 takes every insurer whose
        ' 保険者マスタ SEL is 1. Any other value selects no rows.
        ss = ss & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & "  = 1 " & " and " & "  " & gikbn1.ToString & "= 1))"
        ' Rows with an empty J0010 are skipped; J0010 is carried into J0040 of the work row.
        ss = ss & "  and  tb1.J0010<>''"
        ss = ss & "  and  tb1.HCD between 300 and 887"
        ' Only DIV 1 to 18 are selected directly, and DIV 19 to 36 are reached only as the +18
        ' partners of those rows.
        ss = ss & "  and " & " tb1.DIV between 01 and 18" '国保送付を出す
        ' A row is kept when J0011 is nonzero on this DIV or on its paired row at DIV+18, for
        ' example DIV 5 with DIV 23.
        ss = ss & "  and " & " (tb1.J0011<>0" & "  or " & " ( (select J0011 from JISY08F41 where " & " NENDO = tb1.NENDO " & " and " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD " & " and " & " DIV = tb1.DIV+18) <>0)) "

    L_00:
        Try
            ' The reader stays open while the loop issues inserts through the same db object.
            tr1 = db.ExecuteSql2(ss)
            If tr1.HasRows Then
                Do While tr1.Read = True
                    '取り込んだデータを更新（支給・返納）
                    ss = "insert into JISY07WK("
                    ss = ss & "  NENDO"
                    ss = ss & " ,TUKI"
                    ss = ss & " ,TCD"
                    ss = ss & " ,HCD"
                    ss = ss & " ,DIV"
                    ss = ss & " ,CHKKEY"
                    ss = ss & " ,J0001"
                    ss = ss & " ,J0002"
                    ss = ss & " ,J0003"
                    ss = ss & " ,J0004"
                    ss = ss & " ,J0040"
                    ss = ss & " ,J0041"
                    ss = ss & " ,J0042"
                    ss = ss & " ,J0044"
                    ss = ss & " ,J0045"
                    ss = ss & " ,J0341"
                    ss = ss & " ,J0345"
                    ss = ss & " ,J0641"
                    ss = ss & " ,J0645"
                    ss = ss & " ,J0041SORT"
                    ss = ss & ")"
                    ss = ss & " values("
                    ' The values below must stay in the same order as the column list above:
                    ' J0010, the 7411 sum, 0, J0017, 0, the 7412 sum, 0, the 7413 sum, 0, and the
                    ' sort key.
                    ss = ss & " '" & tr1("tb1_NENDO") & "'"
                    ' A missing TUKI is written as SQL null, not as a quoted empty string.
                    ss = ss & "," & IIf(IsDBNull(tr1("tb1_TUKI")), "null", "'" & tr1("tb1_TUKI") & "'")
                    ss = ss & "," & tr1("tb1_TCD").ToString
                    ss = ss & "," & tr1("tb1_HCD").ToString
                    ss = ss & "," & "'" & tr1("tb1_DIV") & "'"
                    ss = ss & "," & "'" & tr1("tb1_CHKKEY") & "'"
                    ' The & "" turns a null text field into an empty string, and doubling single
                    ' quotes keeps a value such as ab'c valid as 'ab''c'.
                    ss = ss & "," & "'" & Replace(tr1("tb1_J0001") & "", "'", "''") & "'"
                    ss = ss & "," & "'" & Replace(tr1("tb1_J0002") & "", "'", "''") & "'"
                    ss = ss & "," & "'" & Replace(tr1("tb1_J0003") & "", "'", "''") & "'"
                    ss = ss & "," & "'" & Replace(tr1("tb1_J0004") & "", "'", "''") & "'"

                    ss = ss & "," & "'" & Replace(tr1("tb1_J0010") & "", "'", "''") & "'"
                    '支給（カ　ラ）
                    ss = ss & "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") & " And KBN = '7411'", "") + Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") + 18 & " And KBN = '7411'", "") + 0
                    ss = ss & ",0"
                    ' J0017 goes into J0044 as a quoted value after adding zero to it.
                    ss = ss & "," & "'" & (tr1("tb1_J0017") + 0) & "'"
                    '遡り(カ　ラ）
                    ss = ss & ",0"
                    ' Same two-part sum as the J0041 value, but with KBN 7412, and it fills J0341.
                    ss = ss & "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") & " And KBN = '7412'", "") + Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") + 18 & " And KBN = '7412'", "") + 0
                    ss = ss & ",0"
                    '返納(カ　ラ）
                    ss = ss & "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") & " And KBN = '7413'", "") + Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") + 18 & " And KBN = '7413'", "") + 0
                    ss = ss & ",0"
                    ' J0041SORT is this row's J0011-J0014 plus the same value from its DIV+18 row.
                    ss = ss & "," & (tr1("tb1_J0011") - tr1("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & tr1("tb1_NENDO") & "' And TCD = " & tr1("tb1_TCD") & " And HCD = " & tr1("tb1_HCD") & " And DIV = " & tr1("tb1_DIV") + 18, "") + 0)

                    ss = ss & ");"
                    ' Each reader row is inserted at once, one statement per row.
                    db.ExecuteSql(ss)
                Loop
            End If
            L_01:
            ' True is returned even when no rows matched; failures raise instead of returning
            ' False.
            J060111更41 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("J060111更41 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and error.
            If tr1 IsNot Nothing Then
                tr1.Dispose()
            End If
        End Try

    End Function
#End Region
End Class
