' Sets new start and end months on HENKT02 rows over ODBC, using public fields the caller fills in
' first as filters and new values. Open connects the shared db object. HT02期 reads the matching
' row keys and updates each row's STUKI to gﾈﾝｹﾞﾂ1 and ETUKI to gﾈﾝｹﾞﾂ2. Close disconnects and
' disposes db, so the call order is Open, then HT02期, then Close.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class ClsSum
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    Public gﾈﾝｹﾞﾂ1 As Date
    Public gﾈﾝｹﾞﾂ2 As Date
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    Public gikbn1 As Integer
    Public gskbn1 As String
    Private gchkkey As String

    Private cm As New ClsCommon
    Private db As New OdbcDbIf
    Private ConFlg As Boolean = False

    Public Function Open() As Boolean

        Dim fn_Return As Boolean = False

        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ConFlg = True
            fn_Return = True

        Catch ex As Exception
            ' A failure is rethrown with the method name in front and the original exception kept
            ' as the inner one, so Open either returns True or throws.
            Throw New Exception("Open " & ex.Message, ex)
        Finally

        End Try

        Return fn_Return
    End Function

    Public Function Close() As Boolean

        Dim fn_Return As Boolean = False

        Try
            db.Disconnect()
            db.Dispose()
            ConFlg = False
            fn_Return = True

        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        Finally

        End Try

        Return fn_Return
    End Function
    ''' <summary>
    ''' The parameter hides the public field of the same name, so only the argument decides the
    ''' insurer filter.
    ''' </summary>
    Public Function HT02期(ByVal gikbn1 As Integer) As Boolean

        Dim dw As OdbcDataReader = Nothing
        Dim fn_Return As Boolean = False
        Dim sSql As String

        sSql = "select "
        sSql &= " tb1.PKSEQ as tb1_PKSEQ"
        sSql &= " from HENKT02 as tb1"
        ' With gikbn1 = 0 only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, with 1 any insurer whose 保険者マスタ SEL
        ' is 1 matches, and any other value matches nothing; HCD must also lie in 300–887, so
        ' insurer 250 with gikbn1 = 0 finds no rows.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
             & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
             & "  and   " & gikbn1.ToString & "  = 0) " _
             & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & " = 1))  and  tb1.HCD between 300 and 887 "

        Try

            dw = db.ExecuteSql2(sSql, -1)

            If dw.HasRows = True Then

                Do Until dw.Read = False

                    sSql = "select "
                    sSql &= " tb1.STUKI as tb1_STUKI"
                    sSql &= ",tb1.ETUKI as tb1_ETUKI"
                    sSql &= " from HENKT02 as tb1"
                    sSql += " where PKSEQ = " & dw("tb1_PKSEQ") & ";"

                    Dim usql As String = "UPDATE HENKT02 SET "
                    usql = usql & " STUKI =  '" & gﾈﾝｹﾞﾂ1 & "'"
                    usql = usql & ",ETUKI =  '" & gﾈﾝｹﾞﾂ2 & "'"

                    ' PKSEQ taken from the reader limits each update to one of the rows found
                    ' above.
                    usql += " where PKSEQ = " & dw("tb1_PKSEQ") & ";"

                    db.ExecuteSql(usql, -1)

                Loop

            End If

            fn_Return = True

        Catch ex As Exception
            Throw New Exception("HT02期 " & ex.Message, ex)
        Finally
            If dw IsNot Nothing Then
                dw.Dispose()
            End If
        End Try

        Return fn_Return

    End Function
End Class
