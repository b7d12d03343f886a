' Two maintenance steps for the current year (gﾈﾝﾄﾞ), prefecture (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and insurer
' (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), all read from shared globals and run through the shared db object. J06021更CL2
' blanks the J3/J4 request columns of the DIV 00 rows in JISY07022. J06021更11 rebuilds the work
' table JISY07WK from JISY09F11 rows whose DIV is 01 to 30, folding in each row's companion row at
' DIV+30. Both use the same scope filter: gikbn1 = 0 limits rows to the current insurer, and
' gikbn1 = 1 takes every insurer in the prefecture whose 保険者マスタ SEL flag is 1. Both read a reader
' row by row and issue one statement per row.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 内訳の請求欄を更新（エラー無し）
    ''' </summary>
    ''' <param name="gikbn1">入力区分(0=保険者,1=都道府県)</param>
    Public Function J06021更CL2(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it whichever way the method
        ' exits.
        Dim rs As OdbcDataReader = Nothing
        ' Callers never actually receive this False: the method either reaches the True assignment
        ' after the loop or throws from the Catch.
        J06021更CL2 = False
        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J300101 as tb1_J300101"
        sql &= ",tb1.J300102 as tb1_J300102"
        sql &= ",tb1.J300103 as tb1_J300103"
        sql &= ",tb1.J300104 as tb1_J300104"
        sql &= ",tb1.J300105 as tb1_J300105"
        sql &= ",tb1.J300106 as tb1_J300106"
        sql &= ",tb1.J300107 as tb1_J300107"
        sql &= ",tb1.J300201 as tb1_J300201"
        sql &= ",tb1.J300202 as tb1_J300202"
        sql &= ",tb1.J300203 as tb1_J300203"
        sql &= ",tb1.J300204 as tb1_J300204"
        sql &= ",tb1.J300205 as tb1_J300205"
        sql &= ",tb1.J300206 as tb1_J300206"
        sql &= ",tb1.J300207 as tb1_J300207"
        sql &= ",tb1.J300301 as tb1_J300301"
        sql &= ",tb1.J300302 as tb1_J300302"
        sql &= ",tb1.J300303 as tb1_J300303"
        sql &= ",tb1.J300304 as tb1_J300304"
        sql &= ",tb1.J300305 as tb1_J300305"
        sql &= ",tb1.J300306 as tb1_J300306"
        sql &= ",tb1.J300307 as tb1_J300307"
        sql &= ",tb1.J300401 as tb1_J300401"
        sql &= ",tb1.J300402 as tb1_J300402"
        sql &= ",tb1.J300403 as tb1_J300403"
        sql &= ",tb1.J300404 as tb1_J300404"
        sql &= ",tb1.J300405 as tb1_J300405"
        sql &= ",tb1.J300406 as tb1_J300406"
        sql &= ",tb1.J300407 as tb1_J300407"
        sql &= ",tb1.J304001 as tb1_J304001"
        sql &= ",tb1.J304002 as tb1_J304002"
        sql &= ",tb1.J304003 as tb1_J304003"
        sql &= ",tb1.J304004 as tb1_J304004"
        sql &= ",tb1.J304005 as tb1_J304005"
        sql &= ",tb1.J304006 as tb1_J304006"
        sql &= ",tb1.J304007 as tb1_J304007"
        sql &= ",tb1.J304101 as tb1_J304101"
        sql &= ",tb1.J304102 as tb1_J304102"
        sql &= ",tb1.J304103 as tb1_J304103"
        sql &= ",tb1.J304104 as tb1_J304104"
        sql &= ",tb1.J304105 as tb1_J304105"
        sql &= ",tb1.J304106 as tb1_J304106"
        sql &= ",tb1.J304107 as tb1_J304107"
        sql &= ",tb1.J304401 as tb1_J304401"
        sql &= ",tb1.J304402 as tb1_J304402"
        sql &= ",tb1.J304403 as tb1_J304403"
        sql &= ",tb1.J304404 as tb1_J304404"
        sql &= ",tb1.J304405 as tb1_J304405"
        sql &= ",tb1.J304406 as tb1_J304406"
        sql &= ",tb1.J304407 as tb1_J304407"
        sql &= ",tb1.J304501 as tb1_J304501"
        sql &= ",tb1.J304502 as tb1_J304502"
        sql &= ",tb1.J304503 as tb1_J304503"
        sql &= ",tb1.J304504 as tb1_J304504"
        sql &= ",tb1.J304505 as tb1_J304505"
        sql &= ",tb1.J304506 as tb1_J304506"
        sql &= ",tb1.J304507 as tb1_J304507"
        sql &= ",tb1.J400101 as tb1_J400101"
        sql &= ",tb1.J400102 as tb1_J400102"
        sql &= ",tb1.J400103 as tb1_J400103"
        sql &= ",tb1.J400104 as tb1_J400104"
        sql &= ",tb1.J400105 as tb1_J400105"
        sql &= ",tb1.J400106 as tb1_J400106"
        sql &= ",tb1.J400107 as tb1_J400107"
        sql &= ",tb1.J400201 as tb1_J400201"
        sql &= ",tb1.J400202 as tb1_J400202"
        sql &= ",tb1.J400203 as tb1_J400203"
        sql &= ",tb1.J400204 as tb1_J400204"
        sql &= ",tb1.J400205 as tb1_J400205"
        sql &= ",tb1.J400206 as tb1_J400206"
        sql &= ",tb1.J400207 as tb1_J400207"
        sql &= ",tb1.J400301 as tb1_J400301"
        sql &= ",tb1.J400302 as tb1_J400302"
        sql &= ",tb1.J400303 as tb1_J400303"
        sql &= ",tb1.J400304 as tb1_J400304"
        sql &= ",tb1.J400305 as tb1_J400305"
        sql &= ",tb1.J400306 as tb1_J400306"
        sql &= ",tb1.J400307 as tb1_J400307"
        sql &= ",tb1.J400401 as tb1_J400401"
        sql &= ",tb1.J400402 as tb1_J400402"
        sql &= ",tb1.J400403 as tb1_J400403"
        sql &= ",tb1.J400404 as tb1_J400404"
        sql &= ",tb1.J400405 as tb1_J400405"
        sql &= ",tb1.J400406 as tb1_J400406"
        sql &= ",tb1.J400407 as tb1_J400407"
        sql &= ",tb1.J404001 as tb1_J404001"
        sql &= ",tb1.J404002 as tb1_J404002"
        sql &= ",tb1.J404003 as tb1_J404003"
        sql &= ",tb1.J404004 as tb1_J404004"
        sql &= ",tb1.J404005 as tb1_J404005"
        sql &= ",tb1.J404006 as tb1_J404006"
        sql &= ",tb1.J404007 as tb1_J404007"
        sql &= ",tb1.J404101 as tb1_J404101"
        sql &= ",tb1.J404102 as tb1_J404102"
        sql &= ",tb1.J404103 as tb1_J404103"
        sql &= ",tb1.J404104 as tb1_J404104"
        sql &= ",tb1.J404105 as tb1_J404105"
        sql &= ",tb1.J404106 as tb1_J404106"
        sql &= ",tb1.J404107 as tb1_J404107"
        sql &= ",tb1.J404401 as tb1_J404401"
        sql &= ",tb1.J404402 as tb1_J404402"
        sql &= ",tb1.J404403 as tb1_J404403"
        sql &= ",tb1.J404404 as tb1_J404404"
        sql &= ",tb1.J404405 as tb1_J404405"
        sql &= ",tb1.J404406 as tb1_J404406"
        sql &= ",tb1.J404407 as tb1_J404407"
        sql &= ",tb1.J404501 as tb1_J404501"
        sql &= ",tb1.J404502 as tb1_J404502"
        sql &= ",tb1.J404503 as tb1_J404503"
        sql &= ",tb1.J404504 as tb1_J404504"
        sql &= ",tb1.J404505 as tb1_J404505"
        sql &= ",tb1.J404506 as tb1_J404506"
        sql &= ",tb1.J404507 as tb1_J404507"
        sql &= " from JISY07022 as tb1"
        ' gikbn1 is spliced in as a literal, so each branch turns into "0 = 0" or "1 = 1" and only
        ' one branch can be true. For example, gikbn1 = 1 makes the first branch "… and 1 = 0"
        ' (false), which leaves only the SEL test. A value other than 0 or 1 matches no rows, and
        ' the method still returns True. A TCD/HCD with no 保険者マスタ row makes the subquery null, and
        ' the row is dropped. NENDO is quoted as text; TCD and HCD go in unquoted as numbers.
        sql &= "  where " & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or" _
        & " ( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and " & " HCD = tb1.HCD)  = 1 " _
        & " and " & "  " & gikbn1.ToString & "= 1)) " _
        & " and " & " tb1.HCD between 300 and 887 " _
        & " and " &
         " tb1.DIV = 00 "
        Try
            ' Each matching row leads to an UPDATE run while this reader is still open, so db has
            ' to allow a command alongside an open reader.
            rs = db.ExecuteSql2(sql)
            If rs.HasRows Then
                Do While rs.Read()
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are written back with the
                    ' values just read, so they stay unchanged; the real change is the clearing of
                    ' the J3/J4 columns below.
                    Dim Sql1 As String = "UPDATE JISY07022 SET "
                    ' Appending "" turns a DBNull into an empty string before Replace doubles any
                    ' single quote, keeping the text literal well formed.
                    Sql1 &= " NENDO =  '" & Replace(rs.Item("tb1_NENDO") & "", "'", "''") & "'"
                    Sql1 &= ",TCD =  " & rs.Item("tb1_TCD") & ""
                    Sql1 &= ",HCD =  " & rs.Item("tb1_HCD") & ""
                    Sql1 &= ",DIV =  " & rs.Item("tb1_DIV") & ""
                    Sql1 &= ",CHKKEY =  '" & Replace(rs.Item("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' The J3001xx–J3004xx and J3040xx columns are set to an empty string, not to
                    ' null.
                    Sql1 &= ",J300101 =  ''"
                    Sql1 &= ",J300102 =  ''"
                    Sql1 &= ",J300103 =  ''"
                    Sql1 &= ",J300104 =  ''"
                    Sql1 &= ",J300105 =  ''"
                    Sql1 &= ",J300106 =  ''"
                    Sql1 &= ",J300107 =  ''"
                    Sql1 &= ",J300201 =  ''"
                    Sql1 &= ",J300202 =  ''"
                    Sql1 &= ",J300203 =  ''"
                    Sql1 &= ",J300204 =  ''"
                    Sql1 &= ",J300205 =  ''"
                    Sql1 &= ",J300206 =  ''"
                    Sql1 &= ",J300207 =  ''"
                    Sql1 &= ",J300301 =  ''"
                    Sql1 &= ",J300302 =  ''"
                    Sql1 &= ",J300303 =  ''"
                    Sql1 &= ",J300304 =  ''"
                    Sql1 &= ",J300305 =  ''"
                    Sql1 &= ",J300306 =  ''"
                    Sql1 &= ",J300307 =  ''"
                    Sql1 &= ",J300401 =  ''"
                    Sql1 &= ",J300402 =  ''"
                    Sql1 &= ",J300403 =  ''"
                    Sql1 &= ",J300404 =  ''"
                    Sql1 &= ",J300405 =  ''"
                    Sql1 &= ",J300406 =  ''"
                    Sql1 &= ",J300407 =  ''"
                    Sql1 &= ",J304001 =  ''"
                    Sql1 &= ",J304002 =  ''"
                    Sql1 &= ",J304003 =  ''"
                    Sql1 &= ",J304004 =  ''"
                    Sql1 &= ",J304005 =  ''"
                    Sql1 &= ",J304006 =  ''"
                    Sql1 &= ",J304007 =  ''"
                    ' The J3041xx, J3044xx and J3045xx columns get the numeric literal 0 instead
                    ' of an empty string; "& 0 &" just places the digit 0 in the SQL text.
                    Sql1 &= ",J304101 =  " & 0 & ""
                    Sql1 &= ",J304102 =  " & 0 & ""
                    Sql1 &= ",J304103 =  " & 0 & ""
                    Sql1 &= ",J304104 =  " & 0 & ""
                    Sql1 &= ",J304105 =  " & 0 & ""
                    Sql1 &= ",J304106 =  " & 0 & ""
                    Sql1 &= ",J304107 =  " & 0 & ""
                    Sql1 &= ",J304401 =  " & 0 & ""
                    Sql1 &= ",J304402 =  " & 0 & ""
                    Sql1 &= ",J304403 =  " & 0 & ""
                    Sql1 &= ",J304404 =  " & 0 & ""
                    Sql1 &= ",J304405 =  " & 0 & ""
                    Sql1 &= ",J304406 =  " & 0 & ""
                    Sql1 &= ",J304407 =  " & 0 & ""
                    Sql1 &= ",J304501 =  " & 0 & ""
                    Sql1 &= ",J304502 =  " & 0 & ""
                    Sql1 &= ",J304503 =  " & 0 & ""
                    Sql1 &= ",J304504 =  " & 0 & ""
                    Sql1 &= ",J304505 =  " & 0 & ""
                    Sql1 &= ",J304506 =  " & 0 & ""
                    Sql1 &= ",J304507 =  " & 0 & ""
                    ' The J4 columns follow the same pattern as the J3 block: J4001xx–J4004xx and
                    ' J4040xx become empty strings, and J4041xx, J4044xx and J4045xx become 0.
                    Sql1 &= ",J400101 =  ''"
                    Sql1 &= ",J400102 =  ''"
                    Sql1 &= ",J400103 =  ''"
                    Sql1 &= ",J400104 =  ''"
                    Sql1 &= ",J400105 =  ''"
                    Sql1 &= ",J400106 =  ''"
                    Sql1 &= ",J400107 =  ''"
                    Sql1 &= ",J400201 =  ''"
                    Sql1 &= ",J400202 =  ''"
                    Sql1 &= ",J400203 =  ''"
                    Sql1 &= ",J400204 =  ''"
                    Sql1 &= ",J400205 =  ''"
                    Sql1 &= ",J400206 =  ''"
                    Sql1 &= ",J400207 =  ''"
                    Sql1 &= ",J400301 =  ''"
                    Sql1 &= ",J400302 =  ''"
                    Sql1 &= ",J400303 =  ''"
                    Sql1 &= ",J400304 =  ''"
                    Sql1 &= ",J400305 =  ''"
                    Sql1 &= ",J400306 =  ''"
                    Sql1 &= ",J400307 =  ''"
                    Sql1 &= ",J400401 =  ''"
                    Sql1 &= ",J400402 =  ''"
                    Sql1 &= ",J400403 =  ''"
                    Sql1 &= ",J400404 =  ''"
                    Sql1 &= ",J400405 =  ''"
                    Sql1 &= ",J400406 =  ''"
                    Sql1 &= ",J400407 =  ''"
                    Sql1 &= ",J404001 =  ''"
                    Sql1 &= ",J404002 =  ''"
                    Sql1 &= ",J404003 =  ''"
                    Sql1 &= ",J404004 =  ''"
                    Sql1 &= ",J404005 =  ''"
                    Sql1 &= ",J404006 =  ''"
                    Sql1 &= ",J404007 =  ''"
                    Sql1 &= ",J404101 =  " & 0 & ""
                    Sql1 &= ",J404102 =  " & 0 & ""
                    Sql1 &= ",J404103 =  " & 0 & ""
                    Sql1 &= ",J404104 =  " & 0 & ""
                    Sql1 &= ",J404105 =  " & 0 & ""
                    Sql1 &= ",J404106 =  " & 0 & ""
                    Sql1 &= ",J404107 =  " & 0 & ""
                    Sql1 &= ",J404401 =  " & 0 & ""
                    Sql1 &= ",J404402 =  " & 0 & ""
                    Sql1 &= ",J404403 =  " & 0 & ""
                    Sql1 &= ",J404404 =  " & 0 & ""
                    Sql1 &= ",J404405 =  " & 0 & ""
                    Sql1 &= ",J404406 =  " & 0 & ""
                    Sql1 &= ",J404407 =  " & 0 & ""
                    Sql1 &= ",J404501 =  " & 0 & ""
                    Sql1 &= ",J404502 =  " & 0 & ""
                    Sql1 &= ",J404503 =  " & 0 & ""
                    Sql1 &= ",J404504 =  " & 0 & ""
                    Sql1 &= ",J404505 =  " & 0 & ""
                    Sql1 &= ",J404506 =  " & 0 & ""
                    Sql1 &= ",J404507 =  " & 0 & ""


                    ' PKSEQ is concatenated unquoted, so it must be numeric; it limits each UPDATE
                    ' to the single row just read.
                    Sql1 &= " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(Sql1)
                Loop
            End If
            ' Also reached when the query matched no rows, so True means "no error", not
            ' "something was updated".
            J06021更CL2 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for tracing.
            Throw New Exception("J06021更CL2 " & ex.Message, ex)
        Finally
            ' The reader is released on success and on failure alike.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function

    ''' <param name="gikbn1">入力区分(0=保険者,1=都道府県)</param>
    Public Function J06021更11(ByVal gikbn1 As Integer) As Boolean
        ' Like J06021更CL2, the reader sits outside the Try so the Finally can dispose it.
        Dim rs As OdbcDataReader = Nothing
        J06021更11 = False
        ' Clearing the whole work table first leaves only this call's rows in it. Because the
        ' delete sits outside the Try, a failure here propagates without the "J06021更11" prefix.
        db.ExecuteSql("Delete From JISY07WK")
        Dim sql As String = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= " from JISY09F11 as tb1"
        ' This uses the same gikbn1 scope rule as J06021更CL2, with more conditions: J0010 must be
        ' non-empty and DIV must be 01–30. Either this row's J0011 or that of its companion row
        ' (same NENDO/TCD/HCD, DIV 30 higher) must be nonzero. For example, a DIV 5 row with J0011
        ' = 0 is still taken when the DIV 35 row has J0011 = 200. If no companion row exists, the
        ' subquery is null, and only this row's J0011 decides.
        sql &= "  where " & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or" _
        & " ( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and " & " HCD = tb1.HCD)  = 1 " _
        & " and " & "  " & gikbn1.ToString & "= 1)) " _
        & " and " & " tb1.J0010<>'' " _
        & " and " & " tb1.HCD between 300 and 887 " _
        & " and " & " tb1.DIV between 01 and 30 " _
        & " and " & " (tb1.J0011<>0 " _
        & " or " & " ( (select J0011 from JISY09F11 where " _
        & " NENDO = tb1.NENDO " _
        & " and " & " TCD = tb1.TCD " _
        & " and " & " HCD = tb1.HCD " _
        & " and " & " DIV = tb1.DIV+30) <>0)) "

        Try
            rs = db.ExecuteSql2(sql)
            If rs.HasRows Then
                Do While rs.Read()
                    ' One work row is written per source row. J0001–J0004 are copied, J0010 goes
                    ' to J0040, the combined amount goes to J0041, J0017 goes to J0044, and J0042
                    ' and J0045 are fixed at 0.
                    Dim Sql1 As String = "insert into JISY07WK("
                    Sql1 &= "  NENDO"
                    Sql1 &= " ,TUKI"
                    Sql1 &= " ,TCD"
                    Sql1 &= " ,HCD"
                    Sql1 &= " ,DIV"
                    Sql1 &= " ,CHKKEY"
                    Sql1 &= " ,J0001"
                    Sql1 &= " ,J0002"
                    Sql1 &= " ,J0003"
                    Sql1 &= " ,J0004"
                    Sql1 &= " ,J0040"
                    Sql1 &= " ,J0041"
                    Sql1 &= " ,J0042"
                    Sql1 &= " ,J0044"
                    Sql1 &= " ,J0045"
                    Sql1 &= ")"
                    Sql1 &= " values("

                    Sql1 &= " '" & Replace(rs.Item("tb1_NENDO") & "", "'", "''") & "'"
                    ' A null TUKI is kept as SQL null instead of an empty string. Both IIf
                    ' branches are evaluated, which does no harm here because "& """ has already
                    ' turned DBNull into text.
                    Sql1 &= "," & IIf(IsDBNull(rs.Item("tb1_TUKI")), "null", "'" & Replace(rs.Item("tb1_TUKI") & "", "'", "''") & "'")
                    ' TCD and HCD are written unquoted as numbers, while DIV is written as a
                    ' quoted text literal.
                    Sql1 &= "," & rs.Item("tb1_TCD").ToString
                    Sql1 &= "," & rs.Item("tb1_HCD").ToString
                    Sql1 &= ",'" & rs.Item("tb1_DIV") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_CHKKEY") & "", "'", "''") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_J0001") & "", "'", "''") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_J0002") & "", "'", "''") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_J0003") & "", "'", "''") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_J0004") & "", "'", "''") & "'"
                    Sql1 &= ",'" & Replace(rs.Item("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 is this row's J0011 − J0014 plus the J0011-J0014 value that Refer2
                    ' reads from the companion row at DIV+30. For example, DIV 5 with J0011 = 1000
                    ' and J0014 = 200, plus a DIV 35 row giving 300, yields 800 + 300 = 1100. The
                    ' DIV+30 in the condition is computed in VB before it is written into the SQL
                    ' text.
                    Sql1 &= "," & rs.Item("tb1_J0011") - rs.Item("tb1_J0014") + Refer2("JISY09F11", "J0011-J0014", "NENDO = '" & Replace(rs.Item("tb1_NENDO") & "", "'", "''") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = " & rs.Item("tb1_DIV") + 30, "") + 0
                    Sql1 &= "," & 0
                    ' Adding 0 makes the late-bound J0017 numeric before it is quoted, so J0044
                    ' receives the number as text.
                    Sql1 &= ",'" & rs.Item("tb1_J0017") + 0 & "'"
                    Sql1 &= "," & 0
                    Sql1 &= ");"
                    ' Each insert runs as soon as it is built, while the reader is still
                    ' positioned on the row.
                    db.ExecuteSql(Sql1)
                Loop
            End If
            ' Also reached when no source rows matched, leaving JISY07WK empty after the earlier
            ' delete.
            J06021更11 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06021更11 " & ex.Message, ex)
        Finally
            ' The reader is released whether the inserts succeeded or an exception was thrown.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
End Class
