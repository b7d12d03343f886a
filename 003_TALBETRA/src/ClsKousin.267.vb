' Two batch steps that work on the database through db, filtered by the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus the gikbn1 switch passed by the caller. J06012更CL2 reads
' the matching DIV 01 rows of JISY07012 and rewrites each one by PKSEQ, blanking its text result
' columns and zeroing its numeric ones. J06012更21 empties JISY07WK and refills it from JISY08F21C,
' one row per matching DIV 01–18 row, adding in figures from the row whose DIV is 18 higher. Both
' read with db.ExecuteSql2, send one statement per row with db.ExecuteSql, and return True once
' the loop ends. On error they dispose the reader and rethrow with their own name in front.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Clears the J3xxxx and J4xxxx result columns of JISY07012 for the selected rows. gikbn1 picks
    ''' the scope: 0 means only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every insurer whose 保険者マスタ.SEL
    ''' is 1. Any other value matches no row, so nothing changes and the result is still True.
    ''' </summary>
    Public Function J06012更CL2(ByVal gikbn1 As Integer) As Boolean

        Dim myReader As Odbc.OdbcDataReader = Nothing

        Dim RtnBln As Boolean = False

        Dim sql As String
        Dim upd_sql As String

        ' Of the selected columns, the loop reads only PKSEQ and the five key columns NENDO, TCD,
        ' HCD, DIV and CHKKEY. The J columns are selected but never read back.
        sql = "select "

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
        sql &= " from JISY07012 as tb1"
        ' gﾈﾝﾄﾞ is quoted as text, while TCD and HCD are put in bare as numbers. The gikbn1 test
        ' is written into the SQL as a constant on both sides of the OR, so only one branch can
        ' hold. For example, gikbn1 = 1 turns the first branch into "... and 1 = 0", which is
        ' always false. HCD is held to 300–887 and DIV to 01 in both modes.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                     & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                     & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                     & " and  tb1.HCD between 300 and 887 " _
                     & " and  tb1.DIV = 01 "

        Try

            ' The reader stays open while the loop sends its UPDATEs, one per row read.
            myReader = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and the method still returns True.
            If myReader.HasRows Then

                While myReader.Read = True
                    'データ更新
                    upd_sql = "UPDATE JISY07012 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read, so the key
                    ' columns keep their current values. NENDO and CHKKEY go in as quoted text,
                    ' and TCD, HCD and DIV go in unquoted.
                    upd_sql = upd_sql _
                            & " NENDO =  '" & myReader("tb1_NENDO") & "'"

                    upd_sql = upd_sql _
                    & ",TCD =  " & myReader("tb1_TCD") & ""

                    upd_sql = upd_sql _
                    & ",HCD =  " & myReader("tb1_HCD") & ""

                    upd_sql = upd_sql _
                    & ",DIV =  " & myReader("tb1_DIV") & ""

                    upd_sql = upd_sql _
                    & ",CHKKEY =  '" & myReader("tb1_CHKKEY") & "'"


                    ' The text-style groups J3001xx–J3004xx and J3040xx are set to empty strings.
                    upd_sql &= ",J300101 =  ''"
                    upd_sql &= ",J300102 =  ''"
                    upd_sql &= ",J300103 =  ''"
                    upd_sql &= ",J300104 =  ''"
                    upd_sql &= ",J300105 =  ''"
                    upd_sql &= ",J300106 =  ''"
                    upd_sql &= ",J300107 =  ''"
                    upd_sql &= ",J300201 =  ''"
                    upd_sql &= ",J300202 =  ''"
                    upd_sql &= ",J300203 =  ''"
                    upd_sql &= ",J300204 =  ''"
                    upd_sql &= ",J300205 =  ''"
                    upd_sql &= ",J300206 =  ''"
                    upd_sql &= ",J300207 =  ''"
                    upd_sql &= ",J300301 =  ''"
                    upd_sql &= ",J300302 =  ''"
                    upd_sql &= ",J300303 =  ''"
                    upd_sql &= ",J300304 =  ''"
                    upd_sql &= ",J300305 =  ''"
                    upd_sql &= ",J300306 =  ''"
                    upd_sql &= ",J300307 =  ''"
                    upd_sql &= ",J300401 =  ''"
                    upd_sql &= ",J300402 =  ''"
                    upd_sql &= ",J300403 =  ''"
                    upd_sql &= ",J300404 =  ''"
                    upd_sql &= ",J300405 =  ''"
                    upd_sql &= ",J300406 =  ''"
                    upd_sql &= ",J300407 =  ''"

                    upd_sql &= ",J304001 =  ''"
                    upd_sql &= ",J304002 =  ''"
                    upd_sql &= ",J304003 =  ''"
                    upd_sql &= ",J304004 =  ''"
                    upd_sql &= ",J304005 =  ''"
                    upd_sql &= ",J304006 =  ''"
                    upd_sql &= ",J304007 =  ''"

                    ' Concatenating the integer 0 writes a bare numeric 0 into the SQL. This
                    ' zeroes the J3041xx, J3044xx and J3045xx groups.
                    upd_sql &= ",J304101 =  " & 0 & ""
                    upd_sql &= ",J304102 =  " & 0 & ""
                    upd_sql &= ",J304103 =  " & 0 & ""
                    upd_sql &= ",J304104 =  " & 0 & ""
                    upd_sql &= ",J304105 =  " & 0 & ""
                    upd_sql &= ",J304106 =  " & 0 & ""
                    upd_sql &= ",J304107 =  " & 0 & ""

                    upd_sql &= ",J304401 =  " & 0 & ""
                    upd_sql &= ",J304402 =  " & 0 & ""
                    upd_sql &= ",J304403 =  " & 0 & ""
                    upd_sql &= ",J304404 =  " & 0 & ""
                    upd_sql &= ",J304405 =  " & 0 & ""
                    upd_sql &= ",J304406 =  " & 0 & ""
                    upd_sql &= ",J304407 =  " & 0 & ""

                    upd_sql &= ",J304501 =  " & 0 & ""
                    upd_sql &= ",J304502 =  " & 0 & ""
                    upd_sql &= ",J304503 =  " & 0 & ""
                    upd_sql &= ",J304504 =  " & 0 & ""
                    upd_sql &= ",J304505 =  " & 0 & ""
                    upd_sql &= ",J304506 =  " & 0 & ""
                    upd_sql &= ",J304507 =  " & 0 & ""

                    ' The J4 columns follow the same split as the J3 columns. J4001xx–J4004xx and
                    ' J4040xx get empty strings, and J4041xx, J4044xx and J4045xx get 0.
                    upd_sql &= ",J400101 =  ''"
                    upd_sql &= ",J400102 =  ''"
                    upd_sql &= ",J400103 =  ''"
                    upd_sql &= ",J400104 =  ''"
                    upd_sql &= ",J400105 =  ''"
                    upd_sql &= ",J400106 =  ''"
                    upd_sql &= ",J400107 =  ''"
                    upd_sql &= ",J400201 =  ''"
                    upd_sql &= ",J400202 =  ''"
                    upd_sql &= ",J400203 =  ''"
                    upd_sql &= ",J400204 =  ''"
                    upd_sql &= ",J400205 =  ''"
                    upd_sql &= ",J400206 =  ''"
                    upd_sql &= ",J400207 =  ''"
                    upd_sql &= ",J400301 =  ''"
                    upd_sql &= ",J400302 =  ''"
                    upd_sql &= ",J400303 =  ''"
                    upd_sql &= ",J400304 =  ''"
                    upd_sql &= ",J400305 =  ''"
                    upd_sql &= ",J400306 =  ''"
                    upd_sql &= ",J400307 =  ''"
                    upd_sql &= ",J400401 =  ''"
                    upd_sql &= ",J400402 =  ''"
                    upd_sql &= ",J400403 =  ''"
                    upd_sql &= ",J400404 =  ''"
                    upd_sql &= ",J400405 =  ''"
                    upd_sql &= ",J400406 =  ''"
                    upd_sql &= ",J400407 =  ''"

                    upd_sql &= ",J404001 =  ''"
                    upd_sql &= ",J404002 =  ''"
                    upd_sql &= ",J404003 =  ''"
                    upd_sql &= ",J404004 =  ''"
                    upd_sql &= ",J404005 =  ''"
                    upd_sql &= ",J404006 =  ''"
                    upd_sql &= ",J404007 =  ''"

                    upd_sql &= ",J404101 =  " & 0 & ""
                    upd_sql &= ",J404102 =  " & 0 & ""
                    upd_sql &= ",J404103 =  " & 0 & ""
                    upd_sql &= ",J404104 =  " & 0 & ""
                    upd_sql &= ",J404105 =  " & 0 & ""
                    upd_sql &= ",J404106 =  " & 0 & ""
                    upd_sql &= ",J404107 =  " & 0 & ""

                    upd_sql &= ",J404401 =  " & 0 & ""
                    upd_sql &= ",J404402 =  " & 0 & ""
                    upd_sql &= ",J404403 =  " & 0 & ""
                    upd_sql &= ",J404404 =  " & 0 & ""
                    upd_sql &= ",J404405 =  " & 0 & ""
                    upd_sql &= ",J404406 =  " & 0 & ""
                    upd_sql &= ",J404407 =  " & 0 & ""

                    upd_sql &= ",J404501 =  " & 0 & ""
                    upd_sql &= ",J404502 =  " & 0 & ""
                    upd_sql &= ",J404503 =  " & 0 & ""
                    upd_sql &= ",J404504 =  " & 0 & ""
                    upd_sql &= ",J404505 =  " & 0 & ""
                    upd_sql &= ",J404506 =  " & 0 & ""
                    upd_sql &= ",J404507 =  " & 0 & ""

                    ' PKSEQ alone identifies the row, so each UPDATE touches exactly the row that
                    ' was read.
                    upd_sql = upd_sql _
                            & " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    db.ExecuteSql(upd_sql)

                End While

            End If

            ' This is reached only if every UPDATE ran without throwing. Otherwise control goes to
            ' the Catch and no value is returned.
            RtnBln = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is added in
            ' front of its message so the caller can tell which step failed.
            Throw New Exception("J06012更CL2 " & ex.Message, ex)
        Finally
            ' Finally disposes the reader on both success and failure. The Nothing check covers
            ' ExecuteSql2 throwing before any reader was assigned.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        Return RtnBln

    End Function
    ''' <summary>
    ''' Rebuilds the work table JISY07WK from JISY08F21C, using the same gikbn1 scoping as
    ''' J06012更CL2. Each DIV 01–18 row is paired with the row for the same NENDO, TCD and HCD whose
    ''' DIV is 18 higher.
    ''' </summary>
    Public Function J06012更21(ByVal gikbn1 As Integer) As Boolean
        Dim myReader As Odbc.OdbcDataReader = Nothing
        Dim RtnBln As Boolean = False

        Dim sql As String
        Dim ins_sql As String

        ' This runs before the Try, so the work table holds only this run's rows. A failure here
        ' reaches the caller without the method-name prefix.
        Call db.ExecuteSql("Delete From JISY07WK")

        ' Only DIV 01–18 rows are selected, so the DIV+18 partner rows are never inserted
        ' themselves. They are read only through the subquery and Refer2.
        sql = "select "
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

        ' A row must have a non-empty J0010. It must also have a non-zero J0011 of its own or in
        ' its DIV+18 partner. When no partner exists, the subquery yields NULL, the "<>0" test is
        ' not true, and the row's own J0011 decides.
        sql = sql & " from JISY08F21C as tb1" _
                  & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                  & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                  & " and  tb1.J0010<>''  and  tb1.HCD between 300 and 887 " _
                  & " and  tb1.DIV between 01 and 18 " _
                  & " and  (tb1.J0011<>0 " _
                  & " or  ( (select J0011 from JISY08F21C where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "


        Try

            myReader = db.ExecuteSql2(sql)

            ' With no qualifying rows, JISY07WK stays empty after the delete and the method
            ' returns True.
            If myReader.HasRows Then

                While myReader.Read = True

                    'データ作成
                    ins_sql = "insert into JISY07WK("
                    ' The source columns map to work-table columns as follows: J0010 goes to
                    ' J0040, the combined amount to J0041, J0017 to J0044, and J0042 and J0045 are
                    ' always 0.
                    ins_sql &= "  NENDO"
                    ins_sql &= " ,TUKI"
                    ins_sql &= " ,TCD"
                    ins_sql &= " ,HCD"
                    ins_sql &= " ,DIV"
                    ins_sql &= " ,CHKKEY"
                    ins_sql &= " ,J0001"
                    ins_sql &= " ,J0002"
                    ins_sql &= " ,J0003"
                    ins_sql &= " ,J0004"
                    ins_sql &= " ,J0040"
                    ins_sql &= " ,J0041"
                    ins_sql &= " ,J0042"
                    ins_sql &= " ,J0044"
                    ins_sql &= " ,J0045"
                    ins_sql &= ")"
                    ins_sql &= " values("

                    ins_sql = ins_sql _
                                & " '" & myReader("tb1_NENDO") & "'"

                    ' A NULL TUKI is written as the SQL keyword null. Any other value is quoted as
                    ' text.
                    ins_sql = ins_sql _
                                & "," & IIf(IsDBNull(myReader("tb1_TUKI")), "null", "'" & myReader("tb1_TUKI") & "'")

                    ' TCD and HCD are inserted as bare numbers through ToString. DIV and CHKKEY
                    ' below are quoted.
                    ins_sql = ins_sql _
                                & "," & myReader("tb1_TCD").ToString

                    ins_sql = ins_sql _
                                & "," & myReader("tb1_HCD").ToString


                    ins_sql = ins_sql _
                                & ",'" & myReader("tb1_DIV") & "'"

                    ins_sql = ins_sql _
                                & ",'" & myReader("tb1_CHKKEY") & "'"

                    ' Appending "" turns a NULL into an empty string. Doubling each single quote
                    ' keeps the value inside its SQL string literal.
                    ins_sql = ins_sql _
                                & ",'" & Replace(myReader("tb1_J0001") & "", "'", "''") & "'"

                    ins_sql = ins_sql _
                                & ",'" & Replace(myReader("tb1_J0002") & "", "'", "''") & "'"

                    ins_sql = ins_sql _
                                & ",'" & Replace(myReader("tb1_J0003") & "", "'", "''") & "'"

                    ins_sql = ins_sql _
                                & ",'" & Replace(myReader("tb1_J0004") & "", "'", "''") & "'"

                    ins_sql = ins_sql _
                                & ",'" & Replace(myReader("tb1_J0010") & "", "'", "''") & "'"                '標準負担額(世帯合算額)

                    ' In VB, + and - bind tighter than &, so the amount is worked out before it is
                    ' appended. The same holds for "DIV + 18" inside the Refer2 condition.
                    ' Example: a DIV 3 row with J0011 5000 and J0014 1200 builds the condition
                    ' "... And DIV = 21". If Refer2 returns 300 for that row, the value written is
                    ' 5000 - 1200 + 300 = 4100.
                    ins_sql = ins_sql _
                                & "," _
                                & myReader("tb1_J0011") - myReader("tb1_J0014") + Refer2("JISY08F21C", "J0011-J0014", "NENDO = '" & myReader("tb1_NENDO") & "' And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD") & " And DIV = " & myReader("tb1_DIV") + 18, "") + 0

                    ins_sql = ins_sql _
                                & ",0"          '標準負担額(按分額)

                    ' J0017 + 0 is computed first and then written inside quotes. The target
                    ' column therefore receives the number as a text literal.
                    ins_sql = ins_sql _
                                & ",'" & myReader("tb1_J0017") + 0 & "'"            '支給額(再)

                    ins_sql = ins_sql _
                                & ",0"

                    ' Each row is sent as its own INSERT, so rows already inserted stay in
                    ' JISY07WK if a later row fails.
                    ins_sql = ins_sql _
                                & ");"

                    db.ExecuteSql(ins_sql)

                End While

            End If

            ' This is reached only after every INSERT has run without throwing.
            RtnBln = True

        Catch ex As Exception
            ' The source exception is wrapped with this method's name in front of its message,
            ' matching the Catch in J06012更CL2.
            Throw New Exception("J06012更21 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws. ExecuteSql2 failing
            ' leaves it Nothing, which the check skips.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        Return RtnBln

    End Function


End Class
