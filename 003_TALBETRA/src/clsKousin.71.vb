' Recalculates summary columns of selected JISY07012 rows and writes them back one row at a time.
' J060122更52 selects rows by NENDO, TCD and an HCD filter chosen by gikbn1. For each row it
' combines netted figures looked up in JISY08K7 under KBN '7324', '7325' and '7326' with
' seven-column sums from the row itself. It then adds the matching
' J2211/J2215/J2511/J2515/J2811/J2815 values read from JISY07011 and issues one UPDATE keyed on
' PKSEQ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read only while the query text is built, so
' they must hold the wanted values before the call. Each row costs six Refer2 calls against
' JISY08K7 and six against JISY07011 before its update is sent.
Partial Public Class ClsKousin
    Public Function J060122更52(gikbn1 As Integer) As Boolean
        ' dr starts as Nothing so the Finally block can tell whether a reader was ever obtained;
        ' if building or running the query throws first, there is nothing to dispose.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The only assignment of True comes after every row is processed, and the Catch always
        ' rethrows, so whenever the function returns at all it returns True.
        Dim retValue As Boolean = False

        ' Every selected column is aliased with a tb1_ prefix, and the loop below reads values
        ' only through these alias names, so renaming an alias here means changing the matching
        ' dr("tb1_...") lookups too.
        Dim SQL As String = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J3021 as tb1_J3021"
        SQL += ",tb1.J3031 as tb1_J3031"
        SQL += ",tb1.J300101 as tb1_J300101"
        SQL += ",tb1.J300102 as tb1_J300102"
        SQL += ",tb1.J300103 as tb1_J300103"
        SQL += ",tb1.J300104 as tb1_J300104"
        SQL += ",tb1.J300105 as tb1_J300105"
        SQL += ",tb1.J300106 as tb1_J300106"
        SQL += ",tb1.J300107 as tb1_J300107"
        SQL += ",tb1.J300201 as tb1_J300201"
        SQL += ",tb1.J300202 as tb1_J300202"
        SQL += ",tb1.J300203 as tb1_J300203"
        SQL += ",tb1.J300204 as tb1_J300204"
        SQL += ",tb1.J300205 as tb1_J300205"
        SQL += ",tb1.J300206 as tb1_J300206"
        SQL += ",tb1.J300207 as tb1_J300207"
        SQL += ",tb1.J300301 as tb1_J300301"
        SQL += ",tb1.J300302 as tb1_J300302"
        SQL += ",tb1.J300303 as tb1_J300303"
        SQL += ",tb1.J300304 as tb1_J300304"
        SQL += ",tb1.J300305 as tb1_J300305"
        SQL += ",tb1.J300306 as tb1_J300306"
        SQL += ",tb1.J300307 as tb1_J300307"
        SQL += ",tb1.J300401 as tb1_J300401"
        SQL += ",tb1.J300402 as tb1_J300402"
        SQL += ",tb1.J300403 as tb1_J300403"
        SQL += ",tb1.J300404 as tb1_J300404"
        SQL += ",tb1.J300405 as tb1_J300405"
        SQL += ",tb1.J300406 as tb1_J300406"
        SQL += ",tb1.J300407 as tb1_J300407"
        SQL += ",tb1.J304001 as tb1_J304001"
        SQL += ",tb1.J304002 as tb1_J304002"
        SQL += ",tb1.J304003 as tb1_J304003"
        SQL += ",tb1.J304004 as tb1_J304004"
        SQL += ",tb1.J304005 as tb1_J304005"
        SQL += ",tb1.J304006 as tb1_J304006"
        SQL += ",tb1.J304007 as tb1_J304007"
        SQL += ",tb1.J304101 as tb1_J304101"
        SQL += ",tb1.J304102 as tb1_J304102"
        SQL += ",tb1.J304103 as tb1_J304103"
        SQL += ",tb1.J304104 as tb1_J304104"
        SQL += ",tb1.J304105 as tb1_J304105"
        SQL += ",tb1.J304106 as tb1_J304106"
        SQL += ",tb1.J304107 as tb1_J304107"
        SQL += ",tb1.J304401 as tb1_J304401"
        SQL += ",tb1.J304402 as tb1_J304402"
        SQL += ",tb1.J304403 as tb1_J304403"
        SQL += ",tb1.J304404 as tb1_J304404"
        SQL += ",tb1.J304405 as tb1_J304405"
        SQL += ",tb1.J304406 as tb1_J304406"
        SQL += ",tb1.J304407 as tb1_J304407"
        SQL += ",tb1.J304501 as tb1_J304501"
        SQL += ",tb1.J304502 as tb1_J304502"
        SQL += ",tb1.J304503 as tb1_J304503"
        SQL += ",tb1.J304504 as tb1_J304504"
        SQL += ",tb1.J304505 as tb1_J304505"
        SQL += ",tb1.J304506 as tb1_J304506"
        SQL += ",tb1.J304507 as tb1_J304507"
        SQL += ",tb1.J3201 as tb1_J3201"
        SQL += ",tb1.J3205 as tb1_J3205"
        SQL += ",tb1.J3211 as tb1_J3211"
        SQL += ",tb1.J3215 as tb1_J3215"
        SQL += ",tb1.J3321 as tb1_J3321"
        SQL += ",tb1.J3331 as tb1_J3331"
        SQL += ",tb1.J334101 as tb1_J334101"
        SQL += ",tb1.J334102 as tb1_J334102"
        SQL += ",tb1.J334103 as tb1_J334103"
        SQL += ",tb1.J334104 as tb1_J334104"
        SQL += ",tb1.J334105 as tb1_J334105"
        SQL += ",tb1.J334106 as tb1_J334106"
        SQL += ",tb1.J334107 as tb1_J334107"
        SQL += ",tb1.J334501 as tb1_J334501"
        SQL += ",tb1.J334502 as tb1_J334502"
        SQL += ",tb1.J334503 as tb1_J334503"
        SQL += ",tb1.J334504 as tb1_J334504"
        SQL += ",tb1.J334505 as tb1_J334505"
        SQL += ",tb1.J334506 as tb1_J334506"
        SQL += ",tb1.J334507 as tb1_J334507"
        SQL += ",tb1.J3501 as tb1_J3501"
        SQL += ",tb1.J3505 as tb1_J3505"
        SQL += ",tb1.J3511 as tb1_J3511"
        SQL += ",tb1.J3515 as tb1_J3515"
        SQL += ",tb1.J3621 as tb1_J3621"
        SQL += ",tb1.J3631 as tb1_J3631"
        SQL += ",tb1.J364101 as tb1_J364101"
        SQL += ",tb1.J364102 as tb1_J364102"
        SQL += ",tb1.J364103 as tb1_J364103"
        SQL += ",tb1.J364104 as tb1_J364104"
        SQL += ",tb1.J364105 as tb1_J364105"
        SQL += ",tb1.J364106 as tb1_J364106"
        SQL += ",tb1.J364107 as tb1_J364107"
        SQL += ",tb1.J364501 as tb1_J364501"
        SQL += ",tb1.J364502 as tb1_J364502"
        SQL += ",tb1.J364503 as tb1_J364503"
        SQL += ",tb1.J364504 as tb1_J364504"
        SQL += ",tb1.J364505 as tb1_J364505"
        SQL += ",tb1.J364506 as tb1_J364506"
        SQL += ",tb1.J364507 as tb1_J364507"
        SQL += ",tb1.J3801 as tb1_J3801"
        SQL += ",tb1.J3805 as tb1_J3805"
        SQL += ",tb1.J3811 as tb1_J3811"
        SQL += ",tb1.J3815 as tb1_J3815"
        SQL += ",tb1.J5211 as tb1_J5211"
        SQL += ",tb1.J5215 as tb1_J5215"
        SQL += ",tb1.J5511 as tb1_J5511"
        SQL += ",tb1.J5515 as tb1_J5515"
        SQL += ",tb1.J5811 as tb1_J5811"
        SQL += ",tb1.J5815 as tb1_J5815"
        SQL += ",tb1.J2191 as tb1_J2191"
        SQL += ",tb1.J3191 as tb1_J3191"
        SQL += ",tb1.J5191 as tb1_J5191"
        SQL += ",tb1.J2491 as tb1_J2491"
        SQL += ",tb1.J3491 as tb1_J3491"
        SQL += ",tb1.J5491 as tb1_J5491"
        SQL += ",tb1.J2791 as tb1_J2791"
        SQL += ",tb1.J3791 as tb1_J3791"
        SQL += ",tb1.J5791 as tb1_J5791"
        SQL += " from JISY07012 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are placed in the statement as bare
        ' numbers produced by ToString.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks one of two filters: with 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match.
        ' With 1, only rows whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 match. Any
        ' other value satisfies neither branch, so no rows are read, nothing is updated and the
        ' function still returns True.
        SQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' This range, inclusive at both ends, applies on top of either gikbn1 branch, so with
        ' gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887 the query returns nothing.
        SQL += " and  tb1.HCD between 300 and 887 "
        SQL += " and  tb1.DIV = 08 "

        Try
            dr = db.ExecuteSql2(SQL)
            ' With no rows the loop is skipped entirely and the method still reaches the success
            ' path.
            If dr.HasRows() Then
                While dr.Read()
                    Dim wNENDO As Date = dr("tb1_NENDO")
                    Dim wUPDSQL As String

                    ' Each of the six JISY08K7 lookups uses the same NENDO/TCD/HCD as the current
                    ' row and differs only by KBN and expression. For example, J0011=500,
                    ' J0015=100, J0071=50, J0075=0, J0171=20 and J0175=10 give 500-100+50-0+20-10
                    ' = 460.
                    Dim wJ0011 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7324'", "")

                    ' Same KBN '7324' key as the previous lookup but with the five-pair netting
                    ' expression. Its result goes to J3031, while the previous one goes to J3021.
                    Dim wJ0031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7324'", "")

                    ' Assigning a column value straight to Decimal raises an exception when the
                    ' column is NULL. That exception is caught below and rethrown, which stops
                    ' processing at this row.
                    Dim wJ3041z01 As Decimal = dr("tb1_J304101")
                    Dim wJ3041z02 As Decimal = dr("tb1_J304102")
                    Dim wJ3041z03 As Decimal = dr("tb1_J304103")
                    Dim wJ3041z04 As Decimal = dr("tb1_J304104")
                    Dim wJ3041z05 As Decimal = dr("tb1_J304105")
                    Dim wJ3041z06 As Decimal = dr("tb1_J304106")
                    Dim wJ3041z07 As Decimal = dr("tb1_J304107")
                    Dim wJ3045z01 As Decimal = dr("tb1_J304501")
                    Dim wJ3045z02 As Decimal = dr("tb1_J304502")
                    Dim wJ3045z03 As Decimal = dr("tb1_J304503")
                    Dim wJ3045z04 As Decimal = dr("tb1_J304504")
                    Dim wJ3045z05 As Decimal = dr("tb1_J304505")
                    Dim wJ3045z06 As Decimal = dr("tb1_J304506")
                    Dim wJ3045z07 As Decimal = dr("tb1_J304507")
                    ' Each total is the plain sum of seven detail columns, e.g. detail values 1
                    ' through 7 give 28.
                    Dim wJ3041 As Decimal = wJ3041z01 + wJ3041z02 + wJ3041z03 + wJ3041z04 + wJ3041z05 + wJ3041z06 + wJ3041z07
                    Dim wJ3045 As Decimal = wJ3045z01 + wJ3045z02 + wJ3045z03 + wJ3045z04 + wJ3045z05 + wJ3045z06 + wJ3045z07
                    ' The grand total adds both KBN '7324' lookups to the detail sum, e.g. 460 +
                    ' 200 + 28 = 688. wJ3205 uses the same two lookups with the J3045 detail sum
                    ' instead.
                    Dim wJ3201 As Decimal = wJ0011 + wJ0031 + wJ3041
                    Dim wJ3205 As Decimal = wJ0011 + wJ0031 + wJ3045

                    Dim wJ2191 As Decimal = dr("tb1_J2191")
                    Dim wJ3191 As Decimal = dr("tb1_J3191")

                    ' The '7325' block repeats the '7324' pattern. Despite its name, wJ0071 holds
                    ' the three-pair netting result and wJ0051 the five-pair result, written to
                    ' J3321 and J3331.
                    Dim wJ0071 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7325'", "")

                    Dim wJ0051 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7325'", "")

                    Dim wJ3341z01 As Decimal = dr("tb1_J334101")
                    Dim wJ3341z02 As Decimal = dr("tb1_J334102")
                    Dim wJ3341z03 As Decimal = dr("tb1_J334103")
                    Dim wJ3341z04 As Decimal = dr("tb1_J334104")
                    Dim wJ3341z05 As Decimal = dr("tb1_J334105")
                    Dim wJ3341z06 As Decimal = dr("tb1_J334106")
                    Dim wJ3341z07 As Decimal = dr("tb1_J334107")
                    Dim wJ3345z01 As Decimal = dr("tb1_J334501")
                    Dim wJ3345z02 As Decimal = dr("tb1_J334502")
                    Dim wJ3345z03 As Decimal = dr("tb1_J334503")
                    Dim wJ3345z04 As Decimal = dr("tb1_J334504")
                    Dim wJ3345z05 As Decimal = dr("tb1_J334505")
                    Dim wJ3345z06 As Decimal = dr("tb1_J334506")
                    Dim wJ3345z07 As Decimal = dr("tb1_J334507")
                    ' As with the J3041/J3045 sums, seven detail columns are added, and the grand
                    ' totals below add the two KBN '7325' lookups.
                    Dim wJ3341 As Decimal = wJ3341z01 + wJ3341z02 + wJ3341z03 + wJ3341z04 + wJ3341z05 + wJ3341z06 + wJ3341z07
                    Dim wJ3345 As Decimal = wJ3345z01 + wJ3345z02 + wJ3345z03 + wJ3345z04 + wJ3345z05 + wJ3345z06 + wJ3345z07
                    Dim wJ3501 As Decimal = wJ0071 + wJ0051 + wJ3341
                    Dim wJ3505 As Decimal = wJ0071 + wJ0051 + wJ3345

                    Dim wJ2491 As Decimal = dr("tb1_J2491")
                    Dim wJ3491 As Decimal = dr("tb1_J3491")

                    ' The '7326' block again reuses the two netting expressions. wJ0171 receives
                    ' the three-pair result and wJ0161 the five-pair result, written to J3621 and
                    ' J3631.
                    Dim wJ0171 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7326'", "")

                    Dim wJ0161 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", _
                                         "NENDO = '" & dr("tb1_NENDO") & _
                                         "' And TCD = " & dr("tb1_TCD") & _
                                         " And HCD = " & dr("tb1_HCD") & _
                                         " And KBN = '7326'", "")

                    Dim wJ3641z01 As Decimal = dr("tb1_J364101")
                    Dim wJ3641z02 As Decimal = dr("tb1_J364102")
                    Dim wJ3641z03 As Decimal = dr("tb1_J364103")
                    Dim wJ3641z04 As Decimal = dr("tb1_J364104")
                    Dim wJ3641z05 As Decimal = dr("tb1_J364105")
                    Dim wJ3641z06 As Decimal = dr("tb1_J364106")
                    Dim wJ3641z07 As Decimal = dr("tb1_J364107")
                    Dim wJ3645z01 As Decimal = dr("tb1_J364501")
                    Dim wJ3645z02 As Decimal = dr("tb1_J364502")
                    Dim wJ3645z03 As Decimal = dr("tb1_J364503")
                    Dim wJ3645z04 As Decimal = dr("tb1_J364504")
                    Dim wJ3645z05 As Decimal = dr("tb1_J364505")
                    Dim wJ3645z06 As Decimal = dr("tb1_J364506")
                    Dim wJ3645z07 As Decimal = dr("tb1_J364507")
                    ' Seven-column detail sums for the 364x group, combined below with the two KBN
                    ' '7326' lookups into wJ3801 and wJ3805.
                    Dim wJ3641 As Decimal = wJ3641z01 + wJ3641z02 + wJ3641z03 + wJ3641z04 + wJ3641z05 + wJ3641z06 + wJ3641z07
                    Dim wJ3645 As Decimal = wJ3645z01 + wJ3645z02 + wJ3645z03 + wJ3645z04 + wJ3645z05 + wJ3645z06 + wJ3645z07
                    Dim wJ3801 As Decimal = wJ0171 + wJ0161 + wJ3641
                    Dim wJ3805 As Decimal = wJ0171 + wJ0161 + wJ3645

                    Dim wJ2791 As Decimal = dr("tb1_J2791")
                    Dim wJ3791 As Decimal = dr("tb1_J3791")


                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set to the values just
                    ' read from the same row, so only the computed columns change.
                    wUPDSQL = "UPDATE JISY07012 SET "
                    wUPDSQL += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    wUPDSQL += ",TCD =  " & dr("tb1_TCD")
                    wUPDSQL += ",HCD =  " & dr("tb1_HCD")
                    wUPDSQL += ",DIV =  " & dr("tb1_DIV")
                    wUPDSQL += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"
                    ' The column names are shifted against the variable names. J3021/J3031 take
                    ' the two KBN '7324' lookups, J3201/J3205 take the detail sums wJ3041/wJ3045,
                    ' and J3211/J3215 take the grand totals wJ3201/wJ3205. The 35xx and 38xx
                    ' blocks follow the same layout.
                    wUPDSQL += ",J3021 =  " & wJ0011
                    wUPDSQL += ",J3031 =  " & wJ0031
                    wUPDSQL += ",J3201 =  " & wJ3041
                    wUPDSQL += ",J3205 =  " & wJ3045
                    wUPDSQL += ",J3211 =  " & wJ3201
                    wUPDSQL += ",J3215 =  " & wJ3205
                    wUPDSQL += ",J3321 =  " & wJ0071
                    wUPDSQL += ",J3331 =  " & wJ0051
                    wUPDSQL += ",J3501 =  " & wJ3341
                    wUPDSQL += ",J3505 =  " & wJ3345
                    wUPDSQL += ",J3511 =  " & wJ3501
                    wUPDSQL += ",J3515 =  " & wJ3505
                    wUPDSQL += ",J3621 =  " & wJ0171
                    wUPDSQL += ",J3631 =  " & wJ0161
                    wUPDSQL += ",J3801 =  " & wJ3641
                    wUPDSQL += ",J3805 =  " & wJ3645
                    wUPDSQL += ",J3811 =  " & wJ3801
                    wUPDSQL += ",J3815 =  " & wJ3805

                    ' Because + binds tighter than &, the JISY07011 value is added to the grand
                    ' total before the result is appended as text, e.g. J2211 = 1000 plus wJ3201 =
                    ' 688 writes ",J5211 =  1688". The lookup is taken from the DIV 08 row sharing
                    ' this row's NENDO, TCD and HCD.
                    wUPDSQL += ",J5211 =  " & Refer2("JISY07011", "J2211", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3201
                    ' Same lookup pattern as J5211, pairing J2215 from JISY07011 with the grand
                    ' total wJ3205.
                    wUPDSQL += ",J5215 =  " & Refer2("JISY07011", "J2215", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3205
                    ' The 5xxx columns for the 35xx block pair J2511 and J2515 with wJ3501 and
                    ' wJ3505.
                    wUPDSQL += ",J5511 =  " & Refer2("JISY07011", "J2511", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3501
                    wUPDSQL += ",J5515 =  " & Refer2("JISY07011", "J2515", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3505
                    ' The 5xxx columns for the 38xx block pair J2811 and J2815 with wJ3801 and
                    ' wJ3805.
                    wUPDSQL += ",J5811 =  " & Refer2("JISY07011", "J2811", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3801
                    wUPDSQL += ",J5815 =  " & Refer2("JISY07011", "J2815", _
                                     "NENDO = '" & dr("tb1_NENDO") & _
                                     "' And TCD = " & dr("tb1_TCD") & _
                                     " And HCD = " & dr("tb1_HCD") & _
                                     " And DIV = 08", "") + wJ3805

                    ' J2191/J3191 (and the 24xx and 27xx pairs) are written back with the values
                    ' just read. Only the J5x91 columns get new content.
                    wUPDSQL += ",J2191 =  " & wJ2191
                    wUPDSQL += ",J3191 =  " & wJ3191
                    ' The addition is done before concatenation, so 100 and 25 produce ",J5191 =
                    ' 125" rather than the two numbers run together.
                    wUPDSQL += ",J5191 =  " & wJ2191 + wJ3191
                    wUPDSQL += ",J2491 =  " & wJ2491
                    wUPDSQL += ",J3491 =  " & wJ3491
                    wUPDSQL += ",J5491 =  " & wJ2491 + wJ3491
                    wUPDSQL += ",J2791 =  " & wJ2791
                    wUPDSQL += ",J3791 =  " & wJ3791
                    wUPDSQL += ",J5791 =  " & wJ2791 + wJ3791

                    ' Each row gets its own UPDATE identified only by PKSEQ, sent while the reader
                    ' is still positioned on that row.
                    wUPDSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(wUPDSQL)
                End While
            End If
            retValue = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Updates already sent for earlier rows are not undone here.
            Throw New Exception("J060122更52 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an update or
            ' conversion throws partway through the loop.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return retValue
    End Function
End Class
