' Folds negative amounts in the JISNB table back into a paired column, for one fiscal year, one
' prefecture and insurer codes 300 to 887. Both methods build a select filtered by the shared
' fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and read the rows through db.ExecuteSql2. For each
' row they send one UPDATE, keyed by PKSEQ, through db.ExecuteSql. Reading a column name such as
' J0054 as group 05, column 4: JNB0転3 moves a negative column 4 into column 2, and JNB0転4 moves a
' negative column 5 into column 1, in groups 05, 06, 07, 08 and 10.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class ClsTenki

#Region "JNB0転3"

    ''' <summary>
    ''' gikbn1 picks the row set. With 0 it takes only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1 it takes
    ''' every insurer whose 保険者マスタ row has SEL = 1. Any other value matches no row, so nothing is
    ''' updated and the method still returns True.
    ''' </summary>
    Public Function JNB0転3(gikbn1 As Integer) As Boolean
        Dim tb1 As OdbcDataReader = Nothing
        ' The result becomes True only after every row is processed, and any failure is rethrown,
        ' so callers see either True or an exception.
        JNB0転3 = False
        Dim SQL As String

        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0024 as tb1_J0024"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0034 as tb1_J0034"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0044 as tb1_J0044"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0054 as tb1_J0054"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0064 as tb1_J0064"
        SQL &= ",tb1.J0063 as tb1_J0063"
        SQL &= ",tb1.J0065 as tb1_J0065"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0074 as tb1_J0074"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0081 as tb1_J0081"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0084 as tb1_J0084"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0094 as tb1_J0094"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0104 as tb1_J0104"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= " from JISNB as tb1"
        ' The gikbn1 test is written into the SQL as a literal comparison such as "0 = 0", so only
        ' one side of the OR can hold. The scalar subquery has to yield at most one SEL for each
        ' TCD and HCD pair.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
        & "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD)  = 1" _
        & "  and   " & gikbn1.ToString & "= 1))" _
        & "  and  tb1.HCD between 300 and 887 "
        Try
            tb1 = db.ExecuteSql2(SQL, -1)
            ' With no matching rows the loop is skipped and the method still reports success.
            If tb1.HasRows Then
                While tb1.Read
                    Dim UPDSQL As String = "UPDATE JISNB SET "
                    ' Subtracting a negative J0054 adds its size to J0052. For example, J0052 =
                    ' 100 and J0054 = -30 give J0052 = 130 and J0054 = 0. When J0054 is zero or
                    ' positive, both columns are written back with their selected values. The same
                    ' rule repeats for groups 06, 07, 08 and 10.
                    UPDSQL += " J0052 =  " & If(tb1("tb1_J0054") < 0, tb1("tb1_J0052") - tb1("tb1_J0054"), tb1("tb1_J0052"))
                    ' Both expressions read the values as selected, not as updated, so each pair
                    ' can be set in one statement whatever order the assignments have.
                    UPDSQL += ",J0054 =  " & If(tb1("tb1_J0054") < 0, 0, tb1("tb1_J0054"))
                    UPDSQL += ",J0062 =  " & If(tb1("tb1_J0064") < 0, tb1("tb1_J0062") - tb1("tb1_J0064"), tb1("tb1_J0062"))
                    UPDSQL += ",J0064 =  " & If(tb1("tb1_J0064") < 0, 0, tb1("tb1_J0064"))
                    UPDSQL += ",J0072 =  " & If(tb1("tb1_J0074") < 0, tb1("tb1_J0072") - tb1("tb1_J0074"), tb1("tb1_J0072"))
                    UPDSQL += ",J0074 =  " & If(tb1("tb1_J0074") < 0, 0, tb1("tb1_J0074"))
                    UPDSQL += ",J0082 =  " & If(tb1("tb1_J0084") < 0, tb1("tb1_J0082") - tb1("tb1_J0084"), tb1("tb1_J0082"))
                    UPDSQL += ",J0084 =  " & If(tb1("tb1_J0084") < 0, 0, tb1("tb1_J0084"))
                    UPDSQL += ",J0102 =  " & If(tb1("tb1_J0104") < 0, tb1("tb1_J0102") - tb1("tb1_J0104"), tb1("tb1_J0102"))
                    UPDSQL += ",J0104 =  " & If(tb1("tb1_J0104") < 0, 0, tb1("tb1_J0104"))
                    ' PKSEQ limits the update to the row just read, and all values go into the
                    ' statement text as literals.
                    UPDSQL += " where PKSEQ = " & tb1("tb1_PKSEQ") & ";"
                    ' One UPDATE is sent per row while the reader is still positioned on the
                    ' selection.
                    db.ExecuteSql(UPDSQL, -1)
                End While
            End If
            ' Exit Function still runs the Finally block, so the reader is disposed on success as
            ' well as on failure.
            JNB0転3 = True
            Exit Function
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the first exception as the inner
            ' exception.
            Throw New Exception("JNB0転3 " & ex.Message, ex)
        Finally
            ' tb1 stays Nothing if ExecuteSql2 throws before returning, hence the check.
            If tb1 IsNot Nothing Then tb1.Dispose()
        End Try
    End Function
#End Region
#Region "JNB0転4"

    ''' <summary>
    ''' Uses the same selection and the same gikbn1 rule as JNB0転3; only the adjusted column pairs
    ''' differ.
    ''' </summary>
    Public Function JNB0転4(gikbn1 As Integer) As Boolean
        Dim tb1 As OdbcDataReader = Nothing
        JNB0転4 = False
        Dim SQL As String

        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0024 as tb1_J0024"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0034 as tb1_J0034"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0044 as tb1_J0044"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0054 as tb1_J0054"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0065 as tb1_J0065"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0063 as tb1_J0063"
        SQL &= ",tb1.J0064 as tb1_J0064"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0074 as tb1_J0074"
        SQL &= ",tb1.J0081 as tb1_J0081"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0084 as tb1_J0084"
        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0094 as tb1_J0094"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0104 as tb1_J0104"
        SQL &= " from JISNB as tb1"
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
        & "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD)  = 1" _
        & "  and   " & gikbn1.ToString & "= 1))" _
        & "  and  tb1.HCD between 300 and 887 "
        Try
            tb1 = db.ExecuteSql2(SQL, -1)
            If tb1.HasRows Then
                While tb1.Read

                    Dim UPDSQL As String = "UPDATE JISNB SET "
                    ' Here column 5 feeds column 1. For example, J0051 = 200 and J0055 = -50 give
                    ' J0051 = 250 and J0055 = 0, while J0055 = 40 leaves both columns as they
                    ' were.
                    UPDSQL += " J0051 =  " & If(tb1("tb1_J0055") < 0, tb1("tb1_J0051") - tb1("tb1_J0055"), tb1("tb1_J0051"))
                    UPDSQL += ",J0055 =  " & If(tb1("tb1_J0055") < 0, 0, tb1("tb1_J0055"))
                    UPDSQL += ",J0061 =  " & If(tb1("tb1_J0065") < 0, tb1("tb1_J0061") - tb1("tb1_J0065"), tb1("tb1_J0061"))
                    UPDSQL += ",J0065 =  " & If(tb1("tb1_J0065") < 0, 0, tb1("tb1_J0065"))
                    UPDSQL += ",J0071 =  " & If(tb1("tb1_J0075") < 0, tb1("tb1_J0071") - tb1("tb1_J0075"), tb1("tb1_J0071"))
                    UPDSQL += ",J0075 =  " & If(tb1("tb1_J0075") < 0, 0, tb1("tb1_J0075"))
                    UPDSQL += ",J0081 =  " & If(tb1("tb1_J0085") < 0, tb1("tb1_J0081") - tb1("tb1_J0085"), tb1("tb1_J0081"))
                    UPDSQL += ",J0085 =  " & If(tb1("tb1_J0085") < 0, 0, tb1("tb1_J0085"))
                    ' Group 10 is the last pair written; the group 09 columns are selected but not
                    ' written.
                    UPDSQL += ",J0101 =  " & If(tb1("tb1_J0105") < 0, tb1("tb1_J0101") - tb1("tb1_J0105"), tb1("tb1_J0101"))
                    UPDSQL += ",J0105 =  " & If(tb1("tb1_J0105") < 0, 0, tb1("tb1_J0105"))
                    UPDSQL += " where PKSEQ = " & tb1("tb1_PKSEQ") & ";"

                    ' A failure on any row stops the loop at that row and goes to the Catch block
                    ' below.
                    db.ExecuteSql(UPDSQL, -1)
                End While
            End If
            ' Reached only after the reader is exhausted, so True means every selected row was
            ' sent an update.
            JNB0転4 = True
            Exit Function
        Catch ex As Exception
            ' The method name is added to the message so callers can tell which of the two passes
            ' failed.
            Throw New Exception("JNB0転4 " & ex.Message, ex)
        Finally
            ' Runs on both the normal exit and the rethrow path, so the reader is released after
            ' an exception too.
            If tb1 IsNot Nothing Then tb1.Dispose()
        End Try
    End Function
#End Region
End Class
