' Clears a fixed set of J30 columns in JISY07032 for one year and one prefecture code. The rows
' are either those of a single insurer or those of every insurer whose 保険者マスタ entry has SEL = 1. A
' select through db reads the matching rows, and each row then gets its own UPDATE keyed by PKSEQ.
' The key columns are written back as read, and the J3001–J3004 and J3040 groups become empty
' strings. The J3041, J3044 and J3045 groups become 0, and the J3042, J3047 and J3048 groups are
' written back with the values just read. The filter uses gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' so they must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    'dbアクセス用の変数

    '****************************************
    '健康状況以外用（UPDATE処理）
    '****************************************
    Public Function J06032更32(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can test it for Nothing even when
        ' ExecuteSql2 throws before a reader exists.
        Dim dr As OdbcDataReader = Nothing

        ' ret becomes True only after the loop finishes, and the Catch always rethrows. So the
        ' function either returns True or raises; it never returns False.
        Dim ret = False
        Dim strSql = "select "

        'プライマリテーブル
        strSql = strSql + " tb1.PKSEQ as tb1_PKSEQ"
        ' The key columns are read so the UPDATE can write them back unchanged; PKSEQ is also the
        ' row selector in the WHERE clause.
        strSql = strSql + ",tb1.NENDO as tb1_NENDO"
        strSql = strSql + ",tb1.TUKI as tb1_TUKI"
        strSql = strSql + ",tb1.TCD as tb1_TCD"
        strSql = strSql + ",tb1.HCD as tb1_HCD"
        strSql = strSql + ",tb1.DIV as tb1_DIV"
        strSql = strSql + ",tb1.CHKKEY as tb1_CHKKEY"

        ' Each group is seven columns with suffixes 01 to 07. Every group selected here appears
        ' again in the SET clause below, in the same order.
        strSql = strSql + ",tb1.J300101 as tb1_J300101"
        strSql = strSql + ",tb1.J300102 as tb1_J300102"
        strSql = strSql + ",tb1.J300103 as tb1_J300103"
        strSql = strSql + ",tb1.J300104 as tb1_J300104"
        strSql = strSql + ",tb1.J300105 as tb1_J300105"
        strSql = strSql + ",tb1.J300106 as tb1_J300106"
        strSql = strSql + ",tb1.J300107 as tb1_J300107"


        strSql = strSql + ",tb1.J300201 as tb1_J300201"
        strSql = strSql + ",tb1.J300202 as tb1_J300202"
        strSql = strSql + ",tb1.J300203 as tb1_J300203"
        strSql = strSql + ",tb1.J300204 as tb1_J300204"
        strSql = strSql + ",tb1.J300205 as tb1_J300205"
        strSql = strSql + ",tb1.J300206 as tb1_J300206"
        strSql = strSql + ",tb1.J300207 as tb1_J300207"


        strSql = strSql + ",tb1.J300301 as tb1_J300301"
        strSql = strSql + ",tb1.J300302 as tb1_J300302"
        strSql = strSql + ",tb1.J300303 as tb1_J300303"
        strSql = strSql + ",tb1.J300304 as tb1_J300304"
        strSql = strSql + ",tb1.J300305 as tb1_J300305"
        strSql = strSql + ",tb1.J300306 as tb1_J300306"
        strSql = strSql + ",tb1.J300307 as tb1_J300307"


        strSql = strSql + ",tb1.J300401 as tb1_J300401"
        strSql = strSql + ",tb1.J300402 as tb1_J300402"
        strSql = strSql + ",tb1.J300403 as tb1_J300403"
        strSql = strSql + ",tb1.J300404 as tb1_J300404"
        strSql = strSql + ",tb1.J300405 as tb1_J300405"
        strSql = strSql + ",tb1.J300406 as tb1_J300406"
        strSql = strSql + ",tb1.J300407 as tb1_J300407"


        strSql = strSql + ",tb1.J304001 as tb1_J304001"
        strSql = strSql + ",tb1.J304002 as tb1_J304002"
        strSql = strSql + ",tb1.J304003 as tb1_J304003"
        strSql = strSql + ",tb1.J304004 as tb1_J304004"
        strSql = strSql + ",tb1.J304005 as tb1_J304005"
        strSql = strSql + ",tb1.J304006 as tb1_J304006"
        strSql = strSql + ",tb1.J304007 as tb1_J304007"


        strSql = strSql + ",tb1.J304101 as tb1_J304101"
        strSql = strSql + ",tb1.J304102 as tb1_J304102"
        strSql = strSql + ",tb1.J304103 as tb1_J304103"
        strSql = strSql + ",tb1.J304104 as tb1_J304104"
        strSql = strSql + ",tb1.J304105 as tb1_J304105"
        strSql = strSql + ",tb1.J304106 as tb1_J304106"
        strSql = strSql + ",tb1.J304107 as tb1_J304107"


        strSql = strSql + ",tb1.J304201 as tb1_J304201"
        strSql = strSql + ",tb1.J304202 as tb1_J304202"
        strSql = strSql + ",tb1.J304203 as tb1_J304203"
        strSql = strSql + ",tb1.J304204 as tb1_J304204"
        strSql = strSql + ",tb1.J304205 as tb1_J304205"
        strSql = strSql + ",tb1.J304206 as tb1_J304206"
        strSql = strSql + ",tb1.J304207 as tb1_J304207"


        strSql = strSql + ",tb1.J304401 as tb1_J304401"
        strSql = strSql + ",tb1.J304402 as tb1_J304402"
        strSql = strSql + ",tb1.J304403 as tb1_J304403"
        strSql = strSql + ",tb1.J304404 as tb1_J304404"
        strSql = strSql + ",tb1.J304405 as tb1_J304405"
        strSql = strSql + ",tb1.J304406 as tb1_J304406"
        strSql = strSql + ",tb1.J304407 as tb1_J304407"


        strSql = strSql + ",tb1.J304501 as tb1_J304501"
        strSql = strSql + ",tb1.J304502 as tb1_J304502"
        strSql = strSql + ",tb1.J304503 as tb1_J304503"
        strSql = strSql + ",tb1.J304504 as tb1_J304504"
        strSql = strSql + ",tb1.J304505 as tb1_J304505"
        strSql = strSql + ",tb1.J304506 as tb1_J304506"
        strSql = strSql + ",tb1.J304507 as tb1_J304507"


        strSql = strSql + ",tb1.J304701 as tb1_J304701"
        strSql = strSql + ",tb1.J304702 as tb1_J304702"
        strSql = strSql + ",tb1.J304703 as tb1_J304703"
        strSql = strSql + ",tb1.J304704 as tb1_J304704"
        strSql = strSql + ",tb1.J304705 as tb1_J304705"
        strSql = strSql + ",tb1.J304706 as tb1_J304706"
        strSql = strSql + ",tb1.J304707 as tb1_J304707"


        strSql = strSql + ",tb1.J304801 as tb1_J304801"
        strSql = strSql + ",tb1.J304802 as tb1_J304802"
        strSql = strSql + ",tb1.J304803 as tb1_J304803"
        strSql = strSql + ",tb1.J304804 as tb1_J304804"
        strSql = strSql + ",tb1.J304805 as tb1_J304805"
        strSql = strSql + ",tb1.J304806 as tb1_J304806"
        strSql = strSql + ",tb1.J304807 as tb1_J304807"

        'メインテーブル
        strSql = strSql + " from JISY07032 as tb1"


        ' gikbn1 picks the branch. With 0, "0 = 0" holds and "0= 1" fails, so only rows with HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, the HCD test is skipped and rows match when their 保険者マスタ
        ' entry for the same TCD and HCD has SEL = 1. Any other value makes both branches false,
        ' so nothing is selected and the method returns True without changes. NENDO is compared as
        ' quoted text; TCD and DIV are compared as numbers.
        strSql = strSql + "  where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "' " + " and " _
                     + " tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and " _
                     + " ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and   " + gikbn1.ToString + " = 0) or ( " _
                     + "(select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                     + " and  HCD = tb1.HCD) " _
                     + " = 1 " _
                     + " and   " + gikbn1.ToString + "= 1))" _
                     + "  and  tb1.DIV = 01 "

        Try
            dr = db.ExecuteSql2(strSql)
            Dim updsql As String

            ' If no rows match, the loop never runs and the table is left untouched, yet ret still
            ' becomes True.
            If dr.HasRows Then
                Do While dr.Read()

                    ' The statement is rebuilt from scratch on every row, so nothing from the
                    ' previous row carries over.
                    updsql = "UPDATE JISY07032 SET "
                    ' NENDO and CHKKEY are wrapped in quotes as text, while TCD, HCD and DIV are
                    ' concatenated bare and must hold numeric values for the SQL to parse.
                    updsql += " NENDO = " + " '" & dr("tb1_NENDO") & "'"
                    updsql += ",TCD =  " & dr("tb1_TCD")
                    updsql += ",HCD =  " & dr("tb1_HCD")
                    updsql += ",DIV =  " & dr("tb1_DIV")
                    updsql += ",CHKKEY = " + " '" & dr("tb1_CHKKEY") & "'"

                    ' The groups J3001 through J3004 and J3040 are assigned an empty string
                    ' literal, so these columns must accept text.
                    updsql += ",J300101 = " + " ''"
                    updsql += ",J300102 = " + " ''"
                    updsql += ",J300103 = " + " ''"
                    updsql += ",J300104 = " + " ''"
                    updsql += ",J300105 = " + " ''"
                    updsql += ",J300106 = " + " ''"
                    updsql += ",J300107 = " + " ''"

                    updsql += ",J300201 = " + " ''"
                    updsql += ",J300202 = " + " ''"
                    updsql += ",J300203 = " + " ''"
                    updsql += ",J300204 = " + " ''"
                    updsql += ",J300205 = " + " ''"
                    updsql += ",J300206 = " + " ''"
                    updsql += ",J300207 = " + " ''"

                    updsql += ",J300301 = " + " ''"
                    updsql += ",J300302 = " + " ''"
                    updsql += ",J300303 = " + " ''"
                    updsql += ",J300304 = " + " ''"
                    updsql += ",J300305 = " + " ''"
                    updsql += ",J300306 = " + " ''"
                    updsql += ",J300307 = " + " ''"

                    updsql += ",J300401 = " + " ''"
                    updsql += ",J300402 = " + " ''"
                    updsql += ",J300403 = " + " ''"
                    updsql += ",J300404 = " + " ''"
                    updsql += ",J300405 = " + " ''"
                    updsql += ",J300406 = " + " ''"
                    updsql += ",J300407 = " + " ''"

                    updsql += ",J304001 = " + " ''"
                    updsql += ",J304002 = " + " ''"
                    updsql += ",J304003 = " + " ''"
                    updsql += ",J304004 = " + " ''"
                    updsql += ",J304005 = " + " ''"
                    updsql += ",J304006 = " + " ''"
                    updsql += ",J304007 = " + " ''"

                    ' The J3041 group is reset to 0; 0.ToString yields "0", so the assignment is a
                    ' plain numeric literal.
                    updsql += ",J304101 =  " + 0.ToString
                    updsql += ",J304102 =  " + 0.ToString
                    updsql += ",J304103 =  " + 0.ToString
                    updsql += ",J304104 =  " + 0.ToString
                    updsql += ",J304105 =  " + 0.ToString
                    updsql += ",J304106 =  " + 0.ToString
                    updsql += ",J304107 =  " + 0.ToString

                    ' The J3042 group is written back with exactly the value just read, so these
                    ' columns keep their contents. The value is unquoted, so it must render as a
                    ' valid SQL literal.
                    updsql += ",J304201 =  " & dr("tb1_J304201")
                    updsql += ",J304202 =  " & dr("tb1_J304202")
                    updsql += ",J304203 =  " & dr("tb1_J304203")
                    updsql += ",J304204 =  " & dr("tb1_J304204")
                    updsql += ",J304205 =  " & dr("tb1_J304205")
                    updsql += ",J304206 =  " & dr("tb1_J304206")
                    updsql += ",J304207 =  " & dr("tb1_J304207")

                    ' The J3044 group is zeroed the same way as J3041.
                    updsql += ",J304401 =  " + 0.ToString
                    updsql += ",J304402 =  " + 0.ToString
                    updsql += ",J304403 =  " + 0.ToString
                    updsql += ",J304404 =  " + 0.ToString
                    updsql += ",J304405 =  " + 0.ToString
                    updsql += ",J304406 =  " + 0.ToString
                    updsql += ",J304407 =  " + 0.ToString

                    ' The J3045 group is zeroed as well.
                    updsql += ",J304501 =  " + 0.ToString
                    updsql += ",J304502 =  " + 0.ToString
                    updsql += ",J304503 =  " + 0.ToString
                    updsql += ",J304504 =  " + 0.ToString
                    updsql += ",J304505 =  " + 0.ToString
                    updsql += ",J304506 =  " + 0.ToString
                    updsql += ",J304507 =  " + 0.ToString

                    ' The J3047 group is copied back as read, the same as J3042, leaving it
                    ' unchanged.
                    updsql += ",J304701 =  " & dr("tb1_J304701")
                    updsql += ",J304702 =  " & dr("tb1_J304702")
                    updsql += ",J304703 =  " & dr("tb1_J304703")
                    updsql += ",J304704 =  " & dr("tb1_J304704")
                    updsql += ",J304705 =  " & dr("tb1_J304705")
                    updsql += ",J304706 =  " & dr("tb1_J304706")
                    updsql += ",J304707 =  " & dr("tb1_J304707")

                    ' The J3048 group is also copied back unchanged.
                    updsql += ",J304801 =  " & dr("tb1_J304801")
                    updsql += ",J304802 =  " & dr("tb1_J304802")
                    updsql += ",J304803 =  " & dr("tb1_J304803")
                    updsql += ",J304804 =  " & dr("tb1_J304804")
                    updsql += ",J304805 =  " & dr("tb1_J304805")
                    updsql += ",J304806 =  " & dr("tb1_J304806")
                    updsql += ",J304807 =  " & dr("tb1_J304807")


                    ' PKSEQ limits each statement to the single row it was built from, so a row
                    ' outside the select filter is never touched.
                    updsql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each UPDATE runs immediately, while the reader is still open on the select,
                    ' one statement per matching row.
                    db.ExecuteSql(updsql)

                Loop
            End If
            ' This is reached only after every matching row has had its UPDATE executed without an
            ' exception.
            ret = True
        Catch ex As Exception

            ' The original exception is kept as InnerException, and the method name is put in
            ' front of its message so the failing step can be identified.
            Throw New Exception("J06032更32 " + ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure, after the loop has finished or
            ' been aborted by an exception.
            If dr IsNot Nothing Then dr.Dispose()
        End Try


        Return ret


    End Function

End Class
