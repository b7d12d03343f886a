' Three ClsKousin routines that each read rows through db.ExecuteSql2 into an OdbcDataReader and,
' for every row read, build one UPDATE statement and run it through db.ExecuteSql while the reader
' is still open. J06006更CL2 resets a fixed set of JISY07002B columns to empty strings or zero, and
' J0600B更 recomputes five JISY07001C columns from sums and a difference of other columns. Both
' select rows with the same filter, built from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1
' argument. J06006更ST renumbers DIV across all of JISY07WK, counting from 1 within each HCD in
' sort order. Each routine returns True or throws an exception that wraps the original and is
' prefixed with the routine's name, and each disposes its reader in Finally.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '削除計算Ｌ２_29
    Public Function J06006更CL2(gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before anything failed.
        Dim dr As OdbcDataReader = Nothing
        Dim blnReturn As Boolean = False
        Dim strSQL As String

        ''SQL作成
        strSQL = "select "
        ' The loop reads only PKSEQ from these columns, because each UPDATE targets one row by
        ' that key.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The selected data columns come in families: J3001–J3004, J3040, J3041, J3044, J3045 and
        ' the matching J400/J404 families, each with suffixes 01 to 09. The UPDATE below clears
        ' the same set of columns.
        strSQL &= ",tb1.J300101 as tb1_J300101"
        strSQL &= ",tb1.J300102 as tb1_J300102"
        strSQL &= ",tb1.J300103 as tb1_J300103"
        strSQL &= ",tb1.J300104 as tb1_J300104"
        strSQL &= ",tb1.J300105 as tb1_J300105"
        strSQL &= ",tb1.J300106 as tb1_J300106"
        strSQL &= ",tb1.J300107 as tb1_J300107"
        strSQL &= ",tb1.J300108 as tb1_J300108"
        strSQL &= ",tb1.J300109 as tb1_J300109"
        strSQL &= ",tb1.J300201 as tb1_J300201"
        strSQL &= ",tb1.J300202 as tb1_J300202"
        strSQL &= ",tb1.J300203 as tb1_J300203"
        strSQL &= ",tb1.J300204 as tb1_J300204"
        strSQL &= ",tb1.J300205 as tb1_J300205"
        strSQL &= ",tb1.J300206 as tb1_J300206"
        strSQL &= ",tb1.J300207 as tb1_J300207"
        strSQL &= ",tb1.J300208 as tb1_J300208"
        strSQL &= ",tb1.J300209 as tb1_J300209"
        strSQL &= ",tb1.J300301 as tb1_J300301"
        strSQL &= ",tb1.J300302 as tb1_J300302"
        strSQL &= ",tb1.J300303 as tb1_J300303"
        strSQL &= ",tb1.J300304 as tb1_J300304"
        strSQL &= ",tb1.J300305 as tb1_J300305"
        strSQL &= ",tb1.J300306 as tb1_J300306"
        strSQL &= ",tb1.J300307 as tb1_J300307"
        strSQL &= ",tb1.J300308 as tb1_J300308"
        strSQL &= ",tb1.J300309 as tb1_J300309"
        strSQL &= ",tb1.J300401 as tb1_J300401"
        strSQL &= ",tb1.J300402 as tb1_J300402"
        strSQL &= ",tb1.J300403 as tb1_J300403"
        strSQL &= ",tb1.J300404 as tb1_J300404"
        strSQL &= ",tb1.J300405 as tb1_J300405"
        strSQL &= ",tb1.J300406 as tb1_J300406"
        strSQL &= ",tb1.J300407 as tb1_J300407"
        strSQL &= ",tb1.J300408 as tb1_J300408"
        strSQL &= ",tb1.J300409 as tb1_J300409"
        strSQL &= ",tb1.J304001 as tb1_J304001"
        strSQL &= ",tb1.J304002 as tb1_J304002"
        strSQL &= ",tb1.J304003 as tb1_J304003"
        strSQL &= ",tb1.J304004 as tb1_J304004"
        strSQL &= ",tb1.J304005 as tb1_J304005"
        strSQL &= ",tb1.J304006 as tb1_J304006"
        strSQL &= ",tb1.J304007 as tb1_J304007"
        strSQL &= ",tb1.J304008 as tb1_J304008"
        strSQL &= ",tb1.J304009 as tb1_J304009"
        strSQL &= ",tb1.J304101 as tb1_J304101"
        strSQL &= ",tb1.J304102 as tb1_J304102"
        strSQL &= ",tb1.J304103 as tb1_J304103"
        strSQL &= ",tb1.J304104 as tb1_J304104"
        strSQL &= ",tb1.J304105 as tb1_J304105"
        strSQL &= ",tb1.J304106 as tb1_J304106"
        strSQL &= ",tb1.J304107 as tb1_J304107"
        strSQL &= ",tb1.J304108 as tb1_J304108"
        strSQL &= ",tb1.J304109 as tb1_J304109"
        strSQL &= ",tb1.J304401 as tb1_J304401"
        strSQL &= ",tb1.J304402 as tb1_J304402"
        strSQL &= ",tb1.J304403 as tb1_J304403"
        strSQL &= ",tb1.J304404 as tb1_J304404"
        strSQL &= ",tb1.J304405 as tb1_J304405"
        strSQL &= ",tb1.J304406 as tb1_J304406"
        strSQL &= ",tb1.J304407 as tb1_J304407"
        strSQL &= ",tb1.J304408 as tb1_J304408"
        strSQL &= ",tb1.J304409 as tb1_J304409"
        strSQL &= ",tb1.J304501 as tb1_J304501"
        strSQL &= ",tb1.J304502 as tb1_J304502"
        strSQL &= ",tb1.J304503 as tb1_J304503"
        strSQL &= ",tb1.J304504 as tb1_J304504"
        strSQL &= ",tb1.J304505 as tb1_J304505"
        strSQL &= ",tb1.J304506 as tb1_J304506"
        strSQL &= ",tb1.J304507 as tb1_J304507"
        strSQL &= ",tb1.J304508 as tb1_J304508"
        strSQL &= ",tb1.J304509 as tb1_J304509"
        strSQL &= ",tb1.J400101 as tb1_J400101"
        strSQL &= ",tb1.J400102 as tb1_J400102"
        strSQL &= ",tb1.J400103 as tb1_J400103"
        strSQL &= ",tb1.J400104 as tb1_J400104"
        strSQL &= ",tb1.J400105 as tb1_J400105"
        strSQL &= ",tb1.J400106 as tb1_J400106"
        strSQL &= ",tb1.J400107 as tb1_J400107"
        strSQL &= ",tb1.J400108 as tb1_J400108"
        strSQL &= ",tb1.J400109 as tb1_J400109"
        strSQL &= ",tb1.J400201 as tb1_J400201"
        strSQL &= ",tb1.J400202 as tb1_J400202"
        strSQL &= ",tb1.J400203 as tb1_J400203"
        strSQL &= ",tb1.J400204 as tb1_J400204"
        strSQL &= ",tb1.J400205 as tb1_J400205"
        strSQL &= ",tb1.J400206 as tb1_J400206"
        strSQL &= ",tb1.J400207 as tb1_J400207"
        strSQL &= ",tb1.J400208 as tb1_J400208"
        strSQL &= ",tb1.J400209 as tb1_J400209"
        strSQL &= ",tb1.J400301 as tb1_J400301"
        strSQL &= ",tb1.J400302 as tb1_J400302"
        strSQL &= ",tb1.J400303 as tb1_J400303"
        strSQL &= ",tb1.J400304 as tb1_J400304"
        strSQL &= ",tb1.J400305 as tb1_J400305"
        strSQL &= ",tb1.J400306 as tb1_J400306"
        strSQL &= ",tb1.J400307 as tb1_J400307"
        strSQL &= ",tb1.J400308 as tb1_J400308"
        strSQL &= ",tb1.J400309 as tb1_J400309"
        strSQL &= ",tb1.J400401 as tb1_J400401"
        strSQL &= ",tb1.J400402 as tb1_J400402"
        strSQL &= ",tb1.J400403 as tb1_J400403"
        strSQL &= ",tb1.J400404 as tb1_J400404"
        strSQL &= ",tb1.J400405 as tb1_J400405"
        strSQL &= ",tb1.J400406 as tb1_J400406"
        strSQL &= ",tb1.J400407 as tb1_J400407"
        strSQL &= ",tb1.J400408 as tb1_J400408"
        strSQL &= ",tb1.J400409 as tb1_J400409"
        strSQL &= ",tb1.J404001 as tb1_J404001"
        strSQL &= ",tb1.J404002 as tb1_J404002"
        strSQL &= ",tb1.J404003 as tb1_J404003"
        strSQL &= ",tb1.J404004 as tb1_J404004"
        strSQL &= ",tb1.J404005 as tb1_J404005"
        strSQL &= ",tb1.J404006 as tb1_J404006"
        strSQL &= ",tb1.J404007 as tb1_J404007"
        strSQL &= ",tb1.J404008 as tb1_J404008"
        strSQL &= ",tb1.J404009 as tb1_J404009"
        strSQL &= ",tb1.J404101 as tb1_J404101"
        strSQL &= ",tb1.J404102 as tb1_J404102"
        strSQL &= ",tb1.J404103 as tb1_J404103"
        strSQL &= ",tb1.J404104 as tb1_J404104"
        strSQL &= ",tb1.J404105 as tb1_J404105"
        strSQL &= ",tb1.J404106 as tb1_J404106"
        strSQL &= ",tb1.J404107 as tb1_J404107"
        strSQL &= ",tb1.J404108 as tb1_J404108"
        strSQL &= ",tb1.J404109 as tb1_J404109"
        strSQL &= ",tb1.J404401 as tb1_J404401"
        strSQL &= ",tb1.J404402 as tb1_J404402"
        strSQL &= ",tb1.J404403 as tb1_J404403"
        strSQL &= ",tb1.J404404 as tb1_J404404"
        strSQL &= ",tb1.J404405 as tb1_J404405"
        strSQL &= ",tb1.J404406 as tb1_J404406"
        strSQL &= ",tb1.J404407 as tb1_J404407"
        strSQL &= ",tb1.J404408 as tb1_J404408"
        strSQL &= ",tb1.J404409 as tb1_J404409"
        strSQL &= ",tb1.J404501 as tb1_J404501"
        strSQL &= ",tb1.J404502 as tb1_J404502"
        strSQL &= ",tb1.J404503 as tb1_J404503"
        strSQL &= ",tb1.J404504 as tb1_J404504"
        strSQL &= ",tb1.J404505 as tb1_J404505"
        strSQL &= ",tb1.J404506 as tb1_J404506"
        strSQL &= ",tb1.J404507 as tb1_J404507"
        strSQL &= ",tb1.J404508 as tb1_J404508"
        strSQL &= ",tb1.J404509 as tb1_J404509"

        ' The filter must match the one in J0600B更 so that both routines act on the same kind of
        ' selection.
        strSQL &= " from JISY07002B as tb1"
        ' NENDO is compared as a quoted string and TCD/HCD as bare numbers. gikbn1 picks the
        ' branch: 0 keeps only rows with HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps rows whose 保険者マスタ entry
        ' for the same TCD/HCD has SEL = 1. Any other value matches neither branch, so nothing is
        ' selected. For example, with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 the clause reduces to HCD =
        ' 12. With no master row the subquery yields NULL, so that row is dropped. The numeric
        ' literal 001 is just 1, which limits HCD to 1–299.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))" & " and  tb1.HCD between 001 and 299 "

        ' Any failure in the select, in reading or in a single UPDATE leaves the loop and goes to
        ' Catch. Rows already updated keep their new values, because this method starts no
        ' transaction of its own.
        Try
            ''データ取得SQL実行
            dr = db.ExecuteSql2(strSQL)

            ''更新SQL作成

            If dr.HasRows = True Then
                ' Builds and runs one UPDATE per row read, so the number of statements equals the
                ' number of selected rows.
                While dr.Read = True
                    '更新SQL作成
                    strSQL = "UPDATE JISY07002B SET "
                    ' These text-type families (J3001–J3004 and J3040) are cleared to an empty
                    ' string literal ''.
                    strSQL &= " J300101 = ''"
                    strSQL &= ",J300102 = ''"
                    strSQL &= ",J300103 = ''"
                    strSQL &= ",J300104 = ''"
                    strSQL &= ",J300105 = ''"
                    strSQL &= ",J300106 = ''"
                    strSQL &= ",J300107 = ''"
                    strSQL &= ",J300108 = ''"
                    strSQL &= ",J300109 = ''"
                    strSQL &= ",J300201 = ''"
                    strSQL &= ",J300202 = ''"
                    strSQL &= ",J300203 = ''"
                    strSQL &= ",J300204 = ''"
                    strSQL &= ",J300205 = ''"
                    strSQL &= ",J300206 = ''"
                    strSQL &= ",J300207 = ''"
                    strSQL &= ",J300208 = ''"
                    strSQL &= ",J300209 = ''"
                    strSQL &= ",J300301 = ''"
                    strSQL &= ",J300302 = ''"
                    strSQL &= ",J300303 = ''"
                    strSQL &= ",J300304 = ''"
                    strSQL &= ",J300305 = ''"
                    strSQL &= ",J300306 = ''"
                    strSQL &= ",J300307 = ''"
                    strSQL &= ",J300308 = ''"
                    strSQL &= ",J300309 = ''"
                    strSQL &= ",J300401 = ''"
                    strSQL &= ",J300402 = ''"
                    strSQL &= ",J300403 = ''"
                    strSQL &= ",J300404 = ''"
                    strSQL &= ",J300405 = ''"
                    strSQL &= ",J300406 = ''"
                    strSQL &= ",J300407 = ''"
                    strSQL &= ",J300408 = ''"
                    strSQL &= ",J300409 = ''"
                    strSQL &= ",J304001 = ''"
                    strSQL &= ",J304002 = ''"
                    strSQL &= ",J304003 = ''"
                    strSQL &= ",J304004 = ''"
                    strSQL &= ",J304005 = ''"
                    strSQL &= ",J304006 = ''"
                    strSQL &= ",J304007 = ''"
                    strSQL &= ",J304008 = ''"
                    strSQL &= ",J304009 = ''"
                    ' This family and the next two (J3041, J3044, J3045) are set to the number
                    ' zero. The concatenated integer 0 produces text such as "J304101 =  0", with
                    ' no quotes.
                    strSQL &= ",J304101 =  " & 0
                    strSQL &= ",J304102 =  " & 0
                    strSQL &= ",J304103 =  " & 0
                    strSQL &= ",J304104 =  " & 0
                    strSQL &= ",J304105 =  " & 0
                    strSQL &= ",J304106 =  " & 0
                    strSQL &= ",J304107 =  " & 0
                    strSQL &= ",J304108 =  " & 0
                    strSQL &= ",J304109 =  " & 0
                    strSQL &= ",J304401 =  " & 0
                    strSQL &= ",J304402 =  " & 0
                    strSQL &= ",J304403 =  " & 0
                    strSQL &= ",J304404 =  " & 0
                    strSQL &= ",J304405 =  " & 0
                    strSQL &= ",J304406 =  " & 0
                    strSQL &= ",J304407 =  " & 0
                    strSQL &= ",J304408 =  " & 0
                    strSQL &= ",J304409 =  " & 0
                    strSQL &= ",J304501 =  " & 0
                    strSQL &= ",J304502 =  " & 0
                    strSQL &= ",J304503 =  " & 0
                    strSQL &= ",J304504 =  " & 0
                    strSQL &= ",J304505 =  " & 0
                    strSQL &= ",J304506 =  " & 0
                    strSQL &= ",J304507 =  " & 0
                    strSQL &= ",J304508 =  " & 0
                    strSQL &= ",J304509 =  " & 0
                    ' The J400 block repeats the same pattern as the J300 block: the J4001–J4004
                    ' and J4040 families are set to ''.
                    strSQL &= ",J400101 = ''"
                    strSQL &= ",J400102 = ''"
                    strSQL &= ",J400103 = ''"
                    strSQL &= ",J400104 = ''"
                    strSQL &= ",J400105 = ''"
                    strSQL &= ",J400106 = ''"
                    strSQL &= ",J400107 = ''"
                    strSQL &= ",J400108 = ''"
                    strSQL &= ",J400109 = ''"
                    strSQL &= ",J400201 = ''"
                    strSQL &= ",J400202 = ''"
                    strSQL &= ",J400203 = ''"
                    strSQL &= ",J400204 = ''"
                    strSQL &= ",J400205 = ''"
                    strSQL &= ",J400206 = ''"
                    strSQL &= ",J400207 = ''"
                    strSQL &= ",J400208 = ''"
                    strSQL &= ",J400209 = ''"
                    strSQL &= ",J400301 = ''"
                    strSQL &= ",J400302 = ''"
                    strSQL &= ",J400303 = ''"
                    strSQL &= ",J400304 = ''"
                    strSQL &= ",J400305 = ''"
                    strSQL &= ",J400306 = ''"
                    strSQL &= ",J400307 = ''"
                    strSQL &= ",J400308 = ''"
                    strSQL &= ",J400309 = ''"
                    strSQL &= ",J400401 = ''"
                    strSQL &= ",J400402 = ''"
                    strSQL &= ",J400403 = ''"
                    strSQL &= ",J400404 = ''"
                    strSQL &= ",J400405 = ''"
                    strSQL &= ",J400406 = ''"
                    strSQL &= ",J400407 = ''"
                    strSQL &= ",J400408 = ''"
                    strSQL &= ",J400409 = ''"
                    strSQL &= ",J404001 = ''"
                    strSQL &= ",J404002 = ''"
                    strSQL &= ",J404003 = ''"
                    strSQL &= ",J404004 = ''"
                    strSQL &= ",J404005 = ''"
                    strSQL &= ",J404006 = ''"
                    strSQL &= ",J404007 = ''"
                    strSQL &= ",J404008 = ''"
                    strSQL &= ",J404009 = ''"
                    ' The J4041, J4044 and J4045 families are set to numeric 0, matching their
                    ' J304 counterparts above.
                    strSQL &= ",J404101 =  " & 0
                    strSQL &= ",J404102 =  " & 0
                    strSQL &= ",J404103 =  " & 0
                    strSQL &= ",J404104 =  " & 0
                    strSQL &= ",J404105 =  " & 0
                    strSQL &= ",J404106 =  " & 0
                    strSQL &= ",J404107 =  " & 0
                    strSQL &= ",J404108 =  " & 0
                    strSQL &= ",J404109 =  " & 0
                    strSQL &= ",J404401 =  " & 0
                    strSQL &= ",J404402 =  " & 0
                    strSQL &= ",J404403 =  " & 0
                    strSQL &= ",J404404 =  " & 0
                    strSQL &= ",J404405 =  " & 0
                    strSQL &= ",J404406 =  " & 0
                    strSQL &= ",J404407 =  " & 0
                    strSQL &= ",J404408 =  " & 0
                    strSQL &= ",J404409 =  " & 0
                    strSQL &= ",J404501 =  " & 0
                    strSQL &= ",J404502 =  " & 0
                    strSQL &= ",J404503 =  " & 0
                    strSQL &= ",J404504 =  " & 0
                    strSQL &= ",J404505 =  " & 0
                    strSQL &= ",J404506 =  " & 0
                    strSQL &= ",J404507 =  " & 0
                    strSQL &= ",J404508 =  " & 0
                    strSQL &= ",J404509 =  " & 0
                    ' PKSEQ is appended unquoted, so it has to be numeric for the statement to be
                    ' valid. The WHERE clause limits the change to exactly the row just read.
                    strSQL += (" where PKSEQ = " & dr("tb1_PKSEQ") & ";")

                    ' Runs through db while dr is still positioned on the current row, so db must
                    ' accept a command while a reader is open.
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' Also reached when the select returns no rows, so an empty selection still reports
            ' True.
            blnReturn = True
        Catch ex As Exception
            ' The original exception stays available as InnerException, and the message prefix
            ' names the routine that failed.
            Throw New Exception("J06006更CL2 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path, so the reader is released even when
            ' an UPDATE throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only True can reach this point, because the Catch always rethrows.
        Return blnReturn
    End Function

    '再設定_23
    Public Function J06006更ST() As Boolean
        ' J06006更ST reads the whole of JISY07WK and writes into DIV each row's 1-based position
        ' among the rows that share its HCD.
        Dim dr As OdbcDataReader = Nothing
        Dim blnReturn As Boolean = False
        Dim strSQL As String

        ''SQL作成
        strSQL = "select "
        ' No WHERE clause follows, so every row of JISY07WK is renumbered. Of these columns, the
        ' loop uses only HCD and CHKKEY.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0001 as tb1_J0001"
        strSQL &= ",tb1.J0002 as tb1_J0002"
        strSQL &= ",tb1.J0003 as tb1_J0003"
        strSQL &= ",tb1.J0004 as tb1_J0004"
        strSQL &= ",tb1.J0040 as tb1_J0040"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0044 as tb1_J0044"
        strSQL &= ",tb1.J0045 as tb1_J0045"

        strSQL &= " from JISY07WK as tb1"
        ' The sort order defines the numbering. HCD ascending keeps each HCD's rows together,
        ' which the counter depends on. Within one HCD, larger J0041 values come first, and ties
        ' are broken by smaller J0001.
        strSQL &= " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        ' intwk is the position inside the current HCD group. intHCDWk holds the last HCD seen and
        ' starts at 0 before the first row.
        Dim intwk As Integer = 0
        Dim intHCDWk As Integer = 0
        Try
            ''データ取得SQL実行
            dr = db.ExecuteSql2(strSQL)

            ''更新SQL作成

            If dr.HasRows = True Then
                While dr.Read = True
                    ' Detects the start of a new HCD group. Example trace: HCDs 5, 5, 7 give DIV
                    ' 1, 2, 1. If the first row's HCD is 0, it equals the starting intHCDWk, so
                    ' the Else branch makes intwk 0 + 1 = 1, the same result.
                    If intHCDWk <> dr("tb1_HCD") Then
                        ' Converting the reader value to Integer throws on a NULL HCD, and that
                        ' exception is wrapped by the Catch below.
                        intHCDWk = dr("tb1_HCD")
                        intwk = 1
                    Else
                        intwk += 1
                    End If

                    '更新SQL作成
                    strSQL = "UPDATE JISY07WK SET "
                    ' DIV receives the group position as a bare number.
                    strSQL &= " DIV =  " & intwk.ToString
                    ' Single quotes in the key are doubled so that the value stays one SQL string
                    ' literal. If several rows share a CHKKEY, each statement updates all of them,
                    ' and the last one executed decides their DIV.
                    strSQL += (" where CHKKEY ='" & Replace(dr("tb1_CHKKEY").ToString(), "'", "''") & "';")

                    ' Runs while the reader is still open on JISY07WK, the same table it updates.
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' An empty JISY07WK leaves DIV untouched and still returns True.
            blnReturn = True
        Catch ex As Exception
            ' Keeps the original exception as InnerException and prefixes the routine name.
            Throw New Exception("J06006更ST " & ex.Message, ex)
        Finally
            ' Releases the reader whether the loop finished or threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only True can reach this point, since failures are rethrown.
        Return blnReturn
    End Function

    '削除計算B_9
    Public Function J0600B更(gikbn1 As Integer) As Boolean
        ' J0600B更 recomputes J5225, J5264, J5214, J5303 and J5313 for each selected JISY07001C row
        ' from other columns of the same row.
        Dim dr As OdbcDataReader = Nothing
        Dim blnReturn As Boolean = False
        Dim strSQL As String

        ''SQL作成
        strSQL = "select "
        ' PKSEQ is the key for each row's UPDATE.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' These columns include both the inputs (J5222, J5223, J5241, J5252, J5211, J5212, J5301,
        ' J5302, J5311, J5312) and the five result columns that get overwritten.
        strSQL &= ",tb1.J5222 as tb1_J5222"
        strSQL &= ",tb1.J5223 as tb1_J5223"
        strSQL &= ",tb1.J5225 as tb1_J5225"
        strSQL &= ",tb1.J5241 as tb1_J5241"
        strSQL &= ",tb1.J5252 as tb1_J5252"
        strSQL &= ",tb1.J5264 as tb1_J5264"
        strSQL &= ",tb1.J5211 as tb1_J5211"
        strSQL &= ",tb1.J5212 as tb1_J5212"
        strSQL &= ",tb1.J5214 as tb1_J5214"
        strSQL &= ",tb1.J5301 as tb1_J5301"
        strSQL &= ",tb1.J5302 as tb1_J5302"
        strSQL &= ",tb1.J5303 as tb1_J5303"
        strSQL &= ",tb1.J5311 as tb1_J5311"
        strSQL &= ",tb1.J5312 as tb1_J5312"
        strSQL &= ",tb1.J5313 as tb1_J5313"

        ' Uses the same year, prefecture and HCD filter as J06006更CL2, including the gikbn1 branch
        ' choice.
        strSQL &= " from JISY07001C as tb1"
        ' As in J06006更CL2, gikbn1 = 0 selects the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 = 1 selects
        ' insurers whose 保険者マスタ SEL is 1, and any other value selects nothing. HCD is limited to
        ' 1–299.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))" & " and  tb1.HCD between 001 and 299 "

        ' A conversion or SQL error stops the loop and goes to Catch. Rows updated before the
        ' error keep their new values.
        Try
            ''データ取得SQL実行
            dr = db.ExecuteSql2(strSQL)

            ''更新SQL作成

            If dr.HasRows = True Then
                ' Each row is recomputed only from its own values, so the order in which rows are
                ' processed does not change the results.
                While dr.Read = True
                    ' Assigning the reader value to Decimal throws if the column is NULL, which
                    ' aborts the whole run through the Catch.
                    Dim w_J5222 As Decimal = dr("tb1_J5222")
                    Dim w_J5223 As Decimal = dr("tb1_J5223")
                    Dim w_J5241 As Decimal = dr("tb1_J5241")
                    Dim w_J5252 As Decimal = dr("tb1_J5252")
                    Dim w_J5211 As Decimal = dr("tb1_J5211")
                    Dim w_J5212 As Decimal = dr("tb1_J5212")
                    Dim w_J5301 As Decimal = dr("tb1_J5301")
                    Dim w_J5302 As Decimal = dr("tb1_J5302")
                    Dim w_J5311 As Decimal = dr("tb1_J5311")
                    Dim w_J5312 As Decimal = dr("tb1_J5312")

                    '更新SQL作成
                    strSQL = "UPDATE JISY07001C SET "
                    ' In VB, + and - bind tighter than &, so the arithmetic is done before
                    ' concatenation. For example, J5222 = 10 and J5223 = 3 give the text "J5225 =
                    ' 7".
                    strSQL &= " J5225 =  " & w_J5222 - w_J5223     '資格喪失・高額該当Ｃｎ
                    ' The sum is computed the same way: J5241 = 4 and J5252 = 6 give J5264 = 10.
                    strSQL &= ",J5264 =  " & w_J5241 + w_J5252     '高額合算
                    ' J5214 becomes J5211 + J5212, computed from the values read from this row.
                    strSQL &= ",J5214 =  " & w_J5211 + w_J5212 '資格喪失・高額該当Ｄｎ
                    ' J5303 becomes J5301 + J5302.
                    strSQL &= ",J5303 =  " & w_J5301 + w_J5302 '資格喪失・高額該当Ａｎ
                    ' J5313 becomes J5311 + J5312.
                    strSQL &= ",J5313 =  " & w_J5311 + w_J5312 '資格喪失・高額該当Ｂｎ

                    ' PKSEQ is appended unquoted and identifies the single row whose values fed
                    ' these sums.
                    strSQL += (" where PKSEQ = " & dr("tb1_PKSEQ") & ";")

                    ' Runs while the reader is still open on the same table.
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' Also reached when no rows match, so an empty selection returns True.
            blnReturn = True
        Catch ex As Exception
            ' The message prefix names this routine, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J0600B更 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both the normal and the exception path.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only True can be returned here, since failures are rethrown.
        Return blnReturn

    End Function
End Class
