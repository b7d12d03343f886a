' Recalculates the derived total columns of the JISY07012 rows for the current gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and writes them back, as one member of the partial class ClsKousin. J060121更52
' selects the matching DIV 05 rows. For each row it then takes signed sums from JISY08K7 under the
' KBN values '7321', '7322' and '7323', adds them to the row's own seven-column groups, and adds
' the matching JISY07011 values to build the J5xxx grand totals. It issues one UPDATE per row,
' keyed by PKSEQ. The method reads the shared members db, Refer2, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before it is called.
Option Explicit On
Option Strict Off
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses which rows are selected. With 0, only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' processed. With 1, every HCD whose 保険者マスタ row for the same TCD has SEL = 1 is processed. Any
    ''' other value matches neither branch, so nothing is updated and True is still returned.
    ''' </summary>
    Public Function J060121更52(gikbn1 As Integer) As Boolean
        ' The reader stays open across the whole loop, and each UPDATE is run while it is still
        ' reading. It is disposed only in the Finally block.
        Dim odr As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        ' The select list names every column with a tb1_ prefix. All later reads use these
        ' aliases, so renaming a column here means changing the matching odr("tb1_...") lookups as
        ' well.
        Dim gsqlSt As String = "select "
        gsqlSt += " tb1.PKSEQ as tb1_PKSEQ"
        gsqlSt += ",tb1.NENDO as tb1_NENDO"
        gsqlSt += ",tb1.TUKI as tb1_TUKI"
        gsqlSt += ",tb1.TCD as tb1_TCD"
        gsqlSt += ",tb1.HCD as tb1_HCD"
        gsqlSt += ",tb1.DIV as tb1_DIV"
        gsqlSt += ",tb1.CHKKEY as tb1_CHKKEY"
        gsqlSt += ",tb1.J3021 as tb1_J3021"
        gsqlSt += ",tb1.J3031 as tb1_J3031"
        gsqlSt += ",tb1.J300101 as tb1_J300101"
        gsqlSt += ",tb1.J300102 as tb1_J300102"
        gsqlSt += ",tb1.J300103 as tb1_J300103"
        gsqlSt += ",tb1.J300104 as tb1_J300104"
        gsqlSt += ",tb1.J300105 as tb1_J300105"
        gsqlSt += ",tb1.J300106 as tb1_J300106"
        gsqlSt += ",tb1.J300107 as tb1_J300107"
        gsqlSt += ",tb1.J300201 as tb1_J300201"
        gsqlSt += ",tb1.J300202 as tb1_J300202"
        gsqlSt += ",tb1.J300203 as tb1_J300203"
        gsqlSt += ",tb1.J300204 as tb1_J300204"
        gsqlSt += ",tb1.J300205 as tb1_J300205"
        gsqlSt += ",tb1.J300206 as tb1_J300206"
        gsqlSt += ",tb1.J300207 as tb1_J300207"
        gsqlSt += ",tb1.J300301 as tb1_J300301"
        gsqlSt += ",tb1.J300302 as tb1_J300302"
        gsqlSt += ",tb1.J300303 as tb1_J300303"
        gsqlSt += ",tb1.J300304 as tb1_J300304"
        gsqlSt += ",tb1.J300305 as tb1_J300305"
        gsqlSt += ",tb1.J300306 as tb1_J300306"
        gsqlSt += ",tb1.J300307 as tb1_J300307"
        gsqlSt += ",tb1.J300401 as tb1_J300401"
        gsqlSt += ",tb1.J300402 as tb1_J300402"
        gsqlSt += ",tb1.J300403 as tb1_J300403"
        gsqlSt += ",tb1.J300404 as tb1_J300404"
        gsqlSt += ",tb1.J300405 as tb1_J300405"
        gsqlSt += ",tb1.J300406 as tb1_J300406"
        gsqlSt += ",tb1.J300407 as tb1_J300407"
        gsqlSt += ",tb1.J304001 as tb1_J304001"
        gsqlSt += ",tb1.J304002 as tb1_J304002"
        gsqlSt += ",tb1.J304003 as tb1_J304003"
        gsqlSt += ",tb1.J304004 as tb1_J304004"
        gsqlSt += ",tb1.J304005 as tb1_J304005"
        gsqlSt += ",tb1.J304006 as tb1_J304006"
        gsqlSt += ",tb1.J304007 as tb1_J304007"
        gsqlSt += ",tb1.J304101 as tb1_J304101"
        gsqlSt += ",tb1.J304102 as tb1_J304102"
        gsqlSt += ",tb1.J304103 as tb1_J304103"
        gsqlSt += ",tb1.J304104 as tb1_J304104"
        gsqlSt += ",tb1.J304105 as tb1_J304105"
        gsqlSt += ",tb1.J304106 as tb1_J304106"
        gsqlSt += ",tb1.J304107 as tb1_J304107"
        gsqlSt += ",tb1.J304401 as tb1_J304401"
        gsqlSt += ",tb1.J304402 as tb1_J304402"
        gsqlSt += ",tb1.J304403 as tb1_J304403"
        gsqlSt += ",tb1.J304404 as tb1_J304404"
        gsqlSt += ",tb1.J304405 as tb1_J304405"
        gsqlSt += ",tb1.J304406 as tb1_J304406"
        gsqlSt += ",tb1.J304407 as tb1_J304407"
        gsqlSt += ",tb1.J304501 as tb1_J304501"
        gsqlSt += ",tb1.J304502 as tb1_J304502"
        gsqlSt += ",tb1.J304503 as tb1_J304503"
        gsqlSt += ",tb1.J304504 as tb1_J304504"
        gsqlSt += ",tb1.J304505 as tb1_J304505"
        gsqlSt += ",tb1.J304506 as tb1_J304506"
        gsqlSt += ",tb1.J304507 as tb1_J304507"
        gsqlSt += ",tb1.J3201 as tb1_J3201"
        gsqlSt += ",tb1.J3205 as tb1_J3205"
        gsqlSt += ",tb1.J3211 as tb1_J3211"
        gsqlSt += ",tb1.J3215 as tb1_J3215"
        gsqlSt += ",tb1.J3321 as tb1_J3321"
        gsqlSt += ",tb1.J3331 as tb1_J3331"
        gsqlSt += ",tb1.J334101 as tb1_J334101"
        gsqlSt += ",tb1.J334102 as tb1_J334102"
        gsqlSt += ",tb1.J334103 as tb1_J334103"
        gsqlSt += ",tb1.J334104 as tb1_J334104"
        gsqlSt += ",tb1.J334105 as tb1_J334105"
        gsqlSt += ",tb1.J334106 as tb1_J334106"
        gsqlSt += ",tb1.J334107 as tb1_J334107"
        gsqlSt += ",tb1.J334501 as tb1_J334501"
        gsqlSt += ",tb1.J334502 as tb1_J334502"
        gsqlSt += ",tb1.J334503 as tb1_J334503"
        gsqlSt += ",tb1.J334504 as tb1_J334504"
        gsqlSt += ",tb1.J334505 as tb1_J334505"
        gsqlSt += ",tb1.J334506 as tb1_J334506"
        gsqlSt += ",tb1.J334507 as tb1_J334507"
        gsqlSt += ",tb1.J3501 as tb1_J3501"
        gsqlSt += ",tb1.J3505 as tb1_J3505"
        gsqlSt += ",tb1.J3511 as tb1_J3511"
        gsqlSt += ",tb1.J3515 as tb1_J3515"
        gsqlSt += ",tb1.J3621 as tb1_J3621"
        gsqlSt += ",tb1.J3631 as tb1_J3631"
        gsqlSt += ",tb1.J364101 as tb1_J364101"
        gsqlSt += ",tb1.J364102 as tb1_J364102"
        gsqlSt += ",tb1.J364103 as tb1_J364103"
        gsqlSt += ",tb1.J364104 as tb1_J364104"
        gsqlSt += ",tb1.J364105 as tb1_J364105"
        gsqlSt += ",tb1.J364106 as tb1_J364106"
        gsqlSt += ",tb1.J364107 as tb1_J364107"
        gsqlSt += ",tb1.J364501 as tb1_J364501"
        gsqlSt += ",tb1.J364502 as tb1_J364502"
        gsqlSt += ",tb1.J364503 as tb1_J364503"
        gsqlSt += ",tb1.J364504 as tb1_J364504"
        gsqlSt += ",tb1.J364505 as tb1_J364505"
        gsqlSt += ",tb1.J364506 as tb1_J364506"
        gsqlSt += ",tb1.J364507 as tb1_J364507"
        gsqlSt += ",tb1.J3801 as tb1_J3801"
        gsqlSt += ",tb1.J3805 as tb1_J3805"
        gsqlSt += ",tb1.J3811 as tb1_J3811"
        gsqlSt += ",tb1.J3815 as tb1_J3815"
        gsqlSt += ",tb1.J5211 as tb1_J5211"
        gsqlSt += ",tb1.J5215 as tb1_J5215"
        gsqlSt += ",tb1.J5511 as tb1_J5511"
        gsqlSt += ",tb1.J5515 as tb1_J5515"
        gsqlSt += ",tb1.J5811 as tb1_J5811"
        gsqlSt += ",tb1.J5815 as tb1_J5815"
        gsqlSt += ",tb1.J2191 as tb1_J2191"
        gsqlSt += ",tb1.J3191 as tb1_J3191"
        gsqlSt += ",tb1.J5191 as tb1_J5191"
        gsqlSt += ",tb1.J2491 as tb1_J2491"
        gsqlSt += ",tb1.J3491 as tb1_J3491"
        gsqlSt += ",tb1.J5491 as tb1_J5491"
        gsqlSt += ",tb1.J2791 as tb1_J2791"
        gsqlSt += ",tb1.J3791 as tb1_J3791"
        gsqlSt += ",tb1.J5791 as tb1_J5791"
        gsqlSt += " from JISY07012 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The UPDATE and the Refer2 filters follow the same quoting, so all of them must change
        ' together.
        gsqlSt += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        gsqlSt += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so the test "gikbn1 = 0" or "gikbn1 = 1" is
        ' evaluated by the database. Example: with gikbn1 = 1 the first branch reads "1 = 0" and
        ' is false, which leaves only the 保険者マスタ branch.
        gsqlSt += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " " & "= 0)"
        ' The subquery expects at most one 保険者マスタ row per TCD/HCD pair. If a row's pair has no
        ' master entry, the subquery yields NULL, the comparison is not true, and that row is
        ' skipped.
        gsqlSt += " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1))"
        ' The HCD range check applies to both branches, and BETWEEN includes its ends: HCD 300 and
        ' 887 are processed, 299 and 888 are not.
        gsqlSt += "  and  tb1.HCD between 300 and 887 "
        ' The literal 05 is numeric here, so it is the same as DIV = 5. The JISY07011 lookups
        ' below use the same DIV.
        gsqlSt += " and  tb1.DIV = 05 "
        Try
            odr = db.ExecuteSql2(gsqlSt)
            ' With no matching rows the loop is skipped, nothing is written, and the method still
            ' returns True.
            If odr.HasRows Then
                While odr.Read
                    Dim 年度 As Date = odr("tb1_NENDO")
                    ' These two values are the KBN '7321' sums from JISY08K7 for the same NENDO,
                    ' TCD and HCD as the current row. They are written straight to J3021 and J3031
                    ' and are also the base of the J3211 and J3215 totals.
                    Dim wJ0011_J0015_J0071_J0075_J0171_J0175 As Decimal
                    Dim wJ0031_J0035_J0051_J0055_J0091_J0095_J0111_J0115_J0161_J0165 As Decimal
                    ' Refer2 is given a table, a signed column expression and a filter built from
                    ' the current row's key. Its result is used directly as a Decimal, so whatever
                    ' it returns for a key with no JISY08K7 row flows into every total built from
                    ' it.
                    wJ0011_J0015_J0071_J0075_J0171_J0175 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7321'", "")
                    wJ0031_J0035_J0051_J0055_J0091_J0095_J0111_J0115_J0161_J0165 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7321'", "")
                    ' The local names do not follow the column names: wJ2101 through wJ2107 hold
                    ' J304101 through J304107, and wJ2501 through wJ2507 hold J304501 through
                    ' J304507. Option Strict Off is what lets each Object be converted to Decimal
                    ' here. A NULL column fails that conversion and surfaces through the Catch
                    ' block.
                    Dim wJ2101 As Decimal = odr("tb1_J304101")
                    Dim wJ2102 As Decimal = odr("tb1_J304102")
                    Dim wJ2103 As Decimal = odr("tb1_J304103")
                    Dim wJ2104 As Decimal = odr("tb1_J304104")
                    Dim wJ2105 As Decimal = odr("tb1_J304105")
                    Dim wJ2106 As Decimal = odr("tb1_J304106")
                    Dim wJ2107 As Decimal = odr("tb1_J304107")
                    Dim wJ2501 As Decimal = odr("tb1_J304501")
                    Dim wJ2502 As Decimal = odr("tb1_J304502")
                    Dim wJ2503 As Decimal = odr("tb1_J304503")
                    Dim wJ2504 As Decimal = odr("tb1_J304504")
                    Dim wJ2505 As Decimal = odr("tb1_J304505")
                    Dim wJ2506 As Decimal = odr("tb1_J304506")
                    Dim wJ2507 As Decimal = odr("tb1_J304507")
                    ' Each group total is the plain sum of its seven columns. These sums go to
                    ' J3201 and J3205 and feed the next two totals.
                    Dim w給付費等支出内計_保険者負担額 As Decimal = wJ2101 + wJ2102 + wJ2103 + wJ2104 + wJ2105 + wJ2106 + wJ2107
                    Dim w給付費等支出内計_地域支援事業負担額 As Decimal = wJ2501 + wJ2502 + wJ2503 + wJ2504 + wJ2505 + wJ2506 + wJ2507
                    ' Worked example: if J3021 is 10, J3031 is 20 and the seven J3041xx columns
                    ' add up to 70, then J3211 is 10 + 20 + 70 = 100. J3215 is built the same way
                    ' from the J3045xx group.
                    Dim w給付費等支出内計_保険料収入額 As Decimal = wJ0011_J0015_J0071_J0075_J0171_J0175 + wJ0031_J0035_J0051_J0055_J0091_J0095_J0111_J0115_J0161_J0165 + w給付費等支出内計_保険者負担額
                    Dim w給付費等支出内計_保険者負担_一般_額 As Decimal = wJ0011_J0015_J0071_J0075_J0171_J0175 + wJ0031_J0035_J0051_J0055_J0091_J0095_J0111_J0115_J0161_J0165 + w給付費等支出内計_地域支援事業負担額
                    ' This repeats the same two JISY08K7 expressions with KBN '7322'. The results
                    ' land in J3321 and J3331 and are the base of the J3511 and J3515 totals.
                    Dim wJ3321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7322'", "")
                    Dim wJ3331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7322'", "")
                    Dim wJ3101 As Decimal = odr("tb1_J334101")
                    Dim wJ3102 As Decimal = odr("tb1_J334102")
                    Dim wJ3103 As Decimal = odr("tb1_J334103")
                    Dim wJ3104 As Decimal = odr("tb1_J334104")
                    Dim wJ3105 As Decimal = odr("tb1_J334105")
                    Dim wJ3106 As Decimal = odr("tb1_J334106")
                    Dim wJ3107 As Decimal = odr("tb1_J334107")
                    Dim wJ3501 As Decimal = odr("tb1_J334501")
                    Dim wJ3502 As Decimal = odr("tb1_J334502")
                    Dim wJ3503 As Decimal = odr("tb1_J334503")
                    Dim wJ3504 As Decimal = odr("tb1_J334504")
                    Dim wJ3505 As Decimal = odr("tb1_J334505")
                    Dim wJ3506 As Decimal = odr("tb1_J334506")
                    Dim wJ3507 As Decimal = odr("tb1_J334507")
                    ' These are built from the J3341xx and J3345xx columns in the same
                    ' seven-column pattern. The local names shift again, so wJ3101 holds J334101
                    ' and wJ3501 holds J334501.
                    Dim w地域支援事業支出内計_直接介護費等 As Decimal = wJ3101 + wJ3102 + wJ3103 + wJ3104 + wJ3105 + wJ3106 + wJ3107
                    Dim w地域支援事業支出内計_間接介護費等 As Decimal = wJ3501 + wJ3502 + wJ3503 + wJ3504 + wJ3505 + wJ3506 + wJ3507
                    ' J3511 and J3515 each add the two KBN '7322' sums to one of the group totals
                    ' above, mirroring J3211 and J3215.
                    Dim w地域支援事業支出内計_保険者負担額 As Decimal = wJ3321 + wJ3331 + w地域支援事業支出内計_直接介護費等
                    Dim w地域支援事業支出内計_給付費負担金額 As Decimal = wJ3321 + wJ3331 + w地域支援事業支出内計_間接介護費等
                    ' The third pass uses KBN '7323'. Its two sums go to J3621 and J3631 and are
                    ' combined with the J3641xx and J3645xx groups into J3811 and J3815.
                    Dim w他会計繰入金額 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7323'", "")
                    Dim w他会計繰入基準額 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And KBN = '7323'", "")
                    Dim wJ3601 As Decimal = odr("tb1_J364101")
                    Dim wJ3602 As Decimal = odr("tb1_J364102")
                    Dim wJ3603 As Decimal = odr("tb1_J364103")
                    Dim wJ3604 As Decimal = odr("tb1_J364104")
                    Dim wJ3605 As Decimal = odr("tb1_J364105")
                    Dim wJ3606 As Decimal = odr("tb1_J364106")
                    Dim wJ3607 As Decimal = odr("tb1_J364107")
                    Dim wJ4201 As Decimal = odr("tb1_J364501")
                    Dim wJ4202 As Decimal = odr("tb1_J364502")
                    Dim wJ4203 As Decimal = odr("tb1_J364503")
                    Dim wJ4204 As Decimal = odr("tb1_J364504")
                    Dim wJ4205 As Decimal = odr("tb1_J364505")
                    Dim wJ4206 As Decimal = odr("tb1_J364506")
                    Dim wJ4207 As Decimal = odr("tb1_J364507")
                    ' wJ3601 through wJ3607 read J364101 through J364107, and wJ4201 through
                    ' wJ4207 read J364501 through J364507.
                    Dim w他会計繰入金額内計_保険者負担額 As Decimal = wJ3601 + wJ3602 + wJ3603 + wJ3604 + wJ3605 + wJ3606 + wJ3607
                    Dim w他会計繰入金額内計_地域支援事業負担額 As Decimal = wJ4201 + wJ4202 + wJ4203 + wJ4204 + wJ4205 + wJ4206 + wJ4207
                    Dim w他会計繰入金額内計_保険料収入額 As Decimal = w他会計繰入金額 + w他会計繰入基準額 + w他会計繰入金額内計_保険者負担額
                    Dim w他会計繰入金額内計_保険者負担_一般_額 As Decimal = w他会計繰入金額 + w他会計繰入基準額 + w他会計繰入金額内計_地域支援事業負担額
                    ' These six columns are read from the row and written back unchanged. They
                    ' exist here so their pairwise sums can be stored in J5191, J5491 and J5791.
                    Dim w前期高齢者交付金5221 As Decimal = odr("tb1_J2191")
                    Dim w前期高齢者交付金5321 As Decimal = odr("tb1_J3191")
                    Dim w後期高齢者支援金等の5921 As Decimal = odr("tb1_J2491")
                    Dim w後期高齢者支援金等の5931 As Decimal = odr("tb1_J3491")
                    Dim w介護給付費納付金の6221 As Decimal = odr("tb1_J2791")
                    Dim w介護給付費納付金の6231 As Decimal = odr("tb1_J3791")
                    ' gsqlSt is reused for the UPDATE. The select text is no longer needed at this
                    ' point because the query already ran when the reader was opened.
                    gsqlSt = "UPDATE JISY07012 SET "
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set back to the values
                    ' just read from this row, so they stay unchanged. The row itself is located
                    ' only by PKSEQ.
                    gsqlSt += " NENDO = " & " '" & odr("tb1_NENDO") & "'"
                    gsqlSt += ",TCD = " & " " & odr("tb1_TCD")
                    gsqlSt += ",HCD = " & " " & odr("tb1_HCD")
                    gsqlSt += ",DIV = " & " " & odr("tb1_DIV")
                    gsqlSt += ",CHKKEY = " & " '" & odr("tb1_CHKKEY") & "'"
                    ' Decimal values are written with ToString and no quotes, so the SQL receives
                    ' them as numeric literals.
                    gsqlSt += ",J3021 = " & " " & wJ0011_J0015_J0071_J0075_J0171_J0175.ToString
                    gsqlSt += ",J3031 = " & " " & wJ0031_J0035_J0051_J0055_J0091_J0095_J0111_J0115_J0161_J0165.ToString
                    gsqlSt += ",J3201 = " & " " & w給付費等支出内計_保険者負担額.ToString
                    gsqlSt += ",J3205 = " & " " & w給付費等支出内計_地域支援事業負担額.ToString
                    gsqlSt += ",J3211 = " & " " & w給付費等支出内計_保険料収入額.ToString
                    gsqlSt += ",J3215 = " & " " & w給付費等支出内計_保険者負担_一般_額.ToString
                    gsqlSt += ",J3321 = " & " " & wJ3321.ToString
                    gsqlSt += ",J3331 = " & " " & wJ3331.ToString
                    gsqlSt += ",J3501 = " & " " & w地域支援事業支出内計_直接介護費等.ToString
                    gsqlSt += ",J3505 = " & " " & w地域支援事業支出内計_間接介護費等.ToString
                    gsqlSt += ",J3511 = " & " " & w地域支援事業支出内計_保険者負担額.ToString
                    gsqlSt += ",J3515 = " & " " & w地域支援事業支出内計_給付費負担金額.ToString
                    gsqlSt += ",J3621 = " & " " & w他会計繰入金額.ToString
                    gsqlSt += ",J3631 = " & " " & w他会計繰入基準額.ToString
                    gsqlSt += ",J3801 = " & " " & w他会計繰入金額内計_保険者負担額.ToString
                    gsqlSt += ",J3805 = " & " " & w他会計繰入金額内計_地域支援事業負担額.ToString
                    gsqlSt += ",J3811 = " & " " & w他会計繰入金額内計_保険料収入額.ToString
                    gsqlSt += ",J3815 = " & " " & w他会計繰入金額内計_保険者負担_一般_額.ToString
                    ' The J5xxx grand totals add the value from JISY07011 (same NENDO, TCD, HCD
                    ' and DIV 05) to this row's computed total. Example: if JISY07011.J2211 is 500
                    ' and the J3211 value computed above is 100, then J5211 becomes 600. The
                    ' JISY07011 value is read fresh for every row.
                    gsqlSt += ",J5211 = " & " " & (Refer2("JISY07011", "J2211", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w給付費等支出内計_保険料収入額).ToString
                    gsqlSt += ",J5215 = " & " " & (Refer2("JISY07011", "J2215", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w給付費等支出内計_保険者負担_一般_額).ToString
                    gsqlSt += ",J5511 = " & " " & (Refer2("JISY07011", "J2511", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w地域支援事業支出内計_保険者負担額).ToString
                    gsqlSt += ",J5515 = " & " " & (Refer2("JISY07011", "J2515", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w地域支援事業支出内計_給付費負担金額).ToString
                    gsqlSt += ",J5811 = " & " " & (Refer2("JISY07011", "J2811", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w他会計繰入金額内計_保険料収入額).ToString
                    gsqlSt += ",J5815 = " & " " & (Refer2("JISY07011", "J2815", "NENDO = " & "'" & odr("tb1_NENDO") & "'" & " And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 05", "") + w他会計繰入金額内計_保険者負担_一般_額).ToString
                    ' J2191, J3191, J2491, J3491, J2791 and J3791 are rewritten with their own
                    ' values. Each J5x91 column is the sum of its pair: with J2191 = 100 and J3191
                    ' = 250, J5191 becomes 350.
                    gsqlSt += ",J2191 = " & " " & (w前期高齢者交付金5221).ToString
                    gsqlSt += ",J3191 = " & " " & (w前期高齢者交付金5321).ToString
                    gsqlSt += ",J5191 = " & " " & (w前期高齢者交付金5221 + w前期高齢者交付金5321).ToString
                    gsqlSt += ",J2491 = " & " " & (w後期高齢者支援金等の5921).ToString
                    gsqlSt += ",J3491 = " & " " & (w後期高齢者支援金等の5931).ToString
                    gsqlSt += ",J5491 = " & " " & (w後期高齢者支援金等の5921 + w後期高齢者支援金等の5931).ToString
                    gsqlSt += ",J2791 = " & " " & (w介護給付費納付金の6221).ToString
                    gsqlSt += ",J3791 = " & " " & (w介護給付費納付金の6231).ToString
                    gsqlSt += ",J5791 = " & " " & (w介護給付費納付金の6221 + w介護給付費納付金の6231).ToString
                    ' PKSEQ comes from the same reader row, so each UPDATE touches exactly the row
                    ' that supplied its inputs.
                    gsqlSt += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    ' Rows are updated one at a time as they are read. If a later row throws, this
                    ' method does nothing to undo the UPDATEs already issued for earlier rows.
                    db.ExecuteSql(gsqlSt)
                End While
            End If
            ' ret becomes True only after every selected row has been updated. Because every
            ' exception is rethrown, the method either returns True or throws.
            ret = True
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as InnerException so the real cause stays available to the caller.
            Throw New Exception("J060121更52 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws. The check covers the
            ' case where ExecuteSql2 itself failed and left odr as Nothing.
            If odr IsNot Nothing Then odr.Dispose()
        End Try
        Return ret
    End Function

End Class
