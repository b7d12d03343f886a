' Rebuilds the J01xx–J05xx figures of the JISY1011 rows with DIV 02 for one NENDO and TCD, taking
' each value from JISY07011, JISY07012 and JISY08K7. ExecuteSql2 opens a reader over the matching
' rows. For each row, Refer2 fetches the source values by that row's NENDO, TCD and HCD, and sums
' and ratios are formed from them. One UPDATE keyed by PKSEQ then goes through db.ExecuteSql
' before the reader moves to the next row. The year, TCD and single-HCD filter come from gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so they must be set before the call.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the HCD filter. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is picked.
    ''' With 1, every HCD whose 保険者マスタ row has SEL = 1 is picked. Any other value matches no rows,
    ''' so nothing is updated and True is still returned. The function returns True whenever it
    ''' returns normally, because every failure leaves through the rethrow in the Catch.
    ''' </summary>
    Public Function J090112更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader before disposing it.
        Dim odr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        ' One string holds the SELECT first and then each row's UPDATE. The SELECT text is no
        ' longer needed once the reader is open, so reusing the variable is harmless.
        Dim Sql As String = ""

        ' The loop reads only tb1_PKSEQ, tb1_NENDO, tb1_TCD and tb1_HCD from this reader. The tb1_
        ' aliases are the names passed to odr.Item, so renaming an alias means changing every
        ' odr.Item call below.
        Sql = "select "
        Sql = Sql & " tb1.PKSEQ as tb1_PKSEQ"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TUKI as tb1_TUKI"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.DIV as tb1_DIV"
        Sql = Sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Target column names follow J0 + group digit (1–5) + item digit (1–5) + set digit (1–4).
        ' For example, J0131 is group 1, item 3, set 1, and J0554 is group 5, item 5, set 4. The
        ' UPDATE below fills them in the same order.
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0141 as tb1_J0141"
        Sql = Sql & ",tb1.J0151 as tb1_J0151"
        Sql = Sql & ",tb1.J0211 as tb1_J0211"
        Sql = Sql & ",tb1.J0221 as tb1_J0221"
        Sql = Sql & ",tb1.J0231 as tb1_J0231"
        Sql = Sql & ",tb1.J0241 as tb1_J0241"
        Sql = Sql & ",tb1.J0251 as tb1_J0251"
        Sql = Sql & ",tb1.J0311 as tb1_J0311"
        Sql = Sql & ",tb1.J0321 as tb1_J0321"
        Sql = Sql & ",tb1.J0331 as tb1_J0331"
        Sql = Sql & ",tb1.J0341 as tb1_J0341"
        Sql = Sql & ",tb1.J0351 as tb1_J0351"
        Sql = Sql & ",tb1.J0411 as tb1_J0411"
        Sql = Sql & ",tb1.J0421 as tb1_J0421"
        Sql = Sql & ",tb1.J0431 as tb1_J0431"
        Sql = Sql & ",tb1.J0441 as tb1_J0441"
        Sql = Sql & ",tb1.J0451 as tb1_J0451"
        Sql = Sql & ",tb1.J0511 as tb1_J0511"
        Sql = Sql & ",tb1.J0521 as tb1_J0521"
        Sql = Sql & ",tb1.J0531 as tb1_J0531"
        Sql = Sql & ",tb1.J0541 as tb1_J0541"
        Sql = Sql & ",tb1.J0551 as tb1_J0551"
        Sql = Sql & ",tb1.J0112 as tb1_J0112"
        Sql = Sql & ",tb1.J0122 as tb1_J0122"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0142 as tb1_J0142"
        Sql = Sql & ",tb1.J0152 as tb1_J0152"
        Sql = Sql & ",tb1.J0212 as tb1_J0212"
        Sql = Sql & ",tb1.J0222 as tb1_J0222"
        Sql = Sql & ",tb1.J0232 as tb1_J0232"
        Sql = Sql & ",tb1.J0242 as tb1_J0242"
        Sql = Sql & ",tb1.J0252 as tb1_J0252"
        Sql = Sql & ",tb1.J0312 as tb1_J0312"
        Sql = Sql & ",tb1.J0322 as tb1_J0322"
        Sql = Sql & ",tb1.J0332 as tb1_J0332"
        Sql = Sql & ",tb1.J0342 as tb1_J0342"
        Sql = Sql & ",tb1.J0352 as tb1_J0352"
        Sql = Sql & ",tb1.J0412 as tb1_J0412"
        Sql = Sql & ",tb1.J0422 as tb1_J0422"
        Sql = Sql & ",tb1.J0432 as tb1_J0432"
        Sql = Sql & ",tb1.J0442 as tb1_J0442"
        Sql = Sql & ",tb1.J0452 as tb1_J0452"
        Sql = Sql & ",tb1.J0512 as tb1_J0512"
        Sql = Sql & ",tb1.J0522 as tb1_J0522"
        Sql = Sql & ",tb1.J0532 as tb1_J0532"
        Sql = Sql & ",tb1.J0542 as tb1_J0542"
        Sql = Sql & ",tb1.J0552 as tb1_J0552"
        Sql = Sql & ",tb1.J0113 as tb1_J0113"
        Sql = Sql & ",tb1.J0123 as tb1_J0123"
        Sql = Sql & ",tb1.J0133 as tb1_J0133"
        Sql = Sql & ",tb1.J0143 as tb1_J0143"
        Sql = Sql & ",tb1.J0153 as tb1_J0153"
        Sql = Sql & ",tb1.J0213 as tb1_J0213"
        Sql = Sql & ",tb1.J0223 as tb1_J0223"
        Sql = Sql & ",tb1.J0233 as tb1_J0233"
        Sql = Sql & ",tb1.J0243 as tb1_J0243"
        Sql = Sql & ",tb1.J0253 as tb1_J0253"
        Sql = Sql & ",tb1.J0313 as tb1_J0313"
        Sql = Sql & ",tb1.J0323 as tb1_J0323"
        Sql = Sql & ",tb1.J0333 as tb1_J0333"
        Sql = Sql & ",tb1.J0343 as tb1_J0343"
        Sql = Sql & ",tb1.J0353 as tb1_J0353"
        Sql = Sql & ",tb1.J0413 as tb1_J0413"
        Sql = Sql & ",tb1.J0423 as tb1_J0423"
        Sql = Sql & ",tb1.J0433 as tb1_J0433"
        Sql = Sql & ",tb1.J0443 as tb1_J0443"
        Sql = Sql & ",tb1.J0453 as tb1_J0453"
        Sql = Sql & ",tb1.J0513 as tb1_J0513"
        Sql = Sql & ",tb1.J0523 as tb1_J0523"
        Sql = Sql & ",tb1.J0533 as tb1_J0533"
        Sql = Sql & ",tb1.J0543 as tb1_J0543"
        Sql = Sql & ",tb1.J0553 as tb1_J0553"
        Sql = Sql & ",tb1.J0114 as tb1_J0114"
        Sql = Sql & ",tb1.J0124 as tb1_J0124"
        Sql = Sql & ",tb1.J0134 as tb1_J0134"
        Sql = Sql & ",tb1.J0144 as tb1_J0144"
        Sql = Sql & ",tb1.J0154 as tb1_J0154"
        Sql = Sql & ",tb1.J0214 as tb1_J0214"
        Sql = Sql & ",tb1.J0224 as tb1_J0224"
        Sql = Sql & ",tb1.J0234 as tb1_J0234"
        Sql = Sql & ",tb1.J0244 as tb1_J0244"
        Sql = Sql & ",tb1.J0254 as tb1_J0254"
        Sql = Sql & ",tb1.J0314 as tb1_J0314"
        Sql = Sql & ",tb1.J0324 as tb1_J0324"
        Sql = Sql & ",tb1.J0334 as tb1_J0334"
        Sql = Sql & ",tb1.J0344 as tb1_J0344"
        Sql = Sql & ",tb1.J0354 as tb1_J0354"
        Sql = Sql & ",tb1.J0414 as tb1_J0414"
        Sql = Sql & ",tb1.J0424 as tb1_J0424"
        Sql = Sql & ",tb1.J0434 as tb1_J0434"
        Sql = Sql & ",tb1.J0444 as tb1_J0444"
        Sql = Sql & ",tb1.J0454 as tb1_J0454"
        Sql = Sql & ",tb1.J0514 as tb1_J0514"
        Sql = Sql & ",tb1.J0524 as tb1_J0524"
        Sql = Sql & ",tb1.J0534 as tb1_J0534"
        Sql = Sql & ",tb1.J0544 as tb1_J0544"
        Sql = Sql & ",tb1.J0554 as tb1_J0554"
        ' Only JISY1011 is read here. Every other table is reached one value at a time through
        ' Refer2 inside the loop.
        Sql = Sql & " from JISY1011 as tb1"
        ' The NENDO value is quoted as text, while TCD and HCD are put in as bare numbers. gikbn1
        ' is written into the SQL as a literal, so the database itself picks the branch. With
        ' gikbn1 = 1 the text becomes "(HCD = x and 1 = 0) or ((select SEL …) = 1 and 1= 1)". The
        ' first part is always false, so only rows whose 保険者マスタ SEL is 1 survive. When 保険者マスタ has
        ' no matching row, the subquery yields NULL and the row is left out. The HCD range 300–887
        ' and DIV 02 apply in both modes.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and   " & gikbn1.ToString & " = 0) or ( " &
                    " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " &
                    " and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887 " &
                    " and  tb1.DIV = 02 "

        Try
            ' The reader stays open for the whole loop, and each UPDATE below is issued while it
            ' is still positioned on the current row.
            odr = db.ExecuteSql2(Sql)
            ' With no matching rows the loop is skipped and the method still reaches ret = True.
            If odr.HasRows Then
                '共済組合
                While odr.Read
                    ' Set 1 lookups use DIV = 09. Each Refer2 call is filtered by the current
                    ' row's NENDO (quoted), TCD and HCD. Whatever Refer2 returns is assigned to a
                    ' Decimal, so a value that cannot be converted raises an exception, and the
                    ' Catch rethrows it.
                    Dim vJ1215 As Decimal = Refer2("JISY07011", "J1215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ1191 As Decimal = Refer2("JISY07012", "J1191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    ' JISY08K7 is keyed by KBN rather than DIV. In these codes the second
                    ' character is the group (1–4), and the last character is the set: 7 for set
                    ' 1, 8 for set 2, 9 for set 3 and A for set 4. Group 5 has no KBN lookup of
                    ' its own.
                    Dim vJ0192_7117 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7117'", "")
                    Dim vJ2215 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ2191 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7217 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7217'", "")
                    ' For groups 3–5, both source columns come from JISY07012. For groups 1 and 2,
                    ' the first column comes from JISY07011 instead. The same split is repeated in
                    ' every set.
                    Dim vJ3215 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ3191 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7317 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7317'", "")
                    Dim vJ4215 As Decimal = Refer2("JISY07012", "J4215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ4191 As Decimal = Refer2("JISY07012", "J4191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7417 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7417'", "")
                    Dim vJ5215 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ5191 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    ' Set 2 uses source columns in the 15 and 14 series, still at DIV = 09, with
                    ' KBN codes ending in 8.
                    Dim vJ1515 As Decimal = Refer2("JISY07011", "J1515", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ1491 As Decimal = Refer2("JISY07012", "J1491", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7118 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7118'", "")
                    Dim vJ2515 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ2491 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7218 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7218'", "")
                    Dim vJ3515 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ3491 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7318 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7318'", "")
                    Dim vJ4515 As Decimal = Refer2("JISY07012", "J4515", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ4491 As Decimal = Refer2("JISY07012", "J4491", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7418 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7418'", "")
                    Dim vJ5515 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ5491 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    ' Set 3 uses the 18 and 17 series at DIV = 09, with KBN codes ending in 9.
                    Dim vJ1815 As Decimal = Refer2("JISY07011", "J1815", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ1791 As Decimal = Refer2("JISY07012", "J1791", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7119 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7119'", "")
                    Dim vJ2815 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ2791 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7219 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7219'", "")
                    Dim vJ3815 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ3791 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7319 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7319'", "")
                    Dim vJ4815 As Decimal = Refer2("JISY07012", "J4815", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ4791 As Decimal = Refer2("JISY07012", "J4791", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ0192_7419 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7419'", "")
                    Dim vJ5815 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    Dim vJ5791 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 09", "")
                    ' Set 4 reads the same column names as set 1 (J1215, J1191 and so on) but at
                    ' DIV = 12. The _12 suffix keeps these values apart from the DIV 09 ones, and
                    ' the matching KBN codes end in A.
                    Dim vJ1215_12 As Decimal = Refer2("JISY07011", "J1215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ1191_12 As Decimal = Refer2("JISY07012", "J1191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ0192_711A As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '711A'", "")
                    Dim vJ2215_12 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ2191_12 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ0192_721A As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '721A'", "")
                    Dim vJ3215_12 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ3191_12 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ0192_731A As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '731A'", "")
                    Dim vJ4215_12 As Decimal = Refer2("JISY07012", "J4215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ4191_12 As Decimal = Refer2("JISY07012", "J4191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ0192_741A As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '741A'", "")
                    Dim vJ5215_12 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")
                    Dim vJ5191_12 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And DIV = 12", "")


                    ' Group 5 totals for each set. vJ3_53, vJ3_59, vJ3_65 and vJ3_71 add group 5's
                    ' two source values and become J05x3. vJ3_54, vJ3_60, vJ3_66 and vJ3_72 add
                    ' the J0192 values of groups 1–4 and become J05x5. They also serve as the
                    ' numerators of the J05x4 ratios.
                    Dim vJ3_53 As Decimal = vJ5215 + vJ5191
                    Dim vJ3_54 As Decimal = vJ0192_7117 + vJ0192_7217 + vJ0192_7317 + vJ0192_7417
                    Dim vJ3_59 As Decimal = vJ5515 + vJ5491
                    Dim vJ3_60 As Decimal = vJ0192_7118 + vJ0192_7218 + vJ0192_7318 + vJ0192_7418
                    Dim vJ3_65 As Decimal = vJ5815 + vJ5791
                    Dim vJ3_66 As Decimal = vJ0192_7119 + vJ0192_7219 + vJ0192_7319 + vJ0192_7419
                    Dim vJ3_71 As Decimal = vJ5215_12 + vJ5191_12
                    Dim vJ3_72 As Decimal = vJ0192_711A + vJ0192_721A + vJ0192_731A + vJ0192_741A

                    ' A fresh UPDATE string is started for each row, overwriting the previous
                    ' row's statement.
                    Sql = "UPDATE JISY1011 SET "
                    ' Group 1, set 1. J0111 and J0121 copy the two source values, and J0131 is
                    ' their sum. For example, 120 and 30 give J0131 = 150. J0141 and J0151 come
                    ' from JISY08K7's J0193 and J0192 for KBN 7117.
                    Sql = Sql & " J0111 =  " & vJ1215
                    Sql = Sql & ",J0121 =  " & vJ1191
                    Sql = Sql & ",J0131 =  " & (vJ1215 + vJ1191)
                    ' The J0193 values are looked up here, inline, rather than stored beforehand.
                    ' Refer2's result is concatenated directly without the Decimal conversion
                    ' applied to the other values, so its text form goes into the SQL as is.
                    Sql = Sql & ",J0141 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7117'", "")
                    Sql = Sql & ",J0151 =  " & vJ0192_7117
                    ' Groups 2–4 of set 1 repeat group 1's five-column pattern with KBN 7217, 7317
                    ' and 7417.
                    Sql = Sql & ",J0211 =  " & vJ2215
                    Sql = Sql & ",J0221 =  " & vJ2191
                    Sql = Sql & ",J0231 =  " & (vJ2215 + vJ2191)
                    Sql = Sql & ",J0241 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7217'", "")
                    Sql = Sql & ",J0251 =  " & vJ0192_7217
                    Sql = Sql & ",J0311 =  " & vJ3215
                    Sql = Sql & ",J0321 =  " & vJ3191
                    Sql = Sql & ",J0331 =  " & (vJ3215 + vJ3191)
                    Sql = Sql & ",J0341 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7317'", "")
                    Sql = Sql & ",J0351 =  " & vJ0192_7317
                    Sql = Sql & ",J0411 =  " & vJ4215
                    Sql = Sql & ",J0421 =  " & vJ4191
                    Sql = Sql & ",J0431 =  " & (vJ4215 + vJ4191)
                    Sql = Sql & ",J0441 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7417'", "")
                    Sql = Sql & ",J0451 =  " & vJ0192_7417
                    ' Group 5, set 1. J0511 and J0521 are the group 5 source values. J0531 is
                    ' their total, vJ3_53.
                    Sql = Sql & ",J0511 =  " & vJ5215
                    Sql = Sql & ",J0521 =  " & vJ5191
                    Sql = Sql & ",J0531 =  " & vJ3_53
                    ' J0541 is the groups 1–4 J0192 total divided by the group 5 total. When the
                    ' divisor is 0 it is written as 0, so a zero total never raises a division
                    ' error. Otherwise the quotient is rounded to 8 places with ToEven rounding.
                    ' For example, 1 / 3 gives 0.33333333, and a midpoint such as 0.123456785
                    ' rounds to 0.12345678 because the 8th digit, 8, is even.
                    Sql = Sql & ",J0541 =  " & If(vJ3_53 = 0, 0, Math.Round((vJ3_54 / vJ3_53), 8, MidpointRounding.ToEven))
                    ' J0551 is the sum of the four J0192 values for KBN 7117, 7217, 7317 and 7417.
                    Sql = Sql & ",J0551 =  " & vJ3_54
                    ' Set 2 fills the J0xx2 columns from the 15 and 14 series sources and KBN
                    ' codes ending in 8, in the same layout as set 1.
                    Sql = Sql & ",J0112 =  " & vJ1515
                    Sql = Sql & ",J0122 =  " & vJ1491
                    Sql = Sql & ",J0132 =  " & (vJ1515 + vJ1491)
                    Sql = Sql & ",J0142 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7118'", "")
                    Sql = Sql & ",J0152 =  " & vJ0192_7118
                    Sql = Sql & ",J0212 =  " & vJ2515
                    Sql = Sql & ",J0222 =  " & vJ2491
                    Sql = Sql & ",J0232 =  " & (vJ2515 + vJ2491)
                    Sql = Sql & ",J0242 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7218'", "")
                    Sql = Sql & ",J0252 =  " & vJ0192_7218
                    Sql = Sql & ",J0312 =  " & vJ3515
                    Sql = Sql & ",J0322 =  " & vJ3491
                    Sql = Sql & ",J0332 =  " & (vJ3515 + vJ3491)
                    Sql = Sql & ",J0342 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7318'", "")
                    Sql = Sql & ",J0352 =  " & vJ0192_7318
                    Sql = Sql & ",J0412 =  " & vJ4515
                    Sql = Sql & ",J0422 =  " & vJ4491
                    Sql = Sql & ",J0432 =  " & (vJ4515 + vJ4491)
                    Sql = Sql & ",J0442 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7418'", "")
                    Sql = Sql & ",J0452 =  " & vJ0192_7418
                    Sql = Sql & ",J0512 =  " & vJ5515
                    Sql = Sql & ",J0522 =  " & vJ5491
                    ' Group 5 of set 2 uses vJ3_59 as its total and vJ3_60 as its J0192 total.
                    Sql = Sql & ",J0532 =  " & vJ3_59
                    ' This ratio is guarded and rounded the same way as J0541, using set 2's
                    ' totals.
                    Sql = Sql & ",J0542 =  " & If(vJ3_59 = 0, 0, Math.Round((vJ3_60 / vJ3_59), 8, MidpointRounding.ToEven))
                    Sql = Sql & ",J0552 =  " & vJ3_60
                    ' Set 3 fills the J0xx3 columns from the 18 and 17 series sources and KBN
                    ' codes ending in 9.
                    Sql = Sql & ",J0113 =  " & vJ1815
                    Sql = Sql & ",J0123 =  " & vJ1791
                    Sql = Sql & ",J0133 =  " & (vJ1815 + vJ1791)
                    Sql = Sql & ",J0143 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7119'", "")
                    Sql = Sql & ",J0153 =  " & vJ0192_7119
                    Sql = Sql & ",J0213 =  " & vJ2815
                    Sql = Sql & ",J0223 =  " & vJ2791
                    Sql = Sql & ",J0233 =  " & (vJ2815 + vJ2791)
                    Sql = Sql & ",J0243 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7219'", "")
                    Sql = Sql & ",J0253 =  " & vJ0192_7219
                    Sql = Sql & ",J0313 =  " & vJ3815
                    Sql = Sql & ",J0323 =  " & vJ3791
                    Sql = Sql & ",J0333 =  " & (vJ3815 + vJ3791)
                    Sql = Sql & ",J0343 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7319'", "")
                    Sql = Sql & ",J0353 =  " & vJ0192_7319
                    Sql = Sql & ",J0413 =  " & vJ4815
                    Sql = Sql & ",J0423 =  " & vJ4791
                    Sql = Sql & ",J0433 =  " & (vJ4815 + vJ4791)
                    Sql = Sql & ",J0443 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '7419'", "")
                    Sql = Sql & ",J0453 =  " & vJ0192_7419
                    Sql = Sql & ",J0513 =  " & vJ5815
                    Sql = Sql & ",J0523 =  " & vJ5791
                    Sql = Sql & ",J0533 =  " & vJ3_65
                    ' The set 3 ratio is vJ3_66 / vJ3_65, with 0 written when vJ3_65 is 0.
                    Sql = Sql & ",J0543 =  " & If(vJ3_65 = 0, 0, Math.Round((vJ3_66 / vJ3_65), 8, MidpointRounding.ToEven))
                    Sql = Sql & ",J0553 =  " & vJ3_66
                    ' Set 4 fills the J0xx4 columns from the DIV 12 values and KBN codes ending in
                    ' A, in the same layout as set 1.
                    Sql = Sql & ",J0114 =  " & vJ1215_12
                    Sql = Sql & ",J0124 =  " & vJ1191_12
                    Sql = Sql & ",J0134 =  " & (vJ1215_12 + vJ1191_12)
                    Sql = Sql & ",J0144 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '711A'", "")
                    Sql = Sql & ",J0154 =  " & vJ0192_711A
                    Sql = Sql & ",J0214 =  " & vJ2215_12
                    Sql = Sql & ",J0224 =  " & vJ2191_12
                    Sql = Sql & ",J0234 =  " & (vJ2215_12 + vJ2191_12)
                    Sql = Sql & ",J0244 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '721A'", "")
                    Sql = Sql & ",J0254 =  " & vJ0192_721A
                    Sql = Sql & ",J0314 =  " & vJ3215_12
                    Sql = Sql & ",J0324 =  " & vJ3191_12
                    Sql = Sql & ",J0334 =  " & (vJ3215_12 + vJ3191_12)
                    Sql = Sql & ",J0344 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '731A'", "")
                    Sql = Sql & ",J0354 =  " & vJ0192_731A
                    Sql = Sql & ",J0414 =  " & vJ4215_12
                    Sql = Sql & ",J0424 =  " & vJ4191_12
                    Sql = Sql & ",J0434 =  " & (vJ4215_12 + vJ4191_12)
                    Sql = Sql & ",J0444 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & odr.Item("tb1_NENDO") & "' And TCD = " & odr.Item("tb1_TCD") & " And HCD = " & odr.Item("tb1_HCD") & " And KBN = '741A'", "")
                    Sql = Sql & ",J0454 =  " & vJ0192_741A
                    Sql = Sql & ",J0514 =  " & vJ5215_12
                    Sql = Sql & ",J0524 =  " & vJ5191_12
                    Sql = Sql & ",J0534 =  " & vJ3_71
                    ' The set 4 ratio is vJ3_72 / vJ3_71, with 0 written when vJ3_71 is 0.
                    Sql = Sql & ",J0544 =  " & If(vJ3_71 = 0, 0, Math.Round((vJ3_72 / vJ3_71), 8, MidpointRounding.ToEven))
                    Sql = Sql & ",J0554 =  " & vJ3_72

                    ' The WHERE clause on PKSEQ limits each statement to the row just read, so
                    ' each selected row gets exactly one UPDATE.
                    Sql = Sql & " where PKSEQ = " & odr.Item("tb1_PKSEQ") & ";"
                    ' The UPDATE runs before the next Read. Nothing in this method rolls back rows
                    ' already updated if a later row fails.
                    db.ExecuteSql(Sql)

                End While
            End If

            ' Reached only after every selected row has been updated, or when none matched.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException.
            ' Callers therefore see an exception rather than a False result.
            Throw New Exception("J090112更 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike. The Nothing check covers the case where
            ' ExecuteSql2 threw before a reader was assigned.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try

        ' The Catch rethrows, so reaching this line means ret has been set to True.
        Return ret
    End Function

End Class
