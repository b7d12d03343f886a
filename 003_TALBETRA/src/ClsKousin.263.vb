' Rewrites JISY07012 rows with DIV 3 for the current year and prefecture, selecting either the one
' insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0) or every insurer whose 保険者マスタ SEL is 1 (gikbn1 = 1).
' J060111更42 blanks the text columns and zeroes the numeric columns. J060111更43 joins JISY07WK and
' fills one two-digit-suffixed column group per joined row. Both methods read rows through
' db.ExecuteSql2 and then issue one UPDATE per row through db.ExecuteSql, using the shared gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, db and cm. If 42 runs before 43, any suffix group with no JISY07WK
' row keeps the zero or blank values that 42 wrote.
Imports System.Data.Odbc

Partial Public Class ClsKousin
#Region "変数"
#End Region

#Region "JISY07012更新(保険者毎)"
    ''' <summary>
    ''' JISY07012更新(保険者毎)
    ''' </summary>
    ''' <remarks>市町・国保・広連合でオール０を格納</remarks>
    Public Function J060111更42(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside the Try so that the Finally block can dispose it whether
        ' the query succeeds or fails.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after every row is processed, and every failure is rethrown, so a
        ' normal return always yields True.
        Dim flg As Boolean = False
        ' Selects the key columns and every J column group; each group ends in a two-digit suffix
        ' from 01 to 07, the same suffix J060111更43 builds from JISY07WK.DIV.
        Dim Sql As String = "select "
        Sql += " tb1.PKSEQ as tb1_PKSEQ"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.DIV as tb1_DIV"
        Sql += ",tb1.CHKKEY as tb1_CHKKEY"
        Sql += ",tb1.J400101 as tb1_J400101"
        Sql += ",tb1.J400102 as tb1_J400102"
        Sql += ",tb1.J400103 as tb1_J400103"
        Sql += ",tb1.J400104 as tb1_J400104"
        Sql += ",tb1.J400105 as tb1_J400105"
        Sql += ",tb1.J400106 as tb1_J400106"
        Sql += ",tb1.J400107 as tb1_J400107"
        Sql += ",tb1.J400201 as tb1_J400201"
        Sql += ",tb1.J400202 as tb1_J400202"
        Sql += ",tb1.J400203 as tb1_J400203"
        Sql += ",tb1.J400204 as tb1_J400204"
        Sql += ",tb1.J400205 as tb1_J400205"
        Sql += ",tb1.J400206 as tb1_J400206"
        Sql += ",tb1.J400207 as tb1_J400207"
        Sql += ",tb1.J400301 as tb1_J400301"
        Sql += ",tb1.J400302 as tb1_J400302"
        Sql += ",tb1.J400303 as tb1_J400303"
        Sql += ",tb1.J400304 as tb1_J400304"
        Sql += ",tb1.J400305 as tb1_J400305"
        Sql += ",tb1.J400306 as tb1_J400306"
        Sql += ",tb1.J400307 as tb1_J400307"
        Sql += ",tb1.J400401 as tb1_J400401"
        Sql += ",tb1.J400402 as tb1_J400402"
        Sql += ",tb1.J400403 as tb1_J400403"
        Sql += ",tb1.J400404 as tb1_J400404"
        Sql += ",tb1.J400405 as tb1_J400405"
        Sql += ",tb1.J400406 as tb1_J400406"
        Sql += ",tb1.J400407 as tb1_J400407"
        Sql += ",tb1.J404001 as tb1_J404001"
        Sql += ",tb1.J404002 as tb1_J404002"
        Sql += ",tb1.J404003 as tb1_J404003"
        Sql += ",tb1.J404004 as tb1_J404004"
        Sql += ",tb1.J404005 as tb1_J404005"
        Sql += ",tb1.J404006 as tb1_J404006"
        Sql += ",tb1.J404007 as tb1_J404007"
        Sql += ",tb1.J404101 as tb1_J404101"
        Sql += ",tb1.J404102 as tb1_J404102"
        Sql += ",tb1.J404103 as tb1_J404103"
        Sql += ",tb1.J404104 as tb1_J404104"
        Sql += ",tb1.J404105 as tb1_J404105"
        Sql += ",tb1.J404106 as tb1_J404106"
        Sql += ",tb1.J404107 as tb1_J404107"
        Sql += ",tb1.J404401 as tb1_J404401"
        Sql += ",tb1.J404402 as tb1_J404402"
        Sql += ",tb1.J404403 as tb1_J404403"
        Sql += ",tb1.J404404 as tb1_J404404"
        Sql += ",tb1.J404405 as tb1_J404405"
        Sql += ",tb1.J404406 as tb1_J404406"
        Sql += ",tb1.J404407 as tb1_J404407"
        Sql += ",tb1.J404501 as tb1_J404501"
        Sql += ",tb1.J404502 as tb1_J404502"
        Sql += ",tb1.J404503 as tb1_J404503"
        Sql += ",tb1.J404504 as tb1_J404504"
        Sql += ",tb1.J404505 as tb1_J404505"
        Sql += ",tb1.J404506 as tb1_J404506"
        Sql += ",tb1.J404507 as tb1_J404507"
        Sql += ",tb1.J434101 as tb1_J434101"
        Sql += ",tb1.J434102 as tb1_J434102"
        Sql += ",tb1.J434103 as tb1_J434103"
        Sql += ",tb1.J434104 as tb1_J434104"
        Sql += ",tb1.J434105 as tb1_J434105"
        Sql += ",tb1.J434106 as tb1_J434106"
        Sql += ",tb1.J434107 as tb1_J434107"
        Sql += ",tb1.J434501 as tb1_J434501"
        Sql += ",tb1.J434502 as tb1_J434502"
        Sql += ",tb1.J434503 as tb1_J434503"
        Sql += ",tb1.J434504 as tb1_J434504"
        Sql += ",tb1.J434505 as tb1_J434505"
        Sql += ",tb1.J434506 as tb1_J434506"
        Sql += ",tb1.J434507 as tb1_J434507"
        Sql += ",tb1.J464101 as tb1_J464101"
        Sql += ",tb1.J464102 as tb1_J464102"
        Sql += ",tb1.J464103 as tb1_J464103"
        Sql += ",tb1.J464104 as tb1_J464104"
        Sql += ",tb1.J464105 as tb1_J464105"
        Sql += ",tb1.J464106 as tb1_J464106"
        Sql += ",tb1.J464107 as tb1_J464107"
        Sql += ",tb1.J464501 as tb1_J464501"
        Sql += ",tb1.J464502 as tb1_J464502"
        Sql += ",tb1.J464503 as tb1_J464503"
        Sql += ",tb1.J464504 as tb1_J464504"
        Sql += ",tb1.J464505 as tb1_J464505"
        Sql += ",tb1.J464506 as tb1_J464506"
        Sql += ",tb1.J464507 as tb1_J464507"
        Sql += " from JISY07012 as tb1"
        ' gikbn1 is pasted in as a literal, so each OR branch reduces to a constant test. With
        ' gikbn1 = 0 the filter becomes "(HCD = insurer and 0 = 0) or (SEL = 1 and 0 = 1)", which
        ' matches only the current insurer. With 1 it matches every insurer in the prefecture
        ' whose SEL is 1. Any other value matches no rows. NENDO is compared as a quoted string,
        ' while TCD, HCD and DIV are compared as numbers.
        Sql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
            & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " & " " _
            & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" _
            & " where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD)" _
            & "  = 1 " _
            & " and   " & gikbn1.ToString & "= 1))" _
            & "  and " & " tb1.DIV = 03 "
        Try
            ' Runs the SELECT and keeps the open reader; the UPDATEs below are issued while this
            ' reader is still being read.
            dr = db.ExecuteSql2(Sql)
            ' With no matching rows the loop is skipped and the method still returns True.
            If dr.HasRows = True Then
                Dim strSQL As String
                While dr.Read
                    ' Each selected row gets its own UPDATE, keyed by PKSEQ.
                    strSQL = "UPDATE JISY07012 SET "
                    ' The key columns are written back with the values just read, so only the J
                    ' columns actually change. Single quotes in text keys are doubled so they stay
                    ' valid SQL literals.
                    strSQL += " NENDO = " & " '" & dr("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    strSQL += ",TCD = " & " " & dr("tb1_TCD")
                    strSQL += ",HCD = " & " " & dr("tb1_HCD")
                    strSQL += ",DIV = " & " " & dr("tb1_DIV")
                    strSQL += ",CHKKEY = " & " '" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"

                    ' The text groups J4001xx to J4004xx and J4040xx are cleared to empty strings
                    ' for all seven suffixes.
                    strSQL += ",J400101 =  ''"
                    strSQL += ",J400102 =  ''"
                    strSQL += ",J400103 =  ''"
                    strSQL += ",J400104 =  ''"
                    strSQL += ",J400105 =  ''"
                    strSQL += ",J400106 =  ''"
                    strSQL += ",J400107 =  ''"

                    strSQL += ",J400201 =  ''"
                    strSQL += ",J400202 =  ''"
                    strSQL += ",J400203 =  ''"
                    strSQL += ",J400204 =  ''"
                    strSQL += ",J400205 =  ''"
                    strSQL += ",J400206 =  ''"
                    strSQL += ",J400207 =  ''"

                    strSQL += ",J400301 =  ''"
                    strSQL += ",J400302 =  ''"
                    strSQL += ",J400303 =  ''"
                    strSQL += ",J400304 =  ''"
                    strSQL += ",J400305 =  ''"
                    strSQL += ",J400306 =  ''"
                    strSQL += ",J400307 =  ''"

                    strSQL += ",J400401 =  ''"
                    strSQL += ",J400402 =  ''"
                    strSQL += ",J400403 =  ''"
                    strSQL += ",J400404 =  ''"
                    strSQL += ",J400405 =  ''"
                    strSQL += ",J400406 =  ''"
                    strSQL += ",J400407 =  ''"

                    strSQL += ",J404001 =  ''"
                    strSQL += ",J404002 =  ''"
                    strSQL += ",J404003 =  ''"
                    strSQL += ",J404004 =  ''"
                    strSQL += ",J404005 =  ''"
                    strSQL += ",J404006 =  ''"
                    strSQL += ",J404007 =  ''"

                    ' The numeric groups J4041xx, J4044xx, J4045xx, J4341xx, J4345xx, J4641xx and
                    ' J4645xx are set to 0. These are the same columns that J060111更43 fills with
                    ' amounts, a factor and products.
                    strSQL += ",J404101 =  " & 0
                    strSQL += ",J404102 =  " & 0
                    strSQL += ",J404103 =  " & 0
                    strSQL += ",J404104 =  " & 0
                    strSQL += ",J404105 =  " & 0
                    strSQL += ",J404106 =  " & 0
                    strSQL += ",J404107 =  " & 0
                    strSQL += ",J404401 =  " & 0
                    strSQL += ",J404402 =  " & 0
                    strSQL += ",J404403 =  " & 0
                    strSQL += ",J404404 =  " & 0
                    strSQL += ",J404405 =  " & 0
                    strSQL += ",J404406 =  " & 0
                    strSQL += ",J404407 =  " & 0
                    strSQL += ",J404501 =  " & 0
                    strSQL += ",J404502 =  " & 0
                    strSQL += ",J404503 =  " & 0
                    strSQL += ",J404504 =  " & 0
                    strSQL += ",J404505 =  " & 0
                    strSQL += ",J404506 =  " & 0
                    strSQL += ",J404507 =  " & 0
                    strSQL += ",J434101 =  " & 0
                    strSQL += ",J434102 =  " & 0
                    strSQL += ",J434103 =  " & 0
                    strSQL += ",J434104 =  " & 0
                    strSQL += ",J434105 =  " & 0
                    strSQL += ",J434106 =  " & 0
                    strSQL += ",J434107 =  " & 0
                    strSQL += ",J434501 =  " & 0
                    strSQL += ",J434502 =  " & 0
                    strSQL += ",J434503 =  " & 0
                    strSQL += ",J434504 =  " & 0
                    strSQL += ",J434505 =  " & 0
                    strSQL += ",J434506 =  " & 0
                    strSQL += ",J434507 =  " & 0
                    strSQL += ",J464101 =  " & 0
                    strSQL += ",J464102 =  " & 0
                    strSQL += ",J464103 =  " & 0
                    strSQL += ",J464104 =  " & 0
                    strSQL += ",J464105 =  " & 0
                    strSQL += ",J464106 =  " & 0
                    strSQL += ",J464107 =  " & 0
                    strSQL += ",J464501 =  " & 0
                    strSQL += ",J464502 =  " & 0
                    strSQL += ",J464503 =  " & 0
                    strSQL += ",J464504 =  " & 0
                    strSQL += ",J464505 =  " & 0
                    strSQL += ",J464506 =  " & 0
                    strSQL += ",J464507 =  " & 0
                    ' PKSEQ is inserted unquoted, so it is expected to be numeric.
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' Reached only when every UPDATE has run without throwing.
            flg = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original as the inner
            ' exception. UPDATEs already issued for earlier rows are not undone here.
            Throw New Exception("J060111更42 " & ex.Message, ex)
        Finally
            ' Releases the reader on both the success path and the exception path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return flg
    End Function
#End Region

#Region "JISY07012更新(保険者毎)"
    ''' <summary>
    ''' JISY07012更新(保険者毎)
    ''' </summary>
    ''' <remarks>市町・国保・広連合でデータあり</remarks>
    Public Function J060111更43(ByVal gikbn1 As Integer) As Boolean
        ' Uses the same reader lifetime as J060111更42: the reader is opened in the Try and
        ' disposed in the Finally.
        Dim dr As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        ' Selects the same JISY07012 columns as J060111更42, plus the JISY07WK values that become
        ' the new column contents.
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J400101 as tb1_J400101"
        strSQL += ",tb1.J400102 as tb1_J400102"
        strSQL += ",tb1.J400103 as tb1_J400103"
        strSQL += ",tb1.J400104 as tb1_J400104"
        strSQL += ",tb1.J400105 as tb1_J400105"
        strSQL += ",tb1.J400106 as tb1_J400106"
        strSQL += ",tb1.J400107 as tb1_J400107"
        strSQL += ",tb1.J400201 as tb1_J400201"
        strSQL += ",tb1.J400202 as tb1_J400202"
        strSQL += ",tb1.J400203 as tb1_J400203"
        strSQL += ",tb1.J400204 as tb1_J400204"
        strSQL += ",tb1.J400205 as tb1_J400205"
        strSQL += ",tb1.J400206 as tb1_J400206"
        strSQL += ",tb1.J400207 as tb1_J400207"
        strSQL += ",tb1.J400301 as tb1_J400301"
        strSQL += ",tb1.J400302 as tb1_J400302"
        strSQL += ",tb1.J400303 as tb1_J400303"
        strSQL += ",tb1.J400304 as tb1_J400304"
        strSQL += ",tb1.J400305 as tb1_J400305"
        strSQL += ",tb1.J400306 as tb1_J400306"
        strSQL += ",tb1.J400307 as tb1_J400307"
        strSQL += ",tb1.J400401 as tb1_J400401"
        strSQL += ",tb1.J400402 as tb1_J400402"
        strSQL += ",tb1.J400403 as tb1_J400403"
        strSQL += ",tb1.J400404 as tb1_J400404"
        strSQL += ",tb1.J400405 as tb1_J400405"
        strSQL += ",tb1.J400406 as tb1_J400406"
        strSQL += ",tb1.J400407 as tb1_J400407"
        strSQL += ",tb1.J404001 as tb1_J404001"
        strSQL += ",tb1.J404002 as tb1_J404002"
        strSQL += ",tb1.J404003 as tb1_J404003"
        strSQL += ",tb1.J404004 as tb1_J404004"
        strSQL += ",tb1.J404005 as tb1_J404005"
        strSQL += ",tb1.J404006 as tb1_J404006"
        strSQL += ",tb1.J404007 as tb1_J404007"
        strSQL += ",tb1.J404101 as tb1_J404101"
        strSQL += ",tb1.J404102 as tb1_J404102"
        strSQL += ",tb1.J404103 as tb1_J404103"
        strSQL += ",tb1.J404104 as tb1_J404104"
        strSQL += ",tb1.J404105 as tb1_J404105"
        strSQL += ",tb1.J404106 as tb1_J404106"
        strSQL += ",tb1.J404107 as tb1_J404107"
        strSQL += ",tb1.J404401 as tb1_J404401"
        strSQL += ",tb1.J404402 as tb1_J404402"
        strSQL += ",tb1.J404403 as tb1_J404403"
        strSQL += ",tb1.J404404 as tb1_J404404"
        strSQL += ",tb1.J404405 as tb1_J404405"
        strSQL += ",tb1.J404406 as tb1_J404406"
        strSQL += ",tb1.J404407 as tb1_J404407"
        strSQL += ",tb1.J404501 as tb1_J404501"
        strSQL += ",tb1.J404502 as tb1_J404502"
        strSQL += ",tb1.J404503 as tb1_J404503"
        strSQL += ",tb1.J404504 as tb1_J404504"
        strSQL += ",tb1.J404505 as tb1_J404505"
        strSQL += ",tb1.J404506 as tb1_J404506"
        strSQL += ",tb1.J404507 as tb1_J404507"
        strSQL += ",tb1.J434101 as tb1_J434101"
        strSQL += ",tb1.J434102 as tb1_J434102"
        strSQL += ",tb1.J434103 as tb1_J434103"
        strSQL += ",tb1.J434104 as tb1_J434104"
        strSQL += ",tb1.J434105 as tb1_J434105"
        strSQL += ",tb1.J434106 as tb1_J434106"
        strSQL += ",tb1.J434107 as tb1_J434107"
        strSQL += ",tb1.J434501 as tb1_J434501"
        strSQL += ",tb1.J434502 as tb1_J434502"
        strSQL += ",tb1.J434503 as tb1_J434503"
        strSQL += ",tb1.J434504 as tb1_J434504"
        strSQL += ",tb1.J434505 as tb1_J434505"
        strSQL += ",tb1.J434506 as tb1_J434506"
        strSQL += ",tb1.J434507 as tb1_J434507"
        strSQL += ",tb1.J464101 as tb1_J464101"
        strSQL += ",tb1.J464102 as tb1_J464102"
        strSQL += ",tb1.J464103 as tb1_J464103"
        strSQL += ",tb1.J464104 as tb1_J464104"
        strSQL += ",tb1.J464105 as tb1_J464105"
        strSQL += ",tb1.J464106 as tb1_J464106"
        strSQL += ",tb1.J464107 as tb1_J464107"
        strSQL += ",tb1.J464501 as tb1_J464501"
        strSQL += ",tb1.J464502 as tb1_J464502"
        strSQL += ",tb1.J464503 as tb1_J464503"
        strSQL += ",tb1.J464504 as tb1_J464504"
        strSQL += ",tb1.J464505 as tb1_J464505"
        strSQL += ",tb1.J464506 as tb1_J464506"
        strSQL += ",tb1.J464507 as tb1_J464507"

        ' tb2_DIV picks which suffix group is written. J0001 to J0004 and J0040 are copied as
        ' text. J0041, J0341 and J0641 are amounts, each multiplied by the J0044 factor.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"
        strSQL += ",tb2.J0341 as tb2_J0341"
        strSQL += ",tb2.J0641 as tb2_J0641"

        strSQL += " from JISY07012 as tb1"
        ' Inner join on year, prefecture and insurer. A JISY07012 row with no JISY07WK partner is
        ' not updated. A row with several partners at different DIV values is returned once per
        ' partner, and each UPDATE fills a different suffix group. For example, tb2 DIV 2 and DIV
        ' 5 produce two UPDATEs that set J400102… and J400105….
        strSQL += " inner join JISY07WK as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"
        ' The filter is identical to J060111更42: gikbn1 0 selects the single current insurer, 1
        ' selects insurers with SEL = 1, and any other value selects nothing.
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
            & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " & " " _
            & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" _
            & " where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD)" _
            & "  = 1 " _
            & " and   " & gikbn1.ToString & "= 1))"
        ' Restates the join keys and limits tb1 to DIV 3. It also caps tb2.DIV at 7 so the
        ' generated suffix stays within the 01–07 column groups listed above.
        strSQL += " and  tb1.NENDO = tb2.NENDO " _
                & " and " _
                & " tb1.TCD = tb2.TCD " _
                & " and " _
                & " tb1.HCD = tb2.HCD " _
                & " and " _
                & " tb1.DIV = 03" _
                & " and " _
                & "tb2.DIV <= 7"
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Dim strSQL2 As String
                ' These are Decimal values despite the dbl names, so the products below are
                ' computed in decimal arithmetic.
                Dim dbl1 As Decimal
                Dim dbl2 As Decimal
                Dim dbl3 As Decimal
                Dim dbl4 As Decimal
                While dr.Read
                    ' The database values are converted implicitly to Decimal. A NULL in these
                    ' columns would fail the conversion and end in the Catch.
                    dbl1 = dr("tb2_J0041")
                    ' The factor passes through cm.Round with arguments 4 and 0 once per row. That
                    ' single value is then both stored and used in all three products, so J4044xx
                    ' always matches the factor that was multiplied.
                    dbl2 = cm.Round(dr("tb2_J0044"), 4, 0)
                    dbl3 = dr("tb2_J0341")
                    dbl4 = dr("tb2_J0641")
                    strSQL2 = "UPDATE JISY07012 SET "
                    strSQL2 += " NENDO = " & " '" & dr("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    strSQL2 += ",TCD = " & " " & dr("tb1_TCD")
                    strSQL2 += ",HCD = " & " " & dr("tb1_HCD")
                    strSQL2 += ",DIV = " & " " & dr("tb1_DIV")
                    strSQL2 += ",CHKKEY = " & " '" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"

                    ' The suffix comes from tb2.DIV formatted with "d2": DIV 3 gives "03", so
                    ' "J4001" & "03" targets column J400103.
                    Dim DIV As Integer = dr("tb2_DIV")
                    ' Text values from JISY07WK are copied with single quotes doubled, the same
                    ' escaping used for NENDO and CHKKEY.
                    strSQL2 += ",J4001" & DIV.ToString("d2") & "='" & dr("tb2_J0001").ToString().Replace("'", "''") & "'"
                    strSQL2 += ",J4002" & DIV.ToString("d2") & "='" & dr("tb2_J0002").ToString().Replace("'", "''") & "'"
                    strSQL2 += ",J4003" & DIV.ToString("d2") & "='" & dr("tb2_J0003").ToString().Replace("'", "''") & "'"
                    strSQL2 += ",J4004" & DIV.ToString("d2") & "='" & dr("tb2_J0004").ToString().Replace("'", "''") & "'"
                    strSQL2 += ",J4040" & DIV.ToString("d2") & "='" & dr("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ' The amount and the factor are appended to the SQL as the text of the Decimal
                    ' values.
                    strSQL2 += ",J4041" & DIV.ToString("d2") & "=" & dbl1
                    strSQL2 += ",J4044" & DIV.ToString("d2") & "=" & dbl2
                    ' J4045xx holds the amount times the factor, passed to cm.Round with arguments
                    ' 0 and 1. For example, an amount of 1200 with a factor of 0.1234 gives the
                    ' product 148.08 before that call.
                    strSQL2 += ",J4045" & DIV.ToString("d2") & "=" & cm.Round(dbl1 * dbl2, 0, 1)
                    strSQL2 += ",J4341" & DIV.ToString("d2") & "=" & dbl3
                    ' Uses the same factor dbl2 as the J4045 product, applied to the J0341 amount.
                    strSQL2 += ",J4345" & DIV.ToString("d2") & "=" & cm.Round(dbl3 * dbl2, 0, 1)
                    strSQL2 += ",J4641" & DIV.ToString("d2") & "=" & dbl4
                    ' Uses the same factor again, applied to the J0641 amount.
                    strSQL2 += ",J4645" & DIV.ToString("d2") & "=" & cm.Round(dbl4 * dbl2, 0, 1)
                    ' Each UPDATE touches only the tb1 row it was built from. Rows with several
                    ' JISY07WK partners are therefore updated repeatedly, once per suffix.
                    strSQL2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL2)
                End While
            End If
            ' Reached only after every joined row has been written.
            flg = True
        Catch ex As Exception
            ' Wraps the error with the method name and keeps the inner exception. Rows updated
            ' before the failure stay updated as far as this method is concerned.
            Throw New Exception("J060111更43 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop finished or threw.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return flg
    End Function
#End Region

End Class
