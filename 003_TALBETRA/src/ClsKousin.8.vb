' Recalculates a block of settlement columns in JISY1011 rows, using amounts held in JISY07011,
' JISY07012 and JISY08K7. J090121更 builds a SELECT from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' the gikbn1 switch, and reads the matching rows through db.ExecuteSql2. For each row it fetches
' source amounts with Refer2, keyed by that row's NENDO, TCD and HCD. It then forms pair sums and
' a rounded ratio, and writes one UPDATE keyed by PKSEQ through db.ExecuteSql while the reader is
' still open. Six column sets, suffixes 1 to 6, follow one pattern: suffixes 1 to 3 read DIV 05
' source rows and suffixes 4 to 6 read DIV 08 rows.
Partial Public Class ClsKousin

    ''' <summary>
    ''' 事業年度の歳入決算額の調定件数(決算統計表合計)
    ''' 事業年度の歳入決算額(一般)の調定件数(決算統計表合計)
    ''' 事業年度の歳入決算額(退職)の調定件数(決算統計表合計)
    ''' </summary>
    Public Function J090121更(ByVal gikbn1 As Integer) As Boolean
        ' Dr starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever
        ' returned a reader.
        Dim Dr As Odbc.OdbcDataReader = Nothing
        ' The False set here is overwritten with True on success, and an error throws instead of
        ' returning.
        J090121更 = False
        ' The same variable holds the SELECT text first, and then each record's UPDATE text in
        ' turn inside the loop.
        Dim SQLtxt As String = ""


        ' Every column is aliased with a tb1_ prefix, and the loop reads fields by those alias
        ' names, such as Dr("tb1_HCD") and Dr("tb1_PKSEQ"). Renaming an alias here therefore
        ' breaks the lookups and the UPDATE key below.
        SQLtxt = "select "
        SQLtxt &= " tb1.PKSEQ as tb1_PKSEQ"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.DIV as tb1_DIV"
        SQLtxt &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each result column is named J0 followed by a group digit (2, 3 or 5), an item digit (1
        ' to 5) and a suffix (1 to 6). The list covers all fifteen columns of suffix 1, then
        ' suffix 2, and so on up to suffix 6, which gives 90 value columns after the seven key
        ' columns.
        SQLtxt &= ",tb1.J0211 as tb1_J0211"
        SQLtxt &= ",tb1.J0221 as tb1_J0221"
        SQLtxt &= ",tb1.J0231 as tb1_J0231"
        SQLtxt &= ",tb1.J0241 as tb1_J0241"
        SQLtxt &= ",tb1.J0251 as tb1_J0251"
        SQLtxt &= ",tb1.J0311 as tb1_J0311"
        SQLtxt &= ",tb1.J0321 as tb1_J0321"
        SQLtxt &= ",tb1.J0331 as tb1_J0331"
        SQLtxt &= ",tb1.J0341 as tb1_J0341"
        SQLtxt &= ",tb1.J0351 as tb1_J0351"
        SQLtxt &= ",tb1.J0511 as tb1_J0511"
        SQLtxt &= ",tb1.J0521 as tb1_J0521"
        SQLtxt &= ",tb1.J0531 as tb1_J0531"
        SQLtxt &= ",tb1.J0541 as tb1_J0541"
        SQLtxt &= ",tb1.J0551 as tb1_J0551"
        SQLtxt &= ",tb1.J0212 as tb1_J0212"
        SQLtxt &= ",tb1.J0222 as tb1_J0222"
        SQLtxt &= ",tb1.J0232 as tb1_J0232"
        SQLtxt &= ",tb1.J0242 as tb1_J0242"
        SQLtxt &= ",tb1.J0252 as tb1_J0252"
        SQLtxt &= ",tb1.J0312 as tb1_J0312"
        SQLtxt &= ",tb1.J0322 as tb1_J0322"
        SQLtxt &= ",tb1.J0332 as tb1_J0332"
        SQLtxt &= ",tb1.J0342 as tb1_J0342"
        SQLtxt &= ",tb1.J0352 as tb1_J0352"
        SQLtxt &= ",tb1.J0512 as tb1_J0512"
        SQLtxt &= ",tb1.J0522 as tb1_J0522"
        SQLtxt &= ",tb1.J0532 as tb1_J0532"
        SQLtxt &= ",tb1.J0542 as tb1_J0542"
        SQLtxt &= ",tb1.J0552 as tb1_J0552"
        SQLtxt &= ",tb1.J0213 as tb1_J0213"
        SQLtxt &= ",tb1.J0223 as tb1_J0223"
        SQLtxt &= ",tb1.J0233 as tb1_J0233"
        SQLtxt &= ",tb1.J0243 as tb1_J0243"
        SQLtxt &= ",tb1.J0253 as tb1_J0253"
        SQLtxt &= ",tb1.J0313 as tb1_J0313"
        SQLtxt &= ",tb1.J0323 as tb1_J0323"
        SQLtxt &= ",tb1.J0333 as tb1_J0333"
        SQLtxt &= ",tb1.J0343 as tb1_J0343"
        SQLtxt &= ",tb1.J0353 as tb1_J0353"
        SQLtxt &= ",tb1.J0513 as tb1_J0513"
        SQLtxt &= ",tb1.J0523 as tb1_J0523"
        SQLtxt &= ",tb1.J0533 as tb1_J0533"
        SQLtxt &= ",tb1.J0543 as tb1_J0543"
        SQLtxt &= ",tb1.J0553 as tb1_J0553"
        SQLtxt &= ",tb1.J0214 as tb1_J0214"
        SQLtxt &= ",tb1.J0224 as tb1_J0224"
        SQLtxt &= ",tb1.J0234 as tb1_J0234"
        SQLtxt &= ",tb1.J0244 as tb1_J0244"
        SQLtxt &= ",tb1.J0254 as tb1_J0254"
        SQLtxt &= ",tb1.J0314 as tb1_J0314"
        SQLtxt &= ",tb1.J0324 as tb1_J0324"
        SQLtxt &= ",tb1.J0334 as tb1_J0334"
        SQLtxt &= ",tb1.J0344 as tb1_J0344"
        SQLtxt &= ",tb1.J0354 as tb1_J0354"
        SQLtxt &= ",tb1.J0514 as tb1_J0514"
        SQLtxt &= ",tb1.J0524 as tb1_J0524"
        SQLtxt &= ",tb1.J0534 as tb1_J0534"
        SQLtxt &= ",tb1.J0544 as tb1_J0544"
        SQLtxt &= ",tb1.J0554 as tb1_J0554"
        SQLtxt &= ",tb1.J0215 as tb1_J0215"
        SQLtxt &= ",tb1.J0225 as tb1_J0225"
        SQLtxt &= ",tb1.J0235 as tb1_J0235"
        SQLtxt &= ",tb1.J0245 as tb1_J0245"
        SQLtxt &= ",tb1.J0255 as tb1_J0255"
        SQLtxt &= ",tb1.J0315 as tb1_J0315"
        SQLtxt &= ",tb1.J0325 as tb1_J0325"
        SQLtxt &= ",tb1.J0335 as tb1_J0335"
        SQLtxt &= ",tb1.J0345 as tb1_J0345"
        SQLtxt &= ",tb1.J0355 as tb1_J0355"
        SQLtxt &= ",tb1.J0515 as tb1_J0515"
        SQLtxt &= ",tb1.J0525 as tb1_J0525"
        SQLtxt &= ",tb1.J0535 as tb1_J0535"
        SQLtxt &= ",tb1.J0545 as tb1_J0545"
        SQLtxt &= ",tb1.J0555 as tb1_J0555"
        SQLtxt &= ",tb1.J0216 as tb1_J0216"
        SQLtxt &= ",tb1.J0226 as tb1_J0226"
        SQLtxt &= ",tb1.J0236 as tb1_J0236"
        SQLtxt &= ",tb1.J0246 as tb1_J0246"
        SQLtxt &= ",tb1.J0256 as tb1_J0256"
        SQLtxt &= ",tb1.J0316 as tb1_J0316"
        SQLtxt &= ",tb1.J0326 as tb1_J0326"
        SQLtxt &= ",tb1.J0336 as tb1_J0336"
        SQLtxt &= ",tb1.J0346 as tb1_J0346"
        SQLtxt &= ",tb1.J0356 as tb1_J0356"
        SQLtxt &= ",tb1.J0516 as tb1_J0516"
        SQLtxt &= ",tb1.J0526 as tb1_J0526"
        SQLtxt &= ",tb1.J0536 as tb1_J0536"
        SQLtxt &= ",tb1.J0546 as tb1_J0546"
        SQLtxt &= ",tb1.J0556 as tb1_J0556"

        ' The tb1 alias is needed by the correlated subquery below, which refers to tb1.TCD and
        ' tb1.HCD of the outer row.
        SQLtxt &= " from JISY1011 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The per-record lookups below quote them in the same way.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted unquoted, so TCD is compared as a number. Every selected row
        ' therefore has the same TCD, although the loop still reads tb1_TCD from each record.
        SQLtxt &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' This parenthesis groups the two gikbn1 alternatives, so that the OR between them cannot
        ' escape the AND conditions on NENDO, TCD, the HCD range and DIV. It is closed by the ") "
        ' appended after the second alternative.
        SQLtxt &= " and  ("
        ' The gikbn1 switch is evaluated inside the SQL as a literal comparison. A value of 0
        ' restricts the query to the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value of 1 takes every insurer
        ' whose 保険者マスタ.SEL is 1. Any other value matches no rows, and the function then returns
        ' True without updating anything.
        SQLtxt &= "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) "
        SQLtxt &= "or ( "
        ' A scalar subquery that finds no 保険者マスタ row yields NULL, and NULL = 1 is not true, so an
        ' insurer missing from the master is skipped in the gikbn1 = 1 branch. If the subquery
        ' matches more than one row, most databases raise an error, which surfaces through the
        ' Catch block.
        SQLtxt &= "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        ' gikbn1 is written as a bare literal, so the database compares two constants, for example
        ' "1= 1", and each branch is switched on or off for every row at once.
        SQLtxt &= " and   " & gikbn1.ToString & "= 1)"
        SQLtxt &= ") "
        ' Only HCD 300 to 887 and DIV 01 rows of JISY1011 are recalculated, whichever gikbn1
        ' branch matched.
        SQLtxt &= " and  tb1.HCD between 300 and 887 "
        ' The 01 is unquoted, so SQL reads it as the number 1. The KBN values in the JISY08K7
        ' lookups, by contrast, are quoted strings.
        SQLtxt &= " and  tb1.DIV = 01 "

        '    対象データの取り出し()

        Try
            ' The reader is disposed in the Finally block, so it is released on success and on
            ' failure alike.
            Dr = db.ExecuteSql2(SQLtxt)

            ' With no matching rows the loop is skipped and the function still reports success.
            If Dr.HasRows = True Then
                ' Each pass handles one JISY1011 row. It makes 48 Refer2 calls into locals, 12
                ' more inline while building the UPDATE, which comes to 60 per row, and one
                ' db.ExecuteSql call. The Refer2 filters use the current row's NENDO, TCD and HCD,
                ' so the reader must stay positioned on this row until its UPDATE text is
                ' complete.
                Do Until Dr.Read = False
                    '1-1
                    Dim J0211 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The J021x inputs come from JISY07011, while the J022x, J031x, J032x, J051x
                    ' and J052x inputs all come from JISY07012. Each Refer2 result is assigned
                    ' straight to a Decimal local.
                    Dim J0221 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The JISY08K7 lookups are keyed by KBN instead of DIV. The KBN follows the
                    ' target column: '72' plus the suffix for the J025x columns and '73' plus the
                    ' suffix for the J035x columns. The J024x and J034x values in the UPDATE read
                    ' column J0193 with the same KBN.
                    Dim J0251 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7221'", "")
                    '2-1
                    Dim J0311 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The group digit of the target column carries over to the source column.
                    ' J0211 reads J2215, J0311 reads J3215 and J0511 reads J5215, and the partner
                    ' columns J2191, J3191 and J5191 follow the same rule.
                    Dim J0321 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The 73x KBN pairs with the 72x KBN read for J0251, and the two J0192 amounts
                    ' are added together later to form J0501.
                    Dim J0351 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7321'", "")
                    '3-1
                    Dim J0511 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The group 5 inputs are written back unchanged, and their sum also becomes
                    ' the J053x divisor of the ratio.
                    Dim J0521 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")


                    '1-1
                    Dim J0212 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The source column moves with the suffix. Suffixes 1 and 4 read x215/x191,
                    ' suffixes 2 and 5 read x515/x491, and suffixes 3 and 6 read x815/x791. For
                    ' example, J0212 reads J2515 where J0211 reads J2215.
                    Dim J0222 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' The KBN ends in the suffix digit, so suffix 2 uses '7222' for group 2 and
                    ' '7322' for group 3.
                    Dim J0252 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7222'", "")
                    '2-1
                    Dim J0312 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0322 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0352 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7322'", "")
                    '3-1
                    Dim J0512 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0522 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")

                    '1-1
                    Dim J0213 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    ' Suffix 3 uses the x815/x791 source columns, still with DIV 05.
                    Dim J0223 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0253 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7223'", "")
                    '2-1
                    Dim J0313 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0323 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0353 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7323'", "")
                    '3-1
                    Dim J0513 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")
                    Dim J0523 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 05", "")


                    '1-1
                    Dim J0214 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    ' Suffixes 4 to 6 repeat the source columns of suffixes 1 to 3 but filter on
                    ' DIV = 08 instead of 05. J0214 reads J2215 exactly like J0211, only from the
                    ' DIV 08 row.
                    Dim J0224 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    ' The JISY08K7 lookups have no DIV filter, so suffixes 4 to 6 differ from 1 to
                    ' 3 here only by the last digit of the KBN, for example '7224' against '7221'.
                    Dim J0254 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7224'", "")
                    '2-1
                    Dim J0314 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0324 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0354 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7324'", "")
                    '3-1
                    Dim J0514 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0524 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")

                    '1-1
                    Dim J0215 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0225 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0255 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7225'", "")
                    '2-1
                    Dim J0315 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0325 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0355 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7325'", "")
                    '3-1
                    Dim J0515 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0525 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")


                    '1-1
                    Dim J0216 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    ' This is the last suffix: the x815/x791 source columns with DIV 08, matching
                    ' suffix 3 apart from the DIV.
                    Dim J0226 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0256 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7226'", "")
                    '2-1
                    Dim J0316 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0326 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    Dim J0356 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7326'", "")
                    '3-1
                    Dim J0516 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")
                    ' These are the last Refer2 calls into locals. After this point only the J024x
                    ' and J034x values are still fetched, inline in the UPDATE.
                    Dim J0526 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And DIV = 08", "")


                    'J0531 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0531 As Decimal = J0511 + J0521

                    ' J050x is only a working value. It is written to J055x and is the numerator
                    ' of the J054x ratio. It is the sum of the two JISY08K7 J0192 amounts, the 72x
                    ' and 73x KBN rows, for the same suffix.
                    Dim J0501 As Decimal = J0251 + J0351

                    'J0532 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0532 As Decimal = J0512 + J0522

                    ' Example: J0252 = 40 and J0352 = 60 give J0502 = 100, and that value is
                    ' written to J0552 and used as the J0542 numerator.
                    Dim J0502 As Decimal = J0252 + J0352

                    'J0533 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0533 As Decimal = J0513 + J0523

                    Dim J0503 As Decimal = J0253 + J0353

                    'J0534 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0534 As Decimal = J0514 + J0524

                    Dim J0504 As Decimal = J0254 + J0354

                    'J0535 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0535 As Decimal = J0515 + J0525

                    Dim J0505 As Decimal = J0255 + J0355

                    'J0536 一般会計の歳入．補助施設整備補助金の決算額+一般会計の歳入．施設整備費負担金の決算額
                    Dim J0536 As Decimal = J0516 + J0526

                    ' With this line, all six J050x numerators and all six J053x divisors are
                    ' ready for the ratio columns.
                    Dim J0506 As Decimal = J0256 + J0356

                    ' SQLtxt is reassigned here, not appended to, because the SELECT text has
                    ' already been executed and each record needs its own UPDATE statement.
                    SQLtxt = "UPDATE JISY1011 SET "
                    ' CStr formats Decimal with the current culture. The literal SQL therefore
                    ' relies on a culture whose decimal separator is a period and that uses no
                    ' group separators.
                    SQLtxt &= " J0211 =  " & CStr(J0211)
                    ' J022x is written as fetched, and is also the second addend of the J023x
                    ' total on the next line.
                    SQLtxt &= ",J0221 =  " & CStr(J0221)
                    ' Each J02xx/J03xx/J05xx total column is the sum of its two component columns
                    ' for the same suffix. Example: J0211 = 100 and J0221 = 50 give J0231 = 150.
                    SQLtxt &= ",J0231 =  " & CStr(J0211 + J0221)
                    ' This value is fetched straight into the statement and not kept in a local,
                    ' because nothing else in the calculation uses it.
                    SQLtxt &= ",J0241 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7221'", ""))
                    ' J025x is written unchanged and is also half of J050x. After the UPDATE, the
                    ' row's J055x therefore equals its J025x plus J035x for the same suffix.
                    SQLtxt &= ",J0251 =  " & CStr(J0251)
                    '2-1
                    SQLtxt &= ",J0311 =  " & CStr(J0311)
                    SQLtxt &= ",J0321 =  " & CStr(J0321)
                    ' The J033x total is summed inline, like J023x, because no later step needs
                    ' it.
                    SQLtxt &= ",J0331 =  " & CStr(J0311 + J0321)
                    SQLtxt &= ",J0341 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7321'", ""))
                    SQLtxt &= ",J0351 =  " & CStr(J0351)
                    '3-1
                    SQLtxt &= ",J0511 =  " & CStr(J0511)
                    SQLtxt &= ",J0521 =  " & CStr(J0521)
                    ' J053x comes from a local rather than an inline sum, because the same value
                    ' must also serve as the divisor of the J054x ratio right after it.
                    SQLtxt &= ",J0531 =  " & CStr(J0531)
                    ' The ratio is 0 when the J053x total is zero, which keeps the Decimal
                    ' division from throwing. Otherwise it is rounded to 8 places with banker's
                    ' rounding. Example: J0501 = 3, J0531 = 7 gives 0.428571428... and stores
                    ' 0.42857143. Each later J054x follows the same pattern with its own suffix.
                    SQLtxt &= ",J0541 =  " & CStr(If(J0531 = 0, 0, Math.Round(J0501 / J0531, 8, MidpointRounding.ToEven)))
                    ' J055x receives the working sum J050x rather than a separate lookup, so it
                    ' always matches the numerator used for J054x.
                    SQLtxt &= ",J0551 =  " & CStr(J0501)
                    '1-1
                    SQLtxt &= ",J0212 =  " & CStr(J0212)
                    SQLtxt &= ",J0222 =  " & CStr(J0222)
                    SQLtxt &= ",J0232 =  " & CStr(J0212 + J0222)
                    SQLtxt &= ",J0242 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7222'", ""))
                    SQLtxt &= ",J0252 =  " & CStr(J0252)
                    '2-1
                    SQLtxt &= ",J0312 =  " & CStr(J0312)
                    SQLtxt &= ",J0322 =  " & CStr(J0322)
                    SQLtxt &= ",J0332 =  " & CStr(J0312 + J0322)
                    SQLtxt &= ",J0342 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7322'", ""))
                    SQLtxt &= ",J0352 =  " & CStr(J0352)
                    '3-1
                    SQLtxt &= ",J0512 =  " & CStr(J0512)
                    SQLtxt &= ",J0522 =  " & CStr(J0522)
                    SQLtxt &= ",J0532 =  " & CStr(J0532)
                    ' Same guarded ratio for suffix 2. Example: J0502 = 1 and J0532 = 0 store 0,
                    ' while J0502 = 1 and J0532 = 3 store 0.33333333.
                    SQLtxt &= ",J0542 =  " & CStr(If(J0532 = 0, 0, Math.Round(J0502 / J0532, 8, MidpointRounding.ToEven)))
                    SQLtxt &= ",J0552 =  " & CStr(J0502)

                    '1-1
                    SQLtxt &= ",J0213 =  " & CStr(J0213)
                    SQLtxt &= ",J0223 =  " & CStr(J0223)
                    SQLtxt &= ",J0233 =  " & CStr(J0213 + J0223)
                    SQLtxt &= ",J0243 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7223'", ""))
                    SQLtxt &= ",J0253 =  " & CStr(J0253)
                    '2-1
                    SQLtxt &= ",J0313 =  " & CStr(J0313)
                    SQLtxt &= ",J0323 =  " & CStr(J0323)
                    SQLtxt &= ",J0333 =  " & CStr(J0313 + J0323)
                    SQLtxt &= ",J0343 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7323'", ""))
                    SQLtxt &= ",J0353 =  " & CStr(J0353)
                    '3-1
                    SQLtxt &= ",J0513 =  " & CStr(J0513)
                    SQLtxt &= ",J0523 =  " & CStr(J0523)
                    SQLtxt &= ",J0533 =  " & CStr(J0533)
                    SQLtxt &= ",J0543 =  " & CStr(If(J0533 = 0, 0, Math.Round(J0503 / J0533, 8, MidpointRounding.ToEven)))
                    SQLtxt &= ",J0553 =  " & CStr(J0503)

                    '1-1
                    SQLtxt &= ",J0214 =  " & CStr(J0214)
                    ' Suffix 4 writes the values fetched with DIV 08, but into the same column
                    ' layout as suffix 1.
                    SQLtxt &= ",J0224 =  " & CStr(J0224)
                    SQLtxt &= ",J0234 =  " & CStr(J0214 + J0224)
                    SQLtxt &= ",J0244 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7224'", ""))
                    SQLtxt &= ",J0254 =  " & CStr(J0254)
                    '2-1
                    SQLtxt &= ",J0314 =  " & CStr(J0314)
                    SQLtxt &= ",J0324 =  " & CStr(J0324)
                    SQLtxt &= ",J0334 =  " & CStr(J0314 + J0324)
                    SQLtxt &= ",J0344 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7324'", ""))
                    SQLtxt &= ",J0354 =  " & CStr(J0354)
                    '3-1
                    SQLtxt &= ",J0514 =  " & CStr(J0514)
                    SQLtxt &= ",J0524 =  " & CStr(J0524)
                    SQLtxt &= ",J0534 =  " & CStr(J0534)
                    ' Suffix 4 ratio: J0504 over J0534, with 0 when J0534 is zero.
                    SQLtxt &= ",J0544 =  " & CStr(If(J0534 = 0, 0, Math.Round(J0504 / J0534, 8, MidpointRounding.ToEven)))
                    SQLtxt &= ",J0554 =  " & CStr(J0504)

                    '1-1
                    SQLtxt &= ",J0215 =  " & CStr(J0215)
                    SQLtxt &= ",J0225 =  " & CStr(J0225)
                    SQLtxt &= ",J0235 =  " & CStr(J0215 + J0225)
                    SQLtxt &= ",J0245 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7225'", ""))
                    SQLtxt &= ",J0255 =  " & CStr(J0255)
                    '2-1
                    SQLtxt &= ",J0315 =  " & CStr(J0315)
                    SQLtxt &= ",J0325 =  " & CStr(J0325)
                    SQLtxt &= ",J0335 =  " & CStr(J0315 + J0325)
                    SQLtxt &= ",J0345 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7325'", ""))
                    SQLtxt &= ",J0355 =  " & CStr(J0355)
                    '3-1
                    SQLtxt &= ",J0515 =  " & CStr(J0515)
                    SQLtxt &= ",J0525 =  " & CStr(J0525)
                    SQLtxt &= ",J0535 =  " & CStr(J0535)
                    SQLtxt &= ",J0545 =  " & CStr(If(J0535 = 0, 0, Math.Round(J0505 / J0535, 8, MidpointRounding.ToEven)))
                    SQLtxt &= ",J0555 =  " & CStr(J0505)

                    '1-1
                    SQLtxt &= ",J0216 =  " & CStr(J0216)
                    ' Suffix 6 is the last block, and it is built from the DIV 08 lookups over the
                    ' x815/x791 source columns.
                    SQLtxt &= ",J0226 =  " & CStr(J0226)
                    SQLtxt &= ",J0236 =  " & CStr(J0216 + J0226)
                    SQLtxt &= ",J0246 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7226'", ""))
                    SQLtxt &= ",J0256 =  " & CStr(J0256)
                    '2-1
                    SQLtxt &= ",J0316 =  " & CStr(J0316)
                    SQLtxt &= ",J0326 =  " & CStr(J0326)
                    SQLtxt &= ",J0336 =  " & CStr(J0316 + J0326)
                    SQLtxt &= ",J0346 =  " & CStr(Refer2("JISY08K7", "J0193", "NENDO = '" & Dr("tb1_NENDO") & "' And TCD = " & Dr("tb1_TCD") & " And HCD = " & Dr("tb1_HCD") & " And KBN = '7326'", ""))
                    SQLtxt &= ",J0356 =  " & CStr(J0356)
                    '3-1
                    SQLtxt &= ",J0516 =  " & CStr(J0516)
                    SQLtxt &= ",J0526 =  " & CStr(J0526)
                    SQLtxt &= ",J0536 =  " & CStr(J0536)
                    ' Suffix 6 ratio: J0506 over J0536, guarded and rounded like the others.
                    SQLtxt &= ",J0546 =  " & CStr(If(J0536 = 0, 0, Math.Round(J0506 / J0536, 8, MidpointRounding.ToEven)))
                    ' This is the last SET item and has no trailing comma, so the WHERE clause
                    ' appended next can follow it directly.
                    SQLtxt &= ",J0556 =  " & CStr(J0506)


                    ' PKSEQ identifies the single JISY1011 row read on this pass. Every SET value
                    ' above was computed from that row's NENDO, TCD and HCD.
                    SQLtxt += " where PKSEQ = " & Dr("tb1_PKSEQ") & ";"

                    ' Each record gets its own UPDATE, issued while the reader is still open on
                    ' the selection.
                    db.ExecuteSql(SQLtxt)

                Loop '※Loop処理終端

            End If
            ' The function reaches this line only after every selected record has been updated.
            ' Any failure is rethrown from the Catch block, so callers see either True or an
            ' exception, never False.
            J090121更 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception so its stack trace survives.
            Throw New Exception("J090121更 " & ex.Message, ex)
        Finally
            ' If ExecuteSql2 throws, Dr is still Nothing. Without this test, calling Dispose would
            ' raise a NullReferenceException inside Finally and replace the wrapped exception.
            If Dr IsNot Nothing Then
                ' Disposing closes the reader that was left open while the per-row UPDATEs were
                ' issued.
                Dr.Dispose()
            End If
        End Try

        ' This line runs after the Finally block has disposed the reader, and it returns the value
        ' held in the function's own name.
        Return J090121更

    End Function



End Class
