' Two functions work on the same set of JISY07012 rows: rows with DIV 03 whose NENDO and TCD match
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and whose HCD is chosen by gikbn1 (either the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or
' every HCD that 保険者マスタ flags with SEL = 1). J060111更32 sets every text slot to '' and every
' numeric slot to 0 for the suffixes 01 to 07. J060111更33 fills one suffix per matching JISY07WK
' row, picking the suffix from that row's DIV and deriving the 45 columns as products with the
' rounded J0044. Both read their rows through an OdbcDataReader from db.ExecuteSql2 and issue one
' UPDATE per row, keyed by PKSEQ, through db.ExecuteSql. J060111更33 leaves untouched any suffix it
' has no work row for, so only J060111更32 resets those suffixes. Each returns True when it
' finishes, and on any error it throws an exception whose message starts with its own name.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Clears the detail slots of every selected row, and gikbn1 chooses the HCD filter. A value of
    ''' 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ SEL is 1 for the same
    ''' TCD. Any other value, say 2, makes both OR branches false, so nothing is selected and the
    ''' function still returns True.
    ''' </summary>
    Function J060111更32(gikbn1 As Integer) As Boolean

        Dim itemReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        ' Preset to False, but the Catch always rethrows, so a caller only ever sees True or an
        ' exception.
        J060111更32 = False

        ' The loop below uses only PKSEQ and the key columns NENDO, TCD, HCD, DIV and CHKKEY from
        ' this list.
        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J300101 as tb1_J300101"
        strSQL &= ",tb1.J300102 as tb1_J300102"
        strSQL &= ",tb1.J300103 as tb1_J300103"
        strSQL &= ",tb1.J300104 as tb1_J300104"
        strSQL &= ",tb1.J300105 as tb1_J300105"
        strSQL &= ",tb1.J300106 as tb1_J300106"
        strSQL &= ",tb1.J300107 as tb1_J300107"
        strSQL &= ",tb1.J300201 as tb1_J300201"
        strSQL &= ",tb1.J300202 as tb1_J300202"
        strSQL &= ",tb1.J300203 as tb1_J300203"
        strSQL &= ",tb1.J300204 as tb1_J300204"
        strSQL &= ",tb1.J300205 as tb1_J300205"
        strSQL &= ",tb1.J300206 as tb1_J300206"
        strSQL &= ",tb1.J300207 as tb1_J300207"
        strSQL &= ",tb1.J300301 as tb1_J300301"
        strSQL &= ",tb1.J300302 as tb1_J300302"
        strSQL &= ",tb1.J300303 as tb1_J300303"
        strSQL &= ",tb1.J300304 as tb1_J300304"
        strSQL &= ",tb1.J300305 as tb1_J300305"
        strSQL &= ",tb1.J300306 as tb1_J300306"
        strSQL &= ",tb1.J300307 as tb1_J300307"
        strSQL &= ",tb1.J300401 as tb1_J300401"
        strSQL &= ",tb1.J300402 as tb1_J300402"
        strSQL &= ",tb1.J300403 as tb1_J300403"
        strSQL &= ",tb1.J300404 as tb1_J300404"
        strSQL &= ",tb1.J300405 as tb1_J300405"
        strSQL &= ",tb1.J300406 as tb1_J300406"
        strSQL &= ",tb1.J300407 as tb1_J300407"
        strSQL &= ",tb1.J304001 as tb1_J304001"
        strSQL &= ",tb1.J304002 as tb1_J304002"
        strSQL &= ",tb1.J304003 as tb1_J304003"
        strSQL &= ",tb1.J304004 as tb1_J304004"
        strSQL &= ",tb1.J304005 as tb1_J304005"
        strSQL &= ",tb1.J304006 as tb1_J304006"
        strSQL &= ",tb1.J304007 as tb1_J304007"
        strSQL &= ",tb1.J304101 as tb1_J304101"
        strSQL &= ",tb1.J304102 as tb1_J304102"
        strSQL &= ",tb1.J304103 as tb1_J304103"
        strSQL &= ",tb1.J304104 as tb1_J304104"
        strSQL &= ",tb1.J304105 as tb1_J304105"
        strSQL &= ",tb1.J304106 as tb1_J304106"
        strSQL &= ",tb1.J304107 as tb1_J304107"
        strSQL &= ",tb1.J304401 as tb1_J304401"
        strSQL &= ",tb1.J304402 as tb1_J304402"
        strSQL &= ",tb1.J304403 as tb1_J304403"
        strSQL &= ",tb1.J304404 as tb1_J304404"
        strSQL &= ",tb1.J304405 as tb1_J304405"
        strSQL &= ",tb1.J304406 as tb1_J304406"
        strSQL &= ",tb1.J304407 as tb1_J304407"
        strSQL &= ",tb1.J304501 as tb1_J304501"
        strSQL &= ",tb1.J304502 as tb1_J304502"
        strSQL &= ",tb1.J304503 as tb1_J304503"
        strSQL &= ",tb1.J304504 as tb1_J304504"
        strSQL &= ",tb1.J304505 as tb1_J304505"
        strSQL &= ",tb1.J304506 as tb1_J304506"
        strSQL &= ",tb1.J304507 as tb1_J304507"
        strSQL &= ",tb1.J334101 as tb1_J334101"
        strSQL &= ",tb1.J334102 as tb1_J334102"
        strSQL &= ",tb1.J334103 as tb1_J334103"
        strSQL &= ",tb1.J334104 as tb1_J334104"
        strSQL &= ",tb1.J334105 as tb1_J334105"
        strSQL &= ",tb1.J334106 as tb1_J334106"
        strSQL &= ",tb1.J334107 as tb1_J334107"
        strSQL &= ",tb1.J334501 as tb1_J334501"
        strSQL &= ",tb1.J334502 as tb1_J334502"
        strSQL &= ",tb1.J334503 as tb1_J334503"
        strSQL &= ",tb1.J334504 as tb1_J334504"
        strSQL &= ",tb1.J334505 as tb1_J334505"
        strSQL &= ",tb1.J334506 as tb1_J334506"
        strSQL &= ",tb1.J334507 as tb1_J334507"
        strSQL &= ",tb1.J364101 as tb1_J364101"
        strSQL &= ",tb1.J364102 as tb1_J364102"
        strSQL &= ",tb1.J364103 as tb1_J364103"
        strSQL &= ",tb1.J364104 as tb1_J364104"
        strSQL &= ",tb1.J364105 as tb1_J364105"
        strSQL &= ",tb1.J364106 as tb1_J364106"
        strSQL &= ",tb1.J364107 as tb1_J364107"
        strSQL &= ",tb1.J364501 as tb1_J364501"
        strSQL &= ",tb1.J364502 as tb1_J364502"
        strSQL &= ",tb1.J364503 as tb1_J364503"
        strSQL &= ",tb1.J364504 as tb1_J364504"
        strSQL &= ",tb1.J364505 as tb1_J364505"
        strSQL &= ",tb1.J364506 as tb1_J364506"
        strSQL &= ",tb1.J364507 as tb1_J364507"
        strSQL &= " from JISY07012 as tb1"
        ' gﾈﾝﾄﾞ goes in as a quoted string, while the TCD and HCD globals go in bare and must
        ' render as numbers. gikbn1 becomes a literal compared inside SQL: with gikbn1 = 1 the
        ' first branch reads "1 = 0", which is false, so only the 保険者マスタ branch can match. A
        ' TCD/HCD pair with no 保険者マスタ row makes the subquery NULL, so that row is not selected.
        ' DIV = 03 is a numeric compare, so it matches DIV 3.
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                        " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                        " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                                       " and " & "  " & gikbn1.ToString & " = 0) or " &
                                   "( " &
                                   "(select SEL from 保険者マスタ" &
                                    " where " & " TCD = tb1.TCD " &
                                    " and " & " HCD = tb1.HCD) " & " = 1 " &
                                    " and " & "  " & gikbn1.ToString & "= 1)) " &
                        " and " & " tb1.DIV = 03 "

        Try
            ' itemReader is assigned inside the Try, so if ExecuteSql2 throws it is still Nothing
            ' and the Finally skips the Dispose.
            itemReader = db.ExecuteSql2(strSQL)
            Dim strupd As String
            ' With no matching rows, no UPDATE is sent and the function still returns True.
            If itemReader.HasRows = True Then
                While itemReader.Read = True
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the row keeps its key. CHKKEY goes through SqlTextConv so a quote in it
                    ' cannot end the literal.
                    strupd = "UPDATE JISY07012 SET "
                    strupd += " NENDO = " & " '" & itemReader("tb1_NENDO") & "'"
                    strupd += ",TCD = " & " " & itemReader("tb1_TCD")
                    strupd += ",HCD = " & " " & itemReader("tb1_HCD")
                    strupd += ",DIV = " & " " & itemReader("tb1_DIV")
                    strupd += ",CHKKEY = " & " '" & SqlTextConv(itemReader("tb1_CHKKEY")) & "'"
                    ' The text slots J3001xx to J3004xx and J3040xx, for every suffix 01 to 07,
                    ' are set to an empty string literal.
                    strupd += ",J300101 = " & " ''"
                    strupd += ",J300102 = " & " ''"
                    strupd += ",J300103 = " & " ''"
                    strupd += ",J300104 = " & " ''"
                    strupd += ",J300105 = " & " ''"
                    strupd += ",J300106 = " & " ''"
                    strupd += ",J300107 = " & " ''"
                    strupd += ",J300201 = " & " ''"
                    strupd += ",J300202 = " & " ''"
                    strupd += ",J300203 = " & " ''"
                    strupd += ",J300204 = " & " ''"
                    strupd += ",J300205 = " & " ''"
                    strupd += ",J300206 = " & " ''"
                    strupd += ",J300207 = " & " ''"
                    strupd += ",J300301 = " & " ''"
                    strupd += ",J300302 = " & " ''"
                    strupd += ",J300303 = " & " ''"
                    strupd += ",J300304 = " & " ''"
                    strupd += ",J300305 = " & " ''"
                    strupd += ",J300306 = " & " ''"
                    strupd += ",J300307 = " & " ''"
                    strupd += ",J300401 = " & " ''"
                    strupd += ",J300402 = " & " ''"
                    strupd += ",J300403 = " & " ''"
                    strupd += ",J300404 = " & " ''"
                    strupd += ",J300405 = " & " ''"
                    strupd += ",J300406 = " & " ''"
                    strupd += ",J300407 = " & " ''"
                    strupd += ",J304001 = " & " ''"
                    strupd += ",J304002 = " & " ''"
                    strupd += ",J304003 = " & " ''"
                    strupd += ",J304004 = " & " ''"
                    strupd += ",J304005 = " & " ''"
                    strupd += ",J304006 = " & " ''"
                    strupd += ",J304007 = " & " ''"
                    ' The numeric slots J3041, J3044, J3045, J3341, J3345, J3641 and J3645 for
                    ' suffixes 01 to 07 are set to 0. These are exactly the columns that
                    ' J060111更33 fills or derives for a single suffix.
                    strupd += ",J304101 = " & " " & 0
                    strupd += ",J304102 = " & " " & 0
                    strupd += ",J304103 = " & " " & 0
                    strupd += ",J304104 = " & " " & 0
                    strupd += ",J304105 = " & " " & 0
                    strupd += ",J304106 = " & " " & 0
                    strupd += ",J304107 = " & " " & 0
                    strupd += ",J304401 = " & " " & 0
                    strupd += ",J304402 = " & " " & 0
                    strupd += ",J304403 = " & " " & 0
                    strupd += ",J304404 = " & " " & 0
                    strupd += ",J304405 = " & " " & 0
                    strupd += ",J304406 = " & " " & 0
                    strupd += ",J304407 = " & " " & 0
                    strupd += ",J304501 = " & " " & 0
                    strupd += ",J304502 = " & " " & 0
                    strupd += ",J304503 = " & " " & 0
                    strupd += ",J304504 = " & " " & 0
                    strupd += ",J304505 = " & " " & 0
                    strupd += ",J304506 = " & " " & 0
                    strupd += ",J304507 = " & " " & 0
                    strupd += ",J334101 = " & " " & 0
                    strupd += ",J334102 = " & " " & 0
                    strupd += ",J334103 = " & " " & 0
                    strupd += ",J334104 = " & " " & 0
                    strupd += ",J334105 = " & " " & 0
                    strupd += ",J334106 = " & " " & 0
                    strupd += ",J334107 = " & " " & 0
                    strupd += ",J334501 = " & " " & 0
                    strupd += ",J334502 = " & " " & 0
                    strupd += ",J334503 = " & " " & 0
                    strupd += ",J334504 = " & " " & 0
                    strupd += ",J334505 = " & " " & 0
                    strupd += ",J334506 = " & " " & 0
                    strupd += ",J334507 = " & " " & 0
                    strupd += ",J364101 = " & " " & 0
                    strupd += ",J364102 = " & " " & 0
                    strupd += ",J364103 = " & " " & 0
                    strupd += ",J364104 = " & " " & 0
                    strupd += ",J364105 = " & " " & 0
                    strupd += ",J364106 = " & " " & 0
                    strupd += ",J364107 = " & " " & 0
                    strupd += ",J364501 = " & " " & 0
                    strupd += ",J364502 = " & " " & 0
                    strupd += ",J364503 = " & " " & 0
                    strupd += ",J364504 = " & " " & 0
                    strupd += ",J364505 = " & " " & 0
                    strupd += ",J364506 = " & " " & 0
                    strupd += ",J364507 = " & " " & 0
                    ' PKSEQ alone picks the target row and is appended unquoted, and each row read
                    ' produces exactly one UPDATE statement.
                    strupd += " where PKSEQ = " & itemReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strupd)
                End While
            End If

            ' Reached only after every row's UPDATE has run. If an UPDATE throws, this line is
            ' skipped, and nothing here undoes the rows already updated by earlier statements.
            J060111更32 = True
        Catch ex As Exception
            ' Puts the function name in front of the message and keeps the original as
            ' InnerException, so the failing step and its cause stay traceable.
            Throw New Exception("J060111更32 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is closed even when an UPDATE throws
            ' in the middle of the loop.
            If itemReader IsNot Nothing Then itemReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Fills one suffix of detail slots for each pairing of a selected JISY07012 row with a
    ''' JISY07WK row that has the same NENDO, TCD and HCD. The row filter and the gikbn1 rule (0, 1
    ''' or nothing) are the same as in J060111更32.
    ''' </summary>
    Function J060111更33(gikbn1 As Integer) As Boolean

        Dim itemReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        J060111更33 = False

        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J300101 as tb1_J300101"
        strSQL &= ",tb1.J300102 as tb1_J300102"
        strSQL &= ",tb1.J300103 as tb1_J300103"
        strSQL &= ",tb1.J300104 as tb1_J300104"
        strSQL &= ",tb1.J300105 as tb1_J300105"
        strSQL &= ",tb1.J300106 as tb1_J300106"
        strSQL &= ",tb1.J300107 as tb1_J300107"
        strSQL &= ",tb1.J300201 as tb1_J300201"
        strSQL &= ",tb1.J300202 as tb1_J300202"
        strSQL &= ",tb1.J300203 as tb1_J300203"
        strSQL &= ",tb1.J300204 as tb1_J300204"
        strSQL &= ",tb1.J300205 as tb1_J300205"
        strSQL &= ",tb1.J300206 as tb1_J300206"
        strSQL &= ",tb1.J300207 as tb1_J300207"
        strSQL &= ",tb1.J300301 as tb1_J300301"
        strSQL &= ",tb1.J300302 as tb1_J300302"
        strSQL &= ",tb1.J300303 as tb1_J300303"
        strSQL &= ",tb1.J300304 as tb1_J300304"
        strSQL &= ",tb1.J300305 as tb1_J300305"
        strSQL &= ",tb1.J300306 as tb1_J300306"
        strSQL &= ",tb1.J300307 as tb1_J300307"
        strSQL &= ",tb1.J300401 as tb1_J300401"
        strSQL &= ",tb1.J300402 as tb1_J300402"
        strSQL &= ",tb1.J300403 as tb1_J300403"
        strSQL &= ",tb1.J300404 as tb1_J300404"
        strSQL &= ",tb1.J300405 as tb1_J300405"
        strSQL &= ",tb1.J300406 as tb1_J300406"
        strSQL &= ",tb1.J300407 as tb1_J300407"
        strSQL &= ",tb1.J304001 as tb1_J304001"
        strSQL &= ",tb1.J304002 as tb1_J304002"
        strSQL &= ",tb1.J304003 as tb1_J304003"
        strSQL &= ",tb1.J304004 as tb1_J304004"
        strSQL &= ",tb1.J304005 as tb1_J304005"
        strSQL &= ",tb1.J304006 as tb1_J304006"
        strSQL &= ",tb1.J304007 as tb1_J304007"
        strSQL &= ",tb1.J304101 as tb1_J304101"
        strSQL &= ",tb1.J304102 as tb1_J304102"
        strSQL &= ",tb1.J304103 as tb1_J304103"
        strSQL &= ",tb1.J304104 as tb1_J304104"
        strSQL &= ",tb1.J304105 as tb1_J304105"
        strSQL &= ",tb1.J304106 as tb1_J304106"
        strSQL &= ",tb1.J304107 as tb1_J304107"
        strSQL &= ",tb1.J304401 as tb1_J304401"
        strSQL &= ",tb1.J304402 as tb1_J304402"
        strSQL &= ",tb1.J304403 as tb1_J304403"
        strSQL &= ",tb1.J304404 as tb1_J304404"
        strSQL &= ",tb1.J304405 as tb1_J304405"
        strSQL &= ",tb1.J304406 as tb1_J304406"
        strSQL &= ",tb1.J304407 as tb1_J304407"
        strSQL &= ",tb1.J304501 as tb1_J304501"
        strSQL &= ",tb1.J304502 as tb1_J304502"
        strSQL &= ",tb1.J304503 as tb1_J304503"
        strSQL &= ",tb1.J304504 as tb1_J304504"
        strSQL &= ",tb1.J304505 as tb1_J304505"
        strSQL &= ",tb1.J304506 as tb1_J304506"
        strSQL &= ",tb1.J304507 as tb1_J304507"
        strSQL &= ",tb1.J334101 as tb1_J334101"
        strSQL &= ",tb1.J334102 as tb1_J334102"
        strSQL &= ",tb1.J334103 as tb1_J334103"
        strSQL &= ",tb1.J334104 as tb1_J334104"
        strSQL &= ",tb1.J334105 as tb1_J334105"
        strSQL &= ",tb1.J334106 as tb1_J334106"
        strSQL &= ",tb1.J334107 as tb1_J334107"
        strSQL &= ",tb1.J334501 as tb1_J334501"
        strSQL &= ",tb1.J334502 as tb1_J334502"
        strSQL &= ",tb1.J334503 as tb1_J334503"
        strSQL &= ",tb1.J334504 as tb1_J334504"
        strSQL &= ",tb1.J334505 as tb1_J334505"
        strSQL &= ",tb1.J334506 as tb1_J334506"
        strSQL &= ",tb1.J334507 as tb1_J334507"
        strSQL &= ",tb1.J364101 as tb1_J364101"
        strSQL &= ",tb1.J364102 as tb1_J364102"
        strSQL &= ",tb1.J364103 as tb1_J364103"
        strSQL &= ",tb1.J364104 as tb1_J364104"
        strSQL &= ",tb1.J364105 as tb1_J364105"
        strSQL &= ",tb1.J364106 as tb1_J364106"
        strSQL &= ",tb1.J364107 as tb1_J364107"
        strSQL &= ",tb1.J364501 as tb1_J364501"
        strSQL &= ",tb1.J364502 as tb1_J364502"
        strSQL &= ",tb1.J364503 as tb1_J364503"
        strSQL &= ",tb1.J364504 as tb1_J364504"
        strSQL &= ",tb1.J364505 as tb1_J364505"
        strSQL &= ",tb1.J364506 as tb1_J364506"
        strSQL &= ",tb1.J364507 as tb1_J364507"

        ' tb2.DIV decides which suffix, 01 to 07, receives the values, and the other tb2 columns
        ' supply the values themselves.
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
        ' Because this is an inner join, a JISY07012 row with no JISY07WK row for its NENDO, TCD
        ' and HCD is not returned, and its slots keep whatever they held. A row with several work
        ' rows is returned once per work row, so it is updated several times, one suffix each
        ' time.
        strSQL &= " inner join JISY07WK as tb2 on tb1.NENDO = " & " tb2.NENDO and" & " tb1.TCD = " & " tb2.TCD and" & " tb1.HCD = " & " tb2.HCD"

        ' tb2.DIV <= 7 keeps the suffix at or below 07, the highest suffix in the column list. The
        ' NENDO, TCD and HCD equalities here repeat the join condition and narrow nothing further.
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                        " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                        " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                                       " and " & "  " & gikbn1.ToString & " = 0) or " &
                                   "( " &
                                   "(select SEL from 保険者マスタ" &
                                    " where " & " TCD = tb1.TCD " &
                                    " and " & " HCD = tb1.HCD) " & " = 1 " &
                                    " and " & "  " & gikbn1.ToString & "= 1))" &
                        " and " & " tb1.NENDO =" & " tb2.NENDO " &
                        " and " & " tb1.TCD =" & " tb2.TCD " &
                        " and " & " tb1.HCD =" & " tb2.HCD " &
                        " and " & " tb1.DIV = 03 and tb2.DIV <= 7"

        Try
            itemReader = db.ExecuteSql2(strSQL)
            Dim strupd As String
            If itemReader.HasRows = True Then
                ' Both factors of each product below are Decimal, so the multiplication is done in
                ' Decimal rather than Double.
                Dim J3041 As Decimal
                Dim J3044 As Decimal
                Dim J3341 As Decimal
                Dim J3641 As Decimal
                While itemReader.Read = True
                    ' A NULL in tb2_J0041, tb2_J0341 or tb2_J0641 cannot be converted to Decimal,
                    ' so the assignment throws and the Catch rewraps the error with the function
                    ' name.
                    J3041 = itemReader("tb2_J0041")
                    ' J0044 is passed through cm.Round with 4 and 0 first. That result, not the
                    ' raw value, is stored in J3044xx and is also the multiplier for all three 45
                    ' columns of the suffix.
                    J3044 = cm.Round(itemReader("tb2_J0044"), 4, 0)
                    J3341 = itemReader("tb2_J0341")
                    J3641 = itemReader("tb2_J0641")

                    ' As in J060111更32, the key columns are written back with their current
                    ' values; after them, only the columns of one suffix are set.
                    strupd = "UPDATE JISY07012 SET "
                    strupd += " NENDO = " & " '" & itemReader("tb1_NENDO") & "'"
                    strupd += ",TCD = " & " " & itemReader("tb1_TCD")
                    strupd += ",HCD = " & " " & itemReader("tb1_HCD")
                    strupd += ",DIV = " & " " & itemReader("tb1_DIV")
                    strupd += ",CHKKEY = " & " '" & SqlTextConv(itemReader("tb1_CHKKEY")) & "'"

                    ' The d2 format pads DIV to two digits. For example, DIV 3 gives "03", so the
                    ' first text target becomes J300103 and the rate column becomes J304403.
                    Dim J300x As Integer = itemReader("tb2_DIV")
                    ' SqlTextConv doubles quotes and turns a NULL into "", so a missing work text is
                    ' stored as ''.
                    strupd += ",J3001" & J300x.ToString("d2") & "=" & "'" & SqlTextConv(itemReader("tb2_J0001")) & "'"
                    strupd += ",J3002" & J300x.ToString("d2") & "=" & "'" & SqlTextConv(itemReader("tb2_J0002")) & "'"
                    strupd += ",J3003" & J300x.ToString("d2") & "=" & "'" & SqlTextConv(itemReader("tb2_J0003")) & "'"
                    strupd += ",J3004" & J300x.ToString("d2") & "=" & "'" & SqlTextConv(itemReader("tb2_J0004")) & "'"
                    strupd += ",J3040" & J300x.ToString("d2") & "=" & "'" & SqlTextConv(itemReader("tb2_J0040")) & "'"
                    ' J3041xx, J3341xx and J3641xx store the work values as read, written unquoted
                    ' through the Decimal's default string form. Only the 45 columns are derived.
                    strupd += ",J3041" & J300x.ToString("d2") & "=" & J3041
                    strupd += ",J3044" & J300x.ToString("d2") & "=" & J3044
                    ' J3045xx is the product of J3041 and the rounded J3044, passed to cm.Round
                    ' with 0 and 1. For example, J3041 = 120 and J3044 = 0.2500 give 30.0000 as
                    ' its input.
                    strupd += ",J3045" & J300x.ToString("d2") & "=" & cm.Round(J3041 * J3044, 0, 1)
                    strupd += ",J3341" & J300x.ToString("d2") & "=" & J3341
                    ' J3345xx and J3645xx use the same rounded J3044 as their multiplier, so all
                    ' three 45 columns of a suffix share one rate. For example, J3341 = 80 with
                    ' 0.2500 passes 20.0000 to cm.Round.
                    strupd += ",J3345" & J300x.ToString("d2") & "=" & cm.Round(J3341 * J3044, 0, 1)
                    strupd += ",J3641" & J300x.ToString("d2") & "=" & J3641
                    strupd += ",J3645" & J300x.ToString("d2") & "=" & cm.Round(J3641 * J3044, 0, 1)

                    ' Each work row produces its own UPDATE by PKSEQ. Two work rows with DIV 2 and
                    ' DIV 5 therefore fill suffixes 02 and 05 of the same JISY07012 row in two
                    ' separate statements, leaving the other suffixes unchanged.
                    strupd += " where PKSEQ = " & itemReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strupd)
                End While
            End If

            ' Reached after the last UPDATE, including when the join matched no rows at all. Any
            ' earlier failure skips this line and leaves the rows already updated as they are.
            J060111更33 = True
        Catch ex As Exception
            ' Puts the function name in front of the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("J060111更33 " & ex.Message, ex)
        Finally
            ' Closes the reader on every path, including an exception thrown by a conversion or an
            ' UPDATE in the middle of the loop.
            If itemReader IsNot Nothing Then itemReader.Dispose()
        End Try

    End Function


End Class
