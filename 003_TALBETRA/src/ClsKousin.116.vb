' Two passes over the JISY07002 rows with DIV 2 for year gﾈﾝﾄﾞ and code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J06003更42
' blanks nine numbered slots: J4001xx–J4004xx and J4040xx become empty text, and J4041xx, J4044xx
' and J4045xx become 0, for xx from 01 to 09. J06003更43 copies values from matching JISY07WK rows
' into the slot numbered by each work row's DIV, and leaves slots with no work row as they were.
' Both methods use the same row filter, where gikbn1 chooses between the single insurer
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every insurer flagged SEL = 1 in 保険者マスタ. Each reads candidate rows from the
' reader returned by db.ExecuteSql2 and issues one UPDATE per row, keyed by PKSEQ, through
' db.ExecuteSql.
Option Strict Off
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    ''-------------------------------------------------------------------------------
    ''   Ｊ０６００３更４２   
    ''-------------------------------------------------------------------------------
    Public Function J06003更42(ByVal gikbn1 As Integer) As Boolean
        ' Stays Nothing if db.ExecuteSql2 throws, which is why the Finally block tests it before
        ' calling Dispose.
        Dim dt2 As OdbcDataReader  ' データリーダー
        ' Set to True only after every row has been updated; any error is rethrown by the Catch
        ' block, so whenever this method returns, it returns True.
        Dim Ret As Boolean = False   'true=正常 , false=異常

        Dim sql As String

        sql = "select "

        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J400101 as tb1_J400101"
        sql = sql & ",tb1.J400102 as tb1_J400102"
        sql = sql & ",tb1.J400103 as tb1_J400103"
        sql = sql & ",tb1.J400104 as tb1_J400104"
        sql = sql & ",tb1.J400105 as tb1_J400105"
        sql = sql & ",tb1.J400106 as tb1_J400106"
        sql = sql & ",tb1.J400107 as tb1_J400107"
        sql = sql & ",tb1.J400108 as tb1_J400108"
        sql = sql & ",tb1.J400109 as tb1_J400109"
        sql = sql & ",tb1.J400201 as tb1_J400201"
        sql = sql & ",tb1.J400202 as tb1_J400202"
        sql = sql & ",tb1.J400203 as tb1_J400203"
        sql = sql & ",tb1.J400204 as tb1_J400204"
        sql = sql & ",tb1.J400205 as tb1_J400205"
        sql = sql & ",tb1.J400206 as tb1_J400206"
        sql = sql & ",tb1.J400207 as tb1_J400207"
        sql = sql & ",tb1.J400208 as tb1_J400208"
        sql = sql & ",tb1.J400209 as tb1_J400209"
        sql = sql & ",tb1.J400301 as tb1_J400301"
        sql = sql & ",tb1.J400302 as tb1_J400302"
        sql = sql & ",tb1.J400303 as tb1_J400303"
        sql = sql & ",tb1.J400304 as tb1_J400304"
        sql = sql & ",tb1.J400305 as tb1_J400305"
        sql = sql & ",tb1.J400306 as tb1_J400306"
        sql = sql & ",tb1.J400307 as tb1_J400307"
        sql = sql & ",tb1.J400308 as tb1_J400308"
        sql = sql & ",tb1.J400309 as tb1_J400309"
        sql = sql & ",tb1.J400401 as tb1_J400401"
        sql = sql & ",tb1.J400402 as tb1_J400402"
        sql = sql & ",tb1.J400403 as tb1_J400403"
        sql = sql & ",tb1.J400404 as tb1_J400404"
        sql = sql & ",tb1.J400405 as tb1_J400405"
        sql = sql & ",tb1.J400406 as tb1_J400406"
        sql = sql & ",tb1.J400407 as tb1_J400407"
        sql = sql & ",tb1.J400408 as tb1_J400408"
        sql = sql & ",tb1.J400409 as tb1_J400409"
        sql = sql & ",tb1.J404001 as tb1_J404001"
        sql = sql & ",tb1.J404002 as tb1_J404002"
        sql = sql & ",tb1.J404003 as tb1_J404003"
        sql = sql & ",tb1.J404004 as tb1_J404004"
        sql = sql & ",tb1.J404005 as tb1_J404005"
        sql = sql & ",tb1.J404006 as tb1_J404006"
        sql = sql & ",tb1.J404007 as tb1_J404007"
        sql = sql & ",tb1.J404008 as tb1_J404008"
        sql = sql & ",tb1.J404009 as tb1_J404009"
        sql = sql & ",tb1.J404101 as tb1_J404101"
        sql = sql & ",tb1.J404102 as tb1_J404102"
        sql = sql & ",tb1.J404103 as tb1_J404103"
        sql = sql & ",tb1.J404104 as tb1_J404104"
        sql = sql & ",tb1.J404105 as tb1_J404105"
        sql = sql & ",tb1.J404106 as tb1_J404106"
        sql = sql & ",tb1.J404107 as tb1_J404107"
        sql = sql & ",tb1.J404108 as tb1_J404108"
        sql = sql & ",tb1.J404109 as tb1_J404109"
        sql = sql & ",tb1.J404401 as tb1_J404401"
        sql = sql & ",tb1.J404402 as tb1_J404402"
        sql = sql & ",tb1.J404403 as tb1_J404403"
        sql = sql & ",tb1.J404404 as tb1_J404404"
        sql = sql & ",tb1.J404405 as tb1_J404405"
        sql = sql & ",tb1.J404406 as tb1_J404406"
        sql = sql & ",tb1.J404407 as tb1_J404407"
        sql = sql & ",tb1.J404408 as tb1_J404408"
        sql = sql & ",tb1.J404409 as tb1_J404409"
        sql = sql & ",tb1.J404501 as tb1_J404501"
        sql = sql & ",tb1.J404502 as tb1_J404502"
        sql = sql & ",tb1.J404503 as tb1_J404503"
        sql = sql & ",tb1.J404504 as tb1_J404504"
        sql = sql & ",tb1.J404505 as tb1_J404505"
        sql = sql & ",tb1.J404506 as tb1_J404506"
        sql = sql & ",tb1.J404507 as tb1_J404507"
        sql = sql & ",tb1.J404508 as tb1_J404508"
        sql = sql & ",tb1.J404509 as tb1_J404509"
        sql = sql & " from JISY07002 as tb1"

        ' NENDO is compared as quoted text, while TCD and HCD below are spliced in unquoted as
        ' numbers.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 picks the scope. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1,
        ' every HCD whose 保険者マスタ row for the same TCD and HCD has SEL = 1 matches. Any other value
        ' makes both branches false, so nothing is updated. For example, gikbn1 = 1 yields "(...
        ' and 1 = 0) or (... = 1 and 1= 1)".
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        sql = sql & " and   " & gikbn1.ToString() & " = 0)"
        sql = sql & " or ( "
        ' An insurer with no 保険者マスタ row makes this subquery null, which never equals 1, so its
        ' rows are left out when gikbn1 is 1.
        sql = sql & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  "
        sql = sql & " " & gikbn1.ToString() & "= 1))"

        ' 02 is a numeric literal, so this matches DIV = 2.
        sql = sql & "  and  tb1.DIV = 02 "

        Try

            ' Rows are read from this reader while each UPDATE inside the loop runs separately
            ' through db.ExecuteSql.
            dt2 = db.ExecuteSql2(sql)

            ' When no row matches, no update is made and the method still returns True.
            If (dt2.HasRows) Then
                Do While dt2.Read()
                    ' All nine slots, 01 to 09, are reset in one statement: text columns get ''
                    ' and the numeric ones below get 0. These are the same columns that J06003更43
                    ' writes.
                    sql = "UPDATE JISY07002 SET "

                    sql = sql & " J400101 = ''"
                    sql = sql & ",J400102 = ''"
                    sql = sql & ",J400103 = ''"
                    sql = sql & ",J400104 = ''"
                    sql = sql & ",J400105 = ''"
                    sql = sql & ",J400106 = ''"
                    sql = sql & ",J400107 = ''"
                    sql = sql & ",J400108 = ''"
                    sql = sql & ",J400109 = ''"
                    sql = sql & ",J400201 = ''"
                    sql = sql & ",J400202 = ''"
                    sql = sql & ",J400203 = ''"
                    sql = sql & ",J400204 = ''"
                    sql = sql & ",J400205 = ''"
                    sql = sql & ",J400206 = ''"
                    sql = sql & ",J400207 = ''"
                    sql = sql & ",J400208 = ''"
                    sql = sql & ",J400209 = ''"
                    sql = sql & ",J400301 = ''"
                    sql = sql & ",J400302 = ''"
                    sql = sql & ",J400303 = ''"
                    sql = sql & ",J400304 = ''"
                    sql = sql & ",J400305 = ''"
                    sql = sql & ",J400306 = ''"
                    sql = sql & ",J400307 = ''"
                    sql = sql & ",J400308 = ''"
                    sql = sql & ",J400309 = ''"
                    sql = sql & ",J400401 = ''"
                    sql = sql & ",J400402 = ''"
                    sql = sql & ",J400403 = ''"
                    sql = sql & ",J400404 = ''"
                    sql = sql & ",J400405 = ''"
                    sql = sql & ",J400406 = ''"
                    sql = sql & ",J400407 = ''"
                    sql = sql & ",J400408 = ''"
                    sql = sql & ",J400409 = ''"
                    sql = sql & ",J404001 = ''"
                    sql = sql & ",J404002 = ''"
                    sql = sql & ",J404003 = ''"
                    sql = sql & ",J404004 = ''"
                    sql = sql & ",J404005 = ''"
                    sql = sql & ",J404006 = ''"
                    sql = sql & ",J404007 = ''"
                    sql = sql & ",J404008 = ''"
                    sql = sql & ",J404009 = ''"
                    sql = sql & ",J404101 =  " & 0
                    sql = sql & ",J404102 =  " & 0
                    sql = sql & ",J404103 =  " & 0
                    sql = sql & ",J404104 =  " & 0
                    sql = sql & ",J404105 =  " & 0
                    sql = sql & ",J404106 =  " & 0
                    sql = sql & ",J404107 =  " & 0
                    sql = sql & ",J404108 =  " & 0
                    sql = sql & ",J404109 =  " & 0
                    sql = sql & ",J404401 =  " & 0
                    sql = sql & ",J404402 =  " & 0
                    sql = sql & ",J404403 =  " & 0
                    sql = sql & ",J404404 =  " & 0
                    sql = sql & ",J404405 =  " & 0
                    sql = sql & ",J404406 =  " & 0
                    sql = sql & ",J404407 =  " & 0
                    sql = sql & ",J404408 =  " & 0
                    sql = sql & ",J404409 =  " & 0
                    sql = sql & ",J404501 =  " & 0
                    sql = sql & ",J404502 =  " & 0
                    sql = sql & ",J404503 =  " & 0
                    sql = sql & ",J404504 =  " & 0
                    sql = sql & ",J404505 =  " & 0
                    sql = sql & ",J404506 =  " & 0
                    sql = sql & ",J404507 =  " & 0
                    sql = sql & ",J404508 =  " & 0
                    sql = sql & ",J404509 =  " & 0
                    ' PKSEQ identifies the single row just read, so each UPDATE touches exactly
                    ' that row; its value is appended unquoted.
                    sql += " where PKSEQ = " & dt2("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                Loop
            End If

            Ret = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so a failure here can be told apart from one in J06003更43.
            Throw New Exception("J06003更42 " & ex.Message, ex)
        Finally
            ' The reader is released even when the loop fails partway; updates already executed
            ' are not undone here.
            If dt2 IsNot Nothing Then
                dt2.Dispose()
            End If
        End Try

        Return Ret

    End Function

    ''-------------------------------------------------------------------------------
    ''   Ｊ０６００３更４３   
    ''-------------------------------------------------------------------------------
    Public Function J06003更43(ByVal gikbn1 As Integer) As Boolean
        ' Same lifecycle as in J06003更42: the reader stays Nothing until the query succeeds and is
        ' disposed in Finally.
        Dim dt2 As OdbcDataReader  ' データリーダー
        ' As in J06003更42, this is returned only as True, because every error is rethrown.
        Dim Ret As Boolean = False   'true=正常 , false=異常

        Dim sql As String

        sql = "select "

        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J400101 as tb1_J400101"
        sql = sql & ",tb1.J400102 as tb1_J400102"
        sql = sql & ",tb1.J400103 as tb1_J400103"
        sql = sql & ",tb1.J400104 as tb1_J400104"
        sql = sql & ",tb1.J400105 as tb1_J400105"
        sql = sql & ",tb1.J400106 as tb1_J400106"
        sql = sql & ",tb1.J400107 as tb1_J400107"
        sql = sql & ",tb1.J400108 as tb1_J400108"
        sql = sql & ",tb1.J400109 as tb1_J400109"
        sql = sql & ",tb1.J400201 as tb1_J400201"
        sql = sql & ",tb1.J400202 as tb1_J400202"
        sql = sql & ",tb1.J400203 as tb1_J400203"
        sql = sql & ",tb1.J400204 as tb1_J400204"
        sql = sql & ",tb1.J400205 as tb1_J400205"
        sql = sql & ",tb1.J400206 as tb1_J400206"
        sql = sql & ",tb1.J400207 as tb1_J400207"
        sql = sql & ",tb1.J400208 as tb1_J400208"
        sql = sql & ",tb1.J400209 as tb1_J400209"
        sql = sql & ",tb1.J400301 as tb1_J400301"
        sql = sql & ",tb1.J400302 as tb1_J400302"
        sql = sql & ",tb1.J400303 as tb1_J400303"
        sql = sql & ",tb1.J400304 as tb1_J400304"
        sql = sql & ",tb1.J400305 as tb1_J400305"
        sql = sql & ",tb1.J400306 as tb1_J400306"
        sql = sql & ",tb1.J400307 as tb1_J400307"
        sql = sql & ",tb1.J400308 as tb1_J400308"
        sql = sql & ",tb1.J400309 as tb1_J400309"
        sql = sql & ",tb1.J400401 as tb1_J400401"
        sql = sql & ",tb1.J400402 as tb1_J400402"
        sql = sql & ",tb1.J400403 as tb1_J400403"
        sql = sql & ",tb1.J400404 as tb1_J400404"
        sql = sql & ",tb1.J400405 as tb1_J400405"
        sql = sql & ",tb1.J400406 as tb1_J400406"
        sql = sql & ",tb1.J400407 as tb1_J400407"
        sql = sql & ",tb1.J400408 as tb1_J400408"
        sql = sql & ",tb1.J400409 as tb1_J400409"
        sql = sql & ",tb1.J404001 as tb1_J404001"
        sql = sql & ",tb1.J404002 as tb1_J404002"
        sql = sql & ",tb1.J404003 as tb1_J404003"
        sql = sql & ",tb1.J404004 as tb1_J404004"
        sql = sql & ",tb1.J404005 as tb1_J404005"
        sql = sql & ",tb1.J404006 as tb1_J404006"
        sql = sql & ",tb1.J404007 as tb1_J404007"
        sql = sql & ",tb1.J404008 as tb1_J404008"
        sql = sql & ",tb1.J404009 as tb1_J404009"
        sql = sql & ",tb1.J404101 as tb1_J404101"
        sql = sql & ",tb1.J404102 as tb1_J404102"
        sql = sql & ",tb1.J404103 as tb1_J404103"
        sql = sql & ",tb1.J404104 as tb1_J404104"
        sql = sql & ",tb1.J404105 as tb1_J404105"
        sql = sql & ",tb1.J404106 as tb1_J404106"
        sql = sql & ",tb1.J404107 as tb1_J404107"
        sql = sql & ",tb1.J404108 as tb1_J404108"
        sql = sql & ",tb1.J404109 as tb1_J404109"
        sql = sql & ",tb1.J404401 as tb1_J404401"
        sql = sql & ",tb1.J404402 as tb1_J404402"
        sql = sql & ",tb1.J404403 as tb1_J404403"
        sql = sql & ",tb1.J404404 as tb1_J404404"
        sql = sql & ",tb1.J404405 as tb1_J404405"
        sql = sql & ",tb1.J404406 as tb1_J404406"
        sql = sql & ",tb1.J404407 as tb1_J404407"
        sql = sql & ",tb1.J404408 as tb1_J404408"
        sql = sql & ",tb1.J404409 as tb1_J404409"
        sql = sql & ",tb1.J404501 as tb1_J404501"
        sql = sql & ",tb1.J404502 as tb1_J404502"
        sql = sql & ",tb1.J404503 as tb1_J404503"
        sql = sql & ",tb1.J404504 as tb1_J404504"
        sql = sql & ",tb1.J404505 as tb1_J404505"
        sql = sql & ",tb1.J404506 as tb1_J404506"
        sql = sql & ",tb1.J404507 as tb1_J404507"
        sql = sql & ",tb1.J404508 as tb1_J404508"
        sql = sql & ",tb1.J404509 as tb1_J404509"

        ' These work-table values are the sources copied into the JISY07002 slot chosen by
        ' tb2.DIV.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0001 as tb2_J0001"
        sql = sql & ",tb2.J0002 as tb2_J0002"
        sql = sql & ",tb2.J0003 as tb2_J0003"
        sql = sql & ",tb2.J0004 as tb2_J0004"
        sql = sql & ",tb2.J0040 as tb2_J0040"
        sql = sql & ",tb2.J0041 as tb2_J0041"
        sql = sql & ",tb2.J0044 as tb2_J0044"
        sql = sql & " from JISY07002 as tb1"
        ' The join can yield several work rows for one JISY07002 row, one per DIV. Each becomes a
        ' separate UPDATE of the same PKSEQ that fills a different slot.
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Same scope filter as J06003更42, so both methods touch the same JISY07002 rows.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        sql = sql & " and   " & gikbn1.ToString() & " = 0)"
        sql = sql & " or ( "
        sql = sql & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  "
        sql = sql & " " & gikbn1.ToString() & "= 1))"

        ' These repeat the ON clause of the join, so they do not narrow the result further.
        sql = sql & " and  tb1.NENDO = tb2.NENDO "
        sql = sql & " and  tb1.TCD = tb2.TCD "
        sql = sql & " and  tb1.HCD = tb2.HCD "
        sql = sql & " and  tb1.DIV = 02 "
        ' Caps the slot number at 9, the highest of the nine slots that J06003更42 blanks.
        sql = sql & " and  tb2.DIV <= 9"
        Try

            dt2 = db.ExecuteSql2(sql)

            If (dt2.HasRows) Then
                Do While dt2.Read()
                    ' The reader's object value is converted to Integer implicitly, which Option
                    ' Strict Off allows. ToString("d2") pads it to two digits, so DIV 3 targets
                    ' J400103, J400203 and so on up to J404503.
                    Dim l_nendonanka As Integer = dt2("tb2_DIV")

                    sql = "UPDATE JISY07002 SET "

                    ' Embedded apostrophes are doubled so the text stays inside its quoted
                    ' literal; for example, it's is written as 'it''s'.
                    sql = sql & " J4001" & l_nendonanka.ToString("d2") & "=" & "'" & Replace(dt2("tb2_J0001").ToString(), "'", "''") & "'"
                    sql = sql & ",J4002" & l_nendonanka.ToString("d2") & "=" & "'" & Replace(dt2("tb2_J0002").ToString(), "'", "''") & "'"
                    sql = sql & ",J4003" & l_nendonanka.ToString("d2") & "=" & "'" & Replace(dt2("tb2_J0003").ToString(), "'", "''") & "'"
                    sql = sql & ",J4004" & l_nendonanka.ToString("d2") & "=" & "'" & Replace(dt2("tb2_J0004").ToString(), "'", "''") & "'"
                    sql = sql & ",J4040" & l_nendonanka.ToString("d2") & "=" & "'" & Replace(dt2("tb2_J0040").ToString(), "'", "''") & "'"
                    ' J0041 and J0044 are appended without quotes, so they go in as numeric
                    ' literals in their ToString form.
                    sql += ",J4041" & l_nendonanka.ToString("d2") & "=" & dt2("tb2_J0041")
                    sql += ",J4044" & l_nendonanka.ToString("d2") & "=" & dt2("tb2_J0044")
                    ' The product J0041 × J0044 is computed late-bound and passed to cm.Round with
                    ' arguments 0 and 1. The result is formatted with ###########0, which prints
                    ' no decimals and at least one digit. For example, J0041 = 150 and J0044 = 3
                    ' give 450 for cm.Round, and for DIV 3 the formatted result is written to
                    ' J404503.
                    sql = sql & ",J4045" & l_nendonanka.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round((dt2("tb2_J0041") * dt2("tb2_J0044")), 0, 1))

                    ' If two work rows share NENDO, TCD, HCD and DIV, both write the same slot and
                    ' the one read later wins. The query has no ORDER BY to decide which that is.
                    sql += " where PKSEQ = " & dt2("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)

                Loop

            End If

            ' Reached only after every joined row has been written; an empty result also ends
            ' here.
            Ret = True

        Catch ex As Exception
            ' The method name in the message distinguishes this failure from one in J06003更42, and
            ' the original is kept as InnerException.
            Throw New Exception("J06003更43 " & ex.Message, ex)
        Finally
            ' Disposal runs on both success and failure; UPDATEs already issued stay applied.
            If dt2 IsNot Nothing Then
                dt2.Dispose()
            End If
        End Try

        Return Ret

    End Function

End Class
