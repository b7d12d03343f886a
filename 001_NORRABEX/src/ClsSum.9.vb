' Writes gﾈﾝｹﾞﾂ1 and gﾈﾝｹﾞﾂ2 into the STUKI and ETUKI columns of chosen JISKT02 rows. A reader
' lists each matching PKSEQ, and each row is updated by that key while the reader stays open.
Imports System.Data.Odbc
Partial Public Class ClsSum

    ''' <summary>
    ''' 期情報
    ''' </summary>
    Function JT02期(gikbn1 As Integer) As Boolean
        Dim dbw As OdbcDataReader = Nothing
        JT02期 = False
        Dim sqlst As String

        sqlst = "select "
        sqlst = sqlst & " tb1.PKSEQ as tb1_PKSEQ"
        sqlst = sqlst & " from JISKT02 as tb1"
        ' gikbn1 goes into the SQL as a literal: 0 picks rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
        ' picks rows whose 保険者マスタ SEL is 1, and any other value matches nothing; HCD 300–887
        ' applies either way.
        sqlst = sqlst & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & "  and " &
            " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " &
            " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and   " & gikbn1.ToString & "  = 0) or " &
            "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & " = 1))" & "  and " &
            " tb1.HCD between 300 and 887 "
        ' SQL文の実行
        Try
            dbw = db.ExecuteSql2(sqlst, -1)
            If dbw.HasRows Then

                While dbw.Read()
                    'UPDATE
                    sqlst = "select "
                    sqlst = sqlst & " tb1.STUKI as tb1_STUKI"
                    sqlst = sqlst & ",tb1.ETUKI as tb1_ETUKI"
                    sqlst = sqlst & " from JISKT02 as tb1"
                    sqlst = sqlst & " where PKSEQ = " & dbw("tb1_PKSEQ") & ";"
                    'UPDATE文
                    Dim sqlUpt As String = "UPDATE JISKT02 SET "
                    '条件設定
                    sqlUpt = sqlUpt & " STUKI = " & " '" & gﾈﾝｹﾞﾂ1 & "'"
                    sqlUpt = sqlUpt & ",ETUKI = " & " '" & gﾈﾝｹﾞﾂ2 & "'"
                    ' Keying on PKSEQ limits each UPDATE to the current row.
                    sqlUpt = sqlUpt & " where PKSEQ = " & dbw("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sqlUpt, -1)

                End While
            End If

            ' Also True when no rows match.
            JT02期 = True

        Catch ex As Exception
            ' Prefixes the function name and keeps the original as inner exception.
            Throw New Exception("JT02期 " & ex.Message, ex)
        Finally
            ' Releases the reader even when an update fails.
            If dbw IsNot Nothing Then dbw.Dispose()
        End Try

    End Function

End Class
