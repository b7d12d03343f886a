' Recalculates derived sum columns in GETUF0 and GETUF04, and resets the detail columns of GETUF02
' and GETUF03 to zero, for each row that a four-way join on TCD, HCD and TUKI returns. The
' selection is scoped by the class-level values gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It is further scoped
' either by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or by the SEL flag in 保険者マスタ, depending on the caller's gikbn1. Each
' joined row is read once and its sums are computed in memory. Four UPDATE statements, one per
' table and each targeted by PKSEQ, are then issued before the next row is read. Those class-level
' values must be set before the call, because they are concatenated straight into the query text.
Imports System.Data.Odbc
Imports ZALVANEX.ClsComFunc
Imports ZALVANEX.MEISAI
Imports ZALVANEX.ClsComFuncOKI
Partial Public Class ClsKousing


    ''' <summary>
    ''' Returns True whenever the query and all updates complete, including when no rows match; a
    ''' failure surfaces as an exception rather than False. gikbn1 picks the scope: 0 keeps only the
    ''' single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ row has SEL = 1. Any other
    ''' value matches no rows, so nothing is updated and True is still returned.
    ''' </summary>
    Public Function GF0更43(ByVal gikbn1 As Integer) As Boolean
        ' Declared before the Try so the Finally block can see it; it stays Nothing if the query
        ' call throws before returning.
        Dim reader As OdbcDataReader = Nothing
        Dim blnRet As Boolean = False

        Dim jsql As String
        Dim sqlDB As String

        ' Each table's PKSEQ is selected so every row can later be updated by its own PKSEQ.
        ' Aliases carry the table prefix because the loop indexes the reader by these exact names,
        ' so renaming an alias here means renaming the lookup below.
        jsql = "select "
        jsql &= " tb1.PKSEQ as tb1_PKSEQ"
        jsql &= ",tb2.PKSEQ as tb2_PKSEQ"
        jsql &= ",tb3.PKSEQ as tb3_PKSEQ"
        jsql &= ",tb4.PKSEQ as tb4_PKSEQ"
        jsql &= ",tb1.NENDO as tb1_NENDO"
        jsql &= ",tb1.TUKI as tb1_TUKI"
        jsql &= ",tb1.TCD as tb1_TCD"
        jsql &= ",tb1.HCD as tb1_HCD"
        jsql &= ",tb1.DIV as tb1_DIV"
        jsql &= ",tb1.CHKKEY as tb1_CHKKEY"
        jsql &= ",tb1.G0F065 as tb1_G0F065"
        jsql &= ",tb1.G0F066 as tb1_G0F066"
        jsql &= ",tb1.G0F067 as tb1_G0F067"
        jsql &= ",tb1.G0F068 as tb1_G0F068"
        jsql &= ",tb1.G0F069 as tb1_G0F069"
        jsql &= ",tb1.G0F120 as tb1_G0F120"
        jsql &= ",tb1.G0F126 as tb1_G0F126"
        jsql &= ",tb1.G0F070 as tb1_G0F070"
        jsql &= ",tb1.G0F071 as tb1_G0F071"
        jsql &= ",tb1.G0F072 as tb1_G0F072"
        jsql &= ",tb1.G0F073 as tb1_G0F073"
        jsql &= ",tb1.G0F074 as tb1_G0F074"
        jsql &= ",tb1.G0F075 as tb1_G0F075"
        jsql &= ",tb1.G0F121 as tb1_G0F121"
        jsql &= ",tb1.G0F127 as tb1_G0F127"
        jsql &= ",tb1.G0F076 as tb1_G0F076"
        jsql &= ",tb1.G0F077 as tb1_G0F077"
        jsql &= ",tb1.G0F078 as tb1_G0F078"
        jsql &= ",tb1.G0F079 as tb1_G0F079"
        jsql &= ",tb1.G0F080 as tb1_G0F080"
        jsql &= ",tb1.G0F081 as tb1_G0F081"
        jsql &= ",tb1.G0F122 as tb1_G0F122"
        jsql &= ",tb1.G0F128 as tb1_G0F128"
        jsql &= ",tb1.G0F082 as tb1_G0F082"
        jsql &= ",tb1.G0F083 as tb1_G0F083"
        jsql &= ",tb1.G0F084 as tb1_G0F084"
        jsql &= ",tb1.G0F085 as tb1_G0F085"
        jsql &= ",tb1.G0F086 as tb1_G0F086"
        jsql &= ",tb1.G0F087 as tb1_G0F087"
        jsql &= ",tb1.G0F123 as tb1_G0F123"
        jsql &= ",tb1.G0F129 as tb1_G0F129"
        jsql &= ",tb1.G0F088 as tb1_G0F088"
        jsql &= ",tb1.G0F089 as tb1_G0F089"
        jsql &= ",tb1.G0F090 as tb1_G0F090"
        jsql &= ",tb1.G0F091 as tb1_G0F091"
        jsql &= ",tb1.G0F092 as tb1_G0F092"
        jsql &= ",tb1.G0F093 as tb1_G0F093"
        jsql &= ",tb1.G0F094 as tb1_G0F094"
        jsql &= ",tb1.G0F124 as tb1_G0F124"
        jsql &= ",tb1.G0F130 as tb1_G0F130"
        jsql &= ",tb1.G0F095 as tb1_G0F095"
        jsql &= ",tb1.G0F096 as tb1_G0F096"
        jsql &= ",tb1.G0F097 as tb1_G0F097"
        jsql &= ",tb1.G0F098 as tb1_G0F098"
        jsql &= ",tb1.G0F099 as tb1_G0F099"
        jsql &= ",tb1.G0F100 as tb1_G0F100"
        jsql &= ",tb1.G0F101 as tb1_G0F101"
        jsql &= ",tb1.G0F125 as tb1_G0F125"
        jsql &= ",tb1.G0F131 as tb1_G0F131"
        jsql &= ",tb1.G0F102 as tb1_G0F102"
        jsql &= ",tb1.G0F103 as tb1_G0F103"
        ' The three message columns are read so they can be written back in the same GETUF0
        ' update.
        jsql &= ",tb1.MSG301 as tb1_MSG301"
        jsql &= ",tb1.MSG302 as tb1_MSG302"
        jsql &= ",tb1.MSG303 as tb1_MSG303"

        jsql &= ",tb2.G0F468 as tb2_G0F468"
        jsql &= ",tb2.G0F469 as tb2_G0F469"
        jsql &= ",tb2.G0F470 as tb2_G0F470"
        jsql &= ",tb2.G0F471 as tb2_G0F471"
        jsql &= ",tb2.G0F472 as tb2_G0F472"
        jsql &= ",tb2.G0F473 as tb2_G0F473"
        jsql &= ",tb2.G0F474 as tb2_G0F474"
        jsql &= ",tb2.G0F475 as tb2_G0F475"
        jsql &= ",tb2.G0F476 as tb2_G0F476"
        jsql &= ",tb2.G0F477 as tb2_G0F477"
        jsql &= ",tb2.G0F478 as tb2_G0F478"
        jsql &= ",tb2.G0F479 as tb2_G0F479"
        jsql &= ",tb2.G0F480 as tb2_G0F480"
        jsql &= ",tb2.G0F481 as tb2_G0F481"
        jsql &= ",tb2.G0F482 as tb2_G0F482"
        jsql &= ",tb2.G0F483 as tb2_G0F483"
        jsql &= ",tb2.G0F484 as tb2_G0F484"
        jsql &= ",tb2.G0F485 as tb2_G0F485"
        jsql &= ",tb2.G0F486 as tb2_G0F486"
        jsql &= ",tb2.G0F487 as tb2_G0F487"
        jsql &= ",tb2.G0F488 as tb2_G0F488"
        jsql &= ",tb2.G0F489 as tb2_G0F489"
        jsql &= ",tb2.G0F490 as tb2_G0F490"
        jsql &= ",tb2.G0F491 as tb2_G0F491"

        jsql &= ",tb3.G0F492 as tb3_G0F492"
        jsql &= ",tb3.G0F493 as tb3_G0F493"
        jsql &= ",tb3.G0F494 as tb3_G0F494"
        jsql &= ",tb3.G0F495 as tb3_G0F495"
        jsql &= ",tb3.G0F496 as tb3_G0F496"
        jsql &= ",tb3.G0F497 as tb3_G0F497"
        jsql &= ",tb3.G0F498 as tb3_G0F498"
        jsql &= ",tb3.G0F499 as tb3_G0F499"
        jsql &= ",tb3.G0F500 as tb3_G0F500"
        jsql &= ",tb3.G0F501 as tb3_G0F501"
        jsql &= ",tb3.G0F502 as tb3_G0F502"
        jsql &= ",tb3.G0F503 as tb3_G0F503"
        jsql &= ",tb3.G0F504 as tb3_G0F504"
        jsql &= ",tb3.G0F505 as tb3_G0F505"
        jsql &= ",tb3.G0F506 as tb3_G0F506"
        jsql &= ",tb3.G0F507 as tb3_G0F507"
        jsql &= ",tb3.G0F508 as tb3_G0F508"
        jsql &= ",tb3.G0F509 as tb3_G0F509"
        jsql &= ",tb3.G0F510 as tb3_G0F510"
        jsql &= ",tb3.G0F511 as tb3_G0F511"
        jsql &= ",tb3.G0F512 as tb3_G0F512"
        jsql &= ",tb3.G0F513 as tb3_G0F513"
        jsql &= ",tb3.G0F514 as tb3_G0F514"
        jsql &= ",tb3.G0F515 as tb3_G0F515"

        jsql &= ",tb4.G0F516 as tb4_G0F516"
        jsql &= ",tb4.G0F517 as tb4_G0F517"
        jsql &= ",tb4.G0F518 as tb4_G0F518"
        jsql &= ",tb4.G0F519 as tb4_G0F519"
        jsql &= ",tb4.G0F520 as tb4_G0F520"
        jsql &= ",tb4.G0F521 as tb4_G0F521"
        jsql &= ",tb4.G0F522 as tb4_G0F522"
        jsql &= ",tb4.G0F523 as tb4_G0F523"
        jsql &= ",tb4.G0F524 as tb4_G0F524"
        jsql &= ",tb4.G0F525 as tb4_G0F525"
        jsql &= ",tb4.G0F526 as tb4_G0F526"
        jsql &= ",tb4.G0F527 as tb4_G0F527"
        jsql &= ",tb4.G0F528 as tb4_G0F528"
        jsql &= ",tb4.G0F529 as tb4_G0F529"
        jsql &= ",tb4.G0F530 as tb4_G0F530"
        jsql &= ",tb4.G0F531 as tb4_G0F531"
        jsql &= ",tb4.G0F532 as tb4_G0F532"
        jsql &= ",tb4.G0F533 as tb4_G0F533"
        jsql &= ",tb4.G0F534 as tb4_G0F534"
        jsql &= ",tb4.G0F535 as tb4_G0F535"
        jsql &= ",tb4.G0F536 as tb4_G0F536"
        jsql &= ",tb4.G0F537 as tb4_G0F537"
        jsql &= ",tb4.G0F538 as tb4_G0F538"
        jsql &= ",tb4.G0F539 as tb4_G0F539"
        ' GETUF0 drives the query. Because the joins are inner joins, a GETUF0 row is processed
        ' only when GETUF02, GETUF03 and GETUF04 each have a row with the same TCD, HCD and TUKI.
        ' If a table has several matching rows, the join yields one result row per combination,
        ' and the same rows receive the same values more than once.
        jsql &= " from GETUF0 as tb1"
        jsql &= " inner join GETUF02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        jsql &= " inner join GETUF03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        jsql &= " inner join GETUF04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        ' The BETWEEN with gﾈﾝｹﾞﾂ on both ends narrows TUKI to exactly that value, inside the
        ' fixed lower bound. gikbn1 is placed in the SQL as a literal, so "0 = 0" or "1 = 1"
        ' switches on one of the two OR branches. The subquery branch reads SEL from 保険者マスタ for
        ' the same TCD and HCD. The final range keeps HCD between 001 and 299 in both branches.
        jsql &= "  where tb1.TUKI >= '2008/06/01'" _
        & " and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "'" _
        & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & " and " & gikbn1.ToString _
        & " = 0)" _
        & " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString _
        & " = 1))" _
        & " and tb1.HCD between 001 and 299;"

        Try
            ' db.ExecuteSql2 returns the reader used for the whole loop; the UPDATE statements
            ' below are issued through db.ExecuteSql while it is still being read.
            reader = db.ExecuteSql2(jsql)

            ' With no matching rows the loop is skipped entirely and the method still reports
            ' success.
            If reader.HasRows = True Then
                'データ有り
                While reader.Read()

                    ' CDec needs a non-NULL value here; a NULL column makes CDec throw, which
                    ' stops processing at that row and reaches the Catch below.
                    Dim g1 As Decimal = CDec(reader("tb1_G0F065"))
                    Dim g2 As Decimal = CDec(reader("tb1_G0F066"))
                    Dim g3 As Decimal = CDec(reader("tb1_G0F067"))
                    Dim g5 As Decimal = CDec(reader("tb1_G0F069"))
                    Dim g6 As Decimal = CDec(reader("tb1_G0F126"))
                    Dim g8 As Decimal = CDec(reader("tb1_G0F071"))
                    Dim g9 As Decimal = CDec(reader("tb1_G0F072"))
                    Dim g10 As Decimal = CDec(reader("tb1_G0F073"))
                    Dim g11 As Decimal = CDec(reader("tb1_G0F127"))
                    Dim g14 As Decimal = CDec(reader("tb1_G0F077"))
                    Dim g15 As Decimal = CDec(reader("tb1_G0F078"))
                    Dim g16 As Decimal = CDec(reader("tb1_G0F079"))
                    Dim g17 As Decimal = CDec(reader("tb1_G0F081"))
                    Dim g18 As Decimal = CDec(reader("tb1_G0F122"))
                    Dim g19 As Decimal = CDec(reader("tb1_G0F128"))
                    Dim g20 As Decimal = CDec(reader("tb1_G0F083"))
                    Dim g21 As Decimal = CDec(reader("tb1_G0F084"))
                    Dim g22 As Decimal = CDec(reader("tb1_G0F085"))
                    Dim g24 As Decimal = CDec(reader("tb1_G0F087"))
                    Dim g25 As Decimal = CDec(reader("tb1_G0F129"))
                    Dim g28 As Decimal = CDec(reader("tb1_G0F090"))
                    Dim g29 As Decimal = CDec(reader("tb1_G0F091"))
                    Dim g30 As Decimal = CDec(reader("tb1_G0F092"))
                    Dim g31 As Decimal = CDec(reader("tb1_G0F130"))
                    Dim g34 As Decimal = CDec(reader("tb1_G0F097"))
                    Dim g35 As Decimal = CDec(reader("tb1_G0F098"))
                    Dim g36 As Decimal = CDec(reader("tb1_G0F099"))
                    Dim g38 As Decimal = CDec(reader("tb1_G0F101"))
                    Dim g39 As Decimal = CDec(reader("tb1_G0F125"))
                    Dim g40 As Decimal = CDec(reader("tb1_G0F131"))

                    ' These locals start at zero and are never reassigned, so the GETUF02 update
                    ' below writes zero to all 24 of its columns.
                    Dim g468 As Decimal = 0
                    Dim g469 As Decimal = 0
                    Dim g470 As Decimal = 0
                    Dim g471 As Decimal = 0
                    Dim g472 As Decimal = 0
                    Dim g474 As Decimal = 0
                    Dim g476 As Decimal = 0
                    Dim g477 As Decimal = 0
                    Dim g478 As Decimal = 0
                    Dim g479 As Decimal = 0
                    Dim g482 As Decimal = 0
                    Dim g484 As Decimal = 0
                    Dim g485 As Decimal = 0
                    Dim g486 As Decimal = 0
                    Dim g487 As Decimal = 0
                    Dim g488 As Decimal = 0
                    Dim g489 As Decimal = 0
                    Dim g490 As Decimal = 0

                    ' The same holds for GETUF03: all 24 columns from G0F492 to G0F515 end up
                    ' zero.
                    Dim g492 As Decimal = 0
                    Dim g493 As Decimal = 0
                    Dim g494 As Decimal = 0
                    Dim g495 As Decimal = 0
                    Dim g496 As Decimal = 0
                    Dim g498 As Decimal = 0
                    Dim g500 As Decimal = 0
                    Dim g501 As Decimal = 0
                    Dim g502 As Decimal = 0
                    Dim g503 As Decimal = 0
                    Dim g506 As Decimal = 0
                    Dim g508 As Decimal = 0
                    Dim g509 As Decimal = 0
                    Dim g510 As Decimal = 0
                    Dim g511 As Decimal = 0
                    Dim g512 As Decimal = 0
                    Dim g513 As Decimal = 0
                    Dim g514 As Decimal = 0

                    ' Only the GETUF04 columns that feed the sums are read; the subtotal and total
                    ' columns they are written to are recomputed from scratch.
                    Dim g516 As Decimal = CDec(reader("tb4_G0F516"))
                    Dim g517 As Decimal = CDec(reader("tb4_G0F517"))
                    Dim g518 As Decimal = CDec(reader("tb4_G0F518"))
                    Dim g520 As Decimal = CDec(reader("tb4_G0F520"))
                    Dim g522 As Decimal = CDec(reader("tb4_G0F522"))
                    Dim g524 As Decimal = CDec(reader("tb4_G0F524"))
                    Dim g525 As Decimal = CDec(reader("tb4_G0F525"))
                    Dim g526 As Decimal = CDec(reader("tb4_G0F526"))
                    Dim g530 As Decimal = CDec(reader("tb4_G0F530"))
                    Dim g532 As Decimal = CDec(reader("tb4_G0F532"))
                    Dim g533 As Decimal = CDec(reader("tb4_G0F533"))
                    Dim g534 As Decimal = CDec(reader("tb4_G0F534"))
                    Dim g536 As Decimal = CDec(reader("tb4_G0F536"))
                    Dim g537 As Decimal = CDec(reader("tb4_G0F537"))
                    Dim g538 As Decimal = CDec(reader("tb4_G0F538"))

                    ' Each subtotal adds three consecutive input columns. For example, G0F065 =
                    ' 10, G0F066 = 20 and G0F067 = 5 give tg468 = 35, which is written to G0F068
                    ' and also starts the G0F070 total. The tg names reuse g-style numbers but go
                    ' to GETUF0 and GETUF04 columns, not to the GETUF02 columns of the same
                    ' number.
                    Dim tg468 As Decimal = g1 + g2 + g3
                    Dim tg470 As Decimal = g8 + g9 + g10
                    Dim tg472 As Decimal = g14 + g15 + g16
                    Dim tg474 As Decimal = g20 + g21 + g22
                    Dim tg476 As Decimal = g28 + g29 + g30
                    Dim tg478 As Decimal = g34 + g35 + g36
                    ' These three subtotals come from GETUF04 values and are written back only to
                    ' GETUF04.
                    Dim tg480 As Decimal = g516 + g517 + g518
                    Dim tg482 As Decimal = g524 + g525 + g526
                    Dim tg484 As Decimal = g532 + g533 + g534

                    ' A NULL message becomes an empty string, so the write-back below stores ''
                    ' where the column held NULL.
                    Dim MSG301 As String = If(IsDBNull(reader("tb1_MSG301")), "", reader("tb1_MSG301"))
                    Dim MSG302 As String = If(IsDBNull(reader("tb1_MSG302")), "", reader("tb1_MSG302"))
                    Dim MSG303 As String = If(IsDBNull(reader("tb1_MSG303")), "", reader("tb1_MSG303"))

                    '******************************************************************************************
                    'GETUF0更新
                    sqlDB = "UPDATE GETUF0 " & "SET "
                    ' Each subtotal column is overwritten with the fresh three-column sum,
                    ' whatever it held before.
                    sqlDB &= " G0F068 =  " & (tg468)
                    ' Totals add further columns to the subtotal, and some columns in between are
                    ' left out. With tg468 = 35, G0F069 = 3 and G0F126 = 2, G0F070 becomes 40, and
                    ' G0F120 takes no part.
                    sqlDB &= ",G0F070 =  " & (tg468 + g5 + g6)
                    sqlDB &= ",G0F074 =  " & (tg470)
                    ' Only G0F127 is added here, so G0F075 and G0F121 do not enter G0F076.
                    sqlDB &= ",G0F076 =  " & (tg470 + g11)
                    sqlDB &= ",G0F080 =  " & (tg472)
                    ' This total adds three extra columns, G0F081, G0F122 and G0F128, to the
                    ' G0F080 subtotal.
                    sqlDB &= ",G0F082 =  " & (tg472 + g17 + g18 + g19)
                    sqlDB &= ",G0F086 =  " & (tg474)
                    ' G0F087 and G0F129 are added to the subtotal, while G0F123 is not.
                    sqlDB &= ",G0F088 =  " & (tg474 + g24 + g25)
                    ' G0F089, G0F096 and G0F103 are reset to zero on every processed row.
                    sqlDB &= ",G0F089 =  " & (0)
                    sqlDB &= ",G0F093 =  " & (tg476)
                    sqlDB &= ",G0F095 =  " & (tg476 + g31)
                    sqlDB &= ",G0F096 =  " & (0)
                    sqlDB &= ",G0F100 =  " & (tg478)
                    ' Example: G0F097 to G0F099 of 4, 5 and 6 give G0F100 = 15; with G0F101 = 1,
                    ' G0F125 = 2 and G0F131 = 3, G0F102 becomes 21.
                    sqlDB &= ",G0F102 =  " & (tg478 + g38 + g39 + g40)
                    sqlDB &= ",G0F103 =  " & (0)
                    ' Single quotes are doubled so the message text stays a valid SQL string
                    ' literal.
                    sqlDB &= ",MSG301 =  '" & Replace(MSG301, "'", "''") & "'"
                    sqlDB &= ",MSG302 =  '" & Replace(MSG302, "'", "''") & "'"
                    sqlDB &= ",MSG303 =  '" & Replace(MSG303, "'", "''") & "'"
                    ' Targets the GETUF0 PKSEQ of the current joined row, so only that row
                    ' changes.
                    sqlDB += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' The four updates for a row run in this order; if one throws, the remaining
                    ' ones for that row and all later rows are not issued by this method.
                    db.ExecuteSql(sqlDB)

                    '******************************************************************************************
                    'GETUF02更新
                    sqlDB = "UPDATE GETUF02 " & "SET "
                    ' Every value here is zero, because g468 to g490 keep their initial zero.
                    sqlDB &= " G0F468 =  " & (g468)
                    sqlDB &= ",G0F469 =  " & (g469)
                    sqlDB &= ",G0F470 =  " & (g470)
                    sqlDB &= ",G0F471 =  " & (g471)
                    sqlDB &= ",G0F472 =  " & (g472)
                    sqlDB &= ",G0F473 =  " & (0)
                    sqlDB &= ",G0F474 =  " & (g474)
                    sqlDB &= ",G0F475 =  " & (0)
                    sqlDB &= ",G0F476 =  " & (g476)
                    sqlDB &= ",G0F477 =  " & (g477)
                    sqlDB &= ",G0F478 =  " & (g478)
                    sqlDB &= ",G0F479 =  " & (g479)
                    sqlDB &= ",G0F480 =  " & (0)
                    sqlDB &= ",G0F481 =  " & (0)
                    sqlDB &= ",G0F482 =  " & (g482)
                    sqlDB &= ",G0F483 =  " & (0)
                    sqlDB &= ",G0F484 =  " & (g484)
                    sqlDB &= ",G0F485 =  " & (g485)
                    sqlDB &= ",G0F486 =  " & (g486)
                    sqlDB &= ",G0F487 =  " & (g487)
                    sqlDB &= ",G0F488 =  " & (g488)
                    sqlDB &= ",G0F489 =  " & (g489)
                    sqlDB &= ",G0F490 =  " & (g490)
                    sqlDB &= ",G0F491 =  " & (0)
                    sqlDB += " where PKSEQ = " & reader("tb2_PKSEQ") & ";"

                    db.ExecuteSql(sqlDB)

                    '******************************************************************************************
                    'GETUF03更新
                    sqlDB = "UPDATE GETUF03 " & "SET "
                    ' Likewise every GETUF03 value written here is zero.
                    sqlDB &= " G0F492 =  " & (g492)
                    sqlDB &= ",G0F493 =  " & (g493)
                    sqlDB &= ",G0F494 =  " & (g494)
                    sqlDB &= ",G0F495 =  " & (g495)
                    sqlDB &= ",G0F496 =  " & (g496)
                    sqlDB &= ",G0F497 =  " & (0)
                    sqlDB &= ",G0F498 =  " & (g498)
                    sqlDB &= ",G0F499 =  " & (0)
                    sqlDB &= ",G0F500 =  " & (g500)
                    sqlDB &= ",G0F501 =  " & (g501)
                    sqlDB &= ",G0F502 =  " & (g502)
                    sqlDB &= ",G0F503 =  " & (g503)
                    sqlDB &= ",G0F504 =  " & (0)
                    sqlDB &= ",G0F505 =  " & (0)
                    sqlDB &= ",G0F506 =  " & (g506)
                    sqlDB &= ",G0F507 =  " & (0)
                    sqlDB &= ",G0F508 =  " & (g508)
                    sqlDB &= ",G0F509 =  " & (g509)
                    sqlDB &= ",G0F510 =  " & (g510)
                    sqlDB &= ",G0F511 =  " & (g511)
                    sqlDB &= ",G0F512 =  " & (g512)
                    sqlDB &= ",G0F513 =  " & (g513)
                    sqlDB &= ",G0F514 =  " & (g514)
                    sqlDB &= ",G0F515 =  " & (0)
                    sqlDB += " where PKSEQ = " & reader("tb3_PKSEQ") & ";"

                    db.ExecuteSql(sqlDB)

                    '******************************************************************************************
                    'GETUF04更新
                    sqlDB = "UPDATE GETUF04 " & "SET "
                    ' Example: G0F516 = 7, G0F517 = 8 and G0F518 = 9 give G0F519 = 24. Adding
                    ' G0F520 and G0F522 to that gives G0F523, and G0F521 is left out.
                    sqlDB &= " G0F519 =  " & (tg480)
                    sqlDB &= ",G0F523 =  " & (tg480 + g520 + g522)
                    sqlDB &= ",G0F527 =  " & (tg482)
                    ' Only G0F530 is added to the G0F527 subtotal.
                    sqlDB &= ",G0F531 =  " & (tg482 + g530)
                    sqlDB &= ",G0F535 =  " & (tg484)
                    ' G0F539 adds G0F536, G0F537 and G0F538 to the G0F535 subtotal.
                    sqlDB &= ",G0F539 =  " & (tg484 + g536 + g537 + g538)
                    sqlDB += " where PKSEQ = " & reader("tb4_PKSEQ") & ";"

                    db.ExecuteSql(sqlDB)

                End While
            End If

            ' Reached after the loop whether or not any row matched.
            blnRet = True

            Return blnRet

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one, so callers can see where the failure arose.
            Throw New Exception("GF0更43 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; reader is still Nothing if db.ExecuteSql2
            ' threw before returning.
            If Not reader Is Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function
End Class
