' Rebuilds the 150 J columns of selected DIV 00 rows in JISY1011 from detail figures held in other
' tables. J090111更 selects the rows with one SELECT and keeps an OdbcDataReader open over them.
' For each row it makes separate Refer2 lookups against JISY07011, JISY07012 and JISY08K7, keyed
' by that row's NENDO, TCD and HCD. It then builds one UPDATE whose values are all literals and
' runs it through db.ExecuteSql before reading the next row. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read when the SELECT is built, so they must already hold the intended values
' when the function is called.
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web
Partial Public Class ClsKousin

   ''' <summary>
   ''' Recomputes the item, sum, J0193, J0192 and ratio columns of the DIV 00 summary rows in
   ''' JISY1011 for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The figures come from reporting divisions 03 and 06
   ''' of JISY07011, JISY07012 and JISY08K7. gikbn1 chooses between one insurer (0) and all
   ''' insurers marked SEL = 1 (1).
   ''' </summary>
   Public Function J090111更(gikbn1 As Integer) As Boolean
       ' Declared before the Try because a variable declared inside it would be out of scope in
       ' the Finally block, where the reader is disposed.
       Dim dr As OdbcDataReader = Nothing
       ' Assigning to the function name sets VB's implicit return value without leaving the
       ' function. The later assignment of True works the same way.
       J090111更 = False

       ' PKSEQ keys the UPDATE, and NENDO, TCD and HCD key every detail lookup made for the row.
       Dim sSQL As String = "select "
       ' Every column gets a tb1_ alias, and the loop reads fields by these alias strings, as in
       ' dr("tb1_NENDO"). If an alias is renamed here but the matching dr(...) index is not, the
       ' reader's indexer throws at run time.
       sSQL += " tb1.PKSEQ as tb1_PKSEQ"
       sSQL += ",tb1.NENDO as tb1_NENDO"
       sSQL += ",tb1.TUKI as tb1_TUKI"
       sSQL += ",tb1.TCD as tb1_TCD"
       sSQL += ",tb1.HCD as tb1_HCD"
       sSQL += ",tb1.DIV as tb1_DIV"
       sSQL += ",tb1.CHKKEY as tb1_CHKKEY"

       ' These are the 25 columns with suffix 1: for each item 1 to 5, columns 1 to 5 in turn. The
       ' later groups repeat this order for suffixes 2 to 6.
       sSQL += ",tb1.J0111 as tb1_J0111"
       sSQL += ",tb1.J0121 as tb1_J0121"
       sSQL += ",tb1.J0131 as tb1_J0131"
       sSQL += ",tb1.J0141 as tb1_J0141"
       sSQL += ",tb1.J0151 as tb1_J0151"
       sSQL += ",tb1.J0211 as tb1_J0211"
       sSQL += ",tb1.J0221 as tb1_J0221"
       sSQL += ",tb1.J0231 as tb1_J0231"
       sSQL += ",tb1.J0241 as tb1_J0241"
       sSQL += ",tb1.J0251 as tb1_J0251"
       sSQL += ",tb1.J0311 as tb1_J0311"
       sSQL += ",tb1.J0321 as tb1_J0321"
       sSQL += ",tb1.J0331 as tb1_J0331"
       sSQL += ",tb1.J0341 as tb1_J0341"
       sSQL += ",tb1.J0351 as tb1_J0351"
       sSQL += ",tb1.J0411 as tb1_J0411"
       sSQL += ",tb1.J0421 as tb1_J0421"
       sSQL += ",tb1.J0431 as tb1_J0431"
       sSQL += ",tb1.J0441 as tb1_J0441"
       sSQL += ",tb1.J0451 as tb1_J0451"
       sSQL += ",tb1.J0511 as tb1_J0511"
       sSQL += ",tb1.J0521 as tb1_J0521"
       sSQL += ",tb1.J0531 as tb1_J0531"
       sSQL += ",tb1.J0541 as tb1_J0541"
       sSQL += ",tb1.J0551 as tb1_J0551"

       ' Suffix 2 group, in the same item-then-column order. The UPDATE fills it from the 515 and
       ' 491 figures of division 03.
       sSQL += ",tb1.J0112 as tb1_J0112"
       sSQL += ",tb1.J0122 as tb1_J0122"
       sSQL += ",tb1.J0132 as tb1_J0132"
       sSQL += ",tb1.J0142 as tb1_J0142"
       sSQL += ",tb1.J0152 as tb1_J0152"
       sSQL += ",tb1.J0212 as tb1_J0212"
       sSQL += ",tb1.J0222 as tb1_J0222"
       sSQL += ",tb1.J0232 as tb1_J0232"
       sSQL += ",tb1.J0242 as tb1_J0242"
       sSQL += ",tb1.J0252 as tb1_J0252"
       sSQL += ",tb1.J0312 as tb1_J0312"
       sSQL += ",tb1.J0322 as tb1_J0322"
       sSQL += ",tb1.J0332 as tb1_J0332"
       sSQL += ",tb1.J0342 as tb1_J0342"
       sSQL += ",tb1.J0352 as tb1_J0352"
       sSQL += ",tb1.J0412 as tb1_J0412"
       sSQL += ",tb1.J0422 as tb1_J0422"
       sSQL += ",tb1.J0432 as tb1_J0432"
       sSQL += ",tb1.J0442 as tb1_J0442"
       sSQL += ",tb1.J0452 as tb1_J0452"
       sSQL += ",tb1.J0512 as tb1_J0512"
       sSQL += ",tb1.J0522 as tb1_J0522"
       sSQL += ",tb1.J0532 as tb1_J0532"
       sSQL += ",tb1.J0542 as tb1_J0542"
       sSQL += ",tb1.J0552 as tb1_J0552"

       ' Suffix 3 group, which the UPDATE fills from the 815 and 791 figures of division 03 and
       ' KBN codes ending in 3.
       sSQL += ",tb1.J0113 as tb1_J0113"
       sSQL += ",tb1.J0123 as tb1_J0123"
       sSQL += ",tb1.J0133 as tb1_J0133"
       sSQL += ",tb1.J0143 as tb1_J0143"
       sSQL += ",tb1.J0153 as tb1_J0153"
       sSQL += ",tb1.J0213 as tb1_J0213"
       sSQL += ",tb1.J0223 as tb1_J0223"
       sSQL += ",tb1.J0233 as tb1_J0233"
       sSQL += ",tb1.J0243 as tb1_J0243"
       sSQL += ",tb1.J0253 as tb1_J0253"
       sSQL += ",tb1.J0313 as tb1_J0313"
       sSQL += ",tb1.J0323 as tb1_J0323"
       sSQL += ",tb1.J0333 as tb1_J0333"
       sSQL += ",tb1.J0343 as tb1_J0343"
       sSQL += ",tb1.J0353 as tb1_J0353"
       sSQL += ",tb1.J0413 as tb1_J0413"
       sSQL += ",tb1.J0423 as tb1_J0423"
       sSQL += ",tb1.J0433 as tb1_J0433"
       sSQL += ",tb1.J0443 as tb1_J0443"
       sSQL += ",tb1.J0453 as tb1_J0453"
       sSQL += ",tb1.J0513 as tb1_J0513"
       sSQL += ",tb1.J0523 as tb1_J0523"
       sSQL += ",tb1.J0533 as tb1_J0533"
       sSQL += ",tb1.J0543 as tb1_J0543"
       sSQL += ",tb1.J0553 as tb1_J0553"
       ' Suffix 4 group, which begins here without a blank line. It is the first of the three
       ' groups filled from division 06.
       sSQL += ",tb1.J0114 as tb1_J0114"
       sSQL += ",tb1.J0124 as tb1_J0124"
       sSQL += ",tb1.J0134 as tb1_J0134"
       sSQL += ",tb1.J0144 as tb1_J0144"
       sSQL += ",tb1.J0154 as tb1_J0154"
       sSQL += ",tb1.J0214 as tb1_J0214"
       sSQL += ",tb1.J0224 as tb1_J0224"
       sSQL += ",tb1.J0234 as tb1_J0234"
       sSQL += ",tb1.J0244 as tb1_J0244"
       sSQL += ",tb1.J0254 as tb1_J0254"
       sSQL += ",tb1.J0314 as tb1_J0314"
       sSQL += ",tb1.J0324 as tb1_J0324"
       sSQL += ",tb1.J0334 as tb1_J0334"
       sSQL += ",tb1.J0344 as tb1_J0344"
       sSQL += ",tb1.J0354 as tb1_J0354"
       sSQL += ",tb1.J0414 as tb1_J0414"
       sSQL += ",tb1.J0424 as tb1_J0424"
       sSQL += ",tb1.J0434 as tb1_J0434"
       sSQL += ",tb1.J0444 as tb1_J0444"
       sSQL += ",tb1.J0454 as tb1_J0454"
       sSQL += ",tb1.J0514 as tb1_J0514"
       sSQL += ",tb1.J0524 as tb1_J0524"
       sSQL += ",tb1.J0534 as tb1_J0534"
       sSQL += ",tb1.J0544 as tb1_J0544"
       sSQL += ",tb1.J0554 as tb1_J0554"

       ' Suffix 5 group, filled from the division 06 515 and 491 figures and KBN codes ending in
       ' 5.
       sSQL += ",tb1.J0115 as tb1_J0115"
       sSQL += ",tb1.J0125 as tb1_J0125"
       sSQL += ",tb1.J0135 as tb1_J0135"
       sSQL += ",tb1.J0145 as tb1_J0145"
       sSQL += ",tb1.J0155 as tb1_J0155"
       sSQL += ",tb1.J0215 as tb1_J0215"
       sSQL += ",tb1.J0225 as tb1_J0225"
       sSQL += ",tb1.J0235 as tb1_J0235"
       sSQL += ",tb1.J0245 as tb1_J0245"
       sSQL += ",tb1.J0255 as tb1_J0255"
       sSQL += ",tb1.J0315 as tb1_J0315"
       sSQL += ",tb1.J0325 as tb1_J0325"
       sSQL += ",tb1.J0335 as tb1_J0335"
       sSQL += ",tb1.J0345 as tb1_J0345"
       sSQL += ",tb1.J0355 as tb1_J0355"
       sSQL += ",tb1.J0415 as tb1_J0415"
       sSQL += ",tb1.J0425 as tb1_J0425"
       sSQL += ",tb1.J0435 as tb1_J0435"
       sSQL += ",tb1.J0445 as tb1_J0445"
       sSQL += ",tb1.J0455 as tb1_J0455"
       sSQL += ",tb1.J0515 as tb1_J0515"
       sSQL += ",tb1.J0525 as tb1_J0525"
       sSQL += ",tb1.J0535 as tb1_J0535"
       sSQL += ",tb1.J0545 as tb1_J0545"
       sSQL += ",tb1.J0555 as tb1_J0555"
       ' Suffix 6 group, the last group of 25. With it, the select list holds 150 J columns plus
       ' the seven key columns listed first.
       sSQL += ",tb1.J0116 as tb1_J0116"
       sSQL += ",tb1.J0126 as tb1_J0126"
       sSQL += ",tb1.J0136 as tb1_J0136"
       sSQL += ",tb1.J0146 as tb1_J0146"
       sSQL += ",tb1.J0156 as tb1_J0156"
       sSQL += ",tb1.J0216 as tb1_J0216"
       sSQL += ",tb1.J0226 as tb1_J0226"
       sSQL += ",tb1.J0236 as tb1_J0236"
       sSQL += ",tb1.J0246 as tb1_J0246"
       sSQL += ",tb1.J0256 as tb1_J0256"
       sSQL += ",tb1.J0316 as tb1_J0316"
       sSQL += ",tb1.J0326 as tb1_J0326"
       sSQL += ",tb1.J0336 as tb1_J0336"
       sSQL += ",tb1.J0346 as tb1_J0346"
       sSQL += ",tb1.J0356 as tb1_J0356"
       sSQL += ",tb1.J0416 as tb1_J0416"
       sSQL += ",tb1.J0426 as tb1_J0426"
       sSQL += ",tb1.J0436 as tb1_J0436"
       sSQL += ",tb1.J0446 as tb1_J0446"
       sSQL += ",tb1.J0456 as tb1_J0456"
       sSQL += ",tb1.J0516 as tb1_J0516"
       sSQL += ",tb1.J0526 as tb1_J0526"
       sSQL += ",tb1.J0536 as tb1_J0536"
       sSQL += ",tb1.J0546 as tb1_J0546"
       sSQL += ",tb1.J0556 as tb1_J0556"

       ' The alias tb1 matters for the WHERE clause below. The correlated subquery compares
       ' 保険者マスタ's TCD and HCD with tb1.TCD and tb1.HCD, and unqualified names inside that subquery
       ' refer to 保険者マスタ.
       sSQL += " from JISY1011 as tb1"

       ' NENDO is compared as quoted text, while TCD and HCD are compared as unquoted numbers.
       ' The detail lookups below follow the same quoting.
       sSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
       ' Each fragment starts or ends with a space, so the joined pieces stay separate tokens.
       ' Dropping one would fuse a value with the next keyword, such as "and".
       sSQL += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
       ' gikbn1 picks the mode. With 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every
       ' insurer is kept whose 保険者マスタ row for the same TCD and HCD has SEL = 1. Any other value
       ' matches no row, so nothing is updated and the function still returns True. In mode 1, an
       ' insurer with no master row gives a NULL subquery result, which never equals 1, so that
       ' insurer is left out.
       sSQL += " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1)) "
       ' The bounds are inclusive and apply in both modes. In mode 0, an insurer number outside
       ' 300 to 887 updates nothing.
       sSQL += " and " & " tb1.HCD between 300 and 887 "
       ' Only the DIV 00 row is written. Divisions 03 and 06 are read from the detail tables,
       ' never from JISY1011.
       sSQL += " and " & " tb1.DIV = " & "00 "


       ' A single Try covers the SELECT, every Refer2 lookup and every UPDATE. A failure at any
       ' point ends the loop and reaches the Catch, and no later rows are processed.
       Try
           ' ExecuteSql2 returns an OdbcDataReader for the SELECT. The reader moves forward only,
           ' so each summary row is seen once. The query has no ORDER BY, so the order in which
           ' rows are updated is not fixed.
           dr = db.ExecuteSql2(sSQL)

           ' With no matching summary rows, nothing is written and the function returns True.
           If dr.HasRows = True Then
               ' Each pass handles one summary row and costs 108 Refer2 calls: 60 for the paired
               ' figures, 24 for J0192 and 24 for J0193. Every local below is declared with Dim
               ' and an initializer, so it is recomputed for each row. Inside a VB loop, a Dim
               ' without an initializer would keep the previous row's value.
               While dr.Read
                   ' This block reads reporting division 03 and feeds suffixes 1 to 3 of the
                   ' summary row. The pair J{item}215 and J{item}191 goes to suffix 1, 515 and
                   ' 491 to suffix 2, and 815 and 791 to suffix 3. For items 1 and 2, the 215,
                   ' 515 and 815 figures come from JISY07011. For items 3 to 5 they come from
                   ' JISY07012. The 191, 491 and 791 figures always come from JISY07012. When
                   ' editing, keep each name tied to its table.
                   Dim J1215 As Decimal = Refer2("JISY07011", "J1215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' Refer2 receives a table, a column and a WHERE fragment built from the current
                   ' row, and every call here passes an empty fourth argument. Unlike NENDO, DIV
                   ' is written as the unquoted 03. J1215 and J1191 become J0111 and J0121, and
                   ' their sum becomes J0131.
                   Dim J1191 As Decimal = Refer2("JISY07012", "J1191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' A KBN code is '7', then the item digit 1 to 4, then '1', then the suffix 1
                   ' to 6. The J0192_n variables are numbered n = 4 × (suffix − 1) + (item − 1).
                   ' Example: KBN 7312 is item 3, suffix 2, so n = 4 × 1 + 2 = 6. J0192_6 is then
                   ' written to J0352. Item 5 has no KBN code of its own.
                   Dim J0192 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7111" & "'", "")
                   ' Item 2 of suffix 1. J2215 still comes from JISY07011, like item 1. It feeds
                   ' J0211, and J2191 feeds J0221.
                   Dim J2215 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J2191 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7211 is item 2, suffix 1, so n = 4 × 0 + 1 = 1. J0192_1 is written to
                   ' J0251 and is one of the four terms of J0551.
                   Dim J0192_1 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7211" & "'", "")
                   ' From item 3 onward, the first figure of each pair is read from JISY07012, the
                   ' same table as the second. J3215 and J3191 feed J0311, J0321 and their sum
                   ' J0331.
                   Dim J3215 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J3191 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7311 gives n = 4 × 0 + 2 = 2, so J0192_2 goes to J0351.
                   Dim J0192_2 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7311" & "'", "")
                   ' Item 4 pair, both figures from JISY07012, feeding J0411, J0421 and J0431.
                   Dim J4215 As Decimal = Refer2("JISY07012", "J4215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J4191 As Decimal = Refer2("JISY07012", "J4191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7411 gives n = 3. J0192_3 is the last term of J0551 and the value written
                   ' to J0451.
                   Dim J0192_3 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7411" & "'", "")
                   ' Item 5's pair has no KBN lookup after it. Besides filling J0511 and J0521,
                   ' J5215 + J5191 becomes J0531, the denominator of the suffix 1 ratio.
                   Dim J5215 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J5191 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' Suffix 2 starts here. The lookups switch to the 515 and 491 figures while DIV
                   ' stays 03. J1515 is read from JISY07011 because it belongs to item 1.
                   Dim J1515 As Decimal = Refer2("JISY07011", "J1515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J1491 As Decimal = Refer2("JISY07012", "J1491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7112 is item 1, suffix 2, so n = 4 × 1 + 0 = 4. J0192_4 goes to J0152.
                   Dim J0192_4 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7112" & "'", "")
                   Dim J2515 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J2491 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7212 gives n = 4 × 1 + 1 = 5, written to J0252.
                   Dim J0192_5 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7212" & "'", "")
                   Dim J3515 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J3491 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J0192_6 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7312" & "'", "")
                   Dim J4515 As Decimal = Refer2("JISY07012", "J4515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J4491 As Decimal = Refer2("JISY07012", "J4491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7412 gives n = 4 × 1 + 3 = 7, the last term of J0552 and the value of
                   ' J0452.
                   Dim J0192_7 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7412" & "'", "")
                   ' J5515 + J5491 becomes J0532, the suffix 2 denominator.
                   Dim J5515 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J5491 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' Suffix 3 starts here, using the 815 and 791 figures with DIV still 03. J1815
                   ' comes from JISY07011.
                   Dim J1815 As Decimal = Refer2("JISY07011", "J1815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J1791 As Decimal = Refer2("JISY07012", "J1791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7113 gives n = 4 × 2 + 0 = 8, written to J0153.
                   Dim J0192_8 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7113" & "'", "")
                   Dim J2815 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J2791 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J0192_9 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7213" & "'", "")
                   Dim J3815 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J3791 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   ' KBN 7313 gives n = 4 × 2 + 2 = 10, written to J0353.
                   Dim J0192_10 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7313" & "'", "")
                   Dim J4815 As Decimal = Refer2("JISY07012", "J4815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J4791 As Decimal = Refer2("JISY07012", "J4791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J0192_11 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7413" & "'", "")
                   ' J5815 + J5791 becomes J0533, the suffix 3 denominator. The next line is the
                   ' last lookup for division 03.
                   Dim J5815 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")
                   Dim J5791 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "03", "")

                   ' This block reads reporting division 06 and feeds suffixes 4 to 6, with KBN
                   ' codes ending in 4 to 6. The tables and column names match the division 03
                   ' block. Only the DIV value and the _1 variable suffix differ.
                   Dim J1215_1 As Decimal = Refer2("JISY07011", "J1215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' Pairs with J1215_1 to give J0114, J0124 and their sum J0134.
                   Dim J1191_1 As Decimal = Refer2("JISY07012", "J1191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' KBN 7114 is item 1, suffix 4, so n = 4 × 3 + 0 = 12. The numbering carries on
                   ' across the change of division.
                   Dim J0192_12 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7114" & "'", "")
                   Dim J2215_1 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J2191_1 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' KBN 7214 gives n = 13, written to J0254.
                   Dim J0192_13 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7214" & "'", "")
                   Dim J3215_1 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J3191_1 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_14 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7314" & "'", "")
                   Dim J4215_1 As Decimal = Refer2("JISY07012", "J4215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J4191_1 As Decimal = Refer2("JISY07012", "J4191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_15 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7414" & "'", "")
                   ' J5215_1 + J5191_1 becomes J0534, the suffix 4 denominator.
                   Dim J5215_1 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J5191_1 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' Suffix 5 uses the 515 and 491 figures of division 06. J1515_1 is read from
                   ' JISY07011, as every item 1 figure with the 215, 515 or 815 ending is.
                   Dim J1515_1 As Decimal = Refer2("JISY07011", "J1515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J1491_1 As Decimal = Refer2("JISY07012", "J1491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' KBN 7115 gives n = 4 × 4 + 0 = 16, written to J0155.
                   Dim J0192_16 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7115" & "'", "")
                   Dim J2515_1 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J2491_1 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_17 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7215" & "'", "")
                   Dim J3515_1 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J3491_1 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_18 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7315" & "'", "")
                   Dim J4515_1 As Decimal = Refer2("JISY07012", "J4515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J4491_1 As Decimal = Refer2("JISY07012", "J4491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_19 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7415" & "'", "")
                   ' J5515_1 + J5491_1 becomes J0535, the suffix 5 denominator.
                   Dim J5515_1 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J5491_1 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' Suffix 6 uses the 815 and 791 figures of division 06.
                   Dim J1815_1 As Decimal = Refer2("JISY07011", "J1815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J1791_1 As Decimal = Refer2("JISY07012", "J1791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' KBN 7116 gives n = 4 × 5 + 0 = 20, written to J0156.
                   Dim J0192_20 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7116" & "'", "")
                   Dim J2815_1 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J2791_1 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_21 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7216" & "'", "")
                   Dim J3815_1 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J3791_1 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J0192_22 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7316" & "'", "")
                   Dim J4815_1 As Decimal = Refer2("JISY07012", "J4815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J4791_1 As Decimal = Refer2("JISY07012", "J4791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   ' KBN 7416 gives n = 4 × 5 + 3 = 23, the largest index in the series.
                   Dim J0192_23 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7416" & "'", "")
                   ' J5815_1 + J5791_1 becomes J0536, the last denominator.
                   Dim J5815_1 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")
                   Dim J5791_1 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & "06", "")

                   ' Item 5's column 3 is the sum of its own two source figures. Its column 5 is
                   ' the sum over items 1 to 4 of J0192 for the same suffix. Example: J0553 =
                   ' J0192_8 + J0192_9 + J0192_10 + J0192_11, which are KBN 7113, 7213, 7313 and
                   ' 7413.
                   Dim J0531 As Decimal = J5215 + J5191
                   ' Each of these locals has the same name as the JISY1011 column it is later
                   ' written to. So J0551 is both the stored sum and the numerator of the suffix 1
                   ' ratio.
                   Dim J0551 As Decimal = J0192 + J0192_1 + J0192_2 + J0192_3
                   Dim J0532 As Decimal = J5515 + J5491
                   ' Example: KBN 7112 to 7412 figures of 12, 8, 4 and 0 give J0552 = 24.
                   Dim J0552 As Decimal = J0192_4 + J0192_5 + J0192_6 + J0192_7
                   Dim J0533 As Decimal = J5815 + J5791
                   Dim J0553 As Decimal = J0192_8 + J0192_9 + J0192_10 + J0192_11
                   ' The division 06 sums start here. They use the _1 variables and J0192_12
                   ' onward.
                   Dim J0534 As Decimal = J5215_1 + J5191_1
                   Dim J0554 As Decimal = J0192_12 + J0192_13 + J0192_14 + J0192_15
                   Dim J0535 As Decimal = J5515_1 + J5491_1
                   Dim J0555 As Decimal = J0192_16 + J0192_17 + J0192_18 + J0192_19
                   Dim J0536 As Decimal = J5815_1 + J5791_1
                   ' J0556 sums J0192_20 to J0192_23, which are KBN 7116 to 7416.
                   Dim J0556 As Decimal = J0192_20 + J0192_21 + J0192_22 + J0192_23

                   ' Column names follow J0 + item (1–5) + column (1–5) + suffix (1–6). Column 1
                   ' holds the first source figure, column 2 the second, and column 3 their sum.
                   ' Column 4 holds J0193 from JISY08K7, except for item 5, where it holds the
                   ' ratio. Column 5 holds J0192. All 150 columns are set on every run, so
                   ' rerunning recomputes the row from the current detail tables.
                   sSQL = "UPDATE JISY1011 SET "
                   ' The UPDATE starts here. Each Decimal is joined into the SQL text with &,
                   ' which converts it to its string form. Every later fragment begins with a
                   ' comma, so only this first assignment has none.
                   sSQL += " J0111 =  " & J1215 & ""
                   sSQL += ",J0121 =  " & J1191 & ""
                   ' Column 3 for items 1 to 4 is added up inline. Item 5's column 3 uses the
                   ' local J0531 instead, because the same sum is needed again as the ratio
                   ' denominator.
                   sSQL += ",J0131 =  " & (J1215 + J1191) & ""
                   ' J0193 uses the same KBN as the J0192 for this item and suffix. It is fetched
                   ' inline because it is used only here.
                   sSQL += ",J0141 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7111" & "'", "") & ""
                   ' Column 5 takes the J0192 read for KBN 7111. J0141 above took J0193 for that
                   ' same KBN.
                   sSQL += ",J0151 =  " & J0192 & ""
                   ' Item 2 of suffix 1. Its column 1 value came from JISY07011.
                   sSQL += ",J0211 =  " & J2215 & ""
                   sSQL += ",J0221 =  " & J2191 & ""
                   sSQL += ",J0231 =  " & (J2215 + J2191) & ""
                   sSQL += ",J0241 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7211" & "'", "") & ""
                   sSQL += ",J0251 =  " & J0192_1 & ""
                   ' Item 3 of suffix 1. Both of its figures came from JISY07012.
                   sSQL += ",J0311 =  " & J3215 & ""
                   sSQL += ",J0321 =  " & J3191 & ""
                   sSQL += ",J0331 =  " & (J3215 + J3191) & ""
                   sSQL += ",J0341 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7311" & "'", "") & ""
                   sSQL += ",J0351 =  " & J0192_2 & ""
                   sSQL += ",J0411 =  " & J4215 & ""
                   sSQL += ",J0421 =  " & J4191 & ""
                   sSQL += ",J0431 =  " & (J4215 + J4191) & ""
                   sSQL += ",J0441 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7411" & "'", "") & ""
                   sSQL += ",J0451 =  " & J0192_3 & ""
                   ' Item 5 of suffix 1. Columns 1 and 2 are the raw pair, and column 3 is their
                   ' sum.
                   sSQL += ",J0511 =  " & J5215 & ""
                   sSQL += ",J0521 =  " & J5191 & ""
                   ' The same J0531 is used again on the next line as the divisor.
                   sSQL += ",J0531 =  " & J0531 & ""
                   ' Item 5's ratio divides the sum of the J0192 figures for KBN 7111, 7211, 7311
                   ' and 7411 by J5215 + J5191, which are read directly from JISY07012. The
                   ' denominator is not the sum of column 3 for items 1 to 4. Decimal division by
                   ' zero throws, and inside this Try that would stop the whole run, so a zero
                   ' denominator writes 0 instead. Example: J0192 figures 30, 20, 10 and 5 give
                   ' J0551 = 65. With J5215 = 150 and J5191 = 50, J0531 = 200, and the quotient
                   ' 0.325 is passed to cm.Round with 8 and 0.
                   sSQL += ",J0541 =  " & If(J0531 = 0, 0D, cm.Round(J0551 / J0531, 8, 0)) & ""
                   ' The If operator on the ratio line evaluates only the branch it picks, so
                   ' J0551 / J0531 is never computed when J0531 is 0. Every value is a literal
                   ' worked out in code, so the order of the SET list has no effect. The ratio
                   ' does not read the J0551 being written here.
                   sSQL += ",J0551 =  " & J0551 & ""
                   ' Suffix 2 assignments start here. Their values come from the 515 and 491
                   ' figures of division 03 and the KBN codes ending in 2.
                   sSQL += ",J0112 =  " & J1515 & ""
                   sSQL += ",J0122 =  " & J1491 & ""
                   sSQL += ",J0132 =  " & (J1515 + J1491) & ""
                   sSQL += ",J0142 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7112" & "'", "") & ""
                   ' J0192_4 is the KBN 7112 figure.
                   sSQL += ",J0152 =  " & J0192_4 & ""
                   sSQL += ",J0212 =  " & J2515 & ""
                   sSQL += ",J0222 =  " & J2491 & ""
                   sSQL += ",J0232 =  " & (J2515 + J2491) & ""
                   sSQL += ",J0242 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7212" & "'", "") & ""
                   sSQL += ",J0252 =  " & J0192_5 & ""
                   sSQL += ",J0312 =  " & J3515 & ""
                   sSQL += ",J0322 =  " & J3491 & ""
                   sSQL += ",J0332 =  " & (J3515 + J3491) & ""
                   sSQL += ",J0342 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7312" & "'", "") & ""
                   sSQL += ",J0352 =  " & J0192_6 & ""
                   sSQL += ",J0412 =  " & J4515 & ""
                   sSQL += ",J0422 =  " & J4491 & ""
                   sSQL += ",J0432 =  " & (J4515 + J4491) & ""
                   sSQL += ",J0442 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7412" & "'", "") & ""
                   sSQL += ",J0452 =  " & J0192_7 & ""
                   ' Item 5 of suffix 2. J0532 was summed from these same two values.
                   sSQL += ",J0512 =  " & J5515 & ""
                   sSQL += ",J0522 =  " & J5491 & ""
                   sSQL += ",J0532 =  " & J0532 & ""
                   ' Same rule for suffix 2. The numerator sums the J0192 figures for KBN 7112 to
                   ' 7412, and a zero J0532 writes 0.
                   sSQL += ",J0542 =  " & If(J0532 = 0, 0D, cm.Round(J0552 / J0532, 8, 0)) & ""
                   ' J0552 is also the numerator of the J0542 ratio above.
                   sSQL += ",J0552 =  " & J0552 & ""
                   ' Suffix 3 assignments start here, from the 815 and 791 figures of division 03.
                   sSQL += ",J0113 =  " & J1815 & ""
                   sSQL += ",J0123 =  " & J1791 & ""
                   sSQL += ",J0133 =  " & (J1815 + J1791) & ""
                   sSQL += ",J0143 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7113" & "'", "") & ""
                   sSQL += ",J0153 =  " & J0192_8 & ""
                   sSQL += ",J0213 =  " & J2815 & ""
                   sSQL += ",J0223 =  " & J2791 & ""
                   sSQL += ",J0233 =  " & (J2815 + J2791) & ""
                   sSQL += ",J0243 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7213" & "'", "") & ""
                   sSQL += ",J0253 =  " & J0192_9 & ""
                   sSQL += ",J0313 =  " & J3815 & ""
                   sSQL += ",J0323 =  " & J3791 & ""
                   sSQL += ",J0333 =  " & (J3815 + J3791) & ""
                   sSQL += ",J0343 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7313" & "'", "") & ""
                   sSQL += ",J0353 =  " & J0192_10 & ""
                   sSQL += ",J0413 =  " & J4815 & ""
                   sSQL += ",J0423 =  " & J4791 & ""
                   sSQL += ",J0433 =  " & (J4815 + J4791) & ""
                   sSQL += ",J0443 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7413" & "'", "") & ""
                   sSQL += ",J0453 =  " & J0192_11 & ""
                   ' Item 5 of suffix 3. J0533 repeats the sum of these two values.
                   sSQL += ",J0513 =  " & J5815 & ""
                   sSQL += ",J0523 =  " & J5791 & ""
                   sSQL += ",J0533 =  " & J0533 & ""
                   ' Same rule for suffix 3. The numerator sums the J0192 figures for KBN 7113 to
                   ' 7413, and a zero J0533 writes 0.
                   sSQL += ",J0543 =  " & If(J0533 = 0, 0D, cm.Round(J0553 / J0533, 8, 0)) & ""
                   ' J0553 is written here and also served as the numerator of J0543.
                   sSQL += ",J0553 =  " & J0553 & ""
                   ' Suffix 4 assignments start here. From this point every value comes from a
                   ' division 06 lookup, held in the variables ending in _1 or numbered J0192_12
                   ' and above.
                   sSQL += ",J0114 =  " & J1215_1 & ""
                   sSQL += ",J0124 =  " & J1191_1 & ""
                   sSQL += ",J0134 =  " & (J1215_1 + J1191_1) & ""
                   sSQL += ",J0144 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7114" & "'", "") & ""
                   ' J0192_12 is the KBN 7114 figure.
                   sSQL += ",J0154 =  " & J0192_12 & ""
                   sSQL += ",J0214 =  " & J2215_1 & ""
                   sSQL += ",J0224 =  " & J2191_1 & ""
                   sSQL += ",J0234 =  " & (J2215_1 + J2191_1) & ""
                   sSQL += ",J0244 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7214" & "'", "") & ""
                   sSQL += ",J0254 =  " & J0192_13 & ""
                   sSQL += ",J0314 =  " & J3215_1 & ""
                   sSQL += ",J0324 =  " & J3191_1 & ""
                   sSQL += ",J0334 =  " & (J3215_1 + J3191_1) & ""
                   sSQL += ",J0344 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7314" & "'", "") & ""
                   sSQL += ",J0354 =  " & J0192_14 & ""
                   sSQL += ",J0414 =  " & J4215_1 & ""
                   sSQL += ",J0424 =  " & J4191_1 & ""
                   sSQL += ",J0434 =  " & (J4215_1 + J4191_1) & ""
                   sSQL += ",J0444 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7414" & "'", "") & ""
                   sSQL += ",J0454 =  " & J0192_15 & ""
                   sSQL += ",J0514 =  " & J5215_1 & ""
                   sSQL += ",J0524 =  " & J5191_1 & ""
                   sSQL += ",J0534 =  " & J0534 & ""
                   ' Same rule for suffix 4 (division 06). The numerator sums the J0192 figures
                   ' for KBN 7114 to 7414, and a zero J0534 writes 0.
                   sSQL += ",J0544 =  " & If(J0534 = 0, 0D, cm.Round(J0554 / J0534, 8, 0)) & ""
                   ' J0554 sums the KBN 7114 to 7414 figures and was the numerator of J0544.
                   sSQL += ",J0554 =  " & J0554 & ""
                   ' Suffix 5 assignments start here, from the division 06 515 and 491 figures.
                   sSQL += ",J0115 =  " & J1515_1 & ""
                   sSQL += ",J0125 =  " & J1491_1 & ""
                   sSQL += ",J0135 =  " & (J1515_1 + J1491_1) & ""
                   sSQL += ",J0145 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7115" & "'", "") & ""
                   sSQL += ",J0155 =  " & J0192_16 & ""
                   sSQL += ",J0215 =  " & J2515_1 & ""
                   sSQL += ",J0225 =  " & J2491_1 & ""
                   sSQL += ",J0235 =  " & (J2515_1 + J2491_1) & ""
                   sSQL += ",J0245 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7215" & "'", "") & ""
                   sSQL += ",J0255 =  " & J0192_17 & ""
                   sSQL += ",J0315 =  " & J3515_1 & ""
                   sSQL += ",J0325 =  " & J3491_1 & ""
                   sSQL += ",J0335 =  " & (J3515_1 + J3491_1) & ""
                   sSQL += ",J0345 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7315" & "'", "") & ""
                   sSQL += ",J0355 =  " & J0192_18 & ""
                   sSQL += ",J0415 =  " & J4515_1 & ""
                   sSQL += ",J0425 =  " & J4491_1 & ""
                   sSQL += ",J0435 =  " & (J4515_1 + J4491_1) & ""
                   sSQL += ",J0445 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7415" & "'", "") & ""
                   sSQL += ",J0455 =  " & J0192_19 & ""
                   sSQL += ",J0515 =  " & J5515_1 & ""
                   sSQL += ",J0525 =  " & J5491_1 & ""
                   sSQL += ",J0535 =  " & J0535 & ""
                   ' Same rule for suffix 5 (division 06). The numerator sums the J0192 figures
                   ' for KBN 7115 to 7415, and a zero J0535 writes 0.
                   sSQL += ",J0545 =  " & If(J0535 = 0, 0D, cm.Round(J0555 / J0535, 8, 0)) & ""
                   ' J0555 sums J0192_16 to J0192_19 and was the numerator of J0545.
                   sSQL += ",J0555 =  " & J0555 & ""
                   ' Suffix 6 assignments start here, from the division 06 815 and 791 figures.
                   sSQL += ",J0116 =  " & J1815_1 & ""
                   sSQL += ",J0126 =  " & J1791_1 & ""
                   sSQL += ",J0136 =  " & (J1815_1 + J1791_1) & ""
                   sSQL += ",J0146 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7116" & "'", "") & ""
                   sSQL += ",J0156 =  " & J0192_20 & ""
                   sSQL += ",J0216 =  " & J2815_1 & ""
                   sSQL += ",J0226 =  " & J2791_1 & ""
                   sSQL += ",J0236 =  " & (J2815_1 + J2791_1) & ""
                   sSQL += ",J0246 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7216" & "'", "") & ""
                   sSQL += ",J0256 =  " & J0192_21 & ""
                   sSQL += ",J0316 =  " & J3815_1 & ""
                   sSQL += ",J0326 =  " & J3791_1 & ""
                   sSQL += ",J0336 =  " & (J3815_1 + J3791_1) & ""
                   sSQL += ",J0346 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7316" & "'", "") & ""
                   sSQL += ",J0356 =  " & J0192_22 & ""
                   sSQL += ",J0416 =  " & J4815_1 & ""
                   sSQL += ",J0426 =  " & J4791_1 & ""
                   sSQL += ",J0436 =  " & (J4815_1 + J4791_1) & ""
                   sSQL += ",J0446 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '" & "7416" & "'", "") & ""
                   sSQL += ",J0456 =  " & J0192_23 & ""
                   sSQL += ",J0516 =  " & J5815_1 & ""
                   sSQL += ",J0526 =  " & J5791_1 & ""
                   sSQL += ",J0536 =  " & J0536 & ""
                   ' Same rule for suffix 6 (division 06). The numerator sums the J0192 figures
                   ' for KBN 7116 to 7416, and a zero J0536 writes 0.
                   sSQL += ",J0546 =  " & If(J0536 = 0, 0D, cm.Round(J0556 / J0536, 8, 0)) & ""
                   ' The last assignment has no trailing comma because the WHERE clause comes
                   ' next. A column added at the end must keep the leading-comma pattern.
                   sSQL += ",J0556 =  " & J0556 & ""

                   ' PKSEQ comes from the row just read, so exactly that summary row is written.
                   ' The lookups above also take NENDO, TCD and HCD from that row rather than
                   ' from the globals. In mode 1 this matters, because HCD changes from row to
                   ' row.
                   sSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                   ' Each row's UPDATE runs as soon as it is built, while the reader is still
                   ' open. If a later row fails, rows already written keep their new values.
                   db.ExecuteSql(sSQL)

               End While
           End If

           ' This line is reached only after every selected row has been updated. Because the
           ' Catch rethrows, callers get True or an exception, never False.
           J090111更 = True


       Catch ex As Exception
           ' The function name is put in front of the message so the error names this step. The
           ' original exception is kept as the inner exception.
           Throw New Exception("J090111更 " & ex.Message, ex)

       Finally
           ' dr stays Nothing if ExecuteSql2 throws before assigning it. This check keeps Finally
           ' from raising a second error that would hide the first.
           If Not dr Is Nothing Then
               ' Disposing releases the reader once the loop has ended or an exception has left
               ' the Try. Finally runs before the rethrown exception leaves the function, so the
               ' reader is released in both cases.
               dr.Dispose()
           End If
       End Try

   End Function

End Class
