' Both functions rewrite rows of JISY07002 for the year, prefecture number and insurer held in the
' shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, limited to DIV 03 rows. J06004更32 blanks
' the text columns with suffixes 01 to 09 and zeroes the matching numeric columns. J06004更33 takes
' rows from JISY07WK and writes each one into the column group whose two-digit suffix is that
' row's DIV. Each function walks the reader returned by db.ExecuteSql2 and sends one UPDATE per
' row, keyed by PKSEQ, to db.ExecuteSql. If 更32 runs before 更33, any suffix with no JISY07WK row
' stays blank rather than keeping an old value. Option Strict Off is needed here because Object
' values from the reader are multiplied together and assigned to Integer without explicit casts.
Option Strict Off

Partial Public Class ClsKousin

#Region "メンバー変数"
#End Region

#Region "VB2010移行"
    ''' <summary>
    ''' Clears every J3001xx to J3004xx and J3040xx text column and every J3041xx, J3044xx and
    ''' J3045xx numeric column on the selected rows. It returns True when all updates have been sent
    ''' and throws otherwise. gikbn1 chooses between the single insurer (0) and all insurers flagged
    ''' in 保険者マスタ (1).
    ''' </summary>
    Public Function J06004更32(gikbn1 As Integer) As Boolean
        ' The value only becomes True once the loop completes; because the Catch block rethrows,
        ' callers never see a False return.
        Dim returnCode As Boolean = False
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String

        Dim w_sql As String

        sql = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql + ",tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J300101 as tb1_J300101"
        sql = sql + ",tb1.J300102 as tb1_J300102"
        sql = sql + ",tb1.J300103 as tb1_J300103"
        sql = sql + ",tb1.J300104 as tb1_J300104"
        sql = sql + ",tb1.J300105 as tb1_J300105"
        sql = sql + ",tb1.J300106 as tb1_J300106"
        sql = sql + ",tb1.J300107 as tb1_J300107"
        sql = sql + ",tb1.J300108 as tb1_J300108"
        sql = sql + ",tb1.J300109 as tb1_J300109"
        sql = sql + ",tb1.J300201 as tb1_J300201"
        sql = sql + ",tb1.J300202 as tb1_J300202"
        sql = sql + ",tb1.J300203 as tb1_J300203"
        sql = sql + ",tb1.J300204 as tb1_J300204"
        sql = sql + ",tb1.J300205 as tb1_J300205"
        sql = sql + ",tb1.J300206 as tb1_J300206"
        sql = sql + ",tb1.J300207 as tb1_J300207"
        sql = sql + ",tb1.J300208 as tb1_J300208"
        sql = sql + ",tb1.J300209 as tb1_J300209"
        sql = sql + ",tb1.J300301 as tb1_J300301"
        sql = sql + ",tb1.J300302 as tb1_J300302"
        sql = sql + ",tb1.J300303 as tb1_J300303"
        sql = sql + ",tb1.J300304 as tb1_J300304"
        sql = sql + ",tb1.J300305 as tb1_J300305"
        sql = sql + ",tb1.J300306 as tb1_J300306"
        sql = sql + ",tb1.J300307 as tb1_J300307"
        sql = sql + ",tb1.J300308 as tb1_J300308"
        sql = sql + ",tb1.J300309 as tb1_J300309"
        sql = sql + ",tb1.J300401 as tb1_J300401"
        sql = sql + ",tb1.J300402 as tb1_J300402"
        sql = sql + ",tb1.J300403 as tb1_J300403"
        sql = sql + ",tb1.J300404 as tb1_J300404"
        sql = sql + ",tb1.J300405 as tb1_J300405"
        sql = sql + ",tb1.J300406 as tb1_J300406"
        sql = sql + ",tb1.J300407 as tb1_J300407"
        sql = sql + ",tb1.J300408 as tb1_J300408"
        sql = sql + ",tb1.J300409 as tb1_J300409"
        sql = sql + ",tb1.J304001 as tb1_J304001"
        sql = sql + ",tb1.J304002 as tb1_J304002"
        sql = sql + ",tb1.J304003 as tb1_J304003"
        sql = sql + ",tb1.J304004 as tb1_J304004"
        sql = sql + ",tb1.J304005 as tb1_J304005"
        sql = sql + ",tb1.J304006 as tb1_J304006"
        sql = sql + ",tb1.J304007 as tb1_J304007"
        sql = sql + ",tb1.J304008 as tb1_J304008"
        sql = sql + ",tb1.J304009 as tb1_J304009"
        sql = sql + ",tb1.J304101 as tb1_J304101"
        sql = sql + ",tb1.J304102 as tb1_J304102"
        sql = sql + ",tb1.J304103 as tb1_J304103"
        sql = sql + ",tb1.J304104 as tb1_J304104"
        sql = sql + ",tb1.J304105 as tb1_J304105"
        sql = sql + ",tb1.J304106 as tb1_J304106"
        sql = sql + ",tb1.J304107 as tb1_J304107"
        sql = sql + ",tb1.J304108 as tb1_J304108"
        sql = sql + ",tb1.J304109 as tb1_J304109"
        sql = sql + ",tb1.J304401 as tb1_J304401"
        sql = sql + ",tb1.J304402 as tb1_J304402"
        sql = sql + ",tb1.J304403 as tb1_J304403"
        sql = sql + ",tb1.J304404 as tb1_J304404"
        sql = sql + ",tb1.J304405 as tb1_J304405"
        sql = sql + ",tb1.J304406 as tb1_J304406"
        sql = sql + ",tb1.J304407 as tb1_J304407"
        sql = sql + ",tb1.J304408 as tb1_J304408"
        sql = sql + ",tb1.J304409 as tb1_J304409"
        sql = sql + ",tb1.J304501 as tb1_J304501"
        sql = sql + ",tb1.J304502 as tb1_J304502"
        sql = sql + ",tb1.J304503 as tb1_J304503"
        sql = sql + ",tb1.J304504 as tb1_J304504"
        sql = sql + ",tb1.J304505 as tb1_J304505"
        sql = sql + ",tb1.J304506 as tb1_J304506"
        sql = sql + ",tb1.J304507 as tb1_J304507"
        sql = sql + ",tb1.J304508 as tb1_J304508"
        sql = sql + ",tb1.J304509 as tb1_J304509"
        sql = sql + " from JISY07002 as tb1"

        ' gikbn1 is pasted into the SQL as a literal, so it acts as a switch. With gikbn1 = 0, the
        ' text becomes "0 = 0" and "0= 1", which keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, it becomes
        ' "1 = 0" and "1= 1", which keeps every HCD whose 保険者マスタ SEL is 1. Any other value matches
        ' no rows. NENDO is quoted as text, while TCD and HCD go in unquoted.
        sql = sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString _
                & " = 0)" _
                & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
                & "  and   " & gikbn1.ToString _
                & "= 1))  and  tb1.DIV = 03 "

        Try
            dr = db.ExecuteSql2(sql)

            ' When no row matches, no UPDATE is sent and the function still reports success.
            If dr.HasRows() = True Then
                Do While dr.Read

                    w_sql = "UPDATE JISY07002 SET "

                    ' The text columns are set to empty strings. Suffixes 01 to 09 cover every
                    ' two-digit column name that 更33 can build from a DIV between 1 and 9.
                    w_sql = w_sql + " J300101 = ''"
                    w_sql = w_sql + ",J300102 = ''"
                    w_sql = w_sql + ",J300103 = ''"
                    w_sql = w_sql + ",J300104 = ''"
                    w_sql = w_sql + ",J300105 = ''"
                    w_sql = w_sql + ",J300106 = ''"
                    w_sql = w_sql + ",J300107 = ''"
                    w_sql = w_sql + ",J300108 = ''"
                    w_sql = w_sql + ",J300109 = ''"
                    w_sql = w_sql + ",J300201 = ''"
                    w_sql = w_sql + ",J300202 = ''"
                    w_sql = w_sql + ",J300203 = ''"
                    w_sql = w_sql + ",J300204 = ''"
                    w_sql = w_sql + ",J300205 = ''"
                    w_sql = w_sql + ",J300206 = ''"
                    w_sql = w_sql + ",J300207 = ''"
                    w_sql = w_sql + ",J300208 = ''"
                    w_sql = w_sql + ",J300209 = ''"
                    w_sql = w_sql + ",J300301 = ''"
                    w_sql = w_sql + ",J300302 = ''"
                    w_sql = w_sql + ",J300303 = ''"
                    w_sql = w_sql + ",J300304 = ''"
                    w_sql = w_sql + ",J300305 = ''"
                    w_sql = w_sql + ",J300306 = ''"
                    w_sql = w_sql + ",J300307 = ''"
                    w_sql = w_sql + ",J300308 = ''"
                    w_sql = w_sql + ",J300309 = ''"
                    w_sql = w_sql + ",J300401 = ''"
                    w_sql = w_sql + ",J300402 = ''"
                    w_sql = w_sql + ",J300403 = ''"
                    w_sql = w_sql + ",J300404 = ''"
                    w_sql = w_sql + ",J300405 = ''"
                    w_sql = w_sql + ",J300406 = ''"
                    w_sql = w_sql + ",J300407 = ''"
                    w_sql = w_sql + ",J300408 = ''"
                    w_sql = w_sql + ",J300409 = ''"

                    w_sql = w_sql + ",J304001 = ''"
                    w_sql = w_sql + ",J304002 = ''"
                    w_sql = w_sql + ",J304003 = ''"
                    w_sql = w_sql + ",J304004 = ''"
                    w_sql = w_sql + ",J304005 = ''"
                    w_sql = w_sql + ",J304006 = ''"
                    w_sql = w_sql + ",J304007 = ''"
                    w_sql = w_sql + ",J304008 = ''"
                    w_sql = w_sql + ",J304009 = ''"
                    ' Concatenating the integer 0 puts the bare literal 0 into the SQL, so these
                    ' columns are treated as numeric.
                    w_sql = w_sql + ",J304101 =  " & 0
                    w_sql = w_sql + ",J304102 =  " & 0
                    w_sql = w_sql + ",J304103 =  " & 0
                    w_sql = w_sql + ",J304104 =  " & 0
                    w_sql = w_sql + ",J304105 =  " & 0
                    w_sql = w_sql + ",J304106 =  " & 0
                    w_sql = w_sql + ",J304107 =  " & 0
                    w_sql = w_sql + ",J304108 =  " & 0
                    w_sql = w_sql + ",J304109 =  " & 0
                    w_sql = w_sql + ",J304401 =  " & 0
                    w_sql = w_sql + ",J304402 =  " & 0
                    w_sql = w_sql + ",J304403 =  " & 0
                    w_sql = w_sql + ",J304404 =  " & 0
                    w_sql = w_sql + ",J304405 =  " & 0
                    w_sql = w_sql + ",J304406 =  " & 0
                    w_sql = w_sql + ",J304407 =  " & 0
                    w_sql = w_sql + ",J304408 =  " & 0
                    w_sql = w_sql + ",J304409 =  " & 0
                    w_sql = w_sql + ",J304501 =  " & 0
                    w_sql = w_sql + ",J304502 =  " & 0
                    w_sql = w_sql + ",J304503 =  " & 0
                    w_sql = w_sql + ",J304504 =  " & 0
                    w_sql = w_sql + ",J304505 =  " & 0
                    w_sql = w_sql + ",J304506 =  " & 0
                    w_sql = w_sql + ",J304507 =  " & 0
                    w_sql = w_sql + ",J304508 =  " & 0
                    w_sql = w_sql + ",J304509 =  " & 0

                    ' Each selected row gets its own UPDATE, keyed only by its PKSEQ. The update
                    ' runs while the reader is still positioned on that row.
                    w_sql = w_sql + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(w_sql)
                Loop
            End If
            returnCode = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Nothing here undoes UPDATEs already sent before the failure.
            Throw New Exception("J06004更32 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, including when ExecuteSql2
            ' itself threw and dr is still Nothing.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return returnCode

    End Function

    ''' <summary>
    ''' Copies values from JISY07WK into JISY07002. For each work row, the DIV value chooses which
    ''' two-digit column suffix is written, e.g. a work row with DIV 3 fills J300103, J300203,
    ''' J300303, J300403, J304003, J304103, J304403 and J304503. Row selection through gikbn1
    ''' behaves exactly as in J06004更32.
    ''' </summary>
    Public Function J06004更33(gikbn1 As Integer) As Boolean
        Dim returnCode As Boolean = False
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String

        Dim w_sql As String

        sql = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql + ",tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J300101 as tb1_J300101"
        sql = sql + ",tb1.J300102 as tb1_J300102"
        sql = sql + ",tb1.J300103 as tb1_J300103"
        sql = sql + ",tb1.J300104 as tb1_J300104"
        sql = sql + ",tb1.J300105 as tb1_J300105"
        sql = sql + ",tb1.J300106 as tb1_J300106"
        sql = sql + ",tb1.J300107 as tb1_J300107"
        sql = sql + ",tb1.J300108 as tb1_J300108"
        sql = sql + ",tb1.J300109 as tb1_J300109"
        sql = sql + ",tb1.J300201 as tb1_J300201"
        sql = sql + ",tb1.J300202 as tb1_J300202"
        sql = sql + ",tb1.J300203 as tb1_J300203"
        sql = sql + ",tb1.J300204 as tb1_J300204"
        sql = sql + ",tb1.J300205 as tb1_J300205"
        sql = sql + ",tb1.J300206 as tb1_J300206"
        sql = sql + ",tb1.J300207 as tb1_J300207"
        sql = sql + ",tb1.J300208 as tb1_J300208"
        sql = sql + ",tb1.J300209 as tb1_J300209"
        sql = sql + ",tb1.J300301 as tb1_J300301"
        sql = sql + ",tb1.J300302 as tb1_J300302"
        sql = sql + ",tb1.J300303 as tb1_J300303"
        sql = sql + ",tb1.J300304 as tb1_J300304"
        sql = sql + ",tb1.J300305 as tb1_J300305"
        sql = sql + ",tb1.J300306 as tb1_J300306"
        sql = sql + ",tb1.J300307 as tb1_J300307"
        sql = sql + ",tb1.J300308 as tb1_J300308"
        sql = sql + ",tb1.J300309 as tb1_J300309"
        sql = sql + ",tb1.J300401 as tb1_J300401"
        sql = sql + ",tb1.J300402 as tb1_J300402"
        sql = sql + ",tb1.J300403 as tb1_J300403"
        sql = sql + ",tb1.J300404 as tb1_J300404"
        sql = sql + ",tb1.J300405 as tb1_J300405"
        sql = sql + ",tb1.J300406 as tb1_J300406"
        sql = sql + ",tb1.J300407 as tb1_J300407"
        sql = sql + ",tb1.J300408 as tb1_J300408"
        sql = sql + ",tb1.J300409 as tb1_J300409"
        sql = sql + ",tb1.J304001 as tb1_J304001"
        sql = sql + ",tb1.J304002 as tb1_J304002"
        sql = sql + ",tb1.J304003 as tb1_J304003"
        sql = sql + ",tb1.J304004 as tb1_J304004"
        sql = sql + ",tb1.J304005 as tb1_J304005"
        sql = sql + ",tb1.J304006 as tb1_J304006"
        sql = sql + ",tb1.J304007 as tb1_J304007"
        sql = sql + ",tb1.J304008 as tb1_J304008"
        sql = sql + ",tb1.J304009 as tb1_J304009"
        sql = sql + ",tb1.J304101 as tb1_J304101"
        sql = sql + ",tb1.J304102 as tb1_J304102"
        sql = sql + ",tb1.J304103 as tb1_J304103"
        sql = sql + ",tb1.J304104 as tb1_J304104"
        sql = sql + ",tb1.J304105 as tb1_J304105"
        sql = sql + ",tb1.J304106 as tb1_J304106"
        sql = sql + ",tb1.J304107 as tb1_J304107"
        sql = sql + ",tb1.J304108 as tb1_J304108"
        sql = sql + ",tb1.J304109 as tb1_J304109"
        sql = sql + ",tb1.J304401 as tb1_J304401"
        sql = sql + ",tb1.J304402 as tb1_J304402"
        sql = sql + ",tb1.J304403 as tb1_J304403"
        sql = sql + ",tb1.J304404 as tb1_J304404"
        sql = sql + ",tb1.J304405 as tb1_J304405"
        sql = sql + ",tb1.J304406 as tb1_J304406"
        sql = sql + ",tb1.J304407 as tb1_J304407"
        sql = sql + ",tb1.J304408 as tb1_J304408"
        sql = sql + ",tb1.J304409 as tb1_J304409"
        sql = sql + ",tb1.J304501 as tb1_J304501"
        sql = sql + ",tb1.J304502 as tb1_J304502"
        sql = sql + ",tb1.J304503 as tb1_J304503"
        sql = sql + ",tb1.J304504 as tb1_J304504"
        sql = sql + ",tb1.J304505 as tb1_J304505"
        sql = sql + ",tb1.J304506 as tb1_J304506"
        sql = sql + ",tb1.J304507 as tb1_J304507"
        sql = sql + ",tb1.J304508 as tb1_J304508"
        sql = sql + ",tb1.J304509 as tb1_J304509"
        sql = sql + ",tb2.DIV as tb2_DIV"
        sql = sql + ",tb2.J0001 as tb2_J0001"
        sql = sql + ",tb2.J0002 as tb2_J0002"
        sql = sql + ",tb2.J0003 as tb2_J0003"
        sql = sql + ",tb2.J0004 as tb2_J0004"
        sql = sql + ",tb2.J0040 as tb2_J0040"
        sql = sql + ",tb2.J0041 as tb2_J0041"
        sql = sql + ",tb2.J0044 as tb2_J0044"
        sql = sql + " from JISY07002 as tb1"
        ' The inner join drops JISY07002 rows that have no work row with the same NENDO, TCD and
        ' HCD. A row with several work rows is returned once for each of them, so each pass
        ' updates a different suffix on the same PKSEQ.
        sql = sql + " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The join conditions are repeated in the WHERE clause. tb2.DIV <= 9 keeps the formatted
        ' suffix to two digits, so the built column names stay within 01 to 09 for the usual DIV
        ' values 1 to 9.
        sql = sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString _
                & " = 0)" _
                & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
                & "  and   " & gikbn1.ToString _
                & "= 1)) and  tb1.NENDO = tb2.NENDO " _
                & " and  tb1.TCD = tb2.TCD " _
                & " and  tb1.HCD = tb2.HCD " _
                & " and  tb1.DIV = 03 " _
                & " and  tb2.DIV <= 9"

        Try
            dr = db.ExecuteSql2(sql)
            If dr.HasRows() = True Then
                Do While dr.Read

                    ' Relies on Option Strict Off to convert the Object from the reader to Integer
                    ' implicitly; a DBNull here would throw and abort the whole run.
                    Dim w_div As Integer = dr.Item("tb2_DIV")

                    w_sql = "UPDATE JISY07002 SET "
                    ' The column name is the fixed prefix followed by DIV formatted with "d2",
                    ' e.g. 7 becomes "07" and gives J300107. Text values pass through EscapeQuotes
                    ' so that embedded apostrophes cannot end the SQL literal.
                    w_sql = w_sql + " J3001" & w_div.ToString("d2") & "='" + EscapeQuotes(dr.Item("tb2_J0001")) + "'"
                    w_sql = w_sql + ",J3002" & w_div.ToString("d2") & "='" + EscapeQuotes(dr.Item("tb2_J0002")) + "'"
                    w_sql = w_sql + ",J3003" & w_div.ToString("d2") & "='" + EscapeQuotes(dr.Item("tb2_J0003")) + "'"
                    w_sql = w_sql + ",J3004" & w_div.ToString("d2") & "='" + EscapeQuotes(dr.Item("tb2_J0004")) + "'"
                    w_sql = w_sql + ",J3040" & w_div.ToString("d2") & "='" + EscapeQuotes(dr.Item("tb2_J0040")) + "'"
                    ' The numeric values are concatenated as they come from the reader, with no
                    ' quotes, so they must already be valid SQL number literals.
                    w_sql = w_sql + ",J3041" & w_div.ToString("d2") & "=" & dr.Item("tb2_J0041")
                    w_sql = w_sql + ",J3044" & w_div.ToString("d2") & "=" & dr.Item("tb2_J0044")
                    ' J3045xx receives the late-bound product of J0041 and J0044 after it passes
                    ' through cm.Round with 0 and 1. The result is formatted with "###########0",
                    ' which prints no group separators and no decimals and gives at least one
                    ' digit, e.g. 12 × 150 = 1800 yields "1800" and a zero result yields "0".
                    w_sql = w_sql + ",J3045" & w_div.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr("tb2_J0041") * dr("tb2_J0044"), 0, 1))
                    ' The key again comes from tb1, so every work row joined to that JISY07002 row
                    ' writes into the same record.
                    w_sql = w_sql + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(w_sql)
                Loop
            End If
            ' Reached only after every work row has been applied.
            returnCode = True

        Catch ex As Exception
            ' As in 更32, the message is prefixed with the method name and the cause is kept as the
            ' inner exception.
            Throw New Exception("J06004更33 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return returnCode

    End Function

    ''' <summary>
    ''' Convert.ToString turns DBNull or Nothing into an empty string, so a null work column is
    ''' written as ''. Doubling each apostrophe keeps the value a single SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function EscapeQuotes(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region
End Class
