' Clears and zeroes a fixed set of columns in JISY07032 while writing the remaining listed columns
' back unchanged. J06031更32 first selects the DIV 0 rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, narrowed
' either by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or by the SEL flag in 保険者マスタ depending on gikbn1. It then issues one
' UPDATE per selected row, keyed by PKSEQ, while the select's reader is still open. The reader is
' disposed in Finally on every path, and the method either returns True or throws a wrapped
' exception.
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the row filter: 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
    ''' HCD under the TCD whose 保険者マスタ row has SEL = 1. Any other value makes both branches false,
    ''' so no rows are touched and True is still returned.
    ''' </summary>
    Public Function J06031更32(ByVal gikbn1 As Integer) As Boolean

        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Set to True only after every row has been updated, but the Catch always rethrows, so the
        ' function never returns False.
        Dim SFlg As Boolean = False
        Dim sql As String = ""
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J300101 as tb1_J300101"
        sql += ",tb1.J300102 as tb1_J300102"
        sql += ",tb1.J300103 as tb1_J300103"
        sql += ",tb1.J300104 as tb1_J300104"
        sql += ",tb1.J300105 as tb1_J300105"
        sql += ",tb1.J300106 as tb1_J300106"
        sql += ",tb1.J300107 as tb1_J300107"
        sql += ",tb1.J300201 as tb1_J300201"
        sql += ",tb1.J300202 as tb1_J300202"
        sql += ",tb1.J300203 as tb1_J300203"
        sql += ",tb1.J300204 as tb1_J300204"
        sql += ",tb1.J300205 as tb1_J300205"
        sql += ",tb1.J300206 as tb1_J300206"
        sql += ",tb1.J300207 as tb1_J300207"
        sql += ",tb1.J300301 as tb1_J300301"
        sql += ",tb1.J300302 as tb1_J300302"
        sql += ",tb1.J300303 as tb1_J300303"
        sql += ",tb1.J300304 as tb1_J300304"
        sql += ",tb1.J300305 as tb1_J300305"
        sql += ",tb1.J300306 as tb1_J300306"
        sql += ",tb1.J300307 as tb1_J300307"
        sql += ",tb1.J300401 as tb1_J300401"
        sql += ",tb1.J300402 as tb1_J300402"
        sql += ",tb1.J300403 as tb1_J300403"
        sql += ",tb1.J300404 as tb1_J300404"
        sql += ",tb1.J300405 as tb1_J300405"
        sql += ",tb1.J300406 as tb1_J300406"
        sql += ",tb1.J300407 as tb1_J300407"
        sql += ",tb1.J304001 as tb1_J304001"
        sql += ",tb1.J304002 as tb1_J304002"
        sql += ",tb1.J304003 as tb1_J304003"
        sql += ",tb1.J304004 as tb1_J304004"
        sql += ",tb1.J304005 as tb1_J304005"
        sql += ",tb1.J304006 as tb1_J304006"
        sql += ",tb1.J304007 as tb1_J304007"
        sql += ",tb1.J304101 as tb1_J304101"
        sql += ",tb1.J304102 as tb1_J304102"
        sql += ",tb1.J304103 as tb1_J304103"
        sql += ",tb1.J304104 as tb1_J304104"
        sql += ",tb1.J304105 as tb1_J304105"
        sql += ",tb1.J304106 as tb1_J304106"
        sql += ",tb1.J304107 as tb1_J304107"
        sql += ",tb1.J304201 as tb1_J304201"
        sql += ",tb1.J304202 as tb1_J304202"
        sql += ",tb1.J304203 as tb1_J304203"
        sql += ",tb1.J304204 as tb1_J304204"
        sql += ",tb1.J304205 as tb1_J304205"
        sql += ",tb1.J304206 as tb1_J304206"
        sql += ",tb1.J304207 as tb1_J304207"
        sql += ",tb1.J304401 as tb1_J304401"
        sql += ",tb1.J304402 as tb1_J304402"
        sql += ",tb1.J304403 as tb1_J304403"
        sql += ",tb1.J304404 as tb1_J304404"
        sql += ",tb1.J304405 as tb1_J304405"
        sql += ",tb1.J304406 as tb1_J304406"
        sql += ",tb1.J304407 as tb1_J304407"
        sql += ",tb1.J304501 as tb1_J304501"
        sql += ",tb1.J304502 as tb1_J304502"
        sql += ",tb1.J304503 as tb1_J304503"
        sql += ",tb1.J304504 as tb1_J304504"
        sql += ",tb1.J304505 as tb1_J304505"
        sql += ",tb1.J304506 as tb1_J304506"
        sql += ",tb1.J304507 as tb1_J304507"
        sql += ",tb1.J304701 as tb1_J304701"
        sql += ",tb1.J304702 as tb1_J304702"
        sql += ",tb1.J304703 as tb1_J304703"
        sql += ",tb1.J304704 as tb1_J304704"
        sql += ",tb1.J304705 as tb1_J304705"
        sql += ",tb1.J304706 as tb1_J304706"
        sql += ",tb1.J304707 as tb1_J304707"
        sql += ",tb1.J304801 as tb1_J304801"
        sql += ",tb1.J304802 as tb1_J304802"
        sql += ",tb1.J304803 as tb1_J304803"
        sql += ",tb1.J304804 as tb1_J304804"
        sql += ",tb1.J304805 as tb1_J304805"
        sql += ",tb1.J304806 as tb1_J304806"
        sql += ",tb1.J304807 as tb1_J304807"
        sql += " from JISY07032 as tb1"
        ' gikbn1 is spliced into the text as a literal, so each branch reduces to a constant test.
        ' With gikbn1 = 1 the clause reads "... and 1 = 0) or ((select SEL ...) = 1 and 1= 1)",
        ' which leaves only the SEL test. The subquery must yield at most one SEL per TCD/HCD pair
        ' for the comparison to work. DIV = 00 is a numeric literal equal to 0.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
        & " and  tb1.DIV = 00 "

        Try
            ' The returned OdbcDataReader stays open for the whole loop below, so the updates run
            ' while it is still being read.
            reader = db.ExecuteSql2(sql)

            Dim upsql As String
            ' With no matching rows the loop is skipped and the method still reports success.
            If reader.HasRows Then
                While reader.Read

                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read, so the key
                    ' columns end up unchanged and only the J columns really change.
                    upsql = "UPDATE JISY07032 SET "
                    upsql += " NENDO =  '" & reader("tb1_NENDO") & "'"
                    upsql += ",TCD =  " & reader("tb1_TCD")
                    upsql += ",HCD =  " & reader("tb1_HCD")
                    upsql += ",DIV =  " & reader("tb1_DIV")
                    ' CHKKEY is the only read-back text value whose single quotes are doubled, so
                    ' a value such as O'K is written as 'O''K'.
                    upsql += ",CHKKEY =  '" & reader("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' Every J3001xx through J3004xx column and J30400x is set to an empty string,
                    ' whatever it held before.
                    upsql += ",J300101 =  ''"
                    upsql += ",J300102 =  ''"
                    upsql += ",J300103 =  ''"
                    upsql += ",J300104 =  ''"
                    upsql += ",J300105 =  ''"
                    upsql += ",J300106 =  ''"
                    upsql += ",J300107 =  ''"
                    upsql += ",J300201 =  ''"
                    upsql += ",J300202 =  ''"
                    upsql += ",J300203 =  ''"
                    upsql += ",J300204 =  ''"
                    upsql += ",J300205 =  ''"
                    upsql += ",J300206 =  ''"
                    upsql += ",J300207 =  ''"
                    upsql += ",J300301 =  ''"
                    upsql += ",J300302 =  ''"
                    upsql += ",J300303 =  ''"
                    upsql += ",J300304 =  ''"
                    upsql += ",J300305 =  ''"
                    upsql += ",J300306 =  ''"
                    upsql += ",J300307 =  ''"
                    upsql += ",J300401 =  ''"
                    upsql += ",J300402 =  ''"
                    upsql += ",J300403 =  ''"
                    upsql += ",J300404 =  ''"
                    upsql += ",J300405 =  ''"
                    upsql += ",J300406 =  ''"
                    upsql += ",J300407 =  ''"
                    upsql += ",J304001 =  ''"
                    upsql += ",J304002 =  ''"
                    upsql += ",J304003 =  ''"
                    upsql += ",J304004 =  ''"
                    upsql += ",J304005 =  ''"
                    upsql += ",J304006 =  ''"
                    upsql += ",J304007 =  ''"
                    ' The J30410x, J30440x and J30450x groups are set to numeric zero rather than
                    ' an empty string.
                    upsql += ",J304101 =  " & 0
                    upsql += ",J304102 =  " & 0
                    upsql += ",J304103 =  " & 0
                    upsql += ",J304104 =  " & 0
                    upsql += ",J304105 =  " & 0
                    upsql += ",J304106 =  " & 0
                    upsql += ",J304107 =  " & 0
                    ' The J30420x values are written back as read, with no quoting added, so they
                    ' go into the statement as unquoted literals.
                    upsql += ",J304201 =  " & reader("tb1_J304201")
                    upsql += ",J304202 =  " & reader("tb1_J304202")
                    upsql += ",J304203 =  " & reader("tb1_J304203")
                    upsql += ",J304204 =  " & reader("tb1_J304204")
                    upsql += ",J304205 =  " & reader("tb1_J304205")
                    upsql += ",J304206 =  " & reader("tb1_J304206")
                    upsql += ",J304207 =  " & reader("tb1_J304207")
                    upsql += ",J304401 =  " & 0
                    upsql += ",J304402 =  " & 0
                    upsql += ",J304403 =  " & 0
                    upsql += ",J304404 =  " & 0
                    upsql += ",J304405 =  " & 0
                    upsql += ",J304406 =  " & 0
                    upsql += ",J304407 =  " & 0
                    upsql += ",J304501 =  " & 0
                    upsql += ",J304502 =  " & 0
                    upsql += ",J304503 =  " & 0
                    upsql += ",J304504 =  " & 0
                    upsql += ",J304505 =  " & 0
                    upsql += ",J304506 =  " & 0
                    upsql += ",J304507 =  " & 0
                    ' The J30470x and J30480x groups are also copied back unchanged, in the same
                    ' unquoted form.
                    upsql += ",J304701 =  " & reader("tb1_J304701")
                    upsql += ",J304702 =  " & reader("tb1_J304702")
                    upsql += ",J304703 =  " & reader("tb1_J304703")
                    upsql += ",J304704 =  " & reader("tb1_J304704")
                    upsql += ",J304705 =  " & reader("tb1_J304705")
                    upsql += ",J304706 =  " & reader("tb1_J304706")
                    upsql += ",J304707 =  " & reader("tb1_J304707")
                    upsql += ",J304801 =  " & reader("tb1_J304801")
                    upsql += ",J304802 =  " & reader("tb1_J304802")
                    upsql += ",J304803 =  " & reader("tb1_J304803")
                    upsql += ",J304804 =  " & reader("tb1_J304804")
                    upsql += ",J304805 =  " & reader("tb1_J304805")
                    upsql += ",J304806 =  " & reader("tb1_J304806")
                    upsql += ",J304807 =  " & reader("tb1_J304807")
                    ' PKSEQ from the same row limits each UPDATE to exactly that row.
                    upsql += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' Runs once per row, so N selected rows produce N separate statements. A
                    ' failure partway leaves earlier rows already updated.
                    db.ExecuteSql(upsql)

                End While
            End If

            ' This is reached only when the loop has finished without an exception.
            SFlg = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException, so callers can see both where and why it failed.
            Throw New Exception("J06031更32 " & _
                    ex.Message, ex)

        Finally
            ' Reader is Nothing if ExecuteSql2 threw before returning, and the check avoids a
            ' second exception that would hide the first one.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If

        End Try

        ' This is always True here, because any error has already left the method through the
        ' Throw.
        Return SFlg

    End Function

End Class
