' Zeroes a block of amount columns in JISNB rows whose HCD lies below 300 and rewrites the same
' columns unchanged for rows with HCD 300 to 887. One SELECT picks the target rows, using the
' shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the caller's gikbn1 flag. The method
' then walks the reader and sends one UPDATE per row through db.ExecuteSql while the reader is
' still open.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 chooses the row filter. With 0, only the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken.
    ''' With 1, every HCD whose 保険者マスタ row has SEL = 1 is taken. Any other value matches no rows, so
    ''' nothing is updated and the method still returns True.
    ''' </summary>
    Public Function JNB0更(ByVal gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The query and every UPDATE are built by string concatenation, so the values that are
        ' spliced in must already be valid SQL literals.
        Dim SQL As String
        SQL = "select "
        ' Each column gets a tb1_ alias, and the loop reads values back only by these alias names.
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"

        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0024 as tb1_J0024"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"

        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0034 as tb1_J0034"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"

        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0044 as tb1_J0044"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"

        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0054 as tb1_J0054"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"

        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0063 as tb1_J0063"
        SQL = SQL & ",tb1.J0064 as tb1_J0064"
        SQL = SQL & ",tb1.J0065 as tb1_J0065"

        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0074 as tb1_J0074"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"

        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0084 as tb1_J0084"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"

        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0094 as tb1_J0094"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"

        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0104 as tb1_J0104"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"

        SQL = SQL & " from JISNB as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD below are compared as unquoted
        ' numbers.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and "
        SQL = SQL & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        SQL = SQL & "  and "
        SQL = SQL & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        SQL = SQL & "  and   "
        ' gikbn1 is written as a literal, so the database evaluates a constant test such as "0 =
        ' 0" or "1 = 0". That makes exactly one of the two OR branches live.
        SQL = SQL & gikbn1.ToString & " = 0) or"
        SQL = SQL & " ( "
        ' This scalar subquery expects at most one 保険者マスタ row per TCD/HCD pair. When no such row
        ' exists, the comparison with 1 is not true, so that row is skipped.
        SQL = SQL & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD "
        SQL = SQL & " and  HCD = tb1.HCD)  = 1"
        SQL = SQL & "  and   "
        SQL = SQL & gikbn1.ToString & "= 1"
        SQL = SQL & ")"
        SQL = SQL & ")"
        ' The literal 001 is the number 1, so HCD is limited to 1 through 887 on top of the OR
        ' filter.
        SQL = SQL & "  and  tb1.HCD between 001 and 887 "
        Try

            ' Any failure here or inside the loop is caught below and rethrown with the method
            ' name as a prefix.
            reader = db.ExecuteSql2(SQL)

            If reader.HasRows Then

                While reader.Read
                    Dim newSQL As String
                    newSQL = "UPDATE JISNB SET "

                    ' Each assignment keeps the column's current value when HCD is 300 to 887 and
                    ' writes 0 otherwise. For example, HCD 350 with J0051 = 12 gives "J0051 = 12",
                    ' while HCD 150 gives "J0051 = 0".
                    newSQL += " J0051 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0051"), 0)

                    newSQL += ",J0052 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0052"), 0)
                    newSQL += ",J0053 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0053"), 0)
                    newSQL += ",J0054 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0054"), 0)
                    newSQL += ",J0055 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0055"), 0)

                    newSQL += ",J0061 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0061"), 0)
                    newSQL += ",J0062 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0062"), 0)
                    newSQL += ",J0063 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0063"), 0)
                    newSQL += ",J0064 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0064"), 0)
                    newSQL += ",J0065 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0065"), 0)

                    newSQL += ",J0071 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0071"), 0)
                    newSQL += ",J0072 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0072"), 0)
                    newSQL += ",J0073 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0073"), 0)
                    newSQL += ",J0074 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0074"), 0)
                    newSQL += ",J0075 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0075"), 0)

                    newSQL += ",J0081 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0081"), 0)
                    newSQL += ",J0082 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0082"), 0)
                    newSQL += ",J0083 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0083"), 0)
                    newSQL += ",J0084 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0084"), 0)
                    newSQL += ",J0085 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0085"), 0)

                    ' J0091 through J0095, and the J001x through J004x columns, are selected but
                    ' left out of the UPDATE, so their stored values stay as they are.
                    newSQL += ",J0101 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0101"), 0)
                    newSQL += ",J0102 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0102"), 0)
                    newSQL += ",J0103 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0103"), 0)
                    newSQL += ",J0104 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0104"), 0)
                    newSQL += ",J0105 =  " & If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 887, reader("tb1_J0105"), 0)

                    ' PKSEQ identifies the one row to update, and the statement carries its own
                    ' terminating semicolon.
                    newSQL += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' Each row is written separately as it is read. If an error occurs partway
                    ' through, the rows already written are not undone by anything shown here.
                    db.ExecuteSql(newSQL)
                End While

            End If

            ' rtn becomes True only after the whole loop finishes. Every failure raises an
            ' exception instead, so the method never returns False.
            rtn = True
        Catch ex As Exception
            Throw New System.Exception("JNB0更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the exception path, because this
            ' cleanup sits in the Finally block.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        Return rtn
    End Function
End Class
