' These two 被保険者集計表(①)（様式１） routines work on JISY07012 rows with DIV 6 for the current gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The rows are picked either by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or by the SEL flag in 保険者マスタ,
' depending on gikbn1. J060112更42 blanks the seven-slot column groups (suffixes 01 to 07) on each
' matched row. J060112更43 then fills one slot for each JISY07WK row that joins on NENDO, TCD and
' HCD, choosing the slot from that work row's DIV. Because 更43 writes only the slots present in
' JISY07WK, 更42 must run first so that uncovered slots end up blank or zero; running 更42
' afterwards would erase what 更43 wrote.
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class ClsKousin

#Region "被保険者集計表(①)（様式１）"
    '------------------------------------------------
    '被保険者集計表(①)（様式１）
    '2個イチのうち1個目
    '------------------------------------------------
    Public Function J060112更42(gikbn1 As Integer) As Boolean

        '初期化
        J060112更42 = False
        ' dr is declared outside the Try so that the Finally block can dispose it whether the
        ' query succeeds, throws, or never assigns it.
        Dim dr As OdbcDataReader = Nothing
        ' Each J4 column name is a four-character group followed by a two-digit slot from 01 to
        ' 07. For example, J400103 is group J4001, slot 03, and 更43 builds exactly these names
        ' from JISY07WK.DIV.
        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J400101 as tb1_J400101"
        strSQL &= ",tb1.J400102 as tb1_J400102"
        strSQL &= ",tb1.J400103 as tb1_J400103"
        strSQL &= ",tb1.J400104 as tb1_J400104"
        strSQL &= ",tb1.J400105 as tb1_J400105"
        strSQL &= ",tb1.J400106 as tb1_J400106"
        strSQL &= ",tb1.J400107 as tb1_J400107"
        strSQL &= ",tb1.J400201 as tb1_J400201"
        strSQL &= ",tb1.J400202 as tb1_J400202"
        strSQL &= ",tb1.J400203 as tb1_J400203"
        strSQL &= ",tb1.J400204 as tb1_J400204"
        strSQL &= ",tb1.J400205 as tb1_J400205"
        strSQL &= ",tb1.J400206 as tb1_J400206"
        strSQL &= ",tb1.J400207 as tb1_J400207"
        strSQL &= ",tb1.J400301 as tb1_J400301"
        strSQL &= ",tb1.J400302 as tb1_J400302"
        strSQL &= ",tb1.J400303 as tb1_J400303"
        strSQL &= ",tb1.J400304 as tb1_J400304"
        strSQL &= ",tb1.J400305 as tb1_J400305"
        strSQL &= ",tb1.J400306 as tb1_J400306"
        strSQL &= ",tb1.J400307 as tb1_J400307"
        strSQL &= ",tb1.J400401 as tb1_J400401"
        strSQL &= ",tb1.J400402 as tb1_J400402"
        strSQL &= ",tb1.J400403 as tb1_J400403"
        strSQL &= ",tb1.J400404 as tb1_J400404"
        strSQL &= ",tb1.J400405 as tb1_J400405"
        strSQL &= ",tb1.J400406 as tb1_J400406"
        strSQL &= ",tb1.J400407 as tb1_J400407"
        strSQL &= ",tb1.J404001 as tb1_J404001"
        strSQL &= ",tb1.J404002 as tb1_J404002"
        strSQL &= ",tb1.J404003 as tb1_J404003"
        strSQL &= ",tb1.J404004 as tb1_J404004"
        strSQL &= ",tb1.J404005 as tb1_J404005"
        strSQL &= ",tb1.J404006 as tb1_J404006"
        strSQL &= ",tb1.J404007 as tb1_J404007"
        strSQL &= ",tb1.J404101 as tb1_J404101"
        strSQL &= ",tb1.J404102 as tb1_J404102"
        strSQL &= ",tb1.J404103 as tb1_J404103"
        strSQL &= ",tb1.J404104 as tb1_J404104"
        strSQL &= ",tb1.J404105 as tb1_J404105"
        strSQL &= ",tb1.J404106 as tb1_J404106"
        strSQL &= ",tb1.J404107 as tb1_J404107"
        strSQL &= ",tb1.J404401 as tb1_J404401"
        strSQL &= ",tb1.J404402 as tb1_J404402"
        strSQL &= ",tb1.J404403 as tb1_J404403"
        strSQL &= ",tb1.J404404 as tb1_J404404"
        strSQL &= ",tb1.J404405 as tb1_J404405"
        strSQL &= ",tb1.J404406 as tb1_J404406"
        strSQL &= ",tb1.J404407 as tb1_J404407"
        strSQL &= ",tb1.J404501 as tb1_J404501"
        strSQL &= ",tb1.J404502 as tb1_J404502"
        strSQL &= ",tb1.J404503 as tb1_J404503"
        strSQL &= ",tb1.J404504 as tb1_J404504"
        strSQL &= ",tb1.J404505 as tb1_J404505"
        strSQL &= ",tb1.J404506 as tb1_J404506"
        strSQL &= ",tb1.J404507 as tb1_J404507"
        strSQL &= ",tb1.J434101 as tb1_J434101"
        strSQL &= ",tb1.J434102 as tb1_J434102"
        strSQL &= ",tb1.J434103 as tb1_J434103"
        strSQL &= ",tb1.J434104 as tb1_J434104"
        strSQL &= ",tb1.J434105 as tb1_J434105"
        strSQL &= ",tb1.J434106 as tb1_J434106"
        strSQL &= ",tb1.J434107 as tb1_J434107"
        strSQL &= ",tb1.J434501 as tb1_J434501"
        strSQL &= ",tb1.J434502 as tb1_J434502"
        strSQL &= ",tb1.J434503 as tb1_J434503"
        strSQL &= ",tb1.J434504 as tb1_J434504"
        strSQL &= ",tb1.J434505 as tb1_J434505"
        strSQL &= ",tb1.J434506 as tb1_J434506"
        strSQL &= ",tb1.J434507 as tb1_J434507"
        strSQL &= ",tb1.J464101 as tb1_J464101"
        strSQL &= ",tb1.J464102 as tb1_J464102"
        strSQL &= ",tb1.J464103 as tb1_J464103"
        strSQL &= ",tb1.J464104 as tb1_J464104"
        strSQL &= ",tb1.J464105 as tb1_J464105"
        strSQL &= ",tb1.J464106 as tb1_J464106"
        strSQL &= ",tb1.J464107 as tb1_J464107"
        strSQL &= ",tb1.J464501 as tb1_J464501"
        strSQL &= ",tb1.J464502 as tb1_J464502"
        strSQL &= ",tb1.J464503 as tb1_J464503"
        strSQL &= ",tb1.J464504 as tb1_J464504"
        strSQL &= ",tb1.J464505 as tb1_J464505"
        strSQL &= ",tb1.J464506 as tb1_J464506"
        strSQL &= ",tb1.J464507 as tb1_J464507"
        strSQL &= " from JISY07012 as tb1"
        ' gﾈﾝﾄﾞ goes into the SQL as a quoted string literal. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are
        ' inserted unquoted, so their ToString output must be a valid numeric literal.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is pasted in as a literal, so the database sees a condition such as "0 = 0". With
        ' gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 = 1 every HCD
        ' whose 保険者マスタ SEL is 1 matches. Any other value matches no row.
        strSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= "  and   " & gikbn1.ToString & " = 0)"
        ' The scalar subquery must yield at most one SEL for each TCD and HCD pair. If no master
        ' row exists it yields NULL, NULL = 1 is not true, and that row is left out under gikbn1 =
        ' 1.
        strSQL &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL &= " and  HCD = tb1.HCD) "
        strSQL &= " = 1  and   " & gikbn1.ToString & "= 1))"
        ' 06 is a numeric literal equal to 6, so only DIV 6 rows of JISY07012 are selected here.
        strSQL &= "  and  tb1.DIV = 06 "

        Try
            dr = db.ExecuteSql2(strSQL)

            ' When no row matches, nothing is updated and the function still returns True.
            If dr.HasRows Then
                Do While dr.Read()

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so only the J4 columns actually change. PKSEQ in the WHERE clause picks the
                    ' single row.
                    Dim sql As String = "UPDATE JISY07012 SET "

                    ' In VB, concatenating DBNull with "" gives "", so a null NENDO is written as
                    ' an empty string. Doubling single quotes keeps the value inside the SQL
                    ' literal; for example, A'B is written as 'A''B'.
                    sql &= " NENDO =  '" & CStr(dr("tb1_NENDO") & "").Replace("'", "''") & "'"
                    sql &= ",TCD =  " & dr("tb1_TCD")
                    sql &= ",HCD =  " & dr("tb1_HCD")
                    sql &= ",DIV =  " & dr("tb1_DIV")
                    sql &= ",CHKKEY =  '" & CStr(dr("tb1_CHKKEY") & "").Replace("'", "''") & "'"

                    ' The text groups J4001, J4002, J4003, J4004 and J4040 are cleared to an empty
                    ' string in all seven slots. 更43 writes these same groups as quoted strings.
                    sql &= ",J400101 =  ''"
                    sql &= ",J400102 =  ''"
                    sql &= ",J400103 =  ''"
                    sql &= ",J400104 =  ''"
                    sql &= ",J400105 =  ''"
                    sql &= ",J400106 =  ''"
                    sql &= ",J400107 =  ''"
                    sql &= ",J400201 =  ''"
                    sql &= ",J400202 =  ''"
                    sql &= ",J400203 =  ''"
                    sql &= ",J400204 =  ''"
                    sql &= ",J400205 =  ''"
                    sql &= ",J400206 =  ''"
                    sql &= ",J400207 =  ''"
                    sql &= ",J400301 =  ''"
                    sql &= ",J400302 =  ''"
                    sql &= ",J400303 =  ''"
                    sql &= ",J400304 =  ''"
                    sql &= ",J400305 =  ''"
                    sql &= ",J400306 =  ''"
                    sql &= ",J400307 =  ''"
                    sql &= ",J400401 =  ''"
                    sql &= ",J400402 =  ''"
                    sql &= ",J400403 =  ''"
                    sql &= ",J400404 =  ''"
                    sql &= ",J400405 =  ''"
                    sql &= ",J400406 =  ''"
                    sql &= ",J400407 =  ''"
                    sql &= ",J404001 =  ''"
                    sql &= ",J404002 =  ''"
                    sql &= ",J404003 =  ''"
                    sql &= ",J404004 =  ''"
                    sql &= ",J404005 =  ''"
                    sql &= ",J404006 =  ''"
                    sql &= ",J404007 =  ''"

                    ' The numeric groups J4041, J4044, J4045, J4341, J4345, J4641 and J4645 are
                    ' reset to 0 in all seven slots. 更43 writes these same groups as unquoted
                    ' numbers.
                    sql &= ",J404101 =  " & 0
                    sql &= ",J404102 =  " & 0
                    sql &= ",J404103 =  " & 0
                    sql &= ",J404104 =  " & 0
                    sql &= ",J404105 =  " & 0
                    sql &= ",J404106 =  " & 0
                    sql &= ",J404107 =  " & 0

                    sql &= ",J404401 =  " & 0
                    sql &= ",J404402 =  " & 0
                    sql &= ",J404403 =  " & 0
                    sql &= ",J404404 =  " & 0
                    sql &= ",J404405 =  " & 0
                    sql &= ",J404406 =  " & 0
                    sql &= ",J404407 =  " & 0

                    sql &= ",J404501 =  " & 0
                    sql &= ",J404502 =  " & 0
                    sql &= ",J404503 =  " & 0
                    sql &= ",J404504 =  " & 0
                    sql &= ",J404505 =  " & 0
                    sql &= ",J404506 =  " & 0
                    sql &= ",J404507 =  " & 0

                    sql &= ",J434101 =  " & 0
                    sql &= ",J434102 =  " & 0
                    sql &= ",J434103 =  " & 0
                    sql &= ",J434104 =  " & 0
                    sql &= ",J434105 =  " & 0
                    sql &= ",J434106 =  " & 0
                    sql &= ",J434107 =  " & 0

                    sql &= ",J434501 =  " & 0
                    sql &= ",J434502 =  " & 0
                    sql &= ",J434503 =  " & 0
                    sql &= ",J434504 =  " & 0
                    sql &= ",J434505 =  " & 0
                    sql &= ",J434506 =  " & 0
                    sql &= ",J434507 =  " & 0

                    sql &= ",J464101 =  " & 0
                    sql &= ",J464102 =  " & 0
                    sql &= ",J464103 =  " & 0
                    sql &= ",J464104 =  " & 0
                    sql &= ",J464105 =  " & 0
                    sql &= ",J464106 =  " & 0
                    sql &= ",J464107 =  " & 0

                    sql &= ",J464501 =  " & 0
                    sql &= ",J464502 =  " & 0
                    sql &= ",J464503 =  " & 0
                    sql &= ",J464504 =  " & 0
                    sql &= ",J464505 =  " & 0
                    sql &= ",J464506 =  " & 0
                    sql &= ",J464507 =  " & 0

                    ' PKSEQ is concatenated unquoted, so each UPDATE touches exactly one numeric
                    ' key.
                    sql &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' One UPDATE runs per read row while the reader is still open on the same
                    ' table. A row with DIV 6 is therefore reset once for each time it appears in
                    ' the result.
                    db.ExecuteSql(sql)

                Loop
            End If

            ' This is set only after every UPDATE has run. Any failure skips it and ends in the
            ' Throw below, so a caller sees either True or an exception, never False.
            J060112更42 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. UPDATEs already executed before the failure are not undone by this
            ' code.
            Throw New Exception("J060112更42 " & ex.Message, ex)
        Finally
            ' Disposing here releases the reader on both the success path and the exception path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function
#End Region

#Region "被保険者集計表(①)（様式１）"
    '------------------------------------------------
    '被保険者集計表(①)（様式１）
    '------------------------------------------------
    Public Function J060112更43(gikbn1 As Integer) As Boolean

        '初期化
        J060112更43 = False
        ' This uses the same reader, loop and dispose pattern as 更42, but the values written come
        ' from the joined JISY07WK row instead of blanks and zeros.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J400101 as tb1_J400101"
        strSQL &= ",tb1.J400102 as tb1_J400102"
        strSQL &= ",tb1.J400103 as tb1_J400103"
        strSQL &= ",tb1.J400104 as tb1_J400104"
        strSQL &= ",tb1.J400105 as tb1_J400105"
        strSQL &= ",tb1.J400106 as tb1_J400106"
        strSQL &= ",tb1.J400107 as tb1_J400107"
        strSQL &= ",tb1.J400201 as tb1_J400201"
        strSQL &= ",tb1.J400202 as tb1_J400202"
        strSQL &= ",tb1.J400203 as tb1_J400203"
        strSQL &= ",tb1.J400204 as tb1_J400204"
        strSQL &= ",tb1.J400205 as tb1_J400205"
        strSQL &= ",tb1.J400206 as tb1_J400206"
        strSQL &= ",tb1.J400207 as tb1_J400207"
        strSQL &= ",tb1.J400301 as tb1_J400301"
        strSQL &= ",tb1.J400302 as tb1_J400302"
        strSQL &= ",tb1.J400303 as tb1_J400303"
        strSQL &= ",tb1.J400304 as tb1_J400304"
        strSQL &= ",tb1.J400305 as tb1_J400305"
        strSQL &= ",tb1.J400306 as tb1_J400306"
        strSQL &= ",tb1.J400307 as tb1_J400307"
        strSQL &= ",tb1.J400401 as tb1_J400401"
        strSQL &= ",tb1.J400402 as tb1_J400402"
        strSQL &= ",tb1.J400403 as tb1_J400403"
        strSQL &= ",tb1.J400404 as tb1_J400404"
        strSQL &= ",tb1.J400405 as tb1_J400405"
        strSQL &= ",tb1.J400406 as tb1_J400406"
        strSQL &= ",tb1.J400407 as tb1_J400407"
        strSQL &= ",tb1.J404001 as tb1_J404001"
        strSQL &= ",tb1.J404002 as tb1_J404002"
        strSQL &= ",tb1.J404003 as tb1_J404003"
        strSQL &= ",tb1.J404004 as tb1_J404004"
        strSQL &= ",tb1.J404005 as tb1_J404005"
        strSQL &= ",tb1.J404006 as tb1_J404006"
        strSQL &= ",tb1.J404007 as tb1_J404007"
        strSQL &= ",tb1.J404101 as tb1_J404101"
        strSQL &= ",tb1.J404102 as tb1_J404102"
        strSQL &= ",tb1.J404103 as tb1_J404103"
        strSQL &= ",tb1.J404104 as tb1_J404104"
        strSQL &= ",tb1.J404105 as tb1_J404105"
        strSQL &= ",tb1.J404106 as tb1_J404106"
        strSQL &= ",tb1.J404107 as tb1_J404107"
        strSQL &= ",tb1.J404401 as tb1_J404401"
        strSQL &= ",tb1.J404402 as tb1_J404402"
        strSQL &= ",tb1.J404403 as tb1_J404403"
        strSQL &= ",tb1.J404404 as tb1_J404404"
        strSQL &= ",tb1.J404405 as tb1_J404405"
        strSQL &= ",tb1.J404406 as tb1_J404406"
        strSQL &= ",tb1.J404407 as tb1_J404407"
        strSQL &= ",tb1.J404501 as tb1_J404501"
        strSQL &= ",tb1.J404502 as tb1_J404502"
        strSQL &= ",tb1.J404503 as tb1_J404503"
        strSQL &= ",tb1.J404504 as tb1_J404504"
        strSQL &= ",tb1.J404505 as tb1_J404505"
        strSQL &= ",tb1.J404506 as tb1_J404506"
        strSQL &= ",tb1.J404507 as tb1_J404507"
        strSQL &= ",tb1.J434101 as tb1_J434101"
        strSQL &= ",tb1.J434102 as tb1_J434102"
        strSQL &= ",tb1.J434103 as tb1_J434103"
        strSQL &= ",tb1.J434104 as tb1_J434104"
        strSQL &= ",tb1.J434105 as tb1_J434105"
        strSQL &= ",tb1.J434106 as tb1_J434106"
        strSQL &= ",tb1.J434107 as tb1_J434107"
        strSQL &= ",tb1.J434501 as tb1_J434501"
        strSQL &= ",tb1.J434502 as tb1_J434502"
        strSQL &= ",tb1.J434503 as tb1_J434503"
        strSQL &= ",tb1.J434504 as tb1_J434504"
        strSQL &= ",tb1.J434505 as tb1_J434505"
        strSQL &= ",tb1.J434506 as tb1_J434506"
        strSQL &= ",tb1.J434507 as tb1_J434507"
        strSQL &= ",tb1.J464101 as tb1_J464101"
        strSQL &= ",tb1.J464102 as tb1_J464102"
        strSQL &= ",tb1.J464103 as tb1_J464103"
        strSQL &= ",tb1.J464104 as tb1_J464104"
        strSQL &= ",tb1.J464105 as tb1_J464105"
        strSQL &= ",tb1.J464106 as tb1_J464106"
        strSQL &= ",tb1.J464107 as tb1_J464107"
        strSQL &= ",tb1.J464501 as tb1_J464501"
        strSQL &= ",tb1.J464502 as tb1_J464502"
        strSQL &= ",tb1.J464503 as tb1_J464503"
        strSQL &= ",tb1.J464504 as tb1_J464504"
        strSQL &= ",tb1.J464505 as tb1_J464505"
        strSQL &= ",tb1.J464506 as tb1_J464506"
        strSQL &= ",tb1.J464507 as tb1_J464507"
        ' From tb2, J0001 to J0004 and J0040 supply the text groups. J0041, J0341 and J0641 supply
        ' the counts, and J0044 is the multiplier applied to each of them.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0001 as tb2_J0001"
        strSQL &= ",tb2.J0002 as tb2_J0002"
        strSQL &= ",tb2.J0003 as tb2_J0003"
        strSQL &= ",tb2.J0004 as tb2_J0004"
        strSQL &= ",tb2.J0040 as tb2_J0040"
        strSQL &= ",tb2.J0041 as tb2_J0041"
        strSQL &= ",tb2.J0044 as tb2_J0044"
        strSQL &= ",tb2.J0341 as tb2_J0341"
        strSQL &= ",tb2.J0641 as tb2_J0641"
        strSQL &= " from JISY07012 as tb1"
        ' Because this is an inner join, a JISY07012 row with no JISY07WK row is not selected and
        ' keeps whatever 更42 left in it. A row with several work rows is returned once for each of
        ' them.
        strSQL &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO"
        strSQL &= " and tb1.TCD =  tb2.TCD"
        strSQL &= " and tb1.HCD =  tb2.HCD"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= "  and   " & gikbn1.ToString & " = 0)"
        strSQL &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL &= " and  HCD = tb1.HCD) "
        strSQL &= " = 1  and   " & gikbn1.ToString & "= 1))"
        strSQL &= " and  tb1.NENDO = tb2.NENDO "
        strSQL &= " and  tb1.TCD = tb2.TCD "
        strSQL &= " and  tb1.HCD = tb2.HCD "
        strSQL &= " and  tb1.DIV = 06"
        ' Capping tb2.DIV at 7 keeps the generated suffix within the slots 01 to 07 that exist in
        ' JISY07012.
        strSQL &= " and tb2.DIV <= 7"

        Try
            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows Then

                ' Several reads can carry the same tb1 PKSEQ, and each one updates a different
                ' slot when the DIV values differ. If two work rows share a DIV, the UPDATE issued
                ' later overwrites the earlier one's slot.
                Do While dr.Read()

                    ' Assigning the field to Decimal converts it implicitly, so a DBNull here
                    ' fails the conversion and control passes to the Catch block.
                    Dim J0041 As Decimal = dr("tb2_J0041")
                    ' J0044 goes through cm.Round(…, 4, 0) once. That same value is stored in
                    ' J4044xx and used as the multiplier for J4045xx, J4345xx and J4645xx, so the
                    ' stored factor and the three products stay consistent.
                    Dim J0044 As Decimal = cm.Round(dr("tb2_J0044"), 4, 0)
                    Dim J0341 As Decimal = dr("tb2_J0341")
                    Dim J0641 As Decimal = dr("tb2_J0641")

                    Dim sql As String = "UPDATE JISY07012 SET "

                    sql &= " NENDO =  '" & CStr(dr("tb1_NENDO") & "").Replace("'", "''") & "'"
                    sql &= ",TCD =  " & dr("tb1_TCD")
                    sql &= ",HCD =  " & dr("tb1_HCD")
                    sql &= ",DIV =  " & dr("tb1_DIV")
                    sql &= ",CHKKEY =  '" & CStr(dr("tb1_CHKKEY") & "").Replace("'", "''") & "'"

                    ' Div formatted with "d2" gives the slot suffix. For example, a DIV of 3
                    ' becomes "03", so the next line writes J400103.
                    Dim Div As Integer = dr("tb2_DIV")
                    ' The text values get the same DBNull-to-empty and quote-doubling treatment as
                    ' the key columns above.
                    sql &= ",J4001" & Div.ToString("d2") & "='" & CStr(dr("tb2_J0001") & "").Replace("'", "''") & "'"
                    sql &= ",J4002" & Div.ToString("d2") & "='" & CStr(dr("tb2_J0002") & "").Replace("'", "''") & "'"
                    sql &= ",J4003" & Div.ToString("d2") & "='" & CStr(dr("tb2_J0003") & "").Replace("'", "''") & "'"
                    sql &= ",J4004" & Div.ToString("d2") & "='" & CStr(dr("tb2_J0004") & "").Replace("'", "''") & "'"
                    sql &= ",J4040" & Div.ToString("d2") & "='" & CStr(dr("tb2_J0040") & "").Replace("'", "''") & "'"

                    ' The numeric values are appended without quotes, matching the numeric 0 that
                    ' 更42 writes into the same columns.
                    sql &= ",J4041" & Div.ToString("d2") & "=" & J0041
                    sql &= ",J4044" & Div.ToString("d2") & "=" & J0044
                    ' Worked example: with J0041 = 120 and J0044 = 0.5, the product 60 is passed
                    ' to cm.Round(…, 0, 1) and the result is stored in J4045xx. J4345xx and
                    ' J4645xx are derived the same way from J0341 and J0641.
                    sql &= ",J4045" & Div.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)
                    sql &= ",J4341" & Div.ToString("d2") & "=" & J0341
                    sql &= ",J4345" & Div.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)
                    sql &= ",J4641" & Div.ToString("d2") & "=" & J0641
                    sql &= ",J4645" & Div.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)
                    ' The row is targeted by tb1's PKSEQ, not by any tb2 key, so every work row
                    ' for the same NENDO, TCD and HCD updates the same JISY07012 row.
                    sql &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sql)

                Loop
            End If

            ' As in 更42, reaching this line means every UPDATE ran. Failures surface as the
            ' wrapped exception below rather than as False.
            J060112更43 = True

        Catch ex As Exception
            Throw New Exception("J060112更43 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop completed or an exception was thrown.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function
#End Region

End Class
