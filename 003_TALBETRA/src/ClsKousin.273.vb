' Clears a fixed block of J-prefixed columns in table JISY07012 for every row that matches the
' current selection, and writes the key columns back with their own values so they stay the same.
' J060121更CL2 first reads the matching rows through db.ExecuteSql2. It then sends one UPDATE per
' row through db.ExecuteSql, addressed by that row's PKSEQ. The filter depends on the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before the call because they
' are read only when the SQL text is built. Option Strict Off lets the Object values returned by
' the reader be joined into SQL strings with & without explicit conversions.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the selection mode. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are
    ''' targeted. With 1, every HCD whose 保険者マスタ entry has SEL = 1 is targeted. Any other value
    ''' matches nothing. The function returns True once every matching row has been updated,
    ''' including when none matched, and reports any failure as an exception rather than as False.
    ''' </summary>
    Public Function J060121更CL2(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it. If it is still
        ' Nothing there, the query never produced a reader.
        Dim readerA As OdbcDataReader = Nothing

        ' The function-name variable doubles as the return value. It stays False until the loop
        ' finishes, and because the Catch always rethrows, callers see either True or an
        ' exception.
        J060121更CL2 = False

        Dim StrSql As String
        Dim retStr As String



        ' Every selected column is aliased with a tb1_ prefix, and the loop reads fields only by
        ' those aliases. Renaming an alias here therefore means changing the matching readerA(...)
        ' lookup below. PKSEQ and the key columns are the fields the loop uses to rebuild each
        ' UPDATE.
        StrSql = "select "
        StrSql = StrSql & " tb1.PKSEQ as tb1_PKSEQ"
        StrSql = StrSql & ",tb1.NENDO as tb1_NENDO"
        StrSql = StrSql & ",tb1.TUKI as tb1_TUKI"
        StrSql = StrSql & ",tb1.TCD as tb1_TCD"
        StrSql = StrSql & ",tb1.HCD as tb1_HCD"
        StrSql = StrSql & ",tb1.DIV as tb1_DIV"
        StrSql = StrSql & ",tb1.CHKKEY as tb1_CHKKEY"
        StrSql = StrSql & ",tb1.J300101 as tb1_J300101"
        StrSql = StrSql & ",tb1.J300102 as tb1_J300102"
        StrSql = StrSql & ",tb1.J300103 as tb1_J300103"
        StrSql = StrSql & ",tb1.J300104 as tb1_J300104"
        StrSql = StrSql & ",tb1.J300105 as tb1_J300105"
        StrSql = StrSql & ",tb1.J300106 as tb1_J300106"
        StrSql = StrSql & ",tb1.J300107 as tb1_J300107"
        StrSql = StrSql & ",tb1.J300201 as tb1_J300201"
        StrSql = StrSql & ",tb1.J300202 as tb1_J300202"
        StrSql = StrSql & ",tb1.J300203 as tb1_J300203"
        StrSql = StrSql & ",tb1.J300204 as tb1_J300204"
        StrSql = StrSql & ",tb1.J300205 as tb1_J300205"
        StrSql = StrSql & ",tb1.J300206 as tb1_J300206"
        StrSql = StrSql & ",tb1.J300207 as tb1_J300207"
        StrSql = StrSql & ",tb1.J300301 as tb1_J300301"
        StrSql = StrSql & ",tb1.J300302 as tb1_J300302"
        StrSql = StrSql & ",tb1.J300303 as tb1_J300303"
        StrSql = StrSql & ",tb1.J300304 as tb1_J300304"
        StrSql = StrSql & ",tb1.J300305 as tb1_J300305"
        StrSql = StrSql & ",tb1.J300306 as tb1_J300306"
        StrSql = StrSql & ",tb1.J300307 as tb1_J300307"
        StrSql = StrSql & ",tb1.J300401 as tb1_J300401"
        StrSql = StrSql & ",tb1.J300402 as tb1_J300402"
        StrSql = StrSql & ",tb1.J300403 as tb1_J300403"
        StrSql = StrSql & ",tb1.J300404 as tb1_J300404"
        StrSql = StrSql & ",tb1.J300405 as tb1_J300405"
        StrSql = StrSql & ",tb1.J300406 as tb1_J300406"
        StrSql = StrSql & ",tb1.J300407 as tb1_J300407"
        StrSql = StrSql & ",tb1.J304001 as tb1_J304001"
        StrSql = StrSql & ",tb1.J304002 as tb1_J304002"
        StrSql = StrSql & ",tb1.J304003 as tb1_J304003"
        StrSql = StrSql & ",tb1.J304004 as tb1_J304004"
        StrSql = StrSql & ",tb1.J304005 as tb1_J304005"
        StrSql = StrSql & ",tb1.J304006 as tb1_J304006"
        StrSql = StrSql & ",tb1.J304007 as tb1_J304007"
        StrSql = StrSql & ",tb1.J304101 as tb1_J304101"
        StrSql = StrSql & ",tb1.J304102 as tb1_J304102"
        StrSql = StrSql & ",tb1.J304103 as tb1_J304103"
        StrSql = StrSql & ",tb1.J304104 as tb1_J304104"
        StrSql = StrSql & ",tb1.J304105 as tb1_J304105"
        StrSql = StrSql & ",tb1.J304106 as tb1_J304106"
        StrSql = StrSql & ",tb1.J304107 as tb1_J304107"
        StrSql = StrSql & ",tb1.J304401 as tb1_J304401"
        StrSql = StrSql & ",tb1.J304402 as tb1_J304402"
        StrSql = StrSql & ",tb1.J304403 as tb1_J304403"
        StrSql = StrSql & ",tb1.J304404 as tb1_J304404"
        StrSql = StrSql & ",tb1.J304405 as tb1_J304405"
        StrSql = StrSql & ",tb1.J304406 as tb1_J304406"
        StrSql = StrSql & ",tb1.J304407 as tb1_J304407"
        StrSql = StrSql & ",tb1.J304501 as tb1_J304501"
        StrSql = StrSql & ",tb1.J304502 as tb1_J304502"
        StrSql = StrSql & ",tb1.J304503 as tb1_J304503"
        StrSql = StrSql & ",tb1.J304504 as tb1_J304504"
        StrSql = StrSql & ",tb1.J304505 as tb1_J304505"
        StrSql = StrSql & ",tb1.J304506 as tb1_J304506"
        StrSql = StrSql & ",tb1.J304507 as tb1_J304507"
        StrSql = StrSql & ",tb1.J334101 as tb1_J334101"
        StrSql = StrSql & ",tb1.J334102 as tb1_J334102"
        StrSql = StrSql & ",tb1.J334103 as tb1_J334103"
        StrSql = StrSql & ",tb1.J334104 as tb1_J334104"
        StrSql = StrSql & ",tb1.J334105 as tb1_J334105"
        StrSql = StrSql & ",tb1.J334106 as tb1_J334106"
        StrSql = StrSql & ",tb1.J334107 as tb1_J334107"
        StrSql = StrSql & ",tb1.J334501 as tb1_J334501"
        StrSql = StrSql & ",tb1.J334502 as tb1_J334502"
        StrSql = StrSql & ",tb1.J334503 as tb1_J334503"
        StrSql = StrSql & ",tb1.J334504 as tb1_J334504"
        StrSql = StrSql & ",tb1.J334505 as tb1_J334505"
        StrSql = StrSql & ",tb1.J334506 as tb1_J334506"
        StrSql = StrSql & ",tb1.J334507 as tb1_J334507"
        StrSql = StrSql & ",tb1.J364101 as tb1_J364101"
        StrSql = StrSql & ",tb1.J364102 as tb1_J364102"
        StrSql = StrSql & ",tb1.J364103 as tb1_J364103"
        StrSql = StrSql & ",tb1.J364104 as tb1_J364104"
        StrSql = StrSql & ",tb1.J364105 as tb1_J364105"
        StrSql = StrSql & ",tb1.J364106 as tb1_J364106"
        StrSql = StrSql & ",tb1.J364107 as tb1_J364107"
        StrSql = StrSql & ",tb1.J364501 as tb1_J364501"
        StrSql = StrSql & ",tb1.J364502 as tb1_J364502"
        StrSql = StrSql & ",tb1.J364503 as tb1_J364503"
        StrSql = StrSql & ",tb1.J364504 as tb1_J364504"
        StrSql = StrSql & ",tb1.J364505 as tb1_J364505"
        StrSql = StrSql & ",tb1.J364506 as tb1_J364506"
        StrSql = StrSql & ",tb1.J364507 as tb1_J364507"
        StrSql = StrSql & ",tb1.J400101 as tb1_J400101"
        StrSql = StrSql & ",tb1.J400102 as tb1_J400102"
        StrSql = StrSql & ",tb1.J400103 as tb1_J400103"
        StrSql = StrSql & ",tb1.J400104 as tb1_J400104"
        StrSql = StrSql & ",tb1.J400105 as tb1_J400105"
        StrSql = StrSql & ",tb1.J400106 as tb1_J400106"
        StrSql = StrSql & ",tb1.J400107 as tb1_J400107"
        StrSql = StrSql & ",tb1.J400201 as tb1_J400201"
        StrSql = StrSql & ",tb1.J400202 as tb1_J400202"
        StrSql = StrSql & ",tb1.J400203 as tb1_J400203"
        StrSql = StrSql & ",tb1.J400204 as tb1_J400204"
        StrSql = StrSql & ",tb1.J400205 as tb1_J400205"
        StrSql = StrSql & ",tb1.J400206 as tb1_J400206"
        StrSql = StrSql & ",tb1.J400207 as tb1_J400207"
        StrSql = StrSql & ",tb1.J400301 as tb1_J400301"
        StrSql = StrSql & ",tb1.J400302 as tb1_J400302"
        StrSql = StrSql & ",tb1.J400303 as tb1_J400303"
        StrSql = StrSql & ",tb1.J400304 as tb1_J400304"
        StrSql = StrSql & ",tb1.J400305 as tb1_J400305"
        StrSql = StrSql & ",tb1.J400306 as tb1_J400306"
        StrSql = StrSql & ",tb1.J400307 as tb1_J400307"
        StrSql = StrSql & ",tb1.J400401 as tb1_J400401"
        StrSql = StrSql & ",tb1.J400402 as tb1_J400402"
        StrSql = StrSql & ",tb1.J400403 as tb1_J400403"
        StrSql = StrSql & ",tb1.J400404 as tb1_J400404"
        StrSql = StrSql & ",tb1.J400405 as tb1_J400405"
        StrSql = StrSql & ",tb1.J400406 as tb1_J400406"
        StrSql = StrSql & ",tb1.J400407 as tb1_J400407"
        StrSql = StrSql & ",tb1.J404001 as tb1_J404001"
        StrSql = StrSql & ",tb1.J404002 as tb1_J404002"
        StrSql = StrSql & ",tb1.J404003 as tb1_J404003"
        StrSql = StrSql & ",tb1.J404004 as tb1_J404004"
        StrSql = StrSql & ",tb1.J404005 as tb1_J404005"
        StrSql = StrSql & ",tb1.J404006 as tb1_J404006"
        StrSql = StrSql & ",tb1.J404007 as tb1_J404007"
        StrSql = StrSql & ",tb1.J404101 as tb1_J404101"
        StrSql = StrSql & ",tb1.J404102 as tb1_J404102"
        StrSql = StrSql & ",tb1.J404103 as tb1_J404103"
        StrSql = StrSql & ",tb1.J404104 as tb1_J404104"
        StrSql = StrSql & ",tb1.J404105 as tb1_J404105"
        StrSql = StrSql & ",tb1.J404106 as tb1_J404106"
        StrSql = StrSql & ",tb1.J404107 as tb1_J404107"
        StrSql = StrSql & ",tb1.J404401 as tb1_J404401"
        StrSql = StrSql & ",tb1.J404402 as tb1_J404402"
        StrSql = StrSql & ",tb1.J404403 as tb1_J404403"
        StrSql = StrSql & ",tb1.J404404 as tb1_J404404"
        StrSql = StrSql & ",tb1.J404405 as tb1_J404405"
        StrSql = StrSql & ",tb1.J404406 as tb1_J404406"
        StrSql = StrSql & ",tb1.J404407 as tb1_J404407"
        StrSql = StrSql & ",tb1.J404501 as tb1_J404501"
        StrSql = StrSql & ",tb1.J404502 as tb1_J404502"
        StrSql = StrSql & ",tb1.J404503 as tb1_J404503"
        StrSql = StrSql & ",tb1.J404504 as tb1_J404504"
        StrSql = StrSql & ",tb1.J404505 as tb1_J404505"
        StrSql = StrSql & ",tb1.J404506 as tb1_J404506"
        StrSql = StrSql & ",tb1.J404507 as tb1_J404507"
        StrSql = StrSql & ",tb1.J434101 as tb1_J434101"
        StrSql = StrSql & ",tb1.J434102 as tb1_J434102"
        StrSql = StrSql & ",tb1.J434103 as tb1_J434103"
        StrSql = StrSql & ",tb1.J434104 as tb1_J434104"
        StrSql = StrSql & ",tb1.J434105 as tb1_J434105"
        StrSql = StrSql & ",tb1.J434106 as tb1_J434106"
        StrSql = StrSql & ",tb1.J434107 as tb1_J434107"
        StrSql = StrSql & ",tb1.J434501 as tb1_J434501"
        StrSql = StrSql & ",tb1.J434502 as tb1_J434502"
        StrSql = StrSql & ",tb1.J434503 as tb1_J434503"
        StrSql = StrSql & ",tb1.J434504 as tb1_J434504"
        StrSql = StrSql & ",tb1.J434505 as tb1_J434505"
        StrSql = StrSql & ",tb1.J434506 as tb1_J434506"
        StrSql = StrSql & ",tb1.J434507 as tb1_J434507"
        StrSql = StrSql & ",tb1.J464101 as tb1_J464101"
        StrSql = StrSql & ",tb1.J464102 as tb1_J464102"
        StrSql = StrSql & ",tb1.J464103 as tb1_J464103"
        StrSql = StrSql & ",tb1.J464104 as tb1_J464104"
        StrSql = StrSql & ",tb1.J464105 as tb1_J464105"
        StrSql = StrSql & ",tb1.J464106 as tb1_J464106"
        StrSql = StrSql & ",tb1.J464107 as tb1_J464107"
        StrSql = StrSql & ",tb1.J464501 as tb1_J464501"
        StrSql = StrSql & ",tb1.J464502 as tb1_J464502"
        StrSql = StrSql & ",tb1.J464503 as tb1_J464503"
        StrSql = StrSql & ",tb1.J464504 as tb1_J464504"
        StrSql = StrSql & ",tb1.J464505 as tb1_J464505"
        StrSql = StrSql & ",tb1.J464506 as tb1_J464506"
        StrSql = StrSql & ",tb1.J464507 as tb1_J464507"
        ' The filter applied next keeps HCD between 300 and 887 and DIV = 05 in both modes. An HCD
        ' of 200 is never touched, even if it is passed in or flagged. The 保険者マスタ subquery yields
        ' NULL when no master row matches, so that row is not selected.
        StrSql = StrSql & " from JISY07012 as tb1"
        ' gikbn1 is spliced in as a literal, so the database decides which side of the OR applies.
        ' For example, with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 312 the text reads (tb1.HCD = 312 and 0
        ' = 0) or ((select SEL ...) = 1 and 0= 1), which reduces to HCD = 312. With gikbn1 = 1 the
        ' first side becomes 1 = 0 and drops out, leaving every row flagged SEL = 1 for the same
        ' TCD and HCD. NENDO is compared as quoted text, while TCD and HCD are compared as
        ' unquoted values.
        StrSql = StrSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                " or (" & _
                " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                " = 1  and   " & _
                gikbn1.ToString & "= 1))" & _
                "  and  tb1.HCD between 300 and 887 " & _
                " and  tb1.DIV = 05 "


        ' Reading and updating share one Try. A failure in either is reported under this
        ' function's name, and the reader is still released.
        Try
            ' The reader stays open for the whole loop, so each UPDATE below is issued while this
            ' result set is still being read.
            readerA = db.ExecuteSql2(StrSql)

            ' With no rows, the loop is skipped and the function still returns True. A filter that
            ' matches nothing, such as gikbn1 = 2, is therefore not an error.
            If readerA.HasRows Then
                ' One UPDATE statement is built and executed per row, so 50 matching rows mean 50
                ' separate calls to db.ExecuteSql.
                While readerA.Read

                    ' retStr is rebuilt from scratch for every row, so no text from the previous
                    ' row's statement carries over.
                    retStr = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from the same row, which leaves them unchanged. NENDO and CHKKEY are quoted
                    ' as text, while TCD, HCD and DIV go in unquoted. Every later assignment
                    ' starts with its own comma, so only this first one after SET has none.
                    retStr += " NENDO =  '" & readerA("tb1_NENDO") & "'"
                    retStr += ",TCD =  " & readerA("tb1_TCD")
                    retStr += ",HCD =  " & readerA("tb1_HCD")
                    retStr += ",DIV =  " & readerA("tb1_DIV")
                    retStr += ",CHKKEY =  '" & readerA("tb1_CHKKEY") & "'"

                    ' Thirty-five columns receive the empty string literal '' rather than 0. They
                    ' form five groups of seven: J3001 through J3004 and J3040, each with suffixes
                    ' 01 to 07.
                    retStr += ",J300101 =  " & "''"
                    retStr += ",J300102 =  " & "''"
                    retStr += ",J300103 =  " & "''"
                    retStr += ",J300104 =  " & "''"
                    retStr += ",J300105 =  " & "''"
                    retStr += ",J300106 =  " & "''"
                    retStr += ",J300107 =  " & "''"
                    retStr += ",J300201 =  " & "''"
                    retStr += ",J300202 =  " & "''"
                    retStr += ",J300203 =  " & "''"
                    retStr += ",J300204 =  " & "''"
                    retStr += ",J300205 =  " & "''"
                    retStr += ",J300206 =  " & "''"
                    retStr += ",J300207 =  " & "''"
                    retStr += ",J300301 =  " & "''"
                    retStr += ",J300302 =  " & "''"
                    retStr += ",J300303 =  " & "''"
                    retStr += ",J300304 =  " & "''"
                    retStr += ",J300305 =  " & "''"
                    retStr += ",J300306 =  " & "''"
                    retStr += ",J300307 =  " & "''"
                    retStr += ",J300401 =  " & "''"
                    retStr += ",J300402 =  " & "''"
                    retStr += ",J300403 =  " & "''"
                    retStr += ",J300404 =  " & "''"
                    retStr += ",J300405 =  " & "''"
                    retStr += ",J300406 =  " & "''"
                    retStr += ",J300407 =  " & "''"
                    retStr += ",J304001 =  " & "''"
                    retStr += ",J304002 =  " & "''"
                    retStr += ",J304003 =  " & "''"
                    retStr += ",J304004 =  " & "''"
                    retStr += ",J304005 =  " & "''"
                    retStr += ",J304006 =  " & "''"
                    retStr += ",J304007 =  " & "''"
                    ' From J304101 on, the J30 half is set to the number 0. This covers the groups
                    ' J3041, J3044, J3045, J3341, J3345, J3641 and J3645, each with suffixes 01 to
                    ' 07, for 49 columns. The integer is concatenated as the text 0, so the SQL
                    ' receives an unquoted number.
                    retStr += ",J304101 =  " & 0
                    retStr += ",J304102 =  " & 0
                    retStr += ",J304103 =  " & 0
                    retStr += ",J304104 =  " & 0
                    retStr += ",J304105 =  " & 0
                    retStr += ",J304106 =  " & 0
                    retStr += ",J304107 =  " & 0
                    retStr += ",J304401 =  " & 0
                    retStr += ",J304402 =  " & 0
                    retStr += ",J304403 =  " & 0
                    retStr += ",J304404 =  " & 0
                    retStr += ",J304405 =  " & 0
                    retStr += ",J304406 =  " & 0
                    retStr += ",J304407 =  " & 0
                    retStr += ",J304501 =  " & 0
                    retStr += ",J304502 =  " & 0
                    retStr += ",J304503 =  " & 0
                    retStr += ",J304504 =  " & 0
                    retStr += ",J304505 =  " & 0
                    retStr += ",J304506 =  " & 0
                    retStr += ",J304507 =  " & 0
                    retStr += ",J334101 =  " & 0
                    retStr += ",J334102 =  " & 0
                    retStr += ",J334103 =  " & 0
                    retStr += ",J334104 =  " & 0
                    retStr += ",J334105 =  " & 0
                    retStr += ",J334106 =  " & 0
                    retStr += ",J334107 =  " & 0
                    retStr += ",J334501 =  " & 0
                    retStr += ",J334502 =  " & 0
                    retStr += ",J334503 =  " & 0
                    retStr += ",J334504 =  " & 0
                    retStr += ",J334505 =  " & 0
                    retStr += ",J334506 =  " & 0
                    retStr += ",J334507 =  " & 0
                    retStr += ",J364101 =  " & 0
                    retStr += ",J364102 =  " & 0
                    retStr += ",J364103 =  " & 0
                    retStr += ",J364104 =  " & 0
                    retStr += ",J364105 =  " & 0
                    retStr += ",J364106 =  " & 0
                    retStr += ",J364107 =  " & 0
                    retStr += ",J364501 =  " & 0
                    retStr += ",J364502 =  " & 0
                    retStr += ",J364503 =  " & 0
                    retStr += ",J364504 =  " & 0
                    retStr += ",J364505 =  " & 0
                    retStr += ",J364506 =  " & 0
                    retStr += ",J364507 =  " & 0

                    ' The J40 half follows the same layout as the J30 half, with the leading 30,
                    ' 33 and 36 replaced by 40, 43 and 46. Here J4001 through J4004 and J4040 take
                    ' '', 35 columns in all.
                    retStr += ",J400101 =  " & "''"
                    retStr += ",J400102 =  " & "''"
                    retStr += ",J400103 =  " & "''"
                    retStr += ",J400104 =  " & "''"
                    retStr += ",J400105 =  " & "''"
                    retStr += ",J400106 =  " & "''"
                    retStr += ",J400107 =  " & "''"
                    retStr += ",J400201 =  " & "''"
                    retStr += ",J400202 =  " & "''"
                    retStr += ",J400203 =  " & "''"
                    retStr += ",J400204 =  " & "''"
                    retStr += ",J400205 =  " & "''"
                    retStr += ",J400206 =  " & "''"
                    retStr += ",J400207 =  " & "''"
                    retStr += ",J400301 =  " & "''"
                    retStr += ",J400302 =  " & "''"
                    retStr += ",J400303 =  " & "''"
                    retStr += ",J400304 =  " & "''"
                    retStr += ",J400305 =  " & "''"
                    retStr += ",J400306 =  " & "''"
                    retStr += ",J400307 =  " & "''"
                    retStr += ",J400401 =  " & "''"
                    retStr += ",J400402 =  " & "''"
                    retStr += ",J400403 =  " & "''"
                    retStr += ",J400404 =  " & "''"
                    retStr += ",J400405 =  " & "''"
                    retStr += ",J400406 =  " & "''"
                    retStr += ",J400407 =  " & "''"
                    retStr += ",J404001 =  " & "''"
                    retStr += ",J404002 =  " & "''"
                    retStr += ",J404003 =  " & "''"
                    retStr += ",J404004 =  " & "''"
                    retStr += ",J404005 =  " & "''"
                    retStr += ",J404006 =  " & "''"
                    retStr += ",J404007 =  " & "''"
                    ' The remaining 49 J40 columns, J4041 through J4645 in the same seven-group
                    ' pattern, are set to 0. The last of them, J464507, ends the SET list directly
                    ' before the WHERE text.
                    retStr += ",J404101 =  " & 0
                    retStr += ",J404102 =  " & 0
                    retStr += ",J404103 =  " & 0
                    retStr += ",J404104 =  " & 0
                    retStr += ",J404105 =  " & 0
                    retStr += ",J404106 =  " & 0
                    retStr += ",J404107 =  " & 0
                    retStr += ",J404401 =  " & 0
                    retStr += ",J404402 =  " & 0
                    retStr += ",J404403 =  " & 0
                    retStr += ",J404404 =  " & 0
                    retStr += ",J404405 =  " & 0
                    retStr += ",J404406 =  " & 0
                    retStr += ",J404407 =  " & 0
                    retStr += ",J404501 =  " & 0
                    retStr += ",J404502 =  " & 0
                    retStr += ",J404503 =  " & 0
                    retStr += ",J404504 =  " & 0
                    retStr += ",J404505 =  " & 0
                    retStr += ",J404506 =  " & 0
                    retStr += ",J404507 =  " & 0
                    retStr += ",J434101 =  " & 0
                    retStr += ",J434102 =  " & 0
                    retStr += ",J434103 =  " & 0
                    retStr += ",J434104 =  " & 0
                    retStr += ",J434105 =  " & 0
                    retStr += ",J434106 =  " & 0
                    retStr += ",J434107 =  " & 0
                    retStr += ",J434501 =  " & 0
                    retStr += ",J434502 =  " & 0
                    retStr += ",J434503 =  " & 0
                    retStr += ",J434504 =  " & 0
                    retStr += ",J434505 =  " & 0
                    retStr += ",J434506 =  " & 0
                    retStr += ",J434507 =  " & 0
                    retStr += ",J464101 =  " & 0
                    retStr += ",J464102 =  " & 0
                    retStr += ",J464103 =  " & 0
                    retStr += ",J464104 =  " & 0
                    retStr += ",J464105 =  " & 0
                    retStr += ",J464106 =  " & 0
                    retStr += ",J464107 =  " & 0
                    retStr += ",J464501 =  " & 0
                    retStr += ",J464502 =  " & 0
                    retStr += ",J464503 =  " & 0
                    retStr += ",J464504 =  " & 0
                    retStr += ",J464505 =  " & 0
                    retStr += ",J464506 =  " & 0
                    retStr += ",J464507 =  " & 0

                    ' PKSEQ is spliced in unquoted and is the only condition, so the update
                    ' touches the rows whose PKSEQ equals the one just read. The trailing
                    ' semicolon ends the single statement passed to ExecuteSql.
                    retStr += " where PKSEQ = " & readerA("tb1_PKSEQ") & ";"

                    ' Each row's update is sent on its own before the next row is read. This
                    ' method opens no transaction itself, so if a later row fails, updates already
                    ' sent are not undone here.
                    db.ExecuteSql(retStr)

                End While
            End If

            ' Reached only after every selected row has been processed without an exception.
            J060121更CL2 = True

        Catch ex As Exception
            ' The message gains the prefix J060121更CL2, and the original exception is kept as
            ' InnerException. Callers can tell which routine failed and still reach the underlying
            ' ODBC error.
            Throw New Exception("J060121更CL2 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The Nothing check covers a failure inside
            ' ExecuteSql2 before any reader was assigned.
            If readerA IsNot Nothing Then
                readerA.Dispose()
            End If
        End Try

        ' On the success path this returns True. On the exception path the function leaves at the
        ' Throw and never reaches this line.
        Return J060121更CL2
    End Function


End Class
