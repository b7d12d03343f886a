' Overwrites the STUKI and ETUKI columns of selected HENKT22 rows with gﾈﾝｹﾞﾂ1 and gﾈﾝｹﾞﾂ2. HT022期
' first reads the matching PKSEQ keys, then sends one UPDATE per key through db while that reader
' stays open.
Imports System.Data.Odbc

Partial Public Class ClsSum

    '保険者単位　月範囲データ更新処理
    Public Function HT022期(ByVal gikbn1 As Integer) As Boolean
        Dim cmd As OdbcDataReader = Nothing
        HT022期 = False

        ' gikbn1 picks the rows: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose
        ' 保険者マスタ SEL is 1. Any other value matches no rows.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & " from HENKT22 as tb1"
        ' Both branches stay within insurer codes 300 to 887.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'  " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  " & " and  " & " " & gikbn1.ToString() & " " & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & " = 1 " & " and  " & " " & gikbn1.ToString() & " =" & " 1)) " & " and " & " tb1.HCD between 300 and 887" & " "
        Try
            cmd = db.ExecuteSql2(sql, -1)
            If cmd.HasRows = True Then
                While cmd.Read
                    sql = "select "
                    sql = sql & " tb1.STUKI as tb1_STUKI"
                    sql = sql & ",tb1.ETUKI as tb1_ETUKI"
                    sql = sql & " from HENKT22 as tb1"
                    sql += " where PKSEQ = " & cmd("tb1_PKSEQ") & ";"
                    ' Every matched key gets the same two values, sent while the outer reader is
                    ' still iterating.
                    Dim sqlcmd As String = "UPDATE HENKT22 SET "
                    sqlcmd = sqlcmd & " STUKI = " & " '" & gﾈﾝｹﾞﾂ1 & "'"
                    sqlcmd = sqlcmd & ",ETUKI = " & " '" & gﾈﾝｹﾞﾂ2 & "'"
                    sqlcmd += " where PKSEQ = " & cmd("tb1_PKSEQ") & ";"
                    Call db.ExecuteSql(sqlcmd, -1)
                End While
            End If
            ' True even when no rows matched; failures throw rather than return False.
            HT022期 = True
        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException.
            Throw New System.Exception("HT022期 " & ex.Message, ex)
        Finally
            ' cmd stays Nothing if the query itself failed.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function

End Class
