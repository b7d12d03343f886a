' Clears and rebuilds data for one fiscal year (Me.gﾈﾝﾄﾞ) and one prefecture code, choosing
' insurers either by the single code on the instance or by the SEL flag in 保険者マスタ, always within
' insurer codes 300–887. One method reads the matching DIV 0 rows of JISY07012 and updates each
' one by PKSEQ so that its J3xxxx/J4xxxx columns become '' or 0. The other empties JISY07WK, reads
' qualifying DIV 01–30 rows of JISY08F121 and inserts one derived work row for each. Both build
' SQL by string concatenation, read through db.ExecuteSql2 and write each row through
' db.ExecuteSql. Option Strict Off is what allows the late-bound arithmetic on the reader's Object
' values in the insert.
Option Strict Off

Imports System.Data.Odbc
Partial Public Class ClsKousin

    '退避

    '退避

    '退避

    Private Shared Function QuoteEscaped(ByVal value As Object) As String
        ' Concatenating with an empty string turns whatever object the reader returned into its
        ' text form, so numbers and strings can be passed in alike.
        Dim text As String = "" & value
        ' Doubling every single quote lets the text sit inside a '...' SQL literal; for example
        ' ab'c becomes ab''c.
        Return text.Replace("'", "''")
    End Function

    '停止させた保険者の【高額】ﾃﾞｰﾀをクリアします。
    Public Function J06011更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if
        ' ExecuteSql2 throws before assigning.
        Dim OdrDr As OdbcDataReader = Nothing

        Dim strSQL As String

        Dim 更新用sql As String

        ' Set to True only after the loop completes, and every failure is rethrown, so a call that
        ' returns normally always returns True.
        Dim ret As Boolean = False

        ' PKSEQ is selected so each matched row can be updated by its own key inside the loop.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J400101 as tb1_J400101"
        strSQL = strSQL & ",tb1.J400102 as tb1_J400102"
        strSQL = strSQL & ",tb1.J400103 as tb1_J400103"
        strSQL = strSQL & ",tb1.J400104 as tb1_J400104"
        strSQL = strSQL & ",tb1.J400105 as tb1_J400105"
        strSQL = strSQL & ",tb1.J400106 as tb1_J400106"
        strSQL = strSQL & ",tb1.J400107 as tb1_J400107"
        strSQL = strSQL & ",tb1.J400201 as tb1_J400201"
        strSQL = strSQL & ",tb1.J400202 as tb1_J400202"
        strSQL = strSQL & ",tb1.J400203 as tb1_J400203"
        strSQL = strSQL & ",tb1.J400204 as tb1_J400204"
        strSQL = strSQL & ",tb1.J400205 as tb1_J400205"
        strSQL = strSQL & ",tb1.J400206 as tb1_J400206"
        strSQL = strSQL & ",tb1.J400207 as tb1_J400207"
        strSQL = strSQL & ",tb1.J400301 as tb1_J400301"
        strSQL = strSQL & ",tb1.J400302 as tb1_J400302"
        strSQL = strSQL & ",tb1.J400303 as tb1_J400303"
        strSQL = strSQL & ",tb1.J400304 as tb1_J400304"
        strSQL = strSQL & ",tb1.J400305 as tb1_J400305"
        strSQL = strSQL & ",tb1.J400306 as tb1_J400306"
        strSQL = strSQL & ",tb1.J400307 as tb1_J400307"
        strSQL = strSQL & ",tb1.J400401 as tb1_J400401"
        strSQL = strSQL & ",tb1.J400402 as tb1_J400402"
        strSQL = strSQL & ",tb1.J400403 as tb1_J400403"
        strSQL = strSQL & ",tb1.J400404 as tb1_J400404"
        strSQL = strSQL & ",tb1.J400405 as tb1_J400405"
        strSQL = strSQL & ",tb1.J400406 as tb1_J400406"
        strSQL = strSQL & ",tb1.J400407 as tb1_J400407"
        strSQL = strSQL & ",tb1.J404001 as tb1_J404001"
        strSQL = strSQL & ",tb1.J404002 as tb1_J404002"
        strSQL = strSQL & ",tb1.J404003 as tb1_J404003"
        strSQL = strSQL & ",tb1.J404004 as tb1_J404004"
        strSQL = strSQL & ",tb1.J404005 as tb1_J404005"
        strSQL = strSQL & ",tb1.J404006 as tb1_J404006"
        strSQL = strSQL & ",tb1.J404007 as tb1_J404007"
        strSQL = strSQL & ",tb1.J404101 as tb1_J404101"
        strSQL = strSQL & ",tb1.J404102 as tb1_J404102"
        strSQL = strSQL & ",tb1.J404103 as tb1_J404103"
        strSQL = strSQL & ",tb1.J404104 as tb1_J404104"
        strSQL = strSQL & ",tb1.J404105 as tb1_J404105"
        strSQL = strSQL & ",tb1.J404106 as tb1_J404106"
        strSQL = strSQL & ",tb1.J404107 as tb1_J404107"
        strSQL = strSQL & ",tb1.J404401 as tb1_J404401"
        strSQL = strSQL & ",tb1.J404402 as tb1_J404402"
        strSQL = strSQL & ",tb1.J404403 as tb1_J404403"
        strSQL = strSQL & ",tb1.J404404 as tb1_J404404"
        strSQL = strSQL & ",tb1.J404405 as tb1_J404405"
        strSQL = strSQL & ",tb1.J404406 as tb1_J404406"
        strSQL = strSQL & ",tb1.J404407 as tb1_J404407"
        strSQL = strSQL & ",tb1.J404501 as tb1_J404501"
        strSQL = strSQL & ",tb1.J404502 as tb1_J404502"
        strSQL = strSQL & ",tb1.J404503 as tb1_J404503"
        strSQL = strSQL & ",tb1.J404504 as tb1_J404504"
        strSQL = strSQL & ",tb1.J404505 as tb1_J404505"
        strSQL = strSQL & ",tb1.J404506 as tb1_J404506"
        strSQL = strSQL & ",tb1.J404507 as tb1_J404507"
        strSQL = strSQL & " from JISY07012 as tb1"
        ' The year is compared as quoted text, while TCD and HCD below are spliced in as bare
        ' numbers.
        strSQL = strSQL & " " & " where tb1.NENDO = " & " '" & Me.gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and " & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is written into the SQL as a literal to choose the mode: with 0 the text reads
        ' (HCD = n and 0 = 0) or (SEL = 1 and 0 = 1), so only the instance's insurer code counts;
        ' with 1 it reads (HCD = n and 1 = 0) or (SEL = 1 and 1 = 1), so every insurer flagged SEL
        ' = 1 counts; any other value matches nothing.
        strSQL = strSQL & "  and " & " ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( "
        ' The scalar subquery reads SEL for the row's own TCD/HCD pair; if 保険者マスタ has no such pair
        ' it yields NULL, the comparison with 1 is not true, and the row is skipped in mode 1.
        strSQL = strSQL & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        strSQL = strSQL & " = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' Both ends of the range are inclusive, so codes 300 and 887 qualify.
        strSQL = strSQL & "  and " & " tb1.HCD between 300 and 887"
        ' Only DIV 0 rows are cleared; 00 is read by SQL as the number 0.
        strSQL = strSQL & "  and " & " tb1.DIV = 00 "

        Try

            ' Rows are read forward-only, and each UPDATE is issued through db.ExecuteSql while
            ' this reader is still open.
            OdrDr = db.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and the method still returns True.
            If OdrDr.HasRows Then

                ' For each row an UPDATE writes NENDO, TCD, HCD, DIV and CHKKEY back with the
                ' values just read, sets the J3001xx–J3004xx, J3040xx, J4001xx–J4004xx and J4040xx
                ' columns to '', and sets the J3041xx, J3044xx, J3045xx, J4041xx, J4044xx and
                ' J4045xx columns to 0.
                While OdrDr.Read

                    更新用sql = "UPDATE JISY07012 SET "
                    更新用sql = 更新用sql & " NENDO = " & " '" & QuoteEscaped(OdrDr("tb1_NENDO")) & "'"
                    更新用sql = 更新用sql & ",TCD = " & " " & OdrDr("tb1_TCD")
                    更新用sql = 更新用sql & ",HCD = " & " " & OdrDr("tb1_HCD")
                    更新用sql = 更新用sql & ",DIV = " & " " & OdrDr("tb1_DIV")
                    更新用sql = 更新用sql & ",CHKKEY = " & " '" & QuoteEscaped(OdrDr("tb1_CHKKEY")) & "'"
                    更新用sql = 更新用sql & ",J300101 = " & " ''"
                    更新用sql = 更新用sql & ",J300102 = " & " ''"
                    更新用sql = 更新用sql & ",J300103 = " & " ''"
                    更新用sql = 更新用sql & ",J300104 = " & " ''"
                    更新用sql = 更新用sql & ",J300105 = " & " ''"
                    更新用sql = 更新用sql & ",J300106 = " & " ''"
                    更新用sql = 更新用sql & ",J300107 = " & " ''"
                    更新用sql = 更新用sql & ",J300201 = " & " ''"
                    更新用sql = 更新用sql & ",J300202 = " & " ''"
                    更新用sql = 更新用sql & ",J300203 = " & " ''"
                    更新用sql = 更新用sql & ",J300204 = " & " ''"
                    更新用sql = 更新用sql & ",J300205 = " & " ''"
                    更新用sql = 更新用sql & ",J300206 = " & " ''"
                    更新用sql = 更新用sql & ",J300207 = " & " ''"
                    更新用sql = 更新用sql & ",J300301 = " & " ''"
                    更新用sql = 更新用sql & ",J300302 = " & " ''"
                    更新用sql = 更新用sql & ",J300303 = " & " ''"
                    更新用sql = 更新用sql & ",J300304 = " & " ''"
                    更新用sql = 更新用sql & ",J300305 = " & " ''"
                    更新用sql = 更新用sql & ",J300306 = " & " ''"
                    更新用sql = 更新用sql & ",J300307 = " & " ''"
                    更新用sql = 更新用sql & ",J300401 = " & " ''"
                    更新用sql = 更新用sql & ",J300402 = " & " ''"
                    更新用sql = 更新用sql & ",J300403 = " & " ''"
                    更新用sql = 更新用sql & ",J300404 = " & " ''"
                    更新用sql = 更新用sql & ",J300405 = " & " ''"
                    更新用sql = 更新用sql & ",J300406 = " & " ''"
                    更新用sql = 更新用sql & ",J300407 = " & " ''"
                    更新用sql = 更新用sql & ",J304001 = " & " ''"
                    更新用sql = 更新用sql & ",J304002 = " & " ''"
                    更新用sql = 更新用sql & ",J304003 = " & " ''"
                    更新用sql = 更新用sql & ",J304004 = " & " ''"
                    更新用sql = 更新用sql & ",J304005 = " & " ''"
                    更新用sql = 更新用sql & ",J304006 = " & " ''"
                    更新用sql = 更新用sql & ",J304007 = " & " ''"
                    更新用sql = 更新用sql & ",J304101 = " & " " & 0
                    更新用sql = 更新用sql & ",J304102 = " & " " & 0
                    更新用sql = 更新用sql & ",J304103 = " & " " & 0
                    更新用sql = 更新用sql & ",J304104 = " & " " & 0
                    更新用sql = 更新用sql & ",J304105 = " & " " & 0
                    更新用sql = 更新用sql & ",J304106 = " & " " & 0
                    更新用sql = 更新用sql & ",J304107 = " & " " & 0
                    更新用sql = 更新用sql & ",J304401 = " & " " & 0
                    更新用sql = 更新用sql & ",J304402 = " & " " & 0
                    更新用sql = 更新用sql & ",J304403 = " & " " & 0
                    更新用sql = 更新用sql & ",J304404 = " & " " & 0
                    更新用sql = 更新用sql & ",J304405 = " & " " & 0
                    更新用sql = 更新用sql & ",J304406 = " & " " & 0
                    更新用sql = 更新用sql & ",J304407 = " & " " & 0
                    更新用sql = 更新用sql & ",J304501 = " & " " & 0
                    更新用sql = 更新用sql & ",J304502 = " & " " & 0
                    更新用sql = 更新用sql & ",J304503 = " & " " & 0
                    更新用sql = 更新用sql & ",J304504 = " & " " & 0
                    更新用sql = 更新用sql & ",J304505 = " & " " & 0
                    更新用sql = 更新用sql & ",J304506 = " & " " & 0
                    更新用sql = 更新用sql & ",J304507 = " & " " & 0
                    更新用sql = 更新用sql & ",J400101 = " & " ''"
                    更新用sql = 更新用sql & ",J400102 = " & " ''"
                    更新用sql = 更新用sql & ",J400103 = " & " ''"
                    更新用sql = 更新用sql & ",J400104 = " & " ''"
                    更新用sql = 更新用sql & ",J400105 = " & " ''"
                    更新用sql = 更新用sql & ",J400106 = " & " ''"
                    更新用sql = 更新用sql & ",J400107 = " & " ''"
                    更新用sql = 更新用sql & ",J400201 = " & " ''"
                    更新用sql = 更新用sql & ",J400202 = " & " ''"
                    更新用sql = 更新用sql & ",J400203 = " & " ''"
                    更新用sql = 更新用sql & ",J400204 = " & " ''"
                    更新用sql = 更新用sql & ",J400205 = " & " ''"
                    更新用sql = 更新用sql & ",J400206 = " & " ''"
                    更新用sql = 更新用sql & ",J400207 = " & " ''"
                    更新用sql = 更新用sql & ",J400301 = " & " ''"
                    更新用sql = 更新用sql & ",J400302 = " & " ''"
                    更新用sql = 更新用sql & ",J400303 = " & " ''"
                    更新用sql = 更新用sql & ",J400304 = " & " ''"
                    更新用sql = 更新用sql & ",J400305 = " & " ''"
                    更新用sql = 更新用sql & ",J400306 = " & " ''"
                    更新用sql = 更新用sql & ",J400307 = " & " ''"
                    更新用sql = 更新用sql & ",J400401 = " & " ''"
                    更新用sql = 更新用sql & ",J400402 = " & " ''"
                    更新用sql = 更新用sql & ",J400403 = " & " ''"
                    更新用sql = 更新用sql & ",J400404 = " & " ''"
                    更新用sql = 更新用sql & ",J400405 = " & " ''"
                    更新用sql = 更新用sql & ",J400406 = " & " ''"
                    更新用sql = 更新用sql & ",J400407 = " & " ''"
                    更新用sql = 更新用sql & ",J404001 = " & " ''"
                    更新用sql = 更新用sql & ",J404002 = " & " ''"
                    更新用sql = 更新用sql & ",J404003 = " & " ''"
                    更新用sql = 更新用sql & ",J404004 = " & " ''"
                    更新用sql = 更新用sql & ",J404005 = " & " ''"
                    更新用sql = 更新用sql & ",J404006 = " & " ''"
                    更新用sql = 更新用sql & ",J404007 = " & " ''"
                    更新用sql = 更新用sql & ",J404101 = " & " " & 0
                    更新用sql = 更新用sql & ",J404102 = " & " " & 0
                    更新用sql = 更新用sql & ",J404103 = " & " " & 0
                    更新用sql = 更新用sql & ",J404104 = " & " " & 0
                    更新用sql = 更新用sql & ",J404105 = " & " " & 0
                    更新用sql = 更新用sql & ",J404106 = " & " " & 0
                    更新用sql = 更新用sql & ",J404107 = " & " " & 0
                    更新用sql = 更新用sql & ",J404401 = " & " " & 0
                    更新用sql = 更新用sql & ",J404402 = " & " " & 0
                    更新用sql = 更新用sql & ",J404403 = " & " " & 0
                    更新用sql = 更新用sql & ",J404404 = " & " " & 0
                    更新用sql = 更新用sql & ",J404405 = " & " " & 0
                    更新用sql = 更新用sql & ",J404406 = " & " " & 0
                    更新用sql = 更新用sql & ",J404407 = " & " " & 0
                    更新用sql = 更新用sql & ",J404501 = " & " " & 0
                    更新用sql = 更新用sql & ",J404502 = " & " " & 0
                    更新用sql = 更新用sql & ",J404503 = " & " " & 0
                    更新用sql = 更新用sql & ",J404504 = " & " " & 0
                    更新用sql = 更新用sql & ",J404505 = " & " " & 0
                    更新用sql = 更新用sql & ",J404506 = " & " " & 0
                    更新用sql = 更新用sql & ",J404507 = " & " " & 0

                    更新用sql = 更新用sql & " where PKSEQ = " & OdrDr("tb1_PKSEQ") & ";"

                    ' The statement targets a single row through its PKSEQ, which is appended
                    ' unquoted as a number.
                    db.ExecuteSql(更新用sql)

                End While

            End If

            ret = True

        Catch ex As Exception

            ' Wrapping keeps the original error as InnerException and puts the method name in
            ' front of its message, so the text reads "J06011更CL2 " followed by the driver's
            ' message.
            Throw New Exception("J06011更CL2 " & ex.Message, ex)

        Finally

            ' Runs whether the loop finished or threw; the null check covers a failure inside
            ' ExecuteSql2.
            If OdrDr IsNot Nothing Then OdrDr.Dispose()

        End Try

        Return ret

    End Function

#Region "J06011更"

    '停止させた保険者を【高額】にﾃﾞｰﾀ移行します。
    Public Function J06011更11(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try for the same reason as in J06011更CL2: the Finally block must be
        ' able to dispose it.
        Dim OdrDr As OdbcDataReader = Nothing

        Dim strSQL As String

        Dim 登録用sql As String

        ' Set to True only after the loop, and failures are rethrown, so a normal return always
        ' yields True.
        Dim ret As Boolean = False

        ' Empties the whole work table before refilling it. This runs outside the Try, so an error
        ' here propagates as it is, without the method-name prefix.
        db.ExecuteSql("Delete From JISY07WK")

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
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        ' The filter below repeats the year, prefecture and gikbn1 selection used for JISY07012 in
        ' J06011更CL2, with the same meaning for gikbn1 0 and 1.
        strSQL = strSQL & " from JISY08F121 as tb1"

        strSQL = strSQL & " " & " where tb1.NENDO = " & " '" & Me.gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and " & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and " & " ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( "
        strSQL = strSQL & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        strSQL = strSQL & " = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' Rows whose J0010 is empty are left out, and so are rows where it is NULL, because NULL
        ' <> '' is not true; J0010 is the value later stored in J0040.
        strSQL = strSQL & "  and " & " tb1.J0010<>''"
        ' Inclusive range: insurer codes 300 and 887 both qualify.
        strSQL = strSQL & "  and " & " tb1.HCD between 300 and 887"

        ' Only DIV 01–30 rows are selected and inserted; a DIV 31–60 row is read only as the
        ' partner at DIV+30, so DIV 05 pairs with DIV 35.
        strSQL = strSQL & "  and " & " tb1.DIV between 01 and 30"

        ' This parenthesis opens an OR group: a row qualifies when its own J0011 is nonzero, or
        ' when its partner row passes the test below.
        strSQL = strSQL & "  and " & " (tb1.J0011<>0 "

        ' The subquery reads J0011 from the partner row with the same year, TCD and HCD at DIV+30.
        ' A DIV 05 row whose J0011 is 0 still qualifies when DIV 35 holds 1200; if no partner
        ' exists the subquery yields NULL and this branch fails.
        strSQL = strSQL & " or " & ( _
                                    " ( " & _
                                    "(select J0011 from JISY08F121 " & _
                                        "where  NENDO = tb1.NENDO " & _
                                        " and  TCD = tb1.TCD " & _
                                        " and  HCD = tb1.HCD " & _
                                        " and  DIV = tb1.DIV+30" & _
                                    ") <>0" & _
                                  ")")

        ' Closes the group opened before tb1.J0011<>0, so the OR stays inside the chain of ANDs
        ' instead of widening the whole filter.
        strSQL = strSQL & ") "

        Try

            ' The reader stays open while each INSERT below runs through db.ExecuteSql.
            OdrDr = db.ExecuteSql2(strSQL)

            ' With no qualifying rows the work table stays empty and the method still returns
            ' True.
            If OdrDr.HasRows Then

                ' Each source row becomes one JISY07WK row. The key columns and J0001–J0004 are
                ' copied as quoted, escaped text, TUKI becomes SQL null when it reads as DBNull,
                ' J0010 goes to J0040, J0042 and J0045 are 0, and J0044 takes J0017.
                While OdrDr.Read

                    登録用sql = "insert into JISY07WK("
                    登録用sql = 登録用sql & "  NENDO"
                    登録用sql = 登録用sql & " ,TUKI"
                    登録用sql = 登録用sql & " ,TCD"
                    登録用sql = 登録用sql & " ,HCD"
                    登録用sql = 登録用sql & " ,DIV"
                    登録用sql = 登録用sql & " ,CHKKEY"
                    登録用sql = 登録用sql & " ,J0001"
                    登録用sql = 登録用sql & " ,J0002"
                    登録用sql = 登録用sql & " ,J0003"
                    登録用sql = 登録用sql & " ,J0004"
                    登録用sql = 登録用sql & " ,J0040"
                    登録用sql = 登録用sql & " ,J0041"
                    登録用sql = 登録用sql & " ,J0042"
                    登録用sql = 登録用sql & " ,J0044"
                    登録用sql = 登録用sql & " ,J0045"
                    登録用sql = 登録用sql & ")"
                    登録用sql = 登録用sql & " values("
                    登録用sql = 登録用sql & " " & "'" & QuoteEscaped(OdrDr("tb1_NENDO")) & "'"
                    登録用sql = 登録用sql & "," & IIf(IsDBNull(OdrDr("tb1_TUKI")), "null", "'" & QuoteEscaped(OdrDr("tb1_TUKI")) & "'")
                    登録用sql = 登録用sql & "," & OdrDr("tb1_TCD").ToString
                    登録用sql = 登録用sql & "," & OdrDr("tb1_HCD").ToString
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_DIV")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_CHKKEY")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_J0001")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_J0002")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_J0003")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_J0004")) & "'"
                    登録用sql = 登録用sql & "," & "'" & QuoteEscaped(OdrDr("tb1_J0010")) & "'"
                    登録用sql = 登録用sql & "," & (OdrDr("tb1_J0011") - OdrDr("tb1_J0014") + Refer2("JISY08F121", "J0011-J0014", "NENDO = " & "'" & QuoteEscaped(OdrDr("tb1_NENDO")) & "'" & " And TCD = " & OdrDr("tb1_TCD") & " And HCD = " & OdrDr("tb1_HCD") & " And DIV = " & OdrDr("tb1_DIV") + 30, "") + 0)
                    登録用sql = 登録用sql & ",0"
                    登録用sql = 登録用sql & "," & "'" & OdrDr("tb1_J0017") + 0 & "'"
                    登録用sql = 登録用sql & ",0"
                    登録用sql = 登録用sql & ");"

                    ' J0041 is the row's J0011 minus J0014 plus whatever Refer2 returns for the
                    ' expression J0011-J0014 at the DIV+30 row. With 5000 and 1000 on DIV 05 and
                    ' 300 from Refer2, it stores 4300. In the Refer2 condition, + binds tighter
                    ' than &, so DIV is added to 30 before being joined, and 05 gives 35. The + 0
                    ' on J0017 forces a late-bound numeric conversion, so a text value 012 is
                    ' written as '12'.
                    db.ExecuteSql(登録用sql)

                End While

            End If

            ' Reached only when every insert has run without throwing.
            ret = True

        Catch ex As Exception

            ' Wraps the error with the method name in front and keeps the original as
            ' InnerException, matching J06011更CL2.
            Throw New Exception("J06011更11 " & ex.Message, ex)

        Finally

            ' Disposes the reader on both the normal and the failing path; it stays Nothing when
            ' ExecuteSql2 itself failed.
            If OdrDr IsNot Nothing Then OdrDr.Dispose()

        End Try

        Return ret

    End Function

#End Region

End Class
