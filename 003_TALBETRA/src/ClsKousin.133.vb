' Resets and then refills per-category columns of JISY07002A rows for the year in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Rows are chosen either by the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or by every HCD
' whose 保険者マスタ SEL flag is 1. Both methods build the same WHERE clause, read matching rows through
' db.ExecuteSql2, then send one UPDATE per row through db.ExecuteSql, keyed by PKSEQ. J06005更42
' blanks and zeroes the columns for suffixes 01 to 09, while J06005更43 copies JISY07WK values into
' the suffix named by each work row's DIV, so running 更42 first leaves unmatched suffixes empty.
' Option Strict Off lets Object values from the reader be assigned to Integer and multiplied
' without casts.
Option Strict Off
Option Explicit On


Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Clears the J4001xx–J4004xx and J4040xx text columns to '' and the J4041xx, J4044xx and
    ''' J4045xx numeric columns to 0, for xx from 01 to 09, on every selected row. gikbn1 picks the
    ''' row set: 0 targets only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 targets every HCD of the same TCD flagged SEL =
    ''' 1 in 保険者マスタ, and any other value matches no rows yet still returns True.
    ''' </summary>
    Function J06005更42(ByVal gikbn1 As Integer) As Boolean
        Dim r06_data As OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strWHERE As String
        ' Stays False unless the loop completes; because the Catch rethrows, an error reaches the
        ' caller as an exception rather than as a False result.
        J06005更42 = False
        strSQL = "select "
        ' PKSEQ is the key each per-row UPDATE uses to address the row it read.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        '***2011/02/09***
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J400101 as tb1_J400101"
        strSQL = strSQL & ",tb1.J400102 as tb1_J400102"
        strSQL = strSQL & ",tb1.J400103 as tb1_J400103"
        strSQL = strSQL & ",tb1.J400104 as tb1_J400104"
        strSQL = strSQL & ",tb1.J400105 as tb1_J400105"
        strSQL = strSQL & ",tb1.J400106 as tb1_J400106"
        strSQL = strSQL & ",tb1.J400107 as tb1_J400107"
        strSQL = strSQL & ",tb1.J400108 as tb1_J400108"
        strSQL = strSQL & ",tb1.J400109 as tb1_J400109"
        strSQL = strSQL & ",tb1.J400201 as tb1_J400201"
        strSQL = strSQL & ",tb1.J400202 as tb1_J400202"
        strSQL = strSQL & ",tb1.J400203 as tb1_J400203"
        strSQL = strSQL & ",tb1.J400204 as tb1_J400204"
        strSQL = strSQL & ",tb1.J400205 as tb1_J400205"
        strSQL = strSQL & ",tb1.J400206 as tb1_J400206"
        strSQL = strSQL & ",tb1.J400207 as tb1_J400207"
        strSQL = strSQL & ",tb1.J400208 as tb1_J400208"
        strSQL = strSQL & ",tb1.J400209 as tb1_J400209"
        strSQL = strSQL & ",tb1.J400301 as tb1_J400301"
        strSQL = strSQL & ",tb1.J400302 as tb1_J400302"
        strSQL = strSQL & ",tb1.J400303 as tb1_J400303"
        strSQL = strSQL & ",tb1.J400304 as tb1_J400304"
        strSQL = strSQL & ",tb1.J400305 as tb1_J400305"
        strSQL = strSQL & ",tb1.J400306 as tb1_J400306"
        strSQL = strSQL & ",tb1.J400307 as tb1_J400307"
        strSQL = strSQL & ",tb1.J400308 as tb1_J400308"
        strSQL = strSQL & ",tb1.J400309 as tb1_J400309"
        strSQL = strSQL & ",tb1.J400401 as tb1_J400401"
        strSQL = strSQL & ",tb1.J400402 as tb1_J400402"
        strSQL = strSQL & ",tb1.J400403 as tb1_J400403"
        strSQL = strSQL & ",tb1.J400404 as tb1_J400404"
        strSQL = strSQL & ",tb1.J400405 as tb1_J400405"
        strSQL = strSQL & ",tb1.J400406 as tb1_J400406"
        strSQL = strSQL & ",tb1.J400407 as tb1_J400407"
        strSQL = strSQL & ",tb1.J400408 as tb1_J400408"
        strSQL = strSQL & ",tb1.J400409 as tb1_J400409"
        '***2011/02/09***
        strSQL = strSQL & ",tb1.J404001 as tb1_J404001"
        strSQL = strSQL & ",tb1.J404002 as tb1_J404002"
        strSQL = strSQL & ",tb1.J404003 as tb1_J404003"
        strSQL = strSQL & ",tb1.J404004 as tb1_J404004"
        strSQL = strSQL & ",tb1.J404005 as tb1_J404005"
        strSQL = strSQL & ",tb1.J404006 as tb1_J404006"
        strSQL = strSQL & ",tb1.J404007 as tb1_J404007"
        strSQL = strSQL & ",tb1.J404008 as tb1_J404008"
        strSQL = strSQL & ",tb1.J404009 as tb1_J404009"
        strSQL = strSQL & ",tb1.J404101 as tb1_J404101"
        strSQL = strSQL & ",tb1.J404102 as tb1_J404102"
        strSQL = strSQL & ",tb1.J404103 as tb1_J404103"
        strSQL = strSQL & ",tb1.J404104 as tb1_J404104"
        strSQL = strSQL & ",tb1.J404105 as tb1_J404105"
        strSQL = strSQL & ",tb1.J404106 as tb1_J404106"
        strSQL = strSQL & ",tb1.J404107 as tb1_J404107"
        strSQL = strSQL & ",tb1.J404108 as tb1_J404108"
        strSQL = strSQL & ",tb1.J404109 as tb1_J404109"
        strSQL = strSQL & ",tb1.J404401 as tb1_J404401"
        strSQL = strSQL & ",tb1.J404402 as tb1_J404402"
        strSQL = strSQL & ",tb1.J404403 as tb1_J404403"
        strSQL = strSQL & ",tb1.J404404 as tb1_J404404"
        strSQL = strSQL & ",tb1.J404405 as tb1_J404405"
        strSQL = strSQL & ",tb1.J404406 as tb1_J404406"
        strSQL = strSQL & ",tb1.J404407 as tb1_J404407"
        strSQL = strSQL & ",tb1.J404408 as tb1_J404408"
        strSQL = strSQL & ",tb1.J404409 as tb1_J404409"
        strSQL = strSQL & ",tb1.J404501 as tb1_J404501"
        strSQL = strSQL & ",tb1.J404502 as tb1_J404502"
        strSQL = strSQL & ",tb1.J404503 as tb1_J404503"
        strSQL = strSQL & ",tb1.J404504 as tb1_J404504"
        strSQL = strSQL & ",tb1.J404505 as tb1_J404505"
        strSQL = strSQL & ",tb1.J404506 as tb1_J404506"
        strSQL = strSQL & ",tb1.J404507 as tb1_J404507"
        strSQL = strSQL & ",tb1.J404508 as tb1_J404508"
        strSQL = strSQL & ",tb1.J404509 as tb1_J404509"
        '***2011/02/09***
        strSQL = strSQL & " from JISY07002A as tb1"
        ' NENDO is compared as a quoted string literal, while TCD and HCD are inserted unquoted as
        ' numbers.
        strWHERE = "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strWHERE = strWHERE & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is embedded as a literal, so each branch carries a constant test such as "1 = 0".
        ' With gikbn1 = 0 the first branch reduces to tb1.HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the second is
        ' false; with gikbn1 = 1 only the 保険者マスタ branch can hold.
        strWHERE = strWHERE & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or"
        ' The scalar subquery fetches SEL for the row's own TCD and HCD. If no master row exists
        ' it yields NULL, the comparison with 1 is not true, and the row is skipped even when
        ' gikbn1 is 1.
        strWHERE = strWHERE & " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)) "
        strSQL = strSQL & strWHERE
        Try
            ' The reader returned here stays open and is read row by row while the loop sends its
            ' updates through db.ExecuteSql.
            r06_data = db.ExecuteSql2(strSQL)
            Dim upSQL As String
            ' With no matching rows the loop is skipped and the method still returns True.
            If r06_data.HasRows Then
                Do While r06_data.Read
                    ' A fresh statement is built for each row. Text columns get empty strings and
                    ' numeric columns get 0, matching the kinds of values J06005更43 later writes
                    ' into the same columns.
                    upSQL = "UPDATE JISY07002A SET "
                    upSQL = upSQL & " J400101 = ''"
                    upSQL = upSQL & ",J400102 = ''"
                    upSQL = upSQL & ",J400103 = ''"
                    upSQL = upSQL & ",J400104 = ''"
                    upSQL = upSQL & ",J400105 = ''"
                    upSQL = upSQL & ",J400106 = ''"
                    upSQL = upSQL & ",J400107 = ''"
                    upSQL = upSQL & ",J400108 = ''"
                    upSQL = upSQL & ",J400109 = ''"
                    upSQL = upSQL & ",J400201 = ''"
                    upSQL = upSQL & ",J400202 = ''"
                    upSQL = upSQL & ",J400203 = ''"
                    upSQL = upSQL & ",J400204 = ''"
                    upSQL = upSQL & ",J400205 = ''"
                    upSQL = upSQL & ",J400206 = ''"
                    upSQL = upSQL & ",J400207 = ''"
                    upSQL = upSQL & ",J400208 = ''"
                    upSQL = upSQL & ",J400209 = ''"
                    upSQL = upSQL & ",J400301 = ''"
                    upSQL = upSQL & ",J400302 = ''"
                    upSQL = upSQL & ",J400303 = ''"
                    upSQL = upSQL & ",J400304 = ''"
                    upSQL = upSQL & ",J400305 = ''"
                    upSQL = upSQL & ",J400306 = ''"
                    upSQL = upSQL & ",J400307 = ''"
                    upSQL = upSQL & ",J400308 = ''"
                    upSQL = upSQL & ",J400309 = ''"
                    upSQL = upSQL & ",J400401 = ''"
                    upSQL = upSQL & ",J400402 = ''"
                    upSQL = upSQL & ",J400403 = ''"
                    upSQL = upSQL & ",J400404 = ''"
                    upSQL = upSQL & ",J400405 = ''"
                    upSQL = upSQL & ",J400406 = ''"
                    upSQL = upSQL & ",J400407 = ''"
                    upSQL = upSQL & ",J400408 = ''"
                    upSQL = upSQL & ",J400409 = ''"
                    upSQL = upSQL & ",J404001 = ''"
                    upSQL = upSQL & ",J404002 = ''"
                    upSQL = upSQL & ",J404003 = ''"
                    upSQL = upSQL & ",J404004 = ''"
                    upSQL = upSQL & ",J404005 = ''"
                    upSQL = upSQL & ",J404006 = ''"
                    upSQL = upSQL & ",J404007 = ''"
                    upSQL = upSQL & ",J404008 = ''"
                    upSQL = upSQL & ",J404009 = ''"
                    ' Concatenating the integer 0 yields unquoted text, so the SQL reads "J404101
                    ' =  0" rather than a string literal.
                    upSQL = upSQL & ",J404101 =  " & 0
                    upSQL = upSQL & ",J404102 =  " & 0
                    upSQL = upSQL & ",J404103 =  " & 0
                    upSQL = upSQL & ",J404104 =  " & 0
                    upSQL = upSQL & ",J404105 =  " & 0
                    upSQL = upSQL & ",J404106 =  " & 0
                    upSQL = upSQL & ",J404107 =  " & 0
                    upSQL = upSQL & ",J404108 =  " & 0
                    upSQL = upSQL & ",J404109 =  " & 0
                    upSQL = upSQL & ",J404401 =  " & 0
                    upSQL = upSQL & ",J404402 =  " & 0
                    upSQL = upSQL & ",J404403 =  " & 0
                    upSQL = upSQL & ",J404404 =  " & 0
                    upSQL = upSQL & ",J404405 =  " & 0
                    upSQL = upSQL & ",J404406 =  " & 0
                    upSQL = upSQL & ",J404407 =  " & 0
                    upSQL = upSQL & ",J404408 =  " & 0
                    upSQL = upSQL & ",J404409 =  " & 0
                    upSQL = upSQL & ",J404501 =  " & 0
                    upSQL = upSQL & ",J404502 =  " & 0
                    upSQL = upSQL & ",J404503 =  " & 0
                    upSQL = upSQL & ",J404504 =  " & 0
                    upSQL = upSQL & ",J404505 =  " & 0
                    upSQL = upSQL & ",J404506 =  " & 0
                    upSQL = upSQL & ",J404507 =  " & 0
                    upSQL = upSQL & ",J404508 =  " & 0
                    upSQL = upSQL & ",J404509 =  " & 0
                    ' Addressing by PKSEQ touches only the row just read, not everything the WHERE
                    ' clause matched; the semicolon becomes part of the text passed to ExecuteSql.
                    upSQL += " where PKSEQ = " & r06_data("tb1_PKSEQ") & ";"
                    db.ExecuteSql(upSQL)
                Loop
            End If
            J06005更42 = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original error as InnerException. Rows
            ' updated before the failure are not rolled back by this method.
            Throw New Exception("J06005更42 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the Nothing check covers an exception thrown
            ' before ExecuteSql2 returned a reader.
            If r06_data IsNot Nothing Then r06_data.Dispose()
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' For each JISY07002A row matching the same filter as J06005更42, joins JISY07WK on NENDO, TCD
    ''' and HCD and writes the work row's values into the column group whose two-digit suffix is
    ''' that work row's DIV. A tb1 row with several work rows of different DIV gets one UPDATE per
    ''' work row, each filling a different suffix. Work rows sharing a DIV overwrite each other, and
    ''' the last one read wins, since the query has no ORDER BY.
    ''' </summary>
    Function J06005更43(gikbn1 As Integer) As Boolean
        Dim r06_data As OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strWHERE As String
        J06005更43 = False
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        '***2011/02/09***
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J400101 as tb1_J400101"
        strSQL = strSQL & ",tb1.J400102 as tb1_J400102"
        strSQL = strSQL & ",tb1.J400103 as tb1_J400103"
        strSQL = strSQL & ",tb1.J400104 as tb1_J400104"
        strSQL = strSQL & ",tb1.J400105 as tb1_J400105"
        strSQL = strSQL & ",tb1.J400106 as tb1_J400106"
        strSQL = strSQL & ",tb1.J400107 as tb1_J400107"
        strSQL = strSQL & ",tb1.J400108 as tb1_J400108"
        strSQL = strSQL & ",tb1.J400109 as tb1_J400109"
        strSQL = strSQL & ",tb1.J400201 as tb1_J400201"
        strSQL = strSQL & ",tb1.J400202 as tb1_J400202"
        strSQL = strSQL & ",tb1.J400203 as tb1_J400203"
        strSQL = strSQL & ",tb1.J400204 as tb1_J400204"
        strSQL = strSQL & ",tb1.J400205 as tb1_J400205"
        strSQL = strSQL & ",tb1.J400206 as tb1_J400206"
        strSQL = strSQL & ",tb1.J400207 as tb1_J400207"
        strSQL = strSQL & ",tb1.J400208 as tb1_J400208"
        strSQL = strSQL & ",tb1.J400209 as tb1_J400209"
        strSQL = strSQL & ",tb1.J400301 as tb1_J400301"
        strSQL = strSQL & ",tb1.J400302 as tb1_J400302"
        strSQL = strSQL & ",tb1.J400303 as tb1_J400303"
        strSQL = strSQL & ",tb1.J400304 as tb1_J400304"
        strSQL = strSQL & ",tb1.J400305 as tb1_J400305"
        strSQL = strSQL & ",tb1.J400306 as tb1_J400306"
        strSQL = strSQL & ",tb1.J400307 as tb1_J400307"
        strSQL = strSQL & ",tb1.J400308 as tb1_J400308"
        strSQL = strSQL & ",tb1.J400309 as tb1_J400309"
        strSQL = strSQL & ",tb1.J400401 as tb1_J400401"
        strSQL = strSQL & ",tb1.J400402 as tb1_J400402"
        strSQL = strSQL & ",tb1.J400403 as tb1_J400403"
        strSQL = strSQL & ",tb1.J400404 as tb1_J400404"
        strSQL = strSQL & ",tb1.J400405 as tb1_J400405"
        strSQL = strSQL & ",tb1.J400406 as tb1_J400406"
        strSQL = strSQL & ",tb1.J400407 as tb1_J400407"
        strSQL = strSQL & ",tb1.J400408 as tb1_J400408"
        strSQL = strSQL & ",tb1.J400409 as tb1_J400409"
        '***2011/02/09***
        strSQL = strSQL & ",tb1.J404001 as tb1_J404001"
        strSQL = strSQL & ",tb1.J404002 as tb1_J404002"
        strSQL = strSQL & ",tb1.J404003 as tb1_J404003"
        strSQL = strSQL & ",tb1.J404004 as tb1_J404004"
        strSQL = strSQL & ",tb1.J404005 as tb1_J404005"
        strSQL = strSQL & ",tb1.J404006 as tb1_J404006"
        strSQL = strSQL & ",tb1.J404007 as tb1_J404007"
        strSQL = strSQL & ",tb1.J404008 as tb1_J404008"
        strSQL = strSQL & ",tb1.J404009 as tb1_J404009"
        strSQL = strSQL & ",tb1.J404101 as tb1_J404101"
        strSQL = strSQL & ",tb1.J404102 as tb1_J404102"
        strSQL = strSQL & ",tb1.J404103 as tb1_J404103"
        strSQL = strSQL & ",tb1.J404104 as tb1_J404104"
        strSQL = strSQL & ",tb1.J404105 as tb1_J404105"
        strSQL = strSQL & ",tb1.J404106 as tb1_J404106"
        strSQL = strSQL & ",tb1.J404107 as tb1_J404107"
        strSQL = strSQL & ",tb1.J404108 as tb1_J404108"
        strSQL = strSQL & ",tb1.J404109 as tb1_J404109"
        strSQL = strSQL & ",tb1.J404401 as tb1_J404401"
        strSQL = strSQL & ",tb1.J404402 as tb1_J404402"
        strSQL = strSQL & ",tb1.J404403 as tb1_J404403"
        strSQL = strSQL & ",tb1.J404404 as tb1_J404404"
        strSQL = strSQL & ",tb1.J404405 as tb1_J404405"
        strSQL = strSQL & ",tb1.J404406 as tb1_J404406"
        strSQL = strSQL & ",tb1.J404407 as tb1_J404407"
        strSQL = strSQL & ",tb1.J404408 as tb1_J404408"
        strSQL = strSQL & ",tb1.J404409 as tb1_J404409"
        strSQL = strSQL & ",tb1.J404501 as tb1_J404501"
        strSQL = strSQL & ",tb1.J404502 as tb1_J404502"
        strSQL = strSQL & ",tb1.J404503 as tb1_J404503"
        strSQL = strSQL & ",tb1.J404504 as tb1_J404504"
        strSQL = strSQL & ",tb1.J404505 as tb1_J404505"
        strSQL = strSQL & ",tb1.J404506 as tb1_J404506"
        strSQL = strSQL & ",tb1.J404507 as tb1_J404507"
        strSQL = strSQL & ",tb1.J404508 as tb1_J404508"
        strSQL = strSQL & ",tb1.J404509 as tb1_J404509"
        '***2011/02/09***
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & " from JISY07002A as tb1"
        ' Because this is an inner join, tb1 rows with no JISY07WK row for the same NENDO, TCD and
        ' HCD are not updated and keep whatever values they already held.
        strSQL = strSQL & " inner join JISY07WK as tb2 on " & "tb1.NENDO = " & " tb2.NENDO" & " and " & "tb1.TCD = " & " tb2.TCD" & " and " & "tb1.HCD = " & " tb2.HCD"
        strWHERE = "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strWHERE = strWHERE & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strWHERE = strWHERE & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or"
        strWHERE = strWHERE & " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)) "
        ' Restates the ON conditions, which leaves the result unchanged. DIV <= 9 keeps the
        ' formatted suffix within the 01–09 columns this file names; a DIV of 10 would produce a
        ' name such as J400110.
        strWHERE = strWHERE & "and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb2.DIV" & " <= 9"
        strSQL = strSQL & strWHERE
        Try
            r06_data = db.ExecuteSql2(strSQL)
            Dim upSQL As String
            Dim div As Integer
            If r06_data.HasRows Then
                Do While r06_data.Read
                    ' A NULL DIV never reaches this line, because DIV <= 9 is not true for NULL;
                    ' other values convert implicitly to Integer under Option Strict Off.
                    div = r06_data("tb2_DIV")
                    upSQL = "UPDATE JISY07002A SET "
                    ' ToString("d2") pads the DIV, so DIV 3 targets J400103. Appending "" turns a
                    ' DBNull text field into an empty string, and Replace doubles each single
                    ' quote, so A'B is sent as 'A''B' and stored as A'B.
                    upSQL += " J4001" & div.ToString("d2") & "='" + Replace(r06_data("tb2_J0001") & "", "'", "''") + "'"
                    upSQL += ",J4002" & div.ToString("d2") & "='" + Replace(r06_data("tb2_J0002") & "", "'", "''") + "'"
                    upSQL += ",J4003" & div.ToString("d2") & "='" + Replace(r06_data("tb2_J0003") & "", "'", "''") + "'"
                    upSQL += ",J4004" & div.ToString("d2") & "='" + Replace(r06_data("tb2_J0004") & "", "'", "''") + "'"
                    upSQL += ",J4040" & div.ToString("d2") & "='" + Replace(r06_data("tb2_J0040") & "", "'", "''") + "'"
                    ' J0041 and J0044 are written unquoted as numbers. A NULL in either leaves
                    ' nothing usable for this assignment or the product below, so an exception
                    ' results and the Catch wraps it.
                    upSQL = upSQL & ",J4041" & div.ToString("d2") & "=" & r06_data("tb2_J0041")
                    upSQL = upSQL & ",J4044" & div.ToString("d2") & "=" & r06_data("tb2_J0044")
                    '50×JISY07002Aの３－４合計金額列に出力される値を算出して指定の項目に更新
                    upSQL = upSQL & ",J4045" & div.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(r06_data("tb2_J0041") * r06_data("tb2_J0044"), 0, 1))
                    ' Each work row sends its own statement against the same PKSEQ, so one tb1 row
                    ' may be updated several times in a single call.
                    upSQL += " where PKSEQ = " & r06_data("tb1_PKSEQ") & ";"
                    db.ExecuteSql(upSQL)
                Loop
            End If
            ' Reached only after every joined row has been written; an empty join also returns
            ' True.
            J06005更43 = True
        Catch ex As Exception
            ' Uses the same wrapping as J06005更42, with this method's name as the prefix so the
            ' failing step shows in the message.
            Throw New Exception("J06005更43 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop finished or threw.
            If r06_data IsNot Nothing Then r06_data.Dispose()
        End Try

        ' The return value is already set above; this line only leaves the function.
        Exit Function

    End Function

End Class
