' Clears two blocks of J columns in selected JISY07012 rows and leaves the key columns as they
' were. A single method first reads the matching rows through db.ExecuteSql2. Then, for each row,
' it runs its own UPDATE through db.ExecuteSql, keyed by PKSEQ, that resets each J column to an
' empty string or to 0. The filter takes NENDO, TCD and HCD from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as they stand at call time, and the argument gikbn1 chooses
' between one HCD and every HCD flagged in 保険者マスタ. Only rows with DIV 12 and HCD from 300 to 887
' are touched.
Imports System.Data.Odbc
Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every matching row has been updated, and rethrows any failure in the
    ''' select or in an update, so it never returns False. gikbn1 picks the scope: 0 limits rows to
    ''' HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ row has SEL = 1. Any other
    ''' value matches no rows, which leaves the table untouched while still returning True.
    ''' </summary>
    Public Function J060114更CL2(gikbn1 As Integer) As Boolean
        ' Starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever handed
        ' back a reader before it disposes of one.
        Dim myreader As OdbcDataReader = Nothing
        ' Stays False until the loop finishes. Because the Catch always rethrows, the False value
        ' is never actually returned to a caller.
        Dim flg As Boolean = False
        ' Every selected column is aliased with a tb1_ prefix, and the reader is indexed by these
        ' aliases below, so renaming an alias here means changing the matching myreader lookup as
        ' well.
        Dim sSql As String = "select "
        ' PKSEQ is what the per-row UPDATE uses in its WHERE clause to address exactly the row
        ' just read.
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns come in groups of seven, with suffixes 01 to 07 (for example J300101 to
        ' J300107). The UPDATE below names the same groups explicitly, so adding or removing a
        ' group means editing both lists.
        sSql += ",tb1.J300101 as tb1_J300101"
        sSql += ",tb1.J300102 as tb1_J300102"
        sSql += ",tb1.J300103 as tb1_J300103"
        sSql += ",tb1.J300104 as tb1_J300104"
        sSql += ",tb1.J300105 as tb1_J300105"
        sSql += ",tb1.J300106 as tb1_J300106"
        sSql += ",tb1.J300107 as tb1_J300107"
        sSql += ",tb1.J300201 as tb1_J300201"
        sSql += ",tb1.J300202 as tb1_J300202"
        sSql += ",tb1.J300203 as tb1_J300203"
        sSql += ",tb1.J300204 as tb1_J300204"
        sSql += ",tb1.J300205 as tb1_J300205"
        sSql += ",tb1.J300206 as tb1_J300206"
        sSql += ",tb1.J300207 as tb1_J300207"
        sSql += ",tb1.J300301 as tb1_J300301"
        sSql += ",tb1.J300302 as tb1_J300302"
        sSql += ",tb1.J300303 as tb1_J300303"
        sSql += ",tb1.J300304 as tb1_J300304"
        sSql += ",tb1.J300305 as tb1_J300305"
        sSql += ",tb1.J300306 as tb1_J300306"
        sSql += ",tb1.J300307 as tb1_J300307"
        sSql += ",tb1.J300401 as tb1_J300401"
        sSql += ",tb1.J300402 as tb1_J300402"
        sSql += ",tb1.J300403 as tb1_J300403"
        sSql += ",tb1.J300404 as tb1_J300404"
        sSql += ",tb1.J300405 as tb1_J300405"
        sSql += ",tb1.J300406 as tb1_J300406"
        sSql += ",tb1.J300407 as tb1_J300407"
        sSql += ",tb1.J304001 as tb1_J304001"
        sSql += ",tb1.J304002 as tb1_J304002"
        sSql += ",tb1.J304003 as tb1_J304003"
        sSql += ",tb1.J304004 as tb1_J304004"
        sSql += ",tb1.J304005 as tb1_J304005"
        sSql += ",tb1.J304006 as tb1_J304006"
        sSql += ",tb1.J304007 as tb1_J304007"
        sSql += ",tb1.J304101 as tb1_J304101"
        sSql += ",tb1.J304102 as tb1_J304102"
        sSql += ",tb1.J304103 as tb1_J304103"
        sSql += ",tb1.J304104 as tb1_J304104"
        sSql += ",tb1.J304105 as tb1_J304105"
        sSql += ",tb1.J304106 as tb1_J304106"
        sSql += ",tb1.J304107 as tb1_J304107"
        sSql += ",tb1.J304401 as tb1_J304401"
        sSql += ",tb1.J304402 as tb1_J304402"
        sSql += ",tb1.J304403 as tb1_J304403"
        sSql += ",tb1.J304404 as tb1_J304404"
        sSql += ",tb1.J304405 as tb1_J304405"
        sSql += ",tb1.J304406 as tb1_J304406"
        sSql += ",tb1.J304407 as tb1_J304407"
        sSql += ",tb1.J304501 as tb1_J304501"
        sSql += ",tb1.J304502 as tb1_J304502"
        sSql += ",tb1.J304503 as tb1_J304503"
        sSql += ",tb1.J304504 as tb1_J304504"
        sSql += ",tb1.J304505 as tb1_J304505"
        sSql += ",tb1.J304506 as tb1_J304506"
        sSql += ",tb1.J304507 as tb1_J304507"
        sSql += ",tb1.J334101 as tb1_J334101"
        sSql += ",tb1.J334102 as tb1_J334102"
        sSql += ",tb1.J334103 as tb1_J334103"
        sSql += ",tb1.J334104 as tb1_J334104"
        sSql += ",tb1.J334105 as tb1_J334105"
        sSql += ",tb1.J334106 as tb1_J334106"
        sSql += ",tb1.J334107 as tb1_J334107"
        sSql += ",tb1.J334501 as tb1_J334501"
        sSql += ",tb1.J334502 as tb1_J334502"
        sSql += ",tb1.J334503 as tb1_J334503"
        sSql += ",tb1.J334504 as tb1_J334504"
        sSql += ",tb1.J334505 as tb1_J334505"
        sSql += ",tb1.J334506 as tb1_J334506"
        sSql += ",tb1.J334507 as tb1_J334507"
        sSql += ",tb1.J364101 as tb1_J364101"
        sSql += ",tb1.J364102 as tb1_J364102"
        sSql += ",tb1.J364103 as tb1_J364103"
        sSql += ",tb1.J364104 as tb1_J364104"
        sSql += ",tb1.J364105 as tb1_J364105"
        sSql += ",tb1.J364106 as tb1_J364106"
        sSql += ",tb1.J364107 as tb1_J364107"
        sSql += ",tb1.J364501 as tb1_J364501"
        sSql += ",tb1.J364502 as tb1_J364502"
        sSql += ",tb1.J364503 as tb1_J364503"
        sSql += ",tb1.J364504 as tb1_J364504"
        sSql += ",tb1.J364505 as tb1_J364505"
        sSql += ",tb1.J364506 as tb1_J364506"
        sSql += ",tb1.J364507 as tb1_J364507"
        sSql += ",tb1.J400101 as tb1_J400101"
        sSql += ",tb1.J400102 as tb1_J400102"
        sSql += ",tb1.J400103 as tb1_J400103"
        sSql += ",tb1.J400104 as tb1_J400104"
        sSql += ",tb1.J400105 as tb1_J400105"
        sSql += ",tb1.J400106 as tb1_J400106"
        sSql += ",tb1.J400107 as tb1_J400107"
        sSql += ",tb1.J400201 as tb1_J400201"
        sSql += ",tb1.J400202 as tb1_J400202"
        sSql += ",tb1.J400203 as tb1_J400203"
        sSql += ",tb1.J400204 as tb1_J400204"
        sSql += ",tb1.J400205 as tb1_J400205"
        sSql += ",tb1.J400206 as tb1_J400206"
        sSql += ",tb1.J400207 as tb1_J400207"
        sSql += ",tb1.J400301 as tb1_J400301"
        sSql += ",tb1.J400302 as tb1_J400302"
        sSql += ",tb1.J400303 as tb1_J400303"
        sSql += ",tb1.J400304 as tb1_J400304"
        sSql += ",tb1.J400305 as tb1_J400305"
        sSql += ",tb1.J400306 as tb1_J400306"
        sSql += ",tb1.J400307 as tb1_J400307"
        sSql += ",tb1.J400401 as tb1_J400401"
        sSql += ",tb1.J400402 as tb1_J400402"
        sSql += ",tb1.J400403 as tb1_J400403"
        sSql += ",tb1.J400404 as tb1_J400404"
        sSql += ",tb1.J400405 as tb1_J400405"
        sSql += ",tb1.J400406 as tb1_J400406"
        sSql += ",tb1.J400407 as tb1_J400407"
        sSql += ",tb1.J404001 as tb1_J404001"
        sSql += ",tb1.J404002 as tb1_J404002"
        sSql += ",tb1.J404003 as tb1_J404003"
        sSql += ",tb1.J404004 as tb1_J404004"
        sSql += ",tb1.J404005 as tb1_J404005"
        sSql += ",tb1.J404006 as tb1_J404006"
        sSql += ",tb1.J404007 as tb1_J404007"
        sSql += ",tb1.J404101 as tb1_J404101"
        sSql += ",tb1.J404102 as tb1_J404102"
        sSql += ",tb1.J404103 as tb1_J404103"
        sSql += ",tb1.J404104 as tb1_J404104"
        sSql += ",tb1.J404105 as tb1_J404105"
        sSql += ",tb1.J404106 as tb1_J404106"
        sSql += ",tb1.J404107 as tb1_J404107"
        sSql += ",tb1.J404401 as tb1_J404401"
        sSql += ",tb1.J404402 as tb1_J404402"
        sSql += ",tb1.J404403 as tb1_J404403"
        sSql += ",tb1.J404404 as tb1_J404404"
        sSql += ",tb1.J404405 as tb1_J404405"
        sSql += ",tb1.J404406 as tb1_J404406"
        sSql += ",tb1.J404407 as tb1_J404407"
        sSql += ",tb1.J404501 as tb1_J404501"
        sSql += ",tb1.J404502 as tb1_J404502"
        sSql += ",tb1.J404503 as tb1_J404503"
        sSql += ",tb1.J404504 as tb1_J404504"
        sSql += ",tb1.J404505 as tb1_J404505"
        sSql += ",tb1.J404506 as tb1_J404506"
        sSql += ",tb1.J404507 as tb1_J404507"
        sSql += ",tb1.J434101 as tb1_J434101"
        sSql += ",tb1.J434102 as tb1_J434102"
        sSql += ",tb1.J434103 as tb1_J434103"
        sSql += ",tb1.J434104 as tb1_J434104"
        sSql += ",tb1.J434105 as tb1_J434105"
        sSql += ",tb1.J434106 as tb1_J434106"
        sSql += ",tb1.J434107 as tb1_J434107"
        sSql += ",tb1.J434501 as tb1_J434501"
        sSql += ",tb1.J434502 as tb1_J434502"
        sSql += ",tb1.J434503 as tb1_J434503"
        sSql += ",tb1.J434504 as tb1_J434504"
        sSql += ",tb1.J434505 as tb1_J434505"
        sSql += ",tb1.J434506 as tb1_J434506"
        sSql += ",tb1.J434507 as tb1_J434507"
        sSql += ",tb1.J464101 as tb1_J464101"
        sSql += ",tb1.J464102 as tb1_J464102"
        sSql += ",tb1.J464103 as tb1_J464103"
        sSql += ",tb1.J464104 as tb1_J464104"
        sSql += ",tb1.J464105 as tb1_J464105"
        sSql += ",tb1.J464106 as tb1_J464106"
        sSql += ",tb1.J464107 as tb1_J464107"
        sSql += ",tb1.J464501 as tb1_J464501"
        sSql += ",tb1.J464502 as tb1_J464502"
        sSql += ",tb1.J464503 as tb1_J464503"
        sSql += ",tb1.J464504 as tb1_J464504"
        sSql += ",tb1.J464505 as tb1_J464505"
        sSql += ",tb1.J464506 as tb1_J464506"
        sSql += ",tb1.J464507 as tb1_J464507"
        ' The same table, JISY07012, is both read here and updated in the loop.
        sSql += " from JISY07012 as tb1"
        ' gﾈﾝﾄﾞ is spliced in between single quotes, so NENDO is compared as text.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' TCD is compared as a number, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written through ToString with no
        ' quotes.
        sSql += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The scope choice is made inside SQL by pasting gikbn1 as a literal and comparing it with
        ' constants. With gikbn1 = 0 this branch reads "(tb1.HCD = <gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ> and 0 = 0)",
        ' which reduces to the plain HCD match, while the second branch's "0= 1" is false.
        sSql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sSql += "  and   " & gikbn1.ToString() & " = 0)"
        ' With gikbn1 = 1, the first branch becomes "1 = 0" and is false. A row is then kept only
        ' when the correlated lookup in 保険者マスタ for the same TCD and HCD returns SEL = 1. A row
        ' with no master entry makes the subquery NULL, which never compares equal to 1, so that
        ' row is excluded.
        sSql += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        sSql += " = 1  and   " & gikbn1.ToString() & "= 1))"
        ' BETWEEN is inclusive, so HCD 300 and 887 themselves are covered. The range applies in
        ' both scopes, so even gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887 selects nothing.
        sSql += "  and  tb1.HCD between 300 and 887 "
        ' Only DIV 12 rows are selected, and DIV is written back unchanged, so rows with any other
        ' DIV are never altered.
        sSql += " and  tb1.DIV = 12 "
        Try
            ' The reader returned by db.ExecuteSql2 stays open and is iterated while db.ExecuteSql
            ' runs each UPDATE inside the loop.
            myreader = db.ExecuteSql2(sSql)
            ' When nothing matches, the loop is skipped and the method still reaches the success
            ' flag.
            If myreader.HasRows Then
                ' One UPDATE statement is built and executed for each fetched row, so three
                ' matching rows produce three separate statements.
                While myreader.Read() = True
                    Dim sSql2 As String
                    ' The SET list begins by giving NENDO, TCD, HCD, DIV and CHKKEY their own
                    ' current values, so those columns keep what was read. Only the J columns
                    ' below change.
                    sSql2 = "UPDATE JISY07012 SET "
                    ' Appending "" turns a DBNull into an empty string before Replace. Doubling
                    ' single quotes then keeps the value a valid SQL literal: for example, O'K is
                    ' written as 'O''K'.
                    sSql2 += " NENDO =  " & "'" & Replace(myreader("tb1_NENDO") & "", "'", "''") & "'"
                    ' TCD, HCD and DIV are numeric, so they are concatenated straight from the
                    ' reader without quotes.
                    sSql2 += ",TCD =  " & myreader("tb1_TCD")
                    sSql2 += ",HCD =  " & myreader("tb1_HCD")
                    sSql2 += ",DIV =  " & myreader("tb1_DIV")
                    ' CHKKEY gets the same null-to-empty and quote-doubling treatment as NENDO
                    ' before it is written back.
                    sSql2 += ",CHKKEY =  " & "'" & Replace(myreader("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' The groups J30010x to J30040x and J30400x are cleared to an empty string
                    ' literal rather than to NULL.
                    sSql2 += ",J300101 =  " & "''"
                    sSql2 += ",J300102 =  " & "''"
                    sSql2 += ",J300103 =  " & "''"
                    sSql2 += ",J300104 =  " & "''"
                    sSql2 += ",J300105 =  " & "''"
                    sSql2 += ",J300106 =  " & "''"
                    sSql2 += ",J300107 =  " & "''"
                    sSql2 += ",J300201 =  " & "''"
                    sSql2 += ",J300202 =  " & "''"
                    sSql2 += ",J300203 =  " & "''"
                    sSql2 += ",J300204 =  " & "''"
                    sSql2 += ",J300205 =  " & "''"
                    sSql2 += ",J300206 =  " & "''"
                    sSql2 += ",J300207 =  " & "''"
                    sSql2 += ",J300301 =  " & "''"
                    sSql2 += ",J300302 =  " & "''"
                    sSql2 += ",J300303 =  " & "''"
                    sSql2 += ",J300304 =  " & "''"
                    sSql2 += ",J300305 =  " & "''"
                    sSql2 += ",J300306 =  " & "''"
                    sSql2 += ",J300307 =  " & "''"
                    sSql2 += ",J300401 =  " & "''"
                    sSql2 += ",J300402 =  " & "''"
                    sSql2 += ",J300403 =  " & "''"
                    sSql2 += ",J300404 =  " & "''"
                    sSql2 += ",J300405 =  " & "''"
                    sSql2 += ",J300406 =  " & "''"
                    sSql2 += ",J300407 =  " & "''"
                    sSql2 += ",J304001 =  " & "''"
                    sSql2 += ",J304002 =  " & "''"
                    sSql2 += ",J304003 =  " & "''"
                    sSql2 += ",J304004 =  " & "''"
                    sSql2 += ",J304005 =  " & "''"
                    sSql2 += ",J304006 =  " & "''"
                    sSql2 += ",J304007 =  " & "''"
                    ' From here through J36450x, the groups J30410x, J30440x, J30450x, J33410x,
                    ' J33450x, J36410x and J36450x are reset to the number 0 instead of an empty
                    ' string. The J4 block below repeats the same split.
                    sSql2 += ",J304101 =  " & 0
                    sSql2 += ",J304102 =  " & 0
                    sSql2 += ",J304103 =  " & 0
                    sSql2 += ",J304104 =  " & 0
                    sSql2 += ",J304105 =  " & 0
                    sSql2 += ",J304106 =  " & 0
                    sSql2 += ",J304107 =  " & 0
                    sSql2 += ",J304401 =  " & 0
                    sSql2 += ",J304402 =  " & 0
                    sSql2 += ",J304403 =  " & 0
                    sSql2 += ",J304404 =  " & 0
                    sSql2 += ",J304405 =  " & 0
                    sSql2 += ",J304406 =  " & 0
                    sSql2 += ",J304407 =  " & 0
                    sSql2 += ",J304501 =  " & 0
                    sSql2 += ",J304502 =  " & 0
                    sSql2 += ",J304503 =  " & 0
                    sSql2 += ",J304504 =  " & 0
                    sSql2 += ",J304505 =  " & 0
                    sSql2 += ",J304506 =  " & 0
                    sSql2 += ",J304507 =  " & 0
                    sSql2 += ",J334101 =  " & 0
                    sSql2 += ",J334102 =  " & 0
                    sSql2 += ",J334103 =  " & 0
                    sSql2 += ",J334104 =  " & 0
                    sSql2 += ",J334105 =  " & 0
                    sSql2 += ",J334106 =  " & 0
                    sSql2 += ",J334107 =  " & 0
                    sSql2 += ",J334501 =  " & 0
                    sSql2 += ",J334502 =  " & 0
                    sSql2 += ",J334503 =  " & 0
                    sSql2 += ",J334504 =  " & 0
                    sSql2 += ",J334505 =  " & 0
                    sSql2 += ",J334506 =  " & 0
                    sSql2 += ",J334507 =  " & 0
                    sSql2 += ",J364101 =  " & 0
                    sSql2 += ",J364102 =  " & 0
                    sSql2 += ",J364103 =  " & 0
                    sSql2 += ",J364104 =  " & 0
                    sSql2 += ",J364105 =  " & 0
                    sSql2 += ",J364106 =  " & 0
                    sSql2 += ",J364107 =  " & 0
                    sSql2 += ",J364501 =  " & 0
                    sSql2 += ",J364502 =  " & 0
                    sSql2 += ",J364503 =  " & 0
                    sSql2 += ",J364504 =  " & 0
                    sSql2 += ",J364505 =  " & 0
                    sSql2 += ",J364506 =  " & 0
                    sSql2 += ",J364507 =  " & 0
                    ' The J4 block mirrors the J3 block: J40010x to J40040x and J40400x become
                    ' empty strings.
                    sSql2 += ",J400101 =  " & "''"
                    sSql2 += ",J400102 =  " & "''"
                    sSql2 += ",J400103 =  " & "''"
                    sSql2 += ",J400104 =  " & "''"
                    sSql2 += ",J400105 =  " & "''"
                    sSql2 += ",J400106 =  " & "''"
                    sSql2 += ",J400107 =  " & "''"
                    sSql2 += ",J400201 =  " & "''"
                    sSql2 += ",J400202 =  " & "''"
                    sSql2 += ",J400203 =  " & "''"
                    sSql2 += ",J400204 =  " & "''"
                    sSql2 += ",J400205 =  " & "''"
                    sSql2 += ",J400206 =  " & "''"
                    sSql2 += ",J400207 =  " & "''"
                    sSql2 += ",J400301 =  " & "''"
                    sSql2 += ",J400302 =  " & "''"
                    sSql2 += ",J400303 =  " & "''"
                    sSql2 += ",J400304 =  " & "''"
                    sSql2 += ",J400305 =  " & "''"
                    sSql2 += ",J400306 =  " & "''"
                    sSql2 += ",J400307 =  " & "''"
                    sSql2 += ",J400401 =  " & "''"
                    sSql2 += ",J400402 =  " & "''"
                    sSql2 += ",J400403 =  " & "''"
                    sSql2 += ",J400404 =  " & "''"
                    sSql2 += ",J400405 =  " & "''"
                    sSql2 += ",J400406 =  " & "''"
                    sSql2 += ",J400407 =  " & "''"
                    sSql2 += ",J404001 =  " & "''"
                    sSql2 += ",J404002 =  " & "''"
                    sSql2 += ",J404003 =  " & "''"
                    sSql2 += ",J404004 =  " & "''"
                    sSql2 += ",J404005 =  " & "''"
                    sSql2 += ",J404006 =  " & "''"
                    sSql2 += ",J404007 =  " & "''"
                    ' J40410x through J46450x are set to 0, matching J30410x through J36450x
                    ' above, group for group.
                    sSql2 += ",J404101 =  " & 0
                    sSql2 += ",J404102 =  " & 0
                    sSql2 += ",J404103 =  " & 0
                    sSql2 += ",J404104 =  " & 0
                    sSql2 += ",J404105 =  " & 0
                    sSql2 += ",J404106 =  " & 0
                    sSql2 += ",J404107 =  " & 0
                    sSql2 += ",J404401 =  " & 0
                    sSql2 += ",J404402 =  " & 0
                    sSql2 += ",J404403 =  " & 0
                    sSql2 += ",J404404 =  " & 0
                    sSql2 += ",J404405 =  " & 0
                    sSql2 += ",J404406 =  " & 0
                    sSql2 += ",J404407 =  " & 0
                    sSql2 += ",J404501 =  " & 0
                    sSql2 += ",J404502 =  " & 0
                    sSql2 += ",J404503 =  " & 0
                    sSql2 += ",J404504 =  " & 0
                    sSql2 += ",J404505 =  " & 0
                    sSql2 += ",J404506 =  " & 0
                    sSql2 += ",J404507 =  " & 0
                    sSql2 += ",J434101 =  " & 0
                    sSql2 += ",J434102 =  " & 0
                    sSql2 += ",J434103 =  " & 0
                    sSql2 += ",J434104 =  " & 0
                    sSql2 += ",J434105 =  " & 0
                    sSql2 += ",J434106 =  " & 0
                    sSql2 += ",J434107 =  " & 0
                    sSql2 += ",J434501 =  " & 0
                    sSql2 += ",J434502 =  " & 0
                    sSql2 += ",J434503 =  " & 0
                    sSql2 += ",J434504 =  " & 0
                    sSql2 += ",J434505 =  " & 0
                    sSql2 += ",J434506 =  " & 0
                    sSql2 += ",J434507 =  " & 0
                    sSql2 += ",J464101 =  " & 0
                    sSql2 += ",J464102 =  " & 0
                    sSql2 += ",J464103 =  " & 0
                    sSql2 += ",J464104 =  " & 0
                    sSql2 += ",J464105 =  " & 0
                    sSql2 += ",J464106 =  " & 0
                    sSql2 += ",J464107 =  " & 0
                    sSql2 += ",J464501 =  " & 0
                    sSql2 += ",J464502 =  " & 0
                    sSql2 += ",J464503 =  " & 0
                    sSql2 += ",J464504 =  " & 0
                    sSql2 += ",J464505 =  " & 0
                    sSql2 += ",J464506 =  " & 0
                    sSql2 += ",J464507 =  " & 0

                    ' PKSEQ from the current row limits the UPDATE to that one row, and the
                    ' trailing semicolon ends the statement.
                    sSql2 += " where PKSEQ = " & myreader("tb1_PKSEQ") & ";"
                    ' Each update runs as soon as it is built. Nothing in this method undoes rows
                    ' already updated if a later row fails.
                    db.ExecuteSql(sSql2)
                End While
            End If
            ' Reached only after every fetched row has been updated without an exception.
            flg = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so callers can see which routine failed and why.
            Throw New Exception("J060114更CL2 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The Nothing check skips disposal when
            ' ExecuteSql2 threw before any reader was assigned.
            If myreader IsNot Nothing Then
                myreader.Dispose()
            End If
        End Try
        ' Always True at this point, because every failure leaves through the Throw above.
        Return flg
    End Function
End Class
