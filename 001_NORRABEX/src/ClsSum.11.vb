' Rewrites the STUKI and ETUKI columns of chosen JISKT22 rows. One query collects the PKSEQ keys
' for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then each key gets its own UPDATE using the shared
' values gﾈﾝｹﾞﾂ1 and gﾈﾝｹﾞﾂ2.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.data.odbc
Partial Public Class ClsSum

    ''' <summary>
    ''' gikbn1 chooses the insurer filter: 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer
    ''' whose 保険者マスタ SEL is 1, and any other value matches no rows.
    ''' </summary>
    Function JT22期(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim get_sql As String = Nothing
        Dim put_sql As String = Nothing
        JT22期 = False

        get_sql = "select "                             'Select句
        get_sql = get_sql & " tb1.PKSEQ as tb1_PKSEQ"

        '本保険者優先抽出
        get_sql = get_sql & " from JISKT22 as tb1"
        ' gikbn1 is written into the SQL as a literal, so at most one OR branch can hold; e.g.
        ' gikbn1 = 1 makes the first branch test 1 = 0. BETWEEN keeps HCD 300 and 887 themselves.
        get_sql = get_sql & "  where " &
                            "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                            "  and " &
                            " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                            "  and " &
                            " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                            "  and " &
                            " " & gikbn1.ToString & "  = 0) or ( " &
                            "(select SEL from 保険者マスタ where " &
                            " TCD = tb1.TCD " & " " &
                            " and " &
                            " HCD = tb1.HCD)" &
                            " = 1 " &
                            "" &
                            " and " &
                            "  " & gikbn1.ToString & " = 1)) " &
                            " " &
                            " and " &
                            " tb1.HCD between 300 and 887 "
        Try
            dr = db.ExecuteSql2(get_sql, -1)

            If dr.HasRows Then

                While dr.Read

                    get_sql = "select "                             'Select句
                    get_sql = get_sql & " tb1.STUKI as tb1_STUKI"
                    get_sql = get_sql & ",tb1.ETUKI as tb1_ETUKI"
                    get_sql = get_sql & " from JISKT22 as tb1"
                    get_sql = get_sql & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"


                    ' Rows are updated one by one by PKSEQ, with both values quoted as strings.
                    put_sql = "UPDATE JISKT22 SET "
                    put_sql = put_sql & " STUKI =  '" & gﾈﾝｹﾞﾂ1 & "'"
                    put_sql = put_sql & ",ETUKI =  '" & gﾈﾝｹﾞﾂ2 & "'"
                    put_sql = put_sql & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(put_sql, -1)

                End While

            End If
            ' Also reached when no rows match, so True means no error, not that rows changed.
            JT22期 = True

        Catch ex As Exception

            ' Prefixes the function name and keeps the original exception as InnerException.
            Throw New Exception("JT22期 " & ex.Message, ex)

        Finally

            If dr IsNot Nothing Then dr.Dispose()

        End Try
    End Function
End Class
