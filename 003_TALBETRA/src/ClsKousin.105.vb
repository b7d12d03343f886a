' Two update steps of ClsKousin that share the fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as
' the year, prefecture and insurer scope, and the db object for all database work. J06002更21
' empties JISY07WK and refills it with one row per qualifying JISY08F21C row, deriving J0041 from
' that row and its DIV + 18 companion. J06002更22 resets a fixed set of fields in the DIV 01 rows
' of JISY07001 for the same scope. Each method builds its select by concatenation, opens a reader
' through ExecuteSql2, runs one statement per row through ExecuteSql while the reader is open, and
' rethrows any failure with its own name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc


Partial Public Class ClsKousin


    '事業所別(KEY)
    '更新 01 国民（県連）
    Public Function J06002更21(ByVal gikbn1 As Integer) As Boolean

        ' Rebuilds JISY07WK from JISY08F21C for the year, prefecture and insurer scope held in the
        ' fields, with one insert per matching row. Returns True on every normal completion,
        ' including when nothing matches. Failures come back as exceptions, not as False.
        Dim rs As OdbcDataReader = Nothing

        ' Holds the select text. The scope fields and gikbn1 are written into it as literal
        ' values, so the insurer test reaches the database as 0 = 0 or 1 = 0 for gikbn1 0, and as
        ' 0 = 0 failing and 1 = 1 holding for gikbn1 1. An insurer with no 保険者マスタ row gives a NULL
        ' SEL, so under gikbn1 1 it is not taken.
        Dim tSQL As String
        ' Rebuilt from nothing for every row read, one insert statement per row.
        Dim iSQL As String
        Dim RET As Boolean

        RET = False

        ' The whole work table is emptied, not just this year, prefecture or insurer, so
        ' afterwards it holds only this run's rows. This happens before the select, so if the
        ' select or an insert fails, the earlier rows are already gone.
        db.ExecuteSql("Delete From JISY07WK")

        ' Every column is aliased with a tb1_ prefix, and the loop below reads values by those
        ' alias names, so a column renamed here must also be renamed in the matching rs(...)
        ' lookup.
        tSQL = "select "
        tSQL = tSQL & " tb1.NENDO as tb1_NENDO"
        ' TUKI is the only selected value that the insert checks for NULL.
        tSQL = tSQL & ",tb1.TUKI as tb1_TUKI"
        tSQL = tSQL & ",tb1.TCD as tb1_TCD"
        tSQL = tSQL & ",tb1.HCD as tb1_HCD"
        tSQL = tSQL & ",tb1.DIV as tb1_DIV"
        tSQL = tSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' J0001 to J0004 are copied unchanged into columns of the same names in JISY07WK.
        tSQL = tSQL & ",tb1.J0001 as tb1_J0001"
        tSQL = tSQL & ",tb1.J0002 as tb1_J0002"
        tSQL = tSQL & ",tb1.J0003 as tb1_J0003"
        tSQL = tSQL & ",tb1.J0004 as tb1_J0004"
        ' J0010, J0011, J0014 and J0017 are not stored under their own names: J0010 becomes J0040,
        ' J0011 and J0014 feed the J0041 sum, and J0017 becomes J0044.
        tSQL = tSQL & ",tb1.J0010 as tb1_J0010"
        tSQL = tSQL & ",tb1.J0011 as tb1_J0011"
        tSQL = tSQL & ",tb1.J0014 as tb1_J0014"
        tSQL = tSQL & ",tb1.J0017 as tb1_J0017"
        ' Beyond the scope tests, the final where condition keeps a row whose own J0011 is
        ' non-zero, or whose companion with the same NENDO, TCD and HCD at DIV + 18 has a non-zero
        ' J0011; for DIV 5 the companion is DIV 23. Because DIV is limited to 1 to 18, companion
        ' rows (DIV 19 to 36) are never selected themselves. When no companion exists, the
        ' subquery yields NULL, the comparison is not true, and the row passes only on its own
        ' J0011.
        tSQL = tSQL & " from JISY08F21C as tb1"
        ' With gikbn1 = 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every insurer whose 保険者マスタ
        ' row has SEL = 1 is taken. Any other value matches no insurer. Rows also need a non-empty
        ' J0010, HCD 1 to 299 and DIV 1 to 18.
        tSQL = tSQL & " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                            & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                            & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or" _
                            & " ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" & "  = 1" _
                            & " " & " and " & "  " & gikbn1.ToString & "= 1))" _
                            & " " & " and " & " tb1.J0010<>''" _
                            & " " & " and " & " tb1.HCD between 001 and 299" _
                            & " " & " and " & " tb1.DIV between 01 and 18" _
                            & " " & " and " & " (tb1.J0011<>0" _
                            & " " & " or " & " ( " & "(select J0011 from JISY08F21C where " & " NENDO = tb1.NENDO " & " and  TCD = tb1.TCD " & " and  HCD = tb1.HCD " & " and  DIV = tb1.DIV+18)" & " <>0)) "

        ' The Delete runs before this Try, so an error from it reaches the caller without the
        ' J06002更21 prefix; errors from the select and from any insert are wrapped.
        Try

            ' rs is assigned here so the Finally can dispose it; if ExecuteSql2 throws, rs stays
            ' Nothing and the Finally skips the Dispose.
            rs = db.ExecuteSql2(tSQL)
            ' With no matching rows the loop is skipped, leaving JISY07WK empty after the delete,
            ' and the method still returns True.
            If rs.HasRows Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop, so each selected row is handled exactly once in the order the select
                ' returns them.
                Do Until rs.Read <> True

                    ' The statement is started fresh each pass, so no text from the previous row
                    ' carries over into this insert.
                    iSQL = "insert into JISY07WK("
                    iSQL = iSQL & "  NENDO"
                    iSQL = iSQL & " ,TUKI"
                    iSQL = iSQL & " ,TCD"
                    iSQL = iSQL & " ,HCD"
                    iSQL = iSQL & " ,DIV"
                    iSQL = iSQL & " ,CHKKEY"
                    iSQL = iSQL & " ,J0001"
                    iSQL = iSQL & " ,J0002"
                    iSQL = iSQL & " ,J0003"
                    iSQL = iSQL & " ,J0004"
                    iSQL = iSQL & " ,J0040"
                    iSQL = iSQL & " ,J0041"
                    iSQL = iSQL & " ,J0042"
                    iSQL = iSQL & " ,J0044"
                    iSQL = iSQL & " ,J0045"
                    iSQL = iSQL & ")"
                    ' Values must follow the column list above position by position: after J0004
                    ' come J0040, J0041, J0042, J0044 and J0045.
                    iSQL = iSQL & " values("
                    ' With Option Strict Off, + concatenates here only while the column is read
                    ' back as a string.
                    iSQL += " '" + rs("tb1_NENDO") + "'"
                    ' A NULL TUKI is written as SQL null rather than as an empty string.
                    iSQL += "," + IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & rs("tb1_TUKI") & "'")
                    ' TCD, HCD and DIV are written without quotes as numbers. The where clause has
                    ' already required TCD to equal the prefecture and HCD and DIV to fall inside
                    ' their ranges, so none of them is NULL here.
                    iSQL = iSQL & "," & rs("tb1_TCD").ToString            'TCD
                    iSQL = iSQL & "," & rs("tb1_HCD").ToString            'HCD
                    iSQL = iSQL & "," & rs("tb1_DIV").ToString            'DIV
                    ' CHKKEY and J0001 to J0004 are each wrapped in single quotes as text values.
                    iSQL += ",'" + rs("tb1_CHKKEY") + "'"
                    iSQL += ",'" + rs("tb1_J0001") + "'"
                    iSQL += ",'" + rs("tb1_J0002") + "'"
                    iSQL += ",'" + rs("tb1_J0003") + "'"
                    iSQL += ",'" + rs("tb1_J0004") + "'"
                    ' J0010 goes into J0040, and the filter guarantees it is non-empty.
                    iSQL += ",'" + rs("tb1_J0010") + "'"
                    ' J0041 is this row's J0011 minus J0014, plus the same difference read through
                    ' Refer2 from the companion row at DIV + 18. For example, 10 - 3 with a
                    ' companion 5 - 1 gives 11.
                    iSQL = iSQL & "," & ((rs("tb1_J0011") - rs("tb1_J0014")) + Refer2("JISY08F21C", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & (rs("tb1_DIV") + 18), "")).ToString
                    ' J0042 always starts at 0 in the work table.
                    iSQL = iSQL & "," & 0
                    ' J0017 is written unquoted into J0044, between the two columns that always
                    ' start at 0.
                    iSQL = iSQL & "," & rs("tb1_J0017").ToString            '事業所基準
                    ' J0045 always starts at 0 in the work table.
                    iSQL = iSQL & "," & 0
                    ' Closes the values list; only now is the statement complete, which is why it
                    ' is executed after this line.
                    iSQL = iSQL & ");"
                    ' Each row is inserted by its own statement while the reader is still open on
                    ' the select.
                    db.ExecuteSql(iSQL)

                Loop
            End If
            ' Reached once Read returns False after the last row, or directly when HasRows was
            ' False.
            RET = True
        Catch ex As Exception
            ' Prefixes the method name so the caller can tell which step failed. The original
            ' exception is kept as InnerException.
            Throw New Exception("J06002更21 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the reader on both success and failure.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return RET

    End Function

    '事業所別(KEY)
    '更新 01 国保（市町）
    Public Function J06002更22(ByVal gikbn1 As Integer) As Boolean

        ' For DIV 01 rows of JISY07001 in the same scope as J06002更21, blanks the J2001xx to
        ' J2004xx and J2040xx text fields. It also zeroes the J2041xx, J2044xx and J2045xx counts.
        ' JISY07WK is neither read nor written here, so this does not depend on J06002更21.
        Dim rs As OdbcDataReader = Nothing

        ' Holds the select text, built the same way as in J06002更21 with the scope fields and
        ' gikbn1 written in as literal values.
        Dim tSQL As String
        ' Holds one UPDATE statement, rebuilt for every row read.
        Dim uSQL As String
        Dim RET As Boolean

        RET = False

        tSQL = "select "
        ' PKSEQ is the key each row's update is aimed at, read back through the tb1_PKSEQ alias.
        tSQL = tSQL & " tb1.PKSEQ as tb1_PKSEQ"
        tSQL = tSQL & ",tb1.NENDO as tb1_NENDO"
        tSQL = tSQL & ",tb1.TUKI as tb1_TUKI"
        tSQL = tSQL & ",tb1.TCD as tb1_TCD"
        tSQL = tSQL & ",tb1.HCD as tb1_HCD"
        tSQL = tSQL & ",tb1.DIV as tb1_DIV"
        tSQL = tSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each J20xx group in the select has fifteen columns, with suffixes 01 to 15.
        tSQL = tSQL & ",tb1.J200101 as tb1_J200101"
        tSQL = tSQL & ",tb1.J200102 as tb1_J200102"
        tSQL = tSQL & ",tb1.J200103 as tb1_J200103"
        tSQL = tSQL & ",tb1.J200104 as tb1_J200104"
        tSQL = tSQL & ",tb1.J200105 as tb1_J200105"
        tSQL = tSQL & ",tb1.J200106 as tb1_J200106"
        tSQL = tSQL & ",tb1.J200107 as tb1_J200107"
        tSQL = tSQL & ",tb1.J200108 as tb1_J200108"
        tSQL = tSQL & ",tb1.J200109 as tb1_J200109"
        tSQL = tSQL & ",tb1.J200110 as tb1_J200110"
        tSQL = tSQL & ",tb1.J200111 as tb1_J200111"
        tSQL = tSQL & ",tb1.J200112 as tb1_J200112"
        tSQL = tSQL & ",tb1.J200113 as tb1_J200113"
        tSQL = tSQL & ",tb1.J200114 as tb1_J200114"
        tSQL = tSQL & ",tb1.J200115 as tb1_J200115"
        tSQL = tSQL & ",tb1.J200201 as tb1_J200201"
        tSQL = tSQL & ",tb1.J200202 as tb1_J200202"
        tSQL = tSQL & ",tb1.J200203 as tb1_J200203"
        tSQL = tSQL & ",tb1.J200204 as tb1_J200204"
        tSQL = tSQL & ",tb1.J200205 as tb1_J200205"
        tSQL = tSQL & ",tb1.J200206 as tb1_J200206"
        tSQL = tSQL & ",tb1.J200207 as tb1_J200207"
        tSQL = tSQL & ",tb1.J200208 as tb1_J200208"
        tSQL = tSQL & ",tb1.J200209 as tb1_J200209"
        tSQL = tSQL & ",tb1.J200210 as tb1_J200210"
        tSQL = tSQL & ",tb1.J200211 as tb1_J200211"
        tSQL = tSQL & ",tb1.J200212 as tb1_J200212"
        tSQL = tSQL & ",tb1.J200213 as tb1_J200213"
        tSQL = tSQL & ",tb1.J200214 as tb1_J200214"
        tSQL = tSQL & ",tb1.J200215 as tb1_J200215"
        tSQL = tSQL & ",tb1.J200301 as tb1_J200301"
        tSQL = tSQL & ",tb1.J200302 as tb1_J200302"
        tSQL = tSQL & ",tb1.J200303 as tb1_J200303"
        tSQL = tSQL & ",tb1.J200304 as tb1_J200304"
        tSQL = tSQL & ",tb1.J200305 as tb1_J200305"
        tSQL = tSQL & ",tb1.J200306 as tb1_J200306"
        tSQL = tSQL & ",tb1.J200307 as tb1_J200307"
        tSQL = tSQL & ",tb1.J200308 as tb1_J200308"
        tSQL = tSQL & ",tb1.J200309 as tb1_J200309"
        tSQL = tSQL & ",tb1.J200310 as tb1_J200310"
        tSQL = tSQL & ",tb1.J200311 as tb1_J200311"
        tSQL = tSQL & ",tb1.J200312 as tb1_J200312"
        tSQL = tSQL & ",tb1.J200313 as tb1_J200313"
        tSQL = tSQL & ",tb1.J200314 as tb1_J200314"
        tSQL = tSQL & ",tb1.J200315 as tb1_J200315"
        tSQL = tSQL & ",tb1.J200401 as tb1_J200401"
        tSQL = tSQL & ",tb1.J200402 as tb1_J200402"
        tSQL = tSQL & ",tb1.J200403 as tb1_J200403"
        tSQL = tSQL & ",tb1.J200404 as tb1_J200404"
        tSQL = tSQL & ",tb1.J200405 as tb1_J200405"
        tSQL = tSQL & ",tb1.J200406 as tb1_J200406"
        tSQL = tSQL & ",tb1.J200407 as tb1_J200407"
        tSQL = tSQL & ",tb1.J200408 as tb1_J200408"
        tSQL = tSQL & ",tb1.J200409 as tb1_J200409"
        tSQL = tSQL & ",tb1.J200410 as tb1_J200410"
        tSQL = tSQL & ",tb1.J200411 as tb1_J200411"
        tSQL = tSQL & ",tb1.J200412 as tb1_J200412"
        tSQL = tSQL & ",tb1.J200413 as tb1_J200413"
        tSQL = tSQL & ",tb1.J200414 as tb1_J200414"
        tSQL = tSQL & ",tb1.J200415 as tb1_J200415"
        tSQL = tSQL & ",tb1.J204001 as tb1_J204001"
        tSQL = tSQL & ",tb1.J204002 as tb1_J204002"
        tSQL = tSQL & ",tb1.J204003 as tb1_J204003"
        tSQL = tSQL & ",tb1.J204004 as tb1_J204004"
        tSQL = tSQL & ",tb1.J204005 as tb1_J204005"
        tSQL = tSQL & ",tb1.J204006 as tb1_J204006"
        tSQL = tSQL & ",tb1.J204007 as tb1_J204007"
        tSQL = tSQL & ",tb1.J204008 as tb1_J204008"
        tSQL = tSQL & ",tb1.J204009 as tb1_J204009"
        tSQL = tSQL & ",tb1.J204010 as tb1_J204010"
        tSQL = tSQL & ",tb1.J204011 as tb1_J204011"
        tSQL = tSQL & ",tb1.J204012 as tb1_J204012"
        tSQL = tSQL & ",tb1.J204013 as tb1_J204013"
        tSQL = tSQL & ",tb1.J204014 as tb1_J204014"
        tSQL = tSQL & ",tb1.J204015 as tb1_J204015"
        tSQL = tSQL & ",tb1.J204101 as tb1_J204101"
        tSQL = tSQL & ",tb1.J204102 as tb1_J204102"
        tSQL = tSQL & ",tb1.J204103 as tb1_J204103"
        tSQL = tSQL & ",tb1.J204104 as tb1_J204104"
        tSQL = tSQL & ",tb1.J204105 as tb1_J204105"
        tSQL = tSQL & ",tb1.J204106 as tb1_J204106"
        tSQL = tSQL & ",tb1.J204107 as tb1_J204107"
        tSQL = tSQL & ",tb1.J204108 as tb1_J204108"
        tSQL = tSQL & ",tb1.J204109 as tb1_J204109"
        tSQL = tSQL & ",tb1.J204110 as tb1_J204110"
        tSQL = tSQL & ",tb1.J204111 as tb1_J204111"
        tSQL = tSQL & ",tb1.J204112 as tb1_J204112"
        tSQL = tSQL & ",tb1.J204113 as tb1_J204113"
        tSQL = tSQL & ",tb1.J204114 as tb1_J204114"
        tSQL = tSQL & ",tb1.J204115 as tb1_J204115"
        ' J2042xx here, and J2047xx and J2048xx further down, are selected but not named in the
        ' update below, so their values stay as they are.
        tSQL = tSQL & ",tb1.J204201 as tb1_J204201"
        tSQL = tSQL & ",tb1.J204202 as tb1_J204202"
        tSQL = tSQL & ",tb1.J204203 as tb1_J204203"
        tSQL = tSQL & ",tb1.J204204 as tb1_J204204"
        tSQL = tSQL & ",tb1.J204205 as tb1_J204205"
        tSQL = tSQL & ",tb1.J204206 as tb1_J204206"
        tSQL = tSQL & ",tb1.J204207 as tb1_J204207"
        tSQL = tSQL & ",tb1.J204208 as tb1_J204208"
        tSQL = tSQL & ",tb1.J204209 as tb1_J204209"
        tSQL = tSQL & ",tb1.J204210 as tb1_J204210"
        tSQL = tSQL & ",tb1.J204211 as tb1_J204211"
        tSQL = tSQL & ",tb1.J204212 as tb1_J204212"
        tSQL = tSQL & ",tb1.J204213 as tb1_J204213"
        tSQL = tSQL & ",tb1.J204214 as tb1_J204214"
        tSQL = tSQL & ",tb1.J204215 as tb1_J204215"
        tSQL = tSQL & ",tb1.J204401 as tb1_J204401"
        tSQL = tSQL & ",tb1.J204402 as tb1_J204402"
        tSQL = tSQL & ",tb1.J204403 as tb1_J204403"
        tSQL = tSQL & ",tb1.J204404 as tb1_J204404"
        tSQL = tSQL & ",tb1.J204405 as tb1_J204405"
        tSQL = tSQL & ",tb1.J204406 as tb1_J204406"
        tSQL = tSQL & ",tb1.J204407 as tb1_J204407"
        tSQL = tSQL & ",tb1.J204408 as tb1_J204408"
        tSQL = tSQL & ",tb1.J204409 as tb1_J204409"
        tSQL = tSQL & ",tb1.J204410 as tb1_J204410"
        tSQL = tSQL & ",tb1.J204411 as tb1_J204411"
        tSQL = tSQL & ",tb1.J204412 as tb1_J204412"
        tSQL = tSQL & ",tb1.J204413 as tb1_J204413"
        tSQL = tSQL & ",tb1.J204414 as tb1_J204414"
        tSQL = tSQL & ",tb1.J204415 as tb1_J204415"
        tSQL = tSQL & ",tb1.J204501 as tb1_J204501"
        tSQL = tSQL & ",tb1.J204502 as tb1_J204502"
        tSQL = tSQL & ",tb1.J204503 as tb1_J204503"
        tSQL = tSQL & ",tb1.J204504 as tb1_J204504"
        tSQL = tSQL & ",tb1.J204505 as tb1_J204505"
        tSQL = tSQL & ",tb1.J204506 as tb1_J204506"
        tSQL = tSQL & ",tb1.J204507 as tb1_J204507"
        tSQL = tSQL & ",tb1.J204508 as tb1_J204508"
        tSQL = tSQL & ",tb1.J204509 as tb1_J204509"
        tSQL = tSQL & ",tb1.J204510 as tb1_J204510"
        tSQL = tSQL & ",tb1.J204511 as tb1_J204511"
        tSQL = tSQL & ",tb1.J204512 as tb1_J204512"
        tSQL = tSQL & ",tb1.J204513 as tb1_J204513"
        tSQL = tSQL & ",tb1.J204514 as tb1_J204514"
        tSQL = tSQL & ",tb1.J204515 as tb1_J204515"
        tSQL = tSQL & ",tb1.J204701 as tb1_J204701"
        tSQL = tSQL & ",tb1.J204702 as tb1_J204702"
        tSQL = tSQL & ",tb1.J204703 as tb1_J204703"
        tSQL = tSQL & ",tb1.J204704 as tb1_J204704"
        tSQL = tSQL & ",tb1.J204705 as tb1_J204705"
        tSQL = tSQL & ",tb1.J204706 as tb1_J204706"
        tSQL = tSQL & ",tb1.J204707 as tb1_J204707"
        tSQL = tSQL & ",tb1.J204708 as tb1_J204708"
        tSQL = tSQL & ",tb1.J204709 as tb1_J204709"
        tSQL = tSQL & ",tb1.J204710 as tb1_J204710"
        tSQL = tSQL & ",tb1.J204711 as tb1_J204711"
        tSQL = tSQL & ",tb1.J204712 as tb1_J204712"
        tSQL = tSQL & ",tb1.J204713 as tb1_J204713"
        tSQL = tSQL & ",tb1.J204714 as tb1_J204714"
        tSQL = tSQL & ",tb1.J204715 as tb1_J204715"
        tSQL = tSQL & ",tb1.J204801 as tb1_J204801"
        tSQL = tSQL & ",tb1.J204802 as tb1_J204802"
        tSQL = tSQL & ",tb1.J204803 as tb1_J204803"
        tSQL = tSQL & ",tb1.J204804 as tb1_J204804"
        tSQL = tSQL & ",tb1.J204805 as tb1_J204805"
        tSQL = tSQL & ",tb1.J204806 as tb1_J204806"
        tSQL = tSQL & ",tb1.J204807 as tb1_J204807"
        tSQL = tSQL & ",tb1.J204808 as tb1_J204808"
        tSQL = tSQL & ",tb1.J204809 as tb1_J204809"
        tSQL = tSQL & ",tb1.J204810 as tb1_J204810"
        tSQL = tSQL & ",tb1.J204811 as tb1_J204811"
        tSQL = tSQL & ",tb1.J204812 as tb1_J204812"
        tSQL = tSQL & ",tb1.J204813 as tb1_J204813"
        tSQL = tSQL & ",tb1.J204814 as tb1_J204814"
        tSQL = tSQL & ",tb1.J204815 as tb1_J204815"
        ' In the where clause DIV = 01 is an unquoted number and matches DIV 1. Any gikbn1 other
        ' than 0 or 1 makes both insurer branches false, so no row is selected and nothing is
        ' changed, yet True is still returned.
        tSQL = tSQL & " from JISY07001 as tb1"
        ' Same insurer rule as J06002更21: with gikbn1 0, the one insurer; with 1, every insurer
        ' with SEL = 1. Only DIV 01 rows are taken, so rows with other DIV values are left as they
        ' are.
        tSQL = tSQL & " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                            & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                            & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or" _
                            & " ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" & "  = 1" _
                            & " " & " and " & "  " & gikbn1.ToString & "= 1))" _
                            & " " & " and " & " tb1.DIV = " & "01 "

        ' The Try covers the select and every update, so a failure in any of them is wrapped with
        ' the method name.
        Try

            ' The reader is opened on JISY07001, the same table the loop updates.
            rs = db.ExecuteSql2(tSQL)
            ' HasRows only guards the loop; Read still decides when it ends.
            If rs.HasRows Then
                ' An empty result changes no record and still returns True.
                Do Until rs.Read <> True


                    ' The statement text is identical for every row except the PKSEQ at the end.
                    uSQL = "UPDATE JISY07001 SET "
                    ' Text fields are set to empty strings, not to NULL.
                    uSQL = uSQL & " J200101 = " & "''"
                    ' Seventy-five text columns are blanked in all: five groups, J2001xx to
                    ' J2004xx and J2040xx, of fifteen columns each.
                    uSQL = uSQL & ",J200102 = " & "''"
                    uSQL = uSQL & ",J200103 = " & "''"
                    uSQL = uSQL & ",J200104 = " & "''"
                    uSQL = uSQL & ",J200105 = " & "''"
                    uSQL = uSQL & ",J200106 = " & "''"
                    uSQL = uSQL & ",J200107 = " & "''"
                    uSQL = uSQL & ",J200108 = " & "''"
                    uSQL = uSQL & ",J200109 = " & "''"
                    uSQL = uSQL & ",J200110 = " & "''"
                    uSQL = uSQL & ",J200111 = " & "''"
                    uSQL = uSQL & ",J200112 = " & "''"
                    uSQL = uSQL & ",J200113 = " & "''"
                    uSQL = uSQL & ",J200114 = " & "''"
                    uSQL = uSQL & ",J200115 = " & "''"
                    uSQL = uSQL & ",J200201 = " & "''"
                    uSQL = uSQL & ",J200202 = " & "''"
                    uSQL = uSQL & ",J200203 = " & "''"
                    uSQL = uSQL & ",J200204 = " & "''"
                    uSQL = uSQL & ",J200205 = " & "''"
                    uSQL = uSQL & ",J200206 = " & "''"
                    uSQL = uSQL & ",J200207 = " & "''"
                    uSQL = uSQL & ",J200208 = " & "''"
                    uSQL = uSQL & ",J200209 = " & "''"
                    uSQL = uSQL & ",J200210 = " & "''"
                    uSQL = uSQL & ",J200211 = " & "''"
                    uSQL = uSQL & ",J200212 = " & "''"
                    uSQL = uSQL & ",J200213 = " & "''"
                    uSQL = uSQL & ",J200214 = " & "''"
                    uSQL = uSQL & ",J200215 = " & "''"
                    uSQL = uSQL & ",J200301 = " & "''"
                    uSQL = uSQL & ",J200302 = " & "''"
                    uSQL = uSQL & ",J200303 = " & "''"
                    uSQL = uSQL & ",J200304 = " & "''"
                    uSQL = uSQL & ",J200305 = " & "''"
                    uSQL = uSQL & ",J200306 = " & "''"
                    uSQL = uSQL & ",J200307 = " & "''"
                    uSQL = uSQL & ",J200308 = " & "''"
                    uSQL = uSQL & ",J200309 = " & "''"
                    uSQL = uSQL & ",J200310 = " & "''"
                    uSQL = uSQL & ",J200311 = " & "''"
                    uSQL = uSQL & ",J200312 = " & "''"
                    uSQL = uSQL & ",J200313 = " & "''"
                    uSQL = uSQL & ",J200314 = " & "''"
                    uSQL = uSQL & ",J200315 = " & "''"
                    uSQL = uSQL & ",J200401 = " & "''"
                    uSQL = uSQL & ",J200402 = " & "''"
                    uSQL = uSQL & ",J200403 = " & "''"
                    uSQL = uSQL & ",J200404 = " & "''"
                    uSQL = uSQL & ",J200405 = " & "''"
                    uSQL = uSQL & ",J200406 = " & "''"
                    uSQL = uSQL & ",J200407 = " & "''"
                    uSQL = uSQL & ",J200408 = " & "''"
                    uSQL = uSQL & ",J200409 = " & "''"
                    uSQL = uSQL & ",J200410 = " & "''"
                    uSQL = uSQL & ",J200411 = " & "''"
                    uSQL = uSQL & ",J200412 = " & "''"
                    uSQL = uSQL & ",J200413 = " & "''"
                    uSQL = uSQL & ",J200414 = " & "''"
                    uSQL = uSQL & ",J200415 = " & "''"
                    uSQL = uSQL & ",J204001 = " & "''"
                    uSQL = uSQL & ",J204002 = " & "''"
                    uSQL = uSQL & ",J204003 = " & "''"
                    uSQL = uSQL & ",J204004 = " & "''"
                    uSQL = uSQL & ",J204005 = " & "''"
                    uSQL = uSQL & ",J204006 = " & "''"
                    uSQL = uSQL & ",J204007 = " & "''"
                    uSQL = uSQL & ",J204008 = " & "''"
                    uSQL = uSQL & ",J204009 = " & "''"
                    uSQL = uSQL & ",J204010 = " & "''"
                    uSQL = uSQL & ",J204011 = " & "''"
                    uSQL = uSQL & ",J204012 = " & "''"
                    uSQL = uSQL & ",J204013 = " & "''"
                    uSQL = uSQL & ",J204014 = " & "''"
                    uSQL = uSQL & ",J204015 = " & "''"
                    ' Count fields are set to 0.
                    uSQL = uSQL & ",J204101 = " & " " & 0 & ""
                    ' Each count is written as " 0"; forty-five columns in all, from the three
                    ' groups J2041xx, J2044xx and J2045xx of fifteen each.
                    uSQL = uSQL & ",J204102 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204103 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204104 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204105 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204106 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204107 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204108 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204109 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204110 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204111 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204112 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204113 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204114 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204115 = " & " " & 0 & ""
                    ' J2044xx counts start here; the J2042xx group that lies between in the select
                    ' is not part of the update.
                    uSQL = uSQL & ",J204401 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204402 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204403 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204404 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204405 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204406 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204407 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204408 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204409 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204410 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204411 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204412 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204413 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204414 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204415 = " & " " & 0 & ""
                    ' J2045xx counts; after this group the statement goes straight to its where
                    ' clause.
                    uSQL = uSQL & ",J204501 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204502 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204503 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204504 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204505 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204506 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204507 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204508 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204509 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204510 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204511 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204512 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204513 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204514 = " & " " & 0 & ""
                    uSQL = uSQL & ",J204515 = " & " " & 0 & ""
                    ' Each update targets one row by PKSEQ, so only rows the select returned are
                    ' changed.
                    uSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    ' The update runs while the reader is still open on JISY07001. It changes none
                    ' of the where-clause columns NENDO, TCD, HCD or DIV, so an updated row still
                    ' meets the select's conditions.
                    db.ExecuteSql(uSQL)

                Loop
            End If
            ' Reached only after every selected row has been updated. A failing update throws
            ' instead of returning False.
            RET = True
        Catch ex As Exception
            ' A failure in one update leaves the loop here, so rows after it are not reached in
            ' this run.
            Throw New Exception("J06002更22 " & ex.Message, ex)
        Finally
            ' Runs on every path, including after the rethrow in the Catch.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Only a completed Try reaches this line, because the Catch always throws.
        Return RET

    End Function


End Class
