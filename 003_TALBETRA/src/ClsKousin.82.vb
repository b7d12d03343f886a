' Rebuilds report work data through the shared db helper for the year, prefecture and insurer held
' in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, building every statement as concatenated SQL text.
' J060124更31 empties JISY07WK, then inserts one row for each matching JISY08F111 row, with amounts
' summed from that row's DIV and its DIV+18 partner through Refer2. J060124更32 finds the DIV 14
' rows of JISY07012 under the same filter and blanks or zeroes their detail columns, updating each
' one by PKSEQ. Both take gikbn1 to choose between a single insurer (0) and every insurer flagged
' SEL = 1 in 保険者マスタ (1). Both read rows with an open reader and issue one write statement per row.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been copied. Any failure inside the Try is rethrown
    ''' with the method name prefixed, so False is never returned to the caller.
    ''' </summary>
    Public Function J060124更31(ByVal gikbn1 As Integer) As Boolean

        Dim OdrRd As Odbc.OdbcDataReader = Nothing '①
        Dim flgSeikyu As Boolean = False
        Dim sSql As String
        Dim sSql2 As String

        ' The work table is cleared before the query and outside the Try, so the inserts below
        ' always start from an empty table. A failure here propagates without the method-name
        ' prefix that the Catch adds.
        db.ExecuteSql("Delete From JISY07WK")

        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J0001 as tb1_J0001"
        sSql += ",tb1.J0002 as tb1_J0002"
        sSql += ",tb1.J0003 as tb1_J0003"
        sSql += ",tb1.J0004 as tb1_J0004"
        sSql += ",tb1.J0010 as tb1_J0010"
        sSql += ",tb1.J0017 as tb1_J0017"
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0014 as tb1_J0014"
        sSql += " from JISY08F111 as tb1"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sSql &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' With gikbn1 = 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass, because "0 = 1" makes the
        ' second branch false. With gikbn1 = 1, any HCD whose 保険者マスタ SEL is 1 passes. Any other
        ' value, such as 2, makes both branches false, so nothing is inserted and the method still
        ' returns True.
        sSql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        sSql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        sSql &= "  and   " & gikbn1.ToString() & "= 1"
        sSql &= "))"

        ' Rows with an empty J0010 are skipped. That value is copied into J0040 below.
        sSql &= "  and  tb1.J0010<>''"
        sSql &= "  and  tb1.HCD between 300 and 887"
        ' These are numeric ranges. The 01 is read as 1, so DIV 1 through 18 qualify, and the rows
        ' at DIV+18 are reached only through the subquery below.
        sSql &= "  and  tb1.DIV between 01 and 18"
        ' A row is kept if its own J0011 is nonzero or its partner row at DIV+18 has a nonzero
        ' J0011. For example, a DIV 5 row with J0011 = 0 survives when the DIV 23 row has J0011 =
        ' 40. If no partner row exists, the subquery yields NULL and only the row's own J0011
        ' decides.
        sSql &= "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F111 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        'データセット
        Try
            ' The inserts below run through the same db object while this reader is still open and
            ' iterating.
            OdrRd = db.ExecuteSql2(sSql)
            If OdrRd.HasRows Then

                While OdrRd.Read()

                    sSql2 = "insert into JISY07WK("
                    sSql2 &= "  NENDO"
                    sSql2 &= " ,TUKI"
                    sSql2 &= " ,TCD"
                    sSql2 &= " ,HCD"
                    sSql2 &= " ,DIV"
                    sSql2 &= " ,CHKKEY"
                    sSql2 &= " ,J0001"
                    sSql2 &= " ,J0002"
                    sSql2 &= " ,J0003"
                    sSql2 &= " ,J0004"
                    sSql2 &= " ,J0040"
                    sSql2 &= " ,J0041"
                    sSql2 &= " ,J0042"
                    sSql2 &= " ,J0044"
                    sSql2 &= " ,J0045"
                    sSql2 &= " ,J0341"
                    sSql2 &= " ,J0345"
                    sSql2 &= " ,J0641"
                    sSql2 &= " ,J0645"
                    sSql2 &= " ,J0041SORT"
                    sSql2 &= ")"
                    sSql2 &= " values("
                    sSql2 &= " '" & SqlText(OdrRd.Item("tb1_NENDO")) & "'"
                    ' A NULL TUKI becomes an unquoted SQL null. IIf evaluates both branches, so
                    ' SqlText also receives the DBNull value, but only the chosen text is
                    ' appended.
                    sSql2 &= "," & IIf(IsDBNull(OdrRd.Item("tb1_TUKI")), "null", "'" & SqlText(OdrRd.Item("tb1_TUKI")) & "'")
                    sSql2 &= "," & OdrRd.Item("tb1_TCD").ToString()
                    sSql2 &= "," & OdrRd.Item("tb1_HCD").ToString()
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_DIV")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_CHKKEY")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_J0001")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_J0002")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_J0003")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_J0004")) & "'"
                    sSql2 &= ",'" & SqlText(OdrRd.Item("tb1_J0010")) & "'"
                    ' J0041 is the sum of two Refer2 lookups of J0011-J0014 in JISY08KF731 with
                    ' KBN '732A': one for this DIV and one for DIV+18. Because + binds tighter
                    ' than &, DIV + 18 is computed before the concatenation, so a DIV 3 row looks
                    ' up DIV 21.
                    sSql2 &= "," & (Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(OdrRd.Item("tb1_NENDO")) & "' And TCD = " & OdrRd.Item("tb1_TCD") & " And HCD = " & OdrRd.Item("tb1_HCD") & " And DIV = " & OdrRd.Item("tb1_DIV") & " And KBN = '732A'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(OdrRd.Item("tb1_NENDO")) & "' And TCD = " & OdrRd.Item("tb1_TCD") & " And HCD = " & OdrRd.Item("tb1_HCD") & " And DIV = " & OdrRd.Item("tb1_DIV") + 18 & " And KBN = '732A'", "")) + 0
                    sSql2 &= "," & 0
                    ' J0044 takes J0017 with 0 added, which forces a numeric value before it is
                    ' written as a quoted literal.
                    sSql2 &= ",'" & OdrRd.Item("tb1_J0017") + 0 & "'"
                    ' J0045, J0341, J0345, J0641 and J0645 always start at zero. The column order
                    ' in the insert list above must stay aligned with these values.
                    sSql2 &= "," & 0
                    sSql2 &= "," & 0
                    sSql2 &= "," & 0
                    sSql2 &= "," & 0
                    sSql2 &= "," & 0
                    ' J0041SORT is this row's J0011 minus J0014, plus J0011-J0014 of the DIV+18
                    ' row in JISY08F111. For example, J0011 100 and J0014 30 with a partner result
                    ' of 50 gives 120.
                    sSql2 &= "," & (OdrRd.Item("tb1_J0011") - OdrRd.Item("tb1_J0014") + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" & SqlText(OdrRd.Item("tb1_NENDO")) & "' And TCD = " & OdrRd.Item("tb1_TCD") & " And HCD = " & OdrRd.Item("tb1_HCD") & " And DIV = " & OdrRd.Item("tb1_DIV") + 18 & "", "") + 0)

                    sSql2 &= ");"

                    db.ExecuteSql(sSql2)

                End While

            End If

            ' This is reached only after every row has been inserted.
            flgSeikyu = True

        Catch ex As Exception
            Throw New Exception("J060124更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the rethrow path.
            If OdrRd IsNot Nothing Then
                OdrRd.Dispose()
            End If
            'クローズ
        End Try

        Return flgSeikyu

    End Function


    ''' <summary>
    ''' Uses the same insurer filter as J060124更31 but edits JISY07012 in place instead of a work
    ''' table. It returns True after all matching rows are updated, and otherwise rethrows.
    ''' </summary>
    Public Function J060124更32(ByVal gikbn1 As Integer) As Boolean

        Dim OdrRd As Odbc.OdbcDataReader = Nothing '①
        Dim flgSeikyu As Boolean = False
        Dim sSql As String
        Dim sSql2 As String

        sSql = "select "
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J300101 as tb1_J300101"
        sSql += ",tb1.J300102 as tb1_J300102"
        sSql += ",tb1.J300103 as tb1_J300103"
        sSql += ",tb1.J300104 as tb1_J300104"
        sSql += ",tb1.J300105 as tb1_J300105"
        sSql += ",tb1.J300106 as tb1_J300106"
        sSql += ",tb1.J300107 as tb1_J300107"
        sSql += ",tb1.J300201 as tb1_J300201"
        sSql += ",tb1.J300202 as tb1_J300202"
        sSql += ",tb1.J300203 as tb1_J300203"
        sSql += ",tb1.J300204 as tb1_J300204"
        sSql += ",tb1.J300205 as tb1_J300205"
        sSql += ",tb1.J300206 as tb1_J300206"
        sSql += ",tb1.J300207 as tb1_J300207"
        sSql += ",tb1.J300301 as tb1_J300301"
        sSql += ",tb1.J300302 as tb1_J300302"
        sSql += ",tb1.J300303 as tb1_J300303"
        sSql += ",tb1.J300304 as tb1_J300304"
        sSql += ",tb1.J300305 as tb1_J300305"
        sSql += ",tb1.J300306 as tb1_J300306"
        sSql += ",tb1.J300307 as tb1_J300307"
        sSql += ",tb1.J300401 as tb1_J300401"
        sSql += ",tb1.J300402 as tb1_J300402"
        sSql += ",tb1.J300403 as tb1_J300403"
        sSql += ",tb1.J300404 as tb1_J300404"
        sSql += ",tb1.J300405 as tb1_J300405"
        sSql += ",tb1.J300406 as tb1_J300406"
        sSql += ",tb1.J300407 as tb1_J300407"
        sSql += ",tb1.J304001 as tb1_J304001"
        sSql += ",tb1.J304002 as tb1_J304002"
        sSql += ",tb1.J304003 as tb1_J304003"
        sSql += ",tb1.J304004 as tb1_J304004"
        sSql += ",tb1.J304005 as tb1_J304005"
        sSql += ",tb1.J304006 as tb1_J304006"
        sSql += ",tb1.J304007 as tb1_J304007"
        sSql += ",tb1.J304101 as tb1_J304101"
        sSql += ",tb1.J304102 as tb1_J304102"
        sSql += ",tb1.J304103 as tb1_J304103"
        sSql += ",tb1.J304104 as tb1_J304104"
        sSql += ",tb1.J304105 as tb1_J304105"
        sSql += ",tb1.J304106 as tb1_J304106"
        sSql += ",tb1.J304107 as tb1_J304107"
        sSql += ",tb1.J304401 as tb1_J304401"
        sSql += ",tb1.J304402 as tb1_J304402"
        sSql += ",tb1.J304403 as tb1_J304403"
        sSql += ",tb1.J304404 as tb1_J304404"
        sSql += ",tb1.J304405 as tb1_J304405"
        sSql += ",tb1.J304406 as tb1_J304406"
        sSql += ",tb1.J304407 as tb1_J304407"
        sSql += ",tb1.J304501 as tb1_J304501"
        sSql += ",tb1.J304502 as tb1_J304502"
        sSql += ",tb1.J304503 as tb1_J304503"
        sSql += ",tb1.J304504 as tb1_J304504"
        sSql += ",tb1.J304505 as tb1_J304505"
        sSql += ",tb1.J304506 as tb1_J304506"
        sSql += ",tb1.J304507 as tb1_J304507"
        sSql += ",tb1.J334101 as tb1_J334101"
        sSql += ",tb1.J334102 as tb1_J334102"
        sSql += ",tb1.J334103 as tb1_J334103"
        sSql += ",tb1.J334104 as tb1_J334104"
        sSql += ",tb1.J334105 as tb1_J334105"
        sSql += ",tb1.J334106 as tb1_J334106"
        sSql += ",tb1.J334107 as tb1_J334107"
        sSql += ",tb1.J334501 as tb1_J334501"
        sSql += ",tb1.J334502 as tb1_J334502"
        sSql += ",tb1.J334503 as tb1_J334503"
        sSql += ",tb1.J334504 as tb1_J334504"
        sSql += ",tb1.J334505 as tb1_J334505"
        sSql += ",tb1.J334506 as tb1_J334506"
        sSql += ",tb1.J334507 as tb1_J334507"
        sSql += ",tb1.J364101 as tb1_J364101"
        sSql += ",tb1.J364102 as tb1_J364102"
        sSql += ",tb1.J364103 as tb1_J364103"
        sSql += ",tb1.J364104 as tb1_J364104"
        sSql += ",tb1.J364105 as tb1_J364105"
        sSql += ",tb1.J364106 as tb1_J364106"
        sSql += ",tb1.J364107 as tb1_J364107"
        sSql += ",tb1.J364501 as tb1_J364501"
        sSql += ",tb1.J364502 as tb1_J364502"
        sSql += ",tb1.J364503 as tb1_J364503"
        sSql += ",tb1.J364504 as tb1_J364504"
        sSql += ",tb1.J364505 as tb1_J364505"
        sSql += ",tb1.J364506 as tb1_J364506"
        sSql += ",tb1.J364507 as tb1_J364507"
        sSql += " from JISY07012 as tb1"
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sSql &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sSql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        sSql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        sSql &= "  and   " & gikbn1.ToString() & "= 1"
        sSql &= "))"
        ' Only DIV 14 rows are reset. Rows with other DIV values are left untouched.
        sSql &= "  and  tb1.DIV = 14 "

        'データセット
        Try
            ' The updates below run through db while this reader is still open on the same table.
            OdrRd = db.ExecuteSql2(sSql)
            If OdrRd.HasRows Then

                While OdrRd.Read()

                    sSql2 = "UPDATE JISY07012 SET "
                    ' The key fields are written back with the values just read, so NENDO, TCD,
                    ' HCD, DIV and CHKKEY keep their contents. Only the columns after them change.
                    sSql2 &= " NENDO =  '" & SqlText(OdrRd.Item("tb1_NENDO")) & "'"
                    sSql2 &= ",TCD =  " & OdrRd.Item("tb1_TCD")
                    sSql2 &= ",HCD =  " & OdrRd.Item("tb1_HCD")
                    sSql2 &= ",DIV =  " & OdrRd.Item("tb1_DIV")
                    sSql2 &= ",CHKKEY =  '" & SqlText(OdrRd.Item("tb1_CHKKEY")) & "'"
                    ' The J3001xx through J3004xx and J3040xx columns are set to empty strings.
                    sSql2 += ",J300101 =  ''"
                    sSql2 += ",J300102 =  ''"
                    sSql2 += ",J300103 =  ''"
                    sSql2 += ",J300104 =  ''"
                    sSql2 += ",J300105 =  ''"
                    sSql2 += ",J300106 =  ''"
                    sSql2 += ",J300107 =  ''"
                    sSql2 += ",J300201 =  ''"
                    sSql2 += ",J300202 =  ''"
                    sSql2 += ",J300203 =  ''"
                    sSql2 += ",J300204 =  ''"
                    sSql2 += ",J300205 =  ''"
                    sSql2 += ",J300206 =  ''"
                    sSql2 += ",J300207 =  ''"
                    sSql2 += ",J300301 =  ''"
                    sSql2 += ",J300302 =  ''"
                    sSql2 += ",J300303 =  ''"
                    sSql2 += ",J300304 =  ''"
                    sSql2 += ",J300305 =  ''"
                    sSql2 += ",J300306 =  ''"
                    sSql2 += ",J300307 =  ''"
                    sSql2 += ",J300401 =  ''"
                    sSql2 += ",J300402 =  ''"
                    sSql2 += ",J300403 =  ''"
                    sSql2 += ",J300404 =  ''"
                    sSql2 += ",J300405 =  ''"
                    sSql2 += ",J300406 =  ''"
                    sSql2 += ",J300407 =  ''"
                    sSql2 += ",J304001 =  ''"
                    sSql2 += ",J304002 =  ''"
                    sSql2 += ",J304003 =  ''"
                    sSql2 += ",J304004 =  ''"
                    sSql2 += ",J304005 =  ''"
                    sSql2 += ",J304006 =  ''"
                    sSql2 += ",J304007 =  ''"
                    ' The remaining J3041xx, J3044xx, J3045xx, J3341xx, J3345xx, J3641xx and
                    ' J3645xx columns are set to numeric zero.
                    sSql2 &= ",J304101 =  " & 0
                    sSql2 &= ",J304102 =  " & 0
                    sSql2 &= ",J304103 =  " & 0
                    sSql2 &= ",J304104 =  " & 0
                    sSql2 &= ",J304105 =  " & 0
                    sSql2 &= ",J304106 =  " & 0
                    sSql2 &= ",J304107 =  " & 0
                    sSql2 &= ",J304401 =  " & 0
                    sSql2 &= ",J304402 =  " & 0
                    sSql2 &= ",J304403 =  " & 0
                    sSql2 &= ",J304404 =  " & 0
                    sSql2 &= ",J304405 =  " & 0
                    sSql2 &= ",J304406 =  " & 0
                    sSql2 &= ",J304407 =  " & 0
                    sSql2 &= ",J304501 =  " & 0
                    sSql2 &= ",J304502 =  " & 0
                    sSql2 &= ",J304503 =  " & 0
                    sSql2 &= ",J304504 =  " & 0
                    sSql2 &= ",J304505 =  " & 0
                    sSql2 &= ",J304506 =  " & 0
                    sSql2 &= ",J304507 =  " & 0
                    sSql2 &= ",J334101 =  " & 0
                    sSql2 &= ",J334102 =  " & 0
                    sSql2 &= ",J334103 =  " & 0
                    sSql2 &= ",J334104 =  " & 0
                    sSql2 &= ",J334105 =  " & 0
                    sSql2 &= ",J334106 =  " & 0
                    sSql2 &= ",J334107 =  " & 0
                    sSql2 &= ",J334501 =  " & 0
                    sSql2 &= ",J334502 =  " & 0
                    sSql2 &= ",J334503 =  " & 0
                    sSql2 &= ",J334504 =  " & 0
                    sSql2 &= ",J334505 =  " & 0
                    sSql2 &= ",J334506 =  " & 0
                    sSql2 &= ",J334507 =  " & 0
                    sSql2 &= ",J364101 =  " & 0
                    sSql2 &= ",J364102 =  " & 0
                    sSql2 &= ",J364103 =  " & 0
                    sSql2 &= ",J364104 =  " & 0
                    sSql2 &= ",J364105 =  " & 0
                    sSql2 &= ",J364106 =  " & 0
                    sSql2 &= ",J364107 =  " & 0
                    sSql2 &= ",J364501 =  " & 0
                    sSql2 &= ",J364502 =  " & 0
                    sSql2 &= ",J364503 =  " & 0
                    sSql2 &= ",J364504 =  " & 0
                    sSql2 &= ",J364505 =  " & 0
                    sSql2 &= ",J364506 =  " & 0
                    sSql2 &= ",J364507 =  " & 0

                    ' PKSEQ from the reader pins each update to the row just read, so no other DIV
                    ' row is affected.
                    sSql2 &= " where PKSEQ = " & OdrRd.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sSql2)

                End While

            End If

            ' This is reached only after every matching row has been updated. A query that returns
            ' no rows also ends here with True.
            flgSeikyu = True

        Catch ex As Exception
            Throw New Exception("J060124更32 " & ex.Message, ex)
        Finally
            If OdrRd IsNot Nothing Then
                OdrRd.Dispose()
            End If
            'クローズ
        End Try

        Return flgSeikyu

    End Function


End Class
