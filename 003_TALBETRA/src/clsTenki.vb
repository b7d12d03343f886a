' Resets a block of monthly figures in the JISNB table for a chosen fiscal year and prefecture
' code, either for one insurer or for every insurer flagged in 保険者マスタ. Callers set the public
' selection fields, call Open to connect the shared OdbcDbIf instance, run JNB0転1, and then call
' Close. JNB0転1 reads the primary keys of the matching rows and then issues one UPDATE per key
' through the same connection. Every database error is rethrown with the method name prefixed, and
' the original exception is kept as the inner exception.
Partial Public Class ClsTenki

    ''' <summary>
    ''' Compared with JISNB.TCD in every row filter, and also used to match TCD in the 保険者マスタ
    ''' lookup.
    ''' </summary>
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with HCD only when JNB0転1 is called with g選択 = 0, and ignored when g選択 = 1.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Placed inside quotes in the NENDO comparison using VB's default Date-to-string conversion,
    ''' so the text the database receives depends on the current culture's date format.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    Private gchkkey As String

    Dim cm As New ClsCommon 'メッセージクラス

    Dim db As New OdbcDbIf 'コネクション
    Dim ConFlg As Boolean = False

    ''' <summary>
    ''' コネクション
    ''' </summary>
    Public Function Open() As Boolean
        Open = False

        ' Open either returns True or throws, so a caller never sees False from a completed call.
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' クローズ
    ''' </summary>
    Public Function Close() As Boolean
        Close = False

        ' The connection is disconnected before it is disposed, and any failure in either step is
        ' rethrown with a "Close " prefix.
        Try
            db.Disconnect()
            db.Dispose()
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' g選択 chooses the row set. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, the
    ''' "1 = 0" branch is false, so rows match when their insurer's SEL in 保険者マスタ is 1. Any other
    ''' value fails both branches and matches nothing.
    ''' </summary>
    Public Function JNB0転1(ByVal g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        Dim upSQL As String


        JNB0転1 = False

        ' Many columns are selected, but the loop reads only tb1_PKSEQ, which identifies each row
        ' to update.
        strSQL = "select "
        'ADD START 2019/09/19
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        'ADD END   2019/09/19
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0024 as tb1_J0024"
        strSQL &= ",tb1.J0025 as tb1_J0025"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0034 as tb1_J0034"
        strSQL &= ",tb1.J0035 as tb1_J0035"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0044 as tb1_J0044"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0054 as tb1_J0054"
        strSQL &= ",tb1.J0055 as tb1_J0055"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0064 as tb1_J0064"
        strSQL &= ",tb1.J0065 as tb1_J0065"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0074 as tb1_J0074"
        strSQL &= ",tb1.J0075 as tb1_J0075"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0084 as tb1_J0084"
        strSQL &= ",tb1.J0085 as tb1_J0085"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0094 as tb1_J0094"
        strSQL &= ",tb1.J0095 as tb1_J0095"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0104 as tb1_J0104"
        strSQL &= ",tb1.J0105 as tb1_J0105"

        strSQL &= " from JISNB as tb1"
        ' HCD must be between 1 and 887 in both modes. If 保険者マスタ has no row for a TCD/HCD pair,
        ' the subquery yields NULL, NULL = 1 is not true, and that row is skipped in mode 1.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " & g選択.ToString & " = 0)" _
                & " or ( " _
                & "(select SEL from 保険者マスタ" _
                & " where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1" _
                & " and   " & g選択.ToString & "= 1))" _
                & " and  tb1.HCD between 001 and 887 "
        Try

            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows Then
                ' Each matching row gets its own UPDATE keyed on PKSEQ, so the number of
                ' statements equals the number of rows read.
                While dr.Read

                    ' Sets all 50 figures to zero: ten groups, J001x through J010x, with subfields
                    ' 1 to 5 in each group.
                    upSQL = "UPDATE JISNB SET "
                    upSQL &= " J0011 =  0"
                    upSQL &= ",J0012 =  0"
                    upSQL &= ",J0013 =  0"
                    upSQL &= ",J0014 =  0"
                    upSQL &= ",J0015 =  0"
                    upSQL &= ",J0021 =  0"
                    upSQL &= ",J0022 =  0"
                    upSQL &= ",J0023 =  0"
                    upSQL &= ",J0024 =  0"
                    upSQL &= ",J0025 =  0"
                    upSQL &= ",J0031 =  0"
                    upSQL &= ",J0032 =  0"
                    upSQL &= ",J0033 =  0"
                    upSQL &= ",J0034 =  0"
                    upSQL &= ",J0035 =  0"
                    upSQL &= ",J0041 =  0"
                    upSQL &= ",J0042 =  0"
                    upSQL &= ",J0043 =  0"
                    upSQL &= ",J0044 =  0"
                    upSQL &= ",J0045 =  0"
                    upSQL &= ",J0051 =  0"
                    upSQL &= ",J0052 =  0"
                    upSQL &= ",J0053 =  0"
                    upSQL &= ",J0054 =  0"
                    upSQL &= ",J0055 =  0"
                    upSQL &= ",J0061 =  0"
                    upSQL &= ",J0062 =  0"
                    upSQL &= ",J0063 =  0"
                    upSQL &= ",J0064 =  0"
                    upSQL &= ",J0065 =  0"
                    upSQL &= ",J0071 =  0"
                    upSQL &= ",J0072 =  0"
                    upSQL &= ",J0073 =  0"
                    upSQL &= ",J0074 =  0"
                    upSQL &= ",J0075 =  0"
                    upSQL &= ",J0081 =  0"
                    upSQL &= ",J0082 =  0"
                    upSQL &= ",J0083 =  0"
                    upSQL &= ",J0084 =  0"
                    upSQL &= ",J0085 =  0"
                    upSQL &= ",J0091 =  0"
                    upSQL &= ",J0092 =  0"
                    upSQL &= ",J0093 =  0"
                    upSQL &= ",J0094 =  0"
                    upSQL &= ",J0095 =  0"
                    upSQL &= ",J0101 =  0"
                    upSQL &= ",J0102 =  0"
                    upSQL &= ",J0103 =  0"
                    upSQL &= ",J0104 =  0"
                    upSQL &= ",J0105 =  0"

                    'UPD START 2019/09/19
                    upSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    'UPD END   2019/09/19
                    db.ExecuteSql(upSQL, -1)
                End While
            End If

            ' Returns True even when no rows matched, because the loop simply did not run.
            JNB0転1 = True

        Catch ex As Exception
            ' Updates that ran before a failure are not undone by this method. They stay applied
            ' unless the connection's own transaction handling reverses them.
            Throw New Exception("JNB0転1 " & ex.Message, ex)
        Finally

            ' The reader is disposed whether the method succeeded or threw, including when
            ' ExecuteSql2 itself failed and dr is still Nothing.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function
End Class
