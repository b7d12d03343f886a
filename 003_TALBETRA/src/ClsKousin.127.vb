' Two routines act on JISY07 tables. J06004更CL2 selects the JISY07002 rows that match the year,
' prefecture and insurer held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It then resets the J3/J4
' item columns of each selected row to blanks or zeros, one UPDATE per row keyed by PKSEQ.
' J06004更ST walks JISY07WK in a fixed sort order and writes a running rank within each HCD group
' into DIV, keyed by CHKKEY. Both run every write while the selecting reader is still open, and
' both wrap any failure in an exception prefixed with the method name.
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class ClsKousin
    '都道府県番号
    '保険者番号
    '年度

    Public Function J06004更CL2(gikbn1 As Integer) As Boolean
        ' J06004更CL2 clears the J3 and J4 item blocks of the matching rows. With gikbn1 = 0 it
        ' takes only the row set of the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With gikbn1 = 1 it takes every
        ' insurer in the prefecture whose 保険者マスタ SEL is 1. The reader is declared Nothing here so
        ' that the Finally block can tell whether ExecuteSql2 ever assigned it.
        Dim dr1 As OdbcDataReader = Nothing
        ' This stays False only until the loop finishes. Any failure leaves through the Throw in
        ' the Catch block, so a normal return always yields True.
        Dim ret As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String

        ' The query is built by concatenation. Every alias is tb1_ plus the column name, and only
        ' tb1_PKSEQ is read back later.
        strSQL = "select "

        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J3001 to J3004 groups each have item suffixes 01 to 09. The update below sets all of
        ' them to the empty string.
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300108 as tb1_J300108"
        strSQL = strSQL & ",tb1.J300109 as tb1_J300109"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300208 as tb1_J300208"
        strSQL = strSQL & ",tb1.J300209 as tb1_J300209"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300308 as tb1_J300308"
        strSQL = strSQL & ",tb1.J300309 as tb1_J300309"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J300408 as tb1_J300408"
        strSQL = strSQL & ",tb1.J300409 as tb1_J300409"
        ' J3040 is blanked like the J3001 group. J3041, J3044 and J3045 are numeric in the update
        ' and are reset to 0 rather than to ''.
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304008 as tb1_J304008"
        strSQL = strSQL & ",tb1.J304009 as tb1_J304009"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304108 as tb1_J304108"
        strSQL = strSQL & ",tb1.J304109 as tb1_J304109"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304408 as tb1_J304408"
        strSQL = strSQL & ",tb1.J304409 as tb1_J304409"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J304508 as tb1_J304508"
        strSQL = strSQL & ",tb1.J304509 as tb1_J304509"
        ' The J4 groups mirror the J3 layout exactly: J4001 to J4004 and J4040 are blanked, and
        ' J4041, J4044 and J4045 are zeroed.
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

        ' Both the rows read and the rows updated come from JISY07002. Each row is rewritten by
        ' its own PKSEQ, so no other row is touched.
        strSQL = strSQL & " from JISY07002 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The gikbn1 switch works as follows. When gikbn1 is 0, only the first branch can be true,
        ' so HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. When gikbn1 is 1, only the second branch can be true.
        ' That branch needs a 保険者マスタ row for the same TCD and HCD with SEL = 1; if no such row
        ' exists, the subquery yields no value and the row is skipped. Any other gikbn1, such as
        ' 2, matches nothing. HCD must also lie in 1 to 299, and DIV must be 3.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and " & "  " & gikbn1.ToString & "= 1)) " & " and " & " tb1.HCD between 001 and 299 " & " and " & " tb1.DIV = 03 "

        Try

            ' The reader stays open while the UPDATEs below are issued row by row.
            dr1 = db.ExecuteSql2(strSQL)

            ' If no row matches, nothing is written and the method still returns True.
            If dr1.HasRows = True Then
                While dr1.Read
                    ' A fresh UPDATE string is started for each row, so nothing carries over from
                    ' the previous row.
                    strUpdate = "UPDATE JISY07002 SET "

                    ' The J3001 to J3004 and J3040 groups (45 columns) are set to the empty
                    ' string.
                    strUpdate = strUpdate & " J300101 = ''"
                    strUpdate = strUpdate & ",J300102 = ''"
                    strUpdate = strUpdate & ",J300103 = ''"
                    strUpdate = strUpdate & ",J300104 = ''"
                    strUpdate = strUpdate & ",J300105 = ''"
                    strUpdate = strUpdate & ",J300106 = ''"
                    strUpdate = strUpdate & ",J300107 = ''"
                    strUpdate = strUpdate & ",J300108 = ''"
                    strUpdate = strUpdate & ",J300109 = ''"
                    strUpdate = strUpdate & ",J300201 = ''"
                    strUpdate = strUpdate & ",J300202 = ''"
                    strUpdate = strUpdate & ",J300203 = ''"
                    strUpdate = strUpdate & ",J300204 = ''"
                    strUpdate = strUpdate & ",J300205 = ''"
                    strUpdate = strUpdate & ",J300206 = ''"
                    strUpdate = strUpdate & ",J300207 = ''"
                    strUpdate = strUpdate & ",J300208 = ''"
                    strUpdate = strUpdate & ",J300209 = ''"
                    strUpdate = strUpdate & ",J300301 = ''"
                    strUpdate = strUpdate & ",J300302 = ''"
                    strUpdate = strUpdate & ",J300303 = ''"
                    strUpdate = strUpdate & ",J300304 = ''"
                    strUpdate = strUpdate & ",J300305 = ''"
                    strUpdate = strUpdate & ",J300306 = ''"
                    strUpdate = strUpdate & ",J300307 = ''"
                    strUpdate = strUpdate & ",J300308 = ''"
                    strUpdate = strUpdate & ",J300309 = ''"
                    strUpdate = strUpdate & ",J300401 = ''"
                    strUpdate = strUpdate & ",J300402 = ''"
                    strUpdate = strUpdate & ",J300403 = ''"
                    strUpdate = strUpdate & ",J300404 = ''"
                    strUpdate = strUpdate & ",J300405 = ''"
                    strUpdate = strUpdate & ",J300406 = ''"
                    strUpdate = strUpdate & ",J300407 = ''"
                    strUpdate = strUpdate & ",J300408 = ''"
                    strUpdate = strUpdate & ",J300409 = ''"
                    strUpdate = strUpdate & ",J304001 = ''"
                    strUpdate = strUpdate & ",J304002 = ''"
                    strUpdate = strUpdate & ",J304003 = ''"
                    strUpdate = strUpdate & ",J304004 = ''"
                    strUpdate = strUpdate & ",J304005 = ''"
                    strUpdate = strUpdate & ",J304006 = ''"
                    strUpdate = strUpdate & ",J304007 = ''"
                    strUpdate = strUpdate & ",J304008 = ''"
                    strUpdate = strUpdate & ",J304009 = ''"
                    ' The J3041, J3044 and J3045 groups (27 columns) are set to 0. The " & 0"
                    ' joins the digit into the text, giving for example ",J304101 =  0".
                    strUpdate = strUpdate & ",J304101 =  " & 0
                    strUpdate = strUpdate & ",J304102 =  " & 0
                    strUpdate = strUpdate & ",J304103 =  " & 0
                    strUpdate = strUpdate & ",J304104 =  " & 0
                    strUpdate = strUpdate & ",J304105 =  " & 0
                    strUpdate = strUpdate & ",J304106 =  " & 0
                    strUpdate = strUpdate & ",J304107 =  " & 0
                    strUpdate = strUpdate & ",J304108 =  " & 0
                    strUpdate = strUpdate & ",J304109 =  " & 0
                    strUpdate = strUpdate & ",J304401 =  " & 0
                    strUpdate = strUpdate & ",J304402 =  " & 0
                    strUpdate = strUpdate & ",J304403 =  " & 0
                    strUpdate = strUpdate & ",J304404 =  " & 0
                    strUpdate = strUpdate & ",J304405 =  " & 0
                    strUpdate = strUpdate & ",J304406 =  " & 0
                    strUpdate = strUpdate & ",J304407 =  " & 0
                    strUpdate = strUpdate & ",J304408 =  " & 0
                    strUpdate = strUpdate & ",J304409 =  " & 0
                    strUpdate = strUpdate & ",J304501 =  " & 0
                    strUpdate = strUpdate & ",J304502 =  " & 0
                    strUpdate = strUpdate & ",J304503 =  " & 0
                    strUpdate = strUpdate & ",J304504 =  " & 0
                    strUpdate = strUpdate & ",J304505 =  " & 0
                    strUpdate = strUpdate & ",J304506 =  " & 0
                    strUpdate = strUpdate & ",J304507 =  " & 0
                    strUpdate = strUpdate & ",J304508 =  " & 0
                    strUpdate = strUpdate & ",J304509 =  " & 0
                    ' In the J4 block, the J4001 to J4004 groups are blanked in the same order as
                    ' the J3 block.
                    strUpdate = strUpdate & ",J400101 = ''"
                    strUpdate = strUpdate & ",J400102 = ''"
                    strUpdate = strUpdate & ",J400103 = ''"
                    strUpdate = strUpdate & ",J400104 = ''"
                    strUpdate = strUpdate & ",J400105 = ''"
                    strUpdate = strUpdate & ",J400106 = ''"
                    strUpdate = strUpdate & ",J400107 = ''"
                    strUpdate = strUpdate & ",J400108 = ''"
                    strUpdate = strUpdate & ",J400109 = ''"
                    strUpdate = strUpdate & ",J400201 = ''"
                    strUpdate = strUpdate & ",J400202 = ''"
                    strUpdate = strUpdate & ",J400203 = ''"
                    strUpdate = strUpdate & ",J400204 = ''"
                    strUpdate = strUpdate & ",J400205 = ''"
                    strUpdate = strUpdate & ",J400206 = ''"
                    strUpdate = strUpdate & ",J400207 = ''"
                    strUpdate = strUpdate & ",J400208 = ''"
                    strUpdate = strUpdate & ",J400209 = ''"
                    strUpdate = strUpdate & ",J400301 = ''"
                    strUpdate = strUpdate & ",J400302 = ''"
                    strUpdate = strUpdate & ",J400303 = ''"
                    strUpdate = strUpdate & ",J400304 = ''"
                    strUpdate = strUpdate & ",J400305 = ''"
                    strUpdate = strUpdate & ",J400306 = ''"
                    strUpdate = strUpdate & ",J400307 = ''"
                    strUpdate = strUpdate & ",J400308 = ''"
                    strUpdate = strUpdate & ",J400309 = ''"
                    strUpdate = strUpdate & ",J400401 = ''"
                    strUpdate = strUpdate & ",J400402 = ''"
                    strUpdate = strUpdate & ",J400403 = ''"
                    strUpdate = strUpdate & ",J400404 = ''"
                    strUpdate = strUpdate & ",J400405 = ''"
                    strUpdate = strUpdate & ",J400406 = ''"
                    strUpdate = strUpdate & ",J400407 = ''"
                    strUpdate = strUpdate & ",J400408 = ''"
                    strUpdate = strUpdate & ",J400409 = ''"
                    ' The J4040 group is blanked just as J3040 was.
                    strUpdate = strUpdate & ",J404001 = ''"
                    strUpdate = strUpdate & ",J404002 = ''"
                    strUpdate = strUpdate & ",J404003 = ''"
                    strUpdate = strUpdate & ",J404004 = ''"
                    strUpdate = strUpdate & ",J404005 = ''"
                    strUpdate = strUpdate & ",J404006 = ''"
                    strUpdate = strUpdate & ",J404007 = ''"
                    strUpdate = strUpdate & ",J404008 = ''"
                    strUpdate = strUpdate & ",J404009 = ''"
                    ' The J4041, J4044 and J4045 groups are zeroed like their J3 counterparts.
                    ' That gives 90 blanked and 54 zeroed columns per row in total.
                    strUpdate = strUpdate & ",J404101 =  " & 0
                    strUpdate = strUpdate & ",J404102 =  " & 0
                    strUpdate = strUpdate & ",J404103 =  " & 0
                    strUpdate = strUpdate & ",J404104 =  " & 0
                    strUpdate = strUpdate & ",J404105 =  " & 0
                    strUpdate = strUpdate & ",J404106 =  " & 0
                    strUpdate = strUpdate & ",J404107 =  " & 0
                    strUpdate = strUpdate & ",J404108 =  " & 0
                    strUpdate = strUpdate & ",J404109 =  " & 0
                    strUpdate = strUpdate & ",J404401 =  " & 0
                    strUpdate = strUpdate & ",J404402 =  " & 0
                    strUpdate = strUpdate & ",J404403 =  " & 0
                    strUpdate = strUpdate & ",J404404 =  " & 0
                    strUpdate = strUpdate & ",J404405 =  " & 0
                    strUpdate = strUpdate & ",J404406 =  " & 0
                    strUpdate = strUpdate & ",J404407 =  " & 0
                    strUpdate = strUpdate & ",J404408 =  " & 0
                    strUpdate = strUpdate & ",J404409 =  " & 0
                    strUpdate = strUpdate & ",J404501 =  " & 0
                    strUpdate = strUpdate & ",J404502 =  " & 0
                    strUpdate = strUpdate & ",J404503 =  " & 0
                    strUpdate = strUpdate & ",J404504 =  " & 0
                    strUpdate = strUpdate & ",J404505 =  " & 0
                    strUpdate = strUpdate & ",J404506 =  " & 0
                    strUpdate = strUpdate & ",J404507 =  " & 0
                    strUpdate = strUpdate & ",J404508 =  " & 0
                    strUpdate = strUpdate & ",J404509 =  " & 0

                    ' PKSEQ is joined in without quotes, so the key is compared as a number, for
                    ' example "where PKSEQ = 1234;".
                    strUpdate += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"														'2020/3/25初期認定

                    ' Each matching row gets its own statement. If a later row fails, the rows
                    ' before it have already been rewritten.
                    db.ExecuteSql(strUpdate)
                End While
            End If

            ' This is reached only after every selected row has been rewritten.
            ret = True
        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and the method name is placed in
            ' front of its message.
            Throw New Exception("J06004更CL2 " & ex.Message, ex)
        Finally
            ' The reader is released on both the success path and the error path. The check skips
            ' the release when ExecuteSql2 threw before returning a reader.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' This always returns True, because the failure path throws before reaching it.
        Return ret
    End Function

    ''' <summary>
    ''' J06004更ST ranks every JISY07WK row within its HCD group and stores the rank in DIV. It takes
    ''' no parameters and applies no filter, so the whole work table is renumbered on each call.
    ''' </summary>
    Public Function J06004更ST() As Boolean
        Dim dr1 As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String
        ' The rank counter starts at 0. It is reset to 1 each time HCD changes and increased by 1
        ' otherwise.
        Dim i As Integer = 0
        ' This holds the HCD of the previous row. Its starting value of 0 matters only when the
        ' first row has HCD 0. In that case no change is seen, and i goes from 0 to 1, so the
        ' first row is still ranked 1.
        Dim hcdbak As Integer = 0


        ' Only HCD and CHKKEY are read back from this result. J0041 and J0001 take part only
        ' through the ORDER BY.
        strSQL = "select "

        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0040 as tb1_J0040"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        ' The table read here is the same one that is updated, and the new DIV value comes only
        ' from a row's position in the sort, never from its old DIV.
        strSQL = strSQL & " from JISY07WK as tb1"
        ' The sort defines the rank. Rows are grouped by HCD, the highest J0041 comes first, and
        ' J0001 breaks ties. For example, rows (HCD 5, J0041 900), (HCD 5, J0041 700) and (HCD 8,
        ' J0041 300) get DIV 1, 2 and 1. Grouping by HCD first also makes each group contiguous,
        ' which the change check below depends on.
        strSQL = strSQL & " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        Try

            ' The reader stays open while each row's UPDATE runs.
            dr1 = db.ExecuteSql2(strSQL)

            If dr1.HasRows = True Then
                While dr1.Read

                    ' HCD is compared with the Integer hcdbak, so the column value is converted to
                    ' a number. A new value means a new group.
                    If hcdbak <> dr1("tb1_HCD") Then
                        hcdbak = dr1("tb1_HCD")
                        ' Ranks start again at 1 for each HCD group.
                        i = 1
                    Else
                        ' Rows within a group are ranked in the order the reader returns them,
                        ' that is by J0041 descending and then J0001 ascending.
                        i = i + 1
                    End If


                    ' Each row gets its own UPDATE string, built fresh on every pass.
                    strUpdate = "UPDATE JISY07WK SET "
                    ' The rank is written unquoted, as a number, for example " DIV =  2".
                    strUpdate += " DIV =  " & i


                    ' The row is found by CHKKEY rather than by a sequence column. Single quotes
                    ' in the key are doubled so that the value stays inside the SQL literal. If
                    ' two rows share a CHKKEY, each update writes to both, and the rank written
                    ' last is what remains.
                    strUpdate += " where CHKKEY ='" & Replace(dr1("tb1_CHKKEY").ToString(), "'", "''") & "';"	'2020/01/31初期認定

                    ' Writes happen one row at a time. Rows processed before a failure keep their
                    ' new DIV.
                    db.ExecuteSql(strUpdate)
                End While
            End If

            ' This is reached only when every row has been ranked. An empty table also ends here
            ' with True.
            ret = True
        Catch ex As System.Exception
            ' The method name is prefixed to the message, and the original error is kept as the
            ' inner exception.
            Throw New Exception("J06004更ST " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop completed or threw. Nothing is disposed if
            ' the query itself failed.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' A normal return is always True, because errors are rethrown above.
        Return ret
    End Function

End Class
