' Recomputes derived totals in table JISY07012 and writes them back one row at a time. J060123更52
' selects DIV 11 rows for the given NENDO and TCD with HCD from 300 to 887, filtered by gikbn1.
' For each row it combines values fetched through Refer2 from JISY08K7 and JISY07011 with sums of
' the row's own stored columns. Each row then gets one UPDATE keyed on PKSEQ, sent while the
' select's reader is still open. The class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' the db object must be set before the call, because the query text is built from them.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web
Partial Public Class ClsKousin


    ''' <summary>
    ''' Returns True once every selected row has been updated, including when no row matches. Any
    ''' failure is rethrown rather than reported through a False result, so a caller never actually
    ''' receives False. gikbn1 chooses the row filter: 0 restricts to the single HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every HCD flagged SEL = 1 in 保険者マスタ, and any other value matches
    ''' nothing.
    ''' </summary>
    Public Function J060123更52(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can test it, even when
        ' ExecuteSql2 throws before assigning it.
        Dim dtr As Odbc.OdbcDataReader = Nothing
        J060123更52 = False

        Dim sSql As String

        ' Each selected column is aliased with a tb1_ prefix, and the loop reads the reader only
        ' by these aliases, so renaming an alias here means changing the matching dtr(...) lookup
        ' as well.
        sSql = ""
        sSql = sSql & "select "
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J3021 as tb1_J3021"
        sSql = sSql & ",tb1.J3031 as tb1_J3031"
        sSql = sSql & ",tb1.J300101 as tb1_J300101"
        sSql = sSql & ",tb1.J300102 as tb1_J300102"
        sSql = sSql & ",tb1.J300103 as tb1_J300103"
        sSql = sSql & ",tb1.J300104 as tb1_J300104"
        sSql = sSql & ",tb1.J300105 as tb1_J300105"
        sSql = sSql & ",tb1.J300106 as tb1_J300106"
        sSql = sSql & ",tb1.J300107 as tb1_J300107"
        sSql = sSql & ",tb1.J300201 as tb1_J300201"
        sSql = sSql & ",tb1.J300202 as tb1_J300202"
        sSql = sSql & ",tb1.J300203 as tb1_J300203"
        sSql = sSql & ",tb1.J300204 as tb1_J300204"
        sSql = sSql & ",tb1.J300205 as tb1_J300205"
        sSql = sSql & ",tb1.J300206 as tb1_J300206"
        sSql = sSql & ",tb1.J300207 as tb1_J300207"
        sSql = sSql & ",tb1.J300301 as tb1_J300301"
        sSql = sSql & ",tb1.J300302 as tb1_J300302"
        sSql = sSql & ",tb1.J300303 as tb1_J300303"
        sSql = sSql & ",tb1.J300304 as tb1_J300304"
        sSql = sSql & ",tb1.J300305 as tb1_J300305"
        sSql = sSql & ",tb1.J300306 as tb1_J300306"
        sSql = sSql & ",tb1.J300307 as tb1_J300307"
        sSql = sSql & ",tb1.J300401 as tb1_J300401"
        sSql = sSql & ",tb1.J300402 as tb1_J300402"
        sSql = sSql & ",tb1.J300403 as tb1_J300403"
        sSql = sSql & ",tb1.J300404 as tb1_J300404"
        sSql = sSql & ",tb1.J300405 as tb1_J300405"
        sSql = sSql & ",tb1.J300406 as tb1_J300406"
        sSql = sSql & ",tb1.J300407 as tb1_J300407"
        sSql = sSql & ",tb1.J304001 as tb1_J304001"
        sSql = sSql & ",tb1.J304002 as tb1_J304002"
        sSql = sSql & ",tb1.J304003 as tb1_J304003"
        sSql = sSql & ",tb1.J304004 as tb1_J304004"
        sSql = sSql & ",tb1.J304005 as tb1_J304005"
        sSql = sSql & ",tb1.J304006 as tb1_J304006"
        sSql = sSql & ",tb1.J304007 as tb1_J304007"
        sSql = sSql & ",tb1.J304101 as tb1_J304101"
        sSql = sSql & ",tb1.J304102 as tb1_J304102"
        sSql = sSql & ",tb1.J304103 as tb1_J304103"
        sSql = sSql & ",tb1.J304104 as tb1_J304104"
        sSql = sSql & ",tb1.J304105 as tb1_J304105"
        sSql = sSql & ",tb1.J304106 as tb1_J304106"
        sSql = sSql & ",tb1.J304107 as tb1_J304107"
        sSql = sSql & ",tb1.J304401 as tb1_J304401"
        sSql = sSql & ",tb1.J304402 as tb1_J304402"
        sSql = sSql & ",tb1.J304403 as tb1_J304403"
        sSql = sSql & ",tb1.J304404 as tb1_J304404"
        sSql = sSql & ",tb1.J304405 as tb1_J304405"
        sSql = sSql & ",tb1.J304406 as tb1_J304406"
        sSql = sSql & ",tb1.J304407 as tb1_J304407"
        sSql = sSql & ",tb1.J304501 as tb1_J304501"
        sSql = sSql & ",tb1.J304502 as tb1_J304502"
        sSql = sSql & ",tb1.J304503 as tb1_J304503"
        sSql = sSql & ",tb1.J304504 as tb1_J304504"
        sSql = sSql & ",tb1.J304505 as tb1_J304505"
        sSql = sSql & ",tb1.J304506 as tb1_J304506"
        sSql = sSql & ",tb1.J304507 as tb1_J304507"
        sSql = sSql & ",tb1.J3201 as tb1_J3201"
        sSql = sSql & ",tb1.J3205 as tb1_J3205"
        sSql = sSql & ",tb1.J3211 as tb1_J3211"
        sSql = sSql & ",tb1.J3215 as tb1_J3215"
        sSql = sSql & ",tb1.J3321 as tb1_J3321"
        sSql = sSql & ",tb1.J3331 as tb1_J3331"
        sSql = sSql & ",tb1.J334101 as tb1_J334101"
        sSql = sSql & ",tb1.J334102 as tb1_J334102"
        sSql = sSql & ",tb1.J334103 as tb1_J334103"
        sSql = sSql & ",tb1.J334104 as tb1_J334104"
        sSql = sSql & ",tb1.J334105 as tb1_J334105"
        sSql = sSql & ",tb1.J334106 as tb1_J334106"
        sSql = sSql & ",tb1.J334107 as tb1_J334107"
        sSql = sSql & ",tb1.J334501 as tb1_J334501"
        sSql = sSql & ",tb1.J334502 as tb1_J334502"
        sSql = sSql & ",tb1.J334503 as tb1_J334503"
        sSql = sSql & ",tb1.J334504 as tb1_J334504"
        sSql = sSql & ",tb1.J334505 as tb1_J334505"
        sSql = sSql & ",tb1.J334506 as tb1_J334506"
        sSql = sSql & ",tb1.J334507 as tb1_J334507"
        sSql = sSql & ",tb1.J3501 as tb1_J3501"
        sSql = sSql & ",tb1.J3505 as tb1_J3505"
        sSql = sSql & ",tb1.J3511 as tb1_J3511"
        sSql = sSql & ",tb1.J3515 as tb1_J3515"
        sSql = sSql & ",tb1.J3621 as tb1_J3621"
        sSql = sSql & ",tb1.J3631 as tb1_J3631"
        sSql = sSql & ",tb1.J364101 as tb1_J364101"
        sSql = sSql & ",tb1.J364102 as tb1_J364102"
        sSql = sSql & ",tb1.J364103 as tb1_J364103"
        sSql = sSql & ",tb1.J364104 as tb1_J364104"
        sSql = sSql & ",tb1.J364105 as tb1_J364105"
        sSql = sSql & ",tb1.J364106 as tb1_J364106"
        sSql = sSql & ",tb1.J364107 as tb1_J364107"
        sSql = sSql & ",tb1.J364501 as tb1_J364501"
        sSql = sSql & ",tb1.J364502 as tb1_J364502"
        sSql = sSql & ",tb1.J364503 as tb1_J364503"
        sSql = sSql & ",tb1.J364504 as tb1_J364504"
        sSql = sSql & ",tb1.J364505 as tb1_J364505"
        sSql = sSql & ",tb1.J364506 as tb1_J364506"
        sSql = sSql & ",tb1.J364507 as tb1_J364507"
        sSql = sSql & ",tb1.J3801 as tb1_J3801"
        sSql = sSql & ",tb1.J3805 as tb1_J3805"
        sSql = sSql & ",tb1.J3811 as tb1_J3811"
        sSql = sSql & ",tb1.J3815 as tb1_J3815"
        sSql = sSql & ",tb1.J5211 as tb1_J5211"
        sSql = sSql & ",tb1.J5215 as tb1_J5215"
        sSql = sSql & ",tb1.J5511 as tb1_J5511"
        sSql = sSql & ",tb1.J5515 as tb1_J5515"
        sSql = sSql & ",tb1.J5811 as tb1_J5811"
        sSql = sSql & ",tb1.J5815 as tb1_J5815"
        sSql = sSql & ",tb1.J2191 as tb1_J2191"
        sSql = sSql & ",tb1.J3191 as tb1_J3191"
        sSql = sSql & ",tb1.J5191 as tb1_J5191"
        sSql = sSql & ",tb1.J2491 as tb1_J2491"
        sSql = sSql & ",tb1.J3491 as tb1_J3491"
        sSql = sSql & ",tb1.J5491 as tb1_J5491"
        sSql = sSql & ",tb1.J2791 as tb1_J2791"
        sSql = sSql & ",tb1.J3791 as tb1_J3791"
        sSql = sSql & ",tb1.J5791 as tb1_J5791"
        sSql = sSql & " from JISY07012 as tb1"
        ' NENDO is compared as a quoted string and TCD as a bare number, both taken from
        ' class-level values that must already hold the wanted values.
        sSql = sSql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' The two bracketed branches each end in a literal test of gikbn1, so for 0 or 1 exactly
        ' one branch can hold. For example, with gikbn1 = 0 the text reads (tb1.HCD = X and 0 = 0)
        ' or (... and 0= 1), so only HCD = X survives. With 1 the first branch fails, and a row is
        ' kept only when the 保険者マスタ row with the same TCD and HCD has SEL = 1. A missing master
        ' row makes the subquery NULL, so that row is left out.
        sSql = sSql & " and " _
        & " (" _
        & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or " _
        & "( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD)" _
        & "  = 1 " _
        & " and   " & gikbn1.ToString() & "= 1)" _
        & ")"

        ' BETWEEN is inclusive, so HCD 300 and 887 are both processed; together with DIV = 11 this
        ' narrows the rows further whichever gikbn1 branch applied.
        sSql = sSql & "  and  tb1.HCD between 300 and 887 "
        sSql = sSql & " and  tb1.DIV = 11 "

        Try

            ' The reader only moves forward, so all per-row work, including the UPDATE, happens in
            ' a single pass over the result.
            dtr = db.ExecuteSql2(sSql)
            ' With no matching row nothing is updated and the method still reports True.
            If dtr.HasRows = True Then
                ' Each row is handled as three parallel groups keyed by KBN '7327', '7328' and
                ' '7329' in JISY08K7. For each group, Refer2 supplies two values from that table,
                ' using the J0011-J0015+... and J0031-J0035+... expressions restricted to this
                ' row's NENDO, TCD and HCD. These values go into J3021/J3031, J3321/J3331 and
                ' J3621/J3631 respectively.
                Do While dtr.Read
                    Dim ukeymd As Date = CDate(dtr("tb1_NENDO"))

                    '33
                    'J3021
                    Dim w_j3021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7327'", "")
                    'J3031
                    Dim w_j3031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7327'", "")

                    '34
                    'J3201
                    Dim j304101 As Decimal = CDec(dtr("tb1_J304101"))
                    ' A NULL in any of these columns makes CDec throw, which ends the loop through
                    ' the Catch below; rows already updated by earlier iterations are not undone
                    ' by this method.
                    Dim j304102 As Decimal = CDec(dtr("tb1_J304102"))
                    Dim j304103 As Decimal = CDec(dtr("tb1_J304103"))
                    Dim j304104 As Decimal = CDec(dtr("tb1_J304104"))
                    Dim j304105 As Decimal = CDec(dtr("tb1_J304105"))
                    Dim j304106 As Decimal = CDec(dtr("tb1_J304106"))
                    Dim j304107 As Decimal = CDec(dtr("tb1_J304107"))
                    Dim j304501 As Decimal = CDec(dtr("tb1_J304501"))
                    Dim j304502 As Decimal = CDec(dtr("tb1_J304502"))
                    Dim j304503 As Decimal = CDec(dtr("tb1_J304503"))
                    Dim j304504 As Decimal = CDec(dtr("tb1_J304504"))
                    Dim j304505 As Decimal = CDec(dtr("tb1_J304505"))
                    Dim j304506 As Decimal = CDec(dtr("tb1_J304506"))
                    Dim j304507 As Decimal = CDec(dtr("tb1_J304507"))

                    ' J3201 sums the seven J30410x columns and J3205 the seven J30450x columns;
                    ' J3211 and J3215 then add both Refer2 values to each. For example, with
                    ' J304101..J304107 = 1..7, J3201 = 28, and with w_j3021 = 100 and w_j3031 =
                    ' 50, J3211 = 178.
                    Dim w_j3201 As Decimal = j304101 + j304102 + j304103 + j304104 + j304105 + j304106 + j304107
                    'J3205
                    Dim w_j3205 As Decimal = j304501 + j304502 + j304503 + j304504 + j304505 + j304506 + j304507
                    'J3211
                    Dim w_j3211 As Decimal = w_j3021 + w_j3031 + w_j3201
                    'J3215
                    Dim w_j3215 As Decimal = w_j3021 + w_j3031 + w_j3205


                    'Ｊだけ
                    '99 地域保険
                    'J2191
                    Dim j2191 As Decimal = CDec(dtr("tb1_J2191"))
                    'J3191
                    Dim j3191 As Decimal = CDec(dtr("tb1_J3191"))

                    'Ｊ
                    '33
                    'J3321
                    Dim w_j3321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7328'", "")
                    'J3331
                    Dim w_j3331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7328'", "")
                    '34
                    'J3501
                    Dim j334101 As Decimal = CDec(dtr("tb1_J334101"))
                    ' Read the same way as the first group but from the J3341xx and J3345xx
                    ' columns, feeding the '7328' totals J3501 to J3515.
                    Dim j334102 As Decimal = CDec(dtr("tb1_J334102"))
                    Dim j334103 As Decimal = CDec(dtr("tb1_J334103"))
                    Dim j334104 As Decimal = CDec(dtr("tb1_J334104"))
                    Dim j334105 As Decimal = CDec(dtr("tb1_J334105"))
                    Dim j334106 As Decimal = CDec(dtr("tb1_J334106"))
                    Dim j334107 As Decimal = CDec(dtr("tb1_J334107"))
                    Dim j334501 As Decimal = CDec(dtr("tb1_J334501"))
                    Dim j334502 As Decimal = CDec(dtr("tb1_J334502"))
                    Dim j334503 As Decimal = CDec(dtr("tb1_J334503"))
                    Dim j334504 As Decimal = CDec(dtr("tb1_J334504"))
                    Dim j334505 As Decimal = CDec(dtr("tb1_J334505"))
                    Dim j334506 As Decimal = CDec(dtr("tb1_J334506"))
                    Dim j334507 As Decimal = CDec(dtr("tb1_J334507"))

                    ' Built exactly like J3201 to J3215: J3501 and J3505 each add seven columns,
                    ' and J3511 and J3515 add the two '7328' Refer2 values on top.
                    Dim w_j3501 As Decimal = j334101 + j334102 + j334103 + j334104 + j334105 + j334106 + j334107
                    'J3505
                    Dim w_j3505 As Decimal = j334501 + j334502 + j334503 + j334504 + j334505 + j334506 + j334507
                    'J3511
                    Dim w_j3511 As Decimal = w_j3321 + w_j3331 + w_j3501
                    'J3515
                    Dim w_j3515 As Decimal = w_j3321 + w_j3331 + w_j3505

                    'Ｊ４９
                    'J2491
                    Dim j2491 As Decimal = CDec(dtr("tb1_J2491"))
                    'J3491
                    Dim j3491 As Decimal = CDec(dtr("tb1_J3491"))


                    '７９
                    '33
                    'J3621
                    Dim w_j3621 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7329'", "")
                    'J3631
                    Dim w_j3631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And KBN = '7329'", "")

                    '34
                    'J3801
                    Dim j364101 As Decimal = CDec(dtr("tb1_J364101"))
                    ' The third group is read from the J3641xx and J3645xx columns for the '7329'
                    ' totals.
                    Dim j364102 As Decimal = CDec(dtr("tb1_J364102"))
                    Dim j364103 As Decimal = CDec(dtr("tb1_J364103"))
                    Dim j364104 As Decimal = CDec(dtr("tb1_J364104"))
                    Dim j364105 As Decimal = CDec(dtr("tb1_J364105"))
                    Dim j364106 As Decimal = CDec(dtr("tb1_J364106"))
                    Dim j364107 As Decimal = CDec(dtr("tb1_J364107"))
                    Dim j364501 As Decimal = CDec(dtr("tb1_J364501"))
                    Dim j364502 As Decimal = CDec(dtr("tb1_J364502"))
                    Dim j364503 As Decimal = CDec(dtr("tb1_J364503"))
                    Dim j364504 As Decimal = CDec(dtr("tb1_J364504"))
                    Dim j364505 As Decimal = CDec(dtr("tb1_J364505"))
                    Dim j364506 As Decimal = CDec(dtr("tb1_J364506"))
                    Dim j364507 As Decimal = CDec(dtr("tb1_J364507"))

                    ' Same pattern again for J3801 to J3815, this time adding w_j3621 and w_j3631.
                    Dim w_j3801 As Decimal = j364101 + j364102 + j364103 + j364104 + j364105 + j364106 + j364107
                    'J3805
                    Dim w_j3805 As Decimal = j364501 + j364502 + j364503 + j364504 + j364505 + j364506 + j364507
                    'J3811
                    Dim w_j3811 As Decimal = w_j3621 + w_j3631 + w_j3801
                    'J3815
                    Dim w_j3815 As Decimal = w_j3621 + w_j3631 + w_j3805


                    'Ｊ７９
                    'J2791
                    Dim j2791 As Decimal = CDec(dtr("tb1_J2791"))
                    'J3791
                    Dim j3791 As Decimal = CDec(dtr("tb1_J3791"))


                    ' sSql is reused for the UPDATE text; the select in it has already been
                    ' executed, so overwriting it does not affect the open reader.
                    sSql = ""
                    sSql = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read from the
                    ' same row, so they stay as they were; only the J columns get new values.
                    sSql = sSql + " NENDO =  '" & dtr("tb1_NENDO") & "'"
                    sSql = sSql + ",TCD =  " & dtr("tb1_TCD")
                    sSql = sSql + ",HCD =  " & dtr("tb1_HCD")
                    sSql = sSql + ",DIV =  " & dtr("tb1_DIV")
                    sSql = sSql + ",CHKKEY =  '" & dtr("tb1_CHKKEY") & "'"
                    '33   
                    sSql = sSql & ",J3021 =  " & w_j3021
                    ' Each Decimal local is joined into the text by string conversion, so it
                    ' appears in the statement as a bare numeric literal.
                    sSql = sSql & ",J3031 =  " & w_j3031

                    '34
                    sSql = sSql & ",J3201 =  " & w_j3201
                    sSql = sSql & ",J3205 =  " & w_j3205
                    sSql = sSql & ",J3211 =  " & w_j3211
                    sSql = sSql & ",J3215 =  " & w_j3215

                    'Ｊ
                    '33
                    sSql = sSql & ",J3321 =  " & w_j3321
                    sSql = sSql & ",J3331 =  " & w_j3331

                    '34
                    sSql = sSql & ",J3501 =  " & w_j3501
                    sSql = sSql & ",J3505 =  " & w_j3505
                    sSql = sSql & ",J3511 =  " & w_j3511
                    sSql = sSql & ",J3515 =  " & w_j3515


                    '79
                    '33
                    sSql = sSql & ",J3621 =  " & w_j3621
                    sSql = sSql & ",J3631 =  " & w_j3631

                    '34
                    sSql = sSql & ",J3801 =  " & w_j3801
                    sSql = sSql & ",J3805 =  " & w_j3805
                    sSql = sSql & ",J3811 =  " & w_j3811
                    sSql = sSql & ",J3815 =  " & w_j3815

                    '総額
                    sSql = sSql & ",J5211 =  " & (Refer2("JISY07011", "J2211", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3211)
                    ' Like J5211 just above, each of these totals adds a value from JISY07011 to
                    ' the matching local subtotal. That value is the J22xx, J25xx or J28xx column
                    ' that Refer2 returns for the DIV 11 row with this row's NENDO, TCD and HCD.
                    ' For example, J2515 plus w_j3515 gives J5515. Together with the six JISY08K7
                    ' lookups, every row costs twelve Refer2 calls.
                    sSql = sSql & ",J5215 =  " & (Refer2("JISY07011", "J2215", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3215)
                    sSql = sSql & ",J5511 =  " & (Refer2("JISY07011", "J2511", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3511)
                    sSql = sSql & ",J5515 =  " & (Refer2("JISY07011", "J2515", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3515)
                    sSql = sSql & ",J5811 =  " & (Refer2("JISY07011", "J2811", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3811)
                    sSql = sSql & ",J5815 =  " & (Refer2("JISY07011", "J2815", "NENDO = '" & dtr("tb1_NENDO") & "' And TCD = " & dtr("tb1_TCD") & " And HCD = " & dtr("tb1_HCD") & " And DIV = 11", "") + w_j3815)

                    ' J2191 and J3191 are written back with the values just read, and J5191 is
                    ' recomputed as their sum. The J49 and J79 pairs below follow the same rule,
                    ' e.g. J2491 = 40 and J3491 = 15 give J5491 = 55.
                    sSql = sSql & ",J2191 =  " & j2191
                    sSql = sSql & ",J3191 =  " & j3191
                    sSql = sSql & ",J5191 =  " & (j2191 + j3191)


                    'Ｊ４９
                    sSql = sSql & ",J2491 =  " & j2491
                    sSql = sSql & ",J3491 =  " & j3491
                    sSql = sSql & ",J5491 =  " & (j2491 + j3491)


                    'Ｊ７９
                    sSql = sSql & ",J2791 =  " & j2791
                    sSql = sSql & ",J3791 =  " & j3791
                    sSql = sSql & ",J5791 =  " & (j2791 + j3791)

                    ' PKSEQ alone picks the row, so each iteration updates exactly the row it has
                    ' just read.
                    sSql = sSql + " where PKSEQ = " & dtr("tb1_PKSEQ") & ";"
                    ' Executed once per row inside the loop, so a failure part way leaves earlier
                    ' rows already written, since this method opens no transaction of its own.
                    db.ExecuteSql(sSql)

                Loop
            End If

            ' Reached only after the reader is exhausted, or straight away when HasRows is False.
            J060123更52 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' callers can tell which step failed. The method leaves here by throwing, so no False
            ' result comes back.
            Throw New Exception("J060123更52 " + ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the reader is disposed even when an UPDATE or
            ' a conversion throws mid-loop.
            If dtr IsNot Nothing Then
                dtr.Dispose()
            End If
        End Try


        Exit Function


    End Function

End Class
