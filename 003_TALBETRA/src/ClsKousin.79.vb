' Clears the data columns of the JISY07012 rows that match the current fiscal year, prefecture and
' insurer selection, and leaves each row's key fields as they were. J060123更CL2 first runs one
' SELECT against JISY07012. That SELECT uses the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with the gikbn1 argument. The method then walks the reader and sends one
' UPDATE per row, keyed by PKSEQ, through db.ExecuteSql. In both the J3 and J4 column groups, text
' columns are set to empty strings and numeric columns to 0. The shared values and db must be set
' before the call, and errors reach the caller as exceptions rather than as a False result.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    '------------------------------------------------------------------------------------------
    'データセット更新（被保険一覧）保険者登録したらCL
    '[引数] gikbn1 : O(0)  X(1)
    '
    '[戻値] TRUE : 正常     FALSE : 異常
    Public Function J060123更CL2(ByVal gikbn1 As Integer) As Boolean

        ' The reader stays Nothing until the SELECT succeeds, so the Finally block can test it
        ' before disposing.
        Dim taaa As Odbc.OdbcDataReader = Nothing
        ' ss holds the per-row UPDATE text and is rebuilt from scratch on each loop pass.
        Dim ss As String
        ' sq holds the single SELECT that chooses which rows get cleared.
        Dim sq As String
        ' Becomes True only after every matching row has been updated, and the Catch block
        ' rethrows, so the function returns True or throws.
        Dim bRet As Boolean = False

        '-------------------------------------------
        '被保険者一覧を読み込む
        sq = "select "
        ' PKSEQ is the row key used in the UPDATE's WHERE clause. Every column gets a tb1_ alias,
        ' and the reader is indexed by these aliases.
        sq += " tb1.PKSEQ as tb1_PKSEQ"
        sq += ",tb1.NENDO as tb1_NENDO"
        sq += ",tb1.TUKI as tb1_TUKI"
        sq += ",tb1.TCD as tb1_TCD"
        sq += ",tb1.HCD as tb1_HCD"
        sq += ",tb1.DIV as tb1_DIV"
        sq += ",tb1.CHKKEY as tb1_CHKKEY"
        sq += ",tb1.J300101 as tb1_J300101"
        sq += ",tb1.J300102 as tb1_J300102"
        sq += ",tb1.J300103 as tb1_J300103"
        sq += ",tb1.J300104 as tb1_J300104"
        sq += ",tb1.J300105 as tb1_J300105"
        sq += ",tb1.J300106 as tb1_J300106"
        sq += ",tb1.J300107 as tb1_J300107"
        sq += ",tb1.J300201 as tb1_J300201"
        sq += ",tb1.J300202 as tb1_J300202"
        sq += ",tb1.J300203 as tb1_J300203"
        sq += ",tb1.J300204 as tb1_J300204"
        sq += ",tb1.J300205 as tb1_J300205"
        sq += ",tb1.J300206 as tb1_J300206"
        sq += ",tb1.J300207 as tb1_J300207"
        sq += ",tb1.J300301 as tb1_J300301"
        sq += ",tb1.J300302 as tb1_J300302"
        sq += ",tb1.J300303 as tb1_J300303"
        sq += ",tb1.J300304 as tb1_J300304"
        sq += ",tb1.J300305 as tb1_J300305"
        sq += ",tb1.J300306 as tb1_J300306"
        sq += ",tb1.J300307 as tb1_J300307"
        sq += ",tb1.J300401 as tb1_J300401"
        sq += ",tb1.J300402 as tb1_J300402"
        sq += ",tb1.J300403 as tb1_J300403"
        sq += ",tb1.J300404 as tb1_J300404"
        sq += ",tb1.J300405 as tb1_J300405"
        sq += ",tb1.J300406 as tb1_J300406"
        sq += ",tb1.J300407 as tb1_J300407"
        sq += ",tb1.J304001 as tb1_J304001"
        sq += ",tb1.J304002 as tb1_J304002"
        sq += ",tb1.J304003 as tb1_J304003"
        sq += ",tb1.J304004 as tb1_J304004"
        sq += ",tb1.J304005 as tb1_J304005"
        sq += ",tb1.J304006 as tb1_J304006"
        sq += ",tb1.J304007 as tb1_J304007"
        sq += ",tb1.J304101 as tb1_J304101"
        sq += ",tb1.J304102 as tb1_J304102"
        sq += ",tb1.J304103 as tb1_J304103"
        sq += ",tb1.J304104 as tb1_J304104"
        sq += ",tb1.J304105 as tb1_J304105"
        sq += ",tb1.J304106 as tb1_J304106"
        sq += ",tb1.J304107 as tb1_J304107"
        sq += ",tb1.J304401 as tb1_J304401"
        sq += ",tb1.J304402 as tb1_J304402"
        sq += ",tb1.J304403 as tb1_J304403"
        sq += ",tb1.J304404 as tb1_J304404"
        sq += ",tb1.J304405 as tb1_J304405"
        sq += ",tb1.J304406 as tb1_J304406"
        sq += ",tb1.J304407 as tb1_J304407"
        sq += ",tb1.J304501 as tb1_J304501"
        sq += ",tb1.J304502 as tb1_J304502"
        sq += ",tb1.J304503 as tb1_J304503"
        sq += ",tb1.J304504 as tb1_J304504"
        sq += ",tb1.J304505 as tb1_J304505"
        sq += ",tb1.J304506 as tb1_J304506"
        sq += ",tb1.J304507 as tb1_J304507"
        sq += ",tb1.J334101 as tb1_J334101"
        sq += ",tb1.J334102 as tb1_J334102"
        sq += ",tb1.J334103 as tb1_J334103"
        sq += ",tb1.J334104 as tb1_J334104"
        sq += ",tb1.J334105 as tb1_J334105"
        sq += ",tb1.J334106 as tb1_J334106"
        sq += ",tb1.J334107 as tb1_J334107"
        sq += ",tb1.J334501 as tb1_J334501"
        sq += ",tb1.J334502 as tb1_J334502"
        sq += ",tb1.J334503 as tb1_J334503"
        sq += ",tb1.J334504 as tb1_J334504"
        sq += ",tb1.J334505 as tb1_J334505"
        sq += ",tb1.J334506 as tb1_J334506"
        sq += ",tb1.J334507 as tb1_J334507"
        sq += ",tb1.J364101 as tb1_J364101"
        sq += ",tb1.J364102 as tb1_J364102"
        sq += ",tb1.J364103 as tb1_J364103"
        sq += ",tb1.J364104 as tb1_J364104"
        sq += ",tb1.J364105 as tb1_J364105"
        sq += ",tb1.J364106 as tb1_J364106"
        sq += ",tb1.J364107 as tb1_J364107"
        sq += ",tb1.J364501 as tb1_J364501"
        sq += ",tb1.J364502 as tb1_J364502"
        sq += ",tb1.J364503 as tb1_J364503"
        sq += ",tb1.J364504 as tb1_J364504"
        sq += ",tb1.J364505 as tb1_J364505"
        sq += ",tb1.J364506 as tb1_J364506"
        sq += ",tb1.J364507 as tb1_J364507"

        ' The second column block mirrors the J3 names with a J4 prefix, and the UPDATE below
        ' resets it in the same text-then-numeric pattern.
        sq += ",tb1.J400101 as tb1_J400101"
        sq += ",tb1.J400102 as tb1_J400102"
        sq += ",tb1.J400103 as tb1_J400103"
        sq += ",tb1.J400104 as tb1_J400104"
        sq += ",tb1.J400105 as tb1_J400105"
        sq += ",tb1.J400106 as tb1_J400106"
        sq += ",tb1.J400107 as tb1_J400107"
        sq += ",tb1.J400201 as tb1_J400201"
        sq += ",tb1.J400202 as tb1_J400202"
        sq += ",tb1.J400203 as tb1_J400203"
        sq += ",tb1.J400204 as tb1_J400204"
        sq += ",tb1.J400205 as tb1_J400205"
        sq += ",tb1.J400206 as tb1_J400206"
        sq += ",tb1.J400207 as tb1_J400207"
        sq += ",tb1.J400301 as tb1_J400301"
        sq += ",tb1.J400302 as tb1_J400302"
        sq += ",tb1.J400303 as tb1_J400303"
        sq += ",tb1.J400304 as tb1_J400304"
        sq += ",tb1.J400305 as tb1_J400305"
        sq += ",tb1.J400306 as tb1_J400306"
        sq += ",tb1.J400307 as tb1_J400307"
        sq += ",tb1.J400401 as tb1_J400401"
        sq += ",tb1.J400402 as tb1_J400402"
        sq += ",tb1.J400403 as tb1_J400403"
        sq += ",tb1.J400404 as tb1_J400404"
        sq += ",tb1.J400405 as tb1_J400405"
        sq += ",tb1.J400406 as tb1_J400406"
        sq += ",tb1.J400407 as tb1_J400407"
        sq += ",tb1.J404001 as tb1_J404001"
        sq += ",tb1.J404002 as tb1_J404002"
        sq += ",tb1.J404003 as tb1_J404003"
        sq += ",tb1.J404004 as tb1_J404004"
        sq += ",tb1.J404005 as tb1_J404005"
        sq += ",tb1.J404006 as tb1_J404006"
        sq += ",tb1.J404007 as tb1_J404007"
        sq += ",tb1.J404101 as tb1_J404101"
        sq += ",tb1.J404102 as tb1_J404102"
        sq += ",tb1.J404103 as tb1_J404103"
        sq += ",tb1.J404104 as tb1_J404104"
        sq += ",tb1.J404105 as tb1_J404105"
        sq += ",tb1.J404106 as tb1_J404106"
        sq += ",tb1.J404107 as tb1_J404107"
        sq += ",tb1.J404401 as tb1_J404401"
        sq += ",tb1.J404402 as tb1_J404402"
        sq += ",tb1.J404403 as tb1_J404403"
        sq += ",tb1.J404404 as tb1_J404404"
        sq += ",tb1.J404405 as tb1_J404405"
        sq += ",tb1.J404406 as tb1_J404406"
        sq += ",tb1.J404407 as tb1_J404407"
        sq += ",tb1.J404501 as tb1_J404501"
        sq += ",tb1.J404502 as tb1_J404502"
        sq += ",tb1.J404503 as tb1_J404503"
        sq += ",tb1.J404504 as tb1_J404504"
        sq += ",tb1.J404505 as tb1_J404505"
        sq += ",tb1.J404506 as tb1_J404506"
        sq += ",tb1.J404507 as tb1_J404507"
        sq += ",tb1.J434101 as tb1_J434101"
        sq += ",tb1.J434102 as tb1_J434102"
        sq += ",tb1.J434103 as tb1_J434103"
        sq += ",tb1.J434104 as tb1_J434104"
        sq += ",tb1.J434105 as tb1_J434105"
        sq += ",tb1.J434106 as tb1_J434106"
        sq += ",tb1.J434107 as tb1_J434107"
        sq += ",tb1.J434501 as tb1_J434501"
        sq += ",tb1.J434502 as tb1_J434502"
        sq += ",tb1.J434503 as tb1_J434503"
        sq += ",tb1.J434504 as tb1_J434504"
        sq += ",tb1.J434505 as tb1_J434505"
        sq += ",tb1.J434506 as tb1_J434506"
        sq += ",tb1.J434507 as tb1_J434507"
        sq += ",tb1.J464101 as tb1_J464101"
        sq += ",tb1.J464102 as tb1_J464102"
        sq += ",tb1.J464103 as tb1_J464103"
        sq += ",tb1.J464104 as tb1_J464104"
        sq += ",tb1.J464105 as tb1_J464105"
        sq += ",tb1.J464106 as tb1_J464106"
        sq += ",tb1.J464107 as tb1_J464107"
        sq += ",tb1.J464501 as tb1_J464501"
        sq += ",tb1.J464502 as tb1_J464502"
        sq += ",tb1.J464503 as tb1_J464503"
        sq += ",tb1.J464504 as tb1_J464504"
        sq += ",tb1.J464505 as tb1_J464505"
        sq += ",tb1.J464506 as tb1_J464506"
        sq += ",tb1.J464507 as tb1_J464507"

        ' Only rows of JISY07012 are read and only rows of JISY07012 are updated, so the SELECT
        ' and the UPDATE always refer to the same records.
        sq += " from JISY07012 as tb1"
        ' gikbn1 is spliced in as a literal, so at most one OR branch can be true. With gikbn1 = 0
        ' the test becomes "HCD = current insurer and 0 = 0", which picks only that insurer. With
        ' gikbn1 = 1 it becomes "SEL = 1 and 1 = 1", which picks every HCD in this prefecture
        ' whose 保険者マスタ row has SEL = 1. Any other value matches nothing, so no row is touched and
        ' True is still returned. NENDO is compared as a quoted string, while TCD and HCD are
        ' inserted unquoted as numbers.
        sq += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
              " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
              " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " &
              " and  tb1.HCD between 300 and 887 " &
              " and  tb1.DIV = 11 "

        ' Every database step sits inside this Try, so any failure in the SELECT or in any UPDATE
        ' ends the method through the Catch below.
        Try
            ' The result is read forward-only, one row at a time, and each row's UPDATE is sent
            ' before the next row is read.
            taaa = db.ExecuteSql2(sq)

            ' When no row matches, the loop is skipped and the function still reports success.
            If taaa.HasRows Then
                ' Read returns False after the last row, which ends the loop. Each pass handles
                ' exactly one JISY07012 record.
                While taaa.Read = True

                    '-------------------------------------------
                    'データセット更新（被保険一覧）保険者登録したらCL
                    ss = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the row keeps its identity and only the data columns change. Replace
                    ' doubles each single quote, so a quote inside the value cannot end the SQL
                    ' string literal early.
                    ss += " NENDO =  '" & taaa("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD, HCD and DIV are joined in without quotes. Option Strict Off lets the
                    ' reader's Object values be concatenated as text, so these columns are
                    ' expected to hold numbers.
                    ss += ",TCD =  " & taaa("tb1_TCD")
                    ss += ",HCD =  " & taaa("tb1_HCD")
                    ss += ",DIV =  " & taaa("tb1_DIV")
                    ' CHKKEY is quoted and escaped the same way as NENDO because it is written as
                    ' a string literal.
                    ss += ",CHKKEY =  '" & taaa("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' Each column in the J3001 to J3004 and J3040 groups, suffixes 01 to 07, is
                    ' cleared to an empty string rather than NULL.
                    ss += ",J300101 =  ''"
                    ss += ",J300102 =  ''"
                    ss += ",J300103 =  ''"
                    ss += ",J300104 =  ''"
                    ss += ",J300105 =  ''"
                    ss += ",J300106 =  ''"
                    ss += ",J300107 =  ''"
                    ss += ",J300201 =  ''"
                    ss += ",J300202 =  ''"
                    ss += ",J300203 =  ''"
                    ss += ",J300204 =  ''"
                    ss += ",J300205 =  ''"
                    ss += ",J300206 =  ''"
                    ss += ",J300207 =  ''"
                    ss += ",J300301 =  ''"
                    ss += ",J300302 =  ''"
                    ss += ",J300303 =  ''"
                    ss += ",J300304 =  ''"
                    ss += ",J300305 =  ''"
                    ss += ",J300306 =  ''"
                    ss += ",J300307 =  ''"
                    ss += ",J300401 =  ''"
                    ss += ",J300402 =  ''"
                    ss += ",J300403 =  ''"
                    ss += ",J300404 =  ''"
                    ss += ",J300405 =  ''"
                    ss += ",J300406 =  ''"
                    ss += ",J300407 =  ''"
                    ss += ",J304001 =  ''"
                    ss += ",J304002 =  ''"
                    ss += ",J304003 =  ''"
                    ss += ",J304004 =  ''"
                    ss += ",J304005 =  ''"
                    ss += ",J304006 =  ''"
                    ss += ",J304007 =  ''"
                    ' From J304101 onward the columns are set to the number 0; "& 0" appends the
                    ' digit 0 to the text. This covers the J3041, J3044, J3045, J3341, J3345,
                    ' J3641 and J3645 groups, seven columns each. For example, J304101 through
                    ' J304107 all become 0.
                    ss += ",J304101 =  " & 0
                    ss += ",J304102 =  " & 0
                    ss += ",J304103 =  " & 0
                    ss += ",J304104 =  " & 0
                    ss += ",J304105 =  " & 0
                    ss += ",J304106 =  " & 0
                    ss += ",J304107 =  " & 0
                    ss += ",J304401 =  " & 0
                    ss += ",J304402 =  " & 0
                    ss += ",J304403 =  " & 0
                    ss += ",J304404 =  " & 0
                    ss += ",J304405 =  " & 0
                    ss += ",J304406 =  " & 0
                    ss += ",J304407 =  " & 0
                    ss += ",J304501 =  " & 0
                    ss += ",J304502 =  " & 0
                    ss += ",J304503 =  " & 0
                    ss += ",J304504 =  " & 0
                    ss += ",J304505 =  " & 0
                    ss += ",J304506 =  " & 0
                    ss += ",J304507 =  " & 0
                    ss += ",J334101 =  " & 0
                    ss += ",J334102 =  " & 0
                    ss += ",J334103 =  " & 0
                    ss += ",J334104 =  " & 0
                    ss += ",J334105 =  " & 0
                    ss += ",J334106 =  " & 0
                    ss += ",J334107 =  " & 0
                    ss += ",J334501 =  " & 0
                    ss += ",J334502 =  " & 0
                    ss += ",J334503 =  " & 0
                    ss += ",J334504 =  " & 0
                    ss += ",J334505 =  " & 0
                    ss += ",J334506 =  " & 0
                    ss += ",J334507 =  " & 0
                    ss += ",J364101 =  " & 0
                    ss += ",J364102 =  " & 0
                    ss += ",J364103 =  " & 0
                    ss += ",J364104 =  " & 0
                    ss += ",J364105 =  " & 0
                    ss += ",J364106 =  " & 0
                    ss += ",J364107 =  " & 0
                    ss += ",J364501 =  " & 0
                    ss += ",J364502 =  " & 0
                    ss += ",J364503 =  " & 0
                    ss += ",J364504 =  " & 0
                    ss += ",J364505 =  " & 0
                    ss += ",J364506 =  " & 0
                    ss += ",J364507 =  " & 0

                    ' The J4 text columns in the J4001 to J4004 and J4040 groups are cleared to
                    ' empty strings, in the same way as their J3 counterparts.
                    ss += ",J400101 =  ''"
                    ss += ",J400102 =  ''"
                    ss += ",J400103 =  ''"
                    ss += ",J400104 =  ''"
                    ss += ",J400105 =  ''"
                    ss += ",J400106 =  ''"
                    ss += ",J400107 =  ''"
                    ss += ",J400201 =  ''"
                    ss += ",J400202 =  ''"
                    ss += ",J400203 =  ''"
                    ss += ",J400204 =  ''"
                    ss += ",J400205 =  ''"
                    ss += ",J400206 =  ''"
                    ss += ",J400207 =  ''"
                    ss += ",J400301 =  ''"
                    ss += ",J400302 =  ''"
                    ss += ",J400303 =  ''"
                    ss += ",J400304 =  ''"
                    ss += ",J400305 =  ''"
                    ss += ",J400306 =  ''"
                    ss += ",J400307 =  ''"
                    ss += ",J400401 =  ''"
                    ss += ",J400402 =  ''"
                    ss += ",J400403 =  ''"
                    ss += ",J400404 =  ''"
                    ss += ",J400405 =  ''"
                    ss += ",J400406 =  ''"
                    ss += ",J400407 =  ''"
                    ss += ",J404001 =  ''"
                    ss += ",J404002 =  ''"
                    ss += ",J404003 =  ''"
                    ss += ",J404004 =  ''"
                    ss += ",J404005 =  ''"
                    ss += ",J404006 =  ''"
                    ss += ",J404007 =  ''"
                    ' The J4 numeric groups J4041, J4044, J4045, J4341, J4345, J4641 and J4645 are
                    ' set to 0, matching the J3 numeric block above.
                    ss += ",J404101 =  " & 0
                    ss += ",J404102 =  " & 0
                    ss += ",J404103 =  " & 0
                    ss += ",J404104 =  " & 0
                    ss += ",J404105 =  " & 0
                    ss += ",J404106 =  " & 0
                    ss += ",J404107 =  " & 0
                    ss += ",J404401 =  " & 0
                    ss += ",J404402 =  " & 0
                    ss += ",J404403 =  " & 0
                    ss += ",J404404 =  " & 0
                    ss += ",J404405 =  " & 0
                    ss += ",J404406 =  " & 0
                    ss += ",J404407 =  " & 0
                    ss += ",J404501 =  " & 0
                    ss += ",J404502 =  " & 0
                    ss += ",J404503 =  " & 0
                    ss += ",J404504 =  " & 0
                    ss += ",J404505 =  " & 0
                    ss += ",J404506 =  " & 0
                    ss += ",J404507 =  " & 0
                    ss += ",J434101 =  " & 0
                    ss += ",J434102 =  " & 0
                    ss += ",J434103 =  " & 0
                    ss += ",J434104 =  " & 0
                    ss += ",J434105 =  " & 0
                    ss += ",J434106 =  " & 0
                    ss += ",J434107 =  " & 0
                    ss += ",J434501 =  " & 0
                    ss += ",J434502 =  " & 0
                    ss += ",J434503 =  " & 0
                    ss += ",J434504 =  " & 0
                    ss += ",J434505 =  " & 0
                    ss += ",J434506 =  " & 0
                    ss += ",J434507 =  " & 0
                    ss += ",J464101 =  " & 0
                    ss += ",J464102 =  " & 0
                    ss += ",J464103 =  " & 0
                    ss += ",J464104 =  " & 0
                    ss += ",J464105 =  " & 0
                    ss += ",J464106 =  " & 0
                    ss += ",J464107 =  " & 0
                    ss += ",J464501 =  " & 0
                    ss += ",J464502 =  " & 0
                    ss += ",J464503 =  " & 0
                    ss += ",J464504 =  " & 0
                    ss += ",J464505 =  " & 0
                    ss += ",J464506 =  " & 0
                    ss += ",J464507 =  " & 0

                    ' The PKSEQ of the current reader row limits each UPDATE to that single
                    ' record. The trailing semicolon ends the statement.
                    ss += " where PKSEQ = " & taaa("tb1_PKSEQ") & ";"

                    ' Each UPDATE is sent on its own while the reader is still open. An error on
                    ' any row stops the loop at that row and passes control to the Catch.
                    db.ExecuteSql(ss)
                End While
            End If

            ' This line is reached only when the SELECT and every UPDATE completed without an
            ' exception.
            bRet = True

        Catch ex As Exception
            ' The method name is put in front of the message so the caller can tell which clearing
            ' step failed. The original exception is kept as InnerException.
            Throw New Exception("J060123更CL2 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed even when an UPDATE
            ' throws partway through the loop.
            If taaa IsNot Nothing Then taaa.Dispose()
        End Try

        ' Because the Catch always rethrows, the value returned here is True.
        Return bRet

    End Function
End Class
